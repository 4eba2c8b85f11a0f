''' <summary>
''' Plain data holder with no logic: three integer properties start at -1, and one string property
''' starts empty.
''' </summary>
Public Class SY_TOKUGAKU_SUBJECT

    Public Sub New()

    End Sub

    Public Property Nen() As Integer = -1
    Public Property Gaki() As Integer = -1
    Public Property SubjectCd() As Integer = -1
    Public Property Yobi1() As String = String.Empty

End Class
