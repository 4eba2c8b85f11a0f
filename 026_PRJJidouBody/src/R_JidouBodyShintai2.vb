Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 身体の記録（全員）その２：学期ごとの視力・聴力・身体メモの一覧。
''' データは F_JidouBody.GetPrintDataAllSin（Shintai1 と同じ表）。
''' </summary>
Public Class R_JidouBodyShintai2
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Same construction as Shintai1 with 23 narrower columns, bound to the same table.
    ''' </summary>
    Public Sub New()
        ' 23 columns × 0.43 = 9.89 inches fit between the half-inch margins of the landscape page.
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Margins.Bottom = 0.5!

        'ページヘッダー（表題）
        Dim header As New PageHeader With {.Height = 0.5!}
        header.Controls.Add(New Label With {.Text = "身体の記録（視力・聴力）", .Left = 0, .Top = 0, .Width = 4.0!, .Height = 0.3!, .Font = New Font("MS UI Gothic", 14.0!, FontStyle.Bold)})
        Me.Sections.Add(header)

        'クラス・学期など（最初の児童の値）
        Dim group As New GroupHeader With {.Height = 0.3!}
        group.Controls.Add(New TextBox With {.DataField = "ClassName", .Left = 0.0!, .Top = 0, .Width = 2.0!, .Height = 0.25!})
        group.Controls.Add(New TextBox With {.DataField = "OutputDate", .Left = 2.0!, .Top = 0, .Width = 2.0!, .Height = 0.25!})
        Me.Sections.Add(group)

        '明細（１件１行）
        Dim detail As New Detail
        ' Per term there are right, left and both values for eyes and ears, then the memo. The
        ' Biko columns carry SMemo.
        Dim items As String(,) = {
            {"出席番号", "Syuseki"},
            {"氏名", "SeitoName"},
            {"視力1右", "Eye1R"},
            {"視力1左", "Eye1L"},
            {"視力1両", "Eye1B"},
            {"聴力1右", "Ear1R"},
            {"聴力1左", "Ear1L"},
            {"聴力1両", "Ear1B"},
            {"メモ1", "Biko1"},
            {"視力2右", "Eye2R"},
            {"視力2左", "Eye2L"},
            {"視力2両", "Eye2B"},
            {"聴力2右", "Ear2R"},
            {"聴力2左", "Ear2L"},
            {"聴力2両", "Ear2B"},
            {"メモ2", "Biko2"},
            {"視力3右", "Eye3R"},
            {"視力3左", "Eye3L"},
            {"視力3両", "Eye3B"},
            {"聴力3右", "Ear3R"},
            {"聴力3左", "Ear3L"},
            {"聴力3両", "Ear3B"},
            {"メモ3", "Biko3"}
        }
        ' DataField ClassName makes this a group keyed on class name, and every row built from one
        ' CL shares that value.
        Dim colHeader As New GroupHeader With {.Height = 0.25!, .DataField = "ClassName"}
        For i As Integer = 0 To items.GetLength(0) - 1
            ' For example, Eye2R at index 9 starts at 9 × 0.43 = 3.87 inches.
            colHeader.Controls.Add(New Label With {.Text = items(i, 0), .Left = CSng(i) * 0.43!, .Top = 0, .Width = 0.43!, .Height = 0.25!})
            detail.Controls.Add(New TextBox With {.DataField = items(i, 1), .Left = CSng(i) * 0.43!, .Top = 0, .Width = 0.43!, .Height = 0.22!})
        Next
        detail.Height = 0.22!
        Me.Sections.Add(colHeader)
        Me.Sections.Add(detail)
    End Sub

End Class
