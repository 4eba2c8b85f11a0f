Partial Class F_JisuHyo
    Inherits ComControl.ComHimaFormB

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstNenClass = New System.Windows.Forms.ListBox()
        Me.vsbTime2 = New System.Windows.Forms.VScrollBar()
        Me.vsbTime = New System.Windows.Forms.VScrollBar()
        Me.panGlaff3 = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.panGlaff2 = New System.Windows.Forms.Panel()
        Me.panGlaff1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.vsbTime3 = New System.Windows.Forms.VScrollBar()
        Me.cmbFromMonth = New ComControl.ComClassicComboBox()
        Me.cmbToMonth = New ComControl.ComClassicComboBox()
        Me.NlblSou4 = New ComControl.ComHimaLabel()
        Me.GlblSou4 = New ComControl.ComHimaLabel()
        Me.MlblSou4 = New ComControl.ComHimaLabel()
        Me.NlblSou0 = New ComControl.ComHimaLabel()
        Me.NlblSou1 = New ComControl.ComHimaLabel()
        Me.NlblSou2 = New ComControl.ComHimaLabel()
        Me.NlblSou3 = New ComControl.ComHimaLabel()
        Me.GlblSou1 = New ComControl.ComHimaLabel()
        Me.GlblSou2 = New ComControl.ComHimaLabel()
        Me.GlblSou3 = New ComControl.ComHimaLabel()
        Me.MlblSou2 = New ComControl.ComHimaLabel()
        Me.MlblSou3 = New ComControl.ComHimaLabel()
        Me.GlblSou0 = New ComControl.ComHimaLabel()
        Me.MlblSou1 = New ComControl.ComHimaLabel()
        Me.MlblSou0 = New ComControl.ComHimaLabel()
        Me.lblKei = New ComControl.ComHimaLabel()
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
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.ImageName = "メニューに戻る"
        Me.btnClose.Location = New System.Drawing.Point(989, EXCEL_CELL_COUNT)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(854, EXCEL_CELL_COUNT)
        '
        'pnlFill
        '
        Me.pnlFill.AutoScroll = True
        Me.pnlFill.Controls.Add(Me.NlblSou4)
        Me.pnlFill.Controls.Add(Me.GlblSou4)
        Me.pnlFill.Controls.Add(Me.MlblSou4)
        Me.pnlFill.Controls.Add(Me.NlblSou0)
        Me.pnlFill.Controls.Add(Me.NlblSou1)
        Me.pnlFill.Controls.Add(Me.NlblSou2)
        Me.pnlFill.Controls.Add(Me.NlblSou3)
        Me.pnlFill.Controls.Add(Me.GlblSou1)
        Me.pnlFill.Controls.Add(Me.GlblSou2)
        Me.pnlFill.Controls.Add(Me.GlblSou3)
        Me.pnlFill.Controls.Add(Me.MlblSou2)
        Me.pnlFill.Controls.Add(Me.MlblSou3)
        Me.pnlFill.Controls.Add(Me.GlblSou0)
        Me.pnlFill.Controls.Add(Me.MlblSou1)
        Me.pnlFill.Controls.Add(Me.MlblSou0)
        Me.pnlFill.Controls.Add(Me.lblKei)
        Me.pnlFill.Controls.Add(Me.cmbToMonth)
        Me.pnlFill.Controls.Add(Me.cmbFromMonth)
        Me.pnlFill.Controls.Add(Me.vsbTime3)
        Me.pnlFill.Controls.Add(Me.Label42)
        Me.pnlFill.Controls.Add(Me.vsbTime2)
        Me.pnlFill.Controls.Add(Me.vsbTime)
        Me.pnlFill.Controls.Add(Me.panGlaff3)
        Me.pnlFill.Controls.Add(Me.Label43)
        Me.pnlFill.Controls.Add(Me.Label44)
        Me.pnlFill.Controls.Add(Me.Label45)
        Me.pnlFill.Controls.Add(Me.Label46)
        Me.pnlFill.Controls.Add(Me.Label47)
        Me.pnlFill.Controls.Add(Me.Label40)
        Me.pnlFill.Controls.Add(Me.Label41)
        Me.pnlFill.Controls.Add(Me.Label26)
        Me.pnlFill.Controls.Add(Me.Label27)
        Me.pnlFill.Controls.Add(Me.Label38)
        Me.pnlFill.Controls.Add(Me.Label39)
        Me.pnlFill.Controls.Add(Me.Label37)
        Me.pnlFill.Controls.Add(Me.Label36)
        Me.pnlFill.Controls.Add(Me.Label35)
        Me.pnlFill.Controls.Add(Me.Label34)
        Me.pnlFill.Controls.Add(Me.Label33)
        Me.pnlFill.Controls.Add(Me.Label32)
        Me.pnlFill.Controls.Add(Me.Label30)
        Me.pnlFill.Controls.Add(Me.panGlaff2)
        Me.pnlFill.Controls.Add(Me.panGlaff1)
        Me.pnlFill.Controls.Add(Me.Label3)
        Me.pnlFill.Controls.Add(Me.Label9)
        Me.pnlFill.Controls.Add(Me.Label8)
        Me.pnlFill.Controls.Add(Me.Label7)
        Me.pnlFill.Controls.Add(Me.Label6)
        Me.pnlFill.Controls.Add(Me.Label5)
        Me.pnlFill.Controls.Add(Me.Label4)
        Me.pnlFill.Controls.Add(Me.Label1)
        Me.pnlFill.Controls.Add(Me.Label2)
        Me.pnlFill.Controls.Add(Me.lstNenClass)
        Me.pnlFill.Location = New System.Drawing.Point(8, 49)
        Me.pnlFill.Size = New System.Drawing.Size(1103, 558)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(154, 7)
        '
        'cmbGaki
        '
        Me.cmbGaki.Location = New System.Drawing.Point(18, 7)
        '
        'pnlBase
        '
        Me.pnlBase.MinimumSize = New System.Drawing.Size(1118, 620)
        Me.pnlBase.Size = New System.Drawing.Size(1118, 620)
        '
        'btnExcel
        '
        Me.btnExcel.Location = New System.Drawing.Point(643, 7)
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(786, 7)
        '
        'cmbNendo
        '
        Me.cmbNendo.Location = New System.Drawing.Point(32, 7)
        Me.cmbNendo.並び順 = ComControl.ComHimaNendoCombo.年度並び順.Normal
        '
        'cmbKumi
        '
        Me.cmbKumi.Location = New System.Drawing.Point(181, 7)
        '
        'XlsCreator1
        '
        Me.XlsCreator1.AppParams = Nothing
        Me.XlsCreator1.ChangeNameAddressMode = False
        Me.XlsCreator1.ChangeRefSheetAddressMode = False
        Me.XlsCreator1.TemporaryPath = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(31, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 23)
        Me.Label1.TabIndex = 1969
        Me.Label1.Text = "クラス選択をします"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(4, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 23)
        Me.Label2.TabIndex = 1968
        Me.Label2.Text = "▼"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lstNenClass
        '
        Me.lstNenClass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstNenClass.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstNenClass.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstNenClass.FormattingEnabled = True
        Me.lstNenClass.ItemHeight = 16
        Me.lstNenClass.Items.AddRange(New Object() {"1  aaaa", "2  bbbb"})
        Me.lstNenClass.Location = New System.Drawing.Point(5, 35)
        Me.lstNenClass.Name = "lstNenClass"
        Me.lstNenClass.Size = New System.Drawing.Size(224, 514)
        Me.lstNenClass.TabIndex = 1967
        '
        'vsbTime2
        '
        Me.vsbTime2.LargeChange = 438
        Me.vsbTime2.Location = New System.Drawing.Point(818, 85)
        Me.vsbTime2.Maximum = 690
        Me.vsbTime2.Name = "vsbTime2"
        Me.vsbTime2.Size = New System.Drawing.Size(17, 436)
        Me.vsbTime2.SmallChange = 5
        Me.vsbTime2.TabIndex = 2771
        '
        'vsbTime
        '
        Me.vsbTime.LargeChange = 438
        Me.vsbTime.Location = New System.Drawing.Point(556, 85)
        Me.vsbTime.Maximum = 690
        Me.vsbTime.Name = "vsbTime"
        Me.vsbTime.Size = New System.Drawing.Size(17, 436)
        Me.vsbTime.SmallChange = 5
        Me.vsbTime.TabIndex = 2770
        '
        'panGlaff3
        '
        Me.panGlaff3.AutoScroll = True
        Me.panGlaff3.BackColor = System.Drawing.Color.White
        Me.panGlaff3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panGlaff3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.panGlaff3.Location = New System.Drawing.Point(838, 84)
        Me.panGlaff3.Name = "panGlaff3"
        Me.panGlaff3.Size = New System.Drawing.Size(259, 438)
        Me.panGlaff3.TabIndex = 2769
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.SkyBlue
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label43.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label43.Location = New System.Drawing.Point(962, 35)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(117, 50)
        Me.Label43.TabIndex = 2768
        Me.Label43.Text = "達成グラフ"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.SkyBlue
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label44.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label44.Location = New System.Drawing.Point(900, 35)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(32, 50)
        Me.Label44.TabIndex = 2767
        Me.Label44.Text = "残 時 数"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.SkyBlue
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label45.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label45.Location = New System.Drawing.Point(931, 35)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(32, 50)
        Me.Label45.TabIndex = 2766
        Me.Label45.Text = "進 捗 率"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.SkyBlue
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label46.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label46.Location = New System.Drawing.Point(869, 35)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(32, 50)
        Me.Label46.TabIndex = 2765
        Me.Label46.Text = "実施"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.SkyBlue
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label47.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label47.Location = New System.Drawing.Point(838, 35)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(32, 50)
        Me.Label47.TabIndex = 2764
        Me.Label47.Text = "標準"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.SkyBlue
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label40.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label40.Location = New System.Drawing.Point(816, 35)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(19, 50)
        Me.Label40.TabIndex = 2763
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.SkyBlue
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label41.Location = New System.Drawing.Point(700, 35)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(117, 50)
        Me.Label41.TabIndex = 2762
        Me.Label41.Text = "達成グラフ"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.SkyBlue
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label26.Location = New System.Drawing.Point(638, 35)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(32, 50)
        Me.Label26.TabIndex = 2761
        Me.Label26.Text = "残 時 数"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.SkyBlue
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label27.Location = New System.Drawing.Point(669, 35)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(32, 50)
        Me.Label27.TabIndex = 2760
        Me.Label27.Text = "進 捗 率"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.SkyBlue
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label38.Location = New System.Drawing.Point(607, 35)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(32, 50)
        Me.Label38.TabIndex = 2759
        Me.Label38.Text = "実施"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.SkyBlue
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label39.Location = New System.Drawing.Point(576, 35)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(32, 50)
        Me.Label39.TabIndex = 2758
        Me.Label39.Text = "標準"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.SkyBlue
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label37.Location = New System.Drawing.Point(554, 35)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(19, 50)
        Me.Label37.TabIndex = 2757
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.SkyBlue
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label36.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label36.Location = New System.Drawing.Point(438, 35)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(117, 50)
        Me.Label36.TabIndex = 2755
        Me.Label36.Text = "達成グラフ"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.SkyBlue
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label35.Location = New System.Drawing.Point(376, 35)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(32, 50)
        Me.Label35.TabIndex = 2756
        Me.Label35.Text = "残 時 数"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.SkyBlue
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label34.Location = New System.Drawing.Point(407, 35)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(32, 50)
        Me.Label34.TabIndex = 2754
        Me.Label34.Text = "進 捗 率"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.SkyBlue
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label33.Location = New System.Drawing.Point(345, 35)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 50)
        Me.Label33.TabIndex = 2753
        Me.Label33.Text = "実施"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.SkyBlue
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.Location = New System.Drawing.Point(235, 35)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(80, 50)
        Me.Label32.TabIndex = 2743
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.SkyBlue
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label30.Location = New System.Drawing.Point(314, 35)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(32, 50)
        Me.Label30.TabIndex = 2742
        Me.Label30.Text = "標準"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panGlaff2
        '
        Me.panGlaff2.AutoScroll = True
        Me.panGlaff2.BackColor = System.Drawing.Color.White
        Me.panGlaff2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panGlaff2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.panGlaff2.Location = New System.Drawing.Point(576, 84)
        Me.panGlaff2.Name = "panGlaff2"
        Me.panGlaff2.Size = New System.Drawing.Size(259, 438)
        Me.panGlaff2.TabIndex = 2752
        '
        'panGlaff1
        '
        Me.panGlaff1.AutoScroll = True
        Me.panGlaff1.BackColor = System.Drawing.Color.White
        Me.panGlaff1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panGlaff1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.panGlaff1.Location = New System.Drawing.Point(235, 84)
        Me.panGlaff1.Name = "panGlaff1"
        Me.panGlaff1.Size = New System.Drawing.Size(338, 438)
        Me.panGlaff1.TabIndex = 2751
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(401, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, EXCEL_CELL_COUNT)
        Me.Label3.TabIndex = 2750
        Me.Label3.Text = "～"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Pink
        Me.Label9.Location = New System.Drawing.Point(833, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 15)
        Me.Label9.TabIndex = 2749
        Me.Label9.Text = "■"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Pink
        Me.Label8.Location = New System.Drawing.Point(573, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 15)
        Me.Label8.TabIndex = 2748
        Me.Label8.Text = "■"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Pink
        Me.Label7.Location = New System.Drawing.Point(233, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 15)
        Me.Label7.TabIndex = 2747
        Me.Label7.Text = "■"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(856, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 2746
        Me.Label6.Text = "年間"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(596, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 2745
        Me.Label5.Text = "学期"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(256, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 2744
        Me.Label4.Text = "月度"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.SkyBlue
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label42.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label42.Location = New System.Drawing.Point(1078, 35)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(19, 50)
        Me.Label42.TabIndex = 2772
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'vsbTime3
        '
        Me.vsbTime3.LargeChange = 438
        Me.vsbTime3.Location = New System.Drawing.Point(1080, 85)
        Me.vsbTime3.Maximum = 690
        Me.vsbTime3.Name = "vsbTime3"
        Me.vsbTime3.Size = New System.Drawing.Size(17, 436)
        Me.vsbTime3.SmallChange = 5
        Me.vsbTime3.TabIndex = 2773
        '
        'cmbFromMonth
        '
        Me.cmbFromMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFromMonth.FirstBrank = False
        Me.cmbFromMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbFromMonth.IntegralHeight = False
        Me.cmbFromMonth.Location = New System.Drawing.Point(300, 7)
        Me.cmbFromMonth.Name = "cmbFromMonth"
        Me.cmbFromMonth.Size = New System.Drawing.Size(94, 23)
        Me.cmbFromMonth.TabIndex = 2774
        Me.cmbFromMonth.Value = ""
        '
        'cmbToMonth
        '
        Me.cmbToMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbToMonth.FirstBrank = False
        Me.cmbToMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbToMonth.IntegralHeight = False
        Me.cmbToMonth.Location = New System.Drawing.Point(424, 7)
        Me.cmbToMonth.Name = "cmbToMonth"
        Me.cmbToMonth.Size = New System.Drawing.Size(94, 23)
        Me.cmbToMonth.TabIndex = 2775
        Me.cmbToMonth.Value = ""
        '
        'NlblSou4
        '
        Me.NlblSou4.BackColor = System.Drawing.Color.Moccasin
        Me.NlblSou4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NlblSou4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NlblSou4.ForeColor = System.Drawing.Color.Black
        Me.NlblSou4.Location = New System.Drawing.Point(931, 521)
        Me.NlblSou4.Name = "NlblSou4"
        Me.NlblSou4.Size = New System.Drawing.Size(167, 28)
        Me.NlblSou4.TabIndex = 2791
        Me.NlblSou4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GlblSou4
        '
        Me.GlblSou4.BackColor = System.Drawing.Color.Moccasin
        Me.GlblSou4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GlblSou4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GlblSou4.ForeColor = System.Drawing.Color.Black
        Me.GlblSou4.Location = New System.Drawing.Point(669, 521)
        Me.GlblSou4.Name = "GlblSou4"
        Me.GlblSou4.Size = New System.Drawing.Size(167, 28)
        Me.GlblSou4.TabIndex = 2790
        Me.GlblSou4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MlblSou4
        '
        Me.MlblSou4.BackColor = System.Drawing.Color.Moccasin
        Me.MlblSou4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MlblSou4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MlblSou4.ForeColor = System.Drawing.Color.Black
        Me.MlblSou4.Location = New System.Drawing.Point(407, 521)
        Me.MlblSou4.Name = "MlblSou4"
        Me.MlblSou4.Size = New System.Drawing.Size(167, 28)
        Me.MlblSou4.TabIndex = 2789
        Me.MlblSou4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NlblSou0
        '
        Me.NlblSou0.BackColor = System.Drawing.Color.Moccasin
        Me.NlblSou0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NlblSou0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.NlblSou0.ForeColor = System.Drawing.Color.Black
        Me.NlblSou0.Location = New System.Drawing.Point(838, 521)
        Me.NlblSou0.Name = "NlblSou0"
        Me.NlblSou0.Size = New System.Drawing.Size(32, 28)
        Me.NlblSou0.TabIndex = 2788
        Me.NlblSou0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NlblSou1
        '
        Me.NlblSou1.BackColor = System.Drawing.Color.Moccasin
        Me.NlblSou1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NlblSou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.NlblSou1.ForeColor = System.Drawing.Color.Black
        Me.NlblSou1.Location = New System.Drawing.Point(869, 521)
        Me.NlblSou1.Name = "NlblSou1"
        Me.NlblSou1.Size = New System.Drawing.Size(32, 28)
        Me.NlblSou1.TabIndex = 2787
        Me.NlblSou1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NlblSou2
        '
        Me.NlblSou2.BackColor = System.Drawing.Color.Moccasin
        Me.NlblSou2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NlblSou2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.NlblSou2.ForeColor = System.Drawing.Color.Black
        Me.NlblSou2.Location = New System.Drawing.Point(900, 521)
        Me.NlblSou2.Name = "NlblSou2"
        Me.NlblSou2.Size = New System.Drawing.Size(32, 28)
        Me.NlblSou2.TabIndex = 2786
        Me.NlblSou2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NlblSou3
        '
        Me.NlblSou3.BackColor = System.Drawing.Color.Moccasin
        Me.NlblSou3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NlblSou3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.NlblSou3.ForeColor = System.Drawing.Color.Black
        Me.NlblSou3.Location = New System.Drawing.Point(934, 521)
        Me.NlblSou3.Name = "NlblSou3"
        Me.NlblSou3.Size = New System.Drawing.Size(32, 28)
        Me.NlblSou3.TabIndex = 2785
        Me.NlblSou3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GlblSou1
        '
        Me.GlblSou1.BackColor = System.Drawing.Color.Moccasin
        Me.GlblSou1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GlblSou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.GlblSou1.ForeColor = System.Drawing.Color.Black
        Me.GlblSou1.Location = New System.Drawing.Point(607, 521)
        Me.GlblSou1.Name = "GlblSou1"
        Me.GlblSou1.Size = New System.Drawing.Size(32, 28)
        Me.GlblSou1.TabIndex = 2784
        Me.GlblSou1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GlblSou2
        '
        Me.GlblSou2.BackColor = System.Drawing.Color.Moccasin
        Me.GlblSou2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GlblSou2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.GlblSou2.ForeColor = System.Drawing.Color.Black
        Me.GlblSou2.Location = New System.Drawing.Point(638, 521)
        Me.GlblSou2.Name = "GlblSou2"
        Me.GlblSou2.Size = New System.Drawing.Size(32, 28)
        Me.GlblSou2.TabIndex = 2783
        Me.GlblSou2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GlblSou3
        '
        Me.GlblSou3.BackColor = System.Drawing.Color.Moccasin
        Me.GlblSou3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GlblSou3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.GlblSou3.ForeColor = System.Drawing.Color.Black
        Me.GlblSou3.Location = New System.Drawing.Point(672, 521)
        Me.GlblSou3.Name = "GlblSou3"
        Me.GlblSou3.Size = New System.Drawing.Size(32, 28)
        Me.GlblSou3.TabIndex = 2782
        Me.GlblSou3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MlblSou2
        '
        Me.MlblSou2.BackColor = System.Drawing.Color.Moccasin
        Me.MlblSou2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MlblSou2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.MlblSou2.ForeColor = System.Drawing.Color.Black
        Me.MlblSou2.Location = New System.Drawing.Point(376, 521)
        Me.MlblSou2.Name = "MlblSou2"
        Me.MlblSou2.Size = New System.Drawing.Size(32, 28)
        Me.MlblSou2.TabIndex = 2781
        Me.MlblSou2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MlblSou3
        '
        Me.MlblSou3.BackColor = System.Drawing.Color.Moccasin
        Me.MlblSou3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MlblSou3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.MlblSou3.ForeColor = System.Drawing.Color.Black
        Me.MlblSou3.Location = New System.Drawing.Point(410, 521)
        Me.MlblSou3.Name = "MlblSou3"
        Me.MlblSou3.Size = New System.Drawing.Size(32, 28)
        Me.MlblSou3.TabIndex = 2780
        Me.MlblSou3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GlblSou0
        '
        Me.GlblSou0.BackColor = System.Drawing.Color.Moccasin
        Me.GlblSou0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GlblSou0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.GlblSou0.ForeColor = System.Drawing.Color.Black
        Me.GlblSou0.Location = New System.Drawing.Point(576, 521)
        Me.GlblSou0.Name = "GlblSou0"
        Me.GlblSou0.Size = New System.Drawing.Size(32, 28)
        Me.GlblSou0.TabIndex = 2779
        Me.GlblSou0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MlblSou1
        '
        Me.MlblSou1.BackColor = System.Drawing.Color.Moccasin
        Me.MlblSou1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MlblSou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.MlblSou1.ForeColor = System.Drawing.Color.Black
        Me.MlblSou1.Location = New System.Drawing.Point(345, 521)
        Me.MlblSou1.Name = "MlblSou1"
        Me.MlblSou1.Size = New System.Drawing.Size(32, 28)
        Me.MlblSou1.TabIndex = 2778
        Me.MlblSou1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MlblSou0
        '
        Me.MlblSou0.BackColor = System.Drawing.Color.Moccasin
        Me.MlblSou0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MlblSou0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.MlblSou0.ForeColor = System.Drawing.Color.Black
        Me.MlblSou0.Location = New System.Drawing.Point(314, 521)
        Me.MlblSou0.Name = "MlblSou0"
        Me.MlblSou0.Size = New System.Drawing.Size(32, 28)
        Me.MlblSou0.TabIndex = 2777
        Me.MlblSou0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKei
        '
        Me.lblKei.BackColor = System.Drawing.Color.Moccasin
        Me.lblKei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lblKei.ForeColor = System.Drawing.Color.Black
        Me.lblKei.Location = New System.Drawing.Point(235, 521)
        Me.lblKei.Name = "lblKei"
        Me.lblKei.Size = New System.Drawing.Size(80, 28)
        Me.lblKei.TabIndex = 2776
        Me.lblKei.Text = "総計"
        Me.lblKei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F_JisuHyo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.時間割設定
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.時数一覧表クラス別
        Me.Name = "F_JisuHyo"
        Me.SubTitle = "【クラス別】"
        Me.Tag = ""
        Me.Title = "時数一覧表"
        Me.UseMaximumButton = False
        Me.全面使用 = True
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.通年
        Me.学級コンボ使用 = False
        Me.学級情報使用 = False
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.通常
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.使用しない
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
        Me.ResumeLayout(False)

    End Sub
End Class
