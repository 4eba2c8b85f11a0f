''' <summary>
''' Holds a name, a code and a column number, defaulting to empty strings and zero.
''' </summary>
Public Class TenkeyKantenTangen

    ''' <summary>観点名</summary>
    Public Property KantenNm As String = String.Empty
    ''' <summary>観点コード</summary>
    Public Property KantenCd As String = String.Empty
    ''' <summary>Columns No.</summary>
    Public Property Col As Integer = 0


End Class
