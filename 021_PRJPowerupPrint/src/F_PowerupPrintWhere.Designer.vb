<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_PowerupPrintWhere
    Inherits ComControl.ComHimaSubFormA

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
        Me.pnlTaisho = New ComControl.ComHimaSubPanel()
        Me.rdbPrint2 = New System.Windows.Forms.RadioButton()
        Me.rdbPrint1 = New System.Windows.Forms.RadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlTaisho.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 145)
        Me.pnlBottom.Size = New System.Drawing.Size(378, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(56, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(209, 16)
        '
        'pnlTaisho
        '
        Me.pnlTaisho.ArrangeValue = 1
        Me.pnlTaisho.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlTaisho.Controls.Add(Me.rdbPrint2)
        Me.pnlTaisho.Controls.Add(Me.rdbPrint1)
        Me.pnlTaisho.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlTaisho.Location = New System.Drawing.Point(63, 38)
        Me.pnlTaisho.Name = "pnlTaisho"
        Me.pnlTaisho.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlTaisho.Size = New System.Drawing.Size(272, 102)
        Me.pnlTaisho.TabIndex = 1
        Me.pnlTaisho.Title = "プリントの選択"
        Me.pnlTaisho.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.黄
        '
        'rdbPrint2
        '
        Me.rdbPrint2.AutoSize = True
        Me.rdbPrint2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.rdbPrint2.Location = New System.Drawing.Point(20, 65)
        Me.rdbPrint2.Name = "rdbPrint2"
        Me.rdbPrint2.Size = New System.Drawing.Size(208, 27)
        Me.rdbPrint2.TabIndex = 0
        Me.rdbPrint2.Text = "教師用プリント（赤刷り）"
        Me.rdbPrint2.UseVisualStyleBackColor = True
        '
        'rdbPrint1
        '
        Me.rdbPrint1.AutoSize = True
        Me.rdbPrint1.Checked = True
        Me.rdbPrint1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.rdbPrint1.Location = New System.Drawing.Point(20, 36)
        Me.rdbPrint1.Name = "rdbPrint1"
        Me.rdbPrint1.Size = New System.Drawing.Size(133, 27)
        Me.rdbPrint1.TabIndex = 0
        Me.rdbPrint1.TabStop = True
        Me.rdbPrint1.Text = "児童用プリント"
        Me.rdbPrint1.UseVisualStyleBackColor = True
        '
        'F_PowerupPrintWhere
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 212)
        Me.Controls.Add(Me.pnlTaisho)
        Me.IconImage = "アイコン_印刷"
        Me.Name = "F_PowerupPrintWhere"
        Me.Text = "印刷の設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.水
        Me.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.TitleString = "印刷の設定"
        Me.Controls.SetChildIndex(Me.pnlTaisho, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlTaisho.ResumeLayout(False)
        Me.pnlTaisho.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTaisho As ComControl.ComHimaSubPanel
    Friend WithEvents rdbPrint2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPrint1 As System.Windows.Forms.RadioButton
End Class
