''' <summary>
''' Links a year and a code to an aim text. NENDO's Nothing default makes it 0.
''' </summary>
Public Class SY_DOTOKU_NERAI
    Public Property NENDO() As Integer = Nothing                                '年度
    Public Property CODE() As String = String.Empty                             'コード
    Public Property NERAI() As String = String.Empty                            'ねらい
End Class
