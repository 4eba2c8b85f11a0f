' Extends a masked input box so that it turns ActiveBackColor while focused and gets its earlier
' color back on leaving. Each edit is recorded with the parent form's UndoRedoManager, which is
' found by reflection as a property on the form. OnEnter saves the text in _KeepValue, and OnLeave
' and SetValue pass the before and after values to that manager, which can call Undo back.
' MoveType and NextControl decide whether Enter and Tab move focus onward. A context menu drives
' cut, copy and paste by sending the matching keystrokes.
Imports GrapeCity.Win.Input.Interop
Imports System.Windows.Forms

Public Class ComMask
    Inherits GrapeCity.Win.Input.Interop.Mask
    Public Property ActiveBackColor As Color = Color.FromArgb(255, 255, 128)
    Public Enum 遷移タイプ
        なし
        次のコントロール
        指定コントロール
    End Enum

    ''' <summary>
    ''' When true, OnEnter copies the text into Tag, keeping the value seen on entry.
    ''' </summary>
    Private _TagSave As Boolean = False
    <System.ComponentModel.Description("Tag保存")> _
    Public Property TagSave() As Boolean
        Get
            Return _TagSave
        End Get
        Set(ByVal Value As Boolean)
            _TagSave = Value
        End Set
    End Property
    Private _MoveType As 遷移タイプ = 遷移タイプ.なし
    <System.ComponentModel.DefaultValue(GetType(遷移タイプ), "なし")> _
    Public Property MoveType() As 遷移タイプ
        Get
            Return _MoveType
        End Get
        Set(ByVal Value As 遷移タイプ)
            _MoveType = Value
        End Set
    End Property
    Private _NextControl As Control = Nothing
    <System.ComponentModel.DefaultValue(GetType(Control), "Nothing")> _
    Public Property NextControl() As Control
        Get
            Return _NextControl
        End Get
        Set(ByVal Value As Control)
            _NextControl = Value

        End Set
    End Property

    ''' <summary>
    ''' Holds the color replaced on entry, which OnLeave puts back, so the two overrides must stay
    ''' paired.
    ''' </summary>
    Dim _OrinalBackColor As Color
    Private CustomMenu As ContextMenuStrip = Nothing
    ''' <summary>
    ''' Text as of entry or the last recorded change, used as the before value when leaving.
    ''' </summary>
    Private _KeepValue As String

    Public Sub New()
        MyBase.new()
        Me.BorderStyle = BorderStyle.FixedSingle
        '項目の作成
        CustomMenu = New ContextMenuStrip()
        CustomMenu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
        CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
        CustomMenu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
        CustomMenu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)
        ' ContextMenuStripプロパティに、設定
        Me.ContextMenuStrip = CustomMenu

    End Sub

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        _OrinalBackColor = BackColor
        Me.BackColor = ActiveBackColor
        _KeepValue = Me.Text
        If _TagSave = True Then
            Me.Tag = Me.Text
        End If
        MyBase.OnEnter(e)
    End Sub
    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        Me.BackColor = _OrinalBackColor
        Try
            '共有ユニドゥバッファに格納
            Dim parentForm As System.Windows.Forms.Form
            parentForm = Me.FindForm
            Dim undoRedoManager As ComUndoRedo.UndoRedoManager
            ' If the form has no UndoRedoManager property or the box has no form, the call throws.
            ' The empty Catch then skips recording and also leaves _KeepValue unchanged.
            undoRedoManager = CType(parentForm.GetType().InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, parentForm, Nothing), ComUndoRedo.UndoRedoManager)
            If Not undoRedoManager Is Nothing Then
                undoRedoManager.SetAfter(Me, _KeepValue, Text, -1, -1)
            End If
            _KeepValue = Me.Text
        Catch ex As Exception
        End Try

        MyBase.OnLeave(e)
    End Sub
    Protected Overrides Sub OnPreviewKeyDown(ByVal e As PreviewKeyDownEventArgs)
        ' KeyData equals Tab only when no modifier is held, so Shift+Tab takes the normal path.
        If e.KeyData = Keys.Tab Then
            If e.KeyData = Keys.Tab Then
                If Me.MoveType = 遷移タイプ.指定コントロール Then
                    If Me._NextControl IsNot Nothing Then
                        Me._NextControl.Focus()
                    End If
                    ' Marking Tab as an input key keeps the form from also moving focus to the
                    ' next tab stop.
                    e.IsInputKey = True
                Else
                    MyBase.OnPreviewKeyDown(e)
                End If
            Else
                MyBase.OnPreviewKeyDown(e)
            End If
        Else
            MyBase.OnPreviewKeyDown(e)
        End If

    End Sub
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If e.KeyData = Keys.Enter Then
            If Me.MoveType <> 遷移タイプ.なし Then
                If Me.MoveType = 遷移タイプ.次のコントロール Then
                    ' Sends a real Tab keystroke so that the form's own tab order chooses the next
                    ' control.
                    System.Windows.Forms.SendKeys.SendWait("{TAB}")
                ElseIf Me._NextControl IsNot Nothing Then
                    Me._NextControl.Focus()
                End If
                ' Stops the Enter key from going on to the box as a key press.
                e.SuppressKeyPress = True
            Else
                MyBase.OnKeyDown(e)
            End If
        Else
            MyBase.OnKeyDown(e)
        End If
    End Sub
    Public Sub SetValue(ByVal prmValue As Object)
        Try
            '共有ユニドゥバッファに格納
            Dim parentForm As System.Windows.Forms.Form
            parentForm = Me.FindForm
            Dim undoRedoManager As ComUndoRedo.UndoRedoManager
            undoRedoManager = CType(parentForm.GetType().InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, parentForm, Nothing), ComUndoRedo.UndoRedoManager)
            If Not undoRedoManager Is Nothing Then
                ' Records the current Value as the before value and prmValue as the after value,
                ' before the text is replaced.
                undoRedoManager.SetAfter(Me, Me.Value, prmValue, -1, -1)
            End If
        Catch ex As Exception
        End Try

        ' Updating _KeepValue makes a later OnLeave start from the set value rather than the text
        ' seen on entry. prmValue must not be Nothing, since ToString is called outside the Try.
        _KeepValue = prmValue.ToString

        Me.Text = prmValue.ToString
    End Sub
    ''' <summary>
    ''' Row and column are ignored here, matching the -1 this box records for both.
    ''' </summary>
    Public Sub Undo(ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal prmValue As Object)
        Me.Text = prmValue.ToString
        Me.Focus()
    End Sub

    Public Sub ClearUndoRedo()
        Try
            '共有ユニドゥバッファに格納
            Dim parentForm As System.Windows.Forms.Form
            parentForm = Me.FindForm
            Dim undoRedoManager As ComUndoRedo.UndoRedoManager
            undoRedoManager = CType(parentForm.GetType().InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, parentForm, Nothing), ComUndoRedo.UndoRedoManager)
            If Not undoRedoManager Is Nothing Then
                ' Drops whatever the manager holds for this box, and lookup failures are swallowed
                ' as in OnLeave.
                undoRedoManager.ControlClear(Me)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ContextMenuCut(ByVal sender As Object, ByVal e As EventArgs)
        ' SendKeys targets the focused control, so the box's own shortcut handling does the cut,
        ' copy or paste.
        Windows.Forms.SendKeys.SendWait("^x")
    End Sub

    Private Sub ContextMenuCopy(ByVal sender As Object, ByVal e As EventArgs)
        Windows.Forms.SendKeys.SendWait("^c")
    End Sub

    Private Sub ContextMenuPaste(ByVal sender As Object, ByVal e As EventArgs)
        Windows.Forms.SendKeys.SendWait("^v")
    End Sub

    Private Sub ContextMenuClear(ByVal sender As Object, ByVal e As EventArgs)
        ' Clears the text directly without going through SetValue, so nothing is recorded until
        ' the box is left.
        Me.Text = String.Empty
    End Sub
End Class
