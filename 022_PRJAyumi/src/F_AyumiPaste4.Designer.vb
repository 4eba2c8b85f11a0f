<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AyumiPaste4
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AyumiPaste4))
        Me.pnlFnc2 = New ComControl.ComHimaSubPanel()
        Me.chkSHyouka = New ComControl.ComCheckBox()
        Me.chkSKanten = New ComControl.ComCheckBox()
        Me.chkSougou = New ComControl.ComCheckBox()
        Me.pnlFnc1 = New ComControl.ComHimaSubPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdbJido2 = New ComControl.ComRadioButton()
        Me.rdbJido1 = New ComControl.ComRadioButton()
        Me.pnlFnc3 = New ComControl.ComHimaSubPanel()
        Me.cmbSyoken = New ComControl.ComClassicComboBox()
        Me.pnlFnc4 = New ComControl.ComHimaSubPanel()
        Me.lblAllKanten = New System.Windows.Forms.Label()
        Me.rdbGaiInput2 = New ComControl.ComRadioButton()
        Me.rdbGaiInput1 = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc2.SuspendLayout()
        Me.pnlFnc1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlFnc3.SuspendLayout()
        Me.pnlFnc4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 240)
        Me.pnlBottom.Size = New System.Drawing.Size(500, 63)
        Me.pnlBottom.TabIndex = 11
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(117, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(270, 16)
        '
        'pnlFnc2
        '
        Me.pnlFnc2.ArrangeValue = 10
        Me.pnlFnc2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc2.Controls.Add(Me.chkSHyouka)
        Me.pnlFnc2.Controls.Add(Me.chkSKanten)
        Me.pnlFnc2.Controls.Add(Me.chkSougou)
        Me.pnlFnc2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc2.Location = New System.Drawing.Point(4, 137)
        Me.pnlFnc2.Name = "pnlFnc2"
        Me.pnlFnc2.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc2.Size = New System.Drawing.Size(500, 73)
        Me.pnlFnc2.TabIndex = 1
        Me.pnlFnc2.Title = "貼り付け項目の選択"
        Me.pnlFnc2.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.青
        '
        'chkSHyouka
        '
        Me.chkSHyouka.AutoSize = True
        Me.chkSHyouka.Checked = True
        Me.chkSHyouka.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSHyouka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSHyouka.Location = New System.Drawing.Point(335, 46)
        Me.chkSHyouka.MoveType = ComControl.ComCheckBox.遷移タイプ.Tabのみ
        Me.chkSHyouka.Name = "chkSHyouka"
        Me.chkSHyouka.Size = New System.Drawing.Size(58, 19)
        Me.chkSHyouka.TabIndex = 2
        Me.chkSHyouka.Text = "評価"
        Me.chkSHyouka.UseVisualStyleBackColor = True
        '
        'chkSKanten
        '
        Me.chkSKanten.AutoSize = True
        Me.chkSKanten.Checked = True
        Me.chkSKanten.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSKanten.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSKanten.Location = New System.Drawing.Point(201, 46)
        Me.chkSKanten.MoveType = ComControl.ComCheckBox.遷移タイプ.Tabのみ
        Me.chkSKanten.Name = "chkSKanten"
        Me.chkSKanten.Size = New System.Drawing.Size(58, 19)
        Me.chkSKanten.TabIndex = 1
        Me.chkSKanten.Text = "観点"
        Me.chkSKanten.UseVisualStyleBackColor = True
        '
        'chkSougou
        '
        Me.chkSougou.AutoSize = True
        Me.chkSougou.Checked = True
        Me.chkSougou.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSougou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSougou.Location = New System.Drawing.Point(67, 46)
        Me.chkSougou.MoveType = ComControl.ComCheckBox.遷移タイプ.Tabのみ
        Me.chkSougou.Name = "chkSougou"
        Me.chkSougou.Size = New System.Drawing.Size(90, 19)
        Me.chkSougou.TabIndex = 0
        Me.chkSougou.Text = "学習活動"
        Me.chkSougou.UseVisualStyleBackColor = True
        '
        'pnlFnc1
        '
        Me.pnlFnc1.ArrangeValue = 10
        Me.pnlFnc1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc1.Controls.Add(Me.Panel1)
        Me.pnlFnc1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc1.Location = New System.Drawing.Point(4, 38)
        Me.pnlFnc1.Name = "pnlFnc1"
        Me.pnlFnc1.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc1.Size = New System.Drawing.Size(500, 89)
        Me.pnlFnc1.TabIndex = 0
        Me.pnlFnc1.Title = "貼り付け範囲の選択"
        Me.pnlFnc1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.青
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rdbJido2)
        Me.Panel1.Controls.Add(Me.rdbJido1)
        Me.Panel1.Location = New System.Drawing.Point(31, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(437, 41)
        Me.Panel1.TabIndex = 0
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
        Me.rdbJido2.Text = "全児童"
        Me.rdbJido2.UseVisualStyleBackColor = True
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
        'pnlFnc3
        '
        Me.pnlFnc3.ArrangeValue = 10
        Me.pnlFnc3.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc3.Controls.Add(Me.cmbSyoken)
        Me.pnlFnc3.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc3.Location = New System.Drawing.Point(4, 137)
        Me.pnlFnc3.Name = "pnlFnc3"
        Me.pnlFnc3.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc3.Size = New System.Drawing.Size(500, 73)
        Me.pnlFnc3.TabIndex = 2
        Me.pnlFnc3.Title = "貼り付け項目の選択"
        Me.pnlFnc3.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.青
        '
        'cmbSyoken
        '
        Me.cmbSyoken.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSyoken.DropDownWidth = 120
        Me.cmbSyoken.FirstBrank = False
        Me.cmbSyoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSyoken.IntegralHeight = False
        Me.cmbSyoken.ItemHeight = 15
        Me.cmbSyoken.Location = New System.Drawing.Point(63, 39)
        Me.cmbSyoken.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbSyoken.MoveType = ComControl.ComClassicComboBox.遷移タイプ.Tabのみ
        Me.cmbSyoken.Name = "cmbSyoken"
        Me.cmbSyoken.Size = New System.Drawing.Size(153, 23)
        Me.cmbSyoken.TabIndex = 3
        Me.cmbSyoken.Value = ""
        '
        'pnlFnc4
        '
        Me.pnlFnc4.ArrangeValue = 10
        Me.pnlFnc4.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc4.Controls.Add(Me.lblAllKanten)
        Me.pnlFnc4.Controls.Add(Me.rdbGaiInput2)
        Me.pnlFnc4.Controls.Add(Me.rdbGaiInput1)
        Me.pnlFnc4.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc4.Location = New System.Drawing.Point(4, 137)
        Me.pnlFnc4.Name = "pnlFnc4"
        Me.pnlFnc4.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc4.Size = New System.Drawing.Size(500, 96)
        Me.pnlFnc4.TabIndex = 4
        Me.pnlFnc4.Title = "児童情報項目の選択"
        Me.pnlFnc4.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.青
        '
        'lblAllKanten
        '
        Me.lblAllKanten.AutoSize = True
        Me.lblAllKanten.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblAllKanten.Location = New System.Drawing.Point(5, 73)
        Me.lblAllKanten.Name = "lblAllKanten"
        Me.lblAllKanten.Size = New System.Drawing.Size(483, 14)
        Me.lblAllKanten.TabIndex = 2016
        Me.lblAllKanten.Text = "（所見形式の場合は、主体的に学習に取り組む態度の欄に貼り付きます。）"
        Me.lblAllKanten.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdbGaiInput2
        '
        Me.rdbGaiInput2.AutoSize = True
        Me.rdbGaiInput2.CausesValidation = False
        Me.rdbGaiInput2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGaiInput2.Location = New System.Drawing.Point(268, 40)
        Me.rdbGaiInput2.Name = "rdbGaiInput2"
        Me.rdbGaiInput2.Size = New System.Drawing.Size(89, 19)
        Me.rdbGaiInput2.TabIndex = 1
        Me.rdbGaiInput2.Text = "所見形式"
        Me.rdbGaiInput2.UseVisualStyleBackColor = True
        '
        'rdbGaiInput1
        '
        Me.rdbGaiInput1.AutoSize = True
        Me.rdbGaiInput1.CausesValidation = False
        Me.rdbGaiInput1.Checked = True
        Me.rdbGaiInput1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGaiInput1.Location = New System.Drawing.Point(67, 40)
        Me.rdbGaiInput1.Name = "rdbGaiInput1"
        Me.rdbGaiInput1.Size = New System.Drawing.Size(105, 19)
        Me.rdbGaiInput1.TabIndex = 0
        Me.rdbGaiInput1.TabStop = True
        Me.rdbGaiInput1.Text = "３観点形式"
        Me.rdbGaiInput1.UseVisualStyleBackColor = True
        '
        'F_AyumiPaste4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(508, 307)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc4)
        Me.Controls.Add(Me.pnlFnc3)
        Me.Controls.Add(Me.pnlFnc2)
        Me.Controls.Add(Me.pnlFnc1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_AyumiPaste4"
        Me.Text = "児童情報の貼り付け"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.黄緑
        Me.TitleString = "通知表評価の貼り付け"
        Me.Controls.SetChildIndex(Me.pnlFnc1, 0)
        Me.Controls.SetChildIndex(Me.pnlFnc2, 0)
        Me.Controls.SetChildIndex(Me.pnlFnc3, 0)
        Me.Controls.SetChildIndex(Me.pnlFnc4, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc2.ResumeLayout(False)
        Me.pnlFnc2.PerformLayout()
        Me.pnlFnc1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlFnc3.ResumeLayout(False)
        Me.pnlFnc4.ResumeLayout(False)
        Me.pnlFnc4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFnc2 As ComControl.ComHimaSubPanel
    Friend WithEvents chkSHyouka As ComControl.ComCheckBox
    Friend WithEvents chkSKanten As ComControl.ComCheckBox
    Friend WithEvents chkSougou As ComControl.ComCheckBox
    Friend WithEvents pnlFnc1 As ComControl.ComHimaSubPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdbJido2 As ComControl.ComRadioButton
    Friend WithEvents rdbJido1 As ComControl.ComRadioButton
    Friend WithEvents pnlFnc3 As ComControl.ComHimaSubPanel
    Friend WithEvents cmbSyoken As ComControl.ComClassicComboBox
    Friend WithEvents pnlFnc4 As ComControl.ComHimaSubPanel
    Friend WithEvents lblAllKanten As System.Windows.Forms.Label
    Friend WithEvents rdbGaiInput2 As ComControl.ComRadioButton
    Friend WithEvents rdbGaiInput1 As ComControl.ComRadioButton
End Class
