Partial Public Class F_TangenHyoka
    Inherits ComControl.ComHimaFormC

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim stylesheet1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim stylesheet11 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim inputmap10 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim inputmap11 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim inputmap53 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim inputmap44 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        inputmap10.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread17.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, inputmap10)
        inputmap11.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread17.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, inputmap11)
        Me.FpSpread17_Sheet1.Reset()
        Me.FpSpread17_Sheet1.SheetName = "Sheet1"
        Me.FpSpread17_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread17_Sheet1.ColumnCount = 1
        Me.FpSpread17_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread17_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread17_Sheet1.RowCount = 0
        Me.FpSpread17_Sheet1.RowHeader.ColumnCount = 0
        Me.FpSpread17_Sheet1.ActiveColumnIndex = -1
        Me.FpSpread17_Sheet1.ActiveRowIndex = -1
        Me.FpSpread17_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread17_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread17_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread17_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread17_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread17_Sheet1.RowHeader.Visible = False
        Me.FpSpread17_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread17_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread17_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.FpSpread12.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread12.AllowDrop = True
        Me.FpSpread12.AllowUserToTouchZoom = False
        Me.FpSpread12.AllowUserZoom = False
        Me.FpSpread12.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread12.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread12.CellModified = False
        Me.FpSpread12.ClipboardPasteFlg = True
        Me.FpSpread12.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread12.EditCell = Nothing
        Me.FpSpread12.EnterMove = True
        Me.FpSpread12.ExcelPaste = False
        Me.FpSpread12.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.未設定
        Me.FpSpread12.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.未設定
        Me.FpSpread12.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread12.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread12.HorizontalScrollBar.Name = ""
        Me.FpSpread12.HorizontalScrollBar.Renderer = stylesheet1
        Me.FpSpread12.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread12.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread12.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread12.LastExecActionH = ComSpread.ComSpread.最終セルアクション.未設定
        Me.FpSpread12.LastExecActionV = ComSpread.ComSpread.最終セルアクション.未設定
        Me.FpSpread12.Location = New System.Drawing.Point(655, 118)
        Me.FpSpread12.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpread12.Name = "FpSpread12"
        Me.FpSpread12.PairSpread = Nothing
        Me.FpSpread12.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread12.PasteFromExcel = False
        Me.FpSpread12.PasteNextSpread = Nothing
        Me.FpSpread12.RetainSelectionBlock = False
        Me.FpSpread12.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread12.ScrollBarControl = True
        Me.FpSpread12.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread12.SetContextMenu = True
        Me.FpSpread12.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread12_Sheet1})
        Me.FpSpread12.ShowGrippersInEditingStatus = False
        Me.FpSpread12.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread12.SubjectWordWrapEndRow = Nothing
        Me.FpSpread12.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread12.SubjectWordWrapStaRow = Nothing
        Me.FpSpread12.TabIndex = 3
        Me.FpSpread12.TabStop = False
        Me.FpSpread12.TangenWordWrapEndColumn = Nothing
        Me.FpSpread12.TangenWordWrapStaColumn = Nothing
        Me.FpSpread12.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread12.VerticalScrollBar.Name = ""
        Me.FpSpread12.VerticalScrollBar.Renderer = stylesheet11
        Me.FpSpread12.VerticalScrollBar.TabIndex = 1
        inputmap53.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread12.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, inputmap53)
        inputmap44.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread12.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, inputmap44)
        Me.FpSpread12_Sheet1.Reset()
        Me.FpSpread12_Sheet1.SheetName = "Sheet1"
        Me.FpSpread12_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread12_Sheet1.ColumnCount = 1
        Me.FpSpread12_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread12_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread12_Sheet1.RowCount = 0
        Me.FpSpread12_Sheet1.RowHeader.ColumnCount = 0
        Me.FpSpread12_Sheet1.ActiveColumnIndex = -1
        Me.FpSpread12_Sheet1.ActiveRowIndex = -1
        Me.FpSpread12_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread12_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread12_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread12_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread12_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread12_Sheet1.RowHeader.Visible = False
        Me.FpSpread12_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread12_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread12_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(930, 211)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 62)
        Me.Label19.TabIndex = 135
        Me.Label19.Text = "18"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(614, 211)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 62)
        Me.Label14.TabIndex = 135
        Me.Label14.Text = "13"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtName18
        '
        Me.edtName18.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName18.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName18.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName18.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName18.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName18.Location = New System.Drawing.Point(930, 186)
        Me.edtName18.MaxLength = 50
        Me.edtName18.Name = "edtName18"
        Me.edtName18.NoChangeBackColor = True
        Me.edtName18.ScrollBarControl = True
        Me.edtName18.ShowContextMenu = False
        Me.edtName18.Size = New System.Drawing.Size(297, 23)
        Me.edtName18.TabIndex = 3
        Me.edtName18.TagSave = False
        Me.edtName18.Text = "ComEdit1"
        Me.edtName18.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName18.WordWrap = False
        Me.edtName18.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'edtName13
        '
        Me.edtName13.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName13.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName13.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName13.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName13.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName13.Location = New System.Drawing.Point(614, 186)
        Me.edtName13.MaxLength = 50
        Me.edtName13.Name = "edtName13"
        Me.edtName13.NoChangeBackColor = True
        Me.edtName13.ScrollBarControl = True
        Me.edtName13.ShowContextMenu = False
        Me.edtName13.Size = New System.Drawing.Size(297, 23)
        Me.edtName13.TabIndex = 3
        Me.edtName13.TagSave = False
        Me.edtName13.Text = "ComEdit1"
        Me.edtName13.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName13.WordWrap = False
        Me.edtName13.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'HScrollBar1
        '
        Me.HScrollBar1.LargeChange = 614
        Me.HScrollBar1.Location = New System.Drawing.Point(251, 579)
        Me.HScrollBar1.Maximum = 1228
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(614, 20)
        Me.HScrollBar1.SmallChange = 614
        Me.HScrollBar1.TabIndex = 137
        Me.HScrollBar1.Visible = False
        '
        'F_TangenHyoka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.EXCELボタン = False
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.未設定
        Me.IsSubDialog = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.成績処理
        Me.Name = "F_TangenHyoka"
        Me.SubTitle = "【単元評価の設定】"
        Me.Title = "通知表の作成"
        Me.UseMaximumButton = False
        Me.キャンセルボタン = True
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.なし
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類._1学期_2学期_3学期
        Me.学級コンボ使用 = False
        Me.学級情報使用 = False
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.通常
        Me.pnlRight.ResumeLayout(False)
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
        CType(Me.edtName1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread0_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread4_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread5_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread6_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread7_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread8_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread9_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread10_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.edtName16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread20_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread15_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread19_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread14_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread18_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread13_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread16_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread11_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread17_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread12_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
