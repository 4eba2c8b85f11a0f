' Rebuilds the settings grid from stored test data for the current subject and term selection,
' then sets up the batch-evaluation checkboxes, panels and labels. ProcSearchEx takes one of two
' paths. In new mode it walks master tests (FX_TEST, then FX_PAGE, FX_TANGEN and FX_KANTEN)
' matching the maker, term system, type and textbook in the combos. Otherwise it walks the
' teacher's saved units and viewpoints (TC_TANGEN, TC_KANTEN), first selecting the combos when
' every adopted test agrees. Both paths write rows downward from ROW_Title2 + 1 with the counter
' r, and the rows left over are padded as spare rows. The per-term test codes, the P/V flags and
' _PreSearchMode are form fields set on the way; later they decide which checkboxes, panels,
' buttons and context menu are active.
Option Explicit On

Imports ComDB.DBGlobal
Imports ComShare.GL.clsGlobal
Imports ComShare.clsUtil
Imports ComShare.MS
Imports ComShare.CS.InputCharTypeExtend
Imports ComShare.CS.clsCst
Imports ComTangen
Imports ComTeacher


Partial Public Class F_Setteikyo
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Fills the grid for the given mode. In new mode it returns at once, leaving the grid
    ''' untouched, only when no textbook is selected and the grid is still in its initialized state.
    ''' Any other call resets the per-term state and checkboxes and rebuilds every row. Each
    ''' completed run sets _MsgFlg to True.
    ''' </summary>
    Private Sub ProcSearchEx(ByVal SeachMode As 検索モード)

        If SeachMode = 検索モード.新規 Then
            ' Both conditions are needed for the early exit. With an empty textbook code but a
            ' grid filled by an earlier search, the method goes on, so the old contents are
            ' cleared and rebuilt.
            If String.IsNullOrEmpty(cmbJunkyoCd.SelectedValue) _
            AndAlso _PreSearchMode = 前回検索状況.初期化 _
            Then
                Exit Sub
            End If
        End If

        ' The state starts at the initialized value. It moves to 未登録 only when new mode reads at
        ' least one test, and to 登録済 at the end of the saved-data path. An empty new-mode search
        ' therefore leaves the move buttons hidden and the context menu off.
        _PreSearchMode = 前回検索状況.初期化

        ' Test code per term 1 to 3, filled while records are read. Whether each one is empty
        ' decides later whether a term header row is made for that term and whether spare rows get
        ' term "0".
        _TestCd1 = String.Empty
        _TestCd2 = String.Empty
        _TestCd3 = String.Empty

        ' True when the test read for that term has PTestFlg equal to 1. These flags and the V
        ' flags below control the visibility and enabled state of the checkboxes at the end.
        _PTestFlg1 = False
        _PTestFlg2 = False
        _PTestFlg3 = False

        _VTestFlg1 = False
        _VTestFlg2 = False
        _VTestFlg3 = False


        '-- PHanFlg
        chkPHanFlg1.Checked = False
        chkPHanFlg2.Checked = False
        chkPHanFlg3.Checked = False
        '-- VHanFlg
        chkVHanFlg1.Checked = False
        chkVHanFlg2.Checked = False
        chkVHanFlg3.Checked = False
        '-- POmomiFlg
        chkPOmomiFlg.Checked = False
        ' Weight rate boxes restart at 100. They are overwritten below only when some adoption
        ' record has a positive rate.
        txtPOmomiRitsu.Value = 100
        '-- VOmomiFlg
        chkVOmomiFlg.Checked = False
        txtVOmomiRitsu.Value = 100

        ' After the reset the sheet always has ROW_Title2 + ROW_COUNT + 1 rows, so the data rows
        ' are ROW_Title2 + 1 through ROW_Title2 + ROW_COUNT. For example, ROW_Title2 = 2 and
        ' ROW_COUNT = 50 give 53 rows, with data in rows 3 to 52.
        ResetSpread()

        FpSpread1_Sheet1.RowCount = ROW_Title2 + ROW_COUNT + 1

        ' Draws a black border of width 1 on all four sides, from the first data row at
        ' COL_HoryuFlg to the last row and last column.
        FpSpread1.CustomCellSetLineOnly(ROW_Title2 + 1, COL_HoryuFlg, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, True, True, True, True)


        ' Term selector used for both searches; -1 is compared as "all terms", otherwise the value
        ' is matched against term numbers 1 to 3.
        Dim _TGaki As Integer = GetTGaki()


        Dim rcTC_FNC As TC_FNC

        rcTC_FNC = G_TC.L_TC_FNC.FindData(ComShare.GL.clsGlobal.G_TeacherId, ComShare.GL.clsGlobal.G_Nen)

        ' When this equals 1, new mode computes the A and B values from Haiten and a rate instead
        ' of reading them. The value is also passed to every row setup helper.
        Dim rcIchi As Integer = GetIchiritsuFlg()


        '-- 該当教師のセッティング情報を取得する
        '-- 空き行生成
        '-- 一覧に登録する

        Dim wF8Front As Integer

        Dim r As Integer

        Dim wKantenCd() As String
        Dim wKantenNm() As String

        wKantenCd = Nothing
        wKantenNm = Nothing

        ' The viewpoint code and name arrays start as Nothing and are filled here. The same pair
        ' is then handed to every SetGakiRow, SetNormalRow and SetOtherRow call.
        SetKantenCombo(wKantenCd, wKantenNm)

        Dim _SettingGakisei As Integer

        ' wF8Front is the sheet row being written. r counts rows already used, starting at 1, so
        ' the first row written is ROW_Title2 + 1.
        wF8Front = -1

        r = 1

        If SeachMode = 検索モード.新規 Then

            Dim wMaker As String
            Dim wGakisei As Integer
            Dim wSyubetsu As String
            Dim wJunkyo As String

            wMaker = GetMakerCd()
            wGakisei = GetGakisei()
            wSyubetsu = GetSyubetsuCd()
            wJunkyo = GetJunkyoCd()

            ' Term of the previously read test. The value -1 means no test has been read yet, so
            ' no header row is added before the first test's units.
            _SettingGakisei = -1

            Dim CopyFlg As Boolean = False

            '-- 9年（前年度）学期制が入った

            If wMaker = "99" Then

                Dim wList As List(Of FX_TEST)

                wList = C_FX.L_FX_TEST.FindList(G_Nendo, G_Nen, _TGaki, "09", G_SubjectCd, wGakisei, wSyubetsu, wJunkyo)

                If wList.Count > 0 Then
                    If clsMsg.ShowMessage(Me, clsMsg.メッセージID.前年度項目コピー確認) = DialogResult.Yes Then
                        CopyFlg = True
                    End If
                End If
            End If

            ' Tests are taken in the order FindList returns them. The term mapped by
            ' GetGakiseiGaki decides which term fields each test updates.
            For Each rcFX As FX_TEST In C_FX.L_FX_TEST.FindList(G_Nendo, G_Nen, _TGaki, wMaker, G_SubjectCd, wGakisei, wSyubetsu, wJunkyo)

                ' A mapped term outside 1 to 3, such as 0, updates no per-term field.
                Select Case GetGakiseiGaki(rcFX.Gaki)
                    Case 1
                        _TestCd1 = rcFX.TestCd
                        _PTestFlg1 = rcFX.PTestFlg = 1
                        _VTestFlg1 = rcFX.VTestFlg = 1
                    Case 2
                        _TestCd2 = rcFX.TestCd
                        _PTestFlg2 = rcFX.PTestFlg = 1
                        _VTestFlg2 = rcFX.VTestFlg = 1
                    Case 3
                        _TestCd3 = rcFX.TestCd
                        _PTestFlg3 = rcFX.PTestFlg = 1
                        _VTestFlg3 = rcFX.VTestFlg = 1

                End Select

                ' In this path a term header row follows its term's units. For tests with terms 1,
                ' 1, 2, the third test sees 1 ≠ 2 and inserts the term-1 header before its own
                ' units, and the term-2 header is added after the loop. Term 0 never gets a
                ' header.
                If _SettingGakisei <> 0 AndAlso _SettingGakisei <> -1 AndAlso _SettingGakisei <> GetGakiseiGaki(rcFX.Gaki) Then

                    '-- 学期が変わったら学期を表す行を追加

                    wF8Front = ROW_Title2 + r

                    SetGakiRow(wF8Front, _SettingGakisei, rcIchi, wKantenCd, wKantenNm)

                    With FpSpread1_Sheet1

                        ' A header row gets the term's short name from the school's term system,
                        ' the term number as text, and GakiRowFlg "1". GakiRowFlg is what tells
                        ' header rows apart from unit rows.
                        .Cells(wF8Front, COL_GakiDisp).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, _SettingGakisei).NmGakiOmit1
                        .Cells(wF8Front, COL_Gaki).Value = _SettingGakisei.ToString()
                        .Cells(wF8Front, COL_JisakuFlg).Value = String.Empty
                        .Cells(wF8Front, COL_CopyFlg).Value = "0"   '-- 後でTRUEにする
                        .Cells(wF8Front, COL_AddFlg).Value = "0"    '-- 後でTRUEにする
                        .Cells(wF8Front, COL_GakiRowFlg).Value = "1" '-- 学期行ならTRUE
                    End With
                    r += 1

                End If

                ' Each page of the test is resolved to its unit. A page whose unit lookup gives an
                ' empty TangenCd is skipped and uses no row.
                For Each rcFXP As FX_PAGE In C_FX.L_FX_PAGE.FindList(G_Nendo, rcFX.TestCd)

                    Dim rcFXT As FX_TANGEN = C_FX.L_FX_TANGEN.FindData(G_Nendo, rcFXP.TangenCd)

                    If Not String.IsNullOrEmpty(rcFXT.TangenCd) Then

                        wF8Front = ROW_Title2 + r

                        SetNormalRow(wF8Front, GetGakiseiGaki(rcFX.Gaki), rcFXT.JisakuFlg.ToString(), rcFXT.TangenKbn.ToString(), rcIchi, wKantenCd, wKantenNm)

                        With FpSpread1_Sheet1

                            ' Hold is preset True when the mapped term is 0 or the unit kind is
                            ' "8" or "7", and False otherwise.
                            .Cells(wF8Front, COL_HoryuFlg).Value = If(GetGakiseiGaki(rcFX.Gaki) = 0 OrElse rcFXT.TangenKbn = "8" OrElse rcFXT.TangenKbn = "7", True, False)    '-- 後でTrueにする
                            .Cells(wF8Front, COL_GakiDisp).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, GetGakiseiGaki(rcFX.Gaki)).NmGakiOmit1
                            .Cells(wF8Front, COL_TangenNm).Value = rcFXT.TangenNm
                            .Cells(wF8Front, COL_TangenNm).Tag = rcFXT.TaidoFlg

                            .Cells(wF8Front, COL_Gaki).Value = GetGakiseiGaki(rcFX.Gaki).ToString()
                            ' New mode always starts the unit weight at 100. The saved-data path
                            ' reads the stored rate instead.
                            .Cells(wF8Front, COL_OmomiRitsu).Value = "100"     '-- 初期値
                            .Cells(wF8Front, COL_TangenCd).Value = rcFXT.TangenCd
                            .Cells(wF8Front, COL_TangenKbn).Value = rcFXT.TangenKbn
                            .Cells(wF8Front, COL_JisakuFlg).Value = rcFXT.JisakuFlg
                            .Cells(wF8Front, COL_Nerai).Value = rcFXT.Nerai
                            .Cells(wF8Front, COL_CopyFlg).Value = "0"  '-- 後でTRUEにする
                            .Cells(wF8Front, COL_AddFlg).Value = "0"  '-- 追加（コピー）行かを判断する
                            .Cells(wF8Front, COL_GakiRowFlg).Value = "0"  '-- 学期行ならTRUE

                        End With

                        ' f8 is the 1-based viewpoint slot within the row. It advances only for
                        ' valid viewpoints, so the filled slots stay contiguous from slot 1.
                        ' wTangenCd is the unit whose viewpoints are read and may be replaced
                        ' below.
                        Dim f8 As Integer = 1
                        Dim wTangenCd As String = rcFXT.TangenCd

                        ' For an 11-character test code, the copy source code is "09" followed by
                        ' characters 3 to 11 (Substring(2, 9)), because "0" & 9 concatenates to
                        ' "09". For example, "99ABCDEFGHI" becomes "09ABCDEFGHI". The first page
                        ' whose unit has the same name supplies the viewpoint unit. With no match,
                        ' the unit's own code is kept. The row still shows the current unit's name
                        ' and code.
                        If CopyFlg = True AndAlso rcFX.TestCd.Length = 11 Then
                            For Each rcFXP_Bunkatsu As FX_PAGE In C_FX.L_FX_PAGE.FindList(G_Nendo, "0" & 9 & rcFX.TestCd.Substring(2, 9))


                                Dim rcFXT_Bunkatsu As FX_TANGEN = C_FX.L_FX_TANGEN.FindData(G_Nendo, rcFXP_Bunkatsu.TangenCd)
                                If rcFXT.TangenNm = rcFXT_Bunkatsu.TangenNm Then
                                    wTangenCd = rcFXP_Bunkatsu.TangenCd
                                    Exit For
                                End If
                            Next
                        End If

                        ' Viewpoints rejected by KantenYuko are skipped without using a slot.
                        For Each rcFX_Kanten As FX_KANTEN In C_FX.L_FX_KANTEN.FindList(G_Nendo, wTangenCd)
                            If KantenYuko(rcFX_Kanten.KantenCd) Then

                                Dim wC0 As Integer
                                Dim wC1 As Integer
                                Dim wC2 As Integer
                                Dim wC3 As Integer
                                Dim wC4 As Integer

                                ' Slot f8 has a code column at COL_OmomiRitsu + f8 and a block of
                                ' POS_HyokaB + 1 columns after COL_TangenNm, with POS_* giving
                                ' offsets inside the block. For example, with COL_TangenNm = 5,
                                ' POS_KantenNm = 0, POS_Haiten = 1, POS_HyokaA = 2 and POS_HyokaB
                                ' = 3, slot 2 uses columns 10, 11, 12 and 13.
                                wC0 = COL_OmomiRitsu + f8
                                wC1 = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_KantenNm + 1
                                wC2 = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_Haiten + 1
                                wC3 = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_HyokaA + 1
                                wC4 = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_HyokaB + 1

                                ' For self-made units the code column stays empty and the
                                ' viewpoint code goes into the name column. For other units the
                                ' code goes into the code column and the name is looked up from
                                ' the subject's viewpoint master.
                                If rcFXT.JisakuFlg = 1 Then
                                    FpSpread1_Sheet1.Cells(wF8Front, wC0).Value = String.Empty
                                    FpSpread1_Sheet1.Cells(wF8Front, wC1).Value = rcFX_Kanten.KantenCd.ToString()
                                Else
                                    FpSpread1_Sheet1.Cells(wF8Front, wC0).Value = rcFX_Kanten.KantenCd.ToString()
                                    FpSpread1_Sheet1.Cells(wF8Front, wC1).Value = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, rcFX_Kanten.KantenCd).KantenNm
                                End If

                                FpSpread1_Sheet1.Cells(wF8Front, wC2).Value = gfncEmptyCnvInt(rcFX_Kanten.Haiten)

                                ' A and B are Haiten × rate ÷ 100, passed through ToHalfAdjust
                                ' with 0 digits and then converted with CInt. For example, Haiten
                                ' 25 with an A rate of 80 gives 20. The rates depend on the mapped
                                ' term and the viewpoint code.
                                If rcIchi = 1 Then
                                    FpSpread1_Sheet1.Cells(wF8Front, wC3).Value = gfncEmptyCnvInt(CInt(ToHalfAdjust(rcFX_Kanten.Haiten * GetRitsuA(GetGakiseiGaki(rcFX.Gaki), rcFX_Kanten.KantenCd) / 100, 0)))
                                    FpSpread1_Sheet1.Cells(wF8Front, wC4).Value = gfncEmptyCnvInt(CInt(ToHalfAdjust(rcFX_Kanten.Haiten * GetRitsuB(GetGakiseiGaki(rcFX.Gaki), rcFX_Kanten.KantenCd) / 100, 0)))
                                Else
                                    FpSpread1_Sheet1.Cells(wF8Front, wC3).Value = gfncEmptyCnvInt(rcFX_Kanten.HyokaA)
                                    FpSpread1_Sheet1.Cells(wF8Front, wC4).Value = gfncEmptyCnvInt(rcFX_Kanten.HyokaB)
                                End If

                                f8 += 1

                            End If

                        Next

                        r += 1

                    End If

                Next

                ' The remembered term is used by the next test's header check. Reading any test
                ' marks the grid as 未登録, which later enables the move buttons and the context
                ' menu.
                _SettingGakisei = GetGakiseiGaki(rcFX.Gaki)

                _PreSearchMode = 前回検索状況.未登録

            Next

            ' Adds the header row for the last term read. It is skipped when no test was read (-1)
            ' or the last term was 0.
            If _SettingGakisei <> 0 AndAlso _SettingGakisei <> -1 Then

                wF8Front = ROW_Title2 + r

                SetGakiRow(wF8Front, _SettingGakisei, rcIchi, wKantenCd, wKantenNm)

                With FpSpread1_Sheet1

                    .Cells(wF8Front, COL_GakiDisp).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, _SettingGakisei).NmGakiOmit1
                    .Cells(wF8Front, COL_Gaki).Value = _SettingGakisei.ToString()
                    .Cells(wF8Front, COL_JisakuFlg).Value = String.Empty
                    .Cells(wF8Front, COL_CopyFlg).Value = "0"   '-- 後でTRUEにする
                    .Cells(wF8Front, COL_AddFlg).Value = "0"    '-- 後でTRUEにする
                    .Cells(wF8Front, COL_GakiRowFlg).Value = "1" '-- 学期行ならTRUE

                End With

                r += 1

            End If

        Else

            '------------------------------------------------------------
            '追加した処理
            '------------------------------------------------------------
            Dim OkFlg As Boolean = True
            ' Collects the values for auto-selecting the combos. Each default is seeded by the
            ' first adopted test, with empty or -1 meaning not yet seeded. OkFlg stays True only
            ' if every later test matches all four values. With no qualifying test, OkFlg stays
            ' True and the combos receive empty values and "-1".
            Dim DefoltMakerCd As String = String.Empty
            Dim DefoltGakisei As Integer = -1
            Dim DefoltSyubetsu As String = String.Empty
            Dim DefoltJunkyou As String = String.Empty

            '-- 初期コンボデータが1つであればデータを設定

            For Each rcTC_SAIYO In C_TCN.L_TC_SAIYO.FindList(_TGaki, G_SubjectCd)
                ' Deleted adoptions and adoptions without a test code are ignored, both for the
                ' defaults and for the per-term fields.
                If rcTC_SAIYO.DelFlg = 1 Then
                    Continue For
                End If

                If String.IsNullOrEmpty(rcTC_SAIYO.TestCd) Then
                    Continue For
                End If

                Dim rr As FX_TEST

                rr = C_FX.L_FX_TEST.FindData(G_Nendo, rcTC_SAIYO.TestCd)

                '作成者
                If String.IsNullOrEmpty(DefoltMakerCd) OrElse _
                    DefoltMakerCd = rr.MakerCd Then
                    If String.IsNullOrEmpty(DefoltMakerCd) Then
                        DefoltMakerCd = rr.MakerCd
                    End If
                Else
                    OkFlg = False
                End If

                '学期制
                If DefoltGakisei = -1 OrElse
                    DefoltGakisei = rr.Gakisei Then
                    If DefoltGakisei = -1 Then
                        DefoltGakisei = rr.Gakisei
                    End If
                Else
                    OkFlg = False
                End If

                '種別
                If String.IsNullOrEmpty(DefoltSyubetsu) OrElse
                    DefoltSyubetsu = rr.SyubetsuCd Then
                    If String.IsNullOrEmpty(DefoltSyubetsu) Then
                        DefoltSyubetsu = rr.SyubetsuCd
                    End If
                Else
                    OkFlg = False
                End If

                '準拠種別
                If String.IsNullOrEmpty(DefoltJunkyou) OrElse
                    DefoltJunkyou = rr.JunkyoCd Then
                    If String.IsNullOrEmpty(DefoltJunkyou) Then
                        DefoltJunkyou = rr.JunkyoCd
                    End If
                Else
                    OkFlg = False
                End If

                ' The per-term test codes and flags taken from the adopted tests decide below
                ' whether header rows are created for those terms.
                Select Case GetGakiseiGaki(rr.Gaki)
                    Case 1
                        _TestCd1 = rr.TestCd
                        _PTestFlg1 = rr.PTestFlg = 1
                        _VTestFlg1 = rr.VTestFlg = 1

                    Case 2
                        _TestCd2 = rr.TestCd
                        _PTestFlg2 = rr.PTestFlg = 1
                        _VTestFlg2 = rr.VTestFlg = 1

                    Case 3
                        _TestCd3 = rr.TestCd
                        _PTestFlg3 = rr.PTestFlg = 1
                        _VTestFlg3 = rr.VTestFlg = 1

                End Select


            Next


            ' The combos are set in cascade order. Each SelectedValue is assigned before
            ' CreateComboBox rebuilds the next combo, so the chain runs maker, term system, test,
            ' textbook. Changing the order would assign a value to a combo not yet rebuilt for the
            ' previous choice. cmbTestCd receives the type code.
            If OkFlg = True Then
                cmbMakerCd.SelectedValue = DefoltMakerCd
                CreateComboBox(コンボセット.学期制)

                cmbGakisei.SelectedValue = DefoltGakisei.ToString()
                CreateComboBox(コンボセット.テスト)

                cmbTestCd.SelectedValue = DefoltSyubetsu
                CreateComboBox(コンボセット.教科書)

                cmbJunkyoCd.SelectedValue = DefoltJunkyou

                ' The textbook value actually selected, which may differ from DefoltJunkyou if
                ' that value is not in the list, is kept in _JunkyoCd.
                _JunkyoCd = cmbJunkyoCd.SelectedValue


            End If

            '------------------------------------------------------------
            '------------------------------------------------------------


            Dim _SetFlg1 As Boolean
            ' Records whether the header row for term 1, 2 or 3 has already been placed, so each
            ' term gets at most one.
            Dim _SetFlg2 As Boolean
            Dim _SetFlg3 As Boolean

            _SetFlg1 = False
            _SetFlg2 = False
            _SetFlg3 = False

            ' The arguments -1 and True are passed to FindList as shown. Units are handled in the
            ' order returned.
            For Each rcTC_TANGEN As TC_TANGEN In C_TCN.L_TC_TANGEN.FindList(_TGaki, G_SubjectCd, -1, True)

                ' Deleted units are skipped without using a row.
                If rcTC_TANGEN.DelFlg = 1 Then Continue For

                ' The term-N header goes just before the first unit whose mapped term is greater
                ' than N or is 0. It also requires GetGakiseiGaki(N) = N, a matching term selector
                ' and a test code for N. For example, with units of terms 1, 1, 2, 0, _TGaki = -1
                ' and all codes set, the term-1 header goes before the term-2 unit, and the term-2
                ' and term-3 headers go before the term-0 unit.
                If _SetFlg1 = False AndAlso GetGakiseiGaki(1) = 1 Then  '-- 1gakiは空き行なし

                    If _TGaki = -1 OrElse _TGaki = 1 Then  '-- 1学期設定で2学期データはパス
                        If 1 < GetGakiseiGaki(rcTC_TANGEN.Gaki) OrElse GetGakiseiGaki(rcTC_TANGEN.Gaki) = 0 Then  '-- 1学期設定で2学期データはパス
                            If Not String.IsNullOrEmpty(_TestCd1) Then   '-- TestCdのないデータは空き行を作らない
                                wF8Front = ROW_Title2 + r

                                SetGakiRow(wF8Front, 1, rcIchi, wKantenCd, wKantenNm)

                                FpSpread1_Sheet1.Cells(wF8Front, COL_GakiDisp).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, 1).NmGakiOmit1
                                FpSpread1_Sheet1.Cells(wF8Front, COL_Gaki).Value = "1"
                                FpSpread1_Sheet1.Cells(wF8Front, COL_JisakuFlg).Value = String.Empty
                                FpSpread1_Sheet1.Cells(wF8Front, COL_CopyFlg).Value = "0"   '-- 後でTRUEにする
                                FpSpread1_Sheet1.Cells(wF8Front, COL_AddFlg).Value = "0"    '-- 後でTRUEにする
                                FpSpread1_Sheet1.Cells(wF8Front, COL_GakiRowFlg).Value = "1" '-- 学期行ならTRUE

                                r += 1
                                _SetFlg1 = True
                            End If
                        End If
                    End If
                End If

                If _SetFlg2 = False AndAlso GetGakiseiGaki(2) = 2 Then  '-- 2gakiは空き行なし

                    If _TGaki = -1 OrElse _TGaki = 2 Then  '-- 2学期設定で1学期データはパス
                        If 2 < GetGakiseiGaki(rcTC_TANGEN.Gaki) OrElse GetGakiseiGaki(rcTC_TANGEN.Gaki) = 0 Then  '-- 2学期設定で3学期データはパス
                            If Not String.IsNullOrEmpty(_TestCd2) Then   '-- TestCdのないデータは空き行を作らない
                                wF8Front = ROW_Title2 + r

                                SetGakiRow(wF8Front, 2, rcIchi, wKantenCd, wKantenNm)

                                FpSpread1_Sheet1.Cells(wF8Front, COL_GakiDisp).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, 2).NmGakiOmit1
                                FpSpread1_Sheet1.Cells(wF8Front, COL_Gaki).Value = "2"
                                FpSpread1_Sheet1.Cells(wF8Front, COL_JisakuFlg).Value = String.Empty
                                FpSpread1_Sheet1.Cells(wF8Front, COL_CopyFlg).Value = "0"   '-- 後でTRUEにする
                                FpSpread1_Sheet1.Cells(wF8Front, COL_AddFlg).Value = "0"    '-- 後でTRUEにする
                                FpSpread1_Sheet1.Cells(wF8Front, COL_GakiRowFlg).Value = "1" '-- 学期行ならTRUE

                                r += 1
                                _SetFlg2 = True
                            End If
                        End If
                    End If
                End If

                If _SetFlg3 = False AndAlso GetGakiseiGaki(3) = 3 Then  '-- 3gakiは空き行なし

                    If _TGaki = -1 OrElse _TGaki = 3 Then  '-- 3学期設定で1・2学期データはパス
                        If 3 < GetGakiseiGaki(rcTC_TANGEN.Gaki) OrElse GetGakiseiGaki(rcTC_TANGEN.Gaki) = 0 Then  '-- 3学期設定で1・2学期データはパス
                            If Not String.IsNullOrEmpty(_TestCd3) Then   '-- TestCdのないデータは空き行を作らない
                                wF8Front = ROW_Title2 + r

                                SetGakiRow(wF8Front, 3, rcIchi, wKantenCd, wKantenNm)

                                FpSpread1_Sheet1.Cells(wF8Front, COL_GakiDisp).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, 3).NmGakiOmit1
                                FpSpread1_Sheet1.Cells(wF8Front, COL_Gaki).Value = "3"
                                FpSpread1_Sheet1.Cells(wF8Front, COL_JisakuFlg).Value = String.Empty
                                FpSpread1_Sheet1.Cells(wF8Front, COL_CopyFlg).Value = "0"   '-- 後でTRUEにする
                                FpSpread1_Sheet1.Cells(wF8Front, COL_AddFlg).Value = "0"    '-- 後でTRUEにする
                                FpSpread1_Sheet1.Cells(wF8Front, COL_GakiRowFlg).Value = "1" '-- 学期行ならTRUE

                                r += 1
                                _SetFlg3 = True
                            End If
                        End If
                    End If
                End If

                '-- ノーマル行なら
                wF8Front = ROW_Title2 + r

                ' Every non-deleted saved unit gets a row, even if it has no viewpoints. Header
                ' rows for this unit's position have already been written above.
                SetNormalRow(wF8Front, GetGakiseiGaki(rcTC_TANGEN.Gaki), rcTC_TANGEN.JisakuFlg.ToString(), rcTC_TANGEN.TangenKbn.ToString(), rcIchi, wKantenCd, wKantenNm)

                ' Hold is forced True for mapped term 0. Otherwise it follows the stored HoryuFlg,
                ' where 1 means True.
                If GetGakiseiGaki(rcTC_TANGEN.Gaki) = 0 Then
                    FpSpread1_Sheet1.Cells(wF8Front, COL_HoryuFlg).Value = True
                Else
                    FpSpread1_Sheet1.Cells(wF8Front, COL_HoryuFlg).Value = If(rcTC_TANGEN.HoryuFlg = 1, True, False)
                End If
                FpSpread1_Sheet1.Cells(wF8Front, COL_GakiDisp).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, GetGakiseiGaki(rcTC_TANGEN.Gaki)).NmGakiOmit1
                FpSpread1_Sheet1.Cells(wF8Front, COL_TangenNm).Value = rcTC_TANGEN.TangenNm
                FpSpread1_Sheet1.Cells(wF8Front, COL_TangenNm).Tag = rcTC_TANGEN.TaidoFlg

                FpSpread1_Sheet1.Cells(wF8Front, COL_Gaki).Value = GetGakiseiGaki(rcTC_TANGEN.Gaki).ToString()
                ' The weight comes from the stored OmomiRitsu, unlike the fixed 100 used in new
                ' mode.
                FpSpread1_Sheet1.Cells(wF8Front, COL_OmomiRitsu).Value = gfncEmptyCnvInt(rcTC_TANGEN.OmomiRitsu)
                FpSpread1_Sheet1.Cells(wF8Front, COL_TangenCd).Value = rcTC_TANGEN.TangenCd
                FpSpread1_Sheet1.Cells(wF8Front, COL_TangenKbn).Value = rcTC_TANGEN.TangenKbn
                FpSpread1_Sheet1.Cells(wF8Front, COL_JisakuFlg).Value = rcTC_TANGEN.JisakuFlg
                FpSpread1_Sheet1.Cells(wF8Front, COL_Nerai).Value = rcTC_TANGEN.Nerai
                FpSpread1_Sheet1.Cells(wF8Front, COL_CopyFlg).Value = "0"  '-- 後でTRUEにする
                ' Self-made units are marked with AddFlg "1" here. New mode always writes "0".
                If rcTC_TANGEN.JisakuFlg = 1 Then
                    FpSpread1_Sheet1.Cells(wF8Front, COL_AddFlg).Value = "1"  '-- 追加（コピー）行かを判断する
                Else
                    FpSpread1_Sheet1.Cells(wF8Front, COL_AddFlg).Value = "0"  '-- 追加（コピー）行かを判断する
                End If
                FpSpread1_Sheet1.Cells(wF8Front, COL_GakiRowFlg).Value = "0"  '-- 学期行ならTRUE

                Dim f8 As Integer = 1

                ' Viewpoints are fetched with the unit's raw Gaki, not the mapped term. Stored A
                ' and B values are used as they are, even when rcIchi is 1. Deleted or invalid
                ' viewpoints use no slot.
                For Each rcTC_KANTEN As TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(rcTC_TANGEN.Gaki, G_SubjectCd, rcTC_TANGEN.TangenCd)
                    If rcTC_KANTEN.DelFlg <> 1 Then
                        If KantenYuko(rcTC_KANTEN.KantenCd) Then
                            Dim wC0 As Integer
                            Dim wC1 As Integer
                            Dim wC2 As Integer
                            Dim wC3 As Integer
                            Dim wC4 As Integer

                            wC0 = COL_OmomiRitsu + f8
                            wC1 = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_KantenNm + 1
                            wC2 = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_Haiten + 1
                            wC3 = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_HyokaA + 1
                            wC4 = COL_TangenNm + (f8 - 1) * (POS_HyokaB + 1) + POS_HyokaB + 1

                            If rcTC_TANGEN.JisakuFlg = 1 Then
                                FpSpread1_Sheet1.Cells(wF8Front, wC0).Value = String.Empty
                                FpSpread1_Sheet1.Cells(wF8Front, wC1).Value = rcTC_KANTEN.KantenCd.ToString()
                            Else
                                FpSpread1_Sheet1.Cells(wF8Front, wC0).Value = rcTC_KANTEN.KantenCd.ToString()
                                FpSpread1_Sheet1.Cells(wF8Front, wC1).Value = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, rcTC_KANTEN.KantenCd).KantenNm
                            End If

                            FpSpread1_Sheet1.Cells(wF8Front, wC2).Value = gfncEmptyCnvInt(rcTC_KANTEN.Haiten)
                            FpSpread1_Sheet1.Cells(wF8Front, wC3).Value = gfncEmptyCnvInt(rcTC_KANTEN.HyokaA)
                            FpSpread1_Sheet1.Cells(wF8Front, wC4).Value = gfncEmptyCnvInt(rcTC_KANTEN.HyokaB)

                            f8 += 1

                        End If
                    End If
                Next

                r += 1

            Next

            ' Headers for terms that had no later or term-0 unit are appended after the units.
            ' Unlike in the loop, no unit term is checked here.
            If _SetFlg1 = False AndAlso GetGakiseiGaki(1) = 1 Then
                If _TGaki = -1 OrElse _TGaki = 1 Then  '-- 1学期設定で2学期データはパス
                    If Not String.IsNullOrEmpty(_TestCd1) Then   '-- TestCdのないデータは空き行を作らない
                        wF8Front = ROW_Title2 + r

                        SetGakiRow(wF8Front, 1, rcIchi, wKantenCd, wKantenNm)

                        FpSpread1_Sheet1.Cells(wF8Front, COL_GakiDisp).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, 1).NmGakiOmit1
                        FpSpread1_Sheet1.Cells(wF8Front, COL_Gaki).Value = "1"
                        FpSpread1_Sheet1.Cells(wF8Front, COL_JisakuFlg).Value = String.Empty
                        FpSpread1_Sheet1.Cells(wF8Front, COL_CopyFlg).Value = "0"   '-- 後でTRUEにする
                        FpSpread1_Sheet1.Cells(wF8Front, COL_AddFlg).Value = "0"    '-- 後でTRUEにする
                        FpSpread1_Sheet1.Cells(wF8Front, COL_GakiRowFlg).Value = "1" '-- 学期行ならTRUE

                        r += 1
                        _SetFlg1 = True
                    End If
                End If
            End If

            If _SetFlg2 = False AndAlso GetGakiseiGaki(2) = 2 Then
                If _TGaki = -1 OrElse _TGaki = 2 Then
                    If Not String.IsNullOrEmpty(_TestCd2) Then   '-- TestCdのないデータは空き行を作らない
                        wF8Front = ROW_Title2 + r

                        SetGakiRow(wF8Front, 2, rcIchi, wKantenCd, wKantenNm)

                        FpSpread1_Sheet1.Cells(wF8Front, COL_GakiDisp).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, 2).NmGakiOmit1
                        FpSpread1_Sheet1.Cells(wF8Front, COL_Gaki).Value = "2"
                        FpSpread1_Sheet1.Cells(wF8Front, COL_JisakuFlg).Value = String.Empty
                        FpSpread1_Sheet1.Cells(wF8Front, COL_CopyFlg).Value = "0"   '-- 後でTRUEにする
                        FpSpread1_Sheet1.Cells(wF8Front, COL_AddFlg).Value = "0"    '-- 後でTRUEにする
                        FpSpread1_Sheet1.Cells(wF8Front, COL_GakiRowFlg).Value = "1" '-- 学期行ならTRUE

                        r += 1
                        _SetFlg2 = True
                    End If
                End If
            End If

            If _SetFlg3 = False AndAlso GetGakiseiGaki(3) = 3 Then
                If _TGaki = -1 OrElse _TGaki = 3 Then
                    If Not String.IsNullOrEmpty(_TestCd3) Then   '-- TestCdのないデータは空き行を作らない
                        wF8Front = ROW_Title2 + r

                        SetGakiRow(wF8Front, 3, rcIchi, wKantenCd, wKantenNm)

                        FpSpread1_Sheet1.Cells(wF8Front, COL_GakiDisp).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, 3).NmGakiOmit1
                        FpSpread1_Sheet1.Cells(wF8Front, COL_Gaki).Value = "3"
                        FpSpread1_Sheet1.Cells(wF8Front, COL_JisakuFlg).Value = String.Empty
                        FpSpread1_Sheet1.Cells(wF8Front, COL_CopyFlg).Value = "0"   '-- 後でTRUEにする
                        FpSpread1_Sheet1.Cells(wF8Front, COL_AddFlg).Value = "0"    '-- 後でTRUEにする
                        FpSpread1_Sheet1.Cells(wF8Front, COL_GakiRowFlg).Value = "1" '-- 学期行ならTRUE

                        r += 1
                        _SetFlg3 = True
                    End If
                End If
            End If

            ' The saved-data path always ends as 登録済, even when no unit was read.
            _PreSearchMode = 前回検索状況.登録済

        End If

        ' Every remaining row becomes a spare row. If any term has a test code, each spare row
        ' gets Hold True, term "0" and self-made "1"; otherwise those cells are left empty. When
        ' the data rows are used up, the loop runs zero times.
        For _spr As Integer = ROW_Title2 + r To FpSpread1_Sheet1.RowCount - 1

            SetOtherRow(_spr, 0, rcIchi, wKantenCd, wKantenNm)

            If Not String.IsNullOrEmpty(_TestCd1) OrElse Not String.IsNullOrEmpty(_TestCd2) OrElse Not String.IsNullOrEmpty(_TestCd3) Then
                FpSpread1_Sheet1.Cells(_spr, COL_HoryuFlg).Value = True
                FpSpread1_Sheet1.Cells(_spr, COL_Gaki).Value = "0"
                FpSpread1_Sheet1.Cells(_spr, COL_JisakuFlg).Value = "1"
            Else
                FpSpread1_Sheet1.Cells(_spr, COL_HoryuFlg).Value = String.Empty
                FpSpread1_Sheet1.Cells(_spr, COL_Gaki).Value = String.Empty
                FpSpread1_Sheet1.Cells(_spr, COL_JisakuFlg).Value = String.Empty
            End If

            FpSpread1_Sheet1.Cells(_spr, COL_CopyFlg).Value = "0"   '-- 後でTRUEにする
            FpSpread1_Sheet1.Cells(_spr, COL_AddFlg).Value = "0"    '-- 後でTRUEにする
            FpSpread1_Sheet1.Cells(_spr, COL_GakiRowFlg).Value = "0" '-- 学期行ならTRUE
        Next

        '---------------
        '-- P
        '---------------
        Dim ChkCount As Integer = 0
        Dim Ritsu As Integer = -1

        ' Adoption records for all terms (-1) set the per-term P and V checkboxes from the record
        ' that FindData returns for the same term. ChkCount becomes 1 if any record has POmomiFlg
        ' 1. Ritsu keeps the last positive rate, so rates of 80, 0 and 90 in that order show 90.
        ' Records whose term is outside 1 to 3 still count for the flag and the rate.
        For Each rcTC_SAIYO As TC_SAIYO In C_TCN.L_TC_SAIYO.FindList(-1, G_SubjectCd)
            Select Case rcTC_SAIYO.Gaki
                Case 1
                    chkPHanFlg1.Checked = (C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).PHanFlg = 1)
                    chkVHanFlg1.Checked = (C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).VHanFlg = 1)
                Case 2
                    chkPHanFlg2.Checked = (C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).PHanFlg = 1)
                    chkVHanFlg2.Checked = (C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).VHanFlg = 1)
                Case 3
                    chkPHanFlg3.Checked = (C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).PHanFlg = 1)
                    chkVHanFlg3.Checked = (C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).VHanFlg = 1)

            End Select

            If C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).POmomiFlg = 1 Then ChkCount = 1
            If C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).POmomiRitsu > 0 Then Ritsu = C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).POmomiRitsu

        Next

        chkPOmomiFlg.Checked = (ChkCount = 1)

        If Not Ritsu = -1 Then
            txtPOmomiRitsu.Value = Ritsu
        End If

        '---------------
        '-- V
        '---------------
        ChkCount = 0
        Ritsu = -1

        ' Same walk for the V weight. ChkCount and Ritsu are reset first so the P results do not
        ' carry over. The per-term checkboxes are assigned again from the same records.
        For Each rcTC_SAIYO As TC_SAIYO In C_TCN.L_TC_SAIYO.FindList(-1, G_SubjectCd)
            Select Case rcTC_SAIYO.Gaki
                Case 1
                    chkPHanFlg1.Checked = (C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).PHanFlg = 1)
                    chkVHanFlg1.Checked = (C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).VHanFlg = 1)
                Case 2
                    chkPHanFlg2.Checked = (C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).PHanFlg = 1)
                    chkVHanFlg2.Checked = (C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).VHanFlg = 1)
                Case 3
                    chkPHanFlg3.Checked = (C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).PHanFlg = 1)
                    chkVHanFlg3.Checked = (C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).VHanFlg = 1)
            End Select

            If C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).VOmomiFlg = 1 Then ChkCount = 1
            If C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).VOmomiRitsu > 0 Then Ritsu = C_TCN.L_TC_SAIYO.FindData(rcTC_SAIYO.Gaki, G_SubjectCd).VOmomiRitsu

        Next

        chkVOmomiFlg.Checked = (ChkCount = 1)

        If Not Ritsu = -1 Then
            txtVOmomiRitsu.Value = Ritsu
        End If


        '-- 画面の配置設定
        pnlPTestFlg1.Visible = If(_PTestFlg1, True, If(_PTestFlg2, True, If(_PTestFlg3, True, If(G_SubjectCd = ToID(教科コード.国語) OrElse (G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3), If(_VTestFlg1, True, If(_VTestFlg2, True, _VTestFlg3)), False))))
        pnlPTestFlg2.Visible = If(_PTestFlg1, True, If(_PTestFlg2, True, If(_PTestFlg3, True, If(G_SubjectCd = ToID(教科コード.国語) OrElse (G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3), If(_VTestFlg1, True, If(_VTestFlg2, True, _VTestFlg3)), False))))

        ' A term's P checkbox is enabled only when that term's test has the P flag. A V checkbox
        ' also needs the subject to be 教科コード.国語, or 教科コード.数学 with G_Nen of 3 or more.
        chkPHanFlg1.Enabled = _PTestFlg1
        chkPHanFlg2.Enabled = _PTestFlg2
        chkPHanFlg3.Enabled = _PTestFlg3

        chkVHanFlg1.Enabled = If(G_SubjectCd = ToID(教科コード.国語) AndAlso _VTestFlg1, True, If(G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3 AndAlso _VTestFlg1, True, False))
        chkVHanFlg2.Enabled = If(G_SubjectCd = ToID(教科コード.国語) AndAlso _VTestFlg2, True, If(G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3 AndAlso _VTestFlg2, True, False))
        chkVHanFlg3.Enabled = If(G_SubjectCd = ToID(教科コード.国語) AndAlso _VTestFlg3, True, If(G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3 AndAlso _VTestFlg3, True, False))

        lblPHan.Visible = If(_PTestFlg1, True, If(_PTestFlg2, True, _PTestFlg3))
        chkPHanFlg1.Visible = If(_PTestFlg1, True, If(_PTestFlg2, True, _PTestFlg3))
        chkPHanFlg2.Visible = If(_PTestFlg1, True, If(_PTestFlg2, True, _PTestFlg3))

        ' The term-3 checkboxes are shown only when the school's term system, compared as text
        ' through ToID, equals 学期制.Ｗ制.
        chkPHanFlg3.Visible = If(_PTestFlg1, True, If(_PTestFlg2, True, _PTestFlg3)) AndAlso G_TC.D_TC_INFO.Gakisei.ToString() = ToID(学期制.Ｗ制)
        chkPOmomiFlg.Visible = If(_PTestFlg1, True, If(_PTestFlg2, True, _PTestFlg3))
        txtPOmomiRitsu.Visible = If(_PTestFlg1, True, If(_PTestFlg2, True, _PTestFlg3))
        lblPOmomiRitsu.Visible = If(_PTestFlg1, True, If(_PTestFlg2, True, _PTestFlg3))
        lblVHan.Visible = If(G_SubjectCd = ToID(教科コード.国語) OrElse (G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3), If(_VTestFlg1, True, If(_VTestFlg2, True, _VTestFlg3)), False)
        chkVHanFlg1.Visible = If(G_SubjectCd = ToID(教科コード.国語) OrElse (G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3), If(_VTestFlg1, True, If(_VTestFlg2, True, _VTestFlg3)), False)
        chkVHanFlg2.Visible = If(G_SubjectCd = ToID(教科コード.国語) OrElse (G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3), If(_VTestFlg1, True, If(_VTestFlg2, True, _VTestFlg3)), False)
        chkVHanFlg3.Visible = (If(G_SubjectCd = ToID(教科コード.国語) OrElse (G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3), If(_VTestFlg1, True, If(_VTestFlg2, True, _VTestFlg3)), False) AndAlso G_TC.D_TC_INFO.Gakisei.ToString() = ToID(学期制.Ｗ制))
        chkVOmomiFlg.Visible = If(G_SubjectCd = ToID(教科コード.国語) OrElse (G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3), If(_VTestFlg1, True, If(_VTestFlg2, True, _VTestFlg3)), False)
        txtVOmomiRitsu.Visible = If(G_SubjectCd = ToID(教科コード.国語) OrElse (G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3), If(_VTestFlg1, True, If(_VTestFlg2, True, _VTestFlg3)), False)
        lblVOmomiRitsu.Visible = If(G_SubjectCd = ToID(教科コード.国語) OrElse (G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3), If(_VTestFlg1, True, If(_VTestFlg2, True, _VTestFlg3)), False)

        ' The label texts depend on the subject and on which test flags are set. When no branch
        ' matches, for example 教科コード.数学 below grade 3 with no P flag, the labels keep their
        ' earlier text.
        Select Case G_SubjectCd
            Case ToID(教科コード.国語)

                If _PTestFlg1 OrElse _PTestFlg2 OrElse _PTestFlg3 OrElse _VTestFlg1 OrElse _VTestFlg2 OrElse _VTestFlg3 Then

                    If (_PTestFlg1 OrElse _PTestFlg2 OrElse _PTestFlg3) AndAlso (_VTestFlg1 OrElse _VTestFlg2 OrElse _VTestFlg3) Then
                        lblPHanFlg.Text = PVTestHanFlg国
                    ElseIf _VTestFlg1 OrElse _VTestFlg2 OrElse _VTestFlg3 Then
                        lblPHanFlg.Text = VTestHanFlg国
                    Else
                        lblPHanFlg.Text = PTestHanFlg
                    End If

                    chkPOmomiFlg.Text = POmomiFlgText
                    chkVOmomiFlg.Text = "深めよう"
                    lblPHan.Text = "ﾌﾟﾚﾃｽﾄ"
                    lblVHan.Text = "深めよう"
                    pnlPTestFlg1.Title = "評価利用の一括設定"
                End If

            Case ToID(教科コード.数学)

                If (_PTestFlg1 OrElse _PTestFlg2 OrElse _PTestFlg3) AndAlso (G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3) AndAlso (_VTestFlg1 OrElse _VTestFlg2 OrElse _VTestFlg3) Then
                    lblPHanFlg.Text = PVTestHanFlg算
                    chkPOmomiFlg.Text = POmomiFlgText
                    chkVOmomiFlg.Text = VOmomiFlgText
                    lblPHan.Text = "ﾌﾟﾚﾃｽﾄ"
                    lblVHan.Text = "ﾁｬﾚﾝｼﾞ"
                    pnlPTestFlg1.Title = "評価利用の一括設定"

                ElseIf (G_SubjectCd = ToID(教科コード.数学) AndAlso G_Nen >= 3) AndAlso (_VTestFlg1 OrElse _VTestFlg2 OrElse _VTestFlg3) Then
                    lblPHanFlg.Text = VTestHanFlg算
                    chkPOmomiFlg.Text = String.Empty
                    chkVOmomiFlg.Text = VOmomiFlgText
                    lblPHan.Text = String.Empty
                    lblVHan.Text = "ﾁｬﾚﾝｼﾞ"
                    pnlPTestFlg1.Title = "評価利用の一括設定"

                ElseIf _PTestFlg1 OrElse _PTestFlg2 OrElse _PTestFlg3 Then
                    lblPHanFlg.Text = PTestHanFlg
                    chkPOmomiFlg.Text = POmomiFlgText
                    chkVOmomiFlg.Text = String.Empty
                    lblPHan.Text = "ﾌﾟﾚﾃｽﾄ"
                    lblVHan.Text = String.Empty
                    pnlPTestFlg1.Title = "評価利用の一括設定"
                End If

            Case Else

                If _PTestFlg1 OrElse _PTestFlg2 OrElse _PTestFlg3 Then
                    lblPHanFlg.Text = CTestHanFlg
                    chkPOmomiFlg.Text = COmomiFlgText
                    chkVOmomiFlg.Text = String.Empty
                    lblPHan.Text = "ﾁｪｯｸﾌﾟﾘﾝﾄ"
                    lblVHan.Text = String.Empty
                End If

        End Select

        ' Called after the weight checkboxes and rates have their final loaded values.
        ControlPOmomiFlg(False)
        ControlVOmomiFlg(False)

        ' The row move buttons appear only after a search has filled the grid, that is 未登録 or 登録済,
        ' and stay hidden in the initialized state.
        btnUp.Visible = If(_PreSearchMode = 前回検索状況.未登録 OrElse _PreSearchMode = 前回検索状況.登録済, True, False)
        btnDown.Visible = If(_PreSearchMode = 前回検索状況.未登録 OrElse _PreSearchMode = 前回検索状況.登録済, True, False)
        btnOrderBack.Visible = If(_PreSearchMode = 前回検索状況.未登録 OrElse _PreSearchMode = 前回検索状況.登録済, True, False)

        ' Saves background colors only after every header, unit and spare row has been formatted,
        ' so the saved colors include that formatting.
        FpSpread1.CustomSaveBackColorAll()

        ' The context menu is attached and the grid focused only for a filled grid. The active
        ' cell moves to the first data row at the Hold column in both cases.
        If _PreSearchMode = 前回検索状況.未登録 OrElse _PreSearchMode = 前回検索状況.登録済 Then
            FpSpread1.ContextMenuStrip = ContextMenuStrip1
            FpSpread1_Sheet1.SetActiveCell(ROW_Title2 + 1, COL_HoryuFlg)
            FpSpread1.Focus()
        Else
            FpSpread1_Sheet1.SetActiveCell(ROW_Title2 + 1, COL_HoryuFlg)
            FpSpread1.ContextMenuStrip = Nothing
        End If

        _MsgFlg = True

    End Sub

End Class
