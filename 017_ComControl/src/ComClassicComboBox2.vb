' A combo box subclass that tints its background while focused, steers Tab and Enter focus moves
' by MoveType, trims text to MaxLength, and reports text changes to an undo/redo manager read by
' reflection from the owning form. OnEnter stores the current text in _KeepValue and sets
' _Focused. OnTextChanged and the SelectedIndexChanged handler then send old/new text pairs to the
' manager and refresh _KeepValue. OnLeave clears _Focused, so later changes are not recorded.
' WndProc tracks IME results in _CompoLength and _ChangedCount, which OnTextChanged resets after
' each recording.
Imports System.ComponentModel

Public Class ComClassicComboBox2
    Inherits GrapeCity.Win.Input.Interop.ClassicComboBox

#Region "定義"
    ''' <summary>
    ''' Read by the key handlers: なし leaves Enter and Tab to the base class, 次のコントロール turns Enter
    ''' into a Tab press, and 指定コントロール sends both Enter and Tab focus to NextControl.
    ''' </summary>
    Public Enum 遷移タイプ
        なし = 0
        次のコントロール = 1
        指定コントロール = 2
    End Enum
#End Region


    ''' <summary>アクティブ時の背景色指定.</summary>
    Public Property ActiveBackColor As Drawing.Color = Drawing.Color.FromArgb(255, 255, 128)
    ''' <summary>
    ''' When True, CreateList inserts an empty row at index 0 before binding.
    ''' </summary>
    Public Property FirstBrank As Boolean = False
    Public Property Value As String = String.Empty

    ''' <summary>
    ''' When True, OnEnter and OnLeave leave BackColor untouched.
    ''' </summary>
    <System.ComponentModel.Description("背景色変更なしフラグ")>
    Public Property NoChangeBackColor As Boolean = False

    ''' <summary>
    ''' 0 means no limit; any other value makes OnTextChanged cut the text to this many characters.
    ''' </summary>
    <DefaultValue(0)>
    Public Property MaxLength As Integer = 0

    <DefaultValue(GetType(遷移タイプ), "なし")>
    Public Property MoveType As 遷移タイプ = 遷移タイプ.なし

    ''' <summary>
    ''' Focus target for 指定コントロール; if it is Nothing, the key is still consumed and focus stays here.
    ''' </summary>
    <DefaultValue(GetType(Control), "Nothing")>
    Public Property NextControl As Control = Nothing

    ''' <summary>
    ''' Text changes are sent to the undo/redo manager only when this is True and the control has
    ''' focus.
    ''' </summary>
    <DefaultValue(False)>
    Public Property UNDOREDO対象 As Boolean = False

    ''' <summary>
    ''' Background captured in OnEnter and restored in OnLeave.
    ''' </summary>
    Private mclrOriginal As Drawing.Color = Drawing.Color.Empty

