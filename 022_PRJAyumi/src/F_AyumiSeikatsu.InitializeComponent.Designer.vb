Partial Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstJido = New ComControl.ComListJido()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpgGak = New System.Windows.Forms.TabPage()
        Me.lblTitleGak = New System.Windows.Forms.Label()
        Me.FpSpreadGak = New ComSpread.ComSpread()
        Me.FpSpreadGak_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpreadHyo = New ComSpread.ComSpread()
        Me.FpSpreadHyo_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlDankaiGak2 = New ComControl.ComHimaSubPanel()
        Me.lblDankaiGak2A = New System.Windows.Forms.Label()
        Me.lblDankaiGak2B = New System.Windows.Forms.Label()
        Me.lblSetsumei01 = New System.Windows.Forms.Label()
        Me.lblSetsumei02 = New System.Windows.Forms.Label()
        Me.lblSetsumei03 = New System.Windows.Forms.Label()
        Me.lblSetsumei04 = New System.Windows.Forms.Label()
        Me.lblSetsumei05 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.tpgSei = New System.Windows.Forms.TabPage()
        Me.lblTitleSei = New System.Windows.Forms.Label()
        Me.lblSeMark = New System.Windows.Forms.Label()
        Me.FpSpreadSei = New ComSpread.ComSpread()
        Me.FpSpreadSei_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlDankaiSei2 = New ComControl.ComHimaSubPanel()
        Me.lblDankaiSei2A = New System.Windows.Forms.Label()
        Me.lblDankaiSei2B = New System.Windows.Forms.Label()
        Me.lblHyokaSetsumeiSei = New System.Windows.Forms.Label()
        Me.lblSeiInput = New System.Windows.Forms.Label()
        Me.lblSeiInput1 = New System.Windows.Forms.Label()
        Me.lblSeiInput2 = New System.Windows.Forms.Label()
        Me.lblSeiInput3 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.tpgTok = New System.Windows.Forms.TabPage()
        Me.lblTitleTok = New System.Windows.Forms.Label()
        Me.lblTok1 = New System.Windows.Forms.Label()
        Me.lblTokCorner = New System.Windows.Forms.Label()
        Me.lblTok2 = New System.Windows.Forms.Label()
        Me.lblCounterTok = New System.Windows.Forms.Label()
        Me.lblGaki1Tok = New System.Windows.Forms.Label()
        Me.lblGkatsu1 = New System.Windows.Forms.Label()
        Me.lblBackGkatsu1 = New System.Windows.Forms.Label()
        Me.cmbGkatsu1 = New ComControl.ComClassicComboBox2()
        Me.txtGkatsuM1 = New ComControl.ComEdit()
        Me.lblJkatsu1 = New System.Windows.Forms.Label()
        Me.lblBackJkatsu1 = New System.Windows.Forms.Label()
        Me.cmbJkatsu1 = New ComControl.ComClassicComboBox2()
        Me.txtJkatsuM1 = New ComControl.ComEdit()
        Me.lblCkatsu1 = New System.Windows.Forms.Label()
        Me.lblBackCkatsu1 = New System.Windows.Forms.Label()
        Me.cmbCkatsu1 = New ComControl.ComClassicComboBox2()
        Me.txtCkatsuM1 = New ComControl.ComEdit()
        Me.lblGyoji1 = New System.Windows.Forms.Label()
        Me.lblBackGyoji1 = New System.Windows.Forms.Label()
        Me.cmbGyoji1 = New ComControl.ComClassicComboBox2()
        Me.txtGyojiM1 = New ComControl.ComEdit()
        Me.txtTSyoken1 = New ComControl.ComEdit()
        Me.lblGaki2Tok = New System.Windows.Forms.Label()
        Me.lblGkatsu2 = New System.Windows.Forms.Label()
        Me.lblBackGkatsu2 = New System.Windows.Forms.Label()
        Me.cmbGkatsu2 = New ComControl.ComClassicComboBox2()
        Me.txtGkatsuM2 = New ComControl.ComEdit()
        Me.lblJkatsu2 = New System.Windows.Forms.Label()
        Me.lblBackJkatsu2 = New System.Windows.Forms.Label()
        Me.cmbJkatsu2 = New ComControl.ComClassicComboBox2()
        Me.txtJkatsuM2 = New ComControl.ComEdit()
        Me.lblCkatsu2 = New System.Windows.Forms.Label()
        Me.lblBackCkatsu2 = New System.Windows.Forms.Label()
        Me.cmbCkatsu2 = New ComControl.ComClassicComboBox2()
        Me.txtCkatsuM2 = New ComControl.ComEdit()
        Me.lblGyoji2 = New System.Windows.Forms.Label()
        Me.lblBackGyoji2 = New System.Windows.Forms.Label()
        Me.cmbGyoji2 = New ComControl.ComClassicComboBox2()
        Me.txtGyojiM2 = New ComControl.ComEdit()
        Me.txtTSyoken2 = New ComControl.ComEdit()
        Me.lblGaki3Tok = New System.Windows.Forms.Label()
        Me.lblGkatsu3 = New System.Windows.Forms.Label()
        Me.lblBackGkatsu3 = New System.Windows.Forms.Label()
        Me.cmbGkatsu3 = New ComControl.ComClassicComboBox2()
        Me.txtGkatsuM3 = New ComControl.ComEdit()
        Me.lblJkatsu3 = New System.Windows.Forms.Label()
        Me.lblBackJkatsu3 = New System.Windows.Forms.Label()
        Me.cmbJkatsu3 = New ComControl.ComClassicComboBox2()
        Me.txtJkatsuM3 = New ComControl.ComEdit()
        Me.lblCkatsu3 = New System.Windows.Forms.Label()
        Me.lblBackCkatsu3 = New System.Windows.Forms.Label()
        Me.cmbCkatsu3 = New ComControl.ComClassicComboBox2()
        Me.txtCkatsuM3 = New ComControl.ComEdit()
        Me.lblGyoji3 = New System.Windows.Forms.Label()
        Me.lblBackGyoji3 = New System.Windows.Forms.Label()
        Me.cmbGyoji3 = New ComControl.ComClassicComboBox2()
        Me.txtGyojiM3 = New ComControl.ComEdit()
        Me.txtTSyoken3 = New ComControl.ComEdit()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tpgSyu = New System.Windows.Forms.TabPage()
        Me.lblTitleSyu = New System.Windows.Forms.Label()
        Me.FpSpreadSyuG = New ComSpread.ComSpread()
        Me.FpSpreadSyuG_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FpSpreadSyuM = New ComSpread.ComSpread()
        Me.FpSpreadSyuM_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblTitleSbk = New System.Windows.Forms.Label()
        Me.lblGaki1Sbk = New System.Windows.Forms.Label()
        Me.txtBiko1 = New ComControl.ComEdit()
        Me.lblGaki2Sbk = New System.Windows.Forms.Label()
        Me.txtBiko2 = New ComControl.ComEdit()
        Me.lblGaki3Sbk = New System.Windows.Forms.Label()
        Me.txtBiko3 = New ComControl.ComEdit()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tpgSou = New System.Windows.Forms.TabPage()
        Me.lblTitleSou = New System.Windows.Forms.Label()
        Me.lblSouCorner = New System.Windows.Forms.Label()
        Me.lblSougou = New System.Windows.Forms.Label()
        Me.lblSKanten = New System.Windows.Forms.Label()
        Me.lblSHyouka = New System.Windows.Forms.Label()
        Me.lblGaki1Sou = New System.Windows.Forms.Label()
        Me.txtSougou1 = New ComControl.ComEdit()
        Me.txtSKanten1 = New ComControl.ComEdit()
        Me.txtSHyouka1 = New ComControl.ComEdit()
        Me.lblGaki2Sou = New System.Windows.Forms.Label()
        Me.txtSougou2 = New ComControl.ComEdit()
        Me.txtSKanten2 = New ComControl.ComEdit()
        Me.txtSHyouka2 = New ComControl.ComEdit()
        Me.lblGaki3Sou = New System.Windows.Forms.Label()
        Me.txtSougou3 = New ComControl.ComEdit()
        Me.txtSKanten3 = New ComControl.ComEdit()
        Me.txtSHyouka3 = New ComControl.ComEdit()
        Me.lblCounterSou = New System.Windows.Forms.Label()
        Me.lblSetsumeiSou = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tpgGai = New System.Windows.Forms.TabPage()
        Me.lblTitleGai = New System.Windows.Forms.Label()
        Me.lblGaiCorner = New System.Windows.Forms.Label()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.lblLKanten = New System.Windows.Forms.Label()
        Me.lblLHyouka = New System.Windows.Forms.Label()
        Me.lblGaki1Gai = New System.Windows.Forms.Label()
        Me.txtLanguage1 = New ComControl.ComEdit()
        Me.txtLkanten1 = New ComControl.ComEdit()
        Me.txtLHyouka1 = New ComControl.ComEdit()
        Me.lblGaki2Gai = New System.Windows.Forms.Label()
        Me.txtLanguage2 = New ComControl.ComEdit()
        Me.txtLkanten2 = New ComControl.ComEdit()
        Me.txtLHyouka2 = New ComControl.ComEdit()
        Me.lblGaki3Gai = New System.Windows.Forms.Label()
        Me.txtLanguage3 = New ComControl.ComEdit()
        Me.txtLkanten3 = New ComControl.ComEdit()
        Me.txtLHyouka3 = New ComControl.ComEdit()
        Me.lblLHojo0 = New System.Windows.Forms.Label()
        Me.lblLHojo1 = New System.Windows.Forms.Label()
        Me.lblLHojo2 = New System.Windows.Forms.Label()
        Me.lblLHojo3 = New System.Windows.Forms.Label()
        Me.lblLHojo4 = New System.Windows.Forms.Label()
        Me.lblLSyoken = New System.Windows.Forms.Label()
        Me.lblLHojo0_1 = New System.Windows.Forms.Label()
        Me.lblLHojo1_1 = New System.Windows.Forms.Label()
        Me.lblLHojo2_1 = New System.Windows.Forms.Label()
        Me.lblLHojo3_1 = New System.Windows.Forms.Label()
        Me.lblLHojo4_1 = New System.Windows.Forms.Label()
        Me.txtLSyoken1 = New ComControl.ComEdit()
        Me.lblLHojo0_2 = New System.Windows.Forms.Label()
        Me.lblLHojo1_2 = New System.Windows.Forms.Label()
        Me.lblLHojo2_2 = New System.Windows.Forms.Label()
        Me.lblLHojo3_2 = New System.Windows.Forms.Label()
        Me.lblLHojo4_2 = New System.Windows.Forms.Label()
        Me.txtLSyoken2 = New ComControl.ComEdit()
        Me.lblLHojo0_3 = New System.Windows.Forms.Label()
        Me.lblLHojo1_3 = New System.Windows.Forms.Label()
        Me.lblLHojo2_3 = New System.Windows.Forms.Label()
        Me.lblLHojo3_3 = New System.Windows.Forms.Label()
        Me.lblLHojo4_3 = New System.Windows.Forms.Label()
        Me.txtLSyoken3 = New ComControl.ComEdit()
        Me.lblCounterGai = New System.Windows.Forms.Label()
        Me.lblSetsumeiGai = New System.Windows.Forms.Label()
        Me.tpgSkn = New System.Windows.Forms.TabPage()
        Me.lblTitleSkn = New System.Windows.Forms.Label()
        Me.lblGaki1Skn = New System.Windows.Forms.Label()
        Me.txtSyoken1 = New ComControl.ComEdit()
        Me.lblGaki2Skn = New System.Windows.Forms.Label()
        Me.txtSyoken2 = New ComControl.ComEdit()
        Me.lblGaki3Skn = New System.Windows.Forms.Label()
        Me.txtSyoken3 = New ComControl.ComEdit()
        Me.lblCounterSkn = New System.Windows.Forms.Label()
        Me.lblSetsumeiSkn = New System.Windows.Forms.Label()
        Me.lblTitleGks = New System.Windows.Forms.Label()
        Me.txtGSyoken = New ComControl.ComEdit()
        Me.lblCounterGsk = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.tpgKou = New System.Windows.Forms.TabPage()
        Me.lblTitleTks = New System.Windows.Forms.Label()
        Me.FpSpreadKou = New ComSpread.ComSpread()
        Me.FpSpreadKou_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblCounterTks = New System.Windows.Forms.Label()
        Me.lblTitleKou = New System.Windows.Forms.Label()
        Me.txtKoryuSyoken = New ComControl.ComEdit()
        Me.lblCounterKou = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.tpgYob = New System.Windows.Forms.TabPage()
        Me.lblTitleYobS = New System.Windows.Forms.Label()
        Me.chkYobi1 = New ComControl.ComCheckBox()
        Me.txtYobi1 = New ComControl.ComEdit()
        Me.chkYobi2 = New ComControl.ComCheckBox()
        Me.txtYobi2 = New ComControl.ComEdit()
        Me.chkYobi3 = New ComControl.ComCheckBox()
        Me.txtYobi3 = New ComControl.ComEdit()
        Me.chkYobi4 = New ComControl.ComCheckBox()
        Me.txtYobi4 = New ComControl.ComEdit()
        Me.chkYobi5 = New ComControl.ComCheckBox()
        Me.txtYobi5 = New ComControl.ComEdit()
        Me.chkYobi6 = New ComControl.ComCheckBox()
        Me.txtYobi6 = New ComControl.ComEdit()
        Me.chkYobi7 = New ComControl.ComCheckBox()
        Me.txtYobi7 = New ComControl.ComEdit()
        Me.chkYobi8 = New ComControl.ComCheckBox()
        Me.txtYobi8 = New ComControl.ComEdit()
        Me.chkYobi9 = New ComControl.ComCheckBox()
        Me.txtYobi9 = New ComControl.ComEdit()
        Me.chkYobi10 = New ComControl.ComCheckBox()
        Me.txtYobi10 = New ComControl.ComEdit()
        Me.lblYobiKomoku = New ComControl.ComHimaLabel()
        Me.lblTitleYobL = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.rdbYobi11 = New ComControl.ComRadioButton()
        Me.lblCounterYob11 = New System.Windows.Forms.Label()
        Me.txtYobi11 = New ComControl.ComEdit()
        Me.rdbYobi12 = New ComControl.ComRadioButton()
        Me.lblCounterYob12 = New System.Windows.Forms.Label()
        Me.txtYobi12 = New ComControl.ComEdit()
        Me.rdbYobi13 = New ComControl.ComRadioButton()
        Me.lblCounterYob13 = New System.Windows.Forms.Label()
        Me.txtYobi13 = New ComControl.ComEdit()
        Me.rdbYobi14 = New ComControl.ComRadioButton()
        Me.lblCounterYob14 = New System.Windows.Forms.Label()
        Me.txtYobi14 = New ComControl.ComEdit()
        Me.rdbYobi15 = New ComControl.ComRadioButton()
        Me.lblCounterYob15 = New System.Windows.Forms.Label()
        Me.txtYobi15 = New ComControl.ComEdit()
        Me.rdbYobi16 = New ComControl.ComRadioButton()
        Me.lblCounterYob16 = New System.Windows.Forms.Label()
        Me.txtYobi16 = New ComControl.ComEdit()
        Me.rdbYobi17 = New ComControl.ComRadioButton()
        Me.lblCounterYob17 = New System.Windows.Forms.Label()
        Me.txtYobi17 = New ComControl.ComEdit()
        Me.rdbYobi18 = New ComControl.ComRadioButton()
        Me.lblCounterYob18 = New System.Windows.Forms.Label()
        Me.txtYobi18 = New ComControl.ComEdit()
        Me.rdbYobi19 = New ComControl.ComRadioButton()
        Me.lblCounterYob19 = New System.Windows.Forms.Label()
        Me.txtYobi19 = New ComControl.ComEdit()
        Me.rdbYobi20 = New ComControl.ComRadioButton()
        Me.lblCounterYob20 = New System.Windows.Forms.Label()
        Me.txtYobi20 = New ComControl.ComEdit()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tpgOth = New System.Windows.Forms.TabPage()
        Me.lblTitleSin1 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtHight = New ComControl.ComNumber()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtWeight = New ComControl.ComNumber()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtZako = New ComControl.ComNumber()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtEyeR = New ComControl.ComEdit()
        Me.txtEyeL = New ComControl.ComEdit()
        Me.txtEyeB = New ComControl.ComEdit()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtEarR = New ComControl.ComEdit()
        Me.txtEarL = New ComControl.ComEdit()
        Me.txtEarB = New ComControl.ComEdit()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtSinnen = New ComControl.ComNumber()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtSintuki = New ComControl.ComNumber()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtSinhi = New ComControl.ComNumber()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblTitleSin2 = New System.Windows.Forms.Label()
        Me.txtSeinen = New ComControl.ComNumber()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtSeituki = New ComControl.ComNumber()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtSeihi = New ComControl.ComNumber()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblTitleDks = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtDokusho = New ComControl.ComNumber()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.pnlFurigana = New ComControl.ComHimaSubPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFurigana = New ComControl.ComEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtHogosya = New ComControl.ComEdit()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tpgDtk = New System.Windows.Forms.TabPage()
        Me.lblTitleDtk = New System.Windows.Forms.Label()
        Me.lblGaki1Dtk = New System.Windows.Forms.Label()
        Me.txtDotoku1 = New ComControl.ComEdit()
        Me.lblGaki2Dtk = New System.Windows.Forms.Label()
        Me.txtDotoku2 = New ComControl.ComEdit()
        Me.lblGaki3Dtk = New System.Windows.Forms.Label()
        Me.txtDotoku3 = New ComControl.ComEdit()
        Me.lblCounterDtk = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSyoshiki = New System.Windows.Forms.Label()
        Me.lblTab1 = New System.Windows.Forms.Label()
        Me.lblTab2 = New System.Windows.Forms.Label()
        Me.pnlRightGak = New ComControl.ComHimaSidePanel()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.btnAllInputGak = New ComControl.ComHimaButton()
        Me.btnFncHyotei = New ComControl.ComHimaButton()
        Me.btnPasteHyoka = New ComControl.ComHimaButton()
        Me.btnTangenHyoka = New ComControl.ComHimaButton()
        Me.pnlNenkanHyoka = New ComControl.ComHimaSubPanel()
        Me.chkNenkanHyoka = New ComControl.ComCheckBox()
        Me.btnExcelRWGak = New ComControl.ComHimaButton()
        Me.pnlRightSei = New ComControl.ComHimaSidePanel()
        Me.btnAllInputSei = New ComControl.ComHimaButton()
        Me.btnExcelRWSei = New ComControl.ComHimaButton()
        Me.pnlRightTok = New ComControl.ComHimaSidePanel()
        Me.btnAllInputTok = New ComControl.ComHimaButton()
        Me.btnPastePreGaki = New ComControl.ComHimaButton()
        Me.btnKatsuEdit = New ComControl.ComHimaButton()
        Me.pnlImagePreviewTok = New ComControl.ComHimaSubPanel()
        Me.chkImagePreviewTok = New ComControl.ComCheckBox()
        Me.pnlFontControlTok = New ComControl.ComHimaSubPanel()
        Me.chkFontControlTok = New ComControl.ComCheckBox()
        Me.btnMimamoriTok = New ComControl.ComHimaButton()
        Me.btnExcelRWTok = New ComControl.ComHimaButton()
        Me.pnlRightSyu = New ComControl.ComHimaSidePanel()
        Me.pnlAllInputSyu = New ComControl.ComHimaSubPanel()
        Me.btnAllInputSyu = New ComControl.ComHimaButton()
        Me.pnlAllInputSbk = New ComControl.ComHimaSubPanel()
        Me.btnAllInputSbk = New ComControl.ComHimaButton()
        Me.btnSyuseki = New ComControl.ComHimaButton()
        Me.btnMonthPasteGaki = New ComControl.ComHimaButton()
        Me.pnlImagePreviewSyu = New ComControl.ComHimaSubPanel()
        Me.chkImagePreviewSyu = New ComControl.ComCheckBox()
        Me.ComHimaSubPanel4 = New ComControl.ComHimaSubPanel()
        Me.chkFontControlSyu = New ComControl.ComCheckBox()
        Me.btnExcelRWSyu = New ComControl.ComHimaButton()
        Me.btnKomuSyu = New ComControl.ComHimaButton()
        Me.pnlRightSou = New ComControl.ComHimaSidePanel()
        Me.btnAllInputSou = New ComControl.ComHimaButton()
        Me.btnPasteJidoSou = New ComControl.ComHimaButton()
        Me.pnlImagePreviewSou = New ComControl.ComHimaSubPanel()
        Me.chkImagePreviewSou = New ComControl.ComCheckBox()
        Me.pnlFontControlSou = New ComControl.ComHimaSubPanel()
        Me.chkFontControlSou = New ComControl.ComCheckBox()
        Me.btnMimamoriSou = New ComControl.ComHimaButton()
        Me.btnExcelRWSou = New ComControl.ComHimaButton()
        Me.pnlRightGai = New ComControl.ComHimaSidePanel()
        Me.btnAllInputGai = New ComControl.ComHimaButton()
        Me.ComHimaSubPanel2 = New ComControl.ComHimaSubPanel()
        Me.rdbGaiInput1 = New ComControl.ComRadioButton()
        Me.rdbGaiInput2 = New ComControl.ComRadioButton()
        Me.btnPasteJidoGai = New ComControl.ComHimaButton()
        Me.btnBunreiGai = New ComControl.ComHimaButton()
        Me.btnBunreiGaiSel = New ComControl.ComHimaButton()
        Me.btnBunreiGaiAll = New ComControl.ComHimaButton()
        Me.pnlImagePreviewGai = New ComControl.ComHimaSubPanel()
        Me.chkImagePreviewGai = New ComControl.ComCheckBox()
        Me.pnlFontControlGai = New ComControl.ComHimaSubPanel()
        Me.chkFontControlGai = New ComControl.ComCheckBox()
        Me.btnMimamoriGai = New ComControl.ComHimaButton()
        Me.btnExcelRWGai = New ComControl.ComHimaButton()
        Me.pnlRightSkn = New ComControl.ComHimaSidePanel()
        Me.btnAllInputSkn = New ComControl.ComHimaButton()
        Me.btnPasteJidoSkn = New ComControl.ComHimaButton()
        Me.btnPasteNote = New ComControl.ComHimaButton()
        Me.btnBunrei = New ComControl.ComHimaButton()
        Me.btnBunreiSel = New ComControl.ComHimaButton()
        Me.btnBunreiAll = New ComControl.ComHimaButton()
        Me.pnlImagePreviewSkn = New ComControl.ComHimaSubPanel()
        Me.chkImagePreviewSkn = New ComControl.ComCheckBox()
        Me.pnlFontControlSkn = New ComControl.ComHimaSubPanel()
        Me.chkFontControlSkn = New ComControl.ComCheckBox()
        Me.pnlAllInputGks = New ComControl.ComHimaSubPanel()
        Me.btnAllInputGks = New ComControl.ComHimaButton()
        Me.pnlImagePreviewGks = New ComControl.ComHimaSubPanel()
        Me.chkImagePreviewGks = New ComControl.ComCheckBox()
        Me.pnlFontControlGks = New ComControl.ComHimaSubPanel()
        Me.chkFontControlGks = New ComControl.ComCheckBox()
        Me.btnExcelRWSkn = New ComControl.ComHimaButton()
        Me.pnlRightKou = New ComControl.ComHimaSidePanel()
        Me.pnlKouFontControl = New ComControl.ComHimaSubPanel()
        Me.lblHyoka = New System.Windows.Forms.Label()
        Me.chkFontControlTkh = New ComControl.ComCheckBox()
        Me.lblKyoka = New System.Windows.Forms.Label()
        Me.chkFontControlTks = New ComControl.ComCheckBox()
        Me.lblKoryu = New System.Windows.Forms.Label()
        Me.chkFontControlKou = New ComControl.ComCheckBox()
        Me.pnlImagePreviewKou = New ComControl.ComHimaSubPanel()
        Me.chkImagePreviewKou = New ComControl.ComCheckBox()
        Me.btnMimamoriKou = New ComControl.ComHimaButton()
        Me.pnlAllInputTks = New ComControl.ComHimaSubPanel()
        Me.btnAllInputTks = New ComControl.ComHimaButton()
        Me.pnlAllInputKou = New ComControl.ComHimaSubPanel()
        Me.btnAllInputKou = New ComControl.ComHimaButton()
        Me.ComHimaSubPanel3 = New ComControl.ComHimaSubPanel()
        Me.btnExcelRWKou = New ComControl.ComHimaButton()
        Me.pnlRightYob = New ComControl.ComHimaSidePanel()
        Me.pnlAllInputYobS = New ComControl.ComHimaSubPanel()
        Me.btnAllInputYobS = New ComControl.ComHimaButton()
        Me.pnlAllInputYobL = New ComControl.ComHimaSubPanel()
        Me.btnAllInputYobL = New ComControl.ComHimaButton()
        Me.pnlImagePreviewYob = New ComControl.ComHimaSubPanel()
        Me.chkImagePreviewYob = New ComControl.ComCheckBox()
        Me.pnlFontControlYob = New ComControl.ComHimaSubPanel()
        Me.chkFontControlYob = New ComControl.ComCheckBox()
        Me.btnExcelRWYob = New ComControl.ComHimaButton()
        Me.pnlRightOth = New ComControl.ComHimaSidePanel()
        Me.pnlAllInputSin = New ComControl.ComHimaSubPanel()
        Me.btnAllInputSin = New ComControl.ComHimaButton()
        Me.btnAllInputFur = New ComControl.ComHimaButton()
        Me.btnExcelRWOth = New ComControl.ComHimaButton()
        Me.pnlRightDtk = New ComControl.ComHimaSidePanel()
        Me.btnAllInputDtk = New ComControl.ComHimaButton()
        Me.btnDotokuAyumi = New ComControl.ComHimaButton()
        Me.btnBunreiDtk = New ComControl.ComHimaButton()
        Me.btnBunreiDtkSel = New ComControl.ComHimaButton()
        Me.btnBunreiDtkAll = New ComControl.ComHimaButton()
        Me.ComHimaSubPanel5 = New ComControl.ComHimaSubPanel()
        Me.chkImagePreviewDtk = New ComControl.ComCheckBox()
        Me.ComHimaSubPanel6 = New ComControl.ComHimaSubPanel()
        Me.chkFontControlDtk = New ComControl.ComCheckBox()
        Me.btnMimamoriDtk = New ComControl.ComHimaButton()
        Me.btnExcelRWDtk = New ComControl.ComHimaButton()
        Me.pnlRight.SuspendLayout()
        Me.pnlFill.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpgGak.SuspendLayout()
        CType(Me.FpSpreadGak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadGak_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadHyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadHyo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDankaiGak2.SuspendLayout()
        Me.tpgSei.SuspendLayout()
        CType(Me.FpSpreadSei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSei_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDankaiSei2.SuspendLayout()
        Me.tpgTok.SuspendLayout()
        Me.tpgSyu.SuspendLayout()
        CType(Me.FpSpreadSyuG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSyuG_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSyuM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadSyuM_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgSou.SuspendLayout()
        Me.tpgGai.SuspendLayout()
        Me.tpgSkn.SuspendLayout()
        Me.tpgKou.SuspendLayout()
        CType(Me.FpSpreadKou, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadKou_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgYob.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.tpgOth.SuspendLayout()
        Me.pnlFurigana.SuspendLayout()
        Me.tpgDtk.SuspendLayout()
        Me.pnlRightGak.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.pnlNenkanHyoka.SuspendLayout()
        Me.pnlRightSei.SuspendLayout()
        Me.pnlRightTok.SuspendLayout()
        Me.pnlImagePreviewTok.SuspendLayout()
        Me.pnlFontControlTok.SuspendLayout()
        Me.pnlRightSyu.SuspendLayout()
        Me.pnlAllInputSyu.SuspendLayout()
        Me.pnlAllInputSbk.SuspendLayout()
        Me.pnlImagePreviewSyu.SuspendLayout()
        Me.ComHimaSubPanel4.SuspendLayout()
        Me.pnlRightSou.SuspendLayout()
        Me.pnlImagePreviewSou.SuspendLayout()
        Me.pnlFontControlSou.SuspendLayout()
        Me.pnlRightGai.SuspendLayout()
        Me.ComHimaSubPanel2.SuspendLayout()
        Me.pnlImagePreviewGai.SuspendLayout()
        Me.pnlFontControlGai.SuspendLayout()
        Me.pnlRightSkn.SuspendLayout()
        Me.pnlImagePreviewSkn.SuspendLayout()
        Me.pnlFontControlSkn.SuspendLayout()
        Me.pnlAllInputGks.SuspendLayout()
        Me.pnlImagePreviewGks.SuspendLayout()
        Me.pnlFontControlGks.SuspendLayout()
        Me.pnlRightKou.SuspendLayout()
        Me.pnlKouFontControl.SuspendLayout()
        Me.pnlImagePreviewKou.SuspendLayout()
        Me.pnlAllInputTks.SuspendLayout()
        Me.pnlAllInputKou.SuspendLayout()
        Me.pnlRightYob.SuspendLayout()
        Me.pnlAllInputYobS.SuspendLayout()
        Me.pnlAllInputYobL.SuspendLayout()
        Me.pnlImagePreviewYob.SuspendLayout()
        Me.pnlFontControlYob.SuspendLayout()
        Me.pnlRightOth.SuspendLayout()
        Me.pnlAllInputSin.SuspendLayout()
        Me.pnlRightDtk.SuspendLayout()
        Me.ComHimaSubPanel5.SuspendLayout()
        Me.ComHimaSubPanel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.pnlRightGak)
        Me.pnlRight.Controls.Add(Me.pnlRightSei)
        Me.pnlRight.Controls.Add(Me.pnlRightTok)
        Me.pnlRight.Controls.Add(Me.pnlRightSyu)
        Me.pnlRight.Controls.Add(Me.pnlRightSou)
        Me.pnlRight.Controls.Add(Me.pnlRightGai)
        Me.pnlRight.Controls.Add(Me.pnlRightSkn)
        Me.pnlRight.Controls.Add(Me.pnlRightKou)
        Me.pnlRight.Controls.Add(Me.pnlRightYob)
        Me.pnlRight.Controls.Add(Me.pnlRightOth)
        Me.pnlRight.Controls.Add(Me.pnlRightDtk)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.lstJido)
        Me.pnlFill.Controls.Add(Me.TabControl1)
        Me.pnlFill.Controls.Add(Me.Label7)
        Me.pnlFill.Controls.Add(Me.Label5)
        Me.pnlFill.Controls.Add(Me.lblSyoshiki)
        Me.pnlFill.Controls.Add(Me.lblTab1)
        Me.pnlFill.Controls.Add(Me.lblTab2)
        '
        'lstJido
        '
        Me.lstJido.Location = New System.Drawing.Point(2, 18)
        Me.lstJido.Size = New System.Drawing.Size(160, 540)
        Me.lstJido.Margin = New System.Windows.Forms.Padding(10)
        Me.lstJido.Name = "lstJido"
        Me.lstJido.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpgGak)
        Me.TabControl1.Controls.Add(Me.tpgSei)
        Me.TabControl1.Controls.Add(Me.tpgTok)
        Me.TabControl1.Controls.Add(Me.tpgSyu)
        Me.TabControl1.Controls.Add(Me.tpgSou)
        Me.TabControl1.Controls.Add(Me.tpgGai)
        Me.TabControl1.Controls.Add(Me.tpgSkn)
        Me.TabControl1.Controls.Add(Me.tpgKou)
        Me.TabControl1.Controls.Add(Me.tpgYob)
        Me.TabControl1.Controls.Add(Me.tpgOth)
        Me.TabControl1.Controls.Add(Me.tpgDtk)
        Me.TabControl1.Location = New System.Drawing.Point(168, 18)
        Me.TabControl1.Size = New System.Drawing.Size(706, 540)
        Me.TabControl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 22)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 1
        '
        'tpgGak
        '
        Me.tpgGak.Controls.Add(Me.lblTitleGak)
        Me.tpgGak.Controls.Add(Me.FpSpreadGak)
        Me.tpgGak.Controls.Add(Me.FpSpreadHyo)
        Me.tpgGak.Controls.Add(Me.pnlDankaiGak2)
        Me.tpgGak.Controls.Add(Me.lblSetsumei01)
        Me.tpgGak.Controls.Add(Me.lblSetsumei02)
        Me.tpgGak.Controls.Add(Me.lblSetsumei03)
        Me.tpgGak.Controls.Add(Me.lblSetsumei04)
        Me.tpgGak.Controls.Add(Me.lblSetsumei05)
        Me.tpgGak.Controls.Add(Me.Label8)
        Me.tpgGak.Controls.Add(Me.Label9)
        Me.tpgGak.Controls.Add(Me.Label10)
        Me.tpgGak.Controls.Add(Me.Label14)
        Me.tpgGak.Controls.Add(Me.Label15)
        Me.tpgGak.Controls.Add(Me.Panel1)
        Me.tpgGak.Controls.Add(Me.Panel2)
        Me.tpgGak.Controls.Add(Me.Panel3)
        Me.tpgGak.Controls.Add(Me.Panel4)
        Me.tpgGak.Controls.Add(Me.Panel5)
        Me.tpgGak.Controls.Add(Me.Panel6)
        Me.tpgGak.Controls.Add(Me.Panel7)
        Me.tpgGak.Controls.Add(Me.Panel8)
        Me.tpgGak.Controls.Add(Me.Panel9)
        Me.tpgGak.Controls.Add(Me.Panel10)
        Me.tpgGak.Text = "学習"
        Me.tpgGak.AutoScroll = True
        Me.tpgGak.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.tpgGak.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgGak.Location = New System.Drawing.Point(4, 26)
        Me.tpgGak.Size = New System.Drawing.Size(698, 510)
        Me.tpgGak.Name = "tpgGak"
        Me.tpgGak.TabIndex = 0
        '
        'lblTitleGak
        '
        Me.lblTitleGak.Location = New System.Drawing.Point(4, 4)
        Me.lblTitleGak.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleGak.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleGak.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleGak.Name = "lblTitleGak"
        Me.lblTitleGak.TabIndex = 0
        '
        'FpSpreadGak
        '
        Me.FpSpreadGak.Location = New System.Drawing.Point(4, 28)
        Me.FpSpreadGak.Size = New System.Drawing.Size(470, 420)
        Me.FpSpreadGak.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadGak.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadGak.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadGak.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadGak_Sheet1})
        Me.FpSpreadGak.Name = "FpSpreadGak"
        Me.FpSpreadGak.TabIndex = 1
        '
        'FpSpreadGak_Sheet1
        '
        Me.FpSpreadGak_Sheet1.Reset()
        Me.FpSpreadGak_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadGak_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'FpSpreadHyo
        '
        Me.FpSpreadHyo.Location = New System.Drawing.Point(480, 28)
        Me.FpSpreadHyo.Size = New System.Drawing.Size(210, 150)
        Me.FpSpreadHyo.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadHyo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadHyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadHyo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadHyo_Sheet1})
        Me.FpSpreadHyo.Name = "FpSpreadHyo"
        Me.FpSpreadHyo.TabIndex = 2
        '
        'FpSpreadHyo_Sheet1
        '
        Me.FpSpreadHyo_Sheet1.Reset()
        Me.FpSpreadHyo_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadHyo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'pnlDankaiGak2
        '
        Me.pnlDankaiGak2.Controls.Add(Me.lblDankaiGak2B)
        Me.pnlDankaiGak2.Controls.Add(Me.lblDankaiGak2A)
        Me.pnlDankaiGak2.Location = New System.Drawing.Point(480, 184)
        Me.pnlDankaiGak2.Size = New System.Drawing.Size(210, 56)
        Me.pnlDankaiGak2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDankaiGak2.Name = "pnlDankaiGak2"
        Me.pnlDankaiGak2.TabIndex = 3
        '
        'lblDankaiGak2A
        '
        Me.lblDankaiGak2A.Location = New System.Drawing.Point(4, 4)
        Me.lblDankaiGak2A.Size = New System.Drawing.Size(200, 20)
        Me.lblDankaiGak2A.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblDankaiGak2A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDankaiGak2A.Name = "lblDankaiGak2A"
        Me.lblDankaiGak2A.TabIndex = 0
        '
        'lblDankaiGak2B
        '
        Me.lblDankaiGak2B.Location = New System.Drawing.Point(4, 28)
        Me.lblDankaiGak2B.Size = New System.Drawing.Size(200, 20)
        Me.lblDankaiGak2B.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblDankaiGak2B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDankaiGak2B.Name = "lblDankaiGak2B"
        Me.lblDankaiGak2B.TabIndex = 1
        '
        'lblSetsumei01
        '
        Me.lblSetsumei01.Location = New System.Drawing.Point(480, 246)
        Me.lblSetsumei01.Size = New System.Drawing.Size(210, 20)
        Me.lblSetsumei01.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSetsumei01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSetsumei01.Name = "lblSetsumei01"
        Me.lblSetsumei01.TabIndex = 4
        '
        'lblSetsumei02
        '
        Me.lblSetsumei02.Location = New System.Drawing.Point(480, 268)
        Me.lblSetsumei02.Size = New System.Drawing.Size(210, 20)
        Me.lblSetsumei02.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSetsumei02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSetsumei02.Name = "lblSetsumei02"
        Me.lblSetsumei02.TabIndex = 5
        '
        'lblSetsumei03
        '
        Me.lblSetsumei03.Location = New System.Drawing.Point(480, 290)
        Me.lblSetsumei03.Size = New System.Drawing.Size(210, 20)
        Me.lblSetsumei03.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSetsumei03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSetsumei03.Name = "lblSetsumei03"
        Me.lblSetsumei03.TabIndex = 6
        '
        'lblSetsumei04
        '
        Me.lblSetsumei04.Location = New System.Drawing.Point(480, 312)
        Me.lblSetsumei04.Size = New System.Drawing.Size(210, 20)
        Me.lblSetsumei04.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSetsumei04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSetsumei04.Name = "lblSetsumei04"
        Me.lblSetsumei04.TabIndex = 7
        '
        'lblSetsumei05
        '
        Me.lblSetsumei05.Location = New System.Drawing.Point(480, 334)
        Me.lblSetsumei05.Size = New System.Drawing.Size(210, 20)
        Me.lblSetsumei05.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSetsumei05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSetsumei05.Name = "lblSetsumei05"
        Me.lblSetsumei05.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Size = New System.Drawing.Size(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Size = New System.Drawing.Size(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Size = New System.Drawing.Size(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Size = New System.Drawing.Size(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 12
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Size = New System.Drawing.Size(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 13
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 14
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Size = New System.Drawing.Size(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 15
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Size = New System.Drawing.Size(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 16
        '
        'Panel4
        '
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Size = New System.Drawing.Size(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.TabIndex = 17
        '
        'Panel5
        '
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Size = New System.Drawing.Size(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.TabIndex = 18
        '
        'Panel6
        '
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Size = New System.Drawing.Size(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.TabIndex = 19
        '
        'Panel7
        '
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Size = New System.Drawing.Size(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.TabIndex = 20
        '
        'Panel8
        '
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Size = New System.Drawing.Size(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.TabIndex = 21
        '
        'Panel9
        '
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Size = New System.Drawing.Size(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.TabIndex = 22
        '
        'Panel10
        '
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Size = New System.Drawing.Size(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.TabIndex = 23
        '
        'tpgSei
        '
        Me.tpgSei.Controls.Add(Me.lblTitleSei)
        Me.tpgSei.Controls.Add(Me.lblSeMark)
        Me.tpgSei.Controls.Add(Me.FpSpreadSei)
        Me.tpgSei.Controls.Add(Me.pnlDankaiSei2)
        Me.tpgSei.Controls.Add(Me.lblHyokaSetsumeiSei)
        Me.tpgSei.Controls.Add(Me.lblSeiInput)
        Me.tpgSei.Controls.Add(Me.lblSeiInput1)
        Me.tpgSei.Controls.Add(Me.lblSeiInput2)
        Me.tpgSei.Controls.Add(Me.lblSeiInput3)
        Me.tpgSei.Controls.Add(Me.Label18)
        Me.tpgSei.Controls.Add(Me.Label1)
        Me.tpgSei.Controls.Add(Me.Label2)
        Me.tpgSei.Controls.Add(Me.Panel14)
        Me.tpgSei.Controls.Add(Me.Label75)
        Me.tpgSei.Controls.Add(Me.Label74)
        Me.tpgSei.Controls.Add(Me.Label73)
        Me.tpgSei.Controls.Add(Me.Label68)
        Me.tpgSei.Text = "生活"
        Me.tpgSei.AutoScroll = True
        Me.tpgSei.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.tpgSei.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgSei.Location = New System.Drawing.Point(4, 26)
        Me.tpgSei.Size = New System.Drawing.Size(698, 510)
        Me.tpgSei.Name = "tpgSei"
        Me.tpgSei.TabIndex = 1
        '
        'lblTitleSei
        '
        Me.lblTitleSei.Location = New System.Drawing.Point(4, 4)
        Me.lblTitleSei.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleSei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleSei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleSei.Name = "lblTitleSei"
        Me.lblTitleSei.TabIndex = 0
        '
        'lblSeMark
        '
        Me.lblSeMark.Location = New System.Drawing.Point(450, 4)
        Me.lblSeMark.Size = New System.Drawing.Size(240, 20)
        Me.lblSeMark.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSeMark.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSeMark.Name = "lblSeMark"
        Me.lblSeMark.TabIndex = 1
        '
        'FpSpreadSei
        '
        Me.FpSpreadSei.Location = New System.Drawing.Point(4, 28)
        Me.FpSpreadSei.Size = New System.Drawing.Size(540, 400)
        Me.FpSpreadSei.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSei.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSei_Sheet1})
        Me.FpSpreadSei.Name = "FpSpreadSei"
        Me.FpSpreadSei.TabIndex = 2
        '
        'FpSpreadSei_Sheet1
        '
        Me.FpSpreadSei_Sheet1.Reset()
        Me.FpSpreadSei_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadSei_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'pnlDankaiSei2
        '
        Me.pnlDankaiSei2.Controls.Add(Me.lblDankaiSei2B)
        Me.pnlDankaiSei2.Controls.Add(Me.lblDankaiSei2A)
        Me.pnlDankaiSei2.Location = New System.Drawing.Point(550, 28)
        Me.pnlDankaiSei2.Size = New System.Drawing.Size(140, 56)
        Me.pnlDankaiSei2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDankaiSei2.Name = "pnlDankaiSei2"
        Me.pnlDankaiSei2.TabIndex = 3
        '
        'lblDankaiSei2A
        '
        Me.lblDankaiSei2A.Location = New System.Drawing.Point(4, 4)
        Me.lblDankaiSei2A.Size = New System.Drawing.Size(130, 20)
        Me.lblDankaiSei2A.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblDankaiSei2A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDankaiSei2A.Name = "lblDankaiSei2A"
        Me.lblDankaiSei2A.TabIndex = 0
        '
        'lblDankaiSei2B
        '
        Me.lblDankaiSei2B.Location = New System.Drawing.Point(4, 28)
        Me.lblDankaiSei2B.Size = New System.Drawing.Size(130, 20)
        Me.lblDankaiSei2B.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblDankaiSei2B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDankaiSei2B.Name = "lblDankaiSei2B"
        Me.lblDankaiSei2B.TabIndex = 1
        '
        'lblHyokaSetsumeiSei
        '
        Me.lblHyokaSetsumeiSei.Location = New System.Drawing.Point(4, 434)
        Me.lblHyokaSetsumeiSei.Size = New System.Drawing.Size(540, 20)
        Me.lblHyokaSetsumeiSei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblHyokaSetsumeiSei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHyokaSetsumeiSei.Name = "lblHyokaSetsumeiSei"
        Me.lblHyokaSetsumeiSei.TabIndex = 4
        '
        'lblSeiInput
        '
        Me.lblSeiInput.Location = New System.Drawing.Point(4, 458)
        Me.lblSeiInput.Size = New System.Drawing.Size(120, 20)
        Me.lblSeiInput.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSeiInput.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSeiInput.Text = "入力キー："
        Me.lblSeiInput.Name = "lblSeiInput"
        Me.lblSeiInput.TabIndex = 5
        '
        'lblSeiInput1
        '
        Me.lblSeiInput1.Location = New System.Drawing.Point(128, 458)
        Me.lblSeiInput1.Size = New System.Drawing.Size(140, 20)
        Me.lblSeiInput1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSeiInput1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSeiInput1.Name = "lblSeiInput1"
        Me.lblSeiInput1.TabIndex = 6
        '
        'lblSeiInput2
        '
        Me.lblSeiInput2.Location = New System.Drawing.Point(272, 458)
        Me.lblSeiInput2.Size = New System.Drawing.Size(140, 20)
        Me.lblSeiInput2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSeiInput2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSeiInput2.Name = "lblSeiInput2"
        Me.lblSeiInput2.TabIndex = 7
        '
        'lblSeiInput3
        '
        Me.lblSeiInput3.Location = New System.Drawing.Point(416, 458)
        Me.lblSeiInput3.Size = New System.Drawing.Size(140, 20)
        Me.lblSeiInput3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSeiInput3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSeiInput3.Name = "lblSeiInput3"
        Me.lblSeiInput3.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Size = New System.Drawing.Size(0, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Size = New System.Drawing.Size(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Size = New System.Drawing.Size(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 11
        '
        'Panel14
        '
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Size = New System.Drawing.Size(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.TabIndex = 12
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(0, 0)
        Me.Label75.Size = New System.Drawing.Size(0, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.TabIndex = 13
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(0, 0)
        Me.Label74.Size = New System.Drawing.Size(0, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.TabIndex = 14
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(0, 0)
        Me.Label73.Size = New System.Drawing.Size(0, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.TabIndex = 15
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(0, 0)
        Me.Label68.Size = New System.Drawing.Size(0, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.TabIndex = 16
        '
        'tpgTok
        '
        Me.tpgTok.Controls.Add(Me.lblTitleTok)
        Me.tpgTok.Controls.Add(Me.lblTok1)
        Me.tpgTok.Controls.Add(Me.lblTokCorner)
        Me.tpgTok.Controls.Add(Me.lblTok2)
        Me.tpgTok.Controls.Add(Me.lblCounterTok)
        Me.tpgTok.Controls.Add(Me.lblGaki1Tok)
        Me.tpgTok.Controls.Add(Me.lblGkatsu1)
        Me.tpgTok.Controls.Add(Me.lblBackGkatsu1)
        Me.tpgTok.Controls.Add(Me.cmbGkatsu1)
        Me.tpgTok.Controls.Add(Me.txtGkatsuM1)
        Me.tpgTok.Controls.Add(Me.lblJkatsu1)
        Me.tpgTok.Controls.Add(Me.lblBackJkatsu1)
        Me.tpgTok.Controls.Add(Me.cmbJkatsu1)
        Me.tpgTok.Controls.Add(Me.txtJkatsuM1)
        Me.tpgTok.Controls.Add(Me.lblCkatsu1)
        Me.tpgTok.Controls.Add(Me.lblBackCkatsu1)
        Me.tpgTok.Controls.Add(Me.cmbCkatsu1)
        Me.tpgTok.Controls.Add(Me.txtCkatsuM1)
        Me.tpgTok.Controls.Add(Me.lblGyoji1)
        Me.tpgTok.Controls.Add(Me.lblBackGyoji1)
        Me.tpgTok.Controls.Add(Me.cmbGyoji1)
        Me.tpgTok.Controls.Add(Me.txtGyojiM1)
        Me.tpgTok.Controls.Add(Me.txtTSyoken1)
        Me.tpgTok.Controls.Add(Me.lblGaki2Tok)
        Me.tpgTok.Controls.Add(Me.lblGkatsu2)
        Me.tpgTok.Controls.Add(Me.lblBackGkatsu2)
        Me.tpgTok.Controls.Add(Me.cmbGkatsu2)
        Me.tpgTok.Controls.Add(Me.txtGkatsuM2)
        Me.tpgTok.Controls.Add(Me.lblJkatsu2)
        Me.tpgTok.Controls.Add(Me.lblBackJkatsu2)
        Me.tpgTok.Controls.Add(Me.cmbJkatsu2)
        Me.tpgTok.Controls.Add(Me.txtJkatsuM2)
        Me.tpgTok.Controls.Add(Me.lblCkatsu2)
        Me.tpgTok.Controls.Add(Me.lblBackCkatsu2)
        Me.tpgTok.Controls.Add(Me.cmbCkatsu2)
        Me.tpgTok.Controls.Add(Me.txtCkatsuM2)
        Me.tpgTok.Controls.Add(Me.lblGyoji2)
        Me.tpgTok.Controls.Add(Me.lblBackGyoji2)
        Me.tpgTok.Controls.Add(Me.cmbGyoji2)
        Me.tpgTok.Controls.Add(Me.txtGyojiM2)
        Me.tpgTok.Controls.Add(Me.txtTSyoken2)
        Me.tpgTok.Controls.Add(Me.lblGaki3Tok)
        Me.tpgTok.Controls.Add(Me.lblGkatsu3)
        Me.tpgTok.Controls.Add(Me.lblBackGkatsu3)
        Me.tpgTok.Controls.Add(Me.cmbGkatsu3)
        Me.tpgTok.Controls.Add(Me.txtGkatsuM3)
        Me.tpgTok.Controls.Add(Me.lblJkatsu3)
        Me.tpgTok.Controls.Add(Me.lblBackJkatsu3)
        Me.tpgTok.Controls.Add(Me.cmbJkatsu3)
        Me.tpgTok.Controls.Add(Me.txtJkatsuM3)
        Me.tpgTok.Controls.Add(Me.lblCkatsu3)
        Me.tpgTok.Controls.Add(Me.lblBackCkatsu3)
        Me.tpgTok.Controls.Add(Me.cmbCkatsu3)
        Me.tpgTok.Controls.Add(Me.txtCkatsuM3)
        Me.tpgTok.Controls.Add(Me.lblGyoji3)
        Me.tpgTok.Controls.Add(Me.lblBackGyoji3)
        Me.tpgTok.Controls.Add(Me.cmbGyoji3)
        Me.tpgTok.Controls.Add(Me.txtGyojiM3)
        Me.tpgTok.Controls.Add(Me.txtTSyoken3)
        Me.tpgTok.Controls.Add(Me.Label20)
        Me.tpgTok.Text = "特別活動"
        Me.tpgTok.AutoScroll = True
        Me.tpgTok.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.tpgTok.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgTok.Location = New System.Drawing.Point(4, 26)
        Me.tpgTok.Size = New System.Drawing.Size(698, 510)
        Me.tpgTok.Name = "tpgTok"
        Me.tpgTok.TabIndex = 2
        '
        'lblTitleTok
        '
        Me.lblTitleTok.Location = New System.Drawing.Point(4, 4)
        Me.lblTitleTok.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleTok.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleTok.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleTok.Name = "lblTitleTok"
        Me.lblTitleTok.TabIndex = 0
        '
        'lblTok1
        '
        Me.lblTok1.Location = New System.Drawing.Point(4, 26)
        Me.lblTok1.Size = New System.Drawing.Size(686, 20)
        Me.lblTok1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblTok1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTok1.Name = "lblTok1"
        Me.lblTok1.TabIndex = 1
        '
        'lblTokCorner
        '
        Me.lblTokCorner.Location = New System.Drawing.Point(4, 48)
        Me.lblTokCorner.Size = New System.Drawing.Size(56, 20)
        Me.lblTokCorner.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblTokCorner.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTokCorner.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblTokCorner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokCorner.Name = "lblTokCorner"
        Me.lblTokCorner.TabIndex = 2
        '
        'lblTok2
        '
        Me.lblTok2.Location = New System.Drawing.Point(64, 48)
        Me.lblTok2.Size = New System.Drawing.Size(500, 20)
        Me.lblTok2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblTok2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTok2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblTok2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTok2.Name = "lblTok2"
        Me.lblTok2.TabIndex = 3
        '
        'lblCounterTok
        '
        Me.lblCounterTok.Location = New System.Drawing.Point(570, 48)
        Me.lblCounterTok.Size = New System.Drawing.Size(120, 20)
        Me.lblCounterTok.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterTok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterTok.Name = "lblCounterTok"
        Me.lblCounterTok.TabIndex = 4
        '
        'lblGaki1Tok
        '
        Me.lblGaki1Tok.Location = New System.Drawing.Point(4, 72)
        Me.lblGaki1Tok.Size = New System.Drawing.Size(56, 142)
        Me.lblGaki1Tok.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki1Tok.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki1Tok.Text = "1学期"
        Me.lblGaki1Tok.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki1Tok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki1Tok.Name = "lblGaki1Tok"
        Me.lblGaki1Tok.TabIndex = 5
        '
        'lblGkatsu1
        '
        Me.lblGkatsu1.Location = New System.Drawing.Point(64, 72)
        Me.lblGkatsu1.Size = New System.Drawing.Size(153, 20)
        Me.lblGkatsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGkatsu1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGkatsu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGkatsu1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGkatsu1.Name = "lblGkatsu1"
        Me.lblGkatsu1.TabIndex = 6
        '
        'lblBackGkatsu1
        '
        Me.lblBackGkatsu1.Location = New System.Drawing.Point(64, 94)
        Me.lblBackGkatsu1.Size = New System.Drawing.Size(153, 24)
        Me.lblBackGkatsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblBackGkatsu1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackGkatsu1.Name = "lblBackGkatsu1"
        Me.lblBackGkatsu1.TabIndex = 7
        '
        'cmbGkatsu1
        '
        Me.cmbGkatsu1.Location = New System.Drawing.Point(65, 95)
        Me.cmbGkatsu1.Size = New System.Drawing.Size(151, 22)
        Me.cmbGkatsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.cmbGkatsu1.Name = "cmbGkatsu1"
        Me.cmbGkatsu1.TabIndex = 8
        '
        'txtGkatsuM1
        '
        Me.txtGkatsuM1.Location = New System.Drawing.Point(64, 120)
        Me.txtGkatsuM1.Size = New System.Drawing.Size(153, 40)
        Me.txtGkatsuM1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtGkatsuM1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtGkatsuM1.Multiline = True
        Me.txtGkatsuM1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGkatsuM1.Name = "txtGkatsuM1"
        Me.txtGkatsuM1.TabIndex = 9
        '
        'lblJkatsu1
        '
        Me.lblJkatsu1.Location = New System.Drawing.Point(221, 72)
        Me.lblJkatsu1.Size = New System.Drawing.Size(153, 20)
        Me.lblJkatsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblJkatsu1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblJkatsu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblJkatsu1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblJkatsu1.Name = "lblJkatsu1"
        Me.lblJkatsu1.TabIndex = 10
        '
        'lblBackJkatsu1
        '
        Me.lblBackJkatsu1.Location = New System.Drawing.Point(221, 94)
        Me.lblBackJkatsu1.Size = New System.Drawing.Size(153, 24)
        Me.lblBackJkatsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblBackJkatsu1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackJkatsu1.Name = "lblBackJkatsu1"
        Me.lblBackJkatsu1.TabIndex = 11
        '
        'cmbJkatsu1
        '
        Me.cmbJkatsu1.Location = New System.Drawing.Point(222, 95)
        Me.cmbJkatsu1.Size = New System.Drawing.Size(151, 22)
        Me.cmbJkatsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.cmbJkatsu1.Name = "cmbJkatsu1"
        Me.cmbJkatsu1.TabIndex = 12
        '
        'txtJkatsuM1
        '
        Me.txtJkatsuM1.Location = New System.Drawing.Point(221, 120)
        Me.txtJkatsuM1.Size = New System.Drawing.Size(153, 40)
        Me.txtJkatsuM1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtJkatsuM1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtJkatsuM1.Multiline = True
        Me.txtJkatsuM1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtJkatsuM1.Name = "txtJkatsuM1"
        Me.txtJkatsuM1.TabIndex = 13
        '
        'lblCkatsu1
        '
        Me.lblCkatsu1.Location = New System.Drawing.Point(378, 72)
        Me.lblCkatsu1.Size = New System.Drawing.Size(153, 20)
        Me.lblCkatsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCkatsu1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCkatsu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblCkatsu1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCkatsu1.Name = "lblCkatsu1"
        Me.lblCkatsu1.TabIndex = 14
        '
        'lblBackCkatsu1
        '
        Me.lblBackCkatsu1.Location = New System.Drawing.Point(378, 94)
        Me.lblBackCkatsu1.Size = New System.Drawing.Size(153, 24)
        Me.lblBackCkatsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblBackCkatsu1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackCkatsu1.Name = "lblBackCkatsu1"
        Me.lblBackCkatsu1.TabIndex = 15
        '
        'cmbCkatsu1
        '
        Me.cmbCkatsu1.Location = New System.Drawing.Point(379, 95)
        Me.cmbCkatsu1.Size = New System.Drawing.Size(151, 22)
        Me.cmbCkatsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.cmbCkatsu1.Name = "cmbCkatsu1"
        Me.cmbCkatsu1.TabIndex = 16
        '
        'txtCkatsuM1
        '
        Me.txtCkatsuM1.Location = New System.Drawing.Point(378, 120)
        Me.txtCkatsuM1.Size = New System.Drawing.Size(153, 40)
        Me.txtCkatsuM1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtCkatsuM1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCkatsuM1.Multiline = True
        Me.txtCkatsuM1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCkatsuM1.Name = "txtCkatsuM1"
        Me.txtCkatsuM1.TabIndex = 17
        '
        'lblGyoji1
        '
        Me.lblGyoji1.Location = New System.Drawing.Point(535, 72)
        Me.lblGyoji1.Size = New System.Drawing.Size(153, 20)
        Me.lblGyoji1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGyoji1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGyoji1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGyoji1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGyoji1.Name = "lblGyoji1"
        Me.lblGyoji1.TabIndex = 18
        '
        'lblBackGyoji1
        '
        Me.lblBackGyoji1.Location = New System.Drawing.Point(535, 94)
        Me.lblBackGyoji1.Size = New System.Drawing.Size(153, 24)
        Me.lblBackGyoji1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblBackGyoji1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackGyoji1.Name = "lblBackGyoji1"
        Me.lblBackGyoji1.TabIndex = 19
        '
        'cmbGyoji1
        '
        Me.cmbGyoji1.Location = New System.Drawing.Point(536, 95)
        Me.cmbGyoji1.Size = New System.Drawing.Size(151, 22)
        Me.cmbGyoji1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.cmbGyoji1.Name = "cmbGyoji1"
        Me.cmbGyoji1.TabIndex = 20
        '
        'txtGyojiM1
        '
        Me.txtGyojiM1.Location = New System.Drawing.Point(535, 120)
        Me.txtGyojiM1.Size = New System.Drawing.Size(153, 40)
        Me.txtGyojiM1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtGyojiM1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtGyojiM1.Multiline = True
        Me.txtGyojiM1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGyojiM1.Name = "txtGyojiM1"
        Me.txtGyojiM1.TabIndex = 21
        '
        'txtTSyoken1
        '
        Me.txtTSyoken1.Location = New System.Drawing.Point(64, 164)
        Me.txtTSyoken1.Size = New System.Drawing.Size(626, 50)
        Me.txtTSyoken1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtTSyoken1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTSyoken1.Multiline = True
        Me.txtTSyoken1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTSyoken1.Name = "txtTSyoken1"
        Me.txtTSyoken1.TabIndex = 22
        '
        'lblGaki2Tok
        '
        Me.lblGaki2Tok.Location = New System.Drawing.Point(4, 218)
        Me.lblGaki2Tok.Size = New System.Drawing.Size(56, 142)
        Me.lblGaki2Tok.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki2Tok.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki2Tok.Text = "2学期"
        Me.lblGaki2Tok.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki2Tok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki2Tok.Name = "lblGaki2Tok"
        Me.lblGaki2Tok.TabIndex = 23
        '
        'lblGkatsu2
        '
        Me.lblGkatsu2.Location = New System.Drawing.Point(64, 218)
        Me.lblGkatsu2.Size = New System.Drawing.Size(153, 20)
        Me.lblGkatsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGkatsu2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGkatsu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGkatsu2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGkatsu2.Name = "lblGkatsu2"
        Me.lblGkatsu2.TabIndex = 24
        '
        'lblBackGkatsu2
        '
        Me.lblBackGkatsu2.Location = New System.Drawing.Point(64, 240)
        Me.lblBackGkatsu2.Size = New System.Drawing.Size(153, 24)
        Me.lblBackGkatsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblBackGkatsu2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackGkatsu2.Name = "lblBackGkatsu2"
        Me.lblBackGkatsu2.TabIndex = 25
        '
        'cmbGkatsu2
        '
        Me.cmbGkatsu2.Location = New System.Drawing.Point(65, 241)
        Me.cmbGkatsu2.Size = New System.Drawing.Size(151, 22)
        Me.cmbGkatsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.cmbGkatsu2.Name = "cmbGkatsu2"
        Me.cmbGkatsu2.TabIndex = 26
        '
        'txtGkatsuM2
        '
        Me.txtGkatsuM2.Location = New System.Drawing.Point(64, 266)
        Me.txtGkatsuM2.Size = New System.Drawing.Size(153, 40)
        Me.txtGkatsuM2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtGkatsuM2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtGkatsuM2.Multiline = True
        Me.txtGkatsuM2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGkatsuM2.Name = "txtGkatsuM2"
        Me.txtGkatsuM2.TabIndex = 27
        '
        'lblJkatsu2
        '
        Me.lblJkatsu2.Location = New System.Drawing.Point(221, 218)
        Me.lblJkatsu2.Size = New System.Drawing.Size(153, 20)
        Me.lblJkatsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblJkatsu2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblJkatsu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblJkatsu2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblJkatsu2.Name = "lblJkatsu2"
        Me.lblJkatsu2.TabIndex = 28
        '
        'lblBackJkatsu2
        '
        Me.lblBackJkatsu2.Location = New System.Drawing.Point(221, 240)
        Me.lblBackJkatsu2.Size = New System.Drawing.Size(153, 24)
        Me.lblBackJkatsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblBackJkatsu2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackJkatsu2.Name = "lblBackJkatsu2"
        Me.lblBackJkatsu2.TabIndex = 29
        '
        'cmbJkatsu2
        '
        Me.cmbJkatsu2.Location = New System.Drawing.Point(222, 241)
        Me.cmbJkatsu2.Size = New System.Drawing.Size(151, 22)
        Me.cmbJkatsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.cmbJkatsu2.Name = "cmbJkatsu2"
        Me.cmbJkatsu2.TabIndex = 30
        '
        'txtJkatsuM2
        '
        Me.txtJkatsuM2.Location = New System.Drawing.Point(221, 266)
        Me.txtJkatsuM2.Size = New System.Drawing.Size(153, 40)
        Me.txtJkatsuM2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtJkatsuM2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtJkatsuM2.Multiline = True
        Me.txtJkatsuM2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtJkatsuM2.Name = "txtJkatsuM2"
        Me.txtJkatsuM2.TabIndex = 31
        '
        'lblCkatsu2
        '
        Me.lblCkatsu2.Location = New System.Drawing.Point(378, 218)
        Me.lblCkatsu2.Size = New System.Drawing.Size(153, 20)
        Me.lblCkatsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCkatsu2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCkatsu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblCkatsu2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCkatsu2.Name = "lblCkatsu2"
        Me.lblCkatsu2.TabIndex = 32
        '
        'lblBackCkatsu2
        '
        Me.lblBackCkatsu2.Location = New System.Drawing.Point(378, 240)
        Me.lblBackCkatsu2.Size = New System.Drawing.Size(153, 24)
        Me.lblBackCkatsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblBackCkatsu2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackCkatsu2.Name = "lblBackCkatsu2"
        Me.lblBackCkatsu2.TabIndex = 33
        '
        'cmbCkatsu2
        '
        Me.cmbCkatsu2.Location = New System.Drawing.Point(379, 241)
        Me.cmbCkatsu2.Size = New System.Drawing.Size(151, 22)
        Me.cmbCkatsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.cmbCkatsu2.Name = "cmbCkatsu2"
        Me.cmbCkatsu2.TabIndex = 34
        '
        'txtCkatsuM2
        '
        Me.txtCkatsuM2.Location = New System.Drawing.Point(378, 266)
        Me.txtCkatsuM2.Size = New System.Drawing.Size(153, 40)
        Me.txtCkatsuM2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtCkatsuM2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCkatsuM2.Multiline = True
        Me.txtCkatsuM2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCkatsuM2.Name = "txtCkatsuM2"
        Me.txtCkatsuM2.TabIndex = 35
        '
        'lblGyoji2
        '
        Me.lblGyoji2.Location = New System.Drawing.Point(535, 218)
        Me.lblGyoji2.Size = New System.Drawing.Size(153, 20)
        Me.lblGyoji2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGyoji2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGyoji2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGyoji2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGyoji2.Name = "lblGyoji2"
        Me.lblGyoji2.TabIndex = 36
        '
        'lblBackGyoji2
        '
        Me.lblBackGyoji2.Location = New System.Drawing.Point(535, 240)
        Me.lblBackGyoji2.Size = New System.Drawing.Size(153, 24)
        Me.lblBackGyoji2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblBackGyoji2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackGyoji2.Name = "lblBackGyoji2"
        Me.lblBackGyoji2.TabIndex = 37
        '
        'cmbGyoji2
        '
        Me.cmbGyoji2.Location = New System.Drawing.Point(536, 241)
        Me.cmbGyoji2.Size = New System.Drawing.Size(151, 22)
        Me.cmbGyoji2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.cmbGyoji2.Name = "cmbGyoji2"
        Me.cmbGyoji2.TabIndex = 38
        '
        'txtGyojiM2
        '
        Me.txtGyojiM2.Location = New System.Drawing.Point(535, 266)
        Me.txtGyojiM2.Size = New System.Drawing.Size(153, 40)
        Me.txtGyojiM2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtGyojiM2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtGyojiM2.Multiline = True
        Me.txtGyojiM2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGyojiM2.Name = "txtGyojiM2"
        Me.txtGyojiM2.TabIndex = 39
        '
        'txtTSyoken2
        '
        Me.txtTSyoken2.Location = New System.Drawing.Point(64, 310)
        Me.txtTSyoken2.Size = New System.Drawing.Size(626, 50)
        Me.txtTSyoken2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtTSyoken2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTSyoken2.Multiline = True
        Me.txtTSyoken2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTSyoken2.Name = "txtTSyoken2"
        Me.txtTSyoken2.TabIndex = 40
        '
        'lblGaki3Tok
        '
        Me.lblGaki3Tok.Location = New System.Drawing.Point(4, 364)
        Me.lblGaki3Tok.Size = New System.Drawing.Size(56, 142)
        Me.lblGaki3Tok.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki3Tok.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki3Tok.Text = "3学期"
        Me.lblGaki3Tok.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki3Tok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki3Tok.Name = "lblGaki3Tok"
        Me.lblGaki3Tok.TabIndex = 41
        '
        'lblGkatsu3
        '
        Me.lblGkatsu3.Location = New System.Drawing.Point(64, 364)
        Me.lblGkatsu3.Size = New System.Drawing.Size(153, 20)
        Me.lblGkatsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGkatsu3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGkatsu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGkatsu3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGkatsu3.Name = "lblGkatsu3"
        Me.lblGkatsu3.TabIndex = 42
        '
        'lblBackGkatsu3
        '
        Me.lblBackGkatsu3.Location = New System.Drawing.Point(64, 386)
        Me.lblBackGkatsu3.Size = New System.Drawing.Size(153, 24)
        Me.lblBackGkatsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblBackGkatsu3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackGkatsu3.Name = "lblBackGkatsu3"
        Me.lblBackGkatsu3.TabIndex = 43
        '
        'cmbGkatsu3
        '
        Me.cmbGkatsu3.Location = New System.Drawing.Point(65, 387)
        Me.cmbGkatsu3.Size = New System.Drawing.Size(151, 22)
        Me.cmbGkatsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.cmbGkatsu3.Name = "cmbGkatsu3"
        Me.cmbGkatsu3.TabIndex = 44
        '
        'txtGkatsuM3
        '
        Me.txtGkatsuM3.Location = New System.Drawing.Point(64, 412)
        Me.txtGkatsuM3.Size = New System.Drawing.Size(153, 40)
        Me.txtGkatsuM3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtGkatsuM3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtGkatsuM3.Multiline = True
        Me.txtGkatsuM3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGkatsuM3.Name = "txtGkatsuM3"
        Me.txtGkatsuM3.TabIndex = 45
        '
        'lblJkatsu3
        '
        Me.lblJkatsu3.Location = New System.Drawing.Point(221, 364)
        Me.lblJkatsu3.Size = New System.Drawing.Size(153, 20)
        Me.lblJkatsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblJkatsu3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblJkatsu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblJkatsu3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblJkatsu3.Name = "lblJkatsu3"
        Me.lblJkatsu3.TabIndex = 46
        '
        'lblBackJkatsu3
        '
        Me.lblBackJkatsu3.Location = New System.Drawing.Point(221, 386)
        Me.lblBackJkatsu3.Size = New System.Drawing.Size(153, 24)
        Me.lblBackJkatsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblBackJkatsu3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackJkatsu3.Name = "lblBackJkatsu3"
        Me.lblBackJkatsu3.TabIndex = 47
        '
        'cmbJkatsu3
        '
        Me.cmbJkatsu3.Location = New System.Drawing.Point(222, 387)
        Me.cmbJkatsu3.Size = New System.Drawing.Size(151, 22)
        Me.cmbJkatsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.cmbJkatsu3.Name = "cmbJkatsu3"
        Me.cmbJkatsu3.TabIndex = 48
        '
        'txtJkatsuM3
        '
        Me.txtJkatsuM3.Location = New System.Drawing.Point(221, 412)
        Me.txtJkatsuM3.Size = New System.Drawing.Size(153, 40)
        Me.txtJkatsuM3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtJkatsuM3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtJkatsuM3.Multiline = True
        Me.txtJkatsuM3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtJkatsuM3.Name = "txtJkatsuM3"
        Me.txtJkatsuM3.TabIndex = 49
        '
        'lblCkatsu3
        '
        Me.lblCkatsu3.Location = New System.Drawing.Point(378, 364)
        Me.lblCkatsu3.Size = New System.Drawing.Size(153, 20)
        Me.lblCkatsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCkatsu3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCkatsu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblCkatsu3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCkatsu3.Name = "lblCkatsu3"
        Me.lblCkatsu3.TabIndex = 50
        '
        'lblBackCkatsu3
        '
        Me.lblBackCkatsu3.Location = New System.Drawing.Point(378, 386)
        Me.lblBackCkatsu3.Size = New System.Drawing.Size(153, 24)
        Me.lblBackCkatsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblBackCkatsu3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackCkatsu3.Name = "lblBackCkatsu3"
        Me.lblBackCkatsu3.TabIndex = 51
        '
        'cmbCkatsu3
        '
        Me.cmbCkatsu3.Location = New System.Drawing.Point(379, 387)
        Me.cmbCkatsu3.Size = New System.Drawing.Size(151, 22)
        Me.cmbCkatsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.cmbCkatsu3.Name = "cmbCkatsu3"
        Me.cmbCkatsu3.TabIndex = 52
        '
        'txtCkatsuM3
        '
        Me.txtCkatsuM3.Location = New System.Drawing.Point(378, 412)
        Me.txtCkatsuM3.Size = New System.Drawing.Size(153, 40)
        Me.txtCkatsuM3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtCkatsuM3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCkatsuM3.Multiline = True
        Me.txtCkatsuM3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCkatsuM3.Name = "txtCkatsuM3"
        Me.txtCkatsuM3.TabIndex = 53
        '
        'lblGyoji3
        '
        Me.lblGyoji3.Location = New System.Drawing.Point(535, 364)
        Me.lblGyoji3.Size = New System.Drawing.Size(153, 20)
        Me.lblGyoji3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGyoji3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGyoji3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGyoji3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGyoji3.Name = "lblGyoji3"
        Me.lblGyoji3.TabIndex = 54
        '
        'lblBackGyoji3
        '
        Me.lblBackGyoji3.Location = New System.Drawing.Point(535, 386)
        Me.lblBackGyoji3.Size = New System.Drawing.Size(153, 24)
        Me.lblBackGyoji3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblBackGyoji3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBackGyoji3.Name = "lblBackGyoji3"
        Me.lblBackGyoji3.TabIndex = 55
        '
        'cmbGyoji3
        '
        Me.cmbGyoji3.Location = New System.Drawing.Point(536, 387)
        Me.cmbGyoji3.Size = New System.Drawing.Size(151, 22)
        Me.cmbGyoji3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.cmbGyoji3.Name = "cmbGyoji3"
        Me.cmbGyoji3.TabIndex = 56
        '
        'txtGyojiM3
        '
        Me.txtGyojiM3.Location = New System.Drawing.Point(535, 412)
        Me.txtGyojiM3.Size = New System.Drawing.Size(153, 40)
        Me.txtGyojiM3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtGyojiM3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtGyojiM3.Multiline = True
        Me.txtGyojiM3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGyojiM3.Name = "txtGyojiM3"
        Me.txtGyojiM3.TabIndex = 57
        '
        'txtTSyoken3
        '
        Me.txtTSyoken3.Location = New System.Drawing.Point(64, 456)
        Me.txtTSyoken3.Size = New System.Drawing.Size(626, 50)
        Me.txtTSyoken3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtTSyoken3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTSyoken3.Multiline = True
        Me.txtTSyoken3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTSyoken3.Name = "txtTSyoken3"
        Me.txtTSyoken3.TabIndex = 58
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(0, 0)
        Me.Label20.Size = New System.Drawing.Size(0, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 59
        '
        'tpgSyu
        '
        Me.tpgSyu.Controls.Add(Me.lblTitleSyu)
        Me.tpgSyu.Controls.Add(Me.FpSpreadSyuG)
        Me.tpgSyu.Controls.Add(Me.FpSpreadSyuM)
        Me.tpgSyu.Controls.Add(Me.lblTitleSbk)
        Me.tpgSyu.Controls.Add(Me.lblGaki1Sbk)
        Me.tpgSyu.Controls.Add(Me.txtBiko1)
        Me.tpgSyu.Controls.Add(Me.lblGaki2Sbk)
        Me.tpgSyu.Controls.Add(Me.txtBiko2)
        Me.tpgSyu.Controls.Add(Me.lblGaki3Sbk)
        Me.tpgSyu.Controls.Add(Me.txtBiko3)
        Me.tpgSyu.Controls.Add(Me.Label22)
        Me.tpgSyu.Controls.Add(Me.Label24)
        Me.tpgSyu.Text = "出欠"
        Me.tpgSyu.AutoScroll = True
        Me.tpgSyu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.tpgSyu.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgSyu.Location = New System.Drawing.Point(4, 26)
        Me.tpgSyu.Size = New System.Drawing.Size(698, 510)
        Me.tpgSyu.Name = "tpgSyu"
        Me.tpgSyu.TabIndex = 3
        '
        'lblTitleSyu
        '
        Me.lblTitleSyu.Location = New System.Drawing.Point(4, 4)
        Me.lblTitleSyu.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleSyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleSyu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleSyu.Name = "lblTitleSyu"
        Me.lblTitleSyu.TabIndex = 0
        '
        'FpSpreadSyuG
        '
        Me.FpSpreadSyuG.Location = New System.Drawing.Point(4, 28)
        Me.FpSpreadSyuG.Size = New System.Drawing.Size(686, 230)
        Me.FpSpreadSyuG.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSyuG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSyuG.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSyuG.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSyuG_Sheet1})
        Me.FpSpreadSyuG.Name = "FpSpreadSyuG"
        Me.FpSpreadSyuG.TabIndex = 1
        '
        'FpSpreadSyuG_Sheet1
        '
        Me.FpSpreadSyuG_Sheet1.Reset()
        Me.FpSpreadSyuG_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadSyuG_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'FpSpreadSyuM
        '
        Me.FpSpreadSyuM.Location = New System.Drawing.Point(4, 28)
        Me.FpSpreadSyuM.Size = New System.Drawing.Size(686, 230)
        Me.FpSpreadSyuM.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadSyuM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadSyuM.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadSyuM.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadSyuM_Sheet1})
        Me.FpSpreadSyuM.Name = "FpSpreadSyuM"
        Me.FpSpreadSyuM.TabIndex = 2
        '
        'FpSpreadSyuM_Sheet1
        '
        Me.FpSpreadSyuM_Sheet1.Reset()
        Me.FpSpreadSyuM_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadSyuM_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'lblTitleSbk
        '
        Me.lblTitleSbk.Location = New System.Drawing.Point(4, 266)
        Me.lblTitleSbk.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleSbk.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleSbk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleSbk.Name = "lblTitleSbk"
        Me.lblTitleSbk.TabIndex = 3
        '
        'lblGaki1Sbk
        '
        Me.lblGaki1Sbk.Location = New System.Drawing.Point(4, 290)
        Me.lblGaki1Sbk.Size = New System.Drawing.Size(56, 68)
        Me.lblGaki1Sbk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki1Sbk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki1Sbk.Text = "1学期"
        Me.lblGaki1Sbk.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki1Sbk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki1Sbk.Name = "lblGaki1Sbk"
        Me.lblGaki1Sbk.TabIndex = 4
        '
        'txtBiko1
        '
        Me.txtBiko1.Location = New System.Drawing.Point(64, 290)
        Me.txtBiko1.Size = New System.Drawing.Size(626, 68)
        Me.txtBiko1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtBiko1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtBiko1.Multiline = True
        Me.txtBiko1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBiko1.Name = "txtBiko1"
        Me.txtBiko1.TabIndex = 5
        '
        'lblGaki2Sbk
        '
        Me.lblGaki2Sbk.Location = New System.Drawing.Point(4, 362)
        Me.lblGaki2Sbk.Size = New System.Drawing.Size(56, 68)
        Me.lblGaki2Sbk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki2Sbk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki2Sbk.Text = "2学期"
        Me.lblGaki2Sbk.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki2Sbk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki2Sbk.Name = "lblGaki2Sbk"
        Me.lblGaki2Sbk.TabIndex = 6
        '
        'txtBiko2
        '
        Me.txtBiko2.Location = New System.Drawing.Point(64, 362)
        Me.txtBiko2.Size = New System.Drawing.Size(626, 68)
        Me.txtBiko2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtBiko2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtBiko2.Multiline = True
        Me.txtBiko2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBiko2.Name = "txtBiko2"
        Me.txtBiko2.TabIndex = 7
        '
        'lblGaki3Sbk
        '
        Me.lblGaki3Sbk.Location = New System.Drawing.Point(4, 434)
        Me.lblGaki3Sbk.Size = New System.Drawing.Size(56, 68)
        Me.lblGaki3Sbk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki3Sbk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki3Sbk.Text = "3学期"
        Me.lblGaki3Sbk.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki3Sbk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki3Sbk.Name = "lblGaki3Sbk"
        Me.lblGaki3Sbk.TabIndex = 8
        '
        'txtBiko3
        '
        Me.txtBiko3.Location = New System.Drawing.Point(64, 434)
        Me.txtBiko3.Size = New System.Drawing.Size(626, 68)
        Me.txtBiko3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtBiko3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtBiko3.Multiline = True
        Me.txtBiko3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBiko3.Name = "txtBiko3"
        Me.txtBiko3.TabIndex = 9
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Size = New System.Drawing.Size(0, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 10
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Size = New System.Drawing.Size(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 11
        '
        'tpgSou
        '
        Me.tpgSou.Controls.Add(Me.lblTitleSou)
        Me.tpgSou.Controls.Add(Me.lblSouCorner)
        Me.tpgSou.Controls.Add(Me.lblSougou)
        Me.tpgSou.Controls.Add(Me.lblSKanten)
        Me.tpgSou.Controls.Add(Me.lblSHyouka)
        Me.tpgSou.Controls.Add(Me.lblGaki1Sou)
        Me.tpgSou.Controls.Add(Me.txtSougou1)
        Me.tpgSou.Controls.Add(Me.txtSKanten1)
        Me.tpgSou.Controls.Add(Me.txtSHyouka1)
        Me.tpgSou.Controls.Add(Me.lblGaki2Sou)
        Me.tpgSou.Controls.Add(Me.txtSougou2)
        Me.tpgSou.Controls.Add(Me.txtSKanten2)
        Me.tpgSou.Controls.Add(Me.txtSHyouka2)
        Me.tpgSou.Controls.Add(Me.lblGaki3Sou)
        Me.tpgSou.Controls.Add(Me.txtSougou3)
        Me.tpgSou.Controls.Add(Me.txtSKanten3)
        Me.tpgSou.Controls.Add(Me.txtSHyouka3)
        Me.tpgSou.Controls.Add(Me.lblCounterSou)
        Me.tpgSou.Controls.Add(Me.lblSetsumeiSou)
        Me.tpgSou.Controls.Add(Me.Label26)
        Me.tpgSou.Controls.Add(Me.Label28)
        Me.tpgSou.Text = "総合"
        Me.tpgSou.AutoScroll = True
        Me.tpgSou.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.tpgSou.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgSou.Location = New System.Drawing.Point(4, 26)
        Me.tpgSou.Size = New System.Drawing.Size(698, 510)
        Me.tpgSou.Name = "tpgSou"
        Me.tpgSou.TabIndex = 4
        '
        'lblTitleSou
        '
        Me.lblTitleSou.Location = New System.Drawing.Point(4, 4)
        Me.lblTitleSou.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleSou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleSou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleSou.Name = "lblTitleSou"
        Me.lblTitleSou.TabIndex = 0
        '
        'lblSouCorner
        '
        Me.lblSouCorner.Location = New System.Drawing.Point(4, 28)
        Me.lblSouCorner.Size = New System.Drawing.Size(56, 20)
        Me.lblSouCorner.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSouCorner.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSouCorner.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblSouCorner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSouCorner.Name = "lblSouCorner"
        Me.lblSouCorner.TabIndex = 1
        '
        'lblSougou
        '
        Me.lblSougou.Location = New System.Drawing.Point(64, 28)
        Me.lblSougou.Size = New System.Drawing.Size(205, 20)
        Me.lblSougou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSougou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSougou.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblSougou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSougou.Name = "lblSougou"
        Me.lblSougou.TabIndex = 2
        '
        'lblSKanten
        '
        Me.lblSKanten.Location = New System.Drawing.Point(273, 28)
        Me.lblSKanten.Size = New System.Drawing.Size(205, 20)
        Me.lblSKanten.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSKanten.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSKanten.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblSKanten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSKanten.Name = "lblSKanten"
        Me.lblSKanten.TabIndex = 3
        '
        'lblSHyouka
        '
        Me.lblSHyouka.Location = New System.Drawing.Point(482, 28)
        Me.lblSHyouka.Size = New System.Drawing.Size(205, 20)
        Me.lblSHyouka.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSHyouka.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSHyouka.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblSHyouka.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSHyouka.Name = "lblSHyouka"
        Me.lblSHyouka.TabIndex = 4
        '
        'lblGaki1Sou
        '
        Me.lblGaki1Sou.Location = New System.Drawing.Point(4, 52)
        Me.lblGaki1Sou.Size = New System.Drawing.Size(56, 120)
        Me.lblGaki1Sou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki1Sou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki1Sou.Text = "1学期"
        Me.lblGaki1Sou.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki1Sou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki1Sou.Name = "lblGaki1Sou"
        Me.lblGaki1Sou.TabIndex = 5
        '
        'txtSougou1
        '
        Me.txtSougou1.Location = New System.Drawing.Point(64, 52)
        Me.txtSougou1.Size = New System.Drawing.Size(205, 120)
        Me.txtSougou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSougou1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSougou1.Multiline = True
        Me.txtSougou1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSougou1.Name = "txtSougou1"
        Me.txtSougou1.TabIndex = 6
        '
        'txtSKanten1
        '
        Me.txtSKanten1.Location = New System.Drawing.Point(273, 52)
        Me.txtSKanten1.Size = New System.Drawing.Size(205, 120)
        Me.txtSKanten1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSKanten1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSKanten1.Multiline = True
        Me.txtSKanten1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSKanten1.Name = "txtSKanten1"
        Me.txtSKanten1.TabIndex = 7
        '
        'txtSHyouka1
        '
        Me.txtSHyouka1.Location = New System.Drawing.Point(482, 52)
        Me.txtSHyouka1.Size = New System.Drawing.Size(205, 120)
        Me.txtSHyouka1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSHyouka1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSHyouka1.Multiline = True
        Me.txtSHyouka1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSHyouka1.Name = "txtSHyouka1"
        Me.txtSHyouka1.TabIndex = 8
        '
        'lblGaki2Sou
        '
        Me.lblGaki2Sou.Location = New System.Drawing.Point(4, 176)
        Me.lblGaki2Sou.Size = New System.Drawing.Size(56, 120)
        Me.lblGaki2Sou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki2Sou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki2Sou.Text = "2学期"
        Me.lblGaki2Sou.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki2Sou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki2Sou.Name = "lblGaki2Sou"
        Me.lblGaki2Sou.TabIndex = 9
        '
        'txtSougou2
        '
        Me.txtSougou2.Location = New System.Drawing.Point(64, 176)
        Me.txtSougou2.Size = New System.Drawing.Size(205, 120)
        Me.txtSougou2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSougou2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSougou2.Multiline = True
        Me.txtSougou2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSougou2.Name = "txtSougou2"
        Me.txtSougou2.TabIndex = 10
        '
        'txtSKanten2
        '
        Me.txtSKanten2.Location = New System.Drawing.Point(273, 176)
        Me.txtSKanten2.Size = New System.Drawing.Size(205, 120)
        Me.txtSKanten2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSKanten2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSKanten2.Multiline = True
        Me.txtSKanten2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSKanten2.Name = "txtSKanten2"
        Me.txtSKanten2.TabIndex = 11
        '
        'txtSHyouka2
        '
        Me.txtSHyouka2.Location = New System.Drawing.Point(482, 176)
        Me.txtSHyouka2.Size = New System.Drawing.Size(205, 120)
        Me.txtSHyouka2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSHyouka2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSHyouka2.Multiline = True
        Me.txtSHyouka2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSHyouka2.Name = "txtSHyouka2"
        Me.txtSHyouka2.TabIndex = 12
        '
        'lblGaki3Sou
        '
        Me.lblGaki3Sou.Location = New System.Drawing.Point(4, 300)
        Me.lblGaki3Sou.Size = New System.Drawing.Size(56, 120)
        Me.lblGaki3Sou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki3Sou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki3Sou.Text = "3学期"
        Me.lblGaki3Sou.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki3Sou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki3Sou.Name = "lblGaki3Sou"
        Me.lblGaki3Sou.TabIndex = 13
        '
        'txtSougou3
        '
        Me.txtSougou3.Location = New System.Drawing.Point(64, 300)
        Me.txtSougou3.Size = New System.Drawing.Size(205, 120)
        Me.txtSougou3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSougou3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSougou3.Multiline = True
        Me.txtSougou3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSougou3.Name = "txtSougou3"
        Me.txtSougou3.TabIndex = 14
        '
        'txtSKanten3
        '
        Me.txtSKanten3.Location = New System.Drawing.Point(273, 300)
        Me.txtSKanten3.Size = New System.Drawing.Size(205, 120)
        Me.txtSKanten3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSKanten3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSKanten3.Multiline = True
        Me.txtSKanten3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSKanten3.Name = "txtSKanten3"
        Me.txtSKanten3.TabIndex = 15
        '
        'txtSHyouka3
        '
        Me.txtSHyouka3.Location = New System.Drawing.Point(482, 300)
        Me.txtSHyouka3.Size = New System.Drawing.Size(205, 120)
        Me.txtSHyouka3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSHyouka3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSHyouka3.Multiline = True
        Me.txtSHyouka3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSHyouka3.Name = "txtSHyouka3"
        Me.txtSHyouka3.TabIndex = 16
        '
        'lblCounterSou
        '
        Me.lblCounterSou.Location = New System.Drawing.Point(490, 426)
        Me.lblCounterSou.Size = New System.Drawing.Size(200, 20)
        Me.lblCounterSou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterSou.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterSou.Name = "lblCounterSou"
        Me.lblCounterSou.TabIndex = 17
        '
        'lblSetsumeiSou
        '
        Me.lblSetsumeiSou.Location = New System.Drawing.Point(4, 450)
        Me.lblSetsumeiSou.Size = New System.Drawing.Size(686, 40)
        Me.lblSetsumeiSou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSetsumeiSou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSetsumeiSou.Name = "lblSetsumeiSou"
        Me.lblSetsumeiSou.TabIndex = 18
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(0, 0)
        Me.Label26.Size = New System.Drawing.Size(0, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 19
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(0, 0)
        Me.Label28.Size = New System.Drawing.Size(0, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 20
        '
        'tpgGai
        '
        Me.tpgGai.Controls.Add(Me.lblTitleGai)
        Me.tpgGai.Controls.Add(Me.lblGaiCorner)
        Me.tpgGai.Controls.Add(Me.lblLanguage)
        Me.tpgGai.Controls.Add(Me.lblLKanten)
        Me.tpgGai.Controls.Add(Me.lblLHyouka)
        Me.tpgGai.Controls.Add(Me.lblGaki1Gai)
        Me.tpgGai.Controls.Add(Me.txtLanguage1)
        Me.tpgGai.Controls.Add(Me.txtLkanten1)
        Me.tpgGai.Controls.Add(Me.txtLHyouka1)
        Me.tpgGai.Controls.Add(Me.lblGaki2Gai)
        Me.tpgGai.Controls.Add(Me.txtLanguage2)
        Me.tpgGai.Controls.Add(Me.txtLkanten2)
        Me.tpgGai.Controls.Add(Me.txtLHyouka2)
        Me.tpgGai.Controls.Add(Me.lblGaki3Gai)
        Me.tpgGai.Controls.Add(Me.txtLanguage3)
        Me.tpgGai.Controls.Add(Me.txtLkanten3)
        Me.tpgGai.Controls.Add(Me.txtLHyouka3)
        Me.tpgGai.Controls.Add(Me.lblLHojo0)
        Me.tpgGai.Controls.Add(Me.lblLHojo1)
        Me.tpgGai.Controls.Add(Me.lblLHojo2)
        Me.tpgGai.Controls.Add(Me.lblLHojo3)
        Me.tpgGai.Controls.Add(Me.lblLHojo4)
        Me.tpgGai.Controls.Add(Me.lblLSyoken)
        Me.tpgGai.Controls.Add(Me.lblLHojo0_1)
        Me.tpgGai.Controls.Add(Me.lblLHojo1_1)
        Me.tpgGai.Controls.Add(Me.lblLHojo2_1)
        Me.tpgGai.Controls.Add(Me.lblLHojo3_1)
        Me.tpgGai.Controls.Add(Me.lblLHojo4_1)
        Me.tpgGai.Controls.Add(Me.txtLSyoken1)
        Me.tpgGai.Controls.Add(Me.lblLHojo0_2)
        Me.tpgGai.Controls.Add(Me.lblLHojo1_2)
        Me.tpgGai.Controls.Add(Me.lblLHojo2_2)
        Me.tpgGai.Controls.Add(Me.lblLHojo3_2)
        Me.tpgGai.Controls.Add(Me.lblLHojo4_2)
        Me.tpgGai.Controls.Add(Me.txtLSyoken2)
        Me.tpgGai.Controls.Add(Me.lblLHojo0_3)
        Me.tpgGai.Controls.Add(Me.lblLHojo1_3)
        Me.tpgGai.Controls.Add(Me.lblLHojo2_3)
        Me.tpgGai.Controls.Add(Me.lblLHojo3_3)
        Me.tpgGai.Controls.Add(Me.lblLHojo4_3)
        Me.tpgGai.Controls.Add(Me.txtLSyoken3)
        Me.tpgGai.Controls.Add(Me.lblCounterGai)
        Me.tpgGai.Controls.Add(Me.lblSetsumeiGai)
        Me.tpgGai.Text = "外国語"
        Me.tpgGai.AutoScroll = True
        Me.tpgGai.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.tpgGai.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgGai.Location = New System.Drawing.Point(4, 26)
        Me.tpgGai.Size = New System.Drawing.Size(698, 510)
        Me.tpgGai.Name = "tpgGai"
        Me.tpgGai.TabIndex = 5
        '
        'lblTitleGai
        '
        Me.lblTitleGai.Location = New System.Drawing.Point(4, 4)
        Me.lblTitleGai.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleGai.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleGai.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleGai.Name = "lblTitleGai"
        Me.lblTitleGai.TabIndex = 0
        '
        'lblGaiCorner
        '
        Me.lblGaiCorner.Location = New System.Drawing.Point(4, 28)
        Me.lblGaiCorner.Size = New System.Drawing.Size(56, 20)
        Me.lblGaiCorner.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaiCorner.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGaiCorner.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaiCorner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaiCorner.Name = "lblGaiCorner"
        Me.lblGaiCorner.TabIndex = 1
        '
        'lblLanguage
        '
        Me.lblLanguage.Location = New System.Drawing.Point(64, 28)
        Me.lblLanguage.Size = New System.Drawing.Size(205, 20)
        Me.lblLanguage.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLanguage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLanguage.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblLanguage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.TabIndex = 2
        '
        'lblLKanten
        '
        Me.lblLKanten.Location = New System.Drawing.Point(273, 28)
        Me.lblLKanten.Size = New System.Drawing.Size(205, 20)
        Me.lblLKanten.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLKanten.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLKanten.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblLKanten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLKanten.Name = "lblLKanten"
        Me.lblLKanten.TabIndex = 3
        '
        'lblLHyouka
        '
        Me.lblLHyouka.Location = New System.Drawing.Point(482, 28)
        Me.lblLHyouka.Size = New System.Drawing.Size(205, 20)
        Me.lblLHyouka.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHyouka.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHyouka.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblLHyouka.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLHyouka.Name = "lblLHyouka"
        Me.lblLHyouka.TabIndex = 4
        '
        'lblGaki1Gai
        '
        Me.lblGaki1Gai.Location = New System.Drawing.Point(4, 52)
        Me.lblGaki1Gai.Size = New System.Drawing.Size(56, 60)
        Me.lblGaki1Gai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki1Gai.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki1Gai.Text = "1学期"
        Me.lblGaki1Gai.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki1Gai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki1Gai.Name = "lblGaki1Gai"
        Me.lblGaki1Gai.TabIndex = 5
        '
        'txtLanguage1
        '
        Me.txtLanguage1.Location = New System.Drawing.Point(64, 52)
        Me.txtLanguage1.Size = New System.Drawing.Size(205, 60)
        Me.txtLanguage1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtLanguage1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLanguage1.Multiline = True
        Me.txtLanguage1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLanguage1.Name = "txtLanguage1"
        Me.txtLanguage1.TabIndex = 6
        '
        'txtLkanten1
        '
        Me.txtLkanten1.Location = New System.Drawing.Point(273, 52)
        Me.txtLkanten1.Size = New System.Drawing.Size(205, 60)
        Me.txtLkanten1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtLkanten1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLkanten1.Multiline = True
        Me.txtLkanten1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLkanten1.Name = "txtLkanten1"
        Me.txtLkanten1.TabIndex = 7
        '
        'txtLHyouka1
        '
        Me.txtLHyouka1.Location = New System.Drawing.Point(482, 52)
        Me.txtLHyouka1.Size = New System.Drawing.Size(205, 60)
        Me.txtLHyouka1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtLHyouka1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLHyouka1.Multiline = True
        Me.txtLHyouka1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLHyouka1.Name = "txtLHyouka1"
        Me.txtLHyouka1.TabIndex = 8
        '
        'lblGaki2Gai
        '
        Me.lblGaki2Gai.Location = New System.Drawing.Point(4, 116)
        Me.lblGaki2Gai.Size = New System.Drawing.Size(56, 60)
        Me.lblGaki2Gai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki2Gai.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki2Gai.Text = "2学期"
        Me.lblGaki2Gai.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki2Gai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki2Gai.Name = "lblGaki2Gai"
        Me.lblGaki2Gai.TabIndex = 9
        '
        'txtLanguage2
        '
        Me.txtLanguage2.Location = New System.Drawing.Point(64, 116)
        Me.txtLanguage2.Size = New System.Drawing.Size(205, 60)
        Me.txtLanguage2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtLanguage2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLanguage2.Multiline = True
        Me.txtLanguage2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLanguage2.Name = "txtLanguage2"
        Me.txtLanguage2.TabIndex = 10
        '
        'txtLkanten2
        '
        Me.txtLkanten2.Location = New System.Drawing.Point(273, 116)
        Me.txtLkanten2.Size = New System.Drawing.Size(205, 60)
        Me.txtLkanten2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtLkanten2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLkanten2.Multiline = True
        Me.txtLkanten2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLkanten2.Name = "txtLkanten2"
        Me.txtLkanten2.TabIndex = 11
        '
        'txtLHyouka2
        '
        Me.txtLHyouka2.Location = New System.Drawing.Point(482, 116)
        Me.txtLHyouka2.Size = New System.Drawing.Size(205, 60)
        Me.txtLHyouka2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtLHyouka2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLHyouka2.Multiline = True
        Me.txtLHyouka2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLHyouka2.Name = "txtLHyouka2"
        Me.txtLHyouka2.TabIndex = 12
        '
        'lblGaki3Gai
        '
        Me.lblGaki3Gai.Location = New System.Drawing.Point(4, 180)
        Me.lblGaki3Gai.Size = New System.Drawing.Size(56, 60)
        Me.lblGaki3Gai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki3Gai.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki3Gai.Text = "3学期"
        Me.lblGaki3Gai.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki3Gai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki3Gai.Name = "lblGaki3Gai"
        Me.lblGaki3Gai.TabIndex = 13
        '
        'txtLanguage3
        '
        Me.txtLanguage3.Location = New System.Drawing.Point(64, 180)
        Me.txtLanguage3.Size = New System.Drawing.Size(205, 60)
        Me.txtLanguage3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtLanguage3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLanguage3.Multiline = True
        Me.txtLanguage3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLanguage3.Name = "txtLanguage3"
        Me.txtLanguage3.TabIndex = 14
        '
        'txtLkanten3
        '
        Me.txtLkanten3.Location = New System.Drawing.Point(273, 180)
        Me.txtLkanten3.Size = New System.Drawing.Size(205, 60)
        Me.txtLkanten3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtLkanten3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLkanten3.Multiline = True
        Me.txtLkanten3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLkanten3.Name = "txtLkanten3"
        Me.txtLkanten3.TabIndex = 15
        '
        'txtLHyouka3
        '
        Me.txtLHyouka3.Location = New System.Drawing.Point(482, 180)
        Me.txtLHyouka3.Size = New System.Drawing.Size(205, 60)
        Me.txtLHyouka3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtLHyouka3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLHyouka3.Multiline = True
        Me.txtLHyouka3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLHyouka3.Name = "txtLHyouka3"
        Me.txtLHyouka3.TabIndex = 16
        '
        'lblLHojo0
        '
        Me.lblLHojo0.Location = New System.Drawing.Point(64, 250)
        Me.lblLHojo0.Size = New System.Drawing.Size(60, 20)
        Me.lblLHojo0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo0.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblLHojo0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLHojo0.Name = "lblLHojo0"
        Me.lblLHojo0.TabIndex = 17
        '
        'lblLHojo1
        '
        Me.lblLHojo1.Location = New System.Drawing.Point(123, 250)
        Me.lblLHojo1.Size = New System.Drawing.Size(60, 20)
        Me.lblLHojo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblLHojo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLHojo1.Name = "lblLHojo1"
        Me.lblLHojo1.TabIndex = 18
        '
        'lblLHojo2
        '
        Me.lblLHojo2.Location = New System.Drawing.Point(182, 250)
        Me.lblLHojo2.Size = New System.Drawing.Size(60, 20)
        Me.lblLHojo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblLHojo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLHojo2.Name = "lblLHojo2"
        Me.lblLHojo2.TabIndex = 19
        '
        'lblLHojo3
        '
        Me.lblLHojo3.Location = New System.Drawing.Point(241, 250)
        Me.lblLHojo3.Size = New System.Drawing.Size(60, 20)
        Me.lblLHojo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblLHojo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLHojo3.Name = "lblLHojo3"
        Me.lblLHojo3.TabIndex = 20
        '
        'lblLHojo4
        '
        Me.lblLHojo4.Location = New System.Drawing.Point(300, 250)
        Me.lblLHojo4.Size = New System.Drawing.Size(60, 20)
        Me.lblLHojo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblLHojo4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLHojo4.Name = "lblLHojo4"
        Me.lblLHojo4.TabIndex = 21
        '
        'lblLSyoken
        '
        Me.lblLSyoken.Location = New System.Drawing.Point(64, 250)
        Me.lblLSyoken.Size = New System.Drawing.Size(626, 20)
        Me.lblLSyoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLSyoken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLSyoken.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblLSyoken.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLSyoken.Name = "lblLSyoken"
        Me.lblLSyoken.TabIndex = 22
        '
        'lblLHojo0_1
        '
        Me.lblLHojo0_1.Location = New System.Drawing.Point(64, 274)
        Me.lblLHojo0_1.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo0_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo0_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo0_1.Name = "lblLHojo0_1"
        Me.lblLHojo0_1.TabIndex = 23
        '
        'lblLHojo1_1
        '
        Me.lblLHojo1_1.Location = New System.Drawing.Point(123, 274)
        Me.lblLHojo1_1.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo1_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo1_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo1_1.Name = "lblLHojo1_1"
        Me.lblLHojo1_1.TabIndex = 24
        '
        'lblLHojo2_1
        '
        Me.lblLHojo2_1.Location = New System.Drawing.Point(182, 274)
        Me.lblLHojo2_1.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo2_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo2_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo2_1.Name = "lblLHojo2_1"
        Me.lblLHojo2_1.TabIndex = 25
        '
        'lblLHojo3_1
        '
        Me.lblLHojo3_1.Location = New System.Drawing.Point(241, 274)
        Me.lblLHojo3_1.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo3_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo3_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo3_1.Name = "lblLHojo3_1"
        Me.lblLHojo3_1.TabIndex = 26
        '
        'lblLHojo4_1
        '
        Me.lblLHojo4_1.Location = New System.Drawing.Point(300, 274)
        Me.lblLHojo4_1.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo4_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo4_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo4_1.Name = "lblLHojo4_1"
        Me.lblLHojo4_1.TabIndex = 27
        '
        'txtLSyoken1
        '
        Me.txtLSyoken1.Location = New System.Drawing.Point(64, 274)
        Me.txtLSyoken1.Size = New System.Drawing.Size(626, 58)
        Me.txtLSyoken1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtLSyoken1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLSyoken1.Multiline = True
        Me.txtLSyoken1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLSyoken1.Name = "txtLSyoken1"
        Me.txtLSyoken1.TabIndex = 28
        '
        'lblLHojo0_2
        '
        Me.lblLHojo0_2.Location = New System.Drawing.Point(64, 336)
        Me.lblLHojo0_2.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo0_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo0_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo0_2.Name = "lblLHojo0_2"
        Me.lblLHojo0_2.TabIndex = 29
        '
        'lblLHojo1_2
        '
        Me.lblLHojo1_2.Location = New System.Drawing.Point(123, 336)
        Me.lblLHojo1_2.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo1_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo1_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo1_2.Name = "lblLHojo1_2"
        Me.lblLHojo1_2.TabIndex = 30
        '
        'lblLHojo2_2
        '
        Me.lblLHojo2_2.Location = New System.Drawing.Point(182, 336)
        Me.lblLHojo2_2.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo2_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo2_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo2_2.Name = "lblLHojo2_2"
        Me.lblLHojo2_2.TabIndex = 31
        '
        'lblLHojo3_2
        '
        Me.lblLHojo3_2.Location = New System.Drawing.Point(241, 336)
        Me.lblLHojo3_2.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo3_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo3_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo3_2.Name = "lblLHojo3_2"
        Me.lblLHojo3_2.TabIndex = 32
        '
        'lblLHojo4_2
        '
        Me.lblLHojo4_2.Location = New System.Drawing.Point(300, 336)
        Me.lblLHojo4_2.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo4_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo4_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo4_2.Name = "lblLHojo4_2"
        Me.lblLHojo4_2.TabIndex = 33
        '
        'txtLSyoken2
        '
        Me.txtLSyoken2.Location = New System.Drawing.Point(64, 336)
        Me.txtLSyoken2.Size = New System.Drawing.Size(626, 58)
        Me.txtLSyoken2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtLSyoken2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLSyoken2.Multiline = True
        Me.txtLSyoken2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLSyoken2.Name = "txtLSyoken2"
        Me.txtLSyoken2.TabIndex = 34
        '
        'lblLHojo0_3
        '
        Me.lblLHojo0_3.Location = New System.Drawing.Point(64, 398)
        Me.lblLHojo0_3.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo0_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo0_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo0_3.Name = "lblLHojo0_3"
        Me.lblLHojo0_3.TabIndex = 35
        '
        'lblLHojo1_3
        '
        Me.lblLHojo1_3.Location = New System.Drawing.Point(123, 398)
        Me.lblLHojo1_3.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo1_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo1_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo1_3.Name = "lblLHojo1_3"
        Me.lblLHojo1_3.TabIndex = 36
        '
        'lblLHojo2_3
        '
        Me.lblLHojo2_3.Location = New System.Drawing.Point(182, 398)
        Me.lblLHojo2_3.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo2_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo2_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo2_3.Name = "lblLHojo2_3"
        Me.lblLHojo2_3.TabIndex = 37
        '
        'lblLHojo3_3
        '
        Me.lblLHojo3_3.Location = New System.Drawing.Point(241, 398)
        Me.lblLHojo3_3.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo3_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo3_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo3_3.Name = "lblLHojo3_3"
        Me.lblLHojo3_3.TabIndex = 38
        '
        'lblLHojo4_3
        '
        Me.lblLHojo4_3.Location = New System.Drawing.Point(300, 398)
        Me.lblLHojo4_3.Size = New System.Drawing.Size(60, 58)
        Me.lblLHojo4_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblLHojo4_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLHojo4_3.Name = "lblLHojo4_3"
        Me.lblLHojo4_3.TabIndex = 39
        '
        'txtLSyoken3
        '
        Me.txtLSyoken3.Location = New System.Drawing.Point(64, 398)
        Me.txtLSyoken3.Size = New System.Drawing.Size(626, 58)
        Me.txtLSyoken3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtLSyoken3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLSyoken3.Multiline = True
        Me.txtLSyoken3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLSyoken3.Name = "txtLSyoken3"
        Me.txtLSyoken3.TabIndex = 40
        '
        'lblCounterGai
        '
        Me.lblCounterGai.Location = New System.Drawing.Point(490, 462)
        Me.lblCounterGai.Size = New System.Drawing.Size(200, 20)
        Me.lblCounterGai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterGai.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterGai.Name = "lblCounterGai"
        Me.lblCounterGai.TabIndex = 41
        '
        'lblSetsumeiGai
        '
        Me.lblSetsumeiGai.Location = New System.Drawing.Point(4, 484)
        Me.lblSetsumeiGai.Size = New System.Drawing.Size(686, 20)
        Me.lblSetsumeiGai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSetsumeiGai.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSetsumeiGai.Name = "lblSetsumeiGai"
        Me.lblSetsumeiGai.TabIndex = 42
        '
        'tpgSkn
        '
        Me.tpgSkn.Controls.Add(Me.lblTitleSkn)
        Me.tpgSkn.Controls.Add(Me.lblGaki1Skn)
        Me.tpgSkn.Controls.Add(Me.txtSyoken1)
        Me.tpgSkn.Controls.Add(Me.lblGaki2Skn)
        Me.tpgSkn.Controls.Add(Me.txtSyoken2)
        Me.tpgSkn.Controls.Add(Me.lblGaki3Skn)
        Me.tpgSkn.Controls.Add(Me.txtSyoken3)
        Me.tpgSkn.Controls.Add(Me.lblCounterSkn)
        Me.tpgSkn.Controls.Add(Me.lblSetsumeiSkn)
        Me.tpgSkn.Controls.Add(Me.lblTitleGks)
        Me.tpgSkn.Controls.Add(Me.txtGSyoken)
        Me.tpgSkn.Controls.Add(Me.lblCounterGsk)
        Me.tpgSkn.Controls.Add(Me.Label35)
        Me.tpgSkn.Controls.Add(Me.Label30)
        Me.tpgSkn.Controls.Add(Me.Label34)
        Me.tpgSkn.Controls.Add(Me.Label56)
        Me.tpgSkn.Text = "所見"
        Me.tpgSkn.AutoScroll = True
        Me.tpgSkn.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.tpgSkn.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgSkn.Location = New System.Drawing.Point(4, 26)
        Me.tpgSkn.Size = New System.Drawing.Size(698, 510)
        Me.tpgSkn.Name = "tpgSkn"
        Me.tpgSkn.TabIndex = 6
        '
        'lblTitleSkn
        '
        Me.lblTitleSkn.Location = New System.Drawing.Point(4, 4)
        Me.lblTitleSkn.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleSkn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleSkn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleSkn.Name = "lblTitleSkn"
        Me.lblTitleSkn.TabIndex = 0
        '
        'lblGaki1Skn
        '
        Me.lblGaki1Skn.Location = New System.Drawing.Point(4, 28)
        Me.lblGaki1Skn.Size = New System.Drawing.Size(56, 94)
        Me.lblGaki1Skn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki1Skn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki1Skn.Text = "1学期"
        Me.lblGaki1Skn.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki1Skn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki1Skn.Name = "lblGaki1Skn"
        Me.lblGaki1Skn.TabIndex = 1
        '
        'txtSyoken1
        '
        Me.txtSyoken1.Location = New System.Drawing.Point(64, 28)
        Me.txtSyoken1.Size = New System.Drawing.Size(626, 94)
        Me.txtSyoken1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSyoken1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSyoken1.Multiline = True
        Me.txtSyoken1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSyoken1.Name = "txtSyoken1"
        Me.txtSyoken1.TabIndex = 2
        '
        'lblGaki2Skn
        '
        Me.lblGaki2Skn.Location = New System.Drawing.Point(4, 126)
        Me.lblGaki2Skn.Size = New System.Drawing.Size(56, 94)
        Me.lblGaki2Skn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki2Skn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki2Skn.Text = "2学期"
        Me.lblGaki2Skn.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki2Skn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki2Skn.Name = "lblGaki2Skn"
        Me.lblGaki2Skn.TabIndex = 3
        '
        'txtSyoken2
        '
        Me.txtSyoken2.Location = New System.Drawing.Point(64, 126)
        Me.txtSyoken2.Size = New System.Drawing.Size(626, 94)
        Me.txtSyoken2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSyoken2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSyoken2.Multiline = True
        Me.txtSyoken2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSyoken2.Name = "txtSyoken2"
        Me.txtSyoken2.TabIndex = 4
        '
        'lblGaki3Skn
        '
        Me.lblGaki3Skn.Location = New System.Drawing.Point(4, 224)
        Me.lblGaki3Skn.Size = New System.Drawing.Size(56, 94)
        Me.lblGaki3Skn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki3Skn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki3Skn.Text = "3学期"
        Me.lblGaki3Skn.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki3Skn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki3Skn.Name = "lblGaki3Skn"
        Me.lblGaki3Skn.TabIndex = 5
        '
        'txtSyoken3
        '
        Me.txtSyoken3.Location = New System.Drawing.Point(64, 224)
        Me.txtSyoken3.Size = New System.Drawing.Size(626, 94)
        Me.txtSyoken3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSyoken3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSyoken3.Multiline = True
        Me.txtSyoken3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSyoken3.Name = "txtSyoken3"
        Me.txtSyoken3.TabIndex = 6
        '
        'lblCounterSkn
        '
        Me.lblCounterSkn.Location = New System.Drawing.Point(490, 322)
        Me.lblCounterSkn.Size = New System.Drawing.Size(200, 20)
        Me.lblCounterSkn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterSkn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterSkn.Name = "lblCounterSkn"
        Me.lblCounterSkn.TabIndex = 7
        '
        'lblSetsumeiSkn
        '
        Me.lblSetsumeiSkn.Location = New System.Drawing.Point(4, 322)
        Me.lblSetsumeiSkn.Size = New System.Drawing.Size(480, 20)
        Me.lblSetsumeiSkn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSetsumeiSkn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSetsumeiSkn.Name = "lblSetsumeiSkn"
        Me.lblSetsumeiSkn.TabIndex = 8
        '
        'lblTitleGks
        '
        Me.lblTitleGks.Location = New System.Drawing.Point(4, 348)
        Me.lblTitleGks.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleGks.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleGks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleGks.Name = "lblTitleGks"
        Me.lblTitleGks.TabIndex = 9
        '
        'txtGSyoken
        '
        Me.txtGSyoken.Location = New System.Drawing.Point(64, 372)
        Me.txtGSyoken.Size = New System.Drawing.Size(626, 96)
        Me.txtGSyoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtGSyoken.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtGSyoken.Multiline = True
        Me.txtGSyoken.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGSyoken.Name = "txtGSyoken"
        Me.txtGSyoken.TabIndex = 10
        '
        'lblCounterGsk
        '
        Me.lblCounterGsk.Location = New System.Drawing.Point(490, 472)
        Me.lblCounterGsk.Size = New System.Drawing.Size(200, 20)
        Me.lblCounterGsk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterGsk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterGsk.Name = "lblCounterGsk"
        Me.lblCounterGsk.TabIndex = 11
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(0, 0)
        Me.Label35.Size = New System.Drawing.Size(0, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 12
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(0, 0)
        Me.Label30.Size = New System.Drawing.Size(0, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 13
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(0, 0)
        Me.Label34.Size = New System.Drawing.Size(0, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.TabIndex = 14
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(0, 0)
        Me.Label56.Size = New System.Drawing.Size(0, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.TabIndex = 15
        '
        'tpgKou
        '
        Me.tpgKou.Controls.Add(Me.lblTitleTks)
        Me.tpgKou.Controls.Add(Me.FpSpreadKou)
        Me.tpgKou.Controls.Add(Me.lblCounterTks)
        Me.tpgKou.Controls.Add(Me.lblTitleKou)
        Me.tpgKou.Controls.Add(Me.txtKoryuSyoken)
        Me.tpgKou.Controls.Add(Me.lblCounterKou)
        Me.tpgKou.Controls.Add(Me.Label65)
        Me.tpgKou.Controls.Add(Me.Label71)
        Me.tpgKou.Text = "教科所見・交流"
        Me.tpgKou.AutoScroll = True
        Me.tpgKou.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.tpgKou.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgKou.Location = New System.Drawing.Point(4, 26)
        Me.tpgKou.Size = New System.Drawing.Size(698, 510)
        Me.tpgKou.Name = "tpgKou"
        Me.tpgKou.TabIndex = 7
        '
        'lblTitleTks
        '
        Me.lblTitleTks.Location = New System.Drawing.Point(4, 4)
        Me.lblTitleTks.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleTks.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleTks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleTks.Name = "lblTitleTks"
        Me.lblTitleTks.TabIndex = 0
        '
        'FpSpreadKou
        '
        Me.FpSpreadKou.Location = New System.Drawing.Point(4, 28)
        Me.FpSpreadKou.Size = New System.Drawing.Size(686, 250)
        Me.FpSpreadKou.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadKou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadKou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadKou.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadKou_Sheet1})
        Me.FpSpreadKou.Name = "FpSpreadKou"
        Me.FpSpreadKou.TabIndex = 1
        '
        'FpSpreadKou_Sheet1
        '
        Me.FpSpreadKou_Sheet1.Reset()
        Me.FpSpreadKou_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadKou_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'lblCounterTks
        '
        Me.lblCounterTks.Location = New System.Drawing.Point(490, 282)
        Me.lblCounterTks.Size = New System.Drawing.Size(200, 20)
        Me.lblCounterTks.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterTks.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterTks.Name = "lblCounterTks"
        Me.lblCounterTks.TabIndex = 2
        '
        'lblTitleKou
        '
        Me.lblTitleKou.Location = New System.Drawing.Point(4, 306)
        Me.lblTitleKou.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleKou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleKou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleKou.Name = "lblTitleKou"
        Me.lblTitleKou.TabIndex = 3
        '
        'txtKoryuSyoken
        '
        Me.txtKoryuSyoken.Location = New System.Drawing.Point(4, 330)
        Me.txtKoryuSyoken.Size = New System.Drawing.Size(686, 130)
        Me.txtKoryuSyoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtKoryuSyoken.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKoryuSyoken.Multiline = True
        Me.txtKoryuSyoken.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtKoryuSyoken.Name = "txtKoryuSyoken"
        Me.txtKoryuSyoken.TabIndex = 4
        '
        'lblCounterKou
        '
        Me.lblCounterKou.Location = New System.Drawing.Point(490, 464)
        Me.lblCounterKou.Size = New System.Drawing.Size(200, 20)
        Me.lblCounterKou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterKou.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterKou.Name = "lblCounterKou"
        Me.lblCounterKou.TabIndex = 5
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(0, 0)
        Me.Label65.Size = New System.Drawing.Size(0, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.TabIndex = 6
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(0, 0)
        Me.Label71.Size = New System.Drawing.Size(0, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.TabIndex = 7
        '
        'tpgYob
        '
        Me.tpgYob.Controls.Add(Me.lblTitleYobS)
        Me.tpgYob.Controls.Add(Me.chkYobi1)
        Me.tpgYob.Controls.Add(Me.txtYobi1)
        Me.tpgYob.Controls.Add(Me.chkYobi2)
        Me.tpgYob.Controls.Add(Me.txtYobi2)
        Me.tpgYob.Controls.Add(Me.chkYobi3)
        Me.tpgYob.Controls.Add(Me.txtYobi3)
        Me.tpgYob.Controls.Add(Me.chkYobi4)
        Me.tpgYob.Controls.Add(Me.txtYobi4)
        Me.tpgYob.Controls.Add(Me.chkYobi5)
        Me.tpgYob.Controls.Add(Me.txtYobi5)
        Me.tpgYob.Controls.Add(Me.chkYobi6)
        Me.tpgYob.Controls.Add(Me.txtYobi6)
        Me.tpgYob.Controls.Add(Me.chkYobi7)
        Me.tpgYob.Controls.Add(Me.txtYobi7)
        Me.tpgYob.Controls.Add(Me.chkYobi8)
        Me.tpgYob.Controls.Add(Me.txtYobi8)
        Me.tpgYob.Controls.Add(Me.chkYobi9)
        Me.tpgYob.Controls.Add(Me.txtYobi9)
        Me.tpgYob.Controls.Add(Me.chkYobi10)
        Me.tpgYob.Controls.Add(Me.txtYobi10)
        Me.tpgYob.Controls.Add(Me.lblYobiKomoku)
        Me.tpgYob.Controls.Add(Me.lblTitleYobL)
        Me.tpgYob.Controls.Add(Me.Panel11)
        Me.tpgYob.Controls.Add(Me.Label32)
        Me.tpgYob.Text = "予備項目"
        Me.tpgYob.AutoScroll = True
        Me.tpgYob.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.tpgYob.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgYob.Location = New System.Drawing.Point(4, 26)
        Me.tpgYob.Size = New System.Drawing.Size(698, 510)
        Me.tpgYob.Name = "tpgYob"
        Me.tpgYob.TabIndex = 8
        '
        'lblTitleYobS
        '
        Me.lblTitleYobS.Location = New System.Drawing.Point(4, 4)
        Me.lblTitleYobS.Size = New System.Drawing.Size(320, 20)
        Me.lblTitleYobS.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleYobS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleYobS.Text = "予備項目（記号）"
        Me.lblTitleYobS.Name = "lblTitleYobS"
        Me.lblTitleYobS.TabIndex = 0
        '
        'chkYobi1
        '
        Me.chkYobi1.Location = New System.Drawing.Point(4, 30)
        Me.chkYobi1.AutoSize = True
        Me.chkYobi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkYobi1.Text = "予備項目1"
        Me.chkYobi1.UseVisualStyleBackColor = True
        Me.chkYobi1.Name = "chkYobi1"
        Me.chkYobi1.TabIndex = 1
        '
        'txtYobi1
        '
        Me.txtYobi1.Location = New System.Drawing.Point(200, 28)
        Me.txtYobi1.Size = New System.Drawing.Size(120, 22)
        Me.txtYobi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYobi1.Name = "txtYobi1"
        Me.txtYobi1.TabIndex = 2
        '
        'chkYobi2
        '
        Me.chkYobi2.Location = New System.Drawing.Point(4, 56)
        Me.chkYobi2.AutoSize = True
        Me.chkYobi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkYobi2.Text = "予備項目2"
        Me.chkYobi2.UseVisualStyleBackColor = True
        Me.chkYobi2.Name = "chkYobi2"
        Me.chkYobi2.TabIndex = 3
        '
        'txtYobi2
        '
        Me.txtYobi2.Location = New System.Drawing.Point(200, 54)
        Me.txtYobi2.Size = New System.Drawing.Size(120, 22)
        Me.txtYobi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYobi2.Name = "txtYobi2"
        Me.txtYobi2.TabIndex = 4
        '
        'chkYobi3
        '
        Me.chkYobi3.Location = New System.Drawing.Point(4, 82)
        Me.chkYobi3.AutoSize = True
        Me.chkYobi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkYobi3.Text = "予備項目3"
        Me.chkYobi3.UseVisualStyleBackColor = True
        Me.chkYobi3.Name = "chkYobi3"
        Me.chkYobi3.TabIndex = 5
        '
        'txtYobi3
        '
        Me.txtYobi3.Location = New System.Drawing.Point(200, 80)
        Me.txtYobi3.Size = New System.Drawing.Size(120, 22)
        Me.txtYobi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYobi3.Name = "txtYobi3"
        Me.txtYobi3.TabIndex = 6
        '
        'chkYobi4
        '
        Me.chkYobi4.Location = New System.Drawing.Point(4, 108)
        Me.chkYobi4.AutoSize = True
        Me.chkYobi4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkYobi4.Text = "予備項目4"
        Me.chkYobi4.UseVisualStyleBackColor = True
        Me.chkYobi4.Name = "chkYobi4"
        Me.chkYobi4.TabIndex = 7
        '
        'txtYobi4
        '
        Me.txtYobi4.Location = New System.Drawing.Point(200, 106)
        Me.txtYobi4.Size = New System.Drawing.Size(120, 22)
        Me.txtYobi4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYobi4.Name = "txtYobi4"
        Me.txtYobi4.TabIndex = 8
        '
        'chkYobi5
        '
        Me.chkYobi5.Location = New System.Drawing.Point(4, 134)
        Me.chkYobi5.AutoSize = True
        Me.chkYobi5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkYobi5.Text = "予備項目5"
        Me.chkYobi5.UseVisualStyleBackColor = True
        Me.chkYobi5.Name = "chkYobi5"
        Me.chkYobi5.TabIndex = 9
        '
        'txtYobi5
        '
        Me.txtYobi5.Location = New System.Drawing.Point(200, 132)
        Me.txtYobi5.Size = New System.Drawing.Size(120, 22)
        Me.txtYobi5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYobi5.Name = "txtYobi5"
        Me.txtYobi5.TabIndex = 10
        '
        'chkYobi6
        '
        Me.chkYobi6.Location = New System.Drawing.Point(4, 160)
        Me.chkYobi6.AutoSize = True
        Me.chkYobi6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkYobi6.Text = "予備項目6"
        Me.chkYobi6.UseVisualStyleBackColor = True
        Me.chkYobi6.Name = "chkYobi6"
        Me.chkYobi6.TabIndex = 11
        '
        'txtYobi6
        '
        Me.txtYobi6.Location = New System.Drawing.Point(200, 158)
        Me.txtYobi6.Size = New System.Drawing.Size(120, 22)
        Me.txtYobi6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYobi6.Name = "txtYobi6"
        Me.txtYobi6.TabIndex = 12
        '
        'chkYobi7
        '
        Me.chkYobi7.Location = New System.Drawing.Point(4, 186)
        Me.chkYobi7.AutoSize = True
        Me.chkYobi7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkYobi7.Text = "予備項目7"
        Me.chkYobi7.UseVisualStyleBackColor = True
        Me.chkYobi7.Name = "chkYobi7"
        Me.chkYobi7.TabIndex = 13
        '
        'txtYobi7
        '
        Me.txtYobi7.Location = New System.Drawing.Point(200, 184)
        Me.txtYobi7.Size = New System.Drawing.Size(120, 22)
        Me.txtYobi7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi7.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYobi7.Name = "txtYobi7"
        Me.txtYobi7.TabIndex = 14
        '
        'chkYobi8
        '
        Me.chkYobi8.Location = New System.Drawing.Point(4, 212)
        Me.chkYobi8.AutoSize = True
        Me.chkYobi8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkYobi8.Text = "予備項目8"
        Me.chkYobi8.UseVisualStyleBackColor = True
        Me.chkYobi8.Name = "chkYobi8"
        Me.chkYobi8.TabIndex = 15
        '
        'txtYobi8
        '
        Me.txtYobi8.Location = New System.Drawing.Point(200, 210)
        Me.txtYobi8.Size = New System.Drawing.Size(120, 22)
        Me.txtYobi8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYobi8.Name = "txtYobi8"
        Me.txtYobi8.TabIndex = 16
        '
        'chkYobi9
        '
        Me.chkYobi9.Location = New System.Drawing.Point(4, 238)
        Me.chkYobi9.AutoSize = True
        Me.chkYobi9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkYobi9.Text = "予備項目9"
        Me.chkYobi9.UseVisualStyleBackColor = True
        Me.chkYobi9.Name = "chkYobi9"
        Me.chkYobi9.TabIndex = 17
        '
        'txtYobi9
        '
        Me.txtYobi9.Location = New System.Drawing.Point(200, 236)
        Me.txtYobi9.Size = New System.Drawing.Size(120, 22)
        Me.txtYobi9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYobi9.Name = "txtYobi9"
        Me.txtYobi9.TabIndex = 18
        '
        'chkYobi10
        '
        Me.chkYobi10.Location = New System.Drawing.Point(4, 264)
        Me.chkYobi10.AutoSize = True
        Me.chkYobi10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkYobi10.Text = "予備項目10"
        Me.chkYobi10.UseVisualStyleBackColor = True
        Me.chkYobi10.Name = "chkYobi10"
        Me.chkYobi10.TabIndex = 19
        '
        'txtYobi10
        '
        Me.txtYobi10.Location = New System.Drawing.Point(200, 262)
        Me.txtYobi10.Size = New System.Drawing.Size(120, 22)
        Me.txtYobi10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYobi10.Name = "txtYobi10"
        Me.txtYobi10.TabIndex = 20
        '
        'lblYobiKomoku
        '
        Me.lblYobiKomoku.Location = New System.Drawing.Point(4, 296)
        Me.lblYobiKomoku.Size = New System.Drawing.Size(316, 40)
        Me.lblYobiKomoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblYobiKomoku.Name = "lblYobiKomoku"
        Me.lblYobiKomoku.TabIndex = 21
        '
        'lblTitleYobL
        '
        Me.lblTitleYobL.Location = New System.Drawing.Point(330, 4)
        Me.lblTitleYobL.Size = New System.Drawing.Size(360, 20)
        Me.lblTitleYobL.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleYobL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleYobL.Text = "予備項目（文章）"
        Me.lblTitleYobL.Name = "lblTitleYobL"
        Me.lblTitleYobL.TabIndex = 22
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.rdbYobi11)
        Me.Panel11.Controls.Add(Me.lblCounterYob11)
        Me.Panel11.Controls.Add(Me.txtYobi11)
        Me.Panel11.Controls.Add(Me.rdbYobi12)
        Me.Panel11.Controls.Add(Me.lblCounterYob12)
        Me.Panel11.Controls.Add(Me.txtYobi12)
        Me.Panel11.Controls.Add(Me.rdbYobi13)
        Me.Panel11.Controls.Add(Me.lblCounterYob13)
        Me.Panel11.Controls.Add(Me.txtYobi13)
        Me.Panel11.Controls.Add(Me.rdbYobi14)
        Me.Panel11.Controls.Add(Me.lblCounterYob14)
        Me.Panel11.Controls.Add(Me.txtYobi14)
        Me.Panel11.Controls.Add(Me.rdbYobi15)
        Me.Panel11.Controls.Add(Me.lblCounterYob15)
        Me.Panel11.Controls.Add(Me.txtYobi15)
        Me.Panel11.Controls.Add(Me.rdbYobi16)
        Me.Panel11.Controls.Add(Me.lblCounterYob16)
        Me.Panel11.Controls.Add(Me.txtYobi16)
        Me.Panel11.Controls.Add(Me.rdbYobi17)
        Me.Panel11.Controls.Add(Me.lblCounterYob17)
        Me.Panel11.Controls.Add(Me.txtYobi17)
        Me.Panel11.Controls.Add(Me.rdbYobi18)
        Me.Panel11.Controls.Add(Me.lblCounterYob18)
        Me.Panel11.Controls.Add(Me.txtYobi18)
        Me.Panel11.Controls.Add(Me.rdbYobi19)
        Me.Panel11.Controls.Add(Me.lblCounterYob19)
        Me.Panel11.Controls.Add(Me.txtYobi19)
        Me.Panel11.Controls.Add(Me.rdbYobi20)
        Me.Panel11.Controls.Add(Me.lblCounterYob20)
        Me.Panel11.Controls.Add(Me.txtYobi20)
        Me.Panel11.Location = New System.Drawing.Point(330, 28)
        Me.Panel11.Size = New System.Drawing.Size(360, 470)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.TabIndex = 23
        '
        'rdbYobi11
        '
        Me.rdbYobi11.Location = New System.Drawing.Point(0, 0)
        Me.rdbYobi11.Size = New System.Drawing.Size(160, 20)
        Me.rdbYobi11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbYobi11.Text = "予備項目11"
        Me.rdbYobi11.UseVisualStyleBackColor = True
        Me.rdbYobi11.Name = "rdbYobi11"
        Me.rdbYobi11.TabIndex = 0
        '
        'lblCounterYob11
        '
        Me.lblCounterYob11.Location = New System.Drawing.Point(164, 0)
        Me.lblCounterYob11.Size = New System.Drawing.Size(192, 20)
        Me.lblCounterYob11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterYob11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterYob11.Name = "lblCounterYob11"
        Me.lblCounterYob11.TabIndex = 1
        '
        'txtYobi11
        '
        Me.txtYobi11.Location = New System.Drawing.Point(0, 20)
        Me.txtYobi11.Size = New System.Drawing.Size(356, 24)
        Me.txtYobi11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi11.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYobi11.Multiline = True
        Me.txtYobi11.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtYobi11.Name = "txtYobi11"
        Me.txtYobi11.TabIndex = 2
        '
        'rdbYobi12
        '
        Me.rdbYobi12.Location = New System.Drawing.Point(0, 46)
        Me.rdbYobi12.Size = New System.Drawing.Size(160, 20)
        Me.rdbYobi12.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbYobi12.Text = "予備項目12"
        Me.rdbYobi12.UseVisualStyleBackColor = True
        Me.rdbYobi12.Name = "rdbYobi12"
        Me.rdbYobi12.TabIndex = 3
        '
        'lblCounterYob12
        '
        Me.lblCounterYob12.Location = New System.Drawing.Point(164, 46)
        Me.lblCounterYob12.Size = New System.Drawing.Size(192, 20)
        Me.lblCounterYob12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterYob12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterYob12.Name = "lblCounterYob12"
        Me.lblCounterYob12.TabIndex = 4
        '
        'txtYobi12
        '
        Me.txtYobi12.Location = New System.Drawing.Point(0, 66)
        Me.txtYobi12.Size = New System.Drawing.Size(356, 24)
        Me.txtYobi12.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi12.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYobi12.Multiline = True
        Me.txtYobi12.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtYobi12.Name = "txtYobi12"
        Me.txtYobi12.TabIndex = 5
        '
        'rdbYobi13
        '
        Me.rdbYobi13.Location = New System.Drawing.Point(0, 92)
        Me.rdbYobi13.Size = New System.Drawing.Size(160, 20)
        Me.rdbYobi13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbYobi13.Text = "予備項目13"
        Me.rdbYobi13.UseVisualStyleBackColor = True
        Me.rdbYobi13.Name = "rdbYobi13"
        Me.rdbYobi13.TabIndex = 6
        '
        'lblCounterYob13
        '
        Me.lblCounterYob13.Location = New System.Drawing.Point(164, 92)
        Me.lblCounterYob13.Size = New System.Drawing.Size(192, 20)
        Me.lblCounterYob13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterYob13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterYob13.Name = "lblCounterYob13"
        Me.lblCounterYob13.TabIndex = 7
        '
        'txtYobi13
        '
        Me.txtYobi13.Location = New System.Drawing.Point(0, 112)
        Me.txtYobi13.Size = New System.Drawing.Size(356, 24)
        Me.txtYobi13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi13.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYobi13.Multiline = True
        Me.txtYobi13.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtYobi13.Name = "txtYobi13"
        Me.txtYobi13.TabIndex = 8
        '
        'rdbYobi14
        '
        Me.rdbYobi14.Location = New System.Drawing.Point(0, 138)
        Me.rdbYobi14.Size = New System.Drawing.Size(160, 20)
        Me.rdbYobi14.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbYobi14.Text = "予備項目14"
        Me.rdbYobi14.UseVisualStyleBackColor = True
        Me.rdbYobi14.Name = "rdbYobi14"
        Me.rdbYobi14.TabIndex = 9
        '
        'lblCounterYob14
        '
        Me.lblCounterYob14.Location = New System.Drawing.Point(164, 138)
        Me.lblCounterYob14.Size = New System.Drawing.Size(192, 20)
        Me.lblCounterYob14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterYob14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterYob14.Name = "lblCounterYob14"
        Me.lblCounterYob14.TabIndex = 10
        '
        'txtYobi14
        '
        Me.txtYobi14.Location = New System.Drawing.Point(0, 158)
        Me.txtYobi14.Size = New System.Drawing.Size(356, 24)
        Me.txtYobi14.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi14.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYobi14.Multiline = True
        Me.txtYobi14.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtYobi14.Name = "txtYobi14"
        Me.txtYobi14.TabIndex = 11
        '
        'rdbYobi15
        '
        Me.rdbYobi15.Location = New System.Drawing.Point(0, 184)
        Me.rdbYobi15.Size = New System.Drawing.Size(160, 20)
        Me.rdbYobi15.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbYobi15.Text = "予備項目15"
        Me.rdbYobi15.UseVisualStyleBackColor = True
        Me.rdbYobi15.Name = "rdbYobi15"
        Me.rdbYobi15.TabIndex = 12
        '
        'lblCounterYob15
        '
        Me.lblCounterYob15.Location = New System.Drawing.Point(164, 184)
        Me.lblCounterYob15.Size = New System.Drawing.Size(192, 20)
        Me.lblCounterYob15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterYob15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterYob15.Name = "lblCounterYob15"
        Me.lblCounterYob15.TabIndex = 13
        '
        'txtYobi15
        '
        Me.txtYobi15.Location = New System.Drawing.Point(0, 204)
        Me.txtYobi15.Size = New System.Drawing.Size(356, 24)
        Me.txtYobi15.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi15.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYobi15.Multiline = True
        Me.txtYobi15.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtYobi15.Name = "txtYobi15"
        Me.txtYobi15.TabIndex = 14
        '
        'rdbYobi16
        '
        Me.rdbYobi16.Location = New System.Drawing.Point(0, 230)
        Me.rdbYobi16.Size = New System.Drawing.Size(160, 20)
        Me.rdbYobi16.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbYobi16.Text = "予備項目16"
        Me.rdbYobi16.UseVisualStyleBackColor = True
        Me.rdbYobi16.Name = "rdbYobi16"
        Me.rdbYobi16.TabIndex = 15
        '
        'lblCounterYob16
        '
        Me.lblCounterYob16.Location = New System.Drawing.Point(164, 230)
        Me.lblCounterYob16.Size = New System.Drawing.Size(192, 20)
        Me.lblCounterYob16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterYob16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterYob16.Name = "lblCounterYob16"
        Me.lblCounterYob16.TabIndex = 16
        '
        'txtYobi16
        '
        Me.txtYobi16.Location = New System.Drawing.Point(0, 250)
        Me.txtYobi16.Size = New System.Drawing.Size(356, 24)
        Me.txtYobi16.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi16.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYobi16.Multiline = True
        Me.txtYobi16.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtYobi16.Name = "txtYobi16"
        Me.txtYobi16.TabIndex = 17
        '
        'rdbYobi17
        '
        Me.rdbYobi17.Location = New System.Drawing.Point(0, 276)
        Me.rdbYobi17.Size = New System.Drawing.Size(160, 20)
        Me.rdbYobi17.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbYobi17.Text = "予備項目17"
        Me.rdbYobi17.UseVisualStyleBackColor = True
        Me.rdbYobi17.Name = "rdbYobi17"
        Me.rdbYobi17.TabIndex = 18
        '
        'lblCounterYob17
        '
        Me.lblCounterYob17.Location = New System.Drawing.Point(164, 276)
        Me.lblCounterYob17.Size = New System.Drawing.Size(192, 20)
        Me.lblCounterYob17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterYob17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterYob17.Name = "lblCounterYob17"
        Me.lblCounterYob17.TabIndex = 19
        '
        'txtYobi17
        '
        Me.txtYobi17.Location = New System.Drawing.Point(0, 296)
        Me.txtYobi17.Size = New System.Drawing.Size(356, 24)
        Me.txtYobi17.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi17.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYobi17.Multiline = True
        Me.txtYobi17.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtYobi17.Name = "txtYobi17"
        Me.txtYobi17.TabIndex = 20
        '
        'rdbYobi18
        '
        Me.rdbYobi18.Location = New System.Drawing.Point(0, 322)
        Me.rdbYobi18.Size = New System.Drawing.Size(160, 20)
        Me.rdbYobi18.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbYobi18.Text = "予備項目18"
        Me.rdbYobi18.UseVisualStyleBackColor = True
        Me.rdbYobi18.Name = "rdbYobi18"
        Me.rdbYobi18.TabIndex = 21
        '
        'lblCounterYob18
        '
        Me.lblCounterYob18.Location = New System.Drawing.Point(164, 322)
        Me.lblCounterYob18.Size = New System.Drawing.Size(192, 20)
        Me.lblCounterYob18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterYob18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterYob18.Name = "lblCounterYob18"
        Me.lblCounterYob18.TabIndex = 22
        '
        'txtYobi18
        '
        Me.txtYobi18.Location = New System.Drawing.Point(0, 342)
        Me.txtYobi18.Size = New System.Drawing.Size(356, 24)
        Me.txtYobi18.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi18.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYobi18.Multiline = True
        Me.txtYobi18.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtYobi18.Name = "txtYobi18"
        Me.txtYobi18.TabIndex = 23
        '
        'rdbYobi19
        '
        Me.rdbYobi19.Location = New System.Drawing.Point(0, 368)
        Me.rdbYobi19.Size = New System.Drawing.Size(160, 20)
        Me.rdbYobi19.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbYobi19.Text = "予備項目19"
        Me.rdbYobi19.UseVisualStyleBackColor = True
        Me.rdbYobi19.Name = "rdbYobi19"
        Me.rdbYobi19.TabIndex = 24
        '
        'lblCounterYob19
        '
        Me.lblCounterYob19.Location = New System.Drawing.Point(164, 368)
        Me.lblCounterYob19.Size = New System.Drawing.Size(192, 20)
        Me.lblCounterYob19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterYob19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterYob19.Name = "lblCounterYob19"
        Me.lblCounterYob19.TabIndex = 25
        '
        'txtYobi19
        '
        Me.txtYobi19.Location = New System.Drawing.Point(0, 388)
        Me.txtYobi19.Size = New System.Drawing.Size(356, 24)
        Me.txtYobi19.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi19.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYobi19.Multiline = True
        Me.txtYobi19.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtYobi19.Name = "txtYobi19"
        Me.txtYobi19.TabIndex = 26
        '
        'rdbYobi20
        '
        Me.rdbYobi20.Location = New System.Drawing.Point(0, 414)
        Me.rdbYobi20.Size = New System.Drawing.Size(160, 20)
        Me.rdbYobi20.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbYobi20.Text = "予備項目20"
        Me.rdbYobi20.UseVisualStyleBackColor = True
        Me.rdbYobi20.Name = "rdbYobi20"
        Me.rdbYobi20.TabIndex = 27
        '
        'lblCounterYob20
        '
        Me.lblCounterYob20.Location = New System.Drawing.Point(164, 414)
        Me.lblCounterYob20.Size = New System.Drawing.Size(192, 20)
        Me.lblCounterYob20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterYob20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterYob20.Name = "lblCounterYob20"
        Me.lblCounterYob20.TabIndex = 28
        '
        'txtYobi20
        '
        Me.txtYobi20.Location = New System.Drawing.Point(0, 434)
        Me.txtYobi20.Size = New System.Drawing.Size(356, 24)
        Me.txtYobi20.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtYobi20.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtYobi20.Multiline = True
        Me.txtYobi20.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtYobi20.Name = "txtYobi20"
        Me.txtYobi20.TabIndex = 29
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(0, 0)
        Me.Label32.Size = New System.Drawing.Size(0, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 24
        '
        'tpgOth
        '
        Me.tpgOth.Controls.Add(Me.lblTitleSin1)
        Me.tpgOth.Controls.Add(Me.Label39)
        Me.tpgOth.Controls.Add(Me.txtHight)
        Me.tpgOth.Controls.Add(Me.Label41)
        Me.tpgOth.Controls.Add(Me.txtWeight)
        Me.tpgOth.Controls.Add(Me.Label43)
        Me.tpgOth.Controls.Add(Me.txtZako)
        Me.tpgOth.Controls.Add(Me.Label44)
        Me.tpgOth.Controls.Add(Me.txtEyeR)
        Me.tpgOth.Controls.Add(Me.txtEyeL)
        Me.tpgOth.Controls.Add(Me.txtEyeB)
        Me.tpgOth.Controls.Add(Me.Label45)
        Me.tpgOth.Controls.Add(Me.txtEarR)
        Me.tpgOth.Controls.Add(Me.txtEarL)
        Me.tpgOth.Controls.Add(Me.txtEarB)
        Me.tpgOth.Controls.Add(Me.Label46)
        Me.tpgOth.Controls.Add(Me.txtSinnen)
        Me.tpgOth.Controls.Add(Me.Label47)
        Me.tpgOth.Controls.Add(Me.txtSintuki)
        Me.tpgOth.Controls.Add(Me.Label49)
        Me.tpgOth.Controls.Add(Me.txtSinhi)
        Me.tpgOth.Controls.Add(Me.Label50)
        Me.tpgOth.Controls.Add(Me.lblTitleSin2)
        Me.tpgOth.Controls.Add(Me.txtSeinen)
        Me.tpgOth.Controls.Add(Me.Label51)
        Me.tpgOth.Controls.Add(Me.txtSeituki)
        Me.tpgOth.Controls.Add(Me.Label52)
        Me.tpgOth.Controls.Add(Me.txtSeihi)
        Me.tpgOth.Controls.Add(Me.Label53)
        Me.tpgOth.Controls.Add(Me.lblTitleDks)
        Me.tpgOth.Controls.Add(Me.Label54)
        Me.tpgOth.Controls.Add(Me.txtDokusho)
        Me.tpgOth.Controls.Add(Me.Label55)
        Me.tpgOth.Controls.Add(Me.pnlFurigana)
        Me.tpgOth.Controls.Add(Me.Label98)
        Me.tpgOth.Controls.Add(Me.Label100)
        Me.tpgOth.Controls.Add(Me.Label102)
        Me.tpgOth.Controls.Add(Me.Label69)
        Me.tpgOth.Controls.Add(Me.Label70)
        Me.tpgOth.Controls.Add(Me.Label57)
        Me.tpgOth.Controls.Add(Me.Panel12)
        Me.tpgOth.Controls.Add(Me.Label58)
        Me.tpgOth.Controls.Add(Me.Label61)
        Me.tpgOth.Controls.Add(Me.Panel13)
        Me.tpgOth.Controls.Add(Me.Label62)
        Me.tpgOth.Controls.Add(Me.Label63)
        Me.tpgOth.Controls.Add(Me.Label64)
        Me.tpgOth.Controls.Add(Me.Label60)
        Me.tpgOth.Controls.Add(Me.Label59)
        Me.tpgOth.Controls.Add(Me.Label11)
        Me.tpgOth.Controls.Add(Me.Label6)
        Me.tpgOth.Controls.Add(Me.Label12)
        Me.tpgOth.Text = "その他"
        Me.tpgOth.AutoScroll = True
        Me.tpgOth.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.tpgOth.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgOth.Location = New System.Drawing.Point(4, 26)
        Me.tpgOth.Size = New System.Drawing.Size(698, 510)
        Me.tpgOth.Name = "tpgOth"
        Me.tpgOth.TabIndex = 9
        '
        'lblTitleSin1
        '
        Me.lblTitleSin1.Location = New System.Drawing.Point(4, 4)
        Me.lblTitleSin1.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleSin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleSin1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleSin1.Text = "【身体の記録】"
        Me.lblTitleSin1.Name = "lblTitleSin1"
        Me.lblTitleSin1.TabIndex = 0
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(4, 28)
        Me.Label39.Size = New System.Drawing.Size(100, 22)
        Me.Label39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label39.Text = "身長"
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 1
        '
        'txtHight
        '
        Me.txtHight.Location = New System.Drawing.Point(108, 28)
        Me.txtHight.Size = New System.Drawing.Size(70, 22)
        Me.txtHight.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtHight.Name = "txtHight"
        Me.txtHight.TabIndex = 2
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(4, 54)
        Me.Label41.Size = New System.Drawing.Size(100, 22)
        Me.Label41.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label41.Text = "体重"
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.Name = "Label41"
        Me.Label41.TabIndex = 3
        '
        'txtWeight
        '
        Me.txtWeight.Location = New System.Drawing.Point(108, 54)
        Me.txtWeight.Size = New System.Drawing.Size(70, 22)
        Me.txtWeight.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.TabIndex = 4
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(4, 80)
        Me.Label43.Size = New System.Drawing.Size(100, 22)
        Me.Label43.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label43.Text = "座高"
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label43.Name = "Label43"
        Me.Label43.TabIndex = 5
        '
        'txtZako
        '
        Me.txtZako.Location = New System.Drawing.Point(108, 80)
        Me.txtZako.Size = New System.Drawing.Size(70, 22)
        Me.txtZako.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtZako.Name = "txtZako"
        Me.txtZako.TabIndex = 6
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(4, 106)
        Me.Label44.Size = New System.Drawing.Size(100, 22)
        Me.Label44.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label44.Text = "視力（右・左・両）"
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label44.Name = "Label44"
        Me.Label44.TabIndex = 7
        '
        'txtEyeR
        '
        Me.txtEyeR.Location = New System.Drawing.Point(108, 106)
        Me.txtEyeR.Size = New System.Drawing.Size(60, 22)
        Me.txtEyeR.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtEyeR.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEyeR.Name = "txtEyeR"
        Me.txtEyeR.TabIndex = 8
        '
        'txtEyeL
        '
        Me.txtEyeL.Location = New System.Drawing.Point(172, 106)
        Me.txtEyeL.Size = New System.Drawing.Size(60, 22)
        Me.txtEyeL.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtEyeL.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEyeL.Name = "txtEyeL"
        Me.txtEyeL.TabIndex = 9
        '
        'txtEyeB
        '
        Me.txtEyeB.Location = New System.Drawing.Point(236, 106)
        Me.txtEyeB.Size = New System.Drawing.Size(60, 22)
        Me.txtEyeB.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtEyeB.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEyeB.Name = "txtEyeB"
        Me.txtEyeB.TabIndex = 10
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(4, 132)
        Me.Label45.Size = New System.Drawing.Size(100, 22)
        Me.Label45.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label45.Text = "聴力（右・左・両）"
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label45.Name = "Label45"
        Me.Label45.TabIndex = 11
        '
        'txtEarR
        '
        Me.txtEarR.Location = New System.Drawing.Point(108, 132)
        Me.txtEarR.Size = New System.Drawing.Size(60, 22)
        Me.txtEarR.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtEarR.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtEarR.Name = "txtEarR"
        Me.txtEarR.TabIndex = 12
        '
        'txtEarL
        '
        Me.txtEarL.Location = New System.Drawing.Point(172, 132)
        Me.txtEarL.Size = New System.Drawing.Size(60, 22)
        Me.txtEarL.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtEarL.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtEarL.Name = "txtEarL"
        Me.txtEarL.TabIndex = 13
        '
        'txtEarB
        '
        Me.txtEarB.Location = New System.Drawing.Point(236, 132)
        Me.txtEarB.Size = New System.Drawing.Size(60, 22)
        Me.txtEarB.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtEarB.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtEarB.Name = "txtEarB"
        Me.txtEarB.TabIndex = 14
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(4, 158)
        Me.Label46.Size = New System.Drawing.Size(100, 22)
        Me.Label46.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label46.Text = "測定時の年齢"
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label46.Name = "Label46"
        Me.Label46.TabIndex = 15
        '
        'txtSinnen
        '
        Me.txtSinnen.Location = New System.Drawing.Point(108, 158)
        Me.txtSinnen.Size = New System.Drawing.Size(60, 22)
        Me.txtSinnen.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSinnen.Name = "txtSinnen"
        Me.txtSinnen.TabIndex = 16
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(170, 158)
        Me.Label47.Size = New System.Drawing.Size(20, 22)
        Me.Label47.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label47.Text = "歳"
        Me.Label47.Name = "Label47"
        Me.Label47.TabIndex = 17
        '
        'txtSintuki
        '
        Me.txtSintuki.Location = New System.Drawing.Point(194, 158)
        Me.txtSintuki.Size = New System.Drawing.Size(60, 22)
        Me.txtSintuki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSintuki.Name = "txtSintuki"
        Me.txtSintuki.TabIndex = 18
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(256, 158)
        Me.Label49.Size = New System.Drawing.Size(30, 22)
        Me.Label49.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label49.Text = "か月"
        Me.Label49.Name = "Label49"
        Me.Label49.TabIndex = 19
        '
        'txtSinhi
        '
        Me.txtSinhi.Location = New System.Drawing.Point(290, 158)
        Me.txtSinhi.Size = New System.Drawing.Size(60, 22)
        Me.txtSinhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSinhi.Name = "txtSinhi"
        Me.txtSinhi.TabIndex = 20
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(352, 158)
        Me.Label50.Size = New System.Drawing.Size(20, 22)
        Me.Label50.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label50.Text = "日"
        Me.Label50.Name = "Label50"
        Me.Label50.TabIndex = 21
        '
        'lblTitleSin2
        '
        Me.lblTitleSin2.Location = New System.Drawing.Point(4, 192)
        Me.lblTitleSin2.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleSin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleSin2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleSin2.Text = "【生年月日】"
        Me.lblTitleSin2.Name = "lblTitleSin2"
        Me.lblTitleSin2.TabIndex = 22
        '
        'txtSeinen
        '
        Me.txtSeinen.Location = New System.Drawing.Point(108, 216)
        Me.txtSeinen.Size = New System.Drawing.Size(60, 22)
        Me.txtSeinen.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSeinen.Name = "txtSeinen"
        Me.txtSeinen.TabIndex = 23
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(170, 216)
        Me.Label51.Size = New System.Drawing.Size(20, 22)
        Me.Label51.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label51.Text = "年"
        Me.Label51.Name = "Label51"
        Me.Label51.TabIndex = 24
        '
        'txtSeituki
        '
        Me.txtSeituki.Location = New System.Drawing.Point(194, 216)
        Me.txtSeituki.Size = New System.Drawing.Size(60, 22)
        Me.txtSeituki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSeituki.Name = "txtSeituki"
        Me.txtSeituki.TabIndex = 25
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(256, 216)
        Me.Label52.Size = New System.Drawing.Size(30, 22)
        Me.Label52.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label52.Text = "月"
        Me.Label52.Name = "Label52"
        Me.Label52.TabIndex = 26
        '
        'txtSeihi
        '
        Me.txtSeihi.Location = New System.Drawing.Point(290, 216)
        Me.txtSeihi.Size = New System.Drawing.Size(60, 22)
        Me.txtSeihi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtSeihi.Name = "txtSeihi"
        Me.txtSeihi.TabIndex = 27
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(352, 216)
        Me.Label53.Size = New System.Drawing.Size(20, 22)
        Me.Label53.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label53.Text = "日"
        Me.Label53.Name = "Label53"
        Me.Label53.TabIndex = 28
        '
        'lblTitleDks
        '
        Me.lblTitleDks.Location = New System.Drawing.Point(4, 250)
        Me.lblTitleDks.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleDks.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleDks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleDks.Name = "lblTitleDks"
        Me.lblTitleDks.TabIndex = 29
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(4, 274)
        Me.Label54.Size = New System.Drawing.Size(100, 22)
        Me.Label54.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label54.Text = "読書の冊数"
        Me.Label54.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label54.Name = "Label54"
        Me.Label54.TabIndex = 30
        '
        'txtDokusho
        '
        Me.txtDokusho.Location = New System.Drawing.Point(108, 274)
        Me.txtDokusho.Size = New System.Drawing.Size(60, 22)
        Me.txtDokusho.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtDokusho.Name = "txtDokusho"
        Me.txtDokusho.TabIndex = 31
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(170, 274)
        Me.Label55.Size = New System.Drawing.Size(20, 22)
        Me.Label55.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label55.Text = "冊"
        Me.Label55.Name = "Label55"
        Me.Label55.TabIndex = 32
        '
        'pnlFurigana
        '
        Me.pnlFurigana.Controls.Add(Me.txtHogosya)
        Me.pnlFurigana.Controls.Add(Me.Label4)
        Me.pnlFurigana.Controls.Add(Me.txtFurigana)
        Me.pnlFurigana.Controls.Add(Me.Label3)
        Me.pnlFurigana.Location = New System.Drawing.Point(4, 308)
        Me.pnlFurigana.Size = New System.Drawing.Size(686, 60)
        Me.pnlFurigana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFurigana.Name = "pnlFurigana"
        Me.pnlFurigana.TabIndex = 33
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Size = New System.Drawing.Size(100, 22)
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Text = "ふりがな"
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 0
        '
        'txtFurigana
        '
        Me.txtFurigana.Location = New System.Drawing.Point(108, 4)
        Me.txtFurigana.Size = New System.Drawing.Size(300, 22)
        Me.txtFurigana.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtFurigana.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtFurigana.Name = "txtFurigana"
        Me.txtFurigana.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 30)
        Me.Label4.Size = New System.Drawing.Size(100, 22)
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Text = "保護者"
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 2
        '
        'txtHogosya
        '
        Me.txtHogosya.Location = New System.Drawing.Point(108, 30)
        Me.txtHogosya.Size = New System.Drawing.Size(300, 22)
        Me.txtHogosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtHogosya.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHogosya.Name = "txtHogosya"
        Me.txtHogosya.TabIndex = 3
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(0, 0)
        Me.Label98.Size = New System.Drawing.Size(0, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.TabIndex = 34
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(0, 0)
        Me.Label100.Size = New System.Drawing.Size(0, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.TabIndex = 35
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(0, 0)
        Me.Label102.Size = New System.Drawing.Size(0, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.TabIndex = 36
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(0, 0)
        Me.Label69.Size = New System.Drawing.Size(0, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.TabIndex = 37
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(0, 0)
        Me.Label70.Size = New System.Drawing.Size(0, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.TabIndex = 38
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(0, 0)
        Me.Label57.Size = New System.Drawing.Size(0, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.TabIndex = 39
        '
        'Panel12
        '
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Size = New System.Drawing.Size(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.TabIndex = 40
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(0, 0)
        Me.Label58.Size = New System.Drawing.Size(0, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.TabIndex = 41
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(0, 0)
        Me.Label61.Size = New System.Drawing.Size(0, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.TabIndex = 42
        '
        'Panel13
        '
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Size = New System.Drawing.Size(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.TabIndex = 43
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(0, 0)
        Me.Label62.Size = New System.Drawing.Size(0, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.TabIndex = 44
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(0, 0)
        Me.Label63.Size = New System.Drawing.Size(0, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.TabIndex = 45
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(0, 0)
        Me.Label64.Size = New System.Drawing.Size(0, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.TabIndex = 46
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(0, 0)
        Me.Label60.Size = New System.Drawing.Size(0, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.TabIndex = 47
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(0, 0)
        Me.Label59.Size = New System.Drawing.Size(0, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.TabIndex = 48
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Size = New System.Drawing.Size(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 49
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Size = New System.Drawing.Size(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 50
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Size = New System.Drawing.Size(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 51
        '
        'tpgDtk
        '
        Me.tpgDtk.Controls.Add(Me.lblTitleDtk)
        Me.tpgDtk.Controls.Add(Me.lblGaki1Dtk)
        Me.tpgDtk.Controls.Add(Me.txtDotoku1)
        Me.tpgDtk.Controls.Add(Me.lblGaki2Dtk)
        Me.tpgDtk.Controls.Add(Me.txtDotoku2)
        Me.tpgDtk.Controls.Add(Me.lblGaki3Dtk)
        Me.tpgDtk.Controls.Add(Me.txtDotoku3)
        Me.tpgDtk.Controls.Add(Me.lblCounterDtk)
        Me.tpgDtk.Controls.Add(Me.Label13)
        Me.tpgDtk.Text = "道徳"
        Me.tpgDtk.AutoScroll = True
        Me.tpgDtk.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.tpgDtk.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgDtk.Location = New System.Drawing.Point(4, 26)
        Me.tpgDtk.Size = New System.Drawing.Size(698, 510)
        Me.tpgDtk.Name = "tpgDtk"
        Me.tpgDtk.TabIndex = 10
        '
        'lblTitleDtk
        '
        Me.lblTitleDtk.Location = New System.Drawing.Point(4, 4)
        Me.lblTitleDtk.Size = New System.Drawing.Size(440, 20)
        Me.lblTitleDtk.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitleDtk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitleDtk.Name = "lblTitleDtk"
        Me.lblTitleDtk.TabIndex = 0
        '
        'lblGaki1Dtk
        '
        Me.lblGaki1Dtk.Location = New System.Drawing.Point(4, 28)
        Me.lblGaki1Dtk.Size = New System.Drawing.Size(56, 126)
        Me.lblGaki1Dtk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki1Dtk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki1Dtk.Text = "1学期"
        Me.lblGaki1Dtk.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki1Dtk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki1Dtk.Name = "lblGaki1Dtk"
        Me.lblGaki1Dtk.TabIndex = 1
        '
        'txtDotoku1
        '
        Me.txtDotoku1.Location = New System.Drawing.Point(64, 28)
        Me.txtDotoku1.Size = New System.Drawing.Size(626, 126)
        Me.txtDotoku1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtDotoku1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDotoku1.Multiline = True
        Me.txtDotoku1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDotoku1.Name = "txtDotoku1"
        Me.txtDotoku1.TabIndex = 2
        '
        'lblGaki2Dtk
        '
        Me.lblGaki2Dtk.Location = New System.Drawing.Point(4, 158)
        Me.lblGaki2Dtk.Size = New System.Drawing.Size(56, 126)
        Me.lblGaki2Dtk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki2Dtk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki2Dtk.Text = "2学期"
        Me.lblGaki2Dtk.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki2Dtk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki2Dtk.Name = "lblGaki2Dtk"
        Me.lblGaki2Dtk.TabIndex = 3
        '
        'txtDotoku2
        '
        Me.txtDotoku2.Location = New System.Drawing.Point(64, 158)
        Me.txtDotoku2.Size = New System.Drawing.Size(626, 126)
        Me.txtDotoku2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtDotoku2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDotoku2.Multiline = True
        Me.txtDotoku2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDotoku2.Name = "txtDotoku2"
        Me.txtDotoku2.TabIndex = 4
        '
        'lblGaki3Dtk
        '
        Me.lblGaki3Dtk.Location = New System.Drawing.Point(4, 288)
        Me.lblGaki3Dtk.Size = New System.Drawing.Size(56, 126)
        Me.lblGaki3Dtk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblGaki3Dtk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGaki3Dtk.Text = "3学期"
        Me.lblGaki3Dtk.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblGaki3Dtk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGaki3Dtk.Name = "lblGaki3Dtk"
        Me.lblGaki3Dtk.TabIndex = 5
        '
        'txtDotoku3
        '
        Me.txtDotoku3.Location = New System.Drawing.Point(64, 288)
        Me.txtDotoku3.Size = New System.Drawing.Size(626, 126)
        Me.txtDotoku3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.txtDotoku3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDotoku3.Multiline = True
        Me.txtDotoku3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDotoku3.Name = "txtDotoku3"
        Me.txtDotoku3.TabIndex = 6
        '
        'lblCounterDtk
        '
        Me.lblCounterDtk.Location = New System.Drawing.Point(490, 420)
        Me.lblCounterDtk.Size = New System.Drawing.Size(200, 20)
        Me.lblCounterDtk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblCounterDtk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCounterDtk.Name = "lblCounterDtk"
        Me.lblCounterDtk.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Size = New System.Drawing.Size(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(2, 0)
        Me.Label7.Size = New System.Drawing.Size(380, 18)
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Text = "児童を選択して、通知表の内容を入力してください。"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(560, 0)
        Me.Label5.Size = New System.Drawing.Size(50, 18)
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Text = "書式："
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 3
        '
        'lblSyoshiki
        '
        Me.lblSyoshiki.Location = New System.Drawing.Point(610, 0)
        Me.lblSyoshiki.Size = New System.Drawing.Size(260, 18)
        Me.lblSyoshiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblSyoshiki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSyoshiki.Name = "lblSyoshiki"
        Me.lblSyoshiki.TabIndex = 4
        '
        'lblTab1
        '
        Me.lblTab1.Location = New System.Drawing.Point(770, 18)
        Me.lblTab1.Size = New System.Drawing.Size(100, 20)
        Me.lblTab1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblTab1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTab1.Name = "lblTab1"
        Me.lblTab1.TabIndex = 5
        '
        'lblTab2
        '
        Me.lblTab2.Location = New System.Drawing.Point(770, 18)
        Me.lblTab2.Size = New System.Drawing.Size(100, 20)
        Me.lblTab2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblTab2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTab2.Name = "lblTab2"
        Me.lblTab2.TabIndex = 6
        '
        'pnlRightGak
        '
        Me.pnlRightGak.Controls.Add(Me.btnExcelRWGak)
        Me.pnlRightGak.Controls.Add(Me.pnlNenkanHyoka)
        Me.pnlRightGak.Controls.Add(Me.btnTangenHyoka)
        Me.pnlRightGak.Controls.Add(Me.btnPasteHyoka)
        Me.pnlRightGak.Controls.Add(Me.btnFncHyotei)
        Me.pnlRightGak.Controls.Add(Me.ComHimaSubPanel1)
        Me.pnlRightGak.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightGak.Size = New System.Drawing.Size(212, 568)
        Me.pnlRightGak.AutoScroll = True
        Me.pnlRightGak.BackColor = System.Drawing.Color.Transparent
        Me.pnlRightGak.Name = "pnlRightGak"
        Me.pnlRightGak.TabIndex = 0
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.Controls.Add(Me.btnAllInputGak)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(212, 80)
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Title = "一覧表入力"
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.TabIndex = 0
        '
        'btnAllInputGak
        '
        Me.btnAllInputGak.Location = New System.Drawing.Point(14, 36)
        Me.btnAllInputGak.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputGak.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputGak.ImageName = "B_一覧表入力"
        Me.btnAllInputGak.Caption = "一覧表入力"
        Me.btnAllInputGak.Name = "btnAllInputGak"
        Me.btnAllInputGak.TabIndex = 0
        '
        'btnFncHyotei
        '
        Me.btnFncHyotei.Location = New System.Drawing.Point(13, 90)
        Me.btnFncHyotei.Size = New System.Drawing.Size(185, 33)
        Me.btnFncHyotei.BackColor = System.Drawing.Color.Transparent
        Me.btnFncHyotei.ImageName = "B_評定の設定"
        Me.btnFncHyotei.Caption = "評定の設定"
        Me.btnFncHyotei.Name = "btnFncHyotei"
        Me.btnFncHyotei.TabIndex = 1
        '
        'btnPasteHyoka
        '
        Me.btnPasteHyoka.Location = New System.Drawing.Point(13, 133)
        Me.btnPasteHyoka.Size = New System.Drawing.Size(185, 33)
        Me.btnPasteHyoka.BackColor = System.Drawing.Color.Transparent
        Me.btnPasteHyoka.ImageName = "B_テスト補助簿の評価を貼り付け"
        Me.btnPasteHyoka.Caption = "テスト・補助簿の評価を貼り付け"
        Me.btnPasteHyoka.Name = "btnPasteHyoka"
        Me.btnPasteHyoka.TabIndex = 2
        '
        'btnTangenHyoka
        '
        Me.btnTangenHyoka.Location = New System.Drawing.Point(13, 176)
        Me.btnTangenHyoka.Size = New System.Drawing.Size(185, 33)
        Me.btnTangenHyoka.BackColor = System.Drawing.Color.Transparent
        Me.btnTangenHyoka.ImageName = "B_blue"
        Me.btnTangenHyoka.Caption = "単元の評価の設定"
        Me.btnTangenHyoka.Name = "btnTangenHyoka"
        Me.btnTangenHyoka.TabIndex = 3
        '
        'pnlNenkanHyoka
        '
        Me.pnlNenkanHyoka.Controls.Add(Me.chkNenkanHyoka)
        Me.pnlNenkanHyoka.Location = New System.Drawing.Point(0, 219)
        Me.pnlNenkanHyoka.Size = New System.Drawing.Size(212, 65)
        Me.pnlNenkanHyoka.BackColor = System.Drawing.Color.White
        Me.pnlNenkanHyoka.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlNenkanHyoka.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlNenkanHyoka.Title = "年間の評価"
        Me.pnlNenkanHyoka.Name = "pnlNenkanHyoka"
        Me.pnlNenkanHyoka.TabIndex = 4
        '
        'chkNenkanHyoka
        '
        Me.chkNenkanHyoka.Location = New System.Drawing.Point(20, 36)
        Me.chkNenkanHyoka.AutoSize = True
        Me.chkNenkanHyoka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkNenkanHyoka.Text = "年間の評価を表示"
        Me.chkNenkanHyoka.UseVisualStyleBackColor = True
        Me.chkNenkanHyoka.Name = "chkNenkanHyoka"
        Me.chkNenkanHyoka.TabIndex = 0
        '
        'btnExcelRWGak
        '
        Me.btnExcelRWGak.Location = New System.Drawing.Point(13, 294)
        Me.btnExcelRWGak.Size = New System.Drawing.Size(185, 33)
        Me.btnExcelRWGak.BackColor = System.Drawing.Color.Transparent
        Me.btnExcelRWGak.ImageName = "B_blue"
        Me.btnExcelRWGak.Caption = "Excel 読込・書出"
        Me.btnExcelRWGak.Name = "btnExcelRWGak"
        Me.btnExcelRWGak.TabIndex = 5
        '
        'pnlRightSei
        '
        Me.pnlRightSei.Controls.Add(Me.btnExcelRWSei)
        Me.pnlRightSei.Controls.Add(Me.btnAllInputSei)
        Me.pnlRightSei.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightSei.Size = New System.Drawing.Size(212, 568)
        Me.pnlRightSei.AutoScroll = True
        Me.pnlRightSei.BackColor = System.Drawing.Color.Transparent
        Me.pnlRightSei.Name = "pnlRightSei"
        Me.pnlRightSei.TabIndex = 1
        '
        'btnAllInputSei
        '
        Me.btnAllInputSei.Location = New System.Drawing.Point(13, 0)
        Me.btnAllInputSei.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputSei.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputSei.ImageName = "B_一覧表入力"
        Me.btnAllInputSei.Caption = "一覧表入力"
        Me.btnAllInputSei.Name = "btnAllInputSei"
        Me.btnAllInputSei.TabIndex = 0
        '
        'btnExcelRWSei
        '
        Me.btnExcelRWSei.Location = New System.Drawing.Point(13, 43)
        Me.btnExcelRWSei.Size = New System.Drawing.Size(185, 33)
        Me.btnExcelRWSei.BackColor = System.Drawing.Color.Transparent
        Me.btnExcelRWSei.ImageName = "B_blue"
        Me.btnExcelRWSei.Caption = "Excel 読込・書出"
        Me.btnExcelRWSei.Name = "btnExcelRWSei"
        Me.btnExcelRWSei.TabIndex = 1
        '
        'pnlRightTok
        '
        Me.pnlRightTok.Controls.Add(Me.btnExcelRWTok)
        Me.pnlRightTok.Controls.Add(Me.btnMimamoriTok)
        Me.pnlRightTok.Controls.Add(Me.pnlFontControlTok)
        Me.pnlRightTok.Controls.Add(Me.pnlImagePreviewTok)
        Me.pnlRightTok.Controls.Add(Me.btnKatsuEdit)
        Me.pnlRightTok.Controls.Add(Me.btnPastePreGaki)
        Me.pnlRightTok.Controls.Add(Me.btnAllInputTok)
        Me.pnlRightTok.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightTok.Size = New System.Drawing.Size(212, 568)
        Me.pnlRightTok.AutoScroll = True
        Me.pnlRightTok.BackColor = System.Drawing.Color.Transparent
        Me.pnlRightTok.Name = "pnlRightTok"
        Me.pnlRightTok.TabIndex = 2
        '
        'btnAllInputTok
        '
        Me.btnAllInputTok.Location = New System.Drawing.Point(13, 0)
        Me.btnAllInputTok.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputTok.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputTok.ImageName = "B_一覧表入力"
        Me.btnAllInputTok.Caption = "一覧表入力"
        Me.btnAllInputTok.Name = "btnAllInputTok"
        Me.btnAllInputTok.TabIndex = 0
        '
        'btnPastePreGaki
        '
        Me.btnPastePreGaki.Location = New System.Drawing.Point(13, 43)
        Me.btnPastePreGaki.Size = New System.Drawing.Size(185, 33)
        Me.btnPastePreGaki.BackColor = System.Drawing.Color.Transparent
        Me.btnPastePreGaki.ImageName = "B_blue"
        Me.btnPastePreGaki.Caption = "前学期の活動の貼り付け"
        Me.btnPastePreGaki.Name = "btnPastePreGaki"
        Me.btnPastePreGaki.TabIndex = 1
        '
        'btnKatsuEdit
        '
        Me.btnKatsuEdit.Location = New System.Drawing.Point(13, 86)
        Me.btnKatsuEdit.Size = New System.Drawing.Size(185, 33)
        Me.btnKatsuEdit.BackColor = System.Drawing.Color.Transparent
        Me.btnKatsuEdit.ImageName = "B_blue"
        Me.btnKatsuEdit.Caption = "活動の選択肢の編集"
        Me.btnKatsuEdit.Name = "btnKatsuEdit"
        Me.btnKatsuEdit.TabIndex = 2
        '
        'pnlImagePreviewTok
        '
        Me.pnlImagePreviewTok.Controls.Add(Me.chkImagePreviewTok)
        Me.pnlImagePreviewTok.Location = New System.Drawing.Point(0, 129)
        Me.pnlImagePreviewTok.Size = New System.Drawing.Size(212, 65)
        Me.pnlImagePreviewTok.BackColor = System.Drawing.Color.White
        Me.pnlImagePreviewTok.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlImagePreviewTok.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlImagePreviewTok.Title = "リアルプレビュー"
        Me.pnlImagePreviewTok.Name = "pnlImagePreviewTok"
        Me.pnlImagePreviewTok.TabIndex = 3
        '
        'chkImagePreviewTok
        '
        Me.chkImagePreviewTok.Location = New System.Drawing.Point(20, 36)
        Me.chkImagePreviewTok.AutoSize = True
        Me.chkImagePreviewTok.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkImagePreviewTok.Text = "ＯＮ"
        Me.chkImagePreviewTok.UseVisualStyleBackColor = True
        Me.chkImagePreviewTok.Name = "chkImagePreviewTok"
        Me.chkImagePreviewTok.TabIndex = 0
        '
        'pnlFontControlTok
        '
        Me.pnlFontControlTok.Controls.Add(Me.chkFontControlTok)
        Me.pnlFontControlTok.Location = New System.Drawing.Point(0, 204)
        Me.pnlFontControlTok.Size = New System.Drawing.Size(212, 65)
        Me.pnlFontControlTok.BackColor = System.Drawing.Color.White
        Me.pnlFontControlTok.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFontControlTok.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFontControlTok.Title = "文字の縮小"
        Me.pnlFontControlTok.Name = "pnlFontControlTok"
        Me.pnlFontControlTok.TabIndex = 4
        '
        'chkFontControlTok
        '
        Me.chkFontControlTok.Location = New System.Drawing.Point(20, 36)
        Me.chkFontControlTok.AutoSize = True
        Me.chkFontControlTok.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControlTok.Text = "自動で縮小する"
        Me.chkFontControlTok.UseVisualStyleBackColor = True
        Me.chkFontControlTok.Name = "chkFontControlTok"
        Me.chkFontControlTok.TabIndex = 0
        '
        'btnMimamoriTok
        '
        Me.btnMimamoriTok.Location = New System.Drawing.Point(13, 279)
        Me.btnMimamoriTok.Size = New System.Drawing.Size(185, 33)
        Me.btnMimamoriTok.BackColor = System.Drawing.Color.Transparent
        Me.btnMimamoriTok.ImageName = "B_みまもりノートの貼り付け"
        Me.btnMimamoriTok.Caption = "みまもりノートの貼り付け"
        Me.btnMimamoriTok.Name = "btnMimamoriTok"
        Me.btnMimamoriTok.TabIndex = 5
        '
        'btnExcelRWTok
        '
        Me.btnExcelRWTok.Location = New System.Drawing.Point(13, 322)
        Me.btnExcelRWTok.Size = New System.Drawing.Size(185, 33)
        Me.btnExcelRWTok.BackColor = System.Drawing.Color.Transparent
        Me.btnExcelRWTok.ImageName = "B_blue"
        Me.btnExcelRWTok.Caption = "Excel 読込・書出"
        Me.btnExcelRWTok.Name = "btnExcelRWTok"
        Me.btnExcelRWTok.TabIndex = 6
        '
        'pnlRightSyu
        '
        Me.pnlRightSyu.Controls.Add(Me.btnKomuSyu)
        Me.pnlRightSyu.Controls.Add(Me.btnExcelRWSyu)
        Me.pnlRightSyu.Controls.Add(Me.ComHimaSubPanel4)
        Me.pnlRightSyu.Controls.Add(Me.pnlImagePreviewSyu)
        Me.pnlRightSyu.Controls.Add(Me.btnMonthPasteGaki)
        Me.pnlRightSyu.Controls.Add(Me.btnSyuseki)
        Me.pnlRightSyu.Controls.Add(Me.pnlAllInputSbk)
        Me.pnlRightSyu.Controls.Add(Me.pnlAllInputSyu)
        Me.pnlRightSyu.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightSyu.Size = New System.Drawing.Size(212, 568)
        Me.pnlRightSyu.AutoScroll = True
        Me.pnlRightSyu.BackColor = System.Drawing.Color.Transparent
        Me.pnlRightSyu.Name = "pnlRightSyu"
        Me.pnlRightSyu.TabIndex = 3
        '
        'pnlAllInputSyu
        '
        Me.pnlAllInputSyu.Controls.Add(Me.btnAllInputSyu)
        Me.pnlAllInputSyu.Location = New System.Drawing.Point(0, 0)
        Me.pnlAllInputSyu.Size = New System.Drawing.Size(212, 80)
        Me.pnlAllInputSyu.BackColor = System.Drawing.Color.White
        Me.pnlAllInputSyu.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlAllInputSyu.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAllInputSyu.Title = "出欠の記録"
        Me.pnlAllInputSyu.Name = "pnlAllInputSyu"
        Me.pnlAllInputSyu.TabIndex = 0
        '
        'btnAllInputSyu
        '
        Me.btnAllInputSyu.Location = New System.Drawing.Point(14, 36)
        Me.btnAllInputSyu.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputSyu.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputSyu.ImageName = "B_一覧表入力"
        Me.btnAllInputSyu.Caption = "一覧表入力"
        Me.btnAllInputSyu.Name = "btnAllInputSyu"
        Me.btnAllInputSyu.TabIndex = 0
        '
        'pnlAllInputSbk
        '
        Me.pnlAllInputSbk.Controls.Add(Me.btnAllInputSbk)
        Me.pnlAllInputSbk.Location = New System.Drawing.Point(0, 90)
        Me.pnlAllInputSbk.Size = New System.Drawing.Size(212, 80)
        Me.pnlAllInputSbk.BackColor = System.Drawing.Color.White
        Me.pnlAllInputSbk.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlAllInputSbk.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAllInputSbk.Title = "出欠の備考"
        Me.pnlAllInputSbk.Name = "pnlAllInputSbk"
        Me.pnlAllInputSbk.TabIndex = 1
        '
        'btnAllInputSbk
        '
        Me.btnAllInputSbk.Location = New System.Drawing.Point(14, 36)
        Me.btnAllInputSbk.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputSbk.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputSbk.ImageName = "B_一覧表入力"
        Me.btnAllInputSbk.Caption = "一覧表入力"
        Me.btnAllInputSbk.Name = "btnAllInputSbk"
        Me.btnAllInputSbk.TabIndex = 0
        '
        'btnSyuseki
        '
        Me.btnSyuseki.Location = New System.Drawing.Point(13, 180)
        Me.btnSyuseki.Size = New System.Drawing.Size(185, 33)
        Me.btnSyuseki.BackColor = System.Drawing.Color.Transparent
        Me.btnSyuseki.ImageName = "B_blue"
        Me.btnSyuseki.Caption = "出欠の入力"
        Me.btnSyuseki.Name = "btnSyuseki"
        Me.btnSyuseki.TabIndex = 2
        '
        'btnMonthPasteGaki
        '
        Me.btnMonthPasteGaki.Location = New System.Drawing.Point(13, 223)
        Me.btnMonthPasteGaki.Size = New System.Drawing.Size(185, 33)
        Me.btnMonthPasteGaki.BackColor = System.Drawing.Color.Transparent
        Me.btnMonthPasteGaki.ImageName = "B_blue"
        Me.btnMonthPasteGaki.Caption = "月ごとの記録の貼り付け"
        Me.btnMonthPasteGaki.Name = "btnMonthPasteGaki"
        Me.btnMonthPasteGaki.TabIndex = 3
        '
        'pnlImagePreviewSyu
        '
        Me.pnlImagePreviewSyu.Controls.Add(Me.chkImagePreviewSyu)
        Me.pnlImagePreviewSyu.Location = New System.Drawing.Point(0, 266)
        Me.pnlImagePreviewSyu.Size = New System.Drawing.Size(212, 65)
        Me.pnlImagePreviewSyu.BackColor = System.Drawing.Color.White
        Me.pnlImagePreviewSyu.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlImagePreviewSyu.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlImagePreviewSyu.Title = "リアルプレビュー"
        Me.pnlImagePreviewSyu.Name = "pnlImagePreviewSyu"
        Me.pnlImagePreviewSyu.TabIndex = 4
        '
        'chkImagePreviewSyu
        '
        Me.chkImagePreviewSyu.Location = New System.Drawing.Point(20, 36)
        Me.chkImagePreviewSyu.AutoSize = True
        Me.chkImagePreviewSyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkImagePreviewSyu.Text = "ＯＮ"
        Me.chkImagePreviewSyu.UseVisualStyleBackColor = True
        Me.chkImagePreviewSyu.Name = "chkImagePreviewSyu"
        Me.chkImagePreviewSyu.TabIndex = 0
        '
        'ComHimaSubPanel4
        '
        Me.ComHimaSubPanel4.Controls.Add(Me.chkFontControlSyu)
        Me.ComHimaSubPanel4.Location = New System.Drawing.Point(0, 341)
        Me.ComHimaSubPanel4.Size = New System.Drawing.Size(212, 65)
        Me.ComHimaSubPanel4.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel4.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel4.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel4.Title = "文字の縮小"
        Me.ComHimaSubPanel4.Name = "ComHimaSubPanel4"
        Me.ComHimaSubPanel4.TabIndex = 5
        '
        'chkFontControlSyu
        '
        Me.chkFontControlSyu.Location = New System.Drawing.Point(20, 36)
        Me.chkFontControlSyu.AutoSize = True
        Me.chkFontControlSyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControlSyu.Text = "自動で縮小する"
        Me.chkFontControlSyu.UseVisualStyleBackColor = True
        Me.chkFontControlSyu.Name = "chkFontControlSyu"
        Me.chkFontControlSyu.TabIndex = 0
        '
        'btnExcelRWSyu
        '
        Me.btnExcelRWSyu.Location = New System.Drawing.Point(13, 416)
        Me.btnExcelRWSyu.Size = New System.Drawing.Size(185, 33)
        Me.btnExcelRWSyu.BackColor = System.Drawing.Color.Transparent
        Me.btnExcelRWSyu.ImageName = "B_blue"
        Me.btnExcelRWSyu.Caption = "Excel 読込・書出"
        Me.btnExcelRWSyu.Name = "btnExcelRWSyu"
        Me.btnExcelRWSyu.TabIndex = 6
        '
        'btnKomuSyu
        '
        Me.btnKomuSyu.Location = New System.Drawing.Point(13, 459)
        Me.btnKomuSyu.Size = New System.Drawing.Size(185, 33)
        Me.btnKomuSyu.BackColor = System.Drawing.Color.Transparent
        Me.btnKomuSyu.ImageName = "B_blue"
        Me.btnKomuSyu.Caption = "校務支援の出欠"
        Me.btnKomuSyu.Name = "btnKomuSyu"
        Me.btnKomuSyu.TabIndex = 7
        '
        'pnlRightSou
        '
        Me.pnlRightSou.Controls.Add(Me.btnExcelRWSou)
        Me.pnlRightSou.Controls.Add(Me.btnMimamoriSou)
        Me.pnlRightSou.Controls.Add(Me.pnlFontControlSou)
        Me.pnlRightSou.Controls.Add(Me.pnlImagePreviewSou)
        Me.pnlRightSou.Controls.Add(Me.btnPasteJidoSou)
        Me.pnlRightSou.Controls.Add(Me.btnAllInputSou)
        Me.pnlRightSou.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightSou.Size = New System.Drawing.Size(212, 568)
        Me.pnlRightSou.AutoScroll = True
        Me.pnlRightSou.BackColor = System.Drawing.Color.Transparent
        Me.pnlRightSou.Name = "pnlRightSou"
        Me.pnlRightSou.TabIndex = 4
        '
        'btnAllInputSou
        '
        Me.btnAllInputSou.Location = New System.Drawing.Point(13, 0)
        Me.btnAllInputSou.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputSou.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputSou.ImageName = "B_一覧表入力"
        Me.btnAllInputSou.Caption = "一覧表入力"
        Me.btnAllInputSou.Name = "btnAllInputSou"
        Me.btnAllInputSou.TabIndex = 0
        '
        'btnPasteJidoSou
        '
        Me.btnPasteJidoSou.Location = New System.Drawing.Point(13, 43)
        Me.btnPasteJidoSou.Size = New System.Drawing.Size(185, 33)
        Me.btnPasteJidoSou.BackColor = System.Drawing.Color.Transparent
        Me.btnPasteJidoSou.ImageName = "B_児童情報の貼り付け"
        Me.btnPasteJidoSou.Caption = "児童情報の貼り付け"
        Me.btnPasteJidoSou.Name = "btnPasteJidoSou"
        Me.btnPasteJidoSou.TabIndex = 1
        '
        'pnlImagePreviewSou
        '
        Me.pnlImagePreviewSou.Controls.Add(Me.chkImagePreviewSou)
        Me.pnlImagePreviewSou.Location = New System.Drawing.Point(0, 86)
        Me.pnlImagePreviewSou.Size = New System.Drawing.Size(212, 65)
        Me.pnlImagePreviewSou.BackColor = System.Drawing.Color.White
        Me.pnlImagePreviewSou.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlImagePreviewSou.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlImagePreviewSou.Title = "リアルプレビュー"
        Me.pnlImagePreviewSou.Name = "pnlImagePreviewSou"
        Me.pnlImagePreviewSou.TabIndex = 2
        '
        'chkImagePreviewSou
        '
        Me.chkImagePreviewSou.Location = New System.Drawing.Point(20, 36)
        Me.chkImagePreviewSou.AutoSize = True
        Me.chkImagePreviewSou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkImagePreviewSou.Text = "ＯＮ"
        Me.chkImagePreviewSou.UseVisualStyleBackColor = True
        Me.chkImagePreviewSou.Name = "chkImagePreviewSou"
        Me.chkImagePreviewSou.TabIndex = 0
        '
        'pnlFontControlSou
        '
        Me.pnlFontControlSou.Controls.Add(Me.chkFontControlSou)
        Me.pnlFontControlSou.Location = New System.Drawing.Point(0, 161)
        Me.pnlFontControlSou.Size = New System.Drawing.Size(212, 65)
        Me.pnlFontControlSou.BackColor = System.Drawing.Color.White
        Me.pnlFontControlSou.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFontControlSou.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFontControlSou.Title = "文字の縮小"
        Me.pnlFontControlSou.Name = "pnlFontControlSou"
        Me.pnlFontControlSou.TabIndex = 3
        '
        'chkFontControlSou
        '
        Me.chkFontControlSou.Location = New System.Drawing.Point(20, 36)
        Me.chkFontControlSou.AutoSize = True
        Me.chkFontControlSou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControlSou.Text = "自動で縮小する"
        Me.chkFontControlSou.UseVisualStyleBackColor = True
        Me.chkFontControlSou.Name = "chkFontControlSou"
        Me.chkFontControlSou.TabIndex = 0
        '
        'btnMimamoriSou
        '
        Me.btnMimamoriSou.Location = New System.Drawing.Point(13, 236)
        Me.btnMimamoriSou.Size = New System.Drawing.Size(185, 33)
        Me.btnMimamoriSou.BackColor = System.Drawing.Color.Transparent
        Me.btnMimamoriSou.ImageName = "B_みまもりノートの貼り付け"
        Me.btnMimamoriSou.Caption = "みまもりノートの貼り付け"
        Me.btnMimamoriSou.Name = "btnMimamoriSou"
        Me.btnMimamoriSou.TabIndex = 4
        '
        'btnExcelRWSou
        '
        Me.btnExcelRWSou.Location = New System.Drawing.Point(13, 279)
        Me.btnExcelRWSou.Size = New System.Drawing.Size(185, 33)
        Me.btnExcelRWSou.BackColor = System.Drawing.Color.Transparent
        Me.btnExcelRWSou.ImageName = "B_blue"
        Me.btnExcelRWSou.Caption = "Excel 読込・書出"
        Me.btnExcelRWSou.Name = "btnExcelRWSou"
        Me.btnExcelRWSou.TabIndex = 5
        '
        'pnlRightGai
        '
        Me.pnlRightGai.Controls.Add(Me.btnExcelRWGai)
        Me.pnlRightGai.Controls.Add(Me.btnMimamoriGai)
        Me.pnlRightGai.Controls.Add(Me.pnlFontControlGai)
        Me.pnlRightGai.Controls.Add(Me.pnlImagePreviewGai)
        Me.pnlRightGai.Controls.Add(Me.btnBunreiGaiAll)
        Me.pnlRightGai.Controls.Add(Me.btnBunreiGaiSel)
        Me.pnlRightGai.Controls.Add(Me.btnBunreiGai)
        Me.pnlRightGai.Controls.Add(Me.btnPasteJidoGai)
        Me.pnlRightGai.Controls.Add(Me.ComHimaSubPanel2)
        Me.pnlRightGai.Controls.Add(Me.btnAllInputGai)
        Me.pnlRightGai.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightGai.Size = New System.Drawing.Size(212, 568)
        Me.pnlRightGai.AutoScroll = True
        Me.pnlRightGai.BackColor = System.Drawing.Color.Transparent
        Me.pnlRightGai.Name = "pnlRightGai"
        Me.pnlRightGai.TabIndex = 5
        '
        'btnAllInputGai
        '
        Me.btnAllInputGai.Location = New System.Drawing.Point(13, 0)
        Me.btnAllInputGai.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputGai.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputGai.ImageName = "B_一覧表入力"
        Me.btnAllInputGai.Caption = "一覧表入力"
        Me.btnAllInputGai.Name = "btnAllInputGai"
        Me.btnAllInputGai.TabIndex = 0
        '
        'ComHimaSubPanel2
        '
        Me.ComHimaSubPanel2.Controls.Add(Me.rdbGaiInput2)
        Me.ComHimaSubPanel2.Controls.Add(Me.rdbGaiInput1)
        Me.ComHimaSubPanel2.Location = New System.Drawing.Point(0, 43)
        Me.ComHimaSubPanel2.Size = New System.Drawing.Size(212, 90)
        Me.ComHimaSubPanel2.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel2.Title = "入力の形式"
        Me.ComHimaSubPanel2.Name = "ComHimaSubPanel2"
        Me.ComHimaSubPanel2.TabIndex = 1
        '
        'rdbGaiInput1
        '
        Me.rdbGaiInput1.Location = New System.Drawing.Point(20, 36)
        Me.rdbGaiInput1.AutoSize = True
        Me.rdbGaiInput1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbGaiInput1.Text = "３観点形式"
        Me.rdbGaiInput1.UseVisualStyleBackColor = True
        Me.rdbGaiInput1.Name = "rdbGaiInput1"
        Me.rdbGaiInput1.TabIndex = 0
        '
        'rdbGaiInput2
        '
        Me.rdbGaiInput2.Location = New System.Drawing.Point(20, 60)
        Me.rdbGaiInput2.AutoSize = True
        Me.rdbGaiInput2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbGaiInput2.Text = "所見形式"
        Me.rdbGaiInput2.UseVisualStyleBackColor = True
        Me.rdbGaiInput2.Name = "rdbGaiInput2"
        Me.rdbGaiInput2.TabIndex = 1
        '
        'btnPasteJidoGai
        '
        Me.btnPasteJidoGai.Location = New System.Drawing.Point(13, 143)
        Me.btnPasteJidoGai.Size = New System.Drawing.Size(185, 33)
        Me.btnPasteJidoGai.BackColor = System.Drawing.Color.Transparent
        Me.btnPasteJidoGai.ImageName = "B_児童情報の貼り付け"
        Me.btnPasteJidoGai.Caption = "児童情報の貼り付け"
        Me.btnPasteJidoGai.Name = "btnPasteJidoGai"
        Me.btnPasteJidoGai.TabIndex = 2
        '
        'btnBunreiGai
        '
        Me.btnBunreiGai.Location = New System.Drawing.Point(13, 186)
        Me.btnBunreiGai.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiGai.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiGai.ImageName = "文例集を開く"
        Me.btnBunreiGai.Caption = "文例集を開く"
        Me.btnBunreiGai.Name = "btnBunreiGai"
        Me.btnBunreiGai.TabIndex = 3
        '
        'btnBunreiGaiSel
        '
        Me.btnBunreiGaiSel.Location = New System.Drawing.Point(13, 229)
        Me.btnBunreiGaiSel.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiGaiSel.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiGaiSel.ImageName = "文例集へ登録_選択"
        Me.btnBunreiGaiSel.Caption = "文例集へ登録（選択）"
        Me.btnBunreiGaiSel.Name = "btnBunreiGaiSel"
        Me.btnBunreiGaiSel.TabIndex = 4
        '
        'btnBunreiGaiAll
        '
        Me.btnBunreiGaiAll.Location = New System.Drawing.Point(13, 272)
        Me.btnBunreiGaiAll.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiGaiAll.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiGaiAll.ImageName = "文例集へ登録_全文"
        Me.btnBunreiGaiAll.Caption = "文例集へ登録（全文）"
        Me.btnBunreiGaiAll.Name = "btnBunreiGaiAll"
        Me.btnBunreiGaiAll.TabIndex = 5
        '
        'pnlImagePreviewGai
        '
        Me.pnlImagePreviewGai.Controls.Add(Me.chkImagePreviewGai)
        Me.pnlImagePreviewGai.Location = New System.Drawing.Point(0, 315)
        Me.pnlImagePreviewGai.Size = New System.Drawing.Size(212, 65)
        Me.pnlImagePreviewGai.BackColor = System.Drawing.Color.White
        Me.pnlImagePreviewGai.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlImagePreviewGai.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlImagePreviewGai.Title = "リアルプレビュー"
        Me.pnlImagePreviewGai.Name = "pnlImagePreviewGai"
        Me.pnlImagePreviewGai.TabIndex = 6
        '
        'chkImagePreviewGai
        '
        Me.chkImagePreviewGai.Location = New System.Drawing.Point(20, 36)
        Me.chkImagePreviewGai.AutoSize = True
        Me.chkImagePreviewGai.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkImagePreviewGai.Text = "ＯＮ"
        Me.chkImagePreviewGai.UseVisualStyleBackColor = True
        Me.chkImagePreviewGai.Name = "chkImagePreviewGai"
        Me.chkImagePreviewGai.TabIndex = 0
        '
        'pnlFontControlGai
        '
        Me.pnlFontControlGai.Controls.Add(Me.chkFontControlGai)
        Me.pnlFontControlGai.Location = New System.Drawing.Point(0, 390)
        Me.pnlFontControlGai.Size = New System.Drawing.Size(212, 65)
        Me.pnlFontControlGai.BackColor = System.Drawing.Color.White
        Me.pnlFontControlGai.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFontControlGai.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFontControlGai.Title = "文字の縮小"
        Me.pnlFontControlGai.Name = "pnlFontControlGai"
        Me.pnlFontControlGai.TabIndex = 7
        '
        'chkFontControlGai
        '
        Me.chkFontControlGai.Location = New System.Drawing.Point(20, 36)
        Me.chkFontControlGai.AutoSize = True
        Me.chkFontControlGai.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControlGai.Text = "自動で縮小する"
        Me.chkFontControlGai.UseVisualStyleBackColor = True
        Me.chkFontControlGai.Name = "chkFontControlGai"
        Me.chkFontControlGai.TabIndex = 0
        '
        'btnMimamoriGai
        '
        Me.btnMimamoriGai.Location = New System.Drawing.Point(13, 465)
        Me.btnMimamoriGai.Size = New System.Drawing.Size(185, 33)
        Me.btnMimamoriGai.BackColor = System.Drawing.Color.Transparent
        Me.btnMimamoriGai.ImageName = "B_みまもりノートの貼り付け"
        Me.btnMimamoriGai.Caption = "みまもりノートの貼り付け"
        Me.btnMimamoriGai.Name = "btnMimamoriGai"
        Me.btnMimamoriGai.TabIndex = 8
        '
        'btnExcelRWGai
        '
        Me.btnExcelRWGai.Location = New System.Drawing.Point(13, 508)
        Me.btnExcelRWGai.Size = New System.Drawing.Size(185, 33)
        Me.btnExcelRWGai.BackColor = System.Drawing.Color.Transparent
        Me.btnExcelRWGai.ImageName = "B_blue"
        Me.btnExcelRWGai.Caption = "Excel 読込・書出"
        Me.btnExcelRWGai.Name = "btnExcelRWGai"
        Me.btnExcelRWGai.TabIndex = 9
        '
        'pnlRightSkn
        '
        Me.pnlRightSkn.Controls.Add(Me.btnExcelRWSkn)
        Me.pnlRightSkn.Controls.Add(Me.pnlFontControlGks)
        Me.pnlRightSkn.Controls.Add(Me.pnlImagePreviewGks)
        Me.pnlRightSkn.Controls.Add(Me.pnlAllInputGks)
        Me.pnlRightSkn.Controls.Add(Me.pnlFontControlSkn)
        Me.pnlRightSkn.Controls.Add(Me.pnlImagePreviewSkn)
        Me.pnlRightSkn.Controls.Add(Me.btnBunreiAll)
        Me.pnlRightSkn.Controls.Add(Me.btnBunreiSel)
        Me.pnlRightSkn.Controls.Add(Me.btnBunrei)
        Me.pnlRightSkn.Controls.Add(Me.btnPasteNote)
        Me.pnlRightSkn.Controls.Add(Me.btnPasteJidoSkn)
        Me.pnlRightSkn.Controls.Add(Me.btnAllInputSkn)
        Me.pnlRightSkn.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightSkn.Size = New System.Drawing.Size(212, 568)
        Me.pnlRightSkn.AutoScroll = True
        Me.pnlRightSkn.BackColor = System.Drawing.Color.Transparent
        Me.pnlRightSkn.Name = "pnlRightSkn"
        Me.pnlRightSkn.TabIndex = 6
        '
        'btnAllInputSkn
        '
        Me.btnAllInputSkn.Location = New System.Drawing.Point(13, 0)
        Me.btnAllInputSkn.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputSkn.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputSkn.ImageName = "B_一覧表入力"
        Me.btnAllInputSkn.Caption = "一覧表入力"
        Me.btnAllInputSkn.Name = "btnAllInputSkn"
        Me.btnAllInputSkn.TabIndex = 0
        '
        'btnPasteJidoSkn
        '
        Me.btnPasteJidoSkn.Location = New System.Drawing.Point(13, 43)
        Me.btnPasteJidoSkn.Size = New System.Drawing.Size(185, 33)
        Me.btnPasteJidoSkn.BackColor = System.Drawing.Color.Transparent
        Me.btnPasteJidoSkn.ImageName = "B_児童情報の貼り付け"
        Me.btnPasteJidoSkn.Caption = "児童情報の貼り付け"
        Me.btnPasteJidoSkn.Name = "btnPasteJidoSkn"
        Me.btnPasteJidoSkn.TabIndex = 1
        '
        'btnPasteNote
        '
        Me.btnPasteNote.Location = New System.Drawing.Point(13, 86)
        Me.btnPasteNote.Size = New System.Drawing.Size(185, 33)
        Me.btnPasteNote.BackColor = System.Drawing.Color.Transparent
        Me.btnPasteNote.ImageName = "B_みまもりノートの貼り付け"
        Me.btnPasteNote.Caption = "みまもりノートの貼り付け"
        Me.btnPasteNote.Name = "btnPasteNote"
        Me.btnPasteNote.TabIndex = 2
        '
        'btnBunrei
        '
        Me.btnBunrei.Location = New System.Drawing.Point(13, 129)
        Me.btnBunrei.Size = New System.Drawing.Size(185, 33)
        Me.btnBunrei.BackColor = System.Drawing.Color.Transparent
        Me.btnBunrei.ImageName = "文例集を開く"
        Me.btnBunrei.Caption = "文例集を開く"
        Me.btnBunrei.Name = "btnBunrei"
        Me.btnBunrei.TabIndex = 3
        '
        'btnBunreiSel
        '
        Me.btnBunreiSel.Location = New System.Drawing.Point(13, 172)
        Me.btnBunreiSel.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiSel.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiSel.ImageName = "文例集へ登録_選択"
        Me.btnBunreiSel.Caption = "文例集へ登録（選択）"
        Me.btnBunreiSel.Name = "btnBunreiSel"
        Me.btnBunreiSel.TabIndex = 4
        '
        'btnBunreiAll
        '
        Me.btnBunreiAll.Location = New System.Drawing.Point(13, 215)
        Me.btnBunreiAll.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiAll.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiAll.ImageName = "文例集へ登録_全文"
        Me.btnBunreiAll.Caption = "文例集へ登録（全文）"
        Me.btnBunreiAll.Name = "btnBunreiAll"
        Me.btnBunreiAll.TabIndex = 5
        '
        'pnlImagePreviewSkn
        '
        Me.pnlImagePreviewSkn.Controls.Add(Me.chkImagePreviewSkn)
        Me.pnlImagePreviewSkn.Location = New System.Drawing.Point(0, 258)
        Me.pnlImagePreviewSkn.Size = New System.Drawing.Size(212, 65)
        Me.pnlImagePreviewSkn.BackColor = System.Drawing.Color.White
        Me.pnlImagePreviewSkn.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlImagePreviewSkn.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlImagePreviewSkn.Title = "リアルプレビュー"
        Me.pnlImagePreviewSkn.Name = "pnlImagePreviewSkn"
        Me.pnlImagePreviewSkn.TabIndex = 6
        '
        'chkImagePreviewSkn
        '
        Me.chkImagePreviewSkn.Location = New System.Drawing.Point(20, 36)
        Me.chkImagePreviewSkn.AutoSize = True
        Me.chkImagePreviewSkn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkImagePreviewSkn.Text = "ＯＮ"
        Me.chkImagePreviewSkn.UseVisualStyleBackColor = True
        Me.chkImagePreviewSkn.Name = "chkImagePreviewSkn"
        Me.chkImagePreviewSkn.TabIndex = 0
        '
        'pnlFontControlSkn
        '
        Me.pnlFontControlSkn.Controls.Add(Me.chkFontControlSkn)
        Me.pnlFontControlSkn.Location = New System.Drawing.Point(0, 333)
        Me.pnlFontControlSkn.Size = New System.Drawing.Size(212, 65)
        Me.pnlFontControlSkn.BackColor = System.Drawing.Color.White
        Me.pnlFontControlSkn.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFontControlSkn.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFontControlSkn.Title = "文字の縮小"
        Me.pnlFontControlSkn.Name = "pnlFontControlSkn"
        Me.pnlFontControlSkn.TabIndex = 7
        '
        'chkFontControlSkn
        '
        Me.chkFontControlSkn.Location = New System.Drawing.Point(20, 36)
        Me.chkFontControlSkn.AutoSize = True
        Me.chkFontControlSkn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControlSkn.Text = "自動で縮小する"
        Me.chkFontControlSkn.UseVisualStyleBackColor = True
        Me.chkFontControlSkn.Name = "chkFontControlSkn"
        Me.chkFontControlSkn.TabIndex = 0
        '
        'pnlAllInputGks
        '
        Me.pnlAllInputGks.Controls.Add(Me.btnAllInputGks)
        Me.pnlAllInputGks.Location = New System.Drawing.Point(0, 408)
        Me.pnlAllInputGks.Size = New System.Drawing.Size(212, 80)
        Me.pnlAllInputGks.BackColor = System.Drawing.Color.White
        Me.pnlAllInputGks.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlAllInputGks.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAllInputGks.Title = "学習の所見"
        Me.pnlAllInputGks.Name = "pnlAllInputGks"
        Me.pnlAllInputGks.TabIndex = 8
        '
        'btnAllInputGks
        '
        Me.btnAllInputGks.Location = New System.Drawing.Point(14, 36)
        Me.btnAllInputGks.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputGks.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputGks.ImageName = "B_一覧表入力"
        Me.btnAllInputGks.Caption = "一覧表入力"
        Me.btnAllInputGks.Name = "btnAllInputGks"
        Me.btnAllInputGks.TabIndex = 0
        '
        'pnlImagePreviewGks
        '
        Me.pnlImagePreviewGks.Controls.Add(Me.chkImagePreviewGks)
        Me.pnlImagePreviewGks.Location = New System.Drawing.Point(0, 498)
        Me.pnlImagePreviewGks.Size = New System.Drawing.Size(212, 65)
        Me.pnlImagePreviewGks.BackColor = System.Drawing.Color.White
        Me.pnlImagePreviewGks.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlImagePreviewGks.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlImagePreviewGks.Title = "リアルプレビュー（学習の所見）"
        Me.pnlImagePreviewGks.Name = "pnlImagePreviewGks"
        Me.pnlImagePreviewGks.TabIndex = 9
        '
        'chkImagePreviewGks
        '
        Me.chkImagePreviewGks.Location = New System.Drawing.Point(20, 36)
        Me.chkImagePreviewGks.AutoSize = True
        Me.chkImagePreviewGks.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkImagePreviewGks.Text = "ＯＮ"
        Me.chkImagePreviewGks.UseVisualStyleBackColor = True
        Me.chkImagePreviewGks.Name = "chkImagePreviewGks"
        Me.chkImagePreviewGks.TabIndex = 0
        '
        'pnlFontControlGks
        '
        Me.pnlFontControlGks.Controls.Add(Me.chkFontControlGks)
        Me.pnlFontControlGks.Location = New System.Drawing.Point(0, 573)
        Me.pnlFontControlGks.Size = New System.Drawing.Size(212, 65)
        Me.pnlFontControlGks.BackColor = System.Drawing.Color.White
        Me.pnlFontControlGks.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFontControlGks.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFontControlGks.Title = "文字の縮小（学習の所見）"
        Me.pnlFontControlGks.Name = "pnlFontControlGks"
        Me.pnlFontControlGks.TabIndex = 10
        '
        'chkFontControlGks
        '
        Me.chkFontControlGks.Location = New System.Drawing.Point(20, 36)
        Me.chkFontControlGks.AutoSize = True
        Me.chkFontControlGks.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControlGks.Text = "自動で縮小する"
        Me.chkFontControlGks.UseVisualStyleBackColor = True
        Me.chkFontControlGks.Name = "chkFontControlGks"
        Me.chkFontControlGks.TabIndex = 0
        '
        'btnExcelRWSkn
        '
        Me.btnExcelRWSkn.Location = New System.Drawing.Point(13, 648)
        Me.btnExcelRWSkn.Size = New System.Drawing.Size(185, 33)
        Me.btnExcelRWSkn.BackColor = System.Drawing.Color.Transparent
        Me.btnExcelRWSkn.ImageName = "B_blue"
        Me.btnExcelRWSkn.Caption = "Excel 読込・書出"
        Me.btnExcelRWSkn.Name = "btnExcelRWSkn"
        Me.btnExcelRWSkn.TabIndex = 11
        '
        'pnlRightKou
        '
        Me.pnlRightKou.Controls.Add(Me.btnExcelRWKou)
        Me.pnlRightKou.Controls.Add(Me.ComHimaSubPanel3)
        Me.pnlRightKou.Controls.Add(Me.pnlAllInputKou)
        Me.pnlRightKou.Controls.Add(Me.pnlAllInputTks)
        Me.pnlRightKou.Controls.Add(Me.btnMimamoriKou)
        Me.pnlRightKou.Controls.Add(Me.pnlImagePreviewKou)
        Me.pnlRightKou.Controls.Add(Me.pnlKouFontControl)
        Me.pnlRightKou.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightKou.Size = New System.Drawing.Size(212, 568)
        Me.pnlRightKou.AutoScroll = True
        Me.pnlRightKou.BackColor = System.Drawing.Color.Transparent
        Me.pnlRightKou.Name = "pnlRightKou"
        Me.pnlRightKou.TabIndex = 7
        '
        'pnlKouFontControl
        '
        Me.pnlKouFontControl.Controls.Add(Me.chkFontControlKou)
        Me.pnlKouFontControl.Controls.Add(Me.lblKoryu)
        Me.pnlKouFontControl.Controls.Add(Me.chkFontControlTks)
        Me.pnlKouFontControl.Controls.Add(Me.lblKyoka)
        Me.pnlKouFontControl.Controls.Add(Me.chkFontControlTkh)
        Me.pnlKouFontControl.Controls.Add(Me.lblHyoka)
        Me.pnlKouFontControl.Location = New System.Drawing.Point(0, 0)
        Me.pnlKouFontControl.Size = New System.Drawing.Size(212, 203)
        Me.pnlKouFontControl.BackColor = System.Drawing.Color.White
        Me.pnlKouFontControl.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlKouFontControl.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlKouFontControl.Title = "文字の縮小"
        Me.pnlKouFontControl.Name = "pnlKouFontControl"
        Me.pnlKouFontControl.TabIndex = 0
        '
        'lblHyoka
        '
        Me.lblHyoka.Location = New System.Drawing.Point(18, 37)
        Me.lblHyoka.Size = New System.Drawing.Size(180, 20)
        Me.lblHyoka.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblHyoka.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHyoka.Text = "教科の所見（評価）"
        Me.lblHyoka.Name = "lblHyoka"
        Me.lblHyoka.TabIndex = 0
        '
        'chkFontControlTkh
        '
        Me.chkFontControlTkh.Location = New System.Drawing.Point(34, 61)
        Me.chkFontControlTkh.AutoSize = True
        Me.chkFontControlTkh.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControlTkh.Text = "自動で縮小する"
        Me.chkFontControlTkh.UseVisualStyleBackColor = True
        Me.chkFontControlTkh.Name = "chkFontControlTkh"
        Me.chkFontControlTkh.TabIndex = 1
        '
        'lblKyoka
        '
        Me.lblKyoka.Location = New System.Drawing.Point(18, 88)
        Me.lblKyoka.Size = New System.Drawing.Size(180, 20)
        Me.lblKyoka.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblKyoka.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblKyoka.Text = "教科の所見"
        Me.lblKyoka.Name = "lblKyoka"
        Me.lblKyoka.TabIndex = 2
        '
        'chkFontControlTks
        '
        Me.chkFontControlTks.Location = New System.Drawing.Point(34, 112)
        Me.chkFontControlTks.AutoSize = True
        Me.chkFontControlTks.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControlTks.Text = "自動で縮小する"
        Me.chkFontControlTks.UseVisualStyleBackColor = True
        Me.chkFontControlTks.Name = "chkFontControlTks"
        Me.chkFontControlTks.TabIndex = 3
        '
        'lblKoryu
        '
        Me.lblKoryu.Location = New System.Drawing.Point(18, 139)
        Me.lblKoryu.Size = New System.Drawing.Size(180, 20)
        Me.lblKoryu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lblKoryu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblKoryu.Text = "交流学級の所見"
        Me.lblKoryu.Name = "lblKoryu"
        Me.lblKoryu.TabIndex = 4
        '
        'chkFontControlKou
        '
        Me.chkFontControlKou.Location = New System.Drawing.Point(34, 163)
        Me.chkFontControlKou.AutoSize = True
        Me.chkFontControlKou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControlKou.Text = "自動で縮小する"
        Me.chkFontControlKou.UseVisualStyleBackColor = True
        Me.chkFontControlKou.Name = "chkFontControlKou"
        Me.chkFontControlKou.TabIndex = 5
        '
        'pnlImagePreviewKou
        '
        Me.pnlImagePreviewKou.Controls.Add(Me.chkImagePreviewKou)
        Me.pnlImagePreviewKou.Location = New System.Drawing.Point(0, 213)
        Me.pnlImagePreviewKou.Size = New System.Drawing.Size(212, 65)
        Me.pnlImagePreviewKou.BackColor = System.Drawing.Color.White
        Me.pnlImagePreviewKou.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlImagePreviewKou.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlImagePreviewKou.Title = "リアルプレビュー"
        Me.pnlImagePreviewKou.Name = "pnlImagePreviewKou"
        Me.pnlImagePreviewKou.TabIndex = 1
        '
        'chkImagePreviewKou
        '
        Me.chkImagePreviewKou.Location = New System.Drawing.Point(20, 36)
        Me.chkImagePreviewKou.AutoSize = True
        Me.chkImagePreviewKou.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkImagePreviewKou.Text = "ＯＮ"
        Me.chkImagePreviewKou.UseVisualStyleBackColor = True
        Me.chkImagePreviewKou.Name = "chkImagePreviewKou"
        Me.chkImagePreviewKou.TabIndex = 0
        '
        'btnMimamoriKou
        '
        Me.btnMimamoriKou.Location = New System.Drawing.Point(13, 288)
        Me.btnMimamoriKou.Size = New System.Drawing.Size(185, 33)
        Me.btnMimamoriKou.BackColor = System.Drawing.Color.Transparent
        Me.btnMimamoriKou.ImageName = "B_みまもりノートの貼り付け"
        Me.btnMimamoriKou.Caption = "みまもりノートの貼り付け"
        Me.btnMimamoriKou.Name = "btnMimamoriKou"
        Me.btnMimamoriKou.TabIndex = 2
        '
        'pnlAllInputTks
        '
        Me.pnlAllInputTks.Controls.Add(Me.btnAllInputTks)
        Me.pnlAllInputTks.Location = New System.Drawing.Point(0, 331)
        Me.pnlAllInputTks.Size = New System.Drawing.Size(212, 80)
        Me.pnlAllInputTks.BackColor = System.Drawing.Color.White
        Me.pnlAllInputTks.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlAllInputTks.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAllInputTks.Title = "教科の所見"
        Me.pnlAllInputTks.Name = "pnlAllInputTks"
        Me.pnlAllInputTks.TabIndex = 3
        '
        'btnAllInputTks
        '
        Me.btnAllInputTks.Location = New System.Drawing.Point(14, 36)
        Me.btnAllInputTks.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputTks.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputTks.ImageName = "B_一覧表入力"
        Me.btnAllInputTks.Caption = "一覧表入力"
        Me.btnAllInputTks.Name = "btnAllInputTks"
        Me.btnAllInputTks.TabIndex = 0
        '
        'pnlAllInputKou
        '
        Me.pnlAllInputKou.Controls.Add(Me.btnAllInputKou)
        Me.pnlAllInputKou.Location = New System.Drawing.Point(0, 421)
        Me.pnlAllInputKou.Size = New System.Drawing.Size(212, 80)
        Me.pnlAllInputKou.BackColor = System.Drawing.Color.White
        Me.pnlAllInputKou.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlAllInputKou.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAllInputKou.Title = "交流学級の所見"
        Me.pnlAllInputKou.Name = "pnlAllInputKou"
        Me.pnlAllInputKou.TabIndex = 4
        '
        'btnAllInputKou
        '
        Me.btnAllInputKou.Location = New System.Drawing.Point(14, 36)
        Me.btnAllInputKou.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputKou.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputKou.ImageName = "B_一覧表入力"
        Me.btnAllInputKou.Caption = "一覧表入力"
        Me.btnAllInputKou.Name = "btnAllInputKou"
        Me.btnAllInputKou.TabIndex = 0
        '
        'ComHimaSubPanel3
        '
        Me.ComHimaSubPanel3.Location = New System.Drawing.Point(0, 511)
        Me.ComHimaSubPanel3.Size = New System.Drawing.Size(212, 10)
        Me.ComHimaSubPanel3.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel3.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel3.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel3.Title = ""
        Me.ComHimaSubPanel3.Name = "ComHimaSubPanel3"
        Me.ComHimaSubPanel3.TabIndex = 5
        '
        'btnExcelRWKou
        '
        Me.btnExcelRWKou.Location = New System.Drawing.Point(13, 531)
        Me.btnExcelRWKou.Size = New System.Drawing.Size(185, 33)
        Me.btnExcelRWKou.BackColor = System.Drawing.Color.Transparent
        Me.btnExcelRWKou.ImageName = "B_blue"
        Me.btnExcelRWKou.Caption = "Excel 読込・書出"
        Me.btnExcelRWKou.Name = "btnExcelRWKou"
        Me.btnExcelRWKou.TabIndex = 6
        '
        'pnlRightYob
        '
        Me.pnlRightYob.Controls.Add(Me.btnExcelRWYob)
        Me.pnlRightYob.Controls.Add(Me.pnlFontControlYob)
        Me.pnlRightYob.Controls.Add(Me.pnlImagePreviewYob)
        Me.pnlRightYob.Controls.Add(Me.pnlAllInputYobL)
        Me.pnlRightYob.Controls.Add(Me.pnlAllInputYobS)
        Me.pnlRightYob.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightYob.Size = New System.Drawing.Size(212, 568)
        Me.pnlRightYob.AutoScroll = True
        Me.pnlRightYob.BackColor = System.Drawing.Color.Transparent
        Me.pnlRightYob.Name = "pnlRightYob"
        Me.pnlRightYob.TabIndex = 8
        '
        'pnlAllInputYobS
        '
        Me.pnlAllInputYobS.Controls.Add(Me.btnAllInputYobS)
        Me.pnlAllInputYobS.Location = New System.Drawing.Point(0, 0)
        Me.pnlAllInputYobS.Size = New System.Drawing.Size(212, 80)
        Me.pnlAllInputYobS.BackColor = System.Drawing.Color.White
        Me.pnlAllInputYobS.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlAllInputYobS.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAllInputYobS.Title = "予備項目（記号）"
        Me.pnlAllInputYobS.Name = "pnlAllInputYobS"
        Me.pnlAllInputYobS.TabIndex = 0
        '
        'btnAllInputYobS
        '
        Me.btnAllInputYobS.Location = New System.Drawing.Point(14, 36)
        Me.btnAllInputYobS.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputYobS.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputYobS.ImageName = "B_一覧表入力"
        Me.btnAllInputYobS.Caption = "一覧表入力"
        Me.btnAllInputYobS.Name = "btnAllInputYobS"
        Me.btnAllInputYobS.TabIndex = 0
        '
        'pnlAllInputYobL
        '
        Me.pnlAllInputYobL.Controls.Add(Me.btnAllInputYobL)
        Me.pnlAllInputYobL.Location = New System.Drawing.Point(0, 90)
        Me.pnlAllInputYobL.Size = New System.Drawing.Size(212, 80)
        Me.pnlAllInputYobL.BackColor = System.Drawing.Color.White
        Me.pnlAllInputYobL.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlAllInputYobL.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAllInputYobL.Title = "予備項目（文章）"
        Me.pnlAllInputYobL.Name = "pnlAllInputYobL"
        Me.pnlAllInputYobL.TabIndex = 1
        '
        'btnAllInputYobL
        '
        Me.btnAllInputYobL.Location = New System.Drawing.Point(14, 36)
        Me.btnAllInputYobL.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputYobL.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputYobL.ImageName = "B_一覧表入力"
        Me.btnAllInputYobL.Caption = "一覧表入力"
        Me.btnAllInputYobL.Name = "btnAllInputYobL"
        Me.btnAllInputYobL.TabIndex = 0
        '
        'pnlImagePreviewYob
        '
        Me.pnlImagePreviewYob.Controls.Add(Me.chkImagePreviewYob)
        Me.pnlImagePreviewYob.Location = New System.Drawing.Point(0, 180)
        Me.pnlImagePreviewYob.Size = New System.Drawing.Size(212, 65)
        Me.pnlImagePreviewYob.BackColor = System.Drawing.Color.White
        Me.pnlImagePreviewYob.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlImagePreviewYob.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlImagePreviewYob.Title = "リアルプレビュー"
        Me.pnlImagePreviewYob.Name = "pnlImagePreviewYob"
        Me.pnlImagePreviewYob.TabIndex = 2
        '
        'chkImagePreviewYob
        '
        Me.chkImagePreviewYob.Location = New System.Drawing.Point(20, 36)
        Me.chkImagePreviewYob.AutoSize = True
        Me.chkImagePreviewYob.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkImagePreviewYob.Text = "ＯＮ"
        Me.chkImagePreviewYob.UseVisualStyleBackColor = True
        Me.chkImagePreviewYob.Name = "chkImagePreviewYob"
        Me.chkImagePreviewYob.TabIndex = 0
        '
        'pnlFontControlYob
        '
        Me.pnlFontControlYob.Controls.Add(Me.chkFontControlYob)
        Me.pnlFontControlYob.Location = New System.Drawing.Point(0, 255)
        Me.pnlFontControlYob.Size = New System.Drawing.Size(212, 65)
        Me.pnlFontControlYob.BackColor = System.Drawing.Color.White
        Me.pnlFontControlYob.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFontControlYob.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFontControlYob.Title = "文字の縮小"
        Me.pnlFontControlYob.Name = "pnlFontControlYob"
        Me.pnlFontControlYob.TabIndex = 3
        '
        'chkFontControlYob
        '
        Me.chkFontControlYob.Location = New System.Drawing.Point(20, 36)
        Me.chkFontControlYob.AutoSize = True
        Me.chkFontControlYob.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControlYob.Text = "自動で縮小する"
        Me.chkFontControlYob.UseVisualStyleBackColor = True
        Me.chkFontControlYob.Name = "chkFontControlYob"
        Me.chkFontControlYob.TabIndex = 0
        '
        'btnExcelRWYob
        '
        Me.btnExcelRWYob.Location = New System.Drawing.Point(13, 330)
        Me.btnExcelRWYob.Size = New System.Drawing.Size(185, 33)
        Me.btnExcelRWYob.BackColor = System.Drawing.Color.Transparent
        Me.btnExcelRWYob.ImageName = "B_blue"
        Me.btnExcelRWYob.Caption = "Excel 読込・書出"
        Me.btnExcelRWYob.Name = "btnExcelRWYob"
        Me.btnExcelRWYob.TabIndex = 4
        '
        'pnlRightOth
        '
        Me.pnlRightOth.Controls.Add(Me.btnExcelRWOth)
        Me.pnlRightOth.Controls.Add(Me.btnAllInputFur)
        Me.pnlRightOth.Controls.Add(Me.pnlAllInputSin)
        Me.pnlRightOth.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightOth.Size = New System.Drawing.Size(212, 568)
        Me.pnlRightOth.AutoScroll = True
        Me.pnlRightOth.BackColor = System.Drawing.Color.Transparent
        Me.pnlRightOth.Name = "pnlRightOth"
        Me.pnlRightOth.TabIndex = 9
        '
        'pnlAllInputSin
        '
        Me.pnlAllInputSin.Controls.Add(Me.btnAllInputSin)
        Me.pnlAllInputSin.Location = New System.Drawing.Point(0, 0)
        Me.pnlAllInputSin.Size = New System.Drawing.Size(212, 80)
        Me.pnlAllInputSin.BackColor = System.Drawing.Color.White
        Me.pnlAllInputSin.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlAllInputSin.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAllInputSin.Title = "身体の記録"
        Me.pnlAllInputSin.Name = "pnlAllInputSin"
        Me.pnlAllInputSin.TabIndex = 0
        '
        'btnAllInputSin
        '
        Me.btnAllInputSin.Location = New System.Drawing.Point(14, 36)
        Me.btnAllInputSin.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputSin.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputSin.ImageName = "B_一覧表入力"
        Me.btnAllInputSin.Caption = "一覧表入力"
        Me.btnAllInputSin.Name = "btnAllInputSin"
        Me.btnAllInputSin.TabIndex = 0
        '
        'btnAllInputFur
        '
        Me.btnAllInputFur.Location = New System.Drawing.Point(13, 90)
        Me.btnAllInputFur.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputFur.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputFur.ImageName = "B_blue"
        Me.btnAllInputFur.Caption = "家庭情報の一覧入力"
        Me.btnAllInputFur.Name = "btnAllInputFur"
        Me.btnAllInputFur.TabIndex = 1
        '
        'btnExcelRWOth
        '
        Me.btnExcelRWOth.Location = New System.Drawing.Point(13, 133)
        Me.btnExcelRWOth.Size = New System.Drawing.Size(185, 33)
        Me.btnExcelRWOth.BackColor = System.Drawing.Color.Transparent
        Me.btnExcelRWOth.ImageName = "B_blue"
        Me.btnExcelRWOth.Caption = "Excel 読込・書出"
        Me.btnExcelRWOth.Name = "btnExcelRWOth"
        Me.btnExcelRWOth.TabIndex = 2
        '
        'pnlRightDtk
        '
        Me.pnlRightDtk.Controls.Add(Me.btnExcelRWDtk)
        Me.pnlRightDtk.Controls.Add(Me.btnMimamoriDtk)
        Me.pnlRightDtk.Controls.Add(Me.ComHimaSubPanel6)
        Me.pnlRightDtk.Controls.Add(Me.ComHimaSubPanel5)
        Me.pnlRightDtk.Controls.Add(Me.btnBunreiDtkAll)
        Me.pnlRightDtk.Controls.Add(Me.btnBunreiDtkSel)
        Me.pnlRightDtk.Controls.Add(Me.btnBunreiDtk)
        Me.pnlRightDtk.Controls.Add(Me.btnDotokuAyumi)
        Me.pnlRightDtk.Controls.Add(Me.btnAllInputDtk)
        Me.pnlRightDtk.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightDtk.Size = New System.Drawing.Size(212, 568)
        Me.pnlRightDtk.AutoScroll = True
        Me.pnlRightDtk.BackColor = System.Drawing.Color.Transparent
        Me.pnlRightDtk.Name = "pnlRightDtk"
        Me.pnlRightDtk.TabIndex = 10
        '
        'btnAllInputDtk
        '
        Me.btnAllInputDtk.Location = New System.Drawing.Point(13, 0)
        Me.btnAllInputDtk.Size = New System.Drawing.Size(185, 33)
        Me.btnAllInputDtk.BackColor = System.Drawing.Color.Transparent
        Me.btnAllInputDtk.ImageName = "B_一覧表入力"
        Me.btnAllInputDtk.Caption = "一覧表入力"
        Me.btnAllInputDtk.Name = "btnAllInputDtk"
        Me.btnAllInputDtk.TabIndex = 0
        '
        'btnDotokuAyumi
        '
        Me.btnDotokuAyumi.Location = New System.Drawing.Point(13, 43)
        Me.btnDotokuAyumi.Size = New System.Drawing.Size(185, 33)
        Me.btnDotokuAyumi.BackColor = System.Drawing.Color.Transparent
        Me.btnDotokuAyumi.ImageName = "B_blue"
        Me.btnDotokuAyumi.Caption = "成長の記録（道徳）"
        Me.btnDotokuAyumi.Name = "btnDotokuAyumi"
        Me.btnDotokuAyumi.TabIndex = 1
        '
        'btnBunreiDtk
        '
        Me.btnBunreiDtk.Location = New System.Drawing.Point(13, 86)
        Me.btnBunreiDtk.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiDtk.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiDtk.ImageName = "文例集を開く"
        Me.btnBunreiDtk.Caption = "文例集を開く"
        Me.btnBunreiDtk.Name = "btnBunreiDtk"
        Me.btnBunreiDtk.TabIndex = 2
        '
        'btnBunreiDtkSel
        '
        Me.btnBunreiDtkSel.Location = New System.Drawing.Point(13, 129)
        Me.btnBunreiDtkSel.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiDtkSel.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiDtkSel.ImageName = "文例集へ登録_選択"
        Me.btnBunreiDtkSel.Caption = "文例集へ登録（選択）"
        Me.btnBunreiDtkSel.Name = "btnBunreiDtkSel"
        Me.btnBunreiDtkSel.TabIndex = 3
        '
        'btnBunreiDtkAll
        '
        Me.btnBunreiDtkAll.Location = New System.Drawing.Point(13, 172)
        Me.btnBunreiDtkAll.Size = New System.Drawing.Size(185, 33)
        Me.btnBunreiDtkAll.BackColor = System.Drawing.Color.Transparent
        Me.btnBunreiDtkAll.ImageName = "文例集へ登録_全文"
        Me.btnBunreiDtkAll.Caption = "文例集へ登録（全文）"
        Me.btnBunreiDtkAll.Name = "btnBunreiDtkAll"
        Me.btnBunreiDtkAll.TabIndex = 4
        '
        'ComHimaSubPanel5
        '
        Me.ComHimaSubPanel5.Controls.Add(Me.chkImagePreviewDtk)
        Me.ComHimaSubPanel5.Location = New System.Drawing.Point(0, 215)
        Me.ComHimaSubPanel5.Size = New System.Drawing.Size(212, 65)
        Me.ComHimaSubPanel5.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel5.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel5.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel5.Title = "リアルプレビュー"
        Me.ComHimaSubPanel5.Name = "ComHimaSubPanel5"
        Me.ComHimaSubPanel5.TabIndex = 5
        '
        'chkImagePreviewDtk
        '
        Me.chkImagePreviewDtk.Location = New System.Drawing.Point(20, 36)
        Me.chkImagePreviewDtk.AutoSize = True
        Me.chkImagePreviewDtk.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkImagePreviewDtk.Text = "ＯＮ"
        Me.chkImagePreviewDtk.UseVisualStyleBackColor = True
        Me.chkImagePreviewDtk.Name = "chkImagePreviewDtk"
        Me.chkImagePreviewDtk.TabIndex = 0
        '
        'ComHimaSubPanel6
        '
        Me.ComHimaSubPanel6.Controls.Add(Me.chkFontControlDtk)
        Me.ComHimaSubPanel6.Location = New System.Drawing.Point(0, 290)
        Me.ComHimaSubPanel6.Size = New System.Drawing.Size(212, 65)
        Me.ComHimaSubPanel6.BackColor = System.Drawing.Color.White
        Me.ComHimaSubPanel6.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel6.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel6.Title = "文字の縮小"
        Me.ComHimaSubPanel6.Name = "ComHimaSubPanel6"
        Me.ComHimaSubPanel6.TabIndex = 6
        '
        'chkFontControlDtk
        '
        Me.chkFontControlDtk.Location = New System.Drawing.Point(20, 36)
        Me.chkFontControlDtk.AutoSize = True
        Me.chkFontControlDtk.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.chkFontControlDtk.Text = "自動で縮小する"
        Me.chkFontControlDtk.UseVisualStyleBackColor = True
        Me.chkFontControlDtk.Name = "chkFontControlDtk"
        Me.chkFontControlDtk.TabIndex = 0
        '
        'btnMimamoriDtk
        '
        Me.btnMimamoriDtk.Location = New System.Drawing.Point(13, 365)
        Me.btnMimamoriDtk.Size = New System.Drawing.Size(185, 33)
        Me.btnMimamoriDtk.BackColor = System.Drawing.Color.Transparent
        Me.btnMimamoriDtk.ImageName = "B_みまもりノートの貼り付け"
        Me.btnMimamoriDtk.Caption = "みまもりノートの貼り付け"
        Me.btnMimamoriDtk.Name = "btnMimamoriDtk"
        Me.btnMimamoriDtk.TabIndex = 7
        '
        'btnExcelRWDtk
        '
        Me.btnExcelRWDtk.Location = New System.Drawing.Point(13, 408)
        Me.btnExcelRWDtk.Size = New System.Drawing.Size(185, 33)
        Me.btnExcelRWDtk.BackColor = System.Drawing.Color.Transparent
        Me.btnExcelRWDtk.ImageName = "B_blue"
        Me.btnExcelRWDtk.Caption = "Excel 読込・書出"
        Me.btnExcelRWDtk.Name = "btnExcelRWDtk"
        Me.btnExcelRWDtk.TabIndex = 8
        Me.ComHimaSubPanel1.ArrangeValue = 2
        Me.pnlNenkanHyoka.ArrangeValue = 2
        Me.pnlImagePreviewTok.ArrangeValue = 2
        Me.pnlFontControlTok.ArrangeValue = 2
        Me.pnlAllInputSyu.ArrangeValue = 2
        Me.pnlAllInputSbk.ArrangeValue = 2
        Me.pnlImagePreviewSyu.ArrangeValue = 2
        Me.ComHimaSubPanel4.ArrangeValue = 2
        Me.pnlImagePreviewSou.ArrangeValue = 2
        Me.pnlFontControlSou.ArrangeValue = 2
        Me.ComHimaSubPanel2.ArrangeValue = 2
        Me.pnlImagePreviewGai.ArrangeValue = 2
        Me.pnlFontControlGai.ArrangeValue = 2
        Me.pnlImagePreviewSkn.ArrangeValue = 2
        Me.pnlFontControlSkn.ArrangeValue = 2
        Me.pnlAllInputGks.ArrangeValue = 2
        Me.pnlImagePreviewGks.ArrangeValue = 2
        Me.pnlFontControlGks.ArrangeValue = 2
        Me.pnlImagePreviewKou.ArrangeValue = 2
        Me.pnlAllInputTks.ArrangeValue = 2
        Me.pnlAllInputKou.ArrangeValue = 2
        Me.ComHimaSubPanel3.ArrangeValue = 2
        Me.pnlAllInputYobS.ArrangeValue = 2
        Me.pnlAllInputYobL.ArrangeValue = 2
        Me.pnlImagePreviewYob.ArrangeValue = 2
        Me.pnlFontControlYob.ArrangeValue = 2
        Me.pnlAllInputSin.ArrangeValue = 2
        Me.ComHimaSubPanel5.ArrangeValue = 2
        Me.ComHimaSubPanel6.ArrangeValue = 2
        Me.pnlRightGak.ArrangeValue = 10
        Me.pnlRightGak.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRightSei.ArrangeValue = 10
        Me.pnlRightSei.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRightTok.ArrangeValue = 10
        Me.pnlRightTok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRightSyu.ArrangeValue = 10
        Me.pnlRightSyu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRightSou.ArrangeValue = 10
        Me.pnlRightSou.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRightGai.ArrangeValue = 10
        Me.pnlRightGai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRightSkn.ArrangeValue = 10
        Me.pnlRightSkn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRightKou.ArrangeValue = 10
        Me.pnlRightKou.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRightYob.ArrangeValue = 10
        Me.pnlRightYob.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRightOth.ArrangeValue = 10
        Me.pnlRightOth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRightDtk.ArrangeValue = 10
        Me.pnlRightDtk.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'F_AyumiSeikatsu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.Basic
        Me.MaximizeBox = False
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.通知表の作成
        Me.Name = "F_AyumiSeikatsu"
        Me.Tag = ""
        Me.Title = "通知表の作成"
        Me.UNDOREDO使用 = True
        Me.UNDOREDO児童リスト = Me.lstJido
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.学期
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.教科コンボ
        Me.ComHimaSubPanel6.ResumeLayout(False)
        Me.ComHimaSubPanel6.PerformLayout()
        Me.ComHimaSubPanel5.ResumeLayout(False)
        Me.ComHimaSubPanel5.PerformLayout()
        Me.pnlRightDtk.ResumeLayout(False)
        Me.pnlRightDtk.PerformLayout()
        Me.pnlAllInputSin.ResumeLayout(False)
        Me.pnlAllInputSin.PerformLayout()
        Me.pnlRightOth.ResumeLayout(False)
        Me.pnlRightOth.PerformLayout()
        Me.pnlFontControlYob.ResumeLayout(False)
        Me.pnlFontControlYob.PerformLayout()
        Me.pnlImagePreviewYob.ResumeLayout(False)
        Me.pnlImagePreviewYob.PerformLayout()
        Me.pnlAllInputYobL.ResumeLayout(False)
        Me.pnlAllInputYobL.PerformLayout()
        Me.pnlAllInputYobS.ResumeLayout(False)
        Me.pnlAllInputYobS.PerformLayout()
        Me.pnlRightYob.ResumeLayout(False)
        Me.pnlRightYob.PerformLayout()
        Me.pnlAllInputKou.ResumeLayout(False)
        Me.pnlAllInputKou.PerformLayout()
        Me.pnlAllInputTks.ResumeLayout(False)
        Me.pnlAllInputTks.PerformLayout()
        Me.pnlImagePreviewKou.ResumeLayout(False)
        Me.pnlImagePreviewKou.PerformLayout()
        Me.pnlKouFontControl.ResumeLayout(False)
        Me.pnlKouFontControl.PerformLayout()
        Me.pnlRightKou.ResumeLayout(False)
        Me.pnlRightKou.PerformLayout()
        Me.pnlFontControlGks.ResumeLayout(False)
        Me.pnlFontControlGks.PerformLayout()
        Me.pnlImagePreviewGks.ResumeLayout(False)
        Me.pnlImagePreviewGks.PerformLayout()
        Me.pnlAllInputGks.ResumeLayout(False)
        Me.pnlAllInputGks.PerformLayout()
        Me.pnlFontControlSkn.ResumeLayout(False)
        Me.pnlFontControlSkn.PerformLayout()
        Me.pnlImagePreviewSkn.ResumeLayout(False)
        Me.pnlImagePreviewSkn.PerformLayout()
        Me.pnlRightSkn.ResumeLayout(False)
        Me.pnlRightSkn.PerformLayout()
        Me.pnlFontControlGai.ResumeLayout(False)
        Me.pnlFontControlGai.PerformLayout()
        Me.pnlImagePreviewGai.ResumeLayout(False)
        Me.pnlImagePreviewGai.PerformLayout()
        Me.ComHimaSubPanel2.ResumeLayout(False)
        Me.ComHimaSubPanel2.PerformLayout()
        Me.pnlRightGai.ResumeLayout(False)
        Me.pnlRightGai.PerformLayout()
        Me.pnlFontControlSou.ResumeLayout(False)
        Me.pnlFontControlSou.PerformLayout()
        Me.pnlImagePreviewSou.ResumeLayout(False)
        Me.pnlImagePreviewSou.PerformLayout()
        Me.pnlRightSou.ResumeLayout(False)
        Me.pnlRightSou.PerformLayout()
        Me.ComHimaSubPanel4.ResumeLayout(False)
        Me.ComHimaSubPanel4.PerformLayout()
        Me.pnlImagePreviewSyu.ResumeLayout(False)
        Me.pnlImagePreviewSyu.PerformLayout()
        Me.pnlAllInputSbk.ResumeLayout(False)
        Me.pnlAllInputSbk.PerformLayout()
        Me.pnlAllInputSyu.ResumeLayout(False)
        Me.pnlAllInputSyu.PerformLayout()
        Me.pnlRightSyu.ResumeLayout(False)
        Me.pnlRightSyu.PerformLayout()
        Me.pnlFontControlTok.ResumeLayout(False)
        Me.pnlFontControlTok.PerformLayout()
        Me.pnlImagePreviewTok.ResumeLayout(False)
        Me.pnlImagePreviewTok.PerformLayout()
        Me.pnlRightTok.ResumeLayout(False)
        Me.pnlRightTok.PerformLayout()
        Me.pnlRightSei.ResumeLayout(False)
        Me.pnlRightSei.PerformLayout()
        Me.pnlNenkanHyoka.ResumeLayout(False)
        Me.pnlNenkanHyoka.PerformLayout()
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.pnlRightGak.ResumeLayout(False)
        Me.pnlRightGak.PerformLayout()
        Me.tpgDtk.ResumeLayout(False)
        Me.tpgDtk.PerformLayout()
        Me.pnlFurigana.ResumeLayout(False)
        Me.pnlFurigana.PerformLayout()
        Me.tpgOth.ResumeLayout(False)
        Me.tpgOth.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.tpgYob.ResumeLayout(False)
        Me.tpgYob.PerformLayout()
        CType(Me.FpSpreadKou_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadKou, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgKou.ResumeLayout(False)
        Me.tpgKou.PerformLayout()
        Me.tpgSkn.ResumeLayout(False)
        Me.tpgSkn.PerformLayout()
        Me.tpgGai.ResumeLayout(False)
        Me.tpgGai.PerformLayout()
        Me.tpgSou.ResumeLayout(False)
        Me.tpgSou.PerformLayout()
        CType(Me.FpSpreadSyuM_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSyuM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSyuG_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSyuG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgSyu.ResumeLayout(False)
        Me.tpgSyu.PerformLayout()
        Me.tpgTok.ResumeLayout(False)
        Me.tpgTok.PerformLayout()
        Me.pnlDankaiSei2.ResumeLayout(False)
        Me.pnlDankaiSei2.PerformLayout()
        CType(Me.FpSpreadSei_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadSei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgSei.ResumeLayout(False)
        Me.tpgSei.PerformLayout()
        Me.pnlDankaiGak2.ResumeLayout(False)
        Me.pnlDankaiGak2.PerformLayout()
        CType(Me.FpSpreadHyo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadHyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadGak_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadGak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgGak.ResumeLayout(False)
        Me.tpgGak.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControl1.PerformLayout()
        Me.pnlFill.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
