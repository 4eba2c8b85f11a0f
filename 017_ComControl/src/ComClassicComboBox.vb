' A list box for choosing from items that records user selection changes in the hosting form's
' undo/redo manager, moves focus on Enter or Tab according to MoveType, and ignores the mouse
' wheel. OnEnter takes a snapshot of the text. Each recorded change passes that snapshot and the
' new text to the manager, then updates the snapshot. CreateList binds a DataTable, optionally
' with a blank first row. The SelectedValue setter also matches items by their text form.
Imports System.Windows.Forms
Imports ComUndoRedo

Public Class ComClassicComboBox : Inherits ComboBox

    Public Event CustomSelectedIndexChanged(sender As Object, e As EventArgs)

    '*****************************************
    'カスタムプロパティ
    '　空白行表示　=>　既定値を表示なし（False）
    'UNDOREDO対象　=>　既定値をFalse
    '*****************************************
    Public Property FirstBrank() As Boolean = False '空白行表示有無
    Public Property Value() As String = String.Empty '選択項目値を保持
    ''' <summary>
    ''' Every extra name equals one of the first three values, so a control set to an alias gets
    ''' exactly that value's key behaviour.
    ''' </summary>
    Public Enum 遷移タイプ
        なし
        次のコントロール
        指定コントロール
        ' Names the designer files use for the same kinds.
        移動_しない = なし
        Tabのみ = なし
        Enter = 次のコントロール
        エンター = 次のコントロール
        ENTERキーで遷移 = 次のコントロール
        Tabｷｰ = 次のコントロール
        Tabオーダー = 次のコントロール
        タブキーとリターンキー = 次のコントロール
        スプレッドへ = 次のコントロール
        LR = 次のコントロール
        Dot = 次のコントロール
        CapsLock_ON = 次のコントロール
    End Enum
    Private _MoveType As 遷移タイプ = 遷移タイプ.なし
    Private _NextControl As Control = Nothing

    <System.ComponentModel.DefaultValue(GetType(遷移タイプ), "なし")>
    Public Property MoveType() As 遷移タイプ
        Get
            Return Me._MoveType
        End Get
        Set(ByVal value As 遷移タイプ)
            Me._MoveType = value
        End Set
    End Property
    <System.ComponentModel.DefaultValue(GetType(Control), "Nothing")>
    Public Property NextControl() As Control
        Get
            Return _NextControl
        End Get
        Set(ByVal value As Control)
            _NextControl = value
        End Set
    End Property
    Private _UndoRedo As Boolean = False
    <System.ComponentModel.DefaultValue(False)>
    Public Property UNDOREDO対象() As Boolean
        Get
            Return Me._UndoRedo
        End Get
        Set(ByVal value As Boolean)
            Me._UndoRedo = value
        End Set
    End Property

    ''' <summary>
    ''' The 'before' value for the next record: it is set on entry and after each recorded change.
    ''' </summary>
    Private _KeepValue As String = String.Empty 'UNDOREDO用
    Public Sub New()
        MyBase.New()

        '外見上のとアイテム高さが不一致なため
        MyBase.IntegralHeight = False
    End Sub
    Protected Overrides Sub OnEnter(e As EventArgs)
        MyBase.OnEnter(e)
        _KeepValue = MyBase.Text 'UNDOREDO用
    End Sub
    Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
        Try
            If Me.FindForm IsNot Nothing Then Me.FindForm.Cursor = Cursors.WaitCursor

            ' The Focused check limits recording to changes made while the box has focus; a change
            ' made by code while another control is focused is not recorded.
            If (Me.Focused AndAlso Me.UNDOREDO対象) Then
                Try
                    Dim w_Form As Form = Me.FindForm()
                    ' The manager is read from an UndoRedoManager property on the form by
                    ' reflection; if the property is missing or the call fails, the Catch swallows
                    ' it and nothing is recorded.
                    Dim w_Un As UndoRedoManager = DirectCast(w_Form.GetType().InvokeMember("UndoRedoManager",
                        Reflection.BindingFlags.GetProperty, Nothing, w_Form, Nothing), ComUndoRedo.UndoRedoManager)
                    If Not w_Un Is Nothing Then
                        w_Un.SetAfter(Me, _KeepValue, Me.Text, -1, -1)
                    End If
                Catch ex As Exception
                End Try
                ' Updated even when recording failed, so the next change is recorded from this
                ' text: going from "A" to "B" and then to "C" records ("A","B") and then
                ' ("B","C").
                _KeepValue = Me.Text
            End If

            MyBase.OnSelectedIndexChanged(e)

            'カスタムイベント発行
            RaiseEvent CustomSelectedIndexChanged(Me, e)

        Finally
            If Me.FindForm IsNot Nothing Then Me.FindForm.Cursor = Cursors.Default
        End Try
    End Sub

    Protected Overrides Sub OnMouseWheel(e As System.Windows.Forms.MouseEventArgs)
        ' Setting Handled without calling the base keeps the wheel from changing the selection;
        ' the cast requires the wheel arguments to be HandledMouseEventArgs.
        CType(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
    End Sub

    Protected Overrides Sub OnPreviewKeyDown(e As System.Windows.Forms.PreviewKeyDownEventArgs)
        'キーが押されたとき
        If e.KeyData = Keys.Tab Then
            'Tabキーの場合
            If _MoveType = 遷移タイプ.指定コントロール Then
                If Not _NextControl Is Nothing Then
                    _NextControl.Focus()
                End If
                e.IsInputKey = True
            Else
                MyBase.OnPreviewKeyDown(e)
            End If
        Else
            MyBase.OnPreviewKeyDown(e)
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        'キーが押されたとき
        If e.KeyData = Keys.Enter Then
            'Enterキーの場合
            If _MoveType = 遷移タイプ.なし Then
                MyBase.OnKeyDown(e)
            Else
                If _MoveType = 遷移タイプ.次のコントロール Then
                    System.Windows.Forms.SendKeys.SendWait("{TAB}")
                ElseIf Not _NextControl Is Nothing Then
                    _NextControl.Focus()
                End If
                e.SuppressKeyPress = True
            End If
        Else
            MyBase.OnKeyDown(e)
        End If
    End Sub

    ''' <summary>
    ''' 選択値（値の型が違っても、文字にして同じ値の項目を選ぶ）
    ''' </summary>
    Public Shadows Property SelectedValue() As Object
        Get
            Return MyBase.SelectedValue
        End Get
        Set(value As Object)
            MyBase.SelectedValue = value
            If value Is Nothing OrElse Equals(MyBase.SelectedValue, value) Then Return
            For i As Integer = 0 To Me.Items.Count - 1
                ' This fallback handles values of a different type: each item's ValueMember value
                ' is turned into text and compared with value.ToString(), and the first match is
                ' selected. Setting the Integer 5 selects an item whose value is the String "5".
                ' If nothing matches, the base setter's result stays.
                If Convert.ToString(Me.FilterItemOnProperty(Me.Items(i), Me.ValueMember)) = value.ToString() Then Me.SelectedIndex = i : Return
            Next
        End Set
    End Property

    ''' <summary>
    ''' リスト作成
    ''' </summary>
    ''' <param name="dt">設定するリスト</param>
    Public Sub CreateList(ByVal dt As DataTable)
        Try
            ' The blank row is inserted at index 0 of the caller's own table; columns 0 and 1 are
            ' set, so the table needs at least two columns.
            If FirstBrank = True Then
                Dim newRow As DataRow = dt.NewRow()
                newRow.Item(0) = String.Empty
                newRow.Item(1) = String.Empty
                dt.Rows.InsertAt(newRow, 0)
            End If
            Me.DataSource = dt
        Catch ex As Exception
            ' A bare Throw rethrows with the original stack trace.
            Throw
        End Try
    End Sub

End Class
