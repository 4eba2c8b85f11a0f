Partial Class F_Menu
    Inherits ComControl.ComHimaForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Menu))
        Me.btnToiawase = New ComControl.ComHimaButton
        Me.btnClose = New ComControl.ComHimaButton
        Me.picBoard = New ComControl.ComHimaPicture
        Me.btnMenu1 = New ComControl.ComHimaButton
        Me.btnMenu2 = New ComControl.ComHimaButton
        Me.btnMenu3 = New ComControl.ComHimaButton
        Me.btnMenu4 = New ComControl.ComHimaButton
        Me.btnMenu5 = New ComControl.ComHimaButton
        Me.btnMenu6 = New ComControl.ComHimaButton
        Me.picHimawari = New ComControl.ComHimaPicture
        Me.picTooltip = New ComControl.ComHimaPicture
        Me.btnSubMenu1 = New ComControl.ComHimaButton
        Me.btnSubMenu2 = New ComControl.ComHimaButton
        Me.btnSubMenu3 = New ComControl.ComHimaButton
        Me.btnSubMenu4 = New ComControl.ComHimaButton
        Me.btnSubMenu5 = New ComControl.ComHimaButton
        Me.btnSubMenu6 = New ComControl.ComHimaButton
        Me.btnKomoku5 = New ComControl.ComHimaButton
        Me.btnOnOff = New ComControl.ComHimaButton
        Me.btnKomoku9 = New ComControl.ComHimaButton
        Me.btnKomoku8 = New ComControl.ComHimaButton
        Me.btnKomoku4 = New ComControl.ComHimaButton
        Me.btnKomoku7 = New ComControl.ComHimaButton
        Me.btnKomoku3 = New ComControl.ComHimaButton
        Me.btnKomoku6 = New ComControl.ComHimaButton
        Me.btnKomoku2 = New ComControl.ComHimaButton
        Me.btnKomoku1 = New ComControl.ComHimaButton
        Me.btnSensei = New ComControl.ComHimaButton
        Me.cmbNen = New ComControl.ComHimaGakunen
        Me.chkSenka = New ComControl.ComHimaCheckBox
        Me.picZenko = New ComControl.ComHimaPicture
        Me.pnlZenkoSeiseki = New ComControl.ComHimaPanel
        Me.pnlZenkoYotei = New ComControl.ComHimaPanel
        Me.pnlYotei = New ComControl.ComHimaPanel
        Me.lblDate = New DateLabel
        Me.btnSyuan = New ComControl.ComHimaButton
        Me.btnYotei = New ComControl.ComHimaButton
        Me.pnlHaikei1 = New ComControl.ComHimaPanel
        Me.cmbYotei = New ComControl.ComHimaSyuuanClassCombo
        Me.btnYoteiSakusei = New ComControl.ComHimaButton
        Me.btnNow1 = New ComControl.ComHimaButton
        Me.btnPrev1 = New ComControl.ComHimaButton
        Me.btnNext1 = New ComControl.ComHimaButton
        Me.pnlYoteiSub = New ComControl.ComHimaPanel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblGyoji7 = New System.Windows.Forms.Label
        Me.lblDay7 = New System.Windows.Forms.Label
        Me.lblGyoji6 = New System.Windows.Forms.Label
        Me.lblDay6 = New System.Windows.Forms.Label
        Me.lblGyoji5 = New System.Windows.Forms.Label
        Me.lblDay5 = New System.Windows.Forms.Label
        Me.lblGyoji4 = New System.Windows.Forms.Label
        Me.lblDay4 = New System.Windows.Forms.Label
        Me.lblGyoji3 = New System.Windows.Forms.Label
        Me.lblDay3 = New System.Windows.Forms.Label
        Me.lblGyoji2 = New System.Windows.Forms.Label
        Me.lblDay2 = New System.Windows.Forms.Label
        Me.lblGyoji1 = New System.Windows.Forms.Label
        Me.lblDay1 = New System.Windows.Forms.Label
        Me.pnlHaikei2 = New ComControl.ComHimaPanel
        Me.cmbClass = New ComControl.ComHimaSyuuanClassCombo
        Me.btnSyuanSakusei = New ComControl.ComHimaButton
        Me.btnNow2 = New ComControl.ComHimaButton
        Me.btnPrev2 = New ComControl.ComHimaButton
        Me.btnNext2 = New ComControl.ComHimaButton
        Me.ComHimaPanel2 = New ComControl.ComHimaPanel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblGakusyu = New System.Windows.Forms.Label
        Me.lblSyuan7 = New System.Windows.Forms.Label
        Me.lblSyuan6 = New System.Windows.Forms.Label
        Me.lblSyuan5 = New System.Windows.Forms.Label
        Me.lblJisu7 = New System.Windows.Forms.Label
        Me.lblJisu6 = New System.Windows.Forms.Label
        Me.lblJisu5 = New System.Windows.Forms.Label
        Me.lblSyuan4 = New System.Windows.Forms.Label
        Me.lblJisu4 = New System.Windows.Forms.Label
        Me.lblSyuan3 = New System.Windows.Forms.Label
        Me.lblJisu3 = New System.Windows.Forms.Label
        Me.lblSyuan2 = New System.Windows.Forms.Label
        Me.lblJisu2 = New System.Windows.Forms.Label
        Me.lblSyuan1 = New System.Windows.Forms.Label
        Me.lblJisu1 = New System.Windows.Forms.Label
        Me.picKomoku = New ComControl.ComHimaPicture
        Me.lblTalk1 = New System.Windows.Forms.Label
        Me.lblTalk2 = New System.Windows.Forms.Label
        Me.pnlSetumei = New ComControl.ComHimaPanel
        Me.pnlZenkoSetumei = New ComControl.ComHimaPanel
        Me.pnlZenkoHaikei = New ComControl.ComHimaPanel
        Me.lblTejun2 = New ComControl.ComHimaLabel
        Me.btnNextTejun = New ComControl.ComHimaButton
        Me.btnPrevTejun = New ComControl.ComHimaButton
        Me.lblTejun4 = New ComControl.ComHimaLabel
        Me.lblPage = New System.Windows.Forms.Label
        Me.lblTejun3 = New System.Windows.Forms.Label
        Me.lblTejun1 = New System.Windows.Forms.Label
        Me.ComHimaPicture2 = New ComControl.ComHimaPicture
        Me.ComHimaPicture1 = New ComControl.ComHimaPicture
        Me.picElvebex = New ComControl.ComHimaPicture
        Me.lblSpecial = New ComControl.ComHimaLabel
        Me.lblDate = New DateLabel
        CType(Me.picBoard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHimawari, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTooltip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picZenko, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlYotei.SuspendLayout()
        Me.pnlHaikei1.SuspendLayout()
        Me.pnlYoteiSub.SuspendLayout()
        Me.pnlHaikei2.SuspendLayout()
        Me.ComHimaPanel2.SuspendLayout()
        CType(Me.picKomoku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlZenkoSetumei.SuspendLayout()
        Me.pnlZenkoHaikei.SuspendLayout()
        CType(Me.ComHimaPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComHimaPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picElvebex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnToiawase
        '
        Me.btnToiawase.BackColor = System.Drawing.Color.Transparent
        Me.btnToiawase.ImageName = "お問い合わせ"
        Me.btnToiawase.Location = New System.Drawing.Point(430, 9)
        Me.btnToiawase.Name = "btnToiawase"
        Me.btnToiawase.Size = New System.Drawing.Size(125, 33)
        Me.btnToiawase.TabIndex = 5
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.ImageName = "ログアウト"
        Me.btnClose.Location = New System.Drawing.Point(1009, 9)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(113, 33)
        Me.btnClose.TabIndex = 6
        '
        'picBoard
        '
        Me.picBoard.BackColor = System.Drawing.Color.Transparent
        Me.picBoard.FontSize = 9.0!
        Me.picBoard.ImageName = "黒板"
        Me.picBoard.InitialImage = Nothing
        Me.picBoard.Location = New System.Drawing.Point(366, 55)
        Me.picBoard.Name = "picBoard"
        Me.picBoard.Size = New System.Drawing.Size(774, 525)
        Me.picBoard.TabIndex = 10
        Me.picBoard.TabStop = False
        Me.picBoard.イメージ固定 = False
        '
        'btnMenu1
        '
        Me.btnMenu1.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu1.CheckButton = True
        Me.btnMenu1.ImageName = "I_得点入力_補助簿"
        Me.btnMenu1.Location = New System.Drawing.Point(392, 137)
        Me.btnMenu1.Name = "btnMenu1"
        Me.btnMenu1.Size = New System.Drawing.Size(120, 171)
        Me.btnMenu1.TabIndex = 11
        Me.btnMenu1.Tag = "0"
        '
        'btnMenu2
        '
        Me.btnMenu2.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu2.CheckButton = True
        Me.btnMenu2.ImageName = "得点集計"
        Me.btnMenu2.Location = New System.Drawing.Point(512, 137)
        Me.btnMenu2.Name = "btnMenu2"
        Me.btnMenu2.Size = New System.Drawing.Size(120, 171)
        Me.btnMenu2.TabIndex = 11
        Me.btnMenu2.Tag = "1"
        '
        'btnMenu3
        '
        Me.btnMenu3.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu3.CheckButton = True
        Me.btnMenu3.ImageName = "成績分析"
        Me.btnMenu3.Location = New System.Drawing.Point(632, 137)
        Me.btnMenu3.Name = "btnMenu3"
        Me.btnMenu3.Size = New System.Drawing.Size(120, 171)
        Me.btnMenu3.TabIndex = 11
        Me.btnMenu3.Tag = "2"
        '
        'btnMenu4
        '
        Me.btnMenu4.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu4.CheckButton = True
        Me.btnMenu4.ImageName = "通知表"
        Me.btnMenu4.Location = New System.Drawing.Point(752, 137)
        Me.btnMenu4.Name = "btnMenu4"
        Me.btnMenu4.Size = New System.Drawing.Size(121, 171)
        Me.btnMenu4.TabIndex = 11
        Me.btnMenu4.Tag = "4"
        '
        'btnMenu5
        '
        Me.btnMenu5.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu5.CheckButton = True
        Me.btnMenu5.ImageName = "児童情報"
        Me.btnMenu5.Location = New System.Drawing.Point(873, 137)
        Me.btnMenu5.Name = "btnMenu5"
        Me.btnMenu5.Size = New System.Drawing.Size(120, 171)
        Me.btnMenu5.TabIndex = 11
        Me.btnMenu5.Tag = "3"
        '
        'btnMenu6
        '
        Me.btnMenu6.BackColor = System.Drawing.Color.Transparent
        Me.btnMenu6.CheckButton = True
        Me.btnMenu6.ImageName = "基本設定"
        Me.btnMenu6.Location = New System.Drawing.Point(993, 137)
        Me.btnMenu6.Name = "btnMenu6"
        Me.btnMenu6.Size = New System.Drawing.Size(120, 171)
        Me.btnMenu6.TabIndex = 11
        Me.btnMenu6.Tag = "5"
        '
        'picHimawari
        '
        Me.picHimawari.BackColor = System.Drawing.Color.Transparent
        Me.picHimawari.FontSize = 9.0!
        Me.picHimawari.ImageName = "ひまわり君"
        Me.picHimawari.Location = New System.Drawing.Point(416, 65)
        Me.picHimawari.Name = "picHimawari"
        Me.picHimawari.Size = New System.Drawing.Size(69, 72)
        Me.picHimawari.TabIndex = 12
        Me.picHimawari.TabStop = False
        Me.picHimawari.イメージ固定 = False
        '
        'picTooltip
        '
        Me.picTooltip.BackColor = System.Drawing.Color.Transparent
        Me.picTooltip.BackgroundImage = CType(resources.GetObject("picTooltip.BackgroundImage"), System.Drawing.Image)
        Me.picTooltip.FontSize = 9.0!
        Me.picTooltip.ImageName = "ひまわり君吹き出し背景"
        Me.picTooltip.Location = New System.Drawing.Point(499, 74)
        Me.picTooltip.Name = "picTooltip"
        Me.picTooltip.Size = New System.Drawing.Size(590, 56)
        Me.picTooltip.TabIndex = 12
        Me.picTooltip.TabStop = False
        Me.picTooltip.イメージ固定 = False
        '
        'btnSubMenu1
        '
        Me.btnSubMenu1.BackColor = System.Drawing.Color.Transparent
        Me.btnSubMenu1.ImageName = "みまもり"
        Me.btnSubMenu1.Location = New System.Drawing.Point(385, 542)
        Me.btnSubMenu1.Name = "btnSubMenu1"
        Me.btnSubMenu1.Size = New System.Drawing.Size(120, 145)
        Me.btnSubMenu1.TabIndex = 13
        '
        'btnSubMenu2
        '
        Me.btnSubMenu2.BackColor = System.Drawing.Color.Transparent
        Me.btnSubMenu2.ImageName = "パワーアップ"
        Me.btnSubMenu2.Location = New System.Drawing.Point(509, 542)
        Me.btnSubMenu2.Name = "btnSubMenu2"
        Me.btnSubMenu2.Size = New System.Drawing.Size(120, 145)
        Me.btnSubMenu2.TabIndex = 13
        '
        'btnSubMenu3
        '
        Me.btnSubMenu3.BackColor = System.Drawing.Color.Transparent
        Me.btnSubMenu3.ImageName = "I_校務支援システム連携可能"
        Me.btnSubMenu3.Location = New System.Drawing.Point(631, 573)
        Me.btnSubMenu3.Name = "btnSubMenu3"
        Me.btnSubMenu3.Size = New System.Drawing.Size(120, 114)
        Me.btnSubMenu3.TabIndex = 13
        '
        'btnSubMenu4
        '
        Me.btnSubMenu4.BackColor = System.Drawing.Color.Transparent
        Me.btnSubMenu4.ImageName = "I_賞状_カード"
        Me.btnSubMenu4.Location = New System.Drawing.Point(754, 542)
        Me.btnSubMenu4.Name = "btnSubMenu4"
        Me.btnSubMenu4.Size = New System.Drawing.Size(120, 145)
        Me.btnSubMenu4.TabIndex = 13
        '
        'btnSubMenu5
        '
        Me.btnSubMenu5.BackColor = System.Drawing.Color.Transparent
        Me.btnSubMenu5.ImageName = "座席表"
        Me.btnSubMenu5.Location = New System.Drawing.Point(878, 573)
        Me.btnSubMenu5.Name = "btnSubMenu5"
        Me.btnSubMenu5.Size = New System.Drawing.Size(120, 114)
        Me.btnSubMenu5.TabIndex = 13
        Me.btnSubMenu5.Tag = "92"
        '
        'btnSubMenu6
        '
        Me.btnSubMenu6.BackColor = System.Drawing.Color.Transparent
        Me.btnSubMenu6.ImageName = "データ管理"
        Me.btnSubMenu6.Location = New System.Drawing.Point(1002, 573)
        Me.btnSubMenu6.Name = "btnSubMenu6"
        Me.btnSubMenu6.Size = New System.Drawing.Size(120, 114)
        Me.btnSubMenu6.TabIndex = 13
        '
        'btnKomoku5
        '
        Me.btnKomoku5.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku5.ImageName = "単元テスト_単元別入力"
        Me.btnKomoku5.Location = New System.Drawing.Point(437, 490)
        Me.btnKomoku5.Name = "btnKomoku5"
        Me.btnKomoku5.Size = New System.Drawing.Size(306, 33)
        Me.btnKomoku5.TabIndex = 4
        '
        'btnOnOff
        '
        Me.btnOnOff.BackColor = System.Drawing.Color.Transparent
        Me.btnOnOff.ImageName = "表示ONOFF"
        Me.btnOnOff.Location = New System.Drawing.Point(941, 490)
        Me.btnOnOff.Name = "btnOnOff"
        Me.btnOnOff.Size = New System.Drawing.Size(135, 33)
        Me.btnOnOff.TabIndex = 0
        '
        'btnKomoku9
        '
        Me.btnKomoku9.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku9.ImageName = "単元テスト_単元別入力"
        Me.btnKomoku9.Location = New System.Drawing.Point(769, 448)
        Me.btnKomoku9.Name = "btnKomoku9"
        Me.btnKomoku9.Size = New System.Drawing.Size(306, 33)
        Me.btnKomoku9.TabIndex = 7
        '
        'btnKomoku8
        '
        Me.btnKomoku8.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku8.ImageName = "単元テスト_単元別入力"
        Me.btnKomoku8.Location = New System.Drawing.Point(769, 406)
        Me.btnKomoku8.Name = "btnKomoku8"
        Me.btnKomoku8.Size = New System.Drawing.Size(306, 33)
        Me.btnKomoku8.TabIndex = 6
        '
        'btnKomoku4
        '
        Me.btnKomoku4.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku4.ImageName = "単元テスト_単元別入力"
        Me.btnKomoku4.Location = New System.Drawing.Point(437, 448)
        Me.btnKomoku4.Name = "btnKomoku4"
        Me.btnKomoku4.Size = New System.Drawing.Size(306, 33)
        Me.btnKomoku4.TabIndex = 3
        '
        'btnKomoku7
        '
        Me.btnKomoku7.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku7.ImageName = "単元テスト_単元別入力"
        Me.btnKomoku7.Location = New System.Drawing.Point(769, 364)
        Me.btnKomoku7.Name = "btnKomoku7"
        Me.btnKomoku7.Size = New System.Drawing.Size(306, 33)
        Me.btnKomoku7.TabIndex = 4
        '
        'btnKomoku3
        '
        Me.btnKomoku3.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku3.ImageName = "単元テスト_単元別入力"
        Me.btnKomoku3.Location = New System.Drawing.Point(437, 406)
        Me.btnKomoku3.Name = "btnKomoku3"
        Me.btnKomoku3.Size = New System.Drawing.Size(306, 33)
        Me.btnKomoku3.TabIndex = 2
        '
        'btnKomoku6
        '
        Me.btnKomoku6.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku6.ImageName = "単元テスト_単元別入力"
        Me.btnKomoku6.Location = New System.Drawing.Point(769, 322)
        Me.btnKomoku6.Name = "btnKomoku6"
        Me.btnKomoku6.Size = New System.Drawing.Size(306, 33)
        Me.btnKomoku6.TabIndex = 5
        '
        'btnKomoku2
        '
        Me.btnKomoku2.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku2.ImageName = "単元テスト_単元別入力"
        Me.btnKomoku2.Location = New System.Drawing.Point(437, 364)
        Me.btnKomoku2.Name = "btnKomoku2"
        Me.btnKomoku2.Size = New System.Drawing.Size(306, 33)
        Me.btnKomoku2.TabIndex = 1
        '
        'btnKomoku1
        '
        Me.btnKomoku1.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku1.ImageName = "単元テスト_単元別入力"
        Me.btnKomoku1.Location = New System.Drawing.Point(437, 322)
        Me.btnKomoku1.Name = "btnKomoku1"
        Me.btnKomoku1.Size = New System.Drawing.Size(306, 33)
        Me.btnKomoku1.TabIndex = 0
        '
        'btnSensei
        '
        Me.btnSensei.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei.Caption = "あああああ"
        Me.btnSensei.CaptionPosition = -5
        Me.btnSensei.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSensei.ForeColor = System.Drawing.Color.White
        Me.btnSensei.ImageName = "メインメニュー先生選択_先生あり"
        Me.btnSensei.Location = New System.Drawing.Point(812, 9)
        Me.btnSensei.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.btnSensei.MaximumCaptionSize = 130
        Me.btnSensei.Name = "btnSensei"
        Me.btnSensei.Size = New System.Drawing.Size(189, 33)
        Me.btnSensei.TabIndex = 15
        '
        'cmbNen
        '
        Me.cmbNen.BackColor = System.Drawing.Color.Transparent
        Me.cmbNen.BorderColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmbNen.BorderWidth = 2
        Me.cmbNen.DisplayItems = 6
        Me.cmbNen.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmbNen.Location = New System.Drawing.Point(721, 9)
        Me.cmbNen.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.cmbNen.Name = "cmbNen"
        Me.cmbNen.Radius = 10
        Me.cmbNen.SelectedIndex = -1
        Me.cmbNen.SelectedItem = Nothing
        Me.cmbNen.SelectedValue = -1
        Me.cmbNen.Size = New System.Drawing.Size(82, 33)
        Me.cmbNen.TabIndex = 16
        '
        'chkSenka
        '
        Me.chkSenka.BackColor = System.Drawing.Color.Transparent
        Me.chkSenka.BoxImageName = "少人数チェックボックス"
        Me.chkSenka.Location = New System.Drawing.Point(577, 12)
        Me.chkSenka.Name = "chkSenka"
        Me.chkSenka.Size = New System.Drawing.Size(123, 28)
        Me.chkSenka.TabIndex = 17
        Me.chkSenka.TextImageName = "少人数文言"
        '
        'picZenko
        '
        Me.picZenko.BackColor = System.Drawing.Color.Transparent
        Me.picZenko.BackgroundImage = CType(resources.GetObject("picZenko.BackgroundImage"), System.Drawing.Image)
        Me.picZenko.FontSize = 9.0!
        Me.picZenko.ImageName = "全校管理表示"
        Me.picZenko.Location = New System.Drawing.Point(735, 19)
        Me.picZenko.Name = "picZenko"
        Me.picZenko.Size = New System.Drawing.Size(65, 13)
        Me.picZenko.TabIndex = 18
        Me.picZenko.TabStop = False
        '
        'pnlZenkoSeiseki
        '
        Me.pnlZenkoSeiseki.BackColor = System.Drawing.Color.Transparent
        Me.pnlZenkoSeiseki.ImageName = "成績管理_1"
        Me.pnlZenkoSeiseki.Location = New System.Drawing.Point(562, 104)
        Me.pnlZenkoSeiseki.Name = "pnlZenkoSeiseki"
        Me.pnlZenkoSeiseki.Size = New System.Drawing.Size(262, 33)
        Me.pnlZenkoSeiseki.TabIndex = 19
        '
        'pnlZenkoYotei
        '
        Me.pnlZenkoYotei.BackColor = System.Drawing.Color.Transparent
        Me.pnlZenkoYotei.BackgroundImage = CType(resources.GetObject("pnlZenkoYotei.BackgroundImage"), System.Drawing.Image)
        Me.pnlZenkoYotei.ImageName = "予定管理_1"
        Me.pnlZenkoYotei.Location = New System.Drawing.Point(910, 106)
        Me.pnlZenkoYotei.Name = "pnlZenkoYotei"
        Me.pnlZenkoYotei.Size = New System.Drawing.Size(161, 31)
        Me.pnlZenkoYotei.TabIndex = 20
        '
        'pnlYotei
        '
        Me.pnlYotei.BackColor = System.Drawing.Color.Transparent
        Me.pnlYotei.Controls.Add(Me.lblDate)
        Me.pnlYotei.Controls.Add(Me.btnSyuan)
        Me.pnlYotei.Controls.Add(Me.btnYotei)
        Me.pnlYotei.Controls.Add(Me.pnlHaikei1)
        Me.pnlYotei.Controls.Add(Me.pnlHaikei2)
        Me.pnlYotei.ImageName = "予定確認背景ボード"
        Me.pnlYotei.Location = New System.Drawing.Point(12, 55)
        Me.pnlYotei.Name = "pnlYotei"
        Me.pnlYotei.Size = New System.Drawing.Size(354, 628)
        Me.pnlYotei.TabIndex = 21
        '
        'btnSyuan
        '
        Me.btnSyuan.BackColor = System.Drawing.Color.Transparent
        Me.btnSyuan.CheckButton = True
        Me.btnSyuan.ImageName = "週案"
        Me.btnSyuan.Location = New System.Drawing.Point(186, 80)
        Me.btnSyuan.Name = "btnSyuan"
        Me.btnSyuan.Size = New System.Drawing.Size(150, 42)
        Me.btnSyuan.TabIndex = 3
        '
        'btnYotei
        '
        Me.btnYotei.BackColor = System.Drawing.Color.Transparent
        Me.btnYotei.CheckButton = True
        Me.btnYotei.ImageName = "行事予定"
        Me.btnYotei.Location = New System.Drawing.Point(15, 80)
        Me.btnYotei.Name = "btnYotei"
        Me.btnYotei.Size = New System.Drawing.Size(150, 42)
        Me.btnYotei.TabIndex = 2
        '
        'pnlHaikei1
        '
        Me.pnlHaikei1.BackColor = System.Drawing.Color.Transparent
        Me.pnlHaikei1.BackgroundImage = CType(resources.GetObject("pnlHaikei1.BackgroundImage"), System.Drawing.Image)
        Me.pnlHaikei1.Controls.Add(Me.cmbYotei)
        Me.pnlHaikei1.Controls.Add(Me.btnYoteiSakusei)
        Me.pnlHaikei1.Controls.Add(Me.btnNow1)
        Me.pnlHaikei1.Controls.Add(Me.btnPrev1)
        Me.pnlHaikei1.Controls.Add(Me.btnNext1)
        Me.pnlHaikei1.Controls.Add(Me.pnlYoteiSub)
        Me.pnlHaikei1.ImageName = "予定確認背景紙_行事予定"
        Me.pnlHaikei1.Location = New System.Drawing.Point(9, 116)
        Me.pnlHaikei1.Name = "pnlHaikei1"
        Me.pnlHaikei1.Size = New System.Drawing.Size(335, 503)
        Me.pnlHaikei1.TabIndex = 1
        '
        'cmbYotei
        '
        Me.cmbYotei.BackColor = System.Drawing.Color.Transparent
        Me.cmbYotei.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.cmbYotei.BorderWidth = 2
        Me.cmbYotei.DisplayItems = 8
        Me.cmbYotei.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.cmbYotei.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.cmbYotei.Location = New System.Drawing.Point(17, 15)
        Me.cmbYotei.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.cmbYotei.Name = "cmbYotei"
        Me.cmbYotei.Radius = 6
        Me.cmbYotei.SelectedIndex = -1
        Me.cmbYotei.SelectedItem = Nothing
        Me.cmbYotei.Size = New System.Drawing.Size(142, 33)
        Me.cmbYotei.TabIndex = 18
        '
        'btnYoteiSakusei
        '
        Me.btnYoteiSakusei.BackColor = System.Drawing.Color.Transparent
        Me.btnYoteiSakusei.ImageName = "行事予定編集"
        Me.btnYoteiSakusei.Location = New System.Drawing.Point(209, 454)
        Me.btnYoteiSakusei.Name = "btnYoteiSakusei"
        Me.btnYoteiSakusei.Size = New System.Drawing.Size(111, 33)
        Me.btnYoteiSakusei.TabIndex = 6
        Me.btnYoteiSakusei.Tag = "97"
        '
        'btnNow1
        '
        Me.btnNow1.BackColor = System.Drawing.Color.Transparent
        Me.btnNow1.ImageName = "行事予定今日"
        Me.btnNow1.Location = New System.Drawing.Point(137, 15)
        Me.btnNow1.Name = "btnNow1"
        Me.btnNow1.Size = New System.Drawing.Size(71, 33)
        Me.btnNow1.TabIndex = 5
        '
        'btnPrev1
        '
        Me.btnPrev1.BackColor = System.Drawing.Color.Transparent
        Me.btnPrev1.ImageName = "行事予定戻る"
        Me.btnPrev1.Location = New System.Drawing.Point(98, 15)
        Me.btnPrev1.Name = "btnPrev1"
        Me.btnPrev1.Size = New System.Drawing.Size(33, 33)
        Me.btnPrev1.TabIndex = 3
        '
        'btnNext1
        '
        Me.btnNext1.BackColor = System.Drawing.Color.Transparent
        Me.btnNext1.ImageName = "行事予定送る"
        Me.btnNext1.Location = New System.Drawing.Point(214, 15)
        Me.btnNext1.Name = "btnNext1"
        Me.btnNext1.Size = New System.Drawing.Size(33, 33)
        Me.btnNext1.TabIndex = 4
        '
        'pnlYoteiSub
        '
        Me.pnlYoteiSub.BackColor = System.Drawing.Color.Transparent
        Me.pnlYoteiSub.Controls.Add(Me.Label8)
        Me.pnlYoteiSub.Controls.Add(Me.Label7)
        Me.pnlYoteiSub.Controls.Add(Me.lblGyoji7)
        Me.pnlYoteiSub.Controls.Add(Me.lblDay7)
        Me.pnlYoteiSub.Controls.Add(Me.lblGyoji6)
        Me.pnlYoteiSub.Controls.Add(Me.lblDay6)
        Me.pnlYoteiSub.Controls.Add(Me.lblGyoji5)
        Me.pnlYoteiSub.Controls.Add(Me.lblDay5)
        Me.pnlYoteiSub.Controls.Add(Me.lblGyoji4)
        Me.pnlYoteiSub.Controls.Add(Me.lblDay4)
        Me.pnlYoteiSub.Controls.Add(Me.lblGyoji3)
        Me.pnlYoteiSub.Controls.Add(Me.lblDay3)
        Me.pnlYoteiSub.Controls.Add(Me.lblGyoji2)
        Me.pnlYoteiSub.Controls.Add(Me.lblDay2)
        Me.pnlYoteiSub.Controls.Add(Me.lblGyoji1)
        Me.pnlYoteiSub.Controls.Add(Me.lblDay1)
        Me.pnlYoteiSub.ImageName = "行事予定背景"
        Me.pnlYoteiSub.Location = New System.Drawing.Point(17, 59)
        Me.pnlYoteiSub.Name = "pnlYoteiSub"
        Me.pnlYoteiSub.Size = New System.Drawing.Size(300, 384)
        Me.pnlYoteiSub.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(166, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 20)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "予定"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(23, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 20)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "日付"
        '
        'lblGyoji7
        '
        Me.lblGyoji7.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGyoji7.Location = New System.Drawing.Point(85, 333)
        Me.lblGyoji7.Name = "lblGyoji7"
        Me.lblGyoji7.Size = New System.Drawing.Size(208, 44)
        Me.lblGyoji7.TabIndex = 17
        '
        'lblDay7
        '
        Me.lblDay7.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay7.Location = New System.Drawing.Point(7, 333)
        Me.lblDay7.Name = "lblDay7"
        Me.lblDay7.Size = New System.Drawing.Size(70, 44)
        Me.lblDay7.TabIndex = 16
        Me.lblDay7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGyoji6
        '
        Me.lblGyoji6.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGyoji6.Location = New System.Drawing.Point(85, 282)
        Me.lblGyoji6.Name = "lblGyoji6"
        Me.lblGyoji6.Size = New System.Drawing.Size(208, 44)
        Me.lblGyoji6.TabIndex = 15
        '
        'lblDay6
        '
        Me.lblDay6.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay6.Location = New System.Drawing.Point(7, 282)
        Me.lblDay6.Name = "lblDay6"
        Me.lblDay6.Size = New System.Drawing.Size(70, 44)
        Me.lblDay6.TabIndex = 14
        Me.lblDay6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGyoji5
        '
        Me.lblGyoji5.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGyoji5.Location = New System.Drawing.Point(85, 231)
        Me.lblGyoji5.Name = "lblGyoji5"
        Me.lblGyoji5.Size = New System.Drawing.Size(208, 44)
        Me.lblGyoji5.TabIndex = 13
        '
        'lblDay5
        '
        Me.lblDay5.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay5.Location = New System.Drawing.Point(7, 231)
        Me.lblDay5.Name = "lblDay5"
        Me.lblDay5.Size = New System.Drawing.Size(70, 44)
        Me.lblDay5.TabIndex = 12
        Me.lblDay5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGyoji4
        '
        Me.lblGyoji4.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGyoji4.Location = New System.Drawing.Point(85, 180)
        Me.lblGyoji4.Name = "lblGyoji4"
        Me.lblGyoji4.Size = New System.Drawing.Size(208, 44)
        Me.lblGyoji4.TabIndex = 11
        '
        'lblDay4
        '
        Me.lblDay4.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay4.Location = New System.Drawing.Point(7, 180)
        Me.lblDay4.Name = "lblDay4"
        Me.lblDay4.Size = New System.Drawing.Size(70, 44)
        Me.lblDay4.TabIndex = 10
        Me.lblDay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGyoji3
        '
        Me.lblGyoji3.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGyoji3.Location = New System.Drawing.Point(85, 129)
        Me.lblGyoji3.Name = "lblGyoji3"
        Me.lblGyoji3.Size = New System.Drawing.Size(208, 44)
        Me.lblGyoji3.TabIndex = 9
        '
        'lblDay3
        '
        Me.lblDay3.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lblDay3.Location = New System.Drawing.Point(7, 129)
        Me.lblDay3.Name = "lblDay3"
        Me.lblDay3.Size = New System.Drawing.Size(70, 44)
        Me.lblDay3.TabIndex = 8
        Me.lblDay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGyoji2
        '
        Me.lblGyoji2.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGyoji2.Location = New System.Drawing.Point(85, 78)
        Me.lblGyoji2.Name = "lblGyoji2"
        Me.lblGyoji2.Size = New System.Drawing.Size(208, 44)
        Me.lblGyoji2.TabIndex = 7
        '
        'lblDay2
        '
        Me.lblDay2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lblDay2.Location = New System.Drawing.Point(7, 78)
        Me.lblDay2.Name = "lblDay2"
        Me.lblDay2.Size = New System.Drawing.Size(70, 44)
        Me.lblDay2.TabIndex = 6
        Me.lblDay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGyoji1
        '
        Me.lblGyoji1.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGyoji1.Location = New System.Drawing.Point(85, 27)
        Me.lblGyoji1.Name = "lblGyoji1"
        Me.lblGyoji1.Size = New System.Drawing.Size(208, 44)
        Me.lblGyoji1.TabIndex = 5
        '
        'lblDay1
        '
        Me.lblDay1.BackColor = System.Drawing.Color.Transparent
        Me.lblDay1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lblDay1.Location = New System.Drawing.Point(7, 27)
        Me.lblDay1.Name = "lblDay1"
        Me.lblDay1.Size = New System.Drawing.Size(70, 44)
        Me.lblDay1.TabIndex = 4
        Me.lblDay1.Text = "月"
        Me.lblDay1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlHaikei2
        '
        Me.pnlHaikei2.BackColor = System.Drawing.Color.Transparent
        Me.pnlHaikei2.Controls.Add(Me.cmbClass)
        Me.pnlHaikei2.Controls.Add(Me.btnSyuanSakusei)
        Me.pnlHaikei2.Controls.Add(Me.btnNow2)
        Me.pnlHaikei2.Controls.Add(Me.btnPrev2)
        Me.pnlHaikei2.Controls.Add(Me.btnNext2)
        Me.pnlHaikei2.Controls.Add(Me.ComHimaPanel2)
        Me.pnlHaikei2.ImageName = "予定確認背景紙_週案"
        Me.pnlHaikei2.Location = New System.Drawing.Point(9, 116)
        Me.pnlHaikei2.Name = "pnlHaikei2"
        Me.pnlHaikei2.Size = New System.Drawing.Size(335, 503)
        Me.pnlHaikei2.TabIndex = 4
        '
        'cmbClass
        '
        Me.cmbClass.BackColor = System.Drawing.Color.Transparent
        Me.cmbClass.BorderColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.cmbClass.BorderWidth = 2
        Me.cmbClass.ButtonImage = "P_コンボボックス三角青"
        Me.cmbClass.DisplayItems = 8
        Me.cmbClass.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.cmbClass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.cmbClass.Location = New System.Drawing.Point(17, 15)
        Me.cmbClass.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.Radius = 6
        Me.cmbClass.SelectedIndex = -1
        Me.cmbClass.SelectedItem = Nothing
        Me.cmbClass.Size = New System.Drawing.Size(142, 33)
        Me.cmbClass.TabIndex = 17
        '
        'btnSyuanSakusei
        '
        Me.btnSyuanSakusei.BackColor = System.Drawing.Color.Transparent
        Me.btnSyuanSakusei.ImageName = "週案編集"
        Me.btnSyuanSakusei.Location = New System.Drawing.Point(209, 454)
        Me.btnSyuanSakusei.Name = "btnSyuanSakusei"
        Me.btnSyuanSakusei.Size = New System.Drawing.Size(111, 33)
        Me.btnSyuanSakusei.TabIndex = 2
        Me.btnSyuanSakusei.Tag = "96"
        '
        'btnNow2
        '
        Me.btnNow2.BackColor = System.Drawing.Color.Transparent
        Me.btnNow2.ImageName = "週案今日"
        Me.btnNow2.Location = New System.Drawing.Point(206, 15)
        Me.btnNow2.Name = "btnNow2"
        Me.btnNow2.Size = New System.Drawing.Size(71, 33)
        Me.btnNow2.TabIndex = 1
        '
        'btnPrev2
        '
        Me.btnPrev2.BackColor = System.Drawing.Color.Transparent
        Me.btnPrev2.ImageName = "週案戻る"
        Me.btnPrev2.Location = New System.Drawing.Point(167, 15)
        Me.btnPrev2.Name = "btnPrev2"
        Me.btnPrev2.Size = New System.Drawing.Size(33, 33)
        Me.btnPrev2.TabIndex = 0
        '
        'btnNext2
        '
        Me.btnNext2.BackColor = System.Drawing.Color.Transparent
        Me.btnNext2.ImageName = "週案送る"
        Me.btnNext2.Location = New System.Drawing.Point(283, 15)
        Me.btnNext2.Name = "btnNext2"
        Me.btnNext2.Size = New System.Drawing.Size(33, 33)
        Me.btnNext2.TabIndex = 0
        '
        'ComHimaPanel2
        '
        Me.ComHimaPanel2.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPanel2.Controls.Add(Me.Label6)
        Me.ComHimaPanel2.Controls.Add(Me.Label5)
        Me.ComHimaPanel2.Controls.Add(Me.lblGakusyu)
        Me.ComHimaPanel2.Controls.Add(Me.lblSyuan7)
        Me.ComHimaPanel2.Controls.Add(Me.lblSyuan6)
        Me.ComHimaPanel2.Controls.Add(Me.lblSyuan5)
        Me.ComHimaPanel2.Controls.Add(Me.lblJisu7)
        Me.ComHimaPanel2.Controls.Add(Me.lblJisu6)
        Me.ComHimaPanel2.Controls.Add(Me.lblJisu5)
        Me.ComHimaPanel2.Controls.Add(Me.lblSyuan4)
        Me.ComHimaPanel2.Controls.Add(Me.lblJisu4)
        Me.ComHimaPanel2.Controls.Add(Me.lblSyuan3)
        Me.ComHimaPanel2.Controls.Add(Me.lblJisu3)
        Me.ComHimaPanel2.Controls.Add(Me.lblSyuan2)
        Me.ComHimaPanel2.Controls.Add(Me.lblJisu2)
        Me.ComHimaPanel2.Controls.Add(Me.lblSyuan1)
        Me.ComHimaPanel2.Controls.Add(Me.lblJisu1)
        Me.ComHimaPanel2.ImageName = "週案背景"
        Me.ComHimaPanel2.Location = New System.Drawing.Point(17, 59)
        Me.ComHimaPanel2.Name = "ComHimaPanel2"
        Me.ComHimaPanel2.Size = New System.Drawing.Size(300, 384)
        Me.ComHimaPanel2.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 20)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "時数"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(57, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 20)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "教科"
        '
        'lblGakusyu
        '
        Me.lblGakusyu.AutoSize = True
        Me.lblGakusyu.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGakusyu.ForeColor = System.Drawing.Color.White
        Me.lblGakusyu.Location = New System.Drawing.Point(166, 3)
        Me.lblGakusyu.Name = "lblGakusyu"
        Me.lblGakusyu.Size = New System.Drawing.Size(61, 20)
        Me.lblGakusyu.TabIndex = 16
        Me.lblGakusyu.Text = "学習内容"
        '
        'lblSyuan7
        '
        Me.lblSyuan7.AutoEllipsis = True
        Me.lblSyuan7.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyuan7.Location = New System.Drawing.Point(109, 333)
        Me.lblSyuan7.Name = "lblSyuan7"
        Me.lblSyuan7.Size = New System.Drawing.Size(185, 45)
        Me.lblSyuan7.TabIndex = 15
        '
        'lblSyuan6
        '
        Me.lblSyuan6.AutoEllipsis = True
        Me.lblSyuan6.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyuan6.Location = New System.Drawing.Point(109, 282)
        Me.lblSyuan6.Name = "lblSyuan6"
        Me.lblSyuan6.Size = New System.Drawing.Size(185, 45)
        Me.lblSyuan6.TabIndex = 14
        '
        'lblSyuan5
        '
        Me.lblSyuan5.AutoEllipsis = True
        Me.lblSyuan5.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyuan5.Location = New System.Drawing.Point(109, 231)
        Me.lblSyuan5.Name = "lblSyuan5"
        Me.lblSyuan5.Size = New System.Drawing.Size(185, 45)
        Me.lblSyuan5.TabIndex = 13
        '
        'lblJisu7
        '
        Me.lblJisu7.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJisu7.Location = New System.Drawing.Point(44, 333)
        Me.lblJisu7.Name = "lblJisu7"
        Me.lblJisu7.Size = New System.Drawing.Size(60, 45)
        Me.lblJisu7.TabIndex = 12
        '
        'lblJisu6
        '
        Me.lblJisu6.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJisu6.Location = New System.Drawing.Point(44, 282)
        Me.lblJisu6.Name = "lblJisu6"
        Me.lblJisu6.Size = New System.Drawing.Size(60, 45)
        Me.lblJisu6.TabIndex = 11
        '
        'lblJisu5
        '
        Me.lblJisu5.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJisu5.Location = New System.Drawing.Point(44, 231)
        Me.lblJisu5.Name = "lblJisu5"
        Me.lblJisu5.Size = New System.Drawing.Size(60, 45)
        Me.lblJisu5.TabIndex = 10
        '
        'lblSyuan4
        '
        Me.lblSyuan4.AutoEllipsis = True
        Me.lblSyuan4.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyuan4.Location = New System.Drawing.Point(109, 180)
        Me.lblSyuan4.Name = "lblSyuan4"
        Me.lblSyuan4.Size = New System.Drawing.Size(185, 45)
        Me.lblSyuan4.TabIndex = 9
        '
        'lblJisu4
        '
        Me.lblJisu4.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJisu4.Location = New System.Drawing.Point(44, 180)
        Me.lblJisu4.Name = "lblJisu4"
        Me.lblJisu4.Size = New System.Drawing.Size(60, 45)
        Me.lblJisu4.TabIndex = 8
        '
        'lblSyuan3
        '
        Me.lblSyuan3.AutoEllipsis = True
        Me.lblSyuan3.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyuan3.Location = New System.Drawing.Point(109, 129)
        Me.lblSyuan3.Name = "lblSyuan3"
        Me.lblSyuan3.Size = New System.Drawing.Size(185, 45)
        Me.lblSyuan3.TabIndex = 7
        '
        'lblJisu3
        '
        Me.lblJisu3.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJisu3.Location = New System.Drawing.Point(44, 129)
        Me.lblJisu3.Name = "lblJisu3"
        Me.lblJisu3.Size = New System.Drawing.Size(60, 45)
        Me.lblJisu3.TabIndex = 6
        '
        'lblSyuan2
        '
        Me.lblSyuan2.AutoEllipsis = True
        Me.lblSyuan2.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyuan2.Location = New System.Drawing.Point(109, 78)
        Me.lblSyuan2.Name = "lblSyuan2"
        Me.lblSyuan2.Size = New System.Drawing.Size(185, 45)
        Me.lblSyuan2.TabIndex = 5
        '
        'lblJisu2
        '
        Me.lblJisu2.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJisu2.Location = New System.Drawing.Point(44, 78)
        Me.lblJisu2.Name = "lblJisu2"
        Me.lblJisu2.Size = New System.Drawing.Size(60, 45)
        Me.lblJisu2.TabIndex = 4
        '
        'lblSyuan1
        '
        Me.lblSyuan1.AutoEllipsis = True
        Me.lblSyuan1.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyuan1.Location = New System.Drawing.Point(109, 27)
        Me.lblSyuan1.Name = "lblSyuan1"
        Me.lblSyuan1.Size = New System.Drawing.Size(185, 45)
        Me.lblSyuan1.TabIndex = 3
        '
        'lblJisu1
        '
        Me.lblJisu1.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJisu1.Location = New System.Drawing.Point(44, 27)
        Me.lblJisu1.Name = "lblJisu1"
        Me.lblJisu1.Size = New System.Drawing.Size(60, 45)
        Me.lblJisu1.TabIndex = 0
        '
        'picKomoku
        '
        Me.picKomoku.BackColor = System.Drawing.Color.Transparent
        Me.picKomoku.FontSize = 9.0!
        Me.picKomoku.ImageName = "小項目枠_1"
        Me.picKomoku.Location = New System.Drawing.Point(414, 293)
        Me.picKomoku.Name = "picKomoku"
        Me.picKomoku.Size = New System.Drawing.Size(681, 248)
        Me.picKomoku.TabIndex = 22
        Me.picKomoku.TabStop = False
        Me.picKomoku.イメージ固定 = False
        '
        'lblTalk1
        '
        Me.lblTalk1.BackColor = System.Drawing.Color.Transparent
        Me.lblTalk1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTalk1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lblTalk1.Location = New System.Drawing.Point(527, 79)
        Me.lblTalk1.Name = "lblTalk1"
        Me.lblTalk1.Size = New System.Drawing.Size(552, 22)
        Me.lblTalk1.TabIndex = 23
        Me.lblTalk1.Text = "１２３４５６７８９０１２３４５６７８９０" & _
            "１２３４５６７８９０１２３４５"
        '
        'lblTalk2
        '
        Me.lblTalk2.BackColor = System.Drawing.Color.Transparent
        Me.lblTalk2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTalk2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lblTalk2.Location = New System.Drawing.Point(527, 104)
        Me.lblTalk2.Name = "lblTalk2"
        Me.lblTalk2.Size = New System.Drawing.Size(552, 22)
        Me.lblTalk2.TabIndex = 23
        Me.lblTalk2.Text = "１２３４５６７８９０１２３４５６７８９０" & _
            "１２３４５６７８９０１２３４５"
        '
        'pnlSetumei
        '
        Me.pnlSetumei.BackColor = System.Drawing.Color.Transparent
        Me.pnlSetumei.ImageName = "G_説明文"
        Me.pnlSetumei.Location = New System.Drawing.Point(756, 337)
        Me.pnlSetumei.Name = "pnlSetumei"
        Me.pnlSetumei.Size = New System.Drawing.Size(299, 131)
        Me.pnlSetumei.TabIndex = 24
        '
        'pnlZenkoSetumei
        '
        Me.pnlZenkoSetumei.BackColor = System.Drawing.Color.Transparent
        Me.pnlZenkoSetumei.Controls.Add(Me.pnlZenkoHaikei)
        Me.pnlZenkoSetumei.ImageName = "G_予定確認背景ボード_全校管理"
        Me.pnlZenkoSetumei.Location = New System.Drawing.Point(12, 57)
        Me.pnlZenkoSetumei.Name = "pnlZenkoSetumei"
        Me.pnlZenkoSetumei.Size = New System.Drawing.Size(354, 534)
        Me.pnlZenkoSetumei.TabIndex = 25
        '
        'pnlZenkoHaikei
        '
        Me.pnlZenkoHaikei.BackColor = System.Drawing.Color.Transparent
        Me.pnlZenkoHaikei.Controls.Add(Me.lblTejun2)
        Me.pnlZenkoHaikei.Controls.Add(Me.btnNextTejun)
        Me.pnlZenkoHaikei.Controls.Add(Me.btnPrevTejun)
        Me.pnlZenkoHaikei.Controls.Add(Me.lblTejun4)
        Me.pnlZenkoHaikei.Controls.Add(Me.lblPage)
        Me.pnlZenkoHaikei.Controls.Add(Me.lblTejun3)
        Me.pnlZenkoHaikei.Controls.Add(Me.lblTejun1)
        Me.pnlZenkoHaikei.Controls.Add(Me.ComHimaPicture2)
        Me.pnlZenkoHaikei.Controls.Add(Me.ComHimaPicture1)
        Me.pnlZenkoHaikei.ImageName = "G_予定確認背景紙_全校管理"
        Me.pnlZenkoHaikei.Location = New System.Drawing.Point(15, 51)
        Me.pnlZenkoHaikei.Name = "pnlZenkoHaikei"
        Me.pnlZenkoHaikei.Size = New System.Drawing.Size(322, 464)
        Me.pnlZenkoHaikei.TabIndex = 0
        '
        'lblTejun2
        '
        Me.lblTejun2.BackColor = System.Drawing.Color.Transparent
        Me.lblTejun2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTejun2.Location = New System.Drawing.Point(33, 50)
        Me.lblTejun2.MaximumWidth = 0
        Me.lblTejun2.Name = "lblTejun2"
        Me.lblTejun2.Size = New System.Drawing.Size(277, 102)
        Me.lblTejun2.TabIndex = 2
        Me.lblTejun2.Text = "国語・算数・社会・理科のテストの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "成績に基づき、個人・クラス・学年" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ごとの成績を一覧表形式で見ること" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ができます。"
        '
        'btnNextTejun
        '
        Me.btnNextTejun.BackColor = System.Drawing.Color.Transparent
        Me.btnNextTejun.ImageName = "P_利用手順後送り"
        Me.btnNextTejun.Location = New System.Drawing.Point(264, 407)
        Me.btnNextTejun.Name = "btnNextTejun"
        Me.btnNextTejun.Size = New System.Drawing.Size(30, 33)
        Me.btnNextTejun.TabIndex = 4
        '
        'btnPrevTejun
        '
        Me.btnPrevTejun.BackColor = System.Drawing.Color.Transparent
        Me.btnPrevTejun.ImageName = "P_利用手順前送り"
        Me.btnPrevTejun.Location = New System.Drawing.Point(24, 407)
        Me.btnPrevTejun.Name = "btnPrevTejun"
        Me.btnPrevTejun.Size = New System.Drawing.Size(30, 33)
        Me.btnPrevTejun.TabIndex = 3
        '
        'lblTejun4
        '
        Me.lblTejun4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTejun4.Location = New System.Drawing.Point(31, 178)
        Me.lblTejun4.MaximumWidth = 0
        Me.lblTejun4.Name = "lblTejun4"
        Me.lblTejun4.Size = New System.Drawing.Size(278, 224)
        Me.lblTejun4.TabIndex = 2
        Me.lblTejun4.Text = "１２３４５６７８９０１２３４５６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８９０１２３４５６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８９０１２３４５６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８９０１２３４５６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８９０１２３４５６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３" & _
            "４５６７８９０１２３４５６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８９０１２３４５６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８９０１２３４５６" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８９０１２３４５６"
        '
        'lblPage
        '
        Me.lblPage.AutoSize = True
        Me.lblPage.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lblPage.Location = New System.Drawing.Point(138, 412)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(39, 23)
        Me.lblPage.TabIndex = 1
        Me.lblPage.Text = "1/1"
        Me.lblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTejun3
        '
        Me.lblTejun3.AutoSize = True
        Me.lblTejun3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTejun3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lblTejun3.Location = New System.Drawing.Point(59, 156)
        Me.lblTejun3.Name = "lblTejun3"
        Me.lblTejun3.Size = New System.Drawing.Size(55, 23)
        Me.lblTejun3.TabIndex = 1
        Me.lblTejun3.Text = "手順１"
        '
        'lblTejun1
        '
        Me.lblTejun1.AutoSize = True
        Me.lblTejun1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTejun1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lblTejun1.Location = New System.Drawing.Point(56, 25)
        Me.lblTejun1.Name = "lblTejun1"
        Me.lblTejun1.Size = New System.Drawing.Size(70, 23)
        Me.lblTejun1.TabIndex = 1
        Me.lblTejun1.Text = "成績管理"
        '
        'ComHimaPicture2
        '
        Me.ComHimaPicture2.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPicture2.FontSize = 9.0!
        Me.ComHimaPicture2.ImageName = "P_タイトルまる_オレンジ"
        Me.ComHimaPicture2.Location = New System.Drawing.Point(36, 159)
        Me.ComHimaPicture2.Name = "ComHimaPicture2"
        Me.ComHimaPicture2.Size = New System.Drawing.Size(15, 15)
        Me.ComHimaPicture2.TabIndex = 0
        Me.ComHimaPicture2.TabStop = False
        Me.ComHimaPicture2.イメージ固定 = False
        '
        'ComHimaPicture1
        '
        Me.ComHimaPicture1.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPicture1.FontSize = 9.0!
        Me.ComHimaPicture1.ImageName = "P_タイトルまる_オレンジ"
        Me.ComHimaPicture1.Location = New System.Drawing.Point(37, 28)
        Me.ComHimaPicture1.Name = "ComHimaPicture1"
        Me.ComHimaPicture1.Size = New System.Drawing.Size(15, 15)
        Me.ComHimaPicture1.TabIndex = 0
        Me.ComHimaPicture1.TabStop = False
        Me.ComHimaPicture1.イメージ固定 = False
        '
        'picElvebex
        '
        Me.picElvebex.BackColor = System.Drawing.Color.Transparent
        Me.picElvebex.FontSize = 9.0!
        Me.picElvebex.ImageName = "I_久留米市"
        Me.picElvebex.Location = New System.Drawing.Point(248, 7)
        Me.picElvebex.Name = "picElvebex"
        Me.picElvebex.Size = New System.Drawing.Size(55, 38)
        Me.picElvebex.TabIndex = 26
        Me.picElvebex.TabStop = False
        Me.picElvebex.イメージ固定 = False
        '
        'lblSpecial
        '
        Me.lblSpecial.BackColor = System.Drawing.Color.Transparent
        Me.lblSpecial.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSpecial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSpecial.Location = New System.Drawing.Point(248, 17)
        Me.lblSpecial.MaximumWidth = 0
        Me.lblSpecial.Name = "lblSpecial"
        Me.lblSpecial.Size = New System.Drawing.Size(170, 18)
        Me.lblSpecial.TabIndex = 27
        Me.lblSpecial.Text = "糸島市版"
        Me.lblSpecial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDate.ForeColor = System.Drawing.Color.White
        Me.lblDate.Location = New System.Drawing.Point(40, 41)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(299, 36)
        Me.lblDate.TabIndex = 5
        Me.lblDate.Text = "DateLabel1"
        Me.lblDate.ラベル年フォントサイズ = 12.0!
        Me.lblDate.ラベル月日フォントサイズ = 15.75!
        Me.lblDate.年フォントサイズ = 14.25!
        Me.lblDate.日付 = New Date(2016, 2, 10, 12, 48, 11, 230)
        Me.lblDate.曜日フォントサイズ = 15.75!
        Me.lblDate.月日フォントサイズ = 20.25!
        '
        'F_Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Controls.Add(Me.lblSpecial)
        Me.Controls.Add(Me.picElvebex)
        Me.Controls.Add(Me.pnlSetumei)
        Me.Controls.Add(Me.btnSubMenu6)
        Me.Controls.Add(Me.btnSubMenu5)
        Me.Controls.Add(Me.btnSubMenu4)
        Me.Controls.Add(Me.btnSubMenu3)
        Me.Controls.Add(Me.btnSubMenu2)
        Me.Controls.Add(Me.btnSubMenu1)
        Me.Controls.Add(Me.btnKomoku1)
        Me.Controls.Add(Me.btnKomoku5)
        Me.Controls.Add(Me.btnOnOff)
        Me.Controls.Add(Me.btnKomoku9)
        Me.Controls.Add(Me.btnKomoku8)
        Me.Controls.Add(Me.btnKomoku4)
        Me.Controls.Add(Me.btnKomoku7)
        Me.Controls.Add(Me.btnKomoku3)
        Me.Controls.Add(Me.btnKomoku6)
        Me.Controls.Add(Me.btnKomoku2)
        Me.Controls.Add(Me.btnMenu6)
        Me.Controls.Add(Me.btnMenu5)
        Me.Controls.Add(Me.btnMenu1)
        Me.Controls.Add(Me.btnMenu4)
        Me.Controls.Add(Me.btnMenu2)
        Me.Controls.Add(Me.btnMenu3)
        Me.Controls.Add(Me.lblTalk2)
        Me.Controls.Add(Me.lblTalk1)
        Me.Controls.Add(Me.pnlZenkoYotei)
        Me.Controls.Add(Me.pnlZenkoSeiseki)
        Me.Controls.Add(Me.picZenko)
        Me.Controls.Add(Me.chkSenka)
        Me.Controls.Add(Me.cmbNen)
        Me.Controls.Add(Me.btnSensei)
        Me.Controls.Add(Me.picTooltip)
        Me.Controls.Add(Me.picHimawari)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnToiawase)
        Me.Controls.Add(Me.picKomoku)
        Me.Controls.Add(Me.picBoard)
        Me.Controls.Add(Me.pnlZenkoSetumei)
        Me.Controls.Add(Me.pnlYotei)
        Me.ImageName = "メインメニュー背景"
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.Name = "F_Menu"
        Me.Opacity = 1
        Me.Tag = ""
        Me.Text = "ひまわり先生"
        Me.UseMaximumButton = False
        Me.Controls.SetChildIndex(Me.pnlYotei, 0)
        Me.Controls.SetChildIndex(Me.pnlZenkoSetumei, 0)
        Me.Controls.SetChildIndex(Me.picBoard, 0)
        Me.Controls.SetChildIndex(Me.picKomoku, 0)
        Me.Controls.SetChildIndex(Me.btnToiawase, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.picHimawari, 0)
        Me.Controls.SetChildIndex(Me.picTooltip, 0)
        Me.Controls.SetChildIndex(Me.btnSensei, 0)
        Me.Controls.SetChildIndex(Me.cmbNen, 0)
        Me.Controls.SetChildIndex(Me.chkSenka, 0)
        Me.Controls.SetChildIndex(Me.picZenko, 0)
        Me.Controls.SetChildIndex(Me.pnlZenkoSeiseki, 0)
        Me.Controls.SetChildIndex(Me.pnlZenkoYotei, 0)
        Me.Controls.SetChildIndex(Me.lblTalk1, 0)
        Me.Controls.SetChildIndex(Me.lblTalk2, 0)
        Me.Controls.SetChildIndex(Me.btnMenu3, 0)
        Me.Controls.SetChildIndex(Me.btnMenu2, 0)
        Me.Controls.SetChildIndex(Me.btnMenu4, 0)
        Me.Controls.SetChildIndex(Me.btnMenu1, 0)
        Me.Controls.SetChildIndex(Me.btnMenu5, 0)
        Me.Controls.SetChildIndex(Me.btnMenu6, 0)
        Me.Controls.SetChildIndex(Me.btnKomoku2, 0)
        Me.Controls.SetChildIndex(Me.btnKomoku6, 0)
        Me.Controls.SetChildIndex(Me.btnKomoku3, 0)
        Me.Controls.SetChildIndex(Me.btnKomoku7, 0)
        Me.Controls.SetChildIndex(Me.btnKomoku4, 0)
        Me.Controls.SetChildIndex(Me.btnKomoku8, 0)
        Me.Controls.SetChildIndex(Me.btnKomoku9, 0)
        Me.Controls.SetChildIndex(Me.btnOnOff, 0)
        Me.Controls.SetChildIndex(Me.btnKomoku5, 0)
        Me.Controls.SetChildIndex(Me.btnKomoku1, 0)
        Me.Controls.SetChildIndex(Me.btnSubMenu1, 0)
        Me.Controls.SetChildIndex(Me.btnSubMenu2, 0)
        Me.Controls.SetChildIndex(Me.btnSubMenu3, 0)
        Me.Controls.SetChildIndex(Me.btnSubMenu4, 0)
        Me.Controls.SetChildIndex(Me.btnSubMenu5, 0)
        Me.Controls.SetChildIndex(Me.btnSubMenu6, 0)
        Me.Controls.SetChildIndex(Me.pnlSetumei, 0)
        Me.Controls.SetChildIndex(Me.picElvebex, 0)
        Me.Controls.SetChildIndex(Me.lblSpecial, 0)
        CType(Me.picBoard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHimawari, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTooltip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picZenko, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlYotei.ResumeLayout(False)
        Me.pnlHaikei1.ResumeLayout(False)
        Me.pnlYoteiSub.ResumeLayout(False)
        Me.pnlYoteiSub.PerformLayout()
        Me.pnlHaikei2.ResumeLayout(False)
        Me.ComHimaPanel2.ResumeLayout(False)
        Me.ComHimaPanel2.PerformLayout()
        CType(Me.picKomoku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlZenkoSetumei.ResumeLayout(False)
        Me.pnlZenkoHaikei.ResumeLayout(False)
        Me.pnlZenkoHaikei.PerformLayout()
        CType(Me.ComHimaPicture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComHimaPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picElvebex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
