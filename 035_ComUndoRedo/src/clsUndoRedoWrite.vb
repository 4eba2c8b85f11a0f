''' <summary>
''' 元に戻す・やり直すの１件分（書込み前後の値）
''' </summary>
''' <remarks>
''' 書き戻しは対象のメソッドを名前で呼び出します（遅延バインディング）。
''' ComSpread・ComMask・ComNumber は Undo(行, 列, 値)、
''' ComEdit・ComClassicComboBox2・ComSpread は UndoEx(行, 列, 値, カーソル位置) を持っています。
''' どちらも持たないコントロール（ComClassicComboBox 等）は Text に書き戻します。
''' </remarks>
Public Class clsUndoRedoWrite

#Region "プロパティ"
    ''' <summary>
    ''' 変更されたコントロール（グリッドの場合はグリッド本体）
    ''' </summary>
    Public ReadOnly Property Target As Object

    ''' <summary>
    ''' 変更位置
    ''' </summary>
    Public ReadOnly Property RowCol As clsUndoRedoRowCol

    ''' <summary>
    ''' 変更前の値
    ''' </summary>
    Public Property BeforeValue As Object

    ''' <summary>
    ''' 変更後の値
    ''' </summary>
    Public Property AfterValue As Object

    ''' <summary>
    ''' 元に戻した時のカーソル位置（-1:末尾）
    ''' </summary>
    Public Property BeforeSelStart As Integer = -1

    ''' <summary>
    ''' やり直した時のカーソル位置（-1:末尾）
    ''' </summary>
    Public Property AfterSelStart As Integer = -1

    ''' <summary>
    ''' 文字入力（所見入力）の記録かどうか。書き戻しに UndoEx を使います。
    ''' </summary>
    Public Property Syoken As Boolean = False

    ''' <summary>
    ''' 入力中かどうか。同じ対象への続けての文字入力はこの１件にまとめます。
    ''' </summary>
    Public Property Continuing As Boolean = False

    ''' <summary>
    ''' 入力エラーの値かどうか。次の同じ位置への書込みはこの１件にまとめます。
    ''' </summary>
    Public Property IsError As Boolean = False
#End Region

    Public Sub New(ByVal prmTarget As Object, ByVal prmBefore As Object, ByVal prmAfter As Object, ByVal prmRow As Integer, ByVal prmCol As Integer)
        Target = prmTarget
        BeforeValue = prmBefore
        AfterValue = prmAfter
        RowCol = New clsUndoRedoRowCol(prmRow, prmCol)
    End Sub

    ''' <summary>
    ''' 同じ対象・同じ位置かどうか
    ''' </summary>
    Public Function IsSame(ByVal prmTarget As Object, ByVal prmRow As Integer, ByVal prmCol As Integer) As Boolean
        Return Target Is prmTarget AndAlso RowCol.IsSame(prmRow, prmCol)
    End Function

    ''' <summary>
    ''' 変更前と変更後が同じ値かどうか（Nothing は空文字とみなします）
    ''' </summary>
    Public Function IsNoChange() As Boolean
        Return ValueText(BeforeValue) = ValueText(AfterValue)
    End Function

    ''' <summary>
    ''' 元に戻す（変更前の値を書き戻す）
    ''' </summary>
    Public Sub Undo()
        Write(BeforeValue, BeforeSelStart)
    End Sub

    ''' <summary>
    ''' やり直す（変更後の値を書き戻す）
    ''' </summary>
    Public Sub Redo()
        Write(AfterValue, AfterSelStart)
    End Sub

    Private Sub Write(ByVal prmValue As Object, ByVal prmSelStart As Integer)
        Dim targetType As Type = Target.GetType()

        If Syoken AndAlso targetType.GetMethod("UndoEx", New Type() {GetType(Integer), GetType(Integer), GetType(Object), GetType(Integer)}) IsNot Nothing Then
            Target.UndoEx(RowCol.Row, RowCol.Col, ValueText(prmValue), prmSelStart)
        ElseIf targetType.GetMethod("Undo", New Type() {GetType(Integer), GetType(Integer), GetType(Object)}) IsNot Nothing Then
            Target.Undo(RowCol.Row, RowCol.Col, prmValue)
        Else
            'Undoを持たないコントロールはTextに戻す
            Dim ctrl As Control = CType(Target, Control)
            ctrl.Text = ValueText(prmValue)
            ctrl.Focus()
        End If
    End Sub

    Private Shared Function ValueText(ByVal prmValue As Object) As String
        If prmValue Is Nothing OrElse IsDBNull(prmValue) Then Return String.Empty
        Return prmValue.ToString()
    End Function

End Class
