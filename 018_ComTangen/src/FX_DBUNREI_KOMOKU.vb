''' <summary>
''' Pairs KomokuId with KomokuNm, and ToString returns KomokuNm, so anything showing the object
''' through ToString displays that name.
''' </summary>
Public Class FX_DBUNREI_KOMOKU
    Public Property KomokuId As Integer = -1
    Public Property KomokuNm As String = String.Empty

    Public Overrides Function ToString() As String
        Return KomokuNm
    End Function
End Class
