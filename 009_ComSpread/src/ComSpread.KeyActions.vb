' Provides the grid's custom key actions for data-entry navigation: moving forward and backward to
' the next editable cell, a general directional move, and undo. The forward and backward actions
' first test whether the active cell is the last or first editable cell. If it is, they either
' wrap to the opposite end or hand off to the owning ComSpread's edge handlers; otherwise they
' search for the next candidate by row or by column. A candidate is the anchor of any merged span
' that is unlocked, is a tab stop, and lies in a visible row and column. Each move raises the
' ComSpread's custom leave notification first, and only when that leave is not cancelled does it
' activate the target and raise the enter notification.
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

''' <summary>
''' Forward navigation action. The owner sets its properties, and they are read on every key press;
''' the ComSpread given to the constructor receives the leave and enter notifications for each move.
''' </summary>
Public Class CustomActionNext : Inherits FarPoint.Win.Spread.Action
    ''' <summary>
    ''' Receives CustomActionLeaveCell and CustomActionEnterCell for every move. This is separate
    ''' from spread.Owner, which handles the edge events in PerformAction.
    ''' </summary>
    Private _FpSpread As ComSpread = Nothing

    ''' <summary>
    ''' FpSpreadオブジェクトの KeyActionNext アクションに
    ''' データエントリキーの移動を制御するアクションを追加するためのクラスモジュール
    '''</summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal FpSpread As ComSpread)
        _FpSpread = FpSpread
    End Sub

    ''' <summary>
    ''' 横方向の最終セルでのセル移動のアクション
    ''' </summary>
    ''' <remarks></remarks>
    <Description("横方向の最終セルでのセル移動のアクション")> _
    Public Property LastExecActionH() As ComSpread.最終セルアクション = ComSpread.最終セルアクション.実行

    ''' <summary>
    ''' 縦方向の最終セルでのセル移動のアクション
    ''' </summary>
    ''' <remarks></remarks>
    <Description("横方向の最終セルでのセル移動のアクション")> _
    Public Property LastExecActionV() As ComSpread.最終セルアクション = ComSpread.最終セルアクション.実行

    ''' <summary>
    ''' セルの移動方向
    ''' </summary>
    ''' <remarks></remarks>
    <Description("セルの移動方向")> _
    Public Property MoveCellAction() As ComSpread.カーソル方向 = ComSpread.カーソル方向.右

    ''' <summary>
    ''' 単元内折り返し
    ''' </summary>
    ''' <remarks></remarks>
    <Description("単元内折り返し")> _
    Public Property TangenWordWrap() As Boolean = False


    ''' <summary>
    ''' 単元内折り返し開始列リスト
    ''' </summary>
    ''' <remarks></remarks>
    <Description("単元内折り返し開始列リスト")> _
    Public Property TangenWordWrapStaColumn() As List(Of Integer) = Nothing

    ''' <summary>
    ''' 単元内折り返し終了列リスト
    ''' </summary>
    ''' <remarks></remarks>
    <Description("単元内折り返し終了列リスト")> _
    Public Property TangenWordWrapEndColumn() As List(Of Integer) = Nothing

    ' Override Method: PerformAction
    ''' <summary>
    ''' このメソッドは Spread Developers ガイド > セルタイプの作成
    ''' プロパティでセルを直接変更するに説明されています。
    '''</summary>
    ''' <remarks></remarks>
    Public Overrides Sub PerformAction(ByVal Sender As Object)
        ' Acts only when called by a SpreadView; any other sender leaves the cell unchanged. Row
        ' and column come from that view's active sheet.
        If TypeOf Sender Is SpreadView Then
            Dim spread As SpreadView = Sender
            Dim sheet As SheetView = spread.Sheets(spread.ActiveSheetIndex)
            Dim row As Integer = sheet.ActiveRowIndex
            Dim col As Integer = sheet.ActiveColumnIndex

            ' At the last editable cell, 実行 and 同一行列実行 wrap to the first editable cell, in the
            ' whole sheet or in the same row or column. Any other setting hands off to the owning
            ' ComSpread's edge handler, so spread.Owner must be a ComSpread for the cast to
            ' succeed.
            If CheckLastCell(sheet, row, col) Then
                Select Case MoveCellAction
                    Case ComSpread.カーソル方向.右
                        '横方向の判断
                        If LastExecActionH = ComSpread.最終セルアクション.実行 OrElse
                            LastExecActionH = ComSpread.最終セルアクション.同一行列実行 Then
                            SetFirstCell(spread, sheet, row, col)
                        Else
                            CType(spread.Owner, ComSpread).LastCellActionH(spread.Owner)
                        End If
                    Case ComSpread.カーソル方向.下
                        '縦方向の判断
                        If LastExecActionV = ComSpread.最終セルアクション.実行 OrElse
                            LastExecActionV = ComSpread.最終セルアクション.同一行列実行 Then
                            SetFirstCell(spread, sheet, row, col)
                        Else
                            CType(spread.Owner, ComSpread).LastCellActionV(spread.Owner)
                        End If
                End Select
            Else
                ' Not at the end: step to the next candidate, row by row for 右 or column by column
                ' for 下. Any other MoveCellAction value does nothing.
                Select Case MoveCellAction
                    Case ComSpread.カーソル方向.右
                        SetNextCellRight(spread, sheet, row, col)
                    Case ComSpread.カーソル方向.下
                        SetNextCellDown(spread, sheet, row, col)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the last candidate by scanning rows bottom-up and columns right-to-left, then reports
    ''' whether the active cell is at or past it in both row and column. Example: on a 5x4 sheet
    ''' whose last candidate is (4,2), active (4,2) gives True, while (3,3) gives False because row
    ''' 3 is above row 4.
    ''' </summary>
    Private Function CheckLastCell(sheet As SheetView, Row As Integer, Col As Integer) As Boolean
        Dim rowcnt As Integer = sheet.RowCount - 1
        Dim rowsta As Integer = 0
        Dim colcnt As Integer = sheet.ColumnCount - 1
        Dim colsta As Integer = 0
        ' With 最終行列イベント実行 or 同一行列実行 the search is narrowed to the active row (右) or the active
        ' column (下), so "last" means last in that line. With 実行 the search covers the whole
        ' sheet.
        Select Case MoveCellAction
            Case ComSpread.カーソル方向.右
                Select Case LastExecActionH
                    Case ComSpread.最終セルアクション.最終行列イベント実行,
                         ComSpread.最終セルアクション.同一行列実行
                        rowcnt = Row
                        rowsta = Row
                End Select
            Case ComSpread.カーソル方向.下
                Select Case LastExecActionV
                    Case ComSpread.最終セルアクション.最終行列イベント実行,
                         ComSpread.最終セルアクション.同一行列実行
                        colcnt = Col
                        colsta = Col
                End Select
        End Select

        For rowIdx As Integer = rowcnt To rowsta Step -1
            For colIdx As Integer = colcnt To colsta Step -1
                Dim range As FarPoint.Win.Spread.Model.CellRange = sheet.GetSpanCell(rowIdx, colIdx)
                ' Cells covered by a merged span but not at its top-left anchor are skipped, so
                ' each span counts once, at its anchor.
                If range IsNot Nothing AndAlso
                   (range.Row <> rowIdx OrElse range.Column <> colIdx) Then
                    '結合セル開始行列位置以外の場合
                    Continue For
                End If
                If ((Not sheet.Cells(rowIdx, colIdx).Locked) AndAlso
                    (sheet.Cells(rowIdx, colIdx).TabStop) AndAlso
                    (sheet.Rows(rowIdx).Visible) AndAlso
                    (sheet.Columns(colIdx).Visible)) Then
                    ' When the scan is narrowed to one row, Row equals rowIdx, so only the column
                    ' comparison decides the result; the same holds for rows when the scan is
                    ' narrowed to one column.
                    If Row >= rowIdx AndAlso Col >= colIdx Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Next
        Next

        ' If there is no candidate anywhere in the range, the cell counts as last, which sends
        ' PerformAction down the edge path.
        Return True
    End Function

    ''' <summary>
    ''' Moves to the first candidate, scanning top-down and left-to-right. With 同一行列実行 the scan is
    ''' confined to the active row (右) or column (下), so the cursor wraps within that line.
    ''' </summary>
    Private Sub SetFirstCell(spread As SpreadView, sheet As SheetView, Row As Integer, Col As Integer)
        Dim rowsta As Integer = 0
        Dim rowcnt As Integer = sheet.RowCount - 1
        Dim colsta As Integer = 0
        Dim colcnt As Integer = sheet.ColumnCount - 1
        Select Case MoveCellAction
            Case ComSpread.カーソル方向.右
                Select Case LastExecActionH
                    Case ComSpread.最終セルアクション.同一行列実行
                        rowsta = Row
                        rowcnt = Row
                End Select
            Case ComSpread.カーソル方向.下
                Select Case LastExecActionV
                    Case ComSpread.最終セルアクション.同一行列実行
                        colsta = Col
                        colcnt = Col
                End Select
        End Select
        For rowIdx As Integer = rowsta To rowcnt Step 1
            For colIdx As Integer = colsta To colcnt Step 1
                Dim range As FarPoint.Win.Spread.Model.CellRange = sheet.GetSpanCell(rowIdx, colIdx)
                If range IsNot Nothing AndAlso
                   (range.Row <> rowIdx OrElse range.Column <> colIdx) Then
                    '結合セル開始行列位置以外の場合
                    Continue For
                End If
                If ((Not sheet.Cells(rowIdx, colIdx).Locked) AndAlso
                        (sheet.Cells(rowIdx, colIdx).TabStop) AndAlso
                        (sheet.Rows(rowIdx).Visible) AndAlso
                        (sheet.Columns(colIdx).Visible)) Then
                    Dim leavatcellEventArgs As LeaveCellEventArgs
                    ' The leave notification carries the starting cell (Row, Col) and the target
                    ' cell; a handler may set Cancel to keep the cursor where it is.
                    leavatcellEventArgs = New LeaveCellEventArgs(spread, Row, Col, rowIdx, colIdx)
                    Me._FpSpread.CustomActionLeaveCell(leavatcellEventArgs)
                    If Not leavatcellEventArgs.Cancel Then
                        sheet.SetActiveCell(rowIdx, colIdx)
                        Dim enterCellEventArgs As EnterCellEventArgs
                        enterCellEventArgs = New EnterCellEventArgs(spread, rowIdx, colIdx)
                        Me._FpSpread.CustomActionEnterCell(enterCellEventArgs)
                    End If
                    ' Returns after the first candidate whether or not the move was cancelled, so
                    ' a cancelled leave never falls through to a later cell. If there is no
                    ' candidate at all, nothing changes.
                    Return
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Finds the next candidate to the right, continuing into the following rows. Without
    ''' TangenWordWrap the range is the full row width and only one pass runs. With it, the columns
    ''' are split into blocks by the start and end lists, and the search stays inside the active
    ''' cell's block, working down its rows before it tries the next block.
    ''' </summary>
    Private Sub SetNextCellRight(spread As SpreadView, sheet As SheetView, Row As Integer, Col As Integer)
        Dim rowStartCol As Integer = 0
        Dim rowEndCol As Integer = sheet.ColumnCount - 1
        Dim rowNo As Integer = 0
        Do
            Dim IsSetCell As Boolean
            ' The block start is the last listed start entry not greater than Col. Example: starts
            ' {0,5,10}, ends {4,9,14} and Col 6 give block 5..9, so from (2,6) the scan checks
            ' (2,7)..(2,9), then (3,5)..(3,9), and so on to the last row.
            If _TangenWordWrap Then
                ' A repeat pass means the previous block had no candidate. The search then
                ' restarts at row 0 with Col one past that block's end column; if that is past the
                ' last sheet column, the action ends without moving.
                If rowNo > 0 Then
                    Row = 0
                    Col = rowEndCol + 1
                    If sheet.ColumnCount - 1 < Col Then Exit Do
                End If
                If _TangenWordWrapStaColumn IsNot Nothing Then
                    For index As Integer = _TangenWordWrapStaColumn.Count - 1 To 0 Step -1
                        If _TangenWordWrapStaColumn(index) <= Col Then
                            rowStartCol = _TangenWordWrapStaColumn(index)
                            Exit For
                        End If
                    Next
                End If
                If _TangenWordWrapEndColumn IsNot Nothing Then
                    ' Takes the first listed end column at or after Col, reading from the front.
                    ' If none qualifies, the block runs to the last sheet column.
                    rowEndCol = sheet.ColumnCount - 1
                    For index As Integer = 0 To _TangenWordWrapEndColumn.Count - 1 Step 1
                        If Col <= _TangenWordWrapEndColumn(index) Then
                            rowEndCol = _TangenWordWrapEndColumn(index)
                            Exit For
                        End If
                    Next
                End If
            End If
            IsSetCell = False
            ' The first row scanned starts just after the active column; each later row starts at
            ' the block's start column.
            For rowIdx As Integer = Row To sheet.RowCount - 1 Step 1
                Dim StartCol As Integer = rowStartCol
                If rowIdx = Row Then
                    StartCol = Col + 1
                End If
                For colIdx As Integer = StartCol To rowEndCol Step 1
                    Dim range As FarPoint.Win.Spread.Model.CellRange = sheet.GetSpanCell(rowIdx, colIdx)
                    If range IsNot Nothing AndAlso
                       (range.Row <> rowIdx OrElse range.Column <> colIdx) Then
                        '結合セル開始行列位置以外の場合
                        Continue For
                    End If
                    If ((Not sheet.Cells(rowIdx, colIdx).Locked) AndAlso
                        (sheet.Cells(rowIdx, colIdx).TabStop) AndAlso
                        (sheet.Rows(rowIdx).Visible) AndAlso
                        (sheet.Columns(colIdx).Visible)) Then
                        Dim leavatcellEventArgs = New LeaveCellEventArgs(spread, Row, Col, rowIdx, colIdx)
                        Me._FpSpread.CustomActionLeaveCell(leavatcellEventArgs)

                        If Not leavatcellEventArgs.Cancel Then
                            sheet.SetActiveCell(rowIdx, colIdx)
                            Dim enterCellEventArgs = New EnterCellEventArgs(spread, rowIdx, colIdx)
                            Me._FpSpread.CustomActionEnterCell(enterCellEventArgs)
                            IsSetCell = True
                        End If
                        ' Exit Do leaves the whole search even when the leave was cancelled, so a
                        ' cancel keeps the cursor unchanged.
                        Exit Do
                    End If
                Next
            Next
            ' Reached only when this pass found no candidate. With wrapping, the loop repeats for
            ' the next block; without it, the cursor stays where it is.
            If _TangenWordWrap Then
                If IsSetCell Then
                    Exit Do
                End If
                rowNo += 1
            Else
                Exit Do
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Searches column by column: first the rows below the active cell in its column, then every
    ''' row from the top of each column to the right. Example: from (3,1) on a 5-row sheet it checks
    ''' (4,1), then (0,2), (1,2) and onward. There is no wrap, and with no candidate the active cell
    ''' stays unchanged.
    ''' </summary>
    Private Sub SetNextCellDown(spread As SpreadView, sheet As SheetView, Row As Integer, Col As Integer)
        Dim colstart As Integer = Col
        For colIdx As Integer = colstart To sheet.ColumnCount - 1 Step 1
            Dim rowstart As Integer = 0
            If colIdx = Col Then
                rowstart = Row + 1
            End If
            For rowIdx As Integer = rowstart To sheet.RowCount - 1
                Dim range As FarPoint.Win.Spread.Model.CellRange = sheet.GetSpanCell(rowIdx, colIdx)
                If range IsNot Nothing AndAlso
                   (range.Row <> rowIdx OrElse range.Column <> colIdx) Then
                    '結合セル開始行列位置以外の場合
                    Continue For
                End If
                If ((Not sheet.Cells(rowIdx, colIdx).Locked) AndAlso
                    (sheet.Cells(rowIdx, colIdx).TabStop) AndAlso
                    (sheet.Rows(rowIdx).Visible) AndAlso
                    (sheet.Columns(colIdx).Visible)) Then
                    ' Uses the same leave, activate, enter order as the other movers, and exits
                    ' after the first candidate even if the move was cancelled.
                    Dim leavatcellEventArgs = New LeaveCellEventArgs(spread, Row, Col, rowIdx, colIdx)
                    Me._FpSpread.CustomActionLeaveCell(leavatcellEventArgs)
                    If Not leavatcellEventArgs.Cancel Then
                        sheet.SetActiveCell(rowIdx, colIdx)
                        Dim enterCellEventArgs = New EnterCellEventArgs(spread, rowIdx, colIdx)
                        Me._FpSpread.CustomActionEnterCell(enterCellEventArgs)
                    End If
                    Exit Sub
                End If
            Next
        Next
    End Sub

End Class
''' <summary>
''' Undo key action. It calls a method named Undo on the form that hosts the ComSpread, looking the
''' method up by name at run time through reflection.
''' </summary>
Public Class CustomUndoAction : Inherits FarPoint.Win.Spread.Action

    Private _Spread As ComSpread

    Public Sub New(ByVal prmSpread As ComSpread)
        _Spread = prmSpread
    End Sub

    Public Overrides Sub PerformAction(ByVal sender As Object)
        ' FindForm can return Nothing when the control is not on a form. That error, like a form
        ' with no Undo method or an exception thrown inside Undo, is caught by the empty Catch,
        ' and the key press then has no effect.
        Dim frm As Form = _Spread.FindForm
        Try
            frm.GetType().InvokeMember("Undo", Reflection.BindingFlags.InvokeMethod, Nothing, frm, Nothing)
        Catch ex As Exception

        End Try
    End Sub
End Class

''' <summary>
''' Key action bound to one key combination. KeyAction either picks a direction for
''' ComSpread.CustomSetNextCell or, as イベント, forwards the key to the owner's OnKeyAction; KeyData
''' and Modifier hold the key it is bound to.
''' </summary>
Public Class CustomSimpleActionNext : Inherits FarPoint.Win.Spread.Action
    Private _FpSpread As ComSpread

    Public Sub New(ByVal FpSpread As ComSpread)
        _FpSpread = FpSpread
    End Sub

    Public Property KeyAction() As ComSpread.移動方向 = ComSpread.移動方向.なし
    Public Property KeyData() As System.Windows.Forms.Keys = System.Windows.Forms.Keys.None
    Public Property Modifier() As System.Windows.Forms.Keys = System.Windows.Forms.Keys.None

    Public Overrides Sub PerformAction(ByVal Sender As Object)
        ' なし disables the binding, so the key does nothing.
        If KeyAction = ComSpread.移動方向.なし Then
            Exit Sub
        End If

        ' When DoValidatingEvent returns True, the cursor does not move and the current cell goes
        ' back into editing instead.
        If _FpSpread.DoValidatingEvent() Then
            _FpSpread.StartCellEditing(System.EventArgs.Empty, False)
        Else
            If KeyAction = ComSpread.移動方向.イベント Then
                ' イベント moves nothing by itself; it passes the bound key and modifier to the owner
                ' for custom handling.
                Dim eKeyAction As CustomKeyActionEventArgs = New CustomKeyActionEventArgs(KeyData, Modifier)
                _FpSpread.OnKeyAction(eKeyAction)
            Else
                Dim prmCartoridge As ComSpread.移動方向 = KeyAction
                ' Return combined with 循環あり_下 is upgraded to 循環あり_下_右, so Enter uses that variant
                ' while other keys bound to 循環あり_下 keep the plain one.
                If (KeyData = Keys.Return) AndAlso (KeyAction = ComSpread.移動方向.循環あり_下) Then
                    prmCartoridge = ComSpread.移動方向.循環あり_下_右
                End If
                ' UseTangenWrap is state on the owner that the following move reads. Return always
                ' turns it on. Other keys turn it on only for the four horizontal directions when
                ' TangenWrapAlways is set, and turn it off in every other case.
                If (KeyData = Keys.Return) Then
                    _FpSpread.UseTangenWrap = True
                Else
                    _FpSpread.UseTangenWrap = False
                    If _FpSpread.TangenWrapAlways = True Then
                        If (KeyAction = ComSpread.移動方向.循環あり_右) OrElse
                           (KeyAction = ComSpread.移動方向.循環なし_右) OrElse
                           (KeyAction = ComSpread.移動方向.循環あり_左) OrElse
                           (KeyAction = ComSpread.移動方向.循環なし_左) Then
                            _FpSpread.UseTangenWrap = True
                        End If
                    End If
                End If
                ' If CustomSetNextCell reports False, the current cell is activated again through
                ' CustomSetActiveCell with the same row and column.
                If Not _FpSpread.CustomSetNextCell(prmCartoridge, _FpSpread.ActiveSheet.ActiveRowIndex, _FpSpread.ActiveSheet.ActiveColumnIndex, False, True) Then
                    _FpSpread.CustomSetActiveCell(_FpSpread.ActiveSheet.ActiveRowIndex, _FpSpread.ActiveSheet.ActiveColumnIndex, False)
                End If
            End If
        End If
    End Sub

