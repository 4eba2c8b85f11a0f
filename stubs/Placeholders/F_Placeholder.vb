' Placeholder: the plain form that every placeholder of this project shows. The menu of the
' program opens parts of the larger program that are not in this code; each of them is a class
' of this project that names the part it stands for.
Namespace Placeholders

    Public Class F_Placeholder
        Inherits Form

        Private WithEvents lblMessage As Label
        Private WithEvents btnClose As Button

        ''' <param name="prmTitle">画面の名前</param>
        ''' <param name="prmPart">画面が属する部品（プロジェクト）の名前</param>
        Public Sub New(ByVal prmTitle As String, ByVal prmPart As String)
            Me.lblMessage = New Label()
            Me.btnClose = New Button()
            Me.SuspendLayout()
            '
            'lblMessage
            '
            Me.lblMessage.Location = New System.Drawing.Point(12, 12)
            Me.lblMessage.Name = "lblMessage"
            Me.lblMessage.Size = New System.Drawing.Size(456, 110)
            Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Me.lblMessage.Text = "「" & prmTitle & "」は、" & prmPart & " の画面です。" & vbCrLf & vbCrLf &
                                 "この部品はこのプログラムには含まれていません（プレースホルダー）。"
            '
            'btnClose
            '
            Me.btnClose.DialogResult = DialogResult.Cancel
            Me.btnClose.Location = New System.Drawing.Point(190, 130)
            Me.btnClose.Name = "btnClose"
            Me.btnClose.Size = New System.Drawing.Size(100, 30)
            Me.btnClose.Text = "閉じる"
            '
            'F_Placeholder
            '
            Me.AcceptButton = Me.btnClose
            Me.CancelButton = Me.btnClose
            Me.ClientSize = New System.Drawing.Size(480, 172)
            Me.Controls.Add(Me.lblMessage)
            Me.Controls.Add(Me.btnClose)
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "F_Placeholder"
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.Text = prmTitle
            Me.ResumeLayout(False)
        End Sub

    End Class

End Namespace
