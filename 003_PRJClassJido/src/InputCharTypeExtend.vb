Public Module InputCharTypeExtend

    '自動ふりがな
    Public Function ToID(ByVal e As F_CLASS_JIDO.自動ふりがな) As String
        ' Gives the display mode codes stored in _FNameMode. Any other value returns an empty
        ' string.
        Select Case e
            Case F_CLASS_JIDO.自動ふりがな.あり
                Return "1"
            Case F_CLASS_JIDO.自動ふりがな.なし
                Return "2"
            Case Else
                Return String.Empty
        End Select
    End Function

End Module
