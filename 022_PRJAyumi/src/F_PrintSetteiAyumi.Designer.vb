<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PrintSetteiAyumi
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
        Me.pnlFnc = New ComControl.ComHimaSubPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdbA4 = New ComControl.ComRadioButton()
        Me.rdbB4 = New ComControl.ComRadioButton()
        Me.rdbA3 = New ComControl.ComRadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdbTate = New ComControl.ComRadioButton()
        Me.rdbYoko = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 188)
        Me.pnlBottom.Size = New System.Drawing.Size(500, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(113, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(267, 16)
        '
        'pnlFnc
        '
        Me.pnlFnc.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc.Controls.Add(Me.Panel1)
        Me.pnlFnc.Controls.Add(Me.Panel2)
        Me.pnlFnc.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc.Location = New System.Drawing.Point(4, 39)
        Me.pnlFnc.Name = "pnlFnc"
        Me.pnlFnc.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc.Size = New System.Drawing.Size(500, 143)
        Me.pnlFnc.TabIndex = 0
        Me.pnlFnc.Title = "印刷の設定"
        Me.pnlFnc.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.ベージュ
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rdbA4)
        Me.Panel1.Controls.Add(Me.rdbB4)
        Me.Panel1.Controls.Add(Me.rdbA3)
        Me.Panel1.Location = New System.Drawing.Point(31, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(437, 41)
        Me.Panel1.TabIndex = 0
        '
        'rdbA4
        '
        Me.rdbA4.AutoSize = True
        Me.rdbA4.CausesValidation = False
        Me.rdbA4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbA4.Location = New System.Drawing.Point(35, 10)
        Me.rdbA4.Name = "rdbA4"
        Me.rdbA4.Size = New System.Drawing.Size(60, 19)
        Me.rdbA4.TabIndex = 0
        Me.rdbA4.TabStop = True
        Me.rdbA4.Text = "Ａ４"
        Me.rdbA4.UseVisualStyleBackColor = True
        '
        'rdbB4
        '
        Me.rdbB4.AutoSize = True
        Me.rdbB4.CausesValidation = False
        Me.rdbB4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbB4.Location = New System.Drawing.Point(150, 10)
        Me.rdbB4.Name = "rdbB4"
        Me.rdbB4.Size = New System.Drawing.Size(60, 19)
        Me.rdbB4.TabIndex = 1
        Me.rdbB4.TabStop = True
        Me.rdbB4.Text = "Ｂ４"
        Me.rdbB4.UseVisualStyleBackColor = True
        '
        'rdbA3
        '
        Me.rdbA3.AutoSize = True
        Me.rdbA3.CausesValidation = False
        Me.rdbA3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbA3.Location = New System.Drawing.Point(265, 10)
        Me.rdbA3.Name = "rdbA3"
        Me.rdbA3.Size = New System.Drawing.Size(60, 19)
        Me.rdbA3.TabIndex = 2
        Me.rdbA3.TabStop = True
        Me.rdbA3.Text = "Ａ３"
        Me.rdbA3.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rdbTate)
        Me.Panel2.Controls.Add(Me.rdbYoko)
        Me.Panel2.Location = New System.Drawing.Point(31, 90)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(437, 41)
        Me.Panel2.TabIndex = 1
        '
        'rdbTate
        '
        Me.rdbTate.AutoSize = True
        Me.rdbTate.CausesValidation = False
        Me.rdbTate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbTate.Location = New System.Drawing.Point(35, 10)
        Me.rdbTate.Name = "rdbTate"
        Me.rdbTate.Size = New System.Drawing.Size(60, 19)
        Me.rdbTate.TabIndex = 0
        Me.rdbTate.TabStop = True
        Me.rdbTate.Text = "縦"
        Me.rdbTate.UseVisualStyleBackColor = True
        '
        'rdbYoko
        '
        Me.rdbYoko.AutoSize = True
        Me.rdbYoko.CausesValidation = False
        Me.rdbYoko.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbYoko.Location = New System.Drawing.Point(150, 10)
        Me.rdbYoko.Name = "rdbYoko"
        Me.rdbYoko.Size = New System.Drawing.Size(60, 19)
        Me.rdbYoko.TabIndex = 1
        Me.rdbYoko.TabStop = True
        Me.rdbYoko.Text = "横"
        Me.rdbYoko.UseVisualStyleBackColor = True
        '
        'F_PrintSetteiAyumi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(508, 256)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc)
        Me.Name = "F_PrintSetteiAyumi"
        Me.ShowIcon = False
        Me.Text = "印刷の設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.ベージュ
        Me.TitleString = "印刷の設定"
        Me.Controls.SetChildIndex(Me.pnlFnc, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFnc As ComControl.ComHimaSubPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdbA4 As ComControl.ComRadioButton
    Friend WithEvents rdbB4 As ComControl.ComRadioButton
    Friend WithEvents rdbA3 As ComControl.ComRadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rdbTate As ComControl.ComRadioButton
    Friend WithEvents rdbYoko As ComControl.ComRadioButton
End Class
