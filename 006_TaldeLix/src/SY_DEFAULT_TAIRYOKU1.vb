''' <summary>
''' Maps a sex and an item (1 for minimum, 2 for maximum, per its comment) to a rank and its upper
''' bound. Numeric fields default to -1.
''' </summary>
Public Class SY_DEFAULT_TAIRYOKU1
    Public Property Sex() As Integer = -1                                               '性別
    Public Property Item() As Integer = -1                                             '項目（1:最小値,2:最大値）
    Public Property Rank() As String = String.Empty                                     'ランク
    Public Property Upper() As Decimal = Decimal.MinusOne                               '上限値
End Class
