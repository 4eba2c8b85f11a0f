' Extends the inherited Number input control with a focus highlight, Enter and Tab navigation, a
' four-item context menu and undo recording. OnEnter saves the back color and the current Value in
' _KeepValue. OnLeave restores the color, hands the kept and current values to an UndoRedoManager
' property found on the parent form by reflection, then refreshes _KeepValue. SetValue records a
' programmatic change the same way before assigning it, while Undo writes a value back without
' recording it.
Option Strict On

Imports System.ComponentModel
Imports GrapeCity.Win.Input

Public Class ComNumber
    Inherits GrapeCity.Win.Input.Interop.Number

    Dim CustomMenu As ContextMenuStrip = Nothing
    ''' <summary>
    ''' Value held since focus arrived or since the last SetValue; OnLeave passes it to the undo
    ''' manager as the value before the edit.
    ''' </summary>
    Dim _KeepValue As Object

#Region "エンベロープの変数定義"
    '\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\
    '//////////////////////////////////////////////////////
    '//////////////////////////////////////////////////////
    Public Property ActiveBackColor As Color = Color.FromArgb(255, 255, 128)
    ''' <summary>
    ''' When True, OnEnter copies Text into Tag, so Tag holds the text as it was when focus arrived.
    ''' </summary>
    Private _TagSave As Boolean = False
    <Description("Tag保存")>
    Public Property TagSave As Boolean
        Get
            Return _TagSave
        End Get
        Set(value As Boolean)
            _TagSave = value
        End Set
    End Property

    ''' <summary>
    ''' Each alias shares the value of なし or 次のコントロール, so MoveType = Enter_Tab behaves exactly like
    ''' 次のコントロール, and only 指定コントロール uses NextControl.
    ''' </summary>
    Enum 遷移タイプ
        なし
        次のコントロール
        指定コントロール
        ' Names the designer files use for the same kinds.
        無し = なし
        enjo = 次のコントロール
        数値 = 次のコントロール
        数値型 = 次のコントロール
        Tabキー = 次のコントロール
        自動遷移 = 次のコントロール
        Enter_Tab = 次のコントロール
        スプレッドへ = 次のコントロール
    End Enum
    Private _MoveType As 遷移タイプ = 遷移タイプ.なし
    <DefaultValue(GetType(遷移タイプ), "なし")>
    Public Property MoveType As 遷移タイプ
        Get
            Return _MoveType
        End Get
        Set(value As 遷移タイプ)
            _MoveType = value
        End Set
    End Property

    ''' <summary>
    ''' Used only when MoveType is 指定コントロール; when it is Nothing, Enter and Tab are still consumed
    ''' and focus does not move.
    ''' </summary>
    Private _NextControl As Control = Nothing
    <DefaultValue(GetType(Control), "Nothing")>
    Public Property NextControl As Control
        Get
            Return _NextControl
        End Get
        Set(value As Control)
            _NextControl = value
        End Set
    End Property
#End Region

    '======================================================
    '======================================================
    '////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////
    '\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\
    Private _OrinalBackColor As System.Drawing.Color
    '////////////////////////////////////////////////////////
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        ' Focusing on a right click makes this control the focus owner before the context menu
        ' opens, so the keystrokes sent by its Cut, Copy and Paste items land here.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MyBase.Focus()
        End If

        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnEnter(e As EventArgs)
        _OrinalBackColor = MyBase.BackColor
        MyBase.BackColor = ActiveBackColor
        ' The value captured here is the before-value that OnLeave later records.
        _KeepValue = Me.Value

        If _TagSave = True Then
            MyBase.Tag = Me.Text
        End If

        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(e As EventArgs)
        MyBase.BackColor = _OrinalBackColor

        Try
            '元に戻す
            Dim frm As Form = Me.FindForm
            ' Looks the manager up by name on the form's runtime type, so any form exposing such a
            ' property works; if FindForm returns Nothing or the form lacks the property, the
            ' exception is swallowed below and nothing is recorded.
            Dim obj As Object = frm.GetType.InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, frm, Nothing)

            If obj IsNot Nothing Then
                CType(obj, ComUndoRedo.UndoRedoManager).SetAfter(Me, _KeepValue, Me.Value, -1, -1)
            End If


            _KeepValue = Me.Value
        Catch ex As Exception

        End Try
        MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnTextChanged(e As EventArgs)
        If MyBase.Focused = False Then
            MyBase.OnTextChanged(e)
            Exit Sub
        End If
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnPreviewKeyDown(ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ' KeyData equals Keys.Tab only with no modifiers, so Shift+Tab keeps the normal backward
        ' navigation.
        If e.KeyData = Keys.Tab Then
            If e.KeyData = Keys.Tab Then
                If _MoveType = 遷移タイプ.指定コントロール Then
                    If _NextControl IsNot Nothing Then
                        _NextControl.Focus()
                    End If
                    ' Marking Tab as an input key keeps the form from running its own Tab
                    ' navigation afterward, which would move focus again. Returning skips the base
                    ' call, so PreviewKeyDown handlers do not see this Tab.
                    e.IsInputKey = True
                    Exit Sub
                End If
            End If
        End If
        MyBase.OnPreviewKeyDown(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyData = Keys.Enter Then
            If _MoveType <> 遷移タイプ.なし Then
                If _MoveType = 遷移タイプ.次のコントロール Then
                    ' SendWait synthesizes a Tab so the form's own tab order picks the next
                    ' control; OnPreviewKeyDown lets that Tab through because MoveType is not
                    ' 指定コントロール.
                    System.Windows.Forms.SendKeys.SendWait("{TAB}")
                Else
                    If _NextControl IsNot Nothing Then
                        _NextControl.Focus()
                    End If
                End If
                ' Suppressing the key keeps Enter from reaching the base control and KeyPress,
                ' whichever branch ran.
                e.SuppressKeyPress = True
                Exit Sub
            End If
        ElseIf e.KeyData = Keys.F4 Then
            ' F4 is swallowed under every MoveType and never reaches the base control.
            e.SuppressKeyPress = True
            Exit Sub
        End If

        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnValidating(e As CancelEventArgs)
        ' Runs before the base raises Validating, so handlers already see the control cleared when
        ' its text was empty under ClearAction.ClearAll.
        If Me.ClearAction = ClearAction.ClearAll AndAlso String.IsNullOrEmpty(Me.Text) Then
            Me.Clear()
        End If
        MyBase.OnValidating(e)
    End Sub

    Public Sub SetValue(ByVal prmValue As Object)
        Try
            Dim frm As Form = Me.FindForm
            Dim obj As Object = frm.GetType.InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, frm, Nothing)

            If obj IsNot Nothing Then
                CType(obj, ComUndoRedo.UndoRedoManager).SetAfter(Me, Me.Value, prmValue, -1, -1)
            End If

           
        Catch ex As Exception

        End Try


        ' Updating _KeepValue makes a later OnLeave pass prmValue as its before-value instead of
        ' the value from before this call, so this change is not handed over a second time.
        _KeepValue = prmValue

        Me.Value = prmValue
    End Sub
    ''' <summary>
    ''' Assigns Value directly rather than through SetValue, so restoring passes nothing to
    ''' SetAfter; if focus was elsewhere, focusing runs OnEnter, which takes the restored value as
    ''' the new _KeepValue.
    ''' </summary>
    Public Sub Undo(ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal prmValue As Object)
        Me.Value = prmValue
        MyBase.Focus()
    End Sub
    Public Sub ClearUndoRedo()

        Try
            Dim frm As Form = Me.FindForm
            Dim obj As Object = frm.GetType.InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, frm, Nothing)

            If obj IsNot Nothing Then
                ' Passes this control to the manager's ControlClear; as in OnLeave, a missing form
                ' or property is ignored.
                CType(obj, ComUndoRedo.UndoRedoManager).ControlClear(Me)
            End If
        Catch ex As Exception

        End Try

    End Sub
    Public Sub New()

        MyBase.New()

        MyBase.BorderStyle = BorderStyle.FixedSingle

        '右クリックメニュー
        CustomMenu = New System.Windows.Forms.ContextMenuStrip
        CustomMenu.Items.Add("切り取り", Nothing, New System.EventHandler(AddressOf Me.ContextMenuCut))
        CustomMenu.Items.Add("コピー", Nothing, New System.EventHandler(AddressOf Me.ContextMenuCopy))
        CustomMenu.Items.Add("貼り付け", Nothing, New System.EventHandler(AddressOf Me.ContextMenuPaste))
        CustomMenu.Items.Add("クリア", Nothing, New System.EventHandler(AddressOf Me.ContextMenuClear))

        Me.ContextMenuStrip = CustomMenu
        ' An empty string here makes a null value display as blank text.
        MyBase.DisplayFormat.Null = String.Empty
        MyBase.Spin.Enabled = False
        MyBase.DropDown.Enabled = False
    End Sub

    '''--------------------------------------------------------------------------------
    ''' <summary>
    ''' 切り取りコンテキストメニュークリック時の処理 </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    '''--------------------------------------------------------------------------------
    Private Sub ContextMenuCut(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Windows.Forms.SendKeys.SendWait("^x")
    End Sub

    '''--------------------------------------------------------------------------------
    ''' <summary>
    ''' コピーコンテキストメニュークリック時の処理 </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    '''--------------------------------------------------------------------------------
    Private Sub ContextMenuCopy(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Windows.Forms.SendKeys.SendWait("^c")
    End Sub

    '''--------------------------------------------------------------------------------
    ''' <summary>
    ''' 貼り付けコンテキストメニュークリック時の処理 </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    '''--------------------------------------------------------------------------------
    Private Sub ContextMenuPaste(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Windows.Forms.SendKeys.SendWait("^v")
    End Sub

    '''--------------------------------------------------------------------------------
    ''' <summary>
    ''' クリアコンテキストメニュークリック時の処理 </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    '''--------------------------------------------------------------------------------
    Private Sub ContextMenuClear(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clears through Text; when ClearAction is ClearAll, OnValidating later turns this empty
        ' text into a Clear call.
        Me.Text = String.Empty
    End Sub
End Class
