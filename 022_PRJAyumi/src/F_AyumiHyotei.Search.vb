' Rebuilds the evaluation-entry screen from stored data. It clears and re-lays out the
' spreadsheets. Then, for the current launch mode, it walks one subject list three times. The
' first pass picks a radio button, the second fills and locks the rows of FpSpreadHyo, and the
' third sets up the per-subject spreads FpSpreadSub1, FpSpreadSub2 and so on. Cell Tags carry
' state between steps: the subject-name cell holds the subject code, and each value cell holds "1"
' when editable or "0" when locked, which the loading step reads back. After the mode branch, the
' rest of the method runs for all modes: it saves background colors, resets active cells, calls
' ControlHyotei, selects a tab and focuses the checked radio button.
Imports ComDB
Imports ComTeacher
Imports ComShare
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal
Imports ComShare.CS.clsCst
Imports PRJ_TsutiSakusei

Partial Public Class F_AyumiHyotei
    Inherits ComControl.ComHimaSubFormA

#Region "列・行インデックス定数"

#End Region
    ''' <summary>
    ''' 画面を検索します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcSearch()

        ' Becomes True as soon as any eligible subject has AutoFlg = 1. It chooses between
        ' rdbHyotei1 and rdbHyotei2 in every mode, and that choice later decides where focus goes.
        Dim rdbFlg As Boolean
        ' Holds the sub spreadsheet found by name for the current subject during each mode's third
        ' pass.
        Dim spd As ComSpread.ComSpread

        'スプレッドのクリア
        ResetSpread()
        ' Header and detail layout are set right after the reset and before any mode branch writes
        ' cells from ROW_HYO_TITLE + 1 downward.
        HeaderCellSetInfo()
        DetailCellSetInfo()
        rdbFlg = False
        ' Numbers the sub spreads FpSpreadSub1, FpSpreadSub2 and so on, so the Nth spread belongs
        ' to the Nth subject walked in the third pass.
        Dim CntLine As Integer = 1
        ' Each mode uses its own source. 通知表 walks L_TC_GAKUSYU_HYOTEI filtered by Shokishi. 校務連携
        ' walks L_TC_GAKUSYU_HYOTEI_KOUMU filtered by G_Gaki. 指導要録 walks the L_SY_SUBJECT master
        ' list and reads values from L_TC_SIDO_HYOTEI. Any other mode leaves the spreads as reset.
        Select Case _ExecMode
            Case 起動モード.通知表
                ' Computed once and passed to all three FindList calls, so the three passes see
                ' the same subjects in the same order; row and spread numbering depend on that
                ' order.
                Dim Shokishi As Integer = GetSyoshikiGaki(mdlDefine.enumPage.Page_All)
                '学習評定
                Dim AyumiHyotei As TC_AYUMI_HYOTEI
                ' First pass: stops at the first subject that is shown, is evaluated, is allowed
                ' for this teacher, and has a stored AutoFlg of 1.
                For Each oKBN In C_TCN.L_TC_GAKUSYU_HYOTEI.FindList(Shokishi)
                    Dim Flag As Boolean = True

                    ' For a 専科 teacher, a subject counts only when L_TC_SENKA has a non-empty
                    ' TeacherId for G_Nen and that subject code; for other teacher kinds Flag
                    ' stays True.
                    If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(先生区分.専科) Then
                        'クラス担任の場合は、教科担当していない教科を表示しない
                        Flag = Not String.IsNullOrEmpty(DBGlobal.G_TC.L_TC_SENKA.FindData(G_Nen, oKBN.SubjectCd).TeacherId)
                    End If
                    ' Both HyojiFlg and HyouteiFlg must equal 使用; either one alone is not enough.
                    If oKBN.HyojiFlg = CS.SHIYO_FLG.使用 AndAlso oKBN.HyouteiFlg = CS.SHIYO_FLG.使用 Then
                        If Flag = True Then
                            AyumiHyotei = C_TCN.L_TC_AYUMI_HYOTEI.FindData(G_Gaki, oKBN.SubjectCd)
                            ' Only the value 1 sets rdbFlg; 0 or any other value leaves it
                            ' unchanged.
                            If AyumiHyotei.AutoFlg = 1 Then
                                rdbFlg = True
                                Exit For
                            End If
                        End If
                    End If
                Next
                ' Example: with three subjects where only the second has AutoFlg 1, the loop exits
                ' on the second and rdbHyotei2 is checked; with no such subject, rdbHyotei1 is
                ' checked.
                If rdbFlg = False Then
                    rdbHyotei1.Checked = True                                '定型文
                Else
                    rdbHyotei2.Checked = True                                'その都度入力
                End If

                ' Every subject in the list gets a row, whatever its flags, so row N +
                ' ROW_HYO_TITLE matches the Nth subject.
                Dim CntRow As Integer = ROW_HYO_TITLE + 1
                For Each oKbn In C_TCN.L_TC_GAKUSYU_HYOTEI.FindList(Shokishi)

                    Dim Flag As Boolean = True

                    If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(先生区分.専科) Then
                        'クラス担任の場合は、教科担当していない教科を表示しない
                        Flag = Not String.IsNullOrEmpty(DBGlobal.G_TC.L_TC_SENKA.FindData(G_Nen, oKbn.SubjectCd).TeacherId)
                    End If

                    ' Only "図画工作" is shortened for display, to "図工"; every other name is copied as
                    ' is.
                    If oKbn.SubjectNm = "図画工作" Then
                        FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Value = "図工"
                    Else
                        FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Value = oKbn.SubjectNm
                    End If
                    ' The subject code is stored as plain integer text in the Tag; it is read back
                    ' below to look up the saved values for that row.
                    FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Tag = CInt(oKbn.SubjectCd).ToString
                    ' In this mode the lock loop runs from Hyotei2 to the sheet's last column.
                    ' Editability comes from mdlInterface.IsHyoteiEnabled for the subject, so
                    ' every column in a row gets the same state.
                    For Colmn As Integer = COL_HYO_Hyotei2 To FpSpreadHyo.ActiveSheet.ColumnCount - 1
                        If mdlInterface.IsHyoteiEnabled(DBGlobal.G_TC, C_TCN, G_TeacherKbn, G_Nen, G_Gaki, oKbn.SubjectCd, False) Then
                            Me.ControlCell(Me.FpSpreadHyo, CntRow, Colmn, True)                         '入力セルに変更
                            ' The "1"/"0" Tag records the state chosen here, and the value-loading
                            ' check below reads it from the Hyotei2 cell.
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, Colmn).Tag = "1"
                        Else
                            Me.ControlCell(Me.FpSpreadHyo, CntRow, Colmn, False)                     'ラベルセルに変更
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, Colmn).Tag = "0"
                        End If
                    Next
                    ' Saved values are loaded only when Hyotei2 was made editable and the row
                    ' holds a subject code; locked rows keep what the reset left.
                    If FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei2).Tag = "1" AndAlso _
                        Not String.IsNullOrEmpty(FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Tag.ToString) Then
                        Dim SubjectCd As Integer = CInt(FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Tag.ToString)
                        AyumiHyotei = C_TCN.L_TC_AYUMI_HYOTEI.FindData(G_Gaki, SubjectCd)
                        ' A record with an empty TeacherId is treated as having no saved values,
                        ' so all four columns show "0.0".
                        If String.IsNullOrEmpty(AyumiHyotei.TeacherId) Then
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei2).Value = "0.0"
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei3).Value = "0.0"
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei4).Value = "0.0"
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei5).Value = "0.0"
                        Else
                            ' Each column falls back to "0.0" on its own when gfncEmptyCnvDec
                            ' returns empty. The mapping is HyoteiB to Hyotei2, HyoteiA to
                            ' Hyotei3, Hyotei4 to Hyotei4 and Hyotei5 to Hyotei5.
                            If String.IsNullOrEmpty(gfncEmptyCnvDec(AyumiHyotei.HyoteiB)) Then
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei2).Value = "0.0"
                            Else
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei2).Value = gfncEmptyCnvDec(AyumiHyotei.HyoteiB)
                            End If
                            If String.IsNullOrEmpty(gfncEmptyCnvDec(AyumiHyotei.HyoteiA)) Then
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei3).Value = "0.0"
                            Else
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei3).Value = gfncEmptyCnvDec(AyumiHyotei.HyoteiA)
                            End If
                            If String.IsNullOrEmpty(gfncEmptyCnvDec(AyumiHyotei.Hyotei4)) Then
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei4).Value = "0.0"
                            Else
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei4).Value = gfncEmptyCnvDec(AyumiHyotei.Hyotei4)
                            End If
                            If String.IsNullOrEmpty(gfncEmptyCnvDec(AyumiHyotei.Hyotei5)) Then
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei5).Value = "0.0"
                            Else
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei5).Value = gfncEmptyCnvDec(AyumiHyotei.Hyotei5)
                            End If
                        End If
                    End If
                    ' Advances for every subject, locked or not, keeping rows aligned with list
                    ' order.
                    CntRow = CntRow + 1
                Next

                ' Restarts spread numbering so the third pass pairs FpSpreadSub1 with the first
                ' subject again.
                CntLine = 1
                For Each oKBN In C_TCN.L_TC_GAKUSYU_HYOTEI.FindList(Shokishi)
                    Dim Flag As Boolean = True

                    If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(先生区分.専科) Then
                        'クラス担任の場合は、教科担当していない教科を表示しない
                        Flag = Not String.IsNullOrEmpty(DBGlobal.G_TC.L_TC_SENKA.FindData(G_Nen, oKBN.SubjectCd).TeacherId)
                    End If

                    ' Controls.Find searches all child controls; indexing (0) on an empty result
                    ' throws, so a spread named FpSpreadSub plus the current number must exist for
                    ' every subject in the list.
                    spd = DirectCast(Me.Controls.Find("FpSpreadSub" & CntLine.ToString, True)(0), ComSpread.ComSpread)
                    If oKBN.HyojiFlg = CS.SHIYO_FLG.使用 AndAlso oKBN.HyouteiFlg = CS.SHIYO_FLG.使用 Then
                        If Flag = True Then
                            ' The result of GetKantenCount for the subject is passed to
                            ' SetSimulation to shape that spread. Borders are then drawn from the
                            ' row under ROW_SUB_TITLE to the last row and column. Spreads of
                            ' ineligible subjects are left as reset.
                            Dim Kanten As Integer = GetKantenCount(oKBN.SubjectCd)
                            SetSimulation(spd, Kanten)
                            spd.CustomCellSetLineOnly(Me.ROW_SUB_TITLE + 1, 0, spd.ActiveSheet.RowCount - 1, spd.ActiveSheet.ColumnCount - 1, Color.Black, 1, True, True, True, True)    'とりあえず罫線設定
                        End If
                    End If
                    ' Advances for every subject, including skipped ones, matching the row
                    ' numbering of the second pass.
                    CntLine = CntLine + 1
                Next
            ' Mirrors 通知表, but walks L_TC_GAKUSYU_HYOTEI_KOUMU for G_Gaki, while saved values and
            ' AutoFlg still come from L_TC_AYUMI_HYOTEI.
            Case 起動モード.校務連携
                'あゆみ評定の中から自動選択可能な科目が1つでもあれば【定型文作成】をActiveとする
                'あゆみ校務の科目の数だけループ
                For Each oKBN In C_TCN.L_TC_GAKUSYU_HYOTEI_KOUMU.FindList(G_Gaki)
                    ' Same 専科 rule as the first pass of 通知表.
                    Dim Flag As Boolean = True

                    If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(先生区分.専科) Then
                        'クラス担任の場合は、教科担当していない教科を表示しない
                        Flag = Not String.IsNullOrEmpty(DBGlobal.G_TC.L_TC_SENKA.FindData(G_Nen, oKBN.SubjectCd).TeacherId)
                    End If
                    If oKBN.HyojiFlg = CS.SHIYO_FLG.使用 AndAlso oKBN.HyouteiFlg = CS.SHIYO_FLG.使用 Then
                        If Flag = True Then
                            Dim KoumuAyumi As TC_AYUMI_HYOTEI = C_TCN.L_TC_AYUMI_HYOTEI.FindData(G_Gaki, oKBN.SubjectCd)
                            ' Only the value 1 selects rdbHyotei2.
                            If KoumuAyumi.AutoFlg = 1 Then
                                rdbFlg = True
                                Exit For
                            End If
                        End If
                    End If
                Next
                If rdbFlg = False Then
                    rdbHyotei1.Checked = True                                '定型文
                Else
                    rdbHyotei2.Checked = True                                'その都度入力
                End If


                '各科目毎の観点、学習状況の設定
                Dim CntRow As Integer = ROW_HYO_TITLE + 1
                ' Second pass: one row per subject in the list, in the same order as the first
                ' pass.
                For Each oKbn In C_TCN.L_TC_GAKUSYU_HYOTEI_KOUMU.FindList(G_Gaki)
                    Dim Flag As Boolean = True

                    If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(先生区分.専科) Then
                        'クラス担任の場合は、教科担当していない教科を表示しない
                        Flag = Not String.IsNullOrEmpty(DBGlobal.G_TC.L_TC_SENKA.FindData(G_Nen, oKbn.SubjectCd).TeacherId)
                    End If

                    If oKbn.SubjectNm = "図画工作" Then
                        FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Value = "図工"
                    Else
                        FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Value = oKbn.SubjectNm
                    End If
                    FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Tag = CInt(oKbn.SubjectCd).ToString
                    ' Unlike 通知表, only Hyotei2 through Hyotei5 are set. Editability comes from the
                    ' same HyojiFlg, HyouteiFlg and Flag test as the first pass, not from
                    ' IsHyoteiEnabled.
                    For Colmn As Integer = COL_HYO_Hyotei2 To COL_HYO_Hyotei5
                        If oKbn.HyojiFlg = CS.SHIYO_FLG.使用 AndAlso oKbn.HyouteiFlg = CS.SHIYO_FLG.使用 AndAlso Flag = True Then
                            Me.ControlCell(Me.FpSpreadHyo, CntRow, Colmn, True)                         '入力セルに変更
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, Colmn).Tag = "1"
                        Else
                            Me.ControlCell(Me.FpSpreadHyo, CntRow, Colmn, False)                     'ラベルセルに変更
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, Colmn).Tag = "0"
                        End If
                    Next
                    ' Loads values only for rows whose Hyotei2 Tag was set to "1" just above.
                    If FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei2).Tag = "1" AndAlso _
                        Not String.IsNullOrEmpty(FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Tag.ToString) Then
                        Dim SubjectCd As Integer = CInt(FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Tag.ToString)
                        ' Looked up by G_Gaki and the code read back from the row's Tag.
                        Dim KoumuAyumi As TC_AYUMI_HYOTEI = C_TCN.L_TC_AYUMI_HYOTEI.FindData(G_Gaki, SubjectCd)
                        ' No TeacherId means no saved values, so all four columns get "0.0".
                        If String.IsNullOrEmpty(KoumuAyumi.TeacherId) Then
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei2).Value = "0.0"
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei3).Value = "0.0"
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei4).Value = "0.0"
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei5).Value = "0.0"
                        Else
                            ' Same per-column fallback and field mapping as in 通知表.
                            If String.IsNullOrEmpty(gfncEmptyCnvDec(KoumuAyumi.HyoteiB)) Then
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei2).Value = "0.0"
                            Else
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei2).Value = gfncEmptyCnvDec(KoumuAyumi.HyoteiB)
                            End If
                            If String.IsNullOrEmpty(gfncEmptyCnvDec(KoumuAyumi.HyoteiA)) Then
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei3).Value = "0.0"
                            Else
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei3).Value = gfncEmptyCnvDec(KoumuAyumi.HyoteiA)
                            End If
                            If String.IsNullOrEmpty(gfncEmptyCnvDec(KoumuAyumi.Hyotei4)) Then
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei4).Value = "0.0"
                            Else
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei4).Value = gfncEmptyCnvDec(KoumuAyumi.Hyotei4)
                            End If
                            If String.IsNullOrEmpty(gfncEmptyCnvDec(KoumuAyumi.Hyotei5)) Then
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei5).Value = "0.0"
                            Else
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei5).Value = gfncEmptyCnvDec(KoumuAyumi.Hyotei5)
                            End If
                        End If
                    End If
                    ' Advances for every subject so rows stay aligned with the list.
                    CntRow = CntRow + 1
                Next

                CntLine = 1
                ' Third pass: walks the same list again, so FpSpreadSubN pairs with the Nth
                ' subject.
                For Each oKBN In C_TCN.L_TC_GAKUSYU_HYOTEI_KOUMU.FindList(G_Gaki)
                    Dim Flag As Boolean = True

                    If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(先生区分.専科) Then
                        'クラス担任の場合は、教科担当していない教科を表示しない
                        Flag = Not String.IsNullOrEmpty(DBGlobal.G_TC.L_TC_SENKA.FindData(G_Nen, oKBN.SubjectCd).TeacherId)
                    End If

                    ' Looked up before any flag check, so the numbered spread must exist even for
                    ' skipped subjects.
                    spd = DirectCast(Me.Controls.Find("FpSpreadSub" & CntLine.ToString, True)(0), ComSpread.ComSpread)
                    If oKBN.HyojiFlg = CS.SHIYO_FLG.使用 AndAlso oKBN.HyouteiFlg = CS.SHIYO_FLG.使用 Then
                        If Flag = True Then
                            ' Only eligible subjects get their spread shaped and bordered.
                            Dim Kanten As Integer = GetKantenCount(oKBN.SubjectCd)
                            SetSimulation(spd, Kanten)
                            spd.CustomCellSetLineOnly(Me.ROW_SUB_TITLE + 1, 0, spd.ActiveSheet.RowCount - 1, spd.ActiveSheet.ColumnCount - 1, Color.Black, 1, True, True, True, True)    'とりあえず罫線設定
                        End If
                    End If
                    CntLine = CntLine + 1
                Next
            ' Walks the subject master list, keeping only codes at or below the 道徳 code; just two
            ' value columns are used.
            Case 起動モード.指導要録
                'あゆみ評定の中から自動選択可能な科目が1つでもあれば【定型文作成】をActiveとする
                'あゆみ指導の科目の数だけループ

                '学習評定
                Dim SidoHyotei As TC_SIDO_HYOTEI

                ' First pass: a subject counts when its code is at or below the 道徳 code and
                ' CheckUseSubject(G_Nen, code) is True; unlike the later passes, no 専科 check is
                ' made here.
                For Each oKBN In DBGlobal.G_SY.L_SY_SUBJECT.LIST
                    ' ToID's result is converted with CInt so the code comparison is numeric.
                    If oKBN.SubjectCd <= CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.道徳)) AndAlso _
                        clsUtil.CheckUseSubject(G_Nen, oKBN.SubjectCd) Then

                        SidoHyotei = C_TCN.L_TC_SIDO_HYOTEI.FindData(G_Gaki, oKBN.SubjectCd)
                        ' AutoFlg 1 on the TC_SIDO_HYOTEI record for G_Gaki selects rdbHyotei2.
                        If SidoHyotei.AutoFlg = 1 Then
                            rdbFlg = True
                            Exit For
                        End If
                    End If
                Next
                If rdbFlg = False Then
                    rdbHyotei1.Checked = True                                '定型文
                Else
                    rdbHyotei2.Checked = True                                'その都度入力
                End If

                '各科目毎の観点、学習状況の設定

                Dim CntRow As Integer = ROW_HYO_TITLE + 1

                ' Second pass: only subjects within the 道徳 cutoff get a row, so rows are packed
                ' with no gaps for filtered codes.
                For Each oKbn In DBGlobal.G_SY.L_SY_SUBJECT.LIST
                    If oKbn.SubjectCd <= CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.道徳)) Then
                        If oKbn.SubjectNm = "図画工作" Then
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Value = "図工"
                        Else
                            FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Value = oKbn.SubjectNm
                        End If
                        ' The code text is read back below to load that row's saved values.
                        FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Tag = CInt(oKbn.SubjectCd).ToString

                        ' Starting editable state for every teacher kind.
                        Dim HyojiFlag As Boolean = clsUtil.CheckUseSubject(G_Nen, oKbn.SubjectCd)

                        ' Teachers other than 専科 keep the CheckUseSubject result unchanged.
                        If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(先生区分.専科) Then

                            ' For a subject teacher, 道徳 below grade 5 is always locked. Otherwise
                            ' the SENKA check replaces the CheckUseSubject result rather than
                            ' adding to it, so a subject with an assigned teacher becomes editable
                            ' even if CheckUseSubject returned False.
                            If oKbn.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.道徳) AndAlso G_Nen < 5 Then
                                ' Example: G_Nen 4 locks 道徳 for a 専科 teacher; at G_Nen 5 the
                                ' L_TC_SENKA lookup decides. The 道徳 check compares code text, not
                                ' numbers.
                                HyojiFlag = False
                            Else
                                'クラス担任の場合は、教科担当していない教科を表示しない
                                HyojiFlag = Not String.IsNullOrEmpty(DBGlobal.G_TC.L_TC_SENKA.FindData(G_Nen, oKbn.SubjectCd).TeacherId)
                            End If

                        End If


                        ' Only Hyotei2 and Hyotei3 are set in this mode, both to the same state.
                        For Colmn As Integer = COL_HYO_Hyotei2 To COL_HYO_Hyotei3
                            If HyojiFlag = True Then
                                Me.ControlCell(Me.FpSpreadHyo, CntRow, Colmn, True)                         '入力セルに変更
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Colmn).Tag = "1"
                            Else
                                Me.ControlCell(Me.FpSpreadHyo, CntRow, Colmn, False)                     'ラベルセルに変更
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Colmn).Tag = "0"
                            End If
                        Next

                        '教科選択の表示
                        If FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei2).Tag = "1" AndAlso _
                            Not String.IsNullOrEmpty(FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Tag.ToString) Then
                            Dim SubjectCd As Integer = CInt(FpSpreadHyo.ActiveSheet.Cells(CntRow, COL_HYO_SubjectNm).Tag.ToString)
                            ' Looked up by G_Gaki and the code read back from the row's Tag.
                            SidoHyotei = C_TCN.L_TC_SIDO_HYOTEI.FindData(G_Gaki, SubjectCd)

                            ' An empty TeacherId means no saved values, so both columns show
                            ' "0.0".
                            If String.IsNullOrEmpty(SidoHyotei.TeacherId) Then
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei2).Value = "0.0"
                                FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei3).Value = "0.0"
                            Else
                                ' HyoteiB goes to Hyotei2 and HyoteiA to Hyotei3, each falling
                                ' back to "0.0" on its own.
                                If String.IsNullOrEmpty(gfncEmptyCnvDec(SidoHyotei.HyoteiB)) Then
                                    FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei2).Value = "0.0"
                                Else
                                    FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei2).Value = gfncEmptyCnvDec(SidoHyotei.HyoteiB)
                                End If
                                If String.IsNullOrEmpty(gfncEmptyCnvDec(SidoHyotei.HyoteiA)) Then
                                    FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei3).Value = "0.0"
                                Else
                                    FpSpreadHyo.ActiveSheet.Cells(CntRow, Me.COL_HYO_Hyotei3).Value = gfncEmptyCnvDec(SidoHyotei.HyoteiA)
                                End If
                            End If
                        End If
                        ' Increments only inside the cutoff test, matching the CntLine numbering
                        ' of the third pass.
                        CntRow = CntRow + 1
                    End If
                Next

                CntLine = 1
                ' Third pass over the master list, using the same cutoff as the second pass.
                For Each oKBN In DBGlobal.G_SY.L_SY_SUBJECT.LIST
                    If oKBN.SubjectCd <= CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.道徳)) Then
                        spd = DirectCast(Me.Controls.Find("FpSpreadSub" & CntLine.ToString, True)(0), ComSpread.ComSpread)
                        ' Recomputes the second pass's editability rule, so both must change
                        ' together or rows and spreads disagree.
                        Dim flag As Boolean = clsUtil.CheckUseSubject(G_Nen, oKBN.SubjectCd)

                        If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(先生区分.専科) Then

                            If oKBN.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.道徳) AndAlso G_Nen < 5 Then
                                flag = False
                            Else
                                'クラス担任の場合は、教科担当していない教科を表示しない
                                flag = Not String.IsNullOrEmpty(DBGlobal.G_TC.L_TC_SENKA.FindData(G_Nen, oKBN.SubjectCd).TeacherId)
                            End If

                        End If

                        If flag = True Then
                            Dim Kanten As Integer = GetKantenCount(oKBN.SubjectCd)
                            SetSimulation(spd, Kanten)
                            spd.CustomCellSetLineOnly(Me.ROW_SUB_TITLE + 1, 0, spd.ActiveSheet.RowCount - 1, spd.ActiveSheet.ColumnCount - 1, Color.Black, 1, True, True, True, True)    'とりあえず罫線設定
                        End If
                        ' Advances only for subjects within the cutoff, keeping FpSpreadSubN
                        ' aligned with row N of FpSpreadHyo.
                        CntLine = CntLine + 1
                    End If
                Next
        End Select


        '学習の記録入力用のスプレッドの罫線を設定
        FpSpreadHyo.CustomSaveBackColorAll()                            '行ロック背景色をセットする
        ' Runs after all lock states are set, so the saved colors include the locked look.
        ' FpSpreadSub1 through FpSpreadSub plus _SubjectCount must all exist, or Find(0) throws.
        For CntLine = 1 To _SubjectCount
            Dim spdSubject As ComSpread.ComSpread
            spdSubject = DirectCast(Me.Controls.Find("FpSpreadSub" & CntLine.ToString, True)(0), ComSpread.ComSpread)
            spdSubject.CustomSaveBackColorAll()                         '行ロック背景色をセットする
        Next

        ' Active cells are reset only after every spread has been filled.
        FpSpreadHyo.CustomSetLeftTopCell(True)                          'アクティブセルを移動
        For CntLine = 1 To _SubjectCount
            Dim spdGakusyu As ComSpread.ComSpread
            spdGakusyu = DirectCast(Me.Controls.Find("FpSpreadSub" & CntLine.ToString, True)(0), ComSpread.ComSpread)
            spdGakusyu.CustomSetLeftTopCell(True)                       'アクティブセルを移動
        Next
        ' Runs after the radio buttons and all spreads are set, so it sees their final state.
        Me.ControlHyotei()

        ' Selects the first tab whose Tag is "1"; tabs with no Tag are skipped, and if none
        ' matches, the current tab stays selected.
        For Each tp As System.Windows.Forms.TabPage In Me.TabCtl.TabPages
            If tp.Tag IsNot Nothing AndAlso tp.Tag.ToString = "1" Then
                Me.TabCtl.SelectedTab = tp
                Exit For
            End If
        Next

        ' Select Case True takes the first True case, so focus goes to whichever radio button is
        ' checked; if neither is checked, focus does not move.
        Select Case True
            Case rdbHyotei1.Checked
                rdbHyotei1.Focus()
            Case rdbHyotei2.Checked
                rdbHyotei2.Focus()
        End Select

    End Sub

End Class
