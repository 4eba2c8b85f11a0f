Public Class ComListBox
    Inherits ListBox

#Region "Events"

    ''' <summary>
    ''' 選択インデックス変更
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overloads Overrides Sub OnSelectedIndexChanged(e As EventArgs)
        Try
            ' Finally resets the cursor to Default even when a handler throws.
            If Me.FindForm IsNot Nothing Then Me.FindForm.Cursor = Cursors.WaitCursor
            MyBase.OnSelectedIndexChanged(e)
        Finally
            If Me.FindForm IsNot Nothing Then Me.FindForm.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' キーダウン
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overloads Overrides Sub OnKeyDown(e As KeyEventArgs)
        ' In single-selection mode Space is swallowed before the base handler, so KeyDown
        ' subscribers never see it.
        If e.KeyCode = Keys.Space Then
            If SelectionMode = Windows.Forms.SelectionMode.One Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
        End If
        MyBase.OnKeyDown(e)
    End Sub

#End Region
End Class
