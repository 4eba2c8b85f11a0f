' Extends the FpSpread grid with keyboard and double-click handling for custom score-style cell
' types, and passes the results on through its own Custom* events. The key-down handler checks the
' active cell's type in order. Point, grade and rating cells have keys written straight into the
' cell, followed by DoValidatingEvent and sometimes CustomSetNextCell. Multiline text cells get
' Enter-to-move handling, switched by the overridable ControlEnterKey. The key-press handler
' enforces a byte-length limit on text cells, and the double-click handler toggles the 欠席 marker
' or raises set/unset events through the overridable On* methods.
Imports FarPoint.Win.Spread

Imports ComShare


Partial Public Class ComSpread
    Inherits FpSpread

    ''' <summary>
    ''' Written into a CustomTokutenCellType cell on double-click, and compared against the cell's
    ''' Text to decide whether the next double-click clears it instead.
    ''' </summary>
    Public Const 欠席 As String = "欠"

    Private _TangenWordWrapStaColumn As List(Of Integer)
    Private _TangenWordWrapEndColumn As List(Of Integer)
    Private _SubjectWordWrapStaRow As List(Of Integer)
    Private _SubjectWordWrapEndRow As List(Of Integer)
    Private _PairSpread As ComSpread
    Private _PasteNextSpread As ComSpread
    Private _EditCell As FarPoint.Win.Spread.Cell
    Private _DefaultF2Action As Object
    Private _CellValue As Object
    Private _BeforeCellValue As Object

    ''' <summary>
    ''' Forwards each window message to the FpSpread base unchanged.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)

    End Sub


