' Handles the close, cancel and clear buttons of the unit evaluation form, and lets rows be
' dragged between its spread grids. Closing copies the screen data into the TC_TANGEN_HYOKA list
' and saves it inside one transaction. Cancelling resets that list, and clearing empties the grids
' and marks existing records. Dragging depends on call order: MouseUp records the source spread
' and its selections in _DragSpread and _Selection, MouseDown on that same spread inside a
' selected row starts the drag, DragOver auto-scrolls using _DragOverRow, and DragDrop on a
' different spread moves the rows there.
Option Strict On
Option Explicit On

Imports ComDB.DBGlobal
Imports ComShare.MS
Imports ComShare.GL.clsGlobal

Partial Public Class F_TangenHyoka
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Defaults to the 通知表 mode; the property can only be set, so outside code cannot read it back.
    ''' </summary>
    Private _ExecMode As 起動モード = F_TangenHyoka.起動モード.通知表
    WriteOnly Property ExecMode() As 起動モード
        Set(ByVal value As 起動モード)
            _ExecMode = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Before the subject switches, the current screen contents are written into the evaluation
    ''' data so edits for the old subject are kept; it returns True unconditionally.
    ''' </summary>
    Protected Overrides Function OnPreSubjectChanged() As Boolean
        ' 評価データ表示
        UpdateL_TC_TANGEN_HYOKA()

        Return True

    End Function

    Protected Overrides Function OnPreGakiChanged() As Boolean
        Return True
    End Function

    ''' -------------------------------------------------------------------------------
    ''' <summary>
    '''     閉じるボタンクリックイベント処理</summary>
    ''' <returns>
    '''     正常時はTrue。異常時Exceptionをスローする</returns>
    ''' -------------------------------------------------------------------------------
    Protected Overrides Function OnCloseButton() As Boolean
        ' Stays False until the commit succeeds; because any failure is rethrown, a normal return
        ' always yields True.
        Dim Result As Boolean = False
        Try
            G_DB.Connect()
            Try
                ' The screen-to-data copy and the entity update both run inside this transaction,
                ' so a failure in either rolls back both.
                G_DB.BeginTransaction()

                '画面のデータをデータ層に反映
                UpdateL_TC_TANGEN_HYOKA()

                '単元評価Entity更新
                C_TCN.L_TC_TANGEN_HYOKA.updateM_TANGEN_HYOKA()

                G_DB.Commit()

                Result = True
            Catch ex As Exception
                G_DB.RollBack()
                ' Rethrown after the rollback so the caller sees the error; DialogResult is then
                ' never set to OK.
                Throw
            End Try
        Finally
            ' Runs whether or not the commit succeeded, so the connection opened above is always
            ' released.
            G_DB.DisConnect(True)
        End Try

        Me.DialogResult = DialogResult.OK

        Return Result

    End Function
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Answering No leaves the grids and the evaluation data untouched.
        If clsMsg.ShowMessage(Me, clsMsg.メッセージID.Confirmation11) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' スプレッドの行数をクリア
        For i As Integer = 0 To lstSyukei.Count - 1
            ' A RowCount of 0 removes every row from each collected spread.
            lstSyukei(i).ActiveSheet.RowCount = 0
        Next

        'スプレッドの着目点をクリア
        Dim lst As List(Of ComTeacher.TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)
        For Each T As ComTeacher.TC_TANGEN In lst
            Dim L_Data As ComTeacher.TC_TANGEN_HYOKA = C_TCN.L_TC_TANGEN_HYOKA.FindData(T.Gaki, G_SubjectCd, T.TangenCd)
            ' Only records with a teacher ID are changed; they stay in the list with KantenCd -1
            ' and DelFlg 1 instead of being removed.
            If Not String.IsNullOrEmpty(L_Data.TeacherId) Then
                L_Data.KantenCd = -1
                L_Data.DelFlg = 1
            End If
        Next

        TangenNameSet()

    End Sub

    ''' -------------------------------------------------------------------------------
    ''' <summary>
    '''     キャンセルボタンクリックイベント処理</summary>
    ''' <returns>
    '''     常にFalse</returns>
    ''' -------------------------------------------------------------------------------
    Protected Overrides Function OnCancelButton() As Boolean
        ' On No the function exits without a return value, so it yields False just like the normal
        ' path, and nothing is reset.
        If clsMsg.ShowMessage(Me, clsMsg.メッセージID.Confirmation147, "単元評価の設定") = System.Windows.Forms.DialogResult.No Then
            Exit Function
        End If

        ' Resets the evaluation list held in C_TCN, then closes the dialog as cancelled.
        C_TCN.L_TC_TANGEN_HYOKA.Reset()

        Me.DialogResult = DialogResult.Cancel

    End Function

#Region "Spreadのドラッグ＆ドロップ処理"

    ''' <summary>
    ''' -1 means no row has been recorded yet for the current drag; DragOver stores the last row
    ''' under the pointer here, and MouseDown and DragDrop set it back to -1.
    ''' </summary>
    Dim _DragOverRow As Integer = -1

    Private Sub FpSpread_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub FpSpread_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If
        Dim Spr As FarPoint.Win.Spread.FpSpread = DirectCast(sender, FarPoint.Win.Spread.FpSpread)
        ' A press on any spread other than the one recorded by the last MouseUp forgets that
        ' selection, so a drag can only start from the spread where the selection was made.
        If Spr IsNot _DragSpread Then
            _DragSpread = Nothing
            _Selection = Nothing
            Exit Sub
        End If

        ' 選択範囲のいずれかの中でマウスがクリックされたかを調べる
        If _Selection Is Nothing Then
            Exit Sub
        End If
        Dim cell As FarPoint.Win.Spread.Model.CellRange = Spr.GetCellFromPixel(0, 0, e.X, e.Y)
        Dim bIn As Boolean = False
        For Each rng As FarPoint.Win.Spread.Model.CellRange In _Selection
            ' Only row ranges matter, so a click in any column of a selected row counts; for
            ' example, a range with Row 3 and RowCount 2 covers rows 3 and 4.
            If rng.Row <= cell.Row AndAlso cell.Row <= rng.Row + rng.RowCount - 1 Then
                bIn = True
                Exit For
            End If
        Next
        If bIn = False Then
            Exit Sub
        End If

        ' マウスドラッグ開始
        _DragOverRow = -1
        ' The payload is an empty string; DragDrop reads the rows from _DragSpread and _Selection
        ' instead.
        Spr.DoDragDrop("", DragDropEffects.Move Or DragDropEffects.Copy)
    End Sub

    Private Sub FpSpread_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Records where the latest selection was made; MouseDown relies on this to decide whether
        ' a drag may start.
        _DragSpread = DirectCast(sender, FarPoint.Win.Spread.FpSpread)
        _Selection = _DragSpread.ActiveSheet.GetSelections()
        If _Selection Is Nothing Then
            Exit Sub
        End If
    End Sub

    Private Sub FpSpread_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim Spr As FarPoint.Win.Spread.FpSpread = DirectCast(sender, FarPoint.Win.Spread.FpSpread)
        ' スクリーン座標をクライアント座標へ変換する
        Dim pt As Point = Spr.PointToClient(New Point(e.X, e.Y))
        ' ドロップした位置のセルの位置を取得する
        Dim cell As FarPoint.Win.Spread.Model.CellRange = Spr.GetCellFromPixel(0, 0, pt.X, pt.Y)
        If cell.Row < 0 Then
            ' 行以外の場所でドロップされた場合、何もしない
            Exit Sub
        End If

        If _DragOverRow = -1 Then
            ' 初回のドラッグイベントでは現在の行の位置を更新後、メソッドを抜ける
            _DragOverRow = cell.Row
            Exit Sub
        End If
        If _DragOverRow = cell.Row Then
            ' 行の移動がない場合、何もしない
            Exit Sub
        End If

        Dim topRow As Integer = Spr.GetViewportTopRow(0)
        Dim bottomRow As Integer = Spr.GetViewportBottomRow(0)
        Dim waitTime As Integer = 0   ' スクロール後のスリープ時間(ミリ秒)
        Dim toRow As Integer = 0      ' スクロール先の行
        ' Moving down scrolls one row when the pointer is near the bottom of the view. With
        ' bottomRow 30, row 27 (within the last 4) waits 150 ms and row 24 (within the last 8)
        ' waits 400 ms, so scrolling is faster nearer the edge; farther away only the row is
        ' recorded.
        If _DragOverRow < cell.Row Then
            If cell.Row > bottomRow - 4 Then
                waitTime = 150
                _DragOverRow = cell.Row
            ElseIf cell.Row > bottomRow - 8 Then
                waitTime = 400
                _DragOverRow = cell.Row
            Else
                _DragOverRow = cell.Row
                Exit Sub
            End If
            toRow = topRow + 1
        Else
            ' Moving up mirrors this against topRow: with topRow 10, row 12 waits 150 ms, row 16
            ' waits 400 ms, and row 18 or later does not scroll.
            If cell.Row < topRow + 4 Then
                waitTime = 150
                _DragOverRow = cell.Row
            ElseIf cell.Row < topRow + 8 Then
                waitTime = 400
                _DragOverRow = cell.Row
            Else
                _DragOverRow = cell.Row
                Exit Sub
            End If
            toRow = topRow - 1
        End If
        ' 行のスクロールを行う
        Spr.SetViewportTopRow(0, toRow)
        ' メッセージ処理のキューにあるマウスイベントが処理された後にこの次の処理が行われる
        Application.DoEvents()
        ' スリープを入れることにより、自動スクロールのスピードを低下させる
        Threading.Thread.Sleep(waitTime)

    End Sub

    Private Sub FpSpread_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim spr As FarPoint.Win.Spread.FpSpread = DirectCast(sender, FarPoint.Win.Spread.FpSpread)
        ' Dropping back onto the source spread moves nothing and just ends the drag.
        If spr Is _DragSpread Then
            _DragSpread.ActiveSheet.ClearSelection()
            _DragSpread = Nothing
            _Selection = Nothing
            Exit Sub
        End If

        If _Selection Is Nothing Then
            Exit Sub
        End If

        Dim cell As FarPoint.Win.Spread.Model.CellRange
        For Each cell In _Selection
            Dim row As Integer
            For row = cell.Row To cell.Row + cell.RowCount - 1
                ' The column-0 Tag of each row must hold its TC_TANGEN record. Rows are hidden
                ' rather than removed here so the selected row indices stay valid while looping.
                Dim DotokuTanniRecord As ComTeacher.TC_TANGEN = DirectCast(_DragSpread.ActiveSheet.Cells(row, 0).Tag, ComTeacher.TC_TANGEN)
                AddTangen(spr, DotokuTanniRecord)
                _DragSpread.ActiveSheet.Rows(row).Visible = False
            Next
        Next
        ' Removes the hidden rows from the bottom up, so each removal does not shift rows that are
        ' still to be checked.
        For row As Integer = _DragSpread.ActiveSheet.RowCount - 1 To 0 Step -1
            If Not _DragSpread.ActiveSheet.Rows(row).Visible Then
                _DragSpread.ActiveSheet.RemoveRows(row, 1)
            End If
        Next

        _DragSpread.ActiveSheet.ClearSelection()
        ' _DragSpread is kept, so a later MouseDown on the same spread still matches it until a
        ' new MouseUp replaces it.
        _Selection = Nothing
        _DragOverRow = -1

    End Sub

    Private Sub FpSpread_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles FpSpread0.SelectionChanged, FpSpread1.SelectionChanged, FpSpread2.SelectionChanged, _
            FpSpread3.SelectionChanged, FpSpread4.SelectionChanged, FpSpread5.SelectionChanged, _
            FpSpread6.SelectionChanged, FpSpread7.SelectionChanged, FpSpread8.SelectionChanged, _
            FpSpread9.SelectionChanged, FpSpread10.SelectionChanged, FpSpread11.SelectionChanged, _
            FpSpread12.SelectionChanged, FpSpread13.SelectionChanged, FpSpread14.SelectionChanged, _
            FpSpread15.SelectionChanged, FpSpread16.SelectionChanged, FpSpread17.SelectionChanged, _
            FpSpread18.SelectionChanged, FpSpread19.SelectionChanged, FpSpread20.SelectionChanged
        ' Only FpSpread0 to FpSpread10 are cleared, skipping the sender, so at most one of these
        ' eleven spreads keeps a selection.
        Dim Sprs As ComSpread.ComSpread() = New ComSpread.ComSpread() {FpSpread0, FpSpread1, FpSpread2, FpSpread3, _
                                                                       FpSpread4, FpSpread5, FpSpread6, FpSpread7, _
                                                                       FpSpread8, FpSpread9, FpSpread10}
        For Each spr As ComSpread.ComSpread In Sprs
            If sender Is spr Then
                Continue For
            End If
            spr.ActiveSheet.ClearSelection()
        Next
    End Sub

#End Region

End Class
