''' <summary>
''' Clicking the picture opens a fixed web page; launch failures are silently swallowed.
''' </summary>
Public Class F_WhatEDOLOG

    Private Sub PictureBox1_Click() Handles PictureBox1.Click
        Try
            System.Diagnostics.Process.Start("https://www.product-info.example/edition/")
        Catch ex As Exception
            'すべての例外をキャッチ
        End Try
    End Sub
End Class
