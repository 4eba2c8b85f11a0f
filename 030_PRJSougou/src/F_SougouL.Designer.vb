Partial Class F_SougouL
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ComplexBorder8 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine))
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim ComplexBorder9 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim scrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim scrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim System_Globalization_CultureInfo1 As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim KeyMap2 As FarPoint.Win.Spread.InputMap
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprBody = New ComSpread.ComSpread()
        Me.sprBody_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.btnBunreiSave = New ComControl.ComHimaButton()
        Me.btnBunreiAllSave = New ComControl.ComHimaButton()
        Me.btnBunreiSettei = New ComControl.ComHimaButton()
        Me.pnlImagePreview = New ComControl.ComHimaSubPanel()
        Me.chkImagePreview = New ComControl.ComCheckBox()
        Me.pnlFontControl = New ComControl.ComHimaSubPanel()
        Me.chkFontControl = New ComControl.ComCheckBox()
        Me.pnlFontControlMeya = New ComControl.ComHimaSubPanel()
        Me.lblMeyasu = New System.Windows.Forms.Label()
        Me.pnlGaki = New ComControl.ComHimaSubPanel()
        Me.rdbGakiAll = New ComControl.ComRadioButton()
        Me.rdbGakiNow = New ComControl.ComRadioButton()
        Me.btnGakiPaste = New ComControl.ComHimaButton()
        Me.btnWordChanged = New ComControl.ComHimaButton()
        Me.btnTsuuchihyoPaste = New ComControl.ComHimaButton()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
        InputMap2.Parent = New FarPoint.Win.Spread.InputMap()
        KeyMap2 = New FarPoint.Win.Spread.InputMap()
        KeyMap2.Parent = New FarPoint.Win.Spread.InputMap()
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
        CType(Me.sprBody, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBody_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImagePreview.SuspendLayout()
        Me.pnlFontControl.SuspendLayout()
        Me.pnlFontControlMeya.SuspendLayout()
        Me.pnlGaki.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.btnBunreiSettei)
        Me.pnlRight.Controls.Add(Me.btnGakiPaste)
        Me.pnlRight.Controls.Add(Me.btnTsuuchihyoPaste)
        Me.pnlRight.Controls.Add(Me.pnlGaki)
        Me.pnlRight.Controls.Add(Me.pnlImagePreview)
        Me.pnlRight.Controls.Add(Me.pnlFontControl)
        Me.pnlRight.Controls.Add(Me.pnlFontControlMeya)
        Me.pnlRight.Controls.Add(Me.btnBunreiSave)
        Me.pnlRight.Controls.Add(Me.btnBunreiAllSave)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.sprBody)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(168, 7)
        '
        'pnlUndoRedo
        '
        Me.pnlUndoRedo.Location = New System.Drawing.Point(932, 65)
        '
        'sprBody
        '
        Me.sprBody.AccessibleDescription = "sprBody, Sheet1, Row 0, Column 0, "
        Me.sprBody.AllowUserToTouchZoom = False
        Me.sprBody.AllowUserZoom = False
        Me.sprBody.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sprBody.BackColor = System.Drawing.Color.LightYellow
        Me.sprBody.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.sprBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprBody.CellModified = False
        Me.sprBody.ClipboardPasteFlg = True
        Me.sprBody.ColumnsFromExcel = 3
        Me.sprBody.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Never]
        Me.sprBody.EditCell = Nothing
        Me.sprBody.EditModePermanent = True
        Me.sprBody.EditModeReplace = True
        Me.sprBody.EnterMove = True
        Me.sprBody.ExcelPaste = False
        Me.sprBody.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.sprBody.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.sprBody.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.sprBody.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.sprBody.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprBody.HorizontalScrollBar.Name = ""
        Me.sprBody.HorizontalScrollBar.Renderer = scrollBarRenderer1
        Me.sprBody.HorizontalScrollBar.TabIndex = 0
        Me.sprBody.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprBody.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.sprBody.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.sprBody.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.sprBody.Location = New System.Drawing.Point(6, 11)
        Me.sprBody.MoveCellAction = ComSpread.ComSpread.カーソル方向.前後セル
        Me.sprBody.Name = "sprBody"
        Me.sprBody.PairSpread = Nothing
        Me.sprBody.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.sprBody.PasteFromExcel = True
        Me.sprBody.PasteNextSpread = Nothing
        Me.sprBody.RetainSelectionBlock = False
        Me.sprBody.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Never]
        Me.sprBody.ScrollBarControl = True
        Me.sprBody.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.sprBody.SetContextMenu = True
        Me.sprBody.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBody_Sheet1})
        Me.sprBody.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.sprBody.ShowGrippersInEditingStatus = False
        Me.sprBody.Size = New System.Drawing.Size(865, 529)
        Me.sprBody.SubjectWordWrapEndRow = Nothing
        Me.sprBody.SubjectWordWrapPairMoveRow = -1
        Me.sprBody.SubjectWordWrapStaRow = Nothing
        Me.sprBody.TabIndex = 1
        Me.sprBody.TabKeyAction = ComSpread.ComSpread.移動方向.右
        Me.sprBody.TangenWordWrapEndColumn = Nothing
        Me.sprBody.TangenWordWrapStaColumn = Nothing
        Me.sprBody.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprBody.VerticalScrollBar.Name = ""
        Me.sprBody.VerticalScrollBar.Renderer = scrollBarRenderer2
        Me.sprBody.VerticalScrollBar.TabIndex = 3
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(Global.Microsoft.VisualBasic.ChrW(61)), FarPoint.Win.Spread.SpreadActions.StartEditingFormula)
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
        Me.sprBody.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        Me.sprBody.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, KeyMap2)
        Me.sprBody.SetViewportLeftColumn(0, 0, 2)
        Me.sprBody.SetViewportTopRow(0, 0, 1)
        Me.sprBody.SetActiveViewport(0, -1, -1)
        '
        'sprBody_Sheet1
        '
        Me.sprBody_Sheet1.Reset()
        Me.sprBody_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.sprBody_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBody_Sheet1.ColumnCount = 2
        Me.sprBody_Sheet1.ColumnFooter.RowCount = 0
        Me.sprBody_Sheet1.RowCount = 2
        Me.sprBody_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Lavender
        Me.sprBody_Sheet1.Cells.Get(0, 0).Border = ComplexBorder8
        Me.sprBody_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.sprBody_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.sprBody_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBody_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.sprBody_Sheet1.Cells.Get(0, 0).Locked = True
        Me.sprBody_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.sprBody_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.sprBody_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBody_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Lavender
        Me.sprBody_Sheet1.Cells.Get(0, 1).Border = ComplexBorder2
        Me.sprBody_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.sprBody_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBody_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.sprBody_Sheet1.Cells.Get(0, 1).Locked = True
        Me.sprBody_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.sprBody_Sheet1.Cells.Get(0, 1).Value = "出席" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.sprBody_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBody_Sheet1.Cells.Get(1, 0).Border = ComplexBorder3
        Me.sprBody_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.sprBody_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBody_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.sprBody_Sheet1.Cells.Get(1, 0).Locked = True
        Me.sprBody_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(System_Globalization_CultureInfo1.NumberFormat.Clone(), System.IFormatProvider)
        CType(Me.sprBody_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.sprBody_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.sprBody_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.sprBody_Sheet1.Cells.Get(1, 0).Value = 1
        Me.sprBody_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBody_Sheet1.Cells.Get(1, 1).Border = ComplexBorder9
        Me.sprBody_Sheet1.Cells.Get(1, 1).CellType = TextCellType4
        Me.sprBody_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.sprBody_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.sprBody_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBody_Sheet1.ColumnFooter.RowCount = 0
        Me.sprBody_Sheet1.ColumnHeader.Visible = False
        Me.sprBody_Sheet1.Columns.Get(0).Width = 24.0!
        Me.sprBody_Sheet1.Columns.Get(1).Width = 135.0!
        Me.sprBody_Sheet1.FrozenColumnCount = 2
        Me.sprBody_Sheet1.FrozenRowCount = 1
        Me.sprBody_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprBody_Sheet1.RowHeader.Visible = False
        Me.sprBody_Sheet1.Rows.Get(0).Height = 18.0!
        Me.sprBody_Sheet1.Rows.Get(1).Height = 120.0!
        Me.sprBody_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'XlsCreator1
        '
        Me.XlsCreator1.AppParams = Nothing
        Me.XlsCreator1.ChangeNameAddressMode = False
        Me.XlsCreator1.ChangeRefSheetAddressMode = False
        Me.XlsCreator1.TemporaryPath = ""
        '
        'btnBunreiSave
        '
        Me.btnBunreiSave.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnBunreiSave.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiSave.CausesValidation = False
        Me.btnBunreiSave.ImageName = "文例集へ登録_選択"
        Me.btnBunreiSave.Location = New System.Drawing.Point(14, 43)
        Me.btnBunreiSave.Name = "btnBunreiSave"
        Me.btnBunreiSave.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiSave.TabIndex = 1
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
        Me.btnBunreiAllSave.TabIndex = 0
        '
        'btnBunreiSettei
        '
        Me.btnBunreiSettei.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnBunreiSettei.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiSettei.CausesValidation = False
        Me.btnBunreiSettei.ImageName = "文例集を開く"
        Me.btnBunreiSettei.Location = New System.Drawing.Point(14, 408)
        Me.btnBunreiSettei.Name = "btnBunreiSettei"
        Me.btnBunreiSettei.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiSettei.TabIndex = 2
        '
        'pnlImagePreview
        '
        Me.pnlImagePreview.ArrangeValue = 2
        Me.pnlImagePreview.BackColor = System.Drawing.Color.White
        Me.pnlImagePreview.Controls.Add(Me.chkImagePreview)
        Me.pnlImagePreview.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlImagePreview.Location = New System.Drawing.Point(0, 236)
        Me.pnlImagePreview.Name = "pnlImagePreview"
        Me.pnlImagePreview.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlImagePreview.Size = New System.Drawing.Size(212, 65)
        Me.pnlImagePreview.TabIndex = 4
        Me.pnlImagePreview.Title = "リアルプレビュー"
        '
        'chkImagePreview
        '
        Me.chkImagePreview.AutoSize = True
        Me.chkImagePreview.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkImagePreview.Location = New System.Drawing.Point(20, 36)
        Me.chkImagePreview.MoveType = ComControl.ComCheckBox.遷移タイプ.Enter移動
        Me.chkImagePreview.Name = "chkImagePreview"
        Me.chkImagePreview.Size = New System.Drawing.Size(42, 19)
        Me.chkImagePreview.TabIndex = 0
        Me.chkImagePreview.Text = "ON"
        Me.chkImagePreview.UseVisualStyleBackColor = True
        '
        'pnlFontControl
        '
        Me.pnlFontControl.ArrangeValue = 2
        Me.pnlFontControl.BackColor = System.Drawing.Color.White
        Me.pnlFontControl.Controls.Add(Me.chkFontControl)
        Me.pnlFontControl.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFontControl.Location = New System.Drawing.Point(0, 161)
        Me.pnlFontControl.Name = "pnlFontControl"
        Me.pnlFontControl.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFontControl.Size = New System.Drawing.Size(212, 65)
        Me.pnlFontControl.TabIndex = 3
        Me.pnlFontControl.Title = "自動フォント調整"
        '
        'chkFontControl
        '
        Me.chkFontControl.AutoSize = True
        Me.chkFontControl.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControl.Location = New System.Drawing.Point(20, 36)
        Me.chkFontControl.MoveType = ComControl.ComCheckBox.遷移タイプ.Enter移動
        Me.chkFontControl.Name = "chkFontControl"
        Me.chkFontControl.Size = New System.Drawing.Size(42, 19)
        Me.chkFontControl.TabIndex = 0
        Me.chkFontControl.Text = "ON"
        Me.chkFontControl.UseVisualStyleBackColor = True
        '
        'pnlFontControlMeya
        '
        Me.pnlFontControlMeya.ArrangeValue = 2
        Me.pnlFontControlMeya.BackColor = System.Drawing.Color.White
        Me.pnlFontControlMeya.Controls.Add(Me.lblMeyasu)
        Me.pnlFontControlMeya.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFontControlMeya.Location = New System.Drawing.Point(0, 86)
        Me.pnlFontControlMeya.Name = "pnlFontControlMeya"
        Me.pnlFontControlMeya.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFontControlMeya.Size = New System.Drawing.Size(212, 65)
        Me.pnlFontControlMeya.TabIndex = 9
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
        'pnlGaki
        '
        Me.pnlGaki.ArrangeValue = 2
        Me.pnlGaki.BackColor = System.Drawing.Color.White
        Me.pnlGaki.Controls.Add(Me.rdbGakiAll)
        Me.pnlGaki.Controls.Add(Me.rdbGakiNow)
        Me.pnlGaki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlGaki.Location = New System.Drawing.Point(0, 311)
        Me.pnlGaki.Name = "pnlGaki"
        Me.pnlGaki.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlGaki.Size = New System.Drawing.Size(212, 87)
        Me.pnlGaki.TabIndex = 4
        Me.pnlGaki.Title = "表示の切替"
        '
        'rdbGakiAll
        '
        Me.rdbGakiAll.AutoSize = True
        Me.rdbGakiAll.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGakiAll.Location = New System.Drawing.Point(18, 60)
        Me.rdbGakiAll.Name = "rdbGakiAll"
        Me.rdbGakiAll.Size = New System.Drawing.Size(105, 19)
        Me.rdbGakiAll.TabIndex = 1
        Me.rdbGakiAll.Text = "全学期表示"
        Me.rdbGakiAll.UseVisualStyleBackColor = True
        '
        'rdbGakiNow
        '
        Me.rdbGakiNow.AutoSize = True
        Me.rdbGakiNow.Checked = True
        Me.rdbGakiNow.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGakiNow.Location = New System.Drawing.Point(19, 35)
        Me.rdbGakiNow.Name = "rdbGakiNow"
        Me.rdbGakiNow.Size = New System.Drawing.Size(89, 19)
        Me.rdbGakiNow.TabIndex = 1
        Me.rdbGakiNow.TabStop = True
        Me.rdbGakiNow.Text = "学期表示"
        Me.rdbGakiNow.UseVisualStyleBackColor = True
        '
        'btnGakiPaste
        '
        Me.btnGakiPaste.BackColor = System.Drawing.Color.Transparent
        Me.btnGakiPaste.Caption = "１～３学期の評価を貼り付け"
        Me.btnGakiPaste.Font = New System.Drawing.Font("メイリオ", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGakiPaste.ForeColor = System.Drawing.Color.White
        Me.btnGakiPaste.ImageName = "B_blue"
        Me.btnGakiPaste.Location = New System.Drawing.Point(4, 494)
        Me.btnGakiPaste.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnGakiPaste.Name = "btnGakiPaste"
        Me.btnGakiPaste.Size = New System.Drawing.Size(185, 33)
        Me.btnGakiPaste.TabIndex = 14
        '
        'btnWordChanged
        '
        Me.btnWordChanged.BackColor = System.Drawing.Color.Transparent
        Me.btnWordChanged.ImageName = "B_語尾の変換B"
        Me.btnWordChanged.Location = New System.Drawing.Point(1021, 68)
        Me.btnWordChanged.Name = "btnWordChanged"
        Me.btnWordChanged.Size = New System.Drawing.Size(102, 33)
        Me.btnWordChanged.TabIndex = 2
        '
        'btnTsuuchihyoPaste
        '
        Me.btnTsuuchihyoPaste.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnTsuuchihyoPaste.BackColor = System.Drawing.Color.Transparent
        Me.btnTsuuchihyoPaste.ImageName = "通知表評価の貼り付け"
        Me.btnTsuuchihyoPaste.Location = New System.Drawing.Point(14, 447)
        Me.btnTsuuchihyoPaste.Name = "btnTsuuchihyoPaste"
        Me.btnTsuuchihyoPaste.Size = New System.Drawing.Size(185, 33)
        Me.btnTsuuchihyoPaste.TabIndex = 49
        '
        'F_SougouL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Controls.Add(Me.btnWordChanged)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.星
        Me.IsSubDialog = True
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.L_総合的な学習の時間の記録
        Me.Name = "F_SougouL"
        Me.Tag = ""
        Me.Title = "総合的な学習の時間の記録"
        Me.UNDOREDO使用 = True
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.学期
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.なし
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
        CType(Me.sprBody, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBody_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImagePreview.ResumeLayout(False)
        Me.pnlImagePreview.PerformLayout()
        Me.pnlFontControl.ResumeLayout(False)
        Me.pnlFontControl.PerformLayout()
        Me.pnlFontControlMeya.ResumeLayout(False)
        Me.pnlGaki.ResumeLayout(False)
        Me.pnlGaki.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
