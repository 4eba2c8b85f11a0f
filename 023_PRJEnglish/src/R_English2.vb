Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 外国語活動の記録（所見の形式）の一覧。
''' データは F_EnglishL.GetPrintDataGaki（クラスの児童１人１行）。
''' </summary>
Public Class R_English2
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The margins, page header and number and name columns match R_English. The header has no
    ''' viewpoint line, so this report takes no properties from the caller and needs no ReportStart
    ''' handler.
    ''' </summary>
    Public Sub New()
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Margins.Bottom = 0.5!

        'ページヘッダー（帳票名）
        Dim header As New PageHeader With {.Height = 0.6!}
        header.Controls.Add(New Label With {.Text = "外国語活動の記録", .Left = 0, .Top = 0, .Width = 4.0!, .Height = 0.3!, .Font = New Font("MS UI Gothic", 14.0!, FontStyle.Bold)})
        Me.Sections.Add(header)

        'クラス・学期・出力日と列見出し（最初の児童の値）、明細（１人１行）
        Dim colHeader As New GroupHeader With {.Height = 0.55!}
        colHeader.Controls.Add(New TextBox With {.DataField = "ClassName", .Left = 0, .Top = 0, .Width = 1.5!, .Height = 0.22!})
        colHeader.Controls.Add(New TextBox With {.DataField = "GakkiName", .Left = 1.5!, .Top = 0, .Width = 1.0!, .Height = 0.22!})
        colHeader.Controls.Add(New TextBox With {.DataField = "OutputDate", .Left = 5.5!, .Top = 0, .Width = 1.7!, .Height = 0.22!})
        Dim detail As New Detail With {.Height = 0.3!}
        colHeader.Controls.Add(New Label With {.Text = "番号", .Left = 0.00!, .Top = 0.3!, .Width = 0.40!, .Height = 0.25!})
        detail.Controls.Add(New TextBox With {.DataField = "Syuseki", .Left = 0.00!, .Top = 0, .Width = 0.40!, .Height = 0.3!})
        colHeader.Controls.Add(New Label With {.Text = "氏名", .Left = 0.40!, .Top = 0.3!, .Width = 1.20!, .Height = 0.25!})
        detail.Controls.Add(New TextBox With {.DataField = "SeitoName", .Left = 0.40!, .Top = 0, .Width = 1.20!, .Height = 0.3!})
        ' The remark column starts where the activity column starts in R_English and is 5.60 wide.
        ' It ends at 7.20, so it fills the space of all three columns there.
        colHeader.Controls.Add(New Label With {.Text = "所見", .Left = 1.60!, .Top = 0.3!, .Width = 5.60!, .Height = 0.25!})
        ' GetPrintDataGaki fills GSyoken only outside AYUMI mode. ProcPrint picks this report only
        ' in MENU mode with the remark option checked, so the field is filled whenever this report
        ' is used.
        detail.Controls.Add(New TextBox With {.DataField = "GSyoken", .Left = 1.60!, .Top = 0, .Width = 5.60!, .Height = 0.3!})
        Me.Sections.Add(colHeader)
        Me.Sections.Add(detail)
    End Sub

End Class
