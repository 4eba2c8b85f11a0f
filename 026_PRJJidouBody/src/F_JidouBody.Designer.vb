Partial Class F_JidouBody
    Inherits ComControl.ComHimaFormC

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Spin4 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin5 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin6 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lstJido = New ComControl.ComListJido()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlJidoInfo = New System.Windows.Forms.Panel()
        Me.txtSeihi = New ComControl.ComNumber()
        Me.txtSeituki = New ComControl.ComNumber()
        Me.txtSeinen = New ComControl.ComNumber()
        Me.cmbSex = New ComControl.ComClassicComboBox()
        Me.lblAge2 = New System.Windows.Forms.Label()
        Me.lblAge1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtEyeB = New ComControl.ComEdit()
        Me.txtEyeL = New ComControl.ComEdit()
        Me.txtEyeR = New ComControl.ComEdit()
        Me.txtSMemo = New ComControl.ComEdit()
        Me.txtEarB = New ComControl.ComEdit()
        Me.txtEarL = New ComControl.ComEdit()
        Me.txtEarR = New ComControl.ComEdit()
        Me.txtZako = New ComControl.ComNumber()
        Me.txtWeight = New ComControl.ComNumber()
        Me.txtHight = New ComControl.ComNumber()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtTai8Avg = New ComControl.ComNumber()
        Me.txtTai82 = New ComControl.ComNumber()
        Me.txtTai81 = New ComControl.ComNumber()
        Me.txtTai7Avg = New ComControl.ComNumber()
        Me.txtTai72 = New ComControl.ComNumber()
        Me.txtTai71 = New ComControl.ComNumber()
        Me.txtTai6Avg = New ComControl.ComNumber()
        Me.txtTai6 = New ComControl.ComNumber()
        Me.txtTai5Avg = New ComControl.ComNumber()
        Me.txtTai5 = New ComControl.ComNumber()
        Me.txtTai4Avg = New ComControl.ComNumber()
        Me.txtTai42 = New ComControl.ComNumber()
        Me.txtTai41 = New ComControl.ComNumber()
        Me.txtTai3Avg = New ComControl.ComNumber()
        Me.txtTai32 = New ComControl.ComNumber()
        Me.txtTai31 = New ComControl.ComNumber()
        Me.txtTai2Avg = New ComControl.ComNumber()
        Me.txtTai2 = New ComControl.ComNumber()
        Me.txtTai1Avg = New ComControl.ComNumber()
        Me.txtTai1 = New ComControl.ComNumber()
        Me.txtTai1LAvg = New ComControl.ComNumber()
        Me.txtTai1RAvg = New ComControl.ComNumber()
        Me.txtTai12L = New ComControl.ComNumber()
        Me.txtTai12R = New ComControl.ComNumber()
        Me.txtTai11L = New ComControl.ComNumber()
        Me.txtTai11R = New ComControl.ComNumber()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.lblTaisou = New System.Windows.Forms.Label()
        Me.lblTaiVal = New System.Windows.Forms.Label()
        Me.lblTai8Val = New System.Windows.Forms.Label()
        Me.lblTai7Val = New System.Windows.Forms.Label()
        Me.lblTai6Val = New System.Windows.Forms.Label()
        Me.lblTai5Val = New System.Windows.Forms.Label()
        Me.lblTai4Val = New System.Windows.Forms.Label()
        Me.lblTai3Val = New System.Windows.Forms.Label()
        Me.lblTai2Val = New System.Windows.Forms.Label()
        Me.lblTai1Val = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtSinhi = New ComControl.ComNumber()
        Me.txtSintuki = New ComControl.ComNumber()
        Me.txtSinnen = New ComControl.ComNumber()
        Me.txtTaihi = New ComControl.ComNumber()
        Me.txtTaituki = New ComControl.ComNumber()
        Me.txtTainen = New ComControl.ComNumber()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.btnClear = New ComControl.ComHimaButton()
        Me.btnAllInput = New ComControl.ComHimaButton()
        Me.btnHyokaFnc = New ComControl.ComHimaButton()
        Me.Label72 = New System.Windows.Forms.Label()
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
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlJidoInfo.SuspendLayout()
        CType(Me.txtSeihi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSeituki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSeinen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEyeB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEyeL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEyeR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEarB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEarL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEarR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZako, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.txtTai8Avg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai82, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai81, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai7Avg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai72, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai6Avg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai5Avg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai4Avg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai3Avg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai2Avg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai1Avg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai1LAvg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai1RAvg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai12L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai12R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai11L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTai11R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSinhi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSintuki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSinnen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTaihi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTaituki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTainen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.ArrangeValue = 10
        Me.pnlRight.Controls.Add(Me.btnHyokaFnc)
        Me.pnlRight.Controls.Add(Me.btnAllInput)
        Me.pnlRight.Controls.Add(Me.btnClear)
        Me.pnlRight.Controls.Add(Me.ComHimaSubPanel1)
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
        Me.pnlFill.Controls.Add(Me.Label150)
        Me.pnlFill.Controls.Add(Me.Label151)
        Me.pnlFill.Controls.Add(Me.Label152)
        Me.pnlFill.Controls.Add(Me.Label25)
        Me.pnlFill.Controls.Add(Me.lstJido)
        Me.pnlFill.Controls.Add(Me.txtSinhi)
        Me.pnlFill.Controls.Add(Me.txtSintuki)
        Me.pnlFill.Controls.Add(Me.txtSinnen)
        Me.pnlFill.Controls.Add(Me.txtTaihi)
        Me.pnlFill.Controls.Add(Me.txtTaituki)
        Me.pnlFill.Controls.Add(Me.txtTainen)
        Me.pnlFill.Controls.Add(Me.Label72)
        Me.pnlFill.Controls.Add(Me.TabControl1)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(168, 7)
        '
        'pnlUndoRedo
        '
        Me.pnlUndoRedo.Location = New System.Drawing.Point(1043, 65)
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(472, 23)
        Me.Label7.TabIndex = 1463
        Me.Label7.Text = "児童を選択して、総合的な学習の評価を入力してください。"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(811, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 12)
        Me.Label8.TabIndex = 1516
        Me.Label8.Text = "にリンクしています。"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(762, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 1514
        Me.Label9.Text = "指導要録"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(663, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 12)
        Me.Label10.TabIndex = 1517
        Me.Label10.Text = "で貼り付けできます。"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(625, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 1513
        Me.Label14.Text = "通知表"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(610, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 1515
        Me.Label15.Text = "※"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lstJido
        '
        Me.lstJido.Location = New System.Drawing.Point(7, 6)
        Me.lstJido.Margin = New System.Windows.Forms.Padding(10)
        Me.lstJido.Name = "lstJido"
        Me.lstJido.SelectedIndex = -1
        Me.lstJido.SelectedValue = ""
        Me.lstJido.Size = New System.Drawing.Size(160, 550)
        Me.lstJido.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.TabControl1.ItemSize = New System.Drawing.Size(124, 22)
        Me.TabControl1.Location = New System.Drawing.Point(180, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(641, 550)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(633, 520)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "身体情報"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.Controls.Add(Me.pnlJidoInfo)
        Me.Panel1.Controls.Add(Me.txtEyeB)
        Me.Panel1.Controls.Add(Me.txtEyeL)
        Me.Panel1.Controls.Add(Me.txtEyeR)
        Me.Panel1.Controls.Add(Me.txtSMemo)
        Me.Panel1.Controls.Add(Me.txtEarB)
        Me.Panel1.Controls.Add(Me.txtEarL)
        Me.Panel1.Controls.Add(Me.txtEarR)
        Me.Panel1.Controls.Add(Me.txtZako)
        Me.Panel1.Controls.Add(Me.txtWeight)
        Me.Panel1.Controls.Add(Me.txtHight)
        Me.Panel1.Controls.Add(Me.Label65)
        Me.Panel1.Controls.Add(Me.Label66)
        Me.Panel1.Controls.Add(Me.Label67)
        Me.Panel1.Controls.Add(Me.Label63)
        Me.Panel1.Controls.Add(Me.Label108)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label98)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label100)
        Me.Panel1.Controls.Add(Me.Label102)
        Me.Panel1.Controls.Add(Me.Label97)
        Me.Panel1.Controls.Add(Me.Label99)
        Me.Panel1.Controls.Add(Me.Label101)
        Me.Panel1.Controls.Add(Me.Label103)
        Me.Panel1.Controls.Add(Me.Label105)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Controls.Add(Me.Label107)
        Me.Panel1.Controls.Add(Me.Label109)
        Me.Panel1.Controls.Add(Me.Label110)
        Me.Panel1.Controls.Add(Me.Label111)
        Me.Panel1.Controls.Add(Me.Label112)
        Me.Panel1.Controls.Add(Me.Label113)
        Me.Panel1.Controls.Add(Me.Label114)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(633, 520)
        Me.Panel1.TabIndex = 0
        '
        'pnlJidoInfo
        '
        Me.pnlJidoInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.pnlJidoInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlJidoInfo.Controls.Add(Me.txtSeihi)
        Me.pnlJidoInfo.Controls.Add(Me.txtSeituki)
        Me.pnlJidoInfo.Controls.Add(Me.txtSeinen)
        Me.pnlJidoInfo.Controls.Add(Me.cmbSex)
        Me.pnlJidoInfo.Controls.Add(Me.lblAge2)
        Me.pnlJidoInfo.Controls.Add(Me.lblAge1)
        Me.pnlJidoInfo.Controls.Add(Me.Label1)
        Me.pnlJidoInfo.Controls.Add(Me.Label2)
        Me.pnlJidoInfo.Controls.Add(Me.Label3)
        Me.pnlJidoInfo.Controls.Add(Me.Label11)
        Me.pnlJidoInfo.Controls.Add(Me.Label13)
        Me.pnlJidoInfo.Controls.Add(Me.Label4)
        Me.pnlJidoInfo.Controls.Add(Me.Label5)
        Me.pnlJidoInfo.Controls.Add(Me.Label16)
        Me.pnlJidoInfo.Controls.Add(Me.Label17)
        Me.pnlJidoInfo.Location = New System.Drawing.Point(4, 4)
        Me.pnlJidoInfo.Name = "pnlJidoInfo"
        Me.pnlJidoInfo.Size = New System.Drawing.Size(625, 49)
        Me.pnlJidoInfo.TabIndex = 0
        '
        'txtSeihi
        '
        Me.txtSeihi.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSeihi.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.DefaultValue
        Me.txtSeihi.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtSeihi.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtSeihi.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSeihi.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtSeihi.HighlightText = True
        Me.txtSeihi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSeihi.Location = New System.Drawing.Point(300, 11)
        Me.txtSeihi.MaxValue = New Decimal(New Integer() {31, 0, 0, 0})
        Me.txtSeihi.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSeihi.MoveType = ComControl.ComNumber.遷移タイプ.数値
        Me.txtSeihi.Name = "txtSeihi"
        Me.txtSeihi.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSeihi.Size = New System.Drawing.Size(30, 26)
        Spin4.Enabled = False
        Me.txtSeihi.Spin = Spin4
        Me.txtSeihi.TabIndex = 3
        Me.txtSeihi.TagSave = False
        Me.txtSeihi.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtSeihi.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtSeihi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSeihi.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Plus
        '
        'txtSeituki
        '
        Me.txtSeituki.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSeituki.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.DefaultValue
        Me.txtSeituki.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtSeituki.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtSeituki.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSeituki.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtSeituki.HighlightText = True
        Me.txtSeituki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSeituki.Location = New System.Drawing.Point(242, 11)
        Me.txtSeituki.MaxValue = New Decimal(New Integer() {12, 0, 0, 0})
        Me.txtSeituki.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSeituki.MoveType = ComControl.ComNumber.遷移タイプ.数値
        Me.txtSeituki.Name = "txtSeituki"
        Me.txtSeituki.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSeituki.Size = New System.Drawing.Size(30, 26)
        Spin5.Enabled = False
        Me.txtSeituki.Spin = Spin5
        Me.txtSeituki.TabIndex = 2
        Me.txtSeituki.TagSave = False
        Me.txtSeituki.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtSeituki.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtSeituki.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSeituki.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Plus
        '
        'txtSeinen
        '
        Me.txtSeinen.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSeinen.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.DefaultValue
        Me.txtSeinen.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.txtSeinen.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.Right, True, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.txtSeinen.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSeinen.Format = New GrapeCity.Win.Input.Interop.NumberFormat("#####", "", "", "-", "", "", "")
        Me.txtSeinen.HighlightText = True
        Me.txtSeinen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSeinen.Location = New System.Drawing.Point(175, 11)
        Me.txtSeinen.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtSeinen.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSeinen.MoveType = ComControl.ComNumber.遷移タイプ.数値
        Me.txtSeinen.Name = "txtSeinen"
        Me.txtSeinen.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSeinen.Size = New System.Drawing.Size(39, 26)
        Spin6.Enabled = False
        Me.txtSeinen.Spin = Spin6
        Me.txtSeinen.TabIndex = 1
        Me.txtSeinen.TagSave = False
        Me.txtSeinen.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.txtSeinen.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtSeinen.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSeinen.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Plus
        '
        'cmbSex
        '
        Me.cmbSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSex.FirstBrank = False
        Me.cmbSex.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!)
        Me.cmbSex.IntegralHeight = False
        Me.cmbSex.Location = New System.Drawing.Point(44, 11)
        Me.cmbSex.Name = "cmbSex"
        Me.cmbSex.Size = New System.Drawing.Size(55, 24)
        Me.cmbSex.TabIndex = 0
        Me.cmbSex.Value = ""
        '
        'lblAge2
        '
        Me.lblAge2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAge2.Location = New System.Drawing.Point(564, 11)
        Me.lblAge2.Name = "lblAge2"
        Me.lblAge2.Size = New System.Drawing.Size(30, 26)
        Me.lblAge2.TabIndex = 353
        Me.lblAge2.Text = "11"
        Me.lblAge2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAge1
        '
        Me.lblAge1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAge1.Location = New System.Drawing.Point(400, 11)
        Me.lblAge1.Name = "lblAge1"
        Me.lblAge1.Size = New System.Drawing.Size(30, 26)
        Me.lblAge1.TabIndex = 352
        Me.lblAge1.Text = "12"
        Me.lblAge1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(331, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 35)
        Me.Label1.TabIndex = 348
        Me.Label1.Text = "日"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(100, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 35)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "生年月日"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(273, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 35)
        Me.Label3.TabIndex = 347
        Me.Label3.Text = "月"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(461, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(102, 35)
        Me.Label11.TabIndex = 343
        Me.Label11.Text = "(4月1日現在"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(595, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 35)
        Me.Label13.TabIndex = 338
        Me.Label13.Text = "歳)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(-2, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 35)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "性別"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(215, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 35)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "年"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(431, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 35)
        Me.Label16.TabIndex = 345
        Me.Label16.Text = "歳"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(357, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 35)
        Me.Label17.TabIndex = 344
        Me.Label17.Text = "年齢"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtEyeB
        '
        Me.txtEyeB.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtEyeB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEyeB.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtEyeB.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtEyeB.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtEyeB.HighlightText = True
        Me.txtEyeB.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEyeB.Location = New System.Drawing.Point(261, 289)
        Me.txtEyeB.MaxLength = 10
        Me.txtEyeB.MoveType = ComControl.ComEdit.遷移タイプ.数値
        Me.txtEyeB.Name = "txtEyeB"
        Me.txtEyeB.NoChangeBackColor = False
        Me.txtEyeB.ScrollBarControl = True
        Me.txtEyeB.ShowContextMenu = False
        Me.txtEyeB.Size = New System.Drawing.Size(55, 30)
        Me.txtEyeB.TabIndex = 6
        Me.txtEyeB.TagSave = False
        Me.txtEyeB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEyeB.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtEyeB.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtEyeB.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtEyeB.WordWrap = False
        Me.txtEyeB.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtEyeL
        '
        Me.txtEyeL.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtEyeL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEyeL.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtEyeL.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtEyeL.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtEyeL.HighlightText = True
        Me.txtEyeL.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEyeL.Location = New System.Drawing.Point(261, 252)
        Me.txtEyeL.MaxLength = 10
        Me.txtEyeL.MoveType = ComControl.ComEdit.遷移タイプ.数値
        Me.txtEyeL.Name = "txtEyeL"
        Me.txtEyeL.NoChangeBackColor = False
        Me.txtEyeL.ScrollBarControl = True
        Me.txtEyeL.ShowContextMenu = False
        Me.txtEyeL.Size = New System.Drawing.Size(55, 30)
        Me.txtEyeL.TabIndex = 5
        Me.txtEyeL.TagSave = False
        Me.txtEyeL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEyeL.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtEyeL.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtEyeL.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtEyeL.WordWrap = False
        Me.txtEyeL.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtEyeR
        '
        Me.txtEyeR.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtEyeR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEyeR.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtEyeR.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtEyeR.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtEyeR.HighlightText = True
        Me.txtEyeR.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEyeR.Location = New System.Drawing.Point(261, 215)
        Me.txtEyeR.MaxLength = 10
        Me.txtEyeR.MoveType = ComControl.ComEdit.遷移タイプ.数値
        Me.txtEyeR.Name = "txtEyeR"
        Me.txtEyeR.NoChangeBackColor = False
        Me.txtEyeR.ScrollBarControl = True
        Me.txtEyeR.ShowContextMenu = False
        Me.txtEyeR.Size = New System.Drawing.Size(55, 30)
        Me.txtEyeR.TabIndex = 4
        Me.txtEyeR.TagSave = False
        Me.txtEyeR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEyeR.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtEyeR.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtEyeR.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtEyeR.WordWrap = False
        Me.txtEyeR.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtSMemo
        '
        Me.txtSMemo.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSMemo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSMemo.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtSMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSMemo.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtSMemo.HighlightText = True
        Me.txtSMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSMemo.Location = New System.Drawing.Point(182, 453)
        Me.txtSMemo.MaxLength = 20
        Me.txtSMemo.MoveType = ComControl.ComEdit.遷移タイプ.数値
        Me.txtSMemo.Name = "txtSMemo"
        Me.txtSMemo.NoChangeBackColor = False
        Me.txtSMemo.ScrollBarControl = True
        Me.txtSMemo.ShowContextMenu = False
        Me.txtSMemo.Size = New System.Drawing.Size(328, 25)
        Me.txtSMemo.TabIndex = 10
        Me.txtSMemo.TagSave = False
        Me.txtSMemo.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtSMemo.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtSMemo.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtSMemo.WordWrap = False
        Me.txtSMemo.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtEarB
        '
        Me.txtEarB.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtEarB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEarB.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtEarB.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtEarB.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtEarB.HighlightText = True
        Me.txtEarB.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEarB.Location = New System.Drawing.Point(261, 400)
        Me.txtEarB.MaxLength = 1
        Me.txtEarB.MoveType = ComControl.ComEdit.遷移タイプ.数値
        Me.txtEarB.Name = "txtEarB"
        Me.txtEarB.NoChangeBackColor = False
        Me.txtEarB.ScrollBarControl = True
        Me.txtEarB.ShowContextMenu = False
        Me.txtEarB.Size = New System.Drawing.Size(55, 30)
        Me.txtEarB.TabIndex = 9
        Me.txtEarB.TagSave = False
        Me.txtEarB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEarB.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtEarB.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtEarB.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtEarB.WordWrap = False
        Me.txtEarB.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtEarL
        '
        Me.txtEarL.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtEarL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEarL.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtEarL.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtEarL.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtEarL.HighlightText = True
        Me.txtEarL.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEarL.Location = New System.Drawing.Point(261, 363)
        Me.txtEarL.MaxLength = 1
        Me.txtEarL.MoveType = ComControl.ComEdit.遷移タイプ.数値
        Me.txtEarL.Name = "txtEarL"
        Me.txtEarL.NoChangeBackColor = False
        Me.txtEarL.ScrollBarControl = True
        Me.txtEarL.ShowContextMenu = False
        Me.txtEarL.Size = New System.Drawing.Size(55, 30)
        Me.txtEarL.TabIndex = 8
        Me.txtEarL.TagSave = False
        Me.txtEarL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEarL.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtEarL.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtEarL.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtEarL.WordWrap = False
        Me.txtEarL.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtEarR
        '
        Me.txtEarR.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtEarR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEarR.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtEarR.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!)
        Me.txtEarR.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtEarR.HighlightText = True
        Me.txtEarR.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEarR.Location = New System.Drawing.Point(261, 326)
        Me.txtEarR.MaxLength = 1
        Me.txtEarR.MoveType = ComControl.ComEdit.遷移タイプ.数値
        Me.txtEarR.Name = "txtEarR"
        Me.txtEarR.NoChangeBackColor = False
        Me.txtEarR.ScrollBarControl = True
        Me.txtEarR.ShowContextMenu = False
        Me.txtEarR.Size = New System.Drawing.Size(55, 30)
        Me.txtEarR.TabIndex = 7
        Me.txtEarR.TagSave = False
        Me.txtEarR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtEarR.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtEarR.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtEarR.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtEarR.WordWrap = False
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
