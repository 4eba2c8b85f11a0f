Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 成績診断シート【観点別・年間】（関心・意欲・態度あり）
''' 児童ごとに１ページ、教科ごとに観点の学期別・年間の評価・到達率・平均と診断
''' </summary>
Public Class R_ChartNenkan
    Inherits GrapeCity.ActiveReports.SectionReport

#Region "プロパティ"
    Public Property C_SY As TaldeLix.SY
    Public Property C_TC As ComTeacher.TC
    Public Property C_TCN As ComTeacher.TCN
    Public Property C_CL As ComClass.CL
    Public Property L_FX_KANTEN As ComTangen.LIST_FX_KANTEN
    Public Property PrintAverage As Boolean
    Public Property AverageType As Integer
    Public Property PrintJoken As ComControl.ComHimaSubFormP
    ''' <summary>
    ''' Same colour rule as the term sheet: "A", "B", then anything else.
    ''' </summary>
    Public Property CLR_A As Color = Color.Red
    Public Property CLR_B As Color = Color.Green
    Public Property CLR_C As Color = Color.Black
#End Region

#Region "セクション"
    ''' <summary>
    ''' There is no page header or footer, and each JidoId starts a new page.
    ''' </summary>
    Friend WithEvents GroupHeader1 As GroupHeader
    Friend WithEvents Detail As Detail
#End Region

    ''' <summary>関心・意欲・態度（３行目）を印刷するか</summary>
    Protected Taido As Boolean = True

    '学期（1,2,3）と年間（9）
    Private ReadOnly GakiList() As Integer = {1, 2, 3, 9}
    Private Const ROW_H As Single = 0.3!
    ''' <summary>
    ''' Each term takes three columns, so the width is 1.6 + 0.45 × 3 × 4 = 7.0 inches.
    ''' </summary>
    Private Const COL_W As Single = 0.45!

    ''' <summary>
    ''' Cells are named by row, then term, so row 2 of term 3 is lblHyoka23. Detail_Format rebuilds
    ''' the same keys.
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

        Me.GroupHeader1 = New GroupHeader With {.Name = "GroupHeader1", .DataField = "JidoId", .NewPage = NewPage.Before, .Height = 0.75!}
        Me.Detail = New Detail With {.Name = "Detail", .Height = 0.25! + ROW_H * 5 + 1.0!}

        '児童の見出し
        Me.GroupHeader1.Controls.Add(R_ChartGakki.NewLabel("lblReportName", 0, 0, 4.5!, 0.35!, "ReportName", 14, TextAlignment.Left, False))
        Me.GroupHeader1.Controls.Add(R_ChartGakki.NewLabel("lblSeitoName", 3.5!, 0.4!, 3.97!, 0.3!, "SeitoName", 11, TextAlignment.Right, False))

        '教科と学期の見出し（学期ごとに評価・到達率・平均）
        Me.Detail.Controls.Add(R_ChartGakki.NewLabel("lblSubjectNm", 0, 0, 1.6!, ROW_H * 2 + 0.25!, "SubjectNm", 10, TextAlignment.Left))
        For j As Integer = 0 To GakiList.Length - 1
            Dim left As Single = 1.6! + COL_W * 3 * j
            Dim GakkiField As String = If(GakiList(j) = 9, "", "GakkiName" & GakiList(j))
            Me.Detail.Controls.Add(R_ChartGakki.NewLabel("lblGakki" & GakiList(j), left, 0.25!, COL_W * 3, ROW_H, GakkiField, 9, TextAlignment.Center))
            Me.Detail.Controls.Add(R_ChartGakki.NewLabel("lblH" & GakiList(j), left, 0.25! + ROW_H, COL_W, ROW_H, "", 8, TextAlignment.Center))
            Me.Detail.Controls.Add(R_ChartGakki.NewLabel("lblT" & GakiList(j), left + COL_W, 0.25! + ROW_H, COL_W, ROW_H, "", 8, TextAlignment.Center))
            Me.Detail.Controls.Add(R_ChartGakki.NewLabel("lblA" & GakiList(j), left + COL_W * 2, 0.25! + ROW_H, COL_W, ROW_H, "", 8, TextAlignment.Center))
            DirectCast(Me.Detail.Controls("lblH" & GakiList(j)), Label).Text = "評価"
            DirectCast(Me.Detail.Controls("lblT" & GakiList(j)), Label).Text = "到達率"
            DirectCast(Me.Detail.Controls("lblA" & GakiList(j)), Label).Text = "平均"
        Next
        DirectCast(Me.Detail.Controls("lblGakki9"), Label).Text = "年間"

        '観点（1,2:観点 3:関心・意欲・態度）
        For i As Integer = 1 To 3
            Dim top As Single = 0.25! + ROW_H * (i + 1)
            Me.Detail.Controls.Add(R_ChartGakki.NewLabel("lblKanten" & i, 0, top, 1.6!, ROW_H, "Kanten" & i, 9, TextAlignment.Left))
            For j As Integer = 0 To GakiList.Length - 1
                Dim left As Single = 1.6! + COL_W * 3 * j
                Dim key As String = i.ToString & GakiList(j).ToString
                Me.Detail.Controls.Add(R_ChartGakki.NewLabel("lblHyoka" & key, left, top, COL_W, ROW_H, "Hyoka" & key, 11, TextAlignment.Center))
                Me.Detail.Controls.Add(R_ChartGakki.NewLabel("lblTotatsu" & key, left + COL_W, top, COL_W, ROW_H, "Totatsu" & key, 9, TextAlignment.Right))
                Me.Detail.Controls.Add(R_ChartGakki.NewLabel("lblAverage" & key, left + COL_W * 2, top, COL_W, ROW_H, "Average" & key, 9, TextAlignment.Right))
            Next
        Next

        '診断
        Me.Detail.Controls.Add(R_ChartGakki.NewLabel("lblSindan", 0, 0.25! + ROW_H * 5 + 0.05!, 7.47!, 0.9!, "Sindan", 8, TextAlignment.Left))

        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
    End Sub

    ''' <summary>
    ''' 評価の色、平均、関心・意欲・態度の行
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As EventArgs) Handles Detail.Format
        ' Three rows times four term columns give twelve cells per subject; row 1 of the yearly
        ' column (9) has key "19".
        For i As Integer = 1 To 3
            For Each Gaki As Integer In GakiList
                Dim key As String = i.ToString & Gaki.ToString
                Dim lblHyoka As Label = DirectCast(Me.Detail.Controls("lblHyoka" & key), Label)
                Select Case lblHyoka.Text
                    Case "A" : lblHyoka.ForeColor = CLR_A
                    Case "B" : lblHyoka.ForeColor = CLR_B
                    Case Else : lblHyoka.ForeColor = CLR_C
                End Select
                If PrintAverage = False Then DirectCast(Me.Detail.Controls("lblAverage" & key), Label).Text = String.Empty
                ' Only row 3's cells depend on Taido, and its label is hidden after the loop.
                If i = 3 Then
                    lblHyoka.Visible = Taido
                    Me.Detail.Controls("lblTotatsu" & key).Visible = Taido
                    Me.Detail.Controls("lblAverage" & key).Visible = Taido
                End If
            Next
        Next
        Me.Detail.Controls("lblKanten3").Visible = Taido
    End Sub

End Class
