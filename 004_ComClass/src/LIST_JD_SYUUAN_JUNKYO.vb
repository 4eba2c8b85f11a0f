' Holds rows of JD_SYUUAN_JUNKYO loaded from one of three tables, chosen by Enum週案種別, and offers
' lookups by Nen and SubjectCd. Edits are made in memory: SetData marks rows with AddFlg and
' ModFlg, and the Copy and CopyEx overloads rebuild the list from another list. The loading
' constructor stores the teacher id, the type and the database, and Save relies on them. Save
' rewrites the stored rows by deleting them and then inserting the list's contents. The Copy
' overload that takes a database is different: it writes each row it fills straight to
' M_SYUUAN_JUNKYO.
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare

Public Class LIST_JD_SYUUAN_JUNKYO
    Inherits List(Of JD_SYUUAN_JUNKYO)

    ''' <summary>
    ''' Selects the source table in the constructor. 学担専科 reads M_SYUUAN_JUNKYO for one teacher, 全校
    ''' reads M_SYUUAN_JUNKYO_ZENKO, 書出しデータ読込 reads all of M_SYUUAN_JUNKYO, and 年間指導計画 reads
    ''' M_NENKANSHIDOU_JUNKYO.
    ''' </summary>
    Public Enum Enum週案種別
        学担専科
        全校
        年間指導計画
        書出しデータ読込
    End Enum

    ''' <summary>
    ''' Leaves _DB and _TeacherId as Nothing, so Save on a list built this way needs those public
    ''' fields assigned first.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Rows arrive sorted by Nen and then SubjectCd, so the two-key Pickup finds loaded rows in
    ''' that order.
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String, ByVal prmType As Enum週案種別)
        Dim SB As New ComLib.StringBuilderEx
        Dim DT As DataTable

        With SB
            .AppendLine("SELECT *")
            .AppendLine("FROM")

            ' Only 学担専科 adds a WHERE clause. Every other type loads all rows of its table.
            If prmType = Enum週案種別.学担専科 Then
                .AppendLine("    M_SYUUAN_JUNKYO")
                .AppendLine("WHERE")
                .AppendLine("    TeacherId = {0}", prmTeacherId)
            Else
                If prmType = Enum週案種別.全校 Then
                    .AppendLine("    M_SYUUAN_JUNKYO_ZENKO")
                Else
                    If prmType = Enum週案種別.書出しデータ読込 Then
                        .AppendLine("    M_SYUUAN_JUNKYO")
                    Else
                        .AppendLine("    M_NENKANSHIDOU_JUNKYO")
                    End If

                End If
            End If

            .AppendLine("ORDER BY")
            .AppendLine("    Nen")
            .AppendLine("   ,SubjectCd")

        End With

        DT = prmDB.Fill(SB.ToString)
        Try
            ' SetDataValue fills each new object from its row. The Finally disposes the table even
            ' if that mapping throws.
            For Each DR As DataRow In DT.Rows
                Dim DAT As New JD_SYUUAN_JUNKYO
                prmDB.SetDataValue(DAT, DT, DR)
                Me.Add(DAT)
            Next

        Finally
            If DT IsNot Nothing Then
                DT.Dispose()
            End If
        End Try

        ' Stored only after a successful load, so a failed query leaves no half-set list state.
        Me._TeacherId = prmTeacherId
        Me._SyuuanType = prmType
        Me._DB = prmDB
    End Sub
    Public _DB As ComLib.DB.clsDB

#Region "Pickup"
    ''' <summary>
    ''' Gets a subject's single row. A row with ChiikiFlg = 1 wins at once. Otherwise the row is
    ''' returned only if all matching rows share one JunkyoCd. Example: rows (Nen 1, "A") and (Nen
    ''' 2, "A") give the first row, because the second row's code is already listed and does not
    ''' reassign Pickup. Rows "A" and "B" give Nothing.
    ''' </summary>
    Public Function Pickup(ByVal prmSubjectCd As Integer) As JD_SYUUAN_JUNKYO
        Dim DAT As JD_SYUUAN_JUNKYO
        Dim JunkyoCds As New List(Of String)
        Pickup = Nothing

        For Each DAT In Me
            If DAT.SubjectCd = prmSubjectCd Then
                If DAT.ChiikiFlg = 1 Then
                    Return DAT
                Else
                    If JunkyoCds.Contains(DAT.JunkyoCd) = False Then
                        JunkyoCds.Add(DAT.JunkyoCd)
                        Pickup = DAT
                    End If
                End If
            End If
        Next

        ' Covers both cases with no single answer: no matching row (count 0) and conflicting codes
        ' (count 2 or more).
        If JunkyoCds.Count <> 1 Then Return Nothing

    End Function
#End Region

#Region "Pickup"
    ''' <summary>
    ''' Returns the first match in list order. Rows appended by SetData sit after the loaded rows.
    ''' </summary>
    Public Function Pickup(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As JD_SYUUAN_JUNKYO
        For Each DAT In Me
            If DAT.Nen = prmNen AndAlso
               DAT.SubjectCd = prmSubjectCd Then
                Return DAT
            End If
        Next

        Return Nothing
    End Function
#End Region

#Region "FindList"
    ''' <summary>
    ''' Always returns a new list, which is empty when nothing matches and never Nothing.
    ''' </summary>
    Public Function FindList(ByVal prmSubjectCd As Integer) As List(Of JD_SYUUAN_JUNKYO)
        Dim L As New List(Of JD_SYUUAN_JUNKYO)

        For Each DAT In Me
            If DAT.SubjectCd = prmSubjectCd Then
                L.Add(DAT)
            End If
        Next

        Return L
    End Function
#End Region

#Region "SetData"
    ''' <summary>
    ''' Sets or clears one cell. With no row and prmDAT Nothing, nothing happens. With no row, a new
    ''' row is built and flagged AddFlg = ModFlg = 1. With a row and prmDAT Nothing, the row is
    ''' removed from memory only. Otherwise only JunkyoCd is compared: a different code is copied
    ''' and sets ModFlg to 1, and an identical code sets ModFlg to 0.
    ''' </summary>
    Public Sub SetData(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer, ByVal prmDAT As JD_SYUUAN_JUNKYO)
        Dim DAT As JD_SYUUAN_JUNKYO = Pickup(prmNen, prmSubjectCd)

        If DAT Is Nothing Then
            If prmDAT Is Nothing Then Exit Sub

            DAT = New JD_SYUUAN_JUNKYO

            DAT.Nen = prmNen
            DAT.JunkyoCd = prmDAT.JunkyoCd
            DAT.SubjectCd = prmSubjectCd
            DAT.ChiikiFlg = prmDAT.ChiikiFlg
            DAT.SyubetsuCd = prmDAT.SyubetsuCd

            DAT.AddFlg = 1
            DAT.ModFlg = 1
            Me.Add(DAT)
        Else

            If prmDAT Is Nothing Then
                Me.Remove(DAT)
            Else
                If DAT.JunkyoCd <> prmDAT.JunkyoCd Then
                    DAT.JunkyoCd = prmDAT.JunkyoCd
                    DAT.ModFlg = 1
                Else
                    DAT.ModFlg = 0
                End If
            End If
        End If
    End Sub
#End Region

#Region "Copy"
    ''' <summary>
    ''' Replaces the contents with the results of DAT.Copy for each row whose Nen is in lstNen. Each
    ''' added row gets G_TeacherId and AddFlg = 1.
    ''' </summary>
    Public Sub Copy(ByVal Z_JD_SYUUAN_JUNKYO As LIST_JD_SYUUAN_JUNKYO, ByVal lstNen As List(Of Integer))
        Me.Clear()

        For Each DAT In Z_JD_SYUUAN_JUNKYO
            If lstNen.Contains(DAT.Nen) Then
                Dim COPY As JD_SYUUAN_JUNKYO = DAT.Copy
                COPY.TeacherId = G_TeacherId
                COPY.AddFlg = 1
                Me.Add(COPY)
            End If
        Next

    End Sub
#End Region

#Region "Copy"
    ''' <summary>
    ''' Same as the list overload, but keeps only the single year intNen.
    ''' </summary>
    Public Sub Copy(ByVal Z_JD_SYUUAN_JUNKYO As LIST_JD_SYUUAN_JUNKYO, ByVal intNen As Integer)
        Me.Clear()

        For Each DAT In Z_JD_SYUUAN_JUNKYO
            If DAT.Nen = intNen Then
                Dim COPY As JD_SYUUAN_JUNKYO = DAT.Copy
                COPY.TeacherId = G_TeacherId
                COPY.AddFlg = 1
                Me.Add(COPY)
            End If
        Next

    End Sub
#End Region

#Region "CopyEx"
    ''' <summary>
    ''' The reverse of Copy: keeps every year except intNen.
    ''' </summary>
    Public Sub CopyEx(ByVal Z_JD_SYUUAN_JUNKYO As LIST_JD_SYUUAN_JUNKYO, ByVal intNen As Integer)
        Me.Clear()

        For Each DAT In Z_JD_SYUUAN_JUNKYO
            If DAT.Nen <> intNen Then
                Dim COPY As JD_SYUUAN_JUNKYO = DAT.Copy
                COPY.TeacherId = G_TeacherId
                COPY.AddFlg = 1
                Me.Add(COPY)
            End If
        Next

    End Sub
#End Region

#Region "Copy"
    ''' <summary>
    ''' Fills the teacher's missing or blank cells from Z_JD_SYUUAN_JUNKYO and inserts each filled
    ''' row into the database at once. 特活 before year 5 is skipped. A cell that the other list also
    ''' lacks is left alone.
    ''' </summary>
    Public Sub Copy(ByVal DB As ComLib.DB.clsDB, ByVal prmTC As ComTeacher.TC, ByVal Z_JD_SYUUAN_JUNKYO As LIST_JD_SYUUAN_JUNKYO)

        For Each TC_SENKA As ComTeacher.TC_SENKA In prmTC.L_TC_SENKA.LIST
            ' SubjectCd is compared as a string with the ID that ToID produces.
            If TC_SENKA.SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.特活) AndAlso _
               TC_SENKA.Nen < 5 Then
                Continue For
            End If

            Dim Current As JD_SYUUAN_JUNKYO = Pickup(TC_SENKA.Nen, TC_SENKA.SubjectCd)

            If Current Is Nothing OrElse String.IsNullOrEmpty(Current.JunkyoCd) Then
                Dim ZOTH As JD_SYUUAN_JUNKYO = Z_JD_SYUUAN_JUNKYO.Pickup(TC_SENKA.Nen, TC_SENKA.SubjectCd)
                If ZOTH Is Nothing Then Continue For
                Dim IsNew As Boolean = (Current Is Nothing)

                ' A new cell reuses the other list's row object itself, so its TeacherId change is
                ' also seen through Z_JD_SYUUAN_JUNKYO.
                If Current Is Nothing Then
                    ZOTH.TeacherId = G_TeacherId
                    Current = ZOTH
                Else
                    Current.JunkyoCd = ZOTH.JunkyoCd
                    Current.ChiikiFlg = 0
                End If

                Current.TeacherId = G_TeacherId
                Current.AddFlg = 1

                ' An existing blank row already has a stored record. That record is deleted first,
                ' so the insert below replaces it.
                If Not IsNew Then
                    Dim SBD As New ComLib.StringBuilderEx
                    SBD.AppendLine("DELETE FROM M_SYUUAN_JUNKYO")
                    SBD.AppendLine("WHERE")
                    SBD.AppendLine("    TeacherId = {0}", G_TeacherId)
                    SBD.AppendLine("AND Nen = {0}", Current.Nen)
                    SBD.AppendLine("AND SubjectCd = {0}", Current.SubjectCd)
                    DB.Execute(SBD.ToString)
                End If

                Dim SS As New ComLib.SqlSupporter
                ' AddFlg and ModFlg are excluded from the insert columns, and Nendo is added from
                ' G_Nendo.
                SS.AddEx(Current, "AddFlg", "ModFlg")
                SS.Add("Nendo", G_Nendo)
                DB.Execute(SS.InsertSql("M_SYUUAN_JUNKYO"))

                If IsNew Then Me.Add(Current)
            End If
        Next


    End Sub

#End Region

#Region "Pickup"
    ''' <summary>
    ''' Returns the teacher's cells (same 特活 skip) that this list has but W_JD_SYUUAN_JUNKYO lacks.
    ''' The result is made with the empty constructor, so it has no _DB.
    ''' </summary>
    Public Function Pickup(ByVal prmTC As ComTeacher.TC, ByVal W_JD_SYUUAN_JUNKYO As LIST_JD_SYUUAN_JUNKYO) As LIST_JD_SYUUAN_JUNKYO
        Dim L As New LIST_JD_SYUUAN_JUNKYO

        For Each TC_SENKA As ComTeacher.TC_SENKA In prmTC.L_TC_SENKA.LIST
            If TC_SENKA.SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.特活) AndAlso _
               TC_SENKA.Nen < 5 Then
                Continue For
            End If

            Dim Current As JD_SYUUAN_JUNKYO = Pickup(TC_SENKA.Nen, TC_SENKA.SubjectCd)
            Dim YOTH As JD_SYUUAN_JUNKYO = W_JD_SYUUAN_JUNKYO.Pickup(TC_SENKA.Nen, TC_SENKA.SubjectCd)

            If Current IsNot Nothing AndAlso YOTH Is Nothing Then
                L.Add(Current)
            End If
        Next

        Pickup = L
    End Function
