''' <summary>
''' Holds KomokuId and NEN, and ToString returns HyoujiNm, so anything showing the object through
''' ToString displays that text.
''' </summary>
Public Class FX_DBUNREI_NEN
    Public Property KomokuId As Integer = -1
    Public Property NEN As Integer = -1
    Public Property HyoujiNm As String = String.Empty

    Public Overrides Function ToString() As String
        Return HyoujiNm
    End Function
End Class
