''' <summary>
''' Holds one holiday entry: a year, the holiday date and a schedule text, which start as -1, the
''' default Date and an empty string.
''' </summary>
Public Class SY_DEFAULT_SAIJITSU
    Public Property Nendo() As Integer = -1                                                 '年度
    Public Property SaijitsuDate() As Date = New Date                                       '祭日付
    Public Property Yotei() As String = String.Empty                                        '予定
End Class
