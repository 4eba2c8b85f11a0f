Partial Class F_AyumiHyotei
    Inherits ComControl.ComHimaSubFormA

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim corSpreadScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim corSpreadScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim FpSpreadCellBorder17 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim FpSpreadCellBorder18 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim FpSpreadCellBorder19 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim FpSpreadCellBorder20 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim FpSpreadCellBorder21 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim corSpreadScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim corSpreadScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim FpSpreadCellBorder24 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim FpSpreadCellBorder25 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim FpSpreadCellBorder26 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim FpSpreadCellBorder27 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim FpSpreadCellBorder22 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim corSpreadScrollBarRenderer5 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim corSpreadScrollBarRenderer6 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim FpSpreadCellBorder5 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Me.pnlFnc = New ComControl.ComHimaSubPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabCtl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FpSpreadSub1 = New ComSpread.ComSpread()
        Me.FpSpreadSub1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.FpSpreadSub2 = New ComSpread.ComSpread()
        Me.FpSpreadSub2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.FpSpreadSub3 = New ComSpread.ComSpread()
        Me.FpSpreadSub3_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.FpSpreadSub4 = New ComSpread.ComSpread()
        Me.FpSpreadSub4_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.FpSpreadSub5 = New ComSpread.ComSpread()
        Me.FpSpreadSub5_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.FpSpreadSub6 = New ComSpread.ComSpread()
        Me.FpSpreadSub6_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.FpSpreadSub7 = New ComSpread.ComSpread()
        Me.FpSpreadSub7_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.FpSpreadSub8 = New ComSpread.ComSpread()
        Me.FpSpreadSub8_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.FpSpreadSub9 = New ComSpread.ComSpread()
        Me.FpSpreadSub9_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.FpSpreadSub10 = New ComSpread.ComSpread()
        Me.FpSpreadSub10_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnFncAll = New ComControl.ComButton()
        Me.lblMsg2 = New System.Windows.Forms.Label()
        Me.lblMsg1 = New System.Windows.Forms.Label()
        Me.FpSpreadHyo = New ComSpread.ComSpread()
        Me.FpSpreadHyo_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdbHyotei2 = New ComControl.ComRadioButton()
        Me.rdbHyotei1 = New ComControl.ComRadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblMsg4 = New System.Windows.Forms.Label()
        Me.lblMsg5 = New System.Windows.Forms.Label()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim InputMap5 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim InputMap6 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim InputMap7 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim InputMap8 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc.SuspendLayout()
        Me.TabCtl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.FpSpreadSub1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSub1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.FpSpreadSub2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSub2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.FpSpreadSub3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSub3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.FpSpreadSub4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSub4_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.FpSpreadSub5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSub5_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.FpSpreadSub6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSub6_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.FpSpreadSub7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSub7_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.FpSpreadSub8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSub8_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.FpSpreadSub9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSub9_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.FpSpreadSub10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSub10_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadHyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadHyo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 554)
        Me.pnlBottom.Size = New System.Drawing.Size(598, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(167, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(321, 16)
        '
        'pnlFnc
        '
        Me.pnlFnc.ArrangeValue = 10
        Me.pnlFnc.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc.Controls.Add(Me.Label2)
        Me.pnlFnc.Controls.Add(Me.TabCtl)
        Me.pnlFnc.Controls.Add(Me.btnFncAll)
        Me.pnlFnc.Controls.Add(Me.lblMsg5)
        Me.pnlFnc.Controls.Add(Me.lblMsg4)
        Me.pnlFnc.Controls.Add(Me.lblMsg2)
        Me.pnlFnc.Controls.Add(Me.lblMsg1)
        Me.pnlFnc.Controls.Add(Me.FpSpreadHyo)
        Me.pnlFnc.Controls.Add(Me.Label1)
        Me.pnlFnc.Controls.Add(Me.rdbHyotei2)
        Me.pnlFnc.Controls.Add(Me.rdbHyotei1)
        Me.pnlFnc.Controls.Add(Me.Label5)
        Me.pnlFnc.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc.Location = New System.Drawing.Point(4, 39)
        Me.pnlFnc.Name = "pnlFnc"
        Me.pnlFnc.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc.Size = New System.Drawing.Size(598, 509)
        Me.pnlFnc.TabIndex = 0
        Me.pnlFnc.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.緑
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(307, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(189, 13)
        Me.Label2.TabIndex = 2008
        Me.Label2.Text = "＜評価の組み合わせ一覧表＞"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabCtl
        '
        Me.TabCtl.Controls.Add(Me.TabPage1)
        Me.TabCtl.Controls.Add(Me.TabPage2)
        Me.TabCtl.Controls.Add(Me.TabPage3)
        Me.TabCtl.Controls.Add(Me.TabPage4)
        Me.TabCtl.Controls.Add(Me.TabPage5)
        Me.TabCtl.Controls.Add(Me.TabPage6)
        Me.TabCtl.Controls.Add(Me.TabPage7)
        Me.TabCtl.Controls.Add(Me.TabPage8)
        Me.TabCtl.Controls.Add(Me.TabPage9)
        Me.TabCtl.Controls.Add(Me.TabPage10)
        Me.TabCtl.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.TabCtl.ItemSize = New System.Drawing.Size(30, 20)
        Me.TabCtl.Location = New System.Drawing.Point(248, 110)
        Me.TabCtl.Name = "TabCtl"
        Me.TabCtl.SelectedIndex = 0
        Me.TabCtl.Size = New System.Drawing.Size(318, 390)
        Me.TabCtl.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabCtl.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(310, 362)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "国"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.FpSpreadSub1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(310, 362)
        Me.Panel1.TabIndex = 0
        '
        'FpSpreadSub1
        '
        Me.FpSpreadSub1.AccessibleDescription = "ComSpread1, Sheet1, Row 0, Column 0, Ａ"
        Me.FpSpreadSub1.AllowUserToTouchZoom = False
        Me.FpSpreadSub1.AllowUserZoom = False
        Me.FpSpreadSub1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSub1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadSub1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSub1.CellModified = False
        Me.FpSpreadSub1.ClipboardPasteFlg = False
        Me.FpSpreadSub1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadSub1.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadSub1.EditCell = Nothing
        Me.FpSpreadSub1.EditModePermanent = True
        Me.FpSpreadSub1.EditModeReplace = True
        Me.FpSpreadSub1.EnterKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub1.EnterMove = True
        Me.FpSpreadSub1.ExcelPaste = False
        Me.FpSpreadSub1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadSub1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadSub1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadSub1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSub1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub1.HorizontalScrollBar.Name = ""
        Me.FpSpreadSub1.HorizontalScrollBar.Renderer = corSpreadScrollBarRenderer1
        Me.FpSpreadSub1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadSub1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpreadSub1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadSub1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadSub1.Location = New System.Drawing.Point(25, 10)
        Me.FpSpreadSub1.MoveCellAction = ComSpread.ComSpread.カーソル方向.通常
        Me.FpSpreadSub1.Name = "FpSpreadSub1"
        Me.FpSpreadSub1.PairSpread = Nothing
        Me.FpSpreadSub1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadSub1.PasteFromExcel = False
        Me.FpSpreadSub1.PasteNextSpread = Nothing
        Me.FpSpreadSub1.RetainSelectionBlock = False
        Me.FpSpreadSub1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadSub1.ScrollBarControl = True
        Me.FpSpreadSub1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadSub1.SetContextMenu = False
        Me.FpSpreadSub1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSub1_Sheet1})
        Me.FpSpreadSub1.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadSub1.ShowGrippersInEditingStatus = False
        Me.FpSpreadSub1.Size = New System.Drawing.Size(260, 341)
        Me.FpSpreadSub1.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadSub1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadSub1.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadSub1.TabIndex = 0
        Me.FpSpreadSub1.TabKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub1.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadSub1.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadSub1.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpreadSub1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub1.VerticalScrollBar.Name = ""
        Me.FpSpreadSub1.VerticalScrollBar.Renderer = corSpreadScrollBarRenderer2
        Me.FpSpreadSub1.VerticalScrollBar.TabIndex = 1
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadSub1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadSub1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        Me.FpSpreadSub1.SetViewportTopRow(0, 0, 1)
        Me.FpSpreadSub1.SetActiveViewport(0, -1, 0)
        '
        'FpSpreadSub1_Sheet1
        '
        Me.FpSpreadSub1_Sheet1.Reset()
        Me.FpSpreadSub1_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadSub1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadSub1_Sheet1.ColumnCount = 5
        Me.FpSpreadSub1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub1_Sheet1.RowCount = 1
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 0).Border = FpSpreadCellBorder17
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 0).Value = "Ａ"
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 1).Border = FpSpreadCellBorder18
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 1).Value = "Ｂ"
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 2).Border = FpSpreadCellBorder19
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 2).Value = "Ｃ"
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 3).Border = FpSpreadCellBorder20
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 3).Value = "合計"
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 4).Border = FpSpreadCellBorder21
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 4).Value = "平均"
        Me.FpSpreadSub1_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadSub1_Sheet1.Columns.Get(0).Width = 48.0!
        Me.FpSpreadSub1_Sheet1.Columns.Get(1).Width = 48.0!
        Me.FpSpreadSub1_Sheet1.Columns.Get(2).Width = 48.0!
        Me.FpSpreadSub1_Sheet1.Columns.Get(3).Width = 48.0!
        Me.FpSpreadSub1_Sheet1.Columns.Get(4).Width = 48.0!
        Me.FpSpreadSub1_Sheet1.FrozenRowCount = 1
        Me.FpSpreadSub1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadSub1_Sheet1.RowHeader.Visible = False
        Me.FpSpreadSub1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(310, 362)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "社"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.FpSpreadSub2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(310, 362)
        Me.Panel2.TabIndex = 0
        '
        'FpSpreadSub2
        '
        Me.FpSpreadSub2.AccessibleDescription = "ComSpread1, Sheet1, Row 0, Column 0, Ａ"
        Me.FpSpreadSub2.AllowUserToTouchZoom = False
        Me.FpSpreadSub2.AllowUserZoom = False
        Me.FpSpreadSub2.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSub2.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadSub2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSub2.CellModified = False
        Me.FpSpreadSub2.ClipboardPasteFlg = False
        Me.FpSpreadSub2.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadSub2.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadSub2.EditCell = Nothing
        Me.FpSpreadSub2.EditModePermanent = True
        Me.FpSpreadSub2.EditModeReplace = True
        Me.FpSpreadSub2.EnterKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub2.EnterMove = True
        Me.FpSpreadSub2.ExcelPaste = False
        Me.FpSpreadSub2.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadSub2.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadSub2.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadSub2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSub2.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub2.HorizontalScrollBar.Name = ""
        Me.FpSpreadSub2.HorizontalScrollBar.Renderer = corSpreadScrollBarRenderer3
        Me.FpSpreadSub2.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadSub2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpreadSub2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub2.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadSub2.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadSub2.Location = New System.Drawing.Point(25, 10)
        Me.FpSpreadSub2.MoveCellAction = ComSpread.ComSpread.カーソル方向.通常
        Me.FpSpreadSub2.Name = "FpSpreadSub2"
        Me.FpSpreadSub2.PairSpread = Nothing
        Me.FpSpreadSub2.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadSub2.PasteFromExcel = False
        Me.FpSpreadSub2.PasteNextSpread = Nothing
        Me.FpSpreadSub2.RetainSelectionBlock = False
        Me.FpSpreadSub2.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadSub2.ScrollBarControl = True
        Me.FpSpreadSub2.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadSub2.SetContextMenu = False
        Me.FpSpreadSub2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSub2_Sheet1})
        Me.FpSpreadSub2.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadSub2.ShowGrippersInEditingStatus = False
        Me.FpSpreadSub2.Size = New System.Drawing.Size(260, 341)
        Me.FpSpreadSub2.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadSub2.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadSub2.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadSub2.TabIndex = 0
        Me.FpSpreadSub2.TabKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub2.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadSub2.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadSub2.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpreadSub2.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub2.VerticalScrollBar.Name = ""
        Me.FpSpreadSub2.VerticalScrollBar.Renderer = corSpreadScrollBarRenderer4
        Me.FpSpreadSub2.VerticalScrollBar.TabIndex = 1
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadSub2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap5)
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadSub2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap6)
        Me.FpSpreadSub2.SetViewportTopRow(0, 0, 1)
        Me.FpSpreadSub2.SetActiveViewport(0, -1, 0)
        '
        'FpSpreadSub2_Sheet1
        '
        Me.FpSpreadSub2_Sheet1.Reset()
        Me.FpSpreadSub2_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadSub2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadSub2_Sheet1.ColumnCount = 5
        Me.FpSpreadSub2_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub2_Sheet1.RowCount = 1
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 0).Border = FpSpreadCellBorder24
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 0).Value = "Ａ"
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 1).Border = FpSpreadCellBorder25
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 1).Value = "Ｂ"
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 2).Border = FpSpreadCellBorder26
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 2).Value = "Ｃ"
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 3).Border = FpSpreadCellBorder27
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 3).Value = "合計"
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 4).Border = FpSpreadCellBorder22
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 4).Value = "平均"
        Me.FpSpreadSub2_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadSub2_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub2_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadSub2_Sheet1.Columns.Get(0).Width = 48.0!
        Me.FpSpreadSub2_Sheet1.Columns.Get(1).Width = 48.0!
        Me.FpSpreadSub2_Sheet1.Columns.Get(2).Width = 48.0!
        Me.FpSpreadSub2_Sheet1.Columns.Get(3).Width = 48.0!
        Me.FpSpreadSub2_Sheet1.Columns.Get(4).Width = 48.0!
        Me.FpSpreadSub2_Sheet1.FrozenRowCount = 1
        Me.FpSpreadSub2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadSub2_Sheet1.RowHeader.Visible = False
        Me.FpSpreadSub2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(310, 362)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "算"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.FpSpreadSub3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(310, 362)
        Me.Panel3.TabIndex = 0
        '
        'FpSpreadSub3
        '
        Me.FpSpreadSub3.AccessibleDescription = "ComSpread1, Sheet1, Row 0, Column 0, Ａ"
        Me.FpSpreadSub3.AllowUserToTouchZoom = False
        Me.FpSpreadSub3.AllowUserZoom = False
        Me.FpSpreadSub3.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSub3.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadSub3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSub3.CellModified = False
        Me.FpSpreadSub3.ClipboardPasteFlg = False
        Me.FpSpreadSub3.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadSub3.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadSub3.EditCell = Nothing
        Me.FpSpreadSub3.EditModePermanent = True
        Me.FpSpreadSub3.EditModeReplace = True
        Me.FpSpreadSub3.EnterKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub3.EnterMove = True
        Me.FpSpreadSub3.ExcelPaste = False
        Me.FpSpreadSub3.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadSub3.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpreadSub3.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadSub3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSub3.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub3.HorizontalScrollBar.Name = ""
        Me.FpSpreadSub3.HorizontalScrollBar.Renderer = corSpreadScrollBarRenderer5
        Me.FpSpreadSub3.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadSub3.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpreadSub3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadSub3.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadSub3.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpreadSub3.Location = New System.Drawing.Point(25, 10)
        Me.FpSpreadSub3.MoveCellAction = ComSpread.ComSpread.カーソル方向.通常
        Me.FpSpreadSub3.Name = "FpSpreadSub3"
        Me.FpSpreadSub3.PairSpread = Nothing
        Me.FpSpreadSub3.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpreadSub3.PasteFromExcel = False
        Me.FpSpreadSub3.PasteNextSpread = Nothing
        Me.FpSpreadSub3.RetainSelectionBlock = False
        Me.FpSpreadSub3.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadSub3.ScrollBarControl = True
        Me.FpSpreadSub3.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadSub3.SetContextMenu = False
        Me.FpSpreadSub3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSub3_Sheet1})
        Me.FpSpreadSub3.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadSub3.ShowGrippersInEditingStatus = False
        Me.FpSpreadSub3.Size = New System.Drawing.Size(260, 341)
        Me.FpSpreadSub3.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadSub3.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadSub3.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadSub3.TabIndex = 0
        Me.FpSpreadSub3.TabKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadSub3.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadSub3.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadSub3.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpreadSub3.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadSub3.VerticalScrollBar.Name = ""
        Me.FpSpreadSub3.VerticalScrollBar.Renderer = corSpreadScrollBarRenderer6
        Me.FpSpreadSub3.VerticalScrollBar.TabIndex = 1
        InputMap7.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadSub3.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap7)
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadSub3.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap8)
        Me.FpSpreadSub3.SetViewportTopRow(0, 0, 1)
        Me.FpSpreadSub3.SetActiveViewport(0, -1, 0)
        '
        'FpSpreadSub3_Sheet1
        '
        Me.FpSpreadSub3_Sheet1.Reset()
        Me.FpSpreadSub3_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadSub3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadSub3_Sheet1.ColumnCount = 5
        Me.FpSpreadSub3_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadSub3_Sheet1.RowCount = 1
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 0).Border = FpSpreadCellBorder5
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadSub3_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()

    End Sub
End Class
