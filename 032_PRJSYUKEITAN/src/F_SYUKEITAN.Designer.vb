Partial Class F_SYUKEITAN
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim CellBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)))
        Dim CellBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim CellBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim CellBorder5 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle)), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0), New FarPoint.Win.ComplexBorderSide(System.Drawing.SystemColors.WindowFrame, 0))
        Dim CultureInfo As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim CustomDefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim CustomDefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim InputMap3 As FarPoint.Win.Spread.InputMap
        Dim CellBorder1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.btnHyoka = New ComControl.ComHimaButton()
        Me.Panel4 = New ComControl.ComHimaSubPanel()
        Me.chkGroup = New ComControl.ComCheckBox()
        Me.btnGroup = New ComControl.ComHimaButton()
        Me.chkNationalAve = New ComControl.ComCheckBox()
        Me.Panel3 = New ComControl.ComHimaSubPanel()
        Me.rdbTaido2 = New ComControl.ComRadioButton()
        Me.rdbTaido1 = New ComControl.ComRadioButton()
        Me.chk関意態 = New ComControl.ComCheckBox()
        Me.Panel1 = New ComControl.ComHimaSubPanel()
        Me.cmbTangen = New ComControl.ComClassicComboBox()
        Me.rdbSort2 = New ComControl.ComRadioButton()
        Me.rdbSort1 = New ComControl.ComRadioButton()
        Me.Panel2 = New ComControl.ComHimaSubPanel()
        Me.rdbDisp2 = New ComControl.ComRadioButton()
        Me.rdbDisp1 = New ComControl.ComRadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblA = New System.Windows.Forms.Label()
        Me.lblB = New System.Windows.Forms.Label()
        Me.lblACnt = New System.Windows.Forms.Label()
        Me.lblBCnt = New System.Windows.Forms.Label()
        Me.lblC = New System.Windows.Forms.Label()
        Me.lblCCnt = New System.Windows.Forms.Label()
        Me.Panel6 = New ComControl.ComHimaSubPanel()
        Me.chkGakunenAve = New ComControl.ComCheckBox()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ComHimaSubPanel4 = New ComControl.ComHimaSubPanel()
        Me.rdbKanten2 = New ComControl.ComRadioButton()
        Me.rdbKanten1 = New ComControl.ComRadioButton()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        InputMap3 = New FarPoint.Win.Spread.InputMap()
        InputMap3.Parent = New FarPoint.Win.Spread.InputMap()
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
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComHimaSubPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel4)
        Me.pnlRight.Controls.Add(Me.btnGroup)
        Me.pnlRight.Controls.Add(Me.btnHyoka)
        Me.pnlRight.Controls.Add(Me.Panel6)
        Me.pnlRight.Controls.Add(Me.Panel4)
        Me.pnlRight.Controls.Add(Me.Panel3)
        Me.pnlRight.Controls.Add(Me.Panel1)
        Me.pnlRight.Controls.Add(Me.Panel2)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "メニューに戻る"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(850, 12)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.FpSpread1)
        Me.pnlFill.Controls.Add(Me.lblA)
        Me.pnlFill.Controls.Add(Me.lblB)
        Me.pnlFill.Controls.Add(Me.lblACnt)
        Me.pnlFill.Controls.Add(Me.lblBCnt)
        Me.pnlFill.Controls.Add(Me.lblC)
        Me.pnlFill.Controls.Add(Me.lblCCnt)
        Me.pnlFill.Controls.Add(Me.Label10)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(168, 7)
        '
        'pnlUndoRedo
        '
        Me.pnlUndoRedo.Location = New System.Drawing.Point(932, 65)
        '
        'btnHyoka
        '
        Me.btnHyoka.BackColor = System.Drawing.Color.Transparent
        Me.btnHyoka.ImageName = "画面評価基準の設定"
        Me.btnHyoka.Location = New System.Drawing.Point(14, 532)
        Me.btnHyoka.Name = "btnHyoka"
        Me.btnHyoka.Size = New System.Drawing.Size(185, 33)
        Me.btnHyoka.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.ArrangeValue = 1
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.chkGroup)
        Me.Panel4.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Panel4.Location = New System.Drawing.Point(0, 349)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel4.Size = New System.Drawing.Size(212, 58)
        Me.Panel4.TabIndex = 11
        Me.Panel4.Title = "単元のグループ集計"
        '
        'chkGroup
        '
        Me.chkGroup.AutoSize = True
        Me.chkGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGroup.Location = New System.Drawing.Point(20, 34)
        Me.chkGroup.Name = "chkGroup"
        Me.chkGroup.Size = New System.Drawing.Size(154, 19)
        Me.chkGroup.TabIndex = 3
        Me.chkGroup.Text = "グループ集計する"
        Me.chkGroup.UseVisualStyleBackColor = True
        '
        'btnGroup
        '
        Me.btnGroup.BackColor = System.Drawing.Color.Transparent
        Me.btnGroup.ImageName = "単元のグループ設定"
        Me.btnGroup.Location = New System.Drawing.Point(14, 495)
        Me.btnGroup.Margin = New System.Windows.Forms.Padding(2)
        Me.btnGroup.Name = "btnGroup"
        Me.btnGroup.Size = New System.Drawing.Size(185, 33)
        Me.btnGroup.TabIndex = 4
        '
        'chkNationalAve
        '
        Me.chkNationalAve.AutoSize = True
        Me.chkNationalAve.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNationalAve.Location = New System.Drawing.Point(20, 34)
        Me.chkNationalAve.Name = "chkNationalAve"
        Me.chkNationalAve.Size = New System.Drawing.Size(170, 19)
        Me.chkNationalAve.TabIndex = 3
        Me.chkNationalAve.Text = "全国平均を表示する"
        Me.chkNationalAve.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.ArrangeValue = 1
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.rdbTaido2)
        Me.Panel3.Controls.Add(Me.rdbTaido1)
        Me.Panel3.Controls.Add(Me.chk関意態)
        Me.Panel3.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Panel3.Location = New System.Drawing.Point(0, 250)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel3.Size = New System.Drawing.Size(212, 95)
        Me.Panel3.TabIndex = 11
        Me.Panel3.Title = "態度"
        '
        'rdbTaido2
        '
        Me.rdbTaido2.AutoSize = True
        Me.rdbTaido2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbTaido2.ForeColor = System.Drawing.Color.Black
        Me.rdbTaido2.Location = New System.Drawing.Point(24, 73)
        Me.rdbTaido2.Name = "rdbTaido2"
        Me.rdbTaido2.Size = New System.Drawing.Size(147, 19)
        Me.rdbTaido2.TabIndex = 7
        Me.rdbTaido2.Text = "粘り強さ、自己調整"
        Me.rdbTaido2.UseVisualStyleBackColor = True
        '
        'rdbTaido1
        '
        Me.rdbTaido1.AutoSize = True
        Me.rdbTaido1.Checked = True
        Me.rdbTaido1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbTaido1.ForeColor = System.Drawing.Color.Black
        Me.rdbTaido1.Location = New System.Drawing.Point(24, 52)
        Me.rdbTaido1.Name = "rdbTaido1"
        Me.rdbTaido1.Size = New System.Drawing.Size(55, 19)
        Me.rdbTaido1.TabIndex = 6
        Me.rdbTaido1.TabStop = True
        Me.rdbTaido1.Text = "態度"
        Me.rdbTaido1.UseVisualStyleBackColor = True
        '
        'chk関意態
        '
        Me.chk関意態.AutoSize = True
        Me.chk関意態.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk関意態.Location = New System.Drawing.Point(20, 32)
        Me.chk関意態.Name = "chk関意態"
        Me.chk関意態.Size = New System.Drawing.Size(90, 19)
        Me.chk関意態.TabIndex = 3
        Me.chk関意態.Text = "表示する"
        Me.chk関意態.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.cmbTangen)
        Me.Panel1.Controls.Add(Me.rdbSort2)
        Me.Panel1.Controls.Add(Me.rdbSort1)
        Me.Panel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Panel1.Location = New System.Drawing.Point(0, 59)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel1.Size = New System.Drawing.Size(212, 104)
        Me.Panel1.TabIndex = 11
        Me.Panel1.Title = "並び順"
        '
        'cmbTangen
        '
        Me.cmbTangen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTangen.FirstBrank = False
        Me.cmbTangen.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTangen.IntegralHeight = False
        Me.cmbTangen.Location = New System.Drawing.Point(22, 73)
        Me.cmbTangen.Name = "cmbTangen"
        Me.cmbTangen.Size = New System.Drawing.Size(164, 23)
        Me.cmbTangen.TabIndex = 2
        Me.cmbTangen.Value = ""
        '
        'rdbSort2
        '
        Me.rdbSort2.AutoSize = True
        Me.rdbSort2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSort2.Location = New System.Drawing.Point(20, 52)
        Me.rdbSort2.Name = "rdbSort2"
        Me.rdbSort2.Size = New System.Drawing.Size(73, 19)
        Me.rdbSort2.TabIndex = 1
        Me.rdbSort2.Text = "成績順"
        Me.rdbSort2.UseVisualStyleBackColor = True
        '
        'rdbSort1
        '
        Me.rdbSort1.AutoSize = True
        Me.rdbSort1.Checked = True
        Me.rdbSort1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSort1.Location = New System.Drawing.Point(20, 31)
        Me.rdbSort1.Name = "rdbSort1"
        Me.rdbSort1.Size = New System.Drawing.Size(105, 19)
        Me.rdbSort1.TabIndex = 0
        Me.rdbSort1.TabStop = True
        Me.rdbSort1.Text = "出席番号順"
        Me.rdbSort1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.ArrangeType = CType(1, ComControl.ComHimaSubPanel.整列)
        Me.Panel2.ArrangeValue = 1
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.rdbDisp2)
        Me.Panel2.Controls.Add(Me.rdbDisp1)
        Me.Panel2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(212, 56)
        Me.Panel2.TabIndex = 11
        Me.Panel2.Title = "表示の切替"
        '
        'rdbDisp2
        '
        Me.rdbDisp2.AutoSize = True
        Me.rdbDisp2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDisp2.Location = New System.Drawing.Point(87, 33)
        Me.rdbDisp2.Name = "rdbDisp2"
        Me.rdbDisp2.Size = New System.Drawing.Size(73, 19)
        Me.rdbDisp2.TabIndex = 1
        Me.rdbDisp2.Text = "ＡＢＣ"
        Me.rdbDisp2.UseVisualStyleBackColor = True
        '
        'rdbDisp1
        '
        Me.rdbDisp1.AutoSize = True
        Me.rdbDisp1.Checked = True
        Me.rdbDisp1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDisp1.Location = New System.Drawing.Point(20, 33)
        Me.rdbDisp1.Name = "rdbDisp1"
        Me.rdbDisp1.Size = New System.Drawing.Size(57, 19)
        Me.rdbDisp1.TabIndex = 0
        Me.rdbDisp1.TabStop = True
        Me.rdbDisp1.Text = "得点"
        Me.rdbDisp1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 532)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 20)
        Me.Label10.TabIndex = 609
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Visible = False
        '
        'lblA
        '
        Me.lblA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblA.AutoSize = True
        Me.lblA.BackColor = System.Drawing.SystemColors.Control
        Me.lblA.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblA.ForeColor = System.Drawing.Color.Red
        Me.lblA.Location = New System.Drawing.Point(8, 537)
        Me.lblA.MaximumSize = New System.Drawing.Size(11, 10)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(11, 10)
        Me.lblA.TabIndex = 1377
        Me.lblA.Text = "A"
        Me.lblA.Visible = False
        '
        'lblB
        '
        Me.lblB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblB.AutoSize = True
        Me.lblB.BackColor = System.Drawing.SystemColors.Control
        Me.lblB.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblB.ForeColor = System.Drawing.Color.Green
        Me.lblB.Location = New System.Drawing.Point(50, 537)
        Me.lblB.MaximumSize = New System.Drawing.Size(11, 10)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(11, 10)
        Me.lblB.TabIndex = 1379
        Me.lblB.Text = "B"
        Me.lblB.Visible = False
        '
        'lblACnt
        '
        Me.lblACnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblACnt.AutoSize = True
        Me.lblACnt.BackColor = System.Drawing.SystemColors.Control
        Me.lblACnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblACnt.ForeColor = System.Drawing.Color.Black
        Me.lblACnt.Location = New System.Drawing.Point(19, 537)
        Me.lblACnt.MaximumSize = New System.Drawing.Size(29, 10)
        Me.lblACnt.Name = "lblACnt"
        Me.lblACnt.Size = New System.Drawing.Size(29, 10)
        Me.lblACnt.TabIndex = 1380
        Me.lblACnt.Text = "20人"
        Me.lblACnt.Visible = False
        '
        'lblBCnt
        '
        Me.lblBCnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBCnt.AutoSize = True
        Me.lblBCnt.BackColor = System.Drawing.SystemColors.Control
        Me.lblBCnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBCnt.ForeColor = System.Drawing.Color.Black
        Me.lblBCnt.Location = New System.Drawing.Point(61, 537)
        Me.lblBCnt.MaximumSize = New System.Drawing.Size(29, 10)
        Me.lblBCnt.MinimumSize = New System.Drawing.Size(29, 10)
        Me.lblBCnt.Name = "lblBCnt"
        Me.lblBCnt.Size = New System.Drawing.Size(29, 10)
        Me.lblBCnt.TabIndex = 1378
        Me.lblBCnt.Text = "4人"
        Me.lblBCnt.Visible = False
        '
        'lblC
        '
        Me.lblC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblC.AutoSize = True
        Me.lblC.BackColor = System.Drawing.SystemColors.Control
        Me.lblC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblC.ForeColor = System.Drawing.Color.Black
        Me.lblC.Location = New System.Drawing.Point(92, 537)
        Me.lblC.MaximumSize = New System.Drawing.Size(11, 10)
        Me.lblC.Name = "lblC"
        Me.lblC.Size = New System.Drawing.Size(11, 10)
        Me.lblC.TabIndex = 1381
        Me.lblC.Text = "C"
        Me.lblC.Visible = False
        '
        'lblCCnt
        '
        Me.lblCCnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCCnt.AutoSize = True
        Me.lblCCnt.BackColor = System.Drawing.SystemColors.Control
        Me.lblCCnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCCnt.ForeColor = System.Drawing.Color.Black
        Me.lblCCnt.Location = New System.Drawing.Point(103, 537)
        Me.lblCCnt.MaximumSize = New System.Drawing.Size(29, 10)
        Me.lblCCnt.Name = "lblCCnt"
        Me.lblCCnt.Size = New System.Drawing.Size(29, 10)
        Me.lblCCnt.TabIndex = 1382
        Me.lblCCnt.Text = "20人"
        Me.lblCCnt.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.chkGakunenAve)
        Me.Panel6.Controls.Add(Me.chkNationalAve)
        Me.Panel6.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Panel6.Location = New System.Drawing.Point(0, 411)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel6.Size = New System.Drawing.Size(212, 80)
        Me.Panel6.TabIndex = 2004
        Me.Panel6.Title = "全国・学年平均の表示"
        '
        'chkGakunenAve
        '
        Me.chkGakunenAve.AutoSize = True
        Me.chkGakunenAve.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGakunenAve.Location = New System.Drawing.Point(20, 59)
        Me.chkGakunenAve.Name = "chkGakunenAve"
        Me.chkGakunenAve.Size = New System.Drawing.Size(170, 19)
        Me.chkGakunenAve.TabIndex = 2004
        Me.chkGakunenAve.Text = "学年平均を表示する"
        Me.chkGakunenAve.UseVisualStyleBackColor = True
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
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = CustomDefaultScrollBarRenderer1
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.FpSpread1.Location = New System.Drawing.Point(4, 8)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.なし
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = CType(0, FarPoint.Win.Spread.SpreadPanningMode)
        Me.FpSpread1.PasteFromExcel = False
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(866, 525)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 1383
        Me.FpSpread1.TabStop = False
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = CustomDefaultScrollBarRenderer2
        Me.FpSpread1.VerticalScrollBar.TabIndex = 1
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextColumnVisual)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfRows)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfRows)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToPreviousPageOfColumns)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToNextPageOfColumns)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfRows)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfRows)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Prior, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToPreviousPageOfColumns)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Next, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToNextPageOfColumns)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToFirstColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToLastColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToFirstCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.MoveToLastCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToFirstColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ExtendToLastColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToFirstCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.End, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ExtendToLastCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectColumn)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.SelectSheet)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Escape, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.CancelEditing)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StopEditing)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F3, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.DateTimeNow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Alt), FarPoint.Win.Spread.SpreadActions.ComboShowList)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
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
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = CellBorder2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).RowSpan = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Lavender
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = CellBorder3
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "出席" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Border = CellBorder4
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo = CType(CultureInfo.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = CType(0, Integer)
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ParseFormatString = "n"
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Value = 1
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Border = CellBorder5
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).CellType = CellBorder1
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
        'ComHimaSubPanel4
        '
        Me.ComHimaSubPanel4.ArrangeValue = 1
        Me.ComHimaSubPanel4.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel4.Controls.Add(Me.rdbKanten2)
        Me.ComHimaSubPanel4.Controls.Add(Me.rdbKanten1)
        Me.ComHimaSubPanel4.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel4.Location = New System.Drawing.Point(0, 167)
        Me.ComHimaSubPanel4.Name = "ComHimaSubPanel4"
        Me.ComHimaSubPanel4.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel4.Size = New System.Drawing.Size(212, 79)
        Me.ComHimaSubPanel4.TabIndex = 2705
        Me.ComHimaSubPanel4.Title = "観点"
        '
        'rdbKanten2
        '
        Me.rdbKanten2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbKanten2.ForeColor = System.Drawing.Color.Black
        Me.rdbKanten2.Location = New System.Drawing.Point(10, 54)
        Me.rdbKanten2.Name = "rdbKanten2"
        Me.rdbKanten2.Size = New System.Drawing.Size(200, 19)
        Me.rdbKanten2.TabIndex = 1
        Me.rdbKanten2.Text = "「知技(漢/言)/話聞/書/読」表示"
        Me.rdbKanten2.UseVisualStyleBackColor = True
        '
        'rdbKanten1
        '
        Me.rdbKanten1.AutoSize = True
        Me.rdbKanten1.Checked = True
        Me.rdbKanten1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!)
        Me.rdbKanten1.ForeColor = System.Drawing.Color.Black
        Me.rdbKanten1.Location = New System.Drawing.Point(10, 33)
        Me.rdbKanten1.Name = "rdbKanten1"
        Me.rdbKanten1.Size = New System.Drawing.Size(100, 19)
        Me.rdbKanten1.TabIndex = 0
        Me.rdbKanten1.TabStop = True
        Me.rdbKanten1.Text = "観点別表示"
        Me.rdbKanten1.UseVisualStyleBackColor = True
        '
        'F_SYUKEITAN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Name = "F_SYUKEITAN"
        Me.Tag = ""
        Me.Title = "得点集計表【単元別】"
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.各学期
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.メニューに戻る
        Me.観点別パネル = Me.ComHimaSubPanel4
        Me.観点別ラジオ = Me.rdbKanten1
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
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComHimaSubPanel4.ResumeLayout(False)
        Me.ComHimaSubPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
