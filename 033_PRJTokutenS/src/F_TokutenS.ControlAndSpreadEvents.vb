' Event handlers for a score-entry form with two grids: FpSpread1 for the unit view and FpSpread2
' for the observation view, chosen by rdbTangen or rdbKanten. Cell edits, pastes, space-key fills
' and absence marks all go through CheckFpSpread and checkTokuten. Those write the cell text into
' the JD_TEST or JD_TOKUTEN_HOJO object held in the cell's Tag, then recompute totals and class
' averages. One shared ten-key dialog, _ComTenkey, is created on demand and re-synchronised by
' RefreshTenkey whenever the active cell moves. Print, Excel and order changes first run
' checkInputExecute, and the Excel read/write dialog and closing first require ProcExecute(True).
' _LoadFlag silences radio handlers during programmatic changes, and _ExecFlg suppresses per-cell
' recalculation during a bulk check.
Option Strict On
Option Explicit On

Imports ComShare.CS.clsCst
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.DB
Imports ComShare.MS
Imports ComSpread
Imports FarPoint.Win.Spread

Partial Public Class F_TokutenS
    Inherits ComControl.ComHimaFormC

    '単元観点リストオブジェクト

    'テストリストオブジェクト

    'スプレッドオブジェクト

    'テンキーフォーム

