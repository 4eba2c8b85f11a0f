Partial Class F_TokutenS
    Inherits ComControl.ComHimaFormC

    'NOTE: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim InputMap4 As FarPoint.Win.Spread.InputMap
        Dim InputMap3 As FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim LineBorder1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder2 As FarPoint.Win.LineBorder
        Dim LineBorder3 As FarPoint.Win.LineBorder
        Dim LineBorder4 As FarPoint.Win.LineBorder
        Dim LineBorder5 As FarPoint.Win.LineBorder
        Dim LineBorder6 As FarPoint.Win.LineBorder
        Dim LineBorder7 As FarPoint.Win.LineBorder
        Dim LineBorder8 As FarPoint.Win.LineBorder
        Dim LineBorder9 As FarPoint.Win.LineBorder
        Dim LineBorder10 As FarPoint.Win.LineBorder
        Dim LineBorder11 As FarPoint.Win.LineBorder
        Dim LineBorder12 As FarPoint.Win.LineBorder
        Dim LineBorder13 As FarPoint.Win.LineBorder
        Dim LineBorder14 As FarPoint.Win.LineBorder
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        LineBorder2 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        LineBorder3 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        LineBorder4 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        LineBorder5 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        LineBorder6 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        LineBorder7 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        LineBorder8 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        ComplexBorder1 = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        DefaultScrollBarRenderer3 = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        DefaultScrollBarRenderer4 = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        LineBorder9 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        LineBorder10 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        LineBorder11 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        LineBorder12 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        LineBorder13 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        TextCellType11 = New FarPoint.Win.Spread.CellType.TextCellType
        LineBorder14 = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        ComplexBorder2 = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        TextCellType12 = New FarPoint.Win.Spread.CellType.TextCellType
        Me.FpSpread1 = New ComSpread.ComSpread
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.ComHimaSubPanel2 = New ComControl.ComHimaSubPanel
        Me.chkCursor = New ComControl.ComCheckBox
        Me.rdbCursor2 = New ComControl.ComRadioButton
        Me.rdbCursor1 = New ComControl.ComRadioButton
        Me.ComHimaSubPanel3 = New ComControl.ComHimaSubPanel
        Me.rdbOrder2 = New ComControl.ComRadioButton
        Me.rdbOrder1 = New ComControl.ComRadioButton
        Me.FpSpread2 = New ComSpread.ComSpread
        Me.FpSpread2_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.ComHimaSubPanel4 = New ComControl.ComHimaSubPanel
        Me.rdbKanten = New ComControl.ComRadioButton
        Me.rdbTangen = New ComControl.ComRadioButton
        Me.pnlGengo = New ComControl.ComHimaSubPanel
        Me.chkGengo = New ComControl.ComCheckBox
        Me.btnExcelRW = New ComControl.ComHimaButton
        InputMap4 = New FarPoint.Win.Spread.InputMap
        InputMap3 = New FarPoint.Win.Spread.InputMap
        InputMap2 = New FarPoint.Win.Spread.InputMap
        InputMap1 = New FarPoint.Win.Spread.InputMap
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
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.ComHimaSubPanel2.SuspendLayout()
        Me.ComHimaSubPanel3.SuspendLayout()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComHimaSubPanel4.SuspendLayout()
        Me.pnlGengo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.CausesValidation = False
        Me.pnlRight.Controls.Add(Me.btnExcelRW)
        Me.pnlRight.Controls.Add(Me.pnlGengo)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel4)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel3)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel1)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel2)
        '
        'btnTenkey
        '
        Me.btnTenkey.CausesValidation = False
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
        Me.pnlFill.Controls.Add(Me.FpSpread2)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(168, 7)
        '
        'pnlUndoRedo
        '
        Me.pnlUndoRedo.Location = New System.Drawing.Point(1043, 65)
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 　　　単元名"
        Me.FpSpread1.AllowUserToTouchZoom = False
        Me.FpSpread1.AllowUserZoom = False
        Me.FpSpread1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Separate
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = True
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EditingValidateFlg = True
        Me.FpSpread1.EditModePermanent = True
        Me.FpSpread1.EditModeReplace = True
        Me.FpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.標準動作
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.標準動作
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.標準動作
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.標準動作
        Me.FpSpread1.LeftKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpread1.Location = New System.Drawing.Point(3, 4)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.前
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread1.PasteFromExcel = True
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RightKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(868, 546)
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
        Me.FpSpread1.VerticalScrollBar.TabIndex = 7
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), "CustomSimpleActionNextLeft")
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), "CustomSimpleActionNextRight")
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        Me.FpSpread1.SetViewportLeftColumn(0, 0, 2)
        Me.FpSpread1.SetViewportTopRow(0, 0, 5)
        Me.FpSpread1.SetActiveViewport(0, -1, -1)
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        'データモデルの行数と列数を指定します。
        Me.FpSpread1_Sheet1.ColumnCount = 2
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.RowCount = 5
        '各セル、行および列の設定を行います。
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = LineBorder1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).CellType = TextCellType1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Black
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Value = "　　　単元名"
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = LineBorder2
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).CellType = TextCellType13
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.Blue
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Border = LineBorder3
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).CellType = TextCellType2
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.Color.Black
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Value = "　　　単元別配点"
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Border = LineBorder4
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).Border = LineBorder5
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).CellType = TextCellType3
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.Black
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).Value = "　　　観点"
        Me.FpSpread1_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(2, 1).Border = LineBorder6
        Me.FpSpread1_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(2, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(2, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).Border = LineBorder7
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).CellType = TextCellType4
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).ForeColor = System.Drawing.Color.Black
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).Value = "　　　配点"
        Me.FpSpread1_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(3, 1).Border = LineBorder8
        Me.FpSpread1_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Cells.Get(3, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(3, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).Border = ComplexBorder1
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).CellType = TextCellType5
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).Value = "学級平均　"
        Me.FpSpread1_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(4, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(4, 1).TabStop = False
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 30.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 110.0!
        Me.FpSpread1_Sheet1.FrozenColumnCount = 2
        Me.FpSpread1_Sheet1.FrozenRowCount = 5
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.Rows.Get(0).Height = 30.0!
        Me.FpSpread1_Sheet1.Rows.Get(2).Height = 80.0!
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeValue = 2
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel1.Controls.Add(Me.Label69)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label70)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(212, 74)
        Me.ComHimaSubPanel1.TabIndex = 7
        Me.ComHimaSubPanel1.Title = "入力方法の説明"
        Me.ComHimaSubPanel1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.水
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label69.Location = New System.Drawing.Point(20, 51)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(161, 13)
        Me.Label69.TabIndex = 1
        Me.Label69.Text = "「満点」→スペースキー"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label70.Location = New System.Drawing.Point(20, 36)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(175, 13)
        Me.Label70.TabIndex = 0
        Me.Label70.Text = "「欠席」→ダブルクリック"
        '
        'ComHimaSubPanel2
        '
        Me.ComHimaSubPanel2.ArrangeType = ComControl.ComHimaSubPanel.整列.縦
        Me.ComHimaSubPanel2.ArrangeValue = 2
        Me.ComHimaSubPanel2.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel2.Controls.Add(Me.chkCursor)
        Me.ComHimaSubPanel2.Controls.Add(Me.rdbCursor2)
        Me.ComHimaSubPanel2.Controls.Add(Me.rdbCursor1)
        Me.ComHimaSubPanel2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel2.Location = New System.Drawing.Point(0, 159)
        Me.ComHimaSubPanel2.Name = "ComHimaSubPanel2"
        Me.ComHimaSubPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel2.Size = New System.Drawing.Size(212, 88)
        Me.ComHimaSubPanel2.TabIndex = 0
        Me.ComHimaSubPanel2.Title = "カーソルの方向"
        '
        'chkCursor
        '
        Me.chkCursor.AutoSize = True
        Me.chkCursor.CausesValidation = False
        Me.chkCursor.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.chkCursor.Location = New System.Drawing.Point(20, 61)
        Me.chkCursor.MoveType = ComControl.ComCheckBox.遷移タイプ.TabStop
        Me.chkCursor.Name = "chkCursor"
        Me.chkCursor.Size = New System.Drawing.Size(152, 18)
        Me.chkCursor.TabIndex = 2
        Me.chkCursor.Text = "１単元内で折り返す"
        Me.chkCursor.UseVisualStyleBackColor = True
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
        'ComHimaSubPanel3
        '
        Me.ComHimaSubPanel3.ArrangeType = ComControl.ComHimaSubPanel.整列.縦
        Me.ComHimaSubPanel3.ArrangeValue = 2
        Me.ComHimaSubPanel3.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel3.Controls.Add(Me.rdbOrder2)
        Me.ComHimaSubPanel3.Controls.Add(Me.rdbOrder1)
        Me.ComHimaSubPanel3.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel3.Location = New System.Drawing.Point(0, 257)
        Me.ComHimaSubPanel3.Name = "ComHimaSubPanel3"
        Me.ComHimaSubPanel3.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel3.Size = New System.Drawing.Size(212, 65)
        Me.ComHimaSubPanel3.TabIndex = 1
        Me.ComHimaSubPanel3.Title = "観点の表示順"
        '
        'rdbOrder2
        '
        Me.rdbOrder2.AutoSize = True
        Me.rdbOrder2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbOrder2.Location = New System.Drawing.Point(119, 36)
        Me.rdbOrder2.Name = "rdbOrder2"
        Me.rdbOrder2.Size = New System.Drawing.Size(73, 19)
        Me.rdbOrder2.TabIndex = 1
        Me.rdbOrder2.Text = "要録順"
        Me.rdbOrder2.UseVisualStyleBackColor = True
        '
        'rdbOrder1
        '
        Me.rdbOrder1.AutoSize = True
        Me.rdbOrder1.Checked = True
        Me.rdbOrder1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbOrder1.Location = New System.Drawing.Point(20, 36)
        Me.rdbOrder1.Name = "rdbOrder1"
        Me.rdbOrder1.Size = New System.Drawing.Size(89, 19)
        Me.rdbOrder1.TabIndex = 0
        Me.rdbOrder1.TabStop = True
        Me.rdbOrder1.Text = "テスト順"
        Me.rdbOrder1.UseVisualStyleBackColor = True
        '
        'FpSpread2
        '
        Me.FpSpread2.AccessibleDescription = "FpSpread2, Sheet1, Row 0, Column 0, 観点　　　　　"
        Me.FpSpread2.AllowUserToTouchZoom = False
        Me.FpSpread2.AllowUserZoom = False
        Me.FpSpread2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FpSpread2.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread2.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Separate
        Me.FpSpread2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread2.CellModified = False
        Me.FpSpread2.ClipboardPasteFlg = True
        Me.FpSpread2.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread2.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpread2.EditCell = Nothing
        Me.FpSpread2.EditingValidateFlg = True
        Me.FpSpread2.EditModePermanent = True
        Me.FpSpread2.EditModeReplace = True
        Me.FpSpread2.EnterKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpread2.EnterMove = True
        Me.FpSpread2.ExcelPaste = False
        Me.FpSpread2.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.標準動作
        Me.FpSpread2.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.標準動作
        Me.FpSpread2.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread2.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread2.HorizontalScrollBar.Name = ""
        Me.FpSpread2.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.FpSpread2.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread2.LastExecActionH = ComSpread.ComSpread.最終セルアクション.標準動作
        Me.FpSpread2.LastExecActionV = ComSpread.ComSpread.最終セルアクション.標準動作
        Me.FpSpread2.LeftKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpread2.Location = New System.Drawing.Point(3, 4)
        Me.FpSpread2.MoveCellAction = ComSpread.ComSpread.カーソル方向.前
        Me.FpSpread2.Name = "FpSpread2"
        Me.FpSpread2.PairSpread = Nothing
        Me.FpSpread2.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread2.PasteFromExcel = True
        Me.FpSpread2.PasteNextSpread = Nothing
        Me.FpSpread2.RetainSelectionBlock = False
        Me.FpSpread2.RightKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpread2.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread2.ScrollBarControl = True
        Me.FpSpread2.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread2.SetContextMenu = True
        Me.FpSpread2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread2_Sheet1})
        Me.FpSpread2.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpread2.ShowGrippersInEditingStatus = False
        Me.FpSpread2.Size = New System.Drawing.Size(868, 546)
        Me.FpSpread2.SubjectWordWrapEndRow = Nothing
        Me.FpSpread2.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread2.SubjectWordWrapStaRow = Nothing
        Me.FpSpread2.TabIndex = 49
        Me.FpSpread2.TabKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpread2.TangenWordWrapEndColumn = Nothing
        Me.FpSpread2.TangenWordWrapStaColumn = Nothing
        Me.FpSpread2.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpread2.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread2.VerticalScrollBar.Name = ""
        Me.FpSpread2.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.FpSpread2.VerticalScrollBar.TabIndex = 9
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), "CustomSimpleActionNextLeft")
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), "CustomSimpleActionNextRight")
        Me.FpSpread2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        Me.FpSpread2.SetViewportLeftColumn(0, 0, 2)
        Me.FpSpread2.SetViewportTopRow(0, 0, 4)
        Me.FpSpread2.SetActiveViewport(0, -1, -1)
        '
        'FpSpread2_Sheet1
        '
        Me.FpSpread2_Sheet1.Reset()
        Me.FpSpread2_Sheet1.SheetName = "Sheet1"
        Me.FpSpread2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        'データモデルの行数と列数を指定します。
        Me.FpSpread2_Sheet1.ColumnCount = 2
        Me.FpSpread2_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread2_Sheet1.RowCount = 4
        '各セル、行および列の設定を行います。
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).Border = LineBorder9
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).CellType = TextCellType6
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Black
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).Value = "観点　　　　　"
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread2_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread2_Sheet1.Cells.Get(0, 1).Border = LineBorder10
        Me.FpSpread2_Sheet1.Cells.Get(0, 1).CellType = TextCellType7
        Me.FpSpread2_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread2_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.Blue
        Me.FpSpread2_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread2_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread2_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread2_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).Border = LineBorder11
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).CellType = TextCellType8
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).ColumnSpan = 2
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.Color.Black
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).Value = "単元名　　　　"
        Me.FpSpread2_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread2_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread2_Sheet1.Cells.Get(1, 1).Border = LineBorder12
        Me.FpSpread2_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread2_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread2_Sheet1.Cells.Get(1, 1).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(1, 1).TabStop = False
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).Border = LineBorder13
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).CellType = TextCellType11
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).ColumnSpan = 2
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.Black
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).Value = "配点　　　　　"
        Me.FpSpread2_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread2_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread2_Sheet1.Cells.Get(2, 1).Border = LineBorder14
        Me.FpSpread2_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread2_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread2_Sheet1.Cells.Get(2, 1).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(2, 1).TabStop = False
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).Border = ComplexBorder2
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).CellType = TextCellType12
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).ColumnSpan = 2
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).TabStop = False
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).Value = "学級平均　　　"
        Me.FpSpread2_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread2_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread2_Sheet1.Cells.Get(3, 1).Locked = True
        Me.FpSpread2_Sheet1.Cells.Get(3, 1).TabStop = False
        Me.FpSpread2_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread2_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread2_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread2_Sheet1.Columns.Get(1).Width = 106.0!
        Me.FpSpread2_Sheet1.FrozenColumnCount = 2
        Me.FpSpread2_Sheet1.FrozenRowCount = 4
        Me.FpSpread2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread2_Sheet1.RowHeader.Visible = False
        Me.FpSpread2_Sheet1.Rows.Get(0).Height = 18.0!
        Me.FpSpread2_Sheet1.Rows.Get(1).Height = 102.0!
        Me.FpSpread2_Sheet1.Rows.Get(2).Height = 18.0!
        Me.FpSpread2_Sheet1.Rows.Get(3).Height = 18.0!
        Me.FpSpread2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ComHimaSubPanel4
        '
        Me.ComHimaSubPanel4.ArrangeType = ComControl.ComHimaSubPanel.整列.縦
        Me.ComHimaSubPanel4.ArrangeValue = 2
        Me.ComHimaSubPanel4.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel4.Controls.Add(Me.rdbKanten)
        Me.ComHimaSubPanel4.Controls.Add(Me.rdbTangen)
        Me.ComHimaSubPanel4.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel4.Location = New System.Drawing.Point(0, 84)
        Me.ComHimaSubPanel4.Name = "ComHimaSubPanel4"
        Me.ComHimaSubPanel4.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel4.Size = New System.Drawing.Size(212, 65)
        Me.ComHimaSubPanel4.TabIndex = 9
        Me.ComHimaSubPanel4.Title = "入力形式の切り替え"
        '
        'rdbKanten
        '
        Me.rdbKanten.AutoSize = True
        Me.rdbKanten.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbKanten.Location = New System.Drawing.Point(119, 36)
        Me.rdbKanten.Name = "rdbKanten"
        Me.rdbKanten.Size = New System.Drawing.Size(73, 19)
        Me.rdbKanten.TabIndex = 1
        Me.rdbKanten.Text = "観点別"
        Me.rdbKanten.UseVisualStyleBackColor = True
        '
        'rdbTangen
        '
        Me.rdbTangen.AutoSize = True
        Me.rdbTangen.Checked = True
        Me.rdbTangen.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbTangen.Location = New System.Drawing.Point(20, 36)
        Me.rdbTangen.Name = "rdbTangen"
        Me.rdbTangen.Size = New System.Drawing.Size(73, 19)
        Me.rdbTangen.TabIndex = 0
        Me.rdbTangen.TabStop = True
        Me.rdbTangen.Text = "単元別"
        Me.rdbTangen.UseVisualStyleBackColor = True
        '
        'pnlGengo
        '
        Me.pnlGengo.ArrangeValue = 2
        Me.pnlGengo.BackColor = System.Drawing.Color.White
        Me.pnlGengo.Controls.Add(Me.chkGengo)
        Me.pnlGengo.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlGengo.Location = New System.Drawing.Point(0, 332)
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
        Me.chkGengo.MoveType = ComControl.ComCheckBox.遷移タイプ.TabStop
        Me.chkGengo.Name = "chkGengo"
        Me.chkGengo.Size = New System.Drawing.Size(156, 28)
        Me.chkGengo.TabIndex = 0
        Me.chkGengo.Text = "[漢字]と[言葉]に分けて" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力する"
        Me.chkGengo.UseVisualStyleBackColor = True
        '
        'btnExcelRW
        '
        Me.btnExcelRW.BackColor = System.Drawing.Color.Transparent
        Me.btnExcelRW.Caption = " Excel持出・読込"
        Me.btnExcelRW.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExcelRW.ForeColor = System.Drawing.Color.White
        Me.btnExcelRW.ImageName = "B_blue"
        Me.btnExcelRW.Location = New System.Drawing.Point(16, 417)
        Me.btnExcelRW.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.btnExcelRW.Name = "btnExcelRW"
        Me.btnExcelRW.Size = New System.Drawing.Size(185, 33)
        Me.btnExcelRW.TabIndex = 11
        '
        'F_TokutenS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 689)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.Form
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.TestKey
        Me.Name = "F_TokutenS"
        Me.SubTitle = "【集計表入力】"
        Me.Tag = ""
        Me.Title = "単元テスト"
        Me.UNDOREDO使用 = True
        Me.テンキー使用 = True
        Me.全校年度コンボ使用 = False
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.メニュー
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
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.ComHimaSubPanel2.ResumeLayout(False)
        Me.ComHimaSubPanel2.PerformLayout()
        Me.ComHimaSubPanel3.ResumeLayout(False)
        Me.ComHimaSubPanel3.PerformLayout()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComHimaSubPanel4.ResumeLayout(False)
        Me.ComHimaSubPanel4.PerformLayout()
        Me.pnlGengo.ResumeLayout(False)
        Me.pnlGengo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
