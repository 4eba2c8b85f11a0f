''' <summary>
''' 全画面分の変更履歴
''' </summary>
''' <remarks>
''' 画面キー（UndoRedoManager が選択状態から作る文字列）ごとに clsUndoRedoChanged を持ちます。
''' </remarks>
Public Class clsUndoRedoAll

    ''' <summary>
    ''' Keys are compared as exact strings by the dictionary's default ordinal comparer.
    ''' </summary>
    Private ReadOnly _Changed As New Dictionary(Of String, clsUndoRedoChanged)

    ''' <summary>
    ''' 画面キーの変更履歴を取得します。無ければ作成します。
    ''' </summary>
    Public Function GetChanged(ByVal prmKey As String) As clsUndoRedoChanged
        Dim changed As clsUndoRedoChanged = Nothing
        ' Never returns Nothing. A missing key gets an empty history, which is stored so that
        ' later calls share it.
        If Not _Changed.TryGetValue(prmKey, changed) Then
            changed = New clsUndoRedoChanged
            _Changed.Add(prmKey, changed)
        End If
        Return changed
    End Function

    ''' <summary>
    ''' 画面キーの変更履歴を削除します
    ''' </summary>
    Public Sub Remove(ByVal prmKey As String)
        ' A key that is not present is ignored.
        _Changed.Remove(prmKey)
    End Sub

    ''' <summary>
    ''' 画面キーが指定の文字で始まる変更履歴をすべて削除します
    ''' </summary>
    Public Sub RemoveStartsWith(ByVal prmKeyHead As String)
        ' Keys are copied with ToList first, because removing entries while enumerating Keys
        ' throws.
        For Each key As String In _Changed.Keys.Where(Function(k) k.StartsWith(prmKeyHead, StringComparison.Ordinal)).ToList()
            _Changed.Remove(key)
        Next
    End Sub

    ''' <summary>
    ''' すべての変更履歴を削除します
    ''' </summary>
    Public Sub Clear()
        _Changed.Clear()
    End Sub

End Class
