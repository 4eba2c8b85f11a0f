Imports ComShare.GL

''' <summary>起動パスワードの確認（このプログラムの設定の「起動パスワード設定」で設定したもの）</summary>
Public Class F_StartAuth

#Region "イベント"
    ''' <summary>
    ''' Enter runs the same check as the OK button. DialogResult is reset to None first so a failed
    ''' check keeps the dialog open; only a success sets OK and closes it.
    ''' </summary>
    Private Sub txtPassword_PressEnterKey(sender As Object, e As EventArgs) Handles txtPassword.PressEnterKey
        Me.DialogResult = DialogResult.None
        If OnOkButton() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
#End Region

    ''' <summary>[OK]時の処理</summary>
    ''' <returns>パスワードが一致:True  それ以外:False</returns>
    Protected Overrides Function OnOkButton() As Boolean
        '入力チェック
        If String.IsNullOrEmpty(txtPassword.TextValue) Then
            ' An empty field stops here, before the stored password is decoded.
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID._0177, "パスワード")
            txtPassword.Focus()
            Return False
        End If
        '起動パスワードと照合（保存時のスクランブルを戻して比べる）
        If txtPassword.TextValue <> F_Login.fncPassDecode(clsGlobal.G_KidoPassword) Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID._0174)
            ' A wrong password is cleared so the next try starts from a blank field.
            txtPassword.TextValue = String.Empty
            txtPassword.Focus()
            Return False
        End If

        Return True
    End Function

End Class
