Imports PRJ_TsutiSakusei

''' <summary>
''' イメージプレビュー
''' </summary>
''' <remarks>
''' 入力中の欄（図形名）を、その児童の通知表に出るとおりに見せる。値は通知表の画面が C_CL に入れたもの
''' （PRJ_TsutiSakusei の G_Manager が持つクラスのデータ）を読む。画面を動かすと、その位置を保つ（PreviewMove）。
''' </remarks>
Public Class F_ImagePreview

    ''' <summary>
    ''' True only while RefreshView runs. It lets the Move handler ignore the move caused by
    ''' RefreshView setting Location itself.
    ''' </summary>
    Private _Refreshing As Boolean = False

#Region "プロパティ"
    ''' <summary>表示する児童</summary>
    Public Property 児童 As ComClass.JD_BASE = Nothing
    ''' <summary>表示する学期</summary>
    Public Property 学期 As Integer = 1
    ''' <summary>表示する欄（通知表の図形の名前）</summary>
    Public Property 図形名 As String = String.Empty
    ''' <summary>欄の中の連番（予備項目の番号など）</summary>
    Public Property 連番 As Integer = 0
    ''' <summary>教科別の欄の教科</summary>
    Public Property 対象教科 As Integer = -1
    ''' <summary>欄の見出し</summary>
    Public Property FormName As String = String.Empty
    ''' <summary>文字を縮小して出す</summary>
    Public Property FontControl As Boolean = False
    ''' <summary>文字を縮小して出す（欄が２つのとき）</summary>
    Public Property FontControls As Boolean() = {False, False}
    ''' <summary>表示する位置</summary>
    Public Property LocationX As Integer = 0
    ''' <summary>
    ''' LocationX and LocationY are applied only while PreviewMove is False. After the user has
    ''' moved the window, they are ignored.
    ''' </summary>
    Public Property LocationY As Integer = 0
    ''' <summary>利用者が画面を動かした</summary>
    Public Property PreviewMove As Boolean = False
#End Region

    ''' <summary>
    ''' Only the designer's controls are set up here; the content is filled by RefreshView.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' 表示を作り直す
    ''' </summary>
    Public Sub RefreshView()
        ' The flag is set before Location changes. Finally clears it again even on the early Exit
        ' Sub or an exception.
        _Refreshing = True
        Try
            If Not PreviewMove Then
                Me.Location = New Point(LocationX, LocationY)
            End If
            ' All three labels are cleared before the early exit, so text from a previously shown
            ' child never remains.
            lblTitle.Text = FormName
            txtView.Text = String.Empty
            lblJido.Text = String.Empty
            ' Without a child or loaded class data, the window shows only the title.
            If 児童 Is Nothing OrElse G_Manager.P_CL Is Nothing Then Exit Sub

            ' The grade comes from the global G_Nen, not from G_Manager.P_Nen.
            Dim Nen As Integer = ComShare.GL.clsGlobal.G_Nen
            lblJido.Text = TsutiData.GetTitle(Nen, 学期, G_Manager.P_CL.D_CL_INFO, 児童)

            Dim lines As New List(Of String)
            ' The spare field reads the child's value for the term straight from the ayumi data,
            ' using 連番 as the item number. If() turns a Nothing value into an empty line.
            If 図形名 = TsutiData.C_欄_予備 Then
                Dim value As String = G_Manager.P_CL.L_JD_AYUMI_JIDO.FindData(児童.JidoId, 学期).YobiValue(連番)
                lines.Add(If(value, String.Empty))
            Else
                For Each item As String() In TsutiData.GetRanValues(Nen, 学期, 児童.JidoId, 図形名)
                    ' An item with no name shows only its value. Otherwise it becomes
                    ' "name：value"; for example, {"…", "学級活動", "係"} gives "学級活動：係".
                    lines.Add(If(item(1) = String.Empty, String.Empty, item(1) & "：") & item(2))
                Next
            End If
            ' Lines are joined with CRLF so each item shows on its own line in the text box.
            txtView.Text = String.Join(vbCrLf, lines)

            '文字の縮小
            Dim blnShrink As Boolean = FontControl OrElse FontControls.Any(Function(x) x)
            ' The font shrinks only when a shrink flag is set and the text is over 100 characters.
            ' For example, 120 characters with FontControl on gives 8pt; 80 characters gives
            ' 10.5pt.
            txtView.Font = New Font(txtView.Font.FontFamily, If(blnShrink AndAlso txtView.Text.Length > 100, 8.0!, 10.5!))
        Finally
            _Refreshing = False
        End Try
    End Sub

    ''' <summary>
    ''' 利用者が動かしたときは、その位置を保つ
    ''' </summary>
    Private Sub F_ImagePreview_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        ' Moves while hidden, or during RefreshView, are not counted. Only a visible move outside
        ' a refresh makes RefreshView stop resetting the position.
        If Me.Visible AndAlso Not _Refreshing Then
            PreviewMove = True
        End If
    End Sub

    ''' <summary>
    ''' 閉じるボタンでは隠すだけ（呼び出し元が持ち続ける）
    ''' </summary>
    Private Sub F_ImagePreview_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close by the user is turned into Hide. Other close reasons, such as the owner or
        ' the application closing, close the form normally.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
