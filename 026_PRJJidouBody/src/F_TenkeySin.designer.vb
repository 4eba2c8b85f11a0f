<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TenkeySin
    Inherits ComControl.ComHimaSubForm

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
        Me.btnHyokaA = New ComControl.ComButton
        Me.btnHyokaB = New ComControl.ComButton
        Me.btnHyokaC = New ComControl.ComButton
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.btnDecimal = New ComControl.ComButton
        Me.btnNumPad0 = New ComControl.ComButton
        Me.btnEnter = New ComControl.ComButton
        Me.btnEqual = New ComControl.ComButton
        Me.btnNumPad3 = New ComControl.ComButton
        Me.btnNumPad2 = New ComControl.ComButton
        Me.btnNumPad1 = New ComControl.ComButton
        Me.btnDivide = New ComControl.ComButton
        Me.btnMultiply = New ComControl.ComButton
        Me.btnClear = New ComControl.ComButton
        Me.btnBack = New ComControl.ComButton
        Me.btnSubtract = New ComControl.ComButton
        Me.btnNumPad6 = New ComControl.ComButton
        Me.btnNumPad5 = New ComControl.ComButton
        Me.btnNumPad4 = New ComControl.ComButton
        Me.btnAdd = New ComControl.ComButton
        Me.btnNumPad9 = New ComControl.ComButton
        Me.btnNumPad8 = New ComControl.ComButton
        Me.btnNumPad7 = New ComControl.ComButton
        Me.lblDisplay = New System.Windows.Forms.Label
        Me.btnEar2 = New ComControl.ComButton
        Me.btnEar1 = New ComControl.ComButton
        Me.btnHyokaE = New ComControl.ComButton
        Me.btnHyokaD = New ComControl.ComButton
        Me.btnClose = New ComControl.ComHimaButton
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.pnlMain.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHyokaA
        '
        Me.btnHyokaA.BackColor = System.Drawing.Color.White
        Me.btnHyokaA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaA.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaA.ForeColor = System.Drawing.Color.Red
        Me.btnHyokaA.Location = New System.Drawing.Point(12, 12)
        Me.btnHyokaA.Name = "btnHyokaA"
        Me.btnHyokaA.Size = New System.Drawing.Size(59, 50)
        Me.btnHyokaA.TabIndex = 0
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
        Me.btnHyokaB.Location = New System.Drawing.Point(71, 12)
        Me.btnHyokaB.Name = "btnHyokaB"
        Me.btnHyokaB.Size = New System.Drawing.Size(59, 50)
        Me.btnHyokaB.TabIndex = 1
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
        Me.btnHyokaC.Location = New System.Drawing.Point(130, 12)
        Me.btnHyokaC.Name = "btnHyokaC"
        Me.btnHyokaC.Size = New System.Drawing.Size(59, 50)
        Me.btnHyokaC.TabIndex = 2
        Me.btnHyokaC.Text = "C"
        Me.btnHyokaC.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.btnDecimal)
        Me.pnlMain.Controls.Add(Me.btnNumPad0)
        Me.pnlMain.Controls.Add(Me.btnEnter)
        Me.pnlMain.Controls.Add(Me.btnEqual)
        Me.pnlMain.Controls.Add(Me.btnNumPad3)
        Me.pnlMain.Controls.Add(Me.btnNumPad2)
        Me.pnlMain.Controls.Add(Me.btnNumPad1)
        Me.pnlMain.Controls.Add(Me.btnDivide)
        Me.pnlMain.Controls.Add(Me.btnMultiply)
        Me.pnlMain.Controls.Add(Me.btnClear)
        Me.pnlMain.Controls.Add(Me.btnBack)
        Me.pnlMain.Controls.Add(Me.btnSubtract)
        Me.pnlMain.Controls.Add(Me.btnNumPad6)
        Me.pnlMain.Controls.Add(Me.btnNumPad5)
        Me.pnlMain.Controls.Add(Me.btnNumPad4)
        Me.pnlMain.Controls.Add(Me.btnAdd)
        Me.pnlMain.Controls.Add(Me.btnNumPad9)
        Me.pnlMain.Controls.Add(Me.btnNumPad8)
        Me.pnlMain.Controls.Add(Me.btnNumPad7)
        Me.pnlMain.Controls.Add(Me.lblDisplay)
        Me.pnlMain.Controls.Add(Me.btnEar2)
        Me.pnlMain.Controls.Add(Me.btnEar1)
        Me.pnlMain.Controls.Add(Me.btnHyokaE)
        Me.pnlMain.Controls.Add(Me.btnHyokaD)
        Me.pnlMain.Controls.Add(Me.btnHyokaC)
        Me.pnlMain.Controls.Add(Me.btnHyokaB)
        Me.pnlMain.Controls.Add(Me.btnHyokaA)
        Me.pnlMain.Location = New System.Drawing.Point(4, 39)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(320, 373)
        Me.pnlMain.TabIndex = 0
        '
        'btnDecimal
        '
        Me.btnDecimal.BackColor = System.Drawing.Color.White
        Me.btnDecimal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnDecimal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnDecimal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDecimal.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.btnDecimal.ForeColor = System.Drawing.Color.Black
        Me.btnDecimal.Location = New System.Drawing.Point(112, 308)
        Me.btnDecimal.Name = "btnDecimal"
        Me.btnDecimal.Size = New System.Drawing.Size(50, 50)
        Me.btnDecimal.TabIndex = 19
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
        Me.btnNumPad0.Location = New System.Drawing.Point(12, 308)
        Me.btnNumPad0.Name = "btnNumPad0"
        Me.btnNumPad0.Size = New System.Drawing.Size(100, 50)
        Me.btnNumPad0.TabIndex = 18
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
        Me.btnEnter.Location = New System.Drawing.Point(162, 283)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(50, 75)
        Me.btnEnter.TabIndex = 25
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
        Me.btnEqual.Location = New System.Drawing.Point(162, 258)
        Me.btnEqual.Name = "btnEqual"
        Me.btnEqual.Size = New System.Drawing.Size(50, 25)
        Me.btnEqual.TabIndex = 24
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
        Me.btnNumPad3.Location = New System.Drawing.Point(112, 258)
        Me.btnNumPad3.Name = "btnNumPad3"
        Me.btnNumPad3.Size = New System.Drawing.Size(50, 50)
        Me.btnNumPad3.TabIndex = 17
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
        Me.btnNumPad2.Location = New System.Drawing.Point(62, 258)
        Me.btnNumPad2.Name = "btnNumPad2"
        Me.btnNumPad2.Size = New System.Drawing.Size(50, 50)
        Me.btnNumPad2.TabIndex = 16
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
        Me.btnNumPad1.Location = New System.Drawing.Point(12, 258)
        Me.btnNumPad1.Name = "btnNumPad1"
        Me.btnNumPad1.Size = New System.Drawing.Size(50, 50)
        Me.btnNumPad1.TabIndex = 15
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
        Me.btnDivide.Location = New System.Drawing.Point(162, 233)
        Me.btnDivide.Name = "btnDivide"
        Me.btnDivide.Size = New System.Drawing.Size(50, 25)
        Me.btnDivide.TabIndex = 23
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
        Me.btnMultiply.Location = New System.Drawing.Point(162, 208)
        Me.btnMultiply.Name = "btnMultiply"
        Me.btnMultiply.Size = New System.Drawing.Size(50, 25)
        Me.btnMultiply.TabIndex = 22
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
        Me.btnClear.Location = New System.Drawing.Point(162, 127)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(50, 25)
        Me.btnClear.TabIndex = 8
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
        Me.btnBack.Location = New System.Drawing.Point(112, 127)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(50, 25)
        Me.btnBack.TabIndex = 7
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
        Me.btnSubtract.Location = New System.Drawing.Point(162, 183)
        Me.btnSubtract.Name = "btnSubtract"
        Me.btnSubtract.Size = New System.Drawing.Size(50, 25)
        Me.btnSubtract.TabIndex = 21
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
        Me.btnNumPad6.Location = New System.Drawing.Point(112, 208)
        Me.btnNumPad6.Name = "btnNumPad6"
        Me.btnNumPad6.Size = New System.Drawing.Size(50, 50)
        Me.btnNumPad6.TabIndex = 14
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
        Me.btnNumPad5.Location = New System.Drawing.Point(62, 208)
        Me.btnNumPad5.Name = "btnNumPad5"
        Me.btnNumPad5.Size = New System.Drawing.Size(50, 50)
        Me.btnNumPad5.TabIndex = 13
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
        Me.btnNumPad4.Location = New System.Drawing.Point(12, 208)
        Me.btnNumPad4.Name = "btnNumPad4"
        Me.btnNumPad4.Size = New System.Drawing.Size(50, 50)
        Me.btnNumPad4.TabIndex = 12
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
        Me.btnAdd.Location = New System.Drawing.Point(162, 158)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(50, 25)
        Me.btnAdd.TabIndex = 20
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
        Me.btnNumPad9.Location = New System.Drawing.Point(112, 158)
        Me.btnNumPad9.Name = "btnNumPad9"
        Me.btnNumPad9.Size = New System.Drawing.Size(50, 50)
        Me.btnNumPad9.TabIndex = 11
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
        Me.btnNumPad8.Location = New System.Drawing.Point(62, 158)
        Me.btnNumPad8.Name = "btnNumPad8"
        Me.btnNumPad8.Size = New System.Drawing.Size(50, 50)
        Me.btnNumPad8.TabIndex = 10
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
        Me.btnNumPad7.Location = New System.Drawing.Point(12, 158)
        Me.btnNumPad7.Name = "btnNumPad7"
        Me.btnNumPad7.Size = New System.Drawing.Size(50, 50)
        Me.btnNumPad7.TabIndex = 9
        Me.btnNumPad7.Text = "7"
        Me.btnNumPad7.UseVisualStyleBackColor = False
        '
        'lblDisplay
        '
        Me.lblDisplay.BackColor = System.Drawing.Color.Azure
        Me.lblDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDisplay.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDisplay.Location = New System.Drawing.Point(12, 127)
        Me.lblDisplay.Name = "lblDisplay"
        Me.lblDisplay.Size = New System.Drawing.Size(95, 25)
        Me.lblDisplay.TabIndex = 152
        Me.lblDisplay.Text = "1234567"
        Me.lblDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnEar2
        '
        Me.btnEar2.BackColor = System.Drawing.Color.White
        Me.btnEar2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnEar2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnEar2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEar2.Font = New System.Drawing.Font("ＭＳ ゴシック", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEar2.ForeColor = System.Drawing.Color.Black
        Me.btnEar2.Location = New System.Drawing.Point(160, 62)
        Me.btnEar2.Name = "btnEar2"
        Me.btnEar2.Size = New System.Drawing.Size(147, 50)
        Me.btnEar2.TabIndex = 6
        Me.btnEar2.Text = "△"
        Me.btnEar2.UseVisualStyleBackColor = False
        '
        'btnEar1
        '
        Me.btnEar1.BackColor = System.Drawing.Color.White
        Me.btnEar1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnEar1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnEar1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEar1.Font = New System.Drawing.Font("ＭＳ ゴシック", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEar1.ForeColor = System.Drawing.Color.Black
        Me.btnEar1.Location = New System.Drawing.Point(12, 62)
        Me.btnEar1.Name = "btnEar1"
        Me.btnEar1.Size = New System.Drawing.Size(147, 50)
        Me.btnEar1.TabIndex = 5
        Me.btnEar1.Text = "○"
        Me.btnEar1.UseVisualStyleBackColor = False
        '
        'btnHyokaE
        '
        Me.btnHyokaE.BackColor = System.Drawing.Color.White
        Me.btnHyokaE.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaE.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaE.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnHyokaE.Location = New System.Drawing.Point(248, 12)
        Me.btnHyokaE.Name = "btnHyokaE"
        Me.btnHyokaE.Size = New System.Drawing.Size(59, 50)
        Me.btnHyokaE.TabIndex = 4
        Me.btnHyokaE.Text = "E"
        Me.btnHyokaE.UseVisualStyleBackColor = False
        '
        'btnHyokaD
        '
        Me.btnHyokaD.BackColor = System.Drawing.Color.White
        Me.btnHyokaD.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaD.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaD.ForeColor = System.Drawing.Color.Tan
        Me.btnHyokaD.Location = New System.Drawing.Point(189, 12)
        Me.btnHyokaD.Name = "btnHyokaD"
        Me.btnHyokaD.Size = New System.Drawing.Size(59, 50)
        Me.btnHyokaD.TabIndex = 3
        Me.btnHyokaD.Text = "D"
        Me.btnHyokaD.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.ImageName = "閉じる"
        Me.btnClose.Location = New System.Drawing.Point(115, 16)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        Me.btnClose.TabIndex = 106
        '
        'pnlBottom
        '
        Me.pnlBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Location = New System.Drawing.Point(4, 417)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(320, 62)
        Me.pnlBottom.TabIndex = 1
        '
        'F_TenkeySin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(328, 483)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlMain)
        Me.IconImage = "タイトルアイコン_マウス用テンキー"
        Me.Name = "F_TenkeySin"
        Me.Tag = ""
        Me.Text = "マウス用テンキー"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.黄色
        Me.TitleString = "マウス用テンキー"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHyokaA As ComControl.ComButton
    Friend WithEvents btnHyokaB As ComControl.ComButton
    Friend WithEvents btnHyokaC As ComControl.ComButton
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnClose As ComControl.ComHimaButton
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnDecimal As ComControl.ComButton
    Friend WithEvents btnNumPad0 As ComControl.ComButton
    Friend WithEvents btnEnter As ComControl.ComButton
    Friend WithEvents btnEqual As ComControl.ComButton
    Friend WithEvents btnNumPad3 As ComControl.ComButton
    Friend WithEvents btnNumPad2 As ComControl.ComButton
    Friend WithEvents btnNumPad1 As ComControl.ComButton
    Friend WithEvents btnDivide As ComControl.ComButton
    Friend WithEvents btnMultiply As ComControl.ComButton
    Friend WithEvents btnClear As ComControl.ComButton
    Friend WithEvents btnBack As ComControl.ComButton
    Friend WithEvents btnSubtract As ComControl.ComButton
    Friend WithEvents btnNumPad6 As ComControl.ComButton
    Friend WithEvents btnNumPad5 As ComControl.ComButton
    Friend WithEvents btnNumPad4 As ComControl.ComButton
    Friend WithEvents btnAdd As ComControl.ComButton
    Friend WithEvents btnNumPad9 As ComControl.ComButton
    Friend WithEvents btnNumPad8 As ComControl.ComButton
    Friend WithEvents btnNumPad7 As ComControl.ComButton
    Friend WithEvents lblDisplay As System.Windows.Forms.Label
    Friend WithEvents btnEar2 As ComControl.ComButton
    Friend WithEvents btnEar1 As ComControl.ComButton
    Friend WithEvents btnHyokaE As ComControl.ComButton
    Friend WithEvents btnHyokaD As ComControl.ComButton
End Class
