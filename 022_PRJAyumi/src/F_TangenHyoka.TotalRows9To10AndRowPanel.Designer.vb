Partial Class F_TangenHyoka
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap3 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap4 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap5 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap6 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap7 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap8 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap9 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap10 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Me.FpSpread8_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread8_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread9
        '
        Me.FpSpread9.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread9.AllowDrop = True
        Me.FpSpread9.AllowUserToTouchZoom = False
        Me.FpSpread9.AllowUserZoom = False
        Me.FpSpread9.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread9.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread9.CellModified = False
        Me.FpSpread9.ClipboardPasteFlg = True
        Me.FpSpread9.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread9.EditCell = Nothing
        Me.FpSpread9.EnterMove = True
        Me.FpSpread9.ExcelPaste = False
        Me.FpSpread9.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.クリア
        Me.FpSpread9.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.クリア
        Me.FpSpread9.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread9.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread9.HorizontalScrollBar.Name = ""
        Me.FpSpread9.HorizontalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.FpSpread9.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread9.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread9.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread9.LastExecActionH = ComSpread.ComSpread.最終セルアクション.クリア
        Me.FpSpread9.LastExecActionV = ComSpread.ComSpread.最終セルアクション.クリア
        Me.FpSpread9.Location = New System.Drawing.Point(357, 304)
        Me.FpSpread9.MoveCellAction = ComSpread.ComSpread.カーソル方向.Enter
        Me.FpSpread9.Name = "FpSpread9"
        Me.FpSpread9.PairSpread = Nothing
        Me.FpSpread9.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Disabled
        Me.FpSpread9.PasteFromExcel = False
        Me.FpSpread9.PasteNextSpread = Nothing
        Me.FpSpread9.RetainSelectionBlock = False
        Me.FpSpread9.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread9.ScrollBarControl = True
        Me.FpSpread9.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread9.SetContextMenu = True
        Me.FpSpread9.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread9_Sheet1})
        Me.FpSpread9.ShowGrippersInEditingStatus = False
        Me.FpSpread9.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread9.SubjectWordWrapEndRow = Nothing
        Me.FpSpread9.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread9.SubjectWordWrapStaRow = Nothing
        Me.FpSpread9.TabIndex = 17
        Me.FpSpread9.TabStop = False
        Me.FpSpread9.TangenWordWrapEndColumn = Nothing
        Me.FpSpread9.TangenWordWrapStaColumn = Nothing
        Me.FpSpread9.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread9.VerticalScrollBar.Name = ""
        Me.FpSpread9.VerticalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.FpSpread9.VerticalScrollBar.TabIndex = 1
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread9.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread9.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        '
        'FpSpread9_Sheet1
        '
        Me.FpSpread9_Sheet1.Reset()
        Me.FpSpread9_Sheet1.SheetName = "Sheet1"
        Me.FpSpread9_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '任意で列、行を設定してください。
        Me.FpSpread9_Sheet1.ColumnCount = 1 : Me.FpSpread9_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread9_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread9_Sheet1.RowCount = 0 : Me.FpSpread9_Sheet1.RowHeader.ColumnCount = 0

        Me.FpSpread9_Sheet1.ActiveColumnIndex = -1 : Me.FpSpread9_Sheet1.ActiveRowIndex = -1
        Me.FpSpread9_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread9_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread9_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread9_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread9_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread9_Sheet1.RowHeader.Visible = False
        Me.FpSpread9_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread9_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread9_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread10
        '
        Me.FpSpread10.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread10.AllowDrop = True
        Me.FpSpread10.AllowUserToTouchZoom = False
        Me.FpSpread10.AllowUserZoom = False
        Me.FpSpread10.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread10.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread10.CellModified = False
        Me.FpSpread10.ClipboardPasteFlg = True
        Me.FpSpread10.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread10.EditCell = Nothing
        Me.FpSpread10.EnterMove = True
        Me.FpSpread10.ExcelPaste = False
        Me.FpSpread10.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.クリア
        Me.FpSpread10.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.クリア
        Me.FpSpread10.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread10.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread10.HorizontalScrollBar.Name = ""
        Me.FpSpread10.HorizontalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.FpSpread10.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread10.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread10.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread10.LastExecActionH = ComSpread.ComSpread.最終セルアクション.クリア
        Me.FpSpread10.LastExecActionV = ComSpread.ComSpread.最終セルアクション.クリア
        Me.FpSpread10.Location = New System.Drawing.Point(357, 397)
        Me.FpSpread10.MoveCellAction = ComSpread.ComSpread.カーソル方向.Enter
        Me.FpSpread10.Name = "FpSpread10"
        Me.FpSpread10.PairSpread = Nothing
        Me.FpSpread10.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Disabled
        Me.FpSpread10.PasteFromExcel = False
        Me.FpSpread10.PasteNextSpread = Nothing
        Me.FpSpread10.RetainSelectionBlock = False
        Me.FpSpread10.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread10.ScrollBarControl = True
        Me.FpSpread10.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread10.SetContextMenu = True
        Me.FpSpread10.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread10_Sheet1})
        Me.FpSpread10.ShowGrippersInEditingStatus = False
        Me.FpSpread10.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread10.SubjectWordWrapEndRow = Nothing
        Me.FpSpread10.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread10.SubjectWordWrapStaRow = Nothing
        Me.FpSpread10.TabIndex = 19
        Me.FpSpread10.TabStop = False
        Me.FpSpread10.TangenWordWrapEndColumn = Nothing
        Me.FpSpread10.TangenWordWrapStaColumn = Nothing
        Me.FpSpread10.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread10.VerticalScrollBar.Name = ""
        Me.FpSpread10.VerticalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.FpSpread10.VerticalScrollBar.TabIndex = 1
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread10.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread10.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        '
        'FpSpread10_Sheet1
        '
        Me.FpSpread10_Sheet1.Reset()
        Me.FpSpread10_Sheet1.SheetName = "Sheet1"
        Me.FpSpread10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '任意で列、行を設定してください。
        Me.FpSpread10_Sheet1.ColumnCount = 1 : Me.FpSpread10_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread10_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread10_Sheet1.RowCount = 0 : Me.FpSpread10_Sheet1.RowHeader.ColumnCount = 0

        Me.FpSpread10_Sheet1.ActiveColumnIndex = -1 : Me.FpSpread10_Sheet1.ActiveRowIndex = -1
        Me.FpSpread10_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread10_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread10_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread10_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread10_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread10_Sheet1.RowHeader.Visible = False
        Me.FpSpread10_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread10_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeValue = 2
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel1.Controls.Add(Me.Label12)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label13)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label69)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label70)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(212, 118)
        Me.ComHimaSubPanel1.TabIndex = 10
        Me.ComHimaSubPanel1.Title = "入力方法の説明"
        Me.ComHimaSubPanel1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.Green
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label12.Location = New System.Drawing.Point(33, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(147, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "→Ctrlキー＋クリック"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(19, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(133, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Tag = ""
        Me.Label13.Text = "「単元の複数選択」"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label69.Location = New System.Drawing.Point(34, 54)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(77, 13)
        Me.Label69.TabIndex = 1
        Me.Label69.Text = "→ドラッグ"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label70.Location = New System.Drawing.Point(20, 36)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(133, 13)
        Me.Label70.TabIndex = 0
        Me.Label70.Text = "「単元の範囲選択」"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.edtName16)
        Me.Panel1.Controls.Add(Me.edtName11)
        Me.Panel1.Controls.Add(Me.edtName1)
        Me.Panel1.Controls.Add(Me.FpSpread20)
        Me.Panel1.Controls.Add(Me.FpSpread10)
        Me.Panel1.Controls.Add(Me.FpSpread15)
        Me.Panel1.Controls.Add(Me.edtName6)
        Me.Panel1.Controls.Add(Me.edtName17)
        Me.Panel1.Controls.Add(Me.FpSpread5)
        Me.Panel1.Controls.Add(Me.edtName12)
        Me.Panel1.Controls.Add(Me.FpSpread9)
        Me.Panel1.Controls.Add(Me.edtName2)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.FpSpread19)
        Me.Panel1.Controls.Add(Me.FpSpread8)
        Me.Panel1.Controls.Add(Me.FpSpread14)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.FpSpread4)
        Me.Panel1.Controls.Add(Me.edtName20)
        Me.Panel1.Controls.Add(Me.edtName10)
        Me.Panel1.Controls.Add(Me.edtName15)
        Me.Panel1.Controls.Add(Me.edtName7)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.edtName5)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.FpSpread7)
        Me.Panel1.Controls.Add(Me.FpSpread18)
        Me.Panel1.Controls.Add(Me.lblSyukei1)
        Me.Panel1.Controls.Add(Me.FpSpread13)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.FpSpread3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.FpSpread6)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.edtName19)
        Me.Panel1.Controls.Add(Me.edtName9)
        Me.Panel1.Controls.Add(Me.edtName14)
        Me.Panel1.Controls.Add(Me.FpSpread16)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.FpSpread11)
        Me.Panel1.Controls.Add(Me.edtName4)
        Me.Panel1.Controls.Add(Me.FpSpread17)
        Me.Panel1.Controls.Add(Me.FpSpread1)
        Me.Panel1.Controls.Add(Me.FpSpread12)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.edtName18)
        Me.Panel1.Controls.Add(Me.FpSpread2)
        Me.Panel1.Controls.Add(Me.edtName13)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.edtName3)
        Me.Panel1.Controls.Add(Me.edtName8)
        Me.Panel1.Location = New System.Drawing.Point(239, 71)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(614, 481)
        Me.Panel1.TabIndex = 136
        '
        'edtName16
        '
        Me.edtName16.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName16.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Normal
        Me.edtName16.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName16.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName16.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName16.Location = New System.Drawing.Point(930, 0)
        Me.edtName16.MaxLength = 50
        Me.edtName16.Name = "edtName16"
        Me.edtName16.NoChangeBackColor = True
        Me.edtName16.ScrollBarControl = True
        Me.edtName16.ShowContextMenu = False
        Me.edtName16.Size = New System.Drawing.Size(297, 23)
        Me.edtName16.TabIndex = 1
        Me.edtName16.TagSave = False
        Me.edtName16.Text = "ComEdit1"
        Me.edtName16.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName16.WordWrap = False
        Me.edtName16.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'edtName11
        '
        Me.edtName11.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName11.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Normal
        Me.edtName11.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName11.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName11.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName11.Location = New System.Drawing.Point(614, 0)
        Me.edtName11.MaxLength = 50
        Me.edtName11.Name = "edtName11"
        Me.edtName11.NoChangeBackColor = True
        Me.edtName11.ScrollBarControl = True
        Me.edtName11.ShowContextMenu = False
        Me.edtName11.Size = New System.Drawing.Size(297, 23)
        Me.edtName11.TabIndex = 1
        Me.edtName11.TagSave = False
        Me.edtName11.Text = "ComEdit1"
        Me.edtName11.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName11.WordWrap = False
        Me.edtName11.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'FpSpread20
        '
        Me.FpSpread20.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread20.AllowDrop = True
        Me.FpSpread20.AllowUserToTouchZoom = False
        Me.FpSpread20.AllowUserZoom = False
        Me.FpSpread20.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread20.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread20.CellModified = False
        Me.FpSpread20.ClipboardPasteFlg = True
        Me.FpSpread20.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread20.EditCell = Nothing
        Me.FpSpread20.EnterMove = True
        Me.FpSpread20.ExcelPaste = False
        Me.FpSpread20.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.クリア
        Me.FpSpread20.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.クリア
        Me.FpSpread20.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread20.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread20.HorizontalScrollBar.Name = ""
        Me.FpSpread20.HorizontalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.FpSpread20.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread20.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread20.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread20.LastExecActionH = ComSpread.ComSpread.最終セルアクション.クリア
        Me.FpSpread20.LastExecActionV = ComSpread.ComSpread.最終セルアクション.クリア
        Me.FpSpread20.Location = New System.Drawing.Point(971, 397)
        Me.FpSpread20.MoveCellAction = ComSpread.ComSpread.カーソル方向.Enter
        Me.FpSpread20.Name = "FpSpread20"
        Me.FpSpread20.PairSpread = Nothing
        Me.FpSpread20.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Disabled
        Me.FpSpread20.PasteFromExcel = False
        Me.FpSpread20.PasteNextSpread = Nothing
        Me.FpSpread20.RetainSelectionBlock = False
        Me.FpSpread20.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread20.ScrollBarControl = True
        Me.FpSpread20.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread20.SetContextMenu = True
        Me.FpSpread20.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread20_Sheet1})
        Me.FpSpread20.ShowGrippersInEditingStatus = False
        Me.FpSpread20.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread20.SubjectWordWrapEndRow = Nothing
        Me.FpSpread20.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread20.SubjectWordWrapStaRow = Nothing
        Me.FpSpread20.TabIndex = 9
        Me.FpSpread20.TabStop = False
        Me.FpSpread20.TangenWordWrapEndColumn = Nothing
        Me.FpSpread20.TangenWordWrapStaColumn = Nothing
        Me.FpSpread20.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread20.VerticalScrollBar.Name = ""
        Me.FpSpread20.VerticalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.FpSpread20.VerticalScrollBar.TabIndex = 1
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread20.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap5)
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread20.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap6)
        '
        'FpSpread20_Sheet1
        '
        Me.FpSpread20_Sheet1.Reset()
        Me.FpSpread20_Sheet1.SheetName = "Sheet1"
        Me.FpSpread20_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '任意で列、行を設定してください。
        Me.FpSpread20_Sheet1.ColumnCount = 1 : Me.FpSpread20_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread20_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread20_Sheet1.RowCount = 0 : Me.FpSpread20_Sheet1.RowHeader.ColumnCount = 0

        Me.FpSpread20_Sheet1.ActiveColumnIndex = -1 : Me.FpSpread20_Sheet1.ActiveRowIndex = -1
        Me.FpSpread20_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread20_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread20_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread20_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread20_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread20_Sheet1.RowHeader.Visible = False
        Me.FpSpread20_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread20_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread20_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread15
        '
        Me.FpSpread15.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread15.AllowDrop = True
        Me.FpSpread15.AllowUserToTouchZoom = False
        Me.FpSpread15.AllowUserZoom = False
        Me.FpSpread15.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread15.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread15.CellModified = False
        Me.FpSpread15.ClipboardPasteFlg = True
        Me.FpSpread15.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread15.EditCell = Nothing
        Me.FpSpread15.EnterMove = True
        Me.FpSpread15.ExcelPaste = False
        Me.FpSpread15.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.クリア
        Me.FpSpread15.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.クリア
        Me.FpSpread15.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread15.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread15.HorizontalScrollBar.Name = ""
        Me.FpSpread15.HorizontalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.FpSpread15.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread15.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread15.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread15.LastExecActionH = ComSpread.ComSpread.最終セルアクション.クリア
        Me.FpSpread15.LastExecActionV = ComSpread.ComSpread.最終セルアクション.クリア
        Me.FpSpread15.Location = New System.Drawing.Point(655, 397)
        Me.FpSpread15.MoveCellAction = ComSpread.ComSpread.カーソル方向.Enter
        Me.FpSpread15.Name = "FpSpread15"
        Me.FpSpread15.PairSpread = Nothing
        Me.FpSpread15.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Disabled
        Me.FpSpread15.PasteFromExcel = False
        Me.FpSpread15.PasteNextSpread = Nothing
        Me.FpSpread15.RetainSelectionBlock = False
        Me.FpSpread15.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread15.ScrollBarControl = True
        Me.FpSpread15.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread15.SetContextMenu = True
        Me.FpSpread15.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread15_Sheet1})
        Me.FpSpread15.ShowGrippersInEditingStatus = False
        Me.FpSpread15.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread15.SubjectWordWrapEndRow = Nothing
        Me.FpSpread15.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread15.SubjectWordWrapStaRow = Nothing
        Me.FpSpread15.TabIndex = 9
        Me.FpSpread15.TabStop = False
        Me.FpSpread15.TangenWordWrapEndColumn = Nothing
        Me.FpSpread15.TangenWordWrapStaColumn = Nothing
        Me.FpSpread15.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread15.VerticalScrollBar.Name = ""
        Me.FpSpread15.VerticalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.FpSpread15.VerticalScrollBar.TabIndex = 1
        InputMap7.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread15.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap7)
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread15.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap8)
        '
        'FpSpread15_Sheet1
        '
        Me.FpSpread15_Sheet1.Reset()
        Me.FpSpread15_Sheet1.SheetName = "Sheet1"
        Me.FpSpread15_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '任意で列、行を設定してください。
        Me.FpSpread15_Sheet1.ColumnCount = 1 : Me.FpSpread15_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread15_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread15_Sheet1.RowCount = 0 : Me.FpSpread15_Sheet1.RowHeader.ColumnCount = 0

        Me.FpSpread15_Sheet1.ActiveColumnIndex = -1 : Me.FpSpread15_Sheet1.ActiveRowIndex = -1
        Me.FpSpread15_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread15_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread15_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread15_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread15_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread15_Sheet1.RowHeader.Visible = False
        Me.FpSpread15_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread15_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread15_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'edtName17
        '
        Me.edtName17.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName17.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Normal
        Me.edtName17.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName17.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName17.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName17.Location = New System.Drawing.Point(930, 93)
        Me.edtName17.MaxLength = 50
        Me.edtName17.Name = "edtName17"
        Me.edtName17.NoChangeBackColor = True
        Me.edtName17.ScrollBarControl = True
        Me.edtName17.ShowContextMenu = False
        Me.edtName17.Size = New System.Drawing.Size(297, 23)
        Me.edtName17.TabIndex = 2
        Me.edtName17.TagSave = False
        Me.edtName17.Text = "ComEdit1"
        Me.edtName17.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName17.WordWrap = False
        Me.edtName17.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'edtName12
        '
        Me.edtName12.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName12.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Normal
        Me.edtName12.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName12.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName12.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName12.Location = New System.Drawing.Point(614, 93)
        Me.edtName12.MaxLength = 50
        Me.edtName12.Name = "edtName12"
        Me.edtName12.NoChangeBackColor = True
        Me.edtName12.ScrollBarControl = True
        Me.edtName12.ShowContextMenu = False
        Me.edtName12.Size = New System.Drawing.Size(297, 23)
        Me.edtName12.TabIndex = 2
        Me.edtName12.TagSave = False
        Me.edtName12.Text = "ComEdit1"
        Me.edtName12.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName12.WordWrap = False
        Me.edtName12.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(930, 397)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(42, 62)
        Me.Label23.TabIndex = 135
        Me.Label23.Text = "20"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(614, 397)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(42, 62)
        Me.Label18.TabIndex = 135
        Me.Label18.Text = "15"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FpSpread19
        '
        Me.FpSpread19.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread19.AllowDrop = True
        Me.FpSpread19.AllowUserToTouchZoom = False
        Me.FpSpread19.AllowUserZoom = False
        Me.FpSpread19.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread19.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread19.CellModified = False
        Me.FpSpread19.ClipboardPasteFlg = True
        Me.FpSpread19.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread19.EditCell = Nothing
        Me.FpSpread19.EnterMove = True
        Me.FpSpread19.ExcelPaste = False
        Me.FpSpread19.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.クリア
        Me.FpSpread19.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.クリア
        Me.FpSpread19.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread19.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread19.HorizontalScrollBar.Name = ""
        Me.FpSpread19.HorizontalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.FpSpread19.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread19.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread19.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread19.LastExecActionH = ComSpread.ComSpread.最終セルアクション.クリア
        Me.FpSpread19.LastExecActionV = ComSpread.ComSpread.最終セルアクション.クリア
        Me.FpSpread19.Location = New System.Drawing.Point(971, 304)
        Me.FpSpread19.MoveCellAction = ComSpread.ComSpread.カーソル方向.Enter
        Me.FpSpread19.Name = "FpSpread19"
        Me.FpSpread19.PairSpread = Nothing
        Me.FpSpread19.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Disabled
        Me.FpSpread19.PasteFromExcel = False
        Me.FpSpread19.PasteNextSpread = Nothing
        Me.FpSpread19.RetainSelectionBlock = False
        Me.FpSpread19.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread19.ScrollBarControl = True
        Me.FpSpread19.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread19.SetContextMenu = True
        Me.FpSpread19.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread19_Sheet1})
        Me.FpSpread19.ShowGrippersInEditingStatus = False
        Me.FpSpread19.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread19.SubjectWordWrapEndRow = Nothing
        Me.FpSpread19.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread19.SubjectWordWrapStaRow = Nothing
        Me.FpSpread19.TabIndex = 7
        Me.FpSpread19.TabStop = False
        Me.FpSpread19.TangenWordWrapEndColumn = Nothing
        Me.FpSpread19.TangenWordWrapStaColumn = Nothing
        Me.FpSpread19.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread19.VerticalScrollBar.Name = ""
        Me.FpSpread19.VerticalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.FpSpread19.VerticalScrollBar.TabIndex = 1
        InputMap9.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread19.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap9)
        InputMap10.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread19.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap10)
        '
        'FpSpread19_Sheet1
        '
        Me.FpSpread19_Sheet1.Reset()
        Me.FpSpread19_Sheet1.SheetName = "Sheet1"
        Me.FpSpread19_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '任意で列、行を設定してください。
        Me.FpSpread19_Sheet1.ColumnCount = 1 : Me.FpSpread19_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread19_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread19_Sheet1.RowCount = 0 : Me.FpSpread19_Sheet1.RowHeader.ColumnCount = 0

        Me.FpSpread19_Sheet1.ActiveColumnIndex = -1 : Me.FpSpread19_Sheet1.ActiveRowIndex = -1
        Me.FpSpread19_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread19_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread19_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread19_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread19_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread19_Sheet1.RowHeader.Visible = False
        Me.FpSpread19_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread19_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread19_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread14
        '
        Me.FpSpread14.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread14.AllowDrop = True

    End Sub

End Class
