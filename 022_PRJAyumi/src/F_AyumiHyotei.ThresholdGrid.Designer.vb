Partial Class F_AyumiHyotei
    Inherits ComControl.ComHimaSubFormA

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim Scrollbarrenderer8 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim LineBorder20 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder21 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder22 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder23 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder24 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim Scrollbarrenderer9 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim Scrollbarrenderer10 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim CultureInfo6 As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim LineBorder25 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder26 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder27 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder28 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder29 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder30 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder31 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType14 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder32 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType15 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder33 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType16 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder34 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType17 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder35 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder36 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType18 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder37 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType19 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder38 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType20 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder39 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType21 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder40 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder41 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType22 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder42 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType23 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder43 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType24 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder44 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType25 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder45 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder46 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType26 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder47 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType27 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder48 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType28 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder49 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType29 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder50 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder51 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType30 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder52 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType31 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder53 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType32 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder54 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType33 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder55 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder56 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType34 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder57 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim NumberCellType35 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim InputMap13 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap14 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap15 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap16 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        ' 
        ' FpSpreadSub10
        ' 
        ' 
        ' FpSpreadSub10.VerticalScrollBar
        ' 
        Me.FpSpreadSub10.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub10.VerticalScrollBar.Name = ""
        Me.FpSpreadSub10.VerticalScrollBar.Renderer = Scrollbarrenderer8
        Me.FpSpreadSub10.VerticalScrollBar.TabIndex = 1
        InputMap13.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadSub10.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap13)
        InputMap14.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap14.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap14.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap14.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap14.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadSub10.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap14)
        Me.FpSpreadSub10.SetViewportTopRow(0, 0, 1)
        Me.FpSpreadSub10.SetActiveViewport(0, -1, 0)
        ' 
        ' FpSpreadSub10_Sheet1
        ' 
        Me.FpSpreadSub10_Sheet1.Reset()
        Me.FpSpreadSub10_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpreadSub10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadSub10_Sheet1.ColumnCount = 5
        Me.FpSpreadSub10_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub10_Sheet1.RowCount = 1
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 0).Border = LineBorder20
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 0).Value = "Ａ"
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 1).Border = LineBorder21
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 1).Value = "Ｂ"
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 2).Border = LineBorder22
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 2).Value = "Ｃ"
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 3).Border = LineBorder23
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 3).Value = "合計"
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 4).Border = LineBorder24
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 4).Value = "平均"
        Me.FpSpreadSub10_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub10_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub10_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadSub10_Sheet1.Columns.Get(0).Width = 48.0!
        Me.FpSpreadSub10_Sheet1.Columns.Get(1).Width = 48.0!
        Me.FpSpreadSub10_Sheet1.Columns.Get(2).Width = 48.0!
        Me.FpSpreadSub10_Sheet1.Columns.Get(3).Width = 48.0!
        Me.FpSpreadSub10_Sheet1.Columns.Get(4).Width = 48.0!
        Me.FpSpreadSub10_Sheet1.FrozenRowCount = 1
        Me.FpSpreadSub10_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadSub10_Sheet1.RowHeader.Visible = False
        Me.FpSpreadSub10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        ' 
        ' btnFncAll
        ' 
        Me.btnFncAll.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnFncAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.btnFncAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnFncAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFncAll.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnFncAll.ForeColor = System.Drawing.Color.Black
        Me.btnFncAll.Location = New System.Drawing.Point(44, 417)
        Me.btnFncAll.Name = "btnFncAll"
        Me.btnFncAll.Size = New System.Drawing.Size(181, 28)
        Me.btnFncAll.TabIndex = 3
        Me.btnFncAll.Text = "全教科の一括設定"
        Me.btnFncAll.UseVisualStyleBackColor = False
        ' 
        ' lblMsg2
        ' 
        Me.lblMsg2.AutoSize = True
        Me.lblMsg2.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg2.Location = New System.Drawing.Point(164, 397)
        Me.lblMsg2.Name = "lblMsg2"
        Me.lblMsg2.Size = New System.Drawing.Size(63, 13)
        Me.lblMsg2.TabIndex = 2007
        Me.lblMsg2.Text = "(点以上)"
        Me.lblMsg2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' lblMsg1
        ' 
        Me.lblMsg1.AutoSize = True
        Me.lblMsg1.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg1.Location = New System.Drawing.Point(105, 397)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(63, 13)
        Me.lblMsg1.TabIndex = 2006
        Me.lblMsg1.Text = "(点以上)"
        Me.lblMsg1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' 
        ' FpSpreadHyo
        ' 
        Me.FpSpreadHyo.AccessibleDescription = "FpSpreadHyo, Sheet1, Row 0, Column 0, 評定"
        Me.FpSpreadHyo.AllowUserToTouchZoom = False
        Me.FpSpreadHyo.AllowUserZoom = False
        Me.FpSpreadHyo.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadHyo.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadHyo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadHyo.CellModified = False
        Me.FpSpreadHyo.ClipboardPasteFlg = True
        Me.FpSpreadHyo.ColumnsFromExcel = 2
        Me.FpSpreadHyo.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadHyo.DownKeyAction = ComSpread.ComSpread.移動方向.なし
        Me.FpSpreadHyo.EditCell = Nothing
        Me.FpSpreadHyo.EditModePermanent = True
        Me.FpSpreadHyo.EditModeReplace = True
        Me.FpSpreadHyo.EnterKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadHyo.EnterMove = True
        Me.FpSpreadHyo.ExcelPaste = False
        Me.FpSpreadHyo.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadHyo.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadHyo.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadHyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        ' 
        ' FpSpreadHyo.HorizontalScrollBar
        ' 
        Me.FpSpreadHyo.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadHyo.HorizontalScrollBar.Name = ""
        Me.FpSpreadHyo.HorizontalScrollBar.Renderer = Scrollbarrenderer9
        Me.FpSpreadHyo.HorizontalScrollBar.TabIndex = 2
        Me.FpSpreadHyo.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpreadHyo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadHyo.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadHyo.Location = New System.Drawing.Point(44, 110)
        Me.FpSpreadHyo.MoveCellAction = ComSpread.ComSpread.カーソル方向.右下
        Me.FpSpreadHyo.Name = "FpSpreadHyo"
        Me.FpSpreadHyo.PairSpread = Nothing
        Me.FpSpreadHyo.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadHyo.PasteFromExcel = True
        Me.FpSpreadHyo.PasteNextSpread = Nothing
        Me.FpSpreadHyo.RetainSelectionBlock = False
        Me.FpSpreadHyo.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadHyo.ScrollBarControl = True
        Me.FpSpreadHyo.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadHyo.SetContextMenu = True
        Me.FpSpreadHyo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadHyo_Sheet1})
        Me.FpSpreadHyo.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpreadHyo.ShowGrippersInEditingStatus = False
        Me.FpSpreadHyo.Size = New System.Drawing.Size(182, 277)
        Me.FpSpreadHyo.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadHyo.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadHyo.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadHyo.TabIndex = 2
        Me.FpSpreadHyo.TabKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadHyo.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadHyo.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadHyo.UpKeyAction = ComSpread.ComSpread.移動方向.左
        ' 
        ' FpSpreadHyo.VerticalScrollBar
        ' 
        Me.FpSpreadHyo.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadHyo.VerticalScrollBar.Name = ""
        Me.FpSpreadHyo.VerticalScrollBar.Renderer = Scrollbarrenderer10
        Me.FpSpreadHyo.VerticalScrollBar.TabIndex = 3
        Me.FpSpreadHyo.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        InputMap15.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadHyo.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap15)
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadHyo.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap16)
        Me.FpSpreadHyo.SetViewportLeftColumn(0, 0, 1)
        Me.FpSpreadHyo.SetViewportTopRow(0, 0, 1)
        Me.FpSpreadHyo.SetActiveViewport(0, -1, -1)
        ' 
        ' FpSpreadHyo_Sheet1
        ' 
        Me.FpSpreadHyo_Sheet1.Reset()
        Me.FpSpreadHyo_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpreadHyo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadHyo_Sheet1.ColumnCount = 5
        Me.FpSpreadHyo_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadHyo_Sheet1.RowCount = 11
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).Border = LineBorder25
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).Value = "評定"
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).Border = LineBorder26
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).ParseFormatInfo = CType(CultureInfo6.NumberFormat.Clone(), System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).ParseFormatString = "n"
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).Value = 2
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).Border = LineBorder27
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).ParseFormatInfo = CType(CultureInfo6.NumberFormat.Clone(), System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).ParseFormatString = "n"
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).Value = 3
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).Border = LineBorder28
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).Locked = True
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).ParseFormatInfo = CType(CultureInfo6.NumberFormat.Clone(), System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).ParseFormatString = "n"
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).Value = 4
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).Border = LineBorder29
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).Locked = True
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).ParseFormatInfo = CType(CultureInfo6.NumberFormat.Clone(), System.Globalization.NumberFormatInfo)
        CType(Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).ParseFormatString = "n"
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).Value = 5
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 0).Border = LineBorder30
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 1).Border = LineBorder31
        NumberCellType14.DecimalPlaces = 1
        NumberCellType14.MaximumValue = 3R
        NumberCellType14.MinimumValue = 0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 1).CellType = NumberCellType14
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 1).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 2).Border = LineBorder32
        NumberCellType15.DecimalPlaces = 1
        NumberCellType15.MaximumValue = 3R
        NumberCellType15.MinimumValue = 0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 2).CellType = NumberCellType15
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 3).Border = LineBorder33
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 3).CellType = NumberCellType16
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 4).Border = LineBorder34
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 4).CellType = NumberCellType17
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 0).Border = LineBorder35
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 0).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 1).Border = LineBorder36
        NumberCellType18.DecimalPlaces = 1
        NumberCellType18.MaximumValue = 3R
        NumberCellType18.MinimumValue = 0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 1).CellType = NumberCellType18
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 1).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 2).Border = LineBorder37
        NumberCellType19.DecimalPlaces = 1
        NumberCellType19.MaximumValue = 3R
        NumberCellType19.MinimumValue = 0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 2).CellType = NumberCellType19
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 2).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 3).Border = LineBorder38
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 3).CellType = NumberCellType20
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 4).Border = LineBorder39
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 4).CellType = NumberCellType21
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(2, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 0).Border = LineBorder40
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 0).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 1).Border = LineBorder41
        NumberCellType22.DecimalPlaces = 1
        NumberCellType22.MaximumValue = 3R
        NumberCellType22.MinimumValue = 0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 1).CellType = NumberCellType22
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 1).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 2).Border = LineBorder42
        NumberCellType23.DecimalPlaces = 1
        NumberCellType23.MaximumValue = 3R
        NumberCellType23.MinimumValue = 0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 2).CellType = NumberCellType23
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 2).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 3).Border = LineBorder43
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 3).CellType = NumberCellType24
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 4).Border = LineBorder44
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 4).CellType = NumberCellType25
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(3, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 0).Border = LineBorder45
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 0).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 1).Border = LineBorder46
        NumberCellType26.DecimalPlaces = 1
        NumberCellType26.MaximumValue = 3R
        NumberCellType26.MinimumValue = 0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 1).CellType = NumberCellType26
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 1).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 2).Border = LineBorder47
        NumberCellType27.DecimalPlaces = 1
        NumberCellType27.MaximumValue = 3R
        NumberCellType27.MinimumValue = 0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 2).CellType = NumberCellType27
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 2).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 3).Border = LineBorder48
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 3).CellType = NumberCellType28
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 4).Border = LineBorder49
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 4).CellType = NumberCellType29
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(4, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 0).Border = LineBorder50
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 0).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 1).Border = LineBorder51
        NumberCellType30.DecimalPlaces = 1
        NumberCellType30.MaximumValue = 3R
        NumberCellType30.MinimumValue = 0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 1).CellType = NumberCellType30
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 1).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 2).Border = LineBorder52
        NumberCellType31.DecimalPlaces = 1
        NumberCellType31.MaximumValue = 3R
        NumberCellType31.MinimumValue = 0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 2).CellType = NumberCellType31
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 2).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 3).Border = LineBorder53
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 3).CellType = NumberCellType32
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 3).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 4).Border = LineBorder54
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 4).CellType = NumberCellType33
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 4).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(5, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 0).Border = LineBorder55
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 0).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 1).Border = LineBorder56
        NumberCellType34.DecimalPlaces = 1
        NumberCellType34.MaximumValue = 3R
        NumberCellType34.MinimumValue = 0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 1).CellType = NumberCellType34
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 1).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 2).Border = LineBorder57
        NumberCellType35.DecimalPlaces = 1
        NumberCellType35.MaximumValue = 3R
        NumberCellType35.MinimumValue = 0R
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 2).CellType = NumberCellType35
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 2).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpreadHyo_Sheet1.Cells.Get(6, 2).TabStop = False
    End Sub

End Class
