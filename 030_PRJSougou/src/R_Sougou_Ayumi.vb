Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 総合的な学習の時間の記録（通知表・表示中の学期）の一覧。見出しは通知表の書式から、検印欄つき。
''' データは F_SougouL.GetPrintDataGaki（クラスの児童１人１行）。
''' </summary>
Public Class R_Sougou_Ayumi
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>検印欄の数（0～5）</summary>
    Public Property KeninSu As Integer
    ''' <summary>検印欄１の見出し</summary>
    Public Property SetKenin1 As String
    ''' <summary>検印欄２の見出し</summary>
    Public Property SetKenin2 As String
    ''' <summary>検印欄３の見出し</summary>
    Public Property SetKenin3 As String
    ''' <summary>検印欄４の見出し</summary>
    Public Property SetKenin4 As String
    ''' <summary>検印欄５の見出し</summary>
    Public Property SetKenin5 As String
    ''' <summary>学習活動の見出し（通知表の書式から）</summary>
    Public Property TGaku As String
    ''' <summary>観点の見出し</summary>
    Public Property TKan As String
    ''' <summary>評価の見出し</summary>
    Public Property THyo As String

    ''' <summary>
    ''' The margins match the plain list, and the columns again end at 7.20, so the two layouts stay
    ''' interchangeable.
    ''' </summary>
    Public Sub New()
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Margins.Bottom = 0.5!

        'ページヘッダー（帳票名・検印欄）
        Dim header As New PageHeader With {.Height = 1.3!}
        header.Controls.Add(New Label With {.Text = "総合的な学習の時間の記録", .Left = 0, .Top = 0, .Width = 4.0!, .Height = 0.3!, .Font = New Font("MS UI Gothic", 14.0!, FontStyle.Bold)})
        ' AddKenin gets the page header after the title is in it and before the header joins the
        ' report. The header is 1.3 high here, against 0.6 in the plain list, which leaves 1.0
        ' below the 0.3-high title.
        ComReport.KeninRpt.AddKenin(header)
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
        ' This heading label and the other two named ones get a Name and no Text. They print blank
        ' until ReportStart fills them from TGaku, TKan and THyo, so their Name strings must match
        ' the lookups there character for character.
        colHeader.Controls.Add(New Label With {.Name = "lblTGaku", .Left = 1.60!, .Top = 0.3!, .Width = 1.90!, .Height = 0.25!})
        detail.Controls.Add(New TextBox With {.DataField = "SGnaiyo", .Left = 1.60!, .Top = 0, .Width = 1.90!, .Height = 0.3!})
        colHeader.Controls.Add(New Label With {.Name = "lblTKan", .Left = 3.50!, .Top = 0.3!, .Width = 1.90!, .Height = 0.25!})
        detail.Controls.Add(New TextBox With {.DataField = "SKanten", .Left = 3.50!, .Top = 0, .Width = 1.90!, .Height = 0.3!})
        colHeader.Controls.Add(New Label With {.Name = "lblTHyo", .Left = 5.40!, .Top = 0.3!, .Width = 1.80!, .Height = 0.25!})
        detail.Controls.Add(New TextBox With {.DataField = "SHyouka", .Left = 5.40!, .Top = 0, .Width = 1.80!, .Height = 0.3!})
        Me.Sections.Add(colHeader)
        Me.Sections.Add(detail)
    End Sub

    ''' <summary>
    ''' 印刷を始める前に、呼び出し元が設定した検印欄・見出しを置く
    ''' </summary>
    Private Sub R_Sougou_Ayumi_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.ReportStart
        ' OfType(...).First() finds the sections the constructor added. First throws when no page
        ' header exists, so removing that section from the constructor breaks every print run.
        Dim header As Section = Me.Sections.OfType(Of PageHeader)().First()
        ' Only the property values current at report start are used. Callers must set KeninSu and
        ' SetKenin1–SetKenin5 before running the report, because later changes are not picked up.
        ComReport.KeninRpt.SetKenin(header, KeninSu, SetKenin1, SetKenin2, SetKenin3, SetKenin4, SetKenin5)
        ' The same First() lookup finds the group header that holds the three named heading
        ' labels.
        Dim colHeader As Section = Me.Sections.OfType(Of GroupHeader)().First()
        ' The CType to Label holds because the constructor added these named controls as Label.
        ' The text is set once per run, so every page shows the same headings. An unset property
        ' is Nothing.
        CType(colHeader.Controls("lblTGaku"), Label).Text = TGaku
        CType(colHeader.Controls("lblTKan"), Label).Text = TKan
        CType(colHeader.Controls("lblTHyo"), Label).Text = THyo
    End Sub

End Class
