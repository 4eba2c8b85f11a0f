' Fills the score grids for the current unit and saves what was entered, as part of the
' ComTokutenSyo form. ProcSearchEx clears the grids and rebuilds one of two layouts chosen by
' _Disp. Layout 1 (FpSpread1) shows one student with a row per sub-question. Layout 2 (FpSpread2)
' shows every student as a row and every sub-question as a column. In both, stored scores are
' looked up by student, section type, subject, unit and RenNo, and absent students get "欠" instead
' of a score. ProcExecute validates and builds the records, then writes them all in one database
' transaction, while ControlDisp and KojinWriteLine handle panel visibility and row borders for
' the chosen layout.
Imports ComLib
Imports ComLib.LIB
Imports ComClass
Imports ComTeacher
Imports ComTangen
Imports ComClass.CL
Imports ComDB
Imports ComShare
Imports ComShare.DB
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.MS
Imports ComShare.IP
Imports GrapeCity.Win.Input
Imports ComShare.AC
Imports ComShare.XL
Imports ComShare.XP
Imports ComShare.CF
Imports ComSpread
Imports TaldeLix.SY
Imports FarPoint.Win.Spread
Partial Public Class ComTokutenSyo
    Inherits ComControl.ComHimaFormC

    '********************************************************************************
    '*機能：小設問別得点入力クラス
    '********************************************************************************

