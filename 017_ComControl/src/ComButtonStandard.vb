' Shows the wait cursor while click handlers run and restores the default in Finally, even if one
' throws.
Imports System.Windows.Forms

Public Class ComButtonStandard : Inherits Button

    Protected Overrides Sub OnClick(e As EventArgs)
        Try
            Cursor.Current = Cursors.WaitCursor
            MyBase.OnClick(e)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
End Class
