Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 前学年の復習（「N年へのステップ」）得点集計表（印刷）。児童ごとに合計点と得点率を並べ、
''' 最後にクラス平均を出す。データは F_Teichaku.GetPrintData の表（教科は１つ目の欄）。
''' </summary>
Public Class R_Teichaku
    Inherits SectionReport

    ''' <summary>
    ''' The columns sit side by side at x = 0, 0.6, 3.0 and 4.2, giving a table 5.4 wide.
    ''' </summary>
    Private Const W_NO As Single = 0.6!
    Private Const W_NAME As Single = 2.4!
    Private Const W_TEN As Single = 1.2!
    Private Const H_ROW As Single = 0.25!

    ''' <summary>クラス（クラス平均に使う）</summary>
    Public Property C_CL As ComClass.CL = Nothing

    ''' <summary>行の交互色</summary>
    Public Property CLR_ALT As Color = Color.Empty

    ''' <summary>
    ''' secDetail is declared WithEvents so secDetail_Format can handle its Format event. It is
    ''' created as a field initialiser, so it already exists when the constructor adds controls to
    ''' it.
    ''' </summary>
    Private WithEvents secDetail As New Detail With {.Name = "Detail", .Height = H_ROW, .CanGrow = False}
    ''' <summary>
    ''' The two footer cells are kept as fields so ReportStart can fill their text after
    ''' construction.
    ''' </summary>
    Private ReadOnly txtAvgTotal As TextBox
    Private ReadOnly txtAvgTotatsu As TextBox
    ''' <summary>
    ''' This counts the detail rows formatted so far. It is reset in ReportStart, so the colour
    ''' alternation restarts on every run.
    ''' </summary>
    Private _RowCount As Integer = 0

    Public Sub New()

        PageSettings.Margins.Left = 0.8!
        PageSettings.Margins.Right = 0.8!
        PageSettings.Margins.Top = 0.6!
        PageSettings.Margins.Bottom = 0.6!

        'タイトル・クラス・出力日と項目名
        Dim secGroup As New GroupHeader With {.Name = "GroupHeader1", .DataField = "strClass", .Height = 0.9!}
        secGroup.Controls.Add(New TextBox With {.Name = "txtTitle", .DataField = "Title", .Width = 4.0!, .Height = 0.3!,
                                                .Font = New Font("ＭＳ ゴシック", 14.0!), .CanGrow = False})
        secGroup.Controls.Add(New TextBox With {.Name = "txtClass", .DataField = "strClass", .Top = 0.35!, .Width = 2.0!, .Height = 0.25!, .CanGrow = False})
        secGroup.Controls.Add(New TextBox With {.Name = "txtOutputDate", .DataField = "strOutputDate", .Left = 3.4!, .Top = 0.35!, .Width = 2.0!, .Height = 0.25!,
                                                .Alignment = TextAlignment.Right, .CanGrow = False})
        secGroup.Controls.Add(Cell("lblSyuseki", String.Empty, "番号", 0, 0.65!, W_NO))
        secGroup.Controls.Add(Cell("lblName", String.Empty, "名前", W_NO, 0.65!, W_NAME))
        secGroup.Controls.Add(Cell("lblGoukei", String.Empty, "合計点", W_NO + W_NAME, 0.65!, W_TEN))
        secGroup.Controls.Add(Cell("lblTotatsu", String.Empty, "得点率(%)", W_NO + W_NAME + W_TEN, 0.65!, W_TEN))
        Sections.Add(secGroup)

        '児童ごとの合計点・得点率（欠席は「欠」）
        secDetail.Controls.Add(Cell("txtSyuseki", "intSyuseki", String.Empty, 0, 0, W_NO))
        secDetail.Controls.Add(Cell("txtName", "strName", String.Empty, W_NO, 0, W_NAME))
        secDetail.Controls.Add(Cell("txtGoukei1", "intGoukei1", String.Empty, W_NO + W_NAME, 0, W_TEN))
        secDetail.Controls.Add(Cell("txtTotatsu1", "strTotatsu1", String.Empty, W_NO + W_NAME + W_TEN, 0, W_TEN))
        ' The name column is the only left-aligned cell, since Cell centres everything.
        DirectCast(secDetail.Controls("txtName"), TextBox).Alignment = TextAlignment.Left
        Sections.Add(secDetail)

        'クラス平均
        Dim secFooter As New ReportFooter With {.Name = "ReportFooter", .Height = H_ROW}
        txtAvgTotal = Cell("txtAvgTotal", String.Empty, String.Empty, W_NO + W_NAME, 0, W_TEN)
        txtAvgTotatsu = Cell("txtAvgTotatsu", String.Empty, String.Empty, W_NO + W_NAME + W_TEN, 0, W_TEN)
        secFooter.Controls.Add(Cell("lblAvg", String.Empty, "クラス平均", 0, 0, W_NO + W_NAME))
        secFooter.Controls.Add(txtAvgTotal)
        secFooter.Controls.Add(txtAvgTotatsu)
        Sections.Add(secFooter)

    End Sub

    Private Sub R_Teichaku_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart

        _RowCount = 0
        ' Without C_CL, both average cells keep the empty Text given by Cell.
        If C_CL Is Nothing Then Exit Sub

        Dim Work1 As Integer
        Dim Work2 As Integer
        Dim Work3 As Integer
        Dim AvgTotatsu As Integer
        Dim AvgOmote As Integer
        Dim AvgUra As Integer
        Dim AvgTotal As Integer

        ' -1 は平均なし（空欄）
        C_CL.L_JD_TEICHAKU.GetSubjectAverage(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.前学年の復習),
                                             Work1, Work2, Work3, AvgTotatsu, AvgOmote, AvgUra, AvgTotal)
        txtAvgTotal.Text = If(AvgTotal <> -1, AvgTotal.ToString, String.Empty)
        txtAvgTotatsu.Text = If(AvgTotatsu <> -1, AvgTotatsu.ToString, String.Empty)

    End Sub

    Private Sub secDetail_Format(sender As Object, e As EventArgs) Handles secDetail.Format

        ' 一行おきに交互色
        Dim clr As Color = If(_RowCount Mod 2 = 1, CLR_ALT, Color.Transparent)
        ' Every control in the detail section was made by Cell, so the cast holds. Adding a
        ' non-TextBox control here would make the cast throw.
        For Each c As ARControl In secDetail.Controls
            DirectCast(c, TextBox).BackColor = clr
        Next
        ' The count is increased only after colouring, so the current row's parity decides its
        ' colour.
        _RowCount += 1

    End Sub

    ''' <summary>罫線で囲んだ一マス（DataField があれば項目の値、なければ Text）</summary>
    Private Function Cell(ByVal strName As String, ByVal strField As String, ByVal strText As String,
                          ByVal x As Single, ByVal y As Single, ByVal w As Single) As TextBox
        ' Every cell has the fixed height H_ROW, so header, detail and footer rows all line up on
        ' the same 0.25 grid.
        Dim txt As New TextBox With {.Name = strName, .DataField = strField, .Text = strText,
                                     .Left = x, .Top = y, .Width = w, .Height = H_ROW, .CanGrow = False,
                                     .Font = New Font("ＭＳ ゴシック", 10.0!),
                                     .Alignment = TextAlignment.Center, .VerticalAlignment = VerticalTextAlignment.Middle}
        txt.Border.LeftStyle = BorderLineStyle.Solid
        txt.Border.TopStyle = BorderLineStyle.Solid
        txt.Border.RightStyle = BorderLineStyle.Solid
        txt.Border.BottomStyle = BorderLineStyle.Solid
        Return txt
    End Function

End Class