#Region "公開イベント"
    Public Event CustomCellCheckedChanged As CustomCellCheckedChangedEventHandler

    ''' <summary>
    ''' Re-raises the notification as CustomCellCheckedChanged with the original sender and
    ''' arguments; an exception from a subscriber propagates to whoever raised the original
    ''' notification.
    ''' </summary>
    Private Sub CellCheckedChanged(sender As Object, e As EventArgs)
        Try
            RaiseEvent CustomCellCheckedChanged(sender, e)
        Catch ex As Exception
            Throw

        End Try

    End Sub

    Public Event CustomCellSelectedIndexChanged As CustomCellSelectedIndexChangedEventHandler
    ''' <summary>
    ''' Re-raises the notification as CustomCellSelectedIndexChanged with the original sender and
    ''' arguments unchanged.
    ''' </summary>
    Private Sub CellSelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            RaiseEvent CustomCellSelectedIndexChanged(sender, e)
        Catch ex As Exception
            Throw

        End Try

    End Sub

    Public Event CostomContextMenuClicked As CostomContextMenuClickedEventHandler
    Public Event CostomContextMenuLastWeek As CostomContextMenuLastWeekEventHandler


    ''' <summary>
    ''' セル編集時キー押下時に発生します
    ''' </summary>
    Public Event CustomEditingControlKeyDown As CustomEditingControlKeyDownEventHandler
    ''' <summary>
    ''' Checks in priority order: point cells, then grade and rating cells, then multiline text
    ''' cells. Only keys that none of these consume reach CustomEditingControlKeyDown subscribers.
    ''' SuppressKeyPress stops the character being typed into the editor after the value has already
    ''' been written directly to the cell.
    ''' </summary>
    Private Sub EditingControlKeyDown(sender As Object, e As KeyEventArgs)
        Try

            Dim blnCancel As Boolean
            blnCancel = False
            If TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomTokutenCellType Then
                Dim tokutenType As CustomTokutenCellType
                tokutenType = CType(Me.ActiveSheet.ActiveCell.CellType, CustomTokutenCellType)
                If e.KeyCode = Keys.Space Then
                    ' A Haiten of -1 means Space is not taken here; it falls through to the later
                    ' checks and the public event.
                    If Not tokutenType.Haiten = -1 Then

                        Me.ActiveSheet.ActiveCell.Value = tokutenType.Haiten
                        ' The arguments capture the row and column before CustomSetNextCell moves
                        ' the active cell, so CustomMantenSet reports the cell that received
                        ' Haiten, not the next one.
                        Dim ea As New CustomCellEventArgs(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex)
                        Me.CustomSetNextCell(_EnterKeyAction, Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex, False, True)

                        OnMantenSet(ea)

                        e.SuppressKeyPress = True
                        e.Handled = True

                        Exit Sub

                    End If
                ElseIf e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.Delete Then
                    ' Back and Delete return without raising CustomEditingControlKeyDown and
                    ' without Handled, leaving the editor's own handling.
                    Exit Sub

                End If

            End If
            If TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomHyokaCellType OrElse _
                    TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomHyoteiCellType Then

                ' Delete, Return and arrow keys, and below any Ctrl combination, return before
                ' e.Handled is set, so the grid's normal edit and navigation handling still
                ' applies.
                If e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Return OrElse _
                        e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down OrElse _
                        e.KeyCode = Keys.Right OrElse e.KeyCode = Keys.Left Then
                    Exit Sub

                End If
                If e.Control Then Exit Sub

                If TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomHyokaCellType Then
                    Dim hyokaType As CustomHyokaCellType
                    hyokaType = CType(Me.ActiveSheet.ActiveCell.CellType, CustomHyokaCellType)
                    ' A, 3 or NumPad3 give "A", B/2 give "B" and C/1 give "C", so digits run in
                    ' the opposite order to letters. Space writes "A" or clears the cell depending
                    ' on SpaceKeyIsHyokaA.
                    If e.KeyCode = Keys.C OrElse e.KeyCode = Keys.D1 OrElse e.KeyCode = Keys.NumPad1 OrElse _
                            e.KeyCode = Keys.B OrElse e.KeyCode = Keys.D2 OrElse e.KeyCode = Keys.NumPad2 OrElse _
                            e.KeyCode = Keys.A OrElse e.KeyCode = Keys.D3 OrElse e.KeyCode = Keys.NumPad3 OrElse _
                            e.KeyCode = Keys.Space Then
                        Select Case e.KeyCode
                            Case Keys.A, Keys.D3, Keys.NumPad3
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "A"

                            Case Keys.B, Keys.D2, Keys.NumPad2
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "B"

                            Case Keys.C, Keys.D1, Keys.NumPad1
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "C"

                            Case Keys.Space
                                If hyokaType.SpaceKeyIsHyokaA Then
                                    Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "A"
                                Else
                                    Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = ""

                                End If

                        End Select
                        ' Validation runs here because the value was set directly and the editor
                        ' never receives the typed character.
                        Me.DoValidatingEvent()

                        ' Space always advances; the other grade keys advance only when the cell
                        ' type's NextCell is set.
                        If e.KeyCode = Keys.Space OrElse hyokaType.NextCell Then
                            Me.CustomSetNextCell(_EnterKeyAction, Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex, False, True)
                        End If
                        e.SuppressKeyPress = True

                    ElseIf e.KeyCode = Keys.Back Then
                        ' Backspace clears the grade but is not suppressed.
                        Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = ""
                        Me.DoValidatingEvent()

                    End If
                Else
                    ' Codes 48 to 57 are D0 to D9 and 96 to 105 are NumPad0 to NumPad9; AndAlso
                    ' binds tighter than OrElse, so these are two ranges. For example, NumPad7 is
                    ' 103, which matches the second range and writes "7".
                    If CType(e.KeyCode, Integer) >= 48 AndAlso CType(e.KeyCode, Integer) <= 57 OrElse _
                            CType(e.KeyCode, Integer) >= 96 AndAlso CType(e.KeyCode, Integer) <= 105 Then

                        Select Case CType(e.KeyCode, Integer)
                            Case Keys.D0, Keys.NumPad0
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "0"

                            Case Keys.D1, Keys.NumPad1
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "1"

                            Case Keys.D2, Keys.NumPad2
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "2"

                            Case Keys.D3, Keys.NumPad3
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "3"

                            Case Keys.D4, Keys.NumPad4
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "4"

                            Case Keys.D5, Keys.NumPad5
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "5"

                            Case Keys.D6, Keys.NumPad6
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "6"

                            Case Keys.D7, Keys.NumPad7
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "7"

                            Case Keys.D8, Keys.NumPad8
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "8"

                            Case Keys.D9, Keys.NumPad9
                                Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "9"

                        End Select
                        Me.DoValidatingEvent()
                        ' Digits write the value and stay on the cell, unlike Space below, which
                        ' also advances.
                        e.SuppressKeyPress = True

                    ElseIf e.KeyCode = Keys.Space Then
                        ' Space on a rating cell writes "3", validates and moves to the next cell.
                        Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value = "3"
                        Me.DoValidatingEvent()
                        Me.CustomSetNextCell(_EnterKeyAction, Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex, False, True)
                        e.SuppressKeyPress = True

                    End If

                End If
                ' Every key that gets this far on a grade or rating cell is marked handled, and
                ' none reach CustomEditingControlKeyDown subscribers.
                e.Handled = True
                Exit Sub

            End If
            If TypeOf Me.ActiveSheet.ActiveCell.CellType Is FarPoint.Win.Spread.CellType.TextCellType Then
                Dim tct As FarPoint.Win.Spread.CellType.TextCellType
                tct = CType(Me.ActiveSheet.ActiveCell.CellType, FarPoint.Win.Spread.CellType.TextCellType)
                ' When ControlEnterKey returns True, plain Enter with no Ctrl or Shift leaves a
                ' multiline cell and moves on. Ctrl+Enter and Shift+Enter still go to the editor.
                If tct.Multiline AndAlso _
                        Me.ControlEnterKey() Then
                    If e.KeyCode = Keys.Enter AndAlso Not e.Control AndAlso Not e.Shift Then
                        ' With 移動方向.なし configured, Enter is not intercepted and goes on to
                        ' subscribers.
                        If Not _EnterKeyAction = 移動方向.なし Then
                            Dim blnValiError As Boolean
                            ' DoValidatingEvent returns True on a validation error. The key is
                            ' then swallowed and edit mode is left on, so the user stays on the
                            ' cell.
                            blnValiError = Me.DoValidatingEvent()
                            If blnValiError = True Then

                                'エラー
                                e.SuppressKeyPress = True
                                Exit Sub

                            End If
                            ' Editing ends before the move so the text stays with this cell rather
                            ' than the next one.
                            Me.EditMode = False
                            Me.CustomSetNextCell(_EnterKeyAction, Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex, False, True)
                            e.SuppressKeyPress = True
                            Exit Sub

                        End If
                    End If
                End If
            End If
            RaiseEvent CustomEditingControlKeyDown(sender, e)

        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Switch for the multiline Enter handling. The base returns True, so plain Enter moves out of
    ''' multiline cells unless a subclass returns False.
    ''' </summary>
    Protected Overridable Function ControlEnterKey() As Boolean
        Return True

    End Function

    Public Event CustomEditingControlKeyPress As CustomEditingControlKeyPressEventHandler
    ''' <summary>
    ''' Swallows every character on grade cells, whose values are set in the key-down handler, but
    ''' still raises the public event afterwards. For text cells with LengtnAsByte it rejects
    ''' characters that would push the clsUtil.LenB length past MaxLength.
    ''' </summary>
    Private Sub EditingControlKeyPress(sender As Object, e As KeyPressEventArgs)
        If TypeOf (Me.ActiveSheet.ActiveCell.CellType) Is CustomHyokaCellType Then
            e.Handled = True

        End If
        If TypeOf (Me.ActiveSheet.ActiveCell.CellType) Is CustomTextCellType Then
            Dim textType As CustomTextCellType
            textType = CType(Me.ActiveSheet.ActiveCell.CellType, CustomTextCellType)
            If textType.LengtnAsByte Then
                Dim editor As FarPoint.Win.Spread.CellType.GeneralEditor
                editor = CType(Me.EditingControl, FarPoint.Win.Spread.CellType.GeneralEditor)
                Dim content_length As Integer = 0

                ' Selected text is about to be replaced by the typed character, so its LenB length
                ' is subtracted from the total.
                If Not editor.SelectionLength = 0 Then
                    content_length = clsUtil.LenB(editor.Text.Substring(editor.SelectionStart, editor.SelectionLength))
                End If

                ' Backspace always passes, since it never lengthens the text.
                If Not e.KeyChar = Chr(Keys.Back) Then
                    ' Example: with MaxLength 10, text measuring 9, no selection and a character
                    ' measuring 2, 9 + 2 - 0 = 11 > 10, so the key is rejected and subscribers are
                    ' not told.
                    If clsUtil.LenB(editor.Text) + CInt(clsUtil.LenB(e.KeyChar.ToString)) - content_length > textType.MaxLength Then
                        e.Handled = True
                        Exit Sub

                    End If
                End If
            End If
        End If
        RaiseEvent CustomEditingControlKeyPress(sender, e)

    End Sub


    Public Event CustomMantenSet As CustomMantenSetEventHandler
    ''' <summary>
    ''' Raised after Space fills in Haiten; an override must call the base to keep subscribers
    ''' notified.
    ''' </summary>
    Protected Overridable Sub OnMantenSet(ByVal e As CustomCellEventArgs)
        RaiseEvent CustomMantenSet(Me, e)

    End Sub

    Public Event CustomEditingControlDoubleClick As CustomEditingControlDoubleClickEventHandler
    ''' <summary>
    ''' How a double-click is handled depends on the cell type, and only point cells without Kesseki
    ''' and cells of other types raise CustomEditingControlDoubleClick.
    ''' </summary>
    Private Sub EditingControlDoubleClick(sender As Object, e As EventArgs)
        Try
            If TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomTokutenCellType Then
                Dim tokutenType As CustomTokutenCellType
                tokutenType = CType(Me.ActiveSheet.ActiveCell.CellType, CustomTokutenCellType)
                If tokutenType.Kesseki Then
                    '実施欠席
                    Dim ea As New CustomCellEventArgs(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex)
                    ' A cell whose text is 欠 is cleared and revalidated, with no
                    ' CustomKessekiUnset raised. Any other content, including a score, is replaced
                    ' by 欠 and CustomKessekiSet is raised.
                    If Not Me.ActiveSheet.ActiveCell.Text = 欠席 Then
                        Me.ActiveSheet.ActiveCell.Value = 欠席
                        OnKessekiSet(ea)

                    Else
                        Me.ActiveSheet.ActiveCell.Value = String.Empty
                        Me.DoValidatingEvent()

                    End If

                Else
                    RaiseEvent CustomEditingControlDoubleClick(sender, e)

                End If
            ElseIf TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomHyokaCellType Then
                Dim hct As CustomHyokaCellType
                hct = CType(Me.ActiveSheet.ActiveCell.CellType, CustomHyokaCellType)
                ' Grade cells only report set or unset, based on Is欠席; the cell value is left to
                ' subscribers. Without Kesseki, a double-click does nothing and raises no event.
                If hct.Kesseki Then
                    '実施欠席
                    Dim ea As New CustomCellEventArgs(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex)
                    If hct.Is欠席 Then
                        OnKessekiUnset(ea)

                    Else
                        OnKessekiSet(ea)

                    End If

                End If
            ElseIf TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomHyoteiCellType Then
                ' Rating cells raise set or unset on every double-click, with no Kesseki check.
                Dim hct As CustomHyoteiCellType
                hct = CType(Me.ActiveSheet.ActiveCell.CellType, CustomHyoteiCellType)
                Dim ea As New CustomCellEventArgs(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex)
                If hct.Is欠席 Then
                    OnKessekiUnset(ea)

                Else
                    OnKessekiSet(ea)

                End If
            Else
                RaiseEvent CustomEditingControlDoubleClick(sender, e)

            End If
        Catch ex As Exception
            Throw

        End Try

    End Sub

    Public Event CustomKessekiSet As CustomKessekiSetEventHandler
    ''' <summary>
    ''' Called from all three cell-type branches of the double-click handler; an override must call
    ''' the base to keep subscribers notified.
    ''' </summary>
    Protected Overridable Sub OnKessekiSet(ByVal e As CustomCellEventArgs)
        RaiseEvent CustomKessekiSet(Me, e)

    End Sub

    Public Event CustomKessekiUnset As CustomKessekiUnsetEventHandler
    ''' <summary>
    ''' Raised only for grade and rating cells whose Is欠席 is True; clearing 欠 from a point cell does
    ''' not reach here.
    ''' </summary>
    Protected Overridable Sub OnKessekiUnset(ByVal e As CustomCellEventArgs)
        RaiseEvent CustomKessekiUnset(Me, e)

    End Sub


    Public Event CustomActiveCellChanged As CustomActiveCellChangedEventHandler

#End Region

End Class
