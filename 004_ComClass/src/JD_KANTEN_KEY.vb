''' <summary>
''' Groups JD_KANTEN records under one JidoId and SubjectCd; the list starts as Nothing.
''' </summary>
Public Class JD_KANTEN_KEY
    Public Property JidoId As String = String.Empty
    Public Property SubjectCd As Integer = -1
    Public Property L_JD_KANTEN As List(Of JD_KANTEN) = Nothing
End Class