End Class

''' <summary>
''' Backward counterpart of CustomActionNext, with the same candidate rules and notifications. It
''' detects the first editable cell, wraps to the last one, and searches leftward or upward.
''' </summary>
Public Class CustomActionBack : Inherits FarPoint.Win.Spread.Action
    Private _FpSpread As ComSpread = Nothing

    ''' <summary>
    ''' FpSpreadオブジェクトの KeyActionBack アクションに
    ''' データエントリキーの移動を制御するアクションを追加するためのクラスモジュール
    '''</summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal FpSpread As ComSpread)
        _FpSpread = FpSpread
    End Sub

    ''' <summary>
    ''' 横方向の先頭セルでのセル移動のアクション
    ''' </summary>
    ''' <remarks></remarks>
    <Description("横方向の先頭セルでのセル移動のアクション")> _
    Public Property FirstExecActionH() As ComSpread.先頭セルアクション = ComSpread.先頭セルアクション.実行

    ''' <summary>
    ''' 縦方向の先頭セルでのセル移動のアクション
    ''' </summary>
    ''' <remarks></remarks>
    <Description("横方向の先頭セルでのセル移動のアクション")> _
    Public Property FirstExecActionV() As ComSpread.先頭セルアクション = ComSpread.先頭セルアクション.実行

    ''' <summary>
    ''' セルの移動方向
    ''' </summary>
    ''' <remarks></remarks>
    <Description("セルの移動方向")> _
    Public Property MoveCellAction() As ComSpread.カーソル方向 = ComSpread.カーソル方向.右

    ''' <summary>
    ''' 単元内折り返し
    ''' </summary>
    ''' <remarks></remarks>
    <Description("単元内折り返し")> _
    Public Property TangenWordWrap() As Boolean = False

    ''' <summary>
    ''' 単元内折り返し開始列リスト
    ''' </summary>
    ''' <remarks></remarks>
    <Description("単元内折り返し開始列リスト")> _
    Public Property TangenWordWrapStaColumn() As List(Of Integer) = Nothing

    ''' <summary>
    ''' 単元内折り返し終了列リスト
    ''' </summary>
    ''' <remarks></remarks>
    <Description("単元内折り返し終了列リスト")> _
    Public Property TangenWordWrapEndColumn() As List(Of Integer) = Nothing

    ' Override Method: PerformAction
    ''' <summary>
    ''' このメソッドは Spread Developers ガイド > セルタイプの作成
    ''' プロパティでセルを直接変更するに説明されています。
    '''</summary>
    ''' <remarks></remarks>
    Public Overrides Sub PerformAction(ByVal Sender As Object)
        If TypeOf Sender Is SpreadView Then
            Dim spread As SpreadView = Sender
            Dim sheet As SheetView = spread.Sheets(spread.ActiveSheetIndex)
            Dim row As Integer = sheet.ActiveRowIndex
            Dim col As Integer = sheet.ActiveColumnIndex

            ' At the first candidate, 実行 and 同一行列実行 wrap to the last candidate, in the sheet or in
            ' the active row or column. Any other setting calls the owning ComSpread's
            ' FirstCellActionH or FirstCellActionV, so the owner must be a ComSpread.
            If CheckFirstCell(sheet, row, col) Then
                Select Case MoveCellAction
                    Case ComSpread.カーソル方向.右
                        '横方向の判断
                        If FirstExecActionH = ComSpread.先頭セルアクション.実行 OrElse
                           FirstExecActionH = ComSpread.先頭セルアクション.同一行列実行 Then
                            SetLastCell(spread, sheet, row, col)
                        Else
                            CType(spread.Owner, ComSpread).FirstCellActionH(spread.Owner)
                        End If
                    Case ComSpread.カーソル方向.下
                        '縦方向の判断
                        If FirstExecActionV = ComSpread.先頭セルアクション.実行 OrElse
                           FirstExecActionV = ComSpread.先頭セルアクション.同一行列実行 Then
                            SetLastCell(spread, sheet, row, col)
                        Else
                            CType(spread.Owner, ComSpread).FirstCellActionV(spread.Owner)
                        End If
                End Select
            Else
                ' SetPreCell1 moves left across rows and blocks for 右; SetPreCell2 moves up
                ' through columns for 下.
                Select Case MoveCellAction
                    Case ComSpread.カーソル方向.右
                        SetPreCell1(spread, sheet, row, col)
                    Case ComSpread.カーソル方向.下
                        SetPreCell2(spread, sheet, row, col)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the first candidate by scanning top-down and left-to-right, and returns True when the
    ''' active cell is at or before it in both row and column. Example: with first candidate (0,1),
    ''' active (0,1) gives True, while active (1,0) gives False because row 1 is past row 0. Finding
    ''' no candidate also gives True.
    ''' </summary>
    Private Function CheckFirstCell(sheet As SheetView, Row As Integer, Col As Integer) As Boolean
        Dim rowsta As Integer = 0
        Dim rowcnt As Integer = sheet.RowCount - 1
        Dim colsta As Integer = 0
        Dim colcnt As Integer = sheet.ColumnCount - 1
        Select Case MoveCellAction
            Case ComSpread.カーソル方向.右
                ' 先頭行列イベント実行 and 同一行列実行 narrow the check to the active row (右) or the active
                ' column (下).
                Select Case FirstExecActionH
                    Case ComSpread.先頭セルアクション.先頭行列イベント実行,
                         ComSpread.先頭セルアクション.同一行列実行
                        rowsta = Row
                        rowcnt = Row
                End Select
            Case ComSpread.カーソル方向.下
                Select Case FirstExecActionV
                    Case ComSpread.先頭セルアクション.先頭行列イベント実行,
                         ComSpread.先頭セルアクション.同一行列実行
                        colsta = Col
                        colcnt = Col
                End Select
        End Select
        For rowIdx As Integer = rowsta To rowcnt Step 1
            For colIdx As Integer = colsta To colcnt Step 1
                Dim range As FarPoint.Win.Spread.Model.CellRange = sheet.GetSpanCell(rowIdx, colIdx)
                If range IsNot Nothing AndAlso
                   (range.Row <> rowIdx OrElse range.Column <> colIdx) Then
                    '結合セル開始行列位置以外の場合
                    Continue For
                End If
                If ((Not sheet.Cells(rowIdx, colIdx).Locked) AndAlso
                        (sheet.Cells(rowIdx, colIdx).TabStop) AndAlso
                        (sheet.Rows(rowIdx).Visible) AndAlso
                        (sheet.Columns(colIdx).Visible)) Then
                    If Row <= rowIdx AndAlso Col <= colIdx Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Next
        Next

        Return True
    End Function

    ''' <summary>
    ''' Moves to the last candidate by scanning bottom-up and right-to-left. 同一行列実行 confines the
    ''' scan to the active row or column, so the cursor wraps within that line.
    ''' </summary>
    Private Sub SetLastCell(spread As SpreadView, sheet As SheetView, Row As Integer, Col As Integer)
        Dim rowcnt As Integer = sheet.RowCount - 1
        Dim rowsta As Integer = 0
        Dim colcnt As Integer = sheet.ColumnCount - 1
        Dim colsta As Integer = 0
        Select Case Me.MoveCellAction
            Case ComSpread.カーソル方向.右
                Select Case Me.FirstExecActionH
                    Case ComSpread.先頭セルアクション.同一行列実行
                        rowcnt = Row
                        rowsta = Row
                End Select
            Case ComSpread.カーソル方向.下
                Select Case Me.FirstExecActionV
                    Case ComSpread.先頭セルアクション.同一行列実行
                        colcnt = Col
                        colsta = Col
                End Select
        End Select
        For rowIdx As Integer = rowcnt To rowsta Step -1
            For colIdx As Integer = colcnt To colsta Step -1
                Dim range As FarPoint.Win.Spread.Model.CellRange = sheet.GetSpanCell(rowIdx, colIdx)
                If range IsNot Nothing AndAlso
                   (range.Row <> rowIdx OrElse range.Column <> colIdx) Then
                    '結合セル開始行列位置以外の場合
                    Continue For
                End If
                If ((Not sheet.Cells(rowIdx, colIdx).Locked) AndAlso
                    (sheet.Cells(rowIdx, colIdx).TabStop) AndAlso
                    (sheet.Rows(rowIdx).Visible) AndAlso
                    (sheet.Columns(colIdx).Visible)) Then
                    Dim leavatcellEventArgs As LeaveCellEventArgs
                    leavatcellEventArgs = New LeaveCellEventArgs(spread, Row, Col, rowIdx, colIdx)
                    Me._FpSpread.CustomActionLeaveCell(leavatcellEventArgs)
                    If Not leavatcellEventArgs.Cancel Then
                        sheet.SetActiveCell(rowIdx, colIdx)
                        Dim enterCellEventArgs As EnterCellEventArgs
                        enterCellEventArgs = New EnterCellEventArgs(spread, rowIdx, colIdx)
                        Me._FpSpread.CustomActionEnterCell(enterCellEventArgs)
                    End If
                    ' Stops at the first candidate found, whether or not the leave was cancelled;
                    ' with no candidate the cell is unchanged.
                    Return
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Leftward counterpart of SetNextCellRight. It scans the active row from Col-1 down to the
    ''' block start, then each row above it from the block end, back to row 0. With TangenWordWrap,
    ''' a pass that finds nothing moves on to the block that holds the column just before the
    ''' current block's start.
    ''' </summary>
    Private Sub SetPreCell1(spread As SpreadView, sheet As SheetView, Row As Integer, Col As Integer)
        Dim rowStartCol As Integer = 0
        Dim rowEndCol As Integer = sheet.ColumnCount - 1
        Dim rowNo As Integer = 0
        Do
            Dim IsSetCell As Boolean
            If _TangenWordWrap Then
                If rowNo > 0 Then
                    Row = 0
                    ' Col becomes one left of the previous block's start column; if that falls
                    ' before column 0, the search ends without moving.
                    Col = rowStartCol - 1
                    If Col < 0 Then Exit Do
                End If
                If _TangenWordWrapStaColumn IsNot Nothing Then
                    For index As Integer = _TangenWordWrapStaColumn.Count - 1 To 0 Step -1
                        If _TangenWordWrapStaColumn(index) <= Col Then
                            rowStartCol = _TangenWordWrapStaColumn(index)
                            Exit For
                        End If
                    Next
                End If
                ' When no listed end column is at or after Col, rowEndCol keeps the value it
                ' already had, which on the first pass is the last sheet column.
                If _TangenWordWrapEndColumn IsNot Nothing Then
                    For index As Integer = 0 To _TangenWordWrapEndColumn.Count - 1 Step 1
                        If Col <= _TangenWordWrapEndColumn(index) Then
                            rowEndCol = _TangenWordWrapEndColumn(index)
                            Exit For
                        End If
                    Next
                End If
            End If
            IsSetCell = False
            ' Example: with starts {0,5,10} and ends {4,9,14}, starting from (3,6) the scan checks
            ' (3,5), then (2,9) down to (2,5), then rows 1 and 0. The next pass uses Col 4 and row
            ' 0, giving block 0..4.
            For rowIdx As Integer = Row To 0 Step -1
                Dim StartCol As Integer = rowEndCol
                If rowIdx = Row Then
                    StartCol = Col - 1
                End If
                For colIdx As Integer = StartCol To rowStartCol Step -1
                    Dim range As FarPoint.Win.Spread.Model.CellRange = sheet.GetSpanCell(rowIdx, colIdx)
                    If range IsNot Nothing AndAlso
                       (range.Row <> rowIdx OrElse range.Column <> colIdx) Then
                        '結合セル開始行列位置以外の場合
                        Continue For
                    End If
                    If ((Not sheet.Cells(rowIdx, colIdx).Locked) AndAlso
                        (sheet.Cells(rowIdx, colIdx).TabStop) AndAlso
                        (sheet.Rows(rowIdx).Visible) AndAlso
                        (sheet.Columns(colIdx).Visible)) Then
                        Dim leavatcellEventArgs = New LeaveCellEventArgs(spread, Row, Col, rowIdx, colIdx)
                        Me._FpSpread.CustomActionLeaveCell(leavatcellEventArgs)

                        If Not leavatcellEventArgs.Cancel Then
                            sheet.SetActiveCell(rowIdx, colIdx)
                            Dim enterCellEventArgs = New EnterCellEventArgs(spread, rowIdx, colIdx)
                            Me._FpSpread.CustomActionEnterCell(enterCellEventArgs)
                            IsSetCell = True
                        End If
                        ' Exit Do ends the search at the first candidate, whether the move was
                        ' cancelled or not.
                        Exit Do
                    End If
                Next
            Next
            ' Reached only after a pass that found nothing. With wrapping the loop repeats one
            ' block to the left; without it the cursor stays where it is.
            If _TangenWordWrap Then
                If IsSetCell Then
                    Exit Do
                End If
                rowNo += 1
            Else
                Exit Do
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Searches upward, column by column: first the rows above the active cell in its column, then
    ''' each column to the left from the bottom row up. Example: from (1,3) on a 5-row sheet it
    ''' checks (0,3), then (4,2), (3,2) and onward. There is no wrap, and with no candidate nothing
    ''' changes.
    ''' </summary>
    Private Sub SetPreCell2(spread As SpreadView, sheet As SheetView, Row As Integer, Col As Integer)
        For colIdx As Integer = Col To 0 Step -1
            Dim rowstart As Integer = sheet.RowCount - 1
            If colIdx = Col Then
                rowstart = Row - 1
            End If
            For rowIdx As Integer = rowstart To 0 Step -1
                Dim range As FarPoint.Win.Spread.Model.CellRange = sheet.GetSpanCell(rowIdx, colIdx)
                If range IsNot Nothing AndAlso
                   (range.Row <> rowIdx OrElse range.Column <> colIdx) Then
                    '結合セル開始行列位置以外の場合
                    Continue For
                End If
                If ((Not sheet.Cells(rowIdx, colIdx).Locked) AndAlso
                    (sheet.Cells(rowIdx, colIdx).TabStop) AndAlso
                    (sheet.Rows(rowIdx).Visible) AndAlso
                    (sheet.Columns(colIdx).Visible)) Then
                    ' Raises leave, then activates and raises enter only if the leave was not
                    ' cancelled, and exits after the first candidate either way.
                    Dim leavatcellEventArgs = New LeaveCellEventArgs(spread, Row, Col, rowIdx, colIdx)
                    Me._FpSpread.CustomActionLeaveCell(leavatcellEventArgs)
                    If Not leavatcellEventArgs.Cancel Then
                        sheet.SetActiveCell(rowIdx, colIdx)
                        Dim enterCellEventArgs = New EnterCellEventArgs(spread, rowIdx, colIdx)
                        Me._FpSpread.CustomActionEnterCell(enterCellEventArgs)
                    End If
                    Exit Sub
                End If
            Next
        Next
    End Sub
End Class
