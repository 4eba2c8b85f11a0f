<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Read
    Inherits F_ReadSenka

    'Form は Dispose をオーバーライドして、コンポーネントの一覧をクリーンアップします。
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
        Me.rdbData3 = New ComControl.ComRadioButton()
        Me.rdbData4 = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlSenka.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 230)
        '
        'pnlSenka
        '
        Me.pnlSenka.Controls.Add(Me.rdbData3)
        Me.pnlSenka.Controls.Add(Me.rdbData4)
        Me.pnlSenka.Size = New System.Drawing.Size(622, 186)
        '
        'rdbData3
        '
        Me.rdbData3.AutoSize = True
        Me.rdbData3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbData3.Location = New System.Drawing.Point(29, 107)
        Me.rdbData3.Name = "rdbData3"
        Me.rdbData3.Size = New System.Drawing.Size(448, 27)
        Me.rdbData3.TabIndex = 2
        Me.rdbData3.Text = "専科の先生が書き出したクラスの評価・評定"
        Me.rdbData3.UseVisualStyleBackColor = True
        '
        'rdbData4
        '
        Me.rdbData4.AutoSize = True
        Me.rdbData4.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbData4.Location = New System.Drawing.Point(29, 140)
        Me.rdbData4.Name = "rdbData4"
        Me.rdbData4.Size = New System.Drawing.Size(448, 27)
        Me.rdbData4.TabIndex = 3
        Me.rdbData4.Text = "専科の先生が公開したクラスの評価・評定"
        Me.rdbData4.UseVisualStyleBackColor = True
        '
        'F_Read
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 297)
        Me.Name = "F_Read"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlSenka.ResumeLayout(False)
        Me.pnlSenka.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents rdbData3 As ComControl.ComRadioButton
    Friend WithEvents rdbData4 As ComControl.ComRadioButton
End Class
