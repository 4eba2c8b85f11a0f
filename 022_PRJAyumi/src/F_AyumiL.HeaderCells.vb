' Builds the layout of the FpSpreadGak grid and its companion grids FpSpreadR and FpSpreadD, in
' either 通知表 or 指導要録 mode. HeaderCellSetInfoGak first counts the 観点 and 評定 slots to lay out and
' works out which terms each student gets. It sizes all three grids from those two numbers.
' Depending on _Disp, slots run down the rows with students across the columns (左側), or the other
' way round (上側), so each section appears twice with rows and columns swapped. The method then
' sets HyoteiUmu, _FooterHyokaCount and _FooterCount, and the closing ROW_D and COL_R formatting
' reads them, so the counting and sizing steps must run before the drawing steps.
Imports ActiveReports.Document
Imports ComClass.CL_Main
Imports ComDB.DBGlobal
Imports ComShare.GL.clsGlobal
Imports ComTeacher
Imports ComShare.CS.clsCst
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports PRJ_TsutiSakusei.TsutiPage
Imports PRJ_TsutiSakusei.clsGakusyu
Imports PRJ_TsutiSakusei.mdlGlobals
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlInterface
Imports PRJ_TsutiSakusei.Report
Imports PRJ_JidouKatsudo.IF_Param.P_35
Imports ComClass
Imports TaldeLix
Imports ComDB
Imports ComDB.DBSyokuji
Imports ComShare
Imports ComShare.CS
Imports FarPoint.Win.Spread.CellType
Imports PRJ_Sougou.IF_Param.P_41

Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

    '''<summary>
    '''指導要録でのヘッダー部の情報を表示する。
    '''</summary>
    '''<remarks></remarks>
    Private Sub HeaderCellSetInfoGak()
        '評定の有無
        Dim EnableHyotei As Boolean = False
        ' When rdbGakiAll is shown, its check state decides whether 評定 slots are considered; when
        ' it is hidden, rdbNenkan2 decides. EnableHyotei is only passed to IsHyoteiEnabled, which
        ' is called only in 通知表 mode.
        If rdbGakiAll.Visible Then
            EnableHyotei = rdbGakiAll.Checked
        Else
            EnableHyotei = rdbNenkan2.Checked
        End If

        ' CntKanten ends as the number of slots (rows in 左側, columns in 上側) the grids need.
        ' SubjectIdx holds the subject of the previous saved row, with -1 meaning none seen yet.
        Dim CntKanten As Integer = 0
        Dim SubjectIdx As Integer = -1
        Dim GakiList As List(Of Integer)

        'まずは観点の数を数える
        Select Case _ExecMode
            Case 起動モード.通知表
                ' Only rows with HyojiFlg 1 count, and when G_TeacherKbn is 先生区分.専科 a subject with
                ' no TeacherId in L_TC_SENKA is left out; both drawing loops apply the same
                ' filters.
                Dim syoshiki As Integer = GetSyoshikiGaki(EnumPage.Gaku)
                ' Saved rows are grouped by SubjectCd in the order FindList returns them, so one
                ' subject's rows must be adjacent. A code that reappears after another subject
                ' opens a new group with its own possible 評定 slot.
                For Each row As TC_GAKUSYU_YOSU_SAVE In C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(syoshiki)
                    '表示しないなら飛ばす
                    If row.HyojiFlg <> CS.SHIYO_FLG.使用 Then
                        Continue For
                    End If

                    '先生区分の場合、未登録なら飛ばす
                    If G_TeacherKbn = 先生区分.専科.ToID() Then
                        If G_TC.L_TC_SENKA.FindData(G_Nen, row.SubjectCd).TeacherId = String.Empty Then
                            Continue For
                        End If
                    End If

                    ' A new subject closes the previous one, and that subject's 評定 slot is counted
                    ' only if IsHyoteiEnabled allows it and a previous subject exists. Example:
                    ' subject A with 3 shown rows and 評定 enabled, then B with 2 rows and 評定
                    ' disabled, gives 3 + 1 + 2 = 6.
                    If SubjectIdx <> row.SubjectCd Then
                        '前に評定があれば
                        If IsHyoteiEnabled(G_TC, C_TCN, G_TeacherKbn, G_Nen, G_Gaki, SubjectIdx, EnableHyotei) = True AndAlso SubjectIdx <> -1 Then
                            CntKanten += 1
                        End If

                        SubjectIdx = row.SubjectCd
                    End If
                    CntKanten += 1
                Next
                '最後に評定があれば
                If SubjectIdx <> -1 Then
                    ' The loop closes a subject only when the next one starts, so the last
                    ' subject's 評定 slot has to be added after the loop.
                    If IsHyoteiEnabled(G_TC, C_TCN, G_TeacherKbn, G_Nen, G_Gaki, SubjectIdx, EnableHyotei) = True Then
                        CntKanten += 1
                    End If
                End If

            Case 起動モード.指導要録
                ' In 指導要録 mode every subject that passes the 専科 filter adds one 評定 slot plus one
                ' per 観点 from GetKantenList, with no IsHyoteiEnabled check. For example, a subject
                ' with 4 観点 adds 5.
                For Each SubjectRow As TaldeLix.SY_SUBJECT In G_SY.L_SY_SUBJECT.GetTestSubject(False, G_Nen)
                    '先生区分の場合、未登録なら飛ばす
                    If G_TeacherKbn = 先生区分.専科.ToID() Then
                        If G_TC.L_TC_SENKA.FindData(G_Nen, SubjectRow.SubjectCd).TeacherId = String.Empty Then
                            Continue For
                        End If
                    End If

                    '評定
                    CntKanten += 1
                    '観点
                    For Each KantenRow As SY_KANTEN In G_SY.L_SY_KANTEN.GetKantenList(SubjectRow.SubjectCd, True, True, True)
                        CntKanten += 1
                    Next
                Next
        End Select


        '指導要録   
        'ヘッダー行をクリアー
        For i As Integer = ROW_Title1 To ROW_Title3
            ' Resets every cell of the top-left title block to a centered, horizontal 9-point text
            ' cell before anything is written into it.
            For j As Integer = COL_Title1 To COL_Title3
                FpSpreadGak.CustomCellSetText(i, j, _
                                             CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
            Next
        Next
        '学期を求める
        GakiList = New List(Of Integer)
        ' GakiList sets how many term slots each student gets and which term each slot shows. With
        ' G_Gaki 9 and rdbNenkan2 checked, a three-term setting gives 1, 2, 3, 9 and a two- or
        ' one-term setting gives 1, 2, 9; otherwise only 9 is listed.
        If G_Gaki = 9 Then
            '学期制を求めて年の場合はその他表示する
            If rdbNenkan2.Checked Then
                Select Case G_TC.D_TC_INFO.Gakisei
                    Case CInt(学期制.ThreeGaki.ToID())
                        GakiList.Add(1)
                        GakiList.Add(2)
                        GakiList.Add(3)
                        GakiList.Add(9)
                    Case CInt(学期制.TwoGaki.ToID()), CInt(学期制.OneGaki.ToID())
                        GakiList.Add(1)
                        GakiList.Add(2)
                        GakiList.Add(9)
                End Select
            Else
                GakiList.Add(G_Gaki) '9
            End If
        Else
            ' For any other term, rdbGakiNow limits the list to that term; otherwise every term of
            ' the setting is listed, without 9. A Gakisei value matching none of the cases leaves
            ' the list empty, and then no student columns or rows are made.
            If rdbGakiNow.Checked Then
                GakiList.Add(G_Gaki)
            Else '9のみじゃない時と一学期は違う
                Select Case G_TC.D_TC_INFO.Gakisei
                    Case CInt(学期制.ThreeGaki.ToID())
                        GakiList.Add(1)
                        GakiList.Add(2)
                        GakiList.Add(3)
                    Case CInt(学期制.TwoGaki.ToID()), CInt(学期制.OneGaki.ToID())
                        GakiList.Add(1)
                        GakiList.Add(2)
                End Select
            End If
        End If


        Select Case _Disp
            Case 観点の位置.左側
                'ヘッダーのセルを作成
                FpSpreadGak.ActiveSheet.RowCount = ROW_Title3 + 1 + CntKanten + 5
                FpSpreadR.ActiveSheet.RowCount = ROW_Title3 + 1 + CntKanten


                ' Columns are one per student and term after the title columns, plus five on the
                ' right. Example: 30 students with GakiList 1, 2, 3, 9 give 120 student columns.
                ' FpSpreadD gets the same count without the five, and the ROW_D lines later use it
                ' as their end column.
                FpSpreadGak.ActiveSheet.ColumnCount = COL_Title3 + 1 + C_CL.L_JD_BASE.FindList(G_ClassId).Count * GakiList.Count + 5
                FpSpreadD.ActiveSheet.ColumnCount = COL_Title3 + 1 + C_CL.L_JD_BASE.FindList(G_ClassId).Count * GakiList.Count

                ' Frames the title columns beside every slot row down to the sheet's last row,
                ' bottom rows included, which is why RowCount must be set first.
                FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, COL_Title1, FpSpreadGak.ActiveSheet.RowCount - 1, COL_Title3, System.Drawing.Color.Black, 1, True, True, True, True)

                '年の場合のみ罫線を引く
                If G_Gaki = 9 AndAlso rdbNenkan2.Checked Then
                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title3, COL_Title3 + 1, ROW_Title3, FpSpreadGak.ActiveSheet.ColumnCount - 1, System.Drawing.Color.Black, 1, False, False, False, True)
                Else
                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title2, COL_Title3 + 1, ROW_Title3, FpSpreadGak.ActiveSheet.ColumnCount - 1, System.Drawing.Color.Black, 1, False, False, False, True)
                End If
                ' rowCnt is the next free slot row. start holds the first row of the current
                ' subject's block and is passed to every SetSubjectKantenL, SetSubjectL and
                ' EditSubjectNm call for that subject.
                Dim rowCnt As Integer = ROW_Title3 + 1
                Dim start As Integer = -1
                SubjectIdx = -1
                Select Case _ExecMode
                    Case 起動モード.通知表
                        ' HyoteiUmu is reset here and becomes True only if at least one subject
                        ' gets a 評定 row.
                        HyoteiUmu = False
                        Dim syoshiki As Integer = GetSyoshikiGaki(EnumPage.Gaku)
                        For Each row As TC_GAKUSYU_YOSU_SAVE In C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(syoshiki)
                            '表示しないなら飛ばす
                            If row.HyojiFlg <> CS.SHIYO_FLG.使用 Then
                                Continue For
                            End If

                            '先生区分の場合、未登録なら飛ばす
                            If G_TeacherKbn = 先生区分.専科.ToID() Then
                                If G_TC.L_TC_SENKA.FindData(G_Nen, row.SubjectCd).TeacherId = String.Empty Then
                                    Continue For
                                End If
                            End If

                            ' On a subject change the previous subject is finished first, so its
                            ' 評定 row sits right after its last 観点 row and before the next
                            ' subject's first row.
                            If SubjectIdx <> row.SubjectCd Then


                                '前に評定があれば
                                If SubjectIdx <> -1 Then
                                    If IsHyoteiEnabled(G_TC, C_TCN, G_TeacherKbn, G_Nen, G_Gaki, SubjectIdx, EnableHyotei) = True Then
                                        FpSpreadGak.ActiveSheet.Rows(rowCnt).Height = 20
                                        FpSpreadR.ActiveSheet.Rows(rowCnt).Height = 20

                                        ' The 評定 row carries HYOTEI_KBN and KantenCd -1, whereas
                                        ' 観点 rows carry HYOKA_KBN and the saved KantenCd.
                                        SetSubjectKantenL(rowCnt, SubjectIdx, HYOTEI_KBN, -1, "評定", start)
                                        EditSubjectNm(rowCnt, start)
                                        HyoteiUmu = True
                                        rowCnt += 1
                                    Else
                                        '評価している観点があれば戻っていないならグレー
                                        SetSubjectL(rowCnt - 1, start)
                                        ' Without a 評定 row the block ends at rowCnt - 1, its last
                                        ' 観点 row, so both calls get that row and rowCnt does not
                                        ' advance.
                                        EditSubjectNm(rowCnt - 1, start)
                                    End If
                                End If

                                ' The subject's check box goes in COL_Title1 on the first row of
                                ' its block; start is set before any of its 観点 rows are written.
                                start = rowCnt

                                FpSpreadGak.CustomCellSetCheck(rowCnt, COL_Title1, CellHorizontalAlignment.Center, CellVerticalAlignment.Top, False, False)
                                DirectCast(FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title1).CellType, CheckBoxCellType).Caption = row.SubjectNm
                                ' Both DirectCasts require the cell type that CustomCellSetCheck
                                ' has just set to be of those kinds; any other type makes
                                ' DirectCast throw InvalidCastException.
                                DirectCast(FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title1).CellType, ComSpread.CustomCheckBoxCellType).ChangeBackColor = False

                            End If

                            FpSpreadGak.ActiveSheet.Rows(rowCnt).Height = 20
                            FpSpreadR.ActiveSheet.Rows(rowCnt).Height = 20

                            ' Each shown saved row becomes one 観点 row, labelled by its own
                            ' KantenNm.
                            SetSubjectKantenL(rowCnt, row.SubjectCd, HYOKA_KBN, row.KantenCd, row.KantenNm, start)

                            SubjectIdx = row.SubjectCd


                            rowCnt += 1
                        Next
                        '最後に評定があれば
                        If SubjectIdx <> -1 Then
                            ' Applies the same closing step as on a subject change, this time for
                            ' the last subject.
                            If IsHyoteiEnabled(G_TC, C_TCN, G_TeacherKbn, G_Nen, G_Gaki, SubjectIdx, EnableHyotei) = True Then

                                FpSpreadGak.ActiveSheet.Rows(rowCnt).Height = 20
                                FpSpreadR.ActiveSheet.Rows(rowCnt).Height = 20

                                SetSubjectKantenL(rowCnt, SubjectIdx, HYOTEI_KBN, -1, "評定", start)
                                EditSubjectNm(rowCnt, start)
                                HyoteiUmu = True
                                rowCnt += 1
                            Else
                                '評価している観点があれば戻っていないならグレー
                                SetSubjectL(rowCnt - 1, start)
                                EditSubjectNm(rowCnt - 1, start)
                            End If
                        End If

                    Case 起動モード.指導要録
                        ' HyoteiUmu is set to True up front in this mode, with no IsHyoteiEnabled
                        ' check.
                        HyoteiUmu = True

                        For Each SubjectRow As TaldeLix.SY_SUBJECT In G_SY.L_SY_SUBJECT.GetTestSubject(False, G_Nen)
                            '先生区分の場合、未登録なら飛ばす
                            If G_TeacherKbn = 先生区分.専科.ToID() Then
                                If G_TC.L_TC_SENKA.FindData(G_Nen, SubjectRow.SubjectCd).TeacherId = String.Empty Then
                                    Continue For
                                End If
                            End If

                            '前に評定があれば
                            If SubjectIdx <> -1 Then
                                ' The previous subject's 評定 row is added when the next subject
                                ' starts, so it follows that subject's last 観点 row. SubjectIdx
                                ' still holds the previous subject here because it is assigned
                                ' only inside the 観点 loop.
                                FpSpreadGak.ActiveSheet.Rows(rowCnt).Height = 20
                                FpSpreadR.ActiveSheet.Rows(rowCnt).Height = 20

                                SetSubjectKantenL(rowCnt, SubjectIdx, HYOTEI_KBN, -1, "評定", start)
                                rowCnt += 1
                            End If


                            start = rowCnt

                            ' In this mode the subject name is plain text written top-down
                            ' (TextTopDownRTL), not a check box as in 通知表 mode.
                            FpSpreadGak.CustomCellSetText(rowCnt, COL_Title1, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextTopDownRTL, True, True, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
                            FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title1).Value = SubjectRow.SubjectNm


                            For Each KantenRow As SY_KANTEN In G_SY.L_SY_KANTEN.GetKantenList(SubjectRow.SubjectCd, True, True, True)

                                FpSpreadGak.ActiveSheet.Rows(rowCnt).Height = 20
                                FpSpreadR.ActiveSheet.Rows(rowCnt).Height = 20

                                ' KantenSeiNm from the 観点 list labels the row in this mode.
                                SetSubjectKantenL(rowCnt, SubjectRow.SubjectCd, HYOKA_KBN, KantenRow.KantenCd, KantenRow.KantenSeiNm, start)

                                SubjectIdx = SubjectRow.SubjectCd
                                rowCnt += 1
                            Next
                        Next
                        '最後に評定があれば
                        If SubjectIdx <> -1 Then
                            FpSpreadGak.ActiveSheet.Rows(rowCnt).Height = 20
                            FpSpreadR.ActiveSheet.Rows(rowCnt).Height = 20

                            ' Adds the 評定 row for the last subject, since no following subject
                            ' would trigger it.
                            SetSubjectKantenL(rowCnt, SubjectIdx, HYOTEI_KBN, -1, "評定", start)
                            rowCnt += 1
                        End If
                        '単元名の行を消しておく
                        FpSpreadGak.ActiveSheet.Columns(COL_Title2).Visible = False
                        ' Column and row visibility is set here only in 指導要録 mode; 通知表 mode leaves
                        ' the visibility the sheets already have.
                        FpSpreadD.ActiveSheet.Columns(COL_Title2).Visible = False
                        FpSpreadGak.ActiveSheet.Rows(ROW_Title2).Visible = True
                        FpSpreadR.ActiveSheet.Rows(ROW_Title2).Visible = True
                End Select

                ' CntName counts students from 1. It drives the alternating background and the
                ' line after every fifth student.
                Dim CntName As Integer = 1

                Dim colCnt As Integer = COL_Title3 + 1


                ' Each student takes GakiList.Count adjacent columns, one per term, and each of
                ' those columns gets the same number and name.
                For Each row As JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)

                    For j As Integer = 0 To GakiList.Count - 1
                        FpSpreadGak.ActiveSheet.Columns(colCnt).Width = 20
                        FpSpreadD.ActiveSheet.Columns(colCnt).Width = 20

                        FpSpreadGak.CustomCellSetText(ROW_Title1, colCnt, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
                        ' The tags keep data beside the shown text: TenFlg on the number cell,
                        ' JidoId on the name cell and the term number as a string on the term
                        ' cell.
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, colCnt).Value = clsUtil.gfncEmptyCnvInt(row.MeiboNo)
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, colCnt).Tag = clsUtil.gfncEmptyCnvInt(row.TenFlg)

                        FpSpreadGak.CustomCellSetVertical(ROW_Title2, colCnt, CellHorizontalAlignment.Center, True, True, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title2, colCnt).Value = row.Name
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title2, colCnt).Tag = row.JidoId

                        FpSpreadGak.CustomCellSetText(ROW_Title3, colCnt, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
                        If GakiList(j) = 9 Then
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title3, colCnt).Value = "年"
                        Else
                            ' The term label is 年 for term 9; otherwise it is the first character
                            ' of the term name looked up for the current Gakisei.
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title3, colCnt).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, GakiList(j)).NmGaki.Substring(0, 1)
                        End If
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title3, colCnt).Tag = GakiList(j).ToString

                        '生徒

                        If _ExecMode = 起動モード.通知表 AndAlso row.TenFlg = 1 Then
                            For i As Integer = ROW_Title1 To ROW_Title3
                                ControlCell(FpSpreadGak, i, colCnt, False, True, True)
                            Next

                            For i As Integer = ROW_D_1 To ROW_D_5

                                ControlCell(FpSpreadGak, GetFooterGakRow(i), colCnt, False, True, True)
                                ControlCell(FpSpreadD, i, colCnt, False, True, True)

                            Next

                        Else
                            ' Even-numbered students (2nd, 4th, ...) get CLR_AlternatingRows down
                            ' the whole column, bottom rows included, and on FpSpreadD's ROW_D
                            ' cells.
                            If CntName Mod 2 = 0 Then
                                FpSpreadGak.ActiveSheet.Cells(ROW_Title1, colCnt, FpSpreadGak.ActiveSheet.RowCount - 1, colCnt).BackColor = CLR_AlternatingRows
                                FpSpreadD.ActiveSheet.Cells(ROW_D_1, colCnt, ROW_D_5, colCnt).BackColor = CLR_AlternatingRows
                            End If

                        End If

                        '学期が違う時
                        If GakiList(j) <> G_Gaki Then
                            ' A column for a term other than G_Gaki gets ControlCell on every cell
                            ' below the titles, so only columns of the current term escape it.
                            For i As Integer = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 1
                                ControlCell(FpSpreadGak, i, colCnt, False, True, True)
                            Next
                        End If


                        ''最後の時
                        If j = GakiList.Count - 1 Then

                            ' On a student's last term column, every fifth student (5, 10, 15,
                            ' ...) gets a line the full sheet height, drawn with only the third
                            ' edge flag set, and the same line on FpSpreadD.
                            If CntName Mod 5 = 0 Then
                                FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, colCnt, FpSpreadGak.ActiveSheet.RowCount - 1, colCnt, System.Drawing.Color.Black, 1, False, False, True, False)
                                FpSpreadD.CustomCellSetLineOnly(ROW_D_1, colCnt, ROW_D_5, colCnt, System.Drawing.Color.Black, 1, False, False, True, False)
                            End If
                        Else

                            ' On the other term columns only the number and name rows get that
                            ' line, for every fifth student and for the class's last student.
                            If CntName Mod 5 = 0 OrElse CntName = C_CL.L_JD_BASE.FindList(G_ClassId).Count Then
                                FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, colCnt, ROW_Title2, colCnt, System.Drawing.Color.Black, 1, False, False, True, False)
                            End If
                        End If

                        '学期が最初の時
                        If j = 0 Then
                            ''年があればマージ
                            If G_Gaki = 9 AndAlso rdbNenkan2.Checked Then
                                ' A RowSpan of 1 keeps the term cell visible under the name in
                                ' year view or with rdbGakiAll checked. In the remaining cases the
                                ' name spans two rows and covers the term cell.
                                FpSpreadGak.ActiveSheet.Cells(ROW_Title2, colCnt).RowSpan = 1
                            ElseIf G_Gaki <> 9 AndAlso rdbGakiAll.Checked Then
                                FpSpreadGak.ActiveSheet.Cells(ROW_Title2, colCnt).RowSpan = 1
                            Else
                                FpSpreadGak.ActiveSheet.Cells(ROW_Title2, colCnt).RowSpan = 2
                            End If

                            ' Number and name merge across the student's term columns; with
                            ' GakiList 1, 2, 3, 9 each spans four columns.
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, colCnt).ColumnSpan = GakiList.Count
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title2, colCnt).ColumnSpan = GakiList.Count
                        End If

                        colCnt += 1
                    Next
                    CntName += 1

                Next

                ' Draws the right edge of the last student column, which the every-fifth rule may
                ' miss. It is skipped when no student column was made.
                If colCnt > COL_Title3 + 1 Then
                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, colCnt - 1, FpSpreadGak.ActiveSheet.RowCount - 1, colCnt - 1, System.Drawing.Color.Black, 1, False, False, True, False)
                    FpSpreadD.CustomCellSetLineOnly(ROW_D_1, colCnt - 1, ROW_D_5, colCnt - 1, System.Drawing.Color.Black, 1, False, False, True, False)
                End If

                ' The count leaves out the five extra right-hand columns and the frozen columns.
                ' Example: 128 columns with 3 frozen give 120.
                FpSpreadGak.ColumnsFromExcel = FpSpreadGak.ActiveSheet.ColumnCount - 5 - FpSpreadGak.ActiveSheet.FrozenColumnCount

            ' 上側 swaps rows and columns: slots run across the columns at width 18, and each
            ' student takes GakiList.Count rows.
            Case 観点の位置.上側
                ' Sized as in the 左側 case with the roles swapped. FpSpreadGak gets five extra
                ' columns on the right and five extra rows at the bottom; FpSpreadD gets the
                ' column count without the five, and FpSpreadR the row count without the five.
                FpSpreadGak.ActiveSheet.ColumnCount = COL_Title3 + 1 + CntKanten + 5
                FpSpreadD.ActiveSheet.ColumnCount = COL_Title3 + 1 + CntKanten

                FpSpreadGak.ActiveSheet.RowCount = ROW_Title3 + 1 + C_CL.L_JD_BASE.FindList(G_ClassId).Count * GakiList.Count + 5
                FpSpreadR.ActiveSheet.RowCount = ROW_Title3 + 1 + C_CL.L_JD_BASE.FindList(G_ClassId).Count * GakiList.Count

                ' Frames the title rows over every slot column, through the sheet's last column.
                FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, COL_Title3 + 1, ROW_Title3, FpSpreadGak.ActiveSheet.ColumnCount - 1, System.Drawing.Color.Black, 1, True, True, True, True)

                '年の場合のみ罫線を引く
                If G_Gaki = 9 AndAlso rdbNenkan2.Checked Then
                    ' Year view draws the line on COL_Title3 alone; other views draw it over
                    ' COL_Title2 through COL_Title3, pairing with the name cell's ColumnSpan set
                    ' in the student loop.
                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, COL_Title3, FpSpreadGak.ActiveSheet.RowCount - 1, COL_Title3, System.Drawing.Color.Black, 1, False, False, True, False)
                Else
                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, COL_Title2, FpSpreadGak.ActiveSheet.RowCount - 1, COL_Title3, System.Drawing.Color.Black, 1, False, False, True, False)
                End If
                Dim colCnt As Integer = COL_Title3 + 1
                Dim start As Integer = -1
                SubjectIdx = -1
                Select Case _ExecMode
                    Case 起動モード.通知表
                        Dim syoshiki As Integer = GetSyoshikiGaki(EnumPage.Gaku)
                        ' Reset and set as in the 左側 case, so only an added 評定 column makes
                        ' HyoteiUmu True.
                        HyoteiUmu = False
                        For Each row As TC_GAKUSYU_YOSU_SAVE In C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(syoshiki)

                            '表示しないなら飛ばす
                            If row.HyojiFlg <> CS.SHIYO_FLG.使用 Then
                                Continue For
                            End If

                            '先生区分の場合、未登録なら飛ばす
                            If G_TeacherKbn = 先生区分.専科.ToID() Then
                                If G_TC.L_TC_SENKA.FindData(G_Nen, row.SubjectCd).TeacherId = String.Empty Then
                                    Continue For
                                End If
                            End If

                            ' The previous subject's 評定 column, if any, goes in before the next
                            ' subject's first column, so each subject's columns stay contiguous.
                            If SubjectIdx <> row.SubjectCd Then

                                If SubjectIdx <> -1 Then
                                    If IsHyoteiEnabled(G_TC, C_TCN, G_TeacherKbn, G_Nen, G_Gaki, SubjectIdx, EnableHyotei) = True Then
                                        FpSpreadGak.ActiveSheet.Columns(colCnt).Width = 18
                                        FpSpreadD.ActiveSheet.Columns(colCnt).Width = 18

                                        SetSubjectKantenU(colCnt, SubjectIdx, HYOTEI_KBN, -1, "評定", start)
                                        HyoteiUmu = True
                                        colCnt += 1
                                    Else
                                        '評価している観点があれば戻っていないならグレー
                                        SetSubjectU(colCnt - 1, start)
                                    End If
                                End If


                                ' start now marks the first column of the subject's block for
                                ' SetSubjectKantenU and SetSubjectU. Unlike the 左側 case, no
                                ' EditSubjectNm call follows.
                                start = colCnt

                                FpSpreadGak.CustomCellSetCheck(ROW_Title1, colCnt, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, False, False)
                                DirectCast(FpSpreadGak.ActiveSheet.Cells(ROW_Title1, colCnt).CellType, CheckBoxCellType).Caption = row.SubjectNm
                                ' The same cell-type requirement as in the 左側 case applies to both
                                ' casts.
                                DirectCast(FpSpreadGak.ActiveSheet.Cells(ROW_Title1, colCnt).CellType, ComSpread.CustomCheckBoxCellType).ChangeBackColor = False
                            End If


                            FpSpreadGak.ActiveSheet.Columns(colCnt).Width = 18
                            FpSpreadD.ActiveSheet.Columns(colCnt).Width = 18

                            ' Each shown saved row gets one column, 18 wide in both FpSpreadGak
                            ' and FpSpreadD so their columns line up.
                            SetSubjectKantenU(colCnt, row.SubjectCd, HYOKA_KBN, row.KantenCd, row.KantenNm, start)

                            SubjectIdx = row.SubjectCd
                            colCnt += 1
                        Next


                        '最後に評定があれば
                        If SubjectIdx <> -1 Then
                            ' The last subject gets its 評定 column or, failing that, SetSubjectU on
                            ' its last 観点 column, just as after a subject change.
                            If IsHyoteiEnabled(G_TC, C_TCN, G_TeacherKbn, G_Nen, G_Gaki, SubjectIdx, EnableHyotei) = True Then
                                FpSpreadGak.ActiveSheet.Columns(colCnt).Width = 18
                                FpSpreadD.ActiveSheet.Columns(colCnt).Width = 18

                                SetSubjectKantenU(colCnt, SubjectIdx, HYOTEI_KBN, -1, "評定", start)
                                HyoteiUmu = True
                                colCnt += 1
                            Else
                                '評価している観点があれば戻っていないならグレー
                                SetSubjectU(colCnt - 1, start)
                            End If
                        End If
                    Case 起動モード.指導要録
                        ' Each subject is followed by a 評定 column here, and HyoteiUmu is set
                        ' without any check.
                        HyoteiUmu = True
                        For Each SubjectRow As TaldeLix.SY_SUBJECT In G_SY.L_SY_SUBJECT.GetTestSubject(False, G_Nen)
                            '先生区分の場合、未登録なら飛ばす
                            If G_TeacherKbn = 先生区分.専科.ToID() Then
                                If G_TC.L_TC_SENKA.FindData(G_Nen, SubjectRow.SubjectCd).TeacherId = String.Empty Then
                                    Continue For
                                End If
                            End If

                            '前に評定があれば
                            If SubjectIdx <> -1 Then
                                ' As in the 左側 case, SubjectIdx still holds the previous subject
                                ' because it is assigned only inside the 観点 loop.
                                FpSpreadGak.ActiveSheet.Columns(colCnt).Width = 18
                                FpSpreadD.ActiveSheet.Columns(colCnt).Width = 18

                                SetSubjectKantenU(colCnt, SubjectIdx, HYOTEI_KBN, -1, "評定", start)
                                colCnt += 1
                            End If

                            start = colCnt

                            ' The subject name goes horizontally in ROW_Title1 above the subject's
                            ' first column.
                            FpSpreadGak.CustomCellSetText(ROW_Title1, colCnt, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, colCnt).Value = SubjectRow.SubjectNm

                            For Each KantenRow As SY_KANTEN In G_SY.L_SY_KANTEN.GetKantenList(SubjectRow.SubjectCd, True, True, True)
                                FpSpreadGak.ActiveSheet.Columns(colCnt).Width = 18
                                FpSpreadD.ActiveSheet.Columns(colCnt).Width = 18


                                SetSubjectKantenU(colCnt, SubjectRow.SubjectCd, HYOKA_KBN, KantenRow.KantenCd, KantenRow.KantenSeiNm, start)
                                SubjectIdx = SubjectRow.SubjectCd
                                colCnt += 1
                            Next
                        Next

                        '最後に評定があれば
                        If SubjectIdx <> -1 Then
                            ' Adds the 評定 column for the last subject.
                            FpSpreadGak.ActiveSheet.Columns(colCnt).Width = 18
                            FpSpreadD.ActiveSheet.Columns(colCnt).Width = 18

                            SetSubjectKantenU(colCnt, SubjectIdx, HYOTEI_KBN, -1, "評定", start)
                            colCnt += 1
                        End If
                        '単元名の行を消しておく
                        FpSpreadGak.ActiveSheet.Columns(COL_Title2).Visible = True
                        ' In this layout COL_Title2 holds student names, so it is shown and
                        ' ROW_Title2 is hidden, the reverse of the 左側 case.
                        FpSpreadD.ActiveSheet.Columns(COL_Title2).Visible = True
                        FpSpreadGak.ActiveSheet.Rows(ROW_Title2).Visible = False
                        FpSpreadR.ActiveSheet.Rows(ROW_Title2).Visible = False


                End Select


                ' Students now take rows: each gets GakiList.Count rows, with number, name and
                ' term in the three title columns.
                Dim CntName As Integer = 1
                Dim rowCnt As Integer = ROW_Title3 + 1

                For Each row As JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)

                    For j As Integer = 0 To GakiList.Count - 1
                        FpSpreadGak.ActiveSheet.Rows(rowCnt).Height = 20
                        FpSpreadR.ActiveSheet.Rows(rowCnt).Height = 20

                        FpSpreadGak.CustomCellSetText(rowCnt, COL_Title1, CellHorizontalAlignment.Right, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
                        ' These are the same tags as in the 左側 header: TenFlg on the number cell,
                        ' JidoId on the name cell and the term number on the term cell.
                        FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title1).Value = clsUtil.gfncEmptyCnvInt(row.MeiboNo)
                        FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title1).Tag = clsUtil.gfncEmptyCnvInt(row.TenFlg)

                        FpSpreadGak.CustomCellSetText(rowCnt, COL_Title2, CellHorizontalAlignment.Left, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
                        FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title2).Value = row.Name
                        FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title2).Tag = row.JidoId

                        FpSpreadGak.CustomCellSetText(rowCnt, COL_Title3, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
                        If GakiList(j) = 9 Then
                            FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title3).Value = "年"
                        Else
                            FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title3).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, GakiList(j)).NmGaki.Substring(0, 1)
                        End If

                        FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title3).Tag = GakiList(j).ToString

                        ' In 通知表 mode a student with TenFlg 1 gets ControlCell on the row's title
                        ' cells and on its COL_R cells in both FpSpreadGak and FpSpreadR. Other
                        ' students get the alternating colour if even-numbered.
                        If _ExecMode = 起動モード.通知表 AndAlso row.TenFlg = 1 Then
                            For i As Integer = COL_Title1 To COL_Title3

                                ControlCell(FpSpreadGak, rowCnt, i, False, True, True)
                            Next
                            For i As Integer = COL_R_1 To COL_R_5

                                ControlCell(FpSpreadGak, rowCnt, GetFooterGakCol(i), False, True, True)
                                ControlCell(FpSpreadR, rowCnt, i, False, True, True)

                            Next
                        Else
                            If CntName Mod 2 = 0 Then
                                ' The colour runs across the whole row, extra right-hand columns
                                ' included, and over FpSpreadR's COL_R cells.
                                FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title1, rowCnt, FpSpreadGak.ActiveSheet.ColumnCount - 1).BackColor = CLR_AlternatingRows
                                FpSpreadR.ActiveSheet.Cells(rowCnt, COL_R_1, rowCnt, COL_R_5).BackColor = CLR_AlternatingRows
                            End If
                        End If

                        '学期が違う時
                        If GakiList(j) <> G_Gaki Then
                            ' A row for a term other than G_Gaki gets ControlCell in every column
                            ' after the titles.
                            For i As Integer = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 1
                                ControlCell(FpSpreadGak, rowCnt, i, False, True, True)
                            Next
                        End If
                        ''最後の時
                        If j = GakiList.Count - 1 Then

                            ' Every fifth student gets a line across the full row width on its
                            ' last term row. On other term rows only the number and name columns
                            ' get it, and also for the class's last student.
                            If CntName Mod 5 = 0 Then
                                FpSpreadGak.CustomCellSetLineOnly(rowCnt, COL_Title1, rowCnt, FpSpreadGak.ActiveSheet.ColumnCount - 1, System.Drawing.Color.Black, 1, False, False, False, True)
                                FpSpreadR.CustomCellSetLineOnly(rowCnt, COL_R_1, rowCnt, COL_R_5, System.Drawing.Color.Black, 1, False, False, False, True)
                            End If
                        Else

                            If CntName Mod 5 = 0 OrElse CntName = C_CL.L_JD_BASE.FindList(G_ClassId).Count Then
                                FpSpreadGak.CustomCellSetLineOnly(rowCnt, COL_Title1, rowCnt, COL_Title2, System.Drawing.Color.Black, 1, False, False, False, True)
                            End If
                        End If

                        '学期が最初の時
                        If j = 0 Then
                            ''年があればマージ
                            If G_Gaki = 9 AndAlso rdbNenkan2.Checked Then
                                ' A ColumnSpan of 1 leaves the term cell beside the name visible;
                                ' otherwise the name also covers COL_Title3. Number and name then
                                ' merge down the student's GakiList.Count rows.
                                FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title2).ColumnSpan = 1
                            ElseIf G_Gaki <> 9 AndAlso rdbGakiAll.Checked Then
                                FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title2).ColumnSpan = 1
                            Else
                                FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title2).ColumnSpan = 2
                            End If

                            FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title1).RowSpan = GakiList.Count
                            FpSpreadGak.ActiveSheet.Cells(rowCnt, COL_Title2).RowSpan = GakiList.Count
                        End If
                        rowCnt += 1
                    Next
                    CntName += 1

                Next

                ' Draws the bottom line of the last student row, if any student row was added.
                If rowCnt > ROW_Title3 + 1 Then
                    FpSpreadGak.CustomCellSetLineOnly(rowCnt - 1, COL_Title1, rowCnt - 1, FpSpreadGak.ActiveSheet.ColumnCount - 1, System.Drawing.Color.Black, 1, False, False, False, True)
                    FpSpreadR.CustomCellSetLineOnly(rowCnt - 1, COL_R_1, rowCnt - 1, COL_R_5, System.Drawing.Color.Black, 1, False, False, False, True)
                End If

                ' Same arithmetic as in the 左側 case, here over the slot columns.
                FpSpreadGak.ColumnsFromExcel = FpSpreadGak.ActiveSheet.ColumnCount - 5 - FpSpreadGak.ActiveSheet.FrozenColumnCount
        End Select

        ' This default of 3 stays in 指導要録 mode; 通知表 mode replaces it with the value from
        ' GetGakDankai.
        _FooterHyokaCount = 3

        ''現在の学年段階を取得
        Select Case _ExecMode
            Case 起動モード.通知表
                ' The button shows only when GetGakDankai returns 3 or less and the header's
                ' HyoteiDankai is 3 or more. The If yields 1 or 0, and CBool turns that into True
                ' or False.
                btnFncHyotei.Visible = CBool(If(GetGakDankai(G_Gaki) <= 3 AndAlso _
                                G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 3, 1, 0))

                _FooterHyokaCount = GetGakDankai(G_Gaki)

                ''観点と評定の段数が2段だった場合特別
                If _FooterHyokaCount > _FooterHyoteiCount Then
                    ' _FooterCount takes GetGakDankai's value when it exceeds _FooterHyoteiCount,
                    ' which this method assigns only in 指導要録 mode; otherwise it takes
                    ' HyoteiDankai. Example: 4 against 3 gives 4.
                    _FooterCount = _FooterHyokaCount
                Else
                    _FooterCount = G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                End If

                ' A count of 2 is raised to 3; other values stay as they are. For example,
                ' HyoteiDankai 2 with a smaller or equal GetGakDankai result ends as 3.
                If _FooterCount = 2 Then
                    _FooterCount = 3
                End If
            Case 起動モード.指導要録
                ' 指導要録 mode always shows the button and fixes both footer counts at 3.
                btnFncHyotei.Visible = True
                _FooterCount = 3
                _FooterHyoteiCount = 3
        End Select


        '********************** 段名と評定記入 ***************************
        For j As Integer = COL_Title1 To COL_Title3
            ' Formats each row from ROW_D_1 to ROW_D_5 in FpSpreadD and, through GetFooterGakRow,
            ' its counterpart among FpSpreadGak's bottom rows.
            For i As Integer = ROW_D_1 To ROW_D_5

                FpSpreadD.CustomCellSetText(i, j, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpreadGak.CustomCellSetText(GetFooterGakRow(i), j, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
                '色つけとく
                FpSpreadGak.ActiveSheet.Rows(GetFooterGakRow(i)).Height = 20
                If j = COL_Title1 Then
                    ' In FpSpreadGak the COL_Title1 cell of each of these rows spans all three
                    ' title columns.
                    FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(i), j).ColumnSpan = 3
                End If
                FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(i), j).BackColor = CLR_Cha
                '罫線
                Select Case _Disp
                    Case 観点の位置.左側
                        ' Both _Disp branches draw the same line under the row whose index plus
                        ' one equals _FooterCount; with _FooterCount 3 that is row index 2. It
                        ' runs from the first slot or student column to FpSpreadD's last column.
                        If i + 1 = _FooterCount Then
                            FpSpreadD.CustomCellSetLineOnly(i, COL_Title3 + 1, i, FpSpreadD.ActiveSheet.ColumnCount - 1, System.Drawing.Color.Black, 1, False, False, False, True)

                        End If
                    Case 観点の位置.上側
                        If i + 1 = _FooterCount Then
                            FpSpreadD.CustomCellSetLineOnly(i, COL_Title3 + 1, i, FpSpreadD.ActiveSheet.ColumnCount - 1, System.Drawing.Color.Black, 1, False, False, False, True)

                        End If
                End Select
                '罫線
                Select Case _Disp
                    Case 観点の位置.左側
                        If i + 1 = _FooterCount Then
                            ' The end column comes from FpSpreadD, whose column count is
                            ' FpSpreadGak's minus the five extra columns, so the line stops before
                            ' them.
                            FpSpreadGak.CustomCellSetLineOnly(GetFooterGakRow(i), COL_Title3 + 1, GetFooterGakRow(i), FpSpreadD.ActiveSheet.ColumnCount - 1, System.Drawing.Color.Black, 1, False, False, False, True)

                        End If
                    Case 観点の位置.上側
                        If i + 1 = _FooterCount Then
                            FpSpreadGak.CustomCellSetLineOnly(GetFooterGakRow(i), COL_Title3 + 1, GetFooterGakRow(i), FpSpreadD.ActiveSheet.ColumnCount - 1, System.Drawing.Color.Black, 1, False, False, False, True)

                        End If
                End Select
            Next
        Next
        ' Boxes the title block of FpSpreadGak's bottom rows.
        FpSpreadGak.CustomCellSetLineOnly(GetFooterGakRow(ROW_D_1), COL_Title1, GetFooterGakRow(ROW_D_5), COL_Title3, System.Drawing.Color.Black, 1, True, True, True, True)

        For i As Integer = ROW_Title1 To ROW_Title3
            ' Formats COL_R_1 to COL_R_5 in FpSpreadR and their FpSpreadGak counterparts from
            ' GetFooterGakCol. In FpSpreadGak each of these columns is 20 wide, and its ROW_Title1
            ' cell spans the three title rows.
            For j As Integer = COL_R_1 To COL_R_5


                FpSpreadR.CustomCellSetText(i, j, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpreadGak.CustomCellSetText(i, GetFooterGakCol(j), CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpreadGak.ActiveSheet.Columns(GetFooterGakCol(j)).Width = 20
                If i = ROW_Title1 Then
                    FpSpreadGak.ActiveSheet.Cells(i, GetFooterGakCol(j)).RowSpan = 3
                End If
                FpSpreadGak.ActiveSheet.Cells(i, GetFooterGakCol(j)).BackColor = CLR_Cha
                '罫線
                Select Case _Disp
                    Case 観点の位置.左側
                        ' Draws a vertical line after the column whose index plus one equals
                        ' _FooterCount, from the first data row to FpSpreadR's last row.
                        If j + 1 = _FooterCount Then
                            FpSpreadR.CustomCellSetLineOnly(ROW_Title3 + 1, j, FpSpreadR.ActiveSheet.RowCount - 1, j, System.Drawing.Color.Black, 1, False, False, True, False)

                        End If
                    Case 観点の位置.上側
                        If j + 1 = _FooterCount Then
                            FpSpreadR.CustomCellSetLineOnly(ROW_Title3 + 1, j, FpSpreadR.ActiveSheet.RowCount - 1, j, System.Drawing.Color.Black, 1, False, False, True, False)

                        End If
                End Select

                Select Case _Disp
                    Case 観点の位置.左側
                        If j + 1 = _FooterCount Then
                            ' FpSpreadR's row count is FpSpreadGak's minus the five extra rows, so
                            ' this line stops above FpSpreadGak's bottom rows.
                            FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, GetFooterGakCol(j), FpSpreadR.ActiveSheet.RowCount - 1, GetFooterGakCol(j), System.Drawing.Color.Black, 1, False, False, True, False)

                        End If
                    Case 観点の位置.上側
                        If j + 1 = _FooterCount Then
                            FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, GetFooterGakCol(j), FpSpreadR.ActiveSheet.RowCount - 1, GetFooterGakCol(j), System.Drawing.Color.Black, 1, False, False, True, False)

                        End If


                End Select
            Next
        Next
        ' Boxes the title block of the COL_R columns in FpSpreadGak.
        FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, GetFooterGakCol(COL_R_1), ROW_Title3, GetFooterGakCol(COL_R_5), System.Drawing.Color.Black, 1, True, True, True, True)
        For i As Integer = ROW_D_1 To ROW_D_5
            ' The corner cells where the bottom rows meet the COL_R columns use a smaller
            ' 6.75-point font.
            FpSpreadGak.CustomCellSetText(GetFooterGakRow(i), GetFooterGakCol(COL_R_1), CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 6.75, Drawing.FontStyle.Regular, ImeMode.Disable, True, False)
            ' Each corner cell spans _FooterCount columns; a count of 4 merges the first four
            ' COL_R counterparts.
            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(i), GetFooterGakCol(COL_R_1)).ColumnSpan = _FooterCount

            '罫線
            FpSpreadGak.CustomCellSetLineOnly(GetFooterGakRow(i), GetFooterGakCol(COL_R_1), GetFooterGakRow(i), GetFooterGakCol(COL_R_1), System.Drawing.Color.Black, 1, False, False, True, False)

            ' The row whose index plus one equals _FooterCount gets an extra line, by the same
            ' rule as the other lines in this section.
            If i + 1 = _FooterCount Then
                FpSpreadGak.CustomCellSetLineOnly(GetFooterGakRow(i), GetFooterGakCol(COL_R_1), GetFooterGakRow(i), GetFooterGakCol(COL_R_1), System.Drawing.Color.Black, 1, False, False, False, True)
            End If

        Next

    End Sub

End Class
