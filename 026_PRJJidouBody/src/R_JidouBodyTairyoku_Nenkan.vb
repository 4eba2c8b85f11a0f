Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 身体＆体力の記録（個別・年間）：学期ごと（_1～_3）の身体・体力の記録を１人１ページ（横）に出す。
''' データは F_JidouBody.GetPrintDataKobetu。
''' </summary>
Public Class R_JidouBodyTairyoku_Nenkan
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Landscape, one child per page because the detail breaks after itself, with four label-value
    ''' pairs per line bound to the _1 to _3 columns of the individual table.
    ''' </summary>
    Public Sub New()
        ' Four cells of 2.5 inches give 10.0 inches across.
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Margins.Bottom = 0.5!

        'ページヘッダー（表題）
        Dim header As New PageHeader With {.Height = 0.5!}
        header.Controls.Add(New Label With {.Text = "身体＆体力の記録（年間）", .Left = 0, .Top = 0, .Width = 4.0!, .Height = 0.3!, .Font = New Font("MS UI Gothic", 14.0!, FontStyle.Bold)})
        Me.Sections.Add(header)

        'クラス・学期など（最初の児童の値）
        Dim group As New GroupHeader With {.Height = 0.3!}
        ' The individual table has no ClassName column, so year and class are bound separately.
        group.Controls.Add(New TextBox With {.DataField = "Nen", .Left = 0.0!, .Top = 0, .Width = 2.0!, .Height = 0.25!})
        group.Controls.Add(New TextBox With {.DataField = "Kumi", .Left = 2.0!, .Top = 0, .Width = 2.0!, .Height = 0.25!})
        Me.Sections.Add(group)

        '明細（１件１ページ）：項目名と値
        Dim detail As New Detail With {.NewPage = NewPage.After}
        ' 152 items = 8 per-child fields + 3 terms × 48. Within a term, score items follow each
        ' event instead of the KOBETU_COLUMNS order. Binding is by name, so this order only
        ' affects layout, and the "n:" prefix in the label marks the term.
        Dim items As String(,) = {
            {"出席番号", "Syuseki"},
            {"氏名", "Name"},
            {"性別", "Sex"},
            {"生年月日（年）", "Seinen"},
            {"（月）", "Seituki"},
            {"（日）", "Seihi"},
            {"年齢", "Age1"},
            {"4月1日現在の年齢", "Age2"},
            {"1:身体測定日", "SinSokuteiDay_1"},
            {"1:身長", "Hight_1"},
            {"1:体重", "Weight_1"},
            {"1:座高", "Zako_1"},
            {"1:視力 右", "EyeR_1"},
            {"1:視力 左", "EyeL_1"},
            {"1:視力 両", "EyeB_1"},
            {"1:聴力 右", "EarR_1"},
            {"1:聴力 左", "EarL_1"},
            {"1:聴力 両", "EarB_1"},
            {"1:身体メモ", "SMemo_1"},
            {"1:体力測定日", "TaiSokuteiDay_1"},
            {"1:握力 右1", "Tai11R_1"},
            {"1:握力 右2", "Tai12R_1"},
            {"1:握力 左1", "Tai11L_1"},
            {"1:握力 左2", "Tai12L_1"},
            {"1:握力", "Tai1A_1"},
            {"1:握力 得点", "Scr1_1"},
            {"1:上体起こし", "Tai2_1"},
            {"1:上体起こし 得点", "Scr2_1"},
            {"1:長座体前屈 1", "Tai31_1"},
            {"1:長座体前屈 2", "Tai32_1"},
            {"1:長座体前屈 得点", "Scr3_1"},
            {"1:反復横とび 1", "Tai41_1"},
            {"1:反復横とび 2", "Tai42_1"},
            {"1:反復横とび 得点", "Scr4_1"},
            {"1:20mシャトルラン", "Tai5_1"},
            {"1:20mシャトルラン 得点", "Scr5_1"},
            {"1:50m走", "Tai6_1"},
            {"1:50m走 得点", "Scr6_1"},
            {"1:立ち幅とび 1", "Tai71_1"},
            {"1:立ち幅とび 2", "Tai72_1"},
            {"1:立ち幅とび 得点", "Scr7_1"},
            {"1:ソフトボール投げ 1", "Tai81_1"},
            {"1:ソフトボール投げ 2", "Tai82_1"},
            {"1:ソフトボール投げ 得点", "Scr8_1"},
            {"1:得点合計", "ScrSum_1"},
            {"1:総合評価", "TaiSou_1"},
            {"1:クラス平均 握力右", "CAve1R_1"},
            {"1:クラス平均 握力左", "CAve1L_1"},
            {"1:クラス平均 握力", "CAve1A_1"},
            {"1:クラス平均 上体起こし", "CAve2_1"},
            {"1:クラス平均 長座体前屈", "CAve3_1"},
            {"1:クラス平均 反復横とび", "CAve4_1"},
            {"1:クラス平均 20mシャトルラン", "CAve5_1"},
            {"1:クラス平均 50m走", "CAve6_1"},
            {"1:クラス平均 立ち幅とび", "CAve7_1"},
            {"1:クラス平均 ソフトボール投げ", "CAve8_1"},
            {"2:身体測定日", "SinSokuteiDay_2"},
            {"2:身長", "Hight_2"},
            {"2:体重", "Weight_2"},
            {"2:座高", "Zako_2"},
            {"2:視力 右", "EyeR_2"},
            {"2:視力 左", "EyeL_2"},
            {"2:視力 両", "EyeB_2"},
            {"2:聴力 右", "EarR_2"},
            {"2:聴力 左", "EarL_2"},
            {"2:聴力 両", "EarB_2"},
            {"2:身体メモ", "SMemo_2"},
            {"2:体力測定日", "TaiSokuteiDay_2"},
            {"2:握力 右1", "Tai11R_2"},
            {"2:握力 右2", "Tai12R_2"},
            {"2:握力 左1", "Tai11L_2"},
            {"2:握力 左2", "Tai12L_2"},
            {"2:握力", "Tai1A_2"},
            {"2:握力 得点", "Scr1_2"},
            {"2:上体起こし", "Tai2_2"},
            {"2:上体起こし 得点", "Scr2_2"},
            {"2:長座体前屈 1", "Tai31_2"},
            {"2:長座体前屈 2", "Tai32_2"},
            {"2:長座体前屈 得点", "Scr3_2"},
            {"2:反復横とび 1", "Tai41_2"},
            {"2:反復横とび 2", "Tai42_2"},
            {"2:反復横とび 得点", "Scr4_2"},
            {"2:20mシャトルラン", "Tai5_2"},
            {"2:20mシャトルラン 得点", "Scr5_2"},
            {"2:50m走", "Tai6_2"},
            {"2:50m走 得点", "Scr6_2"},
            {"2:立ち幅とび 1", "Tai71_2"},
            {"2:立ち幅とび 2", "Tai72_2"},
            {"2:立ち幅とび 得点", "Scr7_2"},
            {"2:ソフトボール投げ 1", "Tai81_2"},
            {"2:ソフトボール投げ 2", "Tai82_2"},
            {"2:ソフトボール投げ 得点", "Scr8_2"},
            {"2:得点合計", "ScrSum_2"},
            {"2:総合評価", "TaiSou_2"},
            {"2:クラス平均 握力右", "CAve1R_2"},
            {"2:クラス平均 握力左", "CAve1L_2"},
            {"2:クラス平均 握力", "CAve1A_2"},
            {"2:クラス平均 上体起こし", "CAve2_2"},
            {"2:クラス平均 長座体前屈", "CAve3_2"},
            {"2:クラス平均 反復横とび", "CAve4_2"},
            {"2:クラス平均 20mシャトルラン", "CAve5_2"},
            {"2:クラス平均 50m走", "CAve6_2"},
            {"2:クラス平均 立ち幅とび", "CAve7_2"},
            {"2:クラス平均 ソフトボール投げ", "CAve8_2"},
            {"3:身体測定日", "SinSokuteiDay_3"},
            {"3:身長", "Hight_3"},
            {"3:体重", "Weight_3"},
            {"3:座高", "Zako_3"},
            {"3:視力 右", "EyeR_3"},
            {"3:視力 左", "EyeL_3"},
            {"3:視力 両", "EyeB_3"},
            {"3:聴力 右", "EarR_3"},
            {"3:聴力 左", "EarL_3"},
            {"3:聴力 両", "EarB_3"},
            {"3:身体メモ", "SMemo_3"},
            {"3:体力測定日", "TaiSokuteiDay_3"},
            {"3:握力 右1", "Tai11R_3"},
            {"3:握力 右2", "Tai12R_3"},
            {"3:握力 左1", "Tai11L_3"},
            {"3:握力 左2", "Tai12L_3"},
            {"3:握力", "Tai1A_3"},
            {"3:握力 得点", "Scr1_3"},
            {"3:上体起こし", "Tai2_3"},
            {"3:上体起こし 得点", "Scr2_3"},
            {"3:長座体前屈 1", "Tai31_3"},
            {"3:長座体前屈 2", "Tai32_3"},
            {"3:長座体前屈 得点", "Scr3_3"},
            {"3:反復横とび 1", "Tai41_3"},
            {"3:反復横とび 2", "Tai42_3"},
            {"3:反復横とび 得点", "Scr4_3"},
            {"3:20mシャトルラン", "Tai5_3"},
            {"3:20mシャトルラン 得点", "Scr5_3"},
            {"3:50m走", "Tai6_3"},
            {"3:50m走 得点", "Scr6_3"},
            {"3:立ち幅とび 1", "Tai71_3"},
            {"3:立ち幅とび 2", "Tai72_3"},
            {"3:立ち幅とび 得点", "Scr7_3"},
            {"3:ソフトボール投げ 1", "Tai81_3"},
            {"3:ソフトボール投げ 2", "Tai82_3"},
            {"3:ソフトボール投げ 得点", "Scr8_3"},
            {"3:得点合計", "ScrSum_3"},
            {"3:総合評価", "TaiSou_3"},
            {"3:クラス平均 握力右", "CAve1R_3"},
            {"3:クラス平均 握力左", "CAve1L_3"},
            {"3:クラス平均 握力", "CAve1A_3"},
            {"3:クラス平均 上体起こし", "CAve2_3"},
            {"3:クラス平均 長座体前屈", "CAve3_3"},
            {"3:クラス平均 反復横とび", "CAve4_3"},
            {"3:クラス平均 20mシャトルラン", "CAve5_3"},
            {"3:クラス平均 50m走", "CAve6_3"},
            {"3:クラス平均 立ち幅とび", "CAve7_3"},
            {"3:クラス平均 ソフトボール投げ", "CAve8_3"}
        }
        For i As Integer = 0 To items.GetLength(0) - 1
            ' The column is i Mod 4. For example, i = 10 gives x = 2 × 2.5 = 5.0 and y = 2 × 0.22
            ' = 0.44.
            Dim x As Single = CSng(i Mod 4) * 2.5!
            Dim y As Single = CSng(i \ 4) * 0.22!
            ' The label (1.5) and box (1.0) fill the 2.5-inch cell, so adjacent pairs touch
            ' without overlap.
            detail.Controls.Add(New Label With {.Text = items(i, 0), .Left = x, .Top = y, .Width = 1.5!, .Height = 0.22!})
            detail.Controls.Add(New TextBox With {.DataField = items(i, 1), .Left = x + 1.5!, .Top = y, .Width = 1.0!, .Height = 0.22!})
        Next
        ' (152 + 3) \ 4 = 38 lines × 0.22 = 8.36 inches. The +3 rounds a partial last line up.
        detail.Height = CSng((items.GetLength(0) + 3) \ 4) * 0.22!
        ' No column-label header is added because every value has its own label beside it.
        Me.Sections.Add(detail)
    End Sub

End Class
