''' <summary>
''' Pairs a grade and a rank with an upper bound value, keyed by grade instead of by sex.
''' </summary>
Public Class SY_DEFAULT_TAIRYOKU2
    Public Property Nen() As Integer = -1                                               '学年
    Public Property Rank() As String = String.Empty                               'ランク
    Public Property Upper() As Decimal = Decimal.MinusOne                               '上限値
End Class
