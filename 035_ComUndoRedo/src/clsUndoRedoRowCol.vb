''' <summary>
''' 変更位置（グリッドの行・列）
''' </summary>
''' <remarks>
''' テキストボックス等のコントロール単体の変更は行・列とも -1 で記録されます。
''' </remarks>
Public Class clsUndoRedoRowCol

    ''' <summary>
    ''' 行インデックス
    ''' </summary>
    Public ReadOnly Property Row As Integer

    ''' <summary>
    ''' 列インデックス
    ''' </summary>
    Public ReadOnly Property Col As Integer

    Public Sub New(ByVal prmRow As Integer, ByVal prmCol As Integer)
        Row = prmRow
        Col = prmCol
    End Sub

    ''' <summary>
    ''' 同じ位置かどうか
    ''' </summary>
    Public Function IsSame(ByVal prmRow As Integer, ByVal prmCol As Integer) As Boolean
        Return Row = prmRow AndAlso Col = prmCol
    End Function

End Class