#End Region

#Region "HaveEmpty"
    ''' <summary>
    ''' Looks only at rows of prmNen whose subject passes CheckUseSubject. An empty JunkyoCd returns
    ''' False, and a filled one also ends as False. True comes only when no such row exists.
    ''' </summary>
    Public Function HaveEmpty(ByVal prmNen As Integer) As Boolean
        Dim ret As Boolean = False

        For Each DAT As JD_SYUUAN_JUNKYO In Me
            If clsUtil.CheckUseSubject(prmNen, DAT.SubjectCd.ToString) Then

                If DAT.Nen = prmNen Then
                    If String.IsNullOrEmpty(DAT.JunkyoCd) Then
                        Return False
                    Else
                        ret = True
                    End If
                End If

            End If
        Next

        ' Compares ret with False, which inverts it: True when no row matched.
        Return ret = False
    End Function
#End Region

#Region "HaveEmpty"
    ''' <summary>
    ''' 空欄が存在する場合はTrueを返す
    ''' </summary>
    Public Function HaveEmpty(ByVal prmTC As ComTeacher.TC) As Boolean
        ' Returns True both when a cell's code is blank and when a cell has no row at all. An
        ' empty teacher subject list gives False.
        Dim ret As Boolean

        For Each TC_SENKA As ComTeacher.TC_SENKA In prmTC.L_TC_SENKA.LIST
            If TC_SENKA.SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.特活) AndAlso _
               TC_SENKA.Nen < 5 Then
                Continue For
            End If

            ' Reset for each subject, so one subject's found row cannot cover the next subject.
            ret = False
            '学年と教科が一致するか
            For Each DAT As JD_SYUUAN_JUNKYO In Me
                If DAT.Nen = TC_SENKA.Nen AndAlso _
                   DAT.SubjectCd = TC_SENKA.SubjectCd Then
                    If String.IsNullOrEmpty(DAT.JunkyoCd) Then
                        Return True
                    Else
                        ret = True
                        Exit For
                    End If
                End If
            Next
            If ret = False Then
                Return True
            End If
        Next

        Return False
    End Function
#End Region

#Region "Save"
    ''' <summary>
    ''' Set by the loading constructor and read by both Save overloads.
    ''' </summary>
    Public _TeacherId As String
    Public _SyuuanType As Enum週案種別
    ''' <summary>
    ''' Works by delete-then-insert, so rows removed by SetData disappear, and AddFlg and ModFlg are
    ''' not consulted. 学担専科 deletes only this teacher's rows and inserts them with TeacherId,
    ''' ChiikiFlg and SyubetsuCd. Every other type empties M_SYUUAN_JUNKYO_ZENKO and inserts into it
    ''' without those columns.
    ''' </summary>
    Public Sub Save()
        Dim SB As New ComLib.StringBuilderEx

        With SB
            If _SyuuanType = Enum週案種別.学担専科 Then
                .AppendLine("DELETE FROM M_SYUUAN_JUNKYO")
                .AppendLine("WHERE")
                .AppendLine("    TeacherId = {0}", _TeacherId)
            Else
                .AppendLine("DELETE FROM M_SYUUAN_JUNKYO_ZENKO")
            End If
        End With

        _DB.Execute(SB.ToString)

        For Each DAT As JD_SYUUAN_JUNKYO In Me
            Dim SS As New ComLib.SqlSupporter
            If _SyuuanType = Enum週案種別.学担専科 Then
                SS.Add("TeacherId", _TeacherId)
                SS.Add("ChiikiFlg", DAT.ChiikiFlg)
                SS.Add("SyubetsuCd", DAT.SyubetsuCd)
            End If
            SS.Add("Nen", DAT.Nen)
            SS.Add("Nendo", G_Nendo)
            SS.Add("SubjectCd", DAT.SubjectCd)
            SS.Add("JunkyoCd", DAT.JunkyoCd)


            If _SyuuanType = Enum週案種別.学担専科 Then
                _DB.Execute(SS.InsertSql("M_SYUUAN_JUNKYO"))
            Else
                _DB.Execute(SS.InsertSql("M_SYUUAN_JUNKYO_ZENKO"))
            End If

        Next


    End Sub
