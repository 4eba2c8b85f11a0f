' Builds, at construction, an in-memory collection of S_DOTOKU_NAIYO_KOMOKU rows for the year in
' GL.clsGlobal.G_Nendo, ordered by NEN then ID, and answers lookups by linear scans. The class
' inherits List, so the instance itself is the collection and the Pickup overloads iterate Me.
' GetNames builds on the single-item Pickup to turn a list of IDs into one joined string.
Imports ComLib
Imports ComLib.DB.clsDB
Imports ComShare
Imports ComControl

Public Class LIST_SY_DOTOKU_NAIYO_KOMOKU
    Inherits List(Of SY_DOTOKU_NAIYO_KOMOKU)

    Public Sub New(ByVal DB As ComLib.DB.clsDB)
        Dim sbSQL As New StringBuilderEx

        sbSQL.AppendLine("SELECT")
        sbSQL.AppendLine("    *")
        sbSQL.AppendLine("FROM")
        sbSQL.AppendLine("    S_DOTOKU_NAIYO_KOMOKU")
        sbSQL.AppendLine("WHERE")
        sbSQL.AppendLine("    NENDO = {0}", GL.clsGlobal.G_Nendo)
        sbSQL.AppendLine("ORDER BY")
        sbSQL.AppendLine("    NEN")
        sbSQL.AppendLine("   ,ID")

        Using dt As DataTable = DB.Fill(sbSQL.ToString)
            Dim obj As SY_DOTOKU_NAIYO_KOMOKU
            For Each row As DataRow In dt.Rows
                ' SqlSupporter.CreateObject builds each object from the row, which was selected
                ' with every column.
                obj = CType(SqlSupporter.CreateObject(GetType(SY_DOTOKU_NAIYO_KOMOKU), dt, row), SY_DOTOKU_NAIYO_KOMOKU)
                Me.Add(obj)
            Next
        End Using
    End Sub

    Public Function Pickup(ByVal intNen As Integer) As List(Of SY_DOTOKU_NAIYO_KOMOKU)
        Dim lst As New List(Of SY_DOTOKU_NAIYO_KOMOKU)
        For Each obj As SY_DOTOKU_NAIYO_KOMOKU In Me
            If obj.NEN = intNen Then lst.Add(obj)
        Next

        Return lst
    End Function

    Public Function Pickup(ByVal intNen As Integer, ByVal intId As Integer) As SY_DOTOKU_NAIYO_KOMOKU
        For Each obj As SY_DOTOKU_NAIYO_KOMOKU In Me
            If obj.NEN = intNen AndAlso obj.ID = intId Then
                Return obj
            End If
        Next

        ' Unlike FindData in the other lists, a missing key returns Nothing here.
        Return Nothing
    End Function

    Public Function Pickup(ByVal intNen As Integer, ByVal strCode As String) As List(Of SY_DOTOKU_NAIYO_KOMOKU)
        Dim lst As New List(Of SY_DOTOKU_NAIYO_KOMOKU)
        For Each obj As SY_DOTOKU_NAIYO_KOMOKU In Me
            If obj.NEN = intNen AndAlso obj.NERAI = strCode Then lst.Add(obj)
        Next

        Return lst
    End Function

    Public Function GetNames(ByVal intNen As Integer, ByVal lstId As List(Of Integer), ByVal strSeparator As String, _
                             ByVal blnShortName As Boolean) As String
        Dim lstString As New List(Of String)
        For Each intId As Integer In lstId
            ' Precondition: every id must exist for intNen, because Pickup returns Nothing
            ' otherwise and the name is read without a check. Names follow lstId's order: ids (3,
            ' 1) with separator "," give the name of 3, a comma, then the name of 1. An empty
            ' lstId gives an empty string.
            Dim obj As SY_DOTOKU_NAIYO_KOMOKU = Pickup(intNen, intId)
            If blnShortName Then
                lstString.Add(obj.NAME_SHORT)
            Else
                lstString.Add(obj.NAME)
            End If
        Next

        GetNames = String.Join(strSeparator, lstString.ToArray)
    End Function
End Class