#Region " イベント "

    '---------------------------------------------------------------------
    '　移動方向・カーソル
    '---------------------------------------------------------------------
    Private Sub rdbCursor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbCursor2.CheckedChanged, rdbCursor1.CheckedChanged

        ' Programmatic changes, such as the order handler reverting a radio button or initial
        ' loading, run with _LoadFlag set, so they must not re-apply cursor settings here.
        If _LoadFlag = True Then
            Return
        End If

        'カーソル移動設定
        If rdbTangen.Checked = True Then
            ' NotValidateFlg stays raised while the move settings are applied and focus returns to
            ' the grid, so the focus change does not start a cell validation; Finally clears it
            ' even if SetMoveCellAction throws.
            Try
                Me.FpSpread1.NotValidateFlg = True
                SetMoveCellAction(Me.FpSpread1)
                Me.FpSpread1.Focus()
            Finally
                Me.FpSpread1.NotValidateFlg = False
            End Try
        End If

        'カーソル移動設定
        If rdbKanten.Checked = True Then
            ' Only the grid of the currently selected view receives the new cursor direction.
            Try
                Me.FpSpread2.NotValidateFlg = True
                SetMoveCellAction(Me.FpSpread2)
                Me.FpSpread2.Focus()
            Finally
                Me.FpSpread2.NotValidateFlg = False
            End Try
        End If
    End Sub

    '---------------------------------------------------------------------
    '　入力順序・要録順
    '---------------------------------------------------------------------
    Private Sub rdbOrder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbOrder2.CheckedChanged, rdbOrder1.CheckedChanged

        ' Reverting the selection below sets _LoadFlag, so the change events caused by that revert
        ' stop here.
        If _LoadFlag = True Then
            Return
        End If

        'ラジオボタンの設定
        If _Order <> GetOrder(CType(sender, ComControl.ComRadioButton).Name) Then

            ' _NextOrder holds the order of a switch that was just rejected, so the next event
            ' naming that order is consumed once and the marker reset to -1 instead of starting
            ' another check.
            If _NextOrder = GetOrder(CType(sender, ComControl.ComRadioButton).Name) Then
                _NextOrder = -1
                Return
            End If

            Try
                ' With _ExecFlg set, checkTokuten skips its per-cell totals and averages while
                ' checkInputExecute walks every cell.
                _ExecFlg = True
                If checkInputExecute() = False Then

                    ' On a failed check the requested order is remembered and the buttons are put
                    ' back to the committed _Order, leaving the focus on the bad cell that
                    ' checkInputExecute selected.
                    _NextOrder = GetOrder()
                    Try
                        _LoadFlag = True
                        SetOrder(_Order)
                    Finally
                        _LoadFlag = False
                    End Try

                    Return
                End If
            Finally
                _ExecFlg = False
            End Try

            ' The new order is committed only after every cell passed the check, and the grid is
            ' then fully reloaded in that order.
            _Order = GetOrder()

            ProcSearch(画面表示理由.all_refresh, Nothing)

            '初期化＋保存したデータを元に戻す
            AllClearUndoRedo()
        End If
    End Sub

    '---------------------------------------------------------------------
    '　テンキーボタン
    '---------------------------------------------------------------------
    Protected Overrides Sub OnTenkeyButton()

        ' The dialog is built only when the current grid has columns beyond the header columns; if
        ' it already exists, nothing happens here, and RefreshTenkey keeps it in step with later
        ' cell moves.
        If Me.rdbTangen.Checked = True Then
            If Me.FpSpread1_Sheet1.ColumnCount <= _HeaderCols Then
                Return
            End If

            'テンキーフォーム表示
            If _ComTenkey Is Nothing = True Then
                Dim ci As ColInfo
                ci = GetColInfo()

                ' In unit view the dialog is bound to FpSpread1 with the unit kind, and focus goes
                ' back to the grid so typing continues there.
                _ComTenkey = New ComDialog.ComTenkey
                _ComTenkey.テンキー種別 = ComDialog.ComTenkey.Enumテンキー種別.単元
                _ComTenkey.SetStartPosition(Me)
                _ComTenkey.P_CL = C_CL
                _ComTenkey.P_TC_TANGEN = ci.TC_TANGEN
                _ComTenkey.OyaFpSpread1 = Me.FpSpread1
                _ComTenkey.OyaFpSpread2 = Nothing
                _ComTenkey.JidoIdCol = COL_MeiboNo
                _ComTenkey.AllMaxFlg = False
                _ComTenkey.欠席設定エンターアクション = True
                _ComTenkey.JidoOrder = ComClass.CL.児童並び順.昇順
                SetTenkeyTangenInfo()
                _ComTenkey.Show(Me)
                Me.FpSpread1.Focus()
            End If

        Else
            If Me.FpSpread2_Sheet1.ColumnCount <= _HeaderCols Then
                Return
            End If

            'テンキーフォーム表示
            If _ComTenkey Is Nothing = True Then
                Dim ci As ColInfo
                ci = GetColInfo()

                ' In observation view the same setup is bound to FpSpread2 with the observation
                ' kind and filled by SetTenkeyKantenInfo.
                _ComTenkey = New ComDialog.ComTenkey
                _ComTenkey.テンキー種別 = ComDialog.ComTenkey.Enumテンキー種別.観点
                _ComTenkey.SetStartPosition(Me)
                _ComTenkey.P_CL = C_CL
                _ComTenkey.P_TC_TANGEN = ci.TC_TANGEN
                _ComTenkey.OyaFpSpread1 = Me.FpSpread2
                _ComTenkey.OyaFpSpread2 = Nothing
                _ComTenkey.JidoIdCol = COL_MeiboNo
                _ComTenkey.AllMaxFlg = False
                _ComTenkey.欠席設定エンターアクション = True
                _ComTenkey.JidoOrder = ComClass.CL.児童並び順.昇順
                SetTenkeyKantenInfo()
                _ComTenkey.Show(Me)
                Me.FpSpread2.Focus()
            End If

        End If

    End Sub

    '---------------------------------------------------------------------
    '　印刷ボタン
    '---------------------------------------------------------------------
    Protected Overrides Sub OnPrintButton()
        '単元が無ければ何もしない
        If C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd) _
            .Count = 0 Then
            ' With no unit for the current term and subject, there is nothing to print.
            Return
        End If

        'データのチェック
        If checkInputExecute() = False Then
            ' checkInputExecute has already moved focus to the first failing cell, so printing
            ' simply stops.
            Return
        End If

        If rdbTangen.Checked = True Then

            ' The header highlight is removed so it does not appear on paper, then restored after
            ' printing.
            Me.FpSpread1.DehilightHeader()
            ProcPrint(Me.FpSpread1)
            Me.FpSpread1.HilightHeader()

            '最後のテキストボックスにフォーカスを設定
            Me.FpSpread1.Focus()
        End If

        If Me.rdbKanten.Checked = True Then

            Me.FpSpread2.DehilightHeader()
            ProcPrint(Me.FpSpread2)
            Me.FpSpread2.HilightHeader()

            '最後のテキストボックスにフォーカスを設定
            Me.FpSpread2.Focus()
        End If

    End Sub

    '---------------------------------------------------------------------
    '　Excel出力ボタン
    '---------------------------------------------------------------------
    Protected Overrides Sub OnExcelButton()
        '単元が無ければ何もしない
        If C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd) _
            .Count = 0 Then
            ' Same empty-unit guard as printing.
            Return
        End If

        If checkInputExecute() = False Then
            Return
        End If

        ' Both views call the same ProcExcel; the branches differ only in which grid gets focus
        ' back.
        If Me.rdbTangen.Checked = True Then
            Call ProcExcel()
            '最後のテキストボックスにフォーカスを設定
            Me.FpSpread1.Focus()
        Else '観点
            Call ProcExcel()
            '最後のテキストボックスにフォーカスを設定
            Me.FpSpread2.Focus()
        End If
    End Sub

    Private Sub btnExcelRW_Click() Handles btnExcelRW.Click
        Dim xi As PRJ_ExcelReadWrite.F_ReadWriteSelect
        Dim Subjects As List(Of Integer)

        ' Unless ProcExecute(True) succeeds nothing happens; on success the scores are pushed back
        ' into the grid before the dialog reads them.
        If ProcExecute(True) = False Then
        Else
            SetTokutenToSpread()

            'IDを作る
            Subjects = New List(Of Integer)
            ' The dialog receives the code of every subject listed in cmbSubject, not just the
            ' current one.
            For Each si As TaldeLix.SY_SUBJECT In Me.cmbSubject.Items
                Subjects.Add(si.SubjectCd)
            Next si

            '生成＆表示
            xi = New PRJ_ExcelReadWrite.F_ReadWriteSelect
            Try
                ' The connection is opened only long enough to load the class's test and
                ' supplementary-score lists, and is closed before the modal dialog is shown.
                ComDB.DBGlobal.G_DB.Connect()
                xi.P_TEST = New ComClass.LIST_JD_TEST(ComDB.DBGlobal.G_DB, C_CL, clsGlobal.G_ClassId)
                xi.P_HOJO = New ComClass.LIST_JD_TOKUTEN_HOJO(ComDB.DBGlobal.G_DB, C_CL, clsGlobal.G_ClassId)
                ComDB.DBGlobal.G_DB.DisConnect(True)

                xi.P_TCN = C_TCN
                xi.P_CL = C_CL
                xi.P_Gaki = clsGlobal.G_Gaki
                xi.P_SubjectList = Subjects
                xi.P_SubjectCd = clsGlobal.G_SubjectCd
                ' Which option is passed depends on the view: the input-order flag only in unit
                ' view, and the kanji flag from chkGengo only in observation view.
                If Me.rdbTangen.Checked Then
                    If rdbOrder1.Checked Then
                        xi.P_入力順 = True
                    Else
                        xi.P_入力順 = False
                    End If
                    xi.P_TangenKanten = PRJ_ExcelReadWrite.F_ReadWriteSelect.Enum単元観点.単元
                Else '観点
                    xi.P_漢字言葉 = chkGengo.Checked
                    xi.P_TangenKanten = PRJ_ExcelReadWrite.F_ReadWriteSelect.Enum単元観点.観点
                End If
                If xi.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' The screen is reloaded and undo history cleared only when the dialog returns
                    ' OK and reports P_Result as True; SetGengo runs before the reload.
                    If xi.P_Result Then
                        SetGengo()
                        ProcSearch(画面表示理由.all_refresh)
                        '初期化＋保存したデータを元に戻す
                        ClearUndoRedo()
                    End If
                End If
            Finally
                If xi IsNot Nothing Then
                    xi.Dispose()
                End If
            End Try
        End If
    End Sub

    Protected Overrides Function OnCloseButton() As Boolean
        ' Returning False keeps the form open when ProcExecute(True) fails.
        If ProcExecute(True) = False Then
            Return False
        End If
        Return True
    End Function

    '---------------------------------------------------------------------
    '　テンキーの再設定処理
    '---------------------------------------------------------------------
    Private Sub RefreshTenkey(ByVal FpSpread As ComSpread.ComSpread, _
                            ByVal prmRow As Integer, ByVal prmCol As Integer)

        ' A sheet holding only header rows or header columns has no score cell to reflect in the
        ' dialog.
        If FpSpread.ActiveSheet.RowCount <= _HeaderRows _
            OrElse FpSpread.ActiveSheet.ColumnCount <= _HeaderCols Then
            Exit Sub
        End If

        Dim ci As ColInfo

        'ColInfoを取得
        ci = GetColInfo(prmCol)

        If _ComTenkey Is Nothing = True Then
            Exit Sub
        End If

        If Me.rdbTangen.Checked = True Then

            ' In unit view the dialog is reloaded only when the column belongs to a different unit
            ' than the one last shown; columns with an empty TangenCd never trigger a reload.
            If String.IsNullOrEmpty(ci.TC_TANGEN.TangenCd) = False AndAlso ci.TC_TANGEN.TangenCd <> _TangenCd Then

                SetTenkeyTangenInfo()
                _ComTenkey.テンキー種別 = ComDialog.ComTenkey.Enumテンキー種別.単元
                _ComTenkey.RefreshEx()

            End If

            ' _TangenCd is updated even when empty, so moving from unit X to a column without a
            ' unit and back to X reloads the dialog, because X differs from the empty value.
            _TangenCd = ci.TC_TANGEN.TangenCd

        Else
            ' The observation view has no such guard and refreshes the dialog on every cell
            ' change.
            SetTenkeyKantenInfo()
            _ComTenkey.テンキー種別 = ComDialog.ComTenkey.Enumテンキー種別.観点
            _ComTenkey.RefreshEx()

        End If

    End Sub

    Private Sub FpSpread1_CustomActiveCellChanged(ByVal sender As Object, ByVal e As ComSpread.CustomCellEventArgs) Handles FpSpread1.CustomActiveCellChanged, FpSpread2.CustomActiveCellChanged

        Dim FpSpread As ComSpread.ComSpread

        FpSpread = CType(sender, ComSpread.ComSpread)

        ' Custom active-cell changes, EnterCell and ten-key moves all route to RefreshTenkey with
        ' the new row and column.
        Call RefreshTenkey(FpSpread, e.Row, e.Column)

    End Sub

    Private Sub FpSpread_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles FpSpread1.EnterCell, FpSpread2.EnterCell

        Dim FpSpread As ComSpread.ComSpread

        FpSpread = CType(sender, ComSpread.ComSpread)

        Call RefreshTenkey(FpSpread, e.Row, e.Column)

    End Sub

    Private Sub FpSpread_CustomTenkeyMoved(ByVal sender As Object, ByVal e As ComSpread.CustomCellEventArgs) Handles FpSpread1.CustomTenkeyMoved, FpSpread2.CustomTenkeyMoved

        Dim FpSpread As ComSpread.ComSpread

        FpSpread = CType(sender, ComSpread.ComSpread)

        Call RefreshTenkey(FpSpread, e.Row, e.Column)

    End Sub

    '---------------------------------------------------------------------
    '　セル移動前イベント
    '---------------------------------------------------------------------
    Private Sub FpSpread_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles FpSpread1.LeaveCell, FpSpread2.LeaveCell

        ' The active cell is still the one being left, so it is validated through _FpSpread rather
        ' than sender; cancelling keeps the cursor on the invalid cell.
        If CheckFpSpread(_FpSpread.ActiveSheet.ActiveRowIndex, _FpSpread.ActiveSheet.ActiveColumnIndex) = False Then

            e.Cancel = True
            Exit Sub
        End If

    End Sub

    '---------------------------------------------------------------------
    '　検証イベント
    '---------------------------------------------------------------------
    Private Sub FpSpread_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FpSpread1.Validating, FpSpread2.Validating

        ' CheckValue runs before CheckFpSpread; either failure cancels validation, so focus cannot
        ' leave the grid with an invalid cell.
        If _FpSpread.CheckValue() = False Then
            e.Cancel = True
            Exit Sub
        End If

        If CheckFpSpread(_FpSpread.ActiveSheet.ActiveRowIndex, _FpSpread.ActiveSheet.ActiveColumnIndex) = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub FpSpread_CustomMantenSet(ByVal sender As Object, ByVal e As ComSpread.CustomCellEventArgs) Handles FpSpread1.CustomMantenSet, FpSpread2.CustomMantenSet
        ' The custom full-marks event and the space key both end in SetManten.
        SetManten(e.Row, e.Column)
    End Sub

    Private Sub FpSpread_CustomKeyAction(ByVal sender As Object, ByVal e As ComSpread.CustomKeyActionEventArgs) Handles FpSpread1.CustomKeyAction, FpSpread2.CustomKeyAction
        Dim intRow As Integer
        Dim intCol As Integer
        Dim ci As ColInfo

        intRow = Me._FpSpread.ActiveSheet.ActiveRowIndex
        intCol = Me._FpSpread.ActiveSheet.ActiveColumnIndex

        'ColInfoを取得
        ci = GetColInfo(intCol)

        ' Full marks apply only to score columns and attitude columns; any other column type
        ' ignores the key.
        If ci.ColType <> ColInfo.Enum列種類.単元観点 AndAlso ci.ColType <> ColInfo.Enum列種類.態度 Then
            Exit Sub
        End If

        Select Case intCol

            ' The range covers only data columns; for example, with _HeaderCols = 3 and 10
            ' columns, columns 3 to 9 qualify.
            Case _HeaderCols To Me._FpSpread.ActiveSheet.ColumnCount - 1

                ' Only a bare space with no modifier fills the cell.
                If e.KeyData = Keys.Space And e.Modifier = Keys.None Then

                    SetManten(intRow, intCol)
                End If
        End Select
    End Sub

    Private Sub SetManten(ByVal intRow As Integer, ByVal intCol As Integer)
        Dim ci As ColInfo

        'ColInfoを取得
        ci = GetColInfo(intCol)

        ' A score column gets the Haiten of its observation, and an attitude column gets "A".
        ' DoValidatingEvent then runs the same validation as typed input, so the tagged record and
        ' totals are updated.
        If ci.ColType = ColInfo.Enum列種類.単元観点 Then
            Dim num満点 As Integer

            '値設定
            num満点 = ci.TC_KANTEN.Haiten
            Me._FpSpread.ActiveSheet.Cells(intRow, intCol).Value = ComShare.clsUtil.gfncEmptyCnvInt(num満点)
            '検証イベントを実行
            Me._FpSpread.DoValidatingEvent()

        ElseIf ci.ColType = ColInfo.Enum列種類.態度 Then
            Me._FpSpread.ActiveSheet.Cells(intRow, intCol).Value = "A"
            '検証イベントを実行
            Me._FpSpread.DoValidatingEvent()
        End If

        ' Select Case on the constant True runs the first Case whose Checked is True: rdbCursor1
        ' moves down, with unit wrapping taken from chkCursor, rdbCursor2 moves right, and if
        ' neither is checked the cursor stays.
        Const B_CHK_SET As Boolean = True
        Select Case B_CHK_SET

            Case Me.rdbCursor1.Checked
                If Me.chkCursor.Checked = True Then
                    Me._FpSpread.UseTangenWrap = True
                Else
                    Me._FpSpread.UseTangenWrap = False
                End If
                Me._FpSpread.CustomSetNextCell(ComSpread.ComSpread.移動方向.下, intRow, intCol, True, True)
            Case Me.rdbCursor2.Checked
                Me._FpSpread.CustomSetNextCell(ComSpread.ComSpread.移動方向.右, intRow, intCol, True, True)
        End Select

        'テンキーフォームがある場合
        If _ComTenkey Is Nothing = False Then

            ' The dialog is refreshed after the move, so it reflects the newly written score.
            Call _ComTenkey.SetKantenTokuten(Me._FpSpread)

        End If
    End Sub
    '---------------------------------------------------------------------
    '　欠席設定イベントイベント
    '---------------------------------------------------------------------
    Private Sub FpSpread_CustomKessekiSet(ByVal sender As Object, ByVal e As ComSpread.CustomCellEventArgs) Handles FpSpread1.CustomKessekiSet, FpSpread2.CustomKessekiSet

        Dim ci As ColInfo

        ' After the absence mark, any unconfirmed items are confirmed before the row total and
        ' column average are recomputed.
        Call Set欠席(e.Row, e.Column, True)

        '項目確定されていない列が存在する場合、項目を確定する
        _TangenKanten.SelectList()

        SetGoukei(e.Row, e.Column)

        '列のクラス平均をセット
        SetClassAvg(e.Column)

        ci = GetColInfo(e.Column)

        Dim i As Integer
        ' Averages are also recomputed for every column in the cell's column span, which starts
        ' right after COL_JidoNm plus StartIndex. For example, with COL_JidoNm = 2, StartIndex = 5
        ' and ColSpan = 3, columns 8 to 10 are refreshed.
        For i = (COL_JidoNm + ci.StartIndex + 1) To (COL_JidoNm + ci.StartIndex + ci.ColSpan)
            '列のクラス平均をセット
            SetClassAvg(i)
        Next i

    End Sub

