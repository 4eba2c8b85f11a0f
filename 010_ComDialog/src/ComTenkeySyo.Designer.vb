<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComTenkeySyo
    Inherits ComControl.ComHimaSubForm

    'Form は dispose をオーバーライドして、コンポーネント一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComTenkeySyo))
        Me.btnClear = New ComControl.ComButton()
        Me.btnKetsu = New ComControl.ComButton()
        Me.btn3 = New ComControl.ComButton()
        Me.btn2 = New ComControl.ComButton()
        Me.btn1 = New ComControl.ComButton()
        Me.btn6 = New ComControl.ComButton()
        Me.btn5 = New ComControl.ComButton()
        Me.btn4 = New ComControl.ComButton()
        Me.btn9 = New ComControl.ComButton()
        Me.btn8 = New ComControl.ComButton()
        Me.btn7 = New ComControl.ComButton()
        Me.btnAllC = New ComControl.ComButton()
        Me.btnAllA = New ComControl.ComButton()
        Me.btnB = New ComControl.ComButton()
        Me.btnC = New ComControl.ComButton()
        Me.btnA = New ComControl.ComButton()
        Me.btnNxtJido = New ComControl.ComButton()
        Me.btnPreJido = New ComControl.ComButton()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnClose = New ComControl.ComHimaButton()
        Me.btnHyokaC = New ComControl.ComButton()
        Me.btnHyokaB = New ComControl.ComButton()
        Me.btnHyokaA = New ComControl.ComButton()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.White
        Me.btnClear.CausesValidation = False
        Me.btnClear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!)
        Me.btnClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClear.Location = New System.Drawing.Point(116, 340)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(96, 38)
        Me.btnClear.TabIndex = 17
        Me.btnClear.Text = "全クリア"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnKetsu
        '
        Me.btnKetsu.BackColor = System.Drawing.Color.White
        Me.btnKetsu.CausesValidation = False
        Me.btnKetsu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnKetsu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnKetsu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!)
        Me.btnKetsu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnKetsu.Location = New System.Drawing.Point(16, 340)
        Me.btnKetsu.Name = "btnKetsu"
        Me.btnKetsu.Size = New System.Drawing.Size(96, 38)
        Me.btnKetsu.TabIndex = 16
        Me.btnKetsu.Text = "欠席"
        Me.btnKetsu.UseVisualStyleBackColor = False
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.Color.White
        Me.btn3.CausesValidation = False
        Me.btn3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btn3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn3.Location = New System.Drawing.Point(148, 299)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(64, 38)
        Me.btn3.TabIndex = 15
        Me.btn3.Tag = "3"
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = False
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.White
        Me.btn2.CausesValidation = False
        Me.btn2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn2.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btn2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn2.Location = New System.Drawing.Point(82, 299)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(64, 38)
        Me.btn2.TabIndex = 14
        Me.btn2.Tag = "2"
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = False
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.Color.White
        Me.btn1.CausesValidation = False
        Me.btn1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn1.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btn1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn1.Location = New System.Drawing.Point(16, 299)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(64, 38)
        Me.btn1.TabIndex = 13
        Me.btn1.Tag = "1"
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = False
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.Color.White
        Me.btn6.CausesValidation = False
        Me.btn6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn6.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btn6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn6.Location = New System.Drawing.Point(148, 258)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(64, 38)
        Me.btn6.TabIndex = 12
        Me.btn6.Tag = "6"
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = False
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.Color.White
        Me.btn5.CausesValidation = False
        Me.btn5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn5.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btn5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn5.Location = New System.Drawing.Point(82, 258)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(64, 38)
        Me.btn5.TabIndex = 11
        Me.btn5.Tag = "5"
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = False
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.Color.White
        Me.btn4.CausesValidation = False
        Me.btn4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn4.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btn4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn4.Location = New System.Drawing.Point(16, 258)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(64, 38)
        Me.btn4.TabIndex = 10
        Me.btn4.Tag = "4"
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = False
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.Color.White
        Me.btn9.CausesValidation = False
        Me.btn9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn9.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btn9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn9.Location = New System.Drawing.Point(148, 217)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(64, 38)
        Me.btn9.TabIndex = 9
        Me.btn9.Tag = "9"
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = False
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.Color.White
        Me.btn8.CausesValidation = False
        Me.btn8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn8.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btn8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn8.Location = New System.Drawing.Point(82, 217)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(64, 38)
        Me.btn8.TabIndex = 8
        Me.btn8.Tag = "8"
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = False
        '
        'btn7
        '
        Me.btn7.BackColor = System.Drawing.Color.White
        Me.btn7.CausesValidation = False
        Me.btn7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btn7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btn7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn7.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btn7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn7.Location = New System.Drawing.Point(16, 217)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(64, 38)
        Me.btn7.TabIndex = 7
        Me.btn7.Tag = "7"
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = False
        '
        'btnAllC
        '
        Me.btnAllC.BackColor = System.Drawing.Color.White
        Me.btnAllC.CausesValidation = False
        Me.btnAllC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnAllC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnAllC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllC.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!)
        Me.btnAllC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAllC.Location = New System.Drawing.Point(116, 176)
        Me.btnAllC.Name = "btnAllC"
        Me.btnAllC.Size = New System.Drawing.Size(96, 38)
        Me.btnAllC.TabIndex = 6
        Me.btnAllC.Text = "全て×"
        Me.btnAllC.UseVisualStyleBackColor = False
        '
        'btnAllA
        '
        Me.btnAllA.BackColor = System.Drawing.Color.White
        Me.btnAllA.CausesValidation = False
        Me.btnAllA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnAllA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnAllA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllA.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!)
        Me.btnAllA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAllA.Location = New System.Drawing.Point(16, 176)
        Me.btnAllA.Name = "btnAllA"
        Me.btnAllA.Size = New System.Drawing.Size(96, 38)
        Me.btnAllA.TabIndex = 5
        Me.btnAllA.Text = "全て○"
        Me.btnAllA.UseVisualStyleBackColor = False
        '
        'btnB
        '
        Me.btnB.BackColor = System.Drawing.Color.White
        Me.btnB.CausesValidation = False
        Me.btnB.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnB.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!)
        Me.btnB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnB.Location = New System.Drawing.Point(148, 79)
        Me.btnB.Name = "btnB"
        Me.btnB.Size = New System.Drawing.Size(64, 45)
        Me.btnB.TabIndex = 4
        Me.btnB.Tag = "△"
        Me.btnB.Text = "△"
        Me.btnB.UseVisualStyleBackColor = False
        '
        'btnC
        '
        Me.btnC.BackColor = System.Drawing.Color.White
        Me.btnC.CausesValidation = False
        Me.btnC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnC.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!)
        Me.btnC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC.Location = New System.Drawing.Point(82, 79)
        Me.btnC.Name = "btnC"
        Me.btnC.Size = New System.Drawing.Size(64, 45)
        Me.btnC.TabIndex = 3
        Me.btnC.Tag = "×"
        Me.btnC.Text = "×"
        Me.btnC.UseVisualStyleBackColor = False
        '
        'btnA
        '
        Me.btnA.BackColor = System.Drawing.Color.White
        Me.btnA.CausesValidation = False
        Me.btnA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnA.Font = New System.Drawing.Font("ＭＳ ゴシック", 13.0!)
        Me.btnA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnA.Location = New System.Drawing.Point(16, 79)
        Me.btnA.Name = "btnA"
        Me.btnA.Size = New System.Drawing.Size(64, 45)
        Me.btnA.TabIndex = 2
        Me.btnA.Tag = "○"
        Me.btnA.Text = "○"
        Me.btnA.UseVisualStyleBackColor = False
        '
        'btnNxtJido
        '
        Me.btnNxtJido.BackColor = System.Drawing.Color.White
        Me.btnNxtJido.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnNxtJido.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnNxtJido.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNxtJido.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!)
        Me.btnNxtJido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNxtJido.Location = New System.Drawing.Point(116, 49)
        Me.btnNxtJido.Name = "btnNxtJido"
        Me.btnNxtJido.Size = New System.Drawing.Size(96, 27)
        Me.btnNxtJido.TabIndex = 1
        Me.btnNxtJido.Text = "次の児童へ"
        Me.btnNxtJido.UseVisualStyleBackColor = False
        '
        'btnPreJido
        '
        Me.btnPreJido.BackColor = System.Drawing.Color.White
        Me.btnPreJido.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnPreJido.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnPreJido.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreJido.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.5!)
        Me.btnPreJido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPreJido.Location = New System.Drawing.Point(16, 49)
        Me.btnPreJido.Name = "btnPreJido"
        Me.btnPreJido.Size = New System.Drawing.Size(96, 27)
        Me.btnPreJido.TabIndex = 0
        Me.btnPreJido.Text = "前の児童へ"
        Me.btnPreJido.UseVisualStyleBackColor = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Location = New System.Drawing.Point(4, 389)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(218, 46)
        Me.pnlBottom.TabIndex = 128
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.ImageName = "閉じる"
        Me.btnClose.Location = New System.Drawing.Point(63, 7)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        Me.btnClose.TabIndex = 106
        '
        'btnHyokaC
        '
        Me.btnHyokaC.BackColor = System.Drawing.Color.White
        Me.btnHyokaC.CausesValidation = False
        Me.btnHyokaC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaC.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHyokaC.Location = New System.Drawing.Point(148, 127)
        Me.btnHyokaC.Name = "btnHyokaC"
        Me.btnHyokaC.Size = New System.Drawing.Size(64, 45)
        Me.btnHyokaC.TabIndex = 4
        Me.btnHyokaC.Tag = "C"
        Me.btnHyokaC.Text = "Ｃ"
        Me.btnHyokaC.UseVisualStyleBackColor = False
        '
        'btnHyokaB
        '
        Me.btnHyokaB.BackColor = System.Drawing.Color.White
        Me.btnHyokaB.CausesValidation = False
        Me.btnHyokaB.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaB.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaB.ForeColor = System.Drawing.Color.Green
        Me.btnHyokaB.Location = New System.Drawing.Point(82, 127)
        Me.btnHyokaB.Name = "btnHyokaB"
        Me.btnHyokaB.Size = New System.Drawing.Size(64, 45)
        Me.btnHyokaB.TabIndex = 3
        Me.btnHyokaB.Tag = "B"
        Me.btnHyokaB.Text = "Ｂ"
        Me.btnHyokaB.UseVisualStyleBackColor = False
        '
        'btnHyokaA
        '
        Me.btnHyokaA.BackColor = System.Drawing.Color.White
        Me.btnHyokaA.CausesValidation = False
        Me.btnHyokaA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaA.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaA.ForeColor = System.Drawing.Color.Red
        Me.btnHyokaA.Location = New System.Drawing.Point(16, 127)
        Me.btnHyokaA.Name = "btnHyokaA"
        Me.btnHyokaA.Size = New System.Drawing.Size(64, 45)
        Me.btnHyokaA.TabIndex = 2
        Me.btnHyokaA.Tag = "A"
        Me.btnHyokaA.Text = "Ａ"
        Me.btnHyokaA.UseVisualStyleBackColor = False
        '
        'ComTenkeySyo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(225, 439)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnKetsu)
        Me.Controls.Add(Me.btnPreJido)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btnNxtJido)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btnHyokaA)
        Me.Controls.Add(Me.btnA)
        Me.Controls.Add(Me.btn1)
        Me.Controls.Add(Me.btnHyokaB)
        Me.Controls.Add(Me.btnC)
        Me.Controls.Add(Me.btnHyokaC)
        Me.Controls.Add(Me.btn6)
        Me.Controls.Add(Me.btnB)
        Me.Controls.Add(Me.btn5)
        Me.Controls.Add(Me.btnAllA)
        Me.Controls.Add(Me.btn4)
        Me.Controls.Add(Me.btnAllC)
        Me.Controls.Add(Me.btn9)
        Me.Controls.Add(Me.btn7)
        Me.Controls.Add(Me.btn8)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "タイトルアイコン_マウス用テンキー"
        Me.Name = "ComTenkeySyo"
        Me.Text = "マウス用テンキー"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.タイトル画像なし
        Me.TitleString = "マウス用テンキー"
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClear As ComControl.ComButton
    Friend WithEvents btnKetsu As ComControl.ComButton
    Friend WithEvents btn3 As ComControl.ComButton
    Friend WithEvents btn2 As ComControl.ComButton
    Friend WithEvents btn1 As ComControl.ComButton
    Friend WithEvents btn6 As ComControl.ComButton
    Friend WithEvents btn5 As ComControl.ComButton
    Friend WithEvents btn4 As ComControl.ComButton
    Friend WithEvents btn9 As ComControl.ComButton
    Friend WithEvents btn8 As ComControl.ComButton
    Friend WithEvents btn7 As ComControl.ComButton
    Friend WithEvents btnAllC As ComControl.ComButton
    Friend WithEvents btnAllA As ComControl.ComButton
    Friend WithEvents btnB As ComControl.ComButton
    Friend WithEvents btnC As ComControl.ComButton
    Friend WithEvents btnA As ComControl.ComButton
    Friend WithEvents btnNxtJido As ComControl.ComButton
    Friend WithEvents btnPreJido As ComControl.ComButton
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnClose As ComControl.ComHimaButton
    Friend WithEvents btnHyokaC As ComControl.ComButton
    Friend WithEvents btnHyokaB As ComControl.ComButton
    Friend WithEvents btnHyokaA As ComControl.ComButton
End Class
