' Menu form that opens modal dialogs to write, read, open and restore data. The logged-on
' teacher's category decides which read dialog opens and whether the F_Open panel is shown. A
' write dialog that ends with Abort also closes this form with Abort.
Option Strict On
Option Explicit On
Imports ComShare.CS.clsCst

Public Class F_DataKanri

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        'データが削除されていたら、以降の処理を行わすメッセージだして終了
        If ComDB.DBGlobal.G_TC.D_TC_INFO.DataDel = 1 Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.デフォルトのデータやWin版の古い立ち上げをしている)
            Exit Sub
        End If

        ' If the write dialog returns Abort, this form returns Abort to its own caller and closes.
        ' Any other result leaves it open.
        Using F_Win As F_Write = New F_Write()
            If F_Win.ShowDialog() = Windows.Forms.DialogResult.Abort Then
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
            End If
        End Using
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        'ログオン者が学級担任の場合、専科担任の成績を読みこめるようにする。
        If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.学級担任) Then
            Using F_Win As F_Read = New F_Read
                F_Win.ShowDialog()
            End Using
        Else
            ' Any teacher category other than class teacher gets the F_ReadSenka dialog instead.
            Using F_Win As F_ReadSenka = New F_ReadSenka()
                F_Win.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub btnSenka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSenka.Click
        Using F_Win As F_Open = New F_Open()
            F_Win.ShowDialog()
        End Using
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Using F_Win As F_Restore = New F_Restore
            ' The restore dialog is given the shared G_TC object before it is shown.
            F_Win.C_TC = ComDB.DBGlobal.G_TC
            F_Win.ShowDialog()
        End Using
    End Sub

    Protected Overrides Sub ModuleInitialize()
        '学級担任の先生の場合は「学級担任への成績受け渡し」ボタンを非表示
        If ComShare.GL.clsGlobal.G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.学級担任) Then
            ' The restore panel moves into the hidden panel's position, taking its place on the
            ' form.
            pnlRestore.Location = pnlSenka.Location
            pnlSenka.Visible = False
        End If

    End Sub

End Class
