<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComHimaEdit
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._TextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        '_TextBox
        '
        Me._TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._TextBox.Location = New System.Drawing.Point(42, 45)
        Me._TextBox.Name = "_TextBox"
        Me._TextBox.Size = New System.Drawing.Size(87, 12)
        Me._TextBox.TabIndex = 0
        '
        'ComHimaEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._TextBox)
        Me.Name = "ComHimaEdit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _TextBox As System.Windows.Forms.TextBox

End Class
