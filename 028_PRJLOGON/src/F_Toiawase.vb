' Two button handlers each start the shell on a URL held in clsGlobal. Each does so only after the
' user agrees, through the F_ToiawaseSub dialog or through message Msg355.
Imports ComControl
Imports ComShare
Imports ComShare.MS
Imports ComShare.GL

Public Class F_Toiawase

    Private Sub btnToiawase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnToiawase.Click

        Using frm As New F_ToiawaseSub
            ' Any result other than OK, such as closing the dialog, returns before the URL is
            ' started.
            If frm.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Return
            End If
            Try
                System.Diagnostics.Process.Start(clsGlobal.G_ToiawaseUrl)
            Catch ex As Exception
            End Try
        End Using

    End Sub


    Private Sub btnHomePage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHomePage.Click

        ' Only a No answer stops here; any other result goes on to open the page.
        If clsMsg.ShowMessage(Me, clsMsg.メッセージID.Msg355) = System.Windows.Forms.DialogResult.No Then
            Return
        End If
        Try
            System.Diagnostics.Process.Start(clsGlobal.G_HomePageUrl)
        Catch ex As Exception

        End Try

    End Sub

End Class
