''' <summary>
''' 出欠の入力（表示中の児童の、学期の授業日数と出席停止・忌引・欠席の日数）
''' </summary>
''' <remarks>OK のときだけ、呼び出し元が日数を読み戻す。</remarks>
Public Class F_SyuketsuInput

#Region "プロパティ"
    ''' <summary>先生の学年のデータ</summary>
    Public Property C_TCN As ComTeacher.TCN
    ''' <summary>クラスのデータ</summary>
    Public Property C_CL As ComClass.CL
    ''' <summary>児童ID</summary>
    Public Property JidoId As String = String.Empty
    ''' <summary>出欠の記録の入力方法</summary>
    Public Property Syuseki As String = String.Empty
    ''' <summary>授業日数</summary>
    Public Property Jnichi As Integer = 0
    ''' <summary>出席停止の日数</summary>
    Public Property Teishi As Integer = 0
    ''' <summary>忌引の日数</summary>
    Public Property Kibiki As Integer = 0
    ''' <summary>病気欠席の日数</summary>
    Public Property Byouki As Integer = 0
    ''' <summary>事故欠席の日数</summary>
    Public Property Jiko As Integer = 0
#End Region

    ''' --------------------------------------------------
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' --------------------------------------------------
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The child's name label is filled only when a class is set, and FindData gets JidoId
        ' exactly as the caller assigned it.
        If C_CL IsNot Nothing Then
            lblJido.Text = C_CL.L_JD_BASE.FindData(JidoId).Name
        End If
        ' The spinners start from the values the caller put into the properties, so those values
        ' must be set before Load. A value outside a spinner's Minimum and Maximum makes the
        ' assignment throw ArgumentOutOfRangeException.
        numJnichi.Value = Jnichi
        numTeishi.Value = Teishi
        numKibiki.Value = Kibiki
        numByouki.Value = Byouki
        numJiko.Value = Jiko
    End Sub

    ''' --------------------------------------------------
    ''' <summary>
    ''' OKボタンClick時処理
    ''' </summary>
    ''' --------------------------------------------------
    Protected Overrides Function OnOkButton() As Boolean
        ' The properties are overwritten only on OK, so after Cancel they keep the caller's
        ' values. CInt rounds the spinner's Decimal to the nearest integer, with halves going to
        ' even, so 2.5 becomes 2.
        Jnichi = CInt(numJnichi.Value)
        Teishi = CInt(numTeishi.Value)
        Kibiki = CInt(numKibiki.Value)
        Byouki = CInt(numByouki.Value)
        Jiko = CInt(numJiko.Value)
        Return True
    End Function

End Class
