Partial Class F_SETTEIFUKU
    Inherits ComControl.ComHimaFormC

#Region " Windows フォーム デザイナで生成されたコード "

    '解説:
    'この行は Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使って変更できます。  
    ' コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer5 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer6 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer7 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer8 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer9 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer10 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer11 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer12 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer13 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer14 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer15 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer16 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer17 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer18 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer19 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer20 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer21 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer22 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.edtName1 = New ComControl.ComEdit()
        Me.lblSyukei1 = New System.Windows.Forms.Label()
        Me.edtName2 = New ComControl.ComEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edtName3 = New ComControl.ComEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.edtName4 = New ComControl.ComEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.edtName5 = New ComControl.ComEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnClear = New ComControl.ComHimaButton()
        Me.edtName6 = New ComControl.ComEdit()
        Me.edtName7 = New ComControl.ComEdit()
        Me.edtName8 = New ComControl.ComEdit()
        Me.edtName9 = New ComControl.ComEdit()
        Me.edtName10 = New ComControl.ComEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.FpSpread0 = New ComSpread.ComSpread()
        Me.FpSpread0_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread2 = New ComSpread.ComSpread()
        Me.FpSpread2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread3 = New ComSpread.ComSpread()
        Me.FpSpread3_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread4 = New ComSpread.ComSpread()
        Me.FpSpread4_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread5 = New ComSpread.ComSpread()
        Me.FpSpread5_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread6 = New ComSpread.ComSpread()
        Me.FpSpread6_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread7 = New ComSpread.ComSpread()
        Me.FpSpread7_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread8 = New ComSpread.ComSpread()
        Me.FpSpread8_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread9 = New ComSpread.ComSpread()
        Me.FpSpread9_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpread10 = New ComSpread.ComSpread()
        Me.FpSpread10_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap3 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap4 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap5 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap6 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap7 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap8 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap9 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap10 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap11 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap12 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap13 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap14 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap15 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap16 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap17 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap18 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap19 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap20 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap21 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap22 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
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
        CType(Me.edtName1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtName10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread0_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread4_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread5_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread6_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread7_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread8_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread9_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread10_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel1)
        Me.pnlRight.Controls.Add(Me.btnClear)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "登録して戻る"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(850, 12)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.FpSpread10)
        Me.pnlFill.Controls.Add(Me.FpSpread9)
        Me.pnlFill.Controls.Add(Me.FpSpread8)
        Me.pnlFill.Controls.Add(Me.FpSpread7)
        Me.pnlFill.Controls.Add(Me.FpSpread6)
        Me.pnlFill.Controls.Add(Me.FpSpread5)
        Me.pnlFill.Controls.Add(Me.FpSpread4)
        Me.pnlFill.Controls.Add(Me.FpSpread3)
        Me.pnlFill.Controls.Add(Me.FpSpread2)
        Me.pnlFill.Controls.Add(Me.FpSpread1)
        Me.pnlFill.Controls.Add(Me.FpSpread0)
        Me.pnlFill.Controls.Add(Me.Label11)
        Me.pnlFill.Controls.Add(Me.Label6)
        Me.pnlFill.Controls.Add(Me.Label10)
        Me.pnlFill.Controls.Add(Me.Label5)
        Me.pnlFill.Controls.Add(Me.Label9)
        Me.pnlFill.Controls.Add(Me.Label4)
        Me.pnlFill.Controls.Add(Me.Label8)
        Me.pnlFill.Controls.Add(Me.Label2)
        Me.pnlFill.Controls.Add(Me.Label7)
        Me.pnlFill.Controls.Add(Me.lblSyukei1)
        Me.pnlFill.Controls.Add(Me.edtName10)
        Me.pnlFill.Controls.Add(Me.edtName5)
        Me.pnlFill.Controls.Add(Me.edtName9)
        Me.pnlFill.Controls.Add(Me.edtName4)
        Me.pnlFill.Controls.Add(Me.edtName8)
        Me.pnlFill.Controls.Add(Me.edtName3)
        Me.pnlFill.Controls.Add(Me.edtName7)
        Me.pnlFill.Controls.Add(Me.edtName2)
        Me.pnlFill.Controls.Add(Me.edtName6)
        Me.pnlFill.Controls.Add(Me.edtName1)
        Me.pnlFill.Controls.Add(Me.Label3)
        Me.pnlFill.Controls.Add(Me.Label1)
        Me.pnlFill.Size = New System.Drawing.Size(908, 555)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(168, 7)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(837, 51)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "①左の単元名を選択します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "②１～１０の単元グループ欄にドラッグ＆ドロップします。"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(12, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(207, 25)
        Me.Label3.TabIndex = 123
        Me.Label3.Text = "　　     単元名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edtName1
        '
        Me.edtName1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName1.LengthAsByte = True
        Me.edtName1.Location = New System.Drawing.Point(252, 81)
        Me.edtName1.MaxLength = 30
        Me.edtName1.Name = "edtName1"
        Me.edtName1.NoChangeBackColor = False
        Me.edtName1.ScrollBarControl = True
        Me.edtName1.Size = New System.Drawing.Size(297, 23)
        Me.edtName1.TabIndex = 1
        Me.edtName1.TagSave = False
        Me.edtName1.Text = "ComEdit1"
        '
        'lblSyukei1
        '
        Me.lblSyukei1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblSyukei1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSyukei1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyukei1.ForeColor = System.Drawing.Color.Black
        Me.lblSyukei1.Location = New System.Drawing.Point(252, 106)
        Me.lblSyukei1.Name = "lblSyukei1"
        Me.lblSyukei1.Size = New System.Drawing.Size(42, 62)
        Me.lblSyukei1.TabIndex = 135
        Me.lblSyukei1.Text = "1"
        Me.lblSyukei1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtName2
        '
        Me.edtName2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName2.LengthAsByte = True
        Me.edtName2.Location = New System.Drawing.Point(252, 174)
        Me.edtName2.MaxLength = 30
        Me.edtName2.Name = "edtName2"
        Me.edtName2.NoChangeBackColor = False
        Me.edtName2.ScrollBarControl = True
        Me.edtName2.Size = New System.Drawing.Size(297, 23)
        Me.edtName2.TabIndex = 2
        Me.edtName2.TagSave = False
        Me.edtName2.Text = "ComEdit1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(252, 199)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 62)
        Me.Label2.TabIndex = 135
        Me.Label2.Text = "2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtName3
        '
        Me.edtName3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName3.LengthAsByte = True
        Me.edtName3.Location = New System.Drawing.Point(252, 267)
        Me.edtName3.MaxLength = 30
        Me.edtName3.Name = "edtName3"
        Me.edtName3.NoChangeBackColor = False
        Me.edtName3.ScrollBarControl = True
        Me.edtName3.Size = New System.Drawing.Size(297, 23)
        Me.edtName3.TabIndex = 3
        Me.edtName3.TagSave = False
        Me.edtName3.Text = "ComEdit1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(252, 292)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 62)
        Me.Label4.TabIndex = 135
        Me.Label4.Text = "3"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtName4
        '
        Me.edtName4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName4.LengthAsByte = True
        Me.edtName4.Location = New System.Drawing.Point(252, 361)
        Me.edtName4.MaxLength = 30
        Me.edtName4.Name = "edtName4"
        Me.edtName4.NoChangeBackColor = False
        Me.edtName4.ScrollBarControl = True
        Me.edtName4.Size = New System.Drawing.Size(297, 23)
        Me.edtName4.TabIndex = 4
        Me.edtName4.TagSave = False
        Me.edtName4.Text = "ComEdit1"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(252, 386)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 62)
        Me.Label5.TabIndex = 135
        Me.Label5.Text = "4"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtName5
        '
        Me.edtName5.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName5.LengthAsByte = True
        Me.edtName5.Location = New System.Drawing.Point(252, 455)
        Me.edtName5.MaxLength = 30
        Me.edtName5.Name = "edtName5"
        Me.edtName5.NoChangeBackColor = False
        Me.edtName5.ScrollBarControl = True
        Me.edtName5.Size = New System.Drawing.Size(297, 23)
        Me.edtName5.TabIndex = 5
        Me.edtName5.TagSave = False
        Me.edtName5.Text = "ComEdit1"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(252, 480)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 62)
        Me.Label6.TabIndex = 135
        Me.Label6.Text = "5"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClear
        '
        Me.btnClear.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.ImageName = "未設定に戻す"
        Me.btnClear.Location = New System.Drawing.Point(14, 128)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(185, 33)
        Me.btnClear.TabIndex = 1
        '
        'edtName6
        '
        Me.edtName6.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName6.LengthAsByte = True
        Me.edtName6.Location = New System.Drawing.Point(568, 81)
        Me.edtName6.MaxLength = 30
        Me.edtName6.Name = "edtName6"
        Me.edtName6.NoChangeBackColor = False
        Me.edtName6.ScrollBarControl = True
        Me.edtName6.Size = New System.Drawing.Size(297, 23)
        Me.edtName6.TabIndex = 5
        Me.edtName6.TagSave = False
        Me.edtName6.Text = "ComEdit1"
        '
        'edtName7
        '
        Me.edtName7.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName7.LengthAsByte = True
        Me.edtName7.Location = New System.Drawing.Point(568, 174)
        Me.edtName7.MaxLength = 30
        Me.edtName7.Name = "edtName7"
        Me.edtName7.NoChangeBackColor = False
        Me.edtName7.ScrollBarControl = True
        Me.edtName7.Size = New System.Drawing.Size(297, 23)
        Me.edtName7.TabIndex = 6
        Me.edtName7.TagSave = False
        Me.edtName7.Text = "ComEdit1"
        '
        'edtName8
        '
        Me.edtName8.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName8.LengthAsByte = True
        Me.edtName8.Location = New System.Drawing.Point(568, 267)
        Me.edtName8.MaxLength = 30
        Me.edtName8.Name = "edtName8"
        Me.edtName8.NoChangeBackColor = False
        Me.edtName8.ScrollBarControl = True
        Me.edtName8.Size = New System.Drawing.Size(297, 23)
        Me.edtName8.TabIndex = 7
        Me.edtName8.TagSave = False
        Me.edtName8.Text = "ComEdit1"
        '
        'edtName9
        '
        Me.edtName9.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName9.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName9.LengthAsByte = True
        Me.edtName9.Location = New System.Drawing.Point(568, 361)
        Me.edtName9.MaxLength = 30
        Me.edtName9.Name = "edtName9"
        Me.edtName9.NoChangeBackColor = False
        Me.edtName9.ScrollBarControl = True
        Me.edtName9.Size = New System.Drawing.Size(297, 23)
        Me.edtName9.TabIndex = 8
        Me.edtName9.TagSave = False
        Me.edtName9.Text = "ComEdit1"
        '
        'edtName10
        '
        Me.edtName10.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edtName10.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName10.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.edtName10.LengthAsByte = True
        Me.edtName10.Location = New System.Drawing.Point(568, 455)
        Me.edtName10.MaxLength = 30
        Me.edtName10.Name = "edtName10"
        Me.edtName10.NoChangeBackColor = False
        Me.edtName10.ScrollBarControl = True
        Me.edtName10.Size = New System.Drawing.Size(297, 23)
        Me.edtName10.TabIndex = 9
        Me.edtName10.TagSave = False
        Me.edtName10.Text = "ComEdit1"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(568, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 62)
        Me.Label7.TabIndex = 135
        Me.Label7.Text = "6"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(568, 199)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 62)
        Me.Label8.TabIndex = 135
        Me.Label8.Text = "7"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(568, 292)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 62)
        Me.Label9.TabIndex = 135
        Me.Label9.Text = "8"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(568, 386)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 62)
        Me.Label10.TabIndex = 135
        Me.Label10.Text = "9"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(568, 480)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 62)
        Me.Label11.TabIndex = 135
        Me.Label11.Text = "10"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FpSpread0
        '
        Me.FpSpread0.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread0.AllowDrop = True
        Me.FpSpread0.AllowUserToTouchZoom = False
        Me.FpSpread0.AllowUserZoom = False
        Me.FpSpread0.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread0.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread0.CellModified = False
        Me.FpSpread0.ClipboardPasteFlg = True
        Me.FpSpread0.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread0.EditCell = Nothing
        Me.FpSpread0.EnterMove = True
        Me.FpSpread0.ExcelPaste = False
        Me.FpSpread0.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread0.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread0.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread0.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread0.HorizontalScrollBar.Name = ""
        Me.FpSpread0.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.FpSpread0.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread0.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread0.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread0.LastExecActionH = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread0.LastExecActionV = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread0.Location = New System.Drawing.Point(12, 105)
        Me.FpSpread0.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread0.Name = "FpSpread0"
        Me.FpSpread0.PairSpread = Nothing
        Me.FpSpread0.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread0.PasteFromExcel = False
        Me.FpSpread0.PasteNextSpread = Nothing
        Me.FpSpread0.RetainSelectionBlock = False
        Me.FpSpread0.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread0.ScrollBarControl = True
        Me.FpSpread0.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread0.SetContextMenu = True
        Me.FpSpread0.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread0_Sheet1})
        Me.FpSpread0.ShowGrippersInEditingStatus = False
        Me.FpSpread0.Size = New System.Drawing.Size(207, 437)
        Me.FpSpread0.SubjectWordWrapEndRow = Nothing
        Me.FpSpread0.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread0.SubjectWordWrapStaRow = Nothing
        Me.FpSpread0.TabIndex = 10
        Me.FpSpread0.TangenWordWrapEndColumn = Nothing
        Me.FpSpread0.TangenWordWrapStaColumn = Nothing
        Me.FpSpread0.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread0.VerticalScrollBar.Name = ""
        Me.FpSpread0.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.FpSpread0.VerticalScrollBar.TabIndex = 1
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread0.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread0.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        '
        'FpSpread0_Sheet1
        '
        Me.FpSpread0_Sheet1.Reset()
        Me.FpSpread0_Sheet1.SheetName = "Sheet1"
        Me.FpSpread0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        FpSpread0_Sheet1.ColumnCount = 1
        FpSpread0_Sheet1.ColumnHeader.RowCount = 0
        FpSpread0_Sheet1.ColumnFooter.RowCount = 0
        FpSpread0_Sheet1.RowCount = 0
        FpSpread0_Sheet1.RowHeader.ColumnCount = 0
        FpSpread0_Sheet1.ActiveColumnIndex = -1
        FpSpread0_Sheet1.ActiveRowIndex = -1
        FpSpread0_Sheet1.ColumnFooter.RowCount = 0
        FpSpread0_Sheet1.ColumnHeader.Visible = False
        FpSpread0_Sheet1.Columns.Get(0).Width = 24.0!
        FpSpread0_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread0_Sheet1.RowHeader.Columns.Default.Resizable = False
        FpSpread0_Sheet1.RowHeader.Visible = False
        FpSpread0_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FpSpread0_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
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
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread1.Location = New System.Drawing.Point(293, 106)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread1.PasteFromExcel = False
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 1
        Me.FpSpread1.TabStop = False
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.FpSpread1.VerticalScrollBar.TabIndex = 1
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        FpSpread1_Sheet1.ColumnCount = 1
        FpSpread1_Sheet1.ColumnHeader.RowCount = 0
        FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        FpSpread1_Sheet1.RowCount = 0
        FpSpread1_Sheet1.RowHeader.ColumnCount = 0
        FpSpread1_Sheet1.ActiveColumnIndex = -1
        FpSpread1_Sheet1.ActiveRowIndex = -1
        FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        FpSpread1_Sheet1.ColumnHeader.Visible = False
        FpSpread1_Sheet1.Columns.Get(0).Width = 24.0!
        FpSpread1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        FpSpread1_Sheet1.RowHeader.Visible = False
        FpSpread1_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FpSpread1_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread2
        '
        Me.FpSpread2.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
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
        Me.FpSpread2.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread2.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread2.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread2.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread2.HorizontalScrollBar.Name = ""
        Me.FpSpread2.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer5
        Me.FpSpread2.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread2.LastExecActionH = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread2.LastExecActionV = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread2.Location = New System.Drawing.Point(293, 199)
        Me.FpSpread2.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread2.Name = "FpSpread2"
        Me.FpSpread2.PairSpread = Nothing
        Me.FpSpread2.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread2.PasteFromExcel = False
        Me.FpSpread2.PasteNextSpread = Nothing
        Me.FpSpread2.RetainSelectionBlock = False
        Me.FpSpread2.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread2.ScrollBarControl = True
        Me.FpSpread2.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread2.SetContextMenu = True
        Me.FpSpread2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread2_Sheet1})
        Me.FpSpread2.ShowGrippersInEditingStatus = False
        Me.FpSpread2.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread2.SubjectWordWrapEndRow = Nothing
        Me.FpSpread2.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread2.SubjectWordWrapStaRow = Nothing
        Me.FpSpread2.TabIndex = 3
        Me.FpSpread2.TabStop = False
        Me.FpSpread2.TangenWordWrapEndColumn = Nothing
        Me.FpSpread2.TangenWordWrapStaColumn = Nothing
        Me.FpSpread2.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread2.VerticalScrollBar.Name = ""
        Me.FpSpread2.VerticalScrollBar.Renderer = DefaultScrollBarRenderer6
        Me.FpSpread2.VerticalScrollBar.TabIndex = 1
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap5)
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap6)
        '
        'FpSpread2_Sheet1
        '
        Me.FpSpread2_Sheet1.Reset()
        Me.FpSpread2_Sheet1.SheetName = "Sheet1"
        Me.FpSpread2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        FpSpread2_Sheet1.ColumnCount = 1
        FpSpread2_Sheet1.ColumnHeader.RowCount = 0
        FpSpread2_Sheet1.ColumnFooter.RowCount = 0
        FpSpread2_Sheet1.RowCount = 0
        FpSpread2_Sheet1.RowHeader.ColumnCount = 0
        FpSpread2_Sheet1.ActiveColumnIndex = -1
        FpSpread2_Sheet1.ActiveRowIndex = -1
        FpSpread2_Sheet1.ColumnFooter.RowCount = 0
        FpSpread2_Sheet1.ColumnHeader.Visible = False
        FpSpread2_Sheet1.Columns.Get(0).Width = 24.0!
        FpSpread2_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread2_Sheet1.RowHeader.Columns.Default.Resizable = False
        FpSpread2_Sheet1.RowHeader.Visible = False
        FpSpread2_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FpSpread2_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread3
        '
        Me.FpSpread3.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread3.AllowDrop = True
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
        Me.FpSpread3.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread3.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread3.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread3.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread3.HorizontalScrollBar.Name = ""
        Me.FpSpread3.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer7
        Me.FpSpread3.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread3.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread3.LastExecActionH = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread3.LastExecActionV = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread3.Location = New System.Drawing.Point(293, 292)
        Me.FpSpread3.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread3.Name = "FpSpread3"
        Me.FpSpread3.PairSpread = Nothing
        Me.FpSpread3.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread3.PasteFromExcel = False
        Me.FpSpread3.PasteNextSpread = Nothing
        Me.FpSpread3.RetainSelectionBlock = False
        Me.FpSpread3.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread3.ScrollBarControl = True
        Me.FpSpread3.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread3.SetContextMenu = True
        Me.FpSpread3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread3_Sheet1})
        Me.FpSpread3.ShowGrippersInEditingStatus = False
        Me.FpSpread3.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread3.SubjectWordWrapEndRow = Nothing
        Me.FpSpread3.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread3.SubjectWordWrapStaRow = Nothing
        Me.FpSpread3.TabIndex = 5
        Me.FpSpread3.TabStop = False
        Me.FpSpread3.TangenWordWrapEndColumn = Nothing
        Me.FpSpread3.TangenWordWrapStaColumn = Nothing
        Me.FpSpread3.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread3.VerticalScrollBar.Name = ""
        Me.FpSpread3.VerticalScrollBar.Renderer = DefaultScrollBarRenderer8
        Me.FpSpread3.VerticalScrollBar.TabIndex = 1
        InputMap7.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread3.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap7)
        InputMap8.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread3.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap8)
        '
        'FpSpread3_Sheet1
        '
        Me.FpSpread3_Sheet1.Reset()
        Me.FpSpread3_Sheet1.SheetName = "Sheet1"
        Me.FpSpread3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        FpSpread3_Sheet1.ColumnCount = 1
        FpSpread3_Sheet1.ColumnHeader.RowCount = 0
        FpSpread3_Sheet1.ColumnFooter.RowCount = 0
        FpSpread3_Sheet1.RowCount = 0
        FpSpread3_Sheet1.RowHeader.ColumnCount = 0
        FpSpread3_Sheet1.ActiveColumnIndex = -1
        FpSpread3_Sheet1.ActiveRowIndex = -1
        FpSpread3_Sheet1.ColumnFooter.RowCount = 0
        FpSpread3_Sheet1.ColumnHeader.Visible = False
        FpSpread3_Sheet1.Columns.Get(0).Width = 24.0!
        FpSpread3_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread3_Sheet1.RowHeader.Columns.Default.Resizable = False
        FpSpread3_Sheet1.RowHeader.Visible = False
        FpSpread3_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FpSpread3_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread4
        '
        Me.FpSpread4.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread4.AllowDrop = True
        Me.FpSpread4.AllowUserToTouchZoom = False
        Me.FpSpread4.AllowUserZoom = False
        Me.FpSpread4.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread4.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread4.CellModified = False
        Me.FpSpread4.ClipboardPasteFlg = True
        Me.FpSpread4.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread4.EditCell = Nothing
        Me.FpSpread4.EnterMove = True
        Me.FpSpread4.ExcelPaste = False
        Me.FpSpread4.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread4.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread4.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread4.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread4.HorizontalScrollBar.Name = ""
        Me.FpSpread4.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer9
        Me.FpSpread4.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread4.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread4.LastExecActionH = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread4.LastExecActionV = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread4.Location = New System.Drawing.Point(293, 386)
        Me.FpSpread4.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread4.Name = "FpSpread4"
        Me.FpSpread4.PairSpread = Nothing
        Me.FpSpread4.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread4.PasteFromExcel = False
        Me.FpSpread4.PasteNextSpread = Nothing
        Me.FpSpread4.RetainSelectionBlock = False
        Me.FpSpread4.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread4.ScrollBarControl = True
        Me.FpSpread4.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread4.SetContextMenu = True
        Me.FpSpread4.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread4_Sheet1})
        Me.FpSpread4.ShowGrippersInEditingStatus = False
        Me.FpSpread4.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread4.SubjectWordWrapEndRow = Nothing
        Me.FpSpread4.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread4.SubjectWordWrapStaRow = Nothing
        Me.FpSpread4.TabIndex = 7
        Me.FpSpread4.TabStop = False
        Me.FpSpread4.TangenWordWrapEndColumn = Nothing
        Me.FpSpread4.TangenWordWrapStaColumn = Nothing
        Me.FpSpread4.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread4.VerticalScrollBar.Name = ""
        Me.FpSpread4.VerticalScrollBar.Renderer = DefaultScrollBarRenderer10
        Me.FpSpread4.VerticalScrollBar.TabIndex = 1
        InputMap9.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread4.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap9)
        InputMap10.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread4.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap10)
        '
        'FpSpread4_Sheet1
        '
        Me.FpSpread4_Sheet1.Reset()
        Me.FpSpread4_Sheet1.SheetName = "Sheet1"
        Me.FpSpread4_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        FpSpread4_Sheet1.ColumnCount = 1
        FpSpread4_Sheet1.ColumnHeader.RowCount = 0
        FpSpread4_Sheet1.ColumnFooter.RowCount = 0
        FpSpread4_Sheet1.RowCount = 0
        FpSpread4_Sheet1.RowHeader.ColumnCount = 0
        FpSpread4_Sheet1.ActiveColumnIndex = -1
        FpSpread4_Sheet1.ActiveRowIndex = -1
        FpSpread4_Sheet1.ColumnFooter.RowCount = 0
        FpSpread4_Sheet1.ColumnHeader.Visible = False
        FpSpread4_Sheet1.Columns.Get(0).Width = 24.0!
        FpSpread4_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread4_Sheet1.RowHeader.Columns.Default.Resizable = False
        FpSpread4_Sheet1.RowHeader.Visible = False
        FpSpread4_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FpSpread4_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread4_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread5
        '
        Me.FpSpread5.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread5.AllowDrop = True
        Me.FpSpread5.AllowUserToTouchZoom = False
        Me.FpSpread5.AllowUserZoom = False
        Me.FpSpread5.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread5.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread5.CellModified = False
        Me.FpSpread5.ClipboardPasteFlg = True
        Me.FpSpread5.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread5.EditCell = Nothing
        Me.FpSpread5.EnterMove = True
        Me.FpSpread5.ExcelPaste = False
        Me.FpSpread5.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread5.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread5.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread5.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread5.HorizontalScrollBar.Name = ""
        Me.FpSpread5.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer11
        Me.FpSpread5.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread5.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread5.LastExecActionH = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread5.LastExecActionV = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread5.Location = New System.Drawing.Point(293, 480)
        Me.FpSpread5.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread5.Name = "FpSpread5"
        Me.FpSpread5.PairSpread = Nothing
        Me.FpSpread5.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread5.PasteFromExcel = False
        Me.FpSpread5.PasteNextSpread = Nothing
        Me.FpSpread5.RetainSelectionBlock = False
        Me.FpSpread5.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread5.ScrollBarControl = True
        Me.FpSpread5.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread5.SetContextMenu = True
        Me.FpSpread5.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread5_Sheet1})
        Me.FpSpread5.ShowGrippersInEditingStatus = False
        Me.FpSpread5.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread5.SubjectWordWrapEndRow = Nothing
        Me.FpSpread5.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread5.SubjectWordWrapStaRow = Nothing
        Me.FpSpread5.TabIndex = 9
        Me.FpSpread5.TabStop = False
        Me.FpSpread5.TangenWordWrapEndColumn = Nothing
        Me.FpSpread5.TangenWordWrapStaColumn = Nothing
        Me.FpSpread5.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread5.VerticalScrollBar.Name = ""
        Me.FpSpread5.VerticalScrollBar.Renderer = DefaultScrollBarRenderer12
        Me.FpSpread5.VerticalScrollBar.TabIndex = 1
        InputMap11.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread5.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap11)
        InputMap12.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread5.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap12)
        '
        'FpSpread5_Sheet1
        '
        Me.FpSpread5_Sheet1.Reset()
        Me.FpSpread5_Sheet1.SheetName = "Sheet1"
        Me.FpSpread5_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        FpSpread5_Sheet1.ColumnCount = 1
        FpSpread5_Sheet1.ColumnHeader.RowCount = 0
        FpSpread5_Sheet1.ColumnFooter.RowCount = 0
        FpSpread5_Sheet1.RowCount = 0
        FpSpread5_Sheet1.RowHeader.ColumnCount = 0
        FpSpread5_Sheet1.ActiveColumnIndex = -1
        FpSpread5_Sheet1.ActiveRowIndex = -1
        FpSpread5_Sheet1.ColumnFooter.RowCount = 0
        FpSpread5_Sheet1.ColumnHeader.Visible = False
        FpSpread5_Sheet1.Columns.Get(0).Width = 24.0!
        FpSpread5_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread5_Sheet1.RowHeader.Columns.Default.Resizable = False
        FpSpread5_Sheet1.RowHeader.Visible = False
        FpSpread5_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FpSpread5_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread5_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread6
        '
        Me.FpSpread6.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread6.AllowDrop = True
        Me.FpSpread6.AllowUserToTouchZoom = False
        Me.FpSpread6.AllowUserZoom = False
        Me.FpSpread6.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread6.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread6.CellModified = False
        Me.FpSpread6.ClipboardPasteFlg = True
        Me.FpSpread6.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread6.EditCell = Nothing
        Me.FpSpread6.EnterMove = True
        Me.FpSpread6.ExcelPaste = False
        Me.FpSpread6.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread6.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread6.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread6.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread6.HorizontalScrollBar.Name = ""
        Me.FpSpread6.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer13
        Me.FpSpread6.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread6.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread6.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread6.LastExecActionH = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread6.LastExecActionV = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread6.Location = New System.Drawing.Point(609, 106)
        Me.FpSpread6.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread6.Name = "FpSpread6"
        Me.FpSpread6.PairSpread = Nothing
        Me.FpSpread6.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread6.PasteFromExcel = False
        Me.FpSpread6.PasteNextSpread = Nothing
        Me.FpSpread6.RetainSelectionBlock = False
        Me.FpSpread6.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread6.ScrollBarControl = True
        Me.FpSpread6.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread6.SetContextMenu = True
        Me.FpSpread6.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread6_Sheet1})
        Me.FpSpread6.ShowGrippersInEditingStatus = False
        Me.FpSpread6.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread6.SubjectWordWrapEndRow = Nothing
        Me.FpSpread6.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread6.SubjectWordWrapStaRow = Nothing
        Me.FpSpread6.TabIndex = 11
        Me.FpSpread6.TabStop = False
        Me.FpSpread6.TangenWordWrapEndColumn = Nothing
        Me.FpSpread6.TangenWordWrapStaColumn = Nothing
        Me.FpSpread6.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread6.VerticalScrollBar.Name = ""
        Me.FpSpread6.VerticalScrollBar.Renderer = DefaultScrollBarRenderer14
        Me.FpSpread6.VerticalScrollBar.TabIndex = 1
        InputMap13.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread6.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap13)
        InputMap14.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread6.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap14)
        '
        'FpSpread6_Sheet1
        '
        Me.FpSpread6_Sheet1.Reset()
        Me.FpSpread6_Sheet1.SheetName = "Sheet1"
        Me.FpSpread6_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        FpSpread6_Sheet1.ColumnCount = 1
        FpSpread6_Sheet1.ColumnHeader.RowCount = 0
        FpSpread6_Sheet1.ColumnFooter.RowCount = 0
        FpSpread6_Sheet1.RowCount = 0
        FpSpread6_Sheet1.RowHeader.ColumnCount = 0
        FpSpread6_Sheet1.ActiveColumnIndex = -1
        FpSpread6_Sheet1.ActiveRowIndex = -1
        FpSpread6_Sheet1.ColumnFooter.RowCount = 0
        FpSpread6_Sheet1.ColumnHeader.Visible = False
        FpSpread6_Sheet1.Columns.Get(0).Width = 24.0!
        FpSpread6_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread6_Sheet1.RowHeader.Columns.Default.Resizable = False
        FpSpread6_Sheet1.RowHeader.Visible = False
        FpSpread6_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FpSpread6_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread6_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread7
        '
        Me.FpSpread7.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread7.AllowDrop = True
        Me.FpSpread7.AllowUserToTouchZoom = False
        Me.FpSpread7.AllowUserZoom = False
        Me.FpSpread7.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread7.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread7.CellModified = False
        Me.FpSpread7.ClipboardPasteFlg = True
        Me.FpSpread7.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread7.EditCell = Nothing
        Me.FpSpread7.EnterMove = True
        Me.FpSpread7.ExcelPaste = False
        Me.FpSpread7.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread7.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread7.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread7.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread7.HorizontalScrollBar.Name = ""
        Me.FpSpread7.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer15
        Me.FpSpread7.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread7.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread7.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread7.LastExecActionH = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread7.LastExecActionV = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread7.Location = New System.Drawing.Point(609, 199)
        Me.FpSpread7.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread7.Name = "FpSpread7"
        Me.FpSpread7.PairSpread = Nothing
        Me.FpSpread7.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread7.PasteFromExcel = False
        Me.FpSpread7.PasteNextSpread = Nothing
        Me.FpSpread7.RetainSelectionBlock = False
        Me.FpSpread7.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread7.ScrollBarControl = True
        Me.FpSpread7.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread7.SetContextMenu = True
        Me.FpSpread7.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread7_Sheet1})
        Me.FpSpread7.ShowGrippersInEditingStatus = False
        Me.FpSpread7.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread7.SubjectWordWrapEndRow = Nothing
        Me.FpSpread7.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread7.SubjectWordWrapStaRow = Nothing
        Me.FpSpread7.TabIndex = 13
        Me.FpSpread7.TabStop = False
        Me.FpSpread7.TangenWordWrapEndColumn = Nothing
        Me.FpSpread7.TangenWordWrapStaColumn = Nothing
        Me.FpSpread7.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread7.VerticalScrollBar.Name = ""
        Me.FpSpread7.VerticalScrollBar.Renderer = DefaultScrollBarRenderer16
        Me.FpSpread7.VerticalScrollBar.TabIndex = 1
        InputMap15.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread7.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap15)
        InputMap16.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread7.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap16)
        '
        'FpSpread7_Sheet1
        '
        Me.FpSpread7_Sheet1.Reset()
        Me.FpSpread7_Sheet1.SheetName = "Sheet1"
        Me.FpSpread7_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        FpSpread7_Sheet1.ColumnCount = 1
        FpSpread7_Sheet1.ColumnHeader.RowCount = 0
        FpSpread7_Sheet1.ColumnFooter.RowCount = 0
        FpSpread7_Sheet1.RowCount = 0
        FpSpread7_Sheet1.RowHeader.ColumnCount = 0
        FpSpread7_Sheet1.ActiveColumnIndex = -1
        FpSpread7_Sheet1.ActiveRowIndex = -1
        FpSpread7_Sheet1.ColumnFooter.RowCount = 0
        FpSpread7_Sheet1.ColumnHeader.Visible = False
        FpSpread7_Sheet1.Columns.Get(0).Width = 24.0!
        FpSpread7_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread7_Sheet1.RowHeader.Columns.Default.Resizable = False
        FpSpread7_Sheet1.RowHeader.Visible = False
        FpSpread7_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FpSpread7_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread7_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread8
        '
        Me.FpSpread8.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread8.AllowDrop = True
        Me.FpSpread8.AllowUserToTouchZoom = False
        Me.FpSpread8.AllowUserZoom = False
        Me.FpSpread8.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread8.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread8.CellModified = False
        Me.FpSpread8.ClipboardPasteFlg = True
        Me.FpSpread8.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread8.EditCell = Nothing
        Me.FpSpread8.EnterMove = True
        Me.FpSpread8.ExcelPaste = False
        Me.FpSpread8.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread8.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread8.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread8.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread8.HorizontalScrollBar.Name = ""
        Me.FpSpread8.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer17
        Me.FpSpread8.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread8.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread8.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread8.LastExecActionH = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread8.LastExecActionV = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread8.Location = New System.Drawing.Point(609, 292)
        Me.FpSpread8.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread8.Name = "FpSpread8"
        Me.FpSpread8.PairSpread = Nothing
        Me.FpSpread8.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread8.PasteFromExcel = False
        Me.FpSpread8.PasteNextSpread = Nothing
        Me.FpSpread8.RetainSelectionBlock = False
        Me.FpSpread8.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread8.ScrollBarControl = True
        Me.FpSpread8.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread8.SetContextMenu = True
        Me.FpSpread8.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread8_Sheet1})
        Me.FpSpread8.ShowGrippersInEditingStatus = False
        Me.FpSpread8.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread8.SubjectWordWrapEndRow = Nothing
        Me.FpSpread8.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread8.SubjectWordWrapStaRow = Nothing
        Me.FpSpread8.TabIndex = 15
        Me.FpSpread8.TabStop = False
        Me.FpSpread8.TangenWordWrapEndColumn = Nothing
        Me.FpSpread8.TangenWordWrapStaColumn = Nothing
        Me.FpSpread8.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread8.VerticalScrollBar.Name = ""
        Me.FpSpread8.VerticalScrollBar.Renderer = DefaultScrollBarRenderer18
        Me.FpSpread8.VerticalScrollBar.TabIndex = 1
        InputMap17.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread8.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap17)
        InputMap18.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread8.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap18)
        '
        'FpSpread8_Sheet1
        '
        Me.FpSpread8_Sheet1.Reset()
        Me.FpSpread8_Sheet1.SheetName = "Sheet1"
        Me.FpSpread8_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        FpSpread8_Sheet1.ColumnCount = 1
        FpSpread8_Sheet1.ColumnHeader.RowCount = 0
        FpSpread8_Sheet1.ColumnFooter.RowCount = 0
        FpSpread8_Sheet1.RowCount = 0
        FpSpread8_Sheet1.RowHeader.ColumnCount = 0
        FpSpread8_Sheet1.ActiveColumnIndex = -1
        FpSpread8_Sheet1.ActiveRowIndex = -1
        FpSpread8_Sheet1.ColumnFooter.RowCount = 0
        FpSpread8_Sheet1.ColumnHeader.Visible = False
        FpSpread8_Sheet1.Columns.Get(0).Width = 24.0!
        FpSpread8_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread8_Sheet1.RowHeader.Columns.Default.Resizable = False
        FpSpread8_Sheet1.RowHeader.Visible = False
        FpSpread8_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FpSpread8_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread8_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread9
        '
        Me.FpSpread9.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread9.AllowDrop = True
        Me.FpSpread9.AllowUserToTouchZoom = False
        Me.FpSpread9.AllowUserZoom = False
        Me.FpSpread9.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread9.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread9.CellModified = False
        Me.FpSpread9.ClipboardPasteFlg = True
        Me.FpSpread9.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread9.EditCell = Nothing
        Me.FpSpread9.EnterMove = True
        Me.FpSpread9.ExcelPaste = False
        Me.FpSpread9.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread9.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread9.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread9.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread9.HorizontalScrollBar.Name = ""
        Me.FpSpread9.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer19
        Me.FpSpread9.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread9.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread9.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread9.LastExecActionH = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread9.LastExecActionV = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread9.Location = New System.Drawing.Point(609, 386)
        Me.FpSpread9.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread9.Name = "FpSpread9"
        Me.FpSpread9.PairSpread = Nothing
        Me.FpSpread9.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread9.PasteFromExcel = False
        Me.FpSpread9.PasteNextSpread = Nothing
        Me.FpSpread9.RetainSelectionBlock = False
        Me.FpSpread9.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread9.ScrollBarControl = True
        Me.FpSpread9.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread9.SetContextMenu = True
        Me.FpSpread9.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread9_Sheet1})
        Me.FpSpread9.ShowGrippersInEditingStatus = False
        Me.FpSpread9.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread9.SubjectWordWrapEndRow = Nothing
        Me.FpSpread9.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread9.SubjectWordWrapStaRow = Nothing
        Me.FpSpread9.TabIndex = 17
        Me.FpSpread9.TabStop = False
        Me.FpSpread9.TangenWordWrapEndColumn = Nothing
        Me.FpSpread9.TangenWordWrapStaColumn = Nothing
        Me.FpSpread9.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread9.VerticalScrollBar.Name = ""
        Me.FpSpread9.VerticalScrollBar.Renderer = DefaultScrollBarRenderer20
        Me.FpSpread9.VerticalScrollBar.TabIndex = 1
        InputMap19.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread9.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap19)
        InputMap20.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread9.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap20)
        '
        'FpSpread9_Sheet1
        '
        Me.FpSpread9_Sheet1.Reset()
        Me.FpSpread9_Sheet1.SheetName = "Sheet1"
        Me.FpSpread9_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        FpSpread9_Sheet1.ColumnCount = 1
        FpSpread9_Sheet1.ColumnHeader.RowCount = 0
        FpSpread9_Sheet1.ColumnFooter.RowCount = 0
        FpSpread9_Sheet1.RowCount = 0
        FpSpread9_Sheet1.RowHeader.ColumnCount = 0
        FpSpread9_Sheet1.ActiveColumnIndex = -1
        FpSpread9_Sheet1.ActiveRowIndex = -1
        FpSpread9_Sheet1.ColumnFooter.RowCount = 0
        FpSpread9_Sheet1.ColumnHeader.Visible = False
        FpSpread9_Sheet1.Columns.Get(0).Width = 24.0!
        FpSpread9_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread9_Sheet1.RowHeader.Columns.Default.Resizable = False
        FpSpread9_Sheet1.RowHeader.Visible = False
        FpSpread9_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FpSpread9_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread9_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FpSpread10
        '
        Me.FpSpread10.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 名簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.FpSpread10.AllowDrop = True
        Me.FpSpread10.AllowUserToTouchZoom = False
        Me.FpSpread10.AllowUserZoom = False
        Me.FpSpread10.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread10.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread10.CellModified = False
        Me.FpSpread10.ClipboardPasteFlg = True
        Me.FpSpread10.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread10.EditCell = Nothing
        Me.FpSpread10.EnterMove = True
        Me.FpSpread10.ExcelPaste = False
        Me.FpSpread10.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread10.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ACTION_NON
        Me.FpSpread10.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread10.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread10.HorizontalScrollBar.Name = ""
        Me.FpSpread10.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer21
        Me.FpSpread10.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread10.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.FpSpread10.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread10.LastExecActionH = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread10.LastExecActionV = ComSpread.ComSpread.最終セルアクション.ACTION_NON
        Me.FpSpread10.Location = New System.Drawing.Point(609, 480)
        Me.FpSpread10.MoveCellAction = ComSpread.ComSpread.カーソル方向.RIGHT
        Me.FpSpread10.Name = "FpSpread10"
        Me.FpSpread10.PairSpread = Nothing
        Me.FpSpread10.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.FpSpread10.PasteFromExcel = False
        Me.FpSpread10.PasteNextSpread = Nothing
        Me.FpSpread10.RetainSelectionBlock = False
        Me.FpSpread10.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread10.ScrollBarControl = True
        Me.FpSpread10.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread10.SetContextMenu = True
        Me.FpSpread10.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread10_Sheet1})
        Me.FpSpread10.ShowGrippersInEditingStatus = False
        Me.FpSpread10.Size = New System.Drawing.Size(256, 62)
        Me.FpSpread10.SubjectWordWrapEndRow = Nothing
        Me.FpSpread10.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread10.SubjectWordWrapStaRow = Nothing
        Me.FpSpread10.TabIndex = 19
        Me.FpSpread10.TabStop = False
        Me.FpSpread10.TangenWordWrapEndColumn = Nothing
        Me.FpSpread10.TangenWordWrapStaColumn = Nothing
        Me.FpSpread10.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread10.VerticalScrollBar.Name = ""
        Me.FpSpread10.VerticalScrollBar.Renderer = DefaultScrollBarRenderer22
        Me.FpSpread10.VerticalScrollBar.TabIndex = 1
        InputMap21.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpread10.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap21)
        InputMap22.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread10.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap22)
        '
        'FpSpread10_Sheet1
        '
        Me.FpSpread10_Sheet1.Reset()
        Me.FpSpread10_Sheet1.SheetName = "Sheet1"
        Me.FpSpread10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        FpSpread10_Sheet1.ColumnCount = 1
        FpSpread10_Sheet1.ColumnHeader.RowCount = 0
        FpSpread10_Sheet1.ColumnFooter.RowCount = 0
        FpSpread10_Sheet1.RowCount = 0
        FpSpread10_Sheet1.RowHeader.ColumnCount = 0
        FpSpread10_Sheet1.ActiveColumnIndex = -1
        FpSpread10_Sheet1.ActiveRowIndex = -1
        FpSpread10_Sheet1.ColumnFooter.RowCount = 0
        FpSpread10_Sheet1.ColumnHeader.Visible = False
        FpSpread10_Sheet1.Columns.Get(0).Width = 24.0!
        FpSpread10_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.FpSpread10_Sheet1.RowHeader.Columns.Default.Resizable = False
        FpSpread10_Sheet1.RowHeader.Visible = False
        FpSpread10_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FpSpread10_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FpSpread10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeValue = 2
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel1.Controls.Add(Me.Label12)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label13)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label69)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label70)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(212, 118)
        Me.ComHimaSubPanel1.TabIndex = 9
        Me.ComHimaSubPanel1.Title = "入力方法の説明"
        Me.ComHimaSubPanel1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.紺
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label12.Location = New System.Drawing.Point(33, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(147, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "→Ctrlキー＋クリック"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(19, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(133, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Tag = ""
        Me.Label13.Text = "「単元の複数選択」"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label69.Location = New System.Drawing.Point(34, 54)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(77, 13)
        Me.Label69.TabIndex = 1
        Me.Label69.Text = "→ドラッグ"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label70.Location = New System.Drawing.Point(20, 36)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(133, 13)
        Me.Label70.TabIndex = 0
        Me.Label70.Text = "「単元の範囲選択」"
        '
        'F_SETTEIFUKU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 689)
        Me.EXCELボタン = False
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.星
        Me.IsSubDialog = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.Name = "F_SETTEIFUKU"
        Me.Opacity = 1.0R
        Me.Title = "単元のグループ設定"
        Me.UseMaximumButton = False
        Me.キャンセルボタン = True
        Me.体育表示 = False
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.表示なし
        Me.図工表示 = False
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.学年制
        Me.学級コンボ使用 = False
        Me.学級情報使用 = False
        Me.家庭表示 = False
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.クローズのみ
        Me.生活表示 = False
        Me.音楽表示 = False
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
        CType(Me.edtName1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtName10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread0_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread4_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread5_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread6_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread7_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread8_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread9_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread10_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
