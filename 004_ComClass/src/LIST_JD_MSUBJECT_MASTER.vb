' Loads one teacher's subject master rows from M_MSUBJECT_MASTER into this list, optionally
' narrowed by year (Nen) and ClassId, and keeps that filter and the database so Save can later
' delete the same scope and write the list back. The lookup methods scan the list in order and
' return the first match or Nothing. CreateData flattens a parent/child LIST_JD_MSUBJECT into rows
' marked by ChildFlg, either into this list or straight into the table. SelectList must run before
' Save or InsertAll, because both write through _DB. Nen 0 means "all years" for SelectList, Save
' and InsertAll, while -1 means "all years" for the finders, GetMaxSeqNo and the shared
' CreateData.
Option Strict On
Option Explicit On
Imports ComLib.DB
Imports ComLib

Public Class LIST_JD_MSUBJECT_MASTER
    Inherits List(Of JD_MSUBJECT_MASTER)
    ''' <summary>
    ''' Set only at the end of a successful SelectList. A list made with the empty constructor and
    ''' never loaded leaves it Nothing.
    ''' </summary>
    Public _DB As clsDB
    Public _TeacherId As String
    ''' <summary>
    ''' 0 means no year filter, both when loading and when Save builds its DELETE.
    ''' </summary>
    Public _Nen As Integer
    Public _ClassId As String
	''' <summary>
	''' Loads at once, so the new list is ready for Save.
	''' </summary>
	Public Sub New(DB As clsDB, prmTeacherId As String, prmNen As Integer, prmClassId As String)
        SelectList(DB, prmTeacherId, prmNen, prmClassId)
	End Sub
    Public Sub New()
    End Sub
    Public Sub SelectList(prmDB As ComLib.DB.clsDB, prmTeacherId As String, prmNen As Integer, prmClassId As String)
        Try
            ' Clearing first makes a reload replace the contents instead of appending to them.
            Me.Clear()
            Dim SQL As New ComLib.StringBuilderEx
            With SQL
                .AppendLine("SELECT *")
                .AppendLine("FROM")
                .AppendLine("    M_MSUBJECT_MASTER")
                .AppendLine("WHERE")
                .AppendLine("    TeacherId = {0}", prmTeacherId)
                If prmNen <> 0 Then
                    .AppendLine("AND Nen = {0}", prmNen)
                End If
                If Not String.IsNullOrEmpty(prmClassId) Then
                    .AppendLine("AND ClassId = {0}", prmClassId)
                End If
                ' The rows arrive in SubjectSeqNo order, so the FindData overloads return the
                ' lowest sequence number among several matches.
                .AppendLine("ORDER BY")
                .AppendLine("    SubjectSeqNo")
            End With
            Using dt As DataTable = prmDB.Fill(SQL.ToString)
                For Each dr As DataRow In dt.Rows
                    Dim L_JD_MSUBJECT_MASTER As New JD_MSUBJECT_MASTER
                    ' Each row is passed with its table to clsDB.SetDataValue for a fresh item.
                    clsDB.SetDataValue(L_JD_MSUBJECT_MASTER, dt, dr)
                    Me.Add(L_JD_MSUBJECT_MASTER)
                Next
            End Using
            ' The filter is stored only after the load succeeds. If Fill throws, the list is
            ' already empty but the fields keep the previous filter.
            _TeacherId = prmTeacherId
            _Nen = prmNen
            _DB = prmDB
            _ClassId = prmClassId
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' A Nen of -1 matches any year and an empty name matches any name, but ChildFlg and SubjectCd
    ''' must match. For example, (-1, 1, 3, "") returns the first child row with code 3 in any year.
    ''' </summary>
    Public Function FindData(prmNen As Integer, prmChildFlg As Integer, prmSubjectCd As Integer, prmSubjectNm As String) As JD_MSUBJECT_MASTER

        For Each L_JD_MSUBJECT_MASTER As JD_MSUBJECT_MASTER In Me
            If ((L_JD_MSUBJECT_MASTER.Nen = prmNen) OrElse (prmNen = -1)) AndAlso L_JD_MSUBJECT_MASTER.ChildFlg = prmChildFlg Then
                If L_JD_MSUBJECT_MASTER.SubjectCd = prmSubjectCd AndAlso (L_JD_MSUBJECT_MASTER.SubjectNm = prmSubjectNm OrElse String.IsNullOrEmpty(prmSubjectNm)) Then
                    Return L_JD_MSUBJECT_MASTER
                End If
            End If
        Next

        Return Nothing

    End Function
    ''' <summary>
    ''' Finds a row by sequence number within a year, or in any year when prmNen is -1.
    ''' </summary>
    Public Function FindData(prmNen As Integer, prmSubjectSeqNo As Integer) As JD_MSUBJECT_MASTER

        For Each L_JD_MSUBJECT_MASTER As JD_MSUBJECT_MASTER In Me
            If ((L_JD_MSUBJECT_MASTER.Nen = prmNen) OrElse (prmNen = -1)) AndAlso L_JD_MSUBJECT_MASTER.SubjectSeqNo = prmSubjectSeqNo Then
                Return L_JD_MSUBJECT_MASTER
            End If
        Next

        Return Nothing

    End Function
    ''' <summary>
    ''' Like FindData, except Kumi must match exactly and has no wildcard.
    ''' </summary>
    Public Function FindDataSenka(prmNen As Integer, prmChildFlg As Integer, prmSubjectCd As Integer, prmKumi As String) As JD_MSUBJECT_MASTER

        For Each L_JD_MSUBJECT_MASTER As JD_MSUBJECT_MASTER In Me
            If ((L_JD_MSUBJECT_MASTER.Nen = prmNen) OrElse (prmNen = -1)) AndAlso L_JD_MSUBJECT_MASTER.ChildFlg = prmChildFlg Then
                If L_JD_MSUBJECT_MASTER.SubjectCd = prmSubjectCd AndAlso L_JD_MSUBJECT_MASTER.Kumi = prmKumi Then
                    Return L_JD_MSUBJECT_MASTER
                End If
            End If
        Next

        Return Nothing

    End Function
    ''' <summary>
    ''' Appends without clearing. Each parent is added just before its children, so list order keeps
    ''' the hierarchy: ChildFlg 0 or 2 for a parent, 1 for a child.
    ''' </summary>
    Public Sub CreateData(L_JD_MSUBJECT As LIST_JD_MSUBJECT)

        For Each tmp As JD_MSUBJECT In L_JD_MSUBJECT.LIST
            Dim L_JD_MSUBJECT_MASTER As New JD_MSUBJECT_MASTER
            L_JD_MSUBJECT_MASTER.Nen = tmp.Nen
            L_JD_MSUBJECT_MASTER.ClassId = tmp.ClassId
            L_JD_MSUBJECT_MASTER.SubjectCd = tmp.SubjectCd
            L_JD_MSUBJECT_MASTER.SubjectNm = tmp.SubjectNm
            L_JD_MSUBJECT_MASTER.ChildFlg = 0
            L_JD_MSUBJECT_MASTER.SubjectSeqNo = tmp.SubjectSeqNo
            L_JD_MSUBJECT_MASTER.Kumi = tmp.Kumi
            ' A parent with KeiHyojiFlg 1 is marked 2 instead of 0.
            If tmp.KeiHyojiFlg = 1 Then
                L_JD_MSUBJECT_MASTER.ChildFlg = 2
            End If
            Me.Add(L_JD_MSUBJECT_MASTER)
            For Each tmpChild As JD_MSUBJECT In tmp.SubKamoku
                Dim L_JD_MSUBJECT_MASTER_Child As New JD_MSUBJECT_MASTER
                L_JD_MSUBJECT_MASTER_Child.Nen = tmpChild.Nen
                L_JD_MSUBJECT_MASTER_Child.ClassId = tmpChild.ClassId
                L_JD_MSUBJECT_MASTER_Child.SubjectCd = tmpChild.SubjectCd
                L_JD_MSUBJECT_MASTER_Child.SubjectNm = tmpChild.SubjectNm
                L_JD_MSUBJECT_MASTER_Child.ChildFlg = 1
                L_JD_MSUBJECT_MASTER_Child.SubjectSeqNo = tmpChild.SubjectSeqNo
                ' Children take the parent's Kumi, not their own, so FindDataSenka finds them
                ' under the parent's Kumi.
                L_JD_MSUBJECT_MASTER_Child.Kumi = tmp.Kumi
                Me.Add(L_JD_MSUBJECT_MASTER_Child)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Same flattening as the instance CreateData, but each row is inserted into M_MSUBJECT_MASTER
    ''' at once, and TeacherId is copied from the source. Nothing is deleted first.
    ''' </summary>
    Public Shared Sub CreateData(DB As clsDB, L_JD_MSUBJECT As LIST_JD_MSUBJECT, intNen As Integer)

        For Each tmp As JD_MSUBJECT In L_JD_MSUBJECT.LIST
            ' When a parent is skipped for its year, its children are skipped too, even if their
            ' own Nen matches.
            If tmp.Nen <> intNen AndAlso intNen <> -1 Then
                Continue For
            End If
            Dim L_JD_MSUBJECT_MASTER As New JD_MSUBJECT_MASTER
            L_JD_MSUBJECT_MASTER.TeacherId = tmp.TeacherId
            L_JD_MSUBJECT_MASTER.Nen = tmp.Nen
            L_JD_MSUBJECT_MASTER.ClassId = tmp.ClassId
            L_JD_MSUBJECT_MASTER.SubjectCd = tmp.SubjectCd
            L_JD_MSUBJECT_MASTER.SubjectNm = tmp.SubjectNm
            L_JD_MSUBJECT_MASTER.ChildFlg = 0
            L_JD_MSUBJECT_MASTER.SubjectSeqNo = tmp.SubjectSeqNo
            L_JD_MSUBJECT_MASTER.Kumi = tmp.Kumi
            If tmp.KeiHyojiFlg = 1 Then
                L_JD_MSUBJECT_MASTER.ChildFlg = 2
            End If
            Dim Sql As New ComLib.SqlSupporter
            Sql.AddEx(L_JD_MSUBJECT_MASTER, {"ModFlg", "DelFlg"})
            DB.Execute(Sql.InsertSql("M_MSUBJECT_MASTER"))
            For Each tmpChild As JD_MSUBJECT In tmp.SubKamoku
                Dim L_JD_MSUBJECT_MASTER_Child As New JD_MSUBJECT_MASTER
                L_JD_MSUBJECT_MASTER_Child.TeacherId = tmpChild.TeacherId
                L_JD_MSUBJECT_MASTER_Child.Nen = tmpChild.Nen
                L_JD_MSUBJECT_MASTER_Child.ClassId = tmpChild.ClassId
                L_JD_MSUBJECT_MASTER_Child.SubjectCd = tmpChild.SubjectCd
                L_JD_MSUBJECT_MASTER_Child.SubjectNm = tmpChild.SubjectNm
                L_JD_MSUBJECT_MASTER_Child.ChildFlg = 1
                L_JD_MSUBJECT_MASTER_Child.SubjectSeqNo = tmpChild.SubjectSeqNo
                L_JD_MSUBJECT_MASTER_Child.Kumi = tmp.Kumi
                Dim Sql_child As New ComLib.SqlSupporter
                Sql_child.AddEx(L_JD_MSUBJECT_MASTER_Child, {"ModFlg", "DelFlg"})
                DB.Execute(Sql_child.InsertSql("M_MSUBJECT_MASTER"))
            Next
        Next

    End Sub

    ''' <summary>
    ''' Replaces the current global teacher's rows for one year and class with the rows of
    ''' Z_JD_MSUBJECT_MASTER for that year. This list itself is not read or changed.
    ''' </summary>
    Public Sub CopyFromZenko(DB As clsDB, Z_JD_MSUBJECT_MASTER As LIST_JD_MSUBJECT_MASTER, intNen As Integer, ByVal prmClassId As String)
        Dim SQL1 As New ComLib.StringBuilderEx

        With SQL1
            .AppendLine("DELETE FROM M_MSUBJECT_MASTER")
            .AppendLine("WHERE")
            .AppendLine("    TeacherId = {0}", ComShare.GL.clsGlobal.G_TeacherId)
            .AppendLine("AND Nen = {0}", intNen)
            .AppendLine("AND ClassId = {0}", prmClassId)
        End With

        ' Deleting before inserting means a repeated copy does not duplicate rows.
        DB.Execute(SQL1.ToString)
        For Each tmp As JD_MSUBJECT_MASTER In Z_JD_MSUBJECT_MASTER
            ' This method has no year wildcard. Only source rows whose Nen equals intNen are
            ' copied.
            If tmp.Nen <> intNen Then
                Continue For
            End If
            Dim L_JD_MSUBJECT_MASTER As New JD_MSUBJECT_MASTER
            L_JD_MSUBJECT_MASTER.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            L_JD_MSUBJECT_MASTER.Nen = tmp.Nen
            L_JD_MSUBJECT_MASTER.ClassId = prmClassId
            L_JD_MSUBJECT_MASTER.SubjectCd = tmp.SubjectCd
            L_JD_MSUBJECT_MASTER.SubjectNm = tmp.SubjectNm
            ' ChildFlg is copied unchanged, so parent, child and 2 markings carry over. The class
            ' is overwritten with prmClassId.
            L_JD_MSUBJECT_MASTER.ChildFlg = tmp.ChildFlg
            L_JD_MSUBJECT_MASTER.SubjectSeqNo = tmp.SubjectSeqNo
            L_JD_MSUBJECT_MASTER.Kumi = tmp.Kumi
            Dim Sql As New ComLib.SqlSupporter
            Sql.AddEx(L_JD_MSUBJECT_MASTER, {"ModFlg", "DelFlg"})
            DB.Execute(Sql.InsertSql("M_MSUBJECT_MASTER"))
        Next
    End Sub
    ''' <summary>
    ''' Deletes exactly the scope SelectList loaded (teacher, plus year and class when set), then
    ''' inserts every list item inside that scope.
    ''' </summary>
    Public Sub Save()

        Dim SQL1 As New ComLib.StringBuilderEx
        With SQL1
            .AppendLine("DELETE FROM M_MSUBJECT_MASTER")
            .AppendLine("WHERE")
            .AppendLine("    TeacherId = {0}", _TeacherId)
            If _Nen <> 0 Then
                .AppendLine("AND Nen = {0}", _Nen)
            End If
            If Not String.IsNullOrEmpty(_ClassId) Then
                .AppendLine("AND ClassId = {0}", _ClassId)
            End If
        End With
        _DB.Execute(SQL1.ToString)
        For Each tmp As JD_MSUBJECT_MASTER In Me
            ' With a loaded year of 2, an added item with Nen 3 is skipped. The DELETE covered
            ' only year 2, so existing year 3 rows stay untouched.
            If tmp.Nen <> _Nen AndAlso _Nen <> 0 Then
                Continue For
            End If
            Dim Sql As New ComLib.SqlSupporter
            With Sql
                ' TeacherId always comes from the loaded filter, not from the item.
                .Add("TeacherId", _TeacherId)
                .Add("Nen", tmp.Nen)
                .Add("SubjectCd", tmp.SubjectCd)
                .Add("SubjectNm", tmp.SubjectNm)
                .Add("SubjectSeqNo", tmp.SubjectSeqNo)
                .Add("Kumi", tmp.Kumi)
                .Add("ChildFlg", tmp.ChildFlg)
                ' With no loaded ClassId each row keeps its own, and an empty one is stored as a
                ' single space. A later SelectList with an empty ClassId still finds these rows
                ' because it drops the ClassId filter.
                If String.IsNullOrEmpty(_ClassId) Then
                    If String.IsNullOrEmpty(tmp.ClassId) Then
                        .Add("ClassId", " ")
                    Else
                        .Add("ClassId", tmp.ClassId)
                    End If
                Else
                    .Add("ClassId", _ClassId)
                End If
            End With
            _DB.Execute(Sql.InsertSql("M_MSUBJECT_MASTER"))
        Next
    End Sub
    ''' <summary>
    ''' Inserts without deleting first, so rows already stored for the same keys stay alongside the
    ''' new ones. It writes through _DB, which SelectList must have set.
    ''' </summary>
    Public Sub InsertAll(prmTeacherId As String, prmClassId As String, prmNen As Integer)
        For Each tmp As JD_MSUBJECT_MASTER In Me
            If tmp.Nen <> prmNen AndAlso prmNen <> 0 Then
                Continue For
            End If
            Dim Sql As New ComLib.SqlSupporter
            With Sql
                .Add("TeacherId", prmTeacherId)
                .Add("Nen", tmp.Nen)
                .Add("SubjectCd", tmp.SubjectCd)
                .Add("SubjectNm", tmp.SubjectNm)
                .Add("SubjectSeqNo", tmp.SubjectSeqNo)
                .Add("Kumi", tmp.Kumi)
                .Add("ChildFlg", tmp.ChildFlg)
                ' Unlike Save, an empty prmClassId stores a single space for every row and ignores
                ' each item's own ClassId.
                If String.IsNullOrEmpty(prmClassId) Then
                    .Add("ClassId", " ")
                Else
                    .Add("ClassId", prmClassId)
                End If
            End With
            _DB.Execute(Sql.InsertSql("M_MSUBJECT_MASTER"))
        Next
    End Sub
    ''' <summary>
    ''' Starts from 0, so an empty list, or a year with no rows, returns 0. For sequence numbers 3,
    ''' 7 and 5 in the requested year, the result is 7. A prmNen of -1 scans all years.
    ''' </summary>
    Public Function GetMaxSeqNo(prmNen As Integer) As Integer
        Dim iNo As Integer = 0
        For Each tmp As JD_MSUBJECT_MASTER In Me
            If tmp.Nen <> prmNen AndAlso prmNen <> -1 Then
                Continue For
            End If
            If tmp.SubjectSeqNo > iNo Then
                iNo = tmp.SubjectSeqNo
            End If
        Next
        Return iNo
    End Function
End Class
