Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 身体の記録（全員）その１：出席番号・氏名・生年月日と学期ごとの身長・体重・座高の一覧。
''' データは F_JidouBody.GetPrintDataAllSin（Shintai2 と同じ表）。
''' </summary>
Public Class R_JidouBodyShintai1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The whole layout is built in code: a title, a class and output-date line, a column-label
    ''' header and a one-line detail, all bound by DataField names.
    ''' </summary>
    Public Sub New()
        ' Landscape with half-inch margins; the 14 columns below span 14 × 0.65 = 9.1 inches.
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Margins.Bottom = 0.5!

        'ページヘッダー（表題）
        Dim header As New PageHeader With {.Height = 0.5!}
        header.Controls.Add(New Label With {.Text = "身体の記録（身長・体重・座高）", .Left = 0, .Top = 0, .Width = 4.0!, .Height = 0.3!, .Font = New Font("MS UI Gothic", 14.0!, FontStyle.Bold)})
        Me.Sections.Add(header)

        'クラス・学期など（最初の児童の値）
        Dim group As New GroupHeader With {.Height = 0.3!}
        group.Controls.Add(New TextBox With {.DataField = "ClassName", .Left = 0.0!, .Top = 0, .Width = 2.0!, .Height = 0.25!})
        group.Controls.Add(New TextBox With {.DataField = "OutputDate", .Left = 2.0!, .Top = 0, .Width = 2.0!, .Height = 0.25!})
        Me.Sections.Add(group)

        '明細（１件１行）
        Dim detail As New Detail
        ' Each pair is label text and data column. The data names must match the table exactly,
        ' for example Height1 rather than Hight.
        Dim items As String(,) = {
            {"出席番号", "Syuseki"},
            {"氏名", "SeitoName"},
            {"生年", "Seinen"},
            {"月", "Seituki"},
            {"日", "Seihi"},
            {"身長1", "Height1"},
            {"体重1", "Weight1"},
            {"座高1", "Zako1"},
            {"身長2", "Height2"},
            {"体重2", "Weight2"},
            {"座高2", "Zako2"},
            {"身長3", "Height3"},
            {"体重3", "Weight3"},
            {"座高3", "Zako3"}
        }
        Dim colHeader As New GroupHeader With {.Height = 0.25!, .DataField = "ClassName"}
        For i As Integer = 0 To items.GetLength(0) - 1
            ' Label and text box share Left = i × 0.65, so each label sits above its value; 身長2 at
            ' index 8 starts at 5.2 inches.
            colHeader.Controls.Add(New Label With {.Text = items(i, 0), .Left = CSng(i) * 0.65!, .Top = 0, .Width = 0.65!, .Height = 0.25!})
            detail.Controls.Add(New TextBox With {.DataField = items(i, 1), .Left = CSng(i) * 0.65!, .Top = 0, .Width = 0.65!, .Height = 0.22!})
        Next
        ' The detail height equals the text box height, so rows stack with no gap.
        detail.Height = 0.22!
        Me.Sections.Add(colHeader)
        Me.Sections.Add(detail)
    End Sub

End Class
