' Adds helpers to a Spread grid control for cell borders, background colours, cursor movement,
' input checks, header highlighting, and value setting with undo records. The colour helpers work
' as a pair. The save methods copy a cell's current BackColor into the DefaultBackColor held by
' its custom cell type, and the reset methods later put that colour back, so saving must run after
' data is loaded and before any highlighting. Header highlighting paints cells in the active row
' and column, and un-highlighting restores them from the active position, so it must run before
' the active cell moves. Cursor moves build action objects from this control's fields and run them
' on the root workbook. Setting a value fetches an UndoRedoManager from the host form by
' reflection and records the change when one exists.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Imports ComShare.MS
Imports ComShare.FO
Imports CT = FarPoint.Win.Spread.CellType

Partial Public Class ComSpread
    Inherits FarPoint.Win.Spread.FpSpread

#Region "Property"


#End Region

#Region "LineSet"
    'Spreadにセルの罫線だけ設定するメソッド
    Public Sub CustomCellSetLineOnly(ByVal intRow As Integer, ByVal intCol As Integer, ByVal Color As System.Drawing.Color, ByVal LineSize As Integer, ByVal Left As Boolean, ByVal Top As Boolean, ByVal Right As Boolean, ByVal Bottom As Boolean)
        ' Holds the cell's existing LineBorder so that sides not requested keep their current
        ' state. A border of any other type is ignored and treated the same as no border.
        Dim b As FarPoint.Win.LineBorder = Nothing
        '指定されたセルが罫線を持っている場合
        If Not ActiveSheet.Cells(intRow, intCol).Border Is Nothing Then
            'LineBorderの場合は既存の罫線を取得
            If TypeOf (ActiveSheet.Cells(intRow, intCol).Border) Is FarPoint.Win.LineBorder Then
                b = CType(ActiveSheet.Cells(intRow, intCol).Border, FarPoint.Win.LineBorder)
            End If
        End If
        'b=nullなら空の罫線を生成
        If b Is Nothing Then
            ' With no usable border, all sides start off. The final border takes b.Thickness, so
            ' LineSize sets the width only for a cell that had no LineBorder; a cell that already
            ' had one keeps its width. Color, by contrast, is applied to every side, including
            ' sides that are kept.
            b = New FarPoint.Win.LineBorder(Color, LineSize, False, False, False, False)
        End If
        ' Each side follows the same rule. A requested side turns on when LineSize is non-zero and
        ' off when it is zero; an unrequested side keeps its old flag. Example: a cell has Left
        ' and Top; a call with Right=True and LineSize=1 gives Left, Top and Right; a later call
        ' with Left=True and LineSize=0 removes only Left.
        Dim LeftFlg As Boolean
        If Left Then
            If Not LineSize = 0 Then
                LeftFlg = True
            Else
                LeftFlg = False
            End If

        Else
            LeftFlg = b.Left
        End If
        Dim TopFlg As Boolean
        If Top Then
            If Not LineSize = 0 Then
                TopFlg = True
            Else
                TopFlg = False
            End If

        Else
            TopFlg = b.Top
        End If
        Dim RightFlg As Boolean
        If Right Then
            If Not LineSize = 0 Then
                RightFlg = True
            Else
                RightFlg = False
            End If

        Else
            RightFlg = b.Right
        End If
        Dim BottomFlg As Boolean
        If Bottom Then
            If Not LineSize = 0 Then
                BottomFlg = True
            Else
                BottomFlg = False
            End If

        Else
            BottomFlg = b.Bottom
        End If
        '指定された罫線で罫線オブジェクトを作成してセルに設定する
        ActiveSheet.Cells(intRow, intCol).Border = New FarPoint.Win.LineBorder(Color, b.Thickness, _
                                                                LeftFlg,
                                                                TopFlg,
                                                                RightFlg,
                                                                BottomFlg)
    End Sub

    'Spreadにセルの罫線だけ設定するメソッド
    Public Sub CustomCellSetLineOnly(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, ByVal Color As System.Drawing.Color, ByVal LineSize As Integer, ByVal Left As Boolean, ByVal Top As Boolean, ByVal Right As Boolean, ByVal Bottom As Boolean)
        ' Both bounds are inclusive, and each cell gets the same side flags. So Left=True over
        ' columns 2 to 4 draws a left line on every cell, not only on the outer edge. A start
        ' index greater than its end index processes nothing.
        For intRowIx As Integer = intRow1 To intRow2
            For intColIx As Integer = intCol1 To intCol2
                CustomCellSetLineOnly(intRowIx, intColIx, Color, LineSize, Left, Top, Right, Bottom)
            Next
        Next
    End Sub

