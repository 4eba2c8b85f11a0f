''' <summary>
''' 文の語尾の変換
''' </summary>
''' <remarks>文（「。」まで）ごとに、語尾が設定の変換前の語尾なら変換後の語尾にする。</remarks>
Public Class EndWordChanged

    Private _Text As String = String.Empty

    ''' <param name="prmText">変換する文章</param>
    Public Sub New(ByVal prmText As String)
        _Text = If(prmText, String.Empty)
    End Sub

    ''' <summary>
    ''' 語尾を変換した文章
    ''' </summary>
    Public Function getEndWordChanged(ByVal prmDto As SidoWordChangedDto) As String
        If prmDto Is Nothing OrElse _Text = String.Empty Then Return _Text

        Dim sb As New System.Text.StringBuilder
        Dim pos As Integer = 0
        Do While pos < _Text.Length
            Dim idx As Integer = _Text.IndexOf("。"c, pos)
            Dim sentence As String = If(idx < 0, _Text.Substring(pos), _Text.Substring(pos, idx - pos))
            sb.Append(ChangeEnd(sentence, prmDto))
            If idx < 0 Then Exit Do
            sb.Append("。")
            pos = idx + 1
        Loop
        Return sb.ToString
    End Function

    ''' <summary>
    ''' 文の語尾を変換する（一番長く合う語尾を使う）
    ''' </summary>
    Private Shared Function ChangeEnd(ByVal prmSentence As String, ByVal prmDto As SidoWordChangedDto) As String
        For Each pair As KeyValuePair(Of String, String) In prmDto.WordList.OrderByDescending(Function(x) x.Key.Length)
            If prmSentence.EndsWith(pair.Key) Then
                Return prmSentence.Substring(0, prmSentence.Length - pair.Key.Length) & pair.Value
            End If
        Next
        Return prmSentence
    End Function

End Class
