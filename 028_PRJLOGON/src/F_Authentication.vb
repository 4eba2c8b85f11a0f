' Dialog that asks for a passcode and accepts it only when it exactly matches
' G_SY.SY_AUTHENTICATION.KaijoCode. On an empty or wrong entry it shows a message, puts focus back
' on the text box and returns False. On a match it writes the code into the S_RELEASE table of
' FunctionRestrictionRelease.db, which sits in the executable's folder. This write runs in a
' transaction. Pressing Enter runs the same check and closes the form with OK on success.
Imports ComDB
Imports ComLib.DB

''' <summary>認証するフォーム</summary>
''' <remarks></remarks>
Public Class F_Authentication
#Region "イベント"
    Private Sub txtPassword_PressEnterKey(sender As Object, e As EventArgs) Handles txtPassword.PressEnterKey
        ' DialogResult is reset to None so that a failed check leaves the form open.
        Me.DialogResult = DialogResult.None
        If OnOkButton() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
#End Region

    ''' <summary>[OK]時の処理</summary>
    ''' <returns>OK:True  それ以外:False</returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean
        '入力チェック
        If String.IsNullOrEmpty(txtPassword.TextValue) Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.入力してください_, "パスコード")
            txtPassword.Focus()
            Return False
        End If
        ' The comparison is an ordinal, case-sensitive string match.
        If txtPassword.TextValue <> G_SY.SY_AUTHENTICATION.KaijoCode Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.不正な値です_, "パスコード")
            txtPassword.Focus()
            Return False
        End If

        'S_RELEASEの開除コードを更新する
        Dim dbPath As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "FunctionRestrictionRelease.db")
        Dim db As New clsDB()
        db.Connect(dbPath, False)
        Try
            db.BeginTransaction()
            Dim strSQL As New ComLib.StringBuilderEx
            With strSQL
                .AppendLine("UPDATE")
                .AppendLine("    S_RELEASE")
                .AppendLine("SET")
                ' Single quotes are doubled to escape the SQL literal. Because the statement has
                ' no WHERE clause, every S_RELEASE row gets the code.
                .AppendLine("    KaijoCode = '{0}'", txtPassword.TextValue.Replace("'", "''"))
            End With

            db.Execute(strSQL.ToString(), False)

            db.Commit()
        Catch ex As Exception
            db.RollBack()
            Throw
        Finally
            db.DisConnect(True)
        End Try
        ' True is reached only after the commit has succeeded.
        Return True
    End Function


End Class
