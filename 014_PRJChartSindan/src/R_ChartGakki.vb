Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 成績診断シート【観点別・学期】（関心・意欲・態度あり）
''' 児童ごとに１ページ、教科ごとに観点・評価・到達率・平均・グラフ・学習の様子、最後にメモ
''' </summary>
Public Class R_ChartGakki
    Inherits GrapeCity.ActiveReports.SectionReport

#Region "プロパティ"
    ''' <summary>
    ''' Fore colours for the evaluation labels: Detail_Format gives CLR_A to text "A", CLR_B to "B"
    ''' and CLR_C to anything else, including an empty cell.
    ''' </summary>
    Public Property C_SY As TaldeLix.SY
    Public Property C_TC As ComTeacher.TC
    Public Property C_TCN As ComTeacher.TCN
    Public Property C_CL As ComClass.CL
    Public Property L_FX_KANTEN As ComTangen.LIST_FX_KANTEN
    ''' <summary>
    ''' When False, Detail_Format blanks each average label, so the graphs also draw no average
    ''' marker.
    ''' </summary>
    Public Property PrintAverage As Boolean
    Public Property AverageType As Integer
    Public Property PrintJoken As ComControl.ComHimaSubFormP
    Public Property CLR_A As Color = Color.Red
    Public Property CLR_B As Color = Color.Green
    Public Property CLR_C As Color = Color.Black
    Public Property Space As Boolean
    Public Property SentakuTangen As Boolean
#End Region

#Region "セクション"
    Friend WithEvents PageHeader As PageHeader
    Friend WithEvents GroupHeader1 As GroupHeader
    Friend WithEvents Detail As Detail
    Friend WithEvents GroupFooter1 As GroupFooter
    Friend WithEvents PageFooter As PageFooter
