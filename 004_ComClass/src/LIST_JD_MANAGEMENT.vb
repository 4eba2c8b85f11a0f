' Loads every row of D_JIDO_MANAGEMENT into memory when the object is built and indexes the rows
' two ways: by a year-and-grade key and by management number. Lookups and the Pickup functions are
' answered from that cache. SetData and SetDeleteFlag change only the cache. The instance
' updateD_JIDO_MANAGEMENT then saves by deleting every table row and inserting each LIST entry
' that is not flagged. The shared overload changes one row's Status directly in the database and
' never touches a cache. The RenkeiNo column is optional: reads fall back to an empty string, and
' inserts leave it out when the table lacks it.
Option Strict On
Option Explicit On
Imports System.Text
Imports ComShare.clsUtil
Imports ComLib.DB

''' <summary>
''' In-memory copy of the whole D_JIDO_MANAGEMENT table, read once in the constructor. LIST is
''' what a full save writes back. KEY1 and Nendo are filled only by SelectList; KEY2 also by SetData.
''' </summary>
Public Class LIST_JD_MANAGEMENT
    ''' <summary>テーブルの一覧</summary>
    Public Property LIST As List(Of JD_MANAGEMENT) = Nothing
    ''' <summary>
    ''' Maps the string Nendo.ToString &amp; Nen.ToString to that pair's records in query order. The
    ''' parts have no separator, so Nendo 5 with Nen 12 and Nendo 51 with Nen 2 both give the key
    ''' "512" and share one list. The lists keep the objects loaded here, so records that SetData
    ''' adds or replaces never appear in FindList results.
    ''' </summary>
    Public Property KEY1 As Hashtable = Nothing
    ''' <summary>
    ''' Maps ManagementNo to its record object; these are the same instances held in LIST and in the
    ''' KEY1 lists.
    ''' </summary>
    Public Property KEY2 As Hashtable = Nothing
    ''' <summary>
    ''' Holds the distinct Nendo values in first-seen order, which is ascending because the query
    ''' sorts by Nendo first.
    ''' </summary>
    Public Property Nendo As List(Of Integer) = Nothing

    ''' <summary>コンストラクタ</summary>
    Dim _DB As clsDB = Nothing
    ''' <summary>
    ''' _DB is assigned before SelectList because SelectData and the later saves run through it. Any
    ''' load failure, such as a repeated ManagementNo, leaves New by an exception, so no half-filled
    ''' instance is returned.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB)

        Try
            _DB = prmDB

            SelectList()

        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its stack trace kept; every Catch in
            ' this class does only this.
            Throw
        End Try

    End Sub
    ''' <summary>テーブルを読み込みます。</summary>
    Private Sub SelectList()

        Try

            ' All four collections are created fresh here, so the indexes are built from empty on
            ' each load.
            Me.LIST = New List(Of JD_MANAGEMENT)
            Me.KEY1 = New Hashtable
            Me.KEY2 = New Hashtable
            Me.Nendo = New List(Of Integer)

            Using DT As DataTable = Me.SelectData

                For Each DR As DataRow In DT.Rows
                    Dim DAT As New JD_MANAGEMENT
                    ' For a DBNull value ToString gives an empty string; the numeric columns then
                    ' pass that text through gfncNullDefInt.
                    DAT.ManagementNo = DR.Item("ManagementNo").ToString
                    DAT.Nendo = gfncNullDefInt(DR.Item("Nendo").ToString)
                    DAT.Nen = gfncNullDefInt(DR.Item("Nen").ToString)
                    DAT.Kumi = DR.Item("Kumi").ToString
                    DAT.SyusekiNo = gfncNullDefInt(DR.Item("SyusekiNo").ToString)
                    DAT.Name = DR.Item("Name").ToString
                    DAT.FName = DR.Item("FName").ToString
                    DAT.Sex = DR.Item("Sex").ToString
                    DAT.Seinen = gfncNullDefInt(DR.Item("Seinen").ToString)
                    DAT.Seituki = gfncNullDefInt(DR.Item("Seituki").ToString)
                    DAT.Seihi = gfncNullDefInt(DR.Item("Seihi").ToString)
                    DAT.Tennen = gfncNullDefInt(DR.Item("Tennen").ToString)
                    DAT.Tentuki = gfncNullDefInt(DR.Item("Tentuki").ToString)
                    DAT.Tenhi = gfncNullDefInt(DR.Item("Tenhi").ToString)
                    DAT.Hogo = DR.Item("Hogo").ToString
                    DAT.Kankei = DR.Item("Kankei").ToString
                    DAT.Yubin = DR.Item("Yubin").ToString
                    DAT.Adre = DR.Item("Adre").ToString
                    DAT.Tel = DR.Item("Tel").ToString
                    DAT.Fax = DR.Item("Fax").ToString
                    DAT.Telkin1 = DR.Item("Telkin1").ToString
                    DAT.Telkin2 = DR.Item("Telkin2").ToString
                    DAT.Renraku = DR.Item("Renraku").ToString
                    DAT.Family1 = DR.Item("Family1").ToString
                    DAT.FKankei1 = DR.Item("FKankei1").ToString
                    DAT.Family2 = DR.Item("Family2").ToString
                    DAT.FKankei2 = DR.Item("FKankei2").ToString
                    DAT.Family3 = DR.Item("Family3").ToString
                    DAT.FKankei3 = DR.Item("FKankei3").ToString
                    DAT.Family4 = DR.Item("Family4").ToString
                    DAT.FKankei4 = DR.Item("FKankei4").ToString
                    DAT.Family5 = DR.Item("Family5").ToString
                    DAT.FKankei5 = DR.Item("FKankei5").ToString
                    DAT.FMemo = DR.Item("FMemo").ToString
                    DAT.RenkeiNo = DR.Item("RenkeiNo").ToString
                    DAT.Status = gfncNullDefInt(DR.Item("Status").ToString)
                    Me.LIST.Add(DAT)

                    ' Hashtable.Item returns Nothing for a missing key, so the first record of a
                    ' key creates its list and later ones append to it.
                    Dim DAT_List As List(Of JD_MANAGEMENT) = DirectCast(Me.KEY1.Item(DAT.Nendo.ToString & DAT.Nen.ToString), List(Of JD_MANAGEMENT))

                    If DAT_List Is Nothing Then
                        DAT_List = New List(Of JD_MANAGEMENT)
                        Me.KEY1.Add(DAT.Nendo.ToString & DAT.Nen.ToString, DAT_List)
                    End If

                    DAT_List.Add(DAT)

                    ' Hashtable.Add throws when a second row carries the same ManagementNo, and
                    ' that aborts the whole load through the rethrow below.
                    Me.KEY2.Add(DAT.ManagementNo, DAT)

                    If Nendo.Contains(DAT.Nendo) = False Then
                        Nendo.Add(DAT.Nendo)
                    End If

                Next

            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>項目情報を取得します。</summary>
    ''' <returns>項目情報DataTable</returns>
    Private Function SelectData() As DataTable
        Try
            Dim DT As DataTable = Nothing
            Dim SQL As New StringBuilder

            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      ManagementNo ")
            SQL.AppendLine("     ,Nendo ")
            SQL.AppendLine("     ,Nen ")
            SQL.AppendLine("     ,Kumi ")
            SQL.AppendLine("     ,SyusekiNo ")
            SQL.AppendLine("     ,Name ")
            SQL.AppendLine("     ,FName ")
            SQL.AppendLine("     ,Sex ")
            SQL.AppendLine("     ,Seinen ")
            SQL.AppendLine("     ,Seituki ")
            SQL.AppendLine("     ,Seihi ")
            SQL.AppendLine("     ,Tennen ")
            SQL.AppendLine("     ,Tentuki ")
            SQL.AppendLine("     ,Tenhi ")
            SQL.AppendLine("     ,Hogo ")
            SQL.AppendLine("     ,Kankei ")
            SQL.AppendLine("     ,Yubin ")
            SQL.AppendLine("     ,Adre ")
            SQL.AppendLine("     ,Tel ")
            SQL.AppendLine("     ,Fax ")
            SQL.AppendLine("     ,Telkin1 ")
            SQL.AppendLine("     ,Telkin2 ")
            SQL.AppendLine("     ,Renraku ")
            SQL.AppendLine("     ,Family1 ")
            SQL.AppendLine("     ,FKankei1 ")
            SQL.AppendLine("     ,Family2 ")
            SQL.AppendLine("     ,FKankei2 ")
            SQL.AppendLine("     ,Family3 ")
            SQL.AppendLine("     ,FKankei3 ")
            SQL.AppendLine("     ,Family4 ")
            SQL.AppendLine("     ,FKankei4 ")
            SQL.AppendLine("     ,Family5 ")
            SQL.AppendLine("     ,FKankei5 ")
            SQL.AppendLine("     ,FMemo ")
            ' When the table has no RenkeiNo column, a constant empty column under that name keeps
            ' DR.Item("RenkeiNo") in SelectList from failing.
            If _DB.IsExistColumn("D_JIDO_MANAGEMENT", "RenkeiNo") Then SQL.AppendLine("     ,RenkeiNo ") Else SQL.AppendLine("     ,'' AS RenkeiNo ")
            SQL.AppendLine("     ,Status ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_JIDO_MANAGEMENT ")
            SQL.AppendLine(" WHERE ")
            ' The always-true condition selects every row.
            SQL.AppendLine("     0 = 0 ")
            ' This sort sets the order of LIST, of each KEY1 list, of Nendo, and therefore of
            ' every Pickup result.
            SQL.AppendLine(" ORDER BY ")
            SQL.AppendLine("      Nendo ")
            SQL.AppendLine("     ,Nen ")
            SQL.AppendLine("     ,Kumi ")
            SQL.AppendLine("     ,SyusekiNo ")
            DT = Me._DB.Fill(SQL.ToString)

            Return DT

        Catch ex As Exception
            Throw
        End Try
    End Function
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmNen As Integer) As List(Of JD_MANAGEMENT)
        Try

            ' The same key concatenation as in SelectList, so for example Nendo 3 with Nen 1 looks
            ' up "31".
            Dim DAT_List As List(Of JD_MANAGEMENT) = DirectCast(Me.KEY1.Item(prmNendo.ToString & prmNen.ToString), List(Of JD_MANAGEMENT))
            If DAT_List Is Nothing Then
                Return New List(Of JD_MANAGEMENT)
            Else
                ' The result is a new list holding the cached objects, so callers may remove items
                ' without changing KEY1. Edits to the items themselves still reach the cache.
                Dim DAT_LIST2 As New List(Of JD_MANAGEMENT)
                For Each DAT As JD_MANAGEMENT In DAT_List
                    DAT_LIST2.Add(DAT)
                Next
                Return DAT_LIST2
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function
    Public Function FindData(ByVal prmManagementNo As String) As JD_MANAGEMENT
        Try

            ' A missing number returns a new, unstored JD_MANAGEMENT rather than Nothing, so
            ' callers must check its fields to tell it was not found. A Nothing key makes the
            ' Hashtable indexer throw.
            Dim DAT As JD_MANAGEMENT = DirectCast(Me.KEY2.Item(prmManagementNo), JD_MANAGEMENT)
            If DAT Is Nothing Then
                Return New JD_MANAGEMENT
            Else
                Return DAT
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Replaces or appends a record in LIST and KEY2 only. When the number already exists, the stored
    ''' Status always wins over the incoming one. A new record is added at the end.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_MANAGEMENT)

        ' This overwrites Status on the caller's own object before storing it. A replaced record
        ' is removed and re-added, so it moves to the end of LIST and is inserted last on save.
        Dim hDAT As JD_MANAGEMENT = DirectCast(Me.KEY2.Item(prmDAT.ManagementNo), JD_MANAGEMENT)
        If hDAT IsNot Nothing Then
            prmDAT.Status = hDAT.Status
            Me.LIST.Remove(hDAT)
        End If
        Me.LIST.Add(prmDAT)
        ' The indexer setter adds or overwrites, so unlike Add in SelectList it never throws on an
        ' existing number.
        Me.KEY2.Item(prmDAT.ManagementNo) = prmDAT

    End Sub
    ''' <summary>項目を更新します。</summary>
    Public Sub updateD_JIDO_MANAGEMENT()
        Try

            ' Every row is deleted first, so afterwards the table holds exactly the LIST entries
            ' not flagged for deletion. Each insert is a separate Execute call.
            Call DeleteAllData()

            For Each DAT As JD_MANAGEMENT In LIST

                ' After SetDeleteFlag every loaded entry has DelFlg 1, so a save writes only
                ' entries later passed to SetData whose DelFlg is not 1.
                If DAT.DelFlg = 1 Then Continue For
                Call InsertData(DAT)

            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>項目を更新します。</summary>
    Public Shared Sub updateD_JIDO_MANAGEMENT(ByVal DB As clsDB, ByVal prmManagementNo As String, ByVal prmStatus As Integer)
        Try
            Dim SQL As New StringBuilder

            ' This works on the given DB alone; a loaded LIST_JD_MANAGEMENT keeps its old Status,
            ' and its next full save writes that old value back.
            SQL.AppendLine("UPDATE D_JIDO_MANAGEMENT SET ")
            SQL.AppendLine("      Status = " & gfncNullCnvInt(prmStatus.ToString))

            SQL.AppendLine("WHERE")
            SQL.AppendLine("      ManagementNo = " & gfncNullCnvStr(prmManagementNo))

            DB.ExecuteServer(SQL.ToString)

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>項目を登録します。</summary>
    Private Sub InsertData(ByVal prmDAT As JD_MANAGEMENT)

        Try
            Dim SQL As New StringBuilder
            SQL.AppendLine(" INSERT INTO D_JIDO_MANAGEMENT ( ")
            SQL.AppendLine("      ManagementNo ")
            SQL.AppendLine("     ,Nendo ")
            SQL.AppendLine("     ,Nen ")
            SQL.AppendLine("     ,Kumi ")
            SQL.AppendLine("     ,SyusekiNo ")
            SQL.AppendLine("     ,Name ")
            SQL.AppendLine("     ,FName ")
            SQL.AppendLine("     ,Sex ")
            SQL.AppendLine("     ,Seinen ")
            SQL.AppendLine("     ,Seituki ")
            SQL.AppendLine("     ,Seihi ")
            SQL.AppendLine("     ,Tennen ")
            SQL.AppendLine("     ,Tentuki ")
            SQL.AppendLine("     ,Tenhi ")
            SQL.AppendLine("     ,Hogo ")
            SQL.AppendLine("     ,Kankei ")
            SQL.AppendLine("     ,Yubin ")
            SQL.AppendLine("     ,Adre ")
            SQL.AppendLine("     ,Tel ")
            SQL.AppendLine("     ,Fax ")
            SQL.AppendLine("     ,Telkin1 ")
            SQL.AppendLine("     ,Telkin2 ")
            SQL.AppendLine("     ,Renraku ")
            SQL.AppendLine("     ,Family1 ")
            SQL.AppendLine("     ,FKankei1 ")
            SQL.AppendLine("     ,Family2 ")
            SQL.AppendLine("     ,FKankei2 ")
            SQL.AppendLine("     ,Family3 ")
            SQL.AppendLine("     ,FKankei3 ")
            SQL.AppendLine("     ,Family4 ")
            SQL.AppendLine("     ,FKankei4 ")
            SQL.AppendLine("     ,Family5 ")
            SQL.AppendLine("     ,FKankei5 ")
            SQL.AppendLine("     ,FMemo ")
            ' The column name here and the value below use the same IsExistColumn check, so the
            ' column and value counts stay equal whether or not RenkeiNo exists.
            If _DB.IsExistColumn("D_JIDO_MANAGEMENT", "RenkeiNo") Then SQL.AppendLine("     ,RenkeiNo ")
            SQL.AppendLine("     ,Status ")
            SQL.AppendLine(" ) VALUES ( ")
            SQL.AppendLine("      " & gfncNullCnvStr(prmDAT.ManagementNo))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Nendo.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Nen.ToString))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Kumi))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.SyusekiNo.ToString))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Name))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.FName))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Sex))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Seinen.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Seituki.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Seihi.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Tennen.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Tentuki.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Tenhi.ToString))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Hogo))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Kankei))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Yubin))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Adre))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Tel))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Fax))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Telkin1))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Telkin2))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Renraku))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Family1))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.FKankei1))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Family2))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.FKankei2))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Family3))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.FKankei3))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Family4))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.FKankei4))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Family5))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.FKankei5))
            SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.FMemo))
            If _DB.IsExistColumn("D_JIDO_MANAGEMENT", "RenkeiNo") Then SQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.RenkeiNo))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Status.ToString))
            SQL.AppendLine(" ) ")

            _DB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>全データを削除します。</summary>
    Private Sub DeleteAllData()
        Try
            Dim SQL As New StringBuilder
            ' The always-true condition removes every row of the table.
            SQL.AppendLine(" DELETE FROM D_JIDO_MANAGEMENT ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")

            _DB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>年度の学年を取得します。</summary>
    Public Function PickupGakunen(ByVal prmNendo As Integer) As Integer()
        ' Scans LIST rather than KEY1, so it includes records added by SetData. It keeps each Nen
        ' once in first-seen order: Nen values 1, 1, 2 give {1, 2}. A year with no records gives
        ' an empty array.
        Dim GAKUNEN_List As New List(Of Integer)
        For Each DAT As JD_MANAGEMENT In LIST
            If DAT.Nendo = prmNendo Then
                If GAKUNEN_List.Contains(DAT.Nen) = False Then
                    GAKUNEN_List.Add(DAT.Nen)
                End If
            End If
        Next

        Return GAKUNEN_List.ToArray
    End Function
    ''' <summary>年度の組を取得します。</summary>
    Public Function PickupKumi(ByVal prmNendo As Integer, ByVal prmNen As Integer) As String()
        ' Reads through FindList, so only records indexed at load count; each Kumi is kept once in
        ' sort order.
        Dim KUMI_List As New List(Of String)
        For Each DAT As JD_MANAGEMENT In Me.FindList(prmNendo, prmNen)
            If KUMI_List.Contains(DAT.Kumi) = False Then
                KUMI_List.Add(DAT.Kumi)
            End If
        Next

        Return KUMI_List.ToArray
    End Function
    Public Function PickupData(ByVal prmNendo As Integer, ByVal prmNen As Integer) As List(Of JD_MANAGEMENT)
        Dim DATLIST As List(Of JD_MANAGEMENT) = Me.FindList(prmNendo, prmNen)
        ' The loop walks backward so that RemoveAt never shifts an index still to be visited. With
        ' statuses 0, 1, 2, 0, positions 3 and 0 stay and two records remain. The removals touch
        ' only FindList's copy.
        For i As Integer = DATLIST.Count - 1 To 0 Step -1
            If DATLIST(i).Status = 1 OrElse DATLIST(i).Status = 2 Then
                DATLIST.RemoveAt(i)
            End If
        Next
        Return DATLIST
    End Function
    Public Function PickupData(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmKumi As String) As List(Of JD_MANAGEMENT)
        Dim DATLIST As List(Of JD_MANAGEMENT) = Me.FindList(prmNendo, prmNen)
        For i As Integer = DATLIST.Count - 1 To 0 Step -1
            ' Kumi uses the default binary comparison, so it must match exactly, including case.
            If DATLIST(i).Status = 1 OrElse DATLIST(i).Status = 2 OrElse DATLIST(i).Kumi <> prmKumi Then
                DATLIST.RemoveAt(i)
            End If
        Next
        Return DATLIST
    End Function
    Public Sub SetDeleteFlag()
        ' Because KEY1 and KEY2 hold the same objects, they see the flag too. FindList, FindData
        ' and the Pickup functions do not filter on DelFlg.
        For Each DAT As JD_MANAGEMENT In LIST
            DAT.DelFlg = 1
        Next
    End Sub

End Class
