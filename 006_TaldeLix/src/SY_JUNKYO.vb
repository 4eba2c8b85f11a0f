''' <summary>
''' Pairs a code with a name, and ToString returns the name so list controls show it.
''' </summary>
Public Class SY_JUNKYO

    Public Property JunkyoCd As String = String.Empty               '【KEY】順教科コード
    Public Property JunkyoNm As String = String.Empty               '順教科名

    Public Overrides Function ToString() As String
        Return JunkyoNm
    End Function
End Class