#Region "FpSpread1_Paste"
    '---------------------------------------------------------------------
    '　PasteCheck
    '---------------------------------------------------------------------
    Private Sub FpSpread1_PasteCheck(ByVal sender As Object, ByVal e As ComSpread.PasteCheckEventArgs) Handles FpSpread1.PasteCheck, FpSpread2.PasteCheck
        ' Visible columns are counted from the active column to the right edge. For example, with
        ' the active column 4, a last column of 9 and column 7 hidden, 5 columns are visible, so a
        ' 6-column paste is refused with a message.
        Dim PasteEnabledCnt As Integer = 0

        For i = Me._FpSpread.ActiveSheet.ActiveColumnIndex To Me._FpSpread.ActiveSheet.ColumnCount - 1
            If Me._FpSpread.ActiveSheet.Columns(i).Visible = True Then
                PasteEnabledCnt = PasteEnabledCnt + 1
            End If
        Next

        '貼り付け列数が可視列数を超える場合は、貼付中止
        If e.PasteCols > PasteEnabledCnt Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.申し訳ありません__貼り付け範囲の列数を超えているため処理できません__範囲を狭めてください_)
            e.Cancel = True
        End If
    End Sub

    '---------------------------------------------------------------------
    '　PasteEnabledCheck
    '---------------------------------------------------------------------
    Private Sub FpSpread1_PasteEnabledCheck(ByVal sender As Object, _
                                            ByVal e As ComSpread.PasteItemCheckEventArgs) Handles FpSpread1.PasteEnabledCheck, FpSpread2.PasteEnabledCheck
        ' Hidden target columns are skipped cell by cell, matching the visible-only count above.
        If Me._FpSpread.ActiveSheet.Columns(e.PasteCol).Visible = False Then
            e.Cancel = True
        End If
    End Sub

    '---------------------------------------------------------------------
    '　PasteItemExec
    '---------------------------------------------------------------------
    Private Sub FpSpread1_PasteItemExec(ByVal sender As Object, _
                                        ByVal e As ComSpread.PasteItemExecEventArgs) Handles FpSpread1.PasteItemExec, FpSpread2.PasteItemExec
        ' Each pasted cell goes through CheckFpSpread, so its value reaches the tagged record and
        ' the totals just as typed input does.
        CheckFpSpread(e.PasteRow, e.PasteCol)
    End Sub
