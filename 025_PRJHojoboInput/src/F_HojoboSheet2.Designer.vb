<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_HojoboSheet2
    Inherits ComControl.ComHimaFormC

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
        Me.components = New System.ComponentModel.Container
        Dim CultureInfo1 As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim SelectionBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine))
        Dim SelectionBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim SelectionBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim SelectionBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinLine), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Me.btnSetteiHojobo = New ComControl.ComHimaButton
        Me.FpSpread1 = New ComSpread.ComSpread
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.chkPercent = New ComControl.ComCheckBox
        Me.pnlHyoka = New ComControl.ComHimaSubPanel
        Me.cmbGakiSogo = New ComControl.ComClassicComboBox
        Me.chkGakiSogo = New ComControl.ComCheckBox
        Me.cmbTest = New ComControl.ComClassicComboBox
        Me.chkTest = New ComControl.ComCheckBox
        Me.cmbHyouka = New ComControl.ComClassicComboBox
        Me.chkHyoka = New ComControl.ComCheckBox
        Me.cmbTangen = New ComControl.ComClassicComboBox
        Me.pnlTangen = New ComControl.ComHimaSubPanel
        Me.pnlPercent = New ComControl.ComHimaSubPanel
        InputMap1 = New FarPoint.Win.Spread.InputMap
        InputMap1.Parent = New FarPoint.Win.Spread.InputMap
        InputMap2 = New FarPoint.Win.Spread.InputMap
        InputMap2.Parent = New FarPoint.Win.Spread.InputMap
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
        Me.pnlHyoka.SuspendLayout()
        Me.pnlTangen.SuspendLayout()
        Me.pnlPercent.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.btnSetteiHojobo)
        Me.pnlRight.Controls.Add(Me.pnlPercent)
        Me.pnlRight.Controls.Add(Me.pnlTangen)
        Me.pnlRight.Controls.Add(Me.pnlHyoka)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.FpSpread1)
        '
        'btnSetteiHojobo
        '
        Me.btnSetteiHojobo.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnSetteiHojobo.BackColor = System.Drawing.Color.Transparent
        Me.btnSetteiHojobo.ImageName = "補助簿の設定"
        Me.btnSetteiHojobo.Location = New System.Drawing.Point(14, 531)
        Me.btnSetteiHojobo.Name = "btnSetteiHojobo"
        Me.btnSetteiHojobo.Size = New System.Drawing.Size(185, 33)
        Me.btnSetteiHojobo.TabIndex = 0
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
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = True
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.先頭行指定
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.先頭行指定
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.最終行指定
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.最終行指定
        Me.FpSpread1.Location = New System.Drawing.Point(3, 12)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.なし
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread1.PasteFromExcel = False
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Never]
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(868, 536)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 1
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread1.VerticalScrollBar.TabIndex = 1
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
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
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        Me.FpSpread1.SetViewportTopRow(0, 0, 1)
        Me.FpSpread1.SetActiveViewport(0, -1, 0)
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 2
        Me.FpSpread1_Sheet1.ColumnHeader.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.RowCount = 2
        Me.FpSpread1_Sheet1.RowHeader.ColumnCount = 0
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = SelectionBorder1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = SelectionBorder2
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "出席" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Border = SelectionBorder3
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
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Border = SelectionBorder4
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).CellType = TextCellType1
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
        'chkPercent
        '
        Me.chkPercent.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkPercent.Location = New System.Drawing.Point(20, 36)
        Me.chkPercent.Name = "chkPercent"
        Me.chkPercent.Size = New System.Drawing.Size(158, 24)
        Me.chkPercent.TabIndex = 2012
        Me.chkPercent.Text = "％で表示する。"
        Me.chkPercent.UseVisualStyleBackColor = True
        '
        'pnlHyoka
        '
        Me.pnlHyoka.ArrangeValue = 1
        Me.pnlHyoka.BackColor = System.Drawing.Color.White
        Me.pnlHyoka.Controls.Add(Me.cmbGakiSogo)
        Me.pnlHyoka.Controls.Add(Me.chkGakiSogo)
        Me.pnlHyoka.Controls.Add(Me.cmbTest)
        Me.pnlHyoka.Controls.Add(Me.chkTest)
        Me.pnlHyoka.Controls.Add(Me.cmbHyouka)
        Me.pnlHyoka.Controls.Add(Me.chkHyoka)
        Me.pnlHyoka.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlHyoka.Location = New System.Drawing.Point(0, 0)
        Me.pnlHyoka.Name = "pnlHyoka"
        Me.pnlHyoka.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlHyoka.Size = New System.Drawing.Size(212, 197)
        Me.pnlHyoka.TabIndex = 2013
        Me.pnlHyoka.Title = "表示項目"
        '
        'cmbGakiSogo
        '
        Me.cmbGakiSogo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGakiSogo.FirstBrank = False
        Me.cmbGakiSogo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbGakiSogo.FormattingEnabled = True
        Me.cmbGakiSogo.IntegralHeight = False
        Me.cmbGakiSogo.Location = New System.Drawing.Point(20, 164)
        Me.cmbGakiSogo.Name = "cmbGakiSogo"
        Me.cmbGakiSogo.Size = New System.Drawing.Size(146, 23)
        Me.cmbGakiSogo.TabIndex = 6
        Me.cmbGakiSogo.Value = ""
        '
        'chkGakiSogo
        '
        Me.chkGakiSogo.Checked = True
        Me.chkGakiSogo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGakiSogo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGakiSogo.Location = New System.Drawing.Point(20, 138)
        Me.chkGakiSogo.Name = "chkGakiSogo"
        Me.chkGakiSogo.Size = New System.Drawing.Size(166, 24)
        Me.chkGakiSogo.TabIndex = 5
        Me.chkGakiSogo.Text = "学期総合を表示する。"
        Me.chkGakiSogo.UseVisualStyleBackColor = True
        '
        'cmbTest
        '
        Me.cmbTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTest.FirstBrank = False
        Me.cmbTest.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTest.FormattingEnabled = True
        Me.cmbTest.IntegralHeight = False
        Me.cmbTest.Location = New System.Drawing.Point(20, 113)
        Me.cmbTest.Name = "cmbTest"
        Me.cmbTest.Size = New System.Drawing.Size(146, 23)
        Me.cmbTest.TabIndex = 6
        Me.cmbTest.Value = ""
        '
        'chkTest
        '
        Me.chkTest.Checked = True
        Me.chkTest.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTest.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTest.Location = New System.Drawing.Point(20, 87)
        Me.chkTest.Name = "chkTest"
        Me.chkTest.Size = New System.Drawing.Size(158, 24)
        Me.chkTest.TabIndex = 5
        Me.chkTest.Text = "テストを表示する。"
        Me.chkTest.UseVisualStyleBackColor = True
        '
        'cmbHyouka
        '
        Me.cmbHyouka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHyouka.FirstBrank = False
        Me.cmbHyouka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbHyouka.FormattingEnabled = True
        Me.cmbHyouka.IntegralHeight = False
        Me.cmbHyouka.Location = New System.Drawing.Point(20, 62)
        Me.cmbHyouka.Name = "cmbHyouka"
        Me.cmbHyouka.Size = New System.Drawing.Size(146, 23)
        Me.cmbHyouka.TabIndex = 7
        Me.cmbHyouka.Value = ""
        '
        'chkHyoka
        '
        Me.chkHyoka.Checked = True
        Me.chkHyoka.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHyoka.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHyoka.Location = New System.Drawing.Point(20, 36)
        Me.chkHyoka.Name = "chkHyoka"
        Me.chkHyoka.Size = New System.Drawing.Size(166, 24)
        Me.chkHyoka.TabIndex = 4
        Me.chkHyoka.Text = "評価項目を表示する。"
        Me.chkHyoka.UseVisualStyleBackColor = True
        '
        'cmbTangen
        '
        Me.cmbTangen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTangen.FirstBrank = False
        Me.cmbTangen.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTangen.FormattingEnabled = True
        Me.cmbTangen.IntegralHeight = False
        Me.cmbTangen.Location = New System.Drawing.Point(28, 36)
        Me.cmbTangen.Name = "cmbTangen"
        Me.cmbTangen.Size = New System.Drawing.Size(158, 23)
        Me.cmbTangen.TabIndex = 6
        Me.cmbTangen.Value = ""
        '
        'pnlTangen
        '
        Me.pnlTangen.ArrangeValue = 1
        Me.pnlTangen.BackColor = System.Drawing.Color.White
        Me.pnlTangen.Controls.Add(Me.cmbTangen)
        Me.pnlTangen.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlTangen.Location = New System.Drawing.Point(0, 207)
        Me.pnlTangen.Name = "pnlTangen"
        Me.pnlTangen.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlTangen.Size = New System.Drawing.Size(212, 69)
        Me.pnlTangen.TabIndex = 2022
        Me.pnlTangen.Title = "表示する単元"
        '
        'pnlPercent
        '
        Me.pnlPercent.ArrangeValue = 1
        Me.pnlPercent.BackColor = System.Drawing.Color.White
        Me.pnlPercent.Controls.Add(Me.chkPercent)
        Me.pnlPercent.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlPercent.Location = New System.Drawing.Point(0, 285)
        Me.pnlPercent.Name = "pnlPercent"
        Me.pnlPercent.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlPercent.Size = New System.Drawing.Size(212, 70)
        Me.pnlPercent.TabIndex = 2023
        Me.pnlPercent.Title = "人数の表示"
        '
        'F_HojoboSheet2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.IsSubDialog = True
        Me.Name = "F_HojoboSheet2"
        Me.SubTitle = "【単元別】"
        Me.Tag = ""
        Me.Title = "補助簿一覧"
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
        Me.pnlHyoka.ResumeLayout(False)
        Me.pnlTangen.ResumeLayout(False)
        Me.pnlPercent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSetteiHojobo As ComControl.ComHimaButton
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents chkPercent As ComControl.ComCheckBox
    Friend WithEvents pnlHyoka As ComControl.ComHimaSubPanel
    Friend WithEvents cmbHyouka As ComControl.ComClassicComboBox
    Friend WithEvents cmbTest As ComControl.ComClassicComboBox
    Friend WithEvents chkTest As ComControl.ComCheckBox
    Friend WithEvents chkHyoka As ComControl.ComCheckBox
    Friend WithEvents cmbGakiSogo As ComControl.ComClassicComboBox
    Friend WithEvents chkGakiSogo As ComControl.ComCheckBox
    Friend WithEvents cmbTangen As ComControl.ComClassicComboBox
    Friend WithEvents pnlPercent As ComControl.ComHimaSubPanel
    Friend WithEvents pnlTangen As ComControl.ComHimaSubPanel
End Class
