' Adds cell navigation, score-cell helpers, key bindings and active-cell highlighting to a
' FarPoint Spread control. CustomSetNextCell walks from a given cell in a 移動方向 direction to the
' next cell that can be entered. It honours column blocks (_TangenWordWrap with start/end column
' lists) and row blocks (_SubjectWordWrap with start/end row lists), and can hand the search to a
' paired control through _PairSpread. The key methods register action objects in the control's
' ActionMap under fixed names and bind keystrokes to those names in an InputMap. The navigation
' settings they pass to each action are read from the control's fields when the method runs. The
' remaining methods write fixed values into score cells, raise OnMantenSet, OnKessekiSet and
' OnValidating, and highlight or restore the back color of cells as they are entered and left.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.ComponentModel
Imports System.Drawing

Partial Public Class ComSpread
    Inherits FarPoint.Win.Spread.FpSpread

    ''' <summary>
    ''' Moves the active cell to the next enterable cell after (intRow, intCol) in Direction, and
    ''' returns True when a cell was activated here or in the paired control. A cell is accepted
    ''' only if it is unlocked, a tab stop, in a visible row and column, and not inside a span
    ''' unless it is the span's anchor. It returns False when neither this control nor the pair has
    ''' an editable column, when a 循環なし direction runs off the top or bottom, or when the walk comes
    ''' back to the start cell. Recursive calls into the pair pass blnPairSearch False so the pair
    ''' never hands the search back.
    ''' </summary>
    Public Overridable Function CustomSetNextCell(ByVal Direction As 移動方向, ByVal intRow As Integer, ByVal intCol As Integer, ByVal blnStartEdit As Boolean, Optional ByVal blnPairSearch As Boolean = True) As Boolean

        '##########
        '1. Get row and column limits, for wrapping
        Dim TangenColMin As Integer             'First column of block
        Dim TangenColMax As Integer             'Last column of block
        Dim SubjectRowMin As Integer            '1st row of block
        Dim SubjectRowMax As Integer            'Last row of block
        '##########
        '2. Editable limits and number of wraps
        Dim RowLoopCount As Integer             'Number of times looped round
        ' These three start at the full sheet extent and are narrowed by the scans below. If no
        ' cell qualifies in a scan, the value keeps its default.
        Dim TangenStartCol As Integer           'First editable column
        Dim TangenColLimit As Integer           'Last editable column
        Dim TangenRowMax As Integer             'Last editable row
        '##########
        '3. Pointers to working row and column
        Dim WorkingRow As Integer
        Dim WorkingCol As Integer
        '##########
        '4. Loop indexes
        Dim RowIndex As Integer
        Dim ColIndex As Integer

        ' Set only when a cell is activated. The outer loop reads it to decide between stopping
        ' and starting another wrap pass.
        Dim ColIndexFound As Boolean
        ' The column used to find the current column block. It is normally WorkingCol, but after a
        ' failed pass it is set one past the block edge, so that crossing the first or last
        ' editable column can be detected.
        Dim TestIndicator As Integer
        Dim i As Integer
        Dim j As Integer
        Dim Col1 As Integer

        ' RangeCell and CheckMerge reject cells that lie inside a span but are not its top-left
        ' anchor.
        Dim RangeCell As FarPoint.Win.Spread.Model.CellRange
        Dim CheckMerge As Boolean
        Dim CheckGoto As Boolean

        ' Gives up at once if, from the frozen columns onward, neither this control nor its pair
        ' has an editable column. The -1 result is how GetEditableLeftCol reports none.
        If GetEditableLeftCol(ActiveSheet.FrozenColumnCount) = -1 Then
            If _PairSpread Is Nothing Then
                Return False
            Else
                If _PairSpread.GetEditableLeftCol(ActiveSheet.FrozenColumnCount) = -1 Then
                    Return False
                End If
            End If
        End If

        '####################
        'Set initial value of various indexes
        TangenColMin = 0
        TangenColMax = ActiveSheet.ColumnCount - 1
        SubjectRowMin = 0
        SubjectRowMax = ActiveSheet.RowCount - 1
        RowLoopCount = 0

        ' The walk starts on the requested cell, but the inner loop steps before it tests. The
        ' start cell is therefore only ever met again as the "full circle" stop.
        WorkingRow = intRow
        WorkingCol = intCol

        TangenStartCol = 0          'Start column of the block entered
        TangenColLimit = ActiveSheet.ColumnCount - 1
        TangenRowMax = ActiveSheet.RowCount - 1

        '------------------------------
        'find first editable column
        For ColIndex = 0 To ActiveSheet.ColumnCount - 1
            ' The Else branch runs only when every test is false. The range and TabStop tests look
            ' at the start cell (WorkingRow, WorkingCol), not at ColIndex, so they gate the whole
            ' scan: if the start cell fails them, TangenStartCol stays 0.
            If intRow < 0 OrElse intRow >= ActiveSheet.RowCount OrElse _
           WorkingRow < 0 OrElse WorkingRow >= ActiveSheet.RowCount OrElse _
           WorkingCol < 0 OrElse WorkingCol >= ActiveSheet.ColumnCount OrElse _
           ActiveSheet.Cells(intRow, ColIndex).Locked OrElse _
           ActiveSheet.Cells(WorkingRow, WorkingCol).TabStop = False OrElse _
           ActiveSheet.Columns(ColIndex).Visible = False Then
            Else
                ' This is the first column from the left that is unlocked in row intRow and
                ' visible.
                TangenStartCol = ColIndex
                Exit For
            End If
        Next ColIndex

        '------------------------------
        'find last editable column
        For ColIndex = ActiveSheet.ColumnCount - 1 To 0 Step -1
            ' Mirror of the scan above, taken from the right. TangenColLimit becomes the rightmost
            ' column that is unlocked in intRow and visible.
            If intRow < 0 OrElse intRow >= ActiveSheet.RowCount OrElse _
           WorkingRow < 0 OrElse WorkingRow >= ActiveSheet.RowCount OrElse _
           WorkingCol < 0 OrElse WorkingCol >= ActiveSheet.ColumnCount OrElse _
           ActiveSheet.Cells(intRow, ColIndex).Locked OrElse _
           ActiveSheet.Cells(WorkingRow, WorkingCol).TabStop = False OrElse _
           ActiveSheet.Columns(ColIndex).Visible = False Then
            Else
                TangenColLimit = ColIndex
                Exit For
            End If
        Next

        'find last editable row
        For RowIndex = ActiveSheet.RowCount - 1 To 0 Step -1
            ' Scans column intCol from the bottom for the last row that is unlocked there and
            ' visible. The subject-wrap restart below compares against this value.
            If intCol < 0 OrElse intCol >= ActiveSheet.ColumnCount OrElse _
           WorkingRow < 0 OrElse WorkingRow >= ActiveSheet.RowCount OrElse _
           WorkingCol < 0 OrElse WorkingCol >= ActiveSheet.ColumnCount OrElse _
           ActiveSheet.Cells(RowIndex, intCol).Locked OrElse _
           ActiveSheet.Cells(WorkingRow, WorkingCol).TabStop = False OrElse _
           ActiveSheet.Rows(RowIndex).Visible = False Then
            Else
                TangenRowMax = RowIndex
                Exit For
            End If
        Next

        ' Each pass of the outer loop recomputes the block bounds and then runs the inner stepping
        ' loop. Another pass happens only in a wrap mode whose inner loop ended without a find,
        ' and RowLoopCount counts those passes.
        Do
            If _TangenWordWrap AndAlso _UseTangenWrap Then        'Horizontal scrolling
                CheckGoto = True
                TestIndicator = WorkingCol

                'Test to see whether have already wrapped
                If RowLoopCount > 0 Then
                    ' On a repeat pass, rightward and downward directions restart at row 0 just
                    ' past the right edge of the old block, and other directions restart at the
                    ' last row just before its left edge. Example: starts {0,5,10}, ends {4,9,14},
                    ' old block 5..9, direction right. TestIndicator becomes 10 and WorkingCol 9,
                    ' the lookup below picks block 10..14, and the first step tests (0,10).
                    If Direction = 移動方向.循環あり_右 OrElse _
                       Direction = 移動方向.循環なし_右 OrElse _
                       Direction = 移動方向.循環あり_下 OrElse _
                       Direction = 移動方向.循環なし_下 OrElse _
                       Direction = 移動方向.循環あり_下_右 Then

                        WorkingRow = 0
                        TestIndicator = TangenColMax + 1
                        WorkingCol = TangenColMax
                    Else
                        WorkingRow = ActiveSheet.RowCount - 1
                        TestIndicator = TangenColMin - 1
                        WorkingCol = TangenColMin
                    End If

                    ' Moving left past the first editable column wraps to the last block.
                    ' WorkingCol goes one past TangenColLimit so the next leftward step lands
                    ' inside it. The end list is indexed by the start list's count, so the two
                    ' lists must be the same length.
                    If TestIndicator < TangenStartCol Then
                        WorkingCol = TangenColLimit + 1
                        If Not _TangenWordWrapStaColumn Is Nothing Then
                            If _TangenWordWrapStaColumn.Count > 0 Then TangenColMin = _TangenWordWrapStaColumn(_TangenWordWrapStaColumn.Count - 1)
                        End If
                        If Not _TangenWordWrapEndColumn Is Nothing Then
                            If _TangenWordWrapStaColumn.Count > 0 Then TangenColMax = _TangenWordWrapEndColumn(_TangenWordWrapStaColumn.Count - 1)
                        End If
                        CheckGoto = False
                    ElseIf TangenColLimit < TestIndicator Then
                        WorkingCol = TangenStartCol - 1
                        If Not _TangenWordWrapStaColumn Is Nothing Then
                            If _TangenWordWrapStaColumn.Count > 0 Then TangenColMin = _TangenWordWrapStaColumn(0)
                        End If
                        If Not _TangenWordWrapEndColumn Is Nothing Then
                            If _TangenWordWrapStaColumn.Count > 0 Then TangenColMax = _TangenWordWrapEndColumn(0)
                        End If
                        CheckGoto = False
                    End If
                End If

                ' The block start is the last start entry at or below TestIndicator, and the end
                ' is the first end entry at or above it. Example: starts {0,5,10}, ends {4,9,14},
                ' TestIndicator 7 gives block 5..9. With no match the previous bound is kept.
                If CheckGoto Then
                    'Find start of block in which goto cell is
                    If Not _TangenWordWrapStaColumn Is Nothing Then
                        ' col1 is the same variable as Col1 because VB names ignore case. It is
                        ' reused later to hold a column in the paired control.
                        For col1 = _TangenWordWrapStaColumn.Count - 1 To 0 Step -1
                            If _TangenWordWrapStaColumn(col1) <= TestIndicator Then
                                TangenColMin = _TangenWordWrapStaColumn(col1)
                                Exit For
                            End If
                        Next
                    End If

                    'Find end of block in which goto cell is
                    If Not _TangenWordWrapEndColumn Is Nothing Then
                        For i = 0 To _TangenWordWrapEndColumn.Count - 1
                            If TestIndicator <= _TangenWordWrapEndColumn(i) Then
                                TangenColMax = _TangenWordWrapEndColumn(i)
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If

            '------------------
            'Subject wrap (vertical scrolling)
            If _SubjectWordWrap Then
                CheckGoto = True
                'Test to see whether have already wrapped
                If RowLoopCount > 0 Then
                    WorkingRow = SubjectRowMax + 1
                    WorkingCol = 0

                    If TangenRowMax < WorkingRow Then
                        WorkingRow = 0
                        If Not _SubjectWordWrapStaRow Is Nothing Then
                            If _SubjectWordWrapStaRow.Count > 0 Then SubjectRowMin = _SubjectWordWrapStaRow(0)
                        End If
                        If Not _SubjectWordWrapEndRow Is Nothing Then
                            If _SubjectWordWrapStaRow.Count > 0 Then SubjectRowMax = _SubjectWordWrapEndRow(0)
                        End If
                        CheckGoto = False
                    End If
                End If
                ' Same start/end lookup as for column blocks, keyed on WorkingRow.
                If CheckGoto Then
                    'Find start of block in which goto cell is
                    If Not _SubjectWordWrapStaRow Is Nothing Then
                        For j = _SubjectWordWrapStaRow.Count - 1 To 0 Step -1
                            If _SubjectWordWrapStaRow(j) <= WorkingRow Then
                                SubjectRowMin = _SubjectWordWrapStaRow(j)
                                Exit For
                            End If
                        Next
                    End If

                    'Find end of block in which goto cell is
                    If Not _SubjectWordWrapEndRow Is Nothing Then
                        For i = 0 To _SubjectWordWrapEndRow.Count - 1
                            If WorkingRow <= _SubjectWordWrapEndRow(i) Then
                                SubjectRowMax = _SubjectWordWrapEndRow(i)
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If

            ColIndexFound = False

            ' Each turn steps one cell, handles the sheet edges and any hand-over to the pair,
            ' stops on a return to the start cell, and accepts the first cell that qualifies.
            Do
                'Get the next cell to examine, depending on the direction.
                Select Case Direction
                    ' With column blocks, the walk stays inside TangenColMin..TangenColMax and
                    ' drops to the next row at the block's end. Example: block 5..9 at (3,9) goes
                    ' to (4,5). Without blocks it wraps to TangenStartCol of the next row.
                    Case 移動方向.循環あり_右, 移動方向.循環なし_右
                        If _TangenWordWrap And _UseTangenWrap Then
                            WorkingCol = WorkingCol + 1 'if have not found good cell, so shift right
                            If WorkingCol > TangenColMax Then
                                WorkingRow = WorkingRow + 1
                                WorkingCol = TangenColMin
                            End If
                        Else
                            WorkingCol = WorkingCol + 1 'if have not found good cell, so shift right
                            If WorkingCol > ActiveSheet.ColumnCount - 1 Then
                                WorkingRow = WorkingRow + 1
                                WorkingCol = TangenStartCol
                            End If
                        End If
                    ' Mirror of the right move. Without blocks it wraps to the sheet's last column
                    ' of the previous row, not to TangenColLimit.
                    Case 移動方向.循環あり_左, 移動方向.循環なし_左
                        If _TangenWordWrap And _UseTangenWrap Then
                            WorkingCol = WorkingCol - 1 'if have not found good cell, so shift left
                            If WorkingCol < TangenColMin Then
                                WorkingRow = WorkingRow - 1
                                WorkingCol = TangenColMax
                            End If
                        Else
                            WorkingCol = WorkingCol - 1 'if have not found good cell, so shift left
                            If WorkingCol < 0 Then
                                WorkingRow = WorkingRow - 1
                                WorkingCol = ActiveSheet.ColumnCount - 1
                            End If
                        End If
                    Case 移動方向.循環あり_上, 移動方向.循環なし_上
                        WorkingRow = WorkingRow - 1
                    ' With row blocks the walk goes down the column inside the block, then to the
                    ' top of the block in the next column. Example: block rows 10..19 at (19,3)
                    ' goes to (10,4).
                    Case 移動方向.循環あり_下, 移動方向.循環なし_下, 移動方向.循環あり_下_右
                        If _SubjectWordWrap Then
                            WorkingRow = WorkingRow + 1
                            If WorkingRow > SubjectRowMax Then
                                WorkingRow = SubjectRowMin
                                WorkingCol = WorkingCol + 1     'Subject Wordwrap, go to next column
                            End If
                        Else
                            WorkingRow = WorkingRow + 1
                        End If
                    ' Any other direction value is treated as a plain move down.
                    Case Else
                        WorkingRow = WorkingRow + 1
                End Select

                If WorkingRow > ActiveSheet.RowCount - 1 Then
                    ' The 循環なし directions never wrap past the bottom, so the search ends here.
                    ' 循環あり_下_右 is not in this list.
                    If Direction = 移動方向.循環なし_右 OrElse _
                       Direction = 移動方向.循環なし_下 OrElse _
                       Direction = 移動方向.循環なし_左 OrElse _
                       Direction = 移動方向.循環なし_上 Then
                        Return False
                    End If

                    ' Without a pair to search, the walk wraps to row 0, or to the last frozen row
                    ' so that the next downward step reaches the first unfrozen row. 循環あり_下_右 also
                    ' advances one column, wrapping to the first unfrozen column, and Continue Do
                    ' skips testing that row.
                    If _PairSpread Is Nothing OrElse blnPairSearch = False Then
                        If ActiveSheet.FrozenRowCount = 0 Then
                            WorkingRow = 0
                        Else
                            WorkingRow = ActiveSheet.FrozenRowCount - 1
                        End If
                        If Direction = 移動方向.循環あり_下_右 Then
                            WorkingCol = WorkingCol + 1
                            If WorkingCol >= ActiveSheet.ColumnCount Then WorkingCol = ActiveSheet.FrozenColumnCount
                            Continue Do
                        End If
                    Else
                        ' Col1 is the column at which the pair starts searching. For 循環あり_下_右 it
                        ' comes from the pair's GetEditableLeftCol, taken at WorkingCol when
                        ' _MainSpread is 1 and at WorkingCol + 1 otherwise.
                        Col1 = WorkingCol
                        If Direction = 移動方向.循環あり_下_右 Then
                            If _MainSpread = 1 Then
                                Col1 = _PairSpread.GetEditableLeftCol(WorkingCol)
                            Else
                                Col1 = _PairSpread.GetEditableLeftCol(WorkingCol + 1)
                            End If
                        End If

                        If Col1 <> -1 Then     '2016/02/02
                            ' The pair starts one row above its first unfrozen row, so its own
                            ' first step down tests that row. If it finds nothing, the wrap below
                            ' continues in this control.
                            If _PairSpread.CustomSetNextCell(Direction, _PairSpread.ActiveSheet.FrozenRowCount - 1, Col1, blnStartEdit, False) Then
                                Return True
                            End If
                        End If

                        If ActiveSheet.FrozenRowCount = 0 Then
                            WorkingRow = 0
                        Else
                            WorkingRow = ActiveSheet.FrozenRowCount - 1
                        End If
                        If Direction = 移動方向.循環あり_下_右 Then
                            WorkingCol = WorkingCol + 1
                            If WorkingCol >= ActiveSheet.ColumnCount Then WorkingCol = ActiveSheet.FrozenColumnCount
                            Continue Do
                        End If
                    End If

                    ' In column-block mode, leaving the bottom ends this pass. The outer loop then
                    ' restarts at the next block.
                    If _TangenWordWrap AndAlso _UseTangenWrap Then
                        Exit Do
                    End If
                ElseIf WorkingRow < 0 Then
                    'Similarly for the other corner.
                    If Direction = 移動方向.循環なし_右 OrElse _
                       Direction = 移動方向.循環なし_下 OrElse _
                       Direction = 移動方向.循環なし_左 OrElse _
                       Direction = 移動方向.循環なし_上 Then
                        Return False
                    End If

                    ' The pair search starts at the pair's RowCount, one past its last row, so its
                    ' first upward step tests its last row. Either way this control then continues
                    ' from its own last row.
                    If _PairSpread Is Nothing OrElse blnPairSearch = False Then
                        WorkingRow = ActiveSheet.RowCount - 1
                    Else
                        If _PairSpread.CustomSetNextCell(Direction, _PairSpread.ActiveSheet.RowCount, WorkingCol, blnStartEdit, False) Then
                            Return True
                        End If
                        WorkingRow = ActiveSheet.RowCount - 1
                    End If

                    If _TangenWordWrap AndAlso _UseTangenWrap Then       '2014/06/10
                        Exit Do
                    End If
                End If

                ' Past the last column, the search goes to the pair only when the starting row
                ' equals _SubjectWordWrapPairMoveRow. The pair column is chosen the same way as at
                ' the bottom edge.
                If WorkingCol > ActiveSheet.ColumnCount - 1 Then
                    If _PairSpread Is Nothing OrElse blnPairSearch = False Then
                    Else
                        'TEST IF PAIR
                        If intRow = _SubjectWordWrapPairMoveRow Then
                            Col1 = WorkingCol
                            If Direction = 移動方向.循環あり_下_右 Then
                                If _MainSpread = 1 Then
                                    Col1 = _PairSpread.GetEditableLeftCol(WorkingCol)
                                Else
                                    Col1 = _PairSpread.GetEditableLeftCol(WorkingCol + 1)
                                End If
                            End If

                            If Col1 <> -1 Then      '2016/02/02
                                If _PairSpread.CustomSetNextCell(Direction, _PairSpread.ActiveSheet.FrozenRowCount - 1, Col1, blnStartEdit, False) Then
                                    Return True
                                End If
                            End If
                        End If
                    End If

                    ' In row-block mode this ends the pass, and the outer loop moves on to the
                    ' next row block.
                    If _SubjectWordWrap Then
                        Exit Do
                    End If
                End If

                ' ----------------------------
                'If find itself, then exit with false
                If ((WorkingRow = intRow) And (WorkingCol = intCol)) Then
                    Return False
                End If

                ' WorkingRow can still be negative here after the up/left handling, so it is
                ' checked before any cell is read.
                If WorkingRow >= 0 AndAlso ActiveSheet.Cells(WorkingRow, WorkingCol).Locked = False AndAlso _
                ActiveSheet.Cells(WorkingRow, WorkingCol).TabStop Then
                    If ActiveSheet.Rows(WorkingRow).Visible AndAlso ActiveSheet.Columns(WorkingCol).Visible Then
                        ' The anchor test keeps one stop per merged area. Example: a span anchored
                        ' at (2,1) covering (2,1)-(2,3) rejects (2,2) and accepts (2,1). A Nothing
                        ' result means the cell is not spanned.
                        RangeCell = ActiveSheet.GetSpanCell(WorkingRow, WorkingCol)
                        CheckMerge = False

                        If Not RangeCell Is Nothing Then
                            If RangeCell.Row <> WorkingRow OrElse RangeCell.Column <> WorkingCol Then
                                CheckMerge = True
                            End If
                        End If

                        If CheckMerge = False Then
                            ' blnStartEdit is passed through so the target cell can open in edit
                            ' mode.
                            CustomSetActiveCell(WorkingRow, WorkingCol, blnStartEdit)
                            ColIndexFound = True
                            Exit Do
                        End If
                    End If
                End If
            Loop

            ' In either wrap mode a pass without a find leads to another pass from the next block.
            ' Without wrapping, a single pass is all the search does.
            If _TangenWordWrap AndAlso _UseTangenWrap Then
                If ColIndexFound Then
                    Exit Do
                End If
                RowLoopCount = RowLoopCount + 1
            Else
                If _SubjectWordWrap Then
                    If ColIndexFound Then
                        Exit Do
                    End If
                    RowLoopCount = RowLoopCount + 1
                Else
                    Exit Do
                End If
            End If
        Loop

        ' Set only on this path. The early returns, including the True returns after the pair
        ' found a cell, leave it as it was.
        _NextCellFlg = True          '20170925

        Return True
    End Function

    ''' <summary>
    ''' Only for CustomTokutenCellType cells. MaxLength becomes the digit count of intHaiten with a
    ''' minimum of 3: 5 gives 3, 100 gives 3, 1000 gives 4, and -5 ("-5") gives 3.
    ''' </summary>
    Public Sub CustomSetHaiten(ByVal intRow As Integer, ByVal intCol As Integer, ByVal intHaiten As Integer)
        Dim typTokuten As CustomTokutenCellType

        If Not TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is CustomTokutenCellType Then Exit Sub
        typTokuten = ActiveSheet.Cells(intRow, intCol).CellType
        typTokuten.Haiten = intHaiten
        typTokuten.MaxLength = intHaiten.ToString().Length

        If typTokuten.MaxLength < 3 Then typTokuten.MaxLength = 3
    End Sub

    ''' <summary>
    ''' Writes one value by cell type: the cell's Haiten for CustomTokutenCellType, "A" for
    ''' CustomHyokaCellType and "3" for CustomHyoteiCellType. OnMantenSet is raised in every case,
    ''' including cells of other types whose value is left unchanged.
    ''' </summary>
    Public Sub CustomSetManten(ByVal intRow As Integer, ByVal intCol As Integer)
        Dim cct As CustomCellEventArgs
        Dim typTokuten As CustomTokutenCellType

        If TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is CustomTokutenCellType OrElse _
           TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is CustomHyokaCellType OrElse _
           TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is CustomHyoteiCellType Then

            If TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is CustomTokutenCellType Then
                typTokuten = ActiveSheet.Cells(intRow, intCol).CellType
                SetValue(intRow, intCol, typTokuten.Haiten)

            ElseIf TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is CustomHyokaCellType Then
                SetValue(intRow, intCol, "A")

            Else
                SetValue(intRow, intCol, "3")
            End If

            cct = New CustomCellEventArgs(intRow, intCol)
            OnMantenSet(cct)
        Else
            cct = New CustomCellEventArgs(intRow, intCol)
            OnMantenSet(cct)
        End If

    End Sub

    ''' <summary>
    ''' Only CustomTokutenCellType cells get the literal "欠", written straight to Cells().Value
    ''' rather than through SetValue. Hyoka and Hyotei cells keep their value, and OnKessekiSet is
    ''' raised for every cell type.
    ''' </summary>
    Public Sub CustomSetKesseki(ByVal intRow As Integer, ByVal intCol As Integer)

        If TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is CustomTokutenCellType OrElse _
           TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is CustomHyokaCellType OrElse _
           TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is CustomHyoteiCellType Then

            If TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is CustomTokutenCellType Then
                ActiveSheet.Cells(intRow, intCol).Value = "欠"
            End If

            Dim cct1 As CustomCellEventArgs = New CustomCellEventArgs(intRow, intCol)
            OnKessekiSet(cct1)

        Else
            Dim cct2 As CustomCellEventArgs = New CustomCellEventArgs(intRow, intCol)
            OnKessekiSet(cct2)
        End If
    End Sub

    'スプレッドのValidateイベント実行
    Public Function DoValidatingEvent() As Boolean
        ' Runs the Validating handlers with a fresh CancelEventArgs and returns the Cancel flag as
        ' the handlers left it, so True means validation was refused.
        Dim objCancel As New CancelEventArgs()
        OnValidating(objCancel)
        Return objCancel.Cancel
    End Function
    ''' <summary>
    ''' The named action is always removed first, so a call with 移動方向.なし only takes that action out
    ''' of the ActionMap. Otherwise a CustomSimpleActionNext carrying the direction and key is
    ''' stored under ActionName. The keystroke is bound in the WhenAncestorOfFocused map by default,
    ''' or in the WhenFocused map when Always is True.
    ''' </summary>
    Public Sub CustomSetKeyAction(ByVal ActionName As String, ByVal KeyData As Keys, ByVal Modifiers As Keys, ByVal Direction As 移動方向, Optional ByVal Always As Boolean = False)
        Dim objActionMap As ActionMap
        Dim objInputMap As InputMap

        objActionMap = GetActionMap()
        objActionMap.Remove(ActionName)

        If Not Direction = 移動方向.なし Then
            Dim action As CustomSimpleActionNext
            action = New CustomSimpleActionNext(Me)
            action.KeyAction = Direction
            action.KeyData = KeyData
            action.Modifier = Modifiers
            objActionMap.Put(ActionName, action)

            If Not Always Then
                objInputMap = GetInputMap(InputMapMode.WhenAncestorOfFocused)
                objInputMap.Put(New Keystroke(KeyData, Modifiers), ActionName)
            Else
                objInputMap = GetInputMap(InputMapMode.WhenFocused)
                objInputMap.Put(New Keystroke(KeyData, Modifiers), ActionName)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Binds Enter to a CustomActionNext set up with the control's current direction and
    ''' column-block settings, so Enter follows the same block wrapping that CustomSetNextCell uses.
    ''' </summary>
    Public Sub CustomEnterKey()
        Dim t As ActionMap
        Dim act As CustomActionNext
        Dim objInput As InputMap

        Try
            t = GetActionMap()
            act = New CustomActionNext(Me)
            act.LastExecActionH = _LastExecActionH
            act.LastExecActionV = _LastExecActionV
            act.MoveCellAction = _MoveCellAction
            act.TangenWordWrap = _TangenWordWrap
            act.TangenWordWrapStaColumn = _TangenWordWrapStaColumn
            act.TangenWordWrapEndColumn = _TangenWordWrapEndColumn

            t.Put("CustomActionNextEnter", act)
            objInput = New FarPoint.Win.Spread.InputMap
            objInput = GetInputMap(InputMapMode.WhenAncestorOfFocused)
            objInput.Put(New Keystroke(Keys.Enter, Keys.None), "CustomActionNextEnter")

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Binds Tab to CustomActionNext and Shift+Tab to CustomActionBack. Both use カーソル方向.右 with
    ''' column-block wrapping turned off and no block lists, so Tab ignores the column blocks that
    ''' Enter follows.
    ''' </summary>
    Public Sub CustomTabKey()
        Dim t As ActionMap
        Dim act As CustomActionNext
        Dim act2 As CustomActionBack
        Dim objInput As InputMap

        Try
            'Custom tab - right
            t = GetActionMap()
            act = New CustomActionNext(Me)
            act.LastExecActionH = _LastExecActionH
            act.LastExecActionV = _LastExecActionV
            act.MoveCellAction = カーソル方向.右
            act.TangenWordWrap = False
            act.TangenWordWrapStaColumn = Nothing
            act.TangenWordWrapEndColumn = Nothing

            t.Put("CustomActionNextTab", act)
            objInput = New FarPoint.Win.Spread.InputMap
            objInput = GetInputMap(InputMapMode.WhenAncestorOfFocused)
            objInput.Put(New Keystroke(Keys.Tab, Keys.None), "CustomActionNextTab")

            'Customise tab - left
            t = GetActionMap()
            act2 = New CustomActionBack(Me)
            act2.FirstExecActionH = _FirstExecActionH
            act2.FirstExecActionV = _FirstExecActionV
            act2.MoveCellAction = カーソル方向.右   '20140214
            act2.TangenWordWrap = False
            act2.TangenWordWrapStaColumn = Nothing
            act2.TangenWordWrapEndColumn = Nothing
            t.Put("CustomActionBackTab", act2)
            objInput = New FarPoint.Win.Spread.InputMap
            objInput = GetInputMap(InputMapMode.WhenAncestorOfFocused)
            objInput.Put(New Keystroke(Keys.Tab, Keys.Shift), "CustomActionBackTab")

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Binds Right and Down to CustomActionNext and Left and Up to CustomActionBack. The horizontal
    ''' pair uses カーソル方向.右 and the vertical pair カーソル方向.下, all with column-block wrapping off. Each
    ''' key gets its own action object under its own name.
    ''' </summary>
    Public Sub CustomCursorKey()
        Dim t As ActionMap
        Dim act As CustomActionNext
        Dim act2 As CustomActionBack
        Dim objInput As InputMap

        Try
            '************************
            'Right Arrow
            t = GetActionMap()
            act = New CustomActionNext(Me)
            act.LastExecActionH = _LastExecActionH
            act.LastExecActionV = _LastExecActionV
            act.MoveCellAction = カーソル方向.右
            act.TangenWordWrap = False
            act.TangenWordWrapStaColumn = Nothing
            act.TangenWordWrapEndColumn = Nothing

            t.Put("CustomActionRight", act)
            objInput = New FarPoint.Win.Spread.InputMap
            objInput = GetInputMap(InputMapMode.WhenAncestorOfFocused)
            objInput.Put(New Keystroke(Keys.Right, Keys.None), "CustomActionRight")

            '************************
            'Left Arrow
            t = GetActionMap()
            act2 = New CustomActionBack(Me)
            act2.FirstExecActionH = _FirstExecActionH
            act2.FirstExecActionV = _FirstExecActionV
            act2.MoveCellAction = カーソル方向.右
            act2.TangenWordWrap = False
            act2.TangenWordWrapStaColumn = Nothing
            act2.TangenWordWrapEndColumn = Nothing
            t.Put("CustomActionLeft", act2)
            objInput = New FarPoint.Win.Spread.InputMap
            objInput = GetInputMap(InputMapMode.WhenAncestorOfFocused)
            objInput.Put(New Keystroke(Keys.Left, Keys.None), "CustomActionLeft")

            '************************
            'Down Arrow
            t = GetActionMap()
            act = New CustomActionNext(Me)
            act.LastExecActionH = _LastExecActionH
            act.LastExecActionV = _LastExecActionV
            act.MoveCellAction = カーソル方向.下
            act.TangenWordWrap = False
            act.TangenWordWrapStaColumn = Nothing
            act.TangenWordWrapEndColumn = Nothing
            t.Put("CustomActionDown", act)
            objInput = New FarPoint.Win.Spread.InputMap
            objInput = GetInputMap(InputMapMode.WhenAncestorOfFocused)
            objInput.Put(New Keystroke(Keys.Down, Keys.None), "CustomActionDown")

            '************************
            'Up Arrow
            t = GetActionMap()
            act2 = New CustomActionBack(Me)
            act2.FirstExecActionH = _FirstExecActionH
            act2.FirstExecActionV = _FirstExecActionV
            act2.MoveCellAction = カーソル方向.下
            act2.TangenWordWrap = False
            act2.TangenWordWrapStaColumn = Nothing
            act2.TangenWordWrapEndColumn = Nothing
            t.Put("CustomActionUp", act2)
            objInput = New FarPoint.Win.Spread.InputMap
            objInput = GetInputMap(InputMapMode.WhenAncestorOfFocused)
            objInput.Put(New Keystroke(Keys.Up, Keys.None), "CustomActionUp")

        Catch ex As Exception
            Throw
        End Try
    End Sub

    'Highlight the active cell when it can be edited
    Public Sub CustomActionEnterCell(ByVal e As EnterCellEventArgs)
        ' The base handler runs first, so EnterCell subscribers see the cell before it is
        ' highlighted. Locked cells are never highlighted. Check boxes are highlighted only when
        ' ChangeBackColor is set, text and number cells only when not ReadOnly, and all other
        ' types always.
        MyBase.OnEnterCell(e)

        If Not ActiveSheet.ActiveCell.Locked Then
            If TypeOf ActiveSheet.ActiveCell.CellType Is CustomCheckBoxCellType Then
                If CType(ActiveSheet.ActiveCell.CellType, CustomCheckBoxCellType).ChangeBackColor Then
                    ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128)
                End If
            ElseIf TypeOf ActiveSheet.ActiveCell.CellType Is CustomTextCellType Then
                If Not CType(ActiveSheet.ActiveCell.CellType, CustomTextCellType).ReadOnly Then
                    ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128)
                End If
            ElseIf TypeOf ActiveSheet.ActiveCell.CellType Is CustomNumberCellType Then
                If Not CType(ActiveSheet.ActiveCell.CellType, CustomNumberCellType).ReadOnly Then
                    ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128)
                End If
            Else
                ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128)
            End If
        End If
    End Sub

    'Restore the back color of the cell being left
    Public Sub CustomActionLeaveCell(ByVal e As LeaveCellEventArgs)
        ' The base handler runs first so that subscribers can set Cancel. A cancelled leave keeps
        ' focus on the control instead of resetting the color, and locked cells are never reset.
        MyBase.OnLeaveCell(e)

        If Not e.Cancel Then
            If Not ActiveSheet.ActiveCell.Locked Then CustomResetBackColor(ActiveSheet.ActiveCell)
        Else
            Me.Focus()
        End If
    End Sub
End Class
