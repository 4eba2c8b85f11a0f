Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 成績診断シート【観点別+単元別】
''' 児童ごとに１ページ、教科（学期）ごとに単元の観点・評価・到達率・平均・グラフ・学習の様子、最後に観点別の所見
''' </summary>
Public Class R_GraphGakki
    Inherits GrapeCity.ActiveReports.SectionReport

#Region "プロパティ"
    Public Property C_SY As TaldeLix.SY
    Public Property C_TC As ComTeacher.TC
    Public Property C_TCN As ComTeacher.TCN
    Public Property C_CL As ComClass.CL
    Public Property L_FX_KANTEN As ComTangen.LIST_FX_KANTEN
    Public Property PrintAverage As Boolean
    Public Property AverageType As Integer
    Public Property CLR_A As Color = Color.Red
    Public Property CLR_B As Color = Color.Green
    Public Property CLR_C As Color = Color.Black
    ''' <summary>観点合計で印刷する</summary>
    Public Property Gokei As Boolean
#End Region

#Region "セクション"
    ''' <summary>
    ''' GroupHeader1 groups records by strJidoId and starts each student on a new page, and
    ''' GroupHeader2 groups them by strSubject inside it, so the data source must be ordered by
    ''' student and then by subject.
    ''' </summary>
    Friend WithEvents GroupHeader1 As GroupHeader
    Friend WithEvents GroupHeader2 As GroupHeader
    Friend WithEvents Detail As Detail
    Friend WithEvents GroupFooter2 As GroupFooter
    Friend WithEvents GroupFooter1 As GroupFooter