#Region "特大フォント用 IME対応"

    Private Declare Function ImmGetContext Lib "Imm32.dll" (ByVal hWnd As Integer) As Integer
    Private Declare Function ImmReleaseContext Lib "Imm32.dll" (ByVal hWnd As Integer, ByVal hIMC As Integer) As Integer

    ' ************************************************************
    ' ImmGetCompositionStringの取得オプション
    ' ************************************************************
    Const GCS_RESULTREADSTR = &H200 '  文字列の読みの文字列を取得する
    ''' <summary>
    ''' Used in WndProc to read the committed composition string.
    ''' </summary>
    Const GCS_RESULTSTR = &H800 ' 確定文字列の文字列情報を取得する
    Private Declare Function ImmGetCompositionString Lib "Imm32.dll" _
            (ByVal hIMC As Integer, _
                ByVal dwIndex As Integer, _
                ByVal lpBuf As System.Text.StringBuilder, _
                ByVal dwBufLen As Integer) As Integer

    ''' <summary>
    ''' -1 means no committed IME string has been measured since the last recorded change.
    ''' </summary>
    Private _CompoLength As Integer = -1
    ''' <summary>
    ''' Counts TextChanged calls since composition start or the last recorded change.
    ''' </summary>
    Private _ChangedCount As Integer = 0

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        ' IMEの文字確定が非同期で処理される問題対応として、
        ' SELECTION_CHANGE(WM_IME_STARTCOMPOSITIONもしくはWM_IME_COMPOSITIONの
        ' 場合にカウンタをクリアする
        If m.Msg = 269 Then ' WM_IME_STARTCOMPOSITION
            _ChangedCount = 0
        End If

        ' The first call, with no buffer and length 0, returns the committed string's byte size;
        ' the second call fills a buffer of that size.
        If m.Msg = 270 Then ' WM_IME_COMPOSITION
            ' IME確定文字列がある場合にのみ起動カウンタを減らす
            Dim hi As Integer = ImmGetContext((Me.Handle).ToInt32)
            Dim lr As Integer = ImmGetCompositionString(hi, GCS_RESULTSTR, Nothing, 0)
            If lr > 0 Then
                Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder(lr)
                ImmGetCompositionString(hi, GCS_RESULTSTR, sb, lr)

                Dim moziStr As String = sb.ToString

                ' Turns the byte count into a character count by adding ComShare.clsUtil.LenB per
                ' character until the total equals lr; if the total reaches lr after the third
                ' character, _CompoLength becomes 3, and if it never matches exactly, the old
                ' value stays.
                Dim moziSize As Integer = 0
                For ii As Integer = 0 To moziStr.Length - 1
                    moziSize += ComShare.clsUtil.LenB(moziStr.Substring(ii, 1))
                    If moziSize = lr Then
                        _CompoLength = ii + 1
                        Exit For
                    End If
                Next
            End If
            ' The context is released on every composition message, whether or not a result string
            ' existed.
            ImmReleaseContext((Me.Handle).ToInt32, hi)
        End If

        ' The base class always processes the message, so IME input itself is unaffected.
        MyBase.WndProc(m)

    End Sub

#End Region

    Public Sub New()
        Me.IntegralHeight = False
        ' An empty menu replaces the default edit menu, so a right-click shows no items.
        Me.ContextMenu = New ContextMenu()

    End Sub

    ''' <summary>
    ''' Raised at the end of the SelectedIndexChanged handler, after any undo recording.
    ''' </summary>
    Public Event CustomSelectedIndexChanged As ComClassicComboBox2.CustomSelectedIndexChangedEventHandler

    Private Sub ComClassicComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Me.SelectedIndexChanged
        Dim cursorForm As Form = Me.FindForm
        Try
            ' The wait cursor stays on while undo recording and subscribers run; Finally sets
            ' Default rather than the earlier cursor.
            If cursorForm IsNot Nothing Then cursorForm.Cursor = Cursors.WaitCursor

            If Me._Focused = True AndAlso UNDOREDO対象 Then
                Try
                    Dim undoRedoForm As Form = Me.FindForm()
                    ' Any failure here, such as no owning form or no UndoRedoManager property, is
                    ' swallowed, so the selection change still completes.
                    Dim undoRedoManager As ComUndoRedo.UndoRedoManager = _
                        DirectCast(undoRedoForm.GetType().InvokeMember("UndoRedoManager", _
                        Reflection.BindingFlags.GetProperty, Nothing, undoRedoForm, Nothing),  _
                        ComUndoRedo.UndoRedoManager)
                    If Not undoRedoManager Is Nothing Then
                        ' The old and new text lengths are passed as the selection positions.
                        undoRedoManager.SetAfterSyoken(Me, Me._KeepValue, Me.Text, _KeepValue.Length, Me.Text.Length, -1, -1)
                    End If
                Catch ex As Exception
                End Try

                ' Updated even if recording failed, so the next change is compared against the
                ' current text.
                Me._KeepValue = Me.Text

            End If

            RaiseEvent CustomSelectedIndexChanged(sender, e)

        Finally
            If cursorForm IsNot Nothing Then cursorForm.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' マウスホイールイベントの終端
    ''' </summary>
    ''' <param name="e">イベントパラメタ</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Marks the wheel event handled and skips the base call, so scrolling never changes the
        ' selection.
        CType(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True

    End Sub

    Private _KeepValue As String = String.Empty
    Private _Focused As Boolean = False
    ''' <summary>
    ''' フォーカス取得時イベント
    ''' </summary>
    ''' <param name="e">イベントパラメタ</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        Me._KeepValue = Me.Text
        Me._Focused = True
        mclrOriginal = Me.BackColor
        ' Only editable DropDown-style boxes are tinted; OnLeave restores the color without
        ' checking ReadOnly.
        If _NoChangeBackColor = False AndAlso Me.DropDownStyle = ComboBoxStyle.DropDown AndAlso Not Me.ReadOnly Then
            Me.BackColor = ActiveBackColor
        End If

        MyBase.OnEnter(e)

    End Sub

    ''' <summary>
    ''' フォーカス喪失時イベント
    ''' </summary>
    ''' <param name="e">イベントパラメタ</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        Me._Focused = False
        If _NoChangeBackColor = False AndAlso Me.DropDownStyle = ComboBoxStyle.DropDown Then
            Me.BackColor = mclrOriginal
        End If

        MyBase.OnLeave(e)

    End Sub

    ''' <summary>
    ''' キーの横取り
    ''' </summary>
    ''' <param name="e">イベントパラメタ</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPreviewKeyDown(ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        'Ctrl+Tabキーは分からない
        Select Case e.KeyData
            ' With 指定コントロール, Tab moves focus to NextControl, and marking it an input key stops
            ' normal Tab navigation from running as well.
            Case Keys.Tab
                Select Case Me._MoveType
                    Case 遷移タイプ.指定コントロール
                        If Me._NextControl IsNot Nothing Then
                            Me._NextControl.Focus()
                        End If
                        '明示的に呼ばれない限り、OnKeyDownイベントは発生しない
                        e.IsInputKey = True
                    ' Other move types keep standard Tab navigation.
                    Case Else
                        MyBase.OnPreviewKeyDown(e)
                End Select
            Case Else
                MyBase.OnPreviewKeyDown(e)
        End Select

    End Sub

    ''' <summary>
    ''' キーの横取り
    ''' </summary>
    ''' <param name="e">イベントパラメタ</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyData
            Case Keys.Enter
                Select Case Me._MoveType
                    Case 遷移タイプ.なし
                        MyBase.OnKeyDown(e)
                    Case 遷移タイプ.次のコントロール
                        ' Sends a real Tab so the form's own tab order picks the next control;
                        ' SuppressKeyPress keeps Enter from reaching the box.
                        SendKeys.SendWait("{TAB}")
                        e.SuppressKeyPress = True
                    Case Else
                        If Me._NextControl IsNot Nothing Then
                            Me._NextControl.Focus()
                        End If
                        ' The Enter key is suppressed even when NextControl is Nothing.
                        e.SuppressKeyPress = True
                End Select
            Case Else
                MyBase.OnKeyDown(e)
        End Select
    End Sub

    Protected Overrides Sub OnTextChanged(e As EventArgs)

        ' Setting Text re-enters this method with the shortened value, which then passes the check
        ' and is recorded; Exit Sub stops the outer call from recording or calling the base. With
        ' MaxLength 5, "abcdefg" becomes "abcde".
        If Me._MaxLength <> 0 Then
            If Me.Text.Length > Me._MaxLength Then
                Me.Text = Me.Text.Substring(0, Me._MaxLength)
                Exit Sub
            End If
        End If

        _ChangedCount += 1


        If Me._Focused = True AndAlso UNDOREDO対象 Then
            Try
                Dim undoRedoForm As Form = Me.FindForm()
                Dim undoRedoManager As ComUndoRedo.UndoRedoManager = _
                    DirectCast(undoRedoForm.GetType().InvokeMember("UndoRedoManager", _
                    Reflection.BindingFlags.GetProperty, Nothing, undoRedoForm, Nothing),  _
                    ComUndoRedo.UndoRedoManager)
                If Not undoRedoManager Is Nothing Then
                    Dim selStart As Integer = 0
                    Dim selEnd As Integer = 0
                    ' Text grew: the inserted span ends at the caret. For "ab" to "abcd" with the
                    ' caret at 4, selStart is 2 and selEnd is 4. Otherwise, for "abcd" to "ab"
                    ' with the caret at 2, selStart is 4 and selEnd is 2.
                    If _KeepValue.Length < Me.Text.Length Then

                        selStart = Me.SelectionStart - (Me.Text.Length - Me._KeepValue.Length)
                        selEnd = Me.SelectionStart
                    Else
                        selStart = Me.SelectionStart + (Me._KeepValue.Length - Me.Text.Length)
                        selEnd = Me.SelectionStart
                    End If

                    undoRedoManager.SetAfterSyoken(Me, Me._KeepValue, Me.Text, selStart, selEnd, -1, -1)
                End If
            Catch ex As Exception
            End Try

            ' Clears IME tracking once a change has been recorded.
            _CompoLength = -1
            _ChangedCount = 0

            Me._KeepValue = Me.Text
        End If

        MyBase.OnTextChanged(e)
    End Sub

    ''' <summary>
    ''' With FirstBrank set, dt needs at least two columns, and the blank row goes into the caller's
    ''' own table; exceptions are rethrown unchanged.
    ''' </summary>
    Public Sub CreateList(ByVal dt As DataTable)
        Try
            If Me.FirstBrank = True Then
                Dim drInsert As DataRow
                drInsert = dt.NewRow
                drInsert(0) = String.Empty
                drInsert(1) = String.Empty
                dt.Rows.InsertAt(drInsert, 0)

            End If
            Me.DataSource = dt
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Records the full replacement with SetAfter before assigning. _KeepValue is set first, so the
    ''' OnTextChanged call triggered by the assignment compares against the new value.
    ''' </summary>
    Public Sub SetValue(ByVal prmText As String)
        Try
            Dim undoRedoForm As System.Windows.Forms.Form = Me.FindForm
            Dim undoRedoManager As ComUndoRedo.UndoRedoManager = DirectCast(undoRedoForm.GetType().InvokeMember("UndoRedoManager", _
                                                            Reflection.BindingFlags.GetProperty, Nothing, undoRedoForm, Nothing), _
                                                            ComUndoRedo.UndoRedoManager)
            If undoRedoManager Is Nothing = False Then
                undoRedoManager.SetAfter(Me, Me.Text, prmText, -1, -1)
            End If
        Catch ex As Exception
            'なにもしない
        End Try

        Me._KeepValue = prmText
        Me.Text = prmText
    End Sub

    ''' <summary>
    ''' Applies an undo/redo value; a negative prmSelStart puts the caret at the end of the text.
    ''' </summary>
    Public Sub UndoEx(ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal prmValue As Object, ByVal prmSelStart As Integer)
        Me.Text = prmValue.ToString

        If prmSelStart < 0 Then
            Me.SelectionStart = Me.Text.Length
        Else
            Me.SelectionStart = prmSelStart
        End If
        Me.SelectionLength = 0

        ' Returns focus to the control whose value was just restored.
        Me.Focus()

    End Sub


    ''' <summary>
    ''' Asks the manager to drop this control's history; errors are ignored as in SetValue.
    ''' </summary>
    Public Sub ClearUndoRedo()
        Try
            Dim undoRedoForm As System.Windows.Forms.Form = Me.FindForm
            Dim undoRedoManager As ComUndoRedo.UndoRedoManager = DirectCast(undoRedoForm.GetType().InvokeMember("UndoRedoManager", _
                                                            Reflection.BindingFlags.GetProperty, Nothing, undoRedoForm, Nothing), _
                                                            ComUndoRedo.UndoRedoManager)
            If undoRedoManager Is Nothing = False Then
                undoRedoManager.ControlClear(Me)
            End If
        Catch ex As Exception
            'なにもしない
        End Try
    End Sub


    ''' <summary>
    ''' Has the same signature as EventHandler, so standard handlers can subscribe.
    ''' </summary>
    Public Delegate Sub CustomSelectedIndexChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

End Class
