Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win

Partial Public Class F_AyumiHyotei
    Inherits ComControl.ComHimaSubFormA

#Region "Windows フォーム デザイナ生成コード "

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim defaultScrollBarRenderer1 As DefaultScrollBarRenderer = New DefaultScrollBarRenderer
        Dim defaultScrollBarRenderer2 As DefaultScrollBarRenderer = New DefaultScrollBarRenderer
        Dim lineBorder1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim lineBorder2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim lineBorder3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim lineBorder4 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim lineBorder5 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim defaultScrollBarRenderer3 As DefaultScrollBarRenderer = New DefaultScrollBarRenderer
        Dim defaultScrollBarRenderer4 As DefaultScrollBarRenderer = New DefaultScrollBarRenderer
        Dim lineBorder6 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim lineBorder7 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim lineBorder8 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim lineBorder9 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim lineBorder10 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim defaultScrollBarRenderer5 As DefaultScrollBarRenderer = New DefaultScrollBarRenderer
        Dim defaultScrollBarRenderer6 As DefaultScrollBarRenderer = New DefaultScrollBarRenderer
        Dim lineBorder11 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim lineBorder12 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim lineBorder13 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim lineBorder14 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim lineBorder15 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim defaultScrollBarRenderer7 As DefaultScrollBarRenderer = New DefaultScrollBarRenderer
        Dim inputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim inputMap2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim inputMap3 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim inputMap4 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim inputMap5 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim inputMap6 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Me.Panel7.Controls.Add(Me.FpSpreadSub7)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(310, 362)
        Me.Panel7.TabIndex = 0
        '
        'FpSpreadSub7
        '
        Me.FpSpreadSub7.AccessibleDescription = "ComSpread1, Sheet1, Row 0, Column 0, Ａ"
        Me.FpSpreadSub7.AllowUserToTouchZoom = False
        Me.FpSpreadSub7.AllowUserZoom = False
        Me.FpSpreadSub7.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSub7.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadSub7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSub7.CellModified = False
        Me.FpSpreadSub7.ClipboardPasteFlg = False
        Me.FpSpreadSub7.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FpSpreadSub7.DownKeyAction() = ComSpread.ComSpread.移動方向.無し
        Me.FpSpreadSub7.EditCell = Nothing
        Me.FpSpreadSub7.EditModePermanent = True
        Me.FpSpreadSub7.EditModeReplace = True
        Me.FpSpreadSub7.EnterKeyAction() = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub7.EnterMove = True
        Me.FpSpreadSub7.ExcelPaste = False
        Me.FpSpreadSub7.FirstExecActionH() = ComSpread.ComSpread.先頭セルアクション.先頭列
        Me.FpSpreadSub7.FirstExecActionV() = ComSpread.ComSpread.先頭セルアクション.先頭行
        Me.FpSpreadSub7.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadSub7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSub7.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub7.HorizontalScrollBar.Name = ""
        Me.FpSpreadSub7.HorizontalScrollBar.Renderer = defaultScrollBarRenderer1
        Me.FpSpreadSub7.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadSub7.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpreadSub7.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub7.LastExecActionH() = ComSpread.ComSpread.最終セルアクション.数変わらず
        Me.FpSpreadSub7.LastExecActionV() = ComSpread.ComSpread.最終セルアクション.数変わらず
        Me.FpSpreadSub7.Location = New System.Drawing.Point(25, 10)
        Me.FpSpreadSub7.MoveCellAction() = ComSpread.ComSpread.カーソル方向.標準
        Me.FpSpreadSub7.Name = "FpSpreadSub7"
        Me.FpSpreadSub7.PairSpread = Nothing
        Me.FpSpreadSub7.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadSub7.PasteFromExcel = False
        Me.FpSpreadSub7.PasteNextSpread = Nothing
        Me.FpSpreadSub7.RetainSelectionBlock = False
        Me.FpSpreadSub7.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FpSpreadSub7.ScrollBarControl = True
        Me.FpSpreadSub7.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadSub7.SetContextMenu = False
        Me.FpSpreadSub7.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSub7_Sheet1})
        Me.FpSpreadSub7.ShiftTabKeyAction() = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadSub7.ShowGrippersInEditingStatus = False
        Me.FpSpreadSub7.Size = New System.Drawing.Size(260, 341)
        Me.FpSpreadSub7.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadSub7.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadSub7.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadSub7.TabIndex = 12
        Me.FpSpreadSub7.TabKeyAction() = ComSpread.ComSpread.移動方向.次
        Me.FpSpreadSub7.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadSub7.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadSub7.UpKeyAction() = ComSpread.ComSpread.移動方向.前
        Me.FpSpreadSub7.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub7.VerticalScrollBar.Name = ""
        Me.FpSpreadSub7.VerticalScrollBar.Renderer = defaultScrollBarRenderer2
        Me.FpSpreadSub7.VerticalScrollBar.TabIndex = 1
        inputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadSub7.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap1)
        inputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        inputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        inputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        inputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        inputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadSub7.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap2)
        Me.FpSpreadSub7.SetViewportTopRow(0, 0, 1)
        Me.FpSpreadSub7.SetActiveViewport(0, -1, 0)
        '
        'FpSpreadSub7_Sheet1
        '
        Me.FpSpreadSub7_Sheet1.Reset()
        Me.FpSpreadSub7_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadSub7_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadSub7_Sheet1.ColumnCount = 5
        Me.FpSpreadSub7_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub7_Sheet1.RowCount = 1
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 0).Border = lineBorder1
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 0).Value = "Ａ"
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 1).Border = lineBorder2
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 1).Value = "Ｂ"
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 2).Border = lineBorder3
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 2).Value = "Ｃ"
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 3).Border = lineBorder4
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 3).Value = "合計"
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 4).Border = lineBorder5
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 4).Value = "平均"
        Me.FpSpreadSub7_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub7_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub7_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadSub7_Sheet1.Columns.Get(0).Width = 48.0!
        Me.FpSpreadSub7_Sheet1.Columns.Get(1).Width = 48.0!
        Me.FpSpreadSub7_Sheet1.Columns.Get(2).Width = 48.0!
        Me.FpSpreadSub7_Sheet1.Columns.Get(3).Width = 48.0!
        Me.FpSpreadSub7_Sheet1.Columns.Get(4).Width = 48.0!
        Me.FpSpreadSub7_Sheet1.FrozenRowCount = 1
        Me.FpSpreadSub7_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadSub7_Sheet1.RowHeader.Visible = False
        Me.FpSpreadSub7_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.White
        Me.TabPage8.Controls.Add(Me.Panel8)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(310, 362)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "家"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.FpSpreadSub8)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(310, 362)
        Me.Panel8.TabIndex = 0
        '
        'FpSpreadSub8
        '
        Me.FpSpreadSub8.AccessibleDescription = "ComSpread1, Sheet1, Row 0, Column 0, Ａ"
        Me.FpSpreadSub8.AllowUserToTouchZoom = False
        Me.FpSpreadSub8.AllowUserZoom = False
        Me.FpSpreadSub8.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSub8.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadSub8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSub8.CellModified = False
        Me.FpSpreadSub8.ClipboardPasteFlg = False
        Me.FpSpreadSub8.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FpSpreadSub8.DownKeyAction() = ComSpread.ComSpread.移動方向.無し
        Me.FpSpreadSub8.EditCell = Nothing
        Me.FpSpreadSub8.EditModePermanent = True
        Me.FpSpreadSub8.EditModeReplace = True
        Me.FpSpreadSub8.EnterKeyAction() = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub8.EnterMove = True
        Me.FpSpreadSub8.ExcelPaste = False
        Me.FpSpreadSub8.FirstExecActionH() = ComSpread.ComSpread.先頭セルアクション.先頭列
        Me.FpSpreadSub8.FirstExecActionV() = ComSpread.ComSpread.先頭セルアクション.先頭行
        Me.FpSpreadSub8.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadSub8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSub8.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub8.HorizontalScrollBar.Name = ""
        Me.FpSpreadSub8.HorizontalScrollBar.Renderer = defaultScrollBarRenderer3
        Me.FpSpreadSub8.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadSub8.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpreadSub8.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub8.LastExecActionH() = ComSpread.ComSpread.最終セルアクション.数変わらず
        Me.FpSpreadSub8.LastExecActionV() = ComSpread.ComSpread.最終セルアクション.数変わらず
        Me.FpSpreadSub8.Location = New System.Drawing.Point(25, 10)
        Me.FpSpreadSub8.MoveCellAction() = ComSpread.ComSpread.カーソル方向.標準
        Me.FpSpreadSub8.Name = "FpSpreadSub8"
        Me.FpSpreadSub8.PairSpread = Nothing
        Me.FpSpreadSub8.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadSub8.PasteFromExcel = False
        Me.FpSpreadSub8.PasteNextSpread = Nothing
        Me.FpSpreadSub8.RetainSelectionBlock = False
        Me.FpSpreadSub8.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FpSpreadSub8.ScrollBarControl = True
        Me.FpSpreadSub8.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadSub8.SetContextMenu = False
        Me.FpSpreadSub8.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSub8_Sheet1})
        Me.FpSpreadSub8.ShiftTabKeyAction() = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadSub8.ShowGrippersInEditingStatus = False
        Me.FpSpreadSub8.Size = New System.Drawing.Size(260, 341)
        Me.FpSpreadSub8.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadSub8.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadSub8.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadSub8.TabIndex = 0
        Me.FpSpreadSub8.TabKeyAction() = ComSpread.ComSpread.移動方向.次
        Me.FpSpreadSub8.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadSub8.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadSub8.UpKeyAction() = ComSpread.ComSpread.移動方向.前
        Me.FpSpreadSub8.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub8.VerticalScrollBar.Name = ""
        Me.FpSpreadSub8.VerticalScrollBar.Renderer = defaultScrollBarRenderer4
        Me.FpSpreadSub8.VerticalScrollBar.TabIndex = 1
        inputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadSub8.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap3)
        inputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        inputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        inputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        inputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        inputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadSub8.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap4)
        Me.FpSpreadSub8.SetViewportTopRow(0, 0, 1)
        Me.FpSpreadSub8.SetActiveViewport(0, -1, 0)
        '
        'FpSpreadSub8_Sheet1
        '
        Me.FpSpreadSub8_Sheet1.Reset()
        Me.FpSpreadSub8_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadSub8_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadSub8_Sheet1.ColumnCount = 5
        Me.FpSpreadSub8_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub8_Sheet1.RowCount = 1
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 0).Border = lineBorder6
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 0).Value = "Ａ"
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 1).Border = lineBorder7
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 1).Value = "Ｂ"
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 2).Border = lineBorder8
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 2).Value = "Ｃ"
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 3).Border = lineBorder9
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 3).Value = "合計"
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 4).Border = lineBorder10
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 4).Value = "平均"
        Me.FpSpreadSub8_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub8_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub8_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadSub8_Sheet1.Columns.Get(0).Width = 48.0!
        Me.FpSpreadSub8_Sheet1.Columns.Get(1).Width = 48.0!
        Me.FpSpreadSub8_Sheet1.Columns.Get(2).Width = 48.0!
        Me.FpSpreadSub8_Sheet1.Columns.Get(3).Width = 48.0!
        Me.FpSpreadSub8_Sheet1.Columns.Get(4).Width = 48.0!
        Me.FpSpreadSub8_Sheet1.FrozenRowCount = 1
        Me.FpSpreadSub8_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadSub8_Sheet1.RowHeader.Visible = False
        Me.FpSpreadSub8_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.White
        Me.TabPage9.Controls.Add(Me.Panel9)
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(310, 362)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "体"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.FpSpreadSub9)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(310, 362)
        Me.Panel9.TabIndex = 0
        '
        'FpSpreadSub9
        '
        Me.FpSpreadSub9.AccessibleDescription = "ComSpread1, Sheet1, Row 0, Column 0, Ａ"
        Me.FpSpreadSub9.AllowUserToTouchZoom = False
        Me.FpSpreadSub9.AllowUserZoom = False
        Me.FpSpreadSub9.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSub9.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadSub9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSub9.CellModified = False
        Me.FpSpreadSub9.ClipboardPasteFlg = False
        Me.FpSpreadSub9.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FpSpreadSub9.DownKeyAction() = ComSpread.ComSpread.移動方向.無し
        Me.FpSpreadSub9.EditCell = Nothing
        Me.FpSpreadSub9.EditModePermanent = True
        Me.FpSpreadSub9.EditModeReplace = True
        Me.FpSpreadSub9.EnterKeyAction() = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub9.EnterMove = True
        Me.FpSpreadSub9.ExcelPaste = False
        Me.FpSpreadSub9.FirstExecActionH() = ComSpread.ComSpread.先頭セルアクション.先頭列
        Me.FpSpreadSub9.FirstExecActionV() = ComSpread.ComSpread.先頭セルアクション.先頭行
        Me.FpSpreadSub9.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadSub9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSub9.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub9.HorizontalScrollBar.Name = ""
        Me.FpSpreadSub9.HorizontalScrollBar.Renderer = defaultScrollBarRenderer5
        Me.FpSpreadSub9.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadSub9.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpreadSub9.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub9.LastExecActionH() = ComSpread.ComSpread.最終セルアクション.数変わらず
        Me.FpSpreadSub9.LastExecActionV() = ComSpread.ComSpread.最終セルアクション.数変わらず
        Me.FpSpreadSub9.Location = New System.Drawing.Point(25, 10)
        Me.FpSpreadSub9.MoveCellAction() = ComSpread.ComSpread.カーソル方向.標準
        Me.FpSpreadSub9.Name = "FpSpreadSub9"
        Me.FpSpreadSub9.PairSpread = Nothing
        Me.FpSpreadSub9.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadSub9.PasteFromExcel = False
        Me.FpSpreadSub9.PasteNextSpread = Nothing
        Me.FpSpreadSub9.RetainSelectionBlock = False
        Me.FpSpreadSub9.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FpSpreadSub9.ScrollBarControl = True
        Me.FpSpreadSub9.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadSub9.SetContextMenu = False
        Me.FpSpreadSub9.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSub9_Sheet1})
        Me.FpSpreadSub9.ShiftTabKeyAction() = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadSub9.ShowGrippersInEditingStatus = False
        Me.FpSpreadSub9.Size = New System.Drawing.Size(260, 341)
        Me.FpSpreadSub9.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadSub9.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadSub9.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadSub9.TabIndex = 0
        Me.FpSpreadSub9.TabKeyAction() = ComSpread.ComSpread.移動方向.次
        Me.FpSpreadSub9.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadSub9.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadSub9.UpKeyAction() = ComSpread.ComSpread.移動方向.前
        Me.FpSpreadSub9.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub9.VerticalScrollBar.Name = ""
        Me.FpSpreadSub9.VerticalScrollBar.Renderer = defaultScrollBarRenderer6
        Me.FpSpreadSub9.VerticalScrollBar.TabIndex = 1
        inputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadSub9.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap5)
        inputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        inputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        inputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        inputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        inputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadSub9.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap6)
        Me.FpSpreadSub9.SetViewportTopRow(0, 0, 1)
        Me.FpSpreadSub9.SetActiveViewport(0, -1, 0)
        '
        'FpSpreadSub9_Sheet1
        '
        Me.FpSpreadSub9_Sheet1.Reset()
        Me.FpSpreadSub9_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadSub9_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadSub9_Sheet1.ColumnCount = 5
        Me.FpSpreadSub9_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub9_Sheet1.RowCount = 1
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 0).Border = lineBorder11
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 0).Value = "Ａ"
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 1).Border = lineBorder12
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 1).Value = "Ｂ"
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 2).Border = lineBorder13
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 2).Value = "Ｃ"
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 3).Border = lineBorder14
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 3).Value = "合計"
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 4).Border = lineBorder15
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 4).Value = "平均"
        Me.FpSpreadSub9_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub9_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub9_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadSub9_Sheet1.Columns.Get(0).Width = 48.0!
        Me.FpSpreadSub9_Sheet1.Columns.Get(1).Width = 48.0!
        Me.FpSpreadSub9_Sheet1.Columns.Get(2).Width = 48.0!
        Me.FpSpreadSub9_Sheet1.Columns.Get(3).Width = 48.0!
        Me.FpSpreadSub9_Sheet1.Columns.Get(4).Width = 48.0!
        Me.FpSpreadSub9_Sheet1.FrozenRowCount = 1
        Me.FpSpreadSub9_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadSub9_Sheet1.RowHeader.Visible = False
        Me.FpSpreadSub9_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.White
        Me.TabPage10.Controls.Add(Me.Panel10)
        Me.TabPage10.Location = New System.Drawing.Point(4, 24)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(310, 362)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "外"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.FpSpreadSub10)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(310, 362)
        Me.Panel10.TabIndex = 0
        '
        'FpSpreadSub10
        '
        Me.FpSpreadSub10.AccessibleDescription = "ComSpread1, Sheet1, Row 0, Column 0, Ａ"
        Me.FpSpreadSub10.AllowUserToTouchZoom = False
        Me.FpSpreadSub10.AllowUserZoom = False
        Me.FpSpreadSub10.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSub10.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadSub10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSub10.CellModified = False
        Me.FpSpreadSub10.ClipboardPasteFlg = False
        Me.FpSpreadSub10.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FpSpreadSub10.DownKeyAction() = ComSpread.ComSpread.移動方向.無し
        Me.FpSpreadSub10.EditCell = Nothing
        Me.FpSpreadSub10.EditModePermanent = True
        Me.FpSpreadSub10.EditModeReplace = True
        Me.FpSpreadSub10.EnterKeyAction() = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub10.EnterMove = True
        Me.FpSpreadSub10.ExcelPaste = False
        Me.FpSpreadSub10.FirstExecActionH() = ComSpread.ComSpread.先頭セルアクション.先頭列
        Me.FpSpreadSub10.FirstExecActionV() = ComSpread.ComSpread.先頭セルアクション.先頭行
        Me.FpSpreadSub10.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadSub10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSub10.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub10.HorizontalScrollBar.Name = ""
        Me.FpSpreadSub10.HorizontalScrollBar.Renderer = defaultScrollBarRenderer7
        Me.FpSpreadSub10.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadSub10.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpreadSub10.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub10.LastExecActionH() = ComSpread.ComSpread.最終セルアクション.数変わらず
        Me.FpSpreadSub10.LastExecActionV() = ComSpread.ComSpread.最終セルアクション.数変わらず
        Me.FpSpreadSub10.Location = New System.Drawing.Point(25, 10)
        Me.FpSpreadSub10.MoveCellAction() = ComSpread.ComSpread.カーソル方向.標準
        Me.FpSpreadSub10.Name = "FpSpreadSub10"
        Me.FpSpreadSub10.PairSpread = Nothing
        Me.FpSpreadSub10.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadSub10.PasteFromExcel = False
        Me.FpSpreadSub10.PasteNextSpread = Nothing
        Me.FpSpreadSub10.RetainSelectionBlock = False
        Me.FpSpreadSub10.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FpSpreadSub10.ScrollBarControl = True
        Me.FpSpreadSub10.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadSub10.SetContextMenu = False
        Me.FpSpreadSub10.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSub10_Sheet1})
        Me.FpSpreadSub10.ShiftTabKeyAction() = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadSub10.ShowGrippersInEditingStatus = False
        Me.FpSpreadSub10.Size = New System.Drawing.Size(260, 341)
        Me.FpSpreadSub10.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadSub10.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadSub10.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadSub10.TabIndex = 0
        Me.FpSpreadSub10.TabKeyAction() = ComSpread.ComSpread.移動方向.次
        Me.FpSpreadSub10.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadSub10.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadSub10.UpKeyAction() = ComSpread.ComSpread.移動方向.前

    End Sub

#End Region

End Class
