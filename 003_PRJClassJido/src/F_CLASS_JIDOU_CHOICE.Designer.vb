<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_CLASS_JIDOU_CHOICE
    Inherits ComControl.ComHimaSubFormA


    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer5 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim ComplexBorder9 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue))
        Dim ComplexBorder10 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue))
        Dim ComplexBorder11 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue))
        Dim ComplexBorder12 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue))
        Dim ComplexBorder13 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue))
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue))
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue))
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue))
        Dim ComplexBorder5 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue))
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue))
        Me.lblKumi = New System.Windows.Forms.Label()
        Me.btnDown = New ComControl.ComButton()
        Me.btnUp = New ComControl.ComButton()
        Me.cmbHyoji = New ComControl.ComClassicComboBox()
        Me.cmbJyun = New ComControl.ComClassicComboBox()
        Me.FpSpreadR = New ComSpread.ComSpread()
        Me.FpSpreadR_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpreadL = New ComSpread.ComSpread()
        Me.FpSpreadL_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lblNendo = New System.Windows.Forms.Label()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.btnMisettei = New ComControl.ComButton()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        CType(Me.FpSpreadR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadR_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadL_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(5, 670)
        Me.pnlBottom.Size = New System.Drawing.Size(1017, 63)
        Me.pnlBottom.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(370, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(531, 16)
        '
        'lblKumi
        '
        Me.lblKumi.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKumi.ForeColor = System.Drawing.Color.Navy
        Me.lblKumi.Location = New System.Drawing.Point(559, 87)
        Me.lblKumi.Name = "lblKumi"
        Me.lblKumi.Size = New System.Drawing.Size(181, 33)
        Me.lblKumi.TabIndex = 1892
        Me.lblKumi.Text = "１年５組"
        Me.lblKumi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDown
        '
        Me.btnDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown.ForeColor = System.Drawing.Color.Black
        Me.btnDown.Location = New System.Drawing.Point(936, 388)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(29, 81)
        Me.btnDown.TabIndex = 6
        Me.btnDown.Text = "↓"
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp.ForeColor = System.Drawing.Color.Black
        Me.btnUp.Location = New System.Drawing.Point(936, 301)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(29, 81)
        Me.btnUp.TabIndex = 5
        Me.btnUp.Text = "↑"
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'cmbHyoji
        '
        Me.cmbHyoji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHyoji.DropDownWidth = 91
        Me.cmbHyoji.FirstBrank = False
        Me.cmbHyoji.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbHyoji.IntegralHeight = False
        Me.cmbHyoji.ItemHeight = 13
        Me.cmbHyoji.Location = New System.Drawing.Point(103, 94)
        Me.cmbHyoji.MoveType = ComControl.ComClassicComboBox.遷移タイプ.移動_しない
        Me.cmbHyoji.Name = "cmbHyoji"
        Me.cmbHyoji.Size = New System.Drawing.Size(105, 21)
        Me.cmbHyoji.TabIndex = 0
        Me.cmbHyoji.Value = ""
        '
        'cmbJyun
        '
        Me.cmbJyun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJyun.DropDownWidth = 91
        Me.cmbJyun.FirstBrank = False
        Me.cmbJyun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbJyun.IntegralHeight = False
        Me.cmbJyun.ItemHeight = 13
        Me.cmbJyun.Location = New System.Drawing.Point(338, 93)
        Me.cmbJyun.MoveType = ComControl.ComClassicComboBox.遷移タイプ.移動_しない
        Me.cmbJyun.Name = "cmbJyun"
        Me.cmbJyun.Size = New System.Drawing.Size(105, 21)
        Me.cmbJyun.TabIndex = 1
        Me.cmbJyun.Value = ""
        '
        'FpSpreadR
        '
        Me.FpSpreadR.AccessibleDescription = "FpSpreadR, Sheet1, Row 0, Column 0, "
        Me.FpSpreadR.AllowDrop = True
        Me.FpSpreadR.AllowUserToTouchZoom = False
        Me.FpSpreadR.AllowUserZoom = False
        Me.FpSpreadR.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadR.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadR.CellModified = False
        Me.FpSpreadR.ClipboardPasteFlg = True
        Me.FpSpreadR.EditCell = Nothing
        Me.FpSpreadR.EnterMove = True
        Me.FpSpreadR.ExcelPaste = False
        Me.FpSpreadR.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.セル先頭へ移動
        Me.FpSpreadR.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.セル先頭へ移動
        Me.FpSpreadR.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadR.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadR.HorizontalScrollBar.Name = ""
        Me.FpSpreadR.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpreadR.HorizontalScrollBar.TabIndex = 2
        Me.FpSpreadR.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpreadR.LastExecActionH = ComSpread.ComSpread.最終セルアクション.何もしない
        Me.FpSpreadR.LastExecActionV = ComSpread.ComSpread.最終セルアクション.何もしない
        Me.FpSpreadR.Location = New System.Drawing.Point(562, 123)
        Me.FpSpreadR.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpreadR.Name = "FpSpreadR"
        Me.FpSpreadR.PairSpread = Nothing
        Me.FpSpreadR.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadR.PasteFromExcel = False
        Me.FpSpreadR.PasteNextSpread = Nothing
        Me.FpSpreadR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpreadR.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadR.ScrollBarControl = True
        Me.FpSpreadR.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadR.SetContextMenu = True
        Me.FpSpreadR.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadR_Sheet1})
        Me.FpSpreadR.ShowGrippersInEditingStatus = False
        Me.FpSpreadR.Size = New System.Drawing.Size(368, 522)
        Me.FpSpreadR.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadR.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadR.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadR.TabIndex = 4
        Me.FpSpreadR.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadR.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadR.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadR.VerticalScrollBar.Name = ""
        Me.FpSpreadR.VerticalScrollBar.Renderer = DefaultScrollBarRenderer5
        Me.FpSpreadR.VerticalScrollBar.TabIndex = 3
        Dim InputMap4 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadR.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        '
        'FpSpreadR_Sheet1
        '
        Me.FpSpreadR_Sheet1.Reset()
        Me.FpSpreadR_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadR_Sheet1.ColumnCount = 6
        Me.FpSpreadR_Sheet1.RowCount = 1
        Me.FpSpreadR_Sheet1.AlternatingRows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpreadR_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.White
        Me.FpSpreadR_Sheet1.Cells.Get(0, 0).Border = ComplexBorder9
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(0, 1).Border = ComplexBorder10
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(0, 2).Border = ComplexBorder11
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(0, 3).Border = ComplexBorder12
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.Cells.Get(0, 4).Border = ComplexBorder13
        Me.FpSpreadR_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadR_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadR_Sheet1.Columns.Get(0).Width = 0.0!
        Me.FpSpreadR_Sheet1.Columns.Get(1).Width = 32.0!
        Me.FpSpreadR_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpreadR_Sheet1.Columns.Get(2).Width = 120.0!
        Me.FpSpreadR_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpreadR_Sheet1.Columns.Get(3).Width = 152.0!
        Me.FpSpreadR_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpreadR_Sheet1.Columns.Get(4).Width = 45.0!
        Me.FpSpreadR_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpreadR_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadR_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.FpSpreadR_Sheet1.RowHeader.Visible = False
        Me.FpSpreadR_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpreadR_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpreadR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpreadL
        '
        Me.FpSpreadL.AccessibleDescription = "FpSpreadL, Sheet1, Row 0, Column 0, "
        Me.FpSpreadL.AllowDrop = True
        Me.FpSpreadL.AllowUserToTouchZoom = False
        Me.FpSpreadL.AllowUserZoom = False
        Me.FpSpreadL.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadL.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadL.CellModified = False
        Me.FpSpreadL.ClipboardPasteFlg = True
        Me.FpSpreadL.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadL.EditCell = Nothing
        Me.FpSpreadL.EnterMove = True
        Me.FpSpreadL.ExcelPaste = False
        Me.FpSpreadL.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.セル先頭へ移動
        Me.FpSpreadL.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.セル先頭へ移動
        Me.FpSpreadL.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadL.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadL.HorizontalScrollBar.Name = ""
        Me.FpSpreadL.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.FpSpreadL.HorizontalScrollBar.TabIndex = 2
        Me.FpSpreadL.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpreadL.LastExecActionH = ComSpread.ComSpread.最終セルアクション.何もしない
        Me.FpSpreadL.LastExecActionV = ComSpread.ComSpread.最終セルアクション.何もしない
        Me.FpSpreadL.Location = New System.Drawing.Point(37, 123)
        Me.FpSpreadL.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.FpSpreadL.Name = "FpSpreadL"
        Me.FpSpreadL.PairSpread = Nothing
        Me.FpSpreadL.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadL.PasteFromExcel = False
        Me.FpSpreadL.PasteNextSpread = Nothing
        Me.FpSpreadL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpreadL.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadL.ScrollBarControl = True
        Me.FpSpreadL.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadL.SetContextMenu = True
        Me.FpSpreadL.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadL_Sheet1})
        Me.FpSpreadL.ShowGrippersInEditingStatus = False
        Me.FpSpreadL.Size = New System.Drawing.Size(405, 522)
        Me.FpSpreadL.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadL.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadL.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadL.TabIndex = 2
        Me.FpSpreadL.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadL.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadL.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadL.VerticalScrollBar.Name = ""
        Me.FpSpreadL.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.FpSpreadL.VerticalScrollBar.TabIndex = 3
        Dim InputMap3 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadL.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        '
        'FpSpreadL_Sheet1
        '
        Me.FpSpreadL_Sheet1.Reset()
        Me.FpSpreadL_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadL_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadL_Sheet1.ColumnCount = 6
        Me.FpSpreadL_Sheet1.RowCount = 1
        Me.FpSpreadL_Sheet1.AlternatingRows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpreadL_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.White
        Me.FpSpreadL_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadL_Sheet1.Cells.Get(0, 0).Border = ComplexBorder1
        Me.FpSpreadL_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadL_Sheet1.Cells.Get(0, 1).Border = ComplexBorder3
        Me.FpSpreadL_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadL_Sheet1.Cells.Get(0, 2).Border = ComplexBorder4
        Me.FpSpreadL_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadL_Sheet1.Cells.Get(0, 3).Border = ComplexBorder5
        Me.FpSpreadL_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadL_Sheet1.Cells.Get(0, 4).Border = ComplexBorder2
        Me.FpSpreadL_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpreadL_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadL_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpreadL_Sheet1.Columns.Get(0).Width = 38.0!
        Me.FpSpreadL_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpreadL_Sheet1.Columns.Get(1).Width = 31.0!
        Me.FpSpreadL_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpreadL_Sheet1.Columns.Get(2).Width = 120.0!
        Me.FpSpreadL_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpreadL_Sheet1.Columns.Get(3).Width = 152.0!
        Me.FpSpreadL_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpreadL_Sheet1.Columns.Get(4).Width = 45.0!
        Me.FpSpreadL_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpreadL_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadL_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.FpSpreadL_Sheet1.RowHeader.Visible = False
        Me.FpSpreadL_Sheet1.SelectionBackColor = System.Drawing.Color.White
        Me.FpSpreadL_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FpSpreadL_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpreadL_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl1
        '
        Me.lbl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.lbl1.Location = New System.Drawing.Point(31, 41)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(503, 20)
        Me.lbl1.TabIndex = 1887
        Me.lbl1.Text = "児童を選択してドラッグ＆ドロップして下さい。"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNendo
        '
        Me.lblNendo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNendo.ForeColor = System.Drawing.Color.Navy
        Me.lblNendo.Location = New System.Drawing.Point(31, 60)
        Me.lblNendo.Name = "lblNendo"
        Me.lblNendo.Size = New System.Drawing.Size(272, 33)
        Me.lblNendo.TabIndex = 1888
        Me.lblNendo.Text = "２００９年度５年名簿"
        Me.lblNendo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl19
        '
        Me.lbl19.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl19.Location = New System.Drawing.Point(286, 95)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(65, 20)
        Me.lbl19.TabIndex = 1890
        Me.lbl19.Text = "順："
        Me.lbl19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl11
        '
        Me.lbl11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl11.ForeColor = System.Drawing.Color.Blue
        Me.lbl11.Location = New System.Drawing.Point(31, 645)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(608, 24)
        Me.lbl11.TabIndex = 1891
        Me.lbl11.Text = "※ドラッグで連続選択、Ctrl＋クリックで１人ずつ複数選択できます。"
        Me.lbl11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMisettei
        '
        Me.btnMisettei.BackColor = System.Drawing.SystemColors.Control
        Me.btnMisettei.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMisettei.ForeColor = System.Drawing.Color.Black
        Me.btnMisettei.Location = New System.Drawing.Point(780, 89)
        Me.btnMisettei.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnMisettei.Name = "btnMisettei"
        Me.btnMisettei.Size = New System.Drawing.Size(152, 26)
        Me.btnMisettei.TabIndex = 3
        Me.btnMisettei.Text = "未設定に戻す"
        Me.btnMisettei.UseVisualStyleBackColor = False
        '
        'lbl2
        '
        Me.lbl2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl2.Location = New System.Drawing.Point(31, 95)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(65, 20)
        Me.lbl2.TabIndex = 1889
        Me.lbl2.Text = "表示："
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F_CLASS_JIDOU_CHOICE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1026, 738)
        Me.Controls.Add(Me.lblKumi)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.cmbHyoji)
        Me.Controls.Add(Me.cmbJyun)
        Me.Controls.Add(Me.FpSpreadR)
        Me.Controls.Add(Me.FpSpreadL)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.lblNendo)
        Me.Controls.Add(Me.lbl19)
        Me.Controls.Add(Me.lbl11)
        Me.Controls.Add(Me.btnMisettei)
        Me.Controls.Add(Me.lbl2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_CLASS_JIDOU_CHOICE"
        Me.ShowIcon = False
        Me.Text = "名簿から児童を選択"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.青
        Me.TitleString = "名簿から児童を選択"
        Me.Controls.SetChildIndex(Me.lbl2, 0)
        Me.Controls.SetChildIndex(Me.btnMisettei, 0)
        Me.Controls.SetChildIndex(Me.lbl11, 0)
        Me.Controls.SetChildIndex(Me.lbl19, 0)
        Me.Controls.SetChildIndex(Me.lblNendo, 0)
        Me.Controls.SetChildIndex(Me.lbl1, 0)
        Me.Controls.SetChildIndex(Me.FpSpreadL, 0)
        Me.Controls.SetChildIndex(Me.FpSpreadR, 0)
        Me.Controls.SetChildIndex(Me.cmbJyun, 0)
        Me.Controls.SetChildIndex(Me.cmbHyoji, 0)
        Me.Controls.SetChildIndex(Me.btnUp, 0)
        Me.Controls.SetChildIndex(Me.btnDown, 0)
        Me.Controls.SetChildIndex(Me.lblKumi, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.FpSpreadR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadR_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadL_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblKumi As System.Windows.Forms.Label
    Friend WithEvents btnDown As ComControl.ComButton
    Friend WithEvents btnUp As ComControl.ComButton
    Friend WithEvents cmbHyoji As ComControl.ComClassicComboBox
    Friend WithEvents cmbJyun As ComControl.ComClassicComboBox
    Friend WithEvents FpSpreadR As ComSpread.ComSpread
    Friend WithEvents FpSpreadR_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadL As ComSpread.ComSpread
    Friend WithEvents FpSpreadL_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lblNendo As System.Windows.Forms.Label
    Friend WithEvents lbl19 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents btnMisettei As ComControl.ComButton
    Friend WithEvents lbl2 As System.Windows.Forms.Label
End Class
