<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AyumiPaste3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AyumiPaste3))
        Me.pnlFnc = New ComControl.ComHimaSubPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkSubjectCd9 = New ComControl.ComCheckBox()
        Me.chkSubjectCd8 = New ComControl.ComCheckBox()
        Me.chkSubjectCd7 = New ComControl.ComCheckBox()
        Me.chkHyoka = New ComControl.ComCheckBox()
        Me.chkHyotei = New ComControl.ComCheckBox()
        Me.chkSubjectCd6 = New ComControl.ComCheckBox()
        Me.chkSubjectCd5 = New ComControl.ComCheckBox()
        Me.chkSubjectCd4 = New ComControl.ComCheckBox()
        Me.chkSubjectCd3 = New ComControl.ComCheckBox()
        Me.chkSubjectCd2 = New ComControl.ComCheckBox()
        Me.chkSubjectCd1 = New ComControl.ComCheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdbJido2 = New ComControl.ComRadioButton()
        Me.rdbJido1 = New ComControl.ComRadioButton()
        Me.chkSubjectCd10 = New ComControl.ComCheckBox()
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 288)
        Me.pnlBottom.Size = New System.Drawing.Size(500, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(113, 16)
        Me.btnOK.MoveType = ComControl.ComHimaButton.遷移タイプ.なし
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(267, 16)
        Me.btnClose.MoveType = ComControl.ComHimaButton.遷移タイプ.なし
        '
        'pnlFnc
        '
        Me.pnlFnc.ArrangeValue = 10
        Me.pnlFnc.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc.Controls.Add(Me.Panel3)
        Me.pnlFnc.Controls.Add(Me.Panel1)
        Me.pnlFnc.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc.Location = New System.Drawing.Point(4, 39)
        Me.pnlFnc.Name = "pnlFnc"
        Me.pnlFnc.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc.Size = New System.Drawing.Size(500, 250)
        Me.pnlFnc.TabIndex = 0
        Me.pnlFnc.Title = "通知表の評価・評定を「指導要録の評価・評定」に貼り付けます。"
        Me.pnlFnc.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.水色
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.chkSubjectCd10)
        Me.Panel3.Controls.Add(Me.chkSubjectCd9)
        Me.Panel3.Controls.Add(Me.chkSubjectCd8)
        Me.Panel3.Controls.Add(Me.chkSubjectCd7)
        Me.Panel3.Controls.Add(Me.chkHyoka)
        Me.Panel3.Controls.Add(Me.chkHyotei)
        Me.Panel3.Controls.Add(Me.chkSubjectCd6)
        Me.Panel3.Controls.Add(Me.chkSubjectCd5)
        Me.Panel3.Controls.Add(Me.chkSubjectCd4)
        Me.Panel3.Controls.Add(Me.chkSubjectCd3)
        Me.Panel3.Controls.Add(Me.chkSubjectCd2)
        Me.Panel3.Controls.Add(Me.chkSubjectCd1)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New System.Drawing.Point(31, 87)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(437, 152)
        Me.Panel3.TabIndex = 1
        '
        'chkSubjectCd9
        '
        Me.chkSubjectCd9.AutoSize = True
        Me.chkSubjectCd9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSubjectCd9.Location = New System.Drawing.Point(224, 121)
        Me.chkSubjectCd9.MoveType = ComControl.ComCheckBox.遷移タイプ.なし
        Me.chkSubjectCd9.Name = "chkSubjectCd9"
        Me.chkSubjectCd9.Size = New System.Drawing.Size(58, 19)
        Me.chkSubjectCd9.TabIndex = 10
        Me.chkSubjectCd9.Text = "体育"
        Me.chkSubjectCd9.UseVisualStyleBackColor = True
        '
        'chkSubjectCd8
        '
        Me.chkSubjectCd8.AutoSize = True
        Me.chkSubjectCd8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSubjectCd8.Location = New System.Drawing.Point(160, 121)
        Me.chkSubjectCd8.MoveType = ComControl.ComCheckBox.遷移タイプ.なし
        Me.chkSubjectCd8.Name = "chkSubjectCd8"
        Me.chkSubjectCd8.Size = New System.Drawing.Size(58, 19)
        Me.chkSubjectCd8.TabIndex = 9
        Me.chkSubjectCd8.Text = "家庭"
        Me.chkSubjectCd8.UseVisualStyleBackColor = True
        '
        'chkSubjectCd7
        '
        Me.chkSubjectCd7.AutoSize = True
        Me.chkSubjectCd7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSubjectCd7.Location = New System.Drawing.Point(96, 121)
        Me.chkSubjectCd7.MoveType = ComControl.ComCheckBox.遷移タイプ.なし
        Me.chkSubjectCd7.Name = "chkSubjectCd7"
        Me.chkSubjectCd7.Size = New System.Drawing.Size(58, 19)
        Me.chkSubjectCd7.TabIndex = 8
        Me.chkSubjectCd7.Text = "図工"
        Me.chkSubjectCd7.UseVisualStyleBackColor = True
        '
        'chkHyoka
        '
        Me.chkHyoka.AutoSize = True
        Me.chkHyoka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkHyoka.Location = New System.Drawing.Point(32, 35)
        Me.chkHyoka.MoveType = ComControl.ComCheckBox.遷移タイプ.なし
        Me.chkHyoka.Name = "chkHyoka"
        Me.chkHyoka.Size = New System.Drawing.Size(58, 19)
        Me.chkHyoka.TabIndex = 0
        Me.chkHyoka.Text = "評価"
        Me.chkHyoka.UseVisualStyleBackColor = True
        '
        'chkHyotei
        '
        Me.chkHyotei.AutoSize = True
        Me.chkHyotei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkHyotei.Location = New System.Drawing.Point(160, 35)
        Me.chkHyotei.MoveType = ComControl.ComCheckBox.遷移タイプ.なし
        Me.chkHyotei.Name = "chkHyotei"
        Me.chkHyotei.Size = New System.Drawing.Size(58, 19)
        Me.chkHyotei.TabIndex = 1
        Me.chkHyotei.Text = "評定"
        Me.chkHyotei.UseVisualStyleBackColor = True
        '
        'chkSubjectCd6
        '
        Me.chkSubjectCd6.AutoSize = True
        Me.chkSubjectCd6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSubjectCd6.Location = New System.Drawing.Point(32, 121)
        Me.chkSubjectCd6.MoveType = ComControl.ComCheckBox.遷移タイプ.なし
        Me.chkSubjectCd6.Name = "chkSubjectCd6"
        Me.chkSubjectCd6.Size = New System.Drawing.Size(58, 19)
        Me.chkSubjectCd6.TabIndex = 7
        Me.chkSubjectCd6.Text = "音楽"
        Me.chkSubjectCd6.UseVisualStyleBackColor = True
        '
        'chkSubjectCd5
        '
        Me.chkSubjectCd5.AutoSize = True
        Me.chkSubjectCd5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSubjectCd5.Location = New System.Drawing.Point(288, 96)
        Me.chkSubjectCd5.MoveType = ComControl.ComCheckBox.遷移タイプ.なし
        Me.chkSubjectCd5.Name = "chkSubjectCd5"
        Me.chkSubjectCd5.Size = New System.Drawing.Size(58, 19)
        Me.chkSubjectCd5.TabIndex = 6
        Me.chkSubjectCd5.Text = "生活"
        Me.chkSubjectCd5.UseVisualStyleBackColor = True
        '
        'chkSubjectCd4
        '
        Me.chkSubjectCd4.AutoSize = True
        Me.chkSubjectCd4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSubjectCd4.Location = New System.Drawing.Point(224, 96)
        Me.chkSubjectCd4.MoveType = ComControl.ComCheckBox.遷移タイプ.なし
        Me.chkSubjectCd4.Name = "chkSubjectCd4"
        Me.chkSubjectCd4.Size = New System.Drawing.Size(58, 19)
        Me.chkSubjectCd4.TabIndex = 5
        Me.chkSubjectCd4.Text = "理科"
        Me.chkSubjectCd4.UseVisualStyleBackColor = True
        '
        'chkSubjectCd3
        '
        Me.chkSubjectCd3.AutoSize = True
        Me.chkSubjectCd3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSubjectCd3.Location = New System.Drawing.Point(160, 96)
        Me.chkSubjectCd3.MoveType = ComControl.ComCheckBox.遷移タイプ.なし
        Me.chkSubjectCd3.Name = "chkSubjectCd3"
        Me.chkSubjectCd3.Size = New System.Drawing.Size(58, 19)
        Me.chkSubjectCd3.TabIndex = 4
        Me.chkSubjectCd3.Text = "算数"
        Me.chkSubjectCd3.UseVisualStyleBackColor = True
        '
        'chkSubjectCd2
        '
        Me.chkSubjectCd2.AutoSize = True
        Me.chkSubjectCd2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSubjectCd2.Location = New System.Drawing.Point(96, 96)
        Me.chkSubjectCd2.MoveType = ComControl.ComCheckBox.遷移タイプ.なし
        Me.chkSubjectCd2.Name = "chkSubjectCd2"
        Me.chkSubjectCd2.Size = New System.Drawing.Size(58, 19)
        Me.chkSubjectCd2.TabIndex = 3
        Me.chkSubjectCd2.Text = "社会"
        Me.chkSubjectCd2.UseVisualStyleBackColor = True
        '
        'chkSubjectCd1
        '
        Me.chkSubjectCd1.AutoSize = True
        Me.chkSubjectCd1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSubjectCd1.Location = New System.Drawing.Point(32, 96)
        Me.chkSubjectCd1.MoveType = ComControl.ComCheckBox.遷移タイプ.なし
        Me.chkSubjectCd1.Name = "chkSubjectCd1"
        Me.chkSubjectCd1.Size = New System.Drawing.Size(58, 19)
        Me.chkSubjectCd1.TabIndex = 2
        Me.chkSubjectCd1.Text = "国語"
        Me.chkSubjectCd1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 23)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "【評価・評定】"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "【教科】"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rdbJido2)
        Me.Panel1.Controls.Add(Me.rdbJido1)
        Me.Panel1.Location = New System.Drawing.Point(31, 38)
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
        'chkSubjectCd10
        '
        Me.chkSubjectCd10.AutoSize = True
        Me.chkSubjectCd10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkSubjectCd10.Location = New System.Drawing.Point(288, 121)
        Me.chkSubjectCd10.MoveType = ComControl.ComCheckBox.遷移タイプ.なし
        Me.chkSubjectCd10.Name = "chkSubjectCd10"
        Me.chkSubjectCd10.Size = New System.Drawing.Size(74, 19)
        Me.chkSubjectCd10.TabIndex = 11
        Me.chkSubjectCd10.Text = "外国語"
        Me.chkSubjectCd10.UseVisualStyleBackColor = True
        '
        'F_AyumiPaste3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(508, 355)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_AyumiPaste3"
        Me.Text = "通知表の評価・評定を貼り付け"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.水色
        Me.TitleString = "通知表の評価・評定を貼り付け"
        Me.Controls.SetChildIndex(Me.pnlFnc, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFnc As ComControl.ComHimaSubPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdbJido2 As ComControl.ComRadioButton
    Friend WithEvents rdbJido1 As ComControl.ComRadioButton
    Friend WithEvents chkHyoka As ComControl.ComCheckBox
    Friend WithEvents chkHyotei As ComControl.ComCheckBox
    Friend WithEvents chkSubjectCd6 As ComControl.ComCheckBox
    Friend WithEvents chkSubjectCd5 As ComControl.ComCheckBox
    Friend WithEvents chkSubjectCd4 As ComControl.ComCheckBox
    Friend WithEvents chkSubjectCd3 As ComControl.ComCheckBox
    Friend WithEvents chkSubjectCd2 As ComControl.ComCheckBox
    Friend WithEvents chkSubjectCd1 As ComControl.ComCheckBox
    Friend WithEvents chkSubjectCd9 As ComControl.ComCheckBox
    Friend WithEvents chkSubjectCd8 As ComControl.ComCheckBox
    Friend WithEvents chkSubjectCd7 As ComControl.ComCheckBox
    Friend WithEvents chkSubjectCd10 As ComControl.ComCheckBox

End Class
