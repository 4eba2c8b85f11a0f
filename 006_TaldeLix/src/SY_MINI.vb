''' <summary>
''' Data holder for SyuruiCd and SyuruiNm; ToString returns SyuruiNm, so lists show the name.
''' </summary>
Public Class SY_MINI

    Public Sub New()
    End Sub

    Public Property SyuruiCd() As Integer = -1
    Public Property SyuruiNm() As String = String.Empty

    Public Overrides Function ToString() As String
        Return SyuruiNm
    End Function

End Class
