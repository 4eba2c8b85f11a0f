' Four cache classes each read one whole table (S_DBUNREI, S_DBUNREI_KOMOKU, S_DBUNREI_NEN and
' S_DBUNREI_POINT) once in their constructor into a public LIST. They then answer lookups with
' linear scans of that list. The lookups narrow by KomokuId, then NEN, then Point, and none of the
' classes queries again after construction, so table changes are seen only by a new instance.
' Integer columns go through gfncNullDefInt after ToString, and text columns keep their ToString
' value. The FindData methods here return Nothing on a miss, unlike LIST_FX_CHIRYO.FindData, which
' returns an empty object.
Imports System.Text
Imports ComLib
Imports ComLib.DB
Imports ComShare

''' <summary>FX_DBUNREI</summary>
''' <remarks></remarks>
Public Class LIST_FX_DBUNREI
    Public Property LIST() As List(Of FX_DBUNREI) = Nothing
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' Loads the table at once, and any query or conversion error is rethrown out of New.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList()
        Try
            LIST = New List(Of FX_DBUNREI)
            ' The DataTable is disposed as soon as its rows have been copied, so LIST is the only
            ' copy kept.
            Using dt As DataTable = SelectData()
                For Each dr As DataRow In dt.Rows
                    Dim buff As New FX_DBUNREI
                    ' Each numeric column's ToString result passes through gfncNullDefInt, while
                    ' Bunrei stays a string, with DBNull becoming empty.
                    buff.NEN = gfncNullDefInt(dr("NEN").ToString)
                    buff.KomokuId = gfncNullDefInt(dr("KomokuId").ToString)
                    buff.Point = gfncNullDefInt(dr("Point").ToString)
                    buff.Bunrei = dr("Bunrei").ToString
                    buff.Id = gfncNullDefInt(dr("Id").ToString)
                    LIST.Add(buff)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim dt As DataTable = Nothing

            Dim strSQL As New StringBuilder
            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      KomokuId")
            strSQL.AppendLine("     ,NEN")
            strSQL.AppendLine("     ,Point")
            strSQL.AppendLine("     ,Bunrei")
            strSQL.AppendLine("     ,Id")
            strSQL.AppendLine(" FROM ")
            strSQL.AppendLine("     S_DBUNREI ")
            strSQL.AppendLine(" WHERE ")
            ' This condition is always true, so the whole table is loaded.
            strSQL.AppendLine("     0 = 0 ")
            ' This class has no lookups, so the sort order here (KomokuId, NEN, Point, Id) is the
            ' order callers see when they iterate LIST.
            strSQL.AppendLine(" ORDER BY ")
            strSQL.AppendLine("      KomokuId ")
            strSQL.AppendLine("     ,NEN ")
            strSQL.AppendLine("     ,Point ")
            strSQL.AppendLine("     ,Id ")

            dt = _DB.Fill(strSQL.ToString)
            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
''' <summary>FX_DBUNREI_KOMOKU</summary>
''' <remarks></remarks>
Public Class LIST_FX_DBUNREI_KOMOKU
    ''' <summary>
    ''' Filled once by the constructor. It is public and settable, and FindData scans whatever list
    ''' it holds at the time of the call.
    ''' </summary>
    Public Property LIST() As List(Of FX_DBUNREI_KOMOKU) = Nothing
    Private _DB As clsDB = Nothing

    Public Sub New(ByVal prmDB As clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList()
        Try
            LIST = New List(Of FX_DBUNREI_KOMOKU)
            Using dt As DataTable = SelectData()
                For Each dr As DataRow In dt.Rows
                    Dim buff As New FX_DBUNREI_KOMOKU
                    buff.KomokuId = gfncNullDefInt(dr("KomokuId").ToString)
                    buff.KomokuNm = dr("KomokuNm").ToString
                    LIST.Add(buff)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim dt As DataTable = Nothing

            Dim strSQL As New StringBuilder
            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      KomokuId")
            strSQL.AppendLine("     ,KomokuNm")
            strSQL.AppendLine(" FROM ")
            strSQL.AppendLine("     S_DBUNREI_KOMOKU ")
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" ORDER BY ")
            strSQL.AppendLine("      KomokuId ")

            dt = _DB.Fill(strSQL.ToString)
            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Linear scan that returns the first entry with the given KomokuId, or Nothing when none
    ''' matches. If KomokuId repeats, only the first row in query order is ever returned.
    ''' </summary>
    Public Function FindData(ByVal prmKomokuId As Integer) As FX_DBUNREI_KOMOKU
        For Each dt As FX_DBUNREI_KOMOKU In LIST
            If dt.KomokuId = prmKomokuId Then Return dt
        Next
        Return Nothing
    End Function