#Region "画面展開フォーカス対応処理"

    ''' <summary>
    ''' Rebuilds the grid for the current _Disp and _InputMode in a fixed order: clear, header data,
    ''' cell states, then scores. Cursor and kanten panel setup come last because they depend on the
    ''' finished grid. SetLstJido re-selects the stored student, SetChkInput is passed on to the
    ''' kanten info calls, and SetKanten decides whether that info is cleared first.
    ''' </summary>
    Private Sub ProcSearchEx(ByVal SetLstJido As Boolean _
                           , ByVal SetChkInput As Boolean _
                           , ByVal SetKanten As Boolean)

        Dim dte As DateTime = Now

        ' Stays -1 unless the list layout finds the selected student's row. In that case the
        ' cursor is placed there at the end.
        Dim setRow As Integer = -1     '選択中の行Index

        If SetKanten Then ClearKantenInfo(SetChkInput)

        'スプレッド情報クリア
        ResetSpread()

        ' Setting SelectedValue and reading it back makes _JidoId hold whatever the list actually
        ' accepted. The step is skipped when there are no students, so _JidoId keeps its earlier
        ' value.
        If SetLstJido AndAlso C_CL.L_JD_BASE.LIST.Count > 0 Then
            lstJido.SelectedValue = _SelectJidoId
            _JidoId = lstJido.SelectedValue
        End If

        '小設問情報セット
        Set小設問情報()

        ' The section type is part of the key for every score lookup below: 1 for score input, 2
        ' for the other mode. Records stored under one type are never shown in the other mode.
        Dim setSectionType As Integer
        If _InputMode = 入力モード.得点入力 Then
            setSectionType = 1
        Else
            setSectionType = 2
        End If

        Dim chkKetsu As Boolean                               '欠フラグ判定
        ' Reset before filling. Only the individual layout sets it again, so the list layout
        ' always leaves it at "0".
        _Ketsu = "0"
        ' Any value other than 1 or 2 fills no grid but still runs the status, spread control and
        ' cursor steps below.
        Select Case _Disp
            Case 1

                '個人別
                Dim rowIdx As Integer

                'データセット
                If _InputMode = 入力モード.得点入力 Then
                    ' Data rows run from P_ROW_Title + 1 to RowCount - 1, which is exactly one row
                    ' per sub-question. For example, if P_ROW_Title were 2 with 5 sub-questions,
                    ' RowCount would be 8 and rows 3 to 7 would hold the data.
                    FpSpread1.ActiveSheet.RowCount = P_ROW_Title + _小設問情報.Count + 1
                Else
                    FpSpread1.ActiveSheet.RowCount = P_ROW_Title + _小設問情報.Count + 1
                End If

                'セル情報セット
                For rowIdx = P_ROW_Title + 1 To FpSpread1.ActiveSheet.RowCount - 1
                    'セルの高さ設定
                    FpSpread1.ActiveSheet.Rows(rowIdx).Height = P_SIZE_ROW
                Next

                '区切り線追加
                KojinWriteLine()

                '地歴データの長さと配点データの長さが異なる場合を考慮に入れる必要あり
                '(得点入力と学取分析反映時は地歴データの長さが基準となり、他は配点データの長さが基準となる


                Dim chkKantenNo As Integer = -1
                ' No counts groups of consecutive sub-questions sharing a KantenCd, and No2 is the
                ' 1-based row offset. For codes 1,1,2,3,3, No runs 1,1,2,3,3, so only the code-2
                ' row gets the alternate colour.
                Dim No As Integer = 0
                Dim No2 As Integer = 1

                For Each obj In _小設問情報
                    rowIdx = P_ROW_Title + No2

                    ' Compares with the previous object's code only. A code that reappears after a
                    ' different one starts a new group.
                    If chkKantenNo <> obj.KantenCd Then
                        No = No + 1
                    End If

                    If _InputMode = 入力モード.得点入力 Then
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_KantenNm).Value = obj.KantenNm
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_Daisetsu).Value = obj.Daisetsu
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_Cyusetsu).Value = obj.Cyusetsu
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_Syosetsu).Value = obj.Syosetsu
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_Haiten).Value = obj.Haiten
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_RenNo).Value = obj.RenNo
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_KantenCd).Value = obj.KantenCd
                        ' The whole sub-question object is kept in the cell's Tag so later code
                        ' can reach it from the grid without another lookup.
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_KantenCd).Tag = obj

                        If No Mod 2 = 0 Then
                            '背景色セット
                            FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_KantenNm, rowIdx, P_COL_Tokuten).BackColor = CLR_HeadAlternatingKanten
                        End If
                    Else
                        ' In this mode every value moves one column to the right: AB goes in the
                        ' KantenNm column, KantenNm in the Daisetsu column and Daisetsu in the
                        ' Cyusetsu column. Cyusetsu itself is not shown.
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_KantenNm).Value = obj.AB
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_Daisetsu).Value = obj.KantenNm
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_Cyusetsu).Value = obj.Daisetsu
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_Syosetsu).Value = obj.Syosetsu
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_Haiten).Value = obj.Haiten
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_RenNo).Value = obj.RenNo
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_KantenCd).Value = obj.KantenCd
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_KantenCd).Tag = obj

                        ' Here the alternate colour comes from the object's B flag, not from
                        ' grouping by KantenCd.
                        If obj.B Then
                            '背景色セット
                            FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_KantenNm, rowIdx, P_COL_Tokuten).BackColor = CLR_HeadAlternatingKanten
                        End If
                    End If
                    chkKantenNo = obj.KantenCd
                    No2 = No2 + 1
                Next
                'セルの状態を設定
                For rowIdx = P_ROW_Title + 1 To FpSpread1.ActiveSheet.RowCount - 1
                    ' Cell states are applied after every row holds its values and before scores
                    ' are written.
                    CellSetInfo(rowIdx)
                Next

                '欠者判定
                chkKetsu = GetKetsu(_JidoId)


                ' Rows with a RenNo get the student's stored score for that sub-question. Rows
                ' without one get the supplementary evaluation keyed by _TangenHojo.RenNo and are
                ' coloured by its value.
                For rowIdx = P_ROW_Title + 1 To FpSpread1.ActiveSheet.RowCount - 1

                    Dim RenNo As String = FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_RenNo).Text

                    If Not String.IsNullOrEmpty(RenNo) Then

                        ' A score is written only when a record is found (non-empty JidoId) and it
                        ' is not marked deleted (DelFlg 1). Otherwise the cell keeps whatever
                        ' CellSetInfo left there.
                        Dim objTokuten As JD_TOKUTEN_SYO = C_CL.L_JD_TOKUTEN_SYO.FindData( _
                                           _JidoId, setSectionType, G_SubjectCd, _TangenCd, RenNo)
                        '欠者判定
                        If Not String.IsNullOrEmpty(objTokuten.JidoId) AndAlso objTokuten.DelFlg <> 1 Then
                            '欠者の場合
                            If chkKetsu = True Then
                                ' The absence check is made once per student, so every row that
                                ' writes _Ketsu writes the same value. If no row has a live
                                ' record, _Ketsu stays "0".
                                _Ketsu = "1"
                                ''欠者の場合
                                FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_Tokuten).Value = "欠"
                            Else
                                _Ketsu = "0"
                                ' The stored score is converted with gfncEmptyCnvInt and then
                                ' passed through GetHyokaValue1 with the row, so the row decides
                                ' how the number is displayed.
                                FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_Tokuten).Value = GetHyokaValue1(rowIdx, gfncEmptyCnvInt(objTokuten.Tokuten))
                            End If
                        End If
                    Else

                        Dim setTokuten As JD_TOKUTEN_HOJO = C_CL.L_JD_TOKUTEN_HOJO.FindData(G_Gaki, _JidoId, G_SubjectCd, _TangenCd, _TangenHojo.RenNo)
                        FpSpread1.ActiveSheet.Cells(rowIdx, P_COL_Tokuten).Value = setTokuten.Hyoka
                        SetHyokaColor(rowIdx, P_COL_Tokuten)
                    End If

                Next

            ' List layout: students are rows starting at L_ROW_KantenCd + 1, and sub-questions are
            ' columns starting at L_COL_Ketsu + 1.
            Case 2

                '一覧
                Dim colIdx As Integer

                'データーセット
                FpSpread2.ActiveSheet.RowCount = L_ROW_KantenCd + C_CL.L_JD_BASE.LIST.Count + 1

                'セル情報セット
                For colIdx = L_COL_Ketsu + _小設問情報.Count + 1 To FpSpread2.ActiveSheet.ColumnCount - 1
                    ' Columns past the last sub-question are hidden, counting sub-questions from
                    ' _小設問情報. For example, with 4 sub-questions, every column from L_COL_Ketsu + 5
                    ' onward is hidden.
                    FpSpread2.ActiveSheet.Columns(colIdx).Visible = False
                Next

                '行選択の高さを設定
                For colIdx = L_ROW_KantenCd + 1 To FpSpread2.ActiveSheet.RowCount - 1
                    'セルの高さ設定
                    FpSpread2.ActiveSheet.Rows(colIdx).Height = L_SIZE_ROW
                Next

                'データがある場合区切り線追加
                If FpSpread2.ActiveSheet.RowCount - 1 >= L_ROW_KantenCd + 1 Then
                    '横方向の区切り線
                    FpSpread2.CustomCellSetLineOnly(L_ROW_KantenCd + 1, L_COL_MeiboNo, L_ROW_KantenCd + 1, FpSpread2.ActiveSheet.ColumnCount - 1, Color.Black, 1, False, True, False, False)
                    ' Borders are drawn only when at least one student row exists: a line across
                    ' the first and last student rows, and vertical lines at the roster number and
                    ' name columns.
                    FpSpread2.CustomCellSetLineOnly(FpSpread2.ActiveSheet.RowCount - 1, L_COL_MeiboNo, FpSpread2.ActiveSheet.RowCount - 1, FpSpread2.ActiveSheet.ColumnCount - 1, Color.Black, 1, False, False, False, True)
                    '縦方向の区切り線
                    FpSpread2.CustomCellSetLineOnly(L_ROW_KantenCd + 1, L_COL_MeiboNo, FpSpread2.ActiveSheet.RowCount - 1, L_COL_MeiboNo, Color.Black, 1, True, False, False, False)
                    FpSpread2.CustomCellSetLineOnly(L_ROW_KantenCd + 1, L_COL_JidoNm, FpSpread2.ActiveSheet.RowCount - 1, L_COL_JidoNm, Color.Black, 1, False, False, True, False)
                End If

                'ヘッダー情報セット
                HeaderCellSetInfo()

                ' rowNo is 1-based, so the first student lands on L_ROW_KantenCd + 1. In this loop
                ' colIdx holds a row index.
                Dim rowNo As Integer = 1
                For Each obj In C_CL.L_JD_BASE.LIST
                    colIdx = L_ROW_KantenCd + rowNo
                    FpSpread2.ActiveSheet.Cells(colIdx, L_COL_MeiboNo).Value = obj.MeiboNo
                    FpSpread2.ActiveSheet.Cells(colIdx, L_COL_JidoNm).Value = obj.Name
                    FpSpread2.ActiveSheet.Cells(colIdx, L_COL_JidoId).Value = obj.JidoId
                    If SetLstJido Then
                        If obj.JidoId = _SelectJidoId Then
                            setRow = colIdx
                        End If
                    End If

                    rowNo = rowNo + 1
                Next

                '得点の場合のみ
                If _InputMode = 入力モード.得点入力 Then

                    '*** 20120508 ST Start 地歴データの件数と配点データの件数が異なる場合の対応
                    Dim chkKantenNo As Integer = -1
                    ' chkKantenItem is the 1-based column offset after L_COL_Ketsu, and
                    ' chkKantenNo is the previous object's KantenCd, with -1 meaning none yet.
                    Dim chkKantenItem As Integer = 1
                    ' intSyosetsuCol is the column of the current sub-question and stays -1 when there are
                    ' none, which skips the closing border.
                    Dim intSyosetsuCol As Integer = -1

                    For Each obj In _小設問情報
                        intSyosetsuCol = L_COL_Ketsu + chkKantenItem
                        ' At each change of KantenCd, a line is drawn on the previous column
                        ' (skipped for the first group) and on the new column. For codes A,A,B:
                        ' the first column gets a line, the second gets none, and the third gets a
                        ' line on the second column and one on itself.
                        If chkKantenNo <> obj.KantenCd Then
                            If chkKantenNo <> -1 Then
                                '縦方向の区切り線
                                FpSpread2.CustomCellSetLineOnly(L_ROW_KantenCd + 1, intSyosetsuCol - 1, FpSpread2.ActiveSheet.RowCount - 1, intSyosetsuCol - 1, Color.Black, 1, False, False, True, False)
                            End If
                            '縦方向の区切り線
                            FpSpread2.CustomCellSetLineOnly(L_ROW_KantenCd + 1, intSyosetsuCol, FpSpread2.ActiveSheet.RowCount - 1, intSyosetsuCol, Color.Black, 1, True, False, False, False)
                        End If

                        FpSpread2.ActiveSheet.Cells(L_ROW_KantenNm, intSyosetsuCol).Value = obj.KantenNm
                        FpSpread2.ActiveSheet.Cells(L_ROW_Daisetsu, intSyosetsuCol).Value = obj.Daisetsu
                        FpSpread2.ActiveSheet.Cells(L_ROW_Cyusetsu, intSyosetsuCol).Value = obj.Cyusetsu
                        FpSpread2.ActiveSheet.Cells(L_ROW_Syosetsu, intSyosetsuCol).Value = obj.Syosetsu
                        FpSpread2.ActiveSheet.Cells(L_ROW_Haiten, intSyosetsuCol).Value = obj.Haiten
                        FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, intSyosetsuCol).Value = obj.RenNo
                        FpSpread2.ActiveSheet.Cells(L_ROW_KantenCd, intSyosetsuCol).Value = obj.KantenCd
                        ' As in the individual layout, the sub-question object is stored in the
                        ' Tag of its header cell.
                        FpSpread2.ActiveSheet.Cells(L_ROW_KantenCd, intSyosetsuCol).Tag = obj
                        chkKantenNo = obj.KantenCd
                        chkKantenItem = chkKantenItem + 1
                    Next

                    If intSyosetsuCol <> -1 Then
                        '縦方向の区切り線
                        FpSpread2.CustomCellSetLineOnly(L_ROW_KantenCd + 1, intSyosetsuCol, FpSpread2.ActiveSheet.RowCount - 1, intSyosetsuCol, Color.Black, 1, False, False, True, False)
                    End If

                Else

                    '配点の場合
                    Dim chkSetsu As String = String.Empty
                    '設問配点設定
                    Dim startCol As Integer = L_COL_Ketsu + 1
                    ' Columns are filled from the Gakutore sub-question list for the year and
                    ' unit, not from _小設問情報. No Tag is set on these columns.
                    For Each obja In _L_FX_SYOSETSUMON_GAKUTORE.FindList(G_Nendo, _TangenCd)
                        '学取・設問単位にセットされた項目数でループ
                        '列方向区切り線

                        If Not String.IsNullOrEmpty(chkSetsu) AndAlso chkSetsu <> obja.GakutoreCd Then
                            '縦方向の区切り線
                            FpSpread2.CustomCellSetLineOnly(L_ROW_KantenCd + 1, startCol - 1, FpSpread2.ActiveSheet.RowCount - 1, startCol - 1, Color.Black, 1, False, False, True, False)
                        End If
                        ' A line is drawn between columns whenever GakutoreCd changes from the
                        ' previous entry. The empty start value suppresses it before the first
                        ' column.
                        chkSetsu = obja.GakutoreCd

                        ' "01" shows "A" and "02" shows "B". Any other code leaves the header cell
                        ' unchanged.
                        Select Case obja.GakutoreCd
                            Case "01"
                                FpSpread2.ActiveSheet.Cells(L_ROW_KantenNm, startCol).Value = "A"
                            Case "02"
                                FpSpread2.ActiveSheet.Cells(L_ROW_KantenNm, startCol).Value = "B"
                        End Select

                        ' The kanten is looked up by subject and KantenCd, and only its first
                        ' character is shown.
                        Dim objKanten As TaldeLix.SY_KANTEN = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(G_SubjectCd, obja.KantenCd)
                        FpSpread2.ActiveSheet.Cells(L_ROW_Daisetsu, startCol).Value = objKanten.KantenNm.Substring(0, 1)
                        FpSpread2.ActiveSheet.Cells(L_ROW_Cyusetsu, startCol).Value = obja.Daisetsu
                        FpSpread2.ActiveSheet.Cells(L_ROW_Syosetsu, startCol).Value = obja.Syosetsu
                        FpSpread2.ActiveSheet.Cells(L_ROW_Haiten, startCol).Value = gfncEmptyCnvInt(obja.Haiten)
                        FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, startCol).Value = gfncEmptyCnvInt(obja.RenNo)
                        FpSpread2.ActiveSheet.Cells(L_ROW_KantenCd, startCol).Value = obja.KantenCd

                        ' After the loop, startCol - 1 is the last filled column. If the list was
                        ' empty, that is L_COL_Ketsu, and the closing line lands there.
                        startCol = startCol + 1

                    Next
                    '縦方向の区切り線
                    FpSpread2.CustomCellSetLineOnly(L_ROW_KantenCd + 1, startCol - 1, FpSpread2.ActiveSheet.RowCount - 1, startCol - 1, Color.Black, 1, False, False, True, False)

                End If

                'セルの状態を設定
                For colIdx = L_ROW_KantenCd + 1 To FpSpread2.ActiveSheet.RowCount - 1
                    ' Cell states are applied per student row, once all headers and borders are in
                    ' place.
                    CellSetInfo(colIdx)
                Next

                'セルの状態を設定
                For rowIdx As Integer = L_ROW_KantenCd + 1 To FpSpread2.ActiveSheet.RowCount - 1

                    ' Each row's student id comes from its hidden id cell, so absence and scores
                    ' are resolved per student, not from _JidoId.
                    Dim tempJidoId As String = FpSpread2.ActiveSheet.Cells(rowIdx, L_COL_JidoId).Text
                    '欠者判定
                    Dim chkKetsu2 As Boolean = GetKetsu(tempJidoId)

                    For colIdx = L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1
                        ' The header row's RenNo decides the column's content. Columns without
                        ' one, hidden columns included, fall to the supplementary branch.
                        Dim RenNo As String = FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, colIdx).Text
                        If Not String.IsNullOrEmpty(RenNo) Then

                            Dim objTokuten As JD_TOKUTEN_SYO = C_CL.L_JD_TOKUTEN_SYO.FindData( _
                                               tempJidoId, setSectionType, G_SubjectCd, _TangenCd, RenNo)
                            '欠者判定
                            If Not String.IsNullOrEmpty(objTokuten.JidoId) AndAlso objTokuten.DelFlg <> 1 Then
                                '欠者の場合
                                If chkKetsu2 = True Then

                                    ' The absence column is written as "1" or "0" for each found
                                    ' score cell, so it ends up set whenever at least one live
                                    ' record exists for the student.
                                    FpSpread2.ActiveSheet.Cells(rowIdx, L_COL_Ketsu).Value = "1"
                                    FpSpread2.ActiveSheet.Cells(rowIdx, colIdx).Value = "欠"
                                Else
                                    FpSpread2.ActiveSheet.Cells(rowIdx, L_COL_Ketsu).Value = "0"
                                    ' The column index goes to GetHyokaValue2, mirroring the
                                    ' row-based conversion in the individual layout.
                                    FpSpread2.ActiveSheet.Cells(rowIdx, colIdx).Value = GetHyokaValue2(colIdx, gfncEmptyCnvInt(objTokuten.Tokuten))
                                End If
                            End If
                        Else

                            'NULLで無いときのみ
                            If Not _TangenHojo Is Nothing Then
                                ' Every column without a RenNo in this row gets the same
                                ' supplementary evaluation, and nothing is written when
                                ' _TangenHojo is Nothing.
                                Dim setTokuten As JD_TOKUTEN_HOJO = C_CL.L_JD_TOKUTEN_HOJO.FindData( _
                                    G_Gaki, tempJidoId, G_SubjectCd, _TangenCd, _TangenHojo.RenNo)
                                FpSpread2.ActiveSheet.Cells(rowIdx, colIdx).Value = setTokuten.Hyoka
                                SetHyokaColor(rowIdx, colIdx)
                            End If
                        End If

                    Next
                Next

        End Select

        '全体セット終了後に設定
        If _InputMode = 入力モード.得点入力 Then
            ' The status box is set only after the grid is complete. Score input reads the unit's
            ' status, the other mode reads the Gakutore status, and only the value 1 ticks it.
            chkStatus.Checked = (_TC_TANGEN.Status = 1)
        Else
            chkStatus.Checked = (_TC_SYOSETSU_GAKUTORE.Status = 1)
        End If


        'スプレッドオリジナルコントロール制御
        ControlSpread()

        '--------------------------------------------------------------------
        '最も左上の見得セルを選択状態にする
        Select Case _Disp

            Case 1

                ' Called only after all cell colours, including the group colours, have been
                ' applied, so it sees the finished colouring.
                FpSpread1.CustomSaveBackColorAll()
                SetFirstCursol(SetLstJido)
                SetKantenInfo(SetChkInput, -1)
                ControlKantenDisp()
                FpSpread1.CustomSetLeftTopCell(True)

            Case 2

                FpSpread2.CustomSaveBackColorAll()
                SetFirstCursol(SetLstJido)
                ' In the list layout, the kanten info is built for the active row. The individual
                ' layout passes -1 instead.
                SetKantenInfo(SetChkInput, FpSpread2.ActiveSheet.ActiveRowIndex)
                ControlKantenDisp()
                If setRow <> -1 Then
                    ' Moves the cursor to the re-selected student's first score column. When that
                    ' student was not found, the cursor is left wherever SetFirstCursol put it.
                    FpSpread2.CustomSetActiveCell(setRow, L_COL_Ketsu + 1, True)
                End If

        End Select

    End Sub

