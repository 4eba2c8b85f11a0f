<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComNumberEx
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
        Me.numEdit = New ComNumberEx.NumberUpDownEx()
        Me.txtDummy = New System.Windows.Forms.TextBox()
        CType(Me.numEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'numEdit
        '
        Me.numEdit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.numEdit.Location = New System.Drawing.Point(26, 57)
        Me.numEdit.Name = "numEdit"
        Me.numEdit.Size = New System.Drawing.Size(72, 15)
        Me.numEdit.TabIndex = 0
        Me.numEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDummy
        '
        Me.txtDummy.Location = New System.Drawing.Point(67, 109)
        Me.txtDummy.Name = "txtDummy"
        Me.txtDummy.Size = New System.Drawing.Size(43, 19)
        Me.txtDummy.TabIndex = 1
        Me.txtDummy.Visible = False
        '
        'ComNumberEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtDummy)
        Me.Controls.Add(Me.numEdit)
        Me.Name = "ComNumberEx"
        CType(Me.numEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents numEdit As ComNumberEx.NumberUpDownEx
    Friend WithEvents txtDummy As System.Windows.Forms.TextBox

End Class