#End Region

#Region " カーソルの制御"
    ''' <summary>
    ''' Exactly one selection gives its starting row. No selection, or several, falls back to the
    ''' active row, so the initial -1 is always overwritten.
    ''' </summary>
    Public Function GetSelectRow() As Integer

        Dim SelectRowIndex As Integer = -1

        If ActiveSheet.GetSelections.Length = 1 Then
            SelectRowIndex = ActiveSheet.GetSelection(0).Row
        Else
            SelectRowIndex = ActiveSheet.ActiveRowIndex
        End If

        Return SelectRowIndex

    End Function

    Public Sub CustomResetBackColor()

        ' Frozen rows and columns are skipped, so their colours survive a full reset.
        For intRowIx As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
            For intColIx As Integer = ActiveSheet.FrozenColumnCount To ActiveSheet.ColumnCount - 1
                CustomResetBackColor(ActiveSheet.Cells(intRowIx, intColIx))
            Next
        Next

    End Sub

    Public Sub CustomResetBackColor(ByVal Cell As FarPoint.Win.Spread.Cell)
        ' This overload never touches header highlighting, which is why DehilightHeader can call
        ' it without re-entering itself.
        CustomResetBackColor(Cell, False)
    End Sub
    ''' <summary>
    ''' セルの背景色をもとに戻します。
    ''' </summary>
    ''' <param name="Cell">対象のセル</param>
    ''' <remarks></remarks>
    Public Sub CustomResetBackColor(ByVal Cell As FarPoint.Win.Spread.Cell, ByVal HilightResetFlg As Boolean)

        'セルタイプがCustomText,CustomNumber,CustomComboBox,CustomCheckの場合
        If TypeOf Cell.CellType Is CustomTextCellType Then
            ' The same rule holds for each custom type. When the stored DefaultBackColor equals
            ' Nothing (the default Color), the cell's own colour is cleared so it falls back to
            ' inherited styling; otherwise the saved colour is painted back.
            If CType(Cell.CellType, CustomTextCellType).DefaultBackColor = Nothing Then
                Cell.ResetBackColor()
            Else
                Cell.BackColor = CType(Cell.CellType, CustomTextCellType).DefaultBackColor
            End If
        ElseIf TypeOf Cell.CellType Is CustomNumberCellType Then
            If CType(Cell.CellType, CustomNumberCellType).DefaultBackColor = Nothing Then
                Cell.ResetBackColor()
            Else
                Cell.BackColor = CType(Cell.CellType, CustomNumberCellType).DefaultBackColor
            End If
        ElseIf TypeOf Cell.CellType Is CustomComboBoxCellType Then
            If CType(Cell.CellType, CustomComboBoxCellType).DefaultBackColor = Nothing Then
                Cell.ResetBackColor()
            Else
                Cell.BackColor = CType(Cell.CellType, CustomComboBoxCellType).DefaultBackColor
            End If
        ElseIf TypeOf Cell.CellType Is CustomCheckBoxCellType Then
            If CType(Cell.CellType, CustomCheckBoxCellType).DefaultBackColor = Nothing Then
                Cell.ResetBackColor()
            Else
                Cell.BackColor = CType(Cell.CellType, CustomCheckBoxCellType).DefaultBackColor
            End If
        ElseIf TypeOf Cell.CellType Is CustomVerticalCellType Then
            If CType(Cell.CellType, CustomVerticalCellType).DefaultBackColor = Nothing Then
                Cell.ResetBackColor()
            Else
                Cell.BackColor = CType(Cell.CellType, CustomVerticalCellType).DefaultBackColor
            End If
        Else
            ' Cell types without a DefaultBackColor have nowhere to keep a saved colour, so they
            ' are always cleared.
            Cell.ResetBackColor()
        End If

        ' The optional flag also clears the header highlight, using the sheet's current active row
        ' and column.
        If HilightResetFlg Then
            DehilightHeader()
        End If
    End Sub

    Public Sub CustomSetBackColor(ByVal Cell As FarPoint.Win.Spread.Cell)

        ' Locked cells are never painted. Checkbox cells are painted only when ChangeBackColor is
        ' set, and text and number cells only when not ReadOnly. Every other type, combo boxes
        ' included, is painted unconditionally.
        If Not Cell.Locked Then
            If TypeOf Cell.CellType Is CustomCheckBoxCellType Then
                If CType(Cell.CellType, CustomCheckBoxCellType).ChangeBackColor Then
                    Cell.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
                End If
            ElseIf TypeOf Cell.CellType Is CustomTextCellType Then
                If Not CType(Cell.CellType, CustomTextCellType).ReadOnly Then
                    Cell.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
                End If
            ElseIf TypeOf Cell.CellType Is CustomNumberCellType Then
                If Not CType(Cell.CellType, CustomNumberCellType).ReadOnly Then
                    Cell.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
                End If
            Else
                Cell.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 背景色をすべてセルごとに保存します。
    ''' </summary>
    ''' <remarks>データロード時に実行してください</remarks>
    Public Sub CustomSaveBackColorAll()
        ' Unlike the full reset, this includes frozen rows and columns, so their colours are
        ' stored even though that reset never restores them.
        For intRowIx As Integer = 0 To ActiveSheet.RowCount - 1
            For intColIx As Integer = 0 To ActiveSheet.ColumnCount - 1
                CustomSaveBackColorCell(ActiveSheet.Cells(intRowIx, intColIx))
            Next
        Next
    End Sub

    ''' <summary>
    ''' 背景色を行ごとに保存します。
    ''' </summary>
    Public Sub CustomSaveBackColorRow(ByVal intRow As Integer)
        ' Saves the colour of every column in the given row, frozen ones included.
        For intColIx As Integer = 0 To ActiveSheet.ColumnCount - 1
            CustomSaveBackColorCell(ActiveSheet.Cells(intRow, intColIx))
        Next
    End Sub

    ''' <summary>
    ''' 背景色を列ごとに保存します。
    ''' </summary>
    Public Sub CustomSaveBackColorColumn(ByVal intCol As Integer)
        ' Saves the colour of every row in the given column, frozen ones included.
        For intRowIx As Integer = 0 To ActiveSheet.RowCount - 1
            CustomSaveBackColorCell(ActiveSheet.Cells(intRowIx, intCol))
        Next
    End Sub

    ''' <summary>
    ''' 背景色をセルごとに保存します。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CustomSaveBackColorCell(ByVal Cell As FarPoint.Win.Spread.Cell)

        ' The colour is stored on the cell type object, not on the cell. Cells that share one cell
        ' type instance therefore share one saved colour, and the last save wins. Cells of other
        ' types are left untouched.
        If TypeOf Cell.CellType Is CustomTextCellType Then
            CType(Cell.CellType, CustomTextCellType).DefaultBackColor = Cell.BackColor
        ElseIf TypeOf Cell.CellType Is CustomNumberCellType Then
            CType(Cell.CellType, CustomNumberCellType).DefaultBackColor = Cell.BackColor
        ElseIf TypeOf Cell.CellType Is CustomComboBoxCellType Then
            CType(Cell.CellType, CustomComboBoxCellType).DefaultBackColor = Cell.BackColor
        ElseIf TypeOf Cell.CellType Is CustomCheckBoxCellType Then
            CType(Cell.CellType, CustomCheckBoxCellType).DefaultBackColor = Cell.BackColor
        ElseIf TypeOf Cell.CellType Is CustomVerticalCellType Then
            CType(Cell.CellType, CustomVerticalCellType).DefaultBackColor = Cell.BackColor
        End If

    End Sub
    ''' <summary>
    ''' Stores the given colour instead of the cell's current one, so the next reset paints this
    ''' colour even if the cell shows something else now.
    ''' </summary>
    Public Sub CustomSaveBackColorCell(ByVal Cell As FarPoint.Win.Spread.Cell, ByVal Color As System.Drawing.Color)

        If TypeOf Cell.CellType Is CustomTextCellType Then
            CType(Cell.CellType, CustomTextCellType).DefaultBackColor = Color
        ElseIf TypeOf Cell.CellType Is CustomNumberCellType Then
            CType(Cell.CellType, CustomNumberCellType).DefaultBackColor = Color
        ElseIf TypeOf Cell.CellType Is CustomComboBoxCellType Then
            CType(Cell.CellType, CustomComboBoxCellType).DefaultBackColor = Color
        ElseIf TypeOf Cell.CellType Is CustomCheckBoxCellType Then
            CType(Cell.CellType, CustomCheckBoxCellType).DefaultBackColor = Color
        ElseIf TypeOf Cell.CellType Is CustomVerticalCellType Then
            CType(Cell.CellType, CustomVerticalCellType).DefaultBackColor = Color
        End If

    End Sub

    ''' <summary>
    ''' カーソルの移動を行います。
    ''' </summary>
    ''' <remarks>(カスタムプロパティ）MoveCellActionを使って下や右に移動します。</remarks>
    Public Sub CustomSetNextCell()

        ' The Catch only rethrows, so errors from the move action reach the caller unchanged. The
        ' same pattern appears in each cursor method below.
        Try
            ' Uses the control's stored end-of-row and end-of-column behaviour.
            CustomSetNextCell(Me._LastExecActionH, Me._LastExecActionV)

        Catch ex As Exception
            Throw
        End Try

    End Sub
    Public Sub CustomSetNextCell(ByVal prmLastExecActionH As 最終セルアクション, ByVal prmLastExecActionV As 最終セルアクション)

        Try

            ' The action gets this control plus its current direction and word-wrap column range.
            ' The movement itself happens in PerformAction on the root workbook.
            Dim objAction As New CustomActionNext(Me)

            objAction.LastExecActionH = prmLastExecActionH
            objAction.LastExecActionV = prmLastExecActionV

            objAction.MoveCellAction = Me._MoveCellAction
            objAction.TangenWordWrap = Me._TangenWordWrap
            objAction.TangenWordWrapStaColumn = Me._TangenWordWrapStaColumn
            objAction.TangenWordWrapEndColumn = Me._TangenWordWrapEndColumn

            objAction.PerformAction(GetRootWorkbook)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' カーソルの移動を行います。
    ''' </summary>
    ''' <remarks>(カスタムプロパティ）MoveCellActionを使って上や左に移動します。</remarks>
    Public Sub CustomSetBackCell()

        Try
            ' Mirrors CustomSetNextCell, using the control's stored start-of-row and
            ' start-of-column behaviour and the back-moving action.
            CustomSetBackCell(Me._FirstExecActionH, Me._FirstExecActionV)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Public Sub CustomSetBackCell(ByVal prmFirstExecActionH As 先頭セルアクション, ByVal prmFirstExecActionV As 先頭セルアクション)

        Try

            ' The back action takes the same direction and wrap settings as the forward one; only
            ' the edge behaviour type differs.
            Dim objAction As New CustomActionBack(Me)

            objAction.FirstExecActionH = prmFirstExecActionH
            objAction.FirstExecActionV = prmFirstExecActionV

            objAction.MoveCellAction = Me._MoveCellAction
            objAction.TangenWordWrap = Me._TangenWordWrap
            objAction.TangenWordWrapStaColumn = Me._TangenWordWrapStaColumn
            objAction.TangenWordWrapEndColumn = Me._TangenWordWrapEndColumn

            objAction.PerformAction(GetRootWorkbook)

        Catch ex As Exception
            Throw
        End Try

    End Sub


    Public Sub CustomSetNextRow()

        Try

            ' Moves by row whatever MoveCellAction is set to, because the overload below overrides
            ' the direction.
            CustomSetNextRow(Me._LastExecActionH, Me._LastExecActionV)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Public Sub CustomSetNextRow(ByVal prmLastExecActionH As 最終セルアクション, ByVal prmLastExecActionV As 最終セルアクション)

        Try

            Dim objAction As New CustomActionNext(Me)

            objAction.LastExecActionH = prmLastExecActionH
            objAction.LastExecActionV = prmLastExecActionV

            ' Direction is fixed and wrapping is turned off, so the control's own MoveCellAction
            ' and wrap columns play no part in row moves.
            objAction.MoveCellAction = カーソル方向.下
            objAction.TangenWordWrap = False
            objAction.TangenWordWrapStaColumn = Nothing
            objAction.TangenWordWrapEndColumn = Nothing

            objAction.PerformAction(GetRootWorkbook)

        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' カーソルの移動を行います。
    ''' </summary>
    ''' <remarks>(カスタムプロパティ）MoveCellActionを使って上や左に移動します。</remarks>
    Public Sub CustomSetBackRow()

        Try

            ' Uses the control's stored start-edge behaviour for a row-wise backward move.
            CustomSetBackRow(Me._FirstExecActionH, Me._FirstExecActionV)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Public Sub CustomSetBackRow(ByVal prmFirstExecActionH As 先頭セルアクション, ByVal prmFirstExecActionV As 先頭セルアクション)

        Try

            Dim objAction As New CustomActionBack(Me)

            objAction.FirstExecActionH = prmFirstExecActionH
            objAction.FirstExecActionV = prmFirstExecActionV

            ' Uses the same fixed direction value and disabled wrapping as CustomSetNextRow; the
            ' back action interprets it.
            objAction.MoveCellAction = カーソル方向.下
            objAction.TangenWordWrap = False
            objAction.TangenWordWrapStaColumn = Nothing
            objAction.TangenWordWrapEndColumn = Nothing

            objAction.PerformAction(GetRootWorkbook)


        Catch ex As Exception
            Throw
        End Try

    End Sub

    Public Function GetCurrentValue() As Object
        ' Reads the stored Value of the active cell.
        Return ActiveSheet.ActiveCell.Value
    End Function

    ''' <summary>
    ''' Checks the active cell's text against its cell type's rules. On failure it shows a message
    ''' on the owning form, refocuses the grid and returns False. Cell types other than the two
    ''' below always pass.
    ''' </summary>
    Public Function CheckValue() As Boolean

        _CheckFlag = False

        'アクティブセルのセルタイプが拡張した「得点システム」だった場合
        If TypeOf ActiveSheet.ActiveCell.CellType Is CustomTokutenCellType Then
            Dim objCell As CustomTokutenCellType = CType(ActiveSheet.ActiveCell.CellType, CustomTokutenCellType)
            ' The text as displayed is checked, not Value.
            Dim strValue As String = ActiveSheet.ActiveCell.Text

            '空文字はOK
            If String.IsNullOrEmpty(strValue) Then
                Return True
            End If

            '欠文字はOK
            If strValue = "欠" Then
                Return True
            End If

            '正規表現にて、数値のみ許可
            If Not Regex.IsMatch(strValue, "^[0-9]+$") Then

                ' Accepts only strings of ASCII digits. Example: "85" passes on to the range
                ' check, while "8.5", "-3" or "８５" fail here with the input error.
                clsMsg.ShowMessage(Me.FindForm, clsMsg.メッセージID.入力エラー)

                Me.Focus()

                Return False

            End If

            'その数が「0」未満ならエラー
            If CInt(strValue) < 0 Then

                ' A digit string beyond Integer range makes CInt throw, and that exception leaves
                ' this function uncaught.
                clsMsg.ShowMessage(Me.FindForm, clsMsg.メッセージID.入力エラー)

                Me.Focus()

                Return False

            End If

            '入力された数が配点を超えてたらエラー
            If CInt(strValue) > objCell.Haiten Then

                'メッセージタイプが配点だった場合
                If objCell.MessageType = CustomTokutenCellType.得点メッセージタイプ.配点 Then
                    ' The message depends on MessageType: either a fixed "配点" word or the actual
                    ' Haiten value, converted with CInt first.
                    clsMsg.ShowMessage(Me.FindForm, clsMsg.メッセージID.配点エラー, "配点")
                Else
                    clsMsg.ShowMessage(Me.FindForm, clsMsg.メッセージID.配点エラー3, CInt(objCell.Haiten).ToString)
                End If

                Me.Focus()

                Return False

            End If

        ElseIf TypeOf ActiveSheet.ActiveCell.CellType Is CustomHyoteiCellType Then
            '拡張した「評定セル」だった場合
            Dim objCell As CustomHyoteiCellType = CType(ActiveSheet.ActiveCell.CellType, CustomHyoteiCellType)
            ' Evaluation cells only get the format check; no upper bound applies.
            Dim strValue As String = ActiveSheet.ActiveCell.Text

            '空文字はOK
            If String.IsNullOrEmpty(strValue) Then
                Return True
            End If

            '欠文字はOK
            If strValue = "欠" Then
                Return True
            End If

            '正規表現にて、数値のみ許可
            If Not Regex.IsMatch(strValue, "^[0-9]+$") Then

                clsMsg.ShowMessage(Me.FindForm, clsMsg.メッセージID.入力エラー)

                Me.Focus()

                Return False

            End If

        End If


        Return True

    End Function

    ''' <summary>
    ''' Applies the same rules as CheckValue but silently, with no message and no focus change.
    ''' Callers must report any failure themselves.
    ''' </summary>
    Public Function CheckValueEx() As Boolean


        _CheckFlag = False

        'アクティブセルのセルタイプが拡張した「得点システム」だった場合
        If TypeOf ActiveSheet.ActiveCell.CellType Is CustomTokutenCellType Then
            Dim objCell As CustomTokutenCellType = CType(ActiveSheet.ActiveCell.CellType, CustomTokutenCellType)
            Dim strValue As String = ActiveSheet.ActiveCell.Text

            '空文字はOK
            If String.IsNullOrEmpty(strValue) Then
                Return True
            End If

            '欠文字はOK
            If strValue = "欠" Then
                Return True
            End If

            '正規表現にて、数値のみ許可
            If Not Regex.IsMatch(strValue, "^[0-9]+$") Then

                ' Same digits-only rule as CheckValue; "欠" and the empty string were already
                ' accepted above.
                Return False

            End If

            'その数が「0」未満ならエラー
            If CInt(strValue) < 0 Then
                Return False

            End If

            '入力された数が配点を超えてたらエラー
            If CInt(strValue) > objCell.Haiten Then

                ' Same Haiten upper bound as CheckValue, with no message shown.
                Return False

            End If

        ElseIf TypeOf ActiveSheet.ActiveCell.CellType Is CustomHyoteiCellType Then
            '拡張した「評定セル」だった場合
            Dim objCell As CustomHyoteiCellType = CType(ActiveSheet.ActiveCell.CellType, CustomHyoteiCellType)
            Dim strValue As String = ActiveSheet.ActiveCell.Text

            '空文字はOK
            If String.IsNullOrEmpty(strValue) Then
                Return True
            End If

            '欠文字はOK
            If strValue = "欠" Then
                Return True
            End If

            '正規表現にて、数値のみ許可
            If Not Regex.IsMatch(strValue, "^[0-9]+$") Then

                Return False


            End If

        End If

        _CheckFlag = False

        Return True


    End Function
