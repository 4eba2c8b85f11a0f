<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class comBtn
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.labText = New System.Windows.Forms.Label()
        Me.picButton = New ComPicture()
        CType(Me.picButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labText
        '
        Me.labText.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.labText.ForeColor = System.Drawing.Color.Black
        Me.labText.Location = New System.Drawing.Point(0, 0)
        Me.labText.Name = "labText"
        Me.labText.Size = New System.Drawing.Size(125, 57)
        Me.labText.TabIndex = 1
        Me.labText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picButton
        '
        Me.picButton.BackColor = System.Drawing.Color.Transparent
        Me.picButton.Location = New System.Drawing.Point(0, 0)
        Me.picButton.Name = "picButton"
        Me.picButton.Size = New System.Drawing.Size(125, 57)
        Me.picButton.TabIndex = 0
        Me.picButton.TabStop = False
        '
        'comBtn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.labText)
        Me.Controls.Add(Me.picButton)
        Me.Name = "comBtn"
        Me.Size = New System.Drawing.Size(125, 57)
        CType(Me.picButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents picButton As ComPicture
    Friend WithEvents labText As System.Windows.Forms.Label

End Class
