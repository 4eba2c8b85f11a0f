Imports ComDB
Imports ComShare.MS

''' <summary>ログイン中の先生の名前を変更する（M_SENSEI.TeacherNm）</summary>
Public Class F_SenseiRename

    Private Sub F_SenseiRename_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        txtName.Text = DBGlobal.G_TC.D_TC_INFO.TeacherNm
    End Sub

    ''' <summary>[OK]時の処理</summary>
    Protected Overrides Function OnOkButton() As Boolean
        ' A name made only of spaces counts as empty; the trimmed text is what gets saved.
        If String.IsNullOrEmpty(txtName.Text.Trim) Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.Error_Input_Enter_NoOmission, "先生の名前")
            txtName.Focus()
            Return False
        End If

        ' updateM_SENSEI is given only the connection, so the new name goes into the shared
        ' D_TC_INFO first.
        DBGlobal.G_TC.D_TC_INFO.TeacherNm = txtName.Text.Trim
        Try
            ' The update runs in a transaction on P_ORIGINALDB: a failure rolls back and is
            ' rethrown, Finally disconnects, and the save message appears only after Commit.
            DBGlobal.G_DB.Connect(ComShare.GL.Path.P_ORIGINALDB, False)
            Try
                DBGlobal.G_DB.BeginTransaction()
                DBGlobal.G_TC.D_TC_INFO.updateM_SENSEI(DBGlobal.G_DB)
                DBGlobal.G_DB.Commit()
            Catch ex As Exception
                DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

        clsMsg.ShowMessage(Me, clsMsg.メッセージID.Normal_Info_Save)
        Return True
    End Function

End Class
