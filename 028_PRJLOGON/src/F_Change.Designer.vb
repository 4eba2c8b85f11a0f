<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Change
    Inherits ComControl.ComHimaSubFormA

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
        Dim Label6 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Change))
        Me.cmbSecret = New ComControl.ComClassicComboBox()
        Me.chkPass = New ComControl.ComCheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblPass1 = New System.Windows.Forms.Label()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComCheckBox_Showpassword = New ComControl.ComCheckBox()
        Me.txtPass2 = New ComControl.ComEditEx()
        Me.txtPass1 = New ComControl.ComEditEx()
        Me.ComHimaSubPanel2 = New ComControl.ComHimaSubPanel()
        Me.txtAnswer = New ComControl.ComEditEx()
        Label6 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.ComHimaSubPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 357)
        Me.pnlBottom.Size = New System.Drawing.Size(397, 63)
        Me.pnlBottom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(66, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(219, 16)
        '
        'Label6
        '
        Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Label6.Location = New System.Drawing.Point(26, 93)
        Label6.Name = "Label4"
        Label6.Size = New System.Drawing.Size(146, 22)
        Label6.TabIndex = 4
        Label6.Text = "秘密の質問の答え"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label5.Location = New System.Drawing.Point(229, 119)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(149, 22)
        Label5.TabIndex = 5
        Label5.Text = "全角１０文字以内"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Label2.Location = New System.Drawing.Point(25, 39)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(131, 22)
        Label2.TabIndex = 7
        Label2.Text = "秘密の質問"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSecret
        '
        Me.cmbSecret.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecret.DropDownWidth = 240
        Me.cmbSecret.FirstBrank = False
        Me.cmbSecret.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSecret.IntegralHeight = False
        Me.cmbSecret.ItemHeight = 15
        Me.cmbSecret.Location = New System.Drawing.Point(25, 65)
        Me.cmbSecret.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbSecret.Name = "cmbSecret"
        Me.cmbSecret.Size = New System.Drawing.Size(279, 23)
        Me.cmbSecret.TabIndex = 4
        Me.cmbSecret.Value = ""
        '
        'chkPass
        '
        Me.chkPass.AutoSize = True
        Me.chkPass.Location = New System.Drawing.Point(25, 118)
        Me.chkPass.Name = "chkPass"
        Me.chkPass.Size = New System.Drawing.Size(15, 14)
        Me.chkPass.TabIndex = 3
        Me.chkPass.TabStop = False
        Me.chkPass.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(53, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(243, 22)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "パスワードは設定しません"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(133, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(243, 22)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "もう一度入力してください"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPass1
        '
        Me.lblPass1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPass1.Location = New System.Drawing.Point(133, 36)
        Me.lblPass1.Name = "lblPass1"
        Me.lblPass1.Size = New System.Drawing.Size(243, 22)
        Me.lblPass1.TabIndex = 10
        Me.lblPass1.Text = "半角英数字4～10文字"
        Me.lblPass1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ComHimaSubPanel1.Controls.Add(Me.Label1)
        Me.ComHimaSubPanel1.Controls.Add(Me.ComCheckBox_Showpassword)
        Me.ComHimaSubPanel1.Controls.Add(Me.txtPass2)
        Me.ComHimaSubPanel1.Controls.Add(Me.txtPass1)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label9)
        Me.ComHimaSubPanel1.Controls.Add(Me.lblPass1)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label8)
        Me.ComHimaSubPanel1.Controls.Add(Me.chkPass)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(13, 40)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(378, 148)
        Me.ComHimaSubPanel1.TabIndex = 0
        Me.ComHimaSubPanel1.Title = "新しいパスワード"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(81, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 22)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "パスワードを表示する"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComCheckBox_Showpassword
        '
        Me.ComCheckBox_Showpassword.AutoSize = True
        Me.ComCheckBox_Showpassword.Location = New System.Drawing.Point(53, 94)
        Me.ComCheckBox_Showpassword.Name = "ComCheckBox_Showpassword"
        Me.ComCheckBox_Showpassword.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox_Showpassword.TabIndex = 14
        Me.ComCheckBox_Showpassword.TabStop = False
        Me.ComCheckBox_Showpassword.UseVisualStyleBackColor = True
        '
        'txtPass2
        '
        Me.txtPass2.BackColor = System.Drawing.Color.White
        Me.txtPass2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPass2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.txtPass2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPass2.Location = New System.Drawing.Point(21, 64)
        Me.txtPass2.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.txtPass2.MaxLength = 10
        Me.txtPass2.MultiLine = False
        Me.txtPass2.Name = "txtPass2"
        Me.txtPass2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass2.Size = New System.Drawing.Size(103, 22)
        Me.txtPass2.TabIndex = 1
        '
        'txtPass1
        '
        Me.txtPass1.BackColor = System.Drawing.Color.White
        Me.txtPass1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPass1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.txtPass1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPass1.Location = New System.Drawing.Point(21, 36)
        Me.txtPass1.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.txtPass1.MaxLength = 10
        Me.txtPass1.MultiLine = False
        Me.txtPass1.Name = "txtPass1"
        Me.txtPass1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass1.Size = New System.Drawing.Size(103, 22)
        Me.txtPass1.TabIndex = 0
        '
        'ComHimaSubPanel2
        '
        Me.ComHimaSubPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ComHimaSubPanel2.Controls.Add(Me.txtAnswer)
        Me.ComHimaSubPanel2.Controls.Add(Me.cmbSecret)
        Me.ComHimaSubPanel2.Controls.Add(Label2)
        Me.ComHimaSubPanel2.Controls.Add(Label5)
        Me.ComHimaSubPanel2.Controls.Add(Label6)
        Me.ComHimaSubPanel2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel2.Location = New System.Drawing.Point(12, 194)
        Me.ComHimaSubPanel2.Name = "ComHimaSubPanel2"
        Me.ComHimaSubPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel2.Size = New System.Drawing.Size(379, 157)
        Me.ComHimaSubPanel2.TabIndex = 1
        Me.ComHimaSubPanel2.Title = "秘密の質問"
        '
        'txtAnswer
        '
        Me.txtAnswer.BackColor = System.Drawing.Color.White
        Me.txtAnswer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnswer.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.txtAnswer.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAnswer.Location = New System.Drawing.Point(26, 119)
        Me.txtAnswer.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.txtAnswer.MaxLength = 10
        Me.txtAnswer.MultiLine = False
        Me.txtAnswer.Name = "txtAnswer"
        Me.txtAnswer.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAnswer.Size = New System.Drawing.Size(196, 26)
        Me.txtAnswer.TabIndex = 5
        '
        'F_Change
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 425)
        Me.ControlBox = False
        Me.Controls.Add(Me.ComHimaSubPanel2)
        Me.Controls.Add(Me.ComHimaSubPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "I_アイコン_先生情報の設定"
        Me.Name = "F_Change"
        Me.Text = "パスワードの変更"
        Me.TitleString = "パスワードの変更"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel1, 0)
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel2, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.ComHimaSubPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPass1 As System.Windows.Forms.Label
    Friend WithEvents chkPass As ComControl.ComCheckBox
    Friend WithEvents cmbSecret As ComControl.ComClassicComboBox
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents ComHimaSubPanel2 As ComControl.ComHimaSubPanel
    Friend WithEvents txtPass1 As ComControl.ComEditEx
    Friend WithEvents txtPass2 As ComControl.ComEditEx
    Friend WithEvents txtAnswer As ComControl.ComEditEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComCheckBox_Showpassword As ComControl.ComCheckBox
End Class
