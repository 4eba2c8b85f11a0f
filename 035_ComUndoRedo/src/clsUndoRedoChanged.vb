''' <summary>
''' １画面分の変更履歴（元に戻す・やり直すの積み上げ）
''' </summary>
''' <remarks>
''' 画面は対象コンボ・対象タブ・学年の選択状態で区別されます（UndoRedoManager 参照）。
''' </remarks>
Public Class clsUndoRedoChanged

    ''' <summary>
    ''' 元に戻す履歴（末尾が最新）
    ''' </summary>
    Public ReadOnly Property UndoList As New List(Of clsUndoRedoWrite)

    ''' <summary>
    ''' やり直す履歴（末尾が最新）
    ''' </summary>
    Public ReadOnly Property RedoList As New List(Of clsUndoRedoWrite)

    ''' <summary>
    ''' 変更を積み上げます。値の変わる変更では、やり直す履歴は消えます。
    ''' </summary>
    ''' <remarks>
    ''' 直前の記録と同じ対象・同じ位置で、直前が入力中（文字入力の途中）または入力エラーの時は
    ''' 直前の記録の変更後を置き換えて１件にまとめます。まとめた結果、値が元と同じになれば消します。
    ''' </remarks>
    Public Sub Add(ByVal prmWrite As clsUndoRedoWrite)
        'フォーカスが外れただけの値の変わらない記録では、やり直す履歴を残す
        If Not prmWrite.IsNoChange() Then RedoList.Clear()

        If UndoList.Count > 0 Then
            Dim last As clsUndoRedoWrite = UndoList(UndoList.Count - 1)
            ' Merging keeps the earlier record's before value and takes the new after value.
            ' Typing a and then ab in one box gives a single record from an empty string to ab.
            If last.IsSame(prmWrite.Target, prmWrite.RowCol.Row, prmWrite.RowCol.Col) AndAlso _
               ((last.Continuing AndAlso prmWrite.Syoken) OrElse last.IsError) Then
                last.AfterValue = prmWrite.AfterValue
                last.AfterSelStart = prmWrite.AfterSelStart
                last.IsError = prmWrite.IsError
                last.Continuing = prmWrite.Continuing
                ' If merging brings the value back to where it started, for example typing a and
                ' then deleting it, the record is dropped entirely.
                If last.IsNoChange() Then UndoList.Remove(last)
                Return
            End If
            '別の対象への変更で入力中は終わり
            last.Continuing = False
        End If

        ' A write that changes no value and was not merged is not stored.
        If prmWrite.IsNoChange() Then Return
        UndoList.Add(prmWrite)
    End Sub

    ''' <summary>
    ''' 入力中の記録を締めます（コントロールからフォーカスが外れた時）
    ''' </summary>
    Public Sub EndInput(ByVal prmTarget As Object, ByVal prmRow As Integer, ByVal prmCol As Integer)
        If UndoList.Count = 0 Then Return
        Dim last As clsUndoRedoWrite = UndoList(UndoList.Count - 1)
        ' Earlier records lose Continuing when a later record is added, so only the newest one
        ' needs checking.
        If last.IsSame(prmTarget, prmRow, prmCol) Then last.Continuing = False
    End Sub

    ''' <summary>
    ''' 条件に合う記録を元に戻す・やり直すの両方から削除します
    ''' </summary>
    Public Sub Remove(ByVal prmMatch As Predicate(Of clsUndoRedoWrite))
        ' Matching records are removed from both lists, so a cleared change can be neither undone
        ' nor redone.
        UndoList.RemoveAll(prmMatch)
        RedoList.RemoveAll(prmMatch)
    End Sub

End Class
