' Copies what the teacher typed into the two score spreadsheets into in-memory record lists, and
' derives summary records from them. With _Disp 1, FpSpread1 shows one student (_JidoId) with one
' sub-question per row. Otherwise, FpSpread2 shows one student per row and one sub-question per
' column, with the sub-question number in row L_ROW_RenNo and the viewpoint code in row
' L_ROW_KantenCd. SetJD_TOKUTEN_SYO first flags stored sub-question scores that no longer have a
' numeric or absent cell, then writes each filled cell back through FindData and SetData.
' SetJD_GAKUTORE sums kind-2 score records per drill code, so it reads whatever SetJD_TOKUTEN_SYO
' last stored, and _Ketsu, set by SetKetsu2, is the absence flag read by the single-student view.
Option Strict Off
Option Explicit On

Imports ComClass
Imports ComShare

Partial Public Class ComTokutenSyo
    Inherits ComControl.ComHimaFormC

#Region "プロパティ"

    '連続集計計算クラス

    '入力モード

    '単元

    '小設問

    'セルに格納する情報

    '単元補助

    '得点シート

    '学習の進め方シート

#End Region

    ''' <summary>
    ''' 学習の進め方および割合をセットする関数
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intPos"></param>
    ''' <param name="KetsuSetFlg">欠席をセットする場合はTrue それ以外はFalseを渡す</param>
    ''' <remarks></remarks>
    Private Sub SetKetsu2(ByVal intRow As Integer, ByVal intPos As Integer, ByVal KetsuSetFlg As Boolean)

        ' The absence flag is kept as the text "1" or "0"; the single-student view in
        ' SetJD_TOKUTEN_SYO compares _Ketsu with "1", so the value must stay a string.
        If KetsuSetFlg Then
            _Ketsu = "1"
        Else
            _Ketsu = "0"
        End If

        ' Scans every column right of the absence column; only columns whose header row
        ' L_ROW_RenNo holds a sub-question number and whose cell in this row is not a
        ' CustomHyokaCellType are treated as score columns.
        For i As Integer = L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1

            If (Not String.IsNullOrEmpty(FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, i).Text)) _
                AndAlso (Not TypeOf FpSpread2.ActiveSheet.Cells(intRow, i).CellType Is ComSpread.CustomHyokaCellType) Then

                ' The column at intPos keeps its own value. The absence cell of the row is written
                ' only inside this loop, so if no other score column qualifies it keeps its old
                ' value.
                If intPos <> i Then
                    If KetsuSetFlg = False Then
                        FpSpread2.ActiveSheet.Cells(intRow, L_COL_Ketsu).Value = "0"
                        FpSpread2.ActiveSheet.Cells(intRow, i).Value = String.Empty
                    Else
                        ' Marking absent puts "欠" in every other score cell of the row; clearing
                        ' absence blanks them, removing any scores typed there before.
                        FpSpread2.ActiveSheet.Cells(intRow, L_COL_Ketsu).Value = "1"
                        FpSpread2.ActiveSheet.Cells(intRow, i).Value = "欠"
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' 単元データを設定する関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTC_TANGEN()

        '状態
        If _InputMode = 入力モード.得点入力 Then
            ' The status checkbox goes to the unit record in score-input mode and to the drill
            ' sub-question record in any other mode; each call changes only one of the two.
            If chkStatus.Checked = True Then
                _TC_TANGEN.Status = 1
            Else
                _TC_TANGEN.Status = 0
            End If
        Else
            If chkStatus.Checked = True Then
                _TC_SYOSETSU_GAKUTORE.Status = 1
            Else
                _TC_SYOSETSU_GAKUTORE.Status = 0
            End If
        End If


    End Sub

    ''' <summary>
    ''' 児童毎得点データを設定する関数を呼び出す
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJD_TOKUTEN_SYO()

        ' intTgKbn separates the two kinds of score records: 1 for score input, 2 for any other
        ' mode. SetJD_GAKUTORE reads kind 2 only.
        Dim intTgKbn As Integer
        If _InputMode = 入力モード.得点入力 Then
            intTgKbn = 1
        Else
            intTgKbn = 2
        End If

        Select Case _Disp
            ' Single-student view: each row of FpSpread1 below the title is either a sub-question
            ' (RenNo filled) or, when RenNo is empty, a learning-approach row saved to the
            ' auxiliary table.
            Case 1  '学習の進め方

                '小設問データを更新（文を整えるため）
                For Each tmpTokuten As JD_TOKUTEN_SYO In C_CL.L_JD_TOKUTEN_SYO.FindList(_JidoId, intTgKbn, GL.clsGlobal.G_SubjectCd, _TangenCd)

                    ' Becomes True when some row with this record's RenNo still holds a numeric
                    ' score or the student is absent, meaning the stored record is still backed by
                    ' the sheet.
                    Dim blnLastData As Boolean = False  '最後のデータ判定

                    For i As Integer = P_ROW_Title + 1 To FpSpread1.ActiveSheet.RowCount - 1
                        Dim strRenNo As String = FpSpread1.ActiveSheet.Cells(i, P_COL_RenNo).Text

                        If String.IsNullOrEmpty(strRenNo) = False Then

                            ' GetTokutenValue1 turns the displayed text of the row into a score
                            ' string; only a numeric result counts as an entry.
                            Dim strTokuten As String = GetTokutenValue1(i, FpSpread1.ActiveSheet.Cells(i, P_COL_Tokuten).Text)

                            If tmpTokuten.RenNo = strRenNo AndAlso (_Ketsu = "1" OrElse IsNumeric(strTokuten)) Then
                                blnLastData = True
                                Exit For
                            End If
                        End If
                    Next

                    '最後のデータ ⇒ 削除フラグ ON
                    If (blnLastData = False) Then
                        ' A stored score whose row was cleared is flagged deleted here; backed
                        ' records are reset to 0 and are rewritten by the next loop.
                        tmpTokuten.DelFlg = 1
                    Else
                        tmpTokuten.DelFlg = 0
                    End If

                Next

                '小設問データを設定
                For i As Integer = P_ROW_Title + 1 To FpSpread1.ActiveSheet.RowCount - 1

                    Dim strRenNo As String = FpSpread1.ActiveSheet.Cells(i, P_COL_RenNo).Text

                    If String.IsNullOrEmpty(strRenNo) = False Then

                        Dim strTokuten As String = GetTokutenValue1(i, FpSpread1.ActiveSheet.Cells(i, P_COL_Tokuten).Text)

                        ' Rows that are neither numeric nor covered by absence are skipped, so
                        ' their stored record keeps the DelFlg the first pass gave it.
                        If _Ketsu = "1" OrElse IsNumeric(strTokuten) Then
                            ' FindData's result is filled with every key field again below before
                            ' SetData stores it, so the same steps serve an existing record and a
                            ' new one.
                            Dim tmpTokuten As JD_TOKUTEN_SYO = C_CL.L_JD_TOKUTEN_SYO.FindData(_JidoId, intTgKbn, GL.clsGlobal.G_SubjectCd _
                                                                     , _TangenCd, strRenNo)

                            '新しい観点キーワードの場合
                            tmpTokuten.JidoId = _JidoId
                            tmpTokuten.TGKbn = intTgKbn
                            tmpTokuten.SubjectCd = GL.clsGlobal.G_SubjectCd
                            tmpTokuten.TangenCd = _TangenCd
                            tmpTokuten.RenNo = strRenNo
                            tmpTokuten.KantenCd = FpSpread1.ActiveSheet.Cells(i, P_COL_KantenCd).Text

                            '評価
                            If FpSpread1.ActiveSheet.Cells(i, P_COL_Tokuten).Text = "○" Then

                                ' Hyoka keeps ○, × and 欠 as typed; any other non-empty text, for
                                ' example "3", is stored as △, and an empty cell gives an empty
                                ' Hyoka.
                                tmpTokuten.Hyoka = "○"

                            ElseIf FpSpread1.ActiveSheet.Cells(i, P_COL_Tokuten).Text = "×" Then

                                tmpTokuten.Hyoka = "×"

                            ElseIf FpSpread1.ActiveSheet.Cells(i, P_COL_Tokuten).Text = "欠" Then

                                tmpTokuten.Hyoka = "欠"
                            ElseIf Not String.IsNullOrEmpty(FpSpread1.ActiveSheet.Cells(i, P_COL_Tokuten).Text) Then
                                tmpTokuten.Hyoka = "△"
                            Else
                                tmpTokuten.Hyoka = String.Empty
                            End If

                            '得点設定
                            If _Ketsu = "1" Then
                                ' Absence is stored as score -1 with Ketsu 1; SetJD_GAKUTORE skips
                                ' -1 scores and treats Ketsu 1 as absence.
                                tmpTokuten.Tokuten = -1
                                tmpTokuten.Ketsu = 1
                            Else
                                ' Non-absent rows reach here only with a numeric strTokuten, so
                                ' gfncNullDefInt receives an actual number.
                                tmpTokuten.Tokuten = clsUtil.gfncNullDefInt(strTokuten)
                                tmpTokuten.Ketsu = 0
                            End If

                            '削除フラグ設定
                            tmpTokuten.DelFlg = 0

                            '得点情報を格納
                            C_CL.L_JD_TOKUTEN_SYO.SetData(tmpTokuten)
                        End If
                    Else

                        '学習の進め方の自動判定非対象フラグを設定する
                        Dim tmpHojo As JD_TOKUTEN_HOJO = C_CL.L_JD_TOKUTEN_HOJO.FindData(GL.clsGlobal.G_Gaki, _JidoId, GL.clsGlobal.G_SubjectCd, _TangenCd, _TangenHojo.RenNo)
                        ' The auxiliary key uses _TangenHojo.RenNo rather than anything from the
                        ' row, so every row without a RenNo writes the same record and the last
                        ' such row decides its final state.
                        tmpHojo.JidoId = _JidoId
                        tmpHojo.Gaki = GL.clsGlobal.G_Gaki
                        tmpHojo.SubjectCd = GL.clsGlobal.G_SubjectCd
                        tmpHojo.TangenCd = _TangenCd
                        tmpHojo.TeacherId = GL.clsGlobal.G_TeacherId
                        tmpHojo.Nen = GL.clsGlobal.G_Nen
                        tmpHojo.PKantenCd = _TangenHojo.PKantenCd
                        tmpHojo.CKantenCd = _TangenHojo.CKantenCd
                        tmpHojo.RenNo = _TangenHojo.RenNo

                        ' A filled cell stores its text as the evaluation with DelFlg 0; an empty
                        ' cell sets DelFlg 1 and leaves the previous Hyoka untouched.
                        If String.IsNullOrEmpty(FpSpread1.ActiveSheet.Cells(i, P_COL_Tokuten).Text) = False Then

                            tmpHojo.Hyoka = FpSpread1.ActiveSheet.Cells(i, P_COL_Tokuten).Text
                            tmpHojo.DelFlg = 0
                        Else
                            tmpHojo.DelFlg = 1
                        End If

                        C_CL.L_JD_TOKUTEN_HOJO.SetData(tmpHojo)
                    End If

                Next

            ' Class view: rows below L_ROW_KantenCd are students (id in L_COL_JidoId, absence in
            ' L_COL_Ketsu), and columns right of L_COL_Ketsu are sub-questions.
            Case 2 '観点

                '小設問データを更新（文を整えるため）
                For Each tmpTokuten As JD_TOKUTEN_SYO In C_CL.L_JD_TOKUTEN_SYO.FindList(String.Empty, intTgKbn, GL.clsGlobal.G_SubjectCd, _TangenCd)

                    ' The same check as in the single-student view, searched over the record's own
                    ' student row and all sub-question columns.
                    Dim blnLastData As Boolean = False  '最後のデータ判定

                    For i As Integer = L_ROW_KantenCd + 1 To FpSpread2.ActiveSheet.RowCount - 1
                        Dim strJidoId As String = FpSpread2.ActiveSheet.Cells(i, L_COL_JidoId).Text

                        ' Rows of other students are skipped, so only the record's own student can
                        ' keep it backed.
                        If tmpTokuten.JidoId <> strJidoId Then
                            Continue For
                        End If

                        For j As Integer = L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1
                            If String.IsNullOrEmpty(FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, j).Text) = False Then

                                Dim strRenNO As String = FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, j).Text
                                If String.IsNullOrEmpty(strRenNO) = False Then
                                    Dim strTokuten As String = GetTokutenValue2(j, FpSpread2.ActiveSheet.Cells(i, j).Text)
                                    ' Absence here comes from the row's own absence cell, which
                                    ' SetKetsu2 writes, not from _Ketsu.
                                    Dim strKetsu As String = FpSpread2.ActiveSheet.Cells(i, L_COL_Ketsu).Text

                                    If tmpTokuten.RenNo = strRenNO AndAlso (strKetsu = "1" OrElse IsNumeric(strTokuten)) Then
                                        blnLastData = True
                                        ' Exit For leaves only the column loop; the row loop keeps
                                        ' running but cannot reset blnLastData.
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    Next

                    '最後のデータ ⇒ 削除フラグ ON
                    If (blnLastData = False) Then
                        ' Unlike the single-student view, a backed record is not reset to 0 here;
                        ' the second loop sets DelFlg 0 on each cell it writes.
                        tmpTokuten.DelFlg = 1
                    End If

                Next

                '小設問データを設定
                For i As Integer = L_ROW_KantenCd + 1 To FpSpread2.ActiveSheet.RowCount - 1

                    Dim strJidoId As String = FpSpread2.ActiveSheet.Cells(i, L_COL_JidoId).Text

                    For j As Integer = L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1
                        Dim strRenNO As String = FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, j).Text

                        If String.IsNullOrEmpty(strRenNO) = False Then
                            Dim strTokuten As String = GetTokutenValue2(j, FpSpread2.ActiveSheet.Cells(i, j).Text)
                            Dim strKetsu As String = FpSpread2.ActiveSheet.Cells(i, L_COL_Ketsu).Text

                            ' A cell is saved when it holds a numeric score or the row's absence
                            ' cell is "1"; an absent row therefore saves every numbered column as
                            ' -1 even though its cells hold non-numeric text.
                            If strKetsu = "1" OrElse IsNumeric(strTokuten) Then
                                Dim tmpTokuten As JD_TOKUTEN_SYO = C_CL.L_JD_TOKUTEN_SYO.FindData(strJidoId, intTgKbn, GL.clsGlobal.G_SubjectCd _
                                                                         , _TangenCd, strRenNO)

                                '新しい観点キーワードの場合
                                tmpTokuten.JidoId = strJidoId
                                tmpTokuten.TGKbn = intTgKbn
                                tmpTokuten.SubjectCd = GL.clsGlobal.G_SubjectCd
                                tmpTokuten.TangenCd = _TangenCd
                                tmpTokuten.RenNo = strRenNO
                                ' The viewpoint code comes from the column's header row, not from
                                ' the student's row.
                                tmpTokuten.KantenCd = FpSpread2.ActiveSheet.Cells(L_ROW_KantenCd, j).Text

                                '評価

                                If FpSpread2.ActiveSheet.Cells(i, j).Text = "○" Then

                                    tmpTokuten.Hyoka = "○"

                                ElseIf FpSpread2.ActiveSheet.Cells(i, j).Text = "×" Then

                                    tmpTokuten.Hyoka = "×"

                                ElseIf FpSpread2.ActiveSheet.Cells(i, j).Text = "欠" Then

                                    tmpTokuten.Hyoka = "欠"

                                Else
                                    ' Any other non-empty text becomes △ and an empty cell an
                                    ' empty Hyoka, as in the single-student view.
                                    If String.IsNullOrEmpty(FpSpread2.ActiveSheet.Cells(i, j).Text) = False Then
                                        tmpTokuten.Hyoka = "△"
                                    Else
                                        tmpTokuten.Hyoka = String.Empty
                                    End If
                                End If

                                '得点設定
                                If strKetsu = "1" Then
                                    ' Absent students get score -1 and Ketsu 1; one such record
                                    ' makes SetJD_GAKUTORE treat the student as absent for the
                                    ' whole unit.
                                    tmpTokuten.Tokuten = -1
                                    tmpTokuten.Ketsu = 1
                                Else
                                    tmpTokuten.Tokuten = clsUtil.gfncNullDefInt(strTokuten)
                                    tmpTokuten.Ketsu = 0
                                End If

                                '削除フラグ設定
                                tmpTokuten.DelFlg = 0

                                '得点情報を格納
                                C_CL.L_JD_TOKUTEN_SYO.SetData(tmpTokuten)
                            End If

                        Else

                            '学習の進め方の自動判定非対象フラグを設定する
                            If Get小設問情報(j) Is Nothing Then
                                ' A column without a sub-question number is saved as auxiliary
                                ' data only when its viewpoint-code cell carries a 小設問情報 tag;
                                ' other such columns are ignored.
                                Continue For
                            End If

                            ' As in the single-student view the key is _TangenHojo.RenNo, so
                            ' within one row every tagged column writes the same auxiliary record.
                            Dim tmpHojo As JD_TOKUTEN_HOJO = C_CL.L_JD_TOKUTEN_HOJO.FindData(GL.clsGlobal.G_Gaki, strJidoId, GL.clsGlobal.G_SubjectCd, _TangenCd, _TangenHojo.RenNo)
                            tmpHojo.JidoId = strJidoId
                            tmpHojo.Gaki = GL.clsGlobal.G_Gaki
                            tmpHojo.SubjectCd = GL.clsGlobal.G_SubjectCd
                            tmpHojo.TangenCd = _TangenCd
                            tmpHojo.TeacherId = GL.clsGlobal.G_TeacherId
                            tmpHojo.Nen = GL.clsGlobal.G_Nen
                            tmpHojo.PKantenCd = _TangenHojo.PKantenCd
                            tmpHojo.CKantenCd = _TangenHojo.CKantenCd
                            tmpHojo.RenNo = _TangenHojo.RenNo

                            ' Filled cells store their text as the evaluation with DelFlg 0; empty
                            ' ones only set DelFlg 1.
                            If String.IsNullOrEmpty(FpSpread2.ActiveSheet.Cells(i, j).Text) = False Then

                                tmpHojo.Hyoka = FpSpread2.ActiveSheet.Cells(i, j).Text
                                tmpHojo.DelFlg = 0
                            Else
                                tmpHojo.DelFlg = 1
                            End If

                            C_CL.L_JD_TOKUTEN_HOJO.SetData(tmpHojo)

                        End If
                    Next
                Next
        End Select

    End Sub

    ''' <summary>
    ''' 単元テストデータを設定する関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJD_TEST()

        Dim tmpTangen As ComTeacher.TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd, _TangenCd)

        ' One test record is written per pair of viewpoint and student, keyed with Syosetsu fixed
        ' at 1 plus the viewpoint's Nyujun and KantenCd.
        For Each Kanten As ComTeacher.TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd, _TangenCd)
            Dim Jidou As JD_BASE
            Dim tmpTest As JD_TEST
            Dim blnKetsu As Boolean
            Dim tmpNyujun As Integer

            For Each Jidou In C_CL.L_JD_BASE.LIST
                ' The value from GetTokuten becomes the stored score; -1 from it is read below as
                ' no score.
                tmpNyujun = GetTokuten(Jidou.JidoId, Kanten.KantenCd, Kanten.Nyujun)

                ' Absence is per student, so it applies to every viewpoint of that student.
                blnKetsu = GetKetsu(Jidou.JidoId)
                tmpTest = C_CL.L_JD_TEST.FindData(GL.clsGlobal.G_Gaki, Jidou.JidoId, GL.clsGlobal.G_SubjectCd, _TangenCd, 1, Kanten.Nyujun, Kanten.KantenCd)

                tmpTest.JidoId = Jidou.JidoId
                tmpTest.Gaki = GL.clsGlobal.G_Gaki
                tmpTest.SubjectCd = GL.clsGlobal.G_SubjectCd
                tmpTest.TangenCd = _TangenCd
                tmpTest.Syosetsu = 1
                tmpTest.Nyujun = Kanten.Nyujun
                tmpTest.KantenCd = Kanten.KantenCd

                ' Absent students store -1 with Ketsu 1 whatever GetTokuten returned.
                If blnKetsu Then
                    tmpTest.Tokuten = -1
                    tmpTest.Ketsu = 1
                Else
                    tmpTest.Tokuten = tmpNyujun
                    tmpTest.Ketsu = 0
                End If


                ' A non-absent student with no score (-1) has the record flagged deleted; absent
                ' students and real scores keep DelFlg 0.
                If Not blnKetsu AndAlso tmpNyujun = -1 Then tmpTest.DelFlg = 1 Else tmpTest.DelFlg = 0

                C_CL.L_JD_TEST.SetData(tmpTest)
            Next
        Next

    End Sub

    ''' <summary>
    ''' 児童毎得点データを設定する関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJD_GAKUTORE()

        ' Maximum totals per drill code: the Haiten of every sub-question definition of this year
        ' and unit is summed into A for code "01" and into B for code "02"; other codes are
        ' ignored.
        Dim intMaxTotalA As Integer = 0
        Dim intMaxTotalB As Integer = 0

        For Each taTmpTangen As ComTangen.FX_SYOSETSUMON_GAKUTORE In _L_FX_SYOSETSUMON_GAKUTORE.FindList(GL.clsGlobal.G_Nendo, _TangenCd)
            Dim Gaku As String = taTmpTangen.GakutoreCd
            If Gaku = "01" Then
                intMaxTotalA = intMaxTotalA + taTmpTangen.Haiten
            ElseIf Gaku = "02" Then
                intMaxTotalB = intMaxTotalB + taTmpTangen.Haiten
            End If
        Next

        For Each tmpJidou As JD_BASE In C_CL.L_JD_BASE.LIST

            ' Only kind-2 score records (TGKbn 2) of this student are summed.
            Dim tmpTokutens As List(Of JD_TOKUTEN_SYO) = C_CL.L_JD_TOKUTEN_SYO.FindList(tmpJidou.JidoId, 2 _
                                                                                 , GL.clsGlobal.G_SubjectCd, _TangenCd)
            Dim TokutenA As Integer = 0
            Dim TokutenB As Integer = 0
            Dim TokutenaKousa As Boolean = False
            Dim TokutenaZukei As Boolean = False
            Dim blnKetsu As Boolean = False

            '得点をKGCD単位で取得
            For Each intTokuten As JD_TOKUTEN_SYO In tmpTokutens
                ' One absent record makes the student absent for the unit; the loop stops, and any
                ' partial sums are replaced by -1 below.
                If intTokuten.Ketsu = 1 Then
                    blnKetsu = True
                    Exit For
                End If

                ' A record counts only if it has an evaluation, a real score and no delete flag;
                ' its drill code is looked up by RenNo in the definitions.
                If Not String.IsNullOrEmpty(intTokuten.Hyoka) _
                   AndAlso intTokuten.Tokuten <> -1 _
                   AndAlso intTokuten.DelFlg <> 1 Then

                    Dim taZensyoTangen As ComTangen.FX_SYOSETSUMON_GAKUTORE = _L_FX_SYOSETSUMON_GAKUTORE.FindData(GL.clsGlobal.G_Nendo, _TangenCd, intTokuten.RenNo)
                    Dim Gaku As String = taZensyoTangen.GakutoreCd

                    If Gaku = "01" Then
                        TokutenA = TokutenA + intTokuten.Tokuten
                        ' The flags record that at least one score of that code was counted, which
                        ' separates a total of 0 from no entry.
                        TokutenaKousa = True
                    ElseIf Gaku = "02" Then
                        TokutenB = TokutenB + intTokuten.Tokuten
                        TokutenaZukei = True
                    End If
                End If
            Next

            ' A record with an empty JidoId is treated as new: its key is filled and SetData is
            ' called before the scores below are set on the same object.
            Dim tmpGakutore As JD_GAKUTORE = C_CL.L_JD_GAKUTORE.FindData(tmpJidou.JidoId, GL.clsGlobal.G_SubjectCd, _TangenCd, 1)
            If String.IsNullOrEmpty(tmpGakutore.JidoId) Then
                tmpGakutore.JidoId = tmpJidou.JidoId
                tmpGakutore.SubjectCd = GL.clsGlobal.G_SubjectCd
                tmpGakutore.TangenCd = _TangenCd
                tmpGakutore.Syosetsu = 1
                C_CL.L_JD_GAKUTORE.SetData(tmpGakutore)
            End If

            '欠席の場合
            If blnKetsu = False Then
                ' A code without any counted score stores -1 rather than 0.
                If TokutenaKousa = True Then
                    tmpGakutore.TokutenA = TokutenA
                Else
                    tmpGakutore.TokutenA = -1
                End If

                If TokutenaZukei = True Then
                    tmpGakutore.TokutenB = TokutenB
                Else
                    tmpGakutore.TokutenB = -1
                End If

                '行測構成学習を行っている場合
                If TokutenaKousa = True AndAlso TokutenaZukei = True Then
                    ' Totatsu is the rounded-down percentage of the maximum for the codes that
                    ' have scores. With A = 18 of 20 and B = 7 of 10, (25 * 100) / 30 = 83.3 is
                    ' stored as 83; with only A it would be 1800 / 20 = 90.
                    tmpGakutore.Goukei = TokutenA + TokutenB
                    tmpGakutore.Totatsu = clsUtil.ToRoundDown(((TokutenA + TokutenB) * 100) / (intMaxTotalA + intMaxTotalB), 0)
                ElseIf TokutenaKousa = True Then
                    tmpGakutore.Goukei = TokutenA
                    tmpGakutore.Totatsu = clsUtil.ToRoundDown((TokutenA * 100) / intMaxTotalA, 0)
                ElseIf TokutenaZukei = True Then
                    tmpGakutore.Goukei = TokutenB
                    tmpGakutore.Totatsu = clsUtil.ToRoundDown((TokutenB * 100) / intMaxTotalB, 0)
                Else
                    ' With no counted score in either code, the total and the rate are both -1.
                    tmpGakutore.Goukei = -1
                    tmpGakutore.Totatsu = -1
                End If

                tmpGakutore.Ketsu = 0

            Else

                ' Absent students get -1 in every score field and Ketsu 1.
                tmpGakutore.TokutenA = -1
                tmpGakutore.TokutenB = -1
                tmpGakutore.Goukei = -1
                tmpGakutore.Totatsu = -1
                tmpGakutore.Ketsu = 1

            End If

        Next

    End Sub