#End Region

    '---------------------------------------------------------------------
    '　ヘッダー フッター 設定
    '---------------------------------------------------------------------
    Private Sub ComPrintSettei_RequestHeaderFooterString(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The header is built from control codes and String.Format placeholders: {0} is the
        ' subject name, {1} is "year 年 class 組", {2} is the term name and {3} is the order label.
        Dim cps As ComControl.ComPrintSettei
        cps = CType(sender, ComControl.ComPrintSettei)

        'ヘッダーの文字列の設定 -------------------------------------------
        Dim header As New System.Text.StringBuilder
        ' Paper sizes other than B5 get wide spacing between header parts, while B5 uses single
        ' spaces to fit.
        If cps.PaperKind <> Drawing.Printing.PaperKind.B5 Then
            'タイトル
            '書式：/fn"フォント名"/fz"文字サイズ"/fb?/fu?/fi? /改行:/n /改ページ:/p
            '   ※/fb 0:cancel　1:bold  2:Italic  3:Italic and Bold
            header.Append("/fn""ＭＳ ゴシック""/fz""14""/cl""0""/fb1/fu0/fi0")
            header.Append(" テスト得点表･集計表  【{0}】")
            '   クラス 観点 入力順 (pagr/pageo)
            header.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
            header.Append("        (/p///pc)")
            '   クラス
            header.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
            ' Among the wider sizes, those other than A4 use a narrower gap before the class and
            ' term.
            If cps.PaperKind <> Drawing.Printing.PaperKind.A4 Then
                '観点表、入力順表は幅の変更の都合上全角スペース1つ -1
                header.Append("  {1}  {2}")
            Else
                header.Append("       {1}    {2}")
            End If

            '   単元名(全角スペース6個分、なぜか-4必要)
            header.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb1/fu0/fi0")
            header.Append("      {3}")
            '   出力日付（/ds）
            header.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
            header.Append("  出力日：/ds")
        Else
            'タイトル
            '書式：/fn"フォント名"/fz"文字サイズ"/fb?/fu?/fi? /改行:/n /改ページ:/p
            '   ※/fb 0:cancel　1:bold  2:Italic  3:Italic and Bold
            header.Append("/fn""ＭＳ ゴシック""/fz""14""/cl""0""/fb1/fu0/fi0")
            header.Append(" テスト得点表･集計表  【{0}】")
            '   クラス 観点 入力順 (pagr/pageo)
            header.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
            header.Append(" (/p///pc)")
            '   クラス
            header.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
            header.Append(" {1} {2}")
            '   単元名
            header.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb1/fu0/fi0")
            header.Append(" {3}")
            '   出力日付（/ds）
            header.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
            header.Append(" 出力日：/ds")
        End If
        ' The order label is set only in unit view, so the observation view prints an empty {3}.
        Dim strOrder As String = String.Empty
        If Me.rdbTangen.Checked = True Then
            Select Case True
                Case Me.rdbOrder1.Checked
                    strOrder = "テスト順"
                Case Me.rdbOrder2.Checked
                    strOrder = "要録順"
            End Select
        End If

        Dim si As TaldeLix.SY_SUBJECT
        si = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(clsGlobal.G_SubjectCd)
        cps.HeaderString = String.Format(header.ToString(), _
            ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(clsGlobal.G_SubjectCd).SubjectNm, _
            C_CL.D_CL_INFO.Nen.ToString() & " 年 " & C_CL.D_CL_INFO.Kumi & " 組", _
            ComDB.DBGlobal.G_SY.L_SY_GAKI.FindData(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei, clsGlobal.G_Gaki).NmGaki, _
            strOrder)

        'フッターの文字列の設定 -------------------------------------------
        Dim footer As New System.Text.StringBuilder
        ' The footer uses the same control-code format, with placeholders {0} to {2} following the
        ' labels A, B and C.
        footer.Append("        ")
        footer.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""1""/fb0/fu0/fi0")
        footer.Append("A")
        footer.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
        footer.Append(" {0} ")
        footer.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""2""/fb0/fu0/fi0")
        footer.Append("B")
        footer.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
        footer.Append(" {1} C {2}")


    End Sub


    '---------------------------------------------------------------------
    '　FpSpread検証処理
    '---------------------------------------------------------------------
    Private Function CheckFpSpread(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean

        ' Locked cells are never checked, and column types other than score and attitude pass
        ' unchanged.
        Dim ci As ColInfo
        ci = GetColInfo(intCol)

        'インデータの入力チェック
        If _FpSpread.ActiveSheet.Cells(intRow, intCol).Locked = False Then
            Select Case ci.ColType
                Case ColInfo.Enum列種類.単元観点
                    '得点項目を取得
                    If checkTokuten(intRow, intCol) = False Then
                        Return False
                    End If

                Case ColInfo.Enum列種類.態度

                    '外部規準の得点項目を取得
                    Dim StHoJ As ComClass.JD_TOKUTEN_HOJO
                    ' Every unlocked attitude cell must carry a JD_TOKUTEN_HOJO in its Tag; the
                    ' cast fails for any other object, and a missing Tag leaves StHoJ as Nothing.
                    StHoJ = CType(Me._FpSpread.ActiveSheet.Cells(intRow, intCol).Tag, ComClass.JD_TOKUTEN_HOJO)
                    StHoJ.Hyoka = Me._FpSpread.ActiveSheet.Cells(intRow, intCol).Text
                    SetHyokaColor(intRow, intCol)
            End Select

        End If


        Return True
    End Function

    Private Function checkTokuten(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean

        Dim strText As String
        Dim stTESTLine As ComClass.JD_TEST
        Dim ci As ColInfo

        '得点項目を取得 
        strText = _FpSpread.ActiveSheet.Cells(intRow, intCol).Text
        ' The text "欠" marks the cell absent; any other text clears the absence and is written to
        ' the JD_TEST in the cell's Tag.
        If strText = "欠" Then

            Call Set欠席(intRow, intCol, True)

        Else

            Call Set欠席(intRow, intCol, False)
            stTESTLine = CType(_FpSpread.ActiveSheet.Cells(intRow, intCol).Tag, ComClass.JD_TEST)

            ci = GetColInfo(intCol)

            '得点を更新
            If String.IsNullOrEmpty(strText) = False Then
                ' The text must be an integer, because CType throws on anything else. For example,
                ' "85" gives Tokuten 85, TokutenEx 85 and DelFlg 0, while an empty cell gives 0, 0
                ' and DelFlg 1.
                stTESTLine.Tokuten = CType(strText, Integer)
                stTESTLine.TokutenEx = CType(stTESTLine.Tokuten, Decimal)
                stTESTLine.DelFlg = 0
            Else
                stTESTLine.Tokuten = 0
                stTESTLine.TokutenEx = 0
                stTESTLine.DelFlg = 1
            End If

        End If

        ' During a bulk check (_ExecFlg set), totals and averages are not recomputed for every
        ' cell.
        If _ExecFlg = False Then
            'クラス変数に変換を含む為、ほかのデータも変わる

            If (clsGlobal.G_SubjectCd = CType(InputCharTypeExtend.ToNo(clsCst.教科コード.漢字言葉), Integer)) Then
                If chkGengo.Checked = True Then

                    Call C_CL.KanjiKotobaToChigi(C_TCN, clsGlobal.G_Gaki, 0)
                    CopyTestData()
                End If

            End If

            _TangenKanten.SelectList()
            SetGoukei(intRow, intCol)
            SetClassAvg(intCol)

            SetClassAvg(intCol)
        End If


        Return True

    End Function

    Private Sub CopyTestData()

        ' _TestList is cleared and refilled in the same order as C_CL.L_JD_TEST.LIST, so the two
        ' lists match after each conversion.
        _TestList.LIST.Clear()

        For Each stTESTLine As ComClass.JD_TEST In C_CL.L_JD_TEST.LIST
            _TestList.LIST.Add(stTESTLine)
        Next

    End Sub

    Private Function checkInputExecute() As Boolean
        Dim ci As ColInfo
        ' Only the unit view is scanned, so the observation view always passes. Sizes come from
        ' FpSpread1_Sheet1 while cells are read through _FpSpread, so _FpSpread must refer to
        ' FpSpread1 in this view.
        If Me.rdbTangen.Checked = True Then
            For intRow As Integer = _HeaderRows To _
                Me.FpSpread1_Sheet1.RowCount - 1

                For intCol As Integer = _HeaderCols To Me.FpSpread1_Sheet1.ColumnCount - 1

                    'ColInfoを取得
                    ci = GetColInfo(intCol)

                    If ci.ColType = ColInfo.Enum列種類.単元観点 Then

                        ' Hidden columns and locked cells are skipped, and only score columns are
                        ' checked.
                        If _FpSpread.ActiveSheet.Columns(intCol).Visible = True Then
                            If _FpSpread.ActiveSheet.Cells(intRow, intCol).Locked = False Then

                                If checkTokuten(intRow, intCol) = False Then
                                    ' The scan stops at the first failure, which becomes the
                                    ' active cell and takes focus so the user lands on it.
                                    Me._FpSpread.ActiveSheet.SetActiveCell(intRow, intCol)
                                    Me._FpSpread.Focus()

                                    Return False
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        End If

        Return True
    End Function

    '---------------------------------------------------------------------
    '　モジュール個別初期化
    '---------------------------------------------------------------------
    Protected Overrides Sub ModuleInitialize()
        '印刷既定値の読込み
        Dim si As ComTeacher.TC_PRINT_DEFAULT
        ' Print defaults are looked up by the form's Name. Fields S01 to S04 hold "1" or "2" and
        ' select cursor direction, wrap, input order and view; any other value leaves the designer
        ' default.
        si = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Name)
        Select Case si.S01
            Case "1"
                rdbCursor1.Checked = True
            Case "2"
                rdbCursor2.Checked = True
        End Select
        Select Case si.S02
            Case "1"
                chkCursor.Checked = True
            Case "2"
                chkCursor.Checked = False
        End Select

        Select Case si.S03
            Case "1"
                rdbOrder1.Checked = True
            Case "2"
                rdbOrder2.Checked = True
        End Select

        Select Case si.S04
            Case "1"
                rdbTangen.Checked = True
            Case "2"
                rdbKanten.Checked = True
        End Select

        If rdbTangen.Checked = True Then
            '移動方向・カーソルの設定
            SetMoveCellAction(Me.FpSpread1)
            ' _Order is captured only in unit view, where the order buttons apply.
            _Order = GetOrder()
        End If

        'カーソル移動設定
        If rdbKanten.Checked = True Then
            '移動方向・カーソルの設定
            SetMoveCellAction(Me.FpSpread2)
        End If
        ' For the kanji subject, the code is compared as a string with ToID, and the form closes
        ' if SetGengo returns False.
        If clsGlobal.G_SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.漢字言葉) Then
            If (SetGengo() = False) Then
                Me.Close()
            End If
        End If
    End Sub

#End Region

End Class
