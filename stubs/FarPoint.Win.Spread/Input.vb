' Stand-in for FarPoint Spread for Windows Forms (a plain grid), written from this program's calls.
' This file: keystrokes, input maps (key -> action name), action maps (name -> action) and the
' built-in action names.

Imports System.Windows.Forms

Namespace FarPoint.Win.Spread

    ''' <summary>A key with its modifiers, or a typed character.</summary>
    <Serializable>
    Public Class Keystroke
        Public Sub New(ByVal keyCode As Keys, ByVal modifiers As Keys)
            Me.KeyCode = keyCode
            Me.Modifiers = modifiers
        End Sub

        Public Sub New(ByVal keyCode As Keys)
            Me.New(keyCode And Keys.KeyCode, keyCode And Keys.Modifiers)
        End Sub

        Public Sub New(ByVal keyChar As Char)
            Me.KeyChar = keyChar
        End Sub

        Public ReadOnly Property KeyCode As Keys
        Public ReadOnly Property Modifiers As Keys
        Public ReadOnly Property KeyChar As Char

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim other As Keystroke = TryCast(obj, Keystroke)
            If other Is Nothing Then Return False
            Return other.KeyCode = KeyCode AndAlso other.Modifiers = Modifiers AndAlso other.KeyChar = KeyChar
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return CInt(KeyCode) Xor (CInt(Modifiers) >> 8) Xor AscW(KeyChar)
        End Function
    End Class

    ''' <summary>Keystrokes and the action name each one runs; a key not found here is looked up in Parent.</summary>
    Public Class InputMap
        Private ReadOnly _Map As New Dictionary(Of Keystroke, Object)

        Public Property Parent As InputMap

        Public Sub Put(ByVal keystroke As Keystroke, ByVal actionMapKey As Object)
            _Map(keystroke) = actionMapKey
        End Sub

        Public Function [Get](ByVal keystroke As Keystroke) As Object
            Dim value As Object = Nothing
            If _Map.TryGetValue(keystroke, value) Then Return value
            If Parent IsNot Nothing Then Return Parent.Get(keystroke)
            Return Nothing
        End Function

        Public Sub Remove(ByVal keystroke As Keystroke)
            _Map.Remove(keystroke)
        End Sub

        Public Sub Clear()
            _Map.Clear()
        End Sub

        ''' <summary>True when the key has an entry here or in a parent (an entry of Nothing counts).</summary>
        Friend Function Has(ByVal keystroke As Keystroke) As Boolean
            If _Map.ContainsKey(keystroke) Then Return True
            If Parent IsNot Nothing Then Return Parent.Has(keystroke)
            Return False
        End Function
    End Class

    ''' <summary>Something a key can run. The sender is the grid's SpreadView.</summary>
    Public MustInherit Class Action
        Public MustOverride Sub PerformAction(ByVal sender As Object)
    End Class

    ''' <summary>Action names and the actions they run.</summary>
    Public Class ActionMap
        Private ReadOnly _Map As New Dictionary(Of Object, Action)

        Public Property Parent As ActionMap

        Public Sub Put(ByVal key As Object, ByVal action As Action)
            _Map(key) = action
        End Sub

        Public Function [Get](ByVal key As Object) As Action
            Dim value As Action = Nothing
            If key IsNot Nothing AndAlso _Map.TryGetValue(key, value) Then Return value
            If Parent IsNot Nothing Then Return Parent.Get(key)
            Return Nothing
        End Function

        Public Sub Remove(ByVal key As Object)
            _Map.Remove(key)
        End Sub
    End Class

    ''' <summary>The names of the grid's own actions, used as input map entries.</summary>
    Public NotInheritable Class SpreadActions
        Private Sub New()
        End Sub

        Public Shared ReadOnly None As Object = "None"
        Public Shared ReadOnly StartEditing As Object = "StartEditing"
        Public Shared ReadOnly StartEditingFormula As Object = "StartEditingFormula"
        Public Shared ReadOnly StopEditing As Object = "StopEditing"
        Public Shared ReadOnly CancelEditing As Object = "CancelEditing"
        Public Shared ReadOnly ClearCell As Object = "ClearCell"
        Public Shared ReadOnly DateTimeNow As Object = "DateTimeNow"
        Public Shared ReadOnly ShowSubEditor As Object = "ShowSubEditor"
        Public Shared ReadOnly ComboShowList As Object = "ComboShowList"
        Public Shared ReadOnly Undo As Object = "Undo"
        Public Shared ReadOnly Redo As Object = "Redo"
        Public Shared ReadOnly ClipboardCopy As Object = "ClipboardCopy"
        Public Shared ReadOnly ClipboardCopyAsStringSkipHidden As Object = "ClipboardCopyAsStringSkipHidden"
        Public Shared ReadOnly ClipboardCut As Object = "ClipboardCut"
        Public Shared ReadOnly ClipboardCutDataOnly As Object = "ClipboardCutDataOnly"
        Public Shared ReadOnly ClipboardPasteAll As Object = "ClipboardPasteAll"
        Public Shared ReadOnly ClipboardPasteValues As Object = "ClipboardPasteValues"
        Public Shared ReadOnly SelectRow As Object = "SelectRow"
        Public Shared ReadOnly SelectColumn As Object = "SelectColumn"
        Public Shared ReadOnly SelectSheet As Object = "SelectSheet"
        Public Shared ReadOnly MoveToNextRow As Object = "MoveToNextRow"
        Public Shared ReadOnly MoveToPreviousRow As Object = "MoveToPreviousRow"
        Public Shared ReadOnly MoveToNextColumn As Object = "MoveToNextColumn"
        Public Shared ReadOnly MoveToPreviousColumn As Object = "MoveToPreviousColumn"
        Public Shared ReadOnly MoveToNextColumnVisual As Object = "MoveToNextColumnVisual"
        Public Shared ReadOnly MoveToPreviousColumnVisual As Object = "MoveToPreviousColumnVisual"
        Public Shared ReadOnly MoveToNextColumnWrap As Object = "MoveToNextColumnWrap"
        Public Shared ReadOnly MoveToPreviousColumnWrap As Object = "MoveToPreviousColumnWrap"
        Public Shared ReadOnly MoveToNextPageOfRows As Object = "MoveToNextPageOfRows"
        Public Shared ReadOnly MoveToPreviousPageOfRows As Object = "MoveToPreviousPageOfRows"
        Public Shared ReadOnly MoveToNextPageOfColumns As Object = "MoveToNextPageOfColumns"
        Public Shared ReadOnly MoveToPreviousPageOfColumns As Object = "MoveToPreviousPageOfColumns"
        Public Shared ReadOnly MoveToFirstColumn As Object = "MoveToFirstColumn"
        Public Shared ReadOnly MoveToLastColumn As Object = "MoveToLastColumn"
        Public Shared ReadOnly MoveToFirstCell As Object = "MoveToFirstCell"
        Public Shared ReadOnly MoveToLastCell As Object = "MoveToLastCell"
        Public Shared ReadOnly ExtendToNextRow As Object = "ExtendToNextRow"
        Public Shared ReadOnly ExtendToPreviousRow As Object = "ExtendToPreviousRow"
        Public Shared ReadOnly ExtendToNextColumnVisual As Object = "ExtendToNextColumnVisual"
        Public Shared ReadOnly ExtendToPreviousColumnVisual As Object = "ExtendToPreviousColumnVisual"
        Public Shared ReadOnly ExtendToNextPageOfRows As Object = "ExtendToNextPageOfRows"
        Public Shared ReadOnly ExtendToPreviousPageOfRows As Object = "ExtendToPreviousPageOfRows"
        Public Shared ReadOnly ExtendToNextPageOfColumns As Object = "ExtendToNextPageOfColumns"
        Public Shared ReadOnly ExtendToPreviousPageOfColumns As Object = "ExtendToPreviousPageOfColumns"
        Public Shared ReadOnly ExtendToFirstColumn As Object = "ExtendToFirstColumn"
        Public Shared ReadOnly ExtendToLastColumn As Object = "ExtendToLastColumn"
        Public Shared ReadOnly ExtendToFirstCell As Object = "ExtendToFirstCell"
        Public Shared ReadOnly ExtendToLastCell As Object = "ExtendToLastCell"

        Friend Shared ReadOnly All As String() = {
            "StartEditing", "StartEditingFormula", "StopEditing", "CancelEditing", "ClearCell", "DateTimeNow",
            "ShowSubEditor", "ComboShowList", "Undo", "Redo", "ClipboardCopy", "ClipboardCopyAsStringSkipHidden",
            "ClipboardCut", "ClipboardCutDataOnly", "ClipboardPasteAll", "ClipboardPasteValues", "SelectRow",
            "SelectColumn", "SelectSheet", "MoveToNextRow", "MoveToPreviousRow", "MoveToNextColumn",
            "MoveToPreviousColumn", "MoveToNextColumnVisual", "MoveToPreviousColumnVisual", "MoveToNextColumnWrap",
            "MoveToPreviousColumnWrap", "MoveToNextPageOfRows", "MoveToPreviousPageOfRows", "MoveToNextPageOfColumns",
            "MoveToPreviousPageOfColumns", "MoveToFirstColumn", "MoveToLastColumn", "MoveToFirstCell", "MoveToLastCell",
            "ExtendToNextRow", "ExtendToPreviousRow", "ExtendToNextColumnVisual", "ExtendToPreviousColumnVisual",
            "ExtendToNextPageOfRows", "ExtendToPreviousPageOfRows", "ExtendToNextPageOfColumns",
            "ExtendToPreviousPageOfColumns", "ExtendToFirstColumn", "ExtendToLastColumn", "ExtendToFirstCell",
            "ExtendToLastCell"}
    End Class

    ''' <summary>One of the grid's own actions; it hands its name back to the grid.</summary>
    Friend Class BuiltInAction
        Inherits Action

        Private ReadOnly _Name As String

        Friend Sub New(ByVal name As String)
            _Name = name
        End Sub

        Public Overrides Sub PerformAction(ByVal sender As Object)
            Dim view As SpreadView = TryCast(sender, SpreadView)
            If view IsNot Nothing Then view.Owner.PerformBuiltInAction(_Name)
        End Sub
    End Class

End Namespace
