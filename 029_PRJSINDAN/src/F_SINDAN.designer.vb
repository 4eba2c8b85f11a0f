Partial Class F_SINDAN
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Border1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dashed))
        Dim Border2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dashed), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dashed), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim Border3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dashed), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dashed), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim Border4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dashed), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dashed), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim InputMap3 As FarPoint.Win.Spread.InputMap
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Me.btnSindanTangen = New ComControl.ComHimaButton()
        Me.pnlKoumoku = New ComControl.ComHimaSubPanel()
        Me.cmbAvgType = New ComControl.ComClassicComboBox()
        Me.chkDisp2 = New ComControl.ComCheckBox()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.lstJido = New ComControl.ComListJido()
        Me.pnlKanitai = New ComControl.ComHimaSubPanel()
        Me.chkKanitai = New ComControl.ComCheckBox()
        Me.btnSindanKanten = New ComControl.ComHimaButton()
        Me.pnlKanten = New System.Windows.Forms.Panel()
        Me.pnlYousu = New System.Windows.Forms.Panel()
        Me.lblTitle1 = New System.Windows.Forms.Label()
        Me.lblTitle2 = New System.Windows.Forms.Label()
        Me.lblTitle3 = New System.Windows.Forms.Label()
        Me.lblTitle4 = New System.Windows.Forms.Label()
        Me.lblYousu1 = New System.Windows.Forms.Label()
        Me.lblYousu2 = New System.Windows.Forms.Label()
        Me.lblYousu3 = New System.Windows.Forms.Label()
        Me.lblYousu4 = New System.Windows.Forms.Label()
        Me.lblHyoka8 = New System.Windows.Forms.Label()
        Me.lblHyoka7 = New System.Windows.Forms.Label()
        Me.lblKanNm8 = New System.Windows.Forms.Label()
        Me.lblHyoka6 = New System.Windows.Forms.Label()
        Me.lblKanNm7 = New System.Windows.Forms.Label()
        Me.lblKanNm6 = New System.Windows.Forms.Label()
        Me.lblHyoka5 = New System.Windows.Forms.Label()
        Me.lblKanNm5 = New System.Windows.Forms.Label()
        Me.lblKanNm1 = New System.Windows.Forms.Label()
        Me.lblHyoka4 = New System.Windows.Forms.Label()
        Me.lblHyoka2 = New System.Windows.Forms.Label()
        Me.lblHyoka1 = New System.Windows.Forms.Label()
        Me.lblKanNm3 = New System.Windows.Forms.Label()
        Me.lblKanNm2 = New System.Windows.Forms.Label()
        Me.lblHyoka3 = New System.Windows.Forms.Label()
        Me.lblKanNm4 = New System.Windows.Forms.Label()
        Me.lblSeisekiKan = New System.Windows.Forms.Label()
        Me.ComHimaSubPanel4 = New ComControl.ComHimaSubPanel()
        Me.rdbKanten3 = New ComControl.ComRadioButton()
        Me.rdbKanten2 = New ComControl.ComRadioButton()
        Me.rdbKanten1 = New ComControl.ComRadioButton()
        InputMap3 = New FarPoint.Win.Spread.InputMap()
        InputMap3.Parent = New FarPoint.Win.Spread.InputMap()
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
        Me.pnlKoumoku.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKanitai.SuspendLayout()
        Me.pnlKanten.SuspendLayout()
        Me.pnlYousu.SuspendLayout()
        Me.ComHimaSubPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel4)
        Me.pnlRight.Controls.Add(Me.btnSindanKanten)
        Me.pnlRight.Controls.Add(Me.btnSindanTangen)
        Me.pnlRight.Controls.Add(Me.pnlKanitai)
        Me.pnlRight.Controls.Add(Me.pnlKoumoku)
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
        Me.pnlFill.Controls.Add(Me.lstJido)
        Me.pnlFill.Controls.Add(Me.FpSpread1)
        Me.pnlFill.Controls.Add(Me.pnlKanten)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(168, 7)
        '
        'btnSindanTangen
        '
        Me.btnSindanTangen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSindanTangen.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnSindanTangen.BackColor = System.Drawing.Color.Transparent
        Me.btnSindanTangen.ImageName = "診断文の編集_単元別"
        Me.btnSindanTangen.Location = New System.Drawing.Point(14, 532)
        Me.btnSindanTangen.Name = "btnSindanTangen"
        Me.btnSindanTangen.Size = New System.Drawing.Size(185, 33)
        Me.btnSindanTangen.TabIndex = 1
        '
        'pnlKoumoku
        '
        Me.pnlKoumoku.ArrangeValue = 1
        Me.pnlKoumoku.BackColor = System.Drawing.Color.White
        Me.pnlKoumoku.Controls.Add(Me.cmbAvgType)
        Me.pnlKoumoku.Controls.Add(Me.chkDisp2)
        Me.pnlKoumoku.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKoumoku.Location = New System.Drawing.Point(0, 114)
        Me.pnlKoumoku.Name = "pnlKoumoku"
        Me.pnlKoumoku.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKoumoku.Size = New System.Drawing.Size(212, 97)
        Me.pnlKoumoku.TabIndex = 11
        Me.pnlKoumoku.Title = "表示項目"
        '
        'cmbAvgType
        '
        Me.cmbAvgType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAvgType.FirstBrank = False
        Me.cmbAvgType.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbAvgType.IntegralHeight = False
        Me.cmbAvgType.Location = New System.Drawing.Point(17, 59)
        Me.cmbAvgType.Name = "cmbAvgType"
        Me.cmbAvgType.Size = New System.Drawing.Size(125, 23)
        Me.cmbAvgType.TabIndex = 1
        Me.cmbAvgType.Value = ""
        '
        'chkDisp2
        '
        Me.chkDisp2.AutoSize = True
        Me.chkDisp2.Checked = True
        Me.chkDisp2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisp2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDisp2.Location = New System.Drawing.Point(20, 38)
        Me.chkDisp2.Name = "chkDisp2"
        Me.chkDisp2.Size = New System.Drawing.Size(106, 19)
        Me.chkDisp2.TabIndex = 0
        Me.chkDisp2.Text = "平均到達率"
        Me.chkDisp2.UseVisualStyleBackColor = True
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread1.AllowUserToTouchZoom = False
        Me.FpSpread1.AllowUserZoom = False
        Me.FpSpread1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = True
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.無効
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.無効
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.無効
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.無効
        Me.FpSpread1.Location = New System.Drawing.Point(171, 8)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.制御しない
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Panning
        Me.FpSpread1.PasteFromExcel = False
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = False
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(698, 329)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 1
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.FpSpread1.VerticalScrollBar.TabIndex = 1
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), FarPoint.Win.Spread.SpreadActions.StartEditingFormula)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.V, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.SelectRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Undo)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Redo)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomAction")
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
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.[End], CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), System.Windows.Forms.Keys)), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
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
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 2
        Me.FpSpread1_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.RowCount = 2
        Me.FpSpread1_Sheet1.RowHeader.ColumnCount = 0
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = Border1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = Border2
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "出席" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Border = Border3
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(New System.Globalization.CultureInfo("ja-JP", False).NumberFormat.Clone(), System.IFormatProvider)
        CType(Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Value = 1
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Border = Border4
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).CellType = TextCellType16
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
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
        Me.XlsCreator1.TemporaryPath = ""
        '
        'lstJido
        '
        Me.lstJido.Location = New System.Drawing.Point(5, 8)
        Me.lstJido.Name = "lstJido"
        Me.lstJido.SelectedIndex = -1
        Me.lstJido.SelectedValue = ""
        Me.lstJido.Size = New System.Drawing.Size(160, 551)
        Me.lstJido.TabIndex = 2
        '
        'pnlKanitai
        '
        Me.pnlKanitai.ArrangeValue = 1
        Me.pnlKanitai.BackColor = System.Drawing.Color.White
        Me.pnlKanitai.Controls.Add(Me.chkKanitai)
        Me.pnlKanitai.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKanitai.Location = New System.Drawing.Point(0, 218)
        Me.pnlKanitai.Name = "pnlKanitai"
        Me.pnlKanitai.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKanitai.Size = New System.Drawing.Size(212, 72)
        Me.pnlKanitai.TabIndex = 1487
        Me.pnlKanitai.Title = "態度"
        '
        'chkKanitai
        '
        Me.chkKanitai.AutoSize = True
        Me.chkKanitai.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKanitai.Location = New System.Drawing.Point(20, 38)
        Me.chkKanitai.Name = "chkKanitai"
        Me.chkKanitai.Size = New System.Drawing.Size(154, 19)
        Me.chkKanitai.TabIndex = 3
        Me.chkKanitai.Text = "態度を表示する。"
        Me.chkKanitai.UseVisualStyleBackColor = True
        '
        'btnSindanKanten
        '
        Me.btnSindanKanten.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnSindanKanten.BackColor = System.Drawing.Color.Transparent
        Me.btnSindanKanten.ImageName = "診断文の編集_観点別"
        Me.btnSindanKanten.Location = New System.Drawing.Point(14, 490)
        Me.btnSindanKanten.Name = "btnSindanKanten"
        Me.btnSindanKanten.Size = New System.Drawing.Size(185, 33)
        Me.btnSindanKanten.TabIndex = 1
        '
        'pnlKanten
        '
        Me.pnlKanten.BackColor = System.Drawing.SystemColors.Control
        Me.pnlKanten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlKanten.Controls.Add(Me.pnlYousu)
        Me.pnlKanten.Controls.Add(Me.lblHyoka8)
        Me.pnlKanten.Controls.Add(Me.lblHyoka7)
        Me.pnlKanten.Controls.Add(Me.lblKanNm8)
        Me.pnlKanten.Controls.Add(Me.lblHyoka6)
        Me.pnlKanten.Controls.Add(Me.lblKanNm7)
        Me.pnlKanten.Controls.Add(Me.lblKanNm6)
        Me.pnlKanten.Controls.Add(Me.lblHyoka5)
        Me.pnlKanten.Controls.Add(Me.lblKanNm5)
        Me.pnlKanten.Controls.Add(Me.lblKanNm1)
        Me.pnlKanten.Controls.Add(Me.lblHyoka4)
        Me.pnlKanten.Controls.Add(Me.lblHyoka2)
        Me.pnlKanten.Controls.Add(Me.lblHyoka1)
        Me.pnlKanten.Controls.Add(Me.lblKanNm3)
        Me.pnlKanten.Controls.Add(Me.lblKanNm2)
        Me.pnlKanten.Controls.Add(Me.lblHyoka3)
        Me.pnlKanten.Controls.Add(Me.lblKanNm4)
        Me.pnlKanten.Controls.Add(Me.lblSeisekiKan)
        Me.pnlKanten.Location = New System.Drawing.Point(171, 343)
        Me.pnlKanten.Name = "pnlKanten"
        Me.pnlKanten.Size = New System.Drawing.Size(698, 207)
        Me.pnlKanten.TabIndex = 1474
        '
        'pnlYousu
        '
        Me.pnlYousu.AutoScroll = True
        Me.pnlYousu.BackColor = System.Drawing.Color.White
        Me.pnlYousu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlYousu.Controls.Add(Me.lblTitle1)
        Me.pnlYousu.Controls.Add(Me.lblTitle2)
        Me.pnlYousu.Controls.Add(Me.lblTitle3)
        Me.pnlYousu.Controls.Add(Me.lblTitle4)
        Me.pnlYousu.Controls.Add(Me.lblYousu1)
        Me.pnlYousu.Controls.Add(Me.lblYousu2)
        Me.pnlYousu.Controls.Add(Me.lblYousu3)
        Me.pnlYousu.Controls.Add(Me.lblYousu4)
        Me.pnlYousu.Location = New System.Drawing.Point(-1, 47)
        Me.pnlYousu.Name = "pnlYousu"
        Me.pnlYousu.Size = New System.Drawing.Size(698, 160)
        Me.pnlYousu.TabIndex = 125
        '
        'lblTitle1
        '
        Me.lblTitle1.BackColor = System.Drawing.Color.White
        Me.lblTitle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblTitle1.Location = New System.Drawing.Point(6, 4)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(65, 35)
        Me.lblTitle1.TabIndex = 42
        Me.lblTitle1.Text = "【総評】"
        Me.lblTitle1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTitle2
        '
        Me.lblTitle2.BackColor = System.Drawing.Color.White
        Me.lblTitle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblTitle2.Location = New System.Drawing.Point(6, 43)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.Size = New System.Drawing.Size(65, 35)
        Me.lblTitle2.TabIndex = 49
        Me.lblTitle2.Text = "【関意】"
        Me.lblTitle2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTitle3
        '
        Me.lblTitle3.BackColor = System.Drawing.Color.White
        Me.lblTitle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblTitle3.Location = New System.Drawing.Point(6, 82)
        Me.lblTitle3.Name = "lblTitle3"
        Me.lblTitle3.Size = New System.Drawing.Size(65, 35)
        Me.lblTitle3.TabIndex = 43
        Me.lblTitle3.Text = "【話聞】"
        Me.lblTitle3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTitle4
        '
        Me.lblTitle4.BackColor = System.Drawing.Color.White
        Me.lblTitle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblTitle4.Location = New System.Drawing.Point(6, 121)
        Me.lblTitle4.Name = "lblTitle4"
        Me.lblTitle4.Size = New System.Drawing.Size(65, 35)
        Me.lblTitle4.TabIndex = 44
        Me.lblTitle4.Text = "【書く】"
        Me.lblTitle4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblYousu1
        '
        Me.lblYousu1.BackColor = System.Drawing.Color.White
        Me.lblYousu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYousu1.Location = New System.Drawing.Point(73, 4)
        Me.lblYousu1.Name = "lblYousu1"
        Me.lblYousu1.Size = New System.Drawing.Size(590, 35)
        Me.lblYousu1.TabIndex = 37
        Me.lblYousu1.Text = "１学期の国語の学習がたいへんよくできています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ああああああ"
        '
        'lblYousu2
        '
        Me.lblYousu2.BackColor = System.Drawing.Color.White
        Me.lblYousu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYousu2.Location = New System.Drawing.Point(73, 43)
        Me.lblYousu2.Name = "lblYousu2"
        Me.lblYousu2.Size = New System.Drawing.Size(590, 35)
        Me.lblYousu2.TabIndex = 48
        '
        'lblYousu3
        '
        Me.lblYousu3.BackColor = System.Drawing.Color.White
        Me.lblYousu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYousu3.Location = New System.Drawing.Point(73, 82)
        Me.lblYousu3.Name = "lblYousu3"
        Me.lblYousu3.Size = New System.Drawing.Size(590, 35)
        Me.lblYousu3.TabIndex = 38
        Me.lblYousu3.Text = "目的を考えて話したり、意図に注意して聞いたりする力をさらに身につけましょう。"
        '
        'lblYousu4
        '
        Me.lblYousu4.BackColor = System.Drawing.Color.White
        Me.lblYousu4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYousu4.Location = New System.Drawing.Point(73, 121)
        Me.lblYousu4.Name = "lblYousu4"
        Me.lblYousu4.Size = New System.Drawing.Size(590, 35)
        Me.lblYousu4.TabIndex = 39
        Me.lblYousu4.Text = "目的や意図に応じ、考えたことなどを筋道を立てて書くことが、十分みについています。"
        '
        'lblHyoka8
        '
        Me.lblHyoka8.BackColor = System.Drawing.Color.White
        Me.lblHyoka8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHyoka8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka8.ForeColor = System.Drawing.Color.Red
        Me.lblHyoka8.Location = New System.Drawing.Point(513, 23)
        Me.lblHyoka8.Name = "lblHyoka8"
        Me.lblHyoka8.Size = New System.Drawing.Size(42, 25)
        Me.lblHyoka8.TabIndex = 129
        Me.lblHyoka8.Text = "Ａ"
        Me.lblHyoka8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHyoka7
        '
        Me.lblHyoka7.BackColor = System.Drawing.Color.White
        Me.lblHyoka7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHyoka7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka7.ForeColor = System.Drawing.Color.Red
        Me.lblHyoka7.Location = New System.Drawing.Point(472, 23)
        Me.lblHyoka7.Name = "lblHyoka7"
        Me.lblHyoka7.Size = New System.Drawing.Size(42, 25)
        Me.lblHyoka7.TabIndex = 129
        Me.lblHyoka7.Text = "Ａ"
        Me.lblHyoka7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKanNm8
        '
        Me.lblKanNm8.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lblKanNm8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKanNm8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKanNm8.Location = New System.Drawing.Point(513, -1)
        Me.lblKanNm8.Name = "lblKanNm8"
        Me.lblKanNm8.Size = New System.Drawing.Size(42, 25)
        Me.lblKanNm8.TabIndex = 128
        Me.lblKanNm8.Text = "言語"
        Me.lblKanNm8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHyoka6
        '
        Me.lblHyoka6.BackColor = System.Drawing.Color.White
        Me.lblHyoka6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHyoka6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka6.ForeColor = System.Drawing.Color.Red
        Me.lblHyoka6.Location = New System.Drawing.Point(431, 23)
        Me.lblHyoka6.Name = "lblHyoka6"
        Me.lblHyoka6.Size = New System.Drawing.Size(42, 25)
        Me.lblHyoka6.TabIndex = 129
        Me.lblHyoka6.Text = "Ａ"
        Me.lblHyoka6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKanNm7
        '
        Me.lblKanNm7.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lblKanNm7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKanNm7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKanNm7.Location = New System.Drawing.Point(472, -1)
        Me.lblKanNm7.Name = "lblKanNm7"
        Me.lblKanNm7.Size = New System.Drawing.Size(42, 25)
        Me.lblKanNm7.TabIndex = 128
        Me.lblKanNm7.Text = "言語"
        Me.lblKanNm7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKanNm6
        '
        Me.lblKanNm6.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lblKanNm6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKanNm6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKanNm6.Location = New System.Drawing.Point(431, -1)
        Me.lblKanNm6.Name = "lblKanNm6"
        Me.lblKanNm6.Size = New System.Drawing.Size(42, 25)
        Me.lblKanNm6.TabIndex = 128
        Me.lblKanNm6.Text = "言語"
        Me.lblKanNm6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHyoka5
        '
        Me.lblHyoka5.BackColor = System.Drawing.Color.White
        Me.lblHyoka5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHyoka5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka5.ForeColor = System.Drawing.Color.Red
        Me.lblHyoka5.Location = New System.Drawing.Point(390, 23)
        Me.lblHyoka5.Name = "lblHyoka5"
        Me.lblHyoka5.Size = New System.Drawing.Size(42, 25)
        Me.lblHyoka5.TabIndex = 127
        Me.lblHyoka5.Text = "Ａ"
        Me.lblHyoka5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKanNm5
        '
        Me.lblKanNm5.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lblKanNm5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKanNm5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKanNm5.Location = New System.Drawing.Point(390, -1)
        Me.lblKanNm5.Name = "lblKanNm5"
        Me.lblKanNm5.Size = New System.Drawing.Size(42, 25)
        Me.lblKanNm5.TabIndex = 126
        Me.lblKanNm5.Text = "言語"
        Me.lblKanNm5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKanNm1
        '
        Me.lblKanNm1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lblKanNm1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKanNm1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKanNm1.Location = New System.Drawing.Point(226, -1)
        Me.lblKanNm1.Name = "lblKanNm1"
        Me.lblKanNm1.Size = New System.Drawing.Size(42, 25)
        Me.lblKanNm1.TabIndex = 2
        Me.lblKanNm1.Text = "話聞"
        Me.lblKanNm1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHyoka4
        '
        Me.lblHyoka4.BackColor = System.Drawing.Color.White
        Me.lblHyoka4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHyoka4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka4.ForeColor = System.Drawing.Color.Red
        Me.lblHyoka4.Location = New System.Drawing.Point(349, 23)
        Me.lblHyoka4.Name = "lblHyoka4"
        Me.lblHyoka4.Size = New System.Drawing.Size(42, 25)
        Me.lblHyoka4.TabIndex = 35
        Me.lblHyoka4.Text = "Ａ"
        Me.lblHyoka4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHyoka2
        '
        Me.lblHyoka2.BackColor = System.Drawing.Color.White
        Me.lblHyoka2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHyoka2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka2.ForeColor = System.Drawing.Color.Red
        Me.lblHyoka2.Location = New System.Drawing.Point(267, 23)
        Me.lblHyoka2.Name = "lblHyoka2"
        Me.lblHyoka2.Size = New System.Drawing.Size(42, 25)
        Me.lblHyoka2.TabIndex = 33
        Me.lblHyoka2.Text = "Ａ"
        Me.lblHyoka2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHyoka1
        '
        Me.lblHyoka1.BackColor = System.Drawing.Color.White
        Me.lblHyoka1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHyoka1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka1.ForeColor = System.Drawing.Color.Green
        Me.lblHyoka1.Location = New System.Drawing.Point(226, 23)
        Me.lblHyoka1.Name = "lblHyoka1"
        Me.lblHyoka1.Size = New System.Drawing.Size(42, 25)
        Me.lblHyoka1.TabIndex = 34
        Me.lblHyoka1.Text = "Ｂ"
        Me.lblHyoka1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKanNm3
        '
        Me.lblKanNm3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lblKanNm3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKanNm3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKanNm3.Location = New System.Drawing.Point(308, -1)
        Me.lblKanNm3.Name = "lblKanNm3"
        Me.lblKanNm3.Size = New System.Drawing.Size(42, 25)
        Me.lblKanNm3.TabIndex = 5
        Me.lblKanNm3.Text = "読む"
        Me.lblKanNm3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKanNm2
        '
        Me.lblKanNm2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lblKanNm2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKanNm2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKanNm2.Location = New System.Drawing.Point(267, -1)
        Me.lblKanNm2.Name = "lblKanNm2"
        Me.lblKanNm2.Size = New System.Drawing.Size(42, 25)
        Me.lblKanNm2.TabIndex = 3
        Me.lblKanNm2.Text = "書く"
        Me.lblKanNm2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHyoka3
        '
        Me.lblHyoka3.BackColor = System.Drawing.Color.White
        Me.lblHyoka3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHyoka3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka3.ForeColor = System.Drawing.Color.Red
        Me.lblHyoka3.Location = New System.Drawing.Point(308, 23)
        Me.lblHyoka3.Name = "lblHyoka3"
        Me.lblHyoka3.Size = New System.Drawing.Size(42, 25)
        Me.lblHyoka3.TabIndex = 36
        Me.lblHyoka3.Text = "Ａ"
        Me.lblHyoka3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKanNm4
        '
        Me.lblKanNm4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lblKanNm4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKanNm4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKanNm4.Location = New System.Drawing.Point(349, -1)
        Me.lblKanNm4.Name = "lblKanNm4"
        Me.lblKanNm4.Size = New System.Drawing.Size(42, 25)
        Me.lblKanNm4.TabIndex = 4
        Me.lblKanNm4.Text = "言語"
        Me.lblKanNm4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSeisekiKan
        '
        Me.lblSeisekiKan.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.lblSeisekiKan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSeisekiKan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeisekiKan.Location = New System.Drawing.Point(-1, -1)
        Me.lblSeisekiKan.Name = "lblSeisekiKan"
        Me.lblSeisekiKan.Size = New System.Drawing.Size(228, 49)
        Me.lblSeisekiKan.TabIndex = 1
        Me.lblSeisekiKan.Text = "学習の様子 (観点別)/総合"
        Me.lblSeisekiKan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComHimaSubPanel4
        '
        Me.ComHimaSubPanel4.ArrangeValue = 1
        Me.ComHimaSubPanel4.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel4.Controls.Add(Me.rdbKanten3)
        Me.ComHimaSubPanel4.Controls.Add(Me.rdbKanten2)
        Me.ComHimaSubPanel4.Controls.Add(Me.rdbKanten1)
        Me.ComHimaSubPanel4.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel4.Location = New System.Drawing.Point(0, 1)
        Me.ComHimaSubPanel4.Name = "ComHimaSubPanel4"
        Me.ComHimaSubPanel4.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel4.Size = New System.Drawing.Size(212, 107)
        Me.ComHimaSubPanel4.TabIndex = 2706
        Me.ComHimaSubPanel4.Title = "表示モード"
        '
        'rdbKanten3
        '
        Me.rdbKanten3.AutoSize = True
        Me.rdbKanten3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbKanten3.ForeColor = System.Drawing.Color.Black
        Me.rdbKanten3.Location = New System.Drawing.Point(10, 76)
        Me.rdbKanten3.Name = "rdbKanten3"
        Me.rdbKanten3.Size = New System.Drawing.Size(55, 19)
        Me.rdbKanten3.TabIndex = 1
        Me.rdbKanten3.Text = "合計"
        Me.rdbKanten3.UseVisualStyleBackColor = True
        '
        'rdbKanten2
        '
        Me.rdbKanten2.AutoSize = True
        Me.rdbKanten2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbKanten2.ForeColor = System.Drawing.Color.Black
        Me.rdbKanten2.Location = New System.Drawing.Point(10, 54)
        Me.rdbKanten2.Name = "rdbKanten2"
        Me.rdbKanten2.Size = New System.Drawing.Size(200, 19)
        Me.rdbKanten2.TabIndex = 1
        Me.rdbKanten2.Text = "「漢/言/話･聞/書/読」表示"
        Me.rdbKanten2.UseVisualStyleBackColor = True
        '
        'rdbKanten1
        '
        Me.rdbKanten1.AutoSize = True
        Me.rdbKanten1.Checked = True
        Me.rdbKanten1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbKanten1.ForeColor = System.Drawing.Color.Black
        Me.rdbKanten1.Location = New System.Drawing.Point(10, 33)
        Me.rdbKanten1.Name = "rdbKanten1"
        Me.rdbKanten1.Size = New System.Drawing.Size(100, 19)
        Me.rdbKanten1.TabIndex = 0
        Me.rdbKanten1.TabStop = True
        Me.rdbKanten1.Text = "観点別表示"
        Me.rdbKanten1.UseVisualStyleBackColor = True
        '
        'F_SINDAN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 689)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.定期テスト
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.成績診断シート
        Me.Name = "F_SINDAN"
        Me.Tag = ""
        Me.Title = "成績診断シート"
        Me.UseMaximumButton = False
        Me.体育表示 = False
        Me.図工表示 = False
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.通知表_後期まで
        Me.家庭表示 = False
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.メニューに戻る
        Me.生活表示 = False
        Me.音楽表示 = False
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
        Me.pnlKoumoku.ResumeLayout(False)
        Me.pnlKoumoku.PerformLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKanitai.ResumeLayout(False)
        Me.pnlKanitai.PerformLayout()
        Me.pnlKanten.ResumeLayout(False)
        Me.pnlYousu.ResumeLayout(False)
        Me.ComHimaSubPanel4.ResumeLayout(False)
        Me.ComHimaSubPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
