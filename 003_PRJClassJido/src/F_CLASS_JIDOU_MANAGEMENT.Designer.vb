<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_CLASS_JIDOU_MANAGEMENT
    Inherits ComControl.ComHimaSubFormW

#Region "Windows フォーム デザイナで必要です。"

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
#End Region

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナで変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim CultureInfo1 As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP", False)
        Dim ComplexBorder49 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim ComplexBorder50 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim ComplexBorder51 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim ComplexBorder52 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim ComplexBorder53 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim InputMap3 As FarPoint.Win.Spread.InputMap
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim ComplexBorder45 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim ComplexBorder46 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim ComplexBorder47 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim ComplexBorder48 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DefaultScrollBarRenderer5 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer6 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim ComplexBorder17 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim ComplexBorder18 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim ComplexBorder19 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim ComplexBorder20 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim ComplexBorder21 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), System.Drawing.Color.Blue))
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.btnMisetteiAll = New ComControl.ComButton()
        Me.lblHead2 = New System.Windows.Forms.Label()
        Me.lblHead1 = New System.Windows.Forms.Label()
        Me.lblHead3 = New System.Windows.Forms.Label()
        Me.lblHead4 = New System.Windows.Forms.Label()
        Me.lblZennendo = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lblHead9 = New System.Windows.Forms.Label()
        Me.lblHead8 = New System.Windows.Forms.Label()
        Me.lblHead7 = New System.Windows.Forms.Label()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblKonnendo = New System.Windows.Forms.Label()
        Me.lblHead6 = New System.Windows.Forms.Label()
        Me.lblHead11 = New System.Windows.Forms.Label()
        Me.cmbClass = New ComControl.ComClassicComboBox()
        Me.cmbGakunen = New ComControl.ComClassicComboBox()
        Me.cmbNendo = New ComControl.ComClassicComboBox()
        Me.lblClass = New System.Windows.Forms.Label()
        Me.lblGakunen = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnMisetteiSel = New ComControl.ComButton()
        Me.btnMatching = New ComControl.ComButton()
        Me.btnReadData = New ComControl.ComButton()
        Me.FpSpread2 = New ComSpread.ComSpread()
        Me.FpSpread2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread3 = New ComSpread.ComSpread()
        Me.FpSpread3_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblHead12 = New System.Windows.Forms.Label()
        Me.lblHead10 = New System.Windows.Forms.Label()
        Me.lblHead5 = New System.Windows.Forms.Label()
        Me.lblHead14 = New System.Windows.Forms.Label()
        Me.lblHead13 = New System.Windows.Forms.Label()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        InputMap1.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
        InputMap2.Parent = New FarPoint.Win.Spread.InputMap()
        InputMap3 = New FarPoint.Win.Spread.InputMap()
        InputMap3.Parent = New FarPoint.Win.Spread.InputMap()
        Me.pnlBase.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.FpSpread3)
        Me.pnlBase.Controls.Add(Me.FpSpread2)
        Me.pnlBase.Controls.Add(Me.FpSpread1)
        Me.pnlBase.Controls.Add(Me.lblHead10)
        Me.pnlBase.Controls.Add(Me.lblHead5)
        Me.pnlBase.Controls.Add(Me.lblHead14)
        Me.pnlBase.Controls.Add(Me.lblHead13)
        Me.pnlBase.Controls.Add(Me.lblHead12)
        Me.pnlBase.Controls.Add(Me.btnMisetteiAll)
        Me.pnlBase.Controls.Add(Me.btnMatching)
        Me.pnlBase.Controls.Add(Me.btnReadData)
        Me.pnlBase.Controls.Add(Me.btnMisetteiSel)
        Me.pnlBase.Controls.Add(Me.lblZennendo)
        Me.pnlBase.Controls.Add(Me.Label18)
        Me.pnlBase.Controls.Add(Me.Label17)
        Me.pnlBase.Controls.Add(Me.Label16)
        Me.pnlBase.Controls.Add(Me.cmbClass)
        Me.pnlBase.Controls.Add(Me.cmbGakunen)
        Me.pnlBase.Controls.Add(Me.cmbNendo)
        Me.pnlBase.Controls.Add(Me.lblClass)
        Me.pnlBase.Controls.Add(Me.lblGakunen)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.lblHead11)
        Me.pnlBase.Controls.Add(Me.lblHead9)
        Me.pnlBase.Controls.Add(Me.lblHead8)
        Me.pnlBase.Controls.Add(Me.lblHead7)
        Me.pnlBase.Controls.Add(Me.lblHead6)
        Me.pnlBase.Controls.Add(Me.lblHead4)
        Me.pnlBase.Controls.Add(Me.lblHead3)
        Me.pnlBase.Controls.Add(Me.lblHead2)
        Me.pnlBase.Controls.Add(Me.lblHead1)
        Me.pnlBase.Controls.Add(Me.lblKonnendo)
        Me.pnlBase.Controls.Add(Me.lbl1)
        Me.pnlBase.Controls.Add(Me.Label21)
        Me.pnlBase.Size = New System.Drawing.Size(1034, 579)
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(5, 622)
        Me.pnlBottom.Size = New System.Drawing.Size(1033, 63)
        Me.pnlBottom.TabIndex = 10
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(363, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(524, 16)
        '
        'btnMisetteiAll
        '
        Me.btnMisetteiAll.BackColor = System.Drawing.SystemColors.Control
        Me.btnMisetteiAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnMisetteiAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnMisetteiAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMisetteiAll.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.btnMisetteiAll.ForeColor = System.Drawing.Color.Black
        Me.btnMisetteiAll.Location = New System.Drawing.Point(812, 536)
        Me.btnMisetteiAll.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnMisetteiAll.Name = "btnMisetteiAll"
        Me.btnMisetteiAll.Size = New System.Drawing.Size(98, 35)
        Me.btnMisetteiAll.TabIndex = 8
        Me.btnMisetteiAll.Text = "戻す(全員)"
        Me.btnMisetteiAll.UseVisualStyleBackColor = False
        '
        'lblHead2
        '
        Me.lblHead2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead2.Font = New System.Drawing.Font("ＭＳ ゴシック", 7.5!)
        Me.lblHead2.Location = New System.Drawing.Point(60, 169)
        Me.lblHead2.Name = "lblHead2"
        Me.lblHead2.Size = New System.Drawing.Size(33, 23)
        Me.lblHead2.TabIndex = 11
        Me.lblHead2.Text = "出席" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.lblHead2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHead1
        '
        Me.lblHead1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHead1.Location = New System.Drawing.Point(20, 169)
        Me.lblHead1.Name = "lblHead1"
        Me.lblHead1.Size = New System.Drawing.Size(41, 23)
        Me.lblHead1.TabIndex = 10
        Me.lblHead1.Text = "組"
        Me.lblHead1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHead3
        '
        Me.lblHead3.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHead3.Location = New System.Drawing.Point(92, 169)
        Me.lblHead3.Name = "lblHead3"
        Me.lblHead3.Size = New System.Drawing.Size(153, 21)
        Me.lblHead3.TabIndex = 12
        Me.lblHead3.Text = "名前"
        Me.lblHead3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHead4
        '
        Me.lblHead4.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHead4.Location = New System.Drawing.Point(244, 169)
        Me.lblHead4.Name = "lblHead4"
        Me.lblHead4.Size = New System.Drawing.Size(105, 21)
        Me.lblHead4.TabIndex = 13
        Me.lblHead4.Text = "管理番号"
        Me.lblHead4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblZennendo
        '
        Me.lblZennendo.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblZennendo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZennendo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZennendo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZennendo.Location = New System.Drawing.Point(20, 149)
        Me.lblZennendo.Name = "lblZennendo"
        Me.lblZennendo.Size = New System.Drawing.Size(347, 21)
        Me.lblZennendo.TabIndex = 8
        Me.lblZennendo.Text = "     年度   年   組"
        Me.lblZennendo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl1
        '
        Me.lbl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lbl1.Location = New System.Drawing.Point(96, 12)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(373, 22)
        Me.lbl1.TabIndex = 7
        Me.lbl1.Text = "前年度のデータを選択してください。"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHead9
        '
        Me.lblHead9.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHead9.Location = New System.Drawing.Point(532, 169)
        Me.lblHead9.Name = "lblHead9"
        Me.lblHead9.Size = New System.Drawing.Size(105, 21)
        Me.lblHead9.TabIndex = 24
        Me.lblHead9.Text = "管理番号"
        Me.lblHead9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHead8
        '
        Me.lblHead8.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHead8.Location = New System.Drawing.Point(380, 169)
        Me.lblHead8.Name = "lblHead8"
        Me.lblHead8.Size = New System.Drawing.Size(153, 21)
        Me.lblHead8.TabIndex = 23
        Me.lblHead8.Text = "名前"
        Me.lblHead8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHead7
        '
        Me.lblHead7.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblHead7.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!)
        Me.lblHead7.Location = New System.Drawing.Point(864, 241)
        Me.lblHead7.Name = "lblHead7"
        Me.lblHead7.Size = New System.Drawing.Size(37, 26)
        Me.lblHead7.TabIndex = 22
        Me.lblHead7.Text = "出席" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.lblHead7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "sprJidouL, Sheet1, Row 0, Column 0, "
        Me.FpSpread1.AllowDrop = True
        Me.FpSpread1.AllowUserToTouchZoom = False
        Me.FpSpread1.AllowUserZoom = False
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = True
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.TopLeft
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.TopLeft
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.BottomRight
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.BottomRight
        Me.FpSpread1.Location = New System.Drawing.Point(20, 189)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Disabled
        Me.FpSpread1.PasteFromExcel = False
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(347, 340)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 5
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread1.VerticalScrollBar.TabIndex = 13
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
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 5
        Me.FpSpread1_Sheet1.RowCount = 1
        Me.FpSpread1_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = ComplexBorder49
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = ComplexBorder50
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Border = ComplexBorder51
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Border = ComplexBorder52
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).ParseFormatInfo = CType(CultureInfo1.NumberFormat.Clone, System.Globalization.NumberFormatInfo)
        CType(Me.FpSpread1_Sheet1.Cells.Get(0, 3).ParseFormatInfo, System.Globalization.NumberFormatInfo).NumberDecimalDigits = 0
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).ParseFormatString = "n"
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Border = ComplexBorder53
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.FpSpread1_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Columns.Get(0).Locked = True
        Me.FpSpread1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 40.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Columns.Get(1).Locked = True
        Me.FpSpread1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 32.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.FpSpread1_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Columns.Get(2).Locked = True
        Me.FpSpread1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 128.0!
        Me.FpSpread1_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.FpSpread1_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.FpSpread1_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Columns.Get(3).Locked = True
        Me.FpSpread1_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 24.0!
        Me.FpSpread1_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.FpSpread1_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread1_Sheet1.Columns.Get(4).Locked = True
        Me.FpSpread1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 104.0!
        Me.FpSpread1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread1_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.FpSpread1_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblKonnendo
        '
        Me.lblKonnendo.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblKonnendo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKonnendo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKonnendo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKonnendo.Location = New System.Drawing.Point(668, 149)
        Me.lblKonnendo.Name = "lblKonnendo"
        Me.lblKonnendo.Size = New System.Drawing.Size(347, 21)
        Me.lblKonnendo.TabIndex = 21
        Me.lblKonnendo.Text = "2011 年度 6 年 (1) 組"
        Me.lblKonnendo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHead6
        '
        Me.lblHead6.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHead6.Location = New System.Drawing.Point(348, 169)
        Me.lblHead6.Name = "lblHead6"
        Me.lblHead6.Size = New System.Drawing.Size(19, 21)
        Me.lblHead6.TabIndex = 15
        Me.lblHead6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHead11
        '
        Me.lblHead11.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead11.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHead11.Location = New System.Drawing.Point(996, 169)
        Me.lblHead11.Name = "lblHead11"
        Me.lblHead11.Size = New System.Drawing.Size(19, 21)
        Me.lblHead11.TabIndex = 26
        Me.lblHead11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbClass
        '
        Me.cmbClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClass.DropDownWidth = 72
        Me.cmbClass.FirstBrank = False
        Me.cmbClass.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbClass.IntegralHeight = False
        Me.cmbClass.ItemHeight = 13
        Me.cmbClass.Location = New System.Drawing.Point(339, 38)
        Me.cmbClass.MoveType = ComControl.ComClassicComboBox.遷移タイプ.ENTERキーで遷移
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.Size = New System.Drawing.Size(83, 21)
        Me.cmbClass.TabIndex = 2
        Me.cmbClass.Value = ""
        '
        'cmbGakunen
        '
        Me.cmbGakunen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGakunen.DropDownWidth = 40
        Me.cmbGakunen.FirstBrank = False
        Me.cmbGakunen.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbGakunen.IntegralHeight = False
        Me.cmbGakunen.ItemHeight = 13
        Me.cmbGakunen.Location = New System.Drawing.Point(217, 38)
        Me.cmbGakunen.MoveType = ComControl.ComClassicComboBox.遷移タイプ.ENTERキーで遷移
        Me.cmbGakunen.Name = "cmbGakunen"
        Me.cmbGakunen.Size = New System.Drawing.Size(46, 21)
        Me.cmbGakunen.TabIndex = 1
        Me.cmbGakunen.Value = ""
        '
        'cmbNendo
        '
        Me.cmbNendo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNendo.DropDownWidth = 56
        Me.cmbNendo.FirstBrank = False
        Me.cmbNendo.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNendo.IntegralHeight = False
        Me.cmbNendo.ItemHeight = 13
        Me.cmbNendo.Location = New System.Drawing.Point(49, 38)
        Me.cmbNendo.MoveType = ComControl.ComClassicComboBox.遷移タイプ.ENTERキーで遷移
        Me.cmbNendo.Name = "cmbNendo"
        Me.cmbNendo.Size = New System.Drawing.Size(65, 21)
        Me.cmbNendo.TabIndex = 0
        Me.cmbNendo.Value = ""
        '
        'lblClass
        '
        Me.lblClass.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClass.Location = New System.Drawing.Point(432, 38)
        Me.lblClass.Name = "lblClass"
        Me.lblClass.Size = New System.Drawing.Size(28, 22)
        Me.lblClass.TabIndex = 2685
        Me.lblClass.Text = "組"
        Me.lblClass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGakunen
        '
        Me.lblGakunen.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGakunen.Location = New System.Drawing.Point(273, 38)
        Me.lblGakunen.Name = "lblGakunen"
        Me.lblGakunen.Size = New System.Drawing.Size(28, 22)
        Me.lblGakunen.TabIndex = 2684
        Me.lblGakunen.Text = "年"
        Me.lblGakunen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(124, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 22)
        Me.Label1.TabIndex = 2683
        Me.Label1.Text = "年度"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.Label16.Location = New System.Drawing.Point(91, 65)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(653, 69)
        Me.Label16.TabIndex = 2703
        Me.Label16.Text = "左の児童名をダブルクリックまたはドラッグ＆ドロップしてください。" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "配置後はドラッグ＆ドロップで児童の入れ替えが出来ます。" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "紐付ける児童が居ない場合は空白にしてください。" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "児童名一致で紐付けボタン" & _
            "で、児童名が完全一致している児童が右側に移動します。" & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.Label17.Location = New System.Drawing.Point(20, 130)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(347, 20)
        Me.Label17.TabIndex = 2704
        Me.Label17.Text = "児童を選択してください"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.Label18.Location = New System.Drawing.Point(21, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 22)
        Me.Label18.TabIndex = 2705
        Me.Label18.Text = "手順１"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.Label21.Location = New System.Drawing.Point(21, 64)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(75, 22)
        Me.Label21.TabIndex = 2706
        Me.Label21.Text = "手順２"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMisetteiSel
        '
        Me.btnMisetteiSel.BackColor = System.Drawing.SystemColors.Control
        Me.btnMisetteiSel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnMisetteiSel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnMisetteiSel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMisetteiSel.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.btnMisetteiSel.ForeColor = System.Drawing.Color.Black
        Me.btnMisetteiSel.Location = New System.Drawing.Point(924, 536)
        Me.btnMisetteiSel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnMisetteiSel.Name = "btnMisetteiSel"
        Me.btnMisetteiSel.Size = New System.Drawing.Size(92, 35)
        Me.btnMisetteiSel.TabIndex = 9
        Me.btnMisetteiSel.Text = "戻す(選択)"
        Me.btnMisetteiSel.UseVisualStyleBackColor = False
        '
        'btnMatching
        '
        Me.btnMatching.BackColor = System.Drawing.SystemColors.Control
        Me.btnMatching.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnMatching.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnMatching.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMatching.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMatching.ForeColor = System.Drawing.Color.Black
        Me.btnMatching.Location = New System.Drawing.Point(740, 81)
        Me.btnMatching.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnMatching.Name = "btnMatching"
        Me.btnMatching.Size = New System.Drawing.Size(224, 35)
        Me.btnMatching.TabIndex = 4
        Me.btnMatching.Text = "児童名一致で紐付け"
        Me.btnMatching.UseVisualStyleBackColor = False
        '
        'btnReadData
        '
        Me.btnReadData.BackColor = System.Drawing.SystemColors.Control
        Me.btnReadData.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnReadData.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnReadData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReadData.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReadData.ForeColor = System.Drawing.Color.Black
        Me.btnReadData.Location = New System.Drawing.Point(740, 29)
        Me.btnReadData.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnReadData.Name = "btnReadData"
        Me.btnReadData.Size = New System.Drawing.Size(224, 35)
        Me.btnReadData.TabIndex = 3
        Me.btnReadData.Text = "配布データの読み込み"
        Me.btnReadData.UseVisualStyleBackColor = False
        '
        'FpSpread2
        '
        Me.FpSpread2.AccessibleDescription = "FpSpread2, Sheet1, Row 0, Column 0, "
        Me.FpSpread2.AllowDrop = True
        Me.FpSpread2.AllowUserToTouchZoom = False
        Me.FpSpread2.AllowUserZoom = False
        Me.FpSpread2.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread2.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread2.CellModified = False
        Me.FpSpread2.ClipboardPasteFlg = True
        Me.FpSpread2.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread2.EditCell = Nothing
        Me.FpSpread2.EnterMove = True
        Me.FpSpread2.ExcelPaste = False
        Me.FpSpread2.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.TopLeft
        Me.FpSpread2.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.TopLeft
        Me.FpSpread2.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread2.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread2.HorizontalScrollBar.Name = ""
        Me.FpSpread2.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.FpSpread2.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread2.LastExecActionH = ComSpread.ComSpread.最終セルアクション.BottomRight
        Me.FpSpread2.LastExecActionV = ComSpread.ComSpread.最終セルアクション.BottomRight
        Me.FpSpread2.Location = New System.Drawing.Point(380, 189)
        Me.FpSpread2.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread2.Name = "FpSpread2"
        Me.FpSpread2.PairSpread = Nothing
        Me.FpSpread2.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Disabled
        Me.FpSpread2.PasteFromExcel = False
        Me.FpSpread2.PasteNextSpread = Nothing
        Me.FpSpread2.RetainSelectionBlock = False
        Me.FpSpread2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread2.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread2.ScrollBarControl = True
        Me.FpSpread2.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread2.SetContextMenu = True
        Me.FpSpread2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread2_Sheet1})
        Me.FpSpread2.ShowGrippersInEditingStatus = False
        Me.FpSpread2.Size = New System.Drawing.Size(290, 340)
        Me.FpSpread2.SubjectWordWrapEndRow = Nothing
        Me.FpSpread2.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread2.SubjectWordWrapStaRow = Nothing
        Me.FpSpread2.TabIndex = 6
        Me.FpSpread2.TangenWordWrapEndColumn = Nothing
        Me.FpSpread2.TangenWordWrapStaColumn = Nothing
        Me.FpSpread2.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread2.VerticalScrollBar.Name = ""
        Me.FpSpread2.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.FpSpread2.VerticalScrollBar.TabIndex = 1
        Me.FpSpread2.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), FarPoint.Win.Spread.SpreadActions.StartEditingFormula)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.V, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.SelectRow)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Undo)
        InputMap2.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Redo)
        Me.FpSpread2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        '
        'FpSpread2_Sheet1
        '
        Me.FpSpread2_Sheet1.Reset()
        Me.FpSpread2_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpread2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread2_Sheet1.ColumnCount = 4
        Me.FpSpread2_Sheet1.RowCount = 1
        Me.FpSpread2_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread2_Sheet1.Cells.Get(0, 0).Border = ComplexBorder45
        Me.FpSpread2_Sheet1.Cells.Get(0, 1).Border = ComplexBorder46
        Me.FpSpread2_Sheet1.Cells.Get(0, 2).Border = ComplexBorder47
        Me.FpSpread2_Sheet1.Cells.Get(0, 3).Border = ComplexBorder48
        Me.FpSpread2_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread2_Sheet1.Columns.Get(0).CellType = TextCellType5
        Me.FpSpread2_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread2_Sheet1.Columns.Get(0).Locked = True
        Me.FpSpread2_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread2_Sheet1.Columns.Get(0).Width = 128.0!
        Me.FpSpread2_Sheet1.Columns.Get(1).CellType = TextCellType6
        Me.FpSpread2_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread2_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread2_Sheet1.Columns.Get(1).Locked = True
        Me.FpSpread2_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread2_Sheet1.Columns.Get(1).Width = 24.0!
        Me.FpSpread2_Sheet1.Columns.Get(2).CellType = TextCellType7
        Me.FpSpread2_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread2_Sheet1.Columns.Get(2).Locked = True
        Me.FpSpread2_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread2_Sheet1.Columns.Get(2).Width = 104.0!
        Me.FpSpread2_Sheet1.Columns.Get(3).CellType = TextCellType8
        Me.FpSpread2_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpread2_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread2_Sheet1.Columns.Get(3).Locked = True
        Me.FpSpread2_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread2_Sheet1.Columns.Get(3).Width = 32.0!
        Me.FpSpread2_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.FpSpread2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread2_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.FpSpread2_Sheet1.RowHeader.Visible = False
        Me.FpSpread2_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.FpSpread2_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread3
        '
        Me.FpSpread3.AccessibleDescription = "sprJidouR, Sheet1, Row 0, Column 0, "
        Me.FpSpread3.AllowUserToTouchZoom = False
        Me.FpSpread3.AllowUserZoom = False
        Me.FpSpread3.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread3.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread3.CellModified = False
        Me.FpSpread3.ClipboardPasteFlg = True
        Me.FpSpread3.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread3.EditCell = Nothing
        Me.FpSpread3.EnterMove = True
        Me.FpSpread3.ExcelPaste = False
        Me.FpSpread3.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.TopLeft
        Me.FpSpread3.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.TopLeft
        Me.FpSpread3.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.FpSpread3.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread3.HorizontalScrollBar.Name = ""
        Me.FpSpread3.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer5
        Me.FpSpread3.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread3.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread3.LastExecActionH = ComSpread.ComSpread.最終セルアクション.BottomRight
        Me.FpSpread3.LastExecActionV = ComSpread.ComSpread.最終セルアクション.BottomRight
        Me.FpSpread3.Location = New System.Drawing.Point(668, 189)
        Me.FpSpread3.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread3.Name = "FpSpread3"
        Me.FpSpread3.PairSpread = Nothing
        Me.FpSpread3.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Disabled
        Me.FpSpread3.PasteFromExcel = False
        Me.FpSpread3.PasteNextSpread = Nothing
        Me.FpSpread3.RetainSelectionBlock = False
        Me.FpSpread3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FpSpread3.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread3.ScrollBarControl = True
        Me.FpSpread3.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread3.SetContextMenu = True
        Me.FpSpread3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread3_Sheet1})
        Me.FpSpread3.ShowGrippersInEditingStatus = False
        Me.FpSpread3.Size = New System.Drawing.Size(347, 340)
        Me.FpSpread3.SubjectWordWrapEndRow = Nothing
        Me.FpSpread3.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread3.SubjectWordWrapStaRow = Nothing
        Me.FpSpread3.TabIndex = 7
        Me.FpSpread3.TangenWordWrapEndColumn = Nothing
        Me.FpSpread3.TangenWordWrapStaColumn = Nothing
        Me.FpSpread3.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread3.VerticalScrollBar.Name = ""
        Me.FpSpread3.VerticalScrollBar.Renderer = DefaultScrollBarRenderer6
        Me.FpSpread3.VerticalScrollBar.TabIndex = 7
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), FarPoint.Win.Spread.SpreadActions.StartEditingFormula)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.V, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.SelectRow)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Undo)
        InputMap3.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Redo)
        Me.FpSpread3.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        '
        'FpSpread3_Sheet1
        '
        Me.FpSpread3_Sheet1.Reset()
        Me.FpSpread3_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpread3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread3_Sheet1.ColumnCount = 5
        Me.FpSpread3_Sheet1.RowCount = 1
        Me.FpSpread3_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.FpSpread3_Sheet1.Cells.Get(0, 0).Border = ComplexBorder17
        Me.FpSpread3_Sheet1.Cells.Get(0, 1).Border = ComplexBorder18
        Me.FpSpread3_Sheet1.Cells.Get(0, 2).Border = ComplexBorder19
        Me.FpSpread3_Sheet1.Cells.Get(0, 3).Border = ComplexBorder20
        Me.FpSpread3_Sheet1.Cells.Get(0, 4).Border = ComplexBorder21
        Me.FpSpread3_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread3_Sheet1.Columns.Get(0).CellType = TextCellType9
        Me.FpSpread3_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread3_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread3_Sheet1.Columns.Get(0).Locked = True
        Me.FpSpread3_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread3_Sheet1.Columns.Get(0).Width = 40.0!
        Me.FpSpread3_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread3_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread3_Sheet1.Columns.Get(1).Locked = True
        Me.FpSpread3_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread3_Sheet1.Columns.Get(1).Width = 32.0!
        Me.FpSpread3_Sheet1.Columns.Get(2).CellType = TextCellType10
        Me.FpSpread3_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread3_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread3_Sheet1.Columns.Get(2).Locked = True
        Me.FpSpread3_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread3_Sheet1.Columns.Get(2).Width = 128.0!
        Me.FpSpread3_Sheet1.Columns.Get(3).CellType = TextCellType11
        Me.FpSpread3_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread3_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread3_Sheet1.Columns.Get(3).Locked = True
        Me.FpSpread3_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread3_Sheet1.Columns.Get(3).Width = 24.0!
        Me.FpSpread3_Sheet1.Columns.Get(4).CellType = TextCellType12
        Me.FpSpread3_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread3_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpread3_Sheet1.Columns.Get(4).Locked = True
        Me.FpSpread3_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread3_Sheet1.Columns.Get(4).Width = 104.0!
        Me.FpSpread3_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.FpSpread3_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread3_Sheet1.RowHeader.Columns.Get(0).Width = 0.0!
        Me.FpSpread3_Sheet1.RowHeader.Visible = False
        Me.FpSpread3_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.FpSpread3_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblHead12
        '
        Me.lblHead12.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead12.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHead12.Location = New System.Drawing.Point(636, 169)
        Me.lblHead12.Name = "lblHead12"
        Me.lblHead12.Size = New System.Drawing.Size(33, 21)
        Me.lblHead12.TabIndex = 2720
        Me.lblHead12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHead10
        '
        Me.lblHead10.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead10.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHead10.Location = New System.Drawing.Point(892, 169)
        Me.lblHead10.Name = "lblHead10"
        Me.lblHead10.Size = New System.Drawing.Size(105, 21)
        Me.lblHead10.TabIndex = 2724
        Me.lblHead10.Text = "管理番号"
        Me.lblHead10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHead5
        '
        Me.lblHead5.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHead5.Location = New System.Drawing.Point(740, 169)
        Me.lblHead5.Name = "lblHead5"
        Me.lblHead5.Size = New System.Drawing.Size(153, 21)
        Me.lblHead5.TabIndex = 2723
        Me.lblHead5.Text = "名前"
        Me.lblHead5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHead14
        '
        Me.lblHead14.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead14.Font = New System.Drawing.Font("ＭＳ ゴシック", 7.5!)
        Me.lblHead14.Location = New System.Drawing.Point(708, 169)
        Me.lblHead14.Name = "lblHead14"
        Me.lblHead14.Size = New System.Drawing.Size(33, 21)
        Me.lblHead14.TabIndex = 2722
        Me.lblHead14.Text = "出席" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.lblHead14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHead13
        '
        Me.lblHead13.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblHead13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHead13.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHead13.Location = New System.Drawing.Point(668, 169)
        Me.lblHead13.Name = "lblHead13"
        Me.lblHead13.Size = New System.Drawing.Size(41, 21)
        Me.lblHead13.TabIndex = 2721
        Me.lblHead13.Text = "組"
        Me.lblHead13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'F_CLASS_JIDOU_MANAGEMENT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1042, 690)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_CLASS_JIDOU_MANAGEMENT"
        Me.ShowIcon = False
        Me.Text = "児童名のマッチング(全校成績推移用)"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.Gray
        Me.TitleString = "児童名のマッチング(全校成績推移用)"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnMisetteiAll As ComControl.ComButton
    Friend WithEvents lblZennendo As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblKonnendo As System.Windows.Forms.Label
    Friend lblHead2 As System.Windows.Forms.Label
    Friend lblHead1 As System.Windows.Forms.Label
    Friend lblHead3 As System.Windows.Forms.Label
    Friend lblHead4 As System.Windows.Forms.Label
    Friend lblHead9 As System.Windows.Forms.Label
    Friend lblHead8 As System.Windows.Forms.Label
    Friend lblHead7 As System.Windows.Forms.Label
    Friend lblHead6 As System.Windows.Forms.Label
    Friend lblHead11 As System.Windows.Forms.Label
    Friend WithEvents cmbClass As ComControl.ComClassicComboBox
    Friend WithEvents cmbGakunen As ComControl.ComClassicComboBox
    Friend WithEvents cmbNendo As ComControl.ComClassicComboBox
    Friend WithEvents lblClass As System.Windows.Forms.Label
    Friend WithEvents lblGakunen As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnMisetteiSel As ComControl.ComButton
    Friend WithEvents btnMatching As ComControl.ComButton
    Friend WithEvents btnReadData As ComControl.ComButton
    Friend WithEvents FpSpread2 As ComSpread.ComSpread
    Friend WithEvents FpSpread2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread3 As ComSpread.ComSpread
    Friend WithEvents FpSpread3_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend lblHead12 As System.Windows.Forms.Label
    Friend lblHead10 As System.Windows.Forms.Label
    Friend lblHead5 As System.Windows.Forms.Label
    Friend lblHead14 As System.Windows.Forms.Label
    Friend lblHead13 As System.Windows.Forms.Label

End Class
