''' <summary>
''' Data holder pairing TagName with RenNo, defaulting to empty and -1.
''' </summary>
Public Class SY_MIMAMORI_TAG

    Public Sub New()
    End Sub

    Public Property TagName() As String = String.Empty
    Public Property RenNo() As Integer = -1

End Class
