''' <summary>
''' Pairs a serial number with an evaluation name, defaulting to -1 and empty.
''' </summary>
Public Class SY_DOTOKU_HYOKA
    Public Property RenNo() As Integer = -1                                     'Ｄ
    Public Property HyokaNm() As String = String.Empty                          'Ｅ
End Class
