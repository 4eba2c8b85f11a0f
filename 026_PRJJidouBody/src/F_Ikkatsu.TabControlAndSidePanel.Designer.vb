Partial Class F_Ikkatsu
    Inherits ComControl.ComHimaFormC

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim txtSinnen_Spin1 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim txtSintuki_Spin1 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim txtSinhi_Spin1 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        CType(FpSpread1_Sheet1.Cells.Get(2, 15).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        FpSpread1_Sheet1.Cells.Get(2, 15).ParseFormatString = "n"
        FpSpread1_Sheet1.Cells.Get(2, 15).TabStop = False
        FpSpread1_Sheet1.Cells.Get(2, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        FpSpread1_Sheet1.ColumnHeader.Visible = False
        FpSpread1_Sheet1.Columns.Get(0).Width = 24.0!
        FpSpread1_Sheet1.Columns.Get(1).Width = 100.0!
        FpSpread1_Sheet1.Columns.Get(2).Width = 36.0!
        FpSpread1_Sheet1.Columns.Get(3).Width = 28.0!
        FpSpread1_Sheet1.Columns.Get(4).Width = 28.0!
        FpSpread1_Sheet1.Columns.Get(5).Visible = False
        FpSpread1_Sheet1.Columns.Get(5).Width = 39.0!
        FpSpread1_Sheet1.Columns.Get(6).Width = 39.0!
        FpSpread1_Sheet1.Columns.Get(7).Width = 39.0!
        FpSpread1_Sheet1.Columns.Get(8).Width = 39.0!
        FpSpread1_Sheet1.Columns.Get(9).Width = 30.0!
        FpSpread1_Sheet1.Columns.Get(10).Width = 30.0!
        FpSpread1_Sheet1.Columns.Get(11).Width = 30.0!
        FpSpread1_Sheet1.Columns.Get(12).Width = 30.0!
        FpSpread1_Sheet1.Columns.Get(13).Width = 30.0!
        FpSpread1_Sheet1.Columns.Get(14).Width = 30.0!
        FpSpread1_Sheet1.Columns.Get(15).Width = 297.0!
        FpSpread1_Sheet1.FrozenColumnCount = 2
        FpSpread1_Sheet1.FrozenRowCount = 3
        CType(FpSpread1_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        FpSpread1_Sheet1.RowHeader.Visible = False
        FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label150
        '
        Label150.BackColor = System.Drawing.Color.Transparent
        Label150.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label150.Location = New System.Drawing.Point(817, 8)
        Label150.Name = "Label150"
        Label150.Size = New System.Drawing.Size(24, 24)
        Label150.TabIndex = 1365
        Label150.Text = "日"
        Label150.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Label25.BackColor = System.Drawing.Color.Transparent
        Label25.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label25.Location = New System.Drawing.Point(478, 10)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(150, 21)
        Label25.TabIndex = 1362
        Label25.Text = "測定日の一括入力"
        Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label151
        '
        Label151.BackColor = System.Drawing.Color.Transparent
        Label151.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label151.Location = New System.Drawing.Point(752, 8)
        Label151.Name = "Label151"
        Label151.Size = New System.Drawing.Size(24, 24)
        Label151.TabIndex = 1364
        Label151.Text = "月"
        Label151.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSinnen
        '
        Me.txtSinnen.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSinnen.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString
        Me.txtSinnen.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtSinnen.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtSinnen.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSinnen.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtSinnen.HighlightText = True
        Me.txtSinnen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSinnen.Location = New System.Drawing.Point(645, 7)
        Me.txtSinnen.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtSinnen.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSinnen.MoveType = ComControl.ComNumber.遷移タイプ.数値型
        Me.txtSinnen.Name = "txtSinnen"
        Me.txtSinnen.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSinnen.Size = New System.Drawing.Size(39, 26)
        txtSinnen_Spin1.Enabled = False
        Me.txtSinnen.Spin = txtSinnen_Spin1
        Me.txtSinnen.TabIndex = 0
        Me.txtSinnen.TagSave = False
        Me.txtSinnen.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtSinnen.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtSinnen.Value = Nothing
        Me.txtSinnen.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'Label152
        '
        Label152.BackColor = System.Drawing.Color.Transparent
        Label152.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label152.Location = New System.Drawing.Point(686, 8)
        Label152.Name = "Label152"
        Label152.Size = New System.Drawing.Size(24, 24)
        Label152.TabIndex = 1363
        Label152.Text = "年"
        Label152.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSintuki
        '
        Me.txtSintuki.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSintuki.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString
        Me.txtSintuki.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtSintuki.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtSintuki.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSintuki.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtSintuki.HighlightText = True
        Me.txtSintuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSintuki.Location = New System.Drawing.Point(721, 7)
        Me.txtSintuki.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.txtSintuki.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSintuki.MoveType = ComControl.ComNumber.遷移タイプ.数値型
        Me.txtSintuki.Name = "txtSintuki"
        Me.txtSintuki.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSintuki.Size = New System.Drawing.Size(30, 26)
        txtSintuki_Spin1.Enabled = False
        Me.txtSintuki.Spin = txtSintuki_Spin1
        Me.txtSintuki.TabIndex = 1
        Me.txtSintuki.TagSave = False
        Me.txtSintuki.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtSintuki.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtSintuki.Value = Nothing
        Me.txtSintuki.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtSinhi
        '
        Me.txtSinhi.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSinhi.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString
        Me.txtSinhi.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtSinhi.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtSinhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSinhi.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtSinhi.HighlightText = True
        Me.txtSinhi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSinhi.Location = New System.Drawing.Point(785, 7)
        Me.txtSinhi.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.txtSinhi.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSinhi.MoveType = ComControl.ComNumber.遷移タイプ.数値型
        Me.txtSinhi.Name = "txtSinhi"
        Me.txtSinhi.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSinhi.Size = New System.Drawing.Size(30, 26)
        txtSinhi_Spin1.Enabled = False
        Me.txtSinhi.Spin = txtSinhi_Spin1
        Me.txtSinhi.TabIndex = 2
        Me.txtSinhi.TagSave = False
        Me.txtSinhi.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtSinhi.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtSinhi.Value = Nothing
        Me.txtSinhi.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.TabControl1.ItemSize = New System.Drawing.Size(124, 22)
        Me.TabControl1.Location = New System.Drawing.Point(4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(867, 550)
        Me.TabControl1.TabIndex = 8
        '
        'ComHimaSubPanel2
        '
        Me.ComHimaSubPanel2.ArrangeValue = 2
        Me.ComHimaSubPanel2.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel2.Controls.Add(Me.Label75)
        Me.ComHimaSubPanel2.Controls.Add(Me.Label74)
        Me.ComHimaSubPanel2.Controls.Add(Me.Label73)
        Me.ComHimaSubPanel2.Controls.Add(Me.Label68)
        Me.ComHimaSubPanel2.Controls.Add(Me.Label69)
        Me.ComHimaSubPanel2.Controls.Add(Me.Label70)
        Me.ComHimaSubPanel2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel2.Location = New System.Drawing.Point(0, 0)
        Me.ComHimaSubPanel2.Name = "ComHimaSubPanel2"
        Me.ComHimaSubPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel2.Size = New System.Drawing.Size(212, 163)
        Me.ComHimaSubPanel2.TabIndex = 9
        Me.ComHimaSubPanel2.Title = "聴力の入力方法の説明"
        Me.ComHimaSubPanel2.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.青
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label75.Location = New System.Drawing.Point(95, 141)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(105, 13)
        Me.Label75.TabIndex = 11
        Me.Label75.Text = "ごとに切り替え"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(20, 100)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(52, 21)
        Me.Label74.TabIndex = 10
        Me.Label74.Text = "マウス"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(20, 38)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(80, 21)
        Me.Label73.TabIndex = 9
        Me.Label73.Text = "キーボード"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label68.Location = New System.Drawing.Point(20, 125)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(182, 13)
        Me.Label68.TabIndex = 8
        Me.Label68.Text = "「○/△」→マウスクリック"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label69.Location = New System.Drawing.Point(20, 78)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(98, 13)
        Me.Label69.TabIndex = 7
        Me.Label69.Text = "「△」→Xキー"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label70.Location = New System.Drawing.Point(20, 63)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(98, 13)
        Me.Label70.TabIndex = 6
        Me.Label70.Text = "「○」→Zキー"
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeValue = 2
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel1.Controls.Add(Me.rdbCursor2)
        Me.ComHimaSubPanel1.Controls.Add(Me.rdbCursor1)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(0, 174)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(212, 67)
        Me.ComHimaSubPanel1.TabIndex = 10
        Me.ComHimaSubPanel1.Title = "カーソルの方向"
        '
        'rdbCursor2
        '
        Me.rdbCursor2.AutoSize = True
        Me.rdbCursor2.CausesValidation = False
        Me.rdbCursor2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbCursor2.Location = New System.Drawing.Point(118, 34)
        Me.rdbCursor2.Name = "rdbCursor2"
        Me.rdbCursor2.Size = New System.Drawing.Size(57, 19)
        Me.rdbCursor2.TabIndex = 3
        Me.rdbCursor2.Text = "下↓"
        Me.rdbCursor2.UseVisualStyleBackColor = True
        '
        'rdbCursor1
        '
        Me.rdbCursor1.AutoSize = True
        Me.rdbCursor1.CausesValidation = False
        Me.rdbCursor1.Checked = True
        Me.rdbCursor1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbCursor1.Location = New System.Drawing.Point(37, 34)
        Me.rdbCursor1.Name = "rdbCursor1"
        Me.rdbCursor1.Size = New System.Drawing.Size(57, 19)
        Me.rdbCursor1.TabIndex = 2
        Me.rdbCursor1.TabStop = True
        Me.rdbCursor1.Text = "右→"
        Me.rdbCursor1.UseVisualStyleBackColor = True
        '
        'btnHyokaFnc
        '
        Me.btnHyokaFnc.BackColor = System.Drawing.Color.Transparent
        Me.btnHyokaFnc.ImageName = "B_総合評価の設定"
        Me.btnHyokaFnc.Location = New System.Drawing.Point(14, 251)
        Me.btnHyokaFnc.Name = "btnHyokaFnc"
        Me.btnHyokaFnc.Size = New System.Drawing.Size(185, 33)
        Me.btnHyokaFnc.TabIndex = 11
        '
        'lblTab
        '
        Me.lblTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTab.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTab.Location = New System.Drawing.Point(271, 116)
        Me.lblTab.Name = "lblTab"
        Me.lblTab.Size = New System.Drawing.Size(624, 29)
        Me.lblTab.TabIndex = 1369
        Me.lblTab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F_Ikkatsu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 699)
        Me.Controls.Add(Me.lblTab)
        Me.EXCELボタン = False
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.フォーム
        Me.IsSubDialog = True
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.共通_バージョン変更
        Me.Name = "F_Ikkatsu"
        Me.Tag = ""
        Me.Title = "身体＆体力の記録"
        Me.UNDOREDO使用 = True
        Me.UNDOREDO対象タブ = Me.TabControl1
        テンキー使用 = True
        Me.全校年度コンボ使用 = False
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.プレビュー
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.パネル
        Me.Controls.SetChildIndex(Me.btnTenkey, 0)
        Me.Controls.SetChildIndex(Me.pnlUndoRedo, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.cmbClass, 0)
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.Controls.SetChildIndex(pnlRight, 0)
        Me.Controls.SetChildIndex(Me.lblTab, 0)
        pnlRight.ResumeLayout(False)
        Me.pnlFill.ResumeLayout(False)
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
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTaihi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTaituki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTainen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSinnen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSintuki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSinhi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ComHimaSubPanel2.ResumeLayout(False)
        Me.ComHimaSubPanel2.PerformLayout()
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
