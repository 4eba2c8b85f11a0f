Partial Class F_AyumiL
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim RightDownLine1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim RightDownLine2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim RightDownLine3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LeftDownLine1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LeftDownLine2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LeftDownLine3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LeftDownLine4 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LeftDownLine5 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LeftDownLine6 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim TopLine1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim TopLine2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim TopLine3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim TopLine4 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim TopLine5 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim CenterDownLine1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim CenterDownLine2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim CenterDownLine3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim CenterDownLine4 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim CenterDownLine5 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LeftTopLine1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LeftTopLine2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LeftTopLine3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LeftTopLine4 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LeftTopLine5 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim DefaultScrollBarRenderer5 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer6 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim CultureInfo As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim RightTopLine1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim RightTopLine2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim RightTopLine3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim RightDownLine4 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim RightDownLine5 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim RightDownLine6 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim CenterDownLine6 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim CenterDownLine7 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim CenterDownLine8 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim BottomLine1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim BottomLine2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim BottomLine3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim SubjectBottomLine1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim SubjectBottomLine2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim SubjectBottomLine3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim InputMap3 As FarPoint.Win.Spread.InputMap
        Dim InputMap4 As FarPoint.Win.Spread.InputMap
        Dim InputMap5 As FarPoint.Win.Spread.InputMap
        Dim InputMap6 As FarPoint.Win.Spread.InputMap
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
        Me.lblHyoka5 = New System.Windows.Forms.Label()
        Me.lblHyoka4 = New System.Windows.Forms.Label()
        Me.lblHyoka3 = New System.Windows.Forms.Label()
        Me.lblHyoka2 = New System.Windows.Forms.Label()
        Me.lblHyoka1 = New System.Windows.Forms.Label()
        Me.lblHyotei5 = New System.Windows.Forms.Label()
        Me.lblHyotei4 = New System.Windows.Forms.Label()
        Me.lblHyotei3 = New System.Windows.Forms.Label()
        Me.lblHyotei2 = New System.Windows.Forms.Label()
        Me.lblHyotei1 = New System.Windows.Forms.Label()
        Me.btnClear = New ComControl.ComHimaButton()
        Me.pnlKantenDisp = New ComControl.ComHimaSubPanel()
        Me.rdbDisp2 = New ComControl.ComRadioButton()
        Me.rdbDisp1 = New ComControl.ComRadioButton()
        Me.pnlCursor = New ComControl.ComHimaSubPanel()
        Me.rdbCursor2 = New ComControl.ComRadioButton()
        Me.rdbCursor1 = New ComControl.ComRadioButton()
        Me.pnlFooterDisp = New ComControl.ComHimaSubPanel()
        Me.chkDisp = New ComControl.ComCheckBox()
        Me.pnlNenkan = New ComControl.ComHimaSubPanel()
        Me.rdbNenkan2 = New ComControl.ComRadioButton()
        Me.rdbNenkan1 = New ComControl.ComRadioButton()
        Me.btnPasteHyoka = New ComControl.ComHimaButton()
        Me.btnAllInput = New ComControl.ComHimaButton()
        Me.btnFncHyotei = New ComControl.ComHimaButton()
        Me.pnlGaki = New ComControl.ComHimaSubPanel()
        Me.rdbGakiAll = New ComControl.ComRadioButton()
        Me.rdbGakiNow = New ComControl.ComRadioButton()
        InputMap3 = New FarPoint.Win.Spread.InputMap()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
        InputMap6 = New FarPoint.Win.Spread.InputMap()
        InputMap5 = New FarPoint.Win.Spread.InputMap()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        InputMap4 = New FarPoint.Win.Spread.InputMap()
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
        Me.pnlSum.SuspendLayout()
        Me.pnlKantenDisp.SuspendLayout()
        Me.pnlCursor.SuspendLayout()
        Me.pnlFooterDisp.SuspendLayout()
        Me.pnlNenkan.SuspendLayout()
        Me.pnlGaki.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.btnFncHyotei)
        Me.pnlRight.Controls.Add(Me.btnAllInput)
        Me.pnlRight.Controls.Add(Me.btnPasteHyoka)
        Me.pnlRight.Controls.Add(Me.pnlGaki)
        Me.pnlRight.Controls.Add(Me.pnlNenkan)
        Me.pnlRight.Controls.Add(Me.pnlFooterDisp)
        Me.pnlRight.Controls.Add(Me.pnlCursor)
        Me.pnlRight.Controls.Add(Me.pnlKantenDisp)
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
        Me.pnlFill.Controls.Add(Me.pnlSum)
        Me.pnlFill.Controls.Add(Me.FpSpreadD)
        Me.pnlFill.Controls.Add(Me.FpSpreadR)
        Me.pnlFill.Controls.Add(Me.FpSpreadGak)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(168, 7)
        '
        'pnlUndoRedo
        '
        Me.pnlUndoRedo.Location = New System.Drawing.Point(1043, 65)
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
        Me.FpSpreadGak.AccessibleDescription = "FpSpreadGak, Sheet1, Row 0, Column 0, "
        Me.FpSpreadGak.AllowUserToTouchZoom = False
        Me.FpSpreadGak.AllowUserZoom = False
        Me.FpSpreadGak.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FpSpreadGak.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadGak.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadGak.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadGak.CellModified = False
        Me.FpSpreadGak.ClipboardPasteFlg = True
        Me.FpSpreadGak.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FpSpreadGak.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadGak.EditCell = Nothing
        Me.FpSpreadGak.EditModePermanent = True
        Me.FpSpreadGak.EditModeReplace = True
        Me.FpSpreadGak.EnterKeyAction = ComSpread.ComSpread.移動方向.右改行
        Me.FpSpreadGak.EnterMove = True
        Me.FpSpreadGak.ExcelPaste = False
        Me.FpSpreadGak.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadGak.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadGak.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadGak.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadGak.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadGak.HorizontalScrollBar.Name = ""
        Me.FpSpreadGak.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpreadGak.HorizontalScrollBar.TabIndex = 6
        Me.FpSpreadGak.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpreadGak.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadGak.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadGak.LeftKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadGak.Location = New System.Drawing.Point(3, 3)
        Me.FpSpreadGak.MoveCellAction = ComSpread.ComSpread.カーソル方向.右
        Me.FpSpreadGak.Name = "FpSpreadGak"
        Me.FpSpreadGak.PairSpread = Nothing
        Me.FpSpreadGak.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadGak.PasteFromExcel = True
        Me.FpSpreadGak.PasteNextSpread = Nothing
        Me.FpSpreadGak.PasteValidateFlg = True
        Me.FpSpreadGak.RetainSelectionBlock = False
        Me.FpSpreadGak.RightKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadGak.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FpSpreadGak.ScrollBarControl = True
        Me.FpSpreadGak.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadGak.SetContextMenu = True
        Me.FpSpreadGak.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadGak_Sheet1})
        Me.FpSpreadGak.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadGak.ShowGrippersInEditingStatus = False
        Me.FpSpreadGak.Size = New System.Drawing.Size(750, 433)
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
        Me.FpSpreadGak.VerticalScrollBar.TabIndex = 7
        Me.FpSpreadGak.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadGak.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), "CustomSimpleActionNextLeft")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), "CustomSimpleActionNextRight")
        Me.FpSpreadGak.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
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
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).Border = RightDownLine1
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).ColumnSpan = 3
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).RowSpan = 3
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).Border = RightDownLine2
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).Border = RightDownLine3
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).Border = LeftDownLine1
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).Border = LeftDownLine2
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).Border = LeftDownLine3
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).Border = LeftDownLine4
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).Border = LeftDownLine5
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).ParseFormatString = "n"
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).TabStop = False
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).Border = LeftDownLine6
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).Locked = True
        Me.FpSpreadGak_Sheet1.Cells.Get(2, 2).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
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
        Me.FpSpreadGak_Sheet1.Rows.Get(2).Height = 120.0!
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
        Me.FpSpreadR.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FpSpreadR.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadR.EditCell = Nothing
        Me.FpSpreadR.EditModePermanent = True
        Me.FpSpreadR.EditModeReplace = True
        Me.FpSpreadR.EnterKeyAction = ComSpread.ComSpread.移動方向.右改行
        Me.FpSpreadR.EnterMove = True
        Me.FpSpreadR.ExcelPaste = False
        Me.FpSpreadR.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadR.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadR.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadR.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadR.HorizontalScrollBar.Name = ""
        Me.FpSpreadR.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.FpSpreadR.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadR.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpreadR.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadR.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadR.Location = New System.Drawing.Point(752, 3)
        Me.FpSpreadR.MoveCellAction = ComSpread.ComSpread.カーソル方向.右
        Me.FpSpreadR.Name = "FpSpreadR"
        Me.FpSpreadR.PairSpread = Nothing
        Me.FpSpreadR.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadR.PasteFromExcel = True
        Me.FpSpreadR.PasteNextSpread = Nothing
        Me.FpSpreadR.RetainSelectionBlock = False
        Me.FpSpreadR.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FpSpreadR.ScrollBarControl = True
        Me.FpSpreadR.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadR.SetContextMenu = True
        Me.FpSpreadR.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadR_Sheet1})
        Me.FpSpreadR.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadR.ShowGrippersInEditingStatus = False
        Me.FpSpreadR.Size = New System.Drawing.Size(119, 433)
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
        Me.FpSpreadR.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.FpSpreadR.VerticalScrollBar.TabIndex = 3
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadR.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap6)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadR.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap5)
        Me.FpSpreadR.SetViewportTopRow(0, 0, 3)
        Me.FpSpreadR.SetActiveViewport(0, -1, 0)
        '
        'FpSpreadR_Sheet1
        '
        Me.FpSpreadR_Sheet1.Reset()
        Me.FpSpreadR_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadR_Sheet1.ColumnCount = 5
        Me.FpSpreadR_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadR_Sheet1.RowCount = 3
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).Border = TopLine1
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(0, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).RowSpan = 3
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).Border = TopLine2
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(0, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).RowSpan = 3
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).Border = TopLine3
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(0, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).RowSpan = 3
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).Border = TopLine4
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(0, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).RowSpan = 3
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).Border = TopLine5
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(0, 4).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).RowSpan = 3
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).Border = CenterDownLine1
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).Border = CenterDownLine2
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(1, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).Border = CenterDownLine3
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(1, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(1, 3).Border = CenterDownLine4
        Me.FpSpreadR_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(1, 3).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(1, 3).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(1, 3).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(1, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(1, 3).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(1, 3).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(1, 4).Border = CenterDownLine5
        Me.FpSpreadR_Sheet1.Cells.Get(1, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(1, 4).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(1, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(1, 4).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(1, 4).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(1, 4).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(1, 4).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(1, 4).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).Border = LeftTopLine1
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(2, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).Border = LeftTopLine2
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(2, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).Border = LeftTopLine3
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(2, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(2, 3).Border = LeftTopLine4
        Me.FpSpreadR_Sheet1.Cells.Get(2, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(2, 3).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(2, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(2, 3).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(2, 3).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(2, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(2, 3).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(2, 3).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(2, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(2, 4).Border = LeftTopLine5
        Me.FpSpreadR_Sheet1.Cells.Get(2, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadR_Sheet1.Cells.Get(2, 4).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadR_Sheet1.Cells.Get(2, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadR_Sheet1.Cells.Get(2, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadR_Sheet1.Cells.Get(2, 4).Locked = True
        Me.FpSpreadR_Sheet1.Cells.Get(2, 4).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadR_Sheet1.Cells.Get(2, 4).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadR_Sheet1.Cells.Get(2, 4).ParseFormatString = "n"
        Me.FpSpreadR_Sheet1.Cells.Get(2, 4).TabStop = False
        Me.FpSpreadR_Sheet1.Cells.Get(2, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadR_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadR_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadR_Sheet1.Columns.Get(0).Width = 20.0!
        Me.FpSpreadR_Sheet1.Columns.Get(1).Width = 20.0!
        Me.FpSpreadR_Sheet1.Columns.Get(2).Width = 20.0!
        Me.FpSpreadR_Sheet1.Columns.Get(3).Width = 20.0!
        Me.FpSpreadR_Sheet1.Columns.Get(4).Width = 20.0!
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
        Me.FpSpreadD.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FpSpreadD.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadD.EditCell = Nothing
        Me.FpSpreadD.EditModePermanent = True
        Me.FpSpreadD.EditModeReplace = True
        Me.FpSpreadD.EnterKeyAction = ComSpread.ComSpread.移動方向.右改行
        Me.FpSpreadD.EnterMove = True
        Me.FpSpreadD.ExcelPaste = False
        Me.FpSpreadD.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadD.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadD.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadD.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadD.HorizontalScrollBar.Name = ""
        Me.FpSpreadD.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer5
        Me.FpSpreadD.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadD.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadD.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadD.Location = New System.Drawing.Point(3, 435)
        Me.FpSpreadD.MoveCellAction = ComSpread.ComSpread.カーソル方向.右
        Me.FpSpreadD.Name = "FpSpreadD"
        Me.FpSpreadD.PairSpread = Nothing
        Me.FpSpreadD.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadD.PasteFromExcel = True
        Me.FpSpreadD.PasteNextSpread = Nothing
        Me.FpSpreadD.RetainSelectionBlock = False
        Me.FpSpreadD.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FpSpreadD.ScrollBarControl = True
        Me.FpSpreadD.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadD.SetContextMenu = True
        Me.FpSpreadD.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadD_Sheet1})
        Me.FpSpreadD.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadD.ShowGrippersInEditingStatus = False
        Me.FpSpreadD.Size = New System.Drawing.Size(750, 119)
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
        Me.FpSpreadD.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadD.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadD.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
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
        Me.FpSpreadD_Sheet1.RowCount = 5
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).Border = RightTopLine1
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).ColumnSpan = 3
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(0, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).Border = RightTopLine2
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(0, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).Border = RightTopLine3
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).Border = RightDownLine4
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).ColumnSpan = 3
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).Border = RightDownLine5
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(1, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).Border = RightDownLine6
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(1, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).Border = CenterDownLine6
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).ColumnSpan = 3
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(2, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).Border = CenterDownLine7
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(2, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).Border = CenterDownLine8
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(2, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(3, 0).Border = BottomLine1
        Me.FpSpreadD_Sheet1.Cells.Get(3, 0).ColumnSpan = 3
        Me.FpSpreadD_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(3, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(3, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(3, 0).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(3, 0).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(3, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(3, 0).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(3, 0).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(3, 1).Border = BottomLine2
        Me.FpSpreadD_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(3, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(3, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(3, 1).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(3, 1).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(3, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(3, 1).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(3, 1).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(3, 2).Border = BottomLine3
        Me.FpSpreadD_Sheet1.Cells.Get(3, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(3, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(3, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(3, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(3, 2).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(3, 2).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(3, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(4, 0).Border = SubjectBottomLine1
        Me.FpSpreadD_Sheet1.Cells.Get(4, 0).ColumnSpan = 3
        Me.FpSpreadD_Sheet1.Cells.Get(4, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(4, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(4, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(4, 0).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(4, 0).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(4, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(4, 0).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(4, 0).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(4, 1).Border = SubjectBottomLine2
        Me.FpSpreadD_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(4, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(4, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(4, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(4, 1).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(4, 1).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(4, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(4, 1).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(4, 1).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadD_Sheet1.Cells.Get(4, 2).Border = SubjectBottomLine3
        Me.FpSpreadD_Sheet1.Cells.Get(4, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadD_Sheet1.Cells.Get(4, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpreadD_Sheet1.Cells.Get(4, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadD_Sheet1.Cells.Get(4, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadD_Sheet1.Cells.Get(4, 2).Locked = True
        Me.FpSpreadD_Sheet1.Cells.Get(4, 2).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadD_Sheet1.Cells.Get(4, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadD_Sheet1.Cells.Get(4, 2).ParseFormatString = "n"
        Me.FpSpreadD_Sheet1.Cells.Get(4, 2).TabStop = False
        Me.FpSpreadD_Sheet1.Cells.Get(4, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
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
        Me.pnlSum.Controls.Add(Me.lblHyoka5)
        Me.pnlSum.Controls.Add(Me.lblHyoka4)
        Me.pnlSum.Controls.Add(Me.lblHyoka3)
        Me.pnlSum.Controls.Add(Me.lblHyoka2)
        Me.pnlSum.Controls.Add(Me.lblHyoka1)
        Me.pnlSum.Controls.Add(Me.lblHyotei5)
        Me.pnlSum.Controls.Add(Me.lblHyotei4)
        Me.pnlSum.Controls.Add(Me.lblHyotei3)
        Me.pnlSum.Controls.Add(Me.lblHyotei2)
        Me.pnlSum.Controls.Add(Me.lblHyotei1)
        Me.pnlSum.Location = New System.Drawing.Point(752, 435)
        Me.pnlSum.Name = "pnlSum"
        Me.pnlSum.Size = New System.Drawing.Size(119, 119)
        Me.pnlSum.TabIndex = 1500
        '
        'lblHyoka5
        '
        Me.lblHyoka5.AutoSize = True
        Me.lblHyoka5.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka5.ForeColor = System.Drawing.Color.Black
        Me.lblHyoka5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHyoka5.Location = New System.Drawing.Point(1, 81)
        Me.lblHyoka5.Name = "lblHyoka5"
        Me.lblHyoka5.Size = New System.Drawing.Size(35, 11)
        Me.lblHyoka5.TabIndex = 1417
        Me.lblHyoka5.Text = "E=999"
        Me.lblHyoka5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHyoka4
        '
        Me.lblHyoka4.AutoSize = True
        Me.lblHyoka4.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka4.ForeColor = System.Drawing.Color.Black
        Me.lblHyoka4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHyoka4.Location = New System.Drawing.Point(1, 62)
        Me.lblHyoka4.Name = "lblHyoka4"
        Me.lblHyoka4.Size = New System.Drawing.Size(35, 11)
        Me.lblHyoka4.TabIndex = 1415
        Me.lblHyoka4.Text = "D=999"
        Me.lblHyoka4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHyoka3
        '
        Me.lblHyoka3.AutoSize = True
        Me.lblHyoka3.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka3.ForeColor = System.Drawing.Color.Black
        Me.lblHyoka3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHyoka3.Location = New System.Drawing.Point(1, 43)
        Me.lblHyoka3.Name = "lblHyoka3"
        Me.lblHyoka3.Size = New System.Drawing.Size(35, 11)
        Me.lblHyoka3.TabIndex = 1413
        Me.lblHyoka3.Text = "C=999"
        Me.lblHyoka3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHyoka2
        '
        Me.lblHyoka2.AutoSize = True
        Me.lblHyoka2.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka2.ForeColor = System.Drawing.Color.Black
        Me.lblHyoka2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHyoka2.Location = New System.Drawing.Point(1, 24)
        Me.lblHyoka2.Name = "lblHyoka2"
        Me.lblHyoka2.Size = New System.Drawing.Size(35, 11)
        Me.lblHyoka2.TabIndex = 1411
        Me.lblHyoka2.Text = "B=999"
        Me.lblHyoka2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHyoka1
        '
        Me.lblHyoka1.AutoSize = True
        Me.lblHyoka1.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka1.ForeColor = System.Drawing.Color.Black
        Me.lblHyoka1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHyoka1.Location = New System.Drawing.Point(1, 5)
        Me.lblHyoka1.Name = "lblHyoka1"
        Me.lblHyoka1.Size = New System.Drawing.Size(35, 11)
        Me.lblHyoka1.TabIndex = 1409
        Me.lblHyoka1.Text = "A=999"
        Me.lblHyoka1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHyotei5
        '
        Me.lblHyotei5.AutoSize = True
        Me.lblHyotei5.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyotei5.ForeColor = System.Drawing.Color.Black
        Me.lblHyotei5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHyotei5.Location = New System.Drawing.Point(38, 81)
        Me.lblHyotei5.Name = "lblHyotei5"
        Me.lblHyotei5.Size = New System.Drawing.Size(35, 11)
        Me.lblHyotei5.TabIndex = 1418
        Me.lblHyotei5.Text = "1=999"
        Me.lblHyotei5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHyotei4
        '
        Me.lblHyotei4.AutoSize = True
        Me.lblHyotei4.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyotei4.ForeColor = System.Drawing.Color.Black
        Me.lblHyotei4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHyotei4.Location = New System.Drawing.Point(38, 62)
        Me.lblHyotei4.Name = "lblHyotei4"
        Me.lblHyotei4.Size = New System.Drawing.Size(35, 11)
        Me.lblHyotei4.TabIndex = 1416
        Me.lblHyotei4.Text = "2=999"
        Me.lblHyotei4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHyotei3
        '
        Me.lblHyotei3.AutoSize = True
        Me.lblHyotei3.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyotei3.ForeColor = System.Drawing.Color.Black
        Me.lblHyotei3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHyotei3.Location = New System.Drawing.Point(38, 43)
        Me.lblHyotei3.Name = "lblHyotei3"
        Me.lblHyotei3.Size = New System.Drawing.Size(35, 11)
        Me.lblHyotei3.TabIndex = 1414
        Me.lblHyotei3.Text = "3=999"
        Me.lblHyotei3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHyotei2
        '
        Me.lblHyotei2.AutoSize = True
        Me.lblHyotei2.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyotei2.ForeColor = System.Drawing.Color.Black
        Me.lblHyotei2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHyotei2.Location = New System.Drawing.Point(38, 24)
        Me.lblHyotei2.Name = "lblHyotei2"
        Me.lblHyotei2.Size = New System.Drawing.Size(35, 11)
        Me.lblHyotei2.TabIndex = 1412
        Me.lblHyotei2.Text = "4=999"
        Me.lblHyotei2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHyotei1
        '
        Me.lblHyotei1.AutoSize = True
        Me.lblHyotei1.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyotei1.ForeColor = System.Drawing.Color.Black
        Me.lblHyotei1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHyotei1.Location = New System.Drawing.Point(38, 5)
        Me.lblHyotei1.Name = "lblHyotei1"
        Me.lblHyotei1.Size = New System.Drawing.Size(35, 11)
        Me.lblHyotei1.TabIndex = 1410
        Me.lblHyotei1.Text = "5=999"
        Me.lblHyotei1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.ImageName = "クリア"
        Me.btnClear.Location = New System.Drawing.Point(14, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(185, 33)
        Me.btnClear.TabIndex = 9
        '
        'pnlKantenDisp
        '
        Me.pnlKantenDisp.ArrangeType = ComControl.ComHimaSubPanel.整列.None
        Me.pnlKantenDisp.ArrangeValue = 2
        Me.pnlKantenDisp.BackColor = System.Drawing.Color.White
        Me.pnlKantenDisp.Controls.Add(Me.rdbDisp2)
        Me.pnlKantenDisp.Controls.Add(Me.rdbDisp1)
        Me.pnlKantenDisp.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKantenDisp.Location = New System.Drawing.Point(0, 43)
        Me.pnlKantenDisp.Name = "pnlKantenDisp"
        Me.pnlKantenDisp.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKantenDisp.Size = New System.Drawing.Size(212, 65)
        Me.pnlKantenDisp.TabIndex = 10
        Me.pnlKantenDisp.Title = "観点の位置"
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
        'pnlCursor
        '
        Me.pnlCursor.ArrangeType = ComControl.ComHimaSubPanel.整列.None
        Me.pnlCursor.ArrangeValue = 2
        Me.pnlCursor.BackColor = System.Drawing.Color.White
        Me.pnlCursor.Controls.Add(Me.rdbCursor2)
        Me.pnlCursor.Controls.Add(Me.rdbCursor1)
        Me.pnlCursor.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlCursor.Location = New System.Drawing.Point(0, 118)
        Me.pnlCursor.Name = "pnlCursor"
        Me.pnlCursor.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlCursor.Size = New System.Drawing.Size(212, 65)
        Me.pnlCursor.TabIndex = 11
        Me.pnlCursor.Title = "カーソルの方向"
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
        'pnlFooterDisp
        '
        Me.pnlFooterDisp.ArrangeType = ComControl.ComHimaSubPanel.整列.None
        Me.pnlFooterDisp.ArrangeValue = 2
        Me.pnlFooterDisp.BackColor = System.Drawing.Color.White
        Me.pnlFooterDisp.Controls.Add(Me.chkDisp)
        Me.pnlFooterDisp.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFooterDisp.Location = New System.Drawing.Point(0, 193)
        Me.pnlFooterDisp.Name = "pnlFooterDisp"
        Me.pnlFooterDisp.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFooterDisp.Size = New System.Drawing.Size(212, 65)
        Me.pnlFooterDisp.TabIndex = 12
        Me.pnlFooterDisp.Title = "表示の切替"
        '
        'chkDisp
        '
        Me.chkDisp.AutoSize = True
        Me.chkDisp.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkDisp.Location = New System.Drawing.Point(20, 36)
        Me.chkDisp.MoveType = ComControl.ComCheckBox.遷移タイプ.改行
        Me.chkDisp.Name = "chkDisp"
        Me.chkDisp.Size = New System.Drawing.Size(122, 19)
        Me.chkDisp.TabIndex = 0
        Me.chkDisp.Text = "％で表示する"
        Me.chkDisp.UseVisualStyleBackColor = True
        '
        'pnlNenkan
        '
        Me.pnlNenkan.ArrangeValue = 2
        Me.pnlNenkan.BackColor = System.Drawing.Color.White
        Me.pnlNenkan.Controls.Add(Me.rdbNenkan2)
        Me.pnlNenkan.Controls.Add(Me.rdbNenkan1)
        Me.pnlNenkan.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlNenkan.Location = New System.Drawing.Point(0, 268)
        Me.pnlNenkan.Name = "pnlNenkan"
        Me.pnlNenkan.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlNenkan.Size = New System.Drawing.Size(212, 86)
        Me.pnlNenkan.TabIndex = 13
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
        'btnPasteHyoka
        '
        Me.btnPasteHyoka.BackColor = System.Drawing.Color.Transparent
        Me.btnPasteHyoka.ImageName = "B_評価の貼り付け"
        Me.btnPasteHyoka.Location = New System.Drawing.Point(14, 364)
        Me.btnPasteHyoka.Name = "btnPasteHyoka"
        Me.btnPasteHyoka.Size = New System.Drawing.Size(185, 33)
        Me.btnPasteHyoka.TabIndex = 14
        '
        'btnAllInput
        '
        Me.btnAllInput.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInput.ImageName = "B_一括入力"
        Me.btnAllInput.Location = New System.Drawing.Point(14, 407)
        Me.btnAllInput.Name = "btnAllInput"
        Me.btnAllInput.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInput.TabIndex = 15
        '
        'btnFncHyotei
        '
        Me.btnFncHyotei.BackColor = System.Drawing.Color.Transparent
        Me.btnFncHyotei.ImageName = "B_評定の設定"
        Me.btnFncHyotei.Location = New System.Drawing.Point(14, 450)
        Me.btnFncHyotei.Name = "btnFncHyotei"
        Me.btnFncHyotei.Size = New System.Drawing.Size(185, 33)
        Me.btnFncHyotei.TabIndex = 16
        '
        'pnlGaki
        '
        Me.pnlGaki.ArrangeValue = 2
        Me.pnlGaki.BackColor = System.Drawing.Color.White
        Me.pnlGaki.Controls.Add(Me.rdbGakiAll)
        Me.pnlGaki.Controls.Add(Me.rdbGakiNow)
        Me.pnlGaki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlGaki.Location = New System.Drawing.Point(3, 477)
        Me.pnlGaki.Name = "pnlGaki"
        Me.pnlGaki.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlGaki.Size = New System.Drawing.Size(212, 86)
        Me.pnlGaki.TabIndex = 13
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
        'F_AyumiL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.Edit
        Me.IsSubDialog = True
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.通知表の作成
        Me.Name = "F_AyumiL"
        Me.SubTitle = "【学習のようす】"
        Me.Tag = ""
        Me.Title = "通知表の作成"
        Me.UNDOREDO使用 = True
        Me.キャンセルボタン = True
        Me.キャンセルボタン種類 = ComControl.ComHimaFormB.キャンセル種類.閉じる
        Me.テンキー使用 = True
        Me.全校年度コンボ使用 = False
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.年間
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
        CType(Me.FpSpreadGak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadGak_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadR_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadD_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSum.ResumeLayout(False)
        Me.pnlSum.PerformLayout()
        Me.pnlKantenDisp.ResumeLayout(False)
        Me.pnlKantenDisp.PerformLayout()
        Me.pnlCursor.ResumeLayout(False)
        Me.pnlCursor.PerformLayout()
        Me.pnlFooterDisp.ResumeLayout(False)
        Me.pnlFooterDisp.PerformLayout()
        Me.pnlNenkan.ResumeLayout(False)
        Me.pnlNenkan.PerformLayout()
        Me.pnlGaki.ResumeLayout(False)
        Me.pnlGaki.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class
