''' <summary>
''' Data holder for MakerCd, MakerNm, NoUse and Sort; numbers default to -1 and strings to empty.
''' </summary>
Public Class SY_MAKER

    Public Sub New()
    End Sub

    Public Property MakerCd() As String = String.Empty
    Public Property MakerNm() As String = String.Empty
    Public Property NoUse() As Integer = -1
    Public Property Sort() As Integer = -1

End Class
