<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Paste1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Paste1))
        Me.pnlFnc1 = New ComControl.ComHimaSubPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkGaki3 = New ComControl.ComCheckBox()
        Me.chkGaki2 = New ComControl.ComCheckBox()
        Me.chkGaki1 = New ComControl.ComCheckBox()
        Me.chkGaki9 = New ComControl.ComCheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdbJido2 = New ComControl.ComRadioButton()
        Me.rdbJido1 = New ComControl.ComRadioButton()
        Me.pnlFnc2 = New ComControl.ComHimaSubPanel()
        Me.chkSHyouka = New ComControl.ComCheckBox()
        Me.chkSKanten = New ComControl.ComCheckBox()
        Me.chkSougou = New ComControl.ComCheckBox()
        Me.lblNenkan = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlFnc2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 277)
        Me.pnlBottom.Size = New System.Drawing.Size(500, 63)
        Me.pnlBottom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(113, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(267, 16)
        '
        'pnlFnc1
        '
        Me.pnlFnc1.ArrangeValue = 10
        Me.pnlFnc1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc1.Controls.Add(Me.lblNenkan)
        Me.pnlFnc1.Controls.Add(Me.Panel2)
        Me.pnlFnc1.Controls.Add(Me.Panel1)
        Me.pnlFnc1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc1.Location = New System.Drawing.Point(4, 39)
        Me.pnlFnc1.Name = "pnlFnc1"
        Me.pnlFnc1.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc1.Size = New System.Drawing.Size(500, 153)
        Me.pnlFnc1.TabIndex = 0
        Me.pnlFnc1.Title = "貼り付け範囲の選択"
        Me.pnlFnc1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.Yellow
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.chkGaki3)
        Me.Panel2.Controls.Add(Me.chkGaki2)
        Me.Panel2.Controls.Add(Me.chkGaki1)
        Me.Panel2.Controls.Add(Me.chkGaki9)
        Me.Panel2.Location = New System.Drawing.Point(31, 86)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(437, 41)
        Me.Panel2.TabIndex = 2
        '
        'chkGaki3
        '
        Me.chkGaki3.AutoSize = True
        Me.chkGaki3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkGaki3.Location = New System.Drawing.Point(311, 10)
        Me.chkGaki3.MoveType = ComControl.ComCheckBox.遷移タイプ.コントロール移動
        Me.chkGaki3.Name = "chkGaki3"
        Me.chkGaki3.Size = New System.Drawing.Size(15, 14)
        Me.chkGaki3.TabIndex = 2
        Me.chkGaki3.UseVisualStyleBackColor = True
        '
        'chkGaki2
        '
        Me.chkGaki2.AutoSize = True
        Me.chkGaki2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkGaki2.Location = New System.Drawing.Point(173, 10)
        Me.chkGaki2.MoveType = ComControl.ComCheckBox.遷移タイプ.コントロール移動
        Me.chkGaki2.Name = "chkGaki2"
        Me.chkGaki2.Size = New System.Drawing.Size(15, 14)
        Me.chkGaki2.TabIndex = 1
        Me.chkGaki2.UseVisualStyleBackColor = True
        '
        'chkGaki1
        '
        Me.chkGaki1.AutoSize = True
        Me.chkGaki1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkGaki1.Location = New System.Drawing.Point(35, 10)
        Me.chkGaki1.MoveType = ComControl.ComCheckBox.遷移タイプ.コントロール移動
        Me.chkGaki1.Name = "chkGaki1"
        Me.chkGaki1.Size = New System.Drawing.Size(15, 14)
        Me.chkGaki1.TabIndex = 0
        Me.chkGaki1.UseVisualStyleBackColor = True
        '
        'chkGaki9
        '
        Me.chkGaki9.AutoSize = True
        Me.chkGaki9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkGaki9.Location = New System.Drawing.Point(311, 10)
        Me.chkGaki9.MoveType = ComControl.ComCheckBox.遷移タイプ.コントロール移動
        Me.chkGaki9.Name = "chkGaki9"
        Me.chkGaki9.Size = New System.Drawing.Size(74, 19)
        Me.chkGaki9.TabIndex = 3
        Me.chkGaki9.Text = "年　間"
        Me.chkGaki9.UseVisualStyleBackColor = True
        Me.chkGaki9.Visible = False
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
        'pnlFnc2
        '
        Me.pnlFnc2.ArrangeValue = 10
        Me.pnlFnc2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc2.Controls.Add(Me.chkSHyouka)
        Me.pnlFnc2.Controls.Add(Me.chkSKanten)
        Me.pnlFnc2.Controls.Add(Me.chkSougou)
        Me.pnlFnc2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc2.Location = New System.Drawing.Point(4, 198)
        Me.pnlFnc2.Name = "pnlFnc2"
        Me.pnlFnc2.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc2.Size = New System.Drawing.Size(500, 73)
        Me.pnlFnc2.TabIndex = 1
        Me.pnlFnc2.Title = "貼り付け項目の選択"
        Me.pnlFnc2.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.Yellow
        '
        'chkSHyouka
        '
        Me.chkSHyouka.AutoSize = True
        Me.chkSHyouka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSHyouka.Location = New System.Drawing.Point(335, 46)
        Me.chkSHyouka.MoveType = ComControl.ComCheckBox.遷移タイプ.コントロール移動
        Me.chkSHyouka.Name = "chkSHyouka"
        Me.chkSHyouka.Size = New System.Drawing.Size(58, 19)
        Me.chkSHyouka.TabIndex = 2
        Me.chkSHyouka.Text = "評価"
        Me.chkSHyouka.UseVisualStyleBackColor = True
        '
        'chkSKanten
        '
        Me.chkSKanten.AutoSize = True
        Me.chkSKanten.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSKanten.Location = New System.Drawing.Point(201, 46)
        Me.chkSKanten.MoveType = ComControl.ComCheckBox.遷移タイプ.コントロール移動
        Me.chkSKanten.Name = "chkSKanten"
        Me.chkSKanten.Size = New System.Drawing.Size(58, 19)
        Me.chkSKanten.TabIndex = 1
        Me.chkSKanten.Text = "観点"
        Me.chkSKanten.UseVisualStyleBackColor = True
        '
        'chkSougou
        '
        Me.chkSougou.AutoSize = True
        Me.chkSougou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSougou.Location = New System.Drawing.Point(67, 46)
        Me.chkSougou.MoveType = ComControl.ComCheckBox.遷移タイプ.コントロール移動
        Me.chkSougou.Name = "chkSougou"
        Me.chkSougou.Size = New System.Drawing.Size(90, 19)
        Me.chkSougou.TabIndex = 0
        Me.chkSougou.Text = "学習活動"
        Me.chkSougou.UseVisualStyleBackColor = True
        '
        'lblNenkan
        '
        Me.lblNenkan.AutoSize = True
        Me.lblNenkan.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblNenkan.Location = New System.Drawing.Point(28, 136)
        Me.lblNenkan.Name = "lblNenkan"
        Me.lblNenkan.Size = New System.Drawing.Size(441, 14)
        Me.lblNenkan.TabIndex = 2018
        Me.lblNenkan.Text = "※「年間」では，全学期の評価を年間の欄にまとめて貼り付けます。"
        Me.lblNenkan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNenkan.Visible = False
        '
        'F_Paste1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(508, 344)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc2)
        Me.Controls.Add(Me.pnlFnc1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_Paste1"
        Me.Text = "通知表評価の貼り付け"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.Yellow
        Me.TitleString = "通知表評価の貼り付け"
        Me.Controls.SetChildIndex(Me.pnlFnc1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlFnc2, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc1.ResumeLayout(False)
        Me.pnlFnc1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlFnc2.ResumeLayout(False)
        Me.pnlFnc2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFnc1 As ComControl.ComHimaSubPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdbJido2 As ComControl.ComRadioButton
    Friend WithEvents rdbJido1 As ComControl.ComRadioButton
    Friend WithEvents pnlFnc2 As ComControl.ComHimaSubPanel
    Friend WithEvents chkSHyouka As ComControl.ComCheckBox
    Friend WithEvents chkSKanten As ComControl.ComCheckBox
    Friend WithEvents chkSougou As ComControl.ComCheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkGaki3 As ComControl.ComCheckBox
    Friend WithEvents chkGaki2 As ComControl.ComCheckBox
    Friend WithEvents chkGaki1 As ComControl.ComCheckBox
    Friend WithEvents chkGaki9 As ComControl.ComCheckBox
    Friend WithEvents lblNenkan As System.Windows.Forms.Label
End Class
