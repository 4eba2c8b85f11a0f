Partial Class F_AyumiSeikatsuL
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim InputMap3 As FarPoint.Win.Spread.InputMap
        Dim InputMap5 As FarPoint.Win.Spread.InputMap
        Dim InputMap4 As FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim InputMap6 As FarPoint.Win.Spread.InputMap
        Dim LineBorder20 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder21 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder22 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder23 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder24 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder25 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder26 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder27 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder19 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim LineBorder10 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder11 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder12 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder13 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder14 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder15 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder16 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder17 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder18 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim DefaultScrollBarRenderer5 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer6 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim Culture2 As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim LineBorder2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder28 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder29 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder30 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder31 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder32 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder4 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder33 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder34 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.FpSpreadGak = New ComSpread.ComSpread()
        Me.FpSpreadGak_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpreadR = New ComSpread.ComSpread()
        Me.FpSpreadR_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpreadD = New ComSpread.ComSpread()
        Me.FpSpreadD_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlSum = New System.Windows.Forms.Panel()
        Me.ComHimaSubPanel2 = New ComControl.ComHimaSubPanel()
        Me.rdbDisp2 = New ComControl.ComRadioButton()
        Me.rdbDisp1 = New ComControl.ComRadioButton()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.rdbCursor2 = New ComControl.ComRadioButton()
        Me.rdbCursor1 = New ComControl.ComRadioButton()
        Me.btnClear = New ComControl.ComHimaButton()
        Me.btnPasteHyoka = New ComControl.ComHimaButton()
        Me.btnAllInput = New ComControl.ComHimaButton()
        Me.ComHimaSubPanel3 = New ComControl.ComHimaSubPanel()
        Me.lblSeiInput = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSeiInput3 = New System.Windows.Forms.Label()
        Me.lblSeiInput2 = New System.Windows.Forms.Label()
        Me.lblSeiInput1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlNenkan = New ComControl.ComHimaSubPanel()
        Me.rdbNenkan2 = New ComControl.ComRadioButton()
        Me.rdbNenkan1 = New ComControl.ComRadioButton()
        Me.pnlGaki = New ComControl.ComHimaSubPanel()
        Me.rdbGakiAll = New ComControl.ComRadioButton()
        Me.rdbGakiNow = New ComControl.ComRadioButton()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        InputMap3 = New FarPoint.Win.Spread.InputMap()
        InputMap5 = New FarPoint.Win.Spread.InputMap()
        InputMap4 = New FarPoint.Win.Spread.InputMap()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
        InputMap6 = New FarPoint.Win.Spread.InputMap()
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
        CType(Me.FpSpreadGak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadGak_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadR_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadD_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComHimaSubPanel2.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.ComHimaSubPanel3.SuspendLayout()
        Me.pnlNenkan.SuspendLayout()
        Me.pnlGaki.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.pnlGaki)
        Me.pnlRight.Controls.Add(Me.pnlNenkan)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel3)
        Me.pnlRight.Controls.Add(Me.btnAllInput)
        Me.pnlRight.Controls.Add(Me.btnPasteHyoka)
        Me.pnlRight.Controls.Add(Me.btnClear)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel1)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel2)
        '
        'btnTenkey
        '
        Me.btnTenkey.MoveType = ComControl.ComHimaButton.遷移タイプ.遷移なし
        '
        'btnClose
        '
        Me.btnClose.MoveType = ComControl.ComHimaButton.遷移タイプ.遷移なし
        '
        'btnCancel
        '
        Me.btnCancel.ImageName = "登録して戻る"
        Me.btnCancel.Location = New System.Drawing.Point(850, 12)
        Me.btnCancel.MoveType = ComControl.ComHimaButton.遷移タイプ.遷移なし
        Me.btnCancel.Size = New System.Drawing.Size(139, 33)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.pnlSum)
        Me.pnlFill.Controls.Add(Me.FpSpreadD)
        Me.pnlFill.Controls.Add(Me.FpSpreadR)
        Me.pnlFill.Controls.Add(Me.FpSpreadGak)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(168, 7)
        '
        'btnExcel
        '
        Me.btnExcel.MoveType = ComControl.ComHimaButton.遷移タイプ.遷移なし
        '
        'btnPrint
        '
        Me.btnPrint.MoveType = ComControl.ComHimaButton.遷移タイプ.遷移なし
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
        'FpSpreadGak
        '
        Me.FpSpreadGak.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.FpSpreadGak.AllowUserToTouchZoom = False
        Me.FpSpreadGak.AllowUserZoom = False
        Me.FpSpreadGak.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FpSpreadGak.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadGak.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadGak.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadGak.CellModified = False
        Me.FpSpreadGak.ClipboardPasteFlg = True
        Me.FpSpreadGak.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadGak.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadGak.EditCell = Nothing
        Me.FpSpreadGak.EditModePermanent = True
        Me.FpSpreadGak.EditModeReplace = True
        Me.FpSpreadGak.EnterKeyAction = ComSpread.ComSpread.移動方向.設定方向
        Me.FpSpreadGak.EnterMove = True
        Me.FpSpreadGak.ExcelPaste = False
        Me.FpSpreadGak.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.入力行コピー
        Me.FpSpreadGak.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.入力行コピー
        Me.FpSpreadGak.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadGak.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadGak.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadGak.HorizontalScrollBar.Name = ""
        Me.FpSpreadGak.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpreadGak.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadGak.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpreadGak.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak.LastExecActionH = ComSpread.ComSpread.最終セルアクション.行追加なし
        Me.FpSpreadGak.LastExecActionV = ComSpread.ComSpread.最終セルアクション.行追加なし
        Me.FpSpreadGak.LeftKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadGak.Location = New System.Drawing.Point(3, 3)
        Me.FpSpreadGak.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpreadGak.Name = "FpSpreadGak"
        Me.FpSpreadGak.PairSpread = Nothing
        Me.FpSpreadGak.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadGak.PasteFromExcel = True
        Me.FpSpreadGak.PasteNextSpread = Nothing
        Me.FpSpreadGak.PasteValidateFlg = True
        Me.FpSpreadGak.RetainSelectionBlock = False
        Me.FpSpreadGak.RightKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadGak.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadGak.ScrollBarControl = True
        Me.FpSpreadGak.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadGak.SetContextMenu = True
        Me.FpSpreadGak.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadGak_Sheet1})
        Me.FpSpreadGak.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadGak.ShowGrippersInEditingStatus = False
        Me.FpSpreadGak.Size = New System.Drawing.Size(790, 473)
        Me.FpSpreadGak.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadGak.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadGak.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadGak.TabIndex = 0
        Me.FpSpreadGak.TabKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadGak.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadGak.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadGak.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpreadGak.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadGak.VerticalScrollBar.Name = ""
        Me.FpSpreadGak.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpreadGak.VerticalScrollBar.TabIndex = 3
        Me.FpSpreadGak.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadGak.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), "CustomSimpleActionNextRight")
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), "CustomSimpleActionNextLeft")
        Me.FpSpreadGak.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        Me.FpSpreadGak.SetViewportLeftColumn(0, 0, 3)
        Me.FpSpreadGak.SetViewportTopRow(0, 0, 3)
        Me.FpSpreadGak.SetActiveViewport(0, -1, -1)
        '
        'FpSpreadGak_Sheet1
        '
        Me.FpSpreadGak_Sheet1.Reset()
        Me.FpSpreadGak_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadGak_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadGak_Sheet1.ColumnCount = 3
        Me.FpSpreadGak_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadGak_Sheet1.RowCount = 3
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).Border = LineBorder20
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).ColumnSpan = 3
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).RowSpan = 3
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Lavender
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).Border = LineBorder21
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.Lavender
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).Border = LineBorder22
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.Lavender
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).Border = LineBorder23
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.Lavender
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).Border = LineBorder24
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.Lavender
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).Border = LineBorder25
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.Lavender
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).Border = LineBorder26
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.Lavender
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).Border = LineBorder27
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.Lavender
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).Border = LineBorder19
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadGak_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadGak_Sheet1.Columns.Get(0).Width = 20.0!
        Me.FpSpreadGak_Sheet1.Columns.Get(1).Width = 20.0!
        Me.FpSpreadGak_Sheet1.Columns.Get(2).Width = 100.0!
        Me.FpSpreadGak_Sheet1.FrozenColumnCount = 3
        Me.FpSpreadGak_Sheet1.FrozenRowCount = 3
        Me.FpSpreadGak_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadGak_Sheet1.RowHeader.Visible = False
        Me.FpSpreadGak_Sheet1.Rows.Get(2).Height = 100.0!
        Me.FpSpreadGak_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpreadR
        '
        Me.FpSpreadR.AccessibleDescription = "FpSpreadR, Sheet1, Row 0, Column 0, "
        Me.FpSpreadR.AllowUserToTouchZoom = False
        Me.FpSpreadR.AllowUserZoom = False
        Me.FpSpreadR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FpSpreadR.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadR.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadR.CellModified = False
        Me.FpSpreadR.ClipboardPasteFlg = True
        Me.FpSpreadR.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadR.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadR.EditCell = Nothing
        Me.FpSpreadR.EditModePermanent = True
        Me.FpSpreadR.EditModeReplace = True
        Me.FpSpreadR.EnterKeyAction = ComSpread.ComSpread.移動方向.設定方向
        Me.FpSpreadR.EnterMove = True
        Me.FpSpreadR.ExcelPaste = False
        Me.FpSpreadR.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.入力行コピー
        Me.FpSpreadR.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.入力行コピー
        Me.FpSpreadR.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadR.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadR.HorizontalScrollBar.Name = ""
        Me.FpSpreadR.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.FpSpreadR.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadR.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpreadR.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR.LastExecActionH = ComSpread.ComSpread.最終セルアクション.行追加なし
        Me.FpSpreadR.LastExecActionV = ComSpread.ComSpread.最終セルアクション.行追加なし
        Me.FpSpreadR.Location = New System.Drawing.Point(792, 3)
        Me.FpSpreadR.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpreadR.Name = "FpSpreadR"
        Me.FpSpreadR.PairSpread = Nothing
        Me.FpSpreadR.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadR.PasteFromExcel = True
        Me.FpSpreadR.PasteNextSpread = Nothing
        Me.FpSpreadR.RetainSelectionBlock = False
        Me.FpSpreadR.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadR.ScrollBarControl = True
        Me.FpSpreadR.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadR.SetContextMenu = True
        Me.FpSpreadR.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadR_Sheet1})
        Me.FpSpreadR.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadR.ShowGrippersInEditingStatus = False
        Me.FpSpreadR.Size = New System.Drawing.Size(79, 473)
        Me.FpSpreadR.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadR.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadR.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadR.TabIndex = 1
        Me.FpSpreadR.TabKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadR.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadR.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadR.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpreadR.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadR.VerticalScrollBar.Name = ""
        Me.FpSpreadR.VerticalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.FpSpreadR.VerticalScrollBar.TabIndex = 3
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadR.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap5)
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadR.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        Me.FpSpreadR.SetViewportTopRow(0, 0, 3)
        Me.FpSpreadR.SetActiveViewport(0, -1, 0)
        '
        'FpSpreadR_Sheet1
        '
        Me.FpSpreadR_Sheet1.Reset()
        Me.FpSpreadR_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadR_Sheet1.ColumnCount = 3
        Me.FpSpreadR_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadR_Sheet1.RowCount = 3
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).Border = LineBorder10
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(0, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).RowSpan = 3
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).Border = LineBorder11
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(0, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).RowSpan = 3
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).Border = LineBorder12
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(0, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).RowSpan = 3
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).Border = LineBorder13
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).Border = LineBorder14
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(1, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).Border = LineBorder15
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(1, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).Border = LineBorder16
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(2, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).Border = LineBorder17
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(2, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).Border = LineBorder18
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(2, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadR_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadR_Sheet1.Columns.Get(0).Width = 20.0!
        Me.FpSpreadR_Sheet1.Columns.Get(1).Width = 20.0!
        Me.FpSpreadR_Sheet1.Columns.Get(2).Width = 20.0!
        Me.FpSpreadR_Sheet1.FrozenRowCount = 3
        Me.FpSpreadR_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadR_Sheet1.RowHeader.Visible = False
        Me.FpSpreadR_Sheet1.Rows.Get(2).Height = 100.0!
        Me.FpSpreadR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpreadD
        '
        Me.FpSpreadD.AccessibleDescription = "FpSpreadD, Sheet1, Row 0, Column 0, "
        Me.FpSpreadD.AllowUserToTouchZoom = False
        Me.FpSpreadD.AllowUserZoom = False
        Me.FpSpreadD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FpSpreadD.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadD.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadD.CellModified = False
        Me.FpSpreadD.ClipboardPasteFlg = True
        Me.FpSpreadD.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadD.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadD.EditCell = Nothing
        Me.FpSpreadD.EditModePermanent = True
        Me.FpSpreadD.EditModeReplace = True
        Me.FpSpreadD.EnterKeyAction = ComSpread.ComSpread.移動方向.設定方向
        Me.FpSpreadD.EnterMove = True
        Me.FpSpreadD.ExcelPaste = False
        Me.FpSpreadD.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.入力行コピー
        Me.FpSpreadD.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.入力行コピー
        Me.FpSpreadD.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadD.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadD.HorizontalScrollBar.Name = ""
        Me.FpSpreadD.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer5
        Me.FpSpreadD.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadD.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD.LastExecActionH = ComSpread.ComSpread.最終セルアクション.行追加なし
        Me.FpSpreadD.LastExecActionV = ComSpread.ComSpread.最終セルアクション.行追加なし
        Me.FpSpreadD.Location = New System.Drawing.Point(3, 475)
        Me.FpSpreadD.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpreadD.Name = "FpSpreadD"
        Me.FpSpreadD.PairSpread = Nothing
        Me.FpSpreadD.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadD.PasteFromExcel = True
        Me.FpSpreadD.PasteNextSpread = Nothing
        Me.FpSpreadD.RetainSelectionBlock = False
        Me.FpSpreadD.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadD.ScrollBarControl = True
        Me.FpSpreadD.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadD.SetContextMenu = True
        Me.FpSpreadD.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadD_Sheet1})
        Me.FpSpreadD.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadD.ShowGrippersInEditingStatus = False
        Me.FpSpreadD.Size = New System.Drawing.Size(790, 79)
        Me.FpSpreadD.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadD.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadD.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadD.TabIndex = 2
        Me.FpSpreadD.TabKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadD.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadD.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadD.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpreadD.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadD.VerticalScrollBar.Name = ""
        Me.FpSpreadD.VerticalScrollBar.Renderer = DefaultScrollBarRenderer6
        Me.FpSpreadD.VerticalScrollBar.TabIndex = 3
        Me.FpSpreadD.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadD.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadD.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap6)
        Me.FpSpreadD.SetViewportLeftColumn(0, 0, 3)
        Me.FpSpreadD.SetActiveViewport(0, 0, -1)
        '
        'FpSpreadD_Sheet1
        '
        Me.FpSpreadD_Sheet1.Reset()
        Me.FpSpreadD_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadD_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadD_Sheet1.ColumnCount = 3
        Me.FpSpreadD_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadD_Sheet1.RowCount = 3
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).Border = LineBorder2
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).ColumnSpan = 3
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(0, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).Border = LineBorder28
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(0, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).Border = LineBorder29
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).Border = LineBorder30
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).ColumnSpan = 3
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).Border = LineBorder31
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(1, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).Border = LineBorder32
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(1, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).Border = LineBorder4
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).ColumnSpan = 3
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(2, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).Border = LineBorder33
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(2, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).Border = LineBorder34
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).ParseFormatInfo = CType(Culture2.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(2, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadD_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadD_Sheet1.Columns.Get(0).Width = 20.0!
        Me.FpSpreadD_Sheet1.Columns.Get(1).Width = 20.0!
        Me.FpSpreadD_Sheet1.Columns.Get(2).Width = 100.0!
        Me.FpSpreadD_Sheet1.FrozenColumnCount = 3
        Me.FpSpreadD_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadD_Sheet1.RowHeader.Visible = False
        Me.FpSpreadD_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlSum
        '
        Me.pnlSum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSum.BackColor = System.Drawing.Color.White
        Me.pnlSum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSum.Location = New System.Drawing.Point(792, 475)
        Me.pnlSum.Name = "pnlSum"
        Me.pnlSum.Size = New System.Drawing.Size(79, 79)
        Me.pnlSum.TabIndex = 1500
        '
        'ComHimaSubPanel2
        '
        Me.ComHimaSubPanel2.ArrangeType = ComControl.ComHimaSubPanel.整列.左上
        Me.ComHimaSubPanel2.ArrangeValue = 2
        Me.ComHimaSubPanel2.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel2.Controls.Add(Me.rdbDisp2)
        Me.ComHimaSubPanel2.Controls.Add(Me.rdbDisp1)
        Me.ComHimaSubPanel2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel2.Location = New System.Drawing.Point(0, 160)
        Me.ComHimaSubPanel2.Name = "ComHimaSubPanel2"
        Me.ComHimaSubPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel2.Size = New System.Drawing.Size(212, 65)
        Me.ComHimaSubPanel2.TabIndex = 0
        Me.ComHimaSubPanel2.Title = "評価項目の位置"
        '
        'rdbDisp2
        '
        Me.rdbDisp2.AutoSize = True
        Me.rdbDisp2.CausesValidation = False
        Me.rdbDisp2.Checked = True
        Me.rdbDisp2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDisp2.Location = New System.Drawing.Point(87, 36)
        Me.rdbDisp2.Name = "rdbDisp2"
        Me.rdbDisp2.Size = New System.Drawing.Size(57, 19)
        Me.rdbDisp2.TabIndex = 1
        Me.rdbDisp2.TabStop = True
        Me.rdbDisp2.Text = "上側"
        Me.rdbDisp2.UseVisualStyleBackColor = True
        '
        'rdbDisp1
        '
        Me.rdbDisp1.AutoSize = True
        Me.rdbDisp1.CausesValidation = False
        Me.rdbDisp1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDisp1.Location = New System.Drawing.Point(20, 36)
        Me.rdbDisp1.Name = "rdbDisp1"
        Me.rdbDisp1.Size = New System.Drawing.Size(57, 19)
        Me.rdbDisp1.TabIndex = 0
        Me.rdbDisp1.Text = "左側"
        Me.rdbDisp1.UseVisualStyleBackColor = True
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeType = ComControl.ComHimaSubPanel.整列.左上
        Me.ComHimaSubPanel1.ArrangeValue = 2
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel1.Controls.Add(Me.rdbCursor2)
        Me.ComHimaSubPanel1.Controls.Add(Me.rdbCursor1)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(0, 235)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(212, 65)
        Me.ComHimaSubPanel1.TabIndex = 1
        Me.ComHimaSubPanel1.Title = "カーソルの方向"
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
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.ImageName = "クリア"
        Me.btnClear.Location = New System.Drawing.Point(14, 404)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(185, 33)
        Me.btnClear.TabIndex = 4
        '
        'btnPasteHyoka
        '
        Me.btnPasteHyoka.BackColor = System.Drawing.Color.Transparent
        Me.btnPasteHyoka.ImageName = "B_年間評価の貼り付け"
        Me.btnPasteHyoka.Location = New System.Drawing.Point(14, 447)
        Me.btnPasteHyoka.Name = "btnPasteHyoka"
        Me.btnPasteHyoka.Size = New System.Drawing.Size(185, 33)
        Me.btnPasteHyoka.TabIndex = 1964
        '
        'btnAllInput
        '
        Me.btnAllInput.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInput.ImageName = "B_一括入力"
        Me.btnAllInput.Location = New System.Drawing.Point(14, 490)
        Me.btnAllInput.Name = "btnAllInput"
        Me.btnAllInput.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInput.TabIndex = 1965
        '
        'ComHimaSubPanel3
        '
        Me.ComHimaSubPanel3.ArrangeValue = 2
        Me.ComHimaSubPanel3.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel3.Controls.Add(Me.lblSeiInput)
        Me.ComHimaSubPanel3.Controls.Add(Me.Label1)
        Me.ComHimaSubPanel3.Controls.Add(Me.lblSeiInput3)
        Me.ComHimaSubPanel3.Controls.Add(Me.lblSeiInput2)
        Me.ComHimaSubPanel3.Controls.Add(Me.lblSeiInput1)
        Me.ComHimaSubPanel3.Controls.Add(Me.Label2)
        Me.ComHimaSubPanel3.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel3.Location = New System.Drawing.Point(0, 0)
        Me.ComHimaSubPanel3.Name = "ComHimaSubPanel3"
        Me.ComHimaSubPanel3.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel3.Size = New System.Drawing.Size(212, 150)
        Me.ComHimaSubPanel3.TabIndex = 1966
        Me.ComHimaSubPanel3.Title = "入力方法の説明"
        Me.ComHimaSubPanel3.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.茶
        '
        'lblSeiInput
        '
        Me.lblSeiInput.AutoSize = True
        Me.lblSeiInput.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSeiInput.Location = New System.Drawing.Point(8, 127)
        Me.lblSeiInput.Name = "lblSeiInput"
        Me.lblSeiInput.Size = New System.Drawing.Size(203, 13)
        Me.lblSeiInput.TabIndex = 17
        Me.lblSeiInput.Text = "「◎/○/△」→クリックで切替"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 21)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "マウス"
        '
        'lblSeiInput3
        '
        Me.lblSeiInput3.AutoSize = True
        Me.lblSeiInput3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSeiInput3.Location = New System.Drawing.Point(8, 89)
        Me.lblSeiInput3.Name = "lblSeiInput3"
        Me.lblSeiInput3.Size = New System.Drawing.Size(98, 13)
        Me.lblSeiInput3.TabIndex = 15
        Me.lblSeiInput3.Text = "「△」→Cキー"
        '
        'lblSeiInput2
        '
        Me.lblSeiInput2.AutoSize = True
        Me.lblSeiInput2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSeiInput2.Location = New System.Drawing.Point(8, 74)
        Me.lblSeiInput2.Name = "lblSeiInput2"
        Me.lblSeiInput2.Size = New System.Drawing.Size(98, 13)
        Me.lblSeiInput2.TabIndex = 14
        Me.lblSeiInput2.Text = "「○」→Xキー"
        '
        'lblSeiInput1
        '
        Me.lblSeiInput1.AutoSize = True
        Me.lblSeiInput1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSeiInput1.Location = New System.Drawing.Point(8, 59)
        Me.lblSeiInput1.Name = "lblSeiInput1"
        Me.lblSeiInput1.Size = New System.Drawing.Size(98, 13)
        Me.lblSeiInput1.TabIndex = 13
        Me.lblSeiInput1.Text = "「◎」→Zキー"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 21)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "キーボード"
        '
        'pnlNenkan
        '
        Me.pnlNenkan.ArrangeValue = 2
        Me.pnlNenkan.BackColor = System.Drawing.Color.White
        Me.pnlNenkan.Controls.Add(Me.rdbNenkan2)
        Me.pnlNenkan.Controls.Add(Me.rdbNenkan1)
        Me.pnlNenkan.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlNenkan.Location = New System.Drawing.Point(0, 309)
        Me.pnlNenkan.Name = "pnlNenkan"
        Me.pnlNenkan.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlNenkan.Size = New System.Drawing.Size(212, 86)
        Me.pnlNenkan.TabIndex = 1967
        Me.pnlNenkan.Title = "年間表示の切替"
        '
        'rdbNenkan2
        '
        Me.rdbNenkan2.AutoSize = True
        Me.rdbNenkan2.CausesValidation = False
        Me.rdbNenkan2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbNenkan2.Location = New System.Drawing.Point(20, 57)
        Me.rdbNenkan2.Name = "rdbNenkan2"
        Me.rdbNenkan2.Size = New System.Drawing.Size(121, 19)
        Me.rdbNenkan2.TabIndex = 1
        Me.rdbNenkan2.Text = "年間＋全学期"
        Me.rdbNenkan2.UseVisualStyleBackColor = True
        '
        'rdbNenkan1
        '
        Me.rdbNenkan1.AutoSize = True
        Me.rdbNenkan1.CausesValidation = False
        Me.rdbNenkan1.Checked = True
        Me.rdbNenkan1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbNenkan1.Location = New System.Drawing.Point(20, 36)
        Me.rdbNenkan1.Name = "rdbNenkan1"
        Me.rdbNenkan1.Size = New System.Drawing.Size(57, 19)
        Me.rdbNenkan1.TabIndex = 0
        Me.rdbNenkan1.TabStop = True
        Me.rdbNenkan1.Text = "年間"
        Me.rdbNenkan1.UseVisualStyleBackColor = True
        '
        'pnlGaki
        '
        Me.pnlGaki.ArrangeValue = 2
        Me.pnlGaki.BackColor = System.Drawing.Color.White
        Me.pnlGaki.Controls.Add(Me.rdbGakiAll)
        Me.pnlGaki.Controls.Add(Me.rdbGakiNow)
        Me.pnlGaki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlGaki.Location = New System.Drawing.Point(0, 339)
        Me.pnlGaki.Name = "pnlGaki"
        Me.pnlGaki.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlGaki.Size = New System.Drawing.Size(212, 86)
        Me.pnlGaki.TabIndex = 1968
        Me.pnlGaki.Title = "学期表示の切替"
        '
        'rdbGakiAll
        '
        Me.rdbGakiAll.AutoSize = True
        Me.rdbGakiAll.CausesValidation = False
        Me.rdbGakiAll.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGakiAll.Location = New System.Drawing.Point(20, 57)
        Me.rdbGakiAll.Name = "rdbGakiAll"
        Me.rdbGakiAll.Size = New System.Drawing.Size(105, 19)
        Me.rdbGakiAll.TabIndex = 1
        Me.rdbGakiAll.Text = "全学期表示"
        Me.rdbGakiAll.UseVisualStyleBackColor = True
        '
        'rdbGakiNow
        '
        Me.rdbGakiNow.AutoSize = True
        Me.rdbGakiNow.CausesValidation = False
        Me.rdbGakiNow.Checked = True
        Me.rdbGakiNow.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGakiNow.Location = New System.Drawing.Point(20, 36)
        Me.rdbGakiNow.Name = "rdbGakiNow"
        Me.rdbGakiNow.Size = New System.Drawing.Size(57, 19)
        Me.rdbGakiNow.TabIndex = 0
        Me.rdbGakiNow.TabStop = True
        Me.rdbGakiNow.Text = "年間"
        Me.rdbGakiNow.UseVisualStyleBackColor = True
        '
        'F_AyumiSeikatsuL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.ユーザー登録
        Me.IsSubDialog = True
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.学校生活部評価入力
        Me.Name = "F_AyumiSeikatsuL"
        Me.SubTitle = "【学校生活のようす】"
        Me.Tag = ""
        Me.Title = "通知表の作成"
        Me.UNDOREDO使用 = True
        Me.キャンセルボタン = True
        Me.キャンセルボタン種類 = ComControl.ComHimaFormB.キャンセル種類.破棄して戻る
        Me.全校年度コンボ使用 = False
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.学期
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.教科コンボ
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
        CType(Me.FpSpreadGak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadGak_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadR_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadD_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComHimaSubPanel2.ResumeLayout(False)
        Me.ComHimaSubPanel2.PerformLayout()
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.ComHimaSubPanel3.ResumeLayout(False)
        Me.ComHimaSubPanel3.PerformLayout()
        Me.pnlNenkan.ResumeLayout(False)
        Me.pnlNenkan.PerformLayout()
        Me.pnlGaki.ResumeLayout(False)
        Me.pnlGaki.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
