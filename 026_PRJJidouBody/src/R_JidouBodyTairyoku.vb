Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 体力の記録（全員）：表示中の学期の体力テストの記録・得点合計・総合評価の一覧。
''' データは F_JidouBody.GetPrintDataAllTai。
''' </summary>
Public Class R_JidouBodyTairyoku
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Same construction as the body lists, bound to the displayed term's fitness table.
    ''' </summary>
    Public Sub New()
        ' 20 columns × 0.5 = 10.0 inches across the landscape page.
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Margins.Bottom = 0.5!

        'ページヘッダー（表題）
        Dim header As New PageHeader With {.Height = 0.5!}
        header.Controls.Add(New Label With {.Text = "体力の記録", .Left = 0, .Top = 0, .Width = 4.0!, .Height = 0.3!, .Font = New Font("MS UI Gothic", 14.0!, FontStyle.Bold)})
        Me.Sections.Add(header)

        'クラス・学期など（最初の児童の値）
        Dim group As New GroupHeader With {.Height = 0.3!}
        group.Controls.Add(New TextBox With {.DataField = "ClassName", .Left = 0.0!, .Top = 0, .Width = 2.0!, .Height = 0.25!})
        ' GakkiName is the displayed term's name, copied per row in GetPrintDataAllTai.
        group.Controls.Add(New TextBox With {.DataField = "GakkiName", .Left = 2.0!, .Top = 0, .Width = 2.0!, .Height = 0.25!})
        Me.Sections.Add(group)

        '明細（１件１行）
        Dim detail As New Detail
        ' Data names must match GetPrintDataAllTai. Hyoka is blank for a child with no entry,
        ' while the other values are printed as returned.
        Dim items As String(,) = {
            {"番号", "Syuseki"},
            {"氏名", "SeitoName"},
            {"握力右1", "Akuryoku1R"},
            {"握力右2", "Akuryoku2R"},
            {"握力左1", "Akuryoku1L"},
            {"握力左2", "Akuryoku2L"},
            {"握力", "AkuryokuAvg"},
            {"上体起こし", "Jyotai"},
            {"長座1", "Zenkutsu1"},
            {"長座2", "Zenkutsu2"},
            {"反復1", "Hanpuku1"},
            {"反復2", "Hanpuku2"},
            {"シャトル", "Run20M"},
            {"50m走", "Run50M"},
            {"幅とび1", "Habatobi1"},
            {"幅とび2", "Habatobi2"},
            {"ソフト1", "SoftBall1"},
            {"ソフト2", "SoftBall2"},
            {"合計", "Gokei"},
            {"評価", "Hyoka"}
        }
        Dim colHeader As New GroupHeader With {.Height = 0.25!, .DataField = "ClassName"}
        For i As Integer = 0 To items.GetLength(0) - 1
            ' For example, Gokei at index 18 starts at 9.0 inches.
            colHeader.Controls.Add(New Label With {.Text = items(i, 0), .Left = CSng(i) * 0.5!, .Top = 0, .Width = 0.5!, .Height = 0.25!})
            detail.Controls.Add(New TextBox With {.DataField = items(i, 1), .Left = CSng(i) * 0.5!, .Top = 0, .Width = 0.5!, .Height = 0.22!})
        Next
        detail.Height = 0.22!
        Me.Sections.Add(colHeader)
        Me.Sections.Add(detail)
    End Sub

End Class
