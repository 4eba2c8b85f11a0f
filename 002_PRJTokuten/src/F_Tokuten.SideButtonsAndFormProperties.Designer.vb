Partial Class F_Tokuten
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart18()
        '
        'ComHimaSubPanel3
        '
        Me.ComHimaSubPanel3.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel3.Location = New System.Drawing.Point(0, 202)
        Me.ComHimaSubPanel3.Name = "ComHimaSubPanel3"
        Me.ComHimaSubPanel3.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel3.Size = New System.Drawing.Size(212, 65)
        Me.ComHimaSubPanel3.TabIndex = 2
        Me.ComHimaSubPanel3.Title = "児童の並び方"
        '
        'rdbOrder2
        '
        Me.rdbOrder2.AutoSize = True
        Me.rdbOrder2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbOrder2.Location = New System.Drawing.Point(87, 36)
        Me.rdbOrder2.Name = "rdbOrder2"
        Me.rdbOrder2.Size = New System.Drawing.Size(57, 19)
        Me.rdbOrder2.TabIndex = 1
        Me.rdbOrder2.Text = "降順"
        Me.rdbOrder2.UseVisualStyleBackColor = True
        '
        'rdbOrder1
        '
        Me.rdbOrder1.AutoSize = True
        Me.rdbOrder1.Checked = True
        Me.rdbOrder1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbOrder1.Location = New System.Drawing.Point(20, 36)
        Me.rdbOrder1.Name = "rdbOrder1"
        Me.rdbOrder1.Size = New System.Drawing.Size(57, 19)
        Me.rdbOrder1.TabIndex = 0
        Me.rdbOrder1.TabStop = True
        Me.rdbOrder1.Text = "昇順"
        Me.rdbOrder1.UseVisualStyleBackColor = True
        '
        'btnSyosetsu
        '
        Me.btnSyosetsu.BackColor = System.Drawing.Color.Transparent
        Me.btnSyosetsu.ImageName = "小設問入力"
        Me.btnSyosetsu.Location = New System.Drawing.Point(14, 530)
        Me.btnSyosetsu.Name = "btnSyosetsu"
        Me.btnSyosetsu.Size = New System.Drawing.Size(185, 33)
        Me.btnSyosetsu.TabIndex = 4
        '
        'btnDeziPoke
        '
        Me.btnDeziPoke.BackColor = System.Drawing.Color.Transparent
        Me.btnDeziPoke.CaptionPosition = -1
        Me.btnDeziPoke.CausesValidation = False
        Me.btnDeziPoke.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDeziPoke.ForeColor = System.Drawing.Color.White
        Me.btnDeziPoke.ImageName = "blue_クリップ採点システムとは"
        Me.btnDeziPoke.Location = New System.Drawing.Point(14, 442)
        Me.btnDeziPoke.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.btnDeziPoke.Name = "btnDeziPoke"
        Me.btnDeziPoke.Size = New System.Drawing.Size(185, 33)
        Me.btnDeziPoke.TabIndex = 9
        '
        'chkInputT
        '
        Me.chkInputT.AutoSize = True
        Me.chkInputT.BackColor = System.Drawing.Color.Lavender
        Me.chkInputT.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkInputT.Location = New System.Drawing.Point(415, 32)
        Me.chkInputT.Name = "chkInputT"
        Me.chkInputT.Size = New System.Drawing.Size(15, 14)
        Me.chkInputT.TabIndex = 5
        Me.chkInputT.UseVisualStyleBackColor = False
        '
        'btnReadClicp
        '
        Me.btnReadClicp.BackColor = System.Drawing.Color.Transparent
        Me.btnReadClicp.CaptionPosition = -1
        Me.btnReadClicp.CausesValidation = False
        Me.btnReadClicp.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReadClicp.ForeColor = System.Drawing.Color.White
        Me.btnReadClicp.ImageName = "blue_クリップ採点システム出力データの読込"
        Me.btnReadClicp.Location = New System.Drawing.Point(14, 487)
        Me.btnReadClicp.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.btnReadClicp.Name = "btnReadClicp"
        Me.btnReadClicp.Size = New System.Drawing.Size(185, 33)
        Me.btnReadClicp.TabIndex = 9
        '
        'lblVersionUp
        '
        Me.lblVersionUp.BackColor = System.Drawing.Color.Transparent
        Me.lblVersionUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersionUp.ForeColor = System.Drawing.Color.Red
        Me.lblVersionUp.Location = New System.Drawing.Point(440, 527)
        Me.lblVersionUp.Name = "lblVersionUp"
        Me.lblVersionUp.Size = New System.Drawing.Size(429, 28)
        Me.lblVersionUp.TabIndex = 1727
        Me.lblVersionUp.Text = "2学期/後期以降の単元は、バージョンアップ（8月予定）で追加することができます。（国語・社会・算数・理科・外国語）"
        Me.lblVersionUp.Visible = False
        '
        'pnlGengo
        '
        Me.pnlGengo.ArrangeValue = 2
        Me.pnlGengo.BackColor = System.Drawing.Color.White
        Me.pnlGengo.Controls.Add(Me.chkGengo)
        Me.pnlGengo.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlGengo.Location = New System.Drawing.Point(0, 277)
        Me.pnlGengo.Name = "pnlGengo"
        Me.pnlGengo.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlGengo.Size = New System.Drawing.Size(212, 74)
        Me.pnlGengo.TabIndex = 10
        Me.pnlGengo.Title = "知識・技能の入力"
        '
        'chkGengo
        '
        Me.chkGengo.AutoSize = True
        Me.chkGengo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.chkGengo.Location = New System.Drawing.Point(20, 36)
        Me.chkGengo.MoveType = ComControl.ComCheckBox.遷移タイプ.Enter
        Me.chkGengo.Name = "chkGengo"
        Me.chkGengo.Size = New System.Drawing.Size(156, 28)
        Me.chkGengo.TabIndex = 0
        Me.chkGengo.Text = "[漢字]と[言葉]に分けて" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力する"
        Me.chkGengo.UseVisualStyleBackColor = True
        '
        'F_Tokuten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 689)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.W_新規採用
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.単元テスト
        Me.Name = "F_Tokuten"
        Me.SubTitle = "【単元別入力】"
        Me.Tag = ""
        Me.Title = "単元テスト"
        Me.UNDOREDO使用 = True
        Me.UNDOREDO対象コンボ = Me.cmbTangenCd
        Me.UseMaximumButton = False
        テンキー使用 = True
        Me.全校年度コンボ使用 = False
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.前のフォーム終了_前のフォーム表示
        Me.pnlRight.ResumeLayout(False)
        Me.pnlFill.ResumeLayout(False)
        Me.pnlFill.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        CType(Me.picSubject6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.ComHimaSubPanel2.ResumeLayout(False)
        Me.ComHimaSubPanel2.PerformLayout()
        Me.ComHimaSubPanel3.ResumeLayout(False)
        Me.ComHimaSubPanel3.PerformLayout()
        Me.pnlGengo.ResumeLayout(False)
        Me.pnlGengo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
