Partial Class ComTenkey
    Inherits ComControl.ComHimaSubForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComTenkey))
        Me.pnlTenkey = New System.Windows.Forms.Panel()
        Me.btnManten = New ComControl.ComButton()
        Me.btnDecimal = New ComControl.ComButton()
        Me.btnNumPad0 = New ComControl.ComButton()
        Me.btnEnter = New ComControl.ComButton()
        Me.btnEqual = New ComControl.ComButton()
        Me.btnNumPad3 = New ComControl.ComButton()
        Me.btnNumPad2 = New ComControl.ComButton()
        Me.btnNumPad1 = New ComControl.ComButton()
        Me.btnDivide = New ComControl.ComButton()
        Me.btnMultiply = New ComControl.ComButton()
        Me.btnClear = New ComControl.ComButton()
        Me.btnBack = New ComControl.ComButton()
        Me.btnSubtract = New ComControl.ComButton()
        Me.btnNumPad6 = New ComControl.ComButton()
        Me.btnNumPad5 = New ComControl.ComButton()
        Me.btnNumPad4 = New ComControl.ComButton()
        Me.btnAdd = New ComControl.ComButton()
        Me.btnNumPad9 = New ComControl.ComButton()
        Me.btnNumPad8 = New ComControl.ComButton()
        Me.btnNumPad7 = New ComControl.ComButton()
        Me.lblDisplay = New System.Windows.Forms.Label()
        Me.btnTenkey = New ComControl.ComButton()
        Me.btnHyokaA = New ComControl.ComButton()
        Me.btnHyokaB = New ComControl.ComButton()
        Me.btnHyokaC = New ComControl.ComButton()
        Me.btnC = New ComControl.ComButton()
        Me.btnB = New ComControl.ComButton()
        Me.btnA = New ComControl.ComButton()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlTensu = New System.Windows.Forms.Panel()
        Me.btnMax = New ComControl.ComButton()
        Me.btn0 = New ComControl.ComButton()
        Me.btn90 = New ComControl.ComButton()
        Me.btn5 = New ComControl.ComButton()
        Me.btn80 = New ComControl.ComButton()
        Me.btn15 = New ComControl.ComButton()
        Me.btn70 = New ComControl.ComButton()
        Me.btn25 = New ComControl.ComButton()
        Me.btn60 = New ComControl.ComButton()
        Me.btn35 = New ComControl.ComButton()
        Me.btnAllMax = New ComControl.ComButton()
        Me.btn45 = New ComControl.ComButton()
        Me.btn95 = New ComControl.ComButton()
        Me.btnBlank = New ComControl.ComButton()
        Me.btn85 = New ComControl.ComButton()
        Me.btn75 = New ComControl.ComButton()
        Me.btn10 = New ComControl.ComButton()
        Me.btn65 = New ComControl.ComButton()
        Me.btn20 = New ComControl.ComButton()
        Me.btn55 = New ComControl.ComButton()
        Me.btn30 = New ComControl.ComButton()
        Me.btnKetsu = New ComControl.ComButton()
        Me.btn40 = New ComControl.ComButton()
        Me.btn50 = New ComControl.ComButton()
        Me.cmbJidoId = New ComControl.ComClassicComboBox()
        Me.pnlHyoka = New System.Windows.Forms.Panel()
        Me.lblMeiboNo = New System.Windows.Forms.Label()
        Me.pnlKanten = New System.Windows.Forms.Panel()
        Me.lblKantenNm1 = New ComControl.ComHimaLabel()
        Me.lblTokuten6 = New ComControl.ComHimaLabel()
        Me.lblTokuten5 = New System.Windows.Forms.Label()
        Me.lblTokuten4 = New System.Windows.Forms.Label()
        Me.lblKantenNm6 = New ComControl.ComHimaLabel()
        Me.lblKantenNm5 = New ComControl.ComHimaLabel()
        Me.lblKantenNm4 = New ComControl.ComHimaLabel()
        Me.lblTokuten3 = New System.Windows.Forms.Label()
        Me.lblTokuten2 = New System.Windows.Forms.Label()
        Me.lblTokuten1 = New System.Windows.Forms.Label()
        Me.lblKantenNm3 = New ComControl.ComHimaLabel()
        Me.lblKantenNm2 = New ComControl.ComHimaLabel()
        Me.btnSpace2 = New ComControl.ComButton()
        Me.btnClose = New ComControl.ComHimaButton()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlTenkey.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlTensu.SuspendLayout()
        Me.pnlHyoka.SuspendLayout()
        Me.pnlKanten.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTenkey
        '
        Me.pnlTenkey.Controls.Add(Me.btnManten)
        Me.pnlTenkey.Controls.Add(Me.btnDecimal)
        Me.pnlTenkey.Controls.Add(Me.btnNumPad0)
        Me.pnlTenkey.Controls.Add(Me.btnEnter)
        Me.pnlTenkey.Controls.Add(Me.btnEqual)
        Me.pnlTenkey.Controls.Add(Me.btnNumPad3)
        Me.pnlTenkey.Controls.Add(Me.btnNumPad2)
        Me.pnlTenkey.Controls.Add(Me.btnNumPad1)
        Me.pnlTenkey.Controls.Add(Me.btnDivide)
        Me.pnlTenkey.Controls.Add(Me.btnMultiply)
        Me.pnlTenkey.Controls.Add(Me.btnClear)
        Me.pnlTenkey.Controls.Add(Me.btnBack)
        Me.pnlTenkey.Controls.Add(Me.btnSubtract)
        Me.pnlTenkey.Controls.Add(Me.btnNumPad6)
        Me.pnlTenkey.Controls.Add(Me.btnNumPad5)
        Me.pnlTenkey.Controls.Add(Me.btnNumPad4)
        Me.pnlTenkey.Controls.Add(Me.btnAdd)
        Me.pnlTenkey.Controls.Add(Me.btnNumPad9)
        Me.pnlTenkey.Controls.Add(Me.btnNumPad8)
        Me.pnlTenkey.Controls.Add(Me.btnNumPad7)
        Me.pnlTenkey.Controls.Add(Me.lblDisplay)
        Me.pnlTenkey.Location = New System.Drawing.Point(16, 453)
        Me.pnlTenkey.Name = "pnlTenkey"
        Me.pnlTenkey.Size = New System.Drawing.Size(294, 264)
        Me.pnlTenkey.TabIndex = 27
        '
        'btnManten
        '
        Me.btnManten.BackColor = System.Drawing.Color.White
        Me.btnManten.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnManten.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnManten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnManten.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.btnManten.ForeColor = System.Drawing.Color.Black
        Me.btnManten.Location = New System.Drawing.Point(152, 204)
        Me.btnManten.Name = "btnManten"
        Me.btnManten.Size = New System.Drawing.Size(58, 54)
        Me.btnManten.TabIndex = 13
        Me.btnManten.Text = "満点"
        Me.btnManten.UseVisualStyleBackColor = False
        '
        'btnDecimal
        '
        Me.btnDecimal.BackColor = System.Drawing.Color.White
        Me.btnDecimal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnDecimal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnDecimal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDecimal.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnDecimal.ForeColor = System.Drawing.Color.Black
        Me.btnDecimal.Location = New System.Drawing.Point(87, 204)
        Me.btnDecimal.Name = "btnDecimal"
        Me.btnDecimal.Size = New System.Drawing.Size(58, 54)
        Me.btnDecimal.TabIndex = 12
        Me.btnDecimal.Text = "."
        Me.btnDecimal.UseVisualStyleBackColor = False
        '
        'btnNumPad0
        '
        Me.btnNumPad0.BackColor = System.Drawing.Color.White
        Me.btnNumPad0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnNumPad0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnNumPad0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNumPad0.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnNumPad0.ForeColor = System.Drawing.Color.Black
        Me.btnNumPad0.Location = New System.Drawing.Point(21, 204)
        Me.btnNumPad0.Name = "btnNumPad0"
        Me.btnNumPad0.Size = New System.Drawing.Size(58, 54)
        Me.btnNumPad0.TabIndex = 11
        Me.btnNumPad0.Text = "0"
        Me.btnNumPad0.UseVisualStyleBackColor = False
        '
        'btnEnter
        '
        Me.btnEnter.BackColor = System.Drawing.Color.White
        Me.btnEnter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnEnter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnEnter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEnter.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btnEnter.ForeColor = System.Drawing.Color.Black
        Me.btnEnter.Location = New System.Drawing.Point(217, 179)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(58, 79)
        Me.btnEnter.TabIndex = 19
        Me.btnEnter.Text = "Enter"
        Me.btnEnter.UseVisualStyleBackColor = False
        '
        'btnEqual
        '
        Me.btnEqual.BackColor = System.Drawing.Color.White
        Me.btnEqual.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnEqual.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnEqual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEqual.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnEqual.ForeColor = System.Drawing.Color.Black
        Me.btnEqual.Location = New System.Drawing.Point(217, 151)
        Me.btnEqual.Name = "btnEqual"
        Me.btnEqual.Size = New System.Drawing.Size(58, 27)
        Me.btnEqual.TabIndex = 18
        Me.btnEqual.Text = "＝"
        Me.btnEqual.UseVisualStyleBackColor = False
        '
        'btnNumPad3
        '
        Me.btnNumPad3.BackColor = System.Drawing.Color.White
        Me.btnNumPad3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnNumPad3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnNumPad3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNumPad3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnNumPad3.ForeColor = System.Drawing.Color.Black
        Me.btnNumPad3.Location = New System.Drawing.Point(152, 149)
        Me.btnNumPad3.Name = "btnNumPad3"
        Me.btnNumPad3.Size = New System.Drawing.Size(58, 54)
        Me.btnNumPad3.TabIndex = 10
        Me.btnNumPad3.Text = "3"
        Me.btnNumPad3.UseVisualStyleBackColor = False
        '
        'btnNumPad2
        '
        Me.btnNumPad2.BackColor = System.Drawing.Color.White
        Me.btnNumPad2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnNumPad2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnNumPad2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNumPad2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnNumPad2.ForeColor = System.Drawing.Color.Black
        Me.btnNumPad2.Location = New System.Drawing.Point(87, 149)
        Me.btnNumPad2.Name = "btnNumPad2"
        Me.btnNumPad2.Size = New System.Drawing.Size(58, 54)
        Me.btnNumPad2.TabIndex = 9
        Me.btnNumPad2.Text = "2"
        Me.btnNumPad2.UseVisualStyleBackColor = False
        '
        'btnNumPad1
        '
        Me.btnNumPad1.BackColor = System.Drawing.Color.White
        Me.btnNumPad1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnNumPad1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnNumPad1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNumPad1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnNumPad1.ForeColor = System.Drawing.Color.Black
        Me.btnNumPad1.Location = New System.Drawing.Point(21, 149)
        Me.btnNumPad1.Name = "btnNumPad1"
        Me.btnNumPad1.Size = New System.Drawing.Size(58, 54)
        Me.btnNumPad1.TabIndex = 8
        Me.btnNumPad1.Text = "1"
        Me.btnNumPad1.UseVisualStyleBackColor = False
        '
        'btnDivide
        '
        Me.btnDivide.BackColor = System.Drawing.Color.White
        Me.btnDivide.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnDivide.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnDivide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDivide.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnDivide.ForeColor = System.Drawing.Color.Black
        Me.btnDivide.Location = New System.Drawing.Point(217, 123)
        Me.btnDivide.Name = "btnDivide"
        Me.btnDivide.Size = New System.Drawing.Size(58, 27)
        Me.btnDivide.TabIndex = 17
        Me.btnDivide.Text = "÷"
        Me.btnDivide.UseVisualStyleBackColor = False
        '
        'btnMultiply
        '
        Me.btnMultiply.BackColor = System.Drawing.Color.White
        Me.btnMultiply.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnMultiply.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnMultiply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMultiply.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnMultiply.ForeColor = System.Drawing.Color.Black
        Me.btnMultiply.Location = New System.Drawing.Point(217, 95)
        Me.btnMultiply.Name = "btnMultiply"
        Me.btnMultiply.Size = New System.Drawing.Size(58, 27)
        Me.btnMultiply.TabIndex = 16
        Me.btnMultiply.Text = "×"
        Me.btnMultiply.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.White
        Me.btnClear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btnClear.ForeColor = System.Drawing.Color.Black
        Me.btnClear.Location = New System.Drawing.Point(217, 4)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(58, 27)
        Me.btnClear.TabIndex = 1
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.White
        Me.btnBack.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btnBack.ForeColor = System.Drawing.Color.Black
        Me.btnBack.Location = New System.Drawing.Point(152, 4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(58, 27)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnSubtract
        '
        Me.btnSubtract.BackColor = System.Drawing.Color.White
        Me.btnSubtract.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnSubtract.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnSubtract.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSubtract.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnSubtract.ForeColor = System.Drawing.Color.Black
        Me.btnSubtract.Location = New System.Drawing.Point(217, 67)
        Me.btnSubtract.Name = "btnSubtract"
        Me.btnSubtract.Size = New System.Drawing.Size(58, 27)
        Me.btnSubtract.TabIndex = 15
        Me.btnSubtract.Text = "－"
        Me.btnSubtract.UseVisualStyleBackColor = False
        '
        'btnNumPad6
        '
        Me.btnNumPad6.BackColor = System.Drawing.Color.White
        Me.btnNumPad6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnNumPad6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnNumPad6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNumPad6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnNumPad6.ForeColor = System.Drawing.Color.Black
        Me.btnNumPad6.Location = New System.Drawing.Point(152, 94)
        Me.btnNumPad6.Name = "btnNumPad6"
        Me.btnNumPad6.Size = New System.Drawing.Size(58, 54)
        Me.btnNumPad6.TabIndex = 7
        Me.btnNumPad6.Text = "6"
        Me.btnNumPad6.UseVisualStyleBackColor = False
        '
        'btnNumPad5
        '
        Me.btnNumPad5.BackColor = System.Drawing.Color.White
        Me.btnNumPad5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnNumPad5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnNumPad5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNumPad5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnNumPad5.ForeColor = System.Drawing.Color.Black
        Me.btnNumPad5.Location = New System.Drawing.Point(87, 94)
        Me.btnNumPad5.Name = "btnNumPad5"
        Me.btnNumPad5.Size = New System.Drawing.Size(58, 54)
        Me.btnNumPad5.TabIndex = 6
        Me.btnNumPad5.Text = "5"
        Me.btnNumPad5.UseVisualStyleBackColor = False
        '
        'btnNumPad4
        '
        Me.btnNumPad4.BackColor = System.Drawing.Color.White
        Me.btnNumPad4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnNumPad4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnNumPad4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNumPad4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnNumPad4.ForeColor = System.Drawing.Color.Black
        Me.btnNumPad4.Location = New System.Drawing.Point(21, 94)
        Me.btnNumPad4.Name = "btnNumPad4"
        Me.btnNumPad4.Size = New System.Drawing.Size(58, 54)
        Me.btnNumPad4.TabIndex = 5
        Me.btnNumPad4.Text = "4"
        Me.btnNumPad4.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.White
        Me.btnAdd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(217, 39)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(58, 27)
        Me.btnAdd.TabIndex = 14
        Me.btnAdd.Text = "＋"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnNumPad9
        '
        Me.btnNumPad9.BackColor = System.Drawing.Color.White
        Me.btnNumPad9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnNumPad9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnNumPad9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNumPad9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnNumPad9.ForeColor = System.Drawing.Color.Black
        Me.btnNumPad9.Location = New System.Drawing.Point(152, 39)
        Me.btnNumPad9.Name = "btnNumPad9"
        Me.btnNumPad9.Size = New System.Drawing.Size(58, 54)
        Me.btnNumPad9.TabIndex = 4
        Me.btnNumPad9.Text = "9"
        Me.btnNumPad9.UseVisualStyleBackColor = False
        '
        'btnNumPad8
        '
        Me.btnNumPad8.BackColor = System.Drawing.Color.White
        Me.btnNumPad8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnNumPad8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnNumPad8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNumPad8.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnNumPad8.ForeColor = System.Drawing.Color.Black
        Me.btnNumPad8.Location = New System.Drawing.Point(87, 39)
        Me.btnNumPad8.Name = "btnNumPad8"
        Me.btnNumPad8.Size = New System.Drawing.Size(58, 54)
        Me.btnNumPad8.TabIndex = 3
        Me.btnNumPad8.Text = "8"
        Me.btnNumPad8.UseVisualStyleBackColor = False
        '
        'btnNumPad7
        '
        Me.btnNumPad7.BackColor = System.Drawing.Color.White
        Me.btnNumPad7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnNumPad7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnNumPad7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNumPad7.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnNumPad7.ForeColor = System.Drawing.Color.Black
        Me.btnNumPad7.Location = New System.Drawing.Point(21, 39)
        Me.btnNumPad7.Name = "btnNumPad7"
        Me.btnNumPad7.Size = New System.Drawing.Size(58, 54)
        Me.btnNumPad7.TabIndex = 2
        Me.btnNumPad7.Text = "7"
        Me.btnNumPad7.UseVisualStyleBackColor = False
        '
        'lblDisplay
        '
        Me.lblDisplay.BackColor = System.Drawing.Color.Azure
        Me.lblDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDisplay.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDisplay.Location = New System.Drawing.Point(21, 4)
        Me.lblDisplay.Name = "lblDisplay"
        Me.lblDisplay.Size = New System.Drawing.Size(111, 27)
        Me.lblDisplay.TabIndex = 131
        Me.lblDisplay.Text = "1234567"
        Me.lblDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTenkey
        '
        Me.btnTenkey.BackColor = System.Drawing.Color.White
        Me.btnTenkey.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnTenkey.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnTenkey.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTenkey.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btnTenkey.ForeColor = System.Drawing.Color.Black
        Me.btnTenkey.Location = New System.Drawing.Point(279, 232)
        Me.btnTenkey.Name = "btnTenkey"
        Me.btnTenkey.Size = New System.Drawing.Size(105, 28)
        Me.btnTenkey.TabIndex = 26
        Me.btnTenkey.Text = "▼テンキー"
        Me.btnTenkey.UseVisualStyleBackColor = False
        '
        'btnHyokaA
        '
        Me.btnHyokaA.BackColor = System.Drawing.Color.White
        Me.btnHyokaA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaA.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaA.ForeColor = System.Drawing.Color.Red
        Me.btnHyokaA.Location = New System.Drawing.Point(10, 10)
        Me.btnHyokaA.Name = "btnHyokaA"
        Me.btnHyokaA.Size = New System.Drawing.Size(117, 49)
        Me.btnHyokaA.TabIndex = 105
        Me.btnHyokaA.Text = "A"
        Me.btnHyokaA.UseVisualStyleBackColor = False
        '
        'btnHyokaB
        '
        Me.btnHyokaB.BackColor = System.Drawing.Color.White
        Me.btnHyokaB.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaB.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaB.ForeColor = System.Drawing.Color.Green
        Me.btnHyokaB.Location = New System.Drawing.Point(133, 10)
        Me.btnHyokaB.Name = "btnHyokaB"
        Me.btnHyokaB.Size = New System.Drawing.Size(117, 49)
        Me.btnHyokaB.TabIndex = 105
        Me.btnHyokaB.Text = "B"
        Me.btnHyokaB.UseVisualStyleBackColor = False
        '
        'btnHyokaC
        '
        Me.btnHyokaC.BackColor = System.Drawing.Color.White
        Me.btnHyokaC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaC.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaC.ForeColor = System.Drawing.Color.Black
        Me.btnHyokaC.Location = New System.Drawing.Point(256, 10)
        Me.btnHyokaC.Name = "btnHyokaC"
        Me.btnHyokaC.Size = New System.Drawing.Size(117, 49)
        Me.btnHyokaC.TabIndex = 105
        Me.btnHyokaC.Text = "C"
        Me.btnHyokaC.UseVisualStyleBackColor = False
        '
        'btnC
        '
        Me.btnC.BackColor = System.Drawing.Color.White
        Me.btnC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnC.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.btnC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC.Location = New System.Drawing.Point(366, 543)
        Me.btnC.Name = "btnC"
        Me.btnC.Size = New System.Drawing.Size(58, 54)
        Me.btnC.TabIndex = 123
        Me.btnC.Text = "C(1)"
        Me.btnC.UseVisualStyleBackColor = False
        '
        'btnB
        '
        Me.btnB.BackColor = System.Drawing.Color.White
        Me.btnB.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnB.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.btnB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnB.Location = New System.Drawing.Point(366, 488)
        Me.btnB.Name = "btnB"
        Me.btnB.Size = New System.Drawing.Size(58, 54)
        Me.btnB.TabIndex = 124
        Me.btnB.Text = "B(2)"
        Me.btnB.UseVisualStyleBackColor = False
        '
        'btnA
        '
        Me.btnA.BackColor = System.Drawing.Color.White
        Me.btnA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnA.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnA.Location = New System.Drawing.Point(366, 433)
        Me.btnA.Name = "btnA"
        Me.btnA.Size = New System.Drawing.Size(58, 54)
        Me.btnA.TabIndex = 125
        Me.btnA.Text = "A(3)"
        Me.btnA.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlTensu)
        Me.pnlMain.Controls.Add(Me.cmbJidoId)
        Me.pnlMain.Controls.Add(Me.pnlHyoka)
        Me.pnlMain.Controls.Add(Me.lblMeiboNo)
        Me.pnlMain.Controls.Add(Me.pnlKanten)
        Me.pnlMain.Controls.Add(Me.btnSpace2)
        Me.pnlMain.Location = New System.Drawing.Point(16, 51)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(424, 437)
        Me.pnlMain.TabIndex = 126
        '
        'pnlTensu
        '
        Me.pnlTensu.Controls.Add(Me.btnMax)
        Me.pnlTensu.Controls.Add(Me.btnTenkey)
        Me.pnlTensu.Controls.Add(Me.btn0)
        Me.pnlTensu.Controls.Add(Me.btn90)
        Me.pnlTensu.Controls.Add(Me.btn5)
        Me.pnlTensu.Controls.Add(Me.btn80)
        Me.pnlTensu.Controls.Add(Me.btn15)
        Me.pnlTensu.Controls.Add(Me.btn70)
        Me.pnlTensu.Controls.Add(Me.btn25)
        Me.pnlTensu.Controls.Add(Me.btn60)
        Me.pnlTensu.Controls.Add(Me.btn35)
        Me.pnlTensu.Controls.Add(Me.btnAllMax)
        Me.pnlTensu.Controls.Add(Me.btn45)
        Me.pnlTensu.Controls.Add(Me.btn95)
        Me.pnlTensu.Controls.Add(Me.btnBlank)
        Me.pnlTensu.Controls.Add(Me.btn85)
        Me.pnlTensu.Controls.Add(Me.btn75)
        Me.pnlTensu.Controls.Add(Me.btn10)
        Me.pnlTensu.Controls.Add(Me.btn65)
        Me.pnlTensu.Controls.Add(Me.btn20)
        Me.pnlTensu.Controls.Add(Me.btn55)
        Me.pnlTensu.Controls.Add(Me.btn30)
        Me.pnlTensu.Controls.Add(Me.btnKetsu)
        Me.pnlTensu.Controls.Add(Me.btn40)
        Me.pnlTensu.Controls.Add(Me.btn50)
        Me.pnlTensu.Location = New System.Drawing.Point(19, 173)
        Me.pnlTensu.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlTensu.Name = "pnlTensu"
        Me.pnlTensu.Size = New System.Drawing.Size(388, 263)
        Me.pnlTensu.TabIndex = 141
        '
        'btnMax
        '
        Me.btnMax.BackColor = System.Drawing.Color.White
        Me.btnMax.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnMax.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMax.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMax.ForeColor = System.Drawing.Color.Red
        Me.btnMax.Location = New System.Drawing.Point(0, 0)
        Me.btnMax.Name = "btnMax"
        Me.btnMax.Size = New System.Drawing.Size(58, 54)
        Me.btnMax.TabIndex = 116
        Me.btnMax.Text = "満点"
        Me.btnMax.UseVisualStyleBackColor = False
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.Color.White
        Me.btn0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn0.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn0.ForeColor = System.Drawing.Color.Black
        Me.btn0.Location = New System.Drawing.Point(327, 171)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(58, 54)
        Me.btn0.TabIndex = 136
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = False
        '
        'btn90
        '
        Me.btn90.BackColor = System.Drawing.Color.White
        Me.btn90.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn90.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn90.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn90.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn90.ForeColor = System.Drawing.Color.Black
        Me.btn90.Location = New System.Drawing.Point(66, 0)
        Me.btn90.Name = "btn90"
        Me.btn90.Size = New System.Drawing.Size(58, 54)
        Me.btn90.TabIndex = 117
        Me.btn90.Text = "90"
        Me.btn90.UseVisualStyleBackColor = False
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.Color.White
        Me.btn5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn5.ForeColor = System.Drawing.Color.Black
        Me.btn5.Location = New System.Drawing.Point(262, 171)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(58, 54)
        Me.btn5.TabIndex = 135
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = False
        '
        'btn80
        '
        Me.btn80.BackColor = System.Drawing.Color.White
        Me.btn80.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn80.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn80.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn80.ForeColor = System.Drawing.Color.Black
        Me.btn80.Location = New System.Drawing.Point(131, 0)
        Me.btn80.Name = "btn80"
        Me.btn80.Size = New System.Drawing.Size(58, 54)
        Me.btn80.TabIndex = 118
        Me.btn80.Text = "80"
        Me.btn80.UseVisualStyleBackColor = False
        '
        'btn15
        '
        Me.btn15.BackColor = System.Drawing.Color.White
        Me.btn15.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn15.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn15.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn15.ForeColor = System.Drawing.Color.Black
        Me.btn15.Location = New System.Drawing.Point(196, 171)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(58, 54)
        Me.btn15.TabIndex = 134
        Me.btn15.Text = "15"
        Me.btn15.UseVisualStyleBackColor = False
        '
        'btn70
        '
        Me.btn70.BackColor = System.Drawing.Color.White
        Me.btn70.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn70.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn70.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn70.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn70.ForeColor = System.Drawing.Color.Black
        Me.btn70.Location = New System.Drawing.Point(196, 0)
        Me.btn70.Name = "btn70"
        Me.btn70.Size = New System.Drawing.Size(58, 54)
        Me.btn70.TabIndex = 119
        Me.btn70.Text = "70"
        Me.btn70.UseVisualStyleBackColor = False
        '
        'btn25
        '
        Me.btn25.BackColor = System.Drawing.Color.White
        Me.btn25.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn25.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn25.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn25.ForeColor = System.Drawing.Color.Black
        Me.btn25.Location = New System.Drawing.Point(131, 171)
        Me.btn25.Name = "btn25"
        Me.btn25.Size = New System.Drawing.Size(58, 54)
        Me.btn25.TabIndex = 133
        Me.btn25.Text = "25"
        Me.btn25.UseVisualStyleBackColor = False
        '
        'btn60
        '
        Me.btn60.BackColor = System.Drawing.Color.White
        Me.btn60.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn60.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn60.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn60.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn60.ForeColor = System.Drawing.Color.Black
        Me.btn60.Location = New System.Drawing.Point(262, 0)
        Me.btn60.Name = "btn60"
        Me.btn60.Size = New System.Drawing.Size(58, 54)
        Me.btn60.TabIndex = 120
        Me.btn60.Text = "60"
        Me.btn60.UseVisualStyleBackColor = False
        '
        'btn35
        '
        Me.btn35.BackColor = System.Drawing.Color.White
        Me.btn35.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn35.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn35.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn35.ForeColor = System.Drawing.Color.Black
        Me.btn35.Location = New System.Drawing.Point(66, 171)
        Me.btn35.Name = "btn35"
        Me.btn35.Size = New System.Drawing.Size(58, 54)
        Me.btn35.TabIndex = 132
        Me.btn35.Text = "35"
        Me.btn35.UseVisualStyleBackColor = False
        '
        'btnAllMax
        '
        Me.btnAllMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnAllMax.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.btnAllMax.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.btnAllMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllMax.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllMax.ForeColor = System.Drawing.Color.White
        Me.btnAllMax.Location = New System.Drawing.Point(327, 0)
        Me.btnAllMax.Name = "btnAllMax"
        Me.btnAllMax.Size = New System.Drawing.Size(58, 54)
        Me.btnAllMax.TabIndex = 137
        Me.btnAllMax.Text = "全員満点"
        Me.btnAllMax.UseVisualStyleBackColor = False
        '
        'btn45
        '
        Me.btn45.BackColor = System.Drawing.Color.White
        Me.btn45.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn45.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn45.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn45.ForeColor = System.Drawing.Color.Black
        Me.btn45.Location = New System.Drawing.Point(0, 171)
        Me.btn45.Name = "btn45"
        Me.btn45.Size = New System.Drawing.Size(58, 54)
        Me.btn45.TabIndex = 131
        Me.btn45.Text = "45"
        Me.btn45.UseVisualStyleBackColor = False
        '
        'btn95
        '
        Me.btn95.BackColor = System.Drawing.Color.White
        Me.btn95.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn95.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn95.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn95.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn95.ForeColor = System.Drawing.Color.Black
        Me.btn95.Location = New System.Drawing.Point(0, 55)
        Me.btn95.Name = "btn95"
        Me.btn95.Size = New System.Drawing.Size(58, 54)
        Me.btn95.TabIndex = 121
        Me.btn95.Text = "95"
        Me.btn95.UseVisualStyleBackColor = False
        '
        'btnBlank
        '
        Me.btnBlank.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.btnBlank.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.btnBlank.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.btnBlank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBlank.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBlank.ForeColor = System.Drawing.Color.White
        Me.btnBlank.Location = New System.Drawing.Point(327, 116)
        Me.btnBlank.Name = "btnBlank"
        Me.btnBlank.Size = New System.Drawing.Size(58, 54)
        Me.btnBlank.TabIndex = 139
        Me.btnBlank.Text = "空白"
        Me.btnBlank.UseVisualStyleBackColor = False
        '
        'btn85
        '
        Me.btn85.BackColor = System.Drawing.Color.White
        Me.btn85.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn85.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn85.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn85.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn85.ForeColor = System.Drawing.Color.Black
        Me.btn85.Location = New System.Drawing.Point(66, 55)
        Me.btn85.Name = "btn85"
        Me.btn85.Size = New System.Drawing.Size(58, 54)
        Me.btn85.TabIndex = 122
        Me.btn85.Text = "85"
        Me.btn85.UseVisualStyleBackColor = False
        '
        'btn75
        '
        Me.btn75.BackColor = System.Drawing.Color.White
        Me.btn75.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn75.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn75.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn75.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn75.ForeColor = System.Drawing.Color.Black
        Me.btn75.Location = New System.Drawing.Point(131, 55)
        Me.btn75.Name = "btn75"
        Me.btn75.Size = New System.Drawing.Size(58, 54)
        Me.btn75.TabIndex = 123
        Me.btn75.Text = "75"
        Me.btn75.UseVisualStyleBackColor = False
        '
        'btn10
        '
        Me.btn10.BackColor = System.Drawing.Color.White
        Me.btn10.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn10.ForeColor = System.Drawing.Color.Black
        Me.btn10.Location = New System.Drawing.Point(262, 116)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(58, 54)
        Me.btn10.TabIndex = 130
        Me.btn10.Text = "10"
        Me.btn10.UseVisualStyleBackColor = False
        '
        'btn65
        '
        Me.btn65.BackColor = System.Drawing.Color.White
        Me.btn65.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn65.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn65.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn65.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn65.ForeColor = System.Drawing.Color.Black
        Me.btn65.Location = New System.Drawing.Point(196, 55)
        Me.btn65.Name = "btn65"
        Me.btn65.Size = New System.Drawing.Size(58, 54)
        Me.btn65.TabIndex = 124
        Me.btn65.Text = "65"
        Me.btn65.UseVisualStyleBackColor = False
        '
        'btn20
        '
        Me.btn20.BackColor = System.Drawing.Color.White
        Me.btn20.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn20.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn20.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn20.ForeColor = System.Drawing.Color.Black
        Me.btn20.Location = New System.Drawing.Point(196, 116)
        Me.btn20.Name = "btn20"
        Me.btn20.Size = New System.Drawing.Size(58, 54)
        Me.btn20.TabIndex = 129
        Me.btn20.Text = "20"
        Me.btn20.UseVisualStyleBackColor = False
        '
        'btn55
        '
        Me.btn55.BackColor = System.Drawing.Color.White
        Me.btn55.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn55.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn55.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn55.ForeColor = System.Drawing.Color.Black
        Me.btn55.Location = New System.Drawing.Point(262, 55)
        Me.btn55.Name = "btn55"
        Me.btn55.Size = New System.Drawing.Size(58, 54)
        Me.btn55.TabIndex = 125
        Me.btn55.Text = "55"
        Me.btn55.UseVisualStyleBackColor = False
        '
        'btn30
        '
        Me.btn30.BackColor = System.Drawing.Color.White
        Me.btn30.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn30.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn30.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn30.ForeColor = System.Drawing.Color.Black
        Me.btn30.Location = New System.Drawing.Point(131, 116)
        Me.btn30.Name = "btn30"
        Me.btn30.Size = New System.Drawing.Size(58, 54)
        Me.btn30.TabIndex = 128
        Me.btn30.Text = "30"
        Me.btn30.UseVisualStyleBackColor = False
        '
        'btnKetsu
        '
        Me.btnKetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnKetsu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.btnKetsu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(125, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.btnKetsu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKetsu.ForeColor = System.Drawing.Color.White
        Me.btnKetsu.Location = New System.Drawing.Point(327, 55)
        Me.btnKetsu.Name = "btnKetsu"
        Me.btnKetsu.Size = New System.Drawing.Size(58, 54)
        Me.btnKetsu.TabIndex = 138
        Me.btnKetsu.Text = "欠席"
        Me.btnKetsu.UseVisualStyleBackColor = False
        '
        'btn40
        '
        Me.btn40.BackColor = System.Drawing.Color.White
        Me.btn40.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn40.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn40.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn40.ForeColor = System.Drawing.Color.Black
        Me.btn40.Location = New System.Drawing.Point(66, 116)
        Me.btn40.Name = "btn40"
        Me.btn40.Size = New System.Drawing.Size(58, 54)
        Me.btn40.TabIndex = 127
        Me.btn40.Text = "40"
        Me.btn40.UseVisualStyleBackColor = False
        '
        'btn50
        '
        Me.btn50.BackColor = System.Drawing.Color.White
        Me.btn50.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn50.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn50.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.0!, System.Drawing.FontStyle.Bold)
        Me.btn50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn50.Location = New System.Drawing.Point(0, 116)
        Me.btn50.Name = "btn50"
        Me.btn50.Size = New System.Drawing.Size(58, 54)
        Me.btn50.TabIndex = 126
        Me.btn50.Text = "50"
        Me.btn50.UseVisualStyleBackColor = False
        '
        'cmbJidoId
        '
        Me.cmbJidoId.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJidoId.FirstBrank = False
        Me.cmbJidoId.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.cmbJidoId.IntegralHeight = False
        Me.cmbJidoId.Location = New System.Drawing.Point(74, 2)
        Me.cmbJidoId.Name = "cmbJidoId"
        Me.cmbJidoId.Size = New System.Drawing.Size(189, 24)
        Me.cmbJidoId.TabIndex = 105
        Me.cmbJidoId.Value = ""
        '
        'pnlHyoka
        '
        Me.pnlHyoka.Controls.Add(Me.btnHyokaB)
        Me.pnlHyoka.Controls.Add(Me.btnHyokaA)
        Me.pnlHyoka.Controls.Add(Me.btnHyokaC)
        Me.pnlHyoka.Location = New System.Drawing.Point(20, 104)
        Me.pnlHyoka.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlHyoka.Name = "pnlHyoka"
        Me.pnlHyoka.Size = New System.Drawing.Size(384, 68)
        Me.pnlHyoka.TabIndex = 140
        '
        'lblMeiboNo
        '
        Me.lblMeiboNo.BackColor = System.Drawing.SystemColors.Window
        Me.lblMeiboNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMeiboNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblMeiboNo.Location = New System.Drawing.Point(20, 2)
        Me.lblMeiboNo.Name = "lblMeiboNo"
        Me.lblMeiboNo.Size = New System.Drawing.Size(47, 26)
        Me.lblMeiboNo.TabIndex = 107
        Me.lblMeiboNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlKanten
        '
        Me.pnlKanten.Controls.Add(Me.lblKantenNm1)
        Me.pnlKanten.Controls.Add(Me.lblTokuten6)
        Me.pnlKanten.Controls.Add(Me.lblTokuten5)
        Me.pnlKanten.Controls.Add(Me.lblTokuten4)
        Me.pnlKanten.Controls.Add(Me.lblKantenNm6)
        Me.pnlKanten.Controls.Add(Me.lblKantenNm5)
        Me.pnlKanten.Controls.Add(Me.lblKantenNm4)
        Me.pnlKanten.Controls.Add(Me.lblTokuten3)
        Me.pnlKanten.Controls.Add(Me.lblTokuten2)
        Me.pnlKanten.Controls.Add(Me.lblTokuten1)
        Me.pnlKanten.Controls.Add(Me.lblKantenNm3)
        Me.pnlKanten.Controls.Add(Me.lblKantenNm2)
        Me.pnlKanten.Location = New System.Drawing.Point(20, 35)
        Me.pnlKanten.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlKanten.Name = "pnlKanten"
        Me.pnlKanten.Size = New System.Drawing.Size(385, 68)
        Me.pnlKanten.TabIndex = 140
        '
        'lblKantenNm1
        '
        Me.lblKantenNm1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKantenNm1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKantenNm1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.lblKantenNm1.Location = New System.Drawing.Point(0, 0)
        Me.lblKantenNm1.Name = "lblKantenNm1"
        Me.lblKantenNm1.Size = New System.Drawing.Size(64, 24)
        Me.lblKantenNm1.TabIndex = 108
        Me.lblKantenNm1.Text = "○・○・○"
        Me.lblKantenNm1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTokuten6
        '
        Me.lblTokuten6.BackColor = System.Drawing.SystemColors.Window
        Me.lblTokuten6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokuten6.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTokuten6.Location = New System.Drawing.Point(320, 23)
        Me.lblTokuten6.Name = "lblTokuten6"
        Me.lblTokuten6.Size = New System.Drawing.Size(64, 44)
        Me.lblTokuten6.TabIndex = 115
        Me.lblTokuten6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTokuten5
        '
        Me.lblTokuten5.BackColor = System.Drawing.SystemColors.Window
        Me.lblTokuten5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokuten5.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTokuten5.Location = New System.Drawing.Point(256, 23)
        Me.lblTokuten5.Name = "lblTokuten5"
        Me.lblTokuten5.Size = New System.Drawing.Size(64, 44)
        Me.lblTokuten5.TabIndex = 115
        Me.lblTokuten5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTokuten4
        '
        Me.lblTokuten4.BackColor = System.Drawing.SystemColors.Window
        Me.lblTokuten4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokuten4.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTokuten4.Location = New System.Drawing.Point(192, 23)
        Me.lblTokuten4.Name = "lblTokuten4"
        Me.lblTokuten4.Size = New System.Drawing.Size(64, 44)
        Me.lblTokuten4.TabIndex = 115
        Me.lblTokuten4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKantenNm6
        '
        Me.lblKantenNm6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKantenNm6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKantenNm6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.lblKantenNm6.Location = New System.Drawing.Point(320, 0)
        Me.lblKantenNm6.Name = "lblKantenNm6"
        Me.lblKantenNm6.Size = New System.Drawing.Size(64, 24)
        Me.lblKantenNm6.TabIndex = 114
        Me.lblKantenNm6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKantenNm5
        '
        Me.lblKantenNm5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKantenNm5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKantenNm5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.lblKantenNm5.Location = New System.Drawing.Point(256, 0)
        Me.lblKantenNm5.Name = "lblKantenNm5"
        Me.lblKantenNm5.Size = New System.Drawing.Size(64, 24)
        Me.lblKantenNm5.TabIndex = 114
        Me.lblKantenNm5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKantenNm4
        '
        Me.lblKantenNm4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKantenNm4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKantenNm4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.lblKantenNm4.Location = New System.Drawing.Point(192, 0)
        Me.lblKantenNm4.Name = "lblKantenNm4"
        Me.lblKantenNm4.Size = New System.Drawing.Size(64, 24)
        Me.lblKantenNm4.TabIndex = 114
        Me.lblKantenNm4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTokuten3
        '
        Me.lblTokuten3.BackColor = System.Drawing.SystemColors.Window
        Me.lblTokuten3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokuten3.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTokuten3.Location = New System.Drawing.Point(128, 23)
        Me.lblTokuten3.Name = "lblTokuten3"
        Me.lblTokuten3.Size = New System.Drawing.Size(64, 44)
        Me.lblTokuten3.TabIndex = 113
        Me.lblTokuten3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTokuten2
        '
        Me.lblTokuten2.BackColor = System.Drawing.SystemColors.Window
        Me.lblTokuten2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokuten2.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTokuten2.Location = New System.Drawing.Point(64, 23)
        Me.lblTokuten2.Name = "lblTokuten2"
        Me.lblTokuten2.Size = New System.Drawing.Size(64, 44)
        Me.lblTokuten2.TabIndex = 112
        Me.lblTokuten2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTokuten1
        '
        Me.lblTokuten1.BackColor = System.Drawing.SystemColors.Window
        Me.lblTokuten1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokuten1.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTokuten1.Location = New System.Drawing.Point(0, 23)
        Me.lblTokuten1.Name = "lblTokuten1"
        Me.lblTokuten1.Size = New System.Drawing.Size(64, 44)
        Me.lblTokuten1.TabIndex = 111
        Me.lblTokuten1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKantenNm3
        '
        Me.lblKantenNm3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKantenNm3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKantenNm3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.lblKantenNm3.Location = New System.Drawing.Point(128, 0)
        Me.lblKantenNm3.Name = "lblKantenNm3"
        Me.lblKantenNm3.Size = New System.Drawing.Size(64, 24)
        Me.lblKantenNm3.TabIndex = 110
        Me.lblKantenNm3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKantenNm2
        '
        Me.lblKantenNm2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKantenNm2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKantenNm2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.lblKantenNm2.Location = New System.Drawing.Point(64, 0)
        Me.lblKantenNm2.Name = "lblKantenNm2"
        Me.lblKantenNm2.Size = New System.Drawing.Size(64, 24)
        Me.lblKantenNm2.TabIndex = 109
        Me.lblKantenNm2.Text = "ああああ"
        Me.lblKantenNm2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSpace2
        '
        Me.btnSpace2.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.btnSpace2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.btnSpace2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.btnSpace2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSpace2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSpace2.ForeColor = System.Drawing.Color.White
        Me.btnSpace2.Location = New System.Drawing.Point(333, 361)
        Me.btnSpace2.Name = "btnSpace2"
        Me.btnSpace2.Size = New System.Drawing.Size(58, 54)
        Me.btnSpace2.TabIndex = 139
        Me.btnSpace2.Text = "空白"
        Me.btnSpace2.UseVisualStyleBackColor = False
        Me.btnSpace2.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.ImageName = "閉じる"
        Me.btnClose.Location = New System.Drawing.Point(186, 16)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        Me.btnClose.TabIndex = 106
        '
        'pnlBottom
        '
        Me.pnlBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Location = New System.Drawing.Point(4, 718)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(447, 62)
        Me.pnlBottom.TabIndex = 127
        '
        'ComTenkey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(455, 784)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnB)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTenkey)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.btnC)
        Me.Controls.Add(Me.btnA)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "タイトルアイコン_マウス用テンキー"
        Me.Name = "ComTenkey"
        Me.Tag = ""
        Me.Text = "マウス用テンキー"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.桃色
        Me.TitleString = "マウス用テンキー"
        Me.pnlTenkey.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlTensu.ResumeLayout(False)
        Me.pnlHyoka.ResumeLayout(False)
        Me.pnlKanten.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
