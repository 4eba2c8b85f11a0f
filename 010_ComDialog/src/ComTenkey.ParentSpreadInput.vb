' Turns keypad keys into edits of the active cell in the grids held by _OyaFpSpread1, then moves
' the cursor and raises TenkeyMoved on the active spread. SetOyaValueEx handles digit, blank, max
' and 欠 keys, and SetOyaHyokaEx handles the letters A, B and C. Both read the shared flags
' P_Status, CRT and _Hojobo to decide whether a key is accepted and how the cursor moves, and in
' hojobo mode GetHojoboNextCell picks the next cell. SetActiveRow and CheckEditableCell search
' _OyaFpSpread1 and _OyaFpSpread2 for rows whose _JidoIdCol cell carries a JD_BASE tag.
' TenkeyKanten records which column each score label follows.
Imports ComClass.CL_SYS
Imports ComClass.CL_HRS
Imports ComClass.CL_KCS
Imports ComClass.CL_KSS
Imports ComClass.CL_GSS
Imports ComClass.CL_SSS
Imports ComClass.CL_NSS
Imports ComClass.CL_UTL
Imports ComClass.CL_REP
Imports ComClass.CL_RND
Imports ComSpread

Partial Public Class ComTenkey
    Inherits ComControl.ComHimaSubForm

    ''' <summary>
    ''' The aliases 通常, 単元 and 観点 take the values 0, 1 and 2, and the unassigned members after them
    ''' count on from 2, starting at 3.
    ''' </summary>
    Public Enum Enumテンキー種別
        得点入力単元別
        得点入力集計表_単元別
        得点入力集計表_観点別
        補助簿
        形成プリント
        学力調査トレーニング
        前学年の復習
        外国語補助簿
        ' The keypad's layout code and its callers name the kinds as below; the first three are the
        ' kinds above under their other names.
        通常 = 得点入力単元別
        単元 = 得点入力集計表_単元別
        観点 = 得点入力集計表_観点別
        単元学習
        平面図入り問題
        漢字書き
        日本語の習熟度診断
        課題なし
    End Enum

    Private Enum OperationMode
        None
        Add
        Subtract
        Multiply
        Divide
    End Enum

    Public Delegate Sub OnSetAllMaxEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)


    ''' <summary>
    ''' Writes one keypad action into the active cell of _OyaFpSpread1.ActiveSpread, then moves on
    ''' and raises TenkeyMoved. It returns early without writing when P_Status is 1, the cell is
    ''' locked, or the column matches no kanten outside CRT and hojobo modes. It also returns early
    ''' when a 得点 or 欠席 key hits a Hyoka cell, or when in hojobo mode the cell is neither Tokuten
    ''' nor Hyoka, in which case it only moves.
    ''' </summary>
    Private Sub SetOyaValueEx(ByVal TenkeyMode As ComShare.CS.clsCst.テンキーモード, ByVal Value As String)
        If Me.P_Status = 1 Then
            Exit Sub
        End If
        Dim fpsptmp As ComSpread.ComSpread = Me._OyaFpSpread1.ActiveSpread
        Dim intRow As Integer = fpsptmp.ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = fpsptmp.ActiveSheet.ActiveColumnIndex
        If fpsptmp.ActiveSheet.Cells(intRow, intCol).Locked Then
            Exit Sub
        End If


        ' KantenIndex stays -1 in CRT or hojobo mode; otherwise it is the first non-Nothing
        ' _KantenList entry whose Col equals the active column, and a column with no entry rejects
        ' the key. Example: entries with Col 4 and 6 and active column 6 give index 1.
        Dim KantenIndex As Integer = -1
        If Me.CRT = False AndAlso Me._Hojobo = False Then

            For i As Integer = 0 To Me._KantenList.Count - 1
                If Me._KantenList(i) IsNot Nothing AndAlso Me._KantenList(i).Col = intCol Then
                    KantenIndex = i
                    Exit For
                End If
            Next
            If KantenIndex = -1 Then
                Exit Sub
            End If
        End If


        ' On Hyoka cells the 得点 and 欠席 keys only return focus to the spread; the cell value stays
        ' as it is.
        If TypeOf fpsptmp.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyokaCellType Then
            Dim intEnterKeyAction As Integer = -1
            Select Case TenkeyMode
                Case ComShare.CS.clsCst.テンキーモード.得点
                    intEnterKeyAction = 1
                Case ComShare.CS.clsCst.テンキーモード.欠席
                    intEnterKeyAction = 2
            End Select
            If intEnterKeyAction <> -1 Then
                fpsptmp.Focus()
                Exit Sub
            End If
        End If

        ' In hojobo mode only Tokuten and Hyoka cells take keypad input; on any other cell the key
        ' just moves to the next hojobo cell.
        If Me._Hojobo Then
            If TypeOf fpsptmp.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomTokutenCellType OrElse _
                                     TypeOf fpsptmp.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyokaCellType Then
            Else
                Me.GetHojoboNextCell(intRow, intCol)
                fpsptmp.CustomSetActiveCell(intRow, intCol, False)
                fpsptmp.Focus()
                Exit Sub
            End If
        End If


        Select Case TenkeyMode
            Case ComShare.CS.clsCst.テンキーモード.得点, ComShare.CS.clsCst.テンキーモード.空白
                ' In CRT mode a Hyoka cell takes letters: 1 becomes C, 2 becomes B, 3 becomes A,
                ' and any other value clears the cell.
                If Me.CRT AndAlso (TypeOf fpsptmp.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyokaCellType) Then
                    Select Case Value
                        Case "1"
                            Value = "C"
                        Case "2"
                            Value = "B"
                        Case "3"
                            Value = "A"
                        Case Else
                            Value = String.Empty
                    End Select

                End If
                ' A Hyotei cell accepts at most 3 from the 得点 key; for example 4 is written as
                ' blank while 3 is kept, and the 空白 key skips this check.
                If TypeOf fpsptmp.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyoteiCellType Then
                    If TenkeyMode = ComShare.CS.clsCst.テンキーモード.得点 Then
                        If CInt(Value) > 3 Then
                            Value = String.Empty
                        End If
                    End If
                End If
                ' When SetValueEx rejects the value, the labels are refreshed from the spread and
                ' the method ends, so SetValue is not called and the cursor does not move.
                If Not fpsptmp.SetValueEx(fpsptmp.ActiveSheet.ActiveRowIndex, fpsptmp.ActiveSheet.ActiveColumnIndex, Value) Then
                    Me.SetKantenTokuten(fpsptmp)
                    fpsptmp.Focus()
                    Exit Sub
                End If
                fpsptmp.SetValue(fpsptmp.ActiveSheet.ActiveRowIndex, fpsptmp.ActiveSheet.ActiveColumnIndex, Value)
            Case ComShare.CS.clsCst.テンキーモード.最大
                fpsptmp.CustomSetManten(intRow, intCol)
            Case ComShare.CS.clsCst.テンキーモード.欠席
                ' The 欠 mark is written as text first, then CustomSetKesseki is applied to the
                ' same cell.
                fpsptmp.SetValue(fpsptmp.ActiveSheet.ActiveRowIndex, fpsptmp.ActiveSheet.ActiveColumnIndex, "欠")
                fpsptmp.CustomSetKesseki(intRow, intCol)
        End Select

        ' The matching score label mirrors the cell's displayed text; Refresh repaints it at once
        ' and the 100 ms sleep blocks the UI thread so the new value shows before the cursor
        ' moves.
        If KantenIndex <> -1 Then
            Me._L_Tokuten(KantenIndex).Text = fpsptmp.ActiveSheet.Cells(intRow, intCol).Text
            Me._L_Tokuten(KantenIndex).Refresh()
            System.Threading.Thread.Sleep(100)
        End If


        ' Hojobo mode moves with GetHojoboNextCell; other modes follow the spread's
        ' EnterKeyAction, with UseTangenWrap switched on first when TangenWordWrap is set. After a
        ' 欠 key the move follows EnterKeyAction only when 欠席設定エンターアクション is set, otherwise it goes
        ' down.
        If TenkeyMode <> ComShare.CS.clsCst.テンキーモード.欠席 Then
            If Me._Hojobo Then
                Me.GetHojoboNextCell(intRow, intCol)
                fpsptmp.CustomSetActiveCell(intRow, intCol, False)
            Else
                If fpsptmp.TangenWordWrap Then
                    fpsptmp.UseTangenWrap = True
                End If
                fpsptmp.CustomSetNextCell(fpsptmp.EnterKeyAction, intRow, intCol, False, True)
            End If
        Else
            If Me.欠席設定エンターアクション Then
                fpsptmp.CustomSetNextCell(fpsptmp.EnterKeyAction, intRow, intCol, False, True)
            Else
                fpsptmp.CustomSetNextCell(ComSpread.ComSpread.移動方向.下, intRow, intCol, False, True)
            End If
        End If
        ' TenkeyMoved gets the cell that is active after the move, read again from ActiveSpread
        ' rather than from intRow and intCol.
        Dim sh As ComSpread.CustomCellEventArgs = New ComSpread.CustomCellEventArgs(fpsptmp.ActiveSpread.ActiveSheet.ActiveRowIndex, _
                                                                       fpsptmp.ActiveSpread.ActiveSheet.ActiveColumnIndex)
        fpsptmp.ActiveSpread.TenkeyMoved(fpsptmp.ActiveSpread, sh)
        fpsptmp.ActiveSpread.Focus()
    End Sub

    ''' <summary>
    ''' Lets OnSetAllMax handlers cancel: if a handler sets e.Cancel the spread just regains focus,
    ''' otherwise CustomSetLeftTopCell moves the active spread to its top-left cell.
    ''' </summary>
    Private Sub SetAllMaxEx()
        Dim e As New System.ComponentModel.CancelEventArgs(False)

        RaiseEvent OnSetAllMax(Me, e)

        If e.Cancel Then
            Me._OyaFpSpread1.ActiveSpread.Focus()
        Else
            Me._OyaFpSpread1.ActiveSpread.CustomSetLeftTopCell(False)
        End If
    End Sub

    ''' <summary>
    ''' Writes a grade letter from the keypad. Hyoka cells take the letter as given; Hyotei cells,
    ''' and Tokuten cells in CRT mode only, store A as 3, B as 2 and C as 1, and other letters leave
    ''' them unchanged. Outside CRT mode a Tokuten cell ignores the key. Validation runs after
    ''' either write, then the cursor moves as in SetOyaValueEx.
    ''' </summary>
    Private Sub SetOyaHyokaEx(ByVal prmHyoka As String)
        If Me.P_Status = 1 Then
            Exit Sub
        End If
        Dim fpsptmp As ComSpread.ComSpread = Me._OyaFpSpread1.ActiveSpread
        Dim intRow As Integer = fpsptmp.ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = fpsptmp.ActiveSheet.ActiveColumnIndex
        Dim strHyoka As String
        If Not Me.CRT Then
            If TypeOf fpsptmp.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomTokutenCellType Then
                fpsptmp.Focus()
                Exit Sub
            End If
        End If

        If TypeOf fpsptmp.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyokaCellType Then
            fpsptmp.SetValue(fpsptmp.ActiveSheet.ActiveRowIndex, fpsptmp.ActiveSheet.ActiveColumnIndex, prmHyoka)
            fpsptmp.DoValidatingEvent()
        ElseIf (TypeOf fpsptmp.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyoteiCellType) OrElse _
                (TypeOf fpsptmp.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomTokutenCellType) Then
            strHyoka = prmHyoka
            Select Case strHyoka
                Case "A"
                    fpsptmp.SetValue(fpsptmp.ActiveSheet.ActiveRowIndex, fpsptmp.ActiveSheet.ActiveColumnIndex, "3")
                Case "B"
                    fpsptmp.SetValue(fpsptmp.ActiveSheet.ActiveRowIndex, fpsptmp.ActiveSheet.ActiveColumnIndex, "2")
                Case "C"
                    fpsptmp.SetValue(fpsptmp.ActiveSheet.ActiveRowIndex, fpsptmp.ActiveSheet.ActiveColumnIndex, "1")
            End Select
            fpsptmp.DoValidatingEvent()
        End If
        If Me._Hojobo Then
            ' With no columns past the frozen ones there is nowhere to move, so the method ends
            ' here without raising TenkeyMoved or refreshing the labels.
            If fpsptmp.ActiveSheet.ColumnCount <= fpsptmp.ActiveSheet.FrozenColumnCount Then
                Exit Sub
            End If
            Me.GetHojoboNextCell(intRow, intCol)
            fpsptmp.CustomSetActiveCell(intRow, intCol, False)
        Else
            fpsptmp.CustomSetNextCell(fpsptmp.EnterKeyAction, intRow, intCol, False, True)
        End If
        Dim sh As ComSpread.CustomCellEventArgs = New ComSpread.CustomCellEventArgs(fpsptmp.ActiveSpread.ActiveSheet.ActiveRowIndex, _
                                                                fpsptmp.ActiveSpread.ActiveSheet.ActiveColumnIndex)
        fpsptmp.ActiveSpread.TenkeyMoved(fpsptmp.ActiveSpread, sh)

        ' ActiveSpread is read again after the move, before the labels are refreshed from it.
        fpsptmp = Me._OyaFpSpread1.ActiveSpread
        Me.SetKantenTokuten(fpsptmp)
        fpsptmp.Focus()

    End Sub

    ''' <summary>
    ''' Finds the first row, in _OyaFpSpread1 and then _OyaFpSpread2, whose cell in the column
    ''' active in _OyaFpSpread1 is unlocked and whose _JidoIdCol tag is a JD_BASE with the given
    ''' JidoId. On a match it stores that JD_BASE in _JidoData, shows its MeiboNo, activates the
    ''' cell and returns True. Rows without such a tag are skipped, and if nothing matches it
    ''' returns False with nothing changed.
    ''' </summary>
    Private Function SetActiveRow(ByVal prmJidoId As String) As Boolean
        Dim intCol As Integer = Me._OyaFpSpread1.ActiveSpread.ActiveSheet.ActiveColumnIndex
        Dim J As ComClass.JD_BASE
        For Each oSpread As ComSpread.ComSpread In New ComSpread.ComSpread() {Me._OyaFpSpread1, Me._OyaFpSpread2}
            If oSpread Is Nothing Then
                Continue For
            End If
            For i As Integer = 0 To oSpread.ActiveSheet.RowCount - 1
                If Not oSpread.ActiveSheet.Cells(i, intCol).Locked Then
                    If oSpread.ActiveSheet.Cells(i, Me._JidoIdCol).Tag Is Nothing Then
                        Continue For
                    End If
                    If Not TypeOf oSpread.ActiveSheet.Cells(i, Me._JidoIdCol).Tag Is ComClass.JD_BASE Then
                        Continue For
                    End If
                    J = DirectCast(oSpread.ActiveSheet.Cells(i, Me._JidoIdCol).Tag, ComClass.JD_BASE)
                    If J.JidoId = prmJidoId Then
                        Me._JidoData = J
                        Me.lblMeiboNo.Text = J.MeiboNo.ToString
                        oSpread.CustomSetActiveCell(i, intCol, True)
                        Return True
                    End If
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns True as soon as any row of either spread has an unlocked cell in some kanten column
    ''' and a JD_BASE tag in _JidoIdCol; False means no row can take keypad input. A spread that is
    ''' Nothing is skipped.
    ''' </summary>
    Private Function CheckEditableCell() As Boolean
        For Each oSpread As ComSpread.ComSpread In New ComSpread.ComSpread() {Me._OyaFpSpread1, Me._OyaFpSpread2}
            If oSpread Is Nothing Then
                Continue For
            End If

            For i As Integer = 0 To oSpread.ActiveSheet.RowCount - 1

                For j As Integer = 0 To Me._KantenList.Count - 1
                    If Not oSpread.ActiveSheet.Cells(i, Me._KantenList(j).Col).Locked Then
                        If oSpread.ActiveSheet.Cells(i, Me._JidoIdCol).Tag Is Nothing Then
                            ' Continue For here goes on to the next kanten column of the same row.
                            Continue For
                        End If
                        If Not TypeOf oSpread.ActiveSheet.Cells(i, Me._JidoIdCol).Tag Is ComClass.JD_BASE Then
                            Continue For
                        End If
                        Return True
                    End If
                Next

            Next

        Next
        Return False
    End Function

    ''' <summary>
    ''' Computes the next hojobo cell in _OyaFpSpread1 and returns it through intRow and intCol for
    ''' the caller to activate. A row inside the frozen header rows jumps to the first data row and
    ''' keeps its column. Otherwise the step depends on EnterKeyAction and on whether the active
    ''' cell is a Tokuten or Hyoka cell.
    ''' </summary>
    Private Sub GetHojoboNextCell(ByRef intRow As Integer, ByRef intCol As Integer)
        Dim 移動する As Boolean
        If intRow < Me._OyaFpSpread1.ActiveSheet.FrozenRowCount Then
            intRow = Me._OyaFpSpread1.ActiveSheet.FrozenRowCount
        Else
            If Me._OyaFpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.下 Then
                ' A non-score active cell goes to the next row at the first unfrozen column,
                ' wrapping from the last row to the first data row. Example: with FrozenRowCount 2
                ' and RowCount 10, row 9 goes to row 2.
                If Not (TypeOf Me._OyaFpSpread1.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomTokutenCellType OrElse _
                           TypeOf Me._OyaFpSpread1.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyokaCellType) Then
                    If intCol = Me._OyaFpSpread1.ActiveSheet.FrozenColumnCount Then
                        intRow = intRow + 1
                        If intRow > Me._OyaFpSpread1.ActiveSheet.RowCount - 1 Then
                            intRow = Me._OyaFpSpread1.ActiveSheet.FrozenRowCount
                        End If
                    Else
                        intCol = Me._OyaFpSpread1.ActiveSheet.FrozenColumnCount
                        intRow = intRow + 1
                        If intRow > Me._OyaFpSpread1.ActiveSheet.RowCount - 1 Then
                            intRow = Me._OyaFpSpread1.ActiveSheet.FrozenRowCount
                        End If
                    End If
                    Exit Sub
                End If
                移動する = False
                ' Before stepping, the data area is scanned for any unlocked cell, and if there is
                ' none the position is returned unchanged.
                For i As Integer = Me._OyaFpSpread1.ActiveSheet.FrozenRowCount To Me._OyaFpSpread1.ActiveSheet.RowCount - 1
                    For j As Integer = Me._OyaFpSpread1.ActiveSheet.FrozenColumnCount To Me._OyaFpSpread1.ActiveSheet.ColumnCount - 1
                        If Me._OyaFpSpread1.ActiveSheet.Cells(i, j).Locked = False Then
                            移動する = True
                            Exit For
                        End If
                    Next
                    If 移動する Then
                        Exit For
                    End If
                Next
                If 移動する = False Then
                    Exit Sub
                End If

                ' Steps down one row at a time, and past the last row goes to the first data row
                ' of the next column, until it reaches an unlocked cell; a column that reaches
                ' ColumnCount - 1 wraps to FrozenColumnCount. Example: with RowCount 10,
                ' FrozenRowCount 2, ColumnCount 8 and FrozenColumnCount 3, row 9 col 5 goes to row
                ' 2 col 6, and row 9 col 6 goes to row 2 col 3.
                Do While True
                    If 移動する Then


                        intRow = intRow + 1
                        If intRow > Me._OyaFpSpread1.ActiveSheet.RowCount - 1 Then
                            intRow = Me._OyaFpSpread1.ActiveSheet.FrozenRowCount
                            intCol = intCol + 1
                            If intCol = Me._OyaFpSpread1.ActiveSheet.ColumnCount - 1 Then
                                intCol = Me._OyaFpSpread1.ActiveSheet.FrozenColumnCount
                            End If
                        End If
                    End If
                    If Me._OyaFpSpread1.ActiveSheet.Cells(intRow, intCol).Locked = False Then
                        Exit Do
                    End If
                    移動する = True

                Loop
            Else

                If Not (TypeOf Me._OyaFpSpread1.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomTokutenCellType OrElse _
                            TypeOf Me._OyaFpSpread1.ActiveSheet.ActiveCell.CellType Is ComSpread.CustomHyokaCellType) Then
                    If intCol = Me._OyaFpSpread1.ActiveSheet.FrozenColumnCount Then
                        intRow = intRow + 1
                        If intRow > Me._OyaFpSpread1.ActiveSheet.RowCount - 1 Then
                            intRow = Me._OyaFpSpread1.ActiveSheet.FrozenRowCount
                        End If
                    Else
                        intCol = Me._OyaFpSpread1.ActiveSheet.FrozenColumnCount
                        intRow = intRow + 1
                        If intRow > Me._OyaFpSpread1.ActiveSheet.RowCount - 1 Then
                            intRow = Me._OyaFpSpread1.ActiveSheet.FrozenRowCount
                        End If
                    End If
                    Exit Sub
                Else
                    ' Across mode steps right without checking locks; reaching column ColumnCount
                    ' - 1 moves to the next row at FrozenColumnCount, wrapping after the last row.
                    ' Example: with ColumnCount 8 and FrozenColumnCount 3, col 6 goes to col 3 of
                    ' the next row.
                    intCol = intCol + 1
                    If intCol = Me._OyaFpSpread1.ActiveSheet.ColumnCount - 1 Then
                        intRow = intRow + 1
                        intCol = Me._OyaFpSpread1.ActiveSheet.FrozenColumnCount
                        If intRow > Me._OyaFpSpread1.ActiveSheet.RowCount - 1 Then
                            intRow = Me._OyaFpSpread1.ActiveSheet.FrozenRowCount
                        End If
                    End If
                End If

            End If


        End If
    End Sub

End Class

''' <summary>
''' Describes one keypad column: ComTenkey finds an entry by matching Col to the active column, and
''' the entry's position in _KantenList picks the _L_Tokuten label that echoes that cell.
''' </summary>
Public Class TenkeyKanten

    Public Property Tangen As ComTeacher.TC_TANGEN = Nothing
    Public Property KantenNm As String = String.Empty
    Public Property KantenCd As Integer = 0
    Public Property Col As Integer = 0
    Public Property Visible As Boolean = True


End Class
