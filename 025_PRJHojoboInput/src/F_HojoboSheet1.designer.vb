<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_HojoboSheet1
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
        Me.components = New System.ComponentModel.Container()
        Dim FpSpread1_ScrollBar1_Renderer As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim FpSpread1_ScrollBar2_Renderer As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim culture_ja_JP As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim FpSpread1_Sheet1_Cell0_CellBorder As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim FpSpread1_Sheet1_Cell1_CellBorder As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim FpSpread1_Sheet1_Cell10_CellBorder As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim FpSpread1_Sheet1_Cell11_CellBorder As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim FpSpread1_InputMapWhenAncestorOfFocusedNormal As FarPoint.Win.Spread.InputMap
        Dim FpSpread1_InputMapWhenFocusedNormal As FarPoint.Win.Spread.InputMap
        Dim FpSpread1_Sheet1_Cell1_CellType As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.btnSetteiHojobo = New ComControl.ComHimaButton()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.chkKanten13 = New ComControl.ComCheckBox()
        Me.chkKanten12 = New ComControl.ComCheckBox()
        Me.chkPercent = New ComControl.ComCheckBox()
        Me.chkKanten11 = New ComControl.ComCheckBox()
        Me.pnlHyoka = New ComControl.ComHimaSubPanel()
        Me.cmbGakiSogo = New ComControl.ComClassicComboBox()
        Me.chkGakiSogo = New ComControl.ComCheckBox()
        Me.cmbTest = New ComControl.ComClassicComboBox()
        Me.chkTest = New ComControl.ComCheckBox()
        Me.cmbHyouka = New ComControl.ComClassicComboBox()
        Me.chkHyoka = New ComControl.ComCheckBox()
        Me.pnlHyouji = New ComControl.ComHimaSubPanel()
        Me.rdbHyoji2 = New ComControl.ComRadioButton()
        Me.rdbHyoji1 = New ComControl.ComRadioButton()
        Me.pnlKanten = New ComControl.ComHimaSubPanel()
        Me.pnlPercent = New ComControl.ComHimaSubPanel()
        FpSpread1_InputMapWhenFocusedNormal = New FarPoint.Win.Spread.InputMap()
        FpSpread1_InputMapWhenFocusedNormal.Parent = New FarPoint.Win.Spread.InputMap()
        FpSpread1_InputMapWhenAncestorOfFocusedNormal = New FarPoint.Win.Spread.InputMap()
        FpSpread1_InputMapWhenAncestorOfFocusedNormal.Parent = New FarPoint.Win.Spread.InputMap()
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
        Me.pnlHyouji.SuspendLayout()
        Me.pnlKanten.SuspendLayout()
        Me.pnlPercent.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.btnSetteiHojobo)
        Me.pnlRight.Controls.Add(Me.pnlPercent)
        Me.pnlRight.Controls.Add(Me.pnlHyouji)
        Me.pnlRight.Controls.Add(Me.pnlKanten)
        Me.pnlRight.Controls.Add(Me.pnlHyoka)
        Me.btnCancel.Location = New System.Drawing.Point(850, 12)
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
        Me.FpSpread1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderCollapse = CType(0, FarPoint.Win.Spread.BorderCollapse)
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = True
        Me.FpSpread1.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.Skip
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.Skip
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = FpSpread1_ScrollBar1_Renderer
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.Stop
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.Stop
        Me.FpSpread1.Location = New System.Drawing.Point(3, 12)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.Right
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
        Me.FpSpread1.Size = New System.Drawing.Size(868, 536)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 1
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = FpSpread1_ScrollBar2_Renderer
        Me.FpSpread1.VerticalScrollBar.TabIndex = 1
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        FpSpread1_InputMapWhenFocusedNormal.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), FarPoint.Win.Spread.SpreadActions.StartEditingFormula)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.V, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.SelectRow)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Undo)
        FpSpread1_InputMapWhenFocusedNormal.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Redo)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, FpSpread1_InputMapWhenFocusedNormal)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, FpSpread1_InputMapWhenAncestorOfFocusedNormal)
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
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = FpSpread1_Sheet1_Cell0_CellBorder
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = FpSpread1_Sheet1_Cell1_CellBorder
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "出席" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Border = FpSpread1_Sheet1_Cell10_CellBorder
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(culture_ja_JP.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Value = 1
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Border = FpSpread1_Sheet1_Cell11_CellBorder
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).CellType = FpSpread1_Sheet1_Cell1_CellType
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
        'chkKanten13
        '
        Me.chkKanten13.AutoSize = True
        Me.chkKanten13.Checked = True
        Me.chkKanten13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKanten13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKanten13.Location = New System.Drawing.Point(20, 78)
        Me.chkKanten13.Name = "chkKanten13"
        Me.chkKanten13.Size = New System.Drawing.Size(106, 19)
        Me.chkKanten13.TabIndex = 2
        Me.chkKanten13.Text = "関・意・態"
        Me.chkKanten13.UseVisualStyleBackColor = True
        '
        'chkKanten12
        '
        Me.chkKanten12.AutoSize = True
        Me.chkKanten12.Checked = True
        Me.chkKanten12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKanten12.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKanten12.Location = New System.Drawing.Point(20, 57)
        Me.chkKanten12.Name = "chkKanten12"
        Me.chkKanten12.Size = New System.Drawing.Size(58, 19)
        Me.chkKanten12.TabIndex = 1
        Me.chkKanten12.Text = "書く"
        Me.chkKanten12.UseVisualStyleBackColor = True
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
        'chkKanten11
        '
        Me.chkKanten11.AutoSize = True
        Me.chkKanten11.Checked = True
        Me.chkKanten11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKanten11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKanten11.Location = New System.Drawing.Point(20, 36)
        Me.chkKanten11.Name = "chkKanten11"
        Me.chkKanten11.Size = New System.Drawing.Size(106, 19)
        Me.chkKanten11.TabIndex = 0
        Me.chkKanten11.Text = "話す・聞く"
        Me.chkKanten11.UseVisualStyleBackColor = True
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
        Me.pnlHyoka.Size = New System.Drawing.Size(212, 198)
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
        'pnlHyouji
        '
        Me.pnlHyouji.ArrangeType = ComControl.ComHimaSubPanel.整列.CtrBA
        Me.pnlHyouji.ArrangeValue = 1
        Me.pnlHyouji.BackColor = System.Drawing.Color.White
        Me.pnlHyouji.Controls.Add(Me.rdbHyoji2)
        Me.pnlHyouji.Controls.Add(Me.rdbHyoji1)
        Me.pnlHyouji.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlHyouji.Location = New System.Drawing.Point(0, 445)
        Me.pnlHyouji.Name = "pnlHyouji"
        Me.pnlHyouji.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlHyouji.Size = New System.Drawing.Size(212, 65)
        Me.pnlHyouji.TabIndex = 2021
        Me.pnlHyouji.Title = "表示形式"
        '
        'rdbHyoji2
        '
        Me.rdbHyoji2.AutoSize = True
        Me.rdbHyoji2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbHyoji2.ForeColor = System.Drawing.Color.Black
        Me.rdbHyoji2.Location = New System.Drawing.Point(89, 36)
        Me.rdbHyoji2.Name = "rdbHyoji2"
        Me.rdbHyoji2.Size = New System.Drawing.Size(55, 19)
        Me.rdbHyoji2.TabIndex = 0
        Me.rdbHyoji2.Text = "数値"
        Me.rdbHyoji2.UseVisualStyleBackColor = True
        '
        'rdbHyoji1
        '
        Me.rdbHyoji1.AutoSize = True
        Me.rdbHyoji1.Checked = True
        Me.rdbHyoji1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbHyoji1.ForeColor = System.Drawing.Color.Black
        Me.rdbHyoji1.Location = New System.Drawing.Point(20, 36)
        Me.rdbHyoji1.Name = "rdbHyoji1"
        Me.rdbHyoji1.Size = New System.Drawing.Size(59, 19)
        Me.rdbHyoji1.TabIndex = 1
        Me.rdbHyoji1.TabStop = True
        Me.rdbHyoji1.Text = "ＡＢＣ"
        Me.rdbHyoji1.UseVisualStyleBackColor = True
        '
        'pnlKanten
        '
        Me.pnlKanten.ArrangeValue = 1
        Me.pnlKanten.BackColor = System.Drawing.Color.White
        Me.pnlKanten.Controls.Add(Me.chkKanten12)
        Me.pnlKanten.Controls.Add(Me.chkKanten11)
        Me.pnlKanten.Controls.Add(Me.chkKanten13)
        Me.pnlKanten.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKanten.Location = New System.Drawing.Point(0, 208)
        Me.pnlKanten.Name = "pnlKanten"
        Me.pnlKanten.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKanten.Size = New System.Drawing.Size(212, 110)
        Me.pnlKanten.TabIndex = 2022
        Me.pnlKanten.Title = "表示する観点"
        '
        'pnlPercent
        '
        Me.pnlPercent.ArrangeValue = 1
        Me.pnlPercent.BackColor = System.Drawing.Color.White
        Me.pnlPercent.Controls.Add(Me.chkPercent)
        Me.pnlPercent.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlPercent.Location = New System.Drawing.Point(0, 330)
        Me.pnlPercent.Name = "pnlPercent"
        Me.pnlPercent.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlPercent.Size = New System.Drawing.Size(212, 70)
        Me.pnlPercent.TabIndex = 2023
        Me.pnlPercent.Title = "人数の表示"
        '
        'F_HojoboSheet1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.実体配分
        Me.IsSubDialog = True
        Me.Name = "F_HojoboSheet1"
        Me.SubTitle = "【観点別】"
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
        Me.pnlHyouji.ResumeLayout(False)
        Me.pnlHyouji.PerformLayout()
        Me.pnlKanten.ResumeLayout(False)
        Me.pnlKanten.PerformLayout()
        Me.pnlPercent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSetteiHojobo As ComControl.ComHimaButton
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents chkKanten13 As ComControl.ComCheckBox
    Friend WithEvents chkKanten12 As ComControl.ComCheckBox
    Friend WithEvents chkPercent As ComControl.ComCheckBox
    Friend WithEvents chkKanten11 As ComControl.ComCheckBox
    Friend WithEvents pnlHyoka As ComControl.ComHimaSubPanel
    Friend WithEvents cmbHyouka As ComControl.ComClassicComboBox
    Friend WithEvents cmbTest As ComControl.ComClassicComboBox
    Friend WithEvents chkTest As ComControl.ComCheckBox
    Friend WithEvents chkHyoka As ComControl.ComCheckBox
    Friend WithEvents pnlHyouji As ComControl.ComHimaSubPanel
    Friend WithEvents rdbHyoji1 As ComControl.ComRadioButton
    Friend WithEvents rdbHyoji2 As ComControl.ComRadioButton
    Friend WithEvents cmbGakiSogo As ComControl.ComClassicComboBox
    Friend WithEvents chkGakiSogo As ComControl.ComCheckBox
    Friend WithEvents pnlKanten As ComControl.ComHimaSubPanel
    Friend WithEvents pnlPercent As ComControl.ComHimaSubPanel

End Class
