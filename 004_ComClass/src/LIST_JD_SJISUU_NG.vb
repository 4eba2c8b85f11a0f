' Loads the JD_SJISUU rows for one teacher and for the year in clsGlobal.G_Nendo into LIST, lets
' callers filter and edit that list in memory, and writes single rows or bulk changes back to the
' database. The scope is set once in the constructor. Every later query takes its table and its
' ClassId or JidoId filter from _SyuuanType and _Option. FindList, FindSumList, FindData and
' SetData store their criteria in _FindStructure and then run List.FindAll with Find or FindSum,
' which read those criteria back, so calls that overlap would overwrite each other's criteria.
' In-memory edits (SetData, Remove) never reach the database, and the database methods never
' reload LIST.
Imports System.Text
Imports ComLib.DB
Imports ComShare
Imports ComShare.GL

Public Class LIST_JD_SJISUU_NG
    ''' <summary>
    ''' The constructor fills this in SelectData's ORDER BY order (Gaki, Date, YojitsuKbn,
    ''' SubjectSeqNo). SetData appends new items at the end, so that order no longer holds after the
    ''' first append. In 児童単位 mode each item's ClassId holds the row's JidoId.
    ''' </summary>
    Public Property LIST As List(Of JD_SJISUU) = Nothing
    Private _DB As clsDB = Nothing
    ''' <summary>
    ''' FindList, FindSumList, FindData and SetData write these criteria, and Find and FindSum read
    ''' them. An integer of -1 or an empty date string means any value. Each caller sets only the
    ''' fields its predicate reads, so the other fields keep whatever an earlier call left in them.
    ''' </summary>
    Private Structure FindStructure '検索条件
        Dim Gaki As Integer
        Dim datDate As String
        Dim YojitsuKbn As Integer
        Dim SubjectSeqNo As Integer
        Dim Jisu As Integer
        ''' <summary>
        ''' These inclusive bounds are compared as strings against datDate. Only FindSum reads these
        ''' four fields, and only FindSumList sets them.
        ''' </summary>
        Dim datDateF As String  ''' <remarks>追加  20130614</remarks>
        Dim datDateT As String  ''' <remarks>追加  20130614</remarks>
        Dim datTukiF As String  ''' <remarks>追加  20130614</remarks>
        Dim datTukiT As String  ''' <remarks>追加  20130614</remarks>
    End Structure
    Private _FindStructure As FindStructure
    ''' <summary>
    ''' Picks the table for every query: M_SJISUU_JIDO with JidoId for 児童単位, and M_SJISUU with
    ''' ClassId for the other two kinds.
    ''' </summary>
    Private _SyuuanType As Enum週案種別
    ''' <summary>
    ''' Holds the scope key. Queries compare it against ClassId or JidoId, and inserts write it into
    ''' that column instead of the key carried by the JD_SJISUU item.
    ''' </summary>
    Private _Option As String = String.Empty

    Public Enum Enum週案種別
        クラス単位
        児童単位
        先生単位
    End Enum

    ''' <summary>
    ''' _DB, _SyuuanType and _Option are assigned before SelectList runs because SelectData and
    ''' every later query read them. LIST is loaded at once, so a failing query surfaces as an
    ''' exception from New.
    ''' </summary>
    Public Sub New(prmDB As clsDB, prmTeacherId As String, prmType As Enum週案種別, prmNen As Integer, prmOption As String)
        Try
            _DB = prmDB
            _SyuuanType = prmType
            _Option = prmOption
            If prmType = Enum週案種別.先生単位 Then
                prmNen = 0
                ' Teacher-level records are keyed with a single space as ClassId. insertM_SJISUU
                ' writes _Option into ClassId and ExistData and updateM_SJISUU filter on it, while
                ' SelectData applies no ClassId filter in this mode.
                _Option = " "
            End If
            SelectList(prmTeacherId, prmType, prmNen, _Option)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds a fresh LIST from the query result, one JD_SJISUU per row. Numeric columns pass
    ''' through gfncNullDefInt as text; a DBNull column's ToString is an empty string, so that is
    ''' the value it receives.
    ''' </summary>
    Private Sub SelectList(prmTeacherId As String, prmType As Enum週案種別, prmNen As Integer, prmOption As String)
        Try
            LIST = New List(Of JD_SJISUU)

            Using dt As DataTable = SelectData(prmTeacherId, prmType, prmNen, prmOption)
                For Each dr As DataRow In dt.Rows
                    Dim DAT = New JD_SJISUU
                    DAT.TeacherId = dr("TeacherId").ToString
                    DAT.Nendo = clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    ' The scope key goes into ClassId in both modes, so callers read ClassId
                    ' whichever table the row came from.
                    If prmType <> Enum週案種別.児童単位 Then
                        DAT.ClassId = dr("ClassId").ToString
                    Else
                        DAT.ClassId = dr("JidoId").ToString
                    End If
                    DAT.Gaki = clsUtil.gfncNullDefInt(dr("Gaki").ToString)
                    ' Date stays text. When IsCE is set it is yyyymmdd from CONVERT style 112;
                    ' otherwise it is whatever ToString gives for the column value. FindSum's
                    ' string range tests compare against this text.
                    DAT.datDate = dr("Date").ToString
                    DAT.YojitsuKbn = clsUtil.gfncNullDefInt(dr("YojitsuKbn").ToString)
                    DAT.SubjectSeqNo = clsUtil.gfncNullDefInt(dr("SubjectSeqNo").ToString)
                    DAT.Jisu = clsUtil.gfncNullDefInt(dr("Jisu").ToString)

                    LIST.Add(DAT)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Assembles the SELECT as text. The year filter uses clsGlobal.G_Nendo rather than prmNen. The
    ''' "0 = 0" lets every later condition start with AND.
    ''' </summary>
    Private Function SelectData(prmTeacherId As String, prmType As Enum週案種別, prmNen As Integer, prmOption As String) As DataTable
        Dim dt As DataTable = Nothing
        Dim sbSql As StringBuilder = New StringBuilder

        Try
            sbSql.AppendLine(" SELECT ")
            sbSql.AppendLine("     TeacherId ")
            sbSql.AppendLine("     ,Nendo ")
            If prmType <> Enum週案種別.児童単位 Then
                sbSql.AppendLine("     ,ClassId ")
            Else
                sbSql.AppendLine("     ,JidoId ")
            End If
            sbSql.AppendLine("     ,Gaki ")
            If _DB.IsCE Then
                ' CONVERT with style 112 renders the date as yyyymmdd text with no separators, so
                ' lexical order of the strings matches date order.
                sbSql.AppendLine("     ,CONVERT(NVARCHAR,Date,112) AS Date ")
            Else
                sbSql.AppendLine("     ,Date ")
            End If
            sbSql.AppendLine("     ,YojitsuKbn ")
            sbSql.AppendLine("     ,SubjectSeqNo ")
            sbSql.AppendLine("     ,Jisu ")
            sbSql.AppendLine(" FROM ")
            If prmType <> Enum週案種別.児童単位 Then
                sbSql.AppendLine("     M_SJISUU ")
            Else
                sbSql.AppendLine("     M_SJISUU_JIDO ")
            End If
            sbSql.AppendLine(" WHERE ")
            sbSql.AppendLine("     0 = 0 ")
            sbSql.AppendLine(" AND ")
            sbSql.AppendLine("     TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId))
            sbSql.AppendLine(" AND ")
            sbSql.AppendLine("     Nendo =  " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            ' 先生単位 adds no scope condition, so every M_SJISUU row for the teacher and year is
            ' loaded, whatever its ClassId.
            Select Case prmType
                Case Enum週案種別.クラス単位
                    sbSql.AppendLine(" AND ")
                    sbSql.AppendLine("     ClassId = " & clsUtil.gfncNullCnvStr(prmOption))
                Case Enum週案種別.児童単位
                    sbSql.AppendLine(" AND ")
                    sbSql.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(prmOption))
                Case Enum週案種別.先生単位
            End Select
            sbSql.AppendLine(" ORDER BY ")
            sbSql.AppendLine("      Gaki ")
            sbSql.AppendLine("     ,Date")
            sbSql.AppendLine("     ,YojitsuKbn")
            sbSql.AppendLine("     ,SubjectSeqNo")
            dt = _DB.Fill(sbSql.ToString)

            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns every row for one Gaki, date and YojitsuKbn across all SubjectSeqNo values, because
    ''' SubjectSeqNo is forced to the -1 wildcard. Passing -1 or an empty date widens the match in
    ''' the same way. FindAll returns a new list, which is empty rather than Nothing when no row
    ''' matches.
    ''' </summary>
    Public Function FindList(prmGaki As Integer, _
                            prmDate As String, _
                            prmYojitsuKbn As Integer) As List(Of JD_SJISUU)
        Try
            _FindStructure.Gaki = prmGaki
            _FindStructure.datDate = prmDate
            _FindStructure.YojitsuKbn = prmYojitsuKbn
            _FindStructure.SubjectSeqNo = -1

            Dim findCollection As List(Of JD_SJISUU) = LIST.FindAll(AddressOf Find)

            Return findCollection
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Works like FindList but takes date ranges instead of one date. A row passes when datDate
    ''' lies inside both [prmDateF, prmDateT] and [prmTukiF, prmTukiT]. Each bound is inclusive, and
    ''' a bound is ignored when it is empty. With only prmTukiF and prmTukiT given, the first range
    ''' is open and only the second one applies. datDate in _FindStructure is not set here because
    ''' FindSum never reads it.
    ''' </summary>
    Public Function FindSumList(prmYojitsuKbn As Integer, _
                            prmSubjectSeqNo As Integer, _
                            Optional prmGaki As Integer = -1, _
                            Optional prmDateF As String = "", _
                            Optional prmDateT As String = "", _
                            Optional prmTukiF As String = "", _
                            Optional prmTukiT As String = "") As List(Of JD_SJISUU)
        Try
            _FindStructure.Gaki = prmGaki
            _FindStructure.datDateF = prmDateF
            _FindStructure.datDateT = prmDateT
            _FindStructure.YojitsuKbn = prmYojitsuKbn
            _FindStructure.SubjectSeqNo = prmSubjectSeqNo
            _FindStructure.datTukiF = prmTukiF
            _FindStructure.datTukiT = prmTukiT

            Dim findCollection As List(Of JD_SJISUU) = LIST.FindAll(AddressOf FindSum)

            Return findCollection
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the first match in LIST order. When nothing matches it returns a new empty JD_SJISUU
    ''' rather than Nothing, so callers tell a miss apart by checking its fields. A -1 or empty-date
    ''' argument acts as a wildcard, and then the first of several matches wins.
    ''' </summary>
    Public Function FindData(prmGaki As Integer, _
                                prmDate As String, _
                                prmYojitsuKbn As Integer, _
                                prmSubjectSeqNo As Integer) As JD_SJISUU
        Dim DATA As JD_SJISUU
        Dim FindCollection As List(Of JD_SJISUU)
        Try
            _FindStructure.Gaki = prmGaki
            _FindStructure.datDate = prmDate
            _FindStructure.YojitsuKbn = prmYojitsuKbn
            _FindStructure.SubjectSeqNo = prmSubjectSeqNo

            FindCollection = LIST.FindAll(AddressOf Find)
            If FindCollection.Count = 0 Then
                DATA = New JD_SJISUU
            Else
                DATA = FindCollection(0)
            End If
            Return DATA
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' A row matches when each of the four criteria equals the row's field or is the wildcard. For
    ''' example, criteria Gaki=2, empty datDate, YojitsuKbn=1 and SubjectSeqNo=-1 match every Gaki
    ''' 2, YojitsuKbn 1 row on any date and for any subject.
    ''' </summary>
    Private Function Find(x As JD_SJISUU) As Boolean
        Try
            If _
                    (
                    (
                        x.Gaki = _FindStructure.Gaki Or _FindStructure.Gaki = -1
                    ) And
                    (
                        x.datDate = _FindStructure.datDate Or
                        _FindStructure.datDate = String.Empty
                    ) And
                    (
                        x.YojitsuKbn = _FindStructure.YojitsuKbn Or
                        _FindStructure.YojitsuKbn = -1
                    ) And
                    (
                        x.SubjectSeqNo = _FindStructure.SubjectSeqNo Or
                        _FindStructure.SubjectSeqNo = -1
                    )
                ) Then
                Return True
            End If

            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Both date ranges are combined with And, so when both are given only their overlap passes.
    ''' The tests are plain string comparisons, so the bounds must use the same text format as
    ''' datDate. With yyyymmdd text, for example, a bound pair like "20200401" and "20200430" keeps
    ''' exactly the dates of that span.
    ''' </summary>
    Private Function FindSum(x As JD_SJISUU) As Boolean
        Try
            If _
                    (
                    (
                        x.Gaki = _FindStructure.Gaki Or _FindStructure.Gaki = -1
                    ) And
                    (
                        ((x.datDate >= _FindStructure.datDateF) Or (_FindStructure.datDateF = String.Empty)) And
                        ((x.datDate <= _FindStructure.datDateT) Or (_FindStructure.datDateT = String.Empty))
                    ) And
                    (
                        x.YojitsuKbn = _FindStructure.YojitsuKbn Or
                        _FindStructure.YojitsuKbn = -1
                    ) And
                    (
                        x.SubjectSeqNo = _FindStructure.SubjectSeqNo Or
                        _FindStructure.SubjectSeqNo = -1
                    ) And
                    (
                        ((x.datDate >= _FindStructure.datTukiF) Or (_FindStructure.datTukiF = String.Empty)) And
                        ((x.datDate <= _FindStructure.datTukiT) Or (_FindStructure.datTukiT = String.Empty))
                    )
                ) Then
                Return True
            End If

            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Performs an in-memory insert-or-replace keyed on Gaki, datDate, YojitsuKbn and SubjectSeqNo.
    ''' The first matching item is replaced in place; otherwise prmDAT is appended. Nothing is
    ''' written to the database. A key of -1 or an empty datDate on prmDAT is read as a wildcard, so
    ''' prmDAT then replaces the first item that matches the remaining fields.
    ''' </summary>
    Public Sub SetData(prmDAT As JD_SJISUU)
        Dim FindCollection As List(Of JD_SJISUU)
        _FindStructure.Gaki = prmDAT.Gaki
        _FindStructure.datDate = prmDAT.datDate
        _FindStructure.YojitsuKbn = prmDAT.YojitsuKbn
        _FindStructure.SubjectSeqNo = prmDAT.SubjectSeqNo

        FindCollection = LIST.FindAll(AddressOf Find)
        If FindCollection.Count = 0 Then
            LIST.Add(prmDAT)
        Else
            LIST(LIST.IndexOf(FindCollection(0))) = prmDAT
        End If
    End Sub

    ''' <summary>
    ''' List.Remove drops the first item equal to prmDAT and does nothing when there is none. The
    ''' database row is left as it is.
    ''' </summary>
    Public Sub Remove(prmDAT As JD_SJISUU)
        Try
            LIST.Remove(prmDAT)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 学期更新時に時数を削除する
    ''' </summary>
    Public Sub deleteM_SJISUU_GakkiUpd(prmTeacherId As String, _
                                        Optional prmDateFrom As String = "", _
                                        Optional prmDateTo As String = "")
        Dim sql As StringBuilder

        Try
            sql = New StringBuilder()
            ' This statement has no ClassId or JidoId condition, so it deletes the rows of every
            ' scope of this teacher and year that fall inside the date bounds. Each bound is
            ' inclusive and is left out when empty, so with both empty the teacher's whole year is
            ' removed from the chosen table.
            If _SyuuanType <> Enum週案種別.児童単位 Then
                sql.AppendLine(" DELETE FROM M_SJISUU ")
            Else
                sql.AppendLine(" DELETE FROM M_SJISUU_JIDO ")
            End If
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            If prmDateFrom <> "" Then
                sql.AppendLine(" AND ")
                sql.AppendLine("     Date >= " & clsUtil.gfncNullCnvStr(prmDateFrom))
            End If
            If prmDateTo <> "" Then
                sql.AppendLine(" AND ")
                sql.AppendLine("     Date <= " & clsUtil.gfncNullCnvStr(prmDateTo))
            End If
            _DB.Execute(sql.ToString, False)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 副題単位学習済み時数を削除する
    ''' </summary>
    Public Sub deleteM_SJISUU_SubjectSeqNo(prmCL As CL, prmTeacherId As String, prmSubjectSeqNo As Integer)
        Dim sql As StringBuilder

        Try
            sql = New StringBuilder()
            ' M_SJISUU is always cleared first, whatever _SyuuanType is. The rows are narrowed to
            ' _Option's ClassId except in 先生単位 mode, where no ClassId condition is added.
            sql.AppendLine(" DELETE FROM M_SJISUU ")
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            If _SyuuanType <> Enum週案種別.先生単位 Then
                sql.AppendLine(" AND ")
                sql.AppendLine("     ClassId = " & clsUtil.gfncNullCnvStr(_Option))
            End If
            sql.AppendLine(" AND ")
            sql.AppendLine("     SubjectSeqNo = " & clsUtil.gfncNullCnvInt(prmSubjectSeqNo.ToString))
            _DB.Execute(sql.ToString, False)

            ' After that, one DELETE per JidoId in prmCL.L_JD_BASE.LIST runs against
            ' M_SJISUU_JIDO, each sent as its own statement in list order. An empty list removes
            ' nothing from that table.
            For Each DAT As JD_BASE In prmCL.L_JD_BASE.LIST
                ' Clearing the builder is required because the same StringBuilder is reused;
                ' without it each statement would be appended to the previous one.
                sql.Length = 0
                sql.AppendLine(" DELETE FROM M_SJISUU_JIDO ")
                sql.AppendLine(" WHERE ")
                sql.AppendLine("     0 = 0 ")
                sql.AppendLine(" AND ")
                sql.AppendLine("     TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId))
                sql.AppendLine(" AND ")
                sql.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
                sql.AppendLine(" AND ")
                sql.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(DAT.JidoId))
                sql.AppendLine(" AND ")
                sql.AppendLine("     SubjectSeqNo = " & clsUtil.gfncNullCnvInt(prmSubjectSeqNo.ToString))
                _DB.Execute(sql.ToString, False)
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Deletes rows of the current scope for the teacher and year. Date, YojitsuKbn and
    ''' SubjectSeqNo add a condition only when they differ from their "" or -1 defaults. For
    ''' example, deleteM_SJISUU(id, prmYojitsuKbn:=1) removes every in-scope row with YojitsuKbn 1,
    ''' on every date and for every subject.
    ''' </summary>
    Public Sub deleteM_SJISUU(prmTeacherId As String, _
                                Optional prmGaki As Integer = -1, _
                                Optional prmDate As String = "", _
                                Optional prmYojitsuKbn As Integer = -1, _
                                Optional prmSubjectSeqNo As Integer = -1)
        Dim sql As StringBuilder

        Try
            sql = New StringBuilder()
            If _SyuuanType <> Enum週案種別.児童単位 Then
                sql.AppendLine(" DELETE FROM M_SJISUU ")
            Else
                sql.AppendLine(" DELETE FROM M_SJISUU_JIDO ")
            End If
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            Select Case _SyuuanType
                Case Enum週案種別.クラス単位
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     ClassId = " & clsUtil.gfncNullCnvStr(_Option))
                Case Enum週案種別.児童単位
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(_Option))
                ' 先生単位 adds no scope condition here, so the rows of every ClassId the teacher has
                ' in M_SJISUU are included.
                Case Enum週案種別.先生単位
            End Select
            If prmDate <> "" Then
                sql.AppendLine(" AND ")
                sql.AppendLine("     Date = " & clsUtil.gfncNullCnvStr(prmDate))
            End If
            If prmYojitsuKbn <> -1 Then
                sql.AppendLine(" AND ")
                sql.AppendLine("     YojitsuKbn = " & clsUtil.gfncNullCnvInt(prmYojitsuKbn.ToString))
            End If
            If prmSubjectSeqNo <> -1 Then
                sql.AppendLine(" AND ")
                sql.AppendLine("     SubjectSeqNo = " & clsUtil.gfncNullCnvInt(prmSubjectSeqNo.ToString))
            End If
            _DB.Execute(sql.ToString, False)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Moves every row dated within [prmDateFrom, prmDateTo] to Gaki prmGaki. Both bounds are
    ''' inclusive and, unlike deleteM_SJISUU_GakkiUpd, always applied. The statement has no ClassId
    ''' or JidoId condition, so it covers all scopes of the teacher and year. LIST keeps its old
    ''' Gaki values.
    ''' </summary>
    Public Sub updateM_SJISUU_GakkiUpd(prmTeacherId As String, _
                                            prmGaki As Integer, _
                                            prmDateFrom As String, _
                                            prmDateTo As String)
        Dim sql As StringBuilder

        Try
            sql = New StringBuilder
            If _SyuuanType <> Enum週案種別.児童単位 Then
                sql.AppendLine(" UPDATE M_SJISUU ")
            Else
                sql.AppendLine(" UPDATE M_SJISUU_JIDO ")
            End If
            sql.AppendLine(" SET Gaki = " & clsUtil.gfncNullCnvInt(prmGaki.ToString))
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Date >= " & clsUtil.gfncNullCnvStr(prmDateFrom))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Date <= " & clsUtil.gfncNullCnvStr(prmDateTo))
            _DB.Execute(sql.ToString, False)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' データの存在（なし）を調べ、存在しない場合はInsertする
    ''' </summary>
    Public Sub insertUpdateM_SJISUU(prmDAT As JD_SJISUU)
        ' ExistData and updateM_SJISUU match the same key columns (TeacherId, Nendo, the scope
        ' column, Gaki, Date, YojitsuKbn, SubjectSeqNo), so the update changes the rows the check
        ' found. The check and the write run as two separate statements.
        If ExistData(prmDAT) Then
            updateM_SJISUU(prmDAT)
        Else
            insertM_SJISUU(prmDAT)
        End If
    End Sub

    ''' <summary>
    ''' The scope column is filled from _Option in both branches, and Nendo from clsGlobal.G_Nendo,
    ''' so prmDAT.ClassId and prmDAT.Nendo are not what gets stored.
    ''' </summary>
    Private Sub insertM_SJISUU(prmDAT As JD_SJISUU)
        Dim sql As StringBuilder

        Try
            sql = New StringBuilder()
            If _SyuuanType <> Enum週案種別.児童単位 Then
                sql.AppendLine(" INSERT INTO M_SJISUU (")
            Else
                sql.AppendLine(" INSERT INTO M_SJISUU_JIDO (")
            End If
            sql.AppendLine("         TeacherId   ")
            sql.AppendLine("         ,Nendo   ")
            If _SyuuanType <> Enum週案種別.児童単位 Then
                sql.AppendLine("         ,ClassId   ")
            Else
                sql.AppendLine("         ,JidoId   ")
            End If
            sql.AppendLine("         ,Gaki   ")
            sql.AppendLine("         ,Date   ")
            sql.AppendLine("         ,YojitsuKbn   ")
            sql.AppendLine("         ,SubjectSeqNo   ")
            sql.AppendLine("         ,Jisu   ")
            sql.AppendLine(" )VALUES(")
            sql.AppendLine("         " & clsUtil.gfncNullCnvStr(prmDAT.TeacherId))
            sql.AppendLine("         ," & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            If _SyuuanType <> Enum週案種別.児童単位 Then
                sql.AppendLine("         ," & clsUtil.gfncNullCnvStr(_Option))
            Else
                sql.AppendLine("         ," & clsUtil.gfncNullCnvStr(_Option))
            End If
            sql.AppendLine("         ," & clsUtil.gfncNullCnvInt(prmDAT.Gaki.ToString))
            sql.AppendLine("         ," & clsUtil.gfncNullCnvStr(prmDAT.datDate))
            sql.AppendLine("         ," & clsUtil.gfncNullCnvInt(prmDAT.YojitsuKbn.ToString))
            sql.AppendLine("         ," & clsUtil.gfncNullCnvInt(prmDAT.SubjectSeqNo.ToString))
            sql.AppendLine("         ," & clsUtil.gfncNullCnvInt(prmDAT.Jisu.ToString))
            sql.AppendLine(" )")
            _DB.Execute(sql.ToString, False)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Only Jisu changes; all the other columns serve to find the row. A call for a key that has no
    ''' row affects nothing, which is why insertUpdateM_SJISUU checks ExistData first.
    ''' </summary>
    Private Sub updateM_SJISUU(prmDAT As JD_SJISUU)
        Dim sql As StringBuilder

        Try
            sql = New StringBuilder
            If _SyuuanType <> Enum週案種別.児童単位 Then
                sql.AppendLine(" UPDATE M_SJISUU ")
            Else
                sql.AppendLine(" UPDATE M_SJISUU_JIDO ")
            End If
            sql.AppendLine(" SET Jisu = " & clsUtil.gfncNullCnvInt(prmDAT.Jisu.ToString))
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     TeacherId = " & clsUtil.gfncNullCnvStr(prmDAT.TeacherId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            Select Case _SyuuanType
                Case Enum週案種別.クラス単位
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     ClassId = " & clsUtil.gfncNullCnvStr(_Option))
                Case Enum週案種別.児童単位
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(_Option))
                Case Enum週案種別.先生単位
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     ClassId = " & clsUtil.gfncNullCnvStr(_Option))
            End Select
            sql.AppendLine(" AND ")
            sql.AppendLine("     Gaki = " & clsUtil.gfncNullCnvInt(prmDAT.Gaki.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Date = " & clsUtil.gfncNullCnvStr(prmDAT.datDate))
            sql.AppendLine(" AND ")
            sql.AppendLine("     YojitsuKbn = " & clsUtil.gfncNullCnvInt(prmDAT.YojitsuKbn.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     SubjectSeqNo = " & clsUtil.gfncNullCnvInt(prmDAT.SubjectSeqNo.ToString))
            _DB.Execute(sql.ToString, False)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <remarks>データの存在（あり・なし）を調べる</remarks>
    Private Function ExistData(prmDAT As JD_SJISUU) As Boolean

        Dim dt As DataTable = Nothing
        Dim sbSql As StringBuilder
        Dim rtn As Boolean = False
        Try
            sbSql = New StringBuilder
            sbSql.AppendLine(" SELECT ")
            ' Only the presence of a row matters, so a single column is selected and the row count
            ' decides the result.
            sbSql.AppendLine("      SubjectSeqNo ")
            sbSql.AppendLine(" FROM ")
            If _SyuuanType <> Enum週案種別.児童単位 Then
                sbSql.AppendLine("     M_SJISUU ")
            Else
                sbSql.AppendLine("     M_SJISUU_JIDO ")
            End If
            sbSql.AppendLine(" WHERE ")
            sbSql.AppendLine("     0 = 0 ")
            sbSql.AppendLine(" AND ")
            sbSql.AppendLine("     TeacherId = " & clsUtil.gfncNullCnvStr(prmDAT.TeacherId))
            sbSql.AppendLine(" AND ")
            sbSql.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            ' Here 先生単位 takes the ClassId branch, like クラス単位, so teacher-level rows are matched
            ' against the value held in _Option.
            If _SyuuanType <> Enum週案種別.児童単位 Then
                sbSql.AppendLine(" AND ")
                sbSql.AppendLine("     ClassId = " & clsUtil.gfncNullCnvStr(_Option))
            Else
                sbSql.AppendLine(" AND ")
                sbSql.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(_Option))
            End If
            sbSql.AppendLine(" AND ")
            sbSql.AppendLine("     Gaki = " & clsUtil.gfncNullCnvInt(prmDAT.Gaki.ToString))
            sbSql.AppendLine(" AND ")
            sbSql.AppendLine("     Date = " & clsUtil.gfncNullCnvStr(prmDAT.datDate))
            sbSql.AppendLine(" AND ")
            sbSql.AppendLine("     YojitsuKbn = " & clsUtil.gfncNullCnvInt(prmDAT.YojitsuKbn.ToString))
            sbSql.AppendLine(" AND ")
            sbSql.AppendLine("     SubjectSeqNo = " & clsUtil.gfncNullCnvInt(prmDAT.SubjectSeqNo.ToString))
            dt = _DB.Fill(sbSql.ToString)
            Return dt.Rows.Count > 0
        Catch ex As Exception
            Throw
        Finally
            ' Disposing in Finally releases the table even though the Return happens inside Try.
            ' The Nothing check covers a Fill that threw before dt was assigned.
            If Not dt Is Nothing Then
                dt.Dispose()
            End If
        End Try
    End Function
End Class