#End Region

    ''' <summary>
    ''' Returns True on success or when no unit is chosen, and False when validation fails or the
    ''' user declines. Database errors propagate after rollback.
    ''' </summary>
    Private Function ProcExecute() As Boolean

        ' The outer Finally resets _ExecFlg on every exit, including the early returns and any
        ' exception.
        Try

            _ExecFlg = True

            '単元リストがセットされていない場合Skip
            If String.IsNullOrEmpty(_TangenCd) Then Return True

            '入力値チェック
            If Not checkInputExecute() Then Return False

            ' With the status box unchecked, the user is asked to confirm. Answering No refocuses
            ' the grid and returns False before anything is built or written.
            If Not chkStatus.Checked Then
                If clsMsg.ShowMessage(Me, CType(62, clsMsg.メッセージID), "【集計結果をテスト得点入力に反映する】") = DialogResult.No Then
                    Call SetFpSpreadFocus()
                    Return False
                End If
            End If

            '単元DB更新
            SetTC_TANGEN()
            '得点登録用データ成形
            SetJD_TOKUTEN_SYO()
            'テスト登録用データ成形
            If chkStatus.Checked Then
                '実行処理
                If _InputMode = 入力モード.得点入力 Then
                    ' Test or Gakutore records are prepared only when the status box is checked.
                    ' This matches the same condition on the update calls below.
                    SetJD_TEST()
                Else
                    SetJD_GAKUTORE()
                End If
            End If

            'トランでDB更新
            Try

                '-------------------------------------------------
                'DB接続
                '-------------------------------------------------
                G_DB.Connect()

                ' All updates run in one transaction, so a failure in any update rolls back the
                ' others too.
                Try
                    '-------------------------------------------------
                    'トランザクション開始
                    '-------------------------------------------------
                    G_DB.BeginTransaction()

                    '更新処理
                    If _InputMode = 入力モード.得点入力 Then
                        ' Score input updates the unit table, and the other mode updates the
                        ' Gakutore sub-question table. The per-sub-question scores are written in
                        ' both modes.
                        C_TCN.L_TC_TANGEN.updateM_TANGEN()
                    Else
                        C_TCN.L_TC_SYOSETSU_GAKUTORE.updateM_SYOSETSU_GAKUTORE()
                    End If
                    C_CL.L_JD_TOKUTEN_SYO.updateD_TOKUTEN_SYO()
                    '*** 20120427 ST Add 要素不一致の対応
                    If _InputMode = 入力モード.得点入力 Then
                        ' Supplementary scores are saved only in score input mode.
                        C_CL.L_JD_TOKUTEN_HOJO.updateD_TOKUTEN_HOJO()
                    End If
                    'テスト登録実行
                    If chkStatus.Checked Then
                        If _InputMode = 入力モード.得点入力 Then
                            C_CL.L_JD_TEST.updateD_TOKUTEN()
                        Else
                            C_CL.L_JD_GAKUTORE.updateD_GAKUTORE()
                        End If
                    End If

                    '-------------------------------------------------
                    'コミット（トランザクション終了）
                    '-------------------------------------------------
                    G_DB.Commit()

                    ' Returning from inside the Try still runs both Finally blocks, so the
                    ' connection is closed and the flag is cleared.
                    Return True

                Catch ex As Exception
                    '-------------------------------------------------
                    '失敗したときはロールバック
                    '-------------------------------------------------
                    G_DB.RollBack()
                    ' The exception is rethrown after rollback, so the caller sees the original
                    ' error.
                    Throw
                End Try

            Finally
                '-------------------------------------------------
                '終了処理
                '-------------------------------------------------
                G_DB.DisConnect(True)
            End Try

        Finally
            ' Cleared last, after the connection has already been closed by the inner Finally.
            _ExecFlg = False
        End Try

    End Function

    ''' <summary>
    ''' 区切り線の設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub KojinWriteLine()

        ' With no sub-question rows there is nothing to draw on, so borders are left alone.
        If FpSpread1.ActiveSheet.RowCount <= P_ROW_Title + 1 Then
            Return
        End If

        ' Every data row is made visible and its old borders are cleared before new lines are
        ' drawn, so lines from an earlier unit do not remain.
        FpSpread1.ActiveSheet.Rows(P_ROW_Title + 1, FpSpread1.ActiveSheet.RowCount - 1).Visible = True
        '線情報を一度クリア
        FpSpread1.ActiveSheet.Cells(P_ROW_Title + 1, 0, FpSpread1.ActiveSheet.RowCount - 1, FpSpread1.ActiveSheet.ColumnCount - 1).ResetBorder()

        If FpSpread1.ActiveSheet.RowCount - 1 >= P_ROW_Title + 1 Then
            '線情報セット
            FpSpread1.CustomCellSetLineOnly(P_ROW_Title + 1, P_COL_KantenNm, P_ROW_Title + 1, FpSpread1.ActiveSheet.ColumnCount - 1, Color.Black, 1, True, True, True, False)
            ' The first data row is drawn with one more flag set than the rows below it. It is the
            ' same flag the list layout uses for the line along its first student row.
            FpSpread1.CustomCellSetLineOnly(P_ROW_Title + 2, P_COL_KantenNm, FpSpread1.ActiveSheet.RowCount - 1, FpSpread1.ActiveSheet.ColumnCount - 1, Color.Black, 1, True, False, True, False)
        End If

    End Sub


#Region "コントロールイベント"

    ''' <summary>
    ''' 表示方法
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlDisp()
        ' Shows exactly one of the two panels for layouts 1 and 2. Any other value leaves both
        ' panels as they were.
        Select Case _Disp
            Case 1
                pnlKojin.Visible = True
                pnlIchiran.Visible = False
            Case 2
                pnlKojin.Visible = False
                pnlIchiran.Visible = True
        End Select
    End Sub

#End Region

End Class
