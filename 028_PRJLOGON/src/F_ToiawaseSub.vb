' Clicking btnAccess closes the dialog with DialogResult OK, which F_Toiawase needs before it
' starts its URL.
Imports ComControl

Public Class F_ToiawaseSub
    Private Sub btnAccess_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAccess.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
