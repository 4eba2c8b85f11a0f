' Loads, looks up, edits and rewrites rows holding a Name, a RangeF–RangeT range and a RenNo,
' where the Enum週案種別 value picks the table and the filter, and the class itself is the in-memory
' list. The parameterized constructor stores the database, teacher id, type and option, then calls
' SelectList, which maps each row from SelectData into a JD_JIKANWARI_NAME. The lookups, AddNew,
' GetMaxRenNo and DeleteAll work only on the list, and compare Nen only when the type is 全校. Save
' deletes every stored row in the current scope and then inserts each list item, so the list must
' hold the full set first. The parameterless constructor leaves _DB as Nothing, so database calls
' need the other constructor.
Imports ComLib

Public Class LIST_JD_JIKANWARI_NAME
    Inherits List(Of JD_JIKANWARI_NAME)

    Enum Enum週案種別
        クラス単位
        児童単位
        先生単位
        書き出しデータ読込
        児童書き出しデータ読込
        全校
    End Enum

    Private _DB As ComLib.DB.clsDB = Nothing
    Private _TeacherId As String
    ''' <summary>
    ''' Read by every lookup and by both Save overloads to decide Nen filtering, the target table
    ''' and which id column gets written.
    ''' </summary>
    Public _SyuuanType As Enum週案種別
    ''' <summary>
    ''' Holds the ClassId for クラス単位 or the JidoId for 児童単位; it is used as a filter and as an insert
    ''' value.
    ''' </summary>
    Private _Option As String = String.Empty

    Public Sub New()

    End Sub

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB _
                 , ByVal prmTeacherId As String _
                 , ByVal prmType As Enum週案種別 _
                 , ByVal prmOption As String)

        Try
            _DB = prmDB

            _TeacherId = prmTeacherId
            _SyuuanType = prmType
            _Option = prmOption

            ' The list is filled as soon as the object is built; Throw rethrows without changing
            ' the original stack trace.
            SelectList(prmTeacherId, prmType, prmOption)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub SelectList(ByVal prmTeacherId As String _
                        , ByVal prmType As Enum週案種別 _
                        , ByVal prmOption As String)

        Try
            ' Clearing first makes a repeat call replace the contents instead of appending
            ' duplicates.
            Me.Clear()
            Using tbl As DataTable = SelectData(prmTeacherId, prmType, prmOption)

                For Each rdr As DataRow In tbl.Rows
                    Dim DAT As New JD_JIKANWARI_NAME()
                    DAT.TeacherId = rdr("TeacherId").ToString
                    ' Numeric columns are read as strings and passed through gfncNullDefInt before
                    ' being stored as integers.
                    DAT.Nendo = ComShare.clsUtil.gfncNullDefInt(rdr("Nendo").ToString)
                    DAT.ClassId = rdr("ClassId").ToString
                    DAT.JidoId = rdr("JidoId").ToString
                    DAT.Nen = ComShare.clsUtil.gfncNullDefInt(rdr("Nen").ToString)
                    DAT.RenNo = ComShare.clsUtil.gfncNullDefInt(rdr("RenNo").ToString)
                    DAT.Name = rdr("Name").ToString
                    DAT.RangeF = rdr("RangeF").ToString
                    DAT.RangeT = rdr("RangeT").ToString
                    DAT.UseFlg = ComShare.clsUtil.gfncNullDefInt(rdr("UseFlg").ToString)
                    ' The type comes from the argument, not from _SyuuanType, so a later
                    ' SelectList call with another type tags items differently from what the
                    ' lookups and Save use.
                    DAT.SyuuanType = prmType
                    Me.Add(DAT)
                Next rdr

            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData(ByVal prmTeacherId As String _
                              , ByVal prmType As Enum週案種別 _
                              , ByVal prmOption As String) As DataTable
        ' Every branch returns the same column names, filling missing ones with '' or 0, so
        ' SelectList can map any type the same way. For 児童単位 the query is TeacherId, '' ClassId,
        ' JidoId, 0 Nen and the shared columns, read from M_JIKANWARI_NAME_JIDO.
        Dim sbSql As StringBuilderEx = New StringBuilderEx

        With sbSql
            .AppendLine("SELECT")
            If prmType = Enum週案種別.全校 Then
                .AppendLine("    '' AS TeacherId")
                .AppendLine("   ,'' AS ClassId ")
                .AppendLine("   ,'' AS JidoId ")
                .AppendLine("   ,Nen ")
            Else
                .AppendLine("    TeacherId")
                If prmType = Enum週案種別.児童単位 _
                    OrElse prmType = Enum週案種別.児童書き出しデータ読込 Then
                    .AppendLine("   ,'' AS ClassId ")
                    .AppendLine("   ,JidoId ")
                Else
                    .AppendLine("   ,ClassId ")
                    .AppendLine("   ,'' AS JidoId ")
                End If

                .AppendLine("   ,0 AS Nen ")
            End If
            .AppendLine("   ,Nendo ")
            .AppendLine("   ,RenNo ")
            .AppendLine("   ,Name ")
            .AppendLine("   ,RangeF ")
            .AppendLine("   ,RangeT ")
            .AppendLine("   ,UseFlg ")
            .AppendLine("FROM")
            If prmType = Enum週案種別.全校 Then
                sbSql.AppendLine("     M_JIKANWARI_NAME_ZENKO ")
            Else
                If prmType = Enum週案種別.児童単位 _
                    OrElse prmType = Enum週案種別.児童書き出しデータ読込 Then
                    sbSql.AppendLine("     M_JIKANWARI_NAME_JIDO ")
                Else
                    sbSql.AppendLine("     M_JIKANWARI_NAME ")
                End If
            End If

            .AppendLine("WHERE ")
            ' The always-true 0 = 0 lets each later condition start with AND, and keeps the WHERE
            ' valid when no condition is added.
            .AppendLine("     0 = 0 ")
            ' 全校 and both 書き出し types add no condition and read the whole table. The other types
            ' filter on teacher and the global G_Nendo, then on ClassId or JidoId from prmOption;
            ' 先生単位 keeps only rows whose ClassId is empty or NULL.
            Select Case prmType
                Case Enum週案種別.全校
                Case Enum週案種別.書き出しデータ読込
                Case Enum週案種別.児童書き出しデータ読込
                Case Else
                    .AppendLine("AND TeacherId = {0}", prmTeacherId)
                    .AppendLine(" AND ")
                    .AppendLine("    Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
                    Select Case prmType
                        Case Enum週案種別.クラス単位
                            .AppendLine("AND ")
                            .AppendLine("    ClassId = {0}", prmOption)
                        Case Enum週案種別.児童単位
                            .AppendLine("AND ")
                            .AppendLine("    JidoId = {0}", prmOption)
                        Case Enum週案種別.先生単位
                            .AppendLine("AND ")
                            .AppendLine("    (ClassId = '' OR ClassId IS NULL)")
                    End Select
            End Select
            ' For 全校, RenNo can repeat across Nen, so rows are sorted by Nen first; the other
            ' types load Nen as 0 and sort by RenNo alone.
            If prmType = Enum週案種別.全校 Then
                .AppendLine("ORDER BY ")
                .AppendLine("      Nen")
                .AppendLine("     ,RenNo ")
            Else
                .AppendLine("ORDER BY ")
                .AppendLine("      RenNo ")
            End If
        End With

        Try
            Return _DB.Fill(sbSql.ToString())
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the first item with that RenNo and ignores Nen; it scans a ToArray snapshot and
    ''' returns Nothing when no item matches.
    ''' </summary>
    Public Function FindData(ByVal prmRenNo As Integer) As JD_JIKANWARI_NAME
        With Me
            For Each Dat As JD_JIKANWARI_NAME In .ToArray
                If Dat.RenNo = prmRenNo Then
                    Return Dat
                End If
            Next
        End With
        Return Nothing
    End Function

    Public Function FindData(ByVal prmNen As Integer, ByVal prmRenNo As Integer) As JD_JIKANWARI_NAME
        With Me
            For Each Dat As JD_JIKANWARI_NAME In .ToArray
                ' Nen must match only for 全校; for other types every item has Nen 0, so RenNo alone
                ' decides.
                If (Me._SyuuanType = Enum週案種別.全校 AndAlso Not Dat.Nen = prmNen) _
                 OrElse Dat.RenNo <> prmRenNo Then Continue For
                Return Dat
            Next
        End With
        Return Nothing
    End Function

    ''' <summary>
    ''' For any type but 全校 this returns a new list holding every item.
    ''' </summary>
    Public Function FindList(ByVal prmNen As Integer) As List(Of JD_JIKANWARI_NAME)
        Dim lst As New List(Of JD_JIKANWARI_NAME)
        With Me
            For Each Dat As JD_JIKANWARI_NAME In .ToArray
                If (Me._SyuuanType = Enum週案種別.全校 AndAlso Not Dat.Nen = prmNen) Then Continue For

                lst.Add(Dat)
            Next
        End With
        Return lst
    End Function

    ''' <summary>
    ''' The table chosen here matches the FROM table in SelectData.
    ''' </summary>
    Public Function GetTableName() As String
        ' School-wide and pupil types get their own tables, the rest the class table.
        If Me._SyuuanType = Enum週案種別.全校 Then Return "M_JIKANWARI_NAME_ZENKO"
        If (Me._SyuuanType = Enum週案種別.児童単位 OrElse Me._SyuuanType = Enum週案種別.児童書き出しデータ読込) Then
            Return "M_JIKANWARI_NAME_JIDO"
        End If
        Return "M_JIKANWARI_NAME"
    End Function

    ''' <summary>
    ''' 週案種別に応じたWhere文を返す
    ''' </summary>
    ''' <returns>Where文</returns>
    Public Function GetWhere() As String
        ' Teacher and Nendo conditions are always written; ClassId or JidoId is added only for
        ' クラス単位 or 児童単位. Values go through gfncNullCnvStr or gfncNullCnvInt and are joined into
        ' the text directly.
        Dim sbSql As StringBuilderEx = New StringBuilderEx()
        sbSql.AppendLine("    0 = 0")

        sbSql.AppendLine(" AND ")
        sbSql.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(Me._TeacherId))
        sbSql.AppendLine(" AND ")
        sbSql.AppendLine("     Nendo =  " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))

        If Me._SyuuanType = Enum週案種別.クラス単位 Then
            sbSql.AppendLine(" AND ")
            sbSql.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(Me._Option))
        ElseIf Me._SyuuanType = Enum週案種別.児童単位 Then
            sbSql.AppendLine(" AND ")
            sbSql.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me._Option))
        End If

        Return sbSql.ToString()
    End Function

    ''' <summary>
    ''' The new item is only added to the list; nothing reaches the database until Save. RenNo is
    ''' one more than the largest in scope, so RenNo values 1, 2 and 5 give 6.
    ''' </summary>
    Public Function AddNew(ByVal prmName As String, ByVal prmNen As Integer, ByVal prmRangeF As String, ByVal prmRangeT As String) As JD_JIKANWARI_NAME
        Dim NAME As New JD_JIKANWARI_NAME
        NAME.Name = prmName
        NAME.Nen = prmNen
        NAME.RenNo = Me.GetMaxRenNo(prmNen)
        NAME.RangeF = prmRangeF
        NAME.RangeT = prmRangeT
        Me.Add(NAME)
        NAME.SyuuanType = Me._SyuuanType
        Return NAME
    End Function

    Public Function FindData(ByVal intNen As Integer, ByVal dt As Date) As JD_JIKANWARI_NAME
        ' yyyyMMdd strings all have the same length, so comparing them as strings puts them in
        ' date order, as long as RangeF and RangeT use the same format.
        Dim dtstr As String = dt.ToString("yyyyMMdd")
        With Me
            For Each Dat As JD_JIKANWARI_NAME In .ToArray
                ' First choice is an item whose inclusive range contains the date (Nen must match
                ' only for 全校). Next is the item with matching Nen and RenNo 1, then the first
                ' item. An empty list gives Nothing.
                If (Me._SyuuanType = Enum週案種別.全校 AndAlso Not Dat.Nen = intNen) _
                OrElse dtstr < Dat.RangeF OrElse dtstr > Dat.RangeT Then Continue For
                Return Dat
            Next
            For Each Dat As JD_JIKANWARI_NAME In .ToArray
                If Dat.Nen <> intNen OrElse Dat.RenNo <> 1 Then Continue For
                Return Dat
            Next
        End With
        If Count > 0 Then
            Return Me.Item(0)
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' An item is kept when WeekF or WeekT falls inside its inclusive RangeF–RangeT range, compared
    ''' as strings.
    ''' </summary>
    Public Function FindList(ByVal WeekF As String, ByVal WeekT As String) As List(Of JD_JIKANWARI_NAME)
        Dim lst As New List(Of JD_JIKANWARI_NAME)
        With Me
            For Each Dat As JD_JIKANWARI_NAME In .ToArray
                If WeekF >= Dat.RangeF AndAlso WeekF <= Dat.RangeT Then
                ElseIf WeekT >= Dat.RangeF AndAlso WeekT <= Dat.RangeT Then
                Else
                    Continue For
                End If
                lst.Add(Dat)
            Next
        End With
        Return lst
    End Function

    ''' <summary>
    ''' リストクラスの内容を更新する。
    ''' </summary>
    Public Sub Save()
        With Me
            Dim sql As New StringBuilderEx

            ' 全校 deletes the whole table. クラス単位 and 先生単位 delete only this teacher and year's rows,
            ' for the class or for rows with no class. 児童単位 deletes only this teacher, year and
            ' pupil's rows.
            If Me._SyuuanType = Enum週案種別.全校 Then
                sql.AppendLine("DELETE FROM M_JIKANWARI_NAME_ZENKO")
            ElseIf (Me._SyuuanType = Enum週案種別.クラス単位 OrElse Me._SyuuanType = Enum週案種別.先生単位) Then
                With sql
                    .AppendLine("DELETE FROM M_JIKANWARI_NAME")
                    .AppendLine("WHERE")
                    .AppendLine("    TeacherId = {0}", _TeacherId)
                    .AppendLine("AND Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
                    If Me._SyuuanType = Enum週案種別.クラス単位 Then
                        .AppendLine("AND ClassId = {0}", _Option)
                    Else
                        .AppendLine("AND (ClassId = '' OR ClassId IS NULL)")
                    End If
                End With
            ElseIf Me._SyuuanType = Enum週案種別.児童単位 Then
                With sql
                    .AppendLine("DELETE FROM M_JIKANWARI_NAME_JIDO")
                    .AppendLine("WHERE")
                    .AppendLine("    TeacherId = {0}", _TeacherId)
                    .AppendLine("AND Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
                    .AppendLine("AND JidoId = {0}", _Option)
                End With
            End If
            ' The delete runs before any insert, so the stored rows end up matching the list.
            ' Items removed with DeleteAll are not re-inserted and so disappear.
            _DB.Execute(sql.ToString, False)

            For Each Dat As JD_JIKANWARI_NAME In .ToArray
                Me.Save(Dat)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Inserts one row into the table that matches the type. Nendo always comes from the global
    ''' G_Nendo, not from DAT.Nendo. 全校 rows carry Nen but no TeacherId; other rows carry TeacherId
    ''' but not Nen.
    ''' </summary>
    Public Sub Save(ByVal DAT As JD_JIKANWARI_NAME)
        Dim sql As New ComLib.SqlSupporter
        With sql
            If Me._SyuuanType = Enum週案種別.全校 Then
                .Add("Nendo", ComShare.GL.clsGlobal.G_Nendo, ComLib.SqlSupporter.Enum種類.通常)
                .Add("Nen", DAT.Nen, ComLib.SqlSupporter.Enum種類.通常)
                .Add("RenNo", DAT.RenNo, ComLib.SqlSupporter.Enum種類.通常)
                .Add("Name", DAT.Name, ComLib.SqlSupporter.Enum種類.通常)
                .Add("RangeF", DAT.RangeF, ComLib.SqlSupporter.Enum種類.通常)
                .Add("RangeT", DAT.RangeT, ComLib.SqlSupporter.Enum種類.通常)
                .Add("UseFlg", DAT.UseFlg, ComLib.SqlSupporter.Enum種類.通常)
                Me._DB.Execute(sql.InsertSql("M_JIKANWARI_NAME_ZENKO"), False)
            Else
                .Add("TeacherId", Me._TeacherId, ComLib.SqlSupporter.Enum種類.通常)
                .Add("Nendo", ComShare.GL.clsGlobal.G_Nendo, ComLib.SqlSupporter.Enum種類.通常)
                .Add("RenNo", DAT.RenNo, ComLib.SqlSupporter.Enum種類.通常)
                .Add("Name", DAT.Name, ComLib.SqlSupporter.Enum種類.通常)
                .Add("RangeF", DAT.RangeF, ComLib.SqlSupporter.Enum種類.通常)
                .Add("RangeT", DAT.RangeT, ComLib.SqlSupporter.Enum種類.通常)
                .Add("UseFlg", DAT.UseFlg, ComLib.SqlSupporter.Enum種類.通常)
                ' 先生単位 writes an empty ClassId, which is the value its delete and select
                ' conditions match; クラス単位 writes the class, and the other types write the pupil
                ' id.
                If Me._SyuuanType = Enum週案種別.先生単位 Then
                    .Add("ClassId", "", ComLib.SqlSupporter.Enum種類.通常)
                ElseIf Me._SyuuanType = Enum週案種別.クラス単位 Then
                    .Add("ClassId", Me._Option, ComLib.SqlSupporter.Enum種類.通常)
                Else
                    .Add("JidoId", Me._Option, ComLib.SqlSupporter.Enum種類.通常)
                End If
                If Me._SyuuanType = Enum週案種別.先生単位 OrElse Me._SyuuanType = Enum週案種別.クラス単位 Then
                    Me._DB.Execute(sql.InsertSql("M_JIKANWARI_NAME"), False)
                Else
                    Me._DB.Execute(sql.InsertSql("M_JIKANWARI_NAME_JIDO"), False)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Only 全校 limits the scan to the given Nen. An empty scope returns 1. Under 全校, items with Nen
    ''' 3 and RenNo 1 and 4, plus one with Nen 2 and RenNo 7, give 5 for Nen 3.
    ''' </summary>
    Public Function GetMaxRenNo(ByVal prmNen As Integer) As Integer
        With Me
            Dim MaxRenNo As Integer = 0
            For Each Dat As JD_JIKANWARI_NAME In .ToArray
                If Me._SyuuanType = Enum週案種別.全校 _
                    AndAlso Not Dat.Nen = prmNen Then Continue For

                If Dat.RenNo > MaxRenNo Then
                    MaxRenNo = Dat.RenNo
                End If
            Next
            Return MaxRenNo + 1
        End With
    End Function

    Public Sub DeleteAll(ByVal prmNen As Integer, ByVal prmRenNo As Integer)
        With Me
            ' Scanning from the end removes at most one item, the last match, then returns; only
            ' the list changes until Save runs.
            For index As Integer = .Count - 1 To 0 Step -1
                '' 連番違いはコンティニュー
                If (Me._SyuuanType = Enum週案種別.全校 AndAlso .Item(index).Nen <> prmNen) OrElse .Item(index).RenNo <> prmRenNo Then Continue For

                .RemoveAt(index)
                Return
            Next
        End With
    End Sub
End Class
