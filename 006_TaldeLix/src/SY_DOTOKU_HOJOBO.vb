''' <summary>
''' Holds a DotokuCd, term, serial number and evaluation name. RenNo and HyokaNm carry the same Ｄ
''' and Ｅ tags as in SY_DOTOKU_HYOKA.
''' </summary>
Public Class SY_DOTOKU_HOJOBO
    Public Property DotokuCd() As String = String.Empty                         'Ｂ
    Public Property Gaki() As Integer = -1                                      'Ｃ
    Public Property RenNo() As Integer = -1                                     'Ｄ
    Public Property HyokaNm() As String = String.Empty                          'Ｅ
End Class
