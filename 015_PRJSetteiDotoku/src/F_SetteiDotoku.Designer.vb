<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SetteiDotoku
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
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim CultureInfo1 As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim k_MySpreadInputMap1 As FarPoint.Win.Spread.InputMap
        Dim k_MySpreadInputMap2 As FarPoint.Win.Spread.InputMap
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder5 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder6 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder7 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder8 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder9 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder10 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder11 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder12 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComBtn1 = New ComControl.ComButton()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmTCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTCopyInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmTDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbGakisei = New ComControl.ComClassicComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbMakerCd = New ComControl.ComClassicComboBox()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.ComHimaSubPanel2 = New ComControl.ComHimaSubPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComHimaSubPanel3 = New ComControl.ComHimaSubPanel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComHimaSubPanel4 = New ComControl.ComHimaSubPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnOrderBack = New ComControl.ComHimaButton()
        Me.btnClear = New ComControl.ComHimaButton()
        Me.btnFncRW = New ComControl.ComHimaButton()
        Me.btnDown = New ComControl.ComButton()
        Me.btnUp = New ComControl.ComButton()
        Me.btnKanten = New ComControl.ComHimaButton()
        k_MySpreadInputMap2 = New FarPoint.Win.Spread.InputMap()
        k_MySpreadInputMap1 = New FarPoint.Win.Spread.InputMap()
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
        Me.cmsMenu.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComHimaSubPanel2.SuspendLayout()
        Me.ComHimaSubPanel3.SuspendLayout()
        Me.ComHimaSubPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.btnKanten)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel1)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel2)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel3)
        Me.pnlRight.Controls.Add(Me.btnFncRW)
        Me.pnlRight.Controls.Add(Me.btnClear)
        Me.pnlRight.Controls.Add(Me.btnOrderBack)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel4)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(850, 12)
        '
        'cmbClass
        '
        Me.cmbClass.Visible = False
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.btnDown)
        Me.pnlFill.Controls.Add(Me.btnUp)
        Me.pnlFill.Controls.Add(Me.FpSpread1)
        Me.pnlFill.Controls.Add(Me.Label8)
        Me.pnlFill.Controls.Add(Me.cmbGakisei)
        Me.pnlFill.Controls.Add(Me.Label5)
        Me.pnlFill.Controls.Add(Me.Label4)
        Me.pnlFill.Controls.Add(Me.cmbMakerCd)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(32, 7)
        '
        'cmbGaki
        '
        Me.cmbGaki.Visible = False
        '
        'pnlUndoRedo
        '
        Me.pnlUndoRedo.Location = New System.Drawing.Point(932, 65)
        '
        'cmsMenu
        '
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCut, Me.tsmCopy, Me.tsmPaste, Me.tsmClear})
        Me.cmsMenu.Name = "cmsSyuuan"
        Me.cmsMenu.Size = New System.Drawing.Size(125, 92)
        '
        'tsmCut
        '
        Me.tsmCut.Name = "tsmCut"
        Me.tsmCut.Size = New System.Drawing.Size(124, 22)
        Me.tsmCut.Text = "切り取り"
        '
        'tsmCopy
        '
        Me.tsmCopy.Name = "tsmCopy"
        Me.tsmCopy.Size = New System.Drawing.Size(124, 22)
        Me.tsmCopy.Text = "コピー"
        '
        'tsmPaste
        '
        Me.tsmPaste.Name = "tsmPaste"
        Me.tsmPaste.Size = New System.Drawing.Size(124, 22)
        Me.tsmPaste.Text = "貼り付け"
        '
        'tsmClear
        '
        Me.tsmClear.Name = "tsmClear"
        Me.tsmClear.Size = New System.Drawing.Size(124, 22)
        Me.tsmClear.Text = "クリア"
        '
        'ComBtn1
        '
        Me.ComBtn1.BackColor = System.Drawing.SystemColors.Control
        Me.ComBtn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComBtn1.ForeColor = System.Drawing.Color.Black
        Me.ComBtn1.Location = New System.Drawing.Point(168, 12)
        Me.ComBtn1.Name = "ComBtn1"
        Me.ComBtn1.Size = New System.Drawing.Size(120, 36)
        Me.ComBtn1.TabIndex = 0
        Me.ComBtn1.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmTCopy, Me.tsmTCopyInsert, Me.tsmTInsert, Me.ToolStripSeparator1, Me.tsmTDelete})
        Me.ContextMenuStrip1.Name = "cmsSyuuan"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(197, 98)
        '
        'tsmTCopy
        '
        Me.tsmTCopy.Name = "tsmTCopy"
        Me.tsmTCopy.Size = New System.Drawing.Size(196, 22)
        Me.tsmTCopy.Text = "教材のコピー"
        '
        'tsmTCopyInsert
        '
        Me.tsmTCopyInsert.Name = "tsmTCopyInsert"
        Me.tsmTCopyInsert.Size = New System.Drawing.Size(196, 22)
        Me.tsmTCopyInsert.Text = "コピーした教材の挿入"
        '
        'tsmTInsert
        '
        Me.tsmTInsert.Name = "tsmTInsert"
        Me.tsmTInsert.Size = New System.Drawing.Size(196, 22)
        Me.tsmTInsert.Text = "新規教材の挿入"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(193, 6)
        '
        'tsmTDelete
        '
        Me.tsmTDelete.Name = "tsmTDelete"
        Me.tsmTDelete.Size = New System.Drawing.Size(196, 22)
        Me.tsmTDelete.Text = "自作教材の削除"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 1721
        Me.Label8.Text = "教科書"
        '
        'cmbGakisei
        '
        Me.cmbGakisei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGakisei.FirstBrank = False
        Me.cmbGakisei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.cmbGakisei.IntegralHeight = False
        Me.cmbGakisei.Items.AddRange(New Object() {"学期刊", "上下刊"})
        Me.cmbGakisei.Location = New System.Drawing.Point(264, 6)
        Me.cmbGakisei.MoveType = ComControl.ComClassicComboBox.遷移タイプ.LR
        Me.cmbGakisei.Name = "cmbGakisei"
        Me.cmbGakisei.Size = New System.Drawing.Size(83, 20)
        Me.cmbGakisei.TabIndex = 2
        Me.cmbGakisei.Value = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(209, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 1717
        Me.Label5.Text = "学期制"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(182, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 1716
        Me.Label4.Text = "→"
        '
        'cmbMakerCd
        '
        Me.cmbMakerCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMakerCd.FirstBrank = False
        Me.cmbMakerCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.cmbMakerCd.IntegralHeight = False
        Me.cmbMakerCd.Location = New System.Drawing.Point(66, 6)
        Me.cmbMakerCd.MoveType = ComControl.ComClassicComboBox.遷移タイプ.LR
        Me.cmbMakerCd.Name = "cmbMakerCd"
        Me.cmbMakerCd.Size = New System.Drawing.Size(110, 20)
        Me.cmbMakerCd.TabIndex = 1
        Me.cmbMakerCd.Value = ""
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 保留"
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
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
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
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread1.Location = New System.Drawing.Point(9, 32)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.右
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = CType(0, FarPoint.Win.Spread.SpreadPanningMode)
        Me.FpSpread1.PasteFromExcel = False
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = False
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(833, 519)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 5
        Me.FpSpread1.TabKeyAction = ComSpread.ComSpread.移動方向.右下
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread1.VerticalScrollBar.TabIndex = 1
        k_MySpreadInputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, k_MySpreadInputMap2)
        k_MySpreadInputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        k_MySpreadInputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        k_MySpreadInputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        k_MySpreadInputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), "CustomSimpleActionNextRight")
        k_MySpreadInputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), "CustomSimpleActionNextLeft")
        k_MySpreadInputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        k_MySpreadInputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, k_MySpreadInputMap1)
        Me.FpSpread1.SetViewportLeftColumn(0, 0, 3)
        Me.FpSpread1.SetViewportTopRow(0, 0, 2)
        Me.FpSpread1.SetActiveViewport(0, -1, -1)
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 6
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.RowCount = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = ComplexBorder1
        TextCellType1.TextOrientation = CType(5, FarPoint.Win.TextOrientation)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).CellType = TextCellType1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Value = "保留"
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = ComplexBorder2
        TextCellType2.TextOrientation = CType(5, FarPoint.Win.TextOrientation)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).CellType = TextCellType2
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "学期"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Border = ComplexBorder3
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).CellType = TextCellType3
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Value = "教　材"
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Border = ComplexBorder4
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).CellType = TextCellType4
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Value = "視点"
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Border = ComplexBorder5
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).CellType = TextCellType5
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Value = "内容項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Border = ComplexBorder6
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).CellType = TextCellType6
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Value = "ねらい"
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Border = ComplexBorder7
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).CellType = TextCellType7
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(CultureInfo1.NumberFormat.Clone(), System.Globalization.NumberFormatInfo)
        CType(Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Border = ComplexBorder8
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).CellType = TextCellType8
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Border = ComplexBorder9
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).CellType = TextCellType9
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Border = ComplexBorder10
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).CellType = TextCellType10
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Border = ComplexBorder11
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).CellType = TextCellType11
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Value = "配点"
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).BackColor = System.Drawing.Color.Thistle
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Border = ComplexBorder12
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).CellType = TextCellType12
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Value = "A"
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 21.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 23.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 136.0!
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 140.0!
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 140.0!
        Me.FpSpread1_Sheet1.Columns.Get(5).Width = 354.0!
        Me.FpSpread1_Sheet1.FrozenColumnCount = 3
        Me.FpSpread1_Sheet1.FrozenRowCount = 2
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeValue = 2
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(212, 35)
        Me.ComHimaSubPanel1.TabIndex = 6
        Me.ComHimaSubPanel1.Title = "入力方法の説明"
        Me.ComHimaSubPanel1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.青
        '
        'ComHimaSubPanel2
        '
        Me.ComHimaSubPanel2.ArrangeValue = 1
        Me.ComHimaSubPanel2.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel2.Controls.Add(Me.Label1)
        Me.ComHimaSubPanel2.Controls.Add(Me.Label2)
        Me.ComHimaSubPanel2.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel2.Location = New System.Drawing.Point(0, 26)
        Me.ComHimaSubPanel2.Name = "ComHimaSubPanel2"
        Me.ComHimaSubPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel2.Size = New System.Drawing.Size(212, 64)
        Me.ComHimaSubPanel2.TabIndex = 7
        Me.ComHimaSubPanel2.Title = "教材の追加"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(11, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "は右クリックで作成し移動します。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(11, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "追加する教材を最下行で作成、また"
        '
        'ComHimaSubPanel3
        '
        Me.ComHimaSubPanel3.ArrangeValue = 1
        Me.ComHimaSubPanel3.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel3.Controls.Add(Me.Label11)
        Me.ComHimaSubPanel3.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel3.Location = New System.Drawing.Point(0, 82)
        Me.ComHimaSubPanel3.Name = "ComHimaSubPanel3"
        Me.ComHimaSubPanel3.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel3.Size = New System.Drawing.Size(212, 50)
        Me.ComHimaSubPanel3.TabIndex = 8
        Me.ComHimaSubPanel3.Title = "教材の保留"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.Label11.Location = New System.Drawing.Point(11, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(197, 12)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "保留する教材にチェックをします。"
        '
        'ComHimaSubPanel4
        '
        Me.ComHimaSubPanel4.ArrangeValue = 1
        Me.ComHimaSubPanel4.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel4.Controls.Add(Me.Label10)
        Me.ComHimaSubPanel4.Controls.Add(Me.Label12)
        Me.ComHimaSubPanel4.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel4.Location = New System.Drawing.Point(0, 123)
        Me.ComHimaSubPanel4.Name = "ComHimaSubPanel4"
        Me.ComHimaSubPanel4.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel4.Size = New System.Drawing.Size(212, 64)
        Me.ComHimaSubPanel4.TabIndex = 9
        Me.ComHimaSubPanel4.Title = "教材の移動"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.Label10.Location = New System.Drawing.Point(11, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 12)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "で移動します。"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.Label12.Location = New System.Drawing.Point(11, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(197, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "移動する教材を選択し、矢印ボタン"
        '
        'btnOrderBack
        '
        Me.btnOrderBack.BackColor = System.Drawing.Color.Transparent
        Me.btnOrderBack.Caption = "教材順を初期値に戻す"
        Me.btnOrderBack.CaptionPosition = -1
        Me.btnOrderBack.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOrderBack.ForeColor = System.Drawing.Color.White
        Me.btnOrderBack.ImageName = "B_orange"
        Me.btnOrderBack.Location = New System.Drawing.Point(13, 192)
        Me.btnOrderBack.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.btnOrderBack.Name = "btnOrderBack"
        Me.btnOrderBack.Size = New System.Drawing.Size(185, 33)
        Me.btnOrderBack.TabIndex = 0
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.ImageName = "設定のクリア"
        Me.btnClear.Location = New System.Drawing.Point(14, 232)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(185, 33)
        Me.btnClear.TabIndex = 1
        '
        'btnFncRW
        '
        Me.btnFncRW.BackColor = System.Drawing.Color.Transparent
        Me.btnFncRW.ImageName = "設定の書出_読込"
        Me.btnFncRW.Location = New System.Drawing.Point(14, 525)
        Me.btnFncRW.Name = "btnFncRW"
        Me.btnFncRW.Size = New System.Drawing.Size(185, 33)
        Me.btnFncRW.TabIndex = 5
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown.ForeColor = System.Drawing.Color.Black
        Me.btnDown.Location = New System.Drawing.Point(848, 287)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(25, 82)
        Me.btnDown.TabIndex = 7
        Me.btnDown.Text = "↓"
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp.ForeColor = System.Drawing.Color.Black
        Me.btnUp.Location = New System.Drawing.Point(848, 199)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(25, 82)
        Me.btnUp.TabIndex = 6
        Me.btnUp.Text = "↑"
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'btnKanten
        '
        Me.btnKanten.BackColor = System.Drawing.Color.Transparent
        Me.btnKanten.Caption = "基本観点を編集する"
        Me.btnKanten.CaptionPosition = -1
        Me.btnKanten.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKanten.ForeColor = System.Drawing.Color.White
        Me.btnKanten.ImageName = "B_blue"
        Me.btnKanten.Location = New System.Drawing.Point(14, 485)
        Me.btnKanten.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.btnKanten.Name = "btnKanten"
        Me.btnKanten.Size = New System.Drawing.Size(185, 33)
        Me.btnKanten.TabIndex = 4
        Me.btnKanten.Visible = False
        '
        'F_SetteiDotoku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 689)
        Me.EXCELボタン = False
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.設定
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.道徳初期設定
        Me.Name = "F_SetteiDotoku"
        Me.Tag = ""
        Me.Title = "道徳初期設定"
        Me.保留単元取得 = True
        Me.全校年度コンボ使用 = False
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.使用不可
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.学期刊
        Me.学級コンボ使用 = False
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.使用
        Me.Controls.SetChildIndex(Me.btnTenkey, 0)
        Me.Controls.SetChildIndex(Me.pnlUndoRedo, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.cmbClass, 0)
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.Controls.SetChildIndex(Me.pnlRight, 0)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlFill.ResumeLayout(False)
        Me.pnlFill.PerformLayout()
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
        Me.cmsMenu.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComHimaSubPanel2.ResumeLayout(False)
        Me.ComHimaSubPanel2.PerformLayout()
        Me.ComHimaSubPanel3.ResumeLayout(False)
        Me.ComHimaSubPanel3.PerformLayout()
        Me.ComHimaSubPanel4.ResumeLayout(False)
        Me.ComHimaSubPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComBtn1 As ComControl.ComButton
    Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmTCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTCopyInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmTDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbGakisei As ComControl.ComClassicComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbMakerCd As ComControl.ComClassicComboBox
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents ComHimaSubPanel4 As ComControl.ComHimaSubPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComHimaSubPanel3 As ComControl.ComHimaSubPanel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComHimaSubPanel2 As ComControl.ComHimaSubPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents btnOrderBack As ComControl.ComHimaButton
    Friend WithEvents btnFncRW As ComControl.ComHimaButton
    Friend WithEvents btnDown As ComControl.ComButton
    Friend WithEvents btnUp As ComControl.ComButton
    Friend WithEvents btnKanten As ComControl.ComHimaButton
End Class
