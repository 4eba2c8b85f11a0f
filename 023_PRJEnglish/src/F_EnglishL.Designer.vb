Partial Class F_EnglishL
    Inherits ComControl.ComHimaFormC

    '''<summary>
    '''Designer で必要なメソッドです。
    '''コード エディタを使用して変更しないでください。
    '''</summary>
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap4 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim CultureInfo1 As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me.sprBody = New ComSpread.ComSpread()
        Me.sprBody_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.btnBunreiSave = New ComControl.ComHimaButton()
        Me.btnBunreiAllSave = New ComControl.ComHimaButton()
        Me.btnBunreiSettei = New ComControl.ComHimaButton()
        Me.pnlFontControlMeya = New ComControl.ComHimaSubPanel()
        Me.lblMeyasu = New System.Windows.Forms.Label()
        Me.pnlImagePreview = New ComControl.ComHimaSubPanel()
        Me.chkImagePreview = New ComControl.ComCheckBox()
        Me.pnlFontControl = New ComControl.ComHimaSubPanel()
        Me.chkFontControl = New ComControl.ComCheckBox()
        Me.btnGakiPaste = New ComControl.ComHimaButton()
        Me.btnWordChanged = New ComControl.ComHimaButton()
        Me.btnTsuuchihyoPaste = New ComControl.ComHimaButton()
        Me.pnlKeisiki = New ComControl.ComHimaSubPanel()
        Me.rdbGaiInput2 = New ComControl.ComRadioButton()
        Me.rdbGaiInput1 = New ComControl.ComRadioButton()
        InputMap1.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap4.Parent = New FarPoint.Win.Spread.InputMap()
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
        Me.pnlFontControlMeya.SuspendLayout()
        Me.pnlImagePreview.SuspendLayout()
        Me.pnlFontControl.SuspendLayout()
        Me.pnlKeisiki.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.pnlKeisiki)
        Me.pnlRight.Controls.Add(Me.btnTsuuchihyoPaste)
        Me.pnlRight.Controls.Add(Me.btnGakiPaste)
        Me.pnlRight.Controls.Add(Me.pnlFontControlMeya)
        Me.pnlRight.Controls.Add(Me.pnlImagePreview)
        Me.pnlRight.Controls.Add(Me.pnlFontControl)
        Me.pnlRight.Controls.Add(Me.btnBunreiSettei)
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
        Me.sprBody.BackColor = System.Drawing.Color.LightYellow
        Me.sprBody.BorderCollapse = CType(0, FarPoint.Win.Spread.BorderCollapse)
        Me.sprBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprBody.CellModified = False
        Me.sprBody.ClipboardPasteFlg = True
        Me.sprBody.ColumnsFromExcel = 3
        Me.sprBody.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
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
        Me.sprBody.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.sprBody.HorizontalScrollBar.TabIndex = 0
        Me.sprBody.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprBody.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.sprBody.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.sprBody.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.sprBody.Location = New System.Drawing.Point(6, 11)
        Me.sprBody.MoveCellAction = ComSpread.ComSpread.カーソル方向.なし
        Me.sprBody.Name = "sprBody"
        Me.sprBody.PairSpread = Nothing
        Me.sprBody.PanningMode = CType(0, FarPoint.Win.Spread.SpreadPanningMode)
        Me.sprBody.PasteFromExcel = True
        Me.sprBody.PasteNextSpread = Nothing
        Me.sprBody.RetainSelectionBlock = False
        Me.sprBody.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.sprBody.ScrollBarControl = True
        Me.sprBody.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.sprBody.SetContextMenu = True
        Me.sprBody.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBody_Sheet1})
        Me.sprBody.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.sprBody.ShowGrippersInEditingStatus = False
        Me.sprBody.Size = New System.Drawing.Size(865, 535)
        Me.sprBody.SubjectWordWrapEndRow = Nothing
        Me.sprBody.SubjectWordWrapPairMoveRow = -1
        Me.sprBody.SubjectWordWrapStaRow = Nothing
        Me.sprBody.TabIndex = 1
        Me.sprBody.TabKeyAction = ComSpread.ComSpread.移動方向.右
        Me.sprBody.TangenWordWrapEndColumn = Nothing
        Me.sprBody.TangenWordWrapStaColumn = Nothing
        Me.sprBody.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprBody.VerticalScrollBar.Name = ""
        Me.sprBody.VerticalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprBody.VerticalScrollBar.TabIndex = 3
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
        Me.sprBody.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        Me.sprBody.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        Me.sprBody.SetViewportLeftColumn(0, 0, 2)
        Me.sprBody.SetViewportTopRow(0, 0, 1)
        Me.sprBody.SetActiveViewport(0, -1, -1)
        '
        'sprBody_Sheet1
        '
        Me.sprBody_Sheet1.Reset()
        Me.sprBody_Sheet1.SheetName = "Sheet1"
        'Initialize Model Data
        Me.sprBody_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBody_Sheet1.ColumnCount = 2
        Me.sprBody_Sheet1.ColumnFooter.RowCount = 0
        Me.sprBody_Sheet1.RowCount = 2
        Me.sprBody_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Lavender
        Me.sprBody_Sheet1.Cells.Get(0, 0).Border = ComplexBorder1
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
        Me.sprBody_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(CultureInfo1.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.sprBody_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.sprBody_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.sprBody_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.sprBody_Sheet1.Cells.Get(1, 0).Value = 1
        Me.sprBody_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprBody_Sheet1.Cells.Get(1, 1).Border = ComplexBorder4
        Me.sprBody_Sheet1.Cells.Get(1, 1).CellType = TextCellType1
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
        Me.XlsCreator1.TemporaryPath = Nothing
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
        Me.btnBunreiSettei.Location = New System.Drawing.Point(14, 360)
        Me.btnBunreiSettei.Name = "btnBunreiSettei"
        Me.btnBunreiSettei.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiSettei.TabIndex = 2
        '
        'pnlFontControlMeya
        '
        Me.pnlFontControlMeya.ArrangeValue = 2
        Me.pnlFontControlMeya.BackColor = System.Drawing.Color.White
        Me.pnlFontControlMeya.Controls.Add(Me.lblMeyasu)
        Me.pnlFontControlMeya.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFontControlMeya.Location = New System.Drawing.Point(0, 130)
        Me.pnlFontControlMeya.Name = "pnlFontControlMeya"
        Me.pnlFontControlMeya.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFontControlMeya.Size = New System.Drawing.Size(212, 65)
        Me.pnlFontControlMeya.TabIndex = 12
        Me.pnlFontControlMeya.Title = "入力した文字数"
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
        Me.pnlImagePreview.Location = New System.Drawing.Point(0, 280)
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
        Me.chkImagePreview.MoveType = ComControl.ComCheckBox.遷移タイプ.Ｘ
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
        Me.pnlFontControl.Location = New System.Drawing.Point(0, 205)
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
        Me.chkFontControl.MoveType = ComControl.ComCheckBox.遷移タイプ.Ｘ
        Me.chkFontControl.Name = "chkFontControl"
        Me.chkFontControl.Size = New System.Drawing.Size(42, 19)
        Me.chkFontControl.TabIndex = 0
        Me.chkFontControl.Text = "ON"
        Me.chkFontControl.UseVisualStyleBackColor = True
        '
        'btnGakiPaste
        '
        Me.btnGakiPaste.BackColor = System.Drawing.Color.Transparent
        Me.btnGakiPaste.Caption = "１～３学期の評価を貼り付け"
        Me.btnGakiPaste.Font = New System.Drawing.Font("メイリオ", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGakiPaste.ForeColor = System.Drawing.Color.White
        Me.btnGakiPaste.ImageName = "B_blue"
        Me.btnGakiPaste.Location = New System.Drawing.Point(14, 471)
        Me.btnGakiPaste.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnGakiPaste.Name = "btnGakiPaste"
        Me.btnGakiPaste.Size = New System.Drawing.Size(185, 33)
        Me.btnGakiPaste.TabIndex = 13
        Me.btnGakiPaste.Visible = False
        '
        'btnWordChanged
        '
        Me.btnWordChanged.BackColor = System.Drawing.Color.Transparent
        Me.btnWordChanged.ImageName = "B_検索置換B"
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
        Me.btnTsuuchihyoPaste.Location = New System.Drawing.Point(14, 430)
        Me.btnTsuuchihyoPaste.Name = "btnTsuuchihyoPaste"
        Me.btnTsuuchihyoPaste.Size = New System.Drawing.Size(185, 33)
        Me.btnTsuuchihyoPaste.TabIndex = 14
        '
        'pnlKeisiki
        '
        Me.pnlKeisiki.ArrangeValue = 2
        Me.pnlKeisiki.BackColor = System.Drawing.Color.White
        Me.pnlKeisiki.Controls.Add(Me.rdbGaiInput2)
        Me.pnlKeisiki.Controls.Add(Me.rdbGaiInput1)
        Me.pnlKeisiki.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKeisiki.Location = New System.Drawing.Point(0, 485)
        Me.pnlKeisiki.Name = "pnlKeisiki"
        Me.pnlKeisiki.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKeisiki.Size = New System.Drawing.Size(212, 84)
        Me.pnlKeisiki.TabIndex = 15
        Me.pnlKeisiki.Title = "形式の切替"
        '
        'rdbGaiInput2
        '
        Me.rdbGaiInput2.AutoSize = True
        Me.rdbGaiInput2.CausesValidation = False
        Me.rdbGaiInput2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGaiInput2.Location = New System.Drawing.Point(20, 36)
        Me.rdbGaiInput2.Name = "rdbGaiInput2"
        Me.rdbGaiInput2.Size = New System.Drawing.Size(89, 19)
        Me.rdbGaiInput2.TabIndex = 1
        Me.rdbGaiInput2.Text = "所見形式"
        Me.rdbGaiInput2.UseVisualStyleBackColor = True
        '
        'rdbGaiInput1
        '
        Me.rdbGaiInput1.AutoSize = True
        Me.rdbGaiInput1.CausesValidation = False
        Me.rdbGaiInput1.Checked = True
        Me.rdbGaiInput1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGaiInput1.Location = New System.Drawing.Point(20, 57)
        Me.rdbGaiInput1.Name = "rdbGaiInput1"
        Me.rdbGaiInput1.Size = New System.Drawing.Size(105, 19)
        Me.rdbGaiInput1.TabIndex = 2
        Me.rdbGaiInput1.TabStop = True
        Me.rdbGaiInput1.Text = "３観点形式"
        Me.rdbGaiInput1.UseVisualStyleBackColor = True
        '
        'F_EnglishL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Controls.Add(Me.btnWordChanged)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.読込
        Me.IsSubDialog = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.外国語活動
        Me.Name = "F_EnglishL"
        Me.Tag = ""
        Me.Title = "外国語活動の記録"
        Me.UNDOREDO使用 = True
        Me.UseMaximumButton = False
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.前期後期
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.小学校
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
        Me.pnlFontControlMeya.ResumeLayout(False)
        Me.pnlImagePreview.ResumeLayout(False)
        Me.pnlImagePreview.PerformLayout()
        Me.pnlFontControl.ResumeLayout(False)
        Me.pnlFontControl.PerformLayout()
        Me.pnlKeisiki.ResumeLayout(False)
        Me.pnlKeisiki.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
