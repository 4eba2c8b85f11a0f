<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComJidoBunrei
    Inherits ComControl.ComHimaSubFormA

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim CultureInfo1 As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim FarPoint_Win_ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim FarPoint_Win_ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(Global.System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(Global.System.Drawing.SystemColors.WindowFrame, 0))
        Dim FarPoint_Win_ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(Global.System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(Global.System.Drawing.SystemColors.WindowFrame, 0))
        Dim FarPoint_Win_ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(Global.System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(Global.System.Drawing.SystemColors.WindowFrame, 0))
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComJidoBunrei))
        Me.btnUp = New ComControl.ComButton()
        Me.btnDown = New ComControl.ComButton()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.txtSearch = New ComControl.ComEdit()
        Me.btnSearch = New ComControl.ComButton()
        Me.btnInsert = New ComControl.ComButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.cmbKomoku = New ComDialog.BunreiKomokuComboBox()
        Me.cmbNen = New ComDialog.BunreiNenComboBox()
        Me.cmbPoint = New ComDialog.BunreiPointConboBox()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
        Me.pnlBottom.SuspendLayout()
        CType(Me.txtSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 560)
        Me.pnlBottom.Size = New System.Drawing.Size(597, 63)
        '
        'btnOK
        '
        Me.btnOK.ImageName = "Excel出力"
        Me.btnOK.Location = New System.Drawing.Point(48, 16)
        Me.btnOK.Size = New System.Drawing.Size(123, 33)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(211, 14)
        '
        'btnDelete
        '
        Me.btnDelete.ImageName = "設定の書出_読込"
        Me.btnDelete.Location = New System.Drawing.Point(364, 16)
        Me.btnDelete.Size = New System.Drawing.Size(185, 33)
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnUp.CausesValidation = False
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnUp.ForeColor = System.Drawing.Color.Black
        Me.btnUp.Location = New System.Drawing.Point(565, 253)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(28, 81)
        Me.btnUp.TabIndex = 1
        Me.btnUp.Text = "▲"
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'btnDown
        '
        Me.btnDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnDown.CausesValidation = False
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnDown.ForeColor = System.Drawing.Color.Black
        Me.btnDown.Location = New System.Drawing.Point(565, 355)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(28, 81)
        Me.btnDown.TabIndex = 2
        Me.btnDown.Text = "▼"
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'XlsCreator1
        '
        Me.XlsCreator1.AppParams = Nothing
        Me.XlsCreator1.ChangeNameAddressMode = False
        Me.XlsCreator1.ChangeRefSheetAddressMode = False
        Me.XlsCreator1.TemporaryPath = Nothing
        '
        'txtSearch
        '
        Me.txtSearch.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtSearch.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSearch.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtSearch.HighlightText = True
        Me.txtSearch.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSearch.LengthAsByte = True
        Me.txtSearch.Location = New System.Drawing.Point(128, 146)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.NoChangeBackColor = False
        Me.txtSearch.ScrollBarControl = True
        Me.txtSearch.ShowContextMenu = False
        Me.txtSearch.Size = New System.Drawing.Size(275, 22)
        Me.txtSearch.TabIndex = 0
        Me.txtSearch.TagSave = False
        Me.txtSearch.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtSearch.TextVAlign = CType(2, GrapeCity.Win.Input.Interop.AlignVertical)
        Me.txtSearch.WordWrap = False
        Me.txtSearch.WrapMode = CType(0, GrapeCity.Win.Input.Interop.WrapMode)
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.SystemColors.Control
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.Black
        Me.btnSearch.Location = New System.Drawing.Point(457, 141)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(87, 30)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'btnInsert
        '
        Me.btnInsert.BackColor = System.Drawing.SystemColors.Control
        Me.btnInsert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInsert.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnInsert.ForeColor = System.Drawing.Color.Black
        Me.btnInsert.Location = New System.Drawing.Point(457, 55)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(87, 30)
        Me.btnInsert.TabIndex = 2
        Me.btnInsert.Text = "新規登録"
        Me.btnInsert.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 20)
        Me.Label3.TabIndex = 1395
        Me.Label3.Text = "通知表項目："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSearch
        '
        Me.lblSearch.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(24, 146)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(103, 20)
        Me.lblSearch.TabIndex = 1396
        Me.lblSearch.Text = "文字の検索："
        Me.lblSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbKomoku
        '
        Me.cmbKomoku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKomoku.FirstBrank = False
        Me.cmbKomoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKomoku.FormattingEnabled = True
        Me.cmbKomoku.IntegralHeight = False
        Me.cmbKomoku.Location = New System.Drawing.Point(129, 53)
        Me.cmbKomoku.Name = "cmbKomoku"
        Me.cmbKomoku.Size = New System.Drawing.Size(275, 23)
        Me.cmbKomoku.TabIndex = 1397
        Me.cmbKomoku.Value = ""
        Me.cmbKomoku.文例年コンボ = Me.cmbNen
        '
        'cmbNen
        '
        Me.cmbNen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen.FirstBrank = False
        Me.cmbNen.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen.FormattingEnabled = True
        Me.cmbNen.IntegralHeight = False
        Me.cmbNen.Location = New System.Drawing.Point(128, 84)
        Me.cmbNen.Name = "cmbNen"
        Me.cmbNen.Size = New System.Drawing.Size(275, 23)
        Me.cmbNen.TabIndex = 1399
        Me.cmbNen.Value = ""
        Me.cmbNen.文例ポイントコンボ = Me.cmbPoint
        '
        'cmbPoint
        '
        Me.cmbPoint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPoint.FirstBrank = False
        Me.cmbPoint.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPoint.FormattingEnabled = True
        Me.cmbPoint.IntegralHeight = False
        Me.cmbPoint.Location = New System.Drawing.Point(128, 115)
        Me.cmbPoint.Name = "cmbPoint"
        Me.cmbPoint.Size = New System.Drawing.Size(276, 23)
        Me.cmbPoint.TabIndex = 1400
        Me.cmbPoint.Value = ""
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
        Me.FpSpread1.BorderCollapse = CType(0, FarPoint.Win.Spread.BorderCollapse)
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = True
        Me.FpSpread1.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EditModePermanent = True
        Me.FpSpread1.EditModeReplace = True
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread1.Location = New System.Drawing.Point(12, 178)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.右左
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = CType(0, FarPoint.Win.Spread.SpreadPanningMode)
        Me.FpSpread1.PasteFromExcel = False
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(532, 376)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 1398
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread1.VerticalScrollBar.TabIndex = 1
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread1.コピーのみ = True
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        Me.FpSpread1.SetViewportTopRow(0, 0, 1)
        Me.FpSpread1.SetActiveViewport(0, -1, 0)
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '列数
        Me.FpSpread1_Sheet1.ColumnCount = 2
        '列見出し
        Me.FpSpread1_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        '総行数
        Me.FpSpread1_Sheet1.RowCount = 2
        '行見出し
        Me.FpSpread1_Sheet1.RowHeader.ColumnCount = 0
        'セル01_00
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = FarPoint_Win_ComplexBorder1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        'セル01_01
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = FarPoint_Win_ComplexBorder2
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "出席" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        'セル02_00
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Border = FarPoint_Win_ComplexBorder3
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(CultureInfo1.NumberFormat.Clone, System.IFormatProvider)
        CType(Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Value = 1
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        'セル02_01
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Border = FarPoint_Win_ComplexBorder4
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).CellType = TextCellType1
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        '列見出し
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 24.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 100.0!
        '固定行
        Me.FpSpread1_Sheet1.FrozenRowCount = 1
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        '行見出し
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        '行情報
        Me.FpSpread1_Sheet1.Rows.Get(0).Height = 18.0!
        Me.FpSpread1_Sheet1.Rows.Get(1).Height = 120.0!
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 20)
        Me.Label2.TabIndex = 1395
        Me.Label2.Text = "学年："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 115)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 20)
        Me.Label1.TabIndex = 1395
        Me.Label1.Text = "ポイント："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComJidoBunrei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(605, 627)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbPoint)
        Me.Controls.Add(Me.cmbNen)
        Me.Controls.Add(Me.FpSpread1)
        Me.Controls.Add(Me.cmbKomoku)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnInsert)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnDown)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ComJidoBunrei"
        Me.Text = "文例集"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.緑色
        Me.TitleString = "文例集"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.キャンセルOK
        Me.Controls.SetChildIndex(Me.btnDown, 0)
        Me.Controls.SetChildIndex(Me.btnUp, 0)
        Me.Controls.SetChildIndex(Me.txtSearch, 0)
        Me.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.Controls.SetChildIndex(Me.btnInsert, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.lblSearch, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.cmbKomoku, 0)
        Me.Controls.SetChildIndex(Me.FpSpread1, 0)
        Me.Controls.SetChildIndex(Me.cmbNen, 0)
        Me.Controls.SetChildIndex(Me.cmbPoint, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.txtSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnUp As ComControl.ComButton
    Friend WithEvents btnDown As ComControl.ComButton
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents txtSearch As ComControl.ComEdit
    Friend WithEvents btnSearch As ComControl.ComButton
    Friend WithEvents btnInsert As ComControl.ComButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents cmbKomoku As ComDialog.BunreiKomokuComboBox
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmbNen As ComDialog.BunreiNenComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbPoint As ComDialog.BunreiPointConboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
