<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class comBtnMenu
    Inherits ComControl.comBtn

    Friend WithEvents srpMenu As System.Windows.Forms.ContextMenuStrip

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.srpMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SuspendLayout()
        '
        'srpMenu
        '
        Me.srpMenu.Name = "srpMenu"
        Me.srpMenu.Size = New System.Drawing.Size(153, 26)
        '
        'comBtnMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Name = "comBtnMenu"
        Me.Size = New System.Drawing.Size(150, 30)
        Me.ResumeLayout(False)

    End Sub

End Class
