' Keeps the evaluation grid FpSpreadGak, its stored evaluation records and its tally areas in
' step. It works in two layouts chosen by _Disp. In 左側, rows are subject/viewpoint lines and
' columns are students. In 上側, rows are students and columns are subject/viewpoint lines. The Get*
' helpers read student, subject and viewpoint codes from the title cell tags. SetHyoka writes an
' edited cell into JD_AYUMI_HYOKA (通知表) or JD_SIDO_HYOKA (指導要録). It then calls SetFooterInfoL or
' SetFooterInfoU, which recount matching marks into FpSpreadR, FpSpreadD, the lblHyoka/lblHyotei
' labels and the last five rows and columns of FpSpreadGak.
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlGlobals
Imports TaldeLix
Imports TaldeLix.clsSYDB
Imports PRJ_TsutiSakusei.mdlInterface
Imports ComDB
Imports ComDB.clsDBMain
Imports ComTeacher
Imports ComTeacher.clsTCDB
Imports ComClass
Imports ComClass.clsCLDB
Imports ComShare.clsUtil
Imports ComShare.clsShare
Imports ComShare.GL.clsGlobal
Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Looks up the subject name for the cell's subject code. In 通知表 mode the lookup is keyed by
    ''' the page number from GetSyoshikiGaki and the subject code. In 指導要録 mode it uses the global
    ''' SY subject list with the subject code alone.
    ''' </summary>
    Private Function GetPrintSubjectNm(ByVal intRow As Integer, ByVal intCol As Integer) As String

        Dim intSubjectCd As Integer = GetSubjectCd(intRow, intCol)

        Select Case _ExecMode
            Case 起動モード.通知表
                ' The key here is the page number for the LMN学習 page, not G_Gaki, so the name
                ' follows the print layout set for that page.
                Dim intPageNo As Integer = GetSyoshikiGaki(EnumPage.LMN学習)
                Dim destTCGakusyu As TC_GAKUSYU_HYOTEI = C_TCN.L_TC_GAKUSYU_HYOTEI.FindData(intPageNo, intSubjectCd)
                Return destTCGakusyu.SubjectNm
            Case 起動モード.指導要録
                Dim destSYSubject As SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT.FindData(intSubjectCd)
                Return destSYSubject.SubjectNm
        End Select

        ' Reached only when _ExecMode is neither mode, so the caller gets an empty name rather
        ' than an error.
        Return String.Empty

    End Function

    ''' <summary>
    ''' 評価DataSet
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <param name="FooterCountFlg"></param>
    ''' <remarks></remarks>
    Private Sub SetHyoka(ByVal intRow As Integer, ByVal intCol As Integer, ByVal FooterCountFlg As Boolean)

        ' All four keys come from the grid's title tags, so the layout in _Disp decides which
        ' header is read. For example, in 左側 the student comes from the column's ROW_Title2 tag
        ' and the subject from the row's COL_Title1 tag.
        Dim strJidoId As String = GetJidoId(intRow, intCol)
        Dim intGaki As Integer = GetGaki(intRow, intCol)
        Dim intKantenCd As Integer
        Dim intSubjectCd As Integer = GetSubjectCd(intRow, intCol)

        intKantenCd = GetKantenCd(intRow, intCol)

        Select Case _ExecMode
            Case 起動モード.通知表
                ' The key fields are assigned from the cell position before SetData. The stored
                ' record is therefore keyed by this cell's student, term, subject and viewpoint,
                ' and its Hyoka is the cell's displayed text.
                Dim destCL As JD_AYUMI_HYOKA = C_CL.L_JD_AYUMI_HYOKA.FindData(strJidoId, intGaki, intSubjectCd, intKantenCd)
                destCL.JidoId = strJidoId
                destCL.Gaki = intGaki
                destCL.SubjectCd = intSubjectCd
                destCL.KantenCd = intKantenCd
                destCL.Hyoka = FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Text
                C_CL.L_JD_AYUMI_HYOKA.SetData(destCL)

                ' The text colour is recomputed after the record is saved, and only in 通知表 mode.
                FpSpreadGak.ActiveSheet.Cells(intRow, intCol).ForeColor = GetHyokaColor(intRow, intCol)

                '評定自動転記ONの時
                If _HyoteiAutoFlg = True Then
                    ' Runs after SetData, so the evaluation just stored is in the list when the
                    ' automatic rating is derived. HaneiHyoteiAutoValue then carries the result
                    ' back for the same student, term and subject.
                    C_CL.L_JD_AYUMI_HYOKA.SetHyoteiAutoValue(C_TCN, C_CL, strJidoId, GetSyoshikiGaki(EnumPage.LMN学習), intGaki, intSubjectCd, G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai)
                    HaneiHyoteiAutoValue(strJidoId, intGaki, intSubjectCd)
                End If


            Case 起動モード.指導要録
                ' In 指導要録 mode the grid's viewpoint code is converted with GetPKanten. The same
                ' converted value is used both to find the record and to key it.
                Dim destCL As JD_SIDO_HYOKA = C_CL.L_JD_SIDO_HYOKA.FindData(strJidoId, intGaki, intSubjectCd, GetPKanten(intKantenCd))
                destCL.JidoId = strJidoId
                destCL.Gaki = intGaki
                destCL.SubjectCd = intSubjectCd
                destCL.KantenCd = GetPKanten(intKantenCd)
                destCL.Hyoka = FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Text
                C_CL.L_JD_SIDO_HYOKA.SetData(destCL)

                '評定自動転記ONの時
                If _HyoteiAutoFlg = True Then
                    C_CL.L_JD_SIDO_HYOKA.SetHyoteiAutoValue(C_TCN, C_CL, strJidoId, intGaki, intSubjectCd)
                    HaneiHyoteiAutoValue(strJidoId, intGaki, intSubjectCd)
                End If
        End Select


        ' With FooterCountFlg False the tallies are left stale, so a caller that writes many cells
        ' this way must refresh the footers itself afterwards. The row and column are passed on so
        ' that only the affected per-line count is rewritten.
        If FooterCountFlg = True Then
            Select Case _Disp
                Case 観点の位置.左側 : SetFooterInfoL(intRow, intCol)
                Case 観点の位置.上側 : SetFooterInfoU(intRow, intCol)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' 評定DataSet
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <param name="FooterCountFlg"></param>
    ''' <remarks></remarks>
    Private Sub SetHyotei(ByVal intRow As Integer, ByVal intCol As Integer, ByVal FooterCountFlg As Boolean)

        ' A rating cell needs no record written here; it only refreshes the tallies when
        ' FooterCountFlg is True, using the layout in _Disp.
        If FooterCountFlg = True Then
            Select Case _Disp
                Case 観点の位置.左側 : SetFooterInfoL(intRow, intCol)
                Case 観点の位置.上側 : SetFooterInfoU(intRow, intCol)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' 評価の確定フラグ
    ''' </summary>
    ''' <param name="intRow">行</param>
    ''' <param name="intCol">列</param>
    ''' <param name="Value">確定フラグ</param>
    ''' <remarks></remarks>
    Private Sub SetKakuteiFlg(ByVal intRow As Integer, ByVal intCol As Integer, ByVal Value As Boolean)
        ' Writes the confirmed flag into the line's title cell: COL_Title2 of the row in 左側, or
        ' ROW_Title2 of the column in 上側. bolHyoteiFlg stays True except in 通知表 mode when the
        ' subject's HyouteiFlg is 0. When ratings are shown and automatic transfer is off, every
        ' line takes the flag. Otherwise only lines whose title marks them as HYOKA_KBN do, and
        ' other lines return without change.
        Select Case _Disp
            Case 観点の位置.左側
                Dim bolHyoteiFlg As Boolean = True
                If _ExecMode = 起動モード.通知表 Then
                    Dim intSubjectCd As Integer = GetSubjectCd(intRow, intCol)
                    ' This lookup uses G_Gaki as its first key, unlike GetPrintSubjectNm, which
                    ' uses the page number from GetSyoshikiGaki.
                    Dim desTCGakusyuHyotei As TC_GAKUSYU_HYOTEI = C_TCN.L_TC_GAKUSYU_HYOTEI.FindData(G_Gaki, intSubjectCd)
                    If desTCGakusyuHyotei.HyouteiFlg = 0 Then bolHyoteiFlg = False
                End If
                '評定表示かつ評定自動転記がOFF
                If bolHyoteiFlg = True AndAlso _HyoteiAutoFlg = False Then
                    '処理なし
                Else
                    'タイトル行の評定(評価)は評価ではない
                    If GetHyokaHyotei(intRow, COL_Title2) <> HYOKA_KBN Then Exit Sub
                End If
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title2).Value = Value

            Case 観点の位置.上側
                Dim bolHyoteiFlg As Boolean = True
                If _ExecMode = 起動モード.通知表 Then
                    Dim intSubjectCd As Integer = GetSubjectCd(intRow, intCol)
                    Dim desTCGakusyuHyotei As TC_GAKUSYU_HYOTEI = C_TCN.L_TC_GAKUSYU_HYOTEI.FindData(G_Gaki, intSubjectCd)
                    If desTCGakusyuHyotei.HyouteiFlg = 0 Then bolHyoteiFlg = False
                End If
                '評定表示かつ評定自動転記がOFF
                If bolHyoteiFlg = True AndAlso _HyoteiAutoFlg = False Then
                    '処理なし
                Else
                    'タイトル行の評定(評価)は評価ではない
                    If GetHyokaHyotei(ROW_Title2, intCol) <> HYOKA_KBN Then Exit Sub
                End If
                FpSpreadGak.ActiveSheet.Cells(ROW_Title2, intCol).Value = Value
        End Select
    End Sub

    ''' <summary>
    ''' Recounts tallies for the 左側 layout. The first pass goes over each kind (HYOKA_KBN, then
    ''' HYOTEI_KBN) and each of the five target marks held in FpSpreadR's title tags. Per grid row
    ''' it counts the cells equal to the mark and the non-empty cells, then writes a per-row figure
    ''' and a grand total label. The second pass fills FpSpreadD with per-column counts of each
    ''' FpSpreadD title mark. Row and Col of -1 mean every row or column.
    ''' </summary>
    Private Sub SetFooterInfoL(ByVal Row As Integer, ByVal Col As Integer)

        Dim i, j, n, cnt, cntJitu As Integer
        Dim strFooterHyka As String
        Dim lblHyoka As Label
        Dim intRowTitle3, intColTitle3 As Integer
        Dim strTitle As String
        Dim intHaniRowFr, intHaniRowTo As Integer

        '評価/評定の2行
        For i = HYOKA_KBN To HYOTEI_KBN

            '一人目~五人目
            For n = COL_R_1 To COL_R_5

                ' cnt and cntJitu add up over all rows of the current kind and feed the label,
                ' while the intHani pair is reset for each row.
                cnt = 0
                cntJitu = 0
                strFooterHyka = String.Empty

                Select Case i
                    Case HYOKA_KBN
                        ' The target mark for slot n sits in the Tag of FpSpreadR's title row:
                        ' ROW_Title1 for evaluations and ROW_Title2 for ratings. An empty tag
                        ' means the slot is unused.
                        strFooterHyka = FpSpreadR.ActiveSheet.Cells(ROW_Title1, n).Tag.ToString
                    Case HYOTEI_KBN
                        strFooterHyka = FpSpreadR.ActiveSheet.Cells(ROW_Title2, n).Tag.ToString
                End Select

                If String.IsNullOrEmpty(strFooterHyka) = False Then
                    ' Rows are walked by FpSpreadR's row count, so FpSpreadR's data rows must line
                    ' up with FpSpreadGak's rows.
                    For intRowTitle3 = ROW_Title3 + 1 To FpSpreadR.ActiveSheet.RowCount - 1
                        If GetHyokaHyotei(intRowTitle3, COL_Title2) = i Then

                            intHaniRowFr = 0
                            intHaniRowTo = 0
                            ' Stops at ColumnCount - 6 so the five footer columns at the right of
                            ' FpSpreadGak are not counted as students.
                            For intColTitle3 = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                                ' Only columns whose ROW_Title3 tag equals G_Gaki as text are
                                ' counted, so other terms shown in the grid are ignored.
                                If FpSpreadGak.ActiveSheet.Cells(ROW_Title3, intColTitle3).Tag.ToString <> G_Gaki.ToString Then Continue For
                                If FpSpreadGak.ActiveSheet.Cells(intRowTitle3, intColTitle3).Text = strFooterHyka Then
                                    intHaniRowFr = intHaniRowFr + 1
                                    cnt = cnt + 1
                                End If
                                If String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(intRowTitle3, intColTitle3).Text) = False Then
                                    intHaniRowTo = intHaniRowTo + 1
                                    cntJitu = cntJitu + 1
                                End If
                            Next

                            ' The per-row figure is written only for the edited row, or for every
                            ' row when Row is -1. cnt and cntJitu still take in all rows, so the
                            ' label total is always complete.
                            If Row = -1 OrElse intRowTitle3 = Row Then
                                If chkDisp.Checked = False Then
                                    FpSpreadR.ActiveSheet.Cells(intRowTitle3, n).Value = intHaniRowFr
                                    FpSpreadGak.ActiveSheet.Cells(intRowTitle3, GetFooterGakCol(n)).Value = intHaniRowFr
                                Else
                                    If intHaniRowTo = 0 Then
                                        FpSpreadR.ActiveSheet.Cells(intRowTitle3, n).Value = 0
                                        FpSpreadGak.ActiveSheet.Cells(intRowTitle3, GetFooterGakCol(n)).Value = 0
                                    Else
                                        ' Percentage mode: for example, 3 matches among 8 filled
                                        ' cells gives 37.5, which is passed to ToRoundDown with 0
                                        ' digits. A row with no filled cells is shown as 0 so it
                                        ' never divides by zero.
                                        FpSpreadR.ActiveSheet.Cells(intRowTitle3, n).Value = ToRoundDown(intHaniRowFr / intHaniRowTo * 100, 0)
                                        FpSpreadGak.ActiveSheet.Cells(intRowTitle3, GetFooterGakCol(n)).Value = ToRoundDown(intHaniRowFr / intHaniRowTo * 100, 0)
                                    End If
                                End If
                            End If
                        End If
                    Next

                End If

                ' Picks the label whose name ends in n + 1, searching nested controls, so slot n
                ' uses the label named lblHyoka or lblHyotei followed by n + 1.
                lblHyoka = Nothing
                Select Case i
                    Case HYOKA_KBN : lblHyoka = DirectCast(Me.Controls.Find("lblHyoka" & (n + 1).ToString, True)(0), Label)
                    Case HYOTEI_KBN : lblHyoka = DirectCast(Me.Controls.Find("lblHyotei" & (n + 1).ToString, True)(0), Label)
                End Select
                ' In 通知表 mode the rating label is shown only when IsHyoteiEnabled allows it. For
                ' G_Gaki 9 the choice also depends on rdbNenkan2.Checked; for any other term it
                ' passes False.
                If i = HYOTEI_KBN AndAlso _ExecMode = 起動モード.通知表 Then
                    If G_Gaki = 9 Then
                        lblHyoka.Visible = IsHyoteiEnabled(DBGlobal.G_TC, C_TCN, G_Nen, G_Gaki, rdbNenkan2.Checked)
                    Else
                        lblHyoka.Visible = IsHyoteiEnabled(DBGlobal.G_TC, C_TCN, G_Nen, G_Gaki, False)
                    End If
                End If

                ' An unused slot or a hidden rating label gets blank text. The footer cell still
                ' receives five spaces, so the combined footer text keeps a fixed width.
                If String.IsNullOrEmpty(strFooterHyka) = True OrElse lblHyoka.Visible = False Then
                    lblHyoka.Text = String.Empty
                    Select Case i
                        ' The evaluation pass assigns the footer cell and the rating pass appends
                        ' to it. This works only because the outer loop finishes every HYOKA_KBN
                        ' slot before any HYOTEI_KBN slot; otherwise the appends would pile onto
                        ' old text.
                        Case HYOKA_KBN : FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), GetFooterGakCol(COL_R_1)).Value = Space(5)
                        Case HYOTEI_KBN : FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), GetFooterGakCol(COL_R_1)).Value &= " " & Space(5)
                    End Select

                Else
                    If chkDisp.Checked = False Then
                        ' Count mode label: a mark A with 5 matches reads "A=  5", because the
                        ' number is left-padded to three characters.
                        lblHyoka.Text = strFooterHyka & "=" & cnt.ToString.PadLeft(3, " ")
                    Else
                        If cntJitu = 0 Then
                            lblHyoka.Text = strFooterHyka & "=" & "0".PadLeft(3, " ")
                        Else
                            ' Percentage of all filled cells of this kind across all rows,
                            ' computed the same way as the per-row figure.
                            lblHyoka.Text = strFooterHyka & "=" & ToRoundDown(cnt / cntJitu * 100, 0).ToString.PadLeft(3, " ")
                        End If
                    End If
                    Select Case i
                        Case HYOKA_KBN
                            If String.IsNullOrEmpty(lblHyoka.Text) = False Then
                                FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), GetFooterGakCol(COL_R_1)).Value = lblHyoka.Text
                            Else
                                FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), GetFooterGakCol(COL_R_1)).Value = Space(5)
                            End If
                        Case HYOTEI_KBN
                            If String.IsNullOrEmpty(lblHyoka.Text) = False Then
                                FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), GetFooterGakCol(COL_R_1)).Value &= " " & lblHyoka.Text
                            Else
                                FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), GetFooterGakCol(COL_R_1)).Value &= " " & Space(5)
                            End If
                    End Select
                End If

            Next
        Next

        ' The second pass counts in the other direction. For each FpSpreadD title mark and each
        ' FpSpreadD column, it counts HYOKA_KBN rows of FpSpreadGak whose cell equals the mark.
        ' Unlike the first pass, there is no G_Gaki filter and no percentage mode.
        For i = ROW_D_1 To ROW_D_5
            strTitle = FpSpreadD.ActiveSheet.Cells(i, COL_Title1).Tag.ToString
            If String.IsNullOrEmpty(strTitle) = False Then
                For j = COL_Title3 + 1 To FpSpreadD.ActiveSheet.ColumnCount - 1
                    If Col = -1 OrElse j = Col Then
                        intHaniRowFr = 0
                        intHaniRowTo = 0
                        ' RowCount - 6 keeps the five footer rows at the bottom of FpSpreadGak out
                        ' of the count.
                        For intRowTitle3 = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6
                            If GetHyokaHyotei(intRowTitle3, COL_Title2) = HYOKA_KBN Then
                                If FpSpreadGak.ActiveSheet.Cells(intRowTitle3, j).Text = strTitle Then
                                    intHaniRowFr = intHaniRowFr + 1
                                End If
                                If String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(intRowTitle3, j).Text) = False Then
                                    intHaniRowTo = intHaniRowTo + 1
                                End If
                            End If
                        Next

                        ' The count goes both to FpSpreadD and to the matching footer row of
                        ' FpSpreadGak, so the two views show the same number.
                        FpSpreadD.ActiveSheet.Cells(i, j).Value = intHaniRowFr
                        FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(i), j).Value = intHaniRowFr

                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Mirror of SetFooterInfoL for the 上側 layout. Target marks come from FpSpreadD's COL_Title1
    ''' (evaluation) and COL_Title2 (rating) tags, and are counted down each grid column. Only rows
    ''' whose COL_Title3 tag equals G_Gaki are counted, and the per-column figures go to FpSpreadD.
    ''' The second pass fills FpSpreadR with per-row counts of FpSpreadR's title marks across
    ''' HYOKA_KBN columns. Col and Row of -1 refresh every column or row.
    ''' </summary>
    Private Sub SetFooterInfoU(ByVal Row As Integer, ByVal Col As Integer)

        Dim i, n, cnt, cntJitu As Integer
        Dim strFooterHyka As String
        Dim lblHyoka As Label
        Dim intRowTitle3, intColTitle3 As Integer
        Dim strTitle As String
        Dim intHaniRowFr, intHaniRowTo, intHaniColFr, intHaniColTo As Integer

        '評価/評定の2行
        For i = HYOKA_KBN To HYOTEI_KBN

            '一人目~五人目
            For n = ROW_D_1 To ROW_D_5

                cnt = 0
                cntJitu = 0
                strFooterHyka = String.Empty

                Select Case i
                    Case HYOKA_KBN
                        strFooterHyka = FpSpreadD.ActiveSheet.Cells(n, COL_Title1).Tag.ToString
                    Case HYOTEI_KBN
                        strFooterHyka = FpSpreadD.ActiveSheet.Cells(n, COL_Title2).Tag.ToString
                End Select

                If String.IsNullOrEmpty(strFooterHyka) = False Then
                    ' Columns are walked by FpSpreadD's column count, so FpSpreadD must share
                    ' FpSpreadGak's column positions.
                    For intColTitle3 = COL_Title3 + 1 To FpSpreadD.ActiveSheet.ColumnCount - 1
                        If GetHyokaHyotei(ROW_Title2, intColTitle3) = i Then

                            intHaniColFr = 0
                            intHaniColTo = 0
                            ' RowCount - 6 excludes the five footer rows, and the G_Gaki check on
                            ' each row's COL_Title3 tag skips rows from other terms.
                            For intRowTitle3 = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6
                                If FpSpreadGak.ActiveSheet.Cells(intRowTitle3, COL_Title3).Tag.ToString <> G_Gaki.ToString Then Continue For
                                If FpSpreadGak.ActiveSheet.Cells(intRowTitle3, intColTitle3).Text = strFooterHyka Then
                                    intHaniColFr = intHaniColFr + 1
                                    cnt = cnt + 1
                                End If
                                If String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(intRowTitle3, intColTitle3).Text) = False Then
                                    intHaniColTo = intHaniColTo + 1
                                    cntJitu = cntJitu + 1
                                End If
                            Next

                            ' Only the edited column, or all of them when Col is -1, gets its
                            ' figure rewritten; the running totals for the label still cover every
                            ' column.
                            If Col = -1 OrElse intColTitle3 = Col Then
                                If chkDisp.Checked = False Then
                                    FpSpreadD.ActiveSheet.Cells(n, intColTitle3).Value = intHaniColFr
                                    FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), intColTitle3).Value = intHaniColFr
                                Else
                                    If intHaniColTo = 0 Then
                                        FpSpreadD.ActiveSheet.Cells(n, intColTitle3).Value = 0
                                        FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), intColTitle3).Value = 0
                                    Else
                                        FpSpreadD.ActiveSheet.Cells(n, intColTitle3).Value = ToRoundDown(intHaniColFr / intHaniColTo * 100, 0)
                                        FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), intColTitle3).Value = ToRoundDown(intHaniColFr / intHaniColTo * 100, 0)
                                    End If
                                End If
                            End If
                        End If
                    Next

                End If

                lblHyoka = Nothing
                Select Case i
                    Case HYOKA_KBN : lblHyoka = DirectCast(Me.Controls.Find("lblHyoka" & (n + 1).ToString, True)(0), Label)
                    Case HYOTEI_KBN : lblHyoka = DirectCast(Me.Controls.Find("lblHyotei" & (n + 1).ToString, True)(0), Label)
                End Select
                If i = HYOTEI_KBN AndAlso _ExecMode = 起動モード.通知表 Then
                    If G_Gaki = 9 Then
                        lblHyoka.Visible = IsHyoteiEnabled(DBGlobal.G_TC, C_TCN, G_Nen, G_Gaki, rdbNenkan2.Checked)
                    Else
                        lblHyoka.Visible = IsHyoteiEnabled(DBGlobal.G_TC, C_TCN, G_Nen, G_Gaki, False)
                    End If
                End If
                If String.IsNullOrEmpty(strFooterHyka) = True OrElse lblHyoka.Visible = False Then
                    lblHyoka.Text = String.Empty
                    Select Case i
                        Case HYOKA_KBN : FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), GetFooterGakCol(COL_R_1)).Value = Space(5)
                        Case HYOTEI_KBN : FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), GetFooterGakCol(COL_R_1)).Value &= " " & Space(5)
                    End Select

                Else
                    If chkDisp.Checked = False Then
                        lblHyoka.Text = strFooterHyka & "=" & cnt.ToString.PadLeft(3, " ")
                    Else
                        If cntJitu = 0 Then
                            lblHyoka.Text = strFooterHyka & "=" & "0".PadLeft(3, " ")
                        Else
                            lblHyoka.Text = strFooterHyka & "=" & ToRoundDown(cnt / cntJitu * 100, 0).ToString.PadLeft(3, " ")
                        End If
                    End If
                    Select Case i
                        Case HYOKA_KBN
                            If String.IsNullOrEmpty(lblHyoka.Text) = False Then
                                FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), GetFooterGakCol(COL_R_1)).Value = lblHyoka.Text
                            Else
                                FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), GetFooterGakCol(COL_R_1)).Value = Space(5)
                            End If
                        Case HYOTEI_KBN
                            ' The rating text is appended after the evaluation text written in the
                            ' first pass of the outer loop. When it is blank or hidden, five
                            ' spaces are appended instead.
                            If String.IsNullOrEmpty(lblHyoka.Text) = False AndAlso lblHyoka.Visible = True Then
                                FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), GetFooterGakCol(COL_R_1)).Value &= " " & lblHyoka.Text
                            Else
                                FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(n), GetFooterGakCol(COL_R_1)).Value &= " " & Space(5)
                            End If
                    End Select
                End If

            Next
        Next

        ' Second pass: for each FpSpreadR title mark, counts across the HYOKA_KBN columns of each
        ' data row. The raw count is written to FpSpreadR and to the matching footer column of
        ' FpSpreadGak, regardless of chkDisp.
        For i = COL_R_1 To COL_R_5
            strTitle = FpSpreadR.ActiveSheet.Cells(ROW_Title1, i).Tag.ToString
            If String.IsNullOrEmpty(strTitle) = False Then
                For intRowTitle3 = ROW_Title3 + 1 To FpSpreadR.ActiveSheet.RowCount - 1
                    If Row = -1 OrElse intRowTitle3 = Row Then
                        intHaniRowFr = 0
                        intHaniRowTo = 0
                        For intColTitle3 = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                            If GetHyokaHyotei(ROW_Title2, intColTitle3) = HYOKA_KBN Then
                                If FpSpreadGak.ActiveSheet.Cells(intRowTitle3, intColTitle3).Text = strTitle Then
                                    intHaniRowFr = intHaniRowFr + 1
                                End If
                                If String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(intRowTitle3, intColTitle3).Text) = False Then
                                    intHaniRowTo = intHaniRowTo + 1
                                End If
                            End If
                        Next

                        ' Rows after ROW_Title3 are indexed the same way in FpSpreadR and
                        ' FpSpreadGak, so one row number addresses both.
                        FpSpreadR.ActiveSheet.Cells(intRowTitle3, i).Value = intHaniRowFr
                        FpSpreadGak.ActiveSheet.Cells(intRowTitle3, GetFooterGakCol(i)).Value = intHaniRowFr
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Maps a footer slot index to one of the last five rows. For example, slot 0 on a 30-row sheet
    ''' gives row 25. The counting loops stop at RowCount - 6 so that these rows are never read as
    ''' data.
    ''' </summary>
    Private Function GetFooterGakRow(ByVal intRow As Integer) As Integer
        Return FpSpreadGak.ActiveSheet.RowCount - 5 + intRow
    End Function

    ''' <summary>
    ''' Same mapping for columns: slot 0 on a 40-column sheet gives column 35, the first of the five
    ''' trailing footer columns.
    ''' </summary>
    Private Function GetFooterGakCol(ByVal intCol As Integer) As Integer
        Return FpSpreadGak.ActiveSheet.ColumnCount - 5 + intCol
    End Function

    ''' <summary>
    ''' Shows or hides the footer rows and columns of FpSpreadGak. Hiding affects all five in each
    ''' direction. Showing affects only slots whose index + 1 is within _FooterCount, and slots
    ''' beyond that keep their current visibility.
    ''' </summary>
    Private Sub SetFooterGakDisp(ByVal Visible As Boolean)
        Select Case _Disp
            Case 観点の位置.左側
                For i As Integer = ROW_D_1 To ROW_D_5
                    ' With _FooterCount 3, showing reaches indexes 0 to 2, assuming the slot
                    ' indexes start at 0.
                    If Visible = False OrElse i + 1 <= _FooterCount Then
                        FpSpreadGak.ActiveSheet.Rows(GetFooterGakRow(i)).Visible = Visible
                    End If
                Next
                For i As Integer = COL_R_1 To COL_R_5
                    If Visible = False OrElse i + 1 <= _FooterCount Then
                        FpSpreadGak.ActiveSheet.Columns(GetFooterGakCol(i)).Visible = Visible
                    End If
                Next

            Case 観点の位置.上側
                For i As Integer = ROW_D_1 To ROW_D_5
                    If Visible = False OrElse i + 1 <= _FooterCount Then
                        FpSpreadGak.ActiveSheet.Rows(GetFooterGakRow(i)).Visible = Visible
                    End If
                Next
                For i As Integer = COL_R_1 To COL_R_5
                    If Visible = False OrElse i + 1 <= _FooterCount Then
                        FpSpreadGak.ActiveSheet.Columns(GetFooterGakCol(i)).Visible = Visible
                    End If
                Next

        End Select

    End Sub

    ''' <summary>
    ''' The student ID comes from the title tag on the student's side of the grid. In 左側 that is the
    ''' column's ROW_Title2 tag; in 上側 it is the row's COL_Title2 tag. For any other layout the
    ''' result is an empty string.
    ''' </summary>
    Private Function GetJidoId(ByVal intRow As Integer, ByVal intCol As Integer) As String
        Dim ret As String = String.Empty

        Select Case _Disp
            Case 観点の位置.左側 : ret = FpSpreadGak.ActiveSheet.Cells(ROW_Title2, intCol).Tag.ToString
            Case 観点の位置.上側 : ret = FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title2).Tag.ToString
        End Select

        Return ret

    End Function

    ''' <summary>
    ''' Returns -1 when _Disp is neither layout. Otherwise the tag text is converted implicitly to
    ''' Integer, so the tag must hold a numeric subject code.
    ''' </summary>
    Private Function GetSubjectCd(ByVal intRow As Integer, ByVal intCol As Integer) As Integer
        Dim ret As Integer = -1

        Select Case _Disp
            Case 観点の位置.左側 : ret = FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title1).Tag.ToString
            Case 観点の位置.上側 : ret = FpSpreadGak.ActiveSheet.Cells(ROW_Title1, intCol).Tag.ToString
        End Select

        Return ret

    End Function

    ''' <summary>
    ''' Returns -1 when the viewpoint tag is empty, for example on a title or rating line. SetHyoka
    ''' passes that -1 on as the KantenCd, or to GetPKanten in 指導要録 mode.
    ''' </summary>
    Private Function GetKantenCd(ByVal intRow As Integer, ByVal intCol As Integer) As Integer
        Dim ret As Integer = -1

        Select Case _Disp
            Case 観点の位置.左側
                If String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title3).Tag.ToString) = False Then
                    ret = FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title3).Tag.ToString
                End If
            Case 観点の位置.上側
                If String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(ROW_Title3, intCol).Tag.ToString) = False Then
                    ret = FpSpreadGak.ActiveSheet.Cells(ROW_Title3, intCol).Tag.ToString
                End If
        End Select

        Return ret

    End Function

End Class
