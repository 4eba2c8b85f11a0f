Partial Class ComTokutenSyo
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim InputMap3 As FarPoint.Win.Spread.InputMap
        Dim InputMap4 As FarPoint.Win.Spread.InputMap
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder5 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder6 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder7 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder8 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder9 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder10 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder11 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder12 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder13 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim ComplexBorder14 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        DefaultScrollBarRenderer3 = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        DefaultScrollBarRenderer4 = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        resources = New System.ComponentModel.ComponentResourceManager(GetType(ComTokutenSyo))
        Me.lstJido = New ComControl.ComListJido
        Me.FpSpread1 = New ComSpread.ComSpread
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FpSpread1_Sheet2 = New FarPoint.Win.Spread.SheetView
        Me.chkStatus = New ComControl.ComCheckBox
        Me.lblTangenTitle = New System.Windows.Forms.Label
        Me.lblTangenNm = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.FpSpread2 = New ComSpread.ComSpread
        Me.FpSpread2_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FpSpread2_Sheet2 = New FarPoint.Win.Spread.SheetView
        Me.pnlKojin = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlIchiran = New System.Windows.Forms.Panel
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblHaiten3 = New System.Windows.Forms.Label
        Me.lblHaiten2 = New System.Windows.Forms.Label
        Me.lblHaiten1 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblSouhaiten = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblSougoukei = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblSlash2 = New System.Windows.Forms.Label
        Me.lblSlash3 = New System.Windows.Forms.Label
        Me.lblGoukei1 = New System.Windows.Forms.Label
        Me.lblGoukei2 = New System.Windows.Forms.Label
        Me.lblGoukei3 = New System.Windows.Forms.Label
        Me.chkInput1 = New ComControl.ComCheckBox
        Me.chkInput2 = New ComControl.ComCheckBox
        Me.chkInput3 = New ComControl.ComCheckBox
        Me.lblHaiten4 = New System.Windows.Forms.Label
        Me.v = New System.Windows.Forms.Label
        Me.lblGoukei4 = New System.Windows.Forms.Label
        Me.chkInput4 = New ComControl.ComCheckBox
        Me.pnlKanten = New ComControl.ComHimaSubPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkInput5 = New ComControl.ComCheckBox
        Me.lblHaiten5 = New System.Windows.Forms.Label
        Me.lblSlash5 = New System.Windows.Forms.Label
        Me.lblGoukei5 = New System.Windows.Forms.Label
        Me.ComHimaSubPanel3 = New ComControl.ComHimaSubPanel
        Me.ComHimaSubPanel4 = New ComControl.ComHimaSubPanel
        Me.rdbDisp2 = New ComControl.ComRadioButton
        Me.rdbDisp1 = New ComControl.ComRadioButton
        InputMap1 = New FarPoint.Win.Spread.InputMap
        InputMap2 = New FarPoint.Win.Spread.InputMap
        InputMap3 = New FarPoint.Win.Spread.InputMap
        InputMap4 = New FarPoint.Win.Spread.InputMap
        InputMap4.Parent = New FarPoint.Win.Spread.InputMap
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
        CType(Me.FpSpread1_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKojin.SuspendLayout()
        Me.pnlIchiran.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.pnlKanten.SuspendLayout()
        Me.ComHimaSubPanel3.SuspendLayout()
        Me.ComHimaSubPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.CausesValidation = False
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel4)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel3)
        Me.pnlRight.Controls.Add(Me.pnlKanten)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel1)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "登録して戻る"
        '
        'btnCancel
        '
        Me.btnCancel.CausesValidation = False
        Me.btnCancel.Location = New System.Drawing.Point(850, 12)
        '
        'pnlFill
        '
        Me.pnlFill.CausesValidation = False
        Me.pnlFill.Controls.Add(Me.lblTangenNm)
        Me.pnlFill.Controls.Add(Me.lblTangenTitle)
        Me.pnlFill.Controls.Add(Me.pnlKojin)
        Me.pnlFill.Controls.Add(Me.pnlIchiran)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(32, 7)
        '
        'pnlUndoRedo
        '
        Me.pnlUndoRedo.Location = New System.Drawing.Point(1043, 60)
        '
        'lstJido
        '
        Me.lstJido.Location = New System.Drawing.Point(7, 4)
        Me.lstJido.Margin = New System.Windows.Forms.Padding(10)
        Me.lstJido.Name = "lstJido"
        Me.lstJido.SelectedIndex = -1
        Me.lstJido.SelectedValue = ""
        Me.lstJido.Size = New System.Drawing.Size(160, 521)
        Me.lstJido.TabIndex = 1
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 観点"
        Me.FpSpread1.AllowUserToTouchZoom = False
        Me.FpSpread1.AllowUserZoom = False
        Me.FpSpread1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = False
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.DownKeyAction = ComSpread.ComSpread.移動方向.下折返し
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EditModePermanent = True
        Me.FpSpread1.EditModeReplace = True
        Me.FpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.下折返し
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        '
        'FpSpread1.HorizontalScrollBar
        '
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread1.LeftKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpread1.Location = New System.Drawing.Point(180, 3)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.選択列左上
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread1.PasteFromExcel = False
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RightKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1, Me.FpSpread1_Sheet2})
        Me.FpSpread1.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.上折返し
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(619, 461)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 2
        Me.FpSpread1.TabKeyAction = ComSpread.ComSpread.移動方向.下折返し
        Me.FpSpread1.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.ShowAtLeastOne
        Me.FpSpread1.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.UpKeyAction = ComSpread.ComSpread.移動方向.上折返し
        '
        'FpSpread1.VerticalScrollBar
        '
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread1.VerticalScrollBar.TabIndex = 5
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), "CustomSimpleActionNextLeft")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), "CustomSimpleActionNextRight")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        Me.FpSpread1.ActiveSheetIndex = 1
        Me.FpSpread1.SetViewportTopRow(0, 0, 1)
        Me.FpSpread1.SetActiveViewport(0, -1, 0)
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 8
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.RowCount = 1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = ComplexBorder1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).CellType = TextCellType1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Value = "観点"
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = ComplexBorder2
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).CellType = TextCellType2
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "大設問"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Border = ComplexBorder3
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).CellType = TextCellType3
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Value = "中設問"
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Border = ComplexBorder4
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).CellType = TextCellType4
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Value = "小設問"
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Border = ComplexBorder5
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).CellType = TextCellType5
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Value = "配点"
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Border = ComplexBorder6
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).CellType = TextCellType6
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Value = "得点"
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Border = ComplexBorder7
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).CellType = TextCellType7
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Value = "連番"
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Border = ComplexBorder8
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).CellType = TextCellType8
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Value = "観点コード"
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 180.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 84.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 84.0!
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 84.0!
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 84.0!
        Me.FpSpread1_Sheet1.Columns.Get(5).Width = 84.0!
        Me.FpSpread1_Sheet1.Columns.Get(6).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(6).Width = 100.0!
        Me.FpSpread1_Sheet1.Columns.Get(7).Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(7).Width = 100.0!
        Me.FpSpread1_Sheet1.FrozenRowCount = 1
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.Rows.Get(0).Height = 21.0!
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread1_Sheet2
        '
        Me.FpSpread1_Sheet2.Reset()
        Me.FpSpread1_Sheet2.SheetName = "Sheet2"
        Me.FpSpread1_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet2.ColumnCount = 8
        Me.FpSpread1_Sheet2.ColumnHeader.RowCount = 0
        Me.FpSpread1_Sheet2.RowCount = 1
        Me.FpSpread1_Sheet2.RowHeader.ColumnCount = 0
        Me.FpSpread1_Sheet2.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet2.Cells.Get(0, 0).Border = ComplexBorder9
        Me.FpSpread1_Sheet2.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet2.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet2.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet2.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet2.Cells.Get(0, 0).Value = "A/B問題"
        Me.FpSpread1_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet2.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet2.Cells.Get(0, 1).Border = ComplexBorder10
        Me.FpSpread1_Sheet2.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet2.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet2.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet2.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet2.Cells.Get(0, 1).Value = "観点"
        Me.FpSpread1_Sheet2.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet2.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet2.Cells.Get(0, 2).Border = ComplexBorder11
        Me.FpSpread1_Sheet2.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet2.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet2.Cells.Get(0, 2).Locked = True
        Me.FpSpread1_Sheet2.Cells.Get(0, 2).TabStop = False
        Me.FpSpread1_Sheet2.Cells.Get(0, 2).Value = "大設問"
        Me.FpSpread1_Sheet2.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet2.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet2.Cells.Get(0, 3).Border = ComplexBorder12
        Me.FpSpread1_Sheet2.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet2.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet2.Cells.Get(0, 3).Locked = True
        Me.FpSpread1_Sheet2.Cells.Get(0, 3).TabStop = False
        Me.FpSpread1_Sheet2.Cells.Get(0, 3).Value = "小設問"
        Me.FpSpread1_Sheet2.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet2.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet2.Cells.Get(0, 4).Border = ComplexBorder13
        Me.FpSpread1_Sheet2.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet2.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet2.Cells.Get(0, 4).Locked = True
        Me.FpSpread1_Sheet2.Cells.Get(0, 4).TabStop = False
        Me.FpSpread1_Sheet2.Cells.Get(0, 4).Value = "配点"
        Me.FpSpread1_Sheet2.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet2.Cells.Get(0, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet2.Cells.Get(0, 5).Border = ComplexBorder14
        Me.FpSpread1_Sheet2.Cells.Get(0, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread1_Sheet2.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet2.Cells.Get(0, 5).Locked = True
        Me.FpSpread1_Sheet2.Cells.Get(0, 5).TabStop = False
        Me.FpSpread1_Sheet2.Cells.Get(0, 5).Value = "得点"
        Me.FpSpread1_Sheet2.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet2.Columns.Get(0).Width = 84.0!
        Me.FpSpread1_Sheet2.Columns.Get(1).Width = 180.0!
        Me.FpSpread1_Sheet2.Columns.Get(2).Width = 84.0!
        Me.FpSpread1_Sheet2.Columns.Get(3).Width = 84.0!
        Me.FpSpread1_Sheet2.Columns.Get(4).Width = 84.0!
        Me.FpSpread1_Sheet2.Columns.Get(5).Width = 84.0!
        Me.FpSpread1_Sheet2.Columns.Get(6).Visible = False
        Me.FpSpread1_Sheet2.Columns.Get(7).Visible = False
        Me.FpSpread1_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread1_Sheet2.Rows.Get(0).Height = 21.0!
        Me.FpSpread1_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'chkStatus
        '
        Me.chkStatus.AutoSize = True
        Me.chkStatus.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkStatus.ForeColor = System.Drawing.Color.Black
        Me.chkStatus.Location = New System.Drawing.Point(14, 41)
        Me.chkStatus.Name = "chkStatus"
        Me.chkStatus.Size = New System.Drawing.Size(186, 34)
        Me.chkStatus.TabIndex = 1
        Me.chkStatus.Text = "集計結果をテスト得点" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力に反映する" & Global.Microsoft.VisualBasic.ChrW(13)
        Me.chkStatus.UseVisualStyleBackColor = True
        '
        'lblTangenTitle
        '
        Me.lblTangenTitle.AutoSize = True
        Me.lblTangenTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTangenTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTangenTitle.Location = New System.Drawing.Point(11, 5)
        Me.lblTangenTitle.Name = "lblTangenTitle"
        Me.lblTangenTitle.Size = New System.Drawing.Size(41, 15)
        Me.lblTangenTitle.TabIndex = 1714
        Me.lblTangenTitle.Text = "単元"
        '
        'lblTangenNm
        '
        Me.lblTangenNm.BackColor = System.Drawing.Color.Transparent
        Me.lblTangenNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTangenNm.Location = New System.Drawing.Point(60, 2)
        Me.lblTangenNm.Name = "lblTangenNm"
        Me.lblTangenNm.Size = New System.Drawing.Size(300, 23)
        Me.lblTangenNm.TabIndex = 1715
        Me.lblTangenNm.Text = "なまえを"
        Me.lblTangenNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(175, 473)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(271, 15)
        Me.Label9.TabIndex = 1498
        Me.Label9.Text = "次の児童に移動する = スペースキー"
        '
        'FpSpread2
        '
        Me.FpSpread2.AccessibleDescription = "FpSpread2, Sheet2, Row 0, Column 0, A/B問題"
        Me.FpSpread2.AllowUserToTouchZoom = False
        Me.FpSpread2.AllowUserZoom = False
        Me.FpSpread2.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread2.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread2.CellModified = False
        Me.FpSpread2.ClipboardPasteFlg = False
        Me.FpSpread2.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread2.DownKeyAction = ComSpread.ComSpread.移動方向.下折返し
        Me.FpSpread2.EditCell = Nothing
        Me.FpSpread2.EditModePermanent = True
        Me.FpSpread2.EditModeReplace = True
        Me.FpSpread2.EnterKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpread2.EnterMove = True
        Me.FpSpread2.ExcelPaste = False
        Me.FpSpread2.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread2.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread2.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        '
        'FpSpread2.HorizontalScrollBar
        '
        Me.FpSpread2.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread2.HorizontalScrollBar.Name = ""
        Me.FpSpread2.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.FpSpread2.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread2.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread2.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread2.LeftKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpread2.Location = New System.Drawing.Point(0, 3)
        Me.FpSpread2.MoveCellAction = ComSpread.ComSpread.カーソル方向.選択列左上
        Me.FpSpread2.Name = "FpSpread2"
        Me.FpSpread2.PairSpread = Nothing
        Me.FpSpread2.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread2.PasteFromExcel = False
        Me.FpSpread2.PasteNextSpread = Nothing
        Me.FpSpread2.RetainSelectionBlock = False
        Me.FpSpread2.RightKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpread2.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread2.ScrollBarControl = True
        Me.FpSpread2.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread2.SetContextMenu = True
        Me.FpSpread2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread2_Sheet1, Me.FpSpread2_Sheet2})
        Me.FpSpread2.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左折返し
        Me.FpSpread2.ShowGrippersInEditingStatus = False
        Me.FpSpread2.Size = New System.Drawing.Size(871, 530)
        Me.FpSpread2.SubjectWordWrapEndRow = Nothing
        Me.FpSpread2.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread2.SubjectWordWrapStaRow = Nothing
        Me.FpSpread2.TabIndex = 2
        Me.FpSpread2.TabKeyAction = ComSpread.ComSpread.移動方向.右折返し
        Me.FpSpread2.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.FpSpread2.TangenWordWrapEndColumn = Nothing
        Me.FpSpread2.TangenWordWrapStaColumn = Nothing
        Me.FpSpread2.UpKeyAction = ComSpread.ComSpread.移動方向.上折返し
        '
        'FpSpread2.VerticalScrollBar
        '
        Me.FpSpread2.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread2.VerticalScrollBar.Name = ""
        Me.FpSpread2.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.FpSpread2.VerticalScrollBar.TabIndex = 5
        Me.FpSpread2.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), "CustomSimpleActionNextLeft")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), "CustomSimpleActionNextRight")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap4.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.FpSpread2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        Me.FpSpread2.ActiveSheetIndex = 1
        Me.FpSpread2.SetViewportLeftColumn(0, 0, 4)
        Me.FpSpread2.SetViewportTopRow(0, 0, 7)
        Me.FpSpread2.SetActiveViewport(0, -1, -1)
        Me.FpSpread2.SetViewportLeftColumn(1, 0, 4)
        Me.FpSpread2.SetViewportTopRow(1, 0, 7)
        Me.FpSpread2.SetActiveViewport(1, -1, -1)
        '
        'FpSpread2_Sheet1
        '
        Me.FpSpread2_Sheet1.Reset()
        Me.FpSpread2_Sheet1.SheetName = "Sheet1"
        Me.FpSpread2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread2_Sheet1.ColumnCount = 64
        Me.FpSpread2_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread2_Sheet1.RowCount = 7
        Me.FpSpread2_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread2_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread2_Sheet1.FrozenColumnCount = 4
        Me.FpSpread2_Sheet1.FrozenRowCount = 7
        Me.FpSpread2_Sheet1.Models = CType(resources.GetObject("FpSpread2_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        Me.FpSpread2_Sheet1.RowHeader.Visible = False
        Me.FpSpread2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread2_Sheet2
        '
        Me.FpSpread2_Sheet2.Reset()
        Me.FpSpread2_Sheet2.SheetName = "Sheet2"
        Me.FpSpread2_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread2_Sheet2.ColumnCount = 64
        Me.FpSpread2_Sheet2.ColumnHeader.RowCount = 0
        Me.FpSpread2_Sheet2.RowCount = 7
        Me.FpSpread2_Sheet2.RowHeader.ColumnCount = 0
        Me.FpSpread2_Sheet2.ColumnHeader.Visible = False
        Me.FpSpread2_Sheet2.FrozenColumnCount = 4
        Me.FpSpread2_Sheet2.FrozenRowCount = 7
        Me.FpSpread2_Sheet2.Models = CType(resources.GetObject("FpSpread2_Sheet2.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        Me.FpSpread2_Sheet2.RowHeader.Visible = False
        Me.FpSpread2_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlKojin
        '
        Me.pnlKojin.Controls.Add(Me.lstJido)
        Me.pnlKojin.Controls.Add(Me.FpSpread1)
        Me.pnlKojin.Controls.Add(Me.Label5)
        Me.pnlKojin.Controls.Add(Me.Label9)
        Me.pnlKojin.Location = New System.Drawing.Point(0, 23)
        Me.pnlKojin.Name = "pnlKojin"
        Me.pnlKojin.Size = New System.Drawing.Size(874, 535)
        Me.pnlKojin.TabIndex = 1716
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(175, 490)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(367, 15)
        Me.Label5.TabIndex = 1498
        Me.Label5.Text = "前の児童に移動する = Shiftキー + スペースキー"
        '
        'pnlIchiran
        '
        Me.pnlIchiran.Controls.Add(Me.FpSpread2)
        Me.pnlIchiran.Location = New System.Drawing.Point(0, 23)
        Me.pnlIchiran.Name = "pnlIchiran"
        Me.pnlIchiran.Size = New System.Drawing.Size(874, 535)
        Me.pnlIchiran.TabIndex = 1716
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeValue = 1
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel1.Controls.Add(Me.Label3)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label2)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label1)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(212, 95)
        Me.ComHimaSubPanel1.TabIndex = 1
        Me.ComHimaSubPanel1.Title = "入力方法の説明"
        Me.ComHimaSubPanel1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.赤
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "「△」→Cキー"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "「×」→Xキー"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "「○」→Zキー"
        '
        'lblHaiten3
        '
        Me.lblHaiten3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHaiten3.Location = New System.Drawing.Point(175, 93)
        Me.lblHaiten3.Name = "lblHaiten3"
        Me.lblHaiten3.Size = New System.Drawing.Size(34, 20)
        Me.lblHaiten3.TabIndex = 3
        Me.lblHaiten3.Text = "50"
        Me.lblHaiten3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHaiten2
        '
        Me.lblHaiten2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHaiten2.Location = New System.Drawing.Point(175, 65)
        Me.lblHaiten2.Name = "lblHaiten2"
        Me.lblHaiten2.Size = New System.Drawing.Size(34, 20)
        Me.lblHaiten2.TabIndex = 2
        Me.lblHaiten2.Text = "50"
        Me.lblHaiten2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHaiten1
        '
        Me.lblHaiten1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHaiten1.Location = New System.Drawing.Point(175, 37)
        Me.lblHaiten1.Name = "lblHaiten1"
        Me.lblHaiten1.Size = New System.Drawing.Size(34, 20)
        Me.lblHaiten1.TabIndex = 1
        Me.lblHaiten1.Text = "100"
        Me.lblHaiten1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Orange
        Me.Label12.Location = New System.Drawing.Point(7, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 27)
        Me.Label12.TabIndex = 344
        Me.Label12.Text = "合計"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSouhaiten
        '
        Me.lblSouhaiten.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSouhaiten.ForeColor = System.Drawing.Color.Black
        Me.lblSouhaiten.Location = New System.Drawing.Point(163, 183)
        Me.lblSouhaiten.Name = "lblSouhaiten"
        Me.lblSouhaiten.Size = New System.Drawing.Size(42, 20)
        Me.lblSouhaiten.TabIndex = 345
        Me.lblSouhaiten.Text = "200"
        Me.lblSouhaiten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(146, 183)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 20)
        Me.Label13.TabIndex = 346
        Me.Label13.Text = "/"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSougoukei
        '
        Me.lblSougoukei.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSougoukei.ForeColor = System.Drawing.Color.Black
        Me.lblSougoukei.Location = New System.Drawing.Point(105, 183)
        Me.lblSougoukei.Name = "lblSougoukei"
        Me.lblSougoukei.Size = New System.Drawing.Size(42, 20)
        Me.lblSougoukei.TabIndex = 347
        Me.lblSougoukei.Text = "200"
        Me.lblSougoukei.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(167, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 15)
        Me.Label18.TabIndex = 348
        Me.Label18.Text = "/"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSlash2
        '
        Me.lblSlash2.AutoSize = True
        Me.lblSlash2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSlash2.ForeColor = System.Drawing.Color.Blue
        Me.lblSlash2.Location = New System.Drawing.Point(167, 68)
        Me.lblSlash2.Name = "lblSlash2"
        Me.lblSlash2.Size = New System.Drawing.Size(15, 15)
        Me.lblSlash2.TabIndex = 349
        Me.lblSlash2.Text = "/"
        Me.lblSlash2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSlash3
        '
        Me.lblSlash3.AutoSize = True
        Me.lblSlash3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSlash3.ForeColor = System.Drawing.Color.Blue
        Me.lblSlash3.Location = New System.Drawing.Point(167, 96)
        Me.lblSlash3.Name = "lblSlash3"
        Me.lblSlash3.Size = New System.Drawing.Size(15, 15)
        Me.lblSlash3.TabIndex = 350
        Me.lblSlash3.Text = "/"
        Me.lblSlash3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGoukei1
        '
        Me.lblGoukei1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGoukei1.Location = New System.Drawing.Point(135, 37)
        Me.lblGoukei1.Name = "lblGoukei1"
        Me.lblGoukei1.Size = New System.Drawing.Size(34, 20)
        Me.lblGoukei1.TabIndex = 351
        Me.lblGoukei1.Text = "100"
        Me.lblGoukei1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGoukei2
        '
        Me.lblGoukei2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGoukei2.Location = New System.Drawing.Point(135, 65)
        Me.lblGoukei2.Name = "lblGoukei2"
        Me.lblGoukei2.Size = New System.Drawing.Size(34, 20)
        Me.lblGoukei2.TabIndex = 352
        Me.lblGoukei2.Text = "50"
        Me.lblGoukei2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGoukei3
        '
        Me.lblGoukei3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGoukei3.Location = New System.Drawing.Point(135, 93)
        Me.lblGoukei3.Name = "lblGoukei3"
        Me.lblGoukei3.Size = New System.Drawing.Size(34, 20)
        Me.lblGoukei3.TabIndex = 353
        Me.lblGoukei3.Text = "50"
        Me.lblGoukei3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkInput1
        '
        Me.chkInput1.AutoSize = True
        Me.chkInput1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkInput1.Location = New System.Drawing.Point(9, 38)
        Me.chkInput1.Name = "chkInput1"
        Me.chkInput1.Size = New System.Drawing.Size(106, 19)
        Me.chkInput1.TabIndex = 0
        Me.chkInput1.Text = "話す・聞く"
        Me.chkInput1.UseVisualStyleBackColor = True
        '
        'chkInput2
        '
        Me.chkInput2.AutoSize = True
        Me.chkInput2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkInput2.Location = New System.Drawing.Point(9, 66)
        Me.chkInput2.Name = "chkInput2"
        Me.chkInput2.Size = New System.Drawing.Size(58, 19)
        Me.chkInput2.TabIndex = 1
        Me.chkInput2.Text = "読む"
        Me.chkInput2.UseVisualStyleBackColor = True
        '
        'chkInput3
        '
        Me.chkInput3.AutoSize = True
        Me.chkInput3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkInput3.Location = New System.Drawing.Point(9, 94)
        Me.chkInput3.Name = "chkInput3"
        Me.chkInput3.Size = New System.Drawing.Size(58, 19)
        Me.chkInput3.TabIndex = 2
        Me.chkInput3.Text = "aaaa"
        Me.chkInput3.UseVisualStyleBackColor = True
        '
        'lblHaiten4
        '
        Me.lblHaiten4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHaiten4.Location = New System.Drawing.Point(175, 121)
        Me.lblHaiten4.Name = "lblHaiten4"
        Me.lblHaiten4.Size = New System.Drawing.Size(34, 20)
        Me.lblHaiten4.TabIndex = 360
        Me.lblHaiten4.Text = "50"
        Me.lblHaiten4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'v
        '
        Me.v.AutoSize = True
        Me.v.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.v.ForeColor = System.Drawing.Color.Blue
        Me.v.Location = New System.Drawing.Point(165, 124)
        Me.v.Name = "v"
        Me.v.Size = New System.Drawing.Size(15, 15)
        Me.v.TabIndex = 361
        Me.v.Text = "/"
        Me.v.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGoukei4
        '
        Me.lblGoukei4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGoukei4.Location = New System.Drawing.Point(135, 121)
        Me.lblGoukei4.Name = "lblGoukei4"
        Me.lblGoukei4.Size = New System.Drawing.Size(34, 20)
        Me.lblGoukei4.TabIndex = 362
        Me.lblGoukei4.Text = "50"
        Me.lblGoukei4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkInput4
        '
        Me.chkInput4.AutoSize = True
        Me.chkInput4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkInput4.Location = New System.Drawing.Point(9, 122)
        Me.chkInput4.Name = "chkInput4"
        Me.chkInput4.Size = New System.Drawing.Size(15, 14)
        Me.chkInput4.TabIndex = 3
        Me.chkInput4.UseVisualStyleBackColor = True
        '
        'pnlKanten
        '
        Me.pnlKanten.BackColor = System.Drawing.Color.White
        Me.pnlKanten.Controls.Add(Me.Label4)
        Me.pnlKanten.Controls.Add(Me.chkInput5)
        Me.pnlKanten.Controls.Add(Me.chkInput4)
        Me.pnlKanten.Controls.Add(Me.lblHaiten5)
        Me.pnlKanten.Controls.Add(Me.lblHaiten4)
        Me.pnlKanten.Controls.Add(Me.lblSlash5)
        Me.pnlKanten.Controls.Add(Me.v)
        Me.pnlKanten.Controls.Add(Me.lblSougoukei)
        Me.pnlKanten.Controls.Add(Me.lblGoukei5)
        Me.pnlKanten.Controls.Add(Me.lblGoukei4)
        Me.pnlKanten.Controls.Add(Me.Label13)
        Me.pnlKanten.Controls.Add(Me.chkInput1)
        Me.pnlKanten.Controls.Add(Me.lblSouhaiten)
        Me.pnlKanten.Controls.Add(Me.lblGoukei1)
        Me.pnlKanten.Controls.Add(Me.Label12)
        Me.pnlKanten.Controls.Add(Me.Label18)
        Me.pnlKanten.Controls.Add(Me.lblHaiten1)
        Me.pnlKanten.Controls.Add(Me.chkInput2)
        Me.pnlKanten.Controls.Add(Me.chkInput3)
        Me.pnlKanten.Controls.Add(Me.lblSlash3)
        Me.pnlKanten.Controls.Add(Me.lblGoukei3)
        Me.pnlKanten.Controls.Add(Me.lblGoukei2)
        Me.pnlKanten.Controls.Add(Me.lblSlash2)
        Me.pnlKanten.Controls.Add(Me.lblHaiten3)
        Me.pnlKanten.Controls.Add(Me.lblHaiten2)
        Me.pnlKanten.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKanten.Location = New System.Drawing.Point(0, 104)
        Me.pnlKanten.Name = "pnlKanten"
        Me.pnlKanten.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKanten.Size = New System.Drawing.Size(212, 219)
        Me.pnlKanten.TabIndex = 3
        Me.pnlKanten.Title = "入力する観点"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Orange
        Me.Label4.Location = New System.Drawing.Point(6, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(199, 2)
        Me.Label4.TabIndex = 363
        '
        'chkInput5
        '
        Me.chkInput5.AutoSize = True
        Me.chkInput5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkInput5.Location = New System.Drawing.Point(9, 150)
        Me.chkInput5.Name = "chkInput5"
        Me.chkInput5.Size = New System.Drawing.Size(15, 14)
        Me.chkInput5.TabIndex = 3
        Me.chkInput5.UseVisualStyleBackColor = True
        '
        'lblHaiten5
        '
        Me.lblHaiten5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHaiten5.Location = New System.Drawing.Point(175, 149)
        Me.lblHaiten5.Name = "lblHaiten5"
        Me.lblHaiten5.Size = New System.Drawing.Size(34, 20)
        Me.lblHaiten5.TabIndex = 360
        Me.lblHaiten5.Text = "50"
        Me.lblHaiten5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSlash5
        '
        Me.lblSlash5.AutoSize = True
        Me.lblSlash5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSlash5.ForeColor = System.Drawing.Color.Blue
        Me.lblSlash5.Location = New System.Drawing.Point(165, 152)
        Me.lblSlash5.Name = "lblSlash5"
        Me.lblSlash5.Size = New System.Drawing.Size(15, 15)
        Me.lblSlash5.TabIndex = 361
        Me.lblSlash5.Text = "/"
        Me.lblSlash5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGoukei5
        '
        Me.lblGoukei5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGoukei5.Location = New System.Drawing.Point(135, 149)
        Me.lblGoukei5.Name = "lblGoukei5"
        Me.lblGoukei5.Size = New System.Drawing.Size(34, 20)
        Me.lblGoukei5.TabIndex = 362
        Me.lblGoukei5.Text = "50"
        Me.lblGoukei5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComHimaSubPanel3
        '
        Me.ComHimaSubPanel3.ArrangeValue = 1
        Me.ComHimaSubPanel3.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel3.Controls.Add(Me.chkStatus)
        Me.ComHimaSubPanel3.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel3.Location = New System.Drawing.Point(0, 331)
        Me.ComHimaSubPanel3.Name = "ComHimaSubPanel3"
        Me.ComHimaSubPanel3.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel3.Size = New System.Drawing.Size(212, 91)
        Me.ComHimaSubPanel3.TabIndex = 4
        Me.ComHimaSubPanel3.Title = "集計結果の反映"
        '
        'ComHimaSubPanel4
        '
        Me.ComHimaSubPanel4.ArrangeType = ComControl.ComHimaSubPanel.整列.縦
        Me.ComHimaSubPanel4.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel4.Controls.Add(Me.rdbDisp2)
        Me.ComHimaSubPanel4.Controls.Add(Me.rdbDisp1)
        Me.ComHimaSubPanel4.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel4.Location = New System.Drawing.Point(0, 431)
        Me.ComHimaSubPanel4.Name = "ComHimaSubPanel4"
        Me.ComHimaSubPanel4.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel4.Size = New System.Drawing.Size(212, 65)
        Me.ComHimaSubPanel4.TabIndex = 5
        Me.ComHimaSubPanel4.Title = "表示モード"
        '
        'rdbDisp2
        '
        Me.rdbDisp2.AutoSize = True
        Me.rdbDisp2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDisp2.Location = New System.Drawing.Point(103, 36)
        Me.rdbDisp2.Name = "rdbDisp2"
        Me.rdbDisp2.Size = New System.Drawing.Size(73, 19)
        Me.rdbDisp2.TabIndex = 0
        Me.rdbDisp2.TabStop = True
        Me.rdbDisp2.Text = "一覧表"
        Me.rdbDisp2.UseVisualStyleBackColor = True
        '
        'rdbDisp1
        '
        Me.rdbDisp1.AutoSize = True
        Me.rdbDisp1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDisp1.Location = New System.Drawing.Point(20, 36)
        Me.rdbDisp1.Name = "rdbDisp1"
        Me.rdbDisp1.Size = New System.Drawing.Size(73, 19)
        Me.rdbDisp1.TabIndex = 0
        Me.rdbDisp1.TabStop = True
        Me.rdbDisp1.Text = "個人別"
        Me.rdbDisp1.UseVisualStyleBackColor = True
        '
        'ComTokutenSyo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.EXCELボタン = False
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.標準
        Me.IsSubDialog = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.Name = "ComTokutenSyo"
        Me.Tag = ""
        Me.Title = "小設問入力"
        Me.UNDOREDO使用 = True
        Me.UNDOREDO児童リスト = Me.lstJido
        Me.UseMaximumButton = False
        Me.キャンセルボタン = True
        Me.テンキー使用 = True
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.なし
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.無し
        Me.学級コンボ使用 = False
        Me.学級情報使用 = False
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.閉じる
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.上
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
        CType(Me.FpSpread1_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKojin.ResumeLayout(False)
        Me.pnlKojin.PerformLayout()
        Me.pnlIchiran.ResumeLayout(False)
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.pnlKanten.ResumeLayout(False)
        Me.pnlKanten.PerformLayout()
        Me.ComHimaSubPanel3.ResumeLayout(False)
        Me.ComHimaSubPanel3.PerformLayout()
        Me.ComHimaSubPanel4.ResumeLayout(False)
        Me.ComHimaSubPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