End Class
''' <summary>FX_DBUNREI_NEN</summary>
''' <remarks></remarks>
Public Class LIST_FX_DBUNREI_NEN
    Public Property LIST() As List(Of FX_DBUNREI_NEN) = Nothing
    Private _DB As clsDB = Nothing

    Public Sub New(ByVal prmDB As clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList()
        Try
            LIST = New List(Of FX_DBUNREI_NEN)
            Using dt As DataTable = SelectData()
                For Each dr As DataRow In dt.Rows
                    Dim buff As New FX_DBUNREI_NEN
                    buff.KomokuId = gfncNullDefInt(dr("KomokuId").ToString)
                    buff.NEN = gfncNullDefInt(dr("NEN").ToString)
                    buff.HyoujiNm = dr("HyoujiNm").ToString
                    LIST.Add(buff)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim dt As DataTable = Nothing

            Dim strSQL As New StringBuilder
            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      KomokuId")
            strSQL.AppendLine("     ,NEN")
            strSQL.AppendLine("     ,HyoujiNm")
            strSQL.AppendLine(" FROM ")
            strSQL.AppendLine("     S_DBUNREI_NEN ")
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" ORDER BY ")
            ' Sorted by KomokuId and then NEN, so FindList returns the rows for one item in
            ' ascending NEN order.
            strSQL.AppendLine("      KomokuId ")
            strSQL.AppendLine("     ,NEN ")

            dt = _DB.Fill(strSQL.ToString)
            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Always returns a new list, which is empty rather than Nothing when no entry matches.
    ''' </summary>
    Public Function FindList(ByVal prmKomokuId As Integer) As List(Of FX_DBUNREI_NEN)
        FindList = New List(Of FX_DBUNREI_NEN)
        For Each dt As FX_DBUNREI_NEN In LIST
            If dt.KomokuId = prmKomokuId Then FindList.Add(dt)
        Next
    End Function

    ''' <summary>
    ''' Both KomokuId and NEN must match. Returns the first such entry, or Nothing.
    ''' </summary>
    Public Function FindData(ByVal prmKomokuId As Integer, prmNEN As Integer) As FX_DBUNREI_NEN
        For Each dt As FX_DBUNREI_NEN In LIST
            If dt.KomokuId = prmKomokuId AndAlso dt.NEN = prmNEN Then Return dt
        Next
        Return Nothing
    End Function

End Class
''' <summary>FX_DBUNREI_POINT</summary>
''' <remarks></remarks>
Public Class LIST_FX_DBUNREI_POINT
    Public Property LIST() As List(Of FX_DBUNREI_POINT) = Nothing
    Private _DB As clsDB = Nothing

    Public Sub New(ByVal prmDB As clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList()
        Try
            LIST = New List(Of FX_DBUNREI_POINT)
            Using dt As DataTable = SelectData()
                For Each dr As DataRow In dt.Rows
                    Dim buff As New FX_DBUNREI_POINT
                    buff.KomokuId = gfncNullDefInt(dr("KomokuId").ToString)
                    buff.NEN = gfncNullDefInt(dr("NEN").ToString)
                    buff.Point = gfncNullDefInt(dr("Point").ToString)
                    buff.HyoujiNm = dr("HyoujiNm").ToString
                    LIST.Add(buff)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim dt As DataTable = Nothing

            Dim strSQL As New StringBuilder
            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      KomokuId")
            strSQL.AppendLine("     ,NEN")
            strSQL.AppendLine("     ,Point")
            strSQL.AppendLine("     ,HyoujiNm")
            strSQL.AppendLine(" FROM ")
            strSQL.AppendLine("     S_DBUNREI_POINT ")
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" ORDER BY ")
            ' Sorted by KomokuId and Point but not NEN, so rows of different NEN interleave in
            ' LIST. For example, rows (1,2,5), (1,1,3) and (1,2,1) as (KomokuId, NEN, Point) load
            ' in Point order 1, 3, 5, and FindList(1, 2) returns Points 1 and 5.
            strSQL.AppendLine("      KomokuId ")
            strSQL.AppendLine("     ,Point ")

            dt = _DB.Fill(strSQL.ToString)
            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Filters on both KomokuId and NEN, keeping LIST order. The result is an empty list when
    ''' nothing matches.
    ''' </summary>
    Public Function FindList(ByVal prmKomokuId As Integer, ByVal prmNEN As Integer) As List(Of FX_DBUNREI_POINT)
        FindList = New List(Of FX_DBUNREI_POINT)
        For Each dt As FX_DBUNREI_POINT In LIST
            If dt.KomokuId = prmKomokuId AndAlso dt.NEN = prmNEN Then FindList.Add(dt)
        Next
    End Function

    ''' <summary>
    ''' All three keys must match. Returns Nothing on a miss, so callers must check for Nothing
    ''' before reading fields.
    ''' </summary>
    Public Function FindData(ByVal prmKomokuId As Integer, prmNEN As Integer, ByVal prmPoint As Integer) As FX_DBUNREI_POINT
        For Each dt As FX_DBUNREI_POINT In LIST
            If dt.KomokuId = prmKomokuId AndAlso dt.NEN = prmNEN AndAlso dt.Point = prmPoint Then Return dt
        Next
        Return Nothing
    End Function

End Class
