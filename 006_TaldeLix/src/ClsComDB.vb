' Loads several small database tables into in-memory lists once, at construction, and answers
' keyed lookups against them without going back to the database. Most of the list classes follow
' the same path: the constructor stores the clsDB handle and calls SelectList, which runs
' SelectData's SELECT through Fill and copies each DataRow into a new item in LIST, in the query's
' ORDER BY order. FindList and FindData write their criteria into a private FindStructure field
' and then pass the Find predicate to List.FindAll, so the criteria reach the predicate only
' through that field. In Find, a criterion holding its wildcard value (-1, an empty string or the
' default Date) matches every row. LIST_SY_BUNRUI_KOMOKU is a list itself, filled by its
' constructor and searched by ID through Pickup.
Imports System.Data.SqlClient
Imports ComLib

''' <summary>
''' Holds every S_AYUMI_HYOKANEN row as SY_AYUMI_HYOKANEN items and searches them by GSKbn, Gakisei
''' and RenNo.
''' </summary>
Public Class LIST_SY_AYUMI_HYOKANEN
    ''' <summary>
    ''' Filled once by the constructor and never refreshed, so rows written to the table later are
    ''' not seen by this instance.
    ''' </summary>
    Public Property LIST() As List(Of SY_AYUMI_HYOKANEN) = Nothing

    ''' <summary>
    ''' Kept only so SelectData can reach the database during construction.
    ''' </summary>
    Private _DB As DB.clsDB = Nothing

    ''' <summary>
    ''' Any failure while loading propagates out of the constructor, so no partially filled instance
    ''' is returned.
    ''' </summary>
    Public Sub New(ByVal prmDB As DB.clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' SelectList always assigns a new list before reading, so a successful load leaves LIST
    ''' non-null even when the table has no rows.
    ''' </summary>
    Private Sub SelectList()
        Try
            LIST = New List(Of SY_AYUMI_HYOKANEN)

            Using DT As DataTable = SelectData()
                For Each DR As DataRow In DT.Rows
                    Dim Work As New SY_AYUMI_HYOKANEN
                    ' The integer columns go through their string form into gfncNullDefInt, while
                    ' the text columns below are copied as strings directly.
                    Work.GSKbn = ComShare.clsUtil.gfncNullDefInt(DR("GSKbn").ToString())
                    Work.Gakisei = ComShare.clsUtil.gfncNullDefInt(DR("Gakisei").ToString())
                    Work.RenNo = ComShare.clsUtil.gfncNullDefInt(DR("RenNo").ToString())
                    ' ToString on a DBNull value yields an empty string, so a null column becomes
                    ' "" and never Nothing.
                    Work.Hyoka1 = DR("Hyoka1").ToString()
                    Work.Hyoka2 = DR("Hyoka2").ToString()
                    Work.Hyoka3 = DR("Hyoka3").ToString()
                    Work.Hyoka9 = DR("Hyoka9").ToString()
                    LIST.Add(Work)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The query has no WHERE clause, so the whole table is loaded; filtering happens afterwards in
    ''' memory.
    ''' </summary>
    Private Function SelectData() As DataTable
        Try
            Dim DT As DataTable = Nothing
            Dim Cmd As New Text.StringBuilder

            Cmd.AppendLine(" SELECT ")
            Cmd.AppendLine("      GSKbn ")
            Cmd.AppendLine("     ,Gakisei ")
            Cmd.AppendLine("     ,RenNo ")
            Cmd.AppendLine("     ,Hyoka1 ")
            Cmd.AppendLine("     ,Hyoka2 ")
            Cmd.AppendLine("     ,Hyoka3 ")
            Cmd.AppendLine("     ,Hyoka9 ")
            Cmd.AppendLine(" FROM ")
            Cmd.AppendLine("     S_AYUMI_HYOKANEN ")
            ' This ordering fixes which row FindData returns first when several rows match.
            Cmd.AppendLine(" ORDER BY ")
            Cmd.AppendLine("      GSKbn ")
            Cmd.AppendLine("     ,Gakisei ")
            Cmd.AppendLine("     ,RenNo ")

            ' The returned DataTable is disposed by the Using block in SelectList once the rows
            ' have been copied.
            DT = _DB.Fill(Cmd.ToString)

            SelectData = DT
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Shorthand for searching by GSKbn alone: Gakisei is passed as -1, which Find treats as "any".
    ''' </summary>
    Public Function FindList(ByVal prmGSKbn As Integer) As List(Of SY_AYUMI_HYOKANEN)
        Try
            FindList = FindList(prmGSKbn, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' RenNo is forced to the wildcard, so the result is every row for the given GSKbn and Gakisei;
    ''' passing -1 for either argument widens the search to all values of that column.
    ''' </summary>
    Public Function FindList(ByVal prmGSKbn As Integer _
                            , ByVal prmGakisei As Integer) As List(Of SY_AYUMI_HYOKANEN)
        Try
            _FindStructure.GSKbn = prmGSKbn
            _FindStructure.Gakisei = prmGakisei
            _FindStructure.RenNo = -1

            ' FindAll returns a new list holding the same item objects as LIST, so changes made to
            ' those items are visible through LIST too.
            FindList = LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' With all three keys given, this returns the first row in GSKbn, Gakisei, RenNo order; for
    ''' example FindData(1, 2, -1) returns the row with the lowest RenNo among those with GSKbn 1
    ''' and Gakisei 2.
    ''' </summary>
    Public Function FindData(ByVal prmGSKbn As Integer _
                             , ByVal prmGakisei As Integer _
                             , ByVal prmRenNo As Integer) As SY_AYUMI_HYOKANEN
        Try
            _FindStructure.GSKbn = prmGSKbn
            _FindStructure.Gakisei = prmGakisei
            _FindStructure.RenNo = prmRenNo

            Dim w_findList As List(Of SY_AYUMI_HYOKANEN)
            w_findList = LIST.FindAll(AddressOf Find)

            ' When nothing matches, a freshly constructed empty item is returned rather than
            ' Nothing, so callers must tell "not found" apart by the item's field values.
            If (w_findList.Count = 0) Then
                Return New SY_AYUMI_HYOKANEN
            Else
                Return w_findList(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Holds the current search criteria; -1 in any field means that column is not filtered.
    ''' </summary>
    Private Structure FindStructure
        Dim GSKbn As Integer
        Dim Gakisei As Integer
        Dim RenNo As Integer
    End Structure

    ''' <summary>
    ''' Shared by every FindList and FindData call on this instance, so each search overwrites all
    ''' fields before it calls FindAll.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing

    ''' <summary>
    ''' Used as the Predicate for List.FindAll; it reads its criteria from _FindStructure and not
    ''' from parameters.
    ''' </summary>
    Private Function Find(ByVal x As SY_AYUMI_HYOKANEN) As Boolean
        Try
            ' Each bracket is true when the column equals the criterion or the criterion is -1; a
            ' row is kept only when all three brackets are true. For example, criteria (3, -1, -1)
            ' keep every row whose GSKbn is 3.
            If (x.GSKbn = _FindStructure.GSKbn Or _FindStructure.GSKbn = -1) And _
               (x.Gakisei = _FindStructure.Gakisei Or _FindStructure.Gakisei = -1) And _
           (x.RenNo = _FindStructure.RenNo Or _FindStructure.RenNo = -1) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class

''' <summary>
''' Inherits List directly, so callers enumerate or index this object itself instead of a LIST
''' property.
''' </summary>
Public Class LIST_SY_BUNRUI_KOMOKU
    Inherits List(Of SY_BUNRUI_KOMOKU)

    ''' <summary>
    ''' Unlike the other classes here, this loads only the rows for a single NENDO and maps each row
    ''' to an object through SqlSupporter.CreateObject instead of copying columns by hand.
    ''' </summary>
    Public Sub New(ByVal DB As ComLib.DB.clsDB)
        Dim sb As New ComLib.StringBuilderEx
        With sb
            .AppendLine("SELECT")
            .AppendLine("    *")
            .AppendLine("FROM")
            .AppendLine("    S_BUNRUI_KOMOKU")
            .AppendLine("WHERE")
            ' The NENDO filter takes its value from ComShare.GL.clsGlobal.G_Nendo as it stands
            ' when this constructor runs; a later change to that value does not reload the list.
            .AppendLine("    NENDO = {0}", ComShare.GL.clsGlobal.G_Nendo)
            .AppendLine("ORDER BY")
            .AppendLine("    ID")
        End With
        Using DT As DataTable = DB.Fill(sb.ToString())
            For Each DR As DataRow In DT.Rows
                ' Every column is selected with *, so the mapping depends on the table's columns
                ' lining up with SY_BUNRUI_KOMOKU's members.
                Dim Work As SY_BUNRUI_KOMOKU = ComLib.SqlSupporter.CreateObject(GetType(SY_BUNRUI_KOMOKU), DT, DR)
                Me.Add(Work)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Linear scan in ID order that returns the first item whose ID matches.
    ''' </summary>
    Public Function Pickup(intId As Integer) As SY_BUNRUI_KOMOKU
        For Each Key In Me
            If Key.ID = intId Then
                Return Key
            End If
        Next
        ' Unlike the FindData methods in this file, a miss returns Nothing, so callers must check
        ' for it.
        Return Nothing
    End Function
End Class

''' <summary>
''' Holds every S_CALN row as SY_CALN items, ordered by Nendo and then by date.
''' </summary>
Public Class LIST_SY_CALN

    Public Property LIST() As List(Of SY_CALN) = Nothing

    Private _DB As DB.clsDB = Nothing

    Public Sub New(ByVal prmDB As DB.clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList()
        Try
            LIST = New List(Of SY_CALN)

            Using DT As DataTable = SelectData()
                For Each DR As DataRow In DT.Rows
                    Dim Work As New SY_CALN
                    Work.Nendo = ComShare.clsUtil.gfncNullDefInt(DR("Nendo").ToString())
                    ' The date column is passed to gfncNullDefDate as the raw field value, not as
                    ' a string as the integer columns are.
                    Work.CalendarDate = ComShare.clsUtil.gfncNullDefDate(DR("Date"))
                    Work.Color = ComShare.clsUtil.gfncNullDefInt(DR("Color").ToString())
                    LIST.Add(Work)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim DT As DataTable = Nothing
            Dim Cmd As New Text.StringBuilder

            Cmd.AppendLine(" SELECT ")
            Cmd.AppendLine("      Nendo ")
            Cmd.AppendLine("     ,Date ")
            Cmd.AppendLine("     ,Color ")
            Cmd.AppendLine(" FROM ")
            Cmd.AppendLine("      S_CALN ")
            Cmd.AppendLine(" ORDER BY ")
            Cmd.AppendLine("      Nendo ")
            Cmd.AppendLine("     ,Date ")

            DT = _DB.Fill(Cmd.ToString)

            SelectData = DT
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' CalendarDate is set to Nothing, which for a Date is its default value and therefore equal to
    ''' the wildcard Find checks for, so every date in the given Nendo is returned.
    ''' </summary>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of SY_CALN)
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.CalendarDate = Nothing

            FindList = LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Passing a Date with no day part set (the default value) makes the date act as a wildcard, so
    ''' this returns the earliest row of that Nendo; passing -1 as Nendo matches the date in any
    ''' Nendo.
    ''' </summary>
    Public Function FindData(ByVal prmNendo As Integer _
                            , ByVal prmCalendarDate As Date) As SY_CALN
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.CalendarDate = prmCalendarDate

            Dim w_findList As List(Of SY_CALN)
            w_findList = LIST.FindAll(AddressOf Find)

            ' As in the other FindData methods, a miss yields an empty SY_CALN rather than
            ' Nothing.
            If (w_findList.Count = 0) Then
                Return New SY_CALN
            Else
                Return w_findList(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Structure FindStructure
        Dim Nendo As Integer
        Dim CalendarDate As Date
    End Structure

    Private _FindStructure As FindStructure = Nothing

    Private Function Find(ByVal x As SY_CALN) As Boolean
        Try
            ' The #12:00:00 AM# literal has no date part, so it equals the default Date value set
            ' by FindList.
            If (x.Nendo = _FindStructure.Nendo Or _FindStructure.Nendo = -1) And _
           (x.CalendarDate = _FindStructure.CalendarDate Or _FindStructure.CalendarDate = #12:00:00 AM#) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class

''' <summary>
''' Holds every S_CLASS_SENKA row, ordered by SenkaMode and then ClassRenNo, and searches by those
''' two keys.
''' </summary>
Public Class LIST_SY_CLASS_SENKA

    Public Property LIST() As List(Of SY_CLASS_SENKA) = Nothing

    Private _DB As DB.clsDB = Nothing

    Public Sub New(ByVal prmDB As DB.clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList()
        Try
            LIST = New List(Of SY_CLASS_SENKA)

            Using DT As DataTable = SelectData()
                For Each DR As DataRow In DT.Rows
                    Dim Work As New SY_CLASS_SENKA
                    Work.SenkaMode = ComShare.clsUtil.gfncNullDefInt(DR("SenkaMode").ToString())
                    Work.ClassRenNo = ComShare.clsUtil.gfncNullDefInt(DR("ClassRenNo").ToString())
                    Work.ClassNm = DR("ClassNm").ToString()
                    LIST.Add(Work)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim DT As DataTable = Nothing
            Dim Cmd As New Text.StringBuilder

            Cmd.AppendLine(" SELECT ")
            Cmd.AppendLine("      SenkaMode ")
            Cmd.AppendLine("     ,ClassRenNo ")
            Cmd.AppendLine("     ,ClassNm ")
            Cmd.AppendLine(" FROM ")
            Cmd.AppendLine("      S_CLASS_SENKA ")
            Cmd.AppendLine(" ORDER BY ")
            Cmd.AppendLine("      SenkaMode ")
            Cmd.AppendLine("     ,ClassRenNo ")

            DT = _DB.Fill(Cmd.ToString)

            SelectData = DT
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' ClassRenNo is set to -1, so every class under the given SenkaMode is returned in ClassRenNo
    ''' order.
    ''' </summary>
    Public Function FindList(ByVal prmSenkaMode As Integer) As List(Of SY_CLASS_SENKA)
        Try
            _FindStructure.SenkaMode = prmSenkaMode
            _FindStructure.ClassRenNo = -1

            FindList = LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the single class for the given pair; for example FindData(2, -1) returns the class
    ''' with the lowest ClassRenNo under SenkaMode 2.
    ''' </summary>
    Public Function FindData(ByVal prmSenkaMode As Integer _
                            , ByVal prmClassRenNo As Integer) As SY_CLASS_SENKA
        Try
            _FindStructure.SenkaMode = prmSenkaMode
            _FindStructure.ClassRenNo = prmClassRenNo

            Dim w_findList As List(Of SY_CLASS_SENKA)
            w_findList = LIST.FindAll(AddressOf Find)

            If (w_findList.Count = 0) Then
                Return New SY_CLASS_SENKA
            Else
                Return w_findList(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Structure FindStructure
        Dim SenkaMode As Integer
        Dim ClassRenNo As Integer
    End Structure

    Private _FindStructure As FindStructure = Nothing

    ''' <summary>
    ''' Both brackets must hold; a -1 criterion skips the comparison for that column.
    ''' </summary>
    Private Function Find(ByVal x As SY_CLASS_SENKA) As Boolean
        Try
            If (x.SenkaMode = _FindStructure.SenkaMode Or _FindStructure.SenkaMode = -1) And _
           (x.ClassRenNo = _FindStructure.ClassRenNo Or _FindStructure.ClassRenNo = -1) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class

''' <summary>
''' Loads only the S_COMMENT rows that apply to the current date; unlike the other classes it offers
''' no search methods, so callers read LIST directly.
''' </summary>
Public Class LIST_SY_COMMENT
    Public Property LIST() As List(Of SY_COMMENT) = Nothing

    Private _DB As DB.clsDB = Nothing

    Public Sub New(ByVal prmDB As DB.clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList()
        Try
            LIST = New List(Of SY_COMMENT)

            ' If the table does not exist the load stops early, leaving LIST as an empty list
            ' rather than Nothing.
            If _DB.IsExist("S_COMMENT") = False Then Exit Sub

            Using DT As DataTable = SelectData()
                For Each DR As DataRow In DT.Rows
                    Dim Work As New SY_COMMENT
                    Work.Year = ComShare.clsUtil.gfncNullDefInt(DR("Year").ToString())
                    Work.Month = ComShare.clsUtil.gfncNullDefInt(DR("Month").ToString())
                    Work.Day1 = ComShare.clsUtil.gfncNullDefInt(DR("Day1").ToString())
                    Work.Day2 = ComShare.clsUtil.gfncNullDefInt(DR("Day2").ToString())
                    Work.Hour1 = ComShare.clsUtil.gfncNullDefInt(DR("Hour1").ToString())
                    Work.Hour2 = ComShare.clsUtil.gfncNullDefInt(DR("Hour2").ToString())
                    Work.Comment1 = DR("Comment1").ToString()
                    Work.Comment2 = DR("Comment2").ToString()
                    LIST.Add(Work)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim DT As DataTable = Nothing
            Dim Cmd As New Text.StringBuilder

            Cmd.AppendLine(" SELECT ")
            Cmd.AppendLine("      Year ")
            Cmd.AppendLine("     ,Month ")
            Cmd.AppendLine("     ,Day1 ")
            Cmd.AppendLine("     ,Day2 ")
            Cmd.AppendLine("     ,Hour1 ")
            Cmd.AppendLine("     ,Hour2 ")
            Cmd.AppendLine("     ,Comment1 ")
            Cmd.AppendLine("     ,Comment2 ")
            Cmd.AppendLine(" FROM ")
            Cmd.AppendLine("      S_COMMENT ")
            Cmd.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets every following condition start with AND.
            Cmd.AppendLine("      0 = 0 ")
            Cmd.AppendLine(" AND ")
            ' A Year of 9999 matches any year; any other value must equal the current year taken
            ' from the local clock.
            Cmd.AppendLine("      ( Year = 9999 OR Year = " & Now.Year.ToString & ") ")
            Cmd.AppendLine(" AND ")
            ' A Month of 99 matches any month, in the same way as Year above.
            Cmd.AppendLine("      ( Month = 99 OR Month = " & Now.Month.ToString & ") ")
            Cmd.AppendLine(" AND ")
            ' A row applies every day when both Day1 and Day2 are 99, otherwise only when today
            ' lies between them inclusive; on the 15th, Day1 10 and Day2 20 is kept, while Day1 99
            ' and Day2 20 is dropped because 99 is not at most 15. Hour1 and Hour2 are loaded but
            ' are not filtered here.
            Cmd.AppendLine("      ((Day1 = 99 AND Day2 = 99) OR (Day1 <= " & Now.Day.ToString & " AND Day2 >= " & Now.Day.ToString & " )) ")

            DT = _DB.Fill(Cmd.ToString)

            SelectData = DT
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class

''' <summary>
''' Holds every S_DEFAULT_BUNMATSU row and searches them by SubjectCd and the Hyoka string.
''' </summary>
Public Class LIST_SY_DEFAULT_BUNMATSU

    Public Property LIST() As List(Of SY_DEFAULT_BUNMATSU) = Nothing

    Private _DB As DB.clsDB = Nothing

    Public Sub New(ByVal prmDB As DB.clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList()
        Try
            LIST = New List(Of SY_DEFAULT_BUNMATSU)

            Using DT As DataTable = SelectData()
                For Each DR As DataRow In DT.Rows
                    Dim Work As New SY_DEFAULT_BUNMATSU
                    Work.SubjectCd = ComShare.clsUtil.gfncNullDefInt(DR("SubjectCd").ToString())
                    Work.Hyoka = DR("Hyoka").ToString()
                    Work.Bunmatsu = DR("Bunmatsu").ToString()
                    LIST.Add(Work)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim DT As DataTable = Nothing
            Dim Cmd As New Text.StringBuilder

            Cmd.AppendLine(" SELECT ")
            Cmd.AppendLine("      SubjectCd ")
            Cmd.AppendLine("     ,Hyoka ")
            Cmd.AppendLine("     ,Bunmatsu ")
            Cmd.AppendLine(" FROM ")
            Cmd.AppendLine("      S_DEFAULT_BUNMATSU ")
            Cmd.AppendLine(" ORDER BY ")
            Cmd.AppendLine("      SubjectCd ")
            Cmd.AppendLine("     ,Hyoka ")

            DT = _DB.Fill(Cmd.ToString)

            SelectData = DT
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Hyoka is cleared to String.Empty, which Find treats as "any", so every row for the subject
    ''' is returned in Hyoka order.
    ''' </summary>
    Public Function FindList(ByVal prmSubjectCd As Integer) As List(Of SY_DEFAULT_BUNMATSU)
        Try
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.Hyoka = String.Empty

            FindList = LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Passing an empty string (or Nothing, which compares equal to it in Visual Basic) as prmHyoka
    ''' turns this into "first row for the subject" instead of an exact match.
    ''' </summary>
    Public Function FindData(ByVal prmSubjectCd As Integer _
                            , ByVal prmHyoka As String) As SY_DEFAULT_BUNMATSU
        Try
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.Hyoka = prmHyoka

            Dim w_findList As List(Of SY_DEFAULT_BUNMATSU)
            w_findList = LIST.FindAll(AddressOf Find)

            ' A miss returns an empty SY_DEFAULT_BUNMATSU rather than Nothing.
            If (w_findList.Count = 0) Then
                Return New SY_DEFAULT_BUNMATSU
            Else
                Return w_findList(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Structure FindStructure
        Dim SubjectCd As Integer
        Dim Hyoka As String
    End Structure

    Private _FindStructure As FindStructure = Nothing

    ''' <summary>
    ''' Matches on SubjectCd, with -1 meaning any subject, and on Hyoka, with an empty string
    ''' meaning any Hyoka.
    ''' </summary>
    Private Function Find(ByVal x As SY_DEFAULT_BUNMATSU) As Boolean
        Try
            ' Both columns must pass for the row to be kept; for example criteria (5, "") keep
            ' every row with SubjectCd 5.
            If (x.SubjectCd = _FindStructure.SubjectCd Or _FindStructure.SubjectCd = -1) And _
           (x.Hyoka = _FindStructure.Hyoka Or _FindStructure.Hyoka = String.Empty) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class
