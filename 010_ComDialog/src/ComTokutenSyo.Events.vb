' Event handlers for a form that edits marks in one of two spread grids, chosen by _Disp. With 1,
' FpSpread1 shows the entry picked in lstJido with one item per row and the editable value in
' column P_COL_Tokuten. Otherwise FpSpread2 shows one entry per row, with item columns after
' L_COL_Ketsu. List, checkbox, radio, keyboard and tenkey-popup events all feed the class's Set*,
' Check* and ProcSearchEx methods. Each reload runs with _LoadFlag set, so the guarded handlers it
' re-triggers return early. _TenkeyFlg marks actions started from the popup, so that a LeaveCell
' cancelled by a failed check tells the next Validating to skip its duplicate check.
Option Strict Off
Option Explicit On

Imports ComShare
Imports ComDB
Imports ComClass
Imports ComTangen

Partial Public Class ComTokutenSyo
    Inherits ComControl.ComHimaFormC

#Region "メンバー変数"

    ''' <summary>
    ''' Decides whether the popup is opened with P_評価 True, which cached list OnCancelButton resets,
    ''' and whether a click toggle first consults Get小設問情報.
    ''' </summary>
    Private _InputMode As 入力モード = ComTokutenSyo.入力モード.得点入力
    Private _TangenCd As String = String.Empty
    Private _ExecFlg As Boolean = False

    Private _KantenCd() As String = {"", "", "", "", ""}

    ''' <summary>
    ''' Value of the lstJido entry shown in view 1, copied from lstJido.SelectedValue on each
    ''' selection change; GetTenFlg is checked against it before view 1 writes anything.
    ''' </summary>
    Private _JidoId As String = String.Empty
    ''' <summary>
    ''' Entry under the cursor in the view being left, captured in rdbDisp_CheckedChanged before
    ''' _Disp is switched.
    ''' </summary>
    Private _SelectJidoId As String = String.Empty
    ''' <summary>
    ''' Starts at -1 until GetDisp sets it; handlers using If treat any value other than 1 as
    ''' FpSpread2, while Select Case handlers act only on 1 or 2.
    ''' </summary>
    Private _Disp As Integer = -1

    ''' <summary>
    ''' Either "1" or "0", refreshed from the L_COL_Ketsu cell whenever FpSpread2's active row
    ''' changes.
    ''' </summary>
    Private _Ketsu As String = String.Empty

    Private _ValidPen1 As Boolean = False
    Private _ValidPen2 As Boolean = False

    ''' <summary>
    ''' True only while a popup handler runs; each of those handlers resets it in a Finally block.
    ''' </summary>
    Private _TenkeyFlg As Boolean = False
    ''' <summary>
    ''' Set by a LeaveCell that was cancelled during a popup action, then consumed and cleared by
    ''' the next Validating of the same grid, so one failed check is reported only once.
    ''' </summary>
    Private _LeaveCellCancelFlg1 As Boolean = False
    Private _LeaveCellCancelFlg2 As Boolean = False

    Private P_ROW_Title As Integer = 0

    ''' <summary>
    ''' Column indices of FpSpread1; P_COL_Tokuten is the only column that CheckFpSpread1 and the
    ''' editor key handler treat as editable.
    ''' </summary>
    Private P_COL_KantenNm As Integer = 0
    Private P_COL_Daisetsu As Integer = 1
    Private P_COL_Cyusetsu As Integer = 2
    Private P_COL_Syosetsu As Integer = 3
    Private P_COL_Haiten As Integer = 4
    Private P_COL_Tokuten As Integer = 5
    Private P_COL_RenNo As Integer = 6

    Private P_COL_KantenCd As Integer = 7

    Private P_SIZE_ROW As Integer = 20

    Private L_COL_COUNT As Integer = 60

    ''' <summary>
    ''' Row indices for FpSpread2 that carry the same names as FpSpread1's P_COL_ columns.
    ''' </summary>
    Private L_ROW_KantenNm As Integer = 0
    Private L_ROW_Daisetsu As Integer = 1
    Private L_ROW_Cyusetsu As Integer = 2
    Private L_ROW_Syosetsu As Integer = 3
    Private L_ROW_Haiten As Integer = 4
    Private L_ROW_RenNo As Integer = 5
    Private L_ROW_KantenCd As Integer = 6

    ''' <summary>
    ''' Fixed leading columns of FpSpread2; every column after L_COL_Ketsu, that is from index 4 to
    ''' the last one, is treated as an entry column by CheckFpSpread2 and the editor key handler.
    ''' </summary>
    Private L_COL_MeiboNo As Integer = 0
    Private L_COL_JidoNm As Integer = 1
    Private L_COL_JidoId As Integer = 2
    Private L_COL_Ketsu As Integer = 3
    Private L_SIZE_ROW As Integer = 20

    Private CLR_HeadAlternatingKanten As Color = CS.clsCst.Color_通常ベース_2
    Private CLR_AlternatingRows As Color = CS.clsCst.Color_通常ベース_2
    ''' <summary>
    ''' Neutral gray with each of red, green and blue at 225.
    ''' </summary>
    Private CLR_TenFlg As Color = Color.FromArgb(&HE1, &HE1, &HE1)

#End Region

    ''' <summary>
    ''' InitializeComponent must run first so that the designer-created grids and controls exist
    ''' before any handler below fires.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "イベント"

    ''' <summary>
    ''' Gives the keyboard to FpSpread1 when the form first appears, whatever _Disp holds.
    ''' </summary>
    Private Sub F_TokutenSyo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                                                   Handles Me.Shown
        FpSpread1.Focus()
    End Sub

    ''' <summary>
    ''' In view 1, Space moves to the next lstJido entry and Shift+Space to the previous one, but
    ''' only when the selected entry's TenFlg is 1.
    ''' </summary>
    Private Sub ComTokutenSyo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
                                                                                   Handles Me.KeyDown

        If _Disp = 1 Then

            ' Looks up the cached record for the entry currently selected in lstJido.
            Dim L_JD_BASE As ComClass.JD_BASE = C_CL.L_JD_BASE.FindData(lstJido.SelectedValue)

            If L_JD_BASE.TenFlg = 1 Then
                If e.KeyCode = Keys.Space Then

                    If e.Shift Then

                        Try
                            ' Setting _LoadFlag makes guarded handlers such as
                            ' lstJido_SelectedIndexChanged and chkInput_CheckedChanged return
                            ' early while the navigation and reload run.
                            _LoadFlag = True

                            SetPreJido1()
                            ProcSearchEx(False, False, False)

                        Finally
                            ' Cleared in Finally so that an exception during the reload cannot
                            ' leave every guarded handler disabled.
                            _LoadFlag = False
                        End Try
                    Else
                        Try
                            _LoadFlag = True

                            SetNxtJido1()
                            ProcSearchEx(False, False, False)

                        Finally
                            _LoadFlag = False
                        End Try
                    End If

                    ' Both flags are set so the space is neither typed into the grid nor handled
                    ' by any other control.
                    e.SuppressKeyPress = True
                    e.Handled = True
                End If
            End If
        End If

    End Sub


    Private Sub ComTokutenSyo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                                            Handles Me.FormClosing

        ' ------------------------------------------------
        ' 得点ボタンを押し得点画面が表示されている時
        ' ------------------------------------------------
        If _ComTenkeySyo IsNot Nothing Then
            ' Closing the popup raises its FormClosed event, which disposes it and clears the
            ' field.
            _ComTenkeySyo.Close()
        End If

    End Sub

    Private Sub ComTenkey_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                                                    Handles _ComTenkeySyo.FormClosed

        ' Setting the field to Nothing detaches these handlers and lets OnTenkeyButton create a
        ' fresh popup next time.
        CType(_ComTenkeySyo, System.ComponentModel.Component).Dispose()
        _ComTenkeySyo = Nothing

    End Sub

#End Region

#Region "画面右"

    Private Sub lstJido_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstJido.SelectedIndexChanged

        If _LoadFlag Then Exit Sub

        ' Order matters: these two calls run while _JidoId still names the entry that was shown
        ' before; only then is _JidoId switched to the new selection.
        SetTC_TANGEN()
        SetJD_TOKUTEN_SYO()

        _JidoId = lstJido.SelectedValue

        Try

            _LoadFlag = True

            ProcSearchEx(False, False, False)

        Finally
            _LoadFlag = False
        End Try

    End Sub

    Private Sub chkInput_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                    Handles chkInput1.CheckedChanged, chkInput2.CheckedChanged, chkInput3.CheckedChanged, chkInput4.CheckedChanged, chkInput5.CheckedChanged

        ' Skipped while a reload changes the checkboxes itself.
        If _LoadFlag Then Exit Sub

        If _Disp = 1 Then
            ' In view 1 the current line is written back before ControlKantenDisp changes which
            ' items show.
            KojinWriteLine()
        End If

        ControlKantenDisp()

        If _Disp = 1 Then
            '1行目にセットフォーカス
            FpSpread1.CustomSetLeftTopCell(True)
        Else
            ' In the other view the cursor jumps to the first entry column (L_COL_Ketsu + 1 = 4)
            ' of the current row, but only if at least one box is still checked.
            If chkInput1.Checked = True OrElse chkInput2.Checked = True OrElse _
                chkInput3.Checked = True OrElse chkInput4.Checked = True OrElse chkInput5.Checked = True Then
                FpSpread2.CustomSetActiveCell(FpSpread2.ActiveSheet.ActiveRowIndex, L_COL_Ketsu + 1, True)
            End If
        End If

        ' Undo history is dropped after a layout change, so an undo cannot reach cells that are
        ' now laid out differently.
        AllClearUndoRedo()

    End Sub


    ''' <summary>
    ''' Only rdbDisp1 is wired up; CheckedChanged fires both when it becomes checked and when it is
    ''' unchecked, so switching in either direction arrives here.
    ''' </summary>
    Private Sub rdbDisp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                            Handles rdbDisp1.CheckedChanged
        If _LoadFlag Then Exit Sub

        SetTC_TANGEN()
        SetJD_TOKUTEN_SYO()

        ' _Disp still holds the view being left here, so the entry under the cursor is taken from
        ' it: _JidoId for view 1, or the active row's L_COL_JidoId text for view 2.
        Select Case _Disp

            Case 1
                _SelectJidoId = _JidoId
            Case 2
                _SelectJidoId = FpSpread2.ActiveSheet.Cells(FpSpread2.ActiveSheet.ActiveRowIndex, L_COL_JidoId).Text
                FpSpread2.DehilightHeader()

        End Select

        ' Only after the old view's state is captured does _Disp take the newly chosen view.
        _Disp = GetDisp()

        Try

            _LoadFlag = True

            ControlDisp()
            ' This is the only call in this file that passes True as the first argument to
            ' ProcSearchEx.
            ProcSearchEx(True, False, False)

        Finally
            _LoadFlag = False
        End Try

        AllClearUndoRedo()

    End Sub

#End Region

#Region "FpSpread1"

    ''' <summary>
    ''' Handles the popup's PrevJido event: the active cell is validated first, and if it fails,
    ''' focus returns to the grid and nothing moves.
    ''' </summary>
    Private Sub btnPreJido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                    Handles _ComTenkeySyo.PrevJido
        Try

            ' Marks the action as coming from the popup, so that a LeaveCell cancelled during the
            ' move sets _LeaveCellCancelFlg1 or _LeaveCellCancelFlg2.
            _TenkeyFlg = True

            Select Case _Disp

                Case 1

                    If Not CheckFpSpread1(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex) Then

                        FpSpread1.Focus()
                        Return

                    End If

                    ' In view 1 the current data is stored before moving to the previous entry,
                    ' and the grid is then reloaded with _LoadFlag set.
                    SetTC_TANGEN()
                    SetJD_TOKUTEN_SYO()

                    Try

                        _LoadFlag = True

                        SetPreJido1()
                        ProcSearchEx(False, False, False)

                    Finally
                        _LoadFlag = False
                    End Try

                Case 2

                    If Not CheckFpSpread2(FpSpread2.ActiveSheet.ActiveRowIndex, FpSpread2.ActiveSheet.ActiveColumnIndex) Then

                        FpSpread2.Focus()
                        Return

                    End If

                    ' In view 2 the move stays within FpSpread2, so no store or reload happens
                    ' here.
                    SetPreJido2()
                    FpSpread2.Focus()

            End Select

        Finally
            _TenkeyFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' Mirror of btnPreJido_Click for the popup's NextJido event, with the same validation, storing
    ''' and reload order.
    ''' </summary>
    Private Sub btnNxtJido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                    Handles _ComTenkeySyo.NextJido
        Try

            _TenkeyFlg = True

            Select Case _Disp

                Case 1

                    If Not CheckFpSpread1(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex) Then

                        FpSpread1.Focus()
                        Return

                    End If

                    SetTC_TANGEN()
                    SetJD_TOKUTEN_SYO()

                    Try
                        _LoadFlag = True

                        SetNxtJido1()
                        ProcSearchEx(False, False, False)

                    Finally
                        _LoadFlag = False
                    End Try

                Case 2

                    If Not CheckFpSpread2(FpSpread2.ActiveSheet.ActiveRowIndex, FpSpread2.ActiveSheet.ActiveColumnIndex) Then

                        FpSpread2.Focus()
                        Return

                    End If

                    SetNxtJido2()
                    FpSpread2.Focus()

            End Select

        Finally
            _TenkeyFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' Handles the popup's TokutenSet event by writing e.Value into the active cell of whichever
    ''' grid _Disp selects.
    ''' </summary>
    Private Sub btnTokuten_Click(ByVal sender As System.Object, ByVal e As ComTenkeySyoEventArgs) _
                                                                    Handles _ComTenkeySyo.TokutenSet

        Try
            _TenkeyFlg = True

            Dim cmList As ComSpread.ComSpread

            If _Disp = 1 Then
                cmList = FpSpread1
            Else
                cmList = FpSpread2
            End If

            Dim intRow As Integer = cmList.ActiveSheet.ActiveRowIndex
            Dim intCol As Integer = cmList.ActiveSheet.ActiveColumnIndex
            Dim strValue As String

            ' Evaluation cells accept only "A", "B" or "C"; any other value is ignored. Other
            ' cells reject exactly those three letters.
            If TypeOf cmList.ActiveSheet.Cells(intRow, intCol).CellType Is ComSpread.CustomHyokaCellType Then

                If e.Value <> "A" AndAlso _
                    e.Value <> "B" AndAlso _
                    e.Value <> "C" Then Exit Sub

                ' ============================================================================================
                ' ABC対応
                ' ============================================================================================
                ' 評価のカスタムセルタイプに対してSetValueEx（外部からのValue設定用）
                ' 標準セルタイプに対しては、SetCellFontColor処理はSetValueExに含めておらずSetValue処理とパラレルで呼ぶ。
                ' 標準の仕組み上、SetValueは内部でコールを持つため。
                ' ============================================================================================
                If Not cmList.SetValueEx(intRow, intCol, e.Value) Then
                    ' If SetValueEx refuses the value, the cursor stays where it is.
                    Return
                End If

                If _Disp = 1 Then
                    ' After a successful set, view 1 advances in direction Left and view 2 in
                    ' direction Up, the same directions used further down.
                    FpSpread1.CustomSetNextCell(ComSpread.ComSpread.移動方向.Left, intRow, intCol, True, True)
                    FpSpread1.Focus()
                Else
                    FpSpread2.CustomSetNextCell(ComSpread.ComSpread.移動方向.Up, intRow, intCol, True, True)
                    FpSpread2.Focus()
                End If

            Else

                If e.Value = "A" OrElse _
                    e.Value = "B" OrElse _
                    e.Value = "C" Then Exit Sub

                strValue = e.Value

                Select Case strValue

                    ' "△" is replaced by GetMidTokuten1 for the active row in view 1, or by
                    ' GetMidTokuten2 for the active column in view 2.
                    Case "△"
                        Select Case _Disp
                            Case 1
                                strValue = GetMidTokuten1(intRow)
                            Case 2
                                strValue = GetMidTokuten2(intCol)
                        End Select

                End Select

                If _Disp = 1 Then

                    ' Hidden rows are never written.
                    If FpSpread1.ActiveSheet.Rows(intRow).Visible = False Then Exit Sub

                    ' A digit equal to the item's GetHaiten1 value is stored as "○": with a result
                    ' of 3, "3" becomes "○" and "2" stays "2".
                    If strValue >= "1" AndAlso strValue <= "9" Then
                        If CInt(strValue) = GetHaiten1(intRow) Then
                            strValue = "○"
                        End If
                    End If

                    ' When GetTenFlg is True for the shown entry, nothing is written and only the
                    ' cursor advances.
                    If C_CL.GetTenFlg(_JidoId) = False Then
                        SetTokuten1(intRow, intCol, strValue)
                    Else
                        FpSpread1.CustomSetNextCell(ComSpread.ComSpread.移動方向.Left, intRow, intCol, True, True)
                    End If

                    FpSpread1.Focus()

                Else

                    ' Hidden columns are never written.
                    If FpSpread2.ActiveSheet.Columns(intCol).Visible = False Then Exit Sub

                    If strValue >= "1" AndAlso strValue <= "9" Then
                        If CInt(strValue) = GetHaiten2(intCol) Then
                            strValue = "○"
                        End If
                    End If

                    ' View 2 checks the entry named in the active row's L_COL_JidoId cell, since
                    ' each row there belongs to a different entry.
                    If C_CL.GetTenFlg(FpSpread2.ActiveSheet.Cells(intRow, L_COL_JidoId).Text) = False Then
                        SetTokuten2(intRow, intCol, strValue)
                    Else
                        FpSpread2.CustomSetNextCell(ComSpread.ComSpread.移動方向.Up, intRow, intCol, True, True)
                    End If

                    FpSpread2.Focus()

                End If
            End If

        Finally
            _TenkeyFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' Handles the popup's AllTokutenSet event: view 1 passes e.Value to SetTokutenValue1 for the
    ''' whole sheet, and view 2 to SetTokutenValue2 for the active row.
    ''' </summary>
    Private Sub btnAll_Click(ByVal sender As System.Object, ByVal e As ComTenkeySyoEventArgs) _
                                                        Handles _ComTenkeySyo.AllTokutenSet
        Try

            _TenkeyFlg = True

            Dim strValue As String = e.Value
            ' Undo history is cleared both before and after the bulk set, so the bulk change
            ' cannot be undone cell by cell.
            AllClearUndoRedo()

            Select Case _Disp

                Case 1

                    Dim intRow As Integer = FpSpread1.ActiveSheet.ActiveRowIndex
                    Dim intCol As Integer = FpSpread1.ActiveSheet.ActiveColumnIndex

                    If C_CL.GetTenFlg(_JidoId) = False Then
                        SetTokutenValue1(strValue)
                    End If

                    FpSpread1.Focus()

                Case 2

                    Dim intRow As Integer = FpSpread2.ActiveSheet.ActiveRowIndex
                    Dim intCol As Integer = FpSpread2.ActiveSheet.ActiveColumnIndex

                    If C_CL.GetTenFlg(FpSpread2.ActiveSheet.Cells(intRow, L_COL_JidoId).Text) = False Then
                        SetTokutenValue2(intRow, strValue)
                        ' Only after a write does view 2 move the cursor Down to the next row.
                        FpSpread2.CustomSetNextCell(ComSpread.ComSpread.移動方向.Down, intRow, intCol, True, True)
                    End If

            End Select

        Finally
            _TenkeyFlg = False
        End Try

        AllClearUndoRedo()

    End Sub

    ''' <summary>
    ''' Handles the popup's KessekiSet event: "欠" is put into a non-evaluation active cell first,
    ''' and then SetKetsu1 or SetKetsu2 runs with True, unless GetTenFlg is True.
    ''' </summary>
    Private Sub btnKetsu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                   Handles _ComTenkeySyo.KessekiSet
        Try

            _TenkeyFlg = True

            Select Case _Disp

                Case 1

                    Dim intRow As Integer = FpSpread1.ActiveSheet.ActiveRowIndex
                    Dim intCol As Integer = FpSpread1.ActiveSheet.ActiveColumnIndex

                    ' Hidden rows are ignored here, as they are in btnTokuten_Click.
                    If FpSpread1.ActiveSheet.Rows(intRow).Visible = False Then Exit Sub

                    If Not TypeOf FpSpread1.ActiveSheet.Cells(intRow, intCol).CellType Is ComSpread.CustomHyokaCellType Then
                        FpSpread1.SetValue(intRow, intCol, "欠")
                    End If

                    If C_CL.GetTenFlg(_JidoId) = False Then
                        SetKetsu1(-1, True)
                    End If

                    FpSpread1.Focus()

                Case 2

                    Dim intRow As Integer = FpSpread2.ActiveSheet.ActiveRowIndex
                    Dim intCol As Integer = FpSpread2.ActiveSheet.ActiveColumnIndex

                    ' Hidden columns are ignored in view 2.
                    If FpSpread2.ActiveSheet.Columns(intCol).Visible = False Then Exit Sub

                    If Not TypeOf FpSpread2.ActiveSheet.Cells(intRow, intCol).CellType Is ComSpread.CustomHyokaCellType Then
                        FpSpread2.SetValue(intRow, intCol, "欠")
                    End If

                    If C_CL.GetTenFlg(FpSpread2.ActiveSheet.Cells(intRow, L_COL_JidoId).Text) = False Then
                        SetKetsu2(intRow, -1, True)
                        FpSpread2.CustomSetNextCell(ComSpread.ComSpread.移動方向.Down, intRow, intCol, True, True)
                    End If

            End Select

        Finally
            _TenkeyFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' Opens the popup once as a window owned by this form; while one is open, a second press only
    ''' returns focus to the active grid.
    ''' </summary>
    Protected Overrides Sub OnTenkeyButton()
        If _ComTenkeySyo Is Nothing Then
            _ComTenkeySyo = New ComTenkeySyo
            ' The popup gets P_評価 True only in 得点入力 mode.
            If _InputMode = 入力モード.得点入力 Then
                _ComTenkeySyo.P_評価 = True
            Else
                _ComTenkeySyo.P_評価 = False
            End If
            _ComTenkeySyo.SetStartPosition(Me)
            _ComTenkeySyo.Show(Me)
        End If
        If _Disp = 1 Then
            FpSpread1.Focus()
        Else
            FpSpread2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' When the user answers No to the Q03 prompt, the form stays open and returns False; otherwise
    ''' the edits are discarded by reloading the cached data from the database.
    ''' </summary>
    Protected Overrides Function OnCancelButton() As Boolean
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Q03, "○×入力したデータ") = DialogResult.No Then
            ' ************************************************************************
            ' 無効領域上で編集状態になっていた場合、編集を抜け、フォーカスをセットする。
            ' ************************************************************************
            SetFpSpreadFocus()
            ' ************************************************************************
            Return False
        End If

        ' The connection is closed in Finally, so a failed reset or reload still disconnects.
        DBGlobal.G_DB.Connect() '要DBアクセス

        Try
            ' Only the list that matches _InputMode is reset.
            If _InputMode = 入力モード.得点入力 Then
                C_TCN.L_TC_TANGEN.Reset()
            Else
                C_TCN.L_TC_SYOSETSU_GAKUTORE.Reset()
            End If

            ' Rebuilds C_CL.L_JD_TOKUTEN_SYO from the database for GL.clsGlobal.G_ClassId,
            ' replacing the edited copy.
            C_CL.L_JD_TOKUTEN_SYO = New LIST_JD_TOKUTEN_SYO(DBGlobal.G_DB, GL.clsGlobal.G_ClassId)
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try
        DialogResult = DialogResult.Cancel
        Close()
        Return True
    End Function

    ''' <summary>
    ''' Saves through ProcExecute; if it returns False the form stays open. Unlike OnCancelButton,
    ''' it does not call Close here.
    ''' </summary>
    Protected Overrides Function OnCloseButton() As Boolean
        If Not ProcExecute() Then Return False
        DialogResult = DialogResult.OK
        Return True
    End Function

    Private Sub FpSpread_CustomActiveCellChanged(ByVal sender As Object, ByVal e As ComSpread.CustomCellEventArgs) Handles _
                                        FpSpread1.CustomActiveCellChanged, FpSpread2.CustomActiveCellChanged

        ' FpSpread1 refreshes its info with row -1. FpSpread2 first updates _Ketsu from the new
        ' row, where any value other than "1", including empty, becomes "0", and then passes that
        ' row.
        If sender Is FpSpread1 Then
            SetKantenInfo(False, -1)
        Else
            If FpSpread2.ActiveSheet.Cells(e.Row, L_COL_Ketsu).Value = "1" Then
                _Ketsu = "1"
            Else
                _Ketsu = "0"
            End If
            SetKantenInfo(False, e.Row)
        End If

    End Sub

    Private Sub FpSpread1_ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) _
                                                        Handles FpSpread1.ClipboardPasted

        ' A paste is re-checked only when it leaves "欠" in the active cell.
        If FpSpread1.ActiveSheet.Cells(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex).Value = "欠" Then

            CheckFpSpread1(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex)

        End If

    End Sub

    Private Sub FpSpread2_ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) _
                                                        Handles FpSpread2.ClipboardPasted

        If FpSpread2.ActiveSheet.Cells(FpSpread2.ActiveSheet.ActiveRowIndex, FpSpread2.ActiveSheet.ActiveColumnIndex).Value = "欠" Then

            CheckFpSpread2(FpSpread2.ActiveSheet.ActiveRowIndex, FpSpread2.ActiveSheet.ActiveColumnIndex)

        End If

    End Sub

    Private Sub FpSpread1_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) _
                                                        Handles FpSpread1.LeaveCell

        ' A failed check cancels the move so the cursor stays on the invalid cell; during a popup
        ' action this is recorded for the following Validating.
        If Not CheckFpSpread1(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex) Then

            e.Cancel = True

            If _TenkeyFlg Then
                _LeaveCellCancelFlg1 = True
            End If

            Exit Sub

        End If

    End Sub

    Private Sub FpSpread2_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) _
                                                        Handles FpSpread2.LeaveCell

        If Not CheckFpSpread2(FpSpread2.ActiveSheet.ActiveRowIndex, FpSpread2.ActiveSheet.ActiveColumnIndex) Then

            e.Cancel = True
            If _TenkeyFlg Then
                _LeaveCellCancelFlg2 = True
            End If
            Exit Sub

        End If

    End Sub

    Private Sub FpSpread1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                    Handles FpSpread1.Validating

        ' When the LeaveCell has already rejected the cell, this pass skips the check and clears
        ' the flag, so the failure is not reported twice.
        If Not _LeaveCellCancelFlg1 Then
            If Not CheckFpSpread1(FpSpread1.ActiveSheet.ActiveRowIndex, FpSpread1.ActiveSheet.ActiveColumnIndex) Then
                e.Cancel = True
            Else

            End If
        Else
            _LeaveCellCancelFlg1 = False
        End If

    End Sub

    Private Sub FpSpread2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                    Handles FpSpread2.Validating

        If Not _LeaveCellCancelFlg2 Then
            If Not CheckFpSpread2(FpSpread2.ActiveSheet.ActiveRowIndex, FpSpread2.ActiveSheet.ActiveColumnIndex) Then
                e.Cancel = True
            Else
            End If
        Else
            _LeaveCellCancelFlg2 = False
        End If

    End Sub

    ''' <summary>
    ''' Counterpart of btnKetsu_Click for FpSpread1: the grid's CustomKessekiUnset event calls
    ''' SetKetsu1 with False instead of True.
    ''' </summary>
    Private Sub FpSpread1_CustomKessekiUnset(ByVal sender As Object, ByVal e As ComSpread.CustomCellEventArgs) _
                                                        Handles FpSpread1.CustomKessekiUnset

        SetKetsu1(-1, False)

    End Sub

    ''' <summary>
    ''' A left click on the editing control cycles the active cell: "欠" is kept, "○" becomes "×",
    ''' and anything else, including "×" and empty, becomes "○".
    ''' </summary>
    Private Sub FpSpread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                            Handles FpSpread1.CustomEditingControlClick, FpSpread2.CustomEditingControlClick

        Dim cmList As ComSpread.ComSpread
        If _Disp = 1 Then
            cmList = FpSpread1
        Else
            cmList = FpSpread2
        End If

        If _InputMode = 入力モード.得点入力 Then

            Dim Syosetsu As 小設問情報 = Get小設問情報()

            ' In 得点入力 mode, a click on an item whose Taido is set changes nothing.
            If Syosetsu.Taido Then Exit Sub

        End If

        If TypeOf e Is MouseEventArgs Then

            Dim MEA As MouseEventArgs = CType(e, MouseEventArgs)

            If MEA.Button = Windows.Forms.MouseButtons.Left Then
                If cmList.ActiveSheet.Cells(cmList.ActiveSheet.ActiveRowIndex, cmList.ActiveSheet.ActiveColumnIndex).Text = "欠" Then
                ElseIf cmList.ActiveSheet.Cells(cmList.ActiveSheet.ActiveRowIndex, cmList.ActiveSheet.ActiveColumnIndex).Text = "○" Then
                    cmList.SetValue(cmList.ActiveSheet.ActiveRowIndex, cmList.ActiveSheet.ActiveColumnIndex, "×")
                Else
                    cmList.SetValue(cmList.ActiveSheet.ActiveRowIndex, cmList.ActiveSheet.ActiveColumnIndex, "○")
                End If

                ' The info panel is refreshed after the toggle, with row -1 in view 1 and the
                ' active row in view 2.
                If _Disp = 1 Then
                    SetKantenInfo(False, -1)
                Else
                    SetKantenInfo(False, cmList.ActiveSheet.ActiveRowIndex)
                End If

            End If

        Else
            ' Clicks without mouse data are ignored.
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' In the P_COL_Tokuten column, Z writes "○", X writes "×" and C writes the row's middle value
    ''' from GetMidTokuten1.
    ''' </summary>
    Private Sub FpSpread1_CustomEditingControlKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                                                                Handles FpSpread1.CustomEditingControlKeyDown

        Dim intRow As Integer = FpSpread1.ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = FpSpread1.ActiveSheet.ActiveColumnIndex

        Select Case intCol

            Case P_COL_Tokuten

                Select Case e.KeyCode
                    Case Keys.Z, Keys.X, Keys.C
                    Case Else
                        Exit Sub
                End Select

                ' &H20000 is Keys.Control, so Ctrl alone with Z, X or C falls through to the
                ' grid's own undo, cut and copy; Shift+Z or Ctrl+Shift+Z do not match and are
                ' still handled here.
                If e.KeyData <> CType(&H20000 + e.KeyCode, Keys) Then

                    Dim strCode As String = String.Empty

                    Select Case e.KeyCode
                        Case Keys.Z
                            strCode = "○"
                        Case Keys.X
                            strCode = "×"
                        Case Keys.C
                            strCode = clsUtil.gfncEmptyCnvInt(GetMidTokuten1(intRow))
                    End Select

                    SetTokuten1(intRow, intCol, strCode)

                    ' Suppressed so the letter itself is not typed into the cell.
                    e.SuppressKeyPress = True
                    e.Handled = True

                Else

                    Exit Sub

                End If

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Same mapping for FpSpread2, over columns 4 through the last one; here C takes the middle
    ''' value of the active column from GetMidTokuten2.
    ''' </summary>
    Private Sub FpSpread2_CustomEditingControlKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                                                               Handles FpSpread2.CustomEditingControlKeyDown

        Dim intRow As Integer = FpSpread2.ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = FpSpread2.ActiveSheet.ActiveColumnIndex

        Select Case intCol

            Case L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1

                Select Case e.KeyCode
                    Case Keys.Z, Keys.X, Keys.C
                    Case Else
                        Exit Sub
                End Select

                If e.KeyData <> CType(&H20000 + e.KeyCode, Keys) Then

                    Dim strCode As String = String.Empty

                    Select Case e.KeyCode
                        Case Keys.Z
                            strCode = "○"
                        Case Keys.X
                            strCode = "×"
                        Case Keys.C
                            strCode = clsUtil.gfncEmptyCnvInt(GetMidTokuten2(intCol))
                    End Select

                    SetTokuten2(intRow, intCol, strCode)

                    e.SuppressKeyPress = True
                    e.Handled = True

                Else

                    Exit Sub

                End If

            Case Else

        End Select

    End Sub
    '---------------------------------------------------------------------------
    '   機能:   カーソルキーアクション発生時処理
    ' 
    '   引数:   e       : (Input)  イベントオブジェクト
    '                          e.key = KeyData
    '                          e.type = ComSpread.CustomKeyActionEventArgs.CustomKeyGroup
    '                          Datakey         ' Data_Wrtキー         
    '                          Spread          'スプレッドキーアクション
    '                          Sheet           'シートキーアクション
    ' 
    '   戻値:   なし
    '---------------------------------------------------------------------------
    Private Sub FpSpread_CustomKeyAction(ByVal sender As Object, ByVal e As ComSpread.CustomKeyActionEventArgs) Handles FpSpread1.CustomKeyAction

        ' Only a plain Space moves to the next entry; every other key action reported by FpSpread1
        ' moves to the previous one, and the grid is then reloaded.
        If e.KeyData = Keys.Space And e.Modifier = Keys.None Then
            SetNxtJido1()
        Else
            SetPreJido1()
        End If

        ProcSearchEx(False, False, False)
    End Sub

#End Region

#Region "チェック処理"

    ''' <summary>
    ''' Only an unlocked cell in P_COL_Tokuten is validated; any other column, or a locked cell,
    ''' returns True, so column 2 always passes.
    ''' </summary>
    Private Function CheckFpSpread1(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean

        Select Case intCol
            Case P_COL_Tokuten

                If FpSpread1.ActiveSheet.Cells(intRow, intCol).Locked = False Then
                    Return checkTokuten1(intRow, intCol)
                End If
        End Select

        Return True

    End Function

    ''' <summary>
    ''' Only unlocked cells in columns 4 through the last one go through checkTokuten2; the fixed
    ''' leading columns always pass.
    ''' </summary>
    Private Function CheckFpSpread2(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean

        Select Case intCol

            Case L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1

                If FpSpread2.ActiveSheet.Cells(intRow, intCol).Locked = False Then

                    Return checkTokuten2(intRow, intCol)

                End If

        End Select

        Return True

    End Function

#End Region

End Class
