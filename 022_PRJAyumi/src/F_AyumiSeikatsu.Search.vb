' Fills this form's controls from stored rows for the record in _JidoId, as the ProcSearch
' override of the base form. It reads the base row and the teacher settings for G_TeacherId and
' G_Nen. It then walks each term returned by L_SY_GAKI.FindList, fetching that term's JD_INFO and
' JD_AYUMI_JIDO rows into controls whose names end in the term number. Sub-searches, character
' limits and enabling run only in the pass for the active term G_Gaki. Most filling happens only
' when G_TeacherKbn is 先生. Tab, font and preview settings are applied after the loop.
Imports ComControl.ComSubForm
Imports ComControl
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.GL.clsGlobal
Imports DB = ComDB.DBGlobal
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlCommon
Imports PRJ_TsutiSakusei.mdlExcelModule
Imports PRJ_TsutiSakusei.mdlSeikatsuFunc
Imports PRJ_TsutiSakusei.dicDEFINE
Imports PRJ_TsutiSakusei.mdlGlobals
Imports FarPoint.Win.Spread
Imports GrapeCity.ActiveReports
Imports PRJ_Preview.WordProcessorPreview
Imports PRJ_TsutiSakusei
Imports PRJ_Preview

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' 検索
    ''' </summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)
        ' There is no Catch, so an exception from any lookup or control search goes on to the
        ' caller, and Finally still resets _LoadFlag.
        Try
            ' _LoadFlag stays True from here until Finally, so any code that reads it during this
            ' method sees the form as loading.
            _LoadFlag = True

            ' The base row is read once and reused inside the loop for name, guardian and birth
            ' date fields, so those values do not change from term to term.
            Dim JD_BASE As ComClass.JD_BASE = C_CL.L_JD_BASE.FindData(_JidoId)
            ' _TenFlg is True only when TenFlg equals 1; every ControlEnabled call below passes
            ' Not _TenFlg, so a value of 1 disables those inputs.
            _TenFlg = (JD_BASE.TenFlg = 1)

            ' ControlGaki runs before any data is written, ahead of the term loop.
            ControlGaki()

            ' Each font-control flag maps to its check box by equality with 1, so 0, 2 or any
            ' other value leaves the box unchecked.
            Dim TC_FNC As ComTeacher.TC_FNC = DB.G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)
            ' Only the 先生 class gets its font-control boxes set here; for other classes they keep
            ' their current state.
            If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分.先生) Then
                chkFontControlTok.Checked = (TC_FNC.TokFontControl = 1)
                chkFontControlSou.Checked = (TC_FNC.SouFontControl = 1)
                chkFontControlGai.Checked = (TC_FNC.GaiFontControl = 1)
                chkFontControlSkn.Checked = (TC_FNC.SknFontControl = 1)
                chkFontControlTks.Checked = (TC_FNC.TksFontControl = 1)
                chkFontControlKou.Checked = (TC_FNC.KouFontControl = 1)
                chkFontControlGks.Checked = (TC_FNC.GksFontControl = 1)
                chkFontControlSyu.Checked = (TC_FNC.SyuFontControl = 1)
                chkFontControlDtk.Checked = (TC_FNC.DtkFontControl = 1)
                chkFontControlTkh.Checked = (TC_FNC.TkhFontControl = 1)
            End If

            ' The evaluation note and the key hints below are built only for the 先生 class.
            If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分.先生) Then
                '欄データ出力
                If G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(G_Gaki).HyokaSetsumeiUmu Then
                    ' When HyokaSetsumeiUmu is False the label is cleared, so text from an earlier
                    ' display of the form does not stay on screen.
                    lblHyokaSetsumeiSei.Text = G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(G_Gaki).HyokaSetsumei
                Else
                    lblHyokaSetsumeiSei.Text = String.Empty
                End If

                ' strSeiInput1 to strSeiInput3 hold one hint per key. strSeiInput gathers every
                ' non-empty symbol into one bracketed list. Levels are read in the order 3, 2, 1,
                ' which matches the Z, X and C keys.
                Dim strSeiInput As String
                Dim strSeiInput1 As String = String.Empty
                Dim strSeiInput2 As String = String.Empty
                Dim strSeiInput3 As String = String.Empty

                strSeiInput = String.Empty
                ' A level whose symbol is empty adds nothing to either string, so its key label
                ' stays blank.
                If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 3)) Then
                    strSeiInput1 = "「" & GetSeikatsuHyokaKigo(G_Gaki, 3) & "」→Zキー"
                    ' The first symbol added opens the bracket and later ones are joined with "/".
                    ' For symbols A (level 3), B (level 2) and C (level 1) this gives "「A", then
                    ' "「A/B", then "「A/B/C".
                    If Not String.IsNullOrEmpty(strSeiInput) Then strSeiInput = strSeiInput & "/" Else strSeiInput = strSeiInput & "「"
                    strSeiInput = strSeiInput & GetSeikatsuHyokaKigo(G_Gaki, 3)
                End If
                ' If level 3 is empty but level 2 is B, strSeiInput is still empty here, so B
                ' opens the bracket as "「B".
                If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 2)) Then
                    strSeiInput2 = "「" & GetSeikatsuHyokaKigo(G_Gaki, 2) & "」→Xキー"
                    If Not String.IsNullOrEmpty(strSeiInput) Then strSeiInput = strSeiInput & "/" Else strSeiInput = strSeiInput & "「"
                    strSeiInput = strSeiInput & GetSeikatsuHyokaKigo(G_Gaki, 2)
                End If
                ' GetSeikatsuHyokaKigo is called twice per level, once for the test and once per
                ' use, so it must return the same value for the same arguments.
                If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 1)) Then
                    strSeiInput3 = "「" & GetSeikatsuHyokaKigo(G_Gaki, 1) & "」→Cキー"
                    If Not String.IsNullOrEmpty(strSeiInput) Then strSeiInput = strSeiInput & "/" Else strSeiInput = strSeiInput & "「"
                    strSeiInput = strSeiInput & GetSeikatsuHyokaKigo(G_Gaki, 1)
                End If
                ' The closing bracket and click hint are added only when at least one symbol was
                ' found. With A, B and C the result is "「A/B/C」→クリックで切替"; with none the label is
                ' cleared.
                If Not String.IsNullOrEmpty(strSeiInput) Then strSeiInput = strSeiInput & "」→クリックで切替"

                lblSeiInput1.Text = strSeiInput1
                lblSeiInput2.Text = strSeiInput2
                lblSeiInput3.Text = strSeiInput3

                lblSeiInput.Text = strSeiInput
            End If

            ' The spare-field settings are fetched once, outside the loop, and are used only in
            ' the active term's pass.
            Dim TC_AYUMI_YOBI As ComTeacher.TC_AYUMI_YOBI = C_TCN.L_TC_AYUMI_YOBI.FindData()

            ' Each term comes from FindList for the current Gakisei. Its Gaki value is appended to
            ' control-name prefixes to reach that term's set of controls.
            For Each SY_GAKI As TaldeLix.SY_GAKI In DB.G_SY.L_SY_GAKI.FindList(DB.G_TC.D_TC_INFO.Gakisei)

                'データ検索
                Dim JD_INFO As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(SY_GAKI.Gaki, _JidoId)
                ' The two lookups take their keys in opposite order: JD_INFO takes term then id,
                ' and JD_AYUMI_JIDO takes id then term.
                Dim JD_AYUMI_JIDO As ComClass.JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(_JidoId, SY_GAKI.Gaki)

                ' GakSearch and HyoSearch run for every teacher class, but only once, in the
                ' active term's pass.
                If SY_GAKI.Gaki = G_Gaki Then
                    GakSearch()
                    HyoSearch()
                End If

                ' Everything else in the loop body applies only to the 先生 class; for other classes
                ' the fetched rows go unused.
                If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分.先生) Then
                    '表示条件
                    If SY_GAKI.Gaki = G_Gaki Then
                        SeiSearch()
                    End If

                    ' Controls.Find searches all child controls by name, and (0) takes the first
                    ' match. If a term has no control with that name, indexing throws, and the
                    ' load stops with the exception passed on to the caller.
                    DB.G_TC.SetGkatsuCombo(CType(Me.Controls.Find("cmbGkatsu" & SY_GAKI.Gaki.ToString(), True)(0), ComClassicComboBox2), JD_INFO.Gkatsu)
                    ' Text is assigned after the combo is filled by SetGkatsuCombo, so the stored
                    ' value is applied to the populated list. The same order is kept for the other
                    ' three combos.
                    Me.Controls.Find("cmbGkatsu" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_INFO.Gkatsu
                    DB.G_TC.SetJkatsuCombo(CType(Me.Controls.Find("cmbJkatsu" & SY_GAKI.Gaki.ToString(), True)(0), ComClassicComboBox2), JD_INFO.Jkatsu)
                    Me.Controls.Find("cmbJkatsu" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_INFO.Jkatsu
                    DB.G_TC.SetCkatsuCombo(CType(Me.Controls.Find("cmbCkatsu" & SY_GAKI.Gaki.ToString(), True)(0), ComClassicComboBox2), JD_INFO.Ckatsu)
                    Me.Controls.Find("cmbCkatsu" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_INFO.Ckatsu
                    DB.G_TC.SetGyojiCombo(CType(Me.Controls.Find("cmbGyoji" & SY_GAKI.Gaki.ToString(), True)(0), ComClassicComboBox2), JD_INFO.Gyoji)
                    Me.Controls.Find("cmbGyoji" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_INFO.Gyoji


                    ' These four memo boxes are filled for every term, not only the active one.
                    Me.Controls.Find("txtGkatsuM" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_INFO.GkatsuM
                    Me.Controls.Find("txtJkatsuM" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_INFO.JkatsuM
                    Me.Controls.Find("txtCkatsuM" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_INFO.CkatsuM
                    Me.Controls.Find("txtGyojiM" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_INFO.GyojiM

                    ' Each memo box gets a new ContextMenuStrip with no items on every load. This
                    ' replaces whatever menu the box had before.
                    Me.Controls.Find("txtGkatsuM" & SY_GAKI.Gaki.ToString(), True)(0).ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip
                    Me.Controls.Find("txtJkatsuM" & SY_GAKI.Gaki.ToString(), True)(0).ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip
                    Me.Controls.Find("txtCkatsuM" & SY_GAKI.Gaki.ToString(), True)(0).ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip
                    Me.Controls.Find("txtGyojiM" & SY_GAKI.Gaki.ToString(), True)(0).ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip

                    'データセット処理
                    Me.Controls.Find("txtTSyoken" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_INFO.TSyoken
                    ' Character limits are applied only to the active term's box; boxes for other
                    ' terms receive text without ControlMojiSu.
                    If SY_GAKI.Gaki = G_Gaki Then ControlMojiSu(DirectCast(Me.Controls.Find("txtTSyoken" & SY_GAKI.Gaki.ToString(), True)(0), ComEdit))

                    '出席
                    If SY_GAKI.Gaki = G_Gaki Then
                        ' The attendance input mode falls back to 記号入力 when Syuseki is empty, or
                        ' when gfncEmptyCnvInt turns it into an empty string.
                        If String.IsNullOrEmpty(DB.G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen).Syuseki) OrElse _
                           String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(DB.G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen).Syuseki)) Then
                            _Syuseki = InputCharTypeExtend.ToID(出欠の記録入力方法.記号入力)
                        Else
                            ' L_TC_FNC.FindData is called again here rather than reusing TC_FNC
                            ' from the top, so its result is expected to be the same.
                            _Syuseki = DB.G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen).Syuseki
                        End If
                        ' _Syuseki is assigned just before ControlSyuseki and SyuSearch, so both
                        ' run after the input mode for this load has been chosen.
                        ControlSyuseki()
                        SyuSearch()
                    End If

                    ' The note box is filled for every term, with no limit or enabling applied.
                    Me.Controls.Find("txtBiko" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_INFO.Biko

                    '総合的な学習　学習活動
                    Me.Controls.Find("txtSougou" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_AYUMI_JIDO.Sougou
                    ' The viewpoint and evaluation boxes receive text only. Of this group, only
                    ' txtSougou gets a character limit below.
                    Me.Controls.Find("txtSKanten" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_AYUMI_JIDO.SKanten
                    Me.Controls.Find("txtSHyouka" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_AYUMI_JIDO.SHyouka
                    ' Only the activity box of the active term gets a limit.
                    If SY_GAKI.Gaki = G_Gaki Then ControlMojiSu(DirectCast(Me.Controls.Find("txtSougou" & SY_GAKI.Gaki.ToString(), True)(0), ComEdit))

                    '外国語
                    If Reason = ComHimaFormB.画面表示理由.データ表示の場合 Then
                        ' The radio choice is made only when the form is shown for data display,
                        ' so on other reasons the user's current choice is kept. Because this sits
                        ' inside the loop, it runs once per term with the same result.
                        Select Case G_Page(G_Nen).SEIKATSU.Gaikokugo.KantenType
                            Case EnumKantenType.小５英語, EnumKantenType.小５小６英語
                                CType(rdbGaiInput1, ComRadioButton).Checked = True
                            ' A KantenType not listed in either Case leaves both radio buttons
                            ' unchanged.
                            Case EnumKantenType.小５小６英語以外の外国語
                                CType(rdbGaiInput2, ComRadioButton).Checked = True
                        End Select
                    End If
                    ' All four foreign-language boxes are filled for every term, whichever input
                    ' method is chosen.
                    Me.Controls.Find("txtLanguage" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_AYUMI_JIDO.Language
                    Me.Controls.Find("txtLKanten" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_AYUMI_JIDO.LKanten
                    Me.Controls.Find("txtLHyouka" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_AYUMI_JIDO.LHyouka
                    Me.Controls.Find("txtLSyoken" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_AYUMI_JIDO.LSyoken

                    ' The per-viewpoint labels are filled only when g_Nen is below 5.
                    If g_Nen < 5 Then
                        '外国語　観点別評価
                        Dim intLoopcnt As Integer = 0

                        ' Viewpoints come from GetKantenRyoiki in the order it returns them.
                        ' intLoopcnt numbers them from 0 to build label names.
                        For Each DvSY_KANTEN As TaldeLix.SY_KANTEN In _
                                DB.G_SY.L_SY_KANTEN.GetKantenRyoiki(InputCharTypeExtend.ToID(教科コード.外国語), False)

                            ' The label name joins the viewpoint index and the term. For example,
                            ' the second viewpoint in term 2 goes to lblLHojo1_2. The value is the
                            ' Hyoka field of GetHyokaValue for this term and record, passing 14 as
                            ' its third argument.
                            Me.Controls.Find("lblLHojo" & intLoopcnt.ToString() & "_" & SY_GAKI.Gaki.ToString(), True)(0).Text = _
                                C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(SY_GAKI.Gaki, _JidoId, 14, DvSY_KANTEN.KantenCd).Hyoka
                            ' The counter advances even if the value is empty, so each viewpoint
                            ' keeps its own label position.
                            intLoopcnt += 1

                        Next

                    End If

                    '選択された入力方法に応じて文字数を制御する。
                    If SY_GAKI.Gaki = G_Gaki Then
                        ' Select Case True picks the first radio button that is checked. If
                        ' neither is checked, no limit is applied to either foreign-language box.
                        Select Case True
                            Case rdbGaiInput1.Checked
                                ControlMojiSu(DirectCast(Me.Controls.Find("txtLanguage" & SY_GAKI.Gaki.ToString(), True)(0), ComEdit))
                            Case rdbGaiInput2.Checked
                                ControlMojiSu(DirectCast(Me.Controls.Find("txtLSyoken" & SY_GAKI.Gaki.ToString(), True)(0), ComEdit))
                        End Select

                    End If

                    '所見
                    Me.Controls.Find("txtSyoken" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_AYUMI_JIDO.Syoken
                    ' The remarks box is filled for every term, but only the active term's box is
                    ' limited.
                    If SY_GAKI.Gaki = G_Gaki Then ControlMojiSu(DirectCast(Me.Controls.Find("txtSyoken" & SY_GAKI.Gaki.ToString(), True)(0), ComEdit))

                    '道徳の所見
                    Me.Controls.Find("txtDotoku" & SY_GAKI.Gaki.ToString(), True)(0).Text = JD_AYUMI_JIDO.DotokuSyoken
                    ' The moral-education remarks follow the same rule: text for every term, limit
                    ' for the active one.
                    If SY_GAKI.Gaki = G_Gaki Then ControlMojiSu(DirectCast(Me.Controls.Find("txtDotoku" & SY_GAKI.Gaki.ToString(), True)(0), ComEdit))


                    ' The exchange section has a single set of controls, so it is filled from the
                    ' active term's row only.
                    If SY_GAKI.Gaki = G_Gaki Then

                        '交流
                        KouSearch()
                        ' KouSearch runs before this text is set and before the limit on the
                        ' spread's active cell below.
                        txtKoryuSyoken.Text = JD_AYUMI_JIDO.KoryuSyoken
                        ' The limit is applied at the spread's active row and column as they stand
                        ' after KouSearch.
                        ControlMojiSu(FpSpreadKou, FpSpreadKou.ActiveSheet.ActiveRowIndex, FpSpreadKou.ActiveSheet.ActiveColumnIndex)
                        ControlMojiSu(txtKoryuSyoken)

                        ' Like the other inputs, the exchange remarks box is disabled when the
                        ' base row's TenFlg is 1.
                        ControlEnabled(txtKoryuSyoken, Not _TenFlg)

                    End If

                    ' Spare check boxes 1 to 10 are checked only when gfncEmptyCnvInt gives "1"
                    ' for their flag; an empty flag leaves the box unchecked.
                    If SY_GAKI.Gaki = G_Gaki Then
                        '予備
                        'データセット処理
                        chkYobi1.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.Yobi1Flg) = "1")
                        chkYobi2.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.Yobi2Flg) = "1")
                        chkYobi3.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.Yobi3Flg) = "1")
                        chkYobi4.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.Yobi4Flg) = "1")
                        chkYobi5.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.Yobi5Flg) = "1")
                        chkYobi6.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.Yobi6Flg) = "1")
                        chkYobi7.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.Yobi7Flg) = "1")
                        chkYobi8.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.Yobi8Flg) = "1")
                        chkYobi9.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.Yobi9Flg) = "1")
                        chkYobi10.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.Yobi10Flg) = "1")

                        '予備（長文）
                        rdbYobi11.Checked = Not ((clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.YobiLong) <> "11") AndAlso (Not String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.YobiLong))))
                        ' The line above is Not (value <> "11" AndAlso value not empty), which
                        ' equals value = "11" OrElse empty. An empty YobiLong therefore selects
                        ' rdbYobi11. A value such as "21" matches none of 11 to 20 and leaves all
                        ' ten unchecked.
                        rdbYobi12.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.YobiLong) = "12")
                        rdbYobi13.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.YobiLong) = "13")
                        rdbYobi14.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.YobiLong) = "14")
                        rdbYobi15.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.YobiLong) = "15")
                        rdbYobi16.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.YobiLong) = "16")
                        rdbYobi17.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.YobiLong) = "17")
                        rdbYobi18.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.YobiLong) = "18")
                        rdbYobi19.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.YobiLong) = "19")
                        rdbYobi20.Checked = (clsUtil.gfncEmptyCnvInt(TC_AYUMI_YOBI.YobiLong) = "20")

                        ' All twenty spare text boxes take their text from the active term's row,
                        ' not from the spare-field settings.
                        txtYobi1.Text = JD_AYUMI_JIDO.Yobi1
                        txtYobi2.Text = JD_AYUMI_JIDO.Yobi2
                        txtYobi3.Text = JD_AYUMI_JIDO.Yobi3
                        txtYobi4.Text = JD_AYUMI_JIDO.Yobi4
                        txtYobi5.Text = JD_AYUMI_JIDO.Yobi5
                        txtYobi6.Text = JD_AYUMI_JIDO.Yobi6
                        txtYobi7.Text = JD_AYUMI_JIDO.Yobi7
                        txtYobi8.Text = JD_AYUMI_JIDO.Yobi8
                        txtYobi9.Text = JD_AYUMI_JIDO.Yobi9
                        txtYobi10.Text = JD_AYUMI_JIDO.Yobi10
                        txtYobi11.Text = JD_AYUMI_JIDO.Yobi11
                        txtYobi12.Text = JD_AYUMI_JIDO.Yobi12
                        txtYobi13.Text = JD_AYUMI_JIDO.Yobi13
                        txtYobi14.Text = JD_AYUMI_JIDO.Yobi14
                        txtYobi15.Text = JD_AYUMI_JIDO.Yobi15
                        txtYobi16.Text = JD_AYUMI_JIDO.Yobi16
                        txtYobi17.Text = JD_AYUMI_JIDO.Yobi17
                        txtYobi18.Text = JD_AYUMI_JIDO.Yobi18
                        txtYobi19.Text = JD_AYUMI_JIDO.Yobi19
                        txtYobi20.Text = JD_AYUMI_JIDO.Yobi20

                        ' Character limits are applied only to spare boxes 11 to 20; boxes 1 to 10
                        ' get enabling only.
                        ControlMojiSu(txtYobi11)
                        ControlMojiSu(txtYobi12)
                        ControlMojiSu(txtYobi13)
                        ControlMojiSu(txtYobi14)
                        ControlMojiSu(txtYobi15)
                        ControlMojiSu(txtYobi16)
                        ControlMojiSu(txtYobi17)
                        ControlMojiSu(txtYobi18)
                        ControlMojiSu(txtYobi19)
                        ControlMojiSu(txtYobi20)

                        ' All twenty spare boxes share one condition and are disabled together
                        ' when _TenFlg is True.
                        ControlEnabled(txtYobi1, Not _TenFlg)
                        ControlEnabled(txtYobi2, Not _TenFlg)
                        ControlEnabled(txtYobi3, Not _TenFlg)
                        ControlEnabled(txtYobi4, Not _TenFlg)
                        ControlEnabled(txtYobi5, Not _TenFlg)
                        ControlEnabled(txtYobi6, Not _TenFlg)
                        ControlEnabled(txtYobi7, Not _TenFlg)
                        ControlEnabled(txtYobi8, Not _TenFlg)
                        ControlEnabled(txtYobi9, Not _TenFlg)
                        ControlEnabled(txtYobi10, Not _TenFlg)
                        ControlEnabled(txtYobi11, Not _TenFlg)
                        ControlEnabled(txtYobi12, Not _TenFlg)
                        ControlEnabled(txtYobi13, Not _TenFlg)
                        ControlEnabled(txtYobi14, Not _TenFlg)
                        ControlEnabled(txtYobi15, Not _TenFlg)
                        ControlEnabled(txtYobi16, Not _TenFlg)
                        ControlEnabled(txtYobi17, Not _TenFlg)
                        ControlEnabled(txtYobi18, Not _TenFlg)
                        ControlEnabled(txtYobi19, Not _TenFlg)
                        ControlEnabled(txtYobi20, Not _TenFlg)

                    End If

                    ' Furigana and guardian come from the base row and are written on every term's
                    ' pass, with the same text each time.
                    txtFurigana.Text = JD_BASE.FName

                    txtHogosya.Text = JD_BASE.Hogo

                    ' The remaining personal and physical fields are written only in the active
                    ' term's pass. Birth date parts come from the base row, while enrollment date
                    ' and measurements come from that term's JD_INFO.
                    If SY_GAKI.Gaki = G_Gaki Then
                        txtGSyoken.Text = JD_AYUMI_JIDO.GSyoken
                        ' Birth year, month and day and the reading count pass through
                        ' gfncEmptyCnvInt before display, while height, weight and the other
                        ' measurements are shown as stored.
                        txtSeinen.Text = clsUtil.gfncEmptyCnvInt(JD_BASE.Seinen)
                        txtSeituki.Text = clsUtil.gfncEmptyCnvInt(JD_BASE.Seituki)
                        txtSeihi.Text = clsUtil.gfncEmptyCnvInt(JD_BASE.Seihi)
                        txtDokusho.Text = clsUtil.gfncEmptyCnvInt(JD_AYUMI_JIDO.Dokusho)

                        txtSinnen.Text = clsUtil.gfncEmptyCnvInt(JD_INFO.Sinnen)
                        txtSintuki.Text = clsUtil.gfncEmptyCnvInt(JD_INFO.Sintuki)
                        txtSinhi.Text = clsUtil.gfncEmptyCnvInt(JD_INFO.Sinhi)
                        txtHight.Text = JD_INFO.Hight
                        txtWeight.Text = JD_INFO.Weight
                        txtZako.Text = JD_INFO.Zako
                        txtEyeR.Text = JD_INFO.EyeR
                        txtEyeL.Text = JD_INFO.EyeL
                        txtEyeB.Text = JD_INFO.EyeB
                        txtEarR.Text = JD_INFO.EarR
                        txtEarL.Text = JD_INFO.EarL
                        txtEarB.Text = JD_INFO.EarB


                        ' Of this group, only txtGSyoken gets a character limit.
                        ControlMojiSu(txtGSyoken)
                        '読書は制限をかけない

                        ControlEnabled(txtGSyoken, Not _TenFlg)
                        ' Enabling covers every field written in this block, plus furigana and
                        ' guardian.
                        ControlEnabled(txtSeinen, Not _TenFlg)
                        ControlEnabled(txtSeituki, Not _TenFlg)
                        ControlEnabled(txtSeihi, Not _TenFlg)
                        ControlEnabled(txtDokusho, Not _TenFlg)


                        ControlEnabled(txtSinnen, Not _TenFlg)
                        ControlEnabled(txtSintuki, Not _TenFlg)
                        ControlEnabled(txtSinhi, Not _TenFlg)
                        ControlEnabled(txtHight, Not _TenFlg)
                        ControlEnabled(txtWeight, Not _TenFlg)
                        ControlEnabled(txtZako, Not _TenFlg)
                        ControlEnabled(txtEyeR, Not _TenFlg)
                        ControlEnabled(txtEyeL, Not _TenFlg)
                        ControlEnabled(txtEyeB, Not _TenFlg)
                        ControlEnabled(txtEarR, Not _TenFlg)
                        ControlEnabled(txtEarL, Not _TenFlg)
                        ControlEnabled(txtEarB, Not _TenFlg)
                        ControlEnabled(txtFurigana, Not _TenFlg)
                        ControlEnabled(txtHogosya, Not _TenFlg)

                    End If

                End If

            Next
            ' ControlYobiFont and ControlGai run after the loop, when all terms' spare and
            ' foreign-language boxes already hold their text.
            If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分.先生) Then
                ControlYobiFont()

                ControlGai()
            End If

            ' ControlTab runs for every teacher class, after all data is loaded.
            ControlTab()

            If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分.先生) Then

                ' Preview and font-control handling run only for the 先生 class and use the
                ' check-box states set at the top of this method.
                ControlCheckImagePreview(Me)

                ControlCheckFontControl(chkFontControlTok)
                ControlCheckFontControl(chkFontControlSou)
                ControlCheckFontControl(chkFontControlGai)
                ControlCheckFontControl(chkFontControlSkn)
                ControlCheckFontControl(chkFontControlTks)
                ControlCheckFontControl(chkFontControlKou)
                ' chkFontControlYob is passed like the others, although the top of this method
                ' sets no state for it.
                ControlCheckFontControl(chkFontControlYob)
                ControlCheckFontControl(chkFontControlGks)
                ControlCheckFontControl(chkFontControlDtk)
                ControlCheckFontControl(chkFontControlTkh)
                ControlCheckFontControl(chkFontControlSyu)
            End If

            ' Focus moves to the tab control while _LoadFlag is still True; Finally then clears
            ' the flag.
            TabControl1.Focus()
        Finally
            _LoadFlag = False
        End Try
    End Sub

End Class