#End Region

#Region "ハイライト色"
    ''' <summary>
    ''' 行/列ヘッダーのハイライト処理を行います
    ''' </summary>
    ''' <remarks>行／列ハイライト非対応の場合は、何も処理をしません</remarks>
    Public Sub HilightHeader()
        ' With no active cell there is nothing to highlight.
        If ActiveSheet.ActiveCell Is Nothing Then Exit Sub  'Ver170→172
        HilightHeader(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex)
    End Sub

    ''' <summary>
    ''' 行/列ヘッダーのハイライト処理を行います
    ''' </summary>
    ''' <param name="intNewRow">新しい行位置</param>
    ''' <param name="intNewCol">新しい列位置</param>
    ''' <remarks>行／列ハイライト非対応の場合は、何も処理をしません</remarks>
    Private Sub HilightHeader(ByVal intNewRow As Integer, ByVal intNewCol As Integer)
        ' Rows from HilightStaRow up to _HilightRows - 1 are painted in the active column, so
        ' _HilightRows acts as an exclusive end index. Example: HilightStaRow=1 and _HilightRows=3
        ' paint rows 1 and 2. A zero value disables that axis.
        Dim rngCellRange As FarPoint.Win.Spread.Model.CellRange

        If _HilightRows <> 0 Then
            For intRowIx As Integer = HilightStaRow To _HilightRows - 1
                ' If the target cell sits inside a span, the span's anchor column is painted,
                ' since a span shows its anchor's style. Example: a span over columns 3 to 5, with
                ' active column 4, paints column 3.
                rngCellRange = ActiveSheet.GetSpanCell(intRowIx, intNewCol)
                Dim intNewColIx As Integer = intNewCol
                If (Not rngCellRange Is Nothing) Then
                    If rngCellRange.Column <> intNewColIx Then
                        intNewColIx = rngCellRange.Column
                    End If
                End If
                ' The highlight colour is not saved. The cell's stored DefaultBackColor is what
                ' DehilightHeader restores later.
                ActiveSheet.Cells(intRowIx, intNewColIx).BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
            Next
        End If

        If _HilightColumns <> 0 Then
            ' Columns from _HilightStaColumn up to _HilightColumns - 1 are painted in the active
            ' row, redirected to the span anchor row when the cell is spanned.
            For intColIx As Integer = _HilightStaColumn To _HilightColumns - 1
                Dim rngCell As FarPoint.Win.Spread.Model.CellRange = ActiveSheet.GetSpanCell(intNewRow, intColIx)
                Dim intNewRowIx As Integer = intNewRow
                If Not rngCell Is Nothing Then
                    If rngCell.Row <> intNewRowIx Then
                        intNewRowIx = rngCell.Row
                    End If
                End If
                ActiveSheet.Cells(intNewRowIx, intColIx).BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
            Next
        End If
    End Sub

    ''' <summary>
    ''' 行/列ヘッダーのハイライト解除処理を行います
    ''' </summary>
    ''' <remarks>行／列ハイライト非対応の場合は、何も処理をしません</remarks>
    Public Sub DehilightHeader()
        ' Finds the cells to restore from the current active row and column. If the active cell
        ' has already moved, different cells are reset and the old highlight stays.
        Dim rngCellRange As FarPoint.Win.Spread.Model.CellRange

        If _HilightRows <> 0 Then
            For intRowIx As Integer = HilightStaRow() To _HilightRows - 1
                rngCellRange = ActiveSheet.GetSpanCell(intRowIx, ActiveSheet.ActiveColumnIndex)
                Dim intNewColIx As Integer = ActiveSheet.ActiveColumnIndex
                If Not rngCellRange Is Nothing Then
                    If rngCellRange.Column <> intNewColIx Then
                        intNewColIx = rngCellRange.Column
                    End If
                End If
                ' Restores through the one-argument reset, which never clears highlighting, so
                ' this does not loop.
                CustomResetBackColor(ActiveSheet.Cells(intRowIx, intNewColIx))
            Next
        End If

        If _HilightColumns <> 0 Then
            For intColIx As Integer = _HilightStaColumn To _HilightColumns - 1
                Dim rngCell As FarPoint.Win.Spread.Model.CellRange = ActiveSheet.GetSpanCell(ActiveSheet.ActiveRowIndex, intColIx)
                Dim intNewRowIx As Integer = ActiveSheet.ActiveRowIndex()
                If Not rngCell Is Nothing Then
                    If rngCell.Row <> intNewRowIx Then
                        intNewRowIx = rngCell.Row
                    End If
                End If
                ' Uses the same span-anchor redirection as highlighting, so the restored cell is
                ' the one that was painted.
                CustomResetBackColor(ActiveSheet.Cells(intNewRowIx, intColIx))
            Next
        End If
    End Sub