#End Region

#Region "Save"
    ''' <summary>
    ''' Rewrites only year intNen of this teacher, always in M_SYUUAN_JUNKYO, whatever _SyuuanType
    ''' is.
    ''' </summary>
    Public Sub Save(ByVal intNen As Integer)
        Dim SB As New ComLib.StringBuilderEx

        With SB
            .AppendLine("DELETE FROM M_SYUUAN_JUNKYO")
            .AppendLine("WHERE")
            .AppendLine("    TeacherId = {0}", _TeacherId)
            .AppendLine("AND Nen = {0}", intNen)
        End With

        _DB.Execute(SB.ToString)

        For Each DAT As JD_SYUUAN_JUNKYO In Me
            If DAT.Nen = intNen Then
                Dim SS As New ComLib.SqlSupporter
                SS.Add("TeacherId", _TeacherId)
                SS.Add("ChiikiFlg", DAT.ChiikiFlg)
                SS.Add("SyubetsuCd", DAT.SyubetsuCd)
                SS.Add("Nen", DAT.Nen)
                SS.Add("Nendo", G_Nendo)
                SS.Add("SubjectCd", DAT.SubjectCd)
                SS.Add("JunkyoCd", DAT.JunkyoCd)
                _DB.Execute(SS.InsertSql("M_SYUUAN_JUNKYO"))
            End If

        Next


    End Sub
#End Region

#Region "準拠設定済"
    ''' <summary>
    ''' True when M_SYUUAN_JUNKYO has at least one row for the teacher. The early Return False still
    ''' runs the Finally that disposes the table.
    ''' </summary>
    Public Shared Function 準拠設定済(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String) As Boolean
        Dim SB As New ComLib.StringBuilderEx
        Dim DT As DataTable

        With SB
            .AppendLine("SELECT *")
            .AppendLine("FROM")
            .AppendLine("    M_SYUUAN_JUNKYO")
            .AppendLine("WHERE")
            .AppendLine("    TeacherId = {0}", prmTeacherId)
            .AppendLine("ORDER BY")
            .AppendLine("    Nen")
            .AppendLine("   ,SubjectCd")
        End With
        DT = prmDB.Fill(SB.ToString)

        Try
            If DT.Rows.Count = 0 Then Return False
        Finally
            If DT IsNot Nothing Then
                DT.Dispose()
            End If
        End Try

        Return True
    End Function
#End Region

End Class
