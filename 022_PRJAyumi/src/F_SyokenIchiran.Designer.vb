Partial Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim CultureInfo1 As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim GB_Sonota_Head_Border1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine))
        Dim GB_Sonota_Detail_Border1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim GB_Sonota_Detail_Border2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim GB_Sonota_Detail_Border3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim GB_Sonota_Gakki1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlFontControlMeya = New ComControl.ComHimaSubPanel()
        Me.lblMeyasu = New System.Windows.Forms.Label()
        Me.pnlImagePreview = New ComControl.ComHimaSubPanel()
        Me.chkImagePreview = New ComControl.ComCheckBox()
        Me.pnlFontControl = New ComControl.ComHimaSubPanel()
        Me.lblKyoka = New System.Windows.Forms.Label()
        Me.lblHyoka = New System.Windows.Forms.Label()
        Me.chkFontControl2 = New ComControl.ComCheckBox()
        Me.chkFontControl = New ComControl.ComCheckBox()
        Me.pnlGaki = New ComControl.ComHimaSubPanel()
        Me.rdbDisp1 = New ComControl.ComRadioButton()
        Me.rdbDisp2 = New ComControl.ComRadioButton()
        Me.btnBunreiSettei = New ComControl.ComHimaButton()
        Me.btnBunreiSave = New ComControl.ComHimaButton()
        Me.btnBunreiAllSave = New ComControl.ComHimaButton()
        Me.pnlKyoukaSelect = New ComControl.ComHimaSubPanel()
        Me.cmbKyouka = New ComControl.ComClassicComboBox()
        Me.btnClear = New ComControl.ComHimaButton()
        Me.btnDotokuAyumi = New ComControl.ComHimaButton()
        Me.btnPasteAyumi = New ComControl.ComHimaButton()
        Me.btnGakiPaste = New ComControl.ComHimaButton()
        Me.btnWordChanged = New ComControl.ComHimaButton()
        Me.btnPasteJido = New ComControl.ComHimaButton()
        Me.btnPasteNote = New ComControl.ComHimaButton()
        Me.pnlKeisiki = New ComControl.ComHimaSubPanel()
        Me.rdbKeisiki2 = New ComControl.ComRadioButton()
        Me.rdbKeisiki1 = New ComControl.ComRadioButton()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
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
        Me.pnlFontControlMeya.SuspendLayout()
        Me.pnlImagePreview.SuspendLayout()
        Me.pnlFontControl.SuspendLayout()
        Me.pnlGaki.SuspendLayout()
        Me.pnlKyoukaSelect.SuspendLayout()
        Me.pnlKeisiki.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.btnPasteNote)
        Me.pnlRight.Controls.Add(Me.btnPasteJido)
        Me.pnlRight.Controls.Add(Me.btnGakiPaste)
        Me.pnlRight.Controls.Add(Me.btnPasteAyumi)
        Me.pnlRight.Controls.Add(Me.btnBunreiSettei)
        Me.pnlRight.Controls.Add(Me.btnDotokuAyumi)
        Me.pnlRight.Controls.Add(Me.pnlImagePreview)
        Me.pnlRight.Controls.Add(Me.pnlFontControl)
        Me.pnlRight.Controls.Add(Me.pnlFontControlMeya)
        Me.pnlRight.Controls.Add(Me.pnlKyoukaSelect)
        Me.pnlRight.Controls.Add(Me.pnlKeisiki)
        Me.pnlRight.Controls.Add(Me.pnlGaki)
        Me.pnlRight.Controls.Add(Me.btnClear)
        Me.pnlRight.Controls.Add(Me.btnBunreiSave)
        Me.pnlRight.Controls.Add(Me.btnBunreiAllSave)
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
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.FpSpread1.AllowUserToTouchZoom = False
        Me.FpSpread1.AllowUserZoom = False
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = True
        Me.FpSpread1.ColumnsFromExcel = 3
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EditModePermanent = True
        Me.FpSpread1.EditModeReplace = True
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.シート外
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.シート外
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1.HilightColumns = 2
        Me.FpSpread1.HilightRows = 1
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.シート外
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.シート外
        Me.FpSpread1.Location = New System.Drawing.Point(5, 12)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Never
        Me.FpSpread1.PasteFromExcel = True
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.セル内シフトタブ
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(865, 535)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 2
        Me.FpSpread1.TabKeyAction = ComSpread.ComSpread.移動方向.セル内タブ
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread1.VerticalScrollBar.TabIndex = 3
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        Me.FpSpread1.SetViewportLeftColumn(0, 0, 2)
        Me.FpSpread1.SetViewportTopRow(0, 0, 1)
        Me.FpSpread1.SetActiveViewport(0, -1, -1)
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 2
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.RowCount = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = GB_Sonota_Head_Border1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = GB_Sonota_Detail_Border1
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "出席" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Border = GB_Sonota_Detail_Border2
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(CultureInfo1.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Value = 1
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Border = GB_Sonota_Detail_Border3
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).CellType = GB_Sonota_Gakki1
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 135.0!
        Me.FpSpread1_Sheet1.FrozenColumnCount = 2
        Me.FpSpread1_Sheet1.FrozenRowCount = 1
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.Rows.Get(0).Height = 18.0!
        Me.FpSpread1_Sheet1.Rows.Get(1).Height = 120.0!
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlFontControlMeya
        '
        Me.pnlFontControlMeya.ArrangeValue = 2
        Me.pnlFontControlMeya.BackColor = System.Drawing.Color.White
        Me.pnlFontControlMeya.Controls.Add(Me.lblMeyasu)
        Me.pnlFontControlMeya.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFontControlMeya.Location = New System.Drawing.Point(0, 161)
        Me.pnlFontControlMeya.Name = "pnlFontControlMeya"
        Me.pnlFontControlMeya.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFontControlMeya.Size = New System.Drawing.Size(212, 65)
        Me.pnlFontControlMeya.TabIndex = 15
        Me.pnlFontControlMeya.Title = "目安の文字数"
        '
        'lblMeyasu
        '
        Me.lblMeyasu.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMeyasu.Location = New System.Drawing.Point(17, 35)
        Me.lblMeyasu.Name = "lblMeyasu"
        Me.lblMeyasu.Size = New System.Drawing.Size(169, 20)
        Me.lblMeyasu.TabIndex = 1968
        Me.lblMeyasu.Text = "  150 ／ 150文字"
        Me.lblMeyasu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlImagePreview
        '
        Me.pnlImagePreview.ArrangeValue = 2
        Me.pnlImagePreview.BackColor = System.Drawing.Color.White
        Me.pnlImagePreview.Controls.Add(Me.chkImagePreview)
        Me.pnlImagePreview.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlImagePreview.Location = New System.Drawing.Point(0, 381)
        Me.pnlImagePreview.Name = "pnlImagePreview"
        Me.pnlImagePreview.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlImagePreview.Size = New System.Drawing.Size(212, 65)
        Me.pnlImagePreview.TabIndex = 14
        Me.pnlImagePreview.Title = "リアルプレビュー"
        '
        'chkImagePreview
        '
        Me.chkImagePreview.AutoSize = True
        Me.chkImagePreview.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkImagePreview.Location = New System.Drawing.Point(20, 36)
        Me.chkImagePreview.MoveType = ComControl.ComCheckBox.遷移タイプ.Enterキー有り
        Me.chkImagePreview.Name = "chkImagePreview"
        Me.chkImagePreview.Size = New System.Drawing.Size(58, 19)
        Me.chkImagePreview.TabIndex = 0
        Me.chkImagePreview.Text = "ＯＮ"
        Me.chkImagePreview.UseVisualStyleBackColor = True
        '
        'pnlFontControl
        '
        Me.pnlFontControl.ArrangeValue = 2
        Me.pnlFontControl.BackColor = System.Drawing.Color.White
        Me.pnlFontControl.Controls.Add(Me.lblKyoka)
        Me.pnlFontControl.Controls.Add(Me.lblHyoka)
        Me.pnlFontControl.Controls.Add(Me.chkFontControl2)
        Me.pnlFontControl.Controls.Add(Me.chkFontControl)
        Me.pnlFontControl.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFontControl.Location = New System.Drawing.Point(0, 231)
        Me.pnlFontControl.Name = "pnlFontControl"
        Me.pnlFontControl.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFontControl.Size = New System.Drawing.Size(212, 144)
        Me.pnlFontControl.TabIndex = 13
        Me.pnlFontControl.Title = "自動フォント調整"
        '
        'lblKyoka
        '
        Me.lblKyoka.AutoSize = True
        Me.lblKyoka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblKyoka.Location = New System.Drawing.Point(23, 91)
        Me.lblKyoka.Name = "lblKyoka"
        Me.lblKyoka.Size = New System.Drawing.Size(71, 15)
        Me.lblKyoka.TabIndex = 3
        Me.lblKyoka.Text = "評価内容"
        '
        'lblHyoka
        '
        Me.lblHyoka.AutoSize = True
        Me.lblHyoka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblHyoka.Location = New System.Drawing.Point(25, 37)
        Me.lblHyoka.Name = "lblHyoka"
        Me.lblHyoka.Size = New System.Drawing.Size(71, 15)
        Me.lblHyoka.TabIndex = 2
        Me.lblHyoka.Text = "評価項目"
        '
        'chkFontControl2
        '
        Me.chkFontControl2.AutoSize = True
        Me.chkFontControl2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControl2.Location = New System.Drawing.Point(48, 57)
        Me.chkFontControl2.MoveType = ComControl.ComCheckBox.遷移タイプ.Enterキー有り
        Me.chkFontControl2.Name = "chkFontControl2"
        Me.chkFontControl2.Size = New System.Drawing.Size(58, 19)
        Me.chkFontControl2.TabIndex = 0
        Me.chkFontControl2.Text = "ＯＮ"
        Me.chkFontControl2.UseVisualStyleBackColor = True
        '
        'chkFontControl
        '
        Me.chkFontControl.AutoSize = True
        Me.chkFontControl.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControl.Location = New System.Drawing.Point(48, 110)
        Me.chkFontControl.MoveType = ComControl.ComCheckBox.遷移タイプ.Enterキー有り
        Me.chkFontControl.Name = "chkFontControl"
        Me.chkFontControl.Size = New System.Drawing.Size(58, 19)
        Me.chkFontControl.TabIndex = 0
        Me.chkFontControl.Text = "ＯＮ"
        Me.chkFontControl.UseVisualStyleBackColor = True
        '
        'pnlGaki
        '
        Me.pnlGaki.ArrangeType = ComControl.ComHimaSubPanel.整列.Vertical
        Me.pnlGaki.ArrangeValue = 1
        Me.pnlGaki.BackColor = System.Drawing.Color.White
        Me.pnlGaki.Controls.Add(Me.rdbDisp1)
        Me.pnlGaki.Controls.Add(Me.rdbDisp2)
        Me.pnlGaki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlGaki.Location = New System.Drawing.Point(0, 91)
        Me.pnlGaki.Name = "pnlGaki"
        Me.pnlGaki.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlGaki.Size = New System.Drawing.Size(212, 65)
        Me.pnlGaki.TabIndex = KENIN_T_HEIGHT_EX
        Me.pnlGaki.Title = "表示の切替"
        '
        'rdbDisp1
        '
        Me.rdbDisp1.AutoSize = True
        Me.rdbDisp1.Checked = True
        Me.rdbDisp1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDisp1.Location = New System.Drawing.Point(7, 36)
        Me.rdbDisp1.Name = "rdbDisp1"
        Me.rdbDisp1.Size = New System.Drawing.Size(89, 19)
        Me.rdbDisp1.TabIndex = 1
        Me.rdbDisp1.TabStop = True
        Me.rdbDisp1.Text = "学期表示"
        Me.rdbDisp1.UseVisualStyleBackColor = True
        '
        'rdbDisp2
        '
        Me.rdbDisp2.AutoSize = True
        Me.rdbDisp2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDisp2.Location = New System.Drawing.Point(102, 36)
        Me.rdbDisp2.Name = "rdbDisp2"
        Me.rdbDisp2.Size = New System.Drawing.Size(105, 19)
        Me.rdbDisp2.TabIndex = 0
        Me.rdbDisp2.Text = "全学期表示"
        Me.rdbDisp2.UseVisualStyleBackColor = True
        '
        'btnBunreiSettei
        '
        Me.btnBunreiSettei.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnBunreiSettei.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiSettei.CausesValidation = False
        Me.btnBunreiSettei.ImageName = "文例集を開く"
        Me.btnBunreiSettei.Location = New System.Drawing.Point(14, 442)
        Me.btnBunreiSettei.Name = "btnBunreiSettei"
        Me.btnBunreiSettei.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiSettei.TabIndex = 19
        '
        'btnBunreiSave
        '
        Me.btnBunreiSave.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnBunreiSave.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiSave.CausesValidation = False
        Me.btnBunreiSave.ImageName = "文例集へ登録_選択"
        Me.btnBunreiSave.Location = New System.Drawing.Point(14, 45)
        Me.btnBunreiSave.Name = "btnBunreiSave"
        Me.btnBunreiSave.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiSave.TabIndex = 17
        '
        'btnBunreiAllSave
        '
        Me.btnBunreiAllSave.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnBunreiAllSave.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiAllSave.CausesValidation = False
        Me.btnBunreiAllSave.ImageName = "文例集へ登録_全文"
        Me.btnBunreiAllSave.Location = New System.Drawing.Point(14, 0)
        Me.btnBunreiAllSave.Name = "btnBunreiAllSave"
        Me.btnBunreiAllSave.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiAllSave.TabIndex = 18
        '
        'pnlKyoukaSelect
        '
        Me.pnlKyoukaSelect.ArrangeValue = 2
        Me.pnlKyoukaSelect.BackColor = System.Drawing.Color.White
        Me.pnlKyoukaSelect.Controls.Add(Me.cmbKyouka)
        Me.pnlKyoukaSelect.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKyoukaSelect.Location = New System.Drawing.Point(0, 478)
        Me.pnlKyoukaSelect.Name = "pnlKyoukaSelect"
        Me.pnlKyoukaSelect.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKyoukaSelect.Size = New System.Drawing.Size(212, 73)
        Me.pnlKyoukaSelect.TabIndex = 20
        Me.pnlKyoukaSelect.Title = "教科の選択"
        '
        'cmbKyouka
        '
        Me.cmbKyouka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKyouka.FirstBrank = False
        Me.cmbKyouka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKyouka.IntegralHeight = False
        Me.cmbKyouka.Location = New System.Drawing.Point(20, 38)
        Me.cmbKyouka.Name = "cmbKyouka"
        Me.cmbKyouka.Size = New System.Drawing.Size(164, 23)
        Me.cmbKyouka.TabIndex = 3
        Me.cmbKyouka.Value = ""
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.ImageName = "クリア"
        Me.btnClear.Location = New System.Drawing.Point(14, 390)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(185, 33)
        Me.btnClear.TabIndex = 21
        '
        'btnDotokuAyumi
        '
        Me.btnDotokuAyumi.BackColor = System.Drawing.Color.Transparent
        Me.btnDotokuAyumi.Caption = "成長の記録【道徳】を開く"
        Me.btnDotokuAyumi.CaptionOffsetY = 1
        Me.btnDotokuAyumi.CaptionPosition = -1
        Me.btnDotokuAyumi.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDotokuAyumi.ForeColor = System.Drawing.Color.White
        Me.btnDotokuAyumi.ImageName = "B_blue"
        Me.btnDotokuAyumi.Location = New System.Drawing.Point(14, 15)
        Me.btnDotokuAyumi.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDotokuAyumi.Name = "btnDotokuAyumi"
        Me.btnDotokuAyumi.Size = New System.Drawing.Size(185, 33)
        Me.btnDotokuAyumi.TabIndex = 22
        '
        'btnPasteAyumi
        '
        Me.btnPasteAyumi.BackColor = System.Drawing.Color.Transparent
        Me.btnPasteAyumi.CausesValidation = False
        Me.btnPasteAyumi.ImageName = "通知表評価の貼り付け"
        Me.btnPasteAyumi.Location = New System.Drawing.Point(14, 52)
        Me.btnPasteAyumi.Name = "btnPasteAyumi"
        Me.btnPasteAyumi.Size = New System.Drawing.Size(185, 33)
        Me.btnPasteAyumi.TabIndex = 23
        Me.btnPasteAyumi.Visible = False
        '
        'btnGakiPaste
        '
        Me.btnGakiPaste.BackColor = System.Drawing.Color.Transparent
        Me.btnGakiPaste.Caption = "１～３学期の評価を貼り付け"
        Me.btnGakiPaste.Font = New System.Drawing.Font("メイリオ", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGakiPaste.ForeColor = System.Drawing.Color.White
        Me.btnGakiPaste.ImageName = "B_blue"
        Me.btnGakiPaste.Location = New System.Drawing.Point(11, 15)
        Me.btnGakiPaste.Margin = New System.Windows.Forms.Padding(5)
        Me.btnGakiPaste.Name = "btnGakiPaste"
        Me.btnGakiPaste.Size = New System.Drawing.Size(185, 33)
        Me.btnGakiPaste.TabIndex = 12
        Me.btnGakiPaste.Visible = False
        '
        'btnWordChanged
        '
        Me.btnWordChanged.BackColor = System.Drawing.Color.Transparent
        Me.btnWordChanged.ImageName = "B_検索置換B"
        Me.btnWordChanged.Location = New System.Drawing.Point(1022, 68)
        Me.btnWordChanged.Name = "btnWordChanged"
        Me.btnWordChanged.Size = New System.Drawing.Size(102, 33)
        Me.btnWordChanged.TabIndex = 3
        '
        'btnPasteJido
        '
        Me.btnPasteJido.BackColor = System.Drawing.Color.Transparent
        Me.btnPasteJido.ImageName = "B_児童情報の貼り付け"
        Me.btnPasteJido.Location = New System.Drawing.Point(14, 24)
        Me.btnPasteJido.Name = "btnPasteJido"
        Me.btnPasteJido.Size = New System.Drawing.Size(185, 33)
        Me.btnPasteJido.TabIndex = 4
        Me.btnPasteJido.Visible = False
        '
        'btnPasteNote
        '
        Me.btnPasteNote.BackColor = System.Drawing.Color.Transparent
        Me.btnPasteNote.ImageName = "B_みまもりノートの貼り付け"
        Me.btnPasteNote.Location = New System.Drawing.Point(11, 39)
        Me.btnPasteNote.Name = "btnPasteNote"
        Me.btnPasteNote.Size = New System.Drawing.Size(185, 33)
        Me.btnPasteNote.TabIndex = 49
        Me.btnPasteNote.Visible = False
        '
        'pnlKeisiki
        '
        Me.pnlKeisiki.ArrangeValue = 2
        Me.pnlKeisiki.BackColor = System.Drawing.Color.White
        Me.pnlKeisiki.Controls.Add(Me.rdbKeisiki2)
        Me.pnlKeisiki.Controls.Add(Me.rdbKeisiki1)
        Me.pnlKeisiki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKeisiki.Location = New System.Drawing.Point(0, 252)
        Me.pnlKeisiki.Name = "pnlKeisiki"
        Me.pnlKeisiki.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKeisiki.Size = New System.Drawing.Size(212, 65)
        Me.pnlKeisiki.TabIndex = 24
        Me.pnlKeisiki.Title = "形式の切替"
        Me.pnlKeisiki.Visible = False
        '
        'rdbKeisiki2
        '
        Me.rdbKeisiki2.AutoSize = True
        Me.rdbKeisiki2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbKeisiki2.Location = New System.Drawing.Point(107, 34)
        Me.rdbKeisiki2.Name = "rdbKeisiki2"
        Me.rdbKeisiki2.Size = New System.Drawing.Size(89, 19)
        Me.rdbKeisiki2.TabIndex = 0
        Me.rdbKeisiki2.TabStop = True
        Me.rdbKeisiki2.Text = "教科ごと"
        Me.rdbKeisiki2.UseVisualStyleBackColor = True
        '
        'rdbKeisiki1
        '
        Me.rdbKeisiki1.AutoSize = True
        Me.rdbKeisiki1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbKeisiki1.Location = New System.Drawing.Point(24, 34)
        Me.rdbKeisiki1.Name = "rdbKeisiki1"
        Me.rdbKeisiki1.Size = New System.Drawing.Size(57, 19)
        Me.rdbKeisiki1.TabIndex = 0
        Me.rdbKeisiki1.TabStop = True
        Me.rdbKeisiki1.Text = "１枠"
        Me.rdbKeisiki1.UseVisualStyleBackColor = True
        '
        'F_SyokenIchiran
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 689)
        Me.Controls.Add(Me.btnWordChanged)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.SYOKEN_ENG
        Me.IsSubDialog = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.Name = "F_SyokenIchiran"
        Me.SubTitle = "【一覧入力】"
        Me.Tag = ""
        Me.Title = "通知表の作成"
        Me.UNDOREDO使用 = True
        Me.UNDOREDO対象コンボ = Me.cmbKyouka
        Me.UseMaximumButton = False
        Me.キャンセルボタン = True
        Me.キャンセルボタン種類 = ComControl.ComHimaFormB.キャンセル種類.キャンセル
        Me.全校年度コンボ使用 = False
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.定型
        Me.Controls.SetChildIndex(Me.pnlOther, 0)
        Me.Controls.SetChildIndex(Me.pnlUndoRedo, 0)
        Me.Controls.SetChildIndex(Me.pnlRight, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.cmbClass, 0)
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.Controls.SetChildIndex(Me.btnTenkey, 0)
        Me.Controls.SetChildIndex(Me.btnWordChanged, 0)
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
        Me.pnlFontControlMeya.ResumeLayout(False)
        Me.pnlImagePreview.ResumeLayout(False)
        Me.pnlImagePreview.PerformLayout()
        Me.pnlFontControl.ResumeLayout(False)
        Me.pnlFontControl.PerformLayout()
        Me.pnlGaki.ResumeLayout(False)
        Me.pnlGaki.PerformLayout()
        Me.pnlKyoukaSelect.ResumeLayout(False)
        Me.pnlKeisiki.ResumeLayout(False)
        Me.pnlKeisiki.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
