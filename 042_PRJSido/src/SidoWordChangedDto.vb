''' <summary>
''' 語尾変換の設定（どちらの書き方に変えるか）
''' </summary>
Public Class SidoWordChangedDto

    ''' <summary>True: である調 → です・ます調、False: です・ます調 → である調</summary>
    Public Property Desumasu As Boolean

    ''' <summary>
    ''' です・ます調 → である調（指導要録の書き方）
    ''' </summary>
    Public Shared Function CreateDearu() As SidoWordChangedDto
        Return New SidoWordChangedDto With {.Desumasu = False}
    End Function

    ''' <summary>
    ''' である調 → です・ます調（通知表の書き方）
    ''' </summary>
    Public Shared Function CreateDesumasu() As SidoWordChangedDto
        Return New SidoWordChangedDto With {.Desumasu = True}
    End Function

End Class