#Region "テンキー用（Overrides）"

    ''' <summary>
    ''' Supplies this form's own numeric keypad form to the base class ComHimaFormC.
    ''' </summary>
    Protected Overrides Function GetTenkey() As System.Windows.Forms.Form

        Return _ComTenkeySyo

    End Function

#End Region

    ''' <summary>
    ''' 評価色を設定する関数
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <remarks></remarks>
    Private Sub SetHyokaColor(ByVal intRow As Integer, ByVal intCol As Integer)
        ' Colours the evaluation cell of the sheet for the current view: A and B get their own
        ' colours, and any other text, including empty, gets the C colour.
        If _Disp = 1 Then
            Select Case FpSpread1_Sheet1.Cells(intRow, intCol).Text
                Case "A"
                    FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = CS.clsCst.Color_評価A
                Case "B"
                    FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = CS.clsCst.Color_評価B
                Case Else
                    FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = CS.clsCst.Color_評価C
            End Select

        Else
            Select Case FpSpread2_Sheet1.Cells(intRow, intCol).Text
                Case "A"
                    FpSpread2_Sheet1.Cells(intRow, intCol).ForeColor = CS.clsCst.Color_評価A
                Case "B"
                    FpSpread2_Sheet1.Cells(intRow, intCol).ForeColor = CS.clsCst.Color_評価B
                Case Else
                    FpSpread2_Sheet1.Cells(intRow, intCol).ForeColor = CS.clsCst.Color_評価C
            End Select
        End If

    End Sub

    ''' <summary>
    ''' 小設問情報を取得する関数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Get小設問情報() As 小設問情報

        ' The sub-question index is the active row in the single-student view and the active
        ' column in the class view, matching the layouts read by the overload below.
        If _Disp = 1 Then
            Return Get小設問情報(FpSpread1_Sheet1.ActiveRowIndex)
        Else
            Return Get小設問情報(FpSpread2_Sheet1.ActiveColumnIndex)
        End If

    End Function

    ''' <summary>
    ''' 小設問情報を取得する関数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Get小設問情報(ByVal intIndex As Integer) As 小設問情報

        ' intIndex is a row for _Disp 1 and a column otherwise. The 小設問情報 is held in the Tag of
        ' the viewpoint-code cell, and Option Strict Off lets the Object Tag be returned without a
        ' cast; a Tag of Nothing gives Nothing, which SetJD_TOKUTEN_SYO uses to skip columns.
        If _Disp = 1 Then
            Return FpSpread1.ActiveSheet.Cells(intIndex, P_COL_KantenCd).Tag
        Else
            Return FpSpread2.ActiveSheet.Cells(L_ROW_KantenCd, intIndex).Tag
        End If

    End Function

    ''' <summary>
    ''' 配点から入試を検索して入試を求める関数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetNyuJun(ByVal lstManten As List(Of Integer), ByVal intKantenCd As Integer, ByVal intHaiten As Integer) As Integer

        ' lstManten holds the remaining full marks per Nyujun, indexed by Nyujun - 1, and is
        ' changed in place, so repeated calls spread points over the matching viewpoints in list
        ' order.
        For Each tmpKanten As ComTeacher.TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd, _TangenCd)
            If tmpKanten.KantenCd = intKantenCd Then
                ' The first matching viewpoint with marks left takes the points. With lstManten
                ' {5, 10}, two entries of code 3 with Nyujun 1 and 2, and Haiten 5, the first call
                ' leaves {0, 10} and returns 1; the next leaves {0, 5} and returns 2.
                If lstManten(tmpKanten.Nyujun - 1) > 0 Then
                    lstManten(tmpKanten.Nyujun - 1) -= intHaiten
                    Return tmpKanten.Nyujun
                End If
            End If

        Next

        ' -1 means that no viewpoint of this code has marks left.
        Return -1

    End Function

End Class
