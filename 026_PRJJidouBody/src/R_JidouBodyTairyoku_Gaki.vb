Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 身体＆体力の記録（個別・学期）：表示中の学期の身体・体力の記録と得点・総合評価・クラス平均を
''' １人１ページに出す。データは F_JidouBody.GetPrintDataKobetu。
''' </summary>
Public Class R_JidouBodyTairyoku_Gaki
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Orientation is left at the report default. Each child gets a page because the detail breaks
    ''' after itself, and labels and values come in pairs, two pairs per line.
    ''' </summary>
    Public Sub New()
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Margins.Bottom = 0.5!

        'ページヘッダー（表題）
        Dim header As New PageHeader With {.Height = 0.5!}
        header.Controls.Add(New Label With {.Text = "身体＆体力の記録", .Left = 0, .Top = 0, .Width = 4.0!, .Height = 0.3!, .Font = New Font("MS UI Gothic", 14.0!, FontStyle.Bold)})
        Me.Sections.Add(header)

        'クラス・学期など（最初の児童の値）
        Dim group As New GroupHeader With {.Height = 0.3!}
        ' The individual table has no ClassName column, so year and class are bound separately.
        group.Controls.Add(New TextBox With {.DataField = "Nen", .Left = 0.0!, .Top = 0, .Width = 2.0!, .Height = 0.25!})
        group.Controls.Add(New TextBox With {.DataField = "Kumi", .Left = 2.0!, .Top = 0, .Width = 2.0!, .Height = 0.25!})
        Me.Sections.Add(group)

        '明細（１件１ページ）：項目名と値
        Dim detail As New Detail With {.NewPage = NewPage.After}
        ' 56 items: 8 per-child fields and the 48 unsuffixed term columns, which hold the
        ' displayed term. Terms with no entry print blank because SetKobetuRow empties them.
        Dim items As String(,) = {
            {"出席番号", "Syuseki"},
            {"氏名", "Name"},
            {"性別", "Sex"},
            {"生年月日（年）", "Seinen"},
            {"（月）", "Seituki"},
            {"（日）", "Seihi"},
            {"年齢", "Age1"},
            {"4月1日現在の年齢", "Age2"},
            {"身体測定日", "SinSokuteiDay"},
            {"身長", "Hight"},
            {"体重", "Weight"},
            {"座高", "Zako"},
            {"視力 右", "EyeR"},
            {"視力 左", "EyeL"},
            {"視力 両", "EyeB"},
            {"聴力 右", "EarR"},
            {"聴力 左", "EarL"},
            {"聴力 両", "EarB"},
            {"身体メモ", "SMemo"},
            {"体力測定日", "TaiSokuteiDay"},
            {"握力 右1", "Tai11R"},
            {"握力 右2", "Tai12R"},
            {"握力 左1", "Tai11L"},
            {"握力 左2", "Tai12L"},
            {"握力", "Tai1A"},
            {"握力 得点", "Scr1"},
            {"上体起こし", "Tai2"},
            {"上体起こし 得点", "Scr2"},
            {"長座体前屈 1", "Tai31"},
            {"長座体前屈 2", "Tai32"},
            {"長座体前屈 得点", "Scr3"},
            {"反復横とび 1", "Tai41"},
            {"反復横とび 2", "Tai42"},
            {"反復横とび 得点", "Scr4"},
            {"20mシャトルラン", "Tai5"},
            {"20mシャトルラン 得点", "Scr5"},
            {"50m走", "Tai6"},
            {"50m走 得点", "Scr6"},
            {"立ち幅とび 1", "Tai71"},
            {"立ち幅とび 2", "Tai72"},
            {"立ち幅とび 得点", "Scr7"},
            {"ソフトボール投げ 1", "Tai81"},
            {"ソフトボール投げ 2", "Tai82"},
            {"ソフトボール投げ 得点", "Scr8"},
            {"得点合計", "ScrSum"},
            {"総合評価", "TaiSou"},
            {"クラス平均 握力右", "CAve1R"},
            {"クラス平均 握力左", "CAve1L"},
            {"クラス平均 握力", "CAve1A"},
            {"クラス平均 上体起こし", "CAve2"},
            {"クラス平均 長座体前屈", "CAve3"},
            {"クラス平均 反復横とび", "CAve4"},
            {"クラス平均 20mシャトルラン", "CAve5"},
            {"クラス平均 50m走", "CAve6"},
            {"クラス平均 立ち幅とび", "CAve7"},
            {"クラス平均 ソフトボール投げ", "CAve8"}
        }
        For i As Integer = 0 To items.GetLength(0) - 1
            ' The column is i Mod 2 and the line is i \ 2. For example, i = 5 gives x = 3.4 and y
            ' = 0.44. The label (1.8) and box (1.6) make 3.4, so the second pair starts where the
            ' first ends, 6.8 inches in all.
            Dim x As Single = CSng(i Mod 2) * 3.4!
            Dim y As Single = CSng(i \ 2) * 0.22!
            detail.Controls.Add(New Label With {.Text = items(i, 0), .Left = x, .Top = y, .Width = 1.8!, .Height = 0.22!})
            detail.Controls.Add(New TextBox With {.DataField = items(i, 1), .Left = x + 1.8!, .Top = y, .Width = 1.6!, .Height = 0.22!})
        Next
        ' (56 + 1) \ 2 = 28 lines × 0.22 = 6.16 inches. The +1 rounds an odd count up to a whole
        ' line.
        detail.Height = CSng((items.GetLength(0) + 1) \ 2) * 0.22!
        Me.Sections.Add(detail)
    End Sub

End Class
