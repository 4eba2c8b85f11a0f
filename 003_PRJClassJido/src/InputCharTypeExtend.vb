''' <summary>
''' Turns the 自動ふりがな choice into its stored code: "1" for あり, "2" for なし, and empty for anything
''' else. Any other enum goes through the [Enum] overload to the shared ComShare conversion, so it
''' is not treated as this choice.
''' </summary>
Public Module InputCharTypeExtend

    '自動ふりがな
    Public Function ToID(ByVal e As F_CLASS_JIDO.自動ふりがな) As String
        Select Case e
            Case F_CLASS_JIDO.自動ふりがな.あり
                Return "1"
            Case F_CLASS_JIDO.自動ふりがな.なし
                Return "2"
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' 自動ふりがな以外の区分（clsCst の先生区分・クラス区分など）は ComShare の ToID で値にする。
    ''' このモジュールの名前で呼ばれても、ほかの区分が自動ふりがなに変換されないようにする。
    ''' </summary>
    Public Function ToID(ByVal e As [Enum]) As String
        Return ComShare.CS.InputCharTypeExtend.ToID(e)
    End Function

End Module
