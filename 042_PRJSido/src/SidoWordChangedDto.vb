''' <summary>
''' 語尾変換の設定（変換前の語尾 → 変換後の語尾）
''' </summary>
Public Class SidoWordChangedDto

    ''' <summary>変換する語尾の組（長いものから順に調べる）</summary>
    Public Property WordList As New List(Of KeyValuePair(Of String, String))

    ''' <summary>
    ''' です・ます調 → である調（指導要録の書き方）
    ''' </summary>
    Public Shared Function CreateDearu() As SidoWordChangedDto
        Dim dto As New SidoWordChangedDto
        For Each pair As String() In New String()() {New String() {"していました", "していた"}, New String() {"しています", "している"}, _
                                                      New String() {"できました", "できた"}, New String() {"できます", "できる"}, _
                                                      New String() {"でした", "であった"}, New String() {"ました", "た"}, _
                                                      New String() {"ています", "ている"}, New String() {"ていました", "ていた"}, _
                                                      New String() {"てみました", "てみた"}, New String() {"てきました", "てきた"}, _
                                                      New String() {"行きました", "行った"}, New String() {"りました", "った"}, _
                                                      New String() {"ちました", "った"}, New String() {"いました", "った"}, _
                                                      New String() {"みました", "んだ"}, New String() {"びました", "んだ"}, _
                                                      New String() {"きました", "いた"}, New String() {"ぎました", "いだ"}, _
                                                      New String() {"です", "である"}}
            dto.WordList.Add(New KeyValuePair(Of String, String)(pair(0), pair(1)))
        Next
        Return dto
    End Function

    ''' <summary>
    ''' である調 → です・ます調（通知表の書き方）
    ''' </summary>
    Public Shared Function CreateDesumasu() As SidoWordChangedDto
        Dim dto As New SidoWordChangedDto
        For Each pair As String() In New String()() {New String() {"していた", "していました"}, New String() {"している", "しています"}, _
                                                      New String() {"できた", "できました"}, New String() {"できる", "できます"}, _
                                                      New String() {"であった", "でした"}, New String() {"ている", "ています"}, _
                                                      New String() {"である", "です"}}
            dto.WordList.Add(New KeyValuePair(Of String, String)(pair(0), pair(1)))
        Next
        Return dto
    End Function

End Class
