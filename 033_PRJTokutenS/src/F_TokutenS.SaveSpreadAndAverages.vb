' Saves the score-entry form's edits in one database transaction, and builds and maintains the two
' grid layouts: FpSpread1 when rdbTangen is checked and FpSpread2 otherwise. ResetSpread trims
' _FpSpread back to its header block. HeaderCellSetInfo, JidoCellSetInfo and TokutenCellSetInfo
' then format cells from the live row and column counts, so they must run after rows and columns
' have been added again. SetFirstCursol and SetLastCursol place the cursor on an editable cell,
' and SetClassAvg and SetGoukei refresh the average rows and totals. Shared state includes
' _FpSpread, _ColList, _HeaderRows, _HeaderCols, C_CL, C_TCN and clsGlobal.
Option Strict Off
Option Explicit On

Imports ComClass
Imports ComSpread
Imports ComDB
Imports ComShare.GL
Imports ComShare.CS

Partial Public Class F_TokutenS
    Inherits ComControl.ComHimaFormC

#Region "メンバー変数"

    '実行中か

    '単元観点情報

    '列情報

    'テーブル内部インスタンス

    'クラス変数

#End Region

#Region "コントロールプロパティ"

#End Region ' "コントロールプロパティ"

#Region "作業"

    ''' <summary>
    ''' 実行処理
    ''' </summary>
    ''' <param name="blnCheck">入力チェック処理を実行するときTrue</param>
    ''' <returns>True:成功/False:失敗</returns>
    Private Function ProcExecute(ByVal blnCheck As Boolean) As Boolean

        ' The outer Try/Finally clears _ExecFlg on every exit: the early Return False after a
        ' failed check, the Return True after commit, and any rethrown exception.
        Try

            ' The flag is set before any work, so it covers the input check, the in-memory copies
            ' and the database writes.
            _ExecFlg = True

            ' When blnCheck is False the check is skipped. A failed check returns False before
            ' anything is stored or written.
            If blnCheck Then
                '入力チェック
                If checkInputExecute() = False Then
                    Return False
                End If
            End If

            'デフォルト印刷設定情報
            Dim dataTC_PRINT_DEFAULT As ComTeacher.TC_PRINT_DEFAULT = SetTC_PRINT_DEFAULT()

            '印刷設定情報保存
            DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(dataTC_PRINT_DEFAULT)

            ' Only for the subject code matching 国語, chkGengo decides whether C_CL copies the
            ' current values or deletes them. Both calls run in memory before the connection is
            ' opened.
            If clsGlobal.G_SubjectCd = clsCst.教科コード.国語.ToNo() Then
                If chkGengo.Checked = True Then
                    '現在の値を漢字語句にもコピー
                    C_CL.KanjiKotobaToChigi(C_TCN, clsGlobal.G_Gaki, 0)
                Else
                    '漢字語句にもコピーしない場合はすべて空にする
                    C_CL.DeleteKanjiKotoba(C_TCN, clsGlobal.G_Gaki, 0)
                End If
            End If

            ' DisConnect sits in this Finally, so the connection is closed whether the commit
            ' succeeds or the rollback path rethrows.
            Try

                'トランザクション開始
                DBGlobal.G_DB.Connect()

                Try

                    ' The four updates below share one transaction, so if any of them throws, none
                    ' of them is committed.
                    DBGlobal.G_DB.BeginTransaction()

                    'マスタ更新
                    C_TCN.L_TC_TANGEN.updateM_TANGEN()
                    C_CL.L_JD_TEST.updateD_TOKUTEN()
                    C_CL.L_JD_TOKUTEN_HOJO.updateD_TOKUTEN_HOJO()
                    DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()
                    'コミット
                    DBGlobal.G_DB.Commit()

                    ' Return True is reached only after Commit. Both Finally blocks still
                    ' disconnect and clear _ExecFlg before the caller gets the value.
                    Return True

                Catch ex As Exception

                    'ロールバック
                    DBGlobal.G_DB.RollBack()

                    ' The exception is rethrown after rollback, so a database failure reaches the
                    ' caller as an exception, never as a False result.
                    Throw

                End Try

            Finally
                DBGlobal.G_DB.DisConnect(True)
            End Try

        Finally
            _ExecFlg = False
        End Try

    End Function

    ''' <summary>
    ''' Applies the Enter-key radio buttons and chkCursor to the given grid.
    ''' </summary>
    Private Sub SetMoveCellAction(ByVal fpSpread As ComSpread.ComSpread)

        ' checkValue is True, so each branch is taken when its radio button is checked. If neither
        ' is checked, EnterKeyAction keeps its previous value.
        Dim checkValue As Boolean = True

        If checkValue = rdbCursor1.Checked Then

            fpSpread.EnterKeyAction = Global.ComSpread.ComSpread.移動方向.右
            ' chkCursor can be changed only while rdbCursor1 is selected.
            chkCursor.Enabled = True

        ElseIf checkValue = rdbCursor2.Checked Then

            fpSpread.EnterKeyAction = Global.ComSpread.ComSpread.移動方向.下
            chkCursor.Enabled = False

        End If

        ' TangenWordWrap follows chkCursor.Checked in both branches, even while chkCursor is
        ' disabled. A tick left on under rdbCursor1 therefore still applies after switching to
        ' rdbCursor2.
        fpSpread.TangenWordWrap = chkCursor.Checked

    End Sub

    Private Sub ResetSpread()

        '初期化
        _FpSpread.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        _FpSpread.InterfaceRenderer = Nothing
        _FpSpread.BorderCollapse = Global.FarPoint.Win.Spread.BorderCollapse.Collapse
        _FpSpread.ColumnSplitBoxPolicy = Global.FarPoint.Win.Spread.SplitBoxPolicy.Never
        _FpSpread.RowSplitBoxPolicy = Global.FarPoint.Win.Spread.SplitBoxPolicy.Never
        _FpSpread.EditModePermanent = True

        ' Space is bound to the 移動しない_コマンド実行 action of 移動方向.
        _FpSpread.CustomSetKeyAction("CustomSpace", Keys.Space, Keys.None, ComSpread.ComSpread.移動方向.移動しない_コマンド実行, False)

        ' Setting both counts to the header sizes discards every student row and data column.
        ' Callers must add them back before the cell-setting methods, which read the live counts.
        _FpSpread.ActiveSheet.RowCount = _HeaderRows
        _FpSpread.ActiveSheet.ColumnCount = _HeaderCols

        '背景とハイライトの設定をする。
        If rdbTangen.Checked = True Then
            ' Highlighting starts at row 2 in rdbTangen mode and at row 1 otherwise. Either way it
            ' spans _HeaderRows rows and the first two columns.
            _FpSpread.HilightStaRow = 2
        Else
            _FpSpread.HilightStaRow = 1
        End If
        _FpSpread.HilightStaColumn = 0

        _FpSpread.HilightRows = _HeaderRows
        _FpSpread.HilightColumns = 2

    End Sub

    '単元、観点情報
    Private Sub HeaderCellSetInfo()

        'ヘッダーのフォントや色などの設定をする。
        If rdbTangen.Checked = True Then

            'ヘッダーのセットアップ
            With FpSpread1

                ' First the corner block (0,0)–(_HeaderRows-1,_HeaderCols-1) is formatted, then
                ' each header row across the data columns. The right edge comes from
                ' FpSpread1_Sheet1.Columns.Count, so the columns must already exist.
                .CustomCellSetText(0, 0, _HeaderRows - 1, _HeaderCols - 1, _
                                   Global.FarPoint.Win.Spread.CellHorizontalAlignment.Left, Global.FarPoint.Win.Spread.CellVerticalAlignment.Center, Global.FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, True, False)

                .CustomCellSetText(ROW_TangenNm1, _HeaderCols, ROW_TangenNm1, FpSpread1_Sheet1.Columns.Count - 1, _
                                   Global.FarPoint.Win.Spread.CellHorizontalAlignment.Left, Global.FarPoint.Win.Spread.CellVerticalAlignment.Top, Global.FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, True, False)

                .CustomCellSetText(ROW_TangenHaiten1, _HeaderCols, ROW_TangenHaiten1, FpSpread1_Sheet1.Columns.Count - 1, _
                                   Global.FarPoint.Win.Spread.CellHorizontalAlignment.Center, Global.FarPoint.Win.Spread.CellVerticalAlignment.Center, Global.FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

                ' In FpSpread1 the ROW_KantenNm1 row is drawn with TextTopDownRTL. In FpSpread2 it
                ' is ROW_TangenNm2 that gets this orientation instead.
                .CustomCellSetText(ROW_KantenNm1, _HeaderCols, ROW_KantenNm1, FpSpread1_Sheet1.Columns.Count - 1, _
                                   Global.FarPoint.Win.Spread.CellHorizontalAlignment.Center, Global.FarPoint.Win.Spread.CellVerticalAlignment.Top, Global.FarPoint.Win.TextOrientation.TextTopDownRTL, True, True, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, True, False)

                .CustomCellSetText(ROW_Haiten1, _HeaderCols, ROW_Haiten1, FpSpread1_Sheet1.Columns.Count - 1, _
                                   Global.FarPoint.Win.Spread.CellHorizontalAlignment.Right, Global.FarPoint.Win.Spread.CellVerticalAlignment.Center, Global.FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

                .CustomCellSetText(ROW_ClassAvg1, _HeaderCols, ROW_ClassAvg1, FpSpread1_Sheet1.Columns.Count - 1, _
                                   Global.FarPoint.Win.Spread.CellHorizontalAlignment.Right, Global.FarPoint.Win.Spread.CellVerticalAlignment.Center, Global.FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

            End With

        Else

            ' Same pattern as FpSpread1, except the corner block is centred and FpSpread2 has no
            ' ROW_TangenHaiten row.
            With FpSpread2

                .CustomCellSetText(0, 0, _HeaderRows - 1, _HeaderCols - 1, _
                                   Global.FarPoint.Win.Spread.CellHorizontalAlignment.Center, Global.FarPoint.Win.Spread.CellVerticalAlignment.Center, Global.FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, True, False)

                .CustomCellSetText(ROW_KantenNm2, _HeaderCols, ROW_KantenNm2, FpSpread2_Sheet1.Columns.Count - 1, _
                                   Global.FarPoint.Win.Spread.CellHorizontalAlignment.Center, Global.FarPoint.Win.Spread.CellVerticalAlignment.Top, Global.FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, True, False)

                .CustomCellSetText(ROW_TangenNm2, _HeaderCols, ROW_TangenNm2, FpSpread2_Sheet1.Columns.Count - 1, _
                                   Global.FarPoint.Win.Spread.CellHorizontalAlignment.Center, Global.FarPoint.Win.Spread.CellVerticalAlignment.Top, Global.FarPoint.Win.TextOrientation.TextTopDownRTL, True, True, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, True, False)

                .CustomCellSetText(ROW_Haiten2, _HeaderCols, ROW_Haiten2, FpSpread2_Sheet1.Columns.Count - 1, _
                                   Global.FarPoint.Win.Spread.CellHorizontalAlignment.Right, Global.FarPoint.Win.Spread.CellVerticalAlignment.Center, Global.FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

                .CustomCellSetText(ROW_ClassAvg2, _HeaderCols, ROW_ClassAvg2, FpSpread2_Sheet1.Columns.Count - 1, _
                                   Global.FarPoint.Win.Spread.CellHorizontalAlignment.Right, Global.FarPoint.Win.Spread.CellVerticalAlignment.Center, Global.FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

            End With

        End If

    End Sub

    '児童情報
    Private Sub JidoCellSetInfo()
        ' 名簿番号設定
        _FpSpread.CustomCellSetText(_HeaderRows, COL_MeiboNo, _FpSpread.ActiveSheet.RowCount - 1, COL_MeiboNo, _
                                                Global.FarPoint.Win.Spread.CellHorizontalAlignment.Right, Global.FarPoint.Win.Spread.CellVerticalAlignment.Center, Global.FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        ' 児童名設定
        _FpSpread.CustomCellSetText(_HeaderRows, COL_JidoNm, _FpSpread.ActiveSheet.RowCount - 1, COL_JidoNm, _
                                                Global.FarPoint.Win.Spread.CellHorizontalAlignment.Left, Global.FarPoint.Win.Spread.CellVerticalAlignment.Center, Global.FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, True, False)

    End Sub

    ''' <summary>
    ''' Formats one data cell according to its column's ColType. Column types not listed in the
    ''' Select leave the cell as it is.
    ''' </summary>
    Private Sub TokutenCellSetInfo(ByVal FpSpread As ComSpread.ComSpread, ByVal intRow As Int32, ByVal info As ColInfo)

        ' The row's JD_BASE is read from the Tag of its COL_MeiboNo cell. That Tag must be set
        ' when the rows are filled, or the TenFlg reads below fail.
        Dim JdBase As ComClass.JD_BASE = _
            CType(FpSpread.ActiveSheet.Cells(intRow, COL_MeiboNo).Tag, ComClass.JD_BASE)

        Select Case info.ColType

            Case ColInfo.Enum列種類.単元観点

                ' A 単元観点 cell is editable when the row's TenFlg is 1, or failing that when
                ' TC_TANGEN.Status is 1. For example, TenFlg 0 with Status 1 gives an editable
                ' cell, while TenFlg 0 with Status 0 gives a locked one.
                Dim bolTokuten As Boolean = False

                ' 得点を登録できるか判定
                If JdBase.TenFlg = 1 Then
                    bolTokuten = True
                Else
                    If info.TC_TANGEN.Status = 1 Then
                        bolTokuten = True
                    Else
                        bolTokuten = False
                    End If
                End If

                ' bolTokuten and its negation are passed together, along with the column's
                ' TC_KANTEN.Haiten.
                FpSpread.CustomCellSetTokuten(intRow, info.ColIndex, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, bolTokuten, Not bolTokuten, info.TC_KANTEN.Haiten, True, ComSpread.CustomTokutenCellType.得点メッセージタイプ.標準)

            Case ColInfo.Enum列種類.態度

                ' 態度 cells depend only on TenFlg; TC_TANGEN.Status plays no part here.
                Dim bolHyoka As Boolean = False

                ' 態度評価なら可
                If JdBase.TenFlg = 1 Then
                    bolHyoka = True
                End If

                FpSpread.CustomCellSetHyoka(intRow, info.ColIndex, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, bolHyoka, Not bolHyoka, True, False)

                ' The cast assumes CustomCellSetHyoka has just installed a CustomHyokaCellType on
                ' this cell. DynamicChange is then turned off for that cell only.
                Dim cellType As ComSpread.CustomHyokaCellType = _
                            CType(FpSpread.ActiveSheet.Cells(intRow, info.ColIndex).CellType, ComSpread.CustomHyokaCellType)

                cellType.DynamicChange = False

            Case ColInfo.Enum列種類.合計, ColInfo.Enum列種類.到達率

                'ReadOnly
                FpSpread.CustomCellSetText(intRow, info.ColIndex, Global.FarPoint.Win.Spread.CellHorizontalAlignment.Right, Global.FarPoint.Win.Spread.CellVerticalAlignment.Center, Global.FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

            Case ColInfo.Enum列種類.評価

                'ReadOnly
                FpSpread.CustomCellSetText(intRow, info.ColIndex, Global.FarPoint.Win.Spread.CellHorizontalAlignment.Center, Global.FarPoint.Win.Spread.CellVerticalAlignment.Center, Global.FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9.0F, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        End Select

    End Sub

    ''' <summary>
    ''' 最初のカーソルポジションを決定する
    ''' </summary>
    Private Function SetFirstCursol(ByVal DefaultSet As Boolean) As Boolean

        ' Searches row by row, left to right within each row, for the first cell in a visible
        ' column that is not locked. A row whose cells are all locked is passed over.
        Dim blnReturn As Boolean = False

        If rdbTangen.Checked = True Then

            For r As Int32 = _HeaderRows To FpSpread1_Sheet1.RowCount - 1
                For c As Int32 = _HeaderCols To FpSpread1_Sheet1.ColumnCount - 1

                    If FpSpread1_Sheet1.Columns(c).Visible = True AndAlso _
                        FpSpread1_Sheet1.Cells(r, c).Locked = False Then
                        FpSpread1_Sheet1.SetActiveCell(r, c)
                        blnReturn = True
                        ' Exit For leaves only the column loop, so the row loop tests blnReturn to
                        ' stop as well.
                        Exit For
                    End If

                Next c

                If blnReturn Then
                    Exit For
                End If

            Next r

            ' セル移動できなかった場合
            If blnReturn = False Then
                ' With DefaultSet, the cursor still moves to the first data cell, but the result
                ' stays False. Callers can therefore tell this fallback from a real match.
                If DefaultSet Then
                    FpSpread1_Sheet1.SetActiveCell(_HeaderRows, _HeaderCols)
                End If
            End If

        ElseIf rdbKanten.Checked = True Then

            '観点優先の時にテーブルにCustomSetCursolメソッドは…ないだろ。

        End If

        ' In rdbKanten mode no cell is activated and False is returned.
        Return blnReturn

    End Function

    ''' <summary>
    ''' 最後カーソルポジションを決定する
    ''' </summary>
    Private Function SetLastCursol(ByVal DefaultSet As Boolean) As Boolean

        ' Returns True only when a visible, unlocked cell was activated.
        Dim blnReturn As Boolean = False

        If rdbTangen.Checked = True Then

            ' Scans backward from the bottom-right cell. As in SetFirstCursol, hidden columns are
            ' skipped here.
            For r As Int32 = FpSpread1_Sheet1.RowCount - 1 To _HeaderRows Step -1
                For c As Int32 = FpSpread1_Sheet1.ColumnCount - 1 To _HeaderCols Step -1

                    If FpSpread1_Sheet1.Columns(c).Visible = True AndAlso _
                        FpSpread1_Sheet1.Cells(r, c).Locked = False Then

                        FpSpread1_Sheet1.SetActiveCell(r, c)
                        blnReturn = True
                        Exit For

                    End If
                Next c

                If blnReturn Then
                    Exit For
                End If

            Next r

            ' セル移動できなかった場合
            If blnReturn = False Then

                If DefaultSet Then
                    ' The fallback is the top-left data cell, as in SetFirstCursol, not the
                    ' bottom-right one.
                    FpSpread1_Sheet1.SetActiveCell(_HeaderRows, _HeaderCols)
                End If

            End If

        ElseIf rdbKanten.Checked = True Then

            '観点優先の時にテーブルにCustomSetCursolメソッドは…ないだろ。

        End If

        Return blnReturn

    End Function

    ''' <summary>
    ''' Copies Nyujun and KantenCd from each TC_KANTEN that FindList returns for G_Gaki, G_SubjectCd
    ''' and TangenCd, keeping FindList's order. No match gives an empty list.
    ''' </summary>
    Private Function SetKantenSort(ByVal TangenCd As String) As List(Of KantenSort)

        Dim dataList As New List(Of KantenSort)
        Dim data As KantenSort
        Dim dataTC_KANTEN As ComTeacher.TC_KANTEN

        For Each dataTC_KANTEN In C_TCN.L_TC_KANTEN.FindList(clsGlobal.G_Gaki, clsGlobal.G_SubjectCd, TangenCd)

            data = New KantenSort
            data.Nyujun = dataTC_KANTEN.Nyujun
            data.KantenCd = dataTC_KANTEN.KantenCd
            dataList.Add(data)

        Next dataTC_KANTEN

        Return dataList

    End Function

    ''' <summary>
    ''' Comparison for sorting by ascending Nyujun. For example, Nyujun 1 against 3 returns -1, so 1
    ''' sorts first. Equal values return 0, and List.Sort is not stable, so tied entries may come
    ''' out in either order.
    ''' </summary>
    Private Function KantenSortNyujun(ByVal x As ComTeacher.TC_KANTEN, _
                                      ByVal y As ComTeacher.TC_KANTEN) As Int32

        If x.Nyujun < y.Nyujun Then
            Return -1
        ElseIf x.Nyujun > y.Nyujun Then
            Return 1
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Orders by KantenCd, then by Nyujun within the same KantenCd. For example, an equal KantenCd
    ''' with Nyujun 2 against 1 returns 1.
    ''' </summary>
    Private Function KantenSortKantenCd(ByVal x As ComTeacher.TC_KANTEN, _
                                        ByVal y As ComTeacher.TC_KANTEN) As Int32

        If x.KantenCd < y.KantenCd Then
            Return -1
        ElseIf x.KantenCd > y.KantenCd Then
            Return 1
        Else

            If x.Nyujun < y.Nyujun Then
                Return -1
            ElseIf x.Nyujun > y.Nyujun Then
                Return 1
            Else
                Return 0
            End If

        End If

    End Function

    'スプレッドの値を設定する
    Private Sub SetClassAvg()

        ' The row index r is not passed on, so each pass over r repeats the same per-column calls.
        ' The total number of calls is the data row count times the _ColList count.
        Dim r As Int32
        Dim c As ColInfo
        For r = _HeaderRows To _FpSpread.ActiveSheet.RowCount - 1

            For Each c In _ColList

                SetClassAvg(c.ColIndex)

            Next c

        Next r
    End Sub

    ''' <summary>
    ''' Writes class-average values into the header average row: ROW_ClassAvg1 in rdbTangen mode,
    ''' ROW_ClassAvg2 otherwise.
    ''' </summary>
    Private Sub SetClassAvg(ByVal prmCol As Int32)

        Dim info As ColInfo = GetColInfo(prmCol)

        Dim data As ComClass.JD_RESULT = Nothing

        ' 態度 columns get no average and return at once.
        If info.ColType = ColInfo.Enum列種類.態度 Then
            Return
        End If

        Dim c As Int32

        ' In rdbTangen mode only prmCol's own cell is refreshed. Otherwise every 単元観点 column with
        ' the same TangenCd is refreshed.
        If info.ColType = ColInfo.Enum列種類.単元観点 Then
            If rdbTangen.Checked = True Then
                data = Me._TangenKanten.TangenKantenClassAverage(C_CL, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd, info.TC_TANGEN.TangenCd, info.TC_KANTEN.Nyujun, info.TC_KANTEN.KantenCd)
                ' A TokutenAvgEx of -1 leaves the cell empty; any other value makes the cell show
                ' TokutenAvg.
                If data.TokutenAvgEx <> -1 Then
                    Me._FpSpread.ActiveSheet.Cells(ROW_ClassAvg1, prmCol).Value = data.TokutenAvg
                Else
                    Me._FpSpread.ActiveSheet.Cells(ROW_ClassAvg1, prmCol).Value = String.Empty
                End If
            Else
                For c = 0 To Me._ColList.Count - 1
                    If Me._ColList(c).ColType = ColInfo.Enum列種類.単元観点 AndAlso Me._ColList(c).TC_TANGEN.TangenCd = _
                    info.TC_TANGEN.TangenCd Then

                        data = Me._TangenKanten.TangenKantenClassAverage(C_CL, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd, Me._ColList(c).TC_TANGEN.TangenCd, Me._ColList(c).TC_KANTEN.Nyujun, Me._ColList(c).SY_KANTEN.KantenCd)
                        If data.TokutenAvgEx <> -1 Then
                            Me._FpSpread.ActiveSheet.Cells(ROW_ClassAvg2, Me._ColList(c).ColIndex).Value = _
                            data.TokutenAvg
                        Else
                            Me._FpSpread.ActiveSheet.Cells(ROW_ClassAvg2, Me._ColList(c).ColIndex).Value = String.Empty
                        End If
                    End If
                Next c
            End If
        End If

        If rdbTangen.Checked = True Then
            ' GetGoukeiCol returns the 合計, 到達率 and 評価 columns of prmCol's group. Slots 0 and 1 are
            ' read below, so the group must contain both a 合計 and a 到達率 column, or reading
            ' ColIndex throws a NullReferenceException.
            Dim colSub As ColInfo() = GetGoukeiCol(prmCol)

            If rdbTangen.Checked Then
                ' The TangenCd-level average from 単元観点学級平均 fills the group's 合計 and 到達率 cells on
                ' ROW_ClassAvg1.
                data = _TangenKanten.単元観点学級平均(C_CL, String.Empty, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd, _
                        info.TC_TANGEN.TangenCd, &H63)

                '合計
                If data.TokutenAvgEx <> -1 Then
                    _FpSpread.ActiveSheet.Cells(ROW_ClassAvg1, colSub(0).ColIndex).Value = data.TokutenAvg
                Else
                    _FpSpread.ActiveSheet.Cells(ROW_ClassAvg1, colSub(0).ColIndex).Value = String.Empty
                End If

                '到達率
                If data.TotatsuAvg <> -1 Then
                    _FpSpread.ActiveSheet.Cells(ROW_ClassAvg1, colSub(1).ColIndex).Value = data.BaseTotatuRitu
                Else
                    _FpSpread.ActiveSheet.Cells(ROW_ClassAvg1, colSub(1).ColIndex).Value = String.Empty
                End If

            Else
                data = _TangenKanten.観点別学級平均(C_CL, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd, info.SY_KANTEN.KantenCd)

                '合計
                If data.TokutenAvg <> -1 Then
                    _FpSpread.ActiveSheet.Cells(ROW_ClassAvg2, colSub(0).ColIndex).Value = data.TokutenAvg
                Else
                    _FpSpread.ActiveSheet.Cells(ROW_ClassAvg2, colSub(0).ColIndex).Value = String.Empty
                End If

                '到達率
                If data.BaseTotatuRitu <> -1 Then
                    _FpSpread.ActiveSheet.Cells(ROW_ClassAvg2, colSub(1).ColIndex).Value = data.BaseTotatuRitu
                Else
                    _FpSpread.ActiveSheet.Cells(ROW_ClassAvg2, colSub(1).ColIndex).Value = String.Empty
                End If
            End If
        Else
            ' Outside rdbTangen mode, every 合計 column in _ColList is refreshed from 観点別学級平均 for
            ' its SY_KANTEN.KantenCd, whichever column prmCol was.
            For c = 0 To _ColList.Count - 1
                If _ColList(c).ColType = ColInfo.Enum列種類.合計 Then
                    data = _TangenKanten.観点別学級平均(C_CL, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd, _ColList(c).SY_KANTEN.KantenCd)

                    Dim colGoukei As ColInfo() = GetGoukeiCol(_ColList(c).ColIndex)

                    '合計
                    If data.TokutenAvg <> -1 Then
                        _FpSpread.ActiveSheet.Cells(ROW_ClassAvg2, colGoukei(0).ColIndex).Value = data.TokutenAvg
                    Else
                        _FpSpread.ActiveSheet.Cells(ROW_ClassAvg2, colGoukei(0).ColIndex).Value = String.Empty
                    End If

                    '到達率
                    If data.BaseTotatuRitu <> -1 Then
                        _FpSpread.ActiveSheet.Cells(ROW_ClassAvg2, colGoukei(1).ColIndex).Value = data.BaseTotatuRitu
                    Else
                        _FpSpread.ActiveSheet.Cells(ROW_ClassAvg2, colGoukei(1).ColIndex).Value = String.Empty
                    End If

                End If
            Next c
        End If

    End Sub

    ''' <summary>
    ''' Collects the special columns of prmCol's group by position: slot 0 is 合計, slot 1 is 到達率 and
    ''' slot 2 is 評価. A type missing from the group leaves its slot as Nothing.
    ''' </summary>
    Private Function GetGoukeiCol(ByVal prmCol As Int32) As ColInfo()
        Dim result As ColInfo() = New ColInfo(2) {}
        result(0) = Nothing
        result(1) = Nothing
        result(2) = Nothing
        Dim col As ColInfo = GetColInfo(prmCol)
        Dim i As Int32
        ' StartIndex and ColSpan are used as positions in _ColList, so the list must be kept in
        ' column order. For example, StartIndex 4 with ColSpan 5 scans _ColList(4) through
        ' _ColList(8).
        For i = col.StartIndex To col.StartIndex + col.ColSpan - 1
            ' If a type occurs more than once in the span, the later column overwrites the earlier
            ' one in its slot.
            Select Case _ColList(i).ColType
                Case ColInfo.Enum列種類.合計
                    result(0) = _ColList(i)
                Case ColInfo.Enum列種類.到達率
                    result(1) = _ColList(i)
                Case ColInfo.Enum列種類.評価
                    result(2) = _ColList(i)
            End Select
        Next i
        Return result
    End Function

    ''' <summary>
    ''' For every student row, SetGoukei(r, ColIndex) is called only for columns whose Break is
    ''' True; all other columns are skipped.
    ''' </summary>
    Private Sub SetGoukei()

        Dim r As Int32
        Dim c As ColInfo
        For r = _HeaderRows To _FpSpread.ActiveSheet.RowCount - 1

            For Each c In _ColList

                If c.Break = False Then
                    Continue For
                End If

                SetGoukei(r, c.ColIndex)
            Next c

        Next r
    End Sub

#End Region ' "作業"


End Class
