Partial Public Class F_TangenHyoka
    Inherits ComControl.ComHimaFormC

    '''<summary>
    '''デザイナー サポートに必要なメソッドです。
    '''このメソッドの内容をコード エディターで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer5 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer6 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer7 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer8 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer9 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer10 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer11 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer12 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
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

        '
        'FpSpread14
        '
        Me.FpSpread14.AllowUserToTouchZoom = False
        Me.FpSpread14.AllowUserZoom = False
        Me.FpSpread14.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread14.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread14.CellModified = False
        Me.FpSpread14.ClipboardPasteFlg = True
        Me.FpSpread14.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread14.EditCell = Nothing
        Me.FpSpread14.EnterMove = True
        Me.FpSpread14.ExcelPaste = False
        Me.FpSpread14.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.初期値
        Me.FpSpread14.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.初期値
        Me.FpSpread14.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread14.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread14.HorizontalScrollBar.Name = ""
        Me.FpSpread14.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread14.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread14.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread14.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread14.LastExecActionH = ComSpread.ComSpread.最終セルアクション.初期値
        Me.FpSpread14.LastExecActionV = ComSpread.ComSpread.最終セルアクション.初期値
        Me.FpSpread14.Location = New System.Drawing.Point(655, 304)
        Me.FpSpread14.MoveCellAction = ComSpread.ComSpread.カーソル方向.左
        Me.FpSpread14.Name = "FpSpread14"
        Me.FpSpread14.PairSpread = Nothing
        Me.FpSpread14.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread14.PasteFromExcel = False
        Me.FpSpread14.PasteNextSpread = Nothing
        Me.FpSpread14.RetainSelectionBlock = False
        Me.FpSpread14.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread14.ScrollBarControl = True
        Me.FpSpread14.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread14.SetContextMenu = True
        Me.FpSpread14.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread14_Sheet1})
        Me.FpSpread14.ShowGrippersInEditingStatus = False
        Me.FpSpread14.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread14.SubjectWordWrapEndRow = Nothing
        Me.FpSpread14.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread14.SubjectWordWrapStaRow = Nothing
        Me.FpSpread14.TabIndex = 7
        Me.FpSpread14.TabStop = False
        Me.FpSpread14.TangenWordWrapEndColumn = Nothing
        Me.FpSpread14.TangenWordWrapStaColumn = Nothing
        Me.FpSpread14.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread14.VerticalScrollBar.Name = ""
        Me.FpSpread14.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread14.VerticalScrollBar.TabIndex = 1
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread14.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread14.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        Me.FpSpread14_Sheet1.Reset()
        Me.FpSpread14_Sheet1.SheetName = "Sheet1"
        Me.FpSpread14_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread14_Sheet1.ColumnCount = 1
        Me.FpSpread14_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread14_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread14_Sheet1.RowCount = 0
        Me.FpSpread14_Sheet1.RowHeader.ColumnCount = 0
        Me.FpSpread14_Sheet1.ActiveColumnIndex = -1
        Me.FpSpread14_Sheet1.ActiveRowIndex = -1
        Me.FpSpread14_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread14_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread14_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread14_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread14_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread14_Sheet1.RowHeader.Visible = False
        Me.FpSpread14_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread14_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Cell
        Me.FpSpread14_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'edtName20
        '
        Me.edtName20.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName20.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName20.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName20.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName20.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName20.Location = New System.Drawing.Point(930, 372)
        Me.edtName20.MaxLength = 50
        Me.edtName20.Name = "edtName20"
        Me.edtName20.NoChangeBackColor = True
        Me.edtName20.ScrollBarControl = True
        Me.edtName20.ShowContextMenu = False
        Me.edtName20.Size = New System.Drawing.Size(297, 23)
        Me.edtName20.TabIndex = 5
        Me.edtName20.TagSave = False
        Me.edtName20.Text = "ComEdit1"
        Me.edtName20.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName20.WordWrap = False
        Me.edtName20.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.CharWrap
        '
        'edtName15
        '
        Me.edtName15.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName15.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName15.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName15.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName15.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName15.Location = New System.Drawing.Point(614, 372)
        Me.edtName15.MaxLength = 50
        Me.edtName15.Name = "edtName15"
        Me.edtName15.NoChangeBackColor = True
        Me.edtName15.ScrollBarControl = True
        Me.edtName15.ShowContextMenu = False
        Me.edtName15.Size = New System.Drawing.Size(297, 23)
        Me.edtName15.TabIndex = 5
        Me.edtName15.TagSave = False
        Me.edtName15.Text = "ComEdit1"
        Me.edtName15.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName15.WordWrap = False
        Me.edtName15.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.CharWrap
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(930, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 62)
        Me.Label22.TabIndex = 135
        Me.Label22.Text = "16"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(614, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 62)
        Me.Label17.TabIndex = 135
        Me.Label17.Text = "11"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FpSpread18
        '
        Me.FpSpread18.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread18.AllowDrop = True
        Me.FpSpread18.AllowUserToTouchZoom = False
        Me.FpSpread18.AllowUserZoom = False
        Me.FpSpread18.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread18.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread18.CellModified = False
        Me.FpSpread18.ClipboardPasteFlg = True
        Me.FpSpread18.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread18.EditCell = Nothing
        Me.FpSpread18.EnterMove = True
        Me.FpSpread18.ExcelPaste = False
        Me.FpSpread18.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.初期値
        Me.FpSpread18.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.初期値
        Me.FpSpread18.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread18.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread18.HorizontalScrollBar.Name = ""
        Me.FpSpread18.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.FpSpread18.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread18.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread18.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread18.LastExecActionH = ComSpread.ComSpread.最終セルアクション.初期値
        Me.FpSpread18.LastExecActionV = ComSpread.ComSpread.最終セルアクション.初期値
        Me.FpSpread18.Location = New System.Drawing.Point(971, 211)
        Me.FpSpread18.MoveCellAction = ComSpread.ComSpread.カーソル方向.左
        Me.FpSpread18.Name = "FpSpread18"
        Me.FpSpread18.PairSpread = Nothing
        Me.FpSpread18.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread18.PasteFromExcel = False
        Me.FpSpread18.PasteNextSpread = Nothing
        Me.FpSpread18.RetainSelectionBlock = False
        Me.FpSpread18.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread18.ScrollBarControl = True
        Me.FpSpread18.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread18.SetContextMenu = True
        Me.FpSpread18.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread18_Sheet1})
        Me.FpSpread18.ShowGrippersInEditingStatus = False
        Me.FpSpread18.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread18.SubjectWordWrapEndRow = Nothing
        Me.FpSpread18.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread18.SubjectWordWrapStaRow = Nothing
        Me.FpSpread18.TabIndex = 5
        Me.FpSpread18.TabStop = False
        Me.FpSpread18.TangenWordWrapEndColumn = Nothing
        Me.FpSpread18.TangenWordWrapStaColumn = Nothing
        Me.FpSpread18.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread18.VerticalScrollBar.Name = ""
        Me.FpSpread18.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.FpSpread18.VerticalScrollBar.TabIndex = 1
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread18.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread18.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        Me.FpSpread18_Sheet1.Reset()
        Me.FpSpread18_Sheet1.SheetName = "Sheet1"
        Me.FpSpread18_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread18_Sheet1.ColumnCount = 1
        Me.FpSpread18_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread18_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread18_Sheet1.RowCount = 0
        Me.FpSpread18_Sheet1.RowHeader.ColumnCount = 0
        Me.FpSpread18_Sheet1.ActiveColumnIndex = -1
        Me.FpSpread18_Sheet1.ActiveRowIndex = -1
        Me.FpSpread18_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread18_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread18_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread18_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread18_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread18_Sheet1.RowHeader.Visible = False
        Me.FpSpread18_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread18_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Cell
        Me.FpSpread18_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread13
        '
        Me.FpSpread13.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread13.AllowDrop = True
        Me.FpSpread13.AllowUserToTouchZoom = False
        Me.FpSpread13.AllowUserZoom = False
        Me.FpSpread13.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread13.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread13.CellModified = False
        Me.FpSpread13.ClipboardPasteFlg = True
        Me.FpSpread13.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread13.EditCell = Nothing
        Me.FpSpread13.EnterMove = True
        Me.FpSpread13.ExcelPaste = False
        Me.FpSpread13.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.初期値
        Me.FpSpread13.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.初期値
        Me.FpSpread13.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread13.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread13.HorizontalScrollBar.Name = ""
        Me.FpSpread13.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer5
        Me.FpSpread13.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread13.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread13.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread13.LastExecActionH = ComSpread.ComSpread.最終セルアクション.初期値
        Me.FpSpread13.LastExecActionV = ComSpread.ComSpread.最終セルアクション.初期値
        Me.FpSpread13.Location = New System.Drawing.Point(655, 211)
        Me.FpSpread13.MoveCellAction = ComSpread.ComSpread.カーソル方向.左
        Me.FpSpread13.Name = "FpSpread13"
        Me.FpSpread13.PairSpread = Nothing
        Me.FpSpread13.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread13.PasteFromExcel = False
        Me.FpSpread13.PasteNextSpread = Nothing
        Me.FpSpread13.RetainSelectionBlock = False
        Me.FpSpread13.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread13.ScrollBarControl = True
        Me.FpSpread13.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread13.SetContextMenu = True
        Me.FpSpread13.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread13_Sheet1})
        Me.FpSpread13.ShowGrippersInEditingStatus = False
        Me.FpSpread13.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread13.SubjectWordWrapEndRow = Nothing
        Me.FpSpread13.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread13.SubjectWordWrapStaRow = Nothing
        Me.FpSpread13.TabIndex = 5
        Me.FpSpread13.TabStop = False
        Me.FpSpread13.TangenWordWrapEndColumn = Nothing
        Me.FpSpread13.TangenWordWrapStaColumn = Nothing
        Me.FpSpread13.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread13.VerticalScrollBar.Name = ""
        Me.FpSpread13.VerticalScrollBar.Renderer = DefaultScrollBarRenderer6
        Me.FpSpread13.VerticalScrollBar.TabIndex = 1
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread13.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap5)
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread13.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap6)
        Me.FpSpread13_Sheet1.Reset()
        Me.FpSpread13_Sheet1.SheetName = "Sheet1"
        Me.FpSpread13_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread13_Sheet1.ColumnCount = 1
        Me.FpSpread13_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread13_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread13_Sheet1.RowCount = 0
        Me.FpSpread13_Sheet1.RowHeader.ColumnCount = 0
        Me.FpSpread13_Sheet1.ActiveColumnIndex = -1
        Me.FpSpread13_Sheet1.ActiveRowIndex = -1
        Me.FpSpread13_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread13_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread13_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread13_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread13_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread13_Sheet1.RowHeader.Visible = False
        Me.FpSpread13_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread13_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Cell
        Me.FpSpread13_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(930, 304)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 62)
        Me.Label21.TabIndex = 135
        Me.Label21.Text = "19"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(614, 304)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 62)
        Me.Label16.TabIndex = 135
        Me.Label16.Text = "14"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(930, 118)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 62)
        Me.Label20.TabIndex = 135
        Me.Label20.Text = "17"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(614, 118)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 62)
        Me.Label15.TabIndex = 135
        Me.Label15.Text = "12"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtName19
        '
        Me.edtName19.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName19.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName19.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName19.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName19.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName19.Location = New System.Drawing.Point(930, 279)
        Me.edtName19.MaxLength = 50
        Me.edtName19.Name = "edtName19"
        Me.edtName19.NoChangeBackColor = True
        Me.edtName19.ScrollBarControl = True
        Me.edtName19.ShowContextMenu = False
        Me.edtName19.Size = New System.Drawing.Size(297, 23)
        Me.edtName19.TabIndex = 4
        Me.edtName19.TagSave = False
        Me.edtName19.Text = "ComEdit1"
        Me.edtName19.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName19.WordWrap = False
        Me.edtName19.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.CharWrap
        '
        'edtName14
        '
        Me.edtName14.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.edtName14.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.edtName14.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName14.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.edtName14.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName14.Location = New System.Drawing.Point(614, 279)
        Me.edtName14.MaxLength = 50
        Me.edtName14.Name = "edtName14"
        Me.edtName14.NoChangeBackColor = True
        Me.edtName14.ScrollBarControl = True
        Me.edtName14.ShowContextMenu = False
        Me.edtName14.Size = New System.Drawing.Size(297, 23)
        Me.edtName14.TabIndex = 4
        Me.edtName14.TagSave = False
        Me.edtName14.Text = "ComEdit1"
        Me.edtName14.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.edtName14.WordWrap = False
        Me.edtName14.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.CharWrap
        '
        'FpSpread16
        '
        Me.FpSpread16.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread16.AllowDrop = True
        Me.FpSpread16.AllowUserToTouchZoom = False
        Me.FpSpread16.AllowUserZoom = False
        Me.FpSpread16.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread16.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread16.CellModified = False
        Me.FpSpread16.ClipboardPasteFlg = True
        Me.FpSpread16.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread16.EditCell = Nothing
        Me.FpSpread16.EnterMove = True
        Me.FpSpread16.ExcelPaste = False
        Me.FpSpread16.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.初期値
        Me.FpSpread16.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.初期値
        Me.FpSpread16.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread16.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread16.HorizontalScrollBar.Name = ""
        Me.FpSpread16.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer7
        Me.FpSpread16.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread16.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread16.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread16.LastExecActionH = ComSpread.ComSpread.最終セルアクション.初期値
        Me.FpSpread16.LastExecActionV = ComSpread.ComSpread.最終セルアクション.初期値
        Me.FpSpread16.Location = New System.Drawing.Point(971, 25)
        Me.FpSpread16.MoveCellAction = ComSpread.ComSpread.カーソル方向.左
        Me.FpSpread16.Name = "FpSpread16"
        Me.FpSpread16.PairSpread = Nothing
        Me.FpSpread16.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread16.PasteFromExcel = False
        Me.FpSpread16.PasteNextSpread = Nothing
        Me.FpSpread16.RetainSelectionBlock = False
        Me.FpSpread16.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread16.ScrollBarControl = True
        Me.FpSpread16.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread16.SetContextMenu = True
        Me.FpSpread16.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread16_Sheet1})
        Me.FpSpread16.ShowGrippersInEditingStatus = False
        Me.FpSpread16.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread16.SubjectWordWrapEndRow = Nothing
        Me.FpSpread16.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread16.SubjectWordWrapStaRow = Nothing
        Me.FpSpread16.TabIndex = 1
        Me.FpSpread16.TabStop = False
        Me.FpSpread16.TangenWordWrapEndColumn = Nothing
        Me.FpSpread16.TangenWordWrapStaColumn = Nothing
        Me.FpSpread16.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread16.VerticalScrollBar.Name = ""
        Me.FpSpread16.VerticalScrollBar.Renderer = DefaultScrollBarRenderer8
        Me.FpSpread16.VerticalScrollBar.TabIndex = 1
        InputMap7.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread16.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap7)
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread16.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap8)
        Me.FpSpread16_Sheet1.Reset()
        Me.FpSpread16_Sheet1.SheetName = "Sheet1"
        Me.FpSpread16_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread16_Sheet1.ColumnCount = 1
        Me.FpSpread16_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread16_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread16_Sheet1.RowCount = 0
        Me.FpSpread16_Sheet1.RowHeader.ColumnCount = 0
        Me.FpSpread16_Sheet1.ActiveColumnIndex = -1
        Me.FpSpread16_Sheet1.ActiveRowIndex = -1
        Me.FpSpread16_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread16_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread16_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread16_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread16_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread16_Sheet1.RowHeader.Visible = False
        Me.FpSpread16_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread16_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Cell
        Me.FpSpread16_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread11
        '
        Me.FpSpread11.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread11.AllowDrop = True
        Me.FpSpread11.AllowUserToTouchZoom = False
        Me.FpSpread11.AllowUserZoom = False
        Me.FpSpread11.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread11.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread11.CellModified = False
        Me.FpSpread11.ClipboardPasteFlg = True
        Me.FpSpread11.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread11.EditCell = Nothing
        Me.FpSpread11.EnterMove = True
        Me.FpSpread11.ExcelPaste = False
        Me.FpSpread11.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.初期値
        Me.FpSpread11.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.初期値
        Me.FpSpread11.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread11.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread11.HorizontalScrollBar.Name = ""
        Me.FpSpread11.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer9
        Me.FpSpread11.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread11.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread11.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread11.LastExecActionH = ComSpread.ComSpread.最終セルアクション.初期値
        Me.FpSpread11.LastExecActionV = ComSpread.ComSpread.最終セルアクション.初期値
        Me.FpSpread11.Location = New System.Drawing.Point(655, 25)
        Me.FpSpread11.MoveCellAction = ComSpread.ComSpread.カーソル方向.左
        Me.FpSpread11.Name = "FpSpread11"
        Me.FpSpread11.PairSpread = Nothing
        Me.FpSpread11.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread11.PasteFromExcel = False
        Me.FpSpread11.PasteNextSpread = Nothing
        Me.FpSpread11.RetainSelectionBlock = False
        Me.FpSpread11.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread11.ScrollBarControl = True
        Me.FpSpread11.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread11.SetContextMenu = True
        Me.FpSpread11.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread11_Sheet1})
        Me.FpSpread11.ShowGrippersInEditingStatus = False
        Me.FpSpread11.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread11.SubjectWordWrapEndRow = Nothing
        Me.FpSpread11.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread11.SubjectWordWrapStaRow = Nothing
        Me.FpSpread11.TabIndex = 1
        Me.FpSpread11.TabStop = False
        Me.FpSpread11.TangenWordWrapEndColumn = Nothing
        Me.FpSpread11.TangenWordWrapStaColumn = Nothing
        Me.FpSpread11.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread11.VerticalScrollBar.Name = ""
        Me.FpSpread11.VerticalScrollBar.Renderer = DefaultScrollBarRenderer10
        Me.FpSpread11.VerticalScrollBar.TabIndex = 1
        InputMap9.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread11.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap9)
        InputMap10.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread11.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap10)
        Me.FpSpread11_Sheet1.Reset()
        Me.FpSpread11_Sheet1.SheetName = "Sheet1"
        Me.FpSpread11_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread11_Sheet1.ColumnCount = 1
        Me.FpSpread11_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread11_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread11_Sheet1.RowCount = 0
        Me.FpSpread11_Sheet1.RowHeader.ColumnCount = 0
        Me.FpSpread11_Sheet1.ActiveColumnIndex = -1
        Me.FpSpread11_Sheet1.ActiveRowIndex = -1
        Me.FpSpread11_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread11_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread11_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread11_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread11_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread11_Sheet1.RowHeader.Visible = False
        Me.FpSpread11_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpread11_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Cell
        Me.FpSpread11_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread17
        '
        Me.FpSpread17.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread17.AllowDrop = True
        Me.FpSpread17.AllowUserToTouchZoom = False
        Me.FpSpread17.AllowUserZoom = False
        Me.FpSpread17.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread17.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread17.CellModified = False
        Me.FpSpread17.ClipboardPasteFlg = True
        Me.FpSpread17.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread17.EditCell = Nothing
        Me.FpSpread17.EnterMove = True
        Me.FpSpread17.ExcelPaste = False
        Me.FpSpread17.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.初期値
        Me.FpSpread17.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.初期値
        Me.FpSpread17.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread17.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread17.HorizontalScrollBar.Name = ""
        Me.FpSpread17.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer11
        Me.FpSpread17.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread17.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread17.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread17.LastExecActionH = ComSpread.ComSpread.最終セルアクション.初期値
        Me.FpSpread17.LastExecActionV = ComSpread.ComSpread.最終セルアクション.初期値
        Me.FpSpread17.Location = New System.Drawing.Point(971, 118)
        Me.FpSpread17.MoveCellAction = ComSpread.ComSpread.カーソル方向.左
        Me.FpSpread17.Name = "FpSpread17"
        Me.FpSpread17.PairSpread = Nothing
        Me.FpSpread17.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread17.PasteFromExcel = False
        Me.FpSpread17.PasteNextSpread = Nothing
        Me.FpSpread17.RetainSelectionBlock = False
        Me.FpSpread17.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread17.ScrollBarControl = True
        Me.FpSpread17.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread17.SetContextMenu = True
        Me.FpSpread17.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread17_Sheet1})
        Me.FpSpread17.ShowGrippersInEditingStatus = False
        Me.FpSpread17.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread17.SubjectWordWrapEndRow = Nothing
        Me.FpSpread17.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread17.SubjectWordWrapStaRow = Nothing
        Me.FpSpread17.TabIndex = 3
        Me.FpSpread17.TabStop = False
        Me.FpSpread17.TangenWordWrapEndColumn = Nothing
        Me.FpSpread17.TangenWordWrapStaColumn = Nothing
        Me.FpSpread17.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread17.VerticalScrollBar.Name = ""
        Me.FpSpread17.VerticalScrollBar.Renderer = DefaultScrollBarRenderer12
        Me.FpSpread17.VerticalScrollBar.TabIndex = 1

    End Sub
End Class
