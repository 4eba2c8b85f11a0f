' Collects a new password, a secret-question choice and its answer, and hands them to the caller
' through D_TC_INFO. The load handler fills the secret-question combo. When OK is pressed,
' ProcExecute checks the password and then the answer, focusing the first field that fails and
' returning False. D_TC_INFO must be assigned before OK is pressed, because ProcExecute writes
' into it.
Imports ComShare.MS
Imports ComDB.DBGlobal
Public Class F_PASSWORD
    Inherits ComControl.ComHimaSubFormA

#Region "プロパティ"
    '** プロパティ **

    '＜使用クラス＞
    Private _D_TC_INFO As ComTeacher.TC_INFO = Nothing
    Public Property D_TC_INFO() As ComTeacher.TC_INFO
        Get
            Return _D_TC_INFO
        End Get
        Set(ByVal Value As ComTeacher.TC_INFO)
            _D_TC_INFO = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' True only while the load handler runs; the Finally block resets it even if filling the combo
    ''' throws.
    ''' </summary>
    Private _LoadFlg As Boolean = False

#Region "イベントプロシージャ"
    '** イベントプロシージャ **
    Private Sub F_PASSWORD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            _LoadFlg = True

            '***** 共通項目設定 *****

            '秘密の質問のコンボボックスを作成します。
            G_SY.SetSecretCombo(Me.cmbSecretCd)

        Finally
            _LoadFlg = False
        End Try
    End Sub


#End Region

    'パスワードチェック
    Protected Overrides Function OnOkButton() As Boolean
        '更新処理
        Return ProcExecute()

    End Function


    ''' <summary>
    ''' Checks run in order: not empty, at least 4 characters, then both boxes equal. For example
    ''' "abc" fails on length before matching is tested. Only the first box is length-checked; a
    ''' mismatch catches a bad second box.
    ''' </summary>
    Private Function checkPassword(ByVal txtObj1 As ComControl.ComEdit, ByVal txtObj2 As ComControl.ComEdit) As Boolean

        If String.IsNullOrEmpty(txtObj1.Text) Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.必須未入力, "パスワード")
            Return False
        End If

        If txtObj1.Text.Length < 4 Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.パスワード文字数未満メッセージ)
            Return False
        End If

        '２回入力されたパスワードが一致するかチェックを行う
        If txtObj1.Text <> txtObj2.Text Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.パスワード誤り)
            Return False
        End If

        Return True
    End Function

    Private Function checkAnswer(ByVal txtObj As ComControl.ComEdit) As Boolean

        If String.IsNullOrEmpty(txtObj.Text) Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.必須未入力, "秘密の質問の答え")
            Return False
        End If

        ' 10 characters pass and 11 are rejected.
        If txtObj.Text.Length > 10 Then
            ''文字数オーバーメッセージ
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.文字数オーバーメッセージ, "１０文字")
            Return False
        End If

        Return True

    End Function

    Private Function ProcExecute() As Boolean


        If Not checkPassword(Me.txtPassword1, Me.txtPassword2) Then
            Me.txtPassword1.Focus()
            Return False
        End If


        If Not checkAnswer(Me.txtAnswer) Then
            Me.txtAnswer.Focus()
            Return False
        End If


        '正常ならば、値をの受け渡し
        D_TC_INFO.Password = Me.txtPassword1.Text

        D_TC_INFO.SecretCd = CInt(Me.cmbSecretCd.SelectedValue)
        D_TC_INFO.Answer = Me.txtAnswer.Text

        Return True

    End Function

    Private Sub ComCheckBox_ShowPassword_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComCheckBox_ShowPassword.CheckedChanged
        'パスワードの表示／非表示を切り替える
        If Me.ComCheckBox_ShowPassword.Checked = True Then
            ' NullChar as PasswordChar shows plain text, while "*" masks each character.
            Me.txtPassword1.PasswordChar = ControlChars.NullChar
            Me.txtPassword2.PasswordChar = ControlChars.NullChar
        Else
            Me.txtPassword1.PasswordChar = "*"c
            Me.txtPassword2.PasswordChar = "*"c
        End If
        Me.txtPassword1.Focus() 'フォーカスが外れると、表示されないので、フォーカスをあてる
    End Sub
End Class