#End Region

    ''' <summary>
    ''' The detail section holds a fixed set of five viewpoint rows, and Detail_Format hides the
    ''' rows beyond each record's KantenSu.
    ''' </summary>
    Private Const KANTEN_MAX As Integer = 5
    ''' <summary>
    ''' Height in inches of one viewpoint row, also used to stack the six comment rows in
    ''' GroupFooter2.
    ''' </summary>
    Private Const ROW_H As Single = 0.3!

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.PageSettings.PaperKind = Printing.PaperKind.A4
        Me.PageSettings.Margins.Left = 0.4!
        Me.PageSettings.Margins.Right = 0.4!
        Me.PageSettings.Margins.Top = 0.4!
        Me.PageSettings.Margins.Bottom = 0.4!

        Me.GroupHeader1 = New GroupHeader With {.Name = "GroupHeader1", .DataField = "strJidoId", .NewPage = NewPage.Before, .Height = 0.7!}
        Me.GroupHeader2 = New GroupHeader With {.Name = "GroupHeader2", .DataField = "strSubject", .Height = 0.55!}
        Me.Detail = New Detail With {.Name = "Detail", .Height = 0.05!}
        Me.GroupFooter2 = New GroupFooter With {.Name = "GroupFooter2", .Height = 0.1!}
        Me.GroupFooter1 = New GroupFooter With {.Name = "GroupFooter1", .Height = 0}

        '児童の見出し
        Me.GroupHeader1.Controls.Add(NewLabel("lblTitle", 0, 0, 4.5!, 0.35!, "strTitle", 14, TextAlignment.Left, False))
        Me.GroupHeader1.Controls.Add(NewLabel("lblDate", 4.5!, 0.05!, 2.97!, 0.3!, "strDate", 9, TextAlignment.Right, False))
        Me.GroupHeader1.Controls.Add(NewLabel("lblName", 3.0!, 0.38!, 4.47!, 0.3!, "strName", 11, TextAlignment.Right, False))

        '教科（学期）と列の見出し
        Me.GroupHeader2.Controls.Add(NewLabel("lblSubject", 0, 0.05!, 7.47!, 0.25!, "strSubject", 10, TextAlignment.Left))
        DirectCast(Me.GroupHeader2.Controls("lblSubject"), Label).BackColor = Color.Lavender
        Me.GroupHeader2.Controls.Add(NewLabel("lblHTangen", 0, 0.3!, 1.3!, 0.25!, "", 9, TextAlignment.Center))
        Me.GroupHeader2.Controls.Add(NewLabel("lblHKanten", 1.3!, 0.3!, 1.0!, 0.25!, "", 9, TextAlignment.Center))
        Me.GroupHeader2.Controls.Add(NewLabel("lblHHyoka", 2.3!, 0.3!, 0.4!, 0.25!, "", 9, TextAlignment.Center))
        Me.GroupHeader2.Controls.Add(NewLabel("lblHTotatsu", 2.7!, 0.3!, 0.5!, 0.25!, "", 9, TextAlignment.Center))
        Me.GroupHeader2.Controls.Add(NewLabel("lblHHeikin", 3.2!, 0.3!, 0.5!, 0.25!, "strHeikinTitle", 9, TextAlignment.Center))
        Me.GroupHeader2.Controls.Add(NewLabel("lblHGraph", 3.7!, 0.3!, 1.6!, 0.25!, "", 9, TextAlignment.Center))
        Me.GroupHeader2.Controls.Add(NewLabel("lblHSindan", 5.3!, 0.3!, 2.17!, 0.25!, "", 9, TextAlignment.Center))
        DirectCast(Me.GroupHeader2.Controls("lblHTangen"), Label).Text = "単元名"
        DirectCast(Me.GroupHeader2.Controls("lblHKanten"), Label).Text = "観点"
        DirectCast(Me.GroupHeader2.Controls("lblHHyoka"), Label).Text = "評価"
        DirectCast(Me.GroupHeader2.Controls("lblHTotatsu"), Label).Text = "到達率"
        DirectCast(Me.GroupHeader2.Controls("lblHGraph"), Label).Text = "到達率グラフ"
        DirectCast(Me.GroupHeader2.Controls("lblHSindan"), Label).Text = "学習の様子（単元別）"

        '単元（観点ごとの行）
        Me.Detail.Controls.Add(NewLabel("lblTangenNm", 0, 0, 1.3!, ROW_H, "strTangenNm", 9, TextAlignment.Left))
        For k As Integer = 1 To KANTEN_MAX
            Dim top As Single = ROW_H * (k - 1)
            Me.Detail.Controls.Add(NewLabel("lblKanten" & k, 1.3!, top, 1.0!, ROW_H, "Kanten" & k, 8, TextAlignment.Left))
            Me.Detail.Controls.Add(NewLabel("lblHyoka" & k, 2.3!, top, 0.4!, ROW_H, "Hyoka" & k, 11, TextAlignment.Center))
            Me.Detail.Controls.Add(NewLabel("lblTotatsu" & k, 2.7!, top, 0.5!, ROW_H, "bytTotatsu" & k, 9, TextAlignment.Right))
            Me.Detail.Controls.Add(NewLabel("lblHeikin" & k, 3.2!, top, 0.5!, ROW_H, "intHeikin" & k, 9, TextAlignment.Right))
        Next
        Dim pic As New Picture With {.Name = "picGraph", .Left = 3.7!, .Top = 0, .Width = 1.6!, .Height = ROW_H, .SizeMode = SizeModes.Stretch}
        SetBorder(pic.Border)
        Me.Detail.Controls.Add(pic)
        Me.Detail.Controls.Add(NewLabel("lblSindanbun", 5.3!, 0, 2.17!, ROW_H, "strSindanbun", 7, TextAlignment.Left))

        '観点別の所見
        For k As Integer = 0 To 5
            Me.GroupFooter2.Controls.Add(NewLabel("lblYousuTitle" & k, 0, 0.1! + ROW_H * k, 1.3!, ROW_H, "strYousuTitle" & k, 8, TextAlignment.Left))
            Me.GroupFooter2.Controls.Add(NewLabel("lblYousu" & k, 1.3!, 0.1! + ROW_H * k, 6.17!, ROW_H, "strYousu" & k, 8, TextAlignment.Left))
        Next

        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.GroupHeader2)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter2)
        Me.Sections.Add(Me.GroupFooter1)
    End Sub

    ''' <summary>
    ''' 観点の数だけ行を出し、評価の色とグラフを付ける
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As EventArgs) Handles Detail.Format
        ' Val turns non-numeric text into 0, so such a record hides all five rows but still keeps
        ' a one-row height below.
        Dim KantenSu As Integer = CInt(Val(Fields("KantenSu").Value.ToString))
        Dim HyokaDisp As Boolean = Fields("strHyokaDisp").Value.ToString <> "0"
        Dim L_KantenCd As New List(Of Integer)
        Dim L_Totatsu As New List(Of Integer)
        Dim L_Heikin As New List(Of Integer)

        For k As Integer = 1 To KANTEN_MAX
            Dim Visible As Boolean = (k <= KantenSu)
            Dim lblHyoka As Label = DirectCast(Me.Detail.Controls("lblHyoka" & k), Label)
            Me.Detail.Controls("lblKanten" & k).Visible = Visible
            Me.Detail.Controls("lblTotatsu" & k).Visible = Visible
            Me.Detail.Controls("lblHeikin" & k).Visible = Visible
            lblHyoka.Visible = Visible
            If Not Visible Then Continue For

            ' A viewpoint code of "99", or the Gokei switch, labels that row as the total.
            If Gokei OrElse Fields("KantenCd" & k).Value.ToString = "99" Then DirectCast(Me.Detail.Controls("lblKanten" & k), Label).Text = "合計"
            If Not HyokaDisp Then lblHyoka.Text = String.Empty
            ' The colour is chosen after any blanking, so a hidden or empty evaluation, or any
            ' text other than "A" or "B", gets CLR_C.
            Select Case lblHyoka.Text
                Case "A" : lblHyoka.ForeColor = CLR_A
                Case "B" : lblHyoka.ForeColor = CLR_B
                Case Else : lblHyoka.ForeColor = CLR_C
            End Select
            If Not PrintAverage Then DirectCast(Me.Detail.Controls("lblHeikin" & k), Label).Text = String.Empty

            ' The lists are filled only for visible rows, so each list holds KantenSu entries and
            ' the three stay index-aligned; -1 marks a row with no average to plot.
            L_KantenCd.Add(CInt(Val(Fields("KantenCd" & k).Value.ToString)))
            L_Totatsu.Add(CInt(Val(Fields("intTotatsu" & k).Value.ToString)))
            If PrintAverage AndAlso IsNumeric(Fields("intHeikin" & k).Value) Then
                L_Heikin.Add(CInt(Fields("intHeikin" & k).Value))
            Else
                L_Heikin.Add(-1)
            End If
        Next

        '単元名・グラフ・学習の様子は観点の行すべての高さ
        Dim Height As Single = ROW_H * Math.Max(KantenSu, 1)
        Me.Detail.Controls("lblTangenNm").Height = Height
        Me.Detail.Controls("lblSindanbun").Height = Height
        Dim pic As Picture = DirectCast(Me.Detail.Controls("picGraph"), Picture)
        pic.Height = Height
        Dim bar As New ComChart.BarGraph
        ' 160 by 30 pixels per row keeps 100 pixels per inch against the 1.6 by 0.3 picture, so
        ' the stretched image is not distorted.
        bar.Size = New Size(160, 30 * Math.Max(KantenSu, 1))
        bar.ReportMode = True
        bar.ShowAverage = PrintAverage
        pic.Image = bar.CreateImageEx(C_SY, CInt(Val(Fields("strSubjectCd").Value.ToString)), L_KantenCd, L_Totatsu, L_Heikin,
                                      CInt(Val(Fields("Taido").Value.ToString)), Fields("TaidoHyoka").Value.ToString, 30, 0)
    End Sub

    ''' <summary>
    ''' Labels are bordered unless prmBorder is False, which only the student heading labels pass.
    ''' </summary>
    Private Shared Function NewLabel(ByVal prmName As String, ByVal prmLeft As Single, ByVal prmTop As Single, ByVal prmWidth As Single, ByVal prmHeight As Single,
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
    ''' Applies a solid line to all four sides, for labels and for the graph picture alike.
    ''' </summary>
    Private Shared Sub SetBorder(ByVal prmBorder As Border)
        prmBorder.LeftStyle = BorderLineStyle.Solid
        prmBorder.RightStyle = BorderLineStyle.Solid
        prmBorder.TopStyle = BorderLineStyle.Solid
        prmBorder.BottomStyle = BorderLineStyle.Solid
    End Sub

End Class
