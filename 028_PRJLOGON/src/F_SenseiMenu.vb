' Teacher menu form that opens dialogs for changing the icon, name and password, and deletes the
' teacher's data. Each dialog button hides this form, shows the dialog modally, then shows the
' form again. Deletion asks for confirmation, then runs every delete in one transaction on the
' original database, rolling back and rethrowing on error and always disconnecting. On success it
' shows a completion message and closes with DialogResult Abort.
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.GL
Imports ComShare.MS
Imports PRJ_DataKanri

Public Class F_SenseiMenu
    Inherits ComControl.ComHimaSubFormA

#Region "アイコン設定"
    Private Sub btnIconChange_Click(sender As Object, e As EventArgs) Handles btnIconChange.Click
        Using dialog As New F_IconSettei()
            ' Hiding first keeps only the dialog visible, and Using disposes the dialog after it
            ' closes.
            Me.Hide()
            dialog.ShowDialog(Me)
            Me.Show()
        End Using
    End Sub
#End Region
#Region "先生名の変更"
    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click
        Using dialog As New F_SenseiRename()
            Me.Hide()
            dialog.ShowDialog(Me)
            Me.Show()
        End Using
    End Sub
#End Region
#Region "パスワードの変更"
    Private Sub btnPwdChange_Click(sender As Object, e As EventArgs) Handles btnPwdChange.Click
        Using dialog As New F_Change()
            Me.Hide()
            ' Assigned before ShowDialog so the dialog has the logged-in teacher's info while it
            ' is open.
            dialog.P_TC_INFO = ComDB.DBGlobal.G_TC.D_TC_INFO
            dialog.ShowDialog(Me)
            Me.Show()
        End Using
    End Sub
#End Region
#Region "先生情報の削除削除"
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDeleteSensei.Click
        Dim b_sql As ComLib.StringBuilderEx
        Dim tbl_shuuyou As String
        Dim tbl_shuuan As String

        '再確認
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Message172, ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherNm + " 先生") = Windows.Forms.DialogResult.No Then

            ' Answering No returns before any connection is opened.
            Return
        End If
        Try
            ComDB.DBGlobal.G_DB.Connect(ComShare.GL.Path.P_ORIGINALDB, False)
            Try
                '処理開始
                ComDB.DBGlobal.G_DB.BeginTransaction()

                'データ削除
                DataReadWrite.DeleteAllData(ComDB.DBGlobal.G_DB, DataReadWrite.削除タイプ.Type_Deleteyear)
                ' The extra cleanup runs only for the TC_ZENKO teacher type, and only when
                ' 全校管理アカウントの有無 returns False.
                If clsGlobal.G_TeacherKbn.ToString = ToID(CS.clsCst.先生区分.TC_ZENKO) AndAlso ComTeacher.LIST_TC_INFO.全校管理アカウントの有無(ComDB.DBGlobal.G_DB) = False Then
                    For Each tbl_shuuyou In New String() {"M_PERIOD", "M_PERIOD_WEEK", "M_SUBJECT", "M_MSUBJECT_MASTER", "M_JISUU", "M_BUNRUI_KOMOKU", "D_KYOUKASHO_TANGEN", "D_KYOKASHO_BUNRUI_KOMOKU", "D_KYOKASHO_DOTOKU_NAIYO_KOMOKU", "M_YOTEI"}
                        b_sql = New ComLib.StringBuilderEx

                        With b_sql
                            ' Only rows whose TeacherId is ZENKO are removed from these tables.
                            .AppendLine("DELETE FROM {V0}", tbl_shuuyou)
                            .AppendLine("WHERE")
                            .AppendLine("    TeacherId = {0}", "ZENKO")
                        End With
                        ComDB.DBGlobal.G_DB.Execute(b_sql.ToString, False)
                    Next


                    For Each tbl_shuuan In CS.clsCst.C_Tables_Syuuan_Zenko
                        b_sql = New ComLib.StringBuilderEx

                        With b_sql
                            ' No WHERE clause, so these tables are emptied completely.
                            .AppendLine("DELETE FROM {V0}", tbl_shuuan)
                        End With
                        ComDB.DBGlobal.G_DB.Execute(b_sql.ToString, False)
                    Next
                End If
                '処理終了
                ComDB.DBGlobal.G_DB.Commit()

            Catch ex As Exception
                ComDB.DBGlobal.G_DB.RollBack()
                ' Rethrowing skips the completion message and the close, while Finally still
                ' disconnects.
                Throw
            End Try
        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try
        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Message154)
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub
#End Region
End Class
