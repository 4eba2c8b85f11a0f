' Fills the FarPoint sheet of a tally form for one subject (G_SubjectCd) and term (G_Gaki): one
' column per entry of L_Kanten starting at column 2, one row per student from row 6, header rows
' for full marks (2), a national average (3), a grade average (4) and a class average (5), and
' footer rows counting A, B and C grades. Every method walks L_Kanten in the same order and
' advances its column counter once per entry, including skipped attitude entries, so all rows line
' up. SetFooterData counts the A/B/C text already in the student rows, so it must run after
' SetJidoTokuten.
Option Explicit On

Imports ComDB
Imports ComClass
Imports ComDialog
Imports ComTangen
Imports ComTeacher
Imports ComControl
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.GL.clsGlobal
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class F_SYUKEIKAN
    Inherits ComControl.ComHimaFormC


    ''' <summary>
    ''' Writes each student's results, one row per entry of L_SORT, taking each cell's value from a
    ''' JD_RESULT fetched according to the column's DataType.
    ''' </summary>
    Private Sub SetJidoTokuten()

        Dim Row As Integer = 6

        For Each Sort As JIDO_SORT In L_SORT
            Dim Col As Integer = 2
            Dim バインド As Integer = -1
            ' jd is reset to Nothing only once per student. Data types the first Select does not
            ' fetch (the A and B reference points, 到達率, 総合評価, 観点到達率, and 観点評価 for non-attitude
            ' viewpoints) show the jd fetched for an earlier column of the same student. L_Kanten
            ' must therefore place them after such a column, or jd is still Nothing when it is
            ' read.
            Dim jd As JD_RESULT = Nothing

            For Each Kanten As KANTEN_INFO In L_Kanten

                Select Case Kanten.DataType
                    Case データ種別.総計
                        jd = C_CL.L_JD_TANGEN_KANTEN.TotalSubject(C_CL, Sort.JD_BASE.JidoId, G_Gaki, G_SubjectCd)
                    Case データ種別.観点合計
                        jd = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, Sort.JD_BASE.JidoId, G_Gaki, G_SubjectCd,
                                                                  Kanten.KantenCd, False)
                    Case データ種別.観点評価
                        ' A 観点評価 grade is fetched only for attitude viewpoints, from the auxiliary
                        ' score list rather than the unit/viewpoint results.
                        If Kanten.SY_KANTEN.Is態度 Then
                            jd = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, Sort.JD_BASE.JidoId, G_SubjectCd, Kanten.KantenCd)
                        End If
                    Case データ種別.観点別    '//態度
                        If Kanten.SY_KANTEN.Is態度 Then
                            ' A column tied to a unit reads that unit's value within the current
                            ' term G_Gaki. A column without a unit reads the term given by its own
                            ' SY_GAKI, which lets one sheet hold a column per term.
                            If Kanten.TC_TANGEN IsNot Nothing Then
                                jd = C_CL.L_JD_TOKUTEN_HOJO.
                                            GetHyokaValue(G_Gaki, Sort.JD_BASE.JidoId, G_SubjectCd,
                                                          Kanten.TC_TANGEN.TangenCd, Kanten.KantenCd)
                            Else
                                jd = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(Kanten.SY_GAKI.Gaki,
                                                                          Sort.JD_BASE.JidoId, G_SubjectCd, Kanten.KantenCd)
                            End If
                        Else
                            If Kanten.TC_TANGEN IsNot Nothing Then
                                jd = C_CL.L_JD_TANGEN_KANTEN.GetKantenInfo(C_CL, Sort.JD_BASE.JidoId, G_Gaki, G_SubjectCd,
                                                              Kanten.TC_TANGEN.TangenCd, Kanten.KantenCd)
                            Else
                                jd = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, Sort.JD_BASE.JidoId, Kanten.SY_GAKI.Gaki,
                                                                          G_SubjectCd, Kanten.KantenCd, False)
                            End If
                        End If
                End Select


                ' The second Select only chooses which field of jd goes into the cell, and whether
                ' SetCellValue receives True or False.
                Select Case Kanten.DataType
                    Case データ種別.総計
                        SetCellValue(Row, Col, jd.TokutenEx, True)
                    Case データ種別.Ａの基準点
                        SetCellValue(Row, Col, jd.KijunAEx, False)
                    Case データ種別.Ｂの基準点
                        SetCellValue(Row, Col, jd.KijunBEx, False)
                    Case データ種別.到達率
                        SetCellValue(Row, Col, jd.TotatuRitu, True)
                    Case データ種別.総合評価
                        SetCellValue(Row, Col, jd.Hyoka, False)
                    Case データ種別.観点合計
                        SetCellValue(Row, Col, jd.TokutenEx, True)
                    Case データ種別.観点到達率
                        SetCellValue(Row, Col, jd.TotatuRitu, True)
                    Case データ種別.観点評価
                        SetCellValue(Row, Col, jd.Hyoka, False)
                    Case データ種別.観点別
                        ' Ketsu = 1 puts the mark 欠 in place of any score or grade.
                        If jd.Ketsu = 1 Then
                            SetCellValue(Row, Col, "欠", False)
                        Else
                            ' Attitude viewpoints always show a grade. Other viewpoints show a
                            ' grade only when the rdbDispHyoka option is checked, and otherwise
                            ' show the score TokutenEx.
                            If Kanten.SY_KANTEN.Is態度 OrElse rdbDispHyoka.Checked Then

                                SetCellValue(Row, Col, jd.Hyoka, False)
                            Else
                                SetCellValue(Row, Col, jd.TokutenEx, False)
                            End If
                        End If
                End Select

                ' Col advances for every entry, including types no case handles, so column n
                ' always belongs to the n-th entry of L_Kanten.
                Col += 1
            Next Kanten
            Row += 1
        Next Sort
    End Sub

    ''' <summary>
    ''' Fills header row 2 with the full marks (配点) for each column.
    ''' </summary>
    Private Sub SetHaiten()
        ' Despite its name, row is passed as the column argument of SetCellValue. It starts at 2
        ' to match the first student column.
        Dim row As Integer = 2


        For Each Kanten As KANTEN_INFO In L_Kanten
            ' Attitude columns get no full mark, but the counter still moves on so later columns
            ' stay aligned.
            If Kanten.SY_KANTEN IsNot Nothing AndAlso Kanten.SY_KANTEN.Is態度 Then
                row += 1
            Else
                Select Case Kanten.DataType
                    Case データ種別.総計
                        Dim HaitenTotal As Integer = C_TCN.L_TC_KANTEN.HaitenTotalEx(C_TCN, G_Gaki, G_SubjectCd,
                                                                                     Kanten.KantenCd)
                        ' The total column and the 観点合計 column both use the current term's
                        ' full-mark total for the entry's KantenCd.
                        SetCellValue(2, row, HaitenTotal, False)

                    Case データ種別.観点別  '観点得点
                        If Kanten.TC_TANGEN IsNot Nothing Then
                            Dim HaitenTotal As Integer = C_TCN.L_TC_KANTEN.HaitenTotalEx(Kanten.TC_TANGEN, Kanten.KantenCd)
                            SetCellValue(2, row, HaitenTotal, False)
                        Else
                            Dim HaitenTotal As Integer = C_TCN.L_TC_KANTEN.HaitenTotalEx(C_TCN, Kanten.SY_GAKI.Gaki, G_SubjectCd,
                                                                                         Kanten.KantenCd)
                            SetCellValue(2, row, HaitenTotal, False)
                        End If
                    Case データ種別.観点合計  '観点得点
                        Dim HaitenTotal As Integer = C_TCN.L_TC_KANTEN.HaitenTotalEx(C_TCN, G_Gaki, G_SubjectCd,
                                                                                     Kanten.KantenCd)
                        SetCellValue(2, row, HaitenTotal, False)

                End Select
                ' Types with no case, such as the rate columns, leave row 2 empty but still
                ' consume a column.
                row += 1
            End If

        Next Kanten

    End Sub

    ''' <summary>
    ''' クラス平均
    ''' </summary>
    Private Sub SetClassAverage()

        ' Like SetJidoTokuten, jd lives across the loop. The 到達率 and 観点到達率 columns show TotatuRitu
        ' from the class average fetched for the preceding column.
        Dim jd As JD_RESULT = Nothing
        Dim row As Integer = 2
        For Each Kanten As KANTEN_INFO In L_Kanten
            ' row is the column index here as well. Class averages go into sheet row 5.
            If Kanten.SY_KANTEN IsNot Nothing AndAlso Kanten.SY_KANTEN.Is態度 Then
                row += 1
            Else
                Select Case Kanten.DataType
                    Case データ種別.総計       '合計値
                        ' For term 9 the class total comes from the per-viewpoint class average
                        ' with viewpoint code 99. Other terms use the subject class average.
                        If G_Gaki = 9 Then
                            jd = C_CL.L_JD_TANGEN_KANTEN.観点別学級平均(C_CL, G_Gaki, G_SubjectCd, 99)
                        Else
                            jd = C_CL.L_JD_TANGEN_KANTEN.教科学級平均(C_CL, G_Gaki, G_SubjectCd)
                        End If

                    Case データ種別.観点別        '観点得点
                        If Kanten.TC_TANGEN IsNot Nothing Then      '単元あり
                            ' TangenKbn is compared as text with the ID string of the 国算 unit
                            ' kind. Units of that kind use their own class-average query, which
                            ' takes no unit code.
                            If Kanten.TC_TANGEN.TangenKbn.ToString = InputCharTypeExtend.ToID(ComShare.CS.clsCst.単元区分.国算) Then
                                jd = C_CL.L_JD_TANGEN_KANTEN.TangenClassKokusanAverage(C_CL, G_SubjectCd, G_Gaki, Kanten.KantenCd)
                            Else
                                jd = C_CL.L_JD_TANGEN_KANTEN.単元観点学級平均(C_CL, String.Empty, G_Gaki, G_SubjectCd,
                                                                          Kanten.TC_TANGEN.TangenCd, Kanten.KantenCd)
                            End If
                        Else                          '単元なし
                            jd = C_CL.L_JD_TANGEN_KANTEN.観点別学級平均(C_CL, Kanten.SY_GAKI.Gaki, G_SubjectCd,
                                                                        Kanten.KantenCd)
                        End If

                    Case データ種別.観点合計 '観点得点
                        If G_Gaki = 9 Then
                            jd = C_CL.L_JD_TANGEN_KANTEN.観点別学級平均(C_CL, G_Gaki, G_SubjectCd, Kanten.KantenCd)
                        Else
                            jd = C_CL.L_JD_TANGEN_KANTEN.観点別学級平均(C_CL, G_Gaki, G_SubjectCd, Kanten.KantenCd)
                        End If

                    Case データ種別.ＣＲＴ得点, データ種別.ＣＲＴ総合
                        jd = C_CL.L_JD_CRT.GetKantenAverage(G_SubjectCd, Kanten.KantenCd)


                End Select
                ' CRT columns show Tokuten. The score columns show TokutenAvgEx.
                Select Case Kanten.DataType
                    Case データ種別.総計       '合計値
                        SetCellValue(5, row, jd.TokutenAvgEx, False)
                    Case データ種別.到達率
                        SetCellValue(5, row, jd.TotatuRitu, False)
                    Case データ種別.観点別        '観点得点
                        SetCellValue(5, row, jd.TokutenAvgEx, False)
                    Case データ種別.観点合計 '観点得点
                        SetCellValue(5, row, jd.TokutenAvgEx, False)
                    Case データ種別.観点到達率
                        SetCellValue(5, row, jd.TotatuRitu, False)
                    Case データ種別.ＣＲＴ得点, データ種別.ＣＲＴ総合
                        SetCellValue(5, row, jd.Tokuten, False)

                End Select
                ' The column counter advances for every non-attitude entry, including types with
                ' no case.
                row += 1
            End If
        Next Kanten

    End Sub
    ''' <summary>
    ''' 学年平均
    ''' </summary>
    Private Sub SetGakunenAverage()
        ' Fills row 4 with grade-wide averages. It first gathers per-unit viewpoint averages for
        ' every unit of the term and subject into Kanten_L, then filters that list per column.
        Dim jd As JD_RESULT = Nothing
        Dim row As Integer = 2

        Dim Kanten_L As New List(Of CL_AVERAGE_TANGEN)      '観点一覧
        Dim dat As CL_AVERAGE_TANGEN
        Dim 単元数 As Integer = 0
        Dim 対象観点数件数 As Integer = 0

        ' Units are picked by the current term, so only units of G_Gaki add entries to Kanten_L.
        Dim Tangen_L As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)

        For Each Tangen As TC_TANGEN In Tangen_L
            Dim KantenList As List(Of CL_AVERAGE_TANGEN) =
                                    C_CL.L_CL_AVERAGE_TANGEN.
                                        GetGakunenTokutenAve(C_CL, Tangen.Gaki, Tangen.SubjectCd, Tangen.TangenCd)

            ' For Japanese, units whose Gengo is the 後 pair kind drop the 知技知技 viewpoint, and all
            ' other units drop 知技漢字 and 知技言葉. These loops run backwards so RemoveAt does not shift
            ' entries that are still unchecked.
            If G_SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.国語) Then
                If Tangen.Gengo = clsCst.ペア区分.後 Then
                    'ことば
                    For j As Integer = KantenList.Count - 1 To 0 Step -1

                        If KantenList(j).KantenCd = C_知技知技 Then
                            KantenList.RemoveAt(j)
                        End If
                    Next
                Else
                    For k As Integer = KantenList.Count - 1 To 0 Step -1
                        If KantenList(k).KantenCd = C_知技漢字 OrElse
                        KantenList(k).KantenCd = C_知技言葉 Then
                            KantenList.RemoveAt(k)
                        End If
                    Next
                End If
            End If

            Kanten_L.AddRange(KantenList)

            ' 国算 units also append the rows from getKokusanPrint, so Kanten_L can hold more than
            ' one set of entries for such a unit.
            If Tangen.TangenKbn = CInt(InputCharTypeExtend.ToID(clsCst.単元区分.国算)) Then
                Dim tan As New List(Of CL_AVERAGE_TANGEN)
                tan = C_CL.L_CL_AVERAGE_TANGEN.getKokusanPrint(C_TCN.TC, C_CL, Tangen.SubjectCd, Tangen.Gaki)
                Kanten_L.AddRange(tan)
            End If
        Next

        ' The unit data is loaded before this check, but nothing is written when there are no
        ' columns.
        If L_Kanten.Count = 0 Then Exit Sub

        Dim tgnK As CL_AVERAGE_TANGEN = Nothing

        dat = C_CL.L_CL_AVERAGE_TANGEN.getTotalData(Kanten_L)
        For Each Kanten As KANTEN_INFO In L_Kanten
            If Kanten.SY_KANTEN IsNot Nothing AndAlso Kanten.SY_KANTEN.Is態度 Then
                row += 1
            Else
                Select Case Kanten.DataType
                    Case データ種別.総計       '合計値
                        dat = C_CL.L_CL_AVERAGE_TANGEN.getTotalData(Kanten_L)
                        If Kanten_L.Count <> 0 Then
                            SetCellValue(4, row, dat.TokutenEx, False)
                        Else
                            SetCellValue(4, row, "", False)
                        End If
                    Case データ種別.到達率
                        ' A Totatsu of -1 marks an entry with no rate, so those entries are left
                        ' out before averaging. An empty filtered list gives a blank cell.
                        Dim atai As List(Of CL_AVERAGE_TANGEN) = Kanten_L.FindAll(Function(x As CL_AVERAGE_TANGEN) x.Totatsu <> -1)
                        Dim dat3 As CL_AVERAGE_TANGEN = C_CL.L_CL_AVERAGE_TANGEN.getTotalData(atai)
                        If atai.Count <> 0 Then
                            SetCellValue(4, row, dat3.Totatsu, False)
                        Else
                            SetCellValue(4, row, "", False)
                        End If
                    Case データ種別.観点到達率    '観点得点
                        ' MatchKanten decides which collected entries belong to this column's
                        ' viewpoint code.
                        Dim dat2 As List(Of CL_AVERAGE_TANGEN) = Kanten_L.FindAll(Function(x As CL_AVERAGE_TANGEN) ComShare.clsUtil.MatchKanten(Kanten.KantenCd, x.KantenCd))
                        Dim dat4 As CL_AVERAGE_TANGEN = C_CL.L_CL_AVERAGE_TANGEN.getTotalData(dat2)
                        If dat2.Count > 0 Then
                            SetCellValue(4, row, dat4.Totatsu, False)
                        Else
                            SetCellValue(4, row, "", False)
                        End If
                    Case データ種別.観点別        '観点得点
                        Dim dat2 As List(Of CL_AVERAGE_TANGEN)
                        ' The year (9) has a column per term, the terms a column per unit.
                        If G_Gaki = 9 Then
                            ' In the year view (term 9), a column matches entries of its own term.
                            ' Otherwise it matches entries of its unit.
                            dat2 = Kanten_L.FindAll(Function(x As CL_AVERAGE_TANGEN) x.Gaki = Kanten.SY_GAKI.Gaki AndAlso
                                        ComShare.clsUtil.MatchKanten(Kanten.KantenCd, x.KantenCd))
                        Else
                            ' For 国算 units, the entry's TangenCd is compared with the unit's
                            ' TangenId instead of its TangenCd. When G_Gaki is not 9, each 観点別
                            ' column must carry a TC_TANGEN.
                            If Kanten.TC_TANGEN.TangenKbn.ToString = InputCharTypeExtend.ToID(ComShare.CS.clsCst.単元区分.国算) Then
                                dat2 = Kanten_L.FindAll(Function(x As CL_AVERAGE_TANGEN) x.SubjectCd = Kanten.TC_TANGEN.SubjectCd AndAlso
                                        x.Gaki = Kanten.TC_TANGEN.Gaki AndAlso
                                        x.TangenCd = Kanten.TC_TANGEN.TangenId AndAlso
                                        ComShare.clsUtil.MatchKanten(Kanten.KantenCd, x.KantenCd))
                            Else

                                dat2 = Kanten_L.FindAll(Function(x As CL_AVERAGE_TANGEN) x.SubjectCd = Kanten.TC_TANGEN.SubjectCd AndAlso
                                        x.Gaki = Kanten.TC_TANGEN.Gaki AndAlso
                                        x.TangenCd = Kanten.TC_TANGEN.TangenCd AndAlso
                                        ComShare.clsUtil.MatchKanten(Kanten.KantenCd, x.KantenCd))
                            End If

                        End If

                        ' The cell shows the sum of each matching entry's average TokutenEx /
                        ' Count, each rounded with ToHalfAdjust to 0 digits. For example, entries
                        ' 170/2 and 90/3 give 85 + 30 = 115. Entries whose TokutenEx is -1 add
                        ' nothing.
                        Dim LC As Integer
                        Dim Ten As Integer
                        If dat2.Count <> 0 Then
                            LC = 0
                            Ten = 0
                            For Each Tan As CL_AVERAGE_TANGEN In dat2
                                If Tan.TokutenEx <> -1 Then
                                    LC += CInt(ComShare.clsUtil.ToHalfAdjust(CDbl(Tan.TokutenEx / Tan.Count), 0))
                                    Ten += Convert.ToInt32(Tan.HaitenEx)
                                End If
                            Next
                            SetCellValue(4, row, LC, False)
                        Else
                            ' No matching entry leaves the cell blank rather than showing 0.
                            SetCellValue(4, row, "", False)
                        End If

                    Case データ種別.観点合計
                        Dim dat2 As List(Of CL_AVERAGE_TANGEN)
                        ' The viewpoint total takes every matching entry across all units of the
                        ' term.
                        dat2 = Kanten_L.FindAll(Function(x As CL_AVERAGE_TANGEN) ComShare.clsUtil.MatchKanten(Kanten.KantenCd, x.KantenCd))

                        ' Each entry's unit is looked up again so that 知技知技 entries from 後-pair
                        ' Japanese units are excluded from the total.
                        If G_SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.国語) Then
                            For j As Integer = dat2.Count - 1 To 0 Step -1
                                Dim tango As TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(dat2(j).Gaki, dat2(j).SubjectCd, dat2(j).TangenCd)
                                If tango.Gengo = clsCst.ペア区分.後 AndAlso dat2(j).KantenCd = C_知技知技 Then
                                    dat2.RemoveAt(j)
                                End If
                            Next
                        End If

                        If dat2.Count <> 0 Then
                            tgnK = C_CL.L_CL_AVERAGE_TANGEN.getTotalDataKanten(dat2)
                            SetCellValue(4, row, tgnK.TokutenEx, False)
                        Else
                            SetCellValue(4, row, "", False)
                        End If

                End Select
                row += 1
            End If
        Next Kanten

    End Sub
    ''' <summary>
    ''' Fills row 3 with national averages per unit viewpoint. Each 観点合計 column receives the sum of
    ''' the 観点別 values written since the previous 観点合計 column.
    ''' </summary>
    Private Sub SetZenkokuAverage()

        Dim row As Integer = 2
        Dim total As Integer = 0
        Dim suiiFlg As Boolean = False
        For Each Kanten As KANTEN_INFO In L_Kanten
            ' Code 99 and attitude entries are skipped, with the counter still advancing.
            ' SY_KANTEN is read here without a Nothing check for any entry whose code is not 99.
            If Kanten.KantenCd = 99 OrElse Kanten.SY_KANTEN.Is態度 Then
                row += 1
            Else


                Select Case Kanten.DataType
                    Case データ種別.観点別  '観点得点
                        If Kanten.TC_TANGEN IsNot Nothing Then
                            ' ten is an Object, so the comparisons and the addition below are
                            ' resolved at run time. -1 means no average is available.
                            Dim ten As Object = L_FX_KANTEN.TokutenAverage(C_TCN, G_Gaki, G_SubjectCd, Kanten.TC_TANGEN.TangenCd, Kanten.KantenCd)
                            If ten = -1 Then
                                ' A missing average shows "-" unless the unit is of the 国語 kind,
                                ' where -1 itself is written. Exit Select still reaches row += 1
                                ' after End Select.
                                If Kanten.TC_TANGEN.TangenKbn.ToString <> InputCharTypeExtend.ToID(clsCst.単元区分.国語) Then
                                    SetCellValue(3, row, "-", False)
                                    Exit Select
                                End If
                            End If
                            SetCellValue(3, row, ten, False)
                            ' Only real averages feed the running total, and suiiFlg records that
                            ' at least one did.
                            If ten <> -1 Then
                                total = CInt(total + ten)
                                suiiFlg = True
                            End If

                        End If
                    Case データ種別.観点合計  '観点得点
                        ' If no column since the last total had a value, the total is written as
                        ' -1. For example, 30 and 25 write 55, and the total and flag then reset
                        ' for the next group.
                        If suiiFlg = False Then total = -1
                        SetCellValue(3, row, total, False)
                        total = 0
                        suiiFlg = False
                End Select
                row += 1
            End If
        Next Kanten

    End Sub

    ''' <summary>
    ''' Writes footer counts and percentages of A, B and C for every 総合評価 or 観点評価 column, reading
    ''' the text already shown in the student rows.
    ''' </summary>
    Private Sub SetFooterData()
        Dim Col As Integer = 2

        For Each Kanten As KANTEN_INFO In L_Kanten
            If Kanten.DataType = データ種別.総合評価 OrElse Kanten.DataType = データ種別.観点評価 Then
                Dim RankA As Integer = 0      'ランクA
                Dim RankB As Integer = 0      'ランクB
                Dim RankC As Integer = 0      'ランクC

                ' Scans the student rows, from just above Row_FooterW up to the first student row
                ' 6. Cells with any other text, such as 欠, are not counted.
                For Row As Integer = Row_FooterW - 1 To 6 Step -1
                    Dim ss As String = Me.FpSpread1_Sheet1.Cells(Row, Col).Text
                    If ss = "A" Then
                        RankA = RankA + 1
                    ElseIf ss = "B" Then
                        RankB = RankB + 1
                    ElseIf ss = "C" Then
                        RankC = RankC + 1
                    End If

                Next Row

                ' All three footer rows are written at the first column of the span that covers
                ' the Row_FooterA cell of this column.
                Dim spanCsell As CellRange = Me.FpSpread1_Sheet1.GetSpanCell(Row_FooterA, Col)
                Dim per As Integer

                ' The percentage is count × 100 divided by the number of A, B and C cells, rounded
                ' down. For example, A=7, B=12, C=1 gives 35%, 60% and 5%. A zero count skips the
                ' division, so an all-empty column gives 0% rather than dividing by zero.
                If RankA <> 0 Then
                    per = ComShare.clsUtil.ToRoundDown((RankA * 100) / (RankA + RankB + RankC), 0)
                Else
                    per = 0
                End If
                ' The count is padded to 2 characters and the percentage to 3, so 7 and 35 appear
                ' as " 7人( 35%)".
                Me.FpSpread1_Sheet1.Cells(Row_FooterA, spanCsell.Column).Value = String.Format("{0}人({1}%)", RankA.ToString.PadLeft(2, " "c), per.ToString.PadLeft(3, " "c))

                If RankB <> 0 Then
                    per = ComShare.clsUtil.ToRoundDown((RankB * 100) / (RankA + RankB + RankC), 0)
                Else
                    per = 0
                End If
                Me.FpSpread1_Sheet1.Cells(Row_FooterB, spanCsell.Column).Value = String.Format("{0}人({1}%)", RankB.ToString.PadLeft(2, " "c), per.ToString.PadLeft(3, " "c))

                If RankC <> 0 Then
                    per = ComShare.clsUtil.ToRoundDown((RankC * 100) / (RankA + RankB + RankC), 0)
                Else
                    per = 0
                End If
                Me.FpSpread1_Sheet1.Cells(Row_FooterC, spanCsell.Column).Value = String.Format("{0}人({1}%)", RankC.ToString.PadLeft(2, " "c), per.ToString.PadLeft(3, " "c))
            End If

            ' Col moves for every entry, as in SetJidoTokuten, so footer columns match the student
            ' columns.
            Col += 1
        Next Kanten

    End Sub

End Class
