<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AyumiPaste1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AyumiPaste1))
        Me.pnlFnc = New ComControl.ComHimaSubPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkTangenCd = New ComControl.ComCheckBox()
        Me.chkKantenCd7 = New ComControl.ComCheckBox()
        Me.chkKantenCd6 = New ComControl.ComCheckBox()
        Me.chkKantenCd5 = New ComControl.ComCheckBox()
        Me.chkKantenCd4 = New ComControl.ComCheckBox()
        Me.chkKantenCd3 = New ComControl.ComCheckBox()
        Me.chkKantenCd2 = New ComControl.ComCheckBox()
        Me.chkKantenCd1 = New ComControl.ComCheckBox()
        Me.chkKantenCd0 = New ComControl.ComCheckBox()
        Me.lblAllKanten = New System.Windows.Forms.Label()
        Me.cmbSubjectCd = New ComControl.ComClassicComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdbHyoka2 = New ComControl.ComRadioButton()
        Me.rdbHyoka1 = New ComControl.ComRadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdbJido2 = New ComControl.ComRadioButton()
        Me.rdbJido1 = New ComControl.ComRadioButton()
        Me.lblMsg2 = New System.Windows.Forms.Label()
        Me.lblMsg1 = New System.Windows.Forms.Label()
        Me.chkKantenCd8 = New ComControl.ComCheckBox()
        Me.chkKantenCd9 = New ComControl.ComCheckBox()
        Me.chkKantenCd10 = New ComControl.ComCheckBox()
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 531)
        Me.pnlBottom.Size = New System.Drawing.Size(534, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(134, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(287, 16)
        '
        'pnlFnc
        '
        Me.pnlFnc.ArrangeValue = CType(10, Short)
        Me.pnlFnc.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc.Controls.Add(Me.Panel3)
        Me.pnlFnc.Controls.Add(Me.Panel2)
        Me.pnlFnc.Controls.Add(Me.Panel1)
        Me.pnlFnc.Controls.Add(Me.lblMsg2)
        Me.pnlFnc.Controls.Add(Me.lblMsg1)
        Me.pnlFnc.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc.Location = New System.Drawing.Point(4, 39)
        Me.pnlFnc.Name = "pnlFnc"
        Me.pnlFnc.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc.Size = New System.Drawing.Size(535, 486)
        Me.pnlFnc.TabIndex = 0
        Me.pnlFnc.Title = "選択した評価を「通知表の評価」に貼り付けます。"
        Me.pnlFnc.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.オレンジ
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.chkTangenCd)
        Me.Panel3.Controls.Add(Me.chkKantenCd10)
        Me.Panel3.Controls.Add(Me.chkKantenCd9)
        Me.Panel3.Controls.Add(Me.chkKantenCd8)
        Me.Panel3.Controls.Add(Me.chkKantenCd7)
        Me.Panel3.Controls.Add(Me.chkKantenCd6)
        Me.Panel3.Controls.Add(Me.chkKantenCd5)
        Me.Panel3.Controls.Add(Me.chkKantenCd4)
        Me.Panel3.Controls.Add(Me.chkKantenCd3)
        Me.Panel3.Controls.Add(Me.chkKantenCd2)
        Me.Panel3.Controls.Add(Me.chkKantenCd1)
        Me.Panel3.Controls.Add(Me.chkKantenCd0)
        Me.Panel3.Controls.Add(Me.lblAllKanten)
        Me.Panel3.Controls.Add(Me.cmbSubjectCd)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New System.Drawing.Point(31, 179)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(478, 307)
        Me.Panel3.TabIndex = 2
        '
        'chkTangenCd
        '
        Me.chkTangenCd.AutoSize = True
        Me.chkTangenCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkTangenCd.Location = New System.Drawing.Point(236, 264)
        Me.chkTangenCd.MoveType = ComControl.ComCheckBox.遷移タイプ.エンター
        Me.chkTangenCd.Name = "chkTangenCd"
        Me.chkTangenCd.Size = New System.Drawing.Size(90, 19)
        Me.chkTangenCd.TabIndex = 9
        Me.chkTangenCd.Text = "単元評価"
        Me.chkTangenCd.UseVisualStyleBackColor = True
        '
        'chkKantenCd7
        '
        Me.chkKantenCd7.AutoSize = True
        Me.chkKantenCd7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKantenCd7.Location = New System.Drawing.Point(236, 180)
        Me.chkKantenCd7.MoveType = ComControl.ComCheckBox.遷移タイプ.エンター
        Me.chkKantenCd7.Name = "chkKantenCd7"
        Me.chkKantenCd7.Size = New System.Drawing.Size(15, 14)
        Me.chkKantenCd7.TabIndex = 8
        Me.chkKantenCd7.UseVisualStyleBackColor = True
        '
        'chkKantenCd6
        '
        Me.chkKantenCd6.AutoSize = True
        Me.chkKantenCd6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKantenCd6.Location = New System.Drawing.Point(236, 159)
        Me.chkKantenCd6.MoveType = ComControl.ComCheckBox.遷移タイプ.エンター
        Me.chkKantenCd6.Name = "chkKantenCd6"
        Me.chkKantenCd6.Size = New System.Drawing.Size(15, 14)
        Me.chkKantenCd6.TabIndex = 7
        Me.chkKantenCd6.UseVisualStyleBackColor = True
        '
        'chkKantenCd5
        '
        Me.chkKantenCd5.AutoSize = True
        Me.chkKantenCd5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKantenCd5.Location = New System.Drawing.Point(236, 138)
        Me.chkKantenCd5.MoveType = ComControl.ComCheckBox.遷移タイプ.エンター
        Me.chkKantenCd5.Name = "chkKantenCd5"
        Me.chkKantenCd5.Size = New System.Drawing.Size(15, 14)
        Me.chkKantenCd5.TabIndex = 6
        Me.chkKantenCd5.UseVisualStyleBackColor = True
        '
        'chkKantenCd4
        '
        Me.chkKantenCd4.AutoSize = True
        Me.chkKantenCd4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKantenCd4.Location = New System.Drawing.Point(236, 117)
        Me.chkKantenCd4.MoveType = ComControl.ComCheckBox.遷移タイプ.エンター
        Me.chkKantenCd4.Name = "chkKantenCd4"
        Me.chkKantenCd4.Size = New System.Drawing.Size(15, 14)
        Me.chkKantenCd4.TabIndex = 5
        Me.chkKantenCd4.UseVisualStyleBackColor = True
        '
        'chkKantenCd3
        '
        Me.chkKantenCd3.AutoSize = True
        Me.chkKantenCd3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKantenCd3.Location = New System.Drawing.Point(236, 96)
        Me.chkKantenCd3.MoveType = ComControl.ComCheckBox.遷移タイプ.エンター
        Me.chkKantenCd3.Name = "chkKantenCd3"
        Me.chkKantenCd3.Size = New System.Drawing.Size(15, 14)
        Me.chkKantenCd3.TabIndex = 4
        Me.chkKantenCd3.UseVisualStyleBackColor = True
        '
        'chkKantenCd2
        '
        Me.chkKantenCd2.AutoSize = True
        Me.chkKantenCd2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKantenCd2.Location = New System.Drawing.Point(236, 75)
        Me.chkKantenCd2.MoveType = ComControl.ComCheckBox.遷移タイプ.エンター
        Me.chkKantenCd2.Name = "chkKantenCd2"
        Me.chkKantenCd2.Size = New System.Drawing.Size(15, 14)
        Me.chkKantenCd2.TabIndex = 3
        Me.chkKantenCd2.UseVisualStyleBackColor = True
        '
        'chkKantenCd1
        '
        Me.chkKantenCd1.AutoSize = True
        Me.chkKantenCd1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKantenCd1.Location = New System.Drawing.Point(236, 54)
        Me.chkKantenCd1.MoveType = ComControl.ComCheckBox.遷移タイプ.エンター
        Me.chkKantenCd1.Name = "chkKantenCd1"
        Me.chkKantenCd1.Size = New System.Drawing.Size(15, 14)
        Me.chkKantenCd1.TabIndex = 2
        Me.chkKantenCd1.UseVisualStyleBackColor = True
        '
        'chkKantenCd0
        '
        Me.chkKantenCd0.AutoSize = True
        Me.chkKantenCd0.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKantenCd0.Location = New System.Drawing.Point(236, 33)
        Me.chkKantenCd0.MoveType = ComControl.ComCheckBox.遷移タイプ.エンター
        Me.chkKantenCd0.Name = "chkKantenCd0"
        Me.chkKantenCd0.Size = New System.Drawing.Size(15, 14)
        Me.chkKantenCd0.TabIndex = 1
        Me.chkKantenCd0.UseVisualStyleBackColor = True
        '
        'lblAllKanten
        '
        Me.lblAllKanten.AutoSize = True
        Me.lblAllKanten.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAllKanten.Location = New System.Drawing.Point(233, 33)
        Me.lblAllKanten.Name = "lblAllKanten"
        Me.lblAllKanten.Size = New System.Drawing.Size(55, 15)
        Me.lblAllKanten.TabIndex = 2015
        Me.lblAllKanten.Text = "全観点"
        Me.lblAllKanten.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSubjectCd
        '
        Me.cmbSubjectCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubjectCd.DropDownWidth = 153
        Me.cmbSubjectCd.FirstBrank = False
        Me.cmbSubjectCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSubjectCd.IntegralHeight = False
        Me.cmbSubjectCd.ItemHeight = 15
        Me.cmbSubjectCd.Location = New System.Drawing.Point(35, 29)
        Me.cmbSubjectCd.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbSubjectCd.MoveType = ComControl.ComClassicComboBox.遷移タイプ.エンター
        Me.cmbSubjectCd.Name = "cmbSubjectCd"
        Me.cmbSubjectCd.Size = New System.Drawing.Size(153, 23)
        Me.cmbSubjectCd.TabIndex = 0
        Me.cmbSubjectCd.Value = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 23)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "【教科】"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(223, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "【観点】"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rdbHyoka2)
        Me.Panel2.Controls.Add(Me.rdbHyoka1)
        Me.Panel2.Location = New System.Drawing.Point(31, 81)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(478, 41)
        Me.Panel2.TabIndex = 0
        '
        'rdbHyoka2
        '
        Me.rdbHyoka2.AutoSize = True
        Me.rdbHyoka2.CausesValidation = False
        Me.rdbHyoka2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbHyoka2.Location = New System.Drawing.Point(236, 10)
        Me.rdbHyoka2.Name = "rdbHyoka2"
        Me.rdbHyoka2.Size = New System.Drawing.Size(185, 19)
        Me.rdbHyoka2.TabIndex = 1
        Me.rdbHyoka2.Text = "テスト＋補助簿の評価"
        Me.rdbHyoka2.UseVisualStyleBackColor = True
        '
        'rdbHyoka1
        '
        Me.rdbHyoka1.AutoSize = True
        Me.rdbHyoka1.CausesValidation = False
        Me.rdbHyoka1.Checked = True
        Me.rdbHyoka1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbHyoka1.Location = New System.Drawing.Point(35, 10)
        Me.rdbHyoka1.Name = "rdbHyoka1"
        Me.rdbHyoka1.Size = New System.Drawing.Size(121, 19)
        Me.rdbHyoka1.TabIndex = 0
        Me.rdbHyoka1.TabStop = True
        Me.rdbHyoka1.Text = "テストの評価"
        Me.rdbHyoka1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rdbJido2)
        Me.Panel1.Controls.Add(Me.rdbJido1)
        Me.Panel1.Location = New System.Drawing.Point(31, 130)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(478, 41)
        Me.Panel1.TabIndex = 1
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
        'lblMsg2
        '
        Me.lblMsg2.AutoSize = True
        Me.lblMsg2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg2.ForeColor = System.Drawing.Color.Red
        Me.lblMsg2.Location = New System.Drawing.Point(28, 61)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(427, 13)
        Me.lblMsg2.TabIndex = 2011
        Me.lblMsg2.Text = "(注意)すでに通知表の評価を編集している場合は上書きされます。"
        Me.lblMsg2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMsg1
        '
        Me.lblMsg1.AutoSize = True
        Me.lblMsg1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg1.Location = New System.Drawing.Point(28, 40)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(413, 13)
        Me.lblMsg1.TabIndex = 2010
        Me.lblMsg1.Text = "(「ロック」にチェックが入っている観点には貼り付きません。)"
        Me.lblMsg1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkKantenCd8
        '
        Me.chkKantenCd8.AutoSize = True
        Me.chkKantenCd8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKantenCd8.Location = New System.Drawing.Point(236, 201)
        Me.chkKantenCd8.MoveType = ComControl.ComCheckBox.遷移タイプ.エンター
        Me.chkKantenCd8.Name = "chkKantenCd8"
        Me.chkKantenCd8.Size = New System.Drawing.Size(15, 14)
        Me.chkKantenCd8.TabIndex = 8
        Me.chkKantenCd8.UseVisualStyleBackColor = True
        '
        'chkKantenCd9
        '
        Me.chkKantenCd9.AutoSize = True
        Me.chkKantenCd9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKantenCd9.Location = New System.Drawing.Point(236, 222)
        Me.chkKantenCd9.MoveType = ComControl.ComCheckBox.遷移タイプ.エンター
        Me.chkKantenCd9.Name = "chkKantenCd9"
        Me.chkKantenCd9.Size = New System.Drawing.Size(15, 14)
        Me.chkKantenCd9.TabIndex = 8
        Me.chkKantenCd9.UseVisualStyleBackColor = True
        '
        'chkKantenCd10
        '
        Me.chkKantenCd10.AutoSize = True
        Me.chkKantenCd10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkKantenCd10.Location = New System.Drawing.Point(236, 243)
        Me.chkKantenCd10.MoveType = ComControl.ComCheckBox.遷移タイプ.エンター
        Me.chkKantenCd10.Name = "chkKantenCd10"
        Me.chkKantenCd10.Size = New System.Drawing.Size(15, 14)
        Me.chkKantenCd10.TabIndex = 8
        Me.chkKantenCd10.UseVisualStyleBackColor = True
        '
        'F_AyumiPaste1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(542, 599)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_AyumiPaste1"
        Me.Text = "評価の貼り付け"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.オレンジ
        Me.TitleString = "評価の貼り付け"
        Me.Controls.SetChildIndex(Me.pnlFnc, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc.ResumeLayout(False)
        Me.pnlFnc.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFnc As ComControl.ComHimaSubPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rdbHyoka2 As ComControl.ComRadioButton
    Friend WithEvents rdbHyoka1 As ComControl.ComRadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdbJido2 As ComControl.ComRadioButton
    Friend WithEvents rdbJido1 As ComControl.ComRadioButton
    Friend WithEvents lblMsg2 As System.Windows.Forms.Label
    Friend WithEvents lblMsg1 As System.Windows.Forms.Label
    Friend WithEvents lblAllKanten As System.Windows.Forms.Label
    Friend WithEvents cmbSubjectCd As ComControl.ComClassicComboBox
    Friend WithEvents chkTangenCd As ComControl.ComCheckBox
    Friend WithEvents chkKantenCd6 As ComControl.ComCheckBox
    Friend WithEvents chkKantenCd5 As ComControl.ComCheckBox
    Friend WithEvents chkKantenCd4 As ComControl.ComCheckBox
    Friend WithEvents chkKantenCd3 As ComControl.ComCheckBox
    Friend WithEvents chkKantenCd2 As ComControl.ComCheckBox
    Friend WithEvents chkKantenCd1 As ComControl.ComCheckBox
    Friend WithEvents chkKantenCd0 As ComControl.ComCheckBox
    Friend WithEvents chkKantenCd7 As ComControl.ComCheckBox
    Friend WithEvents chkKantenCd10 As ComControl.ComCheckBox
    Friend WithEvents chkKantenCd9 As ComControl.ComCheckBox
    Friend WithEvents chkKantenCd8 As ComControl.ComCheckBox

End Class
