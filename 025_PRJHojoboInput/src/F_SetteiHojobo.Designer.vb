Partial Class F_SetteiHojobo
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SetteiHojobo))
        Dim Spin6 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin11 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin8 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin16 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin12 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin15 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin13 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin14 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin9 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin17 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin10 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Me.btnReadWrite = New ComControl.ComHimaButton()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.btnHyoka = New ComControl.ComHimaButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbTangen = New ComControl.ComClassicComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnZengaki = New ComControl.ComButton()
        Me.btnItirituSettei = New ComControl.ComButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblOmomi4 = New System.Windows.Forms.Label()
        Me.lblOmomi3 = New System.Windows.Forms.Label()
        Me.lblOmomi2 = New System.Windows.Forms.Label()
        Me.lblOmomi1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdbOmomi2 = New ComControl.ComRadioButton()
        Me.rdbOmomi1 = New ComControl.ComRadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.numC = New ComControl.ComNumber()
        Me.numB = New ComControl.ComNumber()
        Me.numA = New ComControl.ComNumber()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnClear = New ComControl.ComHimaButton()
        Me.btnKyotsu = New ComControl.ComHimaButton()
        Me.btnDefault = New ComControl.ComHimaButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkGassan = New ComControl.ComCheckBox()
        Me.LnkHyokaImage = New System.Windows.Forms.LinkLabel()
        Me.txtTest1 = New ComControl.ComNumber()
        Me.txtHojo1 = New ComControl.ComNumber()
        Me.txtTest2 = New ComControl.ComNumber()
        Me.txtHojo2 = New ComControl.ComNumber()
        Me.txtTest3 = New ComControl.ComNumber()
        Me.txtHojo3 = New ComControl.ComNumber()
        Me.txtTest4 = New ComControl.ComNumber()
        Me.txtHojo4 = New ComControl.ComNumber()
        Me.pnlTangen = New ComControl.ComHimaSubPanel()
        Me.chkUseTest = New ComControl.ComCheckBox()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
        InputMap2.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        InputMap1.Parent = New FarPoint.Win.Spread.InputMap()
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
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.numC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTest1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHojo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTest2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHojo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTest3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHojo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTest4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHojo4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTangen.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.btnHyoka)
        Me.pnlRight.Controls.Add(Me.btnReadWrite)
        Me.pnlRight.Controls.Add(Me.btnKyotsu)
        Me.pnlRight.Controls.Add(Me.btnDefault)
        Me.pnlRight.Controls.Add(Me.pnlTangen)
        Me.pnlRight.Controls.Add(Me.btnClear)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(850, 12)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.chkUseTest)
        Me.pnlFill.Controls.Add(Me.txtHojo4)
        Me.pnlFill.Controls.Add(Me.txtHojo3)
        Me.pnlFill.Controls.Add(Me.txtHojo2)
        Me.pnlFill.Controls.Add(Me.txtHojo1)
        Me.pnlFill.Controls.Add(Me.txtTest4)
        Me.pnlFill.Controls.Add(Me.txtTest3)
        Me.pnlFill.Controls.Add(Me.txtTest2)
        Me.pnlFill.Controls.Add(Me.txtTest1)
        Me.pnlFill.Controls.Add(Me.LnkHyokaImage)
        Me.pnlFill.Controls.Add(Me.btnZengaki)
        Me.pnlFill.Controls.Add(Me.btnItirituSettei)
        Me.pnlFill.Controls.Add(Me.lblOmomi4)
        Me.pnlFill.Controls.Add(Me.lblOmomi3)
        Me.pnlFill.Controls.Add(Me.lblOmomi2)
        Me.pnlFill.Controls.Add(Me.lblOmomi1)
        Me.pnlFill.Controls.Add(Me.Label14)
        Me.pnlFill.Controls.Add(Me.Label16)
        Me.pnlFill.Controls.Add(Me.Label15)
        Me.pnlFill.Controls.Add(Me.Panel2)
        Me.pnlFill.Controls.Add(Me.Label12)
        Me.pnlFill.Controls.Add(Me.Panel4)
        Me.pnlFill.Controls.Add(Me.Label13)
        Me.pnlFill.Controls.Add(Me.Label6)
        Me.pnlFill.Controls.Add(Me.cmbTangen)
        Me.pnlFill.Controls.Add(Me.FpSpread1)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(147, 7)
        '
        'btnExcel
        '
        Me.btnExcel.Location = New System.Drawing.Point(746, 7)
        '
        'pnlUndoRedo
        '
        Me.pnlUndoRedo.Location = New System.Drawing.Point(932, 65)
        '
        'btnReadWrite
        '
        Me.btnReadWrite.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnReadWrite.BackColor = System.Drawing.Color.Transparent
        Me.btnReadWrite.ImageName = "設定の書出_読込"
        Me.btnReadWrite.Location = New System.Drawing.Point(14, 225)
        Me.btnReadWrite.Name = "btnReadWrite"
        Me.btnReadWrite.Size = New System.Drawing.Size(185, 33)
        Me.btnReadWrite.TabIndex = 2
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
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = True
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EditModePermanent = True
        Me.FpSpread1.EditModeReplace = True
        Me.FpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.セル内先頭
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.セル内先頭
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.カレント
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.カレント
        Me.FpSpread1.Location = New System.Drawing.Point(11, 39)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.なし
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread1.PasteFromExcel = True
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = False
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(628, 513)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 0
        Me.FpSpread1.TabKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread1.VerticalScrollBar.TabIndex = 1
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), FarPoint.Win.Spread.SpreadActions.StartEditingFormula)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.V, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.SelectRow)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Undo)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Redo)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), "CustomSimpleActionNextRight")
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), "CustomSimpleActionNextLeft")
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        Me.FpSpread1.SetViewportTopRow(0, 0, 1)
        Me.FpSpread1.SetActiveViewport(0, -1, 0)
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 2
        Me.FpSpread1_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.RowCount = 2
        Me.FpSpread1_Sheet1.RowHeader.ColumnCount = 0
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.FrozenRowCount = 1
        Me.FpSpread1_Sheet1.Models = CType(resources.GetObject("FpSpread1_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'XlsCreator1
        '
        Me.XlsCreator1.AppParams = Nothing
        Me.XlsCreator1.ChangeNameAddressMode = False
        Me.XlsCreator1.ChangeRefSheetAddressMode = False
        Me.XlsCreator1.TemporaryPath = ""
        '
        'btnHyoka
        '
        Me.btnHyoka.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnHyoka.BackColor = System.Drawing.Color.Transparent
        Me.btnHyoka.ImageName = "画面評価基準の設定"
        Me.btnHyoka.Location = New System.Drawing.Point(14, 532)
        Me.btnHyoka.Name = "btnHyoka"
        Me.btnHyoka.Size = New System.Drawing.Size(185, 33)
        Me.btnHyoka.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 16)
        Me.Label6.TabIndex = 1968
        Me.Label6.Text = "単元"
        '
        'cmbTangen
        '
        Me.cmbTangen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbTangen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTangen.FirstBrank = False
        Me.cmbTangen.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTangen.FormattingEnabled = True
        Me.cmbTangen.IntegralHeight = False
        Me.cmbTangen.Location = New System.Drawing.Point(53, 8)
        Me.cmbTangen.Name = "cmbTangen"
        Me.cmbTangen.Size = New System.Drawing.Size(300, 24)
        Me.cmbTangen.TabIndex = 0
        Me.cmbTangen.TabStop = False
        Me.cmbTangen.Value = ""
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(12, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 16)
        Me.Label9.TabIndex = 135
        Me.Label9.Text = "Ａ＝"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(12, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 16)
        Me.Label10.TabIndex = 136
        Me.Label10.Text = "Ｂ＝"
        '
        'btnZengaki
        '
        Me.btnZengaki.BackColor = System.Drawing.SystemColors.Control
        Me.btnZengaki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZengaki.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.btnZengaki.ForeColor = System.Drawing.Color.Black
        Me.btnZengaki.Location = New System.Drawing.Point(657, 367)
        Me.btnZengaki.Name = "btnZengaki"
        Me.btnZengaki.Size = New System.Drawing.Size(183, 24)
        Me.btnZengaki.TabIndex = 13
        Me.btnZengaki.TabStop = False
        Me.btnZengaki.Text = "前学期を貼り付け"
        Me.btnZengaki.UseVisualStyleBackColor = False
        '
        'btnItirituSettei
        '
        Me.btnItirituSettei.BackColor = System.Drawing.SystemColors.Control
        Me.btnItirituSettei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItirituSettei.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.btnItirituSettei.ForeColor = System.Drawing.Color.Black
        Me.btnItirituSettei.Location = New System.Drawing.Point(659, 152)
        Me.btnItirituSettei.Name = "btnItirituSettei"
        Me.btnItirituSettei.Size = New System.Drawing.Size(172, 24)
        Me.btnItirituSettei.TabIndex = 3
        Me.btnItirituSettei.TabStop = False
        Me.btnItirituSettei.Text = "全教科の一括設定"
        Me.btnItirituSettei.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Location = New System.Drawing.Point(108, 73)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 16)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "点"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(12, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 16)
        Me.Label11.TabIndex = 137
        Me.Label11.Text = "Ｃ＝"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Location = New System.Drawing.Point(108, 43)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 16)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "点"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label19.Location = New System.Drawing.Point(108, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 16)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "点"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOmomi4
        '
        Me.lblOmomi4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblOmomi4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOmomi4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lblOmomi4.Location = New System.Drawing.Point(658, 378)
        Me.lblOmomi4.Name = "lblOmomi4"
        Me.lblOmomi4.Size = New System.Drawing.Size(83, 22)
        Me.lblOmomi4.TabIndex = 2047
        Me.lblOmomi4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblOmomi4.Visible = False
        '
        'lblOmomi3
        '
        Me.lblOmomi3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblOmomi3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOmomi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lblOmomi3.Location = New System.Drawing.Point(658, 357)
        Me.lblOmomi3.Name = "lblOmomi3"
        Me.lblOmomi3.Size = New System.Drawing.Size(83, 22)
        Me.lblOmomi3.TabIndex = 2046
        Me.lblOmomi3.Text = "知識・理解"
        Me.lblOmomi3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblOmomi3.Visible = False
        '
        'lblOmomi2
        '
        Me.lblOmomi2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblOmomi2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOmomi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lblOmomi2.Location = New System.Drawing.Point(658, 336)
        Me.lblOmomi2.Name = "lblOmomi2"
        Me.lblOmomi2.Size = New System.Drawing.Size(83, 22)
        Me.lblOmomi2.TabIndex = 2045
        Me.lblOmomi2.Text = "技能"
        Me.lblOmomi2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOmomi1
        '
        Me.lblOmomi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblOmomi1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOmomi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lblOmomi1.Location = New System.Drawing.Point(658, 315)
        Me.lblOmomi1.Name = "lblOmomi1"
        Me.lblOmomi1.Size = New System.Drawing.Size(83, 22)
        Me.lblOmomi1.TabIndex = 2044
        Me.lblOmomi1.Text = "考え方"
        Me.lblOmomi1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(789, 294)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 22)
        Me.Label14.TabIndex = 2043
        Me.Label14.Text = "補助簿"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(658, 294)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(83, 22)
        Me.Label16.TabIndex = 2041
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(740, 294)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 22)
        Me.Label15.TabIndex = 2042
        Me.Label15.Text = "テスト"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel2.Controls.Add(Me.rdbOmomi2)
        Me.Panel2.Controls.Add(Me.rdbOmomi1)
        Me.Panel2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel2.Location = New System.Drawing.Point(658, 226)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(180, 60)
        Me.Panel2.TabIndex = 4
        '
        'rdbOmomi2
        '
        Me.rdbOmomi2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.rdbOmomi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbOmomi2.Location = New System.Drawing.Point(10, 29)
        Me.rdbOmomi2.Name = "rdbOmomi2"
        Me.rdbOmomi2.Size = New System.Drawing.Size(167, 28)
        Me.rdbOmomi2.TabIndex = 1
        Me.rdbOmomi2.Tag = ""
        Me.rdbOmomi2.Text = "テストと補助簿を合わせて１とする"
        Me.rdbOmomi2.UseVisualStyleBackColor = True
        '
        'rdbOmomi1
        '
        Me.rdbOmomi1.Checked = True
        Me.rdbOmomi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbOmomi1.Location = New System.Drawing.Point(10, 8)
        Me.rdbOmomi1.Name = "rdbOmomi1"
        Me.rdbOmomi1.Size = New System.Drawing.Size(155, 16)
        Me.rdbOmomi1.TabIndex = 0
        Me.rdbOmomi1.TabStop = True
        Me.rdbOmomi1.Text = "テストを常に１とする。"
        Me.rdbOmomi1.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(645, 208)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(203, 13)
        Me.Label12.TabIndex = 2039
        Me.Label12.Text = "【テストと補助簿の重み設定】"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel4.Controls.Add(Me.numC)
        Me.Panel4.Controls.Add(Me.numB)
        Me.Panel4.Controls.Add(Me.numA)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Location = New System.Drawing.Point(659, 39)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(172, 105)
        Me.Panel4.TabIndex = 2
        '
        'numC
        '
        Me.numC.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numC.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0", "", "", "-", "", "", "")
        Me.numC.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.numC.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numC.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0", "", "", "-", "", "", "")
        Me.numC.Location = New System.Drawing.Point(58, 70)
        Me.numC.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numC.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numC.MoveType = ComControl.ComNumber.遷移タイプ.無し
        Me.numC.Name = "numC"
        Me.numC.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numC.Size = New System.Drawing.Size(42, 22)
        Spin6.Enabled = False
        Me.numC.Spin = Spin6
        Me.numC.TabIndex = 2
        Me.numC.TagSave = False
        Me.numC.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.numC.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numC.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'numB
        '
        Me.numB.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numB.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0", "", "", "-", "", "", "")
        Me.numB.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.numB.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numB.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0", "", "", "-", "", "", "")
        Me.numB.Location = New System.Drawing.Point(58, 40)
        Me.numB.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numB.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numB.MoveType = ComControl.ComNumber.遷移タイプ.無し
        Me.numB.Name = "numB"
        Me.numB.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numB.Size = New System.Drawing.Size(42, 22)
        Spin11.Enabled = False
        Me.numB.Spin = Spin11
        Me.numB.TabIndex = 1
        Me.numB.TagSave = False
        Me.numB.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.numB.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numB.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'numA
        '
        Me.numA.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numA.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0", "", "", "-", "", "", "")
        Me.numA.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.numA.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numA.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0", "", "", "-", "", "", "")
        Me.numA.Location = New System.Drawing.Point(58, 10)
        Me.numA.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numA.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numA.MoveType = ComControl.ComNumber.遷移タイプ.無し
        Me.numA.Name = "numA"
        Me.numA.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numA.Size = New System.Drawing.Size(42, 22)
        Spin8.Enabled = False
        Me.numA.Spin = Spin8
        Me.numA.TabIndex = 0
        Me.numA.TagSave = False
        Me.numA.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.numA.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numA.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(647, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 13)
        Me.Label13.TabIndex = 2037
        Me.Label13.Text = "【素点の設定】"
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.SystemColors.Control
        Me.btnClear.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.btnClear.ImageName = "評価項目のクリア"
        Me.btnClear.Location = New System.Drawing.Point(14, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(185, 33)
        Me.btnClear.TabIndex = 12
        '
        'btnKyotsu
        '
        Me.btnKyotsu.BackColor = System.Drawing.Color.Transparent
        Me.btnKyotsu.ForeColor = System.Drawing.Color.White
        Me.btnKyotsu.ImageName = "評価項目の一括設定"
        Me.btnKyotsu.Location = New System.Drawing.Point(14, 268)
        Me.btnKyotsu.Name = "btnKyotsu"
        Me.btnKyotsu.Size = New System.Drawing.Size(185, 33)
        Me.btnKyotsu.TabIndex = 14
        '
        'btnDefault
        '
        Me.btnDefault.BackColor = System.Drawing.Color.Transparent
        Me.btnDefault.ImageName = "B_評価項目の読込"
        Me.btnDefault.Location = New System.Drawing.Point(14, 182)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(185, 33)
        Me.btnDefault.TabIndex = 13
        Me.btnDefault.TabStop = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label24.Location = New System.Drawing.Point(20, 73)
        Me.Label24.Margin = New System.Windows.Forms.Padding(0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(168, 53)
        Me.Label24.TabIndex = 1975
        Me.Label24.Text = "合算した評価を通知表や指導要録用資料の作成で表示・反映させることができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkGassan
        '
        Me.chkGassan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGassan.Location = New System.Drawing.Point(20, 36)
        Me.chkGassan.Name = "chkGassan"
        Me.chkGassan.Size = New System.Drawing.Size(163, 41)
        Me.chkGassan.TabIndex = 0
        Me.chkGassan.Text = "補助簿とテストの評価を合算する。"
        Me.chkGassan.UseVisualStyleBackColor = True
        '
        'LnkHyokaImage
        '
        Me.LnkHyokaImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LnkHyokaImage.AutoSize = True
        Me.LnkHyokaImage.BackColor = System.Drawing.Color.LightYellow
        Me.LnkHyokaImage.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LnkHyokaImage.Location = New System.Drawing.Point(657, 560)
        Me.LnkHyokaImage.Name = "LnkHyokaImage"
        Me.LnkHyokaImage.Size = New System.Drawing.Size(183, 15)
        Me.LnkHyokaImage.TabIndex = 15
        Me.LnkHyokaImage.TabStop = True
        Me.LnkHyokaImage.Text = "評価の算出方法について"
        '
        'txtTest1
        '
        Me.txtTest1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTest1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTest1.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0.#", "", "", "-", "", "", "")
        Me.txtTest1.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtTest1.Enabled = False
        Me.txtTest1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTest1.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0.#", "", "", "-", "", "", "")
        Me.txtTest1.Location = New System.Drawing.Point(740, 315)
        Me.txtTest1.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTest1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTest1.MoveType = ComControl.ComNumber.遷移タイプ.無し
        Me.txtTest1.Name = "txtTest1"
        Me.txtTest1.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTest1.Size = New System.Drawing.Size(50, 22)
        Spin16.Enabled = False
        Me.txtTest1.Spin = Spin16
        Me.txtTest1.TabIndex = 5
        Me.txtTest1.TagSave = False
        Me.txtTest1.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTest1.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTest1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTest1.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtHojo1
        '
        Me.txtHojo1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtHojo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHojo1.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0.#", "", "", "-", "", "", "")
        Me.txtHojo1.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtHojo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHojo1.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0.#", "", "", "-", "", "", "")
        Me.txtHojo1.Location = New System.Drawing.Point(789, 315)
        Me.txtHojo1.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtHojo1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHojo1.MoveType = ComControl.ComNumber.遷移タイプ.無し
        Me.txtHojo1.Name = "txtHojo1"
        Me.txtHojo1.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHojo1.Size = New System.Drawing.Size(50, 22)
        Spin12.Enabled = False
        Me.txtHojo1.Spin = Spin12
        Me.txtHojo1.TabIndex = 6
        Me.txtHojo1.TagSave = False
        Me.txtHojo1.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtHojo1.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtHojo1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHojo1.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtTest2
        '
        Me.txtTest2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTest2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTest2.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0.#", "", "", "-", "", "", "")
        Me.txtTest2.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtTest2.Enabled = False
        Me.txtTest2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTest2.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0.#", "", "", "-", "", "", "")
        Me.txtTest2.Location = New System.Drawing.Point(740, 336)
        Me.txtTest2.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTest2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTest2.MoveType = ComControl.ComNumber.遷移タイプ.無し
        Me.txtTest2.Name = "txtTest2"
        Me.txtTest2.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTest2.Size = New System.Drawing.Size(50, 22)
        Spin15.Enabled = False
        Me.txtTest2.Spin = Spin15
        Me.txtTest2.TabIndex = 7
        Me.txtTest2.TagSave = False
        Me.txtTest2.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTest2.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTest2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTest2.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtHojo2
        '
        Me.txtHojo2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtHojo2.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0.#", "", "", "-", "", "", "")
        Me.txtHojo2.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtHojo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHojo2.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0.#", "", "", "-", "", "", "")
        Me.txtHojo2.Location = New System.Drawing.Point(789, 336)
        Me.txtHojo2.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtHojo2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHojo2.MoveType = ComControl.ComNumber.遷移タイプ.無し
        Me.txtHojo2.Name = "txtHojo2"
        Me.txtHojo2.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHojo2.Size = New System.Drawing.Size(50, 22)
        Spin13.Enabled = False
        Me.txtHojo2.Spin = Spin13
        Me.txtHojo2.TabIndex = 8
        Me.txtHojo2.TagSave = False
        Me.txtHojo2.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtHojo2.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtHojo2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHojo2.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        '
        'txtTest3
        '
        Me.txtTest3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTest3.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0.#", "", "", "-", "", "", "")
        Me.txtTest3.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtTest3.Enabled = False
        Me.txtTest3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTest3.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0.#", "", "", "-", "", "", "")
        Me.txtTest3.Location = New System.Drawing.Point(740, 357)
        Me.txtTest3.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTest3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTest3.MoveType = ComControl.ComNumber.遷移タイプ.無し
        Me.txtTest3.Name = "txtTest3"
        Me.txtTest3.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTest3.Size = New System.Drawing.Size(50, 22)
        Spin14.Enabled = False
        Me.txtTest3.Spin = Spin14
        Me.txtTest3.TabIndex = 9
        Me.txtTest3.TagSave = False
        Me.txtTest3.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTest3.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTest3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTest3.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        Me.txtTest3.Visible = False
        '
        'txtHojo3
        '
        Me.txtHojo3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtHojo3.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0.#", "", "", "-", "", "", "")
        Me.txtHojo3.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtHojo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHojo3.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0.#", "", "", "-", "", "", "")
        Me.txtHojo3.Location = New System.Drawing.Point(789, 357)
        Me.txtHojo3.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtHojo3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHojo3.MoveType = ComControl.ComNumber.遷移タイプ.無し
        Me.txtHojo3.Name = "txtHojo3"
        Me.txtHojo3.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHojo3.Size = New System.Drawing.Size(50, 22)
        Spin9.Enabled = False
        Me.txtHojo3.Spin = Spin9
        Me.txtHojo3.TabIndex = 10
        Me.txtHojo3.TagSave = False
        Me.txtHojo3.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtHojo3.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtHojo3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHojo3.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        Me.txtHojo3.Visible = False
        '
        'txtTest4
        '
        Me.txtTest4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTest4.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0.#", "", "", "-", "", "", "")
        Me.txtTest4.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtTest4.Enabled = False
        Me.txtTest4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTest4.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0.#", "", "", "-", "", "", "")
        Me.txtTest4.Location = New System.Drawing.Point(740, 378)
        Me.txtTest4.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtTest4.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTest4.MoveType = ComControl.ComNumber.遷移タイプ.無し
        Me.txtTest4.Name = "txtTest4"
        Me.txtTest4.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTest4.Size = New System.Drawing.Size(50, 22)
        Spin17.Enabled = False
        Me.txtTest4.Spin = Spin17
        Me.txtTest4.TabIndex = 11
        Me.txtTest4.TagSave = False
        Me.txtTest4.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtTest4.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtTest4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTest4.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        Me.txtTest4.Visible = False
        '
        'txtHojo4
        '
        Me.txtHojo4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtHojo4.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0.#", "", "", "-", "", "", "")
        Me.txtHojo4.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.txtHojo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHojo4.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0.#", "", "", "-", "", "", "")
        Me.txtHojo4.Location = New System.Drawing.Point(789, 378)
        Me.txtHojo4.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtHojo4.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHojo4.MoveType = ComControl.ComNumber.遷移タイプ.無し
        Me.txtHojo4.Name = "txtHojo4"
        Me.txtHojo4.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHojo4.Size = New System.Drawing.Size(50, 22)
        Spin10.Enabled = False
        Me.txtHojo4.Spin = Spin10
        Me.txtHojo4.TabIndex = 12
        Me.txtHojo4.TagSave = False
        Me.txtHojo4.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtHojo4.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtHojo4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHojo4.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive
        Me.txtHojo4.Visible = False
        '
        'pnlTangen
        '
        Me.pnlTangen.BackColor = System.Drawing.Color.White
        Me.pnlTangen.Controls.Add(Me.Label24)
        Me.pnlTangen.Controls.Add(Me.chkGassan)
        Me.pnlTangen.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlTangen.Location = New System.Drawing.Point(0, 43)
        Me.pnlTangen.Name = "pnlTangen"
        Me.pnlTangen.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlTangen.Size = New System.Drawing.Size(212, 128)
        Me.pnlTangen.TabIndex = 1976
        Me.pnlTangen.Title = "単元の評価"
        '
        'chkUseTest
        '
        Me.chkUseTest.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkUseTest.Location = New System.Drawing.Point(373, 10)
        Me.chkUseTest.Name = "chkUseTest"
        Me.chkUseTest.Size = New System.Drawing.Size(245, 22)
        Me.chkUseTest.TabIndex = 3
        Me.chkUseTest.Text = "テストの評価を使用する。"
        Me.chkUseTest.UseVisualStyleBackColor = True
        '
        'F_SetteiHojobo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.オレンジ鉛筆
        Me.IsSubDialog = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.Name = "F_SetteiHojobo"
        Me.Tag = ""
        Me.Title = "補助簿の設定"
        Me.UNDOREDO対象コンボ = Me.cmbTangen
        Me.UseMaximumButton = False
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.Excelボタン
        Me.学級コンボ使用 = False
        Me.学級情報使用 = False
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
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.numC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTest1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHojo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTest2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHojo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTest3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHojo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTest4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHojo4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTangen.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