#End Region

    ''' <summary>関心・意欲・態度（３行目）を印刷するか</summary>
    Protected Taido As Boolean = True

    '観点の行（1,2:観点 3:関心・意欲・態度 4:総評）
    Private Const ROW_H As Single = 0.55!
    ''' <summary>
    ''' Rows start below the 0.25-inch subject label, so four rows of 0.55 make the detail 0.3 + 2.2
    ''' + 0.1 = 2.6 inches tall.
    ''' </summary>
    Private Const ROW_TOP As Single = 0.3!

    ''' <summary>
    ''' All sections and controls are built in code, and Detail_Format finds controls by the names
    ''' given here, so any rename must match there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.PageSettings.PaperKind = Printing.PaperKind.A4
        Me.PageSettings.Margins.Left = 0.4!
        Me.PageSettings.Margins.Right = 0.4!
        Me.PageSettings.Margins.Top = 0.4!
        Me.PageSettings.Margins.Bottom = 0.4!

        Me.PageHeader = New PageHeader With {.Name = "PageHeader", .Height = 0}
        Me.GroupHeader1 = New GroupHeader With {.Name = "GroupHeader1", .DataField = "JidoId", .NewPage = NewPage.Before, .Height = 0.75!}
        Me.Detail = New Detail With {.Name = "Detail", .Height = ROW_TOP + ROW_H * 4 + 0.1!}
        Me.GroupFooter1 = New GroupFooter With {.Name = "GroupFooter1", .Height = 1.0!}
        Me.PageFooter = New PageFooter With {.Name = "PageFooter", .Height = 0.3!}

        '児童の見出し
        Me.GroupHeader1.Controls.Add(NewLabel("lblReportName", 0, 0, 4.5!, 0.35!, "ReportName", 14, TextAlignment.Left, False))
        Me.GroupHeader1.Controls.Add(NewLabel("lblGakkiName", 4.5!, 0.05!, 1.0!, 0.3!, "GakkiName", 11, TextAlignment.Left, False))
        Me.GroupHeader1.Controls.Add(NewLabel("lblSeitoName", 3.5!, 0.4!, 3.97!, 0.3!, "SeitoName", 11, TextAlignment.Right, False))

        '教科
        Me.Detail.Controls.Add(NewLabel("lblSubjectNm", 0, 0, 7.47!, 0.25!, "SubjectNm", 10, TextAlignment.Left))
        DirectCast(Me.Detail.Controls("lblSubjectNm"), Label).BackColor = Color.Lavender
        For k As Integer = 1 To 4
            Dim top As Single = ROW_TOP + ROW_H * (k - 1)
            Me.Detail.Controls.Add(NewLabel("lblKanten" & k, 0, top, 1.6!, ROW_H, "Kanten" & k, 9, TextAlignment.Left))
            Me.Detail.Controls.Add(NewLabel("lblHyoka" & k, 1.6!, top, 0.4!, ROW_H, "Hyoka" & k, 12, TextAlignment.Center))
            Me.Detail.Controls.Add(NewLabel("lblTotatsu" & k, 2.0!, top, 0.5!, ROW_H, "Totatsu" & k, 9, TextAlignment.Right))
            Me.Detail.Controls.Add(NewLabel("lblAverage" & k, 2.5!, top, 0.5!, ROW_H, "Average" & k, 9, TextAlignment.Right))
            Dim pic As New Picture With {.Name = "picGraph" & k, .Left = 3.0!, .Top = top, .Width = 1.8!, .Height = ROW_H, .SizeMode = SizeModes.Stretch}
            SetBorder(pic.Border)
            Me.Detail.Controls.Add(pic)
            Me.Detail.Controls.Add(NewLabel("lblGakusyu" & k, 4.8!, top, 2.67!, ROW_H, "Gakusyu" & k, 8, TextAlignment.Left))
        Next

        'メモ
        Me.GroupFooter1.Controls.Add(NewLabel("lblMemo", 0, 0.1!, 7.47!, 0.8!, "Memo", 9, TextAlignment.Left))

        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
    End Sub

    ''' <summary>
    ''' 評価の色、到達率のグラフ、関心・意欲・態度の行
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As EventArgs) Handles Detail.Format
        ' Runs for each detail record (one subject), and all four rows are reset each time because
        ' the same controls serve every record.
        For k As Integer = 1 To 4
            Dim lblHyoka As Label = DirectCast(Me.Detail.Controls("lblHyoka" & k), Label)
            Select Case lblHyoka.Text
                Case "A" : lblHyoka.ForeColor = CLR_A
                Case "B" : lblHyoka.ForeColor = CLR_B
                Case Else : lblHyoka.ForeColor = CLR_C
            End Select

            ' Blanked before the graph is built, so with PrintAverage off the average text is no
            ' longer numeric below.
            If PrintAverage = False Then DirectCast(Me.Detail.Controls("lblAverage" & k), Label).Text = String.Empty

            Dim pic As Picture = DirectCast(Me.Detail.Controls("picGraph" & k), Picture)
            ' Cleared first so a row without a numeric rate does not keep the previous record's
            ' graph.
            pic.Image = Nothing
            Dim Totatsu As String = DirectCast(Me.Detail.Controls("lblTotatsu" & k), Label).Text
            ' IsNumeric accepts text such as "84.5", and CInt then rounds half to even, so 84.5
            ' gives 84 and 85.5 gives 86.
            If IsNumeric(Totatsu) Then
                Dim bar As New ComChart.BarGraph
                bar.Size = New Size(180, 55)     '枠（1.8 × 0.55 インチ）と同じ縦横比
                bar.ReportMode = True
                bar.Value = CInt(Totatsu)
                Dim Average As String = DirectCast(Me.Detail.Controls("lblAverage" & k), Label).Text
                ' A marker appears only when averages are printed and the average text is numeric.
                bar.ShowAverage = PrintAverage AndAlso IsNumeric(Average)
                If bar.ShowAverage Then bar.AverageValue = CInt(Average)
                pic.Image = bar.CreateImage()
            End If
        Next

        '関心・意欲・態度
        For Each name As String In {"lblKanten3", "lblHyoka3", "lblTotatsu3", "lblAverage3", "picGraph3", "lblGakusyu3"}
            ' Row 3 is hidden as a whole when Taido is False; its fields still bind and only
            ' visibility changes.
            Me.Detail.Controls(name).Visible = Taido
        Next
    End Sub

    ''' <summary>
    ''' Shared so R_ChartNenkan builds its labels the same way. The font and middle vertical
    ''' alignment are fixed, and a border is drawn unless prmBorder is False.
    ''' </summary>
    Friend Shared Function NewLabel(ByVal prmName As String, ByVal prmLeft As Single, ByVal prmTop As Single, ByVal prmWidth As Single, ByVal prmHeight As Single,
                                       ByVal prmDataField As String, ByVal prmFontSize As Single, ByVal prmAlignment As TextAlignment,
                                       Optional ByVal prmBorder As Boolean = True) As Label
        Dim lbl As New Label
        lbl.Name = prmName
        lbl.Left = prmLeft
        lbl.Top = prmTop
        lbl.Width = prmWidth
        lbl.Height = prmHeight
        lbl.DataField = prmDataField
        lbl.Font = New Font("ＭＳ ゴシック", prmFontSize)
        lbl.Alignment = prmAlignment
        lbl.VerticalAlignment = VerticalTextAlignment.Middle
        If prmBorder Then SetBorder(lbl.Border)
        Return lbl
    End Function

    ''' <summary>
    ''' Sets all four sides solid and leaves line weight and colour as the Border has them.
    ''' </summary>
    Friend Shared Sub SetBorder(ByVal prmBorder As Border)
        prmBorder.LeftStyle = BorderLineStyle.Solid
        prmBorder.RightStyle = BorderLineStyle.Solid
        prmBorder.TopStyle = BorderLineStyle.Solid
        prmBorder.BottomStyle = BorderLineStyle.Solid
    End Sub

End Class
