Partial Class F_AyumiHyotei
    Inherits ComControl.ComHimaSubFormA

    '''<summary>
    '''InitializeComponent へのサポートに必要なメソッドです。
    '''このメソッドの内容をコード エディタで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim Border10 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border9 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border8 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border7 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim Border14 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border13 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border12 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border11 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border15 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim Border19 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border18 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border17 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border16 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border20 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim DefaultScrollBarRenderer5 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer6 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim Border24 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border23 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border22 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border21 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Border25 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim InputMap7 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap8 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap9 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap10 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap11 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap12 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 0).Value = "Ａ"
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 1).Border = Border10
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 1).Value = "Ｂ"
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 2).Border = Border9
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 2).Value = "Ｃ"
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 3).Border = Border8
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 3).Value = "合計"
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 4).Border = Border7
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 4).Value = "平均"
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub3_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub3_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadSub3_Sheet1.Columns.Get(0).Width = 48.0!
        Me.FpSpreadSub3_Sheet1.Columns.Get(1).Width = 48.0!
        Me.FpSpreadSub3_Sheet1.Columns.Get(2).Width = 48.0!
        Me.FpSpreadSub3_Sheet1.Columns.Get(3).Width = 48.0!
        Me.FpSpreadSub3_Sheet1.Columns.Get(4).Width = 48.0!
        Me.FpSpreadSub3_Sheet1.FrozenRowCount = 1
        Me.FpSpreadSub3_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadSub3_Sheet1.RowHeader.Visible = False
        Me.FpSpreadSub3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1

        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(310, 362)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "理"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.FpSpreadSub4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(310, 362)
        Me.Panel4.TabIndex = 0
        '
        'FpSpreadSub4
        '
        Me.FpSpreadSub4.AccessibleDescription = "ComSpread1, Sheet1, Row 0, Column 0, Ａ"
        Me.FpSpreadSub4.AllowUserToTouchZoom = False
        Me.FpSpreadSub4.AllowUserZoom = False
        Me.FpSpreadSub4.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSub4.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Separate
        Me.FpSpreadSub4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSub4.CellModified = False
        Me.FpSpreadSub4.ClipboardPasteFlg = False
        Me.FpSpreadSub4.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadSub4.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadSub4.EditCell = Nothing
        Me.FpSpreadSub4.EditModePermanent = True
        Me.FpSpreadSub4.EditModeReplace = True
        Me.FpSpreadSub4.EnterKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub4.EnterMove = True
        Me.FpSpreadSub4.ExcelPaste = False
        Me.FpSpreadSub4.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.先頭セルへ
        Me.FpSpreadSub4.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.先頭セルへ
        Me.FpSpreadSub4.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadSub4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSub4.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub4.HorizontalScrollBar.Name = ""
        Me.FpSpreadSub4.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpreadSub4.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadSub4.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpreadSub4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub4.LastExecActionH = ComSpread.ComSpread.最終セルアクション.最終セルへ
        Me.FpSpreadSub4.LastExecActionV = ComSpread.ComSpread.最終セルアクション.最終セルへ
        Me.FpSpreadSub4.Location = New System.Drawing.Point(25, 10)
        Me.FpSpreadSub4.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpreadSub4.Name = "FpSpreadSub4"
        Me.FpSpreadSub4.PairSpread = Nothing
        Me.FpSpreadSub4.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadSub4.PasteFromExcel = False
        Me.FpSpreadSub4.PasteNextSpread = Nothing
        Me.FpSpreadSub4.RetainSelectionBlock = False
        Me.FpSpreadSub4.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadSub4.ScrollBarControl = True
        Me.FpSpreadSub4.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadSub4.SetContextMenu = False
        Me.FpSpreadSub4.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSub4_Sheet1})
        Me.FpSpreadSub4.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左折返し
        Me.FpSpreadSub4.ShowGrippersInEditingStatus = False
        Me.FpSpreadSub4.Size = New System.Drawing.Size(260, 341)
        Me.FpSpreadSub4.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadSub4.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadSub4.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadSub4.TabIndex = 0
        Me.FpSpreadSub4.TabKeyAction = ComSpread.ComSpread.移動方向.右折返し
        Me.FpSpreadSub4.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadSub4.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadSub4.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpreadSub4.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub4.VerticalScrollBar.Name = ""
        Me.FpSpreadSub4.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpreadSub4.VerticalScrollBar.TabIndex = 1
        InputMap7.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadSub4.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap7)
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadSub4.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap8)
        '
        'FpSpreadSub4_Sheet1
        '
        Me.FpSpreadSub4.SetViewportTopRow(0, 0, 1)
        Me.FpSpreadSub4.SetActiveViewport(0, -1, 0)
        Me.FpSpreadSub4_Sheet1.Reset()
        Me.FpSpreadSub4_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpreadSub4_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadSub4_Sheet1.ColumnCount = 5
        Me.FpSpreadSub4_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub4_Sheet1.RowCount = 1
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 0).Border = Border14
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 0).Value = "Ａ"
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 1).Border = Border13
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 1).Value = "Ｂ"
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 2).Border = Border12
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 2).Value = "Ｃ"
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 3).Border = Border11
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 3).Value = "合計"
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 4).Border = Border15
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 4).Value = "平均"
        Me.FpSpreadSub4_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub4_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub4_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadSub4_Sheet1.Columns.Get(0).Width = 48.0!
        Me.FpSpreadSub4_Sheet1.Columns.Get(1).Width = 48.0!
        Me.FpSpreadSub4_Sheet1.Columns.Get(2).Width = 48.0!
        Me.FpSpreadSub4_Sheet1.Columns.Get(3).Width = 48.0!
        Me.FpSpreadSub4_Sheet1.Columns.Get(4).Width = 48.0!
        Me.FpSpreadSub4_Sheet1.FrozenRowCount = 1
        Me.FpSpreadSub4_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadSub4_Sheet1.RowHeader.Visible = False
        Me.FpSpreadSub4_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1

        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.Panel5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(310, 362)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "生"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.FpSpreadSub5)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(310, 362)
        Me.Panel5.TabIndex = 0
        '
        'FpSpreadSub5
        '
        Me.FpSpreadSub5.AccessibleDescription = "ComSpread1, Sheet1, Row 0, Column 0, Ａ"
        Me.FpSpreadSub5.AllowUserToTouchZoom = False
        Me.FpSpreadSub5.AllowUserZoom = False
        Me.FpSpreadSub5.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSub5.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Separate
        Me.FpSpreadSub5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSub5.CellModified = False
        Me.FpSpreadSub5.ClipboardPasteFlg = False
        Me.FpSpreadSub5.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadSub5.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadSub5.EditCell = Nothing
        Me.FpSpreadSub5.EditModePermanent = True
        Me.FpSpreadSub5.EditModeReplace = True
        Me.FpSpreadSub5.EnterKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub5.EnterMove = True
        Me.FpSpreadSub5.ExcelPaste = False
        Me.FpSpreadSub5.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.先頭セルへ
        Me.FpSpreadSub5.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.先頭セルへ
        Me.FpSpreadSub5.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadSub5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSub5.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub5.HorizontalScrollBar.Name = ""
        Me.FpSpreadSub5.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.FpSpreadSub5.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadSub5.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpreadSub5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub5.LastExecActionH = ComSpread.ComSpread.最終セルアクション.最終セルへ
        Me.FpSpreadSub5.LastExecActionV = ComSpread.ComSpread.最終セルアクション.最終セルへ
        Me.FpSpreadSub5.Location = New System.Drawing.Point(25, 10)
        Me.FpSpreadSub5.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpreadSub5.Name = "FpSpreadSub5"
        Me.FpSpreadSub5.PairSpread = Nothing
        Me.FpSpreadSub5.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadSub5.PasteFromExcel = False
        Me.FpSpreadSub5.PasteNextSpread = Nothing
        Me.FpSpreadSub5.RetainSelectionBlock = False
        Me.FpSpreadSub5.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadSub5.ScrollBarControl = True
        Me.FpSpreadSub5.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadSub5.SetContextMenu = False
        Me.FpSpreadSub5.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSub5_Sheet1})
        Me.FpSpreadSub5.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左折返し
        Me.FpSpreadSub5.ShowGrippersInEditingStatus = False
        Me.FpSpreadSub5.Size = New System.Drawing.Size(260, 341)
        Me.FpSpreadSub5.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadSub5.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadSub5.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadSub5.TabIndex = 0
        Me.FpSpreadSub5.TabKeyAction = ComSpread.ComSpread.移動方向.右折返し
        Me.FpSpreadSub5.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadSub5.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadSub5.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpreadSub5.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub5.VerticalScrollBar.Name = ""
        Me.FpSpreadSub5.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.FpSpreadSub5.VerticalScrollBar.TabIndex = 1
        InputMap9.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadSub5.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap9)
        InputMap10.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap10.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap10.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap10.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap10.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadSub5.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap10)
        '
        'FpSpreadSub5_Sheet1
        '
        Me.FpSpreadSub5.SetViewportTopRow(0, 0, 1)
        Me.FpSpreadSub5.SetActiveViewport(0, -1, 0)
        Me.FpSpreadSub5_Sheet1.Reset()
        Me.FpSpreadSub5_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpreadSub5_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadSub5_Sheet1.ColumnCount = 5
        Me.FpSpreadSub5_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub5_Sheet1.RowCount = 1
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 0).Border = Border19
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 0).Value = "Ａ"
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 1).Border = Border18
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 1).Value = "Ｂ"
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 2).Border = Border17
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 2).Value = "Ｃ"
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 3).Border = Border16
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 3).Value = "合計"
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 4).Border = Border20
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 4).Value = "平均"
        Me.FpSpreadSub5_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub5_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub5_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadSub5_Sheet1.Columns.Get(0).Width = 48.0!
        Me.FpSpreadSub5_Sheet1.Columns.Get(1).Width = 48.0!
        Me.FpSpreadSub5_Sheet1.Columns.Get(2).Width = 48.0!
        Me.FpSpreadSub5_Sheet1.Columns.Get(3).Width = 48.0!
        Me.FpSpreadSub5_Sheet1.Columns.Get(4).Width = 48.0!
        Me.FpSpreadSub5_Sheet1.FrozenRowCount = 1
        Me.FpSpreadSub5_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadSub5_Sheet1.RowHeader.Visible = False
        Me.FpSpreadSub5_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1

        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.Controls.Add(Me.Panel6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(310, 362)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "音"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.FpSpreadSub6)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(310, 362)
        Me.Panel6.TabIndex = 0
        '
        'FpSpreadSub6
        '
        Me.FpSpreadSub6.AccessibleDescription = "ComSpread1, Sheet1, Row 0, Column 0, Ａ"
        Me.FpSpreadSub6.AllowUserToTouchZoom = False
        Me.FpSpreadSub6.AllowUserZoom = False
        Me.FpSpreadSub6.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSub6.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Separate
        Me.FpSpreadSub6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSub6.CellModified = False
        Me.FpSpreadSub6.ClipboardPasteFlg = False
        Me.FpSpreadSub6.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadSub6.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadSub6.EditCell = Nothing
        Me.FpSpreadSub6.EditModePermanent = True
        Me.FpSpreadSub6.EditModeReplace = True
        Me.FpSpreadSub6.EnterKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub6.EnterMove = True
        Me.FpSpreadSub6.ExcelPaste = False
        Me.FpSpreadSub6.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.先頭セルへ
        Me.FpSpreadSub6.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.先頭セルへ
        Me.FpSpreadSub6.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadSub6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSub6.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub6.HorizontalScrollBar.Name = ""
        Me.FpSpreadSub6.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer5
        Me.FpSpreadSub6.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadSub6.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpreadSub6.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub6.LastExecActionH = ComSpread.ComSpread.最終セルアクション.最終セルへ
        Me.FpSpreadSub6.LastExecActionV = ComSpread.ComSpread.最終セルアクション.最終セルへ
        Me.FpSpreadSub6.Location = New System.Drawing.Point(25, 10)
        Me.FpSpreadSub6.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpreadSub6.Name = "FpSpreadSub6"
        Me.FpSpreadSub6.PairSpread = Nothing
        Me.FpSpreadSub6.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadSub6.PasteFromExcel = False
        Me.FpSpreadSub6.PasteNextSpread = Nothing
        Me.FpSpreadSub6.RetainSelectionBlock = False
        Me.FpSpreadSub6.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadSub6.ScrollBarControl = True
        Me.FpSpreadSub6.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadSub6.SetContextMenu = False
        Me.FpSpreadSub6.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSub6_Sheet1})
        Me.FpSpreadSub6.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左折返し
        Me.FpSpreadSub6.ShowGrippersInEditingStatus = False
        Me.FpSpreadSub6.Size = New System.Drawing.Size(260, 341)
        Me.FpSpreadSub6.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadSub6.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadSub6.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadSub6.TabIndex = 0
        Me.FpSpreadSub6.TabKeyAction = ComSpread.ComSpread.移動方向.右折返し
        Me.FpSpreadSub6.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadSub6.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadSub6.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpreadSub6.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub6.VerticalScrollBar.Name = ""
        Me.FpSpreadSub6.VerticalScrollBar.Renderer = DefaultScrollBarRenderer6
        Me.FpSpreadSub6.VerticalScrollBar.TabIndex = 1
        InputMap11.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadSub6.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap11)
        InputMap12.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap12.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap12.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap12.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap12.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadSub6.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap12)
        '
        'FpSpreadSub6_Sheet1
        '
        Me.FpSpreadSub6.SetViewportTopRow(0, 0, 1)
        Me.FpSpreadSub6.SetActiveViewport(0, -1, 0)
        Me.FpSpreadSub6_Sheet1.Reset()
        Me.FpSpreadSub6_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpreadSub6_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadSub6_Sheet1.ColumnCount = 5
        Me.FpSpreadSub6_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub6_Sheet1.RowCount = 1
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 0).Border = Border24
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 0).Value = "Ａ"
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 1).Border = Border23
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 1).Value = "Ｂ"
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 2).Border = Border22
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 2).Value = "Ｃ"
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 3).Border = Border21
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 3).Value = "合計"
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 4).Border = Border25
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 4).Value = "平均"
        Me.FpSpreadSub6_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub6_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub6_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadSub6_Sheet1.Columns.Get(0).Width = 48.0!
        Me.FpSpreadSub6_Sheet1.Columns.Get(1).Width = 48.0!
        Me.FpSpreadSub6_Sheet1.Columns.Get(2).Width = 48.0!
        Me.FpSpreadSub6_Sheet1.Columns.Get(3).Width = 48.0!
        Me.FpSpreadSub6_Sheet1.Columns.Get(4).Width = 48.0!
        Me.FpSpreadSub6_Sheet1.FrozenRowCount = 1
        Me.FpSpreadSub6_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadSub6_Sheet1.RowHeader.Visible = False
        Me.FpSpreadSub6_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1

        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.White
        Me.TabPage7.Controls.Add(Me.Panel7)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(310, 362)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "図"
        Me.TabPage7.UseVisualStyleBackColor = True
    End Sub

End Class
