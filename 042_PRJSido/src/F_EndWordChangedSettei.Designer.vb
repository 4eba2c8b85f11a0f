<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_EndWordChangedSettei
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
        Me.pnlWord = New System.Windows.Forms.Panel()
        Me.rdbJido1 = New ComControl.ComRadioButton()
        Me.rdbJido2 = New ComControl.ComRadioButton()
        Me.rdbWord1 = New ComControl.ComRadioButton()
        Me.rdbWord2 = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlWord.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 212)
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
        Me.pnlFnc.ArrangeValue = 10
        Me.pnlFnc.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc.Controls.Add(Me.Panel1)
        Me.pnlFnc.Controls.Add(Me.pnlWord)
        Me.pnlFnc.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc.Location = New System.Drawing.Point(4, 39)
        Me.pnlFnc.Name = "pnlFnc"
        Me.pnlFnc.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc.Size = New System.Drawing.Size(500, 167)
        Me.pnlFnc.TabIndex = 0
        Me.pnlFnc.Title = "語尾の変換"
        Me.pnlFnc.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.ベージュ
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rdbJido1)
        Me.Panel1.Controls.Add(Me.rdbJido2)
        Me.Panel1.Location = New System.Drawing.Point(31, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(437, 41)
        Me.Panel1.TabIndex = 0
        '
        'rdbJido1
        '
        Me.rdbJido1.AutoSize = True
        Me.rdbJido1.CausesValidation = False
        Me.rdbJido1.Checked = True
        Me.rdbJido1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbJido1.Location = New System.Drawing.Point(35, 10)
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
        Me.rdbJido2.CausesValidation = False
        Me.rdbJido2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbJido2.Location = New System.Drawing.Point(236, 10)
        Me.rdbJido2.Name = "rdbJido2"
        Me.rdbJido2.Size = New System.Drawing.Size(73, 19)
        Me.rdbJido2.TabIndex = 1
        Me.rdbJido2.TabStop = True
        Me.rdbJido2.Text = "全児童"
        Me.rdbJido2.UseVisualStyleBackColor = True
        '
        'pnlWord
        '
        Me.pnlWord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlWord.Controls.Add(Me.rdbWord1)
        Me.pnlWord.Controls.Add(Me.rdbWord2)
        Me.pnlWord.Location = New System.Drawing.Point(31, 90)
        Me.pnlWord.Name = "pnlWord"
        Me.pnlWord.Size = New System.Drawing.Size(437, 67)
        Me.pnlWord.TabIndex = 1
        '
        'rdbWord1
        '
        Me.rdbWord1.AutoSize = True
        Me.rdbWord1.CausesValidation = False
        Me.rdbWord1.Checked = True
        Me.rdbWord1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbWord1.Location = New System.Drawing.Point(35, 10)
        Me.rdbWord1.Name = "rdbWord1"
        Me.rdbWord1.Size = New System.Drawing.Size(220, 19)
        Me.rdbWord1.TabIndex = 0
        Me.rdbWord1.TabStop = True
        Me.rdbWord1.Text = "です・ます調 → である調"
        Me.rdbWord1.UseVisualStyleBackColor = True
        '
        'rdbWord2
        '
        Me.rdbWord2.AutoSize = True
        Me.rdbWord2.CausesValidation = False
        Me.rdbWord2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbWord2.Location = New System.Drawing.Point(35, 36)
        Me.rdbWord2.Name = "rdbWord2"
        Me.rdbWord2.Size = New System.Drawing.Size(220, 19)
        Me.rdbWord2.TabIndex = 1
        Me.rdbWord2.TabStop = True
        Me.rdbWord2.Text = "である調 → です・ます調"
        Me.rdbWord2.UseVisualStyleBackColor = True
        '
        'F_EndWordChangedSettei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(508, 280)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc)
        Me.Name = "F_EndWordChangedSettei"
        Me.ShowIcon = False
        Me.Text = "語尾の変換"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.ベージュ
        Me.TitleString = "語尾の変換"
        Me.Controls.SetChildIndex(Me.pnlFnc, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlWord.ResumeLayout(False)
        Me.pnlWord.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFnc As ComControl.ComHimaSubPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlWord As System.Windows.Forms.Panel
    Friend WithEvents rdbJido1 As ComControl.ComRadioButton
    Friend WithEvents rdbJido2 As ComControl.ComRadioButton
    Friend WithEvents rdbWord1 As ComControl.ComRadioButton
    Friend WithEvents rdbWord2 As ComControl.ComRadioButton
End Class
