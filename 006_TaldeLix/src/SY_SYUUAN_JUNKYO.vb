''' <summary>
''' Data holder for Nen, SubjectCd, JunkyoCd, JunkyoNm, Sort and JunkyoSeiNm, defaulting to 0 or
''' empty; ToString returns JunkyoNm.
''' </summary>
Public Class SY_SYUUAN_JUNKYO

    Public Sub New()
    End Sub

    Public Property Nen() As Integer = 0
    Public Property SubjectCd() As Integer = 0
    Public Property JunkyoCd() As String = String.Empty
    Public Property JunkyoNm() As String = String.Empty
    Public Property Sort() As Integer = 0
    Public Property JunkyoSeiNm() As String = String.Empty

    Public Overrides Function ToString() As String
        Return JunkyoNm
    End Function

End Class
