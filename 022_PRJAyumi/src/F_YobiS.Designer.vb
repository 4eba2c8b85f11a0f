Partial Class F_YobiS
    Inherits ComControl.ComHimaFormC

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim complexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder16 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder22 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder23 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder24 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder25 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder26 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder27 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder28 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder29 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder5 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder6 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder7 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder8 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder9 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder10 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder11 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder12 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder13 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim complexBorder14 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Double))
        Dim defaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim defaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim textCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim textCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim textCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim textCellType46 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim textCellType47 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim textCellType48 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim textCellType49 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim textCellType50 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim textCellType51 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim textCellType52 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim inputMap1 As FarPoint.Win.Spread.InputMap
        Dim inputMap2 As FarPoint.Win.Spread.InputMap
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnClear = New ComControl.ComHimaButton
        Me.FpSpread1 = New ComSpread.ComSpread
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.ComHimaSubPanel2 = New ComControl.ComHimaSubPanel
        Me.rdbCursor2 = New ComControl.ComRadioButton
        Me.rdbCursor1 = New ComControl.ComRadioButton
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtKIGOC = New ComControl.ComEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtKIGOX = New ComControl.ComEdit
        Me.lblMeyasu = New System.Windows.Forms.Label
        Me.txtKIGOZ = New ComControl.ComEdit
        Me.pnlImagePreview = New ComControl.ComHimaSubPanel
        Me.chkImagePreview = New ComControl.ComCheckBox
        inputMap1 = New FarPoint.Win.Spread.InputMap
        inputMap1.Parent = New FarPoint.Win.Spread.InputMap
        inputMap2 = New FarPoint.Win.Spread.InputMap
        inputMap2.Parent = New FarPoint.Win.Spread.InputMap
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
        Me.ComHimaSubPanel2.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        CType(Me.txtKIGOC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKIGOX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKIGOZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImagePreview.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.pnlImagePreview)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel1)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel2)
        Me.pnlRight.Controls.Add(Me.btnClear)
        '
        'btnCancel
        '
        Me.btnCancel.ImageName = "上書きボタン"
        Me.btnCancel.Location = New System.Drawing.Point(850, 12)
        Me.btnCancel.Size = New System.Drawing.Size(98, 33)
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
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(472, 23)
        Me.Label7.TabIndex = 1463
        Me.Label7.Text = "児童を選択して、総合的な学習の評価を入力してください。"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(811, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 12)
        Me.Label8.TabIndex = 1516
        Me.Label8.Text = "にリンクしています。"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(762, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 1514
        Me.Label9.Text = "指導要録"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(663, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 12)
        Me.Label10.TabIndex = 1517
        Me.Label10.Text = "で貼り付けできます。"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(625, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 1513
        Me.Label14.Text = "通知表"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(610, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 1515
        Me.Label15.Text = "※"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.ImageName = "クリア"
        Me.btnClear.Location = New System.Drawing.Point(14, 174)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(185, 33)
        Me.btnClear.TabIndex = 1
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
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
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EditModePermanent = True
        Me.FpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.次
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.通常
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.通常
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.HilightColumns = 2
        Me.FpSpread1.HilightRows = 2
        Me.FpSpread1.HilightStaRow = 1
        '
        'FpSpread1.HorizontalScrollBar
        '
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = defaultScrollBarRenderer1
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.通常
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.通常
        Me.FpSpread1.Location = New System.Drawing.Point(5, 10)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread1.PasteFromExcel = True
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.前
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(861, 536)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 2
        Me.FpSpread1.TabKeyAction = ComSpread.ComSpread.移動方向.次
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        '
        'FpSpread1.VerticalScrollBar
        '
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = defaultScrollBarRenderer2
        Me.FpSpread1.VerticalScrollBar.TabIndex = 3
        inputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), FarPoint.Win.Spread.SpreadActions.StartEditingFormula)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.V, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.SelectRow)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Undo)
        inputMap1.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Redo)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap1)
        inputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        inputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap2)
        Me.FpSpread1.SetViewportLeftColumn(0, 0, 2)
        Me.FpSpread1.SetViewportTopRow(0, 0, 2)
        Me.FpSpread1.SetActiveViewport(0, -1, -1)
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 12
        Me.FpSpread1_Sheet1.RowCount = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = complexBorder1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Border = complexBorder16
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).ColumnSpan = 10
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Border = complexBorder22
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Border = complexBorder23
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Border = complexBorder24
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Border = complexBorder25
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Border = complexBorder26
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).Border = complexBorder27
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).Border = complexBorder28
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).Border = complexBorder29
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).Border = complexBorder2
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Border = complexBorder3
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Border = complexBorder4
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Border = complexBorder5
        textCellType1.WordWrap = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).CellType = textCellType1
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Value = "予備項目1"
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Border = complexBorder6
        textCellType44.WordWrap = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).CellType = textCellType44
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Value = "予備項目2"
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Border = complexBorder7
        textCellType45.WordWrap = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).CellType = textCellType45
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Value = "予備項目3"
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Border = complexBorder8
        textCellType46.WordWrap = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).CellType = textCellType46
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Value = "予備項目4"
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).Border = complexBorder9
        textCellType47.WordWrap = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).CellType = textCellType47
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).Value = "予備項目5"
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).Border = complexBorder10
        textCellType48.WordWrap = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).CellType = textCellType48
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).Value = "予備項目6"
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).Border = complexBorder11
        textCellType49.WordWrap = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).CellType = textCellType49
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).Value = "予備項目7"
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).Border = complexBorder12
        textCellType50.WordWrap = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).CellType = textCellType50
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).Value = "予備項目8"
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).Border = complexBorder13
        textCellType51.WordWrap = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).CellType = textCellType51
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).Value = "予備項目9"
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).Border = complexBorder14
        textCellType52.WordWrap = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).CellType = textCellType52
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).Value = "予備項目10"
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 170.0!
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 170.0!
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 170.0!
        Me.FpSpread1_Sheet1.Columns.Get(5).Width = 170.0!
        Me.FpSpread1_Sheet1.Columns.Get(6).Width = 170.0!
        Me.FpSpread1_Sheet1.Columns.Get(7).Width = 170.0!
        Me.FpSpread1_Sheet1.Columns.Get(8).Width = 170.0!
        Me.FpSpread1_Sheet1.Columns.Get(9).Width = 170.0!
        Me.FpSpread1_Sheet1.Columns.Get(10).Width = 170.0!
        Me.FpSpread1_Sheet1.Columns.Get(11).Width = 170.0!
        Me.FpSpread1_Sheet1.FrozenColumnCount = 2
        Me.FpSpread1_Sheet1.FrozenRowCount = 2
        Me.FpSpread1_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.LightGray, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.Rows.Get(0).Locked = True
        Me.FpSpread1_Sheet1.Rows.Get(1).Height = 40.0!
        Me.FpSpread1_Sheet1.Rows.Get(1).Locked = True
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ComHimaSubPanel2
        '
        Me.ComHimaSubPanel2.ArrangeType = ComControl.ComHimaSubPanel.整列.縦
        Me.ComHimaSubPanel2.ArrangeValue = 2
        Me.ComHimaSubPanel2.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel2.Controls.Add(Me.rdbCursor2)
        Me.ComHimaSubPanel2.Controls.Add(Me.rdbCursor1)
        Me.ComHimaSubPanel2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel2.Location = New System.Drawing.Point(0, 218)
        Me.ComHimaSubPanel2.Name = "ComHimaSubPanel2"
        Me.ComHimaSubPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel2.Size = New System.Drawing.Size(212, 65)
        Me.ComHimaSubPanel2.TabIndex = 2
        Me.ComHimaSubPanel2.Title = "カーソルの方向"
        '
        'rdbCursor2
        '
        Me.rdbCursor2.AutoSize = True
        Me.rdbCursor2.CausesValidation = False
        Me.rdbCursor2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbCursor2.Location = New System.Drawing.Point(87, 36)
        Me.rdbCursor2.Name = "rdbCursor2"
        Me.rdbCursor2.Size = New System.Drawing.Size(57, 19)
        Me.rdbCursor2.TabIndex = 1
        Me.rdbCursor2.Text = "下↓"
        Me.rdbCursor2.UseVisualStyleBackColor = True
        '
        'rdbCursor1
        '
        Me.rdbCursor1.AutoSize = True
        Me.rdbCursor1.CausesValidation = False
        Me.rdbCursor1.Checked = True
        Me.rdbCursor1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbCursor1.Location = New System.Drawing.Point(20, 36)
        Me.rdbCursor1.Name = "rdbCursor1"
        Me.rdbCursor1.Size = New System.Drawing.Size(57, 19)
        Me.rdbCursor1.TabIndex = 0
        Me.rdbCursor1.TabStop = True
        Me.rdbCursor1.Text = "右→"
        Me.rdbCursor1.UseVisualStyleBackColor = True
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeType = ComControl.ComHimaSubPanel.整列.縦
        Me.ComHimaSubPanel1.ArrangeValue = 2
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel1.Controls.Add(Me.Label3)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label2)
        Me.ComHimaSubPanel1.Controls.Add(Me.txtKIGOC)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label1)
        Me.ComHimaSubPanel1.Controls.Add(Me.txtKIGOX)
        Me.ComHimaSubPanel1.Controls.Add(Me.lblMeyasu)
        Me.ComHimaSubPanel1.Controls.Add(Me.txtKIGOZ)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(212, 164)
        Me.ComHimaSubPanel1.TabIndex = 3
        Me.ComHimaSubPanel1.Title = "入力方法の説明"
        Me.ComHimaSubPanel1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.青
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(193, 33)
        Me.Label3.TabIndex = 1974
        Me.Label3.Text = "入力内容は任意で設定できます。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Label2.Location = New System.Drawing.Point(6, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 20)
        Me.Label2.TabIndex = 1973
        Me.Label2.Text = "Cキー="
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKIGOC
        '
        Me.txtKIGOC.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKIGOC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKIGOC.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKIGOC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKIGOC.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKIGOC.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKIGOC.Location = New System.Drawing.Point(62, 102)
        Me.txtKIGOC.MaxLength = 10
        Me.txtKIGOC.Name = "txtKIGOC"
        Me.txtKIGOC.NoChangeBackColor = False
        Me.txtKIGOC.ScrollBarControl = True
        Me.txtKIGOC.ShowContextMenu = False
        Me.txtKIGOC.Size = New System.Drawing.Size(146, 23)
        Me.txtKIGOC.TabIndex = 1972
        Me.txtKIGOC.TagSave = False
        Me.txtKIGOC.Text = "１２３４５６７８９０"
        Me.txtKIGOC.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKIGOC.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtKIGOC.WordWrap = False
        Me.txtKIGOC.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Char
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(6, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 20)
        Me.Label1.TabIndex = 1971
        Me.Label1.Text = "Xキー="
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKIGOX
        '
        Me.txtKIGOX.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKIGOX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKIGOX.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKIGOX.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKIGOX.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKIGOX.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKIGOX.Location = New System.Drawing.Point(62, 70)
        Me.txtKIGOX.MaxLength = 10
        Me.txtKIGOX.Name = "txtKIGOX"
        Me.txtKIGOX.NoChangeBackColor = False
        Me.txtKIGOX.ScrollBarControl = True
        Me.txtKIGOX.ShowContextMenu = False
        Me.txtKIGOX.Size = New System.Drawing.Size(146, 23)
        Me.txtKIGOX.TabIndex = 1970
        Me.txtKIGOX.TagSave = False
        Me.txtKIGOX.Text = "１２３４５６７８９０"
        Me.txtKIGOX.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKIGOX.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtKIGOX.WordWrap = False
        Me.txtKIGOX.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Char
        '
        'lblMeyasu
        '
        Me.lblMeyasu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.lblMeyasu.Location = New System.Drawing.Point(6, 38)
        Me.lblMeyasu.Name = "lblMeyasu"
        Me.lblMeyasu.Size = New System.Drawing.Size(55, 20)
        Me.lblMeyasu.TabIndex = 1969
        Me.lblMeyasu.Text = "Zキー="
        Me.lblMeyasu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKIGOZ
        '
        Me.txtKIGOZ.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKIGOZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKIGOZ.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKIGOZ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKIGOZ.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKIGOZ.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKIGOZ.Location = New System.Drawing.Point(62, 38)
        Me.txtKIGOZ.MaxLength = 10
        Me.txtKIGOZ.Name = "txtKIGOZ"
        Me.txtKIGOZ.NoChangeBackColor = False
        Me.txtKIGOZ.ScrollBarControl = True
        Me.txtKIGOZ.ShowContextMenu = False
        Me.txtKIGOZ.Size = New System.Drawing.Size(146, 23)
        Me.txtKIGOZ.TabIndex = 2
        Me.txtKIGOZ.TagSave = False
        Me.txtKIGOZ.Text = "１２３４５６７８９０"
        Me.txtKIGOZ.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKIGOZ.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtKIGOZ.WordWrap = False
        Me.txtKIGOZ.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Char
        '
        'pnlImagePreview
        '
        Me.pnlImagePreview.ArrangeValue = 2
        Me.pnlImagePreview.BackColor = System.Drawing.Color.White
        Me.pnlImagePreview.Controls.Add(Me.chkImagePreview)
        Me.pnlImagePreview.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlImagePreview.Location = New System.Drawing.Point(0, 292)
        Me.pnlImagePreview.Name = "pnlImagePreview"
        Me.pnlImagePreview.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlImagePreview.Size = New System.Drawing.Size(212, 65)
        Me.pnlImagePreview.TabIndex = 15
        Me.pnlImagePreview.Title = "リアルプレビュー"
        '
        'chkImagePreview
        '
        Me.chkImagePreview.AutoSize = True
        Me.chkImagePreview.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkImagePreview.Location = New System.Drawing.Point(20, 36)
        Me.chkImagePreview.MoveType = ComControl.ComCheckBox.遷移タイプ.Normalと共通
        Me.chkImagePreview.Name = "chkImagePreview"
        Me.chkImagePreview.Size = New System.Drawing.Size(58, 19)
        Me.chkImagePreview.TabIndex = 0
        Me.chkImagePreview.Text = "ＯＮ"
        Me.chkImagePreview.UseVisualStyleBackColor = True
        '
        'F_YobiS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.伸
        Me.IsSubDialog = True
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.通知表の作成
        Me.Name = "F_YobiS"
        Me.SubTitle = "【予備項目】"
        Me.Tag = ""
        Me.Title = "通知表の作成"
        Me.UNDOREDO使用 = True
        Me.キャンセルボタン = True
        Me.キャンセルボタン種類 = ComControl.ComHimaFormB.キャンセル種類.上書
        Me.全校年度コンボ使用 = False
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.なし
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
        Me.ComHimaSubPanel2.ResumeLayout(False)
        Me.ComHimaSubPanel2.PerformLayout()
        Me.ComHimaSubPanel1.ResumeLayout(False)
        CType(Me.txtKIGOC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKIGOX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKIGOZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImagePreview.ResumeLayout(False)
        Me.pnlImagePreview.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
