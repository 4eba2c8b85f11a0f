<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComSelectReadType
    Inherits ComControl.ComHimaSubFormA

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.rdbJido1 = New System.Windows.Forms.RadioButton()
        Me.rdbJido2 = New System.Windows.Forms.RadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 191)
        Me.pnlBottom.Size = New System.Drawing.Size(381, 63)
        Me.pnlBottom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(58, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(211, 16)
        '
        'rdbJido1
        '
        Me.rdbJido1.AutoSize = True
        Me.rdbJido1.Checked = True
        Me.rdbJido1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbJido1.Location = New System.Drawing.Point(116, 85)
        Me.rdbJido1.Name = "rdbJido1"
        Me.rdbJido1.Size = New System.Drawing.Size(153, 19)
        Me.rdbJido1.TabIndex = 0
        Me.rdbJido1.TabStop = True
        Me.rdbJido1.Text = "現在表示中の児童"
        Me.rdbJido1.UseVisualStyleBackColor = True
        '
        'rdbJido2
        '
        Me.rdbJido2.AutoSize = True
        Me.rdbJido2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbJido2.Location = New System.Drawing.Point(116, 120)
        Me.rdbJido2.Name = "rdbJido2"
        Me.rdbJido2.Size = New System.Drawing.Size(73, 19)
        Me.rdbJido2.TabIndex = 1
        Me.rdbJido2.Text = "全児童"
        Me.rdbJido2.UseVisualStyleBackColor = True
        '
        'ComSelectReadType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 258)
        Me.Controls.Add(Me.rdbJido1)
        Me.Controls.Add(Me.rdbJido2)
        Me.Name = "ComSelectReadType"
        Me.Text = "全診断文の再読込（{0}）"
        Me.TitleString = "全診断文の再読込（{0}）"
        Me.Controls.SetChildIndex(Me.rdbJido2, 0)
        Me.Controls.SetChildIndex(Me.rdbJido1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdbJido1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbJido2 As System.Windows.Forms.RadioButton
End Class
