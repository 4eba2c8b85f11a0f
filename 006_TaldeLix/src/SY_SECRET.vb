''' <summary>
''' Data holder for SecretCd and SecretNm, defaulting to -1 and empty.
''' </summary>
Public Class SY_SECRET

    Public Sub New()
    End Sub

    Public Property SecretCd() As Integer = -1
    Public Property SecretNm() As String = String.Empty

End Class
