<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Login
    Inherits ComControl.ComHimaForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Login))
        Me.btnMimamori = New ComControl.ComHimaButton
        Me.ComHimaPicture1 = New ComControl.ComHimaPicture
        Me.ComHimaPicture2 = New ComControl.ComHimaPicture
        Me.btnTeacher = New ComControl.ComHimaSensei
        Me.btnLogin = New ComControl.ComHimaButton
        Me.picIcon = New ComControl.ComHimaPicture
        Me.btnSensei = New ComControl.ComHimaButton
        Me.btnClose = New ComControl.ComHimaButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPassword = New ComControl.ComHimaEdit
        Me.btnSetup = New ComControl.ComHimaButton
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblSpecial = New ComControl.ComHimaLabel
        Me.ComHimaCheckBox1_ShowPassword = New ComControl.ComHimaCheckBox
        Me.ComHimaLabel1 = New ComControl.ComHimaLabel
        CType(Me.ComHimaPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComHimaPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnMimamori
        '
        Me.btnMimamori.BackColor = System.Drawing.Color.Transparent
        Me.btnMimamori.ImageName = "いいとこみつけ参加"
        Me.btnMimamori.Location = New System.Drawing.Point(122, 383)
        Me.btnMimamori.Name = "btnMimamori"
        Me.btnMimamori.Size = New System.Drawing.Size(135, 43)
        Me.btnMimamori.TabIndex = 0
        '
        'ComHimaPicture1
        '
        Me.ComHimaPicture1.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPicture1.BackgroundImage = CType(resources.GetObject("ComHimaPicture1.BackgroundImage"), System.Drawing.Image)
        Me.ComHimaPicture1.FontSize = 9.0!
        Me.ComHimaPicture1.ImageName = "みまもりノート背景"
        Me.ComHimaPicture1.Location = New System.Drawing.Point(49, 139)
        Me.ComHimaPicture1.Name = "ComHimaPicture1"
        Me.ComHimaPicture1.Size = New System.Drawing.Size(283, 315)
        Me.ComHimaPicture1.TabIndex = 8
        Me.ComHimaPicture1.TabStop = False
        '
        'ComHimaPicture2
        '
        Me.ComHimaPicture2.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPicture2.BackgroundImage = CType(resources.GetObject("ComHimaPicture2.BackgroundImage"), System.Drawing.Image)
        Me.ComHimaPicture2.FontSize = 9.0!
        Me.ComHimaPicture2.ImageName = "掲示板背景"
        Me.ComHimaPicture2.Location = New System.Drawing.Point(387, 87)
        Me.ComHimaPicture2.Name = "ComHimaPicture2"
        Me.ComHimaPicture2.Size = New System.Drawing.Size(714, 514)
        Me.ComHimaPicture2.TabIndex = 9
        Me.ComHimaPicture2.TabStop = False
        '
        'btnTeacher
        '
        Me.btnTeacher.BackColor = System.Drawing.Color.Transparent
        Me.btnTeacher.Caption = "先生の名前を選択してください"
        Me.btnTeacher.CaptionPosition = -30
        Me.btnTeacher.ClassFont = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTeacher.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTeacher.ForeColor = System.Drawing.Color.DarkGray
        Me.btnTeacher.ImageName = "ログイン先生選択A"
        Me.btnTeacher.Location = New System.Drawing.Point(551, 315)
        Me.btnTeacher.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.btnTeacher.MoveType = ComControl.ComHimaButton.遷移タイプ.下
        Me.btnTeacher.Name = "btnTeacher"
        Me.btnTeacher.SenseiFont = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTeacher.Size = New System.Drawing.Size(395, 57)
        Me.btnTeacher.TabIndex = 1
        '
        'btnLogin
        '
        Me.btnLogin.BackColor = System.Drawing.Color.Transparent
        Me.btnLogin.Enabled = False
        Me.btnLogin.ImageName = "ログイン"
        Me.btnLogin.Location = New System.Drawing.Point(659, 512)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(185, 57)
        Me.btnLogin.TabIndex = 3
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.BackgroundImage = CType(resources.GetObject("picIcon.BackgroundImage"), System.Drawing.Image)
        Me.picIcon.FontSize = 9.0!
        Me.picIcon.FrameImage = "I_アバター枠_ログイン"
        Me.picIcon.FrameSize = 5
        Me.picIcon.ImageName = "I_アバターデフォルト"
        Me.picIcon.Location = New System.Drawing.Point(666, 140)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(160, 160)
        Me.picIcon.TabIndex = 0
        Me.picIcon.TabStop = False
        Me.picIcon.イメージ固定 = False
        '
        'btnSensei
        '
        Me.btnSensei.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei.ImageName = "先生登録"
        Me.btnSensei.Location = New System.Drawing.Point(641, 608)
        Me.btnSensei.Name = "btnSensei"
        Me.btnSensei.Size = New System.Drawing.Size(221, 43)
        Me.btnSensei.TabIndex = 5
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.ImageName = "ひまわり先生終了"
        Me.btnClose.Location = New System.Drawing.Point(925, 14)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(203, 33)
        Me.btnClose.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkGray
        Me.Label1.Location = New System.Drawing.Point(103, 286)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(178, 20)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "みんなでコメントしましょう"
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.Color.Transparent
        Me.txtPassword.Caption = "パスワードを入力してください"
        Me.txtPassword.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPassword.ForeColor = System.Drawing.Color.DarkGray
        Me.txtPassword.ImageName = "パスワード入力"
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(552, 391)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(7, 8, 7, 8)
        Me.txtPassword.MaxLength = 32767
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.Size = New System.Drawing.Size(394, 57)
        Me.txtPassword.TabIndex = 2
        Me.txtPassword.TextValue = ""
        '
        'btnSetup
        '
        Me.btnSetup.BackColor = System.Drawing.Color.Transparent
        Me.btnSetup.ImageName = "ひまわり先生の設定"
        Me.btnSetup.Location = New System.Drawing.Point(389, 9)
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Size = New System.Drawing.Size(171, 33)
        Me.btnSetup.TabIndex = 13
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVersion.Location = New System.Drawing.Point(251, 17)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(57, 18)
        Me.lblVersion.TabIndex = 14
        Me.lblVersion.Text = "Ver1.00"
        '
        'lblSpecial
        '
        Me.lblSpecial.BackColor = System.Drawing.Color.Transparent
        Me.lblSpecial.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSpecial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSpecial.Location = New System.Drawing.Point(313, 17)
        Me.lblSpecial.MaximumWidth = 0
        Me.lblSpecial.Name = "lblSpecial"
        Me.lblSpecial.Size = New System.Drawing.Size(74, 18)
        Me.lblSpecial.TabIndex = 14
        Me.lblSpecial.Text = "糸島市版"
        Me.lblSpecial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComHimaCheckBox1_ShowPassword
        '
        Me.ComHimaCheckBox1_ShowPassword.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaCheckBox1_ShowPassword.BoxImageName = "少人数チェックボックス"
        Me.ComHimaCheckBox1_ShowPassword.Location = New System.Drawing.Point(650, 464)
        Me.ComHimaCheckBox1_ShowPassword.Name = "ComHimaCheckBox1_ShowPassword"
        Me.ComHimaCheckBox1_ShowPassword.Size = New System.Drawing.Size(33, 26)
        Me.ComHimaCheckBox1_ShowPassword.TabIndex = 15
        Me.ComHimaCheckBox1_ShowPassword.TextImageName = "P_少人数チェックボックス_1"
        '
        'ComHimaLabel1
        '
        Me.ComHimaLabel1.AutoSizeEx = True
        Me.ComHimaLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaLabel1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComHimaLabel1.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.ComHimaLabel1.Location = New System.Drawing.Point(685, 468)
        Me.ComHimaLabel1.MaximumWidth = 0
        Me.ComHimaLabel1.Name = "ComHimaLabel1"
        Me.ComHimaLabel1.Size = New System.Drawing.Size(175, 18)
        Me.ComHimaLabel1.TabIndex = 16
        Me.ComHimaLabel1.Text = "パスワードを表示する"
        '
        'F_Login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 689)
        Me.Controls.Add(Me.ComHimaLabel1)
        Me.Controls.Add(Me.ComHimaCheckBox1_ShowPassword)
        Me.Controls.Add(Me.lblSpecial)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.btnSetup)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSensei)
        Me.Controls.Add(Me.btnMimamori)
        Me.Controls.Add(Me.btnTeacher)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.ComHimaPicture2)
        Me.Controls.Add(Me.ComHimaPicture1)
        Me.ImageName = "ログイン背景"
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.Name = "F_Login"
        Me.Opacity = 1
        Me.Tag = ""
        Me.Text = "ひまわり先生"
        Me.UseMaximumButton = False
        Me.Controls.SetChildIndex(Me.ComHimaPicture1, 0)
        Me.Controls.SetChildIndex(Me.ComHimaPicture2, 0)
        Me.Controls.SetChildIndex(Me.btnLogin, 0)
        Me.Controls.SetChildIndex(Me.btnTeacher, 0)
        Me.Controls.SetChildIndex(Me.btnMimamori, 0)
        Me.Controls.SetChildIndex(Me.btnSensei, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.picIcon, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.txtPassword, 0)
        Me.Controls.SetChildIndex(Me.btnSetup, 0)
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        Me.Controls.SetChildIndex(Me.lblSpecial, 0)
        Me.Controls.SetChildIndex(Me.ComHimaCheckBox1_ShowPassword, 0)
        Me.Controls.SetChildIndex(Me.ComHimaLabel1, 0)
        CType(Me.ComHimaPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComHimaPicture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnMimamori As ComControl.ComHimaButton
    Friend WithEvents ComHimaPicture1 As ComControl.ComHimaPicture
    Friend WithEvents ComHimaPicture2 As ComControl.ComHimaPicture
    Friend WithEvents btnSensei As ComControl.ComHimaButton
    Friend WithEvents picIcon As ComControl.ComHimaPicture
    Friend WithEvents btnLogin As ComControl.ComHimaButton
    Friend WithEvents btnClose As ComControl.ComHimaButton
    Friend WithEvents btnTeacher As ComControl.ComHimaSensei
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As ComControl.ComHimaEdit
    Friend WithEvents btnSetup As ComControl.ComHimaButton
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblSpecial As ComControl.ComHimaLabel
    Friend WithEvents ComHimaCheckBox1_ShowPassword As ComControl.ComHimaCheckBox
    Friend WithEvents ComHimaLabel1 As ComControl.ComHimaLabel
End Class
