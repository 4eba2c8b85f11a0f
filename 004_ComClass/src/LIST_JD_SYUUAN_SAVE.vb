' Loads, caches and saves weekly plan entries for one teacher in the current year (G_Nendo), keyed
' by the Monday of each week. The constructor fixes the scope. Class and teacher scopes use
' M_SYUUAN_SAVE filtered by ClassId, the pupil scope uses M_SYUUAN_SAVE_JIDO filtered by JidoId,
' and the key value is kept in _Option for every later query. SelectList fills LIST once, and
' FindData, FindList and SetData then work on that in-memory list through a shared Monday filter.
' insertUpdateM_SYUUAN_SAVE, UpdateKakuninFlag and the delete method write to the database without
' touching LIST. Monday is written and matched as given on SQL CE and with slashes removed
' otherwise.
Imports System.Text
Imports ComShare
Imports ComShare.GL
Imports ComLib
Imports ComLib.DB

Public Class LIST_JD_SYUUAN_SAVE
    ''' <summary>
    ''' Chooses the table and key column: 児童単位 uses M_SYUUAN_SAVE_JIDO and JidoId, and the other two
    ''' use M_SYUUAN_SAVE and ClassId. Because 自動 is 児童単位, passing it takes every pupil-table branch
    ''' below.
    ''' </summary>
    Public Enum Enum週案種別
        クラス単位 = 0
        児童単位 = 1
        先生単位 = 2

        '呼び出し側が使う名前（同じ値）
        自動 = 児童単位
    End Enum

    ''' <summary>
    ''' Entries read by the constructor, in Monday order. The list is built only when an instance is
    ''' created, so database writes made through this class do not appear here until a new instance
    ''' is made. Entries added by SetData or SetDefaultJidoSyuuan exist only in this list.
    ''' </summary>
    Public Property LIST() As System.Collections.Generic.List(Of JD_SYUUAN_SAVE) = Nothing

    Private _DB As clsDB = Nothing
    ''' <summary>
    ''' Holds the Monday that Find compares against. FindData sets it, FindList clears it, and
    ''' SetData reuses whatever was left. Before either is called, Monday is Nothing, which VB
    ''' string comparison treats as equal to String.Empty, so Find then matches every entry.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing
    Private _SyuuanType As Enum週案種別
    ''' <summary>
    ''' Key value written to and matched against ClassId or JidoId in every query and insert.
    ''' </summary>
    Private _Option As String = String.Empty

    Private Structure FindStructure
        Public Monday As String
    End Structure

    ''' <summary>
    ''' For the class and pupil scopes, prmOption is the class id or pupil id; for 先生単位 it is
    ''' overwritten below.
    ''' </summary>
    Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, ByVal prmOption As String)
        Try

            _DB = prmDB
            _SyuuanType = prmType
            _Option = prmOption
            ' Teacher-level entries are inserted with a single space as ClassId. Reads, updates
            ' and existence checks match that ClassId.
            If prmType = Enum週案種別.先生単位 Then _Option = " "

            ' LIST is filled inside the constructor, so a failing query makes construction throw.
            SelectList(prmTeacherId, prmType, _Option)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList(ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, ByVal prmOption As String)
        Try
            ' Starts from a new list, so anything already in LIST is discarded.
            Me.LIST = New System.Collections.Generic.List(Of JD_SYUUAN_SAVE)

            Using dt As DataTable = SelectData(prmTeacherId, prmType, prmOption)
                For Each dr As DataRow In dt.Rows

                    Dim row As New JD_SYUUAN_SAVE

                    row.TeacherId = dr("TeacherId").ToString
                    row.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    ' Pupil rows carry their JidoId in the ClassId property, so callers read the
                    ' key from ClassId in either scope.
                    If prmType <> Enum週案種別.児童単位 Then
                        row.ClassId = dr("ClassId").ToString
                    Else
                        row.ClassId = dr("JidoId").ToString
                    End If
                    row.Monday = dr("Monday").ToString
                    row.YojitsuKbn = ComShare.clsUtil.gfncNullDefInt(dr("YojitsuKbn").ToString)
                    row.YMemo = dr("YMemo").ToString
                    row.JMemo = dr("JMemo").ToString
                    row.YobiNm = dr("YobiNm").ToString
                    row.MemoKbn = ComShare.clsUtil.gfncNullDefInt(dr("MemoKbn").ToString)
                    row.KakuninFlg = ComShare.clsUtil.gfncNullDefInt(dr("KakuninFlg").ToString)
                    row.OptionFlg = ComShare.clsUtil.gfncNullDefInt(dr("OptionFlg").ToString)
                    ' Marks each row that was read from the database.
                    row.LoadFlg = 1

                    ' For these three flags only, a value that comes back from gfncNullDefInt as
                    ' -1 is stored as 0; Nendo and YojitsuKbn keep -1.
                    If row.MemoKbn = -1 Then row.MemoKbn = 0
                    If row.KakuninFlg = -1 Then row.KakuninFlg = 0
                    If row.OptionFlg = -1 Then row.OptionFlg = 0

                    Me.LIST.Add(row)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the rows for one teacher, year and key; SelectList disposes the table through its
    ''' Using block.
    ''' </summary>
    Private Function SelectData(ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, ByVal prmOption As String) As DataTable
        Try
            Dim dt As DataTable = Nothing

            Dim sql As New StringBuilder

            sql.AppendLine(" SELECT ")
            sql.AppendLine("      TeacherId  ")
            sql.AppendLine("      ,Nendo  ")
            If prmType <> Enum週案種別.児童単位 Then
                sql.AppendLine("      ,ClassId  ")
            Else
                sql.AppendLine("      ,JidoId  ")
            End If
            ' On SQL CE, Monday is converted with style 112, giving an eight-digit yyyymmdd
            ' string; otherwise the column is read as stored.
            If _DB.IsCE Then
                sql.AppendLine("      ,CONVERT(NVARCHAR,Monday,112) AS Monday ")
            Else
                sql.AppendLine("      ,Monday ")
            End If
            sql.AppendLine("      ,YojitsuKbn  ")
            sql.AppendLine("      ,YMemo  ")
            sql.AppendLine("      ,JMemo  ")
            sql.AppendLine("      ,YobiNm  ")
            sql.AppendLine("      ,MemoKbn")
            sql.AppendLine("      ,KakuninFlg")
            sql.AppendLine("      ,OptionFlg")
            sql.AppendLine(" FROM ")
            If prmType <> Enum週案種別.児童単位 Then
                sql.AppendLine("     M_SYUUAN_SAVE ")
            Else
                sql.AppendLine("     M_SYUUAN_SAVE_JIDO ")
            End If
            sql.AppendLine(" WHERE ")
            ' 0 = 0 lets every following condition start with AND, so conditions can be added or
            ' left out without treating the first one differently.
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(prmTeacherId))
            sql.AppendLine(" AND ")
            ' The year comes from the global G_Nendo, so an instance sees only the year that was
            ' current when it was built.
            sql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(G_Nendo.ToString))

            ' For 先生単位, prmOption is the single space set in the constructor. With no Case Else, a
            ' value outside the enum adds no key filter.
            Select Case prmType
                Case Enum週案種別.クラス単位
                    sql.AppendLine(" AND ")
                    sql.AppendLine(" ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmOption))

                Case Enum週案種別.児童単位
                    sql.AppendLine(" AND ")
                    sql.AppendLine(" JidoId = " & ComShare.clsUtil.gfncNullCnvStr(prmOption))

                Case Enum週案種別.先生単位
                    sql.AppendLine(" AND ")
                    sql.AppendLine(" ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmOption))
            End Select

            sql.AppendLine(" ORDER BY ")
            ' Ordering by Monday keeps LIST in week order, so FindData returns the earliest match.
            sql.AppendLine("      Monday ")

            dt = _DB.Fill(sql.ToString)

            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Empties the filter so Find accepts every entry. The returned list is new, but its entries
    ''' are the same objects as in LIST. It also leaves the filter empty for a following SetData.
    ''' </summary>
    Public Function FindList() As System.Collections.Generic.List(Of JD_SYUUAN_SAVE)
        Try
            Me._FindStructure.Monday = String.Empty

            Return LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Compares Monday as an exact string, so prmMonday must use the loaded format, e.g. yyyymmdd
    ''' on SQL CE. When nothing matches, a new empty entry is returned, and callers tell the two
    ''' cases apart by testing TeacherId, as SetDefaultJidoSyuuan does. FindData("") returns the
    ''' earliest week.
    ''' </summary>
    Public Function FindData(ByVal prmMonday As String) As JD_SYUUAN_SAVE
        Try
            Me._FindStructure.Monday = prmMonday
            Dim hitList As System.Collections.Generic.List(Of JD_SYUUAN_SAVE) = LIST.FindAll(AddressOf Find)

            If hitList.Count = 0 Then
                Return New JD_SYUUAN_SAVE
            Else
                Return hitList.Item(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function Find(ByVal x As JD_SYUUAN_SAVE) As Boolean
        Try

            ' An empty filter accepts every entry; that is how FindList returns the whole list.
            If x.Monday = _FindStructure.Monday _
            OrElse _FindStructure.Monday = String.Empty _
            Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    '*************************************************************************************
    ' SetData
    ' 機能：データの更新
    ' 引数：ARG1 - キー,更新データ
    ' 戻値：
    '*************************************************************************************
    Public Sub SetData(ByVal prmDAT As JD_SYUUAN_SAVE)
        ' Matches on the Monday last stored in _FindStructure, not on prmDAT.Monday. After
        ' FindData(m), the entry for m is replaced, or prmDAT is appended if there is none. After
        ' FindList, the first entry of a non-empty LIST is replaced. Only LIST changes; nothing is
        ' written to the database.
        Dim hitList As System.Collections.Generic.List(Of JD_SYUUAN_SAVE) = LIST.FindAll(AddressOf Find)

        If hitList.Count = 0 Then
            LIST.Add(prmDAT)
        Else
            ' IndexOf finds the matched entry's position so that prmDAT takes its slot in place.
            LIST.Item(LIST.IndexOf(hitList.Item(0))) = prmDAT
        End If
    End Sub

    ''' <summary>
    ''' Deletes from both tables whatever _SyuuanType is, for the given teacher and the current
    ''' G_Nendo. Both bounds are inclusive, and an empty bound is left out. With no dates, every row
    ''' of that teacher and year is deleted. LIST is not updated.
    ''' </summary>
    Public Sub deleteM_SYUUAN_SAVE_GakkiUpd(ByVal prmTeacherId As String _
                                          , Optional ByVal prmDateFrom As String = "" _
                                          , Optional ByVal prmDateTo As String = "")
        Try
            Dim tables() As String = {"M_SYUUAN_SAVE", "M_SYUUAN_SAVE_JIDO"}
            Dim sql As StringBuilder
            For Each strTable As String In tables
                sql = New StringBuilder()
                sql.AppendLine(" DELETE FROM " & strTable)
                sql.AppendLine(" WHERE ")
                sql.AppendLine("     0 = 0 ")
                sql.AppendLine(" AND ")
                sql.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(prmTeacherId))
                sql.AppendLine(" AND ")
                sql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(G_Nendo.ToString))

                '指定期間内のレコードのみ処理する場合
                If prmDateFrom <> "" Then
                    sql.AppendLine(" AND ")
                    'SQLCE対応
                    If _DB.IsCE Then
                        'CEは2014/07/01形式
                        sql.AppendLine("     Monday >= " & ComShare.clsUtil.gfncNullCnvStr(prmDateFrom))
                    Else
                        ' Outside CE the bound loses its slashes, e.g. yyyy/MM/dd becomes
                        ' yyyyMMdd, matching how inserts store Monday.
                        sql.AppendLine("     Monday >= " & ComShare.clsUtil.gfncNullCnvStr(prmDateFrom.Replace("/", "")))
                    End If
                End If

                '指定期間内のレコードのみ処理する場合
                If prmDateTo <> "" Then
                    sql.AppendLine(" AND ")
                    'SQLCE対応
                    If _DB.IsCE Then
                        'CEは2014/07/01形式
                        sql.AppendLine("     Monday <= " & ComShare.clsUtil.gfncNullCnvStr(prmDateTo))
                    Else
                        sql.AppendLine("     Monday <= " & ComShare.clsUtil.gfncNullCnvStr(prmDateTo.Replace("/", "")))
                    End If
                End If

                _DB.Execute(sql.ToString, False)
            Next strTable

        Catch ex As Exception
            Throw
        End Try
    End Sub

    '----------------------------------------------------------------
    ' insertUpdateM_SYUUAN_SAVE
    ' 【処理概要】週案データのインサートアップデート
    ' 【変　数】
    ' prmDAT：週案データのクラス
    ' 【返　送】
    '----------------------------------------------------------------
    Public Sub insertUpdateM_SYUUAN_SAVE(ByVal prmDAT As JD_SYUUAN_SAVE)
        ' Sends two statements: the SELECT in ExistData decides between UPDATE and INSERT, and all
        ' three use the same teacher, year, key and Monday conditions.
        If Me.ExistData(prmDAT) Then
            Me.updateM_SYUUAN_SAVE(prmDAT)
        Else
            Me.insertM_SYUUAN_SAVE(prmDAT)
        End If
    End Sub


    ''' <summary>
    ''' Writes G_Nendo and _Option rather than prmDAT.Nendo and prmDAT.ClassId, so the row lands
    ''' under this instance's year and key. For the pupil scope the key goes into JidoId.
    ''' </summary>
    Private Sub insertM_SYUUAN_SAVE(ByVal prmDAT As JD_SYUUAN_SAVE)
        Try
            Dim sql As New StringBuilder

            If _SyuuanType <> Enum週案種別.児童単位 Then
                sql.AppendLine(" INSERT INTO M_SYUUAN_SAVE (")
            Else
                sql.AppendLine(" INSERT INTO M_SYUUAN_SAVE_JIDO (")
            End If

            sql.AppendLine("         TeacherId   ")
            sql.AppendLine("         ,Nendo   ")
            If _SyuuanType <> Enum週案種別.児童単位 Then
                sql.AppendLine("         ,ClassId   ")
            Else
                sql.AppendLine("         ,JidoId   ")
            End If
            sql.AppendLine("         ,Monday   ")
            sql.AppendLine("         ,YojitsuKbn   ")
            sql.AppendLine("         ,YMemo   ")
            sql.AppendLine("         ,JMemo   ")
            sql.AppendLine("         ,YobiNm   ")
            sql.AppendLine("         ,MemoKbn   ")
            sql.AppendLine("         ,KakuninFlg   ")
            sql.AppendLine("         ,OptionFlg   ")
            sql.AppendLine(" )VALUES(")
            sql.AppendLine("         " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.TeacherId))
            sql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(G_Nendo.ToString))
            sql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(_Option))
            If _DB.IsCE Then
                sql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Monday))
            Else
                ' Slashes are removed outside CE so the stored Monday matches the WHERE clauses
                ' built by ExistData and updateM_SYUUAN_SAVE.
                sql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Monday.Replace("/", "")))
            End If
            sql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.YojitsuKbn.ToString))
            sql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.YMemo))
            sql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.JMemo))
            sql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.YobiNm))
            sql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.MemoKbn.ToString))
            sql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.KakuninFlg.ToString))
            sql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.OptionFlg.ToString))
            sql.AppendLine(" )")

            _DB.Execute(sql.ToString, False)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Updates every non-key column of the rows that match teacher, year, key and Monday. The WHERE
    ''' clause must stay in step with ExistData, or insertUpdateM_SYUUAN_SAVE may insert a second
    ''' row or update nothing.
    ''' </summary>
    Private Sub updateM_SYUUAN_SAVE(ByVal prmDAT As JD_SYUUAN_SAVE)
        Try
            Dim sql As New StringBuilder

            If _SyuuanType <> Enum週案種別.児童単位 Then
                sql.AppendLine(" UPDATE M_SYUUAN_SAVE ")
            Else
                sql.AppendLine(" UPDATE M_SYUUAN_SAVE_JIDO ")
            End If

            sql.AppendLine(" SET YojitsuKbn = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.YojitsuKbn.ToString))
            sql.AppendLine("     ,YMemo = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.YMemo))
            sql.AppendLine("     ,JMemo = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.JMemo))
            sql.AppendLine("     ,YobiNm = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.YobiNm))
            sql.AppendLine("     ,MemoKbn = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.MemoKbn.ToString))
            sql.AppendLine("     ,KakuninFlg = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.KakuninFlg.ToString))
            sql.AppendLine("     ,OptionFlg = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.OptionFlg.ToString))
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.TeacherId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(G_Nendo.ToString))

            ' Class and teacher scopes share the ClassId condition; for the teacher scope _Option
            ' is the single space.
            Select Case _SyuuanType
                Case Enum週案種別.クラス単位, Enum週案種別.先生単位
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(_Option))

                Case Enum週案種別.児童単位
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(_Option))

            End Select

            sql.AppendLine(" AND ")
            If _DB.IsCE Then
                sql.AppendLine("     Monday = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Monday))
            Else
                sql.AppendLine("     Monday = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Monday.Replace("/", "")))
            End If


            _DB.Execute(sql.ToString, False)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' True when at least one row has the same teacher, G_Nendo, _Option key and Monday. Only
    ''' Monday is selected because only the row count is used.
    ''' </summary>
    Private Function ExistData(ByVal prmDAT As JD_SYUUAN_SAVE) As Boolean
        Try
            Dim sql As New StringBuilder

            sql.AppendLine(" SELECT ")
            sql.AppendLine("      Monday ")
            sql.AppendLine(" FROM ")

            If _SyuuanType <> Enum週案種別.児童単位 Then
                sql.AppendLine("     M_SYUUAN_SAVE ")
            Else
                sql.AppendLine("     M_SYUUAN_SAVE_JIDO ")
            End If

            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.TeacherId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(G_Nendo.ToString))

            Select Case _SyuuanType

                Case Enum週案種別.クラス単位, Enum週案種別.先生単位
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(_Option))

                Case Enum週案種別.児童単位
                    sql.AppendLine(" AND ")
                    sql.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(_Option))

            End Select

            sql.AppendLine(" AND ")
            If _DB.IsCE Then
                sql.AppendLine("     Monday = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Monday))
            Else
                sql.AppendLine("     Monday = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Monday.Replace("/", "")))
            End If


            ' The table is disposed after the row count is read.
            Using dt As DataTable = _DB.Fill(sql.ToString)
                Return dt.Rows.Count > 0
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Copies the class plan for prmDate into this list when no entry for that week is there yet. A
    ''' found entry has a non-empty TeacherId and ends the method. Otherwise a class-level list for
    ''' prmClassId is loaded from the database. Its entry for prmDate, if there is one, gets JidoId
    ''' set and is added to LIST. That object is the one the temporary class list held, and it is
    ''' not written to the database.
    ''' </summary>
    Public Sub SetDefaultJidoSyuuan(ByVal prmClassId As String, ByVal prmJidoId As String, ByVal prmDate As String)
        Dim dat As JD_SYUUAN_SAVE = FindData(prmDate)
        If Not String.IsNullOrEmpty(dat.TeacherId) Then Return

        ' Uses the global G_TeacherId, not the teacher this instance was built for, and runs a
        ' separate query.
        Dim Classjs As New LIST_JD_SYUUAN_SAVE(_DB, G_TeacherId, LIST_JD_SYUUAN_SAVE.Enum週案種別.クラス単位, prmClassId)
        dat = Classjs.FindData(prmDate)
        If String.IsNullOrEmpty(dat.TeacherId) Then Return

        dat.JidoId = prmJidoId
        LIST.Add(dat)
    End Sub

    ''' <summary>
    ''' When the row exists, only KakuninFlg is updated, matched on teacher, year, Monday and key as
    ''' in updateM_SYUUAN_SAVE. Otherwise a whole row is inserted from prmDAT.
    ''' </summary>
    Public Sub UpdateKakuninFlag(ByVal prmDAT As JD_SYUUAN_SAVE)
        Dim sql As StringBuilderEx
        If ExistData(prmDAT) Then
            sql = New StringBuilderEx
            With sql
                .AppendLine("UPDATE ")
                If _SyuuanType <> Enum週案種別.児童単位 Then
                    sql.AppendLine("M_SYUUAN_SAVE ")
                Else
                    sql.AppendLine("M_SYUUAN_SAVE_JIDO ")
                End If
                .AppendLine("SET")
                .AppendLine("    KakuninFlg = {0}", prmDAT.KakuninFlg)
                .AppendLine("WHERE")
                .AppendLine("    TeacherId = {0}", prmDAT.TeacherId)
                .AppendLine("AND Nendo = {0}", G_Nendo)
                ' As in ExistData, slashes are removed from Monday outside CE.
                .AppendLine("AND Monday = {0}", If(_DB.IsCE, prmDAT.Monday, prmDAT.Monday.Replace("/", "")))
                Select Case _SyuuanType
                    Case Enum週案種別.クラス単位, Enum週案種別.先生単位
                        .AppendLine("AND ClassId = {0}", _Option)
                    Case Enum週案種別.児童単位
                        .AppendLine("AND JidoId = {0}", _Option)
                End Select
            End With
            _DB.Execute(sql.ToString, False)
        Else
            '新規追加
            Dim insmp As New SqlSupporter
            ' Unlike insertM_SYUUAN_SAVE, this branch uses neither _Option nor G_Nendo. The INSERT
            ' is built by SqlSupporter from prmDAT, with LoadFlg, YKakunin and JKakunin passed to
            ' AddEx alongside it.
            insmp.AddEx(prmDAT, "LoadFlg", "YKakunin", "JKakunin")
            ' Picks the table by scope with the same rule as the other writes.
            If _SyuuanType <> Enum週案種別.児童単位 Then
                _DB.Execute(insmp.InsertSql("M_SYUUAN_SAVE"), False)
            Else
                _DB.Execute(insmp.InsertSql("M_SYUUAN_SAVE_JIDO"), False)
            End If
        End If
    End Sub
End Class
