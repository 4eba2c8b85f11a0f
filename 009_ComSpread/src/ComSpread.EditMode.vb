' Customizes how the spreadsheet control enters and leaves cell edit mode, and watches text
' changes while a cell is edited. OnEditModeOn sets up the editor for the active cell's type:
' context menu, margins, arrow keys and the F2 mapping. It then attaches handlers that
' OnEditModeOff later detaches in the same pattern. The fields _CellValue, _CellModified,
' _EditCell, ComboBoxCell and _DefaultF2Action are shared between the two methods and
' EditingControlChanged. Each text change and each edit-mode exit is reported to the
' UndoRedoManager property of the hosting form, which is read through reflection.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports ComShare
Imports ComUndoRedo

Partial Public Class ComSpread
    Inherits FarPoint.Win.Spread.FpSpread

#Region "フィールド設定"

    ' コンテキストメニューを設定する？

    ' 値が変わった？

    '移動方向（左）

    '移動方向（右）

    ' 編集前後の値をチェックするか

    ' 編集開始時に編集中のセルを保持

    ' 既存のF2キー押下時の動作

    ' コンテキストメニュー

    ' FpCombo
#End Region

    ''' <summary>
    ''' セル編集モードに入る時（押下キー、押下文字列）
    ''' </summary>
    Protected Overrides Sub OnEditModeOn(ByVal e As System.EventArgs)

        ' The editor always gets a menu: either the custom one, or an empty new ContextMenuStrip.
        If Me._SetContextMenu = True Then
            EditingControl.ContextMenuStrip = Me.CustomMenu
        Else
            EditingControl.ContextMenuStrip = New ContextMenuStrip()
        End If

        Try

            ' Keeps the value from the previous edit before _CellValue is overwritten with the
            ' active cell's current value.
            _BeforeCellValue = _CellValue
            _CellValue = ActiveSheet.ActiveCell.Value

            Dim Global_row As Integer
            Dim Global_col As Integer
            Global_row = ActiveSheet.ActiveRowIndex
            Global_col = ActiveSheet.ActiveColumnIndex

            ' m_check_2 stays 0 for other cell types, and becomes the rounded-up font line height
            ' for text, number and combo cells. For example, a height of 15.2 becomes 16.
            Dim m_check_2 As Integer = 0

            If TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is TextCellType OrElse _
               TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is NumberCellType OrElse _
               TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is ComboBoxCellType Then
                m_check_2 = 1
            End If

            If m_check_2 = 1 Then
                m_check_2 = Math.Ceiling(ActiveSheet.ActiveCell.Font.GetHeight())
            End If

            If TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is TextCellType OrElse _
               TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is NumberCellType Then
                Dim generalEdit As FarPoint.Win.Spread.CellType.GeneralEditor

                generalEdit = EditingControl

                If generalEdit Is Nothing Then
                    ' Leaving here still runs the Finally block's handler wiring, but skips the
                    ' MyBase.OnEditModeOn call at the end of the method.
                    Return
                End If

                ' A fixed margin of 5 is used for right-aligned cells. Centered cells get a margin
                ' that scales with font size: a 9pt text cell gives Ceiling(4.5) = 5, and a 9pt
                ' number cell gives Ceiling(2.7) = 3.
                If ActiveSheet.ActiveCell.HorizontalAlignment = CellHorizontalAlignment.Right Then
                    generalEdit.MarginRight = 5
                ElseIf ActiveSheet.ActiveCell.HorizontalAlignment = CellHorizontalAlignment.Center Then

                    If TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is TextCellType Then
                        generalEdit.MarginRight = Math.Ceiling(ActiveSheet.ActiveCell.Font.SizeInPoints * 0.5)
                    ElseIf TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is NumberCellType Then
                        generalEdit.MarginRight = Math.Ceiling(ActiveSheet.ActiveCell.Font.SizeInPoints * 0.3)
                    End If

                End If

                ' Vertical centering splits the spare editor height evenly. For example, an editor
                ' height of 24 with a font height of 16 gives a top margin of (24 - 16) / 2 = 4.
                If ActiveSheet.ActiveCell.VerticalAlignment = CellVerticalAlignment.Center Then
                    generalEdit.MarginTop = (generalEdit.Height - m_check_2) / 2
                ElseIf ActiveSheet.ActiveCell.CellPadding.Top = 0 Then
                    generalEdit.MarginTop = 2
                Else
                    generalEdit.MarginTop = 0
                End If

                Dim genaralType As FarPoint.Win.Spread.CellType.TextCellType

                genaralType = TryCast(ActiveSheet.ActiveCell.CellType, FarPoint.Win.Spread.CellType.TextCellType)

                If genaralType IsNot Nothing Then
                    generalEdit.TextOrientation = genaralType.TextOrientation
                End If

                ' Arrow keys are taken from the editor only when all three hold: the cell is not a
                ' multiline text cell, a left or right move direction is configured, and
                ' ControlArrowKey() returns True.
                If (genaralType Is Nothing OrElse Not genaralType.Multiline) AndAlso (Me._LeftKeyAction <> 移動方向.なし OrElse Me._RightKeyAction <> 移動方向.なし) AndAlso ControlArrowKey() Then
                    generalEdit.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
                End If

                ' Overridable hook that runs after the built-in arrow-key setting, so a subclass
                ' can change it again.
                AcceptsArrowKeys(generalEdit)

            ElseIf TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is ComboBoxCellType Then

                ' The combo editor is kept in a field so that OnEditModeOff can remove the
                ' SelectedIndexChanged handler from the same object.
                ComboBoxCell = EditingControl
                ComboBoxCell.MarginTop = (ComboBoxCell.Height - m_check_2) / 2

                AddHandler ComboBoxCell.SelectedIndexChanged, AddressOf Me.CellSelectedIndexChanged

            ElseIf TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is CheckBoxCellType Then

                Dim spreadcheck As FarPoint.Win.FpCheckBox

                spreadcheck = EditingControl
                AddHandler spreadcheck.CheckChanged, AddressOf Me.CellCheckedChanged

            End If

            ' For combo cells, the spreadsheet's F2 binding is saved once and then replaced with
            ' no action.
            If TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is ComboBoxCellType Then
                Dim m As InputMap = GetInputMap(InputMapMode.WhenAncestorOfFocused)

                If _DefaultF2Action Is Nothing Then
                    _DefaultF2Action = m.Get(New Keystroke(Keys.F2, Keys.None))
                End If

                ' これをしておかないと、標準のF2キーの動き（数乗）が使えてしまため。
                m.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.None)

            Else

                ' For any other cell type, the saved F2 binding is put back, but only if a combo
                ' cell has been edited before.
                If Not _DefaultF2Action Is Nothing Then
                    ' コンボ以外の場合、デフォルトのF2キーの動きに戻す
                    Dim m As InputMap = GetInputMap(InputMapMode.WhenAncestorOfFocused)
                    m.Put(New Keystroke(Keys.F2, Keys.None), _DefaultF2Action)
                End If

            End If

        Catch ex As Exception

        Finally
            ' Runs even if the Try block threw or returned early, so every editor gets these
            ' handlers. OnEditModeOff removes them again in the same order.
            AddHandler EditingControl.KeyDown, AddressOf Me.EditingControlKeyDown
            AddHandler EditingControl.KeyPress, AddressOf Me.EditingControlKeyPress

            AddHandler EditingControl.DoubleClick, AddressOf Me.EditingControlDoubleClick
            AddHandler EditingControl.MouseDown, AddressOf Me.EditingControlClick

            AddHandler EditingControl.TextChanged, AddressOf Me.EditingControlChanged

            If TypeOf EditingControl Is FarPoint.Win.Spread.CellType.GeneralEditor Then
                Dim gEditChk As Boolean = DirectCast(EditingControl, FarPoint.Win.Spread.CellType.GeneralEditor).Multiline

                If gEditChk Then
                    ' Mouse-wheel handling is attached only to multiline general editors; the
                    ' removal in OnEditModeOff checks the same condition.
                    AddHandler EditingControl.MouseWheel, AddressOf Me.CustomMouseWheel
                End If

                If _EditingValidateFlg Then              ' 編集前後の値をチェックする
                    AddHandler EditingControl.TextChanged, AddressOf EditingTextChanged
                End If

            End If

            ' _NextCellFlg is a one-shot flag set outside this code. When it is set, the active
            ' cell is recorded in _EditCell and the flag is cleared; otherwise _EditCell is
            ' cleared.
            If _NextCellFlg Then
                _EditCell = ActiveSheet.ActiveCell
                _NextCellFlg = False
            Else
                _EditCell = Nothing
            End If

        End Try

        MyBase.OnEditModeOn(e)

    End Sub

    ''' <summary>
    ''' 矢印キーの動作を設定する
    ''' </summary>
    ''' <param name="ge"></param>
    ''' <remarks>「移動方向（左／右）」に「なし」と設定してもセル編集モードに入ると矢印キーが動作してしまう問題の暫定対応</remarks>
    Protected Overridable Sub AcceptsArrowKeys(ByVal ge As FarPoint.Win.Spread.CellType.GeneralEditor)
        ' 暫定対応
    End Sub

    ''' <summary>
    ''' セル編集モードを終了する時
    ''' </summary>
    Protected Overrides Sub OnEditModeOff(ByVal e As System.EventArgs)
        Dim Global_row As Integer = ActiveSheet.ActiveRowIndex
        Dim Global_col As Integer = ActiveSheet.ActiveColumnIndex

        Try
            ' The block runs only when the cell is neither a checkbox nor a
            ' CustomComboBoxCellType, and its ImeMode is Disable.
            If Not (TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is CheckBoxCellType _
                OrElse TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is CustomComboBoxCellType _
                OrElse ActiveSheet.Cells(Global_row, Global_col).ImeMode <> ImeMode.Disable) Then
                Dim topForm As Form = Me.FindForm()
                ' Requires the hosting form to expose a public UndoRedoManager property. If it
                ' does not, or if no form is found, the exception is discarded by the Catch below.
                Dim undoRedoMan As UndoRedoManager = DirectCast(topForm.GetType().InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, topForm, Nothing), UndoRedoManager)
                Dim validate As Boolean = CheckValueEx()

                ' DoValidatingEvent runs with G_ShowMessage switched off, and the flag is switched
                ' back on afterward. If the event returns True, validate turns False, and
                ' SetAfterEx then receives True as its last argument.
                If validate = True Then
                    GL.clsGlobal.G_ShowMessage = False
                    If DoValidatingEvent() = True Then
                        validate = False
                    End If
                    GL.clsGlobal.G_ShowMessage = True
                End If

                If undoRedoMan IsNot Nothing Then
                    undoRedoMan.SetAfterEx(Me, _CellValue, ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex).Value, ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex, Not validate)
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            ' _CellValue is updated on every text change, so this compares against the last value
            ' seen by EditingControlChanged rather than only the value present when editing began.
            If Not Object.Equals(_CellValue, ActiveSheet.ActiveCell.Value) Then
                _CellModified = True
            End If

            If TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is CheckBoxCellType Then
                Dim spreadcheck As FarPoint.Win.FpCheckBox

                spreadcheck = EditingControl

                RemoveHandler spreadcheck.CheckChanged, AddressOf Me.CellCheckedChanged

            ElseIf TypeOf ActiveSheet.GetCellType(Global_row, Global_col) Is ComboBoxCellType Then

                RemoveHandler ComboBoxCell.SelectedIndexChanged, AddressOf Me.CellSelectedIndexChanged

            End If

        Catch ex As Exception

        Finally
            ' Each handler attached in OnEditModeOn is detached here under the same conditions, so
            ' that reused editors do not pile up handlers.
            RemoveHandler EditingControl.KeyDown, AddressOf EditingControlKeyDown
            RemoveHandler EditingControl.KeyPress, AddressOf EditingControlKeyPress

            RemoveHandler EditingControl.DoubleClick, AddressOf Me.EditingControlDoubleClick
            RemoveHandler EditingControl.MouseDown, AddressOf Me.EditingControlClick

            RemoveHandler EditingControl.TextChanged, AddressOf Me.EditingControlChanged

            If TypeOf EditingControl Is FarPoint.Win.Spread.CellType.GeneralEditor Then
                Dim gEditChk As Boolean = DirectCast(EditingControl, FarPoint.Win.Spread.CellType.GeneralEditor).Multiline

                If gEditChk Then
                    RemoveHandler EditingControl.MouseWheel, AddressOf Me.CustomMouseWheel
                End If

                If _EditingValidateFlg Then              ' 編集前後の値をチェックする
                    RemoveHandler EditingControl.TextChanged, AddressOf EditingTextChanged
                End If

            End If

        End Try

        MyBase.OnEditModeOff(e)

    End Sub

    ''' <summary>
    ''' テキストボックスコンロトールの文字変更のイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub EditingControlChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' 2011/03/11 文字列数チェック：該当セルがＴｅｘｔの場合に組み込む Start
        If TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomTextCellType Then
            ' When LengtnAsByte is set, MaxLength is checked against clsUtil.LenB instead of the
            ' character count.
            Dim ctte As CustomTextCellType = DirectCast(Me.ActiveSheet.ActiveCell.CellType, CustomTextCellType)

            ' バイト数チェック
            If ctte.LengtnAsByte Then
                Dim gEdit As GeneralEditor = EditingControl
                Dim gText As String = gEdit.Text
                Dim gLenth As Integer = gEdit.SelectionStart
                ' Deletes one character just left of the caret per pass, until the text fits or
                ' the caret reaches 0. For example, with MaxLength 10, a LenB of 12 and the caret
                ' at 5, the character at index 4 is removed and the caret moves to 4. If LenB
                ' counts that character as 2, one pass is enough.
                While clsUtil.LenB(gText) > ctte.MaxLength AndAlso gLenth > 0
                    gText = gText.Remove(gLenth - 1, 1)
                    gLenth -= 1
                End While
                ' If the caret reached 0 and the text is still too long, the text is cut from the
                ' left with LeftB.
                If clsUtil.LenB(gText) > ctte.MaxLength Then gText = clsUtil.LeftB(gText, ctte.MaxLength)
                gEdit.Text = gText
                gEdit.SelectionStart = gLenth
            End If
        End If
        ' 2011/03/11 文字列数チェック：該当セルがＴｅｘｔの場合に組み込む End

        Try
            ' Undo tracking here applies only to cells whose ImeMode is not Disable.
            If Me.ActiveSheet.ActiveCell.ImeMode <> ImeMode.Disable Then
                Dim topForm As Form = Me.FindForm()
                Dim undoRedoMan As UndoRedoManager = DirectCast(topForm.GetType().InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, topForm, Nothing), UndoRedoManager)
                If undoRedoMan IsNot Nothing Then
                    Dim newVal As Object
                    ' For a combo, the recorded value is the ItemData of the selected index, or
                    ' the typed text when nothing is selected. The cast assumes a
                    ' CustomComboBoxCellType; any other type throws into the empty Catch.
                    If TypeOf EditingControl Is FpCombo Then
                        Dim comboCell As CustomComboBoxCellType = DirectCast(Me.ActiveSheet.ActiveCell.CellType, CustomComboBoxCellType)
                        If Not (DirectCast(EditingControl, FpCombo).SelectedIndex = -1) Then
                            newVal = comboCell.ItemData(DirectCast(EditingControl, FpCombo).SelectedIndex)
                        Else
                            newVal = EditingControl.Text
                        End If

                    Else
                        newVal = EditingControl.Text
                    End If
                    'edit 2011/03/05 START
                    Dim iMoto As GeneralEditor = TryCast(EditingControl, GeneralEditor)
                    Dim start As Integer = 0
                    Dim pos As Integer = 0
                    Dim oldMoto As String = String.Empty
                    Dim newMoto As String = String.Empty
                    If Not (_CellValue Is Nothing) Then
                        oldMoto = _CellValue.ToString
                    End If

                    If Not (newVal Is Nothing) Then
                        newMoto = newVal.ToString
                    End If

                    ' start and pos describe where the change happened. Inserting: "abc" becomes
                    ' "abcd" with the caret at 4, giving start 3 and pos 4. Deleting: "abcd"
                    ' becomes "abd" with the caret at 2, giving start 3 and pos 2. Editors that
                    ' are not GeneralEditor get -1 for both.
                    If iMoto Is Nothing Then
                        start = -1
                        pos = -1
                    ElseIf oldMoto.Length < newMoto.Length Then
                        start = iMoto.SelectionStart - (newMoto.Length - oldMoto.Length)
                        pos = iMoto.SelectionStart
                    Else
                        start = iMoto.SelectionStart + (oldMoto.Length - newMoto.Length)
                        pos = iMoto.SelectionStart
                    End If

                    undoRedoMan.SetAfterSyoken(Me, _CellValue, newVal, start, pos, ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex)
                    ' Storing the new value makes the next text change be measured against this
                    ' one, not against the value from when editing began.
                    _CellValue = newVal
                    'edit 2011/03/05 END
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