#End Region

#Region "Spread継承"
    ''' <summary>
    ''' クリックイベントの処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CustomEditingControlClick As CustomEditingControlClickEventHandler

    ''' <summary>
    ''' While the custom context menu is showing, clicks are ignored. A right click only records the
    ''' active position in _RightRow and _RightCol. Other buttons act on evaluation cells, and any
    ''' other cell type raises CustomEditingControlClick.
    ''' </summary>
    Private Sub EditingControlClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        '標準のコンテキストメニューを表示しようとした場合は、何もしない
        If Not CustomMenu Is Nothing Then
            If CustomMenu.Visible Then
                Exit Sub
            End If
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            _RightRow = ActiveSheet.ActiveRowIndex
            _RightCol = ActiveSheet.ActiveColumnIndex
        Else

            Try
                If TypeOf ActiveSheet.ActiveCell.CellType Is CustomHyokaCellType Then
                    Dim objCell As CustomHyokaCellType = CType(ActiveSheet.ActiveCell.CellType, CustomHyokaCellType)

                    '単一クリックで変更しない場合
                    If objCell.DynamicChange = False Then
                        ' Without DynamicChange, the first click on a new cell only records its
                        ' position and stops. _ClickRow and _ClickCol are not reset afterwards, so
                        ' every later click on that same cell goes on to change it.
                        If _ClickRow <> ActiveSheet.ActiveRowIndex OrElse _
                            _ClickCol <> ActiveSheet.ActiveColumnIndex Then
                            '1回目のクリック
                            _ClickRow = ActiveSheet.ActiveRowIndex
                            _ClickCol = ActiveSheet.ActiveColumnIndex
                            Exit Sub
                        End If
                    End If

                    '単一クリックで変更する場合
                    If objCell.ClickChange = True Then

                        Dim strTargetValue As String
                        Dim strValue As String
                        strValue = ActiveSheet.ActiveCell.Text

                        ' Values cycle A → B → C → empty → A. Any other text, including empty,
                        ' becomes A.
                        If strValue = "A" Then
                            strTargetValue = "B"
                        ElseIf strValue = "B" Then
                            strTargetValue = "C"
                        ElseIf strValue = "C" Then
                            strTargetValue = String.Empty
                        Else
                            strTargetValue = "A"
                        End If
                        ' Goes through SetValue, so the change is written to the undo history
                        ' before the cell is updated.
                        SetValue(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex, strTargetValue)

                    End If

                    ' Validation runs and edit mode starts after any click that got this far,
                    ' whether or not the value changed.
                    Me.DoValidatingEvent()

                    Me.EditMode = True

                Else

                    RaiseEvent CustomEditingControlClick(sender, e)

                End If

            Catch ex As Exception

                Throw

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Scans rightward from intCheckCol for the first non-frozen column that has a non-frozen row
    ''' whose cell is unlocked, a tab stop, and in a visible row and column. It wraps to the first
    ''' non-frozen column and gives -1 after a full circle.
    ''' </summary>
    Public Overridable Function GetEditableLeftCol(ByVal intCheckCol As Integer) As Integer
        Dim intColIx As Integer = intCheckCol
        Do While True
            For intRow As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
                If intColIx <= ActiveSheet.ColumnCount - 1 Then
                    If intColIx < ActiveSheet.FrozenColumnCount Then
                        Continue For
                    End If
                    ' One qualifying row is enough to accept the whole column.
                    If (Not (ActiveSheet.Cells(intRow, intColIx).Locked)) AndAlso (ActiveSheet.Cells(intRow, intColIx).TabStop) Then
                        If ActiveSheet.Rows(intRow).Visible AndAlso ActiveSheet.Columns(intColIx).Visible Then
                            Return intColIx
                        End If
                    End If
                End If
            Next

            intColIx += 1
            ' Example: 10 columns with 2 frozen and a start at 7 checks 7, 8, 9, then 2 to 6, and
            ' returns -1 on reaching 7 again.
            If (intColIx = intCheckCol) Then
                Return -1
            End If

            If intColIx > ActiveSheet.ColumnCount - 1 Then
                intColIx = ActiveSheet.FrozenColumnCount
                ' A start inside the frozen area can never be reached again by wrapping, so it
                ' stops after one pass through the non-frozen columns.
                If intColIx = intCheckCol OrElse intCheckCol < ActiveSheet.FrozenColumnCount Then
                    Return -1
                End If
            End If
        Loop

        Return -1
    End Function

    Private Sub EditingTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Clearing the editor text triggers validation at once, without waiting for the edit to
        ' end.
        If String.IsNullOrEmpty(EditingControl.Text) Then
            Me.DoValidatingEvent()
        End If

    End Sub

    Public Sub SetValue(ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal prmValue As Object)

        Try

            Dim frmTemp As System.Windows.Forms.Form = Me.FindForm
            ' The manager is read by name from the form's UndoRedoManager property through
            ' reflection. No form, a missing property or a wrong type all end in the empty Catch,
            ' and the value is still written.
            Dim objUndoRedoManager As ComUndoRedo.UndoRedoManager = CType(frmTemp.GetType.InvokeMember("UndoRedoManager", System.Reflection.BindingFlags.GetProperty, Nothing, frmTemp, Nothing), ComUndoRedo.UndoRedoManager)

            If Not objUndoRedoManager Is Nothing Then
                ' Records the old Value and the new value before the cell changes.
                objUndoRedoManager.SetAfterEx(Me, ActiveSheet.Cells(prmRow, prmCol).Value, prmValue, prmRow, prmCol, False)
            End If
        Catch ex As Exception
            '問題は無し
        End Try
        ' _CellValue always takes the new value, whether or not undo recording succeeded.
        Me._CellValue = prmValue

        ActiveSheet.Cells(prmRow, prmCol).Value = prmValue

    End Sub

    Public Function SetValueEx(ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal prmValue As Object) As Boolean

        SetValueEx = True

        Dim strBefText As String = ActiveSheet.Cells(prmRow, prmCol).Text

        ' The new value is written first and stays written even if validation below fails.
        ActiveSheet.Cells(prmRow, prmCol).Value = prmValue

        Try
            Dim frmTemp As System.Windows.Forms.Form = Me.FindForm
            Dim objUndoRedoManager As ComUndoRedo.UndoRedoManager = CType(frmTemp.GetType.InvokeMember("UndoRedoManager", System.Reflection.BindingFlags.GetProperty, Nothing, frmTemp, Nothing), ComUndoRedo.UndoRedoManager)

            If Not objUndoRedoManager Is Nothing Then

                ' Validation runs only when a manager is found. Otherwise, or after any exception
                ' before this point, the function returns True without checking. CheckValue may
                ' show a message here.
                SetValueEx = CheckValue() '入力チェック
                If SetValueEx Then
                    ' A True result from DoValidatingEvent is treated as a failed value.
                    If DoValidatingEvent() Then
                        SetValueEx = False
                    End If
                End If


                ' Records the old displayed text rather than the old Value, with the last flag set
                ' when validation failed.
                objUndoRedoManager.SetAfterEx(Me, strBefText, prmValue, prmRow, prmCol, Not SetValueEx)
            End If
        Catch ex As Exception
            '問題は無し
        End Try

        Me._CellValue = prmValue

        Return SetValueEx

    End Function

    Public Sub ClearUndoRedo(ByVal prmRow As Integer, ByVal prmCol As Integer)
        Try
            Dim frmTemp As System.Windows.Forms.Form = Me.FindForm
            ' Found by the same reflection lookup as SetValue; any failure is silently ignored.
            Dim objUndoRedoManager As ComUndoRedo.UndoRedoManager = CType(frmTemp.GetType.InvokeMember("UndoRedoManager", System.Reflection.BindingFlags.GetProperty, Nothing, frmTemp, Nothing), ComUndoRedo.UndoRedoManager)

            If Not objUndoRedoManager Is Nothing Then

                ' Clears the undo manager's history for the given cell.
                objUndoRedoManager.CellClear(prmRow, prmCol)
            End If
        Catch ex As Exception
            '問題は無し
        End Try
    End Sub

    Public Event CustomUndoRedo As CustomUndoRedoEventHandler
#End Region

End Class
