Partial Class F_SYUKEIKAN
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        ' メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
        ' Windows フォーム デザイナーを使用して変更できます。  
        ' コード エディターを使って変更しないでください。
        Me.components = New System.ComponentModel.Container()
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim cul As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.pnlTokuten = New ComControl.ComHimaSubPanel()
        Me.rdbDispHyoka = New ComControl.ComRadioButton()
        Me.rdbDispScore = New ComControl.ComRadioButton()
        Me.pnlOrder = New ComControl.ComHimaSubPanel()
        Me.cmbKanten = New ComControl.ComClassicComboBox()
        Me.rdbSortSeiseki = New ComControl.ComRadioButton()
        Me.rdbSortSyusekiNo = New ComControl.ComRadioButton()
        Me.pnlKanitai = New ComControl.ComHimaSubPanel()
        Me.rdbTaido2 = New ComControl.ComRadioButton()
        Me.rdbTaido1 = New ComControl.ComRadioButton()
        Me.chkKanitai = New ComControl.ComCheckBox()
        Me.chkZenkokuAve = New ComControl.ComCheckBox()
        Me.lblZenkoku = New System.Windows.Forms.Label()
        Me.btnHyoka = New ComControl.ComHimaButton()
        Me.pnlZenkoku = New ComControl.ComHimaSubPanel()
        Me.chkGakunenAve = New ComControl.ComCheckBox()
        Me.ComHimaSubPanel4 = New ComControl.ComHimaSubPanel()
        Me.rdbKanten2 = New ComControl.ComRadioButton()
        Me.rdbKanten1 = New ComControl.ComRadioButton()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        InputMap1.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
        InputMap2.Parent = New FarPoint.Win.Spread.InputMap()
        Me.pnlRight.SuspendLayout()
        Me.pnlFill.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        CType(Me.picSubject6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTokuten.SuspendLayout()
        Me.pnlOrder.SuspendLayout()
        Me.pnlKanitai.SuspendLayout()
        Me.pnlZenkoku.SuspendLayout()
        Me.ComHimaSubPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel4)
        Me.pnlRight.Controls.Add(Me.btnHyoka)
        Me.pnlRight.Controls.Add(Me.pnlZenkoku)
        Me.pnlRight.Controls.Add(Me.pnlKanitai)
        Me.pnlRight.Controls.Add(Me.pnlOrder)
        Me.pnlRight.Controls.Add(Me.pnlTokuten)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "メニューに戻る"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(850, 12)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.FpSpread1)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(168, 7)
        '
        'pnlUndoRedo
        '
        Me.pnlUndoRedo.Location = New System.Drawing.Point(932, 65)
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread1.AllowUserToTouchZoom = False
        Me.FpSpread1.AllowUserZoom = False
        Me.FpSpread1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderCollapse = CType(0, FarPoint.Win.Spread.BorderCollapse)
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = True
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font(FontNmae, 9.0!)
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread1.Location = New System.Drawing.Point(6, 8)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.Right
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = CType(0, FarPoint.Win.Spread.SpreadPanningMode)
        Me.FpSpread1.PasteFromExcel = False
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(863, 542)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 1
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread1.VerticalScrollBar.TabIndex = 1
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), FarPoint.Win.Spread.SpreadActions.StartEditingFormula)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.V, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.SelectRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Undo)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Redo)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        Me.FpSpread1.SetViewportTopRow(0, 0, 1)
        Me.FpSpread1.SetActiveViewport(0, -1, 0)
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '列数の設定:2
        Me.FpSpread1_Sheet1.ColumnCount = 2
        Me.FpSpread1_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        '行数の設定:2
        Me.FpSpread1_Sheet1.RowCount = 2
        Me.FpSpread1_Sheet1.RowHeader.ColumnCount = 0
        'セルの設定:名簿番号
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = ComplexBorder1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font(FontNmae, 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        'セルの設定:出席番号
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = ComplexBorder2
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font(FontNmae, 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "出席" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        'セルの設定:名簿番号
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Border = ComplexBorder3
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font(FontNmae, 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(cul.NumberFormat.Clone(), System.Globalization.NumberFormatInfo)
        CType(Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = CType(0, Short)
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Value = 1
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        'セルの設定:出席番号
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Border = ComplexBorder4
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).CellType = TextCellType1
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font(FontNmae, 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 100.0!
        Me.FpSpread1_Sheet1.FrozenRowCount = 1
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.Rows.Get(0).Height = 18.0!
        Me.FpSpread1_Sheet1.Rows.Get(1).Height = 120.0!
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'XlsCreator1
        '
        Me.XlsCreator1.AppParams = Nothing
        Me.XlsCreator1.ChangeNameAddressMode = False
        Me.XlsCreator1.ChangeRefSheetAddressMode = False
        Me.XlsCreator1.TemporaryPath = Nothing
        '
        'pnlTokuten
        '
        Me.pnlTokuten.ArrangeType = ComControl.ComHimaSubPanel.整列.横並び
        Me.pnlTokuten.BackColor = System.Drawing.Color.White
        Me.pnlTokuten.Controls.Add(Me.rdbDispHyoka)
        Me.pnlTokuten.Controls.Add(Me.rdbDispScore)
        Me.pnlTokuten.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlTokuten.Location = New System.Drawing.Point(0, 0)
        Me.pnlTokuten.Name = "pnlTokuten"
        Me.pnlTokuten.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlTokuten.Size = New System.Drawing.Size(212, 65)
        Me.pnlTokuten.TabIndex = 14
        Me.pnlTokuten.Title = "表示の切替"
        '
        'rdbDispHyoka
        '
        Me.rdbDispHyoka.AutoSize = True
        Me.rdbDispHyoka.Font = New System.Drawing.Font(FontNmae, 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDispHyoka.Location = New System.Drawing.Point(87, 36)
        Me.rdbDispHyoka.Name = "rdbDispHyoka"
        Me.rdbDispHyoka.Size = New System.Drawing.Size(73, 19)
        Me.rdbDispHyoka.TabIndex = 1
        Me.rdbDispHyoka.Text = "ＡＢＣ"
        Me.rdbDispHyoka.UseVisualStyleBackColor = True
        '
        'rdbDispScore
        '
        Me.rdbDispScore.AutoSize = True
        Me.rdbDispScore.Checked = True
        Me.rdbDispScore.Font = New System.Drawing.Font(FontNmae, 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDispScore.Location = New System.Drawing.Point(20, 36)
        Me.rdbDispScore.Name = "rdbDispScore"
        Me.rdbDispScore.Size = New System.Drawing.Size(57, 19)
        Me.rdbDispScore.TabIndex = 0
        Me.rdbDispScore.TabStop = True
        Me.rdbDispScore.Text = "得点"
        Me.rdbDispScore.UseVisualStyleBackColor = True
        '
        'pnlOrder
        '
        Me.pnlOrder.ArrangeValue = 1
        Me.pnlOrder.BackColor = System.Drawing.Color.White
        Me.pnlOrder.Controls.Add(Me.cmbKanten)
        Me.pnlOrder.Controls.Add(Me.rdbSortSeiseki)
        Me.pnlOrder.Controls.Add(Me.rdbSortSyusekiNo)
        Me.pnlOrder.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlOrder.Location = New System.Drawing.Point(0, 68)
        Me.pnlOrder.Name = "pnlOrder"
        Me.pnlOrder.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlOrder.Size = New System.Drawing.Size(212, 111)
        Me.pnlOrder.TabIndex = 16
        Me.pnlOrder.Title = "並び順"
        '
        'cmbKanten
        '
        Me.cmbKanten.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKanten.FirstBrank = False
        Me.cmbKanten.Font = New System.Drawing.Font(FontNmae, 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKanten.IntegralHeight = False
        Me.cmbKanten.Location = New System.Drawing.Point(21, 78)
        Me.cmbKanten.Name = "cmbKanten"
        Me.cmbKanten.Size = New System.Drawing.Size(164, 23)
        Me.cmbKanten.TabIndex = 2
        Me.cmbKanten.Value = ""
        '
        'rdbSortSeiseki
        '
        Me.rdbSortSeiseki.AutoSize = True
        Me.rdbSortSeiseki.Font = New System.Drawing.Font(FontNmae, 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSortSeiseki.Location = New System.Drawing.Point(20, 57)
        Me.rdbSortSeiseki.Name = "rdbSortSeiseki"
        Me.rdbSortSeiseki.Size = New System.Drawing.Size(73, 19)
        Me.rdbSortSeiseki.TabIndex = 1
        Me.rdbSortSeiseki.Text = "成績順"
        Me.rdbSortSeiseki.UseVisualStyleBackColor = True
        '
        'rdbSortSyusekiNo
        '
        Me.rdbSortSyusekiNo.AutoSize = True
        Me.rdbSortSyusekiNo.Checked = True
        Me.rdbSortSyusekiNo.Font = New System.Drawing.Font(FontNmae, 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSortSyusekiNo.Location = New System.Drawing.Point(20, 36)
        Me.rdbSortSyusekiNo.Name = "rdbSortSyusekiNo"
        Me.rdbSortSyusekiNo.Size = New System.Drawing.Size(105, 19)
        Me.rdbSortSyusekiNo.TabIndex = 0
        Me.rdbSortSyusekiNo.TabStop = True
        Me.rdbSortSyusekiNo.Text = "出席番号順"
        Me.rdbSortSyusekiNo.UseVisualStyleBackColor = True
        '
        'pnlKanitai
        '
        Me.pnlKanitai.ArrangeValue = 1
        Me.pnlKanitai.BackColor = System.Drawing.Color.White
        Me.pnlKanitai.Controls.Add(Me.rdbTaido2)
        Me.pnlKanitai.Controls.Add(Me.rdbTaido1)
        Me.pnlKanitai.Controls.Add(Me.chkKanitai)
        Me.pnlKanitai.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKanitai.Location = New System.Drawing.Point(0, 274)
        Me.pnlKanitai.Name = "pnlKanitai"
        Me.pnlKanitai.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKanitai.Size = New System.Drawing.Size(212, 115)
        Me.pnlKanitai.TabIndex = 2009
        Me.pnlKanitai.Title = "態度"
        '
        'rdbTaido2
        '
        Me.rdbTaido2.AutoSize = True
        Me.rdbTaido2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbTaido2.ForeColor = System.Drawing.Color.Black
        Me.rdbTaido2.Location = New System.Drawing.Point(26, 84)
        Me.rdbTaido2.Name = "rdbTaido2"
        Me.rdbTaido2.Size = New System.Drawing.Size(147, 19)
        Me.rdbTaido2.TabIndex = 5
        Me.rdbTaido2.Text = "粘り強さ、自己調整"
        Me.rdbTaido2.UseVisualStyleBackColor = True
        '
        'rdbTaido1
        '
        Me.rdbTaido1.AutoSize = True
        Me.rdbTaido1.Checked = True
        Me.rdbTaido1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbTaido1.ForeColor = System.Drawing.Color.Black
        Me.rdbTaido1.Location = New System.Drawing.Point(26, 63)
        Me.rdbTaido1.Name = "rdbTaido1"
        Me.rdbTaido1.Size = New System.Drawing.Size(55, 19)
        Me.rdbTaido1.TabIndex = 4
        Me.rdbTaido1.TabStop = True
        Me.rdbTaido1.Text = "態度"
        Me.rdbTaido1.UseVisualStyleBackColor = True
        '
        'chkKanitai
        '
        Me.chkKanitai.AutoSize = True
        Me.chkKanitai.Font = New System.Drawing.Font(FontNmae, 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKanitai.Location = New System.Drawing.Point(20, 36)
        Me.chkKanitai.Name = "chkKanitai"
        Me.chkKanitai.Size = New System.Drawing.Size(90, 19)
        Me.chkKanitai.TabIndex = 3
        Me.chkKanitai.Text = "表示する"
        Me.chkKanitai.UseVisualStyleBackColor = True
        '
        'chkZenkokuAve
        '
        Me.chkZenkokuAve.AutoSize = True
        Me.chkZenkokuAve.Font = New System.Drawing.Font(FontNmae, 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkZenkokuAve.Location = New System.Drawing.Point(20, 36)
        Me.chkZenkokuAve.Name = "chkZenkokuAve"
        Me.chkZenkokuAve.Size = New System.Drawing.Size(170, 19)
        Me.chkZenkokuAve.TabIndex = 2010
        Me.chkZenkokuAve.Text = "全国平均を表示する"
        Me.chkZenkokuAve.UseVisualStyleBackColor = True
        '
        'lblZenkoku
        '
        Me.lblZenkoku.Font = New System.Drawing.Font(FontNmae, 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZenkoku.ForeColor = System.Drawing.Color.Black
        Me.lblZenkoku.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblZenkoku.Location = New System.Drawing.Point(20, 77)
        Me.lblZenkoku.Name = "lblZenkoku"
        Me.lblZenkoku.Size = New System.Drawing.Size(172, 45)
        Me.lblZenkoku.TabIndex = 2011
        Me.lblZenkoku.Text = "全国平均は光文テストのみ対応しています。"
        Me.lblZenkoku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnHyoka
        '
        Me.btnHyoka.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnHyoka.BackColor = System.Drawing.Color.Transparent
        Me.btnHyoka.ImageName = "画面評価基準の設定"
        Me.btnHyoka.Location = New System.Drawing.Point(14, 532)
        Me.btnHyoka.Name = "btnHyoka"
        Me.btnHyoka.Size = New System.Drawing.Size(185, 33)
        Me.btnHyoka.TabIndex = 2012
        '
        'pnlZenkoku
        '
        Me.pnlZenkoku.BackColor = System.Drawing.Color.White
        Me.pnlZenkoku.Controls.Add(Me.chkGakunenAve)
        Me.pnlZenkoku.Controls.Add(Me.lblZenkoku)
        Me.pnlZenkoku.Controls.Add(Me.chkZenkokuAve)
        Me.pnlZenkoku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlZenkoku.Location = New System.Drawing.Point(0, 394)
        Me.pnlZenkoku.Name = "pnlZenkoku"
        Me.pnlZenkoku.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlZenkoku.Size = New System.Drawing.Size(212, 132)
        Me.pnlZenkoku.TabIndex = 2013
        Me.pnlZenkoku.Title = "全国・学年平均"
        '
        'chkGakunenAve
        '
        Me.chkGakunenAve.AutoSize = True
        Me.chkGakunenAve.Font = New System.Drawing.Font(FontNmae, 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGakunenAve.Location = New System.Drawing.Point(20, 60)
        Me.chkGakunenAve.Name = "chkGakunenAve"
        Me.chkGakunenAve.Size = New System.Drawing.Size(170, 19)
        Me.chkGakunenAve.TabIndex = 2012
        Me.chkGakunenAve.Text = "学年平均を表示する"
        Me.chkGakunenAve.UseVisualStyleBackColor = True
        '
        'ComHimaSubPanel4
        '
        Me.ComHimaSubPanel4.ArrangeValue = 1
        Me.ComHimaSubPanel4.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel4.Controls.Add(Me.rdbKanten2)
        Me.ComHimaSubPanel4.Controls.Add(Me.rdbKanten1)
        Me.ComHimaSubPanel4.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel4.Location = New System.Drawing.Point(0, 183)
        Me.ComHimaSubPanel4.Name = "ComHimaSubPanel4"
        Me.ComHimaSubPanel4.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel4.Size = New System.Drawing.Size(212, 86)
        Me.ComHimaSubPanel4.TabIndex = 2704
        Me.ComHimaSubPanel4.Title = "観点"
        '
        'rdbKanten2
        '
        Me.rdbKanten2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbKanten2.ForeColor = System.Drawing.Color.Black
        Me.rdbKanten2.Location = New System.Drawing.Point(10, 57)
        Me.rdbKanten2.Name = "rdbKanten2"
        Me.rdbKanten2.Size = New System.Drawing.Size(200, 19)
        Me.rdbKanten2.TabIndex = 1
        Me.rdbKanten2.Text = "「知技(漢/言)/話聞/書/読」表示"
        Me.rdbKanten2.UseVisualStyleBackColor = True
        '
        'rdbKanten1
        '
        Me.rdbKanten1.AutoSize = True
        Me.rdbKanten1.Checked = True
        Me.rdbKanten1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbKanten1.ForeColor = System.Drawing.Color.Black
        Me.rdbKanten1.Location = New System.Drawing.Point(10, 36)
        Me.rdbKanten1.Name = "rdbKanten1"
        Me.rdbKanten1.Size = New System.Drawing.Size(100, 19)
        Me.rdbKanten1.TabIndex = 0
        Me.rdbKanten1.TabStop = True
        Me.rdbKanten1.Text = "観点別表示"
        Me.rdbKanten1.UseVisualStyleBackColor = True
        '
        'F_SYUKEIKAN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "F_SYUKEIKAN"
        Me.Tag = ""
        Me.Title = "テスト得点集計表【観点別】"
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.教科別
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.戻る
        Me.観点別パネル = Me.ComHimaSubPanel4
        Me.観点別ラジオ = Me.rdbKanten1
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
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTokuten.ResumeLayout(False)
        Me.pnlTokuten.PerformLayout()
        Me.pnlOrder.ResumeLayout(False)
        Me.pnlOrder.PerformLayout()
        Me.pnlKanitai.ResumeLayout(False)
        Me.pnlKanitai.PerformLayout()
        Me.pnlZenkoku.ResumeLayout(False)
        Me.pnlZenkoku.PerformLayout()
        Me.ComHimaSubPanel4.ResumeLayout(False)
        Me.ComHimaSubPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
