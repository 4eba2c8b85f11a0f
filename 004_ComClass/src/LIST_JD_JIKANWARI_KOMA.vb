' Loads, edits and saves the period rows of a timetable for one scope: a class, a pupil, a
' teacher, the whole school, or unfiltered reads for the export-load modes. The constructor stores
' the database, teacher id, mode and option (a class or pupil id), then loads rows through
' SelectList. SelectList turns the DataTable built by SelectData into JD_JIKANWARI_KOMA items held
' in the list itself. Callers look rows up by day (RenNo) and period (Time), remove or copy a
' day's rows in memory, then call Save, which deletes the stored scope and reinserts every item.
' The mode field picks the table and the filter, and decides whether Nen takes part in matching.
Option Explicit On

Imports ComLib
Imports ComLib.Application
Imports ComLib.DB
Imports ComLib.Validator
Imports ComLib.Extension
Imports ComShare
Imports ComShare.Extension
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.DB
Imports TaldeLix.Extension


Public Class LIST_JD_JIKANWARI_KOMA
    Inherits System.Collections.Generic.List(Of JD_JIKANWARI_KOMA)

    ''' <summary>
    ''' The mode picks the table. 全校 uses M_JIKANWARI_KOMA_ZENKO, 児童単位 and 児童書き出しデータ読込 use
    ''' M_JIKANWARI_KOMA_JIDO, and the rest use M_JIKANWARI_KOMA. 全校 and the two export-load modes
    ''' read without any teacher or year filter.
    ''' </summary>
    Public Enum Enum週案種別
        クラス単位
        児童単位
        先生単位
        書き出しデータ読込
        児童書き出しデータ読込
        全校
    End Enum

    '========================================================================
    ' 機能      : コンストラクタ
    ' 返り値    : なし
    ' 機能説明  : 
    ' 備考      : 
    '========================================================================
    Public Sub New()
    End Sub

    '========================================================================
    ' 機能      : コンストラクタ
    ' 返り値    : なし
    ' 機能説明  : void
    ' 備考      : 
    '========================================================================
    Public Sub New(ByVal prmDB As clsDB,
                   ByVal prmTeacherId As String,
                   ByVal prmType As Enum週案種別,
                   ByVal prmOption As String)
        ' The fields must be set before SelectList runs, because SelectData reads _DB and the
        ' lookup methods read _SyuuanType. The Catch only rethrows, so a database error leaves the
        ' constructor unchanged.
        Try

            Me._DB = prmDB
            Me._TeacherId = prmTeacherId
            Me._SyuuanType = prmType
            Me._Option = prmOption

            'データ取得
            Call SelectList(prmTeacherId, prmType, prmOption)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    '========================================================================
    ' 機能      : 
    ' 返り値    : なし
    ' 機能説明  : void
    ' 備考      : 
    '========================================================================
    Public Sub SelectList(ByVal prmTeacherId As String,
                          ByVal prmType As Enum週案種別,
                          ByVal prmOption As String)

        Try

            ' Clearing first makes a reload replace the contents rather than add to them, so
            ' in-memory edits that have not been saved are lost.
            Me.Clear()

            Using sdt As DataTable = SelectData(prmTeacherId, prmType, prmOption)

                'データリスト設定
                For Each row As DataRow In sdt.Rows
                    '新しいCOMオブジェクト
                    Dim ele As New JD_JIKANWARI_KOMA
                    'テーブルの値を取得
                    ele.TeacherId = row("TeacherId").ToString
                    ' Numeric columns go through gfncNullDefInt on their text, while id and name
                    ' columns are taken as text. SelectData always supplies every column read
                    ' here, using literals for the ones a mode lacks.
                    ele.Nendo = gfncNullDefInt(row("Nendo").ToString)
                    ele.ClassId = row("ClassId").ToString
                    ele.JidoId = row("JidoId").ToString
                    ele.Nen = gfncNullDefInt(row("Nen").ToString)
                    ele.RenNo = gfncNullDefInt(row("RenNo").ToString)
                    ele.Time = gfncNullDefInt(row("Time").ToString)
                    ele.Name = row("Name").ToString
                    ele.Minutes = gfncNullDefInt(row("Minutes").ToString)
                    ele.UseFlg = gfncNullDefInt(row("UseFlg").ToString)
                    Me.Add(ele)
                Next

            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    '========================================================================
    ' 機能      : 
    ' 返り値    : なし
    ' 機能説明  : void
    ' 備考      : 
    '========================================================================
    Private Function SelectData(ByVal prmTeacherId As String,
                                ByVal prmType As Enum週案種別,
                                ByVal prmOption As String) As DataTable
        ' The SQL is built in four parts (select list, table, filter, order), each chosen by
        ' prmType, so every mode returns the same column set to SelectList.
        Dim sb As New StringBuilderEx

        With sb

            '-------------------------------------------
            'Select
            '-------------------------------------------
            .AppendLine("SELECT")

            ' School-wide rows have no teacher, class or pupil, so those columns come back as
            ' blank literals and Nen is real. Other modes return Nen as 0, which is why FindData,
            ' FindList and DeleteAll compare Nen only in school-wide mode.
            If prmType = Enum週案種別.全校 Then
                Call .AppendLine("    '' AS TeacherId")
                Call .AppendLine("   ,'' AS ClassId ")
                Call .AppendLine("   ,'' AS JidoId ")
                Call .AppendLine("   ,Nen ")
            Else
                Call .AppendLine("    TeacherId")
                ' The pupil modes return JidoId with a blank ClassId. The class, teacher and
                ' export-load modes return ClassId with a blank JidoId.
                If prmType <> Enum週案種別.児童単位 AndAlso prmType <> Enum週案種別.児童書き出しデータ読込 Then
                    Call .AppendLine("   ,ClassId ")
                    Call .AppendLine("   ,'' AS JidoId ")
                Else
                    Call .AppendLine("   ,'' AS ClassId ")
                    Call .AppendLine("   ,JidoId ")
                End If
                Call .AppendLine("   ,0 AS Nen ")
            End If

            Call .AppendLine("   ,Nendo ")
            Call .AppendLine("   ,RenNo ")
            Call .AppendLine("   ,Time ")
            Call .AppendLine("   ,Name ")
            Call .AppendLine("   ,Minutes")
            Call .AppendLine("   ,UseFlg ")

            '-------------------------------------------
            'From
            '-------------------------------------------
            Call .AppendLine("FROM")

            If prmType = Enum週案種別.全校 Then
                Call .AppendLine("     M_JIKANWARI_KOMA_ZENKO ")
            Else
                If prmType <> Enum週案種別.児童単位 AndAlso prmType <> Enum週案種別.児童書き出しデータ読込 Then
                    Call .AppendLine("     M_JIKANWARI_KOMA ")
                Else
                    Call .AppendLine("     M_JIKANWARI_KOMA_JIDO ")
                End If
            End If

            '-------------------------------------------
            'Where
            '-------------------------------------------
            Call .AppendLine("WHERE ")
            ' 0 = 0 is always true, so each later condition can begin with AND whether or not any
            ' are added.
            Call .AppendLine("     0 = 0 ")

            Select Case prmType
                ' These three modes read the whole table across all teachers and years.
                Case Enum週案種別.全校, Enum週案種別.書き出しデータ読込, Enum週案種別.児童書き出しデータ読込
                    ' 読込用遍の条件は、指定なし
                Case Else
                    ' The filtered modes restrict rows to the given teacher and the global year
                    ' G_Nendo, not to a year passed in by the caller.
                    Call .AppendLine("AND TeacherId = {0}", prmTeacherId)
                    Call .AppendLine("AND Nendo = {0}", G_Nendo)

                    Select Case prmType
                        Case Enum週案種別.クラス単位
                            Call .AppendLine("AND ")
                            Call .AppendLine("    ClassId = {0}", prmOption)
                        Case Enum週案種別.児童単位
                            Call .AppendLine("AND ")
                            Call .AppendLine("    JidoId = {0}", prmOption)
                        Case Enum週案種別.先生単位
                            ' Teacher-level rows are the ones stored with a blank ClassId, which
                            ' matches what Save(DAT) writes in teacher mode.
                            Call .AppendLine("AND ClassId = ''")
                    End Select
            End Select

            '-------------------------------------------
            'Order
            '-------------------------------------------
            If prmType = Enum週案種別.全校 Then
                ' Ordering by Nen first keeps each grade's rows together in school-wide mode. In
                ' every mode, rows come ordered by day and then period, and FindList returns them
                ' in that order.
                Call .AppendLine("ORDER BY ")
                Call .AppendLine("      Nen")
                Call .AppendLine("     ,RenNo ")
                Call .AppendLine("     ,Time ")
            Else
                Call .AppendLine("ORDER BY ")
                Call .AppendLine("      RenNo ")
                Call .AppendLine("     ,Time ")
            End If

        End With

        Try
            Return _DB.Fill(sb.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Function

    '========================================================================
    ' 機能      : 
    ' 返り値    : なし
    ' 機能説明  : void
    ' 備考      : 
    '========================================================================
    Public Shared Function GetDefaultData() As LIST_JD_JIKANWARI_KOMA
        ' Builds a fresh, unsaved default day, with RenNo 0, Nen 0 and UseFlg 1 on every row. Time
        ' 0 is morning study of 15 minutes. Times 1 to 6 last 45 minutes and are named with the
        ' full-width digit, so i = 3 gives Name "３".
        Dim lst As New LIST_JD_JIKANWARI_KOMA

        Dim i As Integer
        For i = 0 To 6
            ' When the global teacher category matches the lecturer id, period 0 is skipped. A
            ' lecturer therefore gets six rows (Time 1 to 6) instead of seven.
            If G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.講師) AndAlso i = 0 Then
                Continue For
            End If

            Dim ele As New JD_JIKANWARI_KOMA

            ele.Nendo = G_Nendo
            ele.Nen = 0
            ele.RenNo = 0
            ele.Time = i
            ele.UseFlg = 1

            If i = 0 Then
                ele.Name = "朝学習"
                ele.Minutes = 15
            Else
                ele.Name = StrConv(i.ToString, VbStrConv.Wide)
                ele.Minutes = 45
            End If

            lst.Add(ele)
        Next

        Return lst
    End Function

    '========================================================================
    ' 機能      : ダミーデータ作成（画面描画最低限でよいエラーを回避）
    ' 返り値    : なし
    ' 機能説明  : void
    ' 備考      : 
    '========================================================================
    Public Sub SetDummyKoma()
        '時間割コマの取得
        For i = 1 To 6
            ' Appends six rows, Time 1 to 6, under RenNo 51 without clearing existing items.
            ' Calling it twice adds duplicates, and FindData would then return the first of each
            ' pair.
            Dim ele As New JD_JIKANWARI_KOMA
            ele.Nendo = G_Nendo
            ele.RenNo = 51
            ele.Time = i
            ele.Name = StrConv(i.ToString, VbStrConv.Wide)
            ele.Minutes = 45
            ele.UseFlg = 1
            Call Me.Add(ele)
        Next
    End Sub

    '========================================================================
    ' 機能      : データ検索
    ' 返り値    : 区分データ
    ' 機能説明  : 
    ' 備考      : 
    '========================================================================
    Public Function FindData(ByVal prmNen As Integer, ByVal prmRenNo As Integer, ByVal prmTime As Integer) As JD_JIKANWARI_KOMA
        ' Returns the first item, in list order, whose RenNo and Time match, or Nothing if none
        ' matches. prmNen is checked only in school-wide mode.
        For Each ele As JD_JIKANWARI_KOMA In Me
            If Me._SyuuanType = Enum週案種別.全校 AndAlso ele.Nen <> prmNen Then
                Continue For
            End If
            If ele.RenNo = prmRenNo AndAlso ele.Time = prmTime Then
                Return ele
            End If
        Next
        Return Nothing
    End Function

    '========================================================================
    ' 機能      : データ検索
    ' 返り値    : 区分データ
    ' 機能説明  : 
    ' 備考      : 
    '========================================================================
    Public Overloads Function FindList(ByVal prmRenNo As Integer) As List(Of JD_JIKANWARI_KOMA)
        ' Unlike the two-argument overload, this one ignores Nen in every mode, so in school-wide
        ' mode it gathers the day's rows for all grades.
        Dim lst As New List(Of JD_JIKANWARI_KOMA)

        For Each ele As JD_JIKANWARI_KOMA In Me
            If ele.RenNo = prmRenNo Then
                lst.Add(ele)
            End If
        Next

        Return lst
    End Function

    '========================================================================
    ' 機能      : データリスト検索
    ' 返り値    : 区分データリスト
    ' 機能説明  : 
    ' 備考      : 
    '========================================================================
    Public Overloads Function FindList(ByVal prmNen As Integer, ByVal prmRenNo As Integer) As List(Of JD_JIKANWARI_KOMA)
        Dim lst As New List(Of JD_JIKANWARI_KOMA)

        For Each ele As JD_JIKANWARI_KOMA In Me
            ' Nen is compared only in school-wide mode, because the other modes load every row
            ' with Nen 0.
            If Me._SyuuanType = Enum週案種別.全校 AndAlso ele.Nen <> prmNen Then
                Continue For
            End If
            If ele.RenNo = prmRenNo Then
                lst.Add(ele)
            End If
        Next

        Return lst
    End Function

    ''' <summary>
    ''' Returns the period numbers from clsCst.コマ番号, in that list's order, that have at least one
    ''' row with UseFlg 1 for the given grade and day. For example, if that list held 1, 2, 3 and
    ''' the day had Time 1 with UseFlg 1 and Time 2 with UseFlg 0, the result is just 1.
    ''' </summary>
    Public Function UsedKomaNo(ByVal prmNen As Integer, ByVal prmRenNo As Integer) As List(Of Integer)
        Dim usednum As New List(Of Integer)
        Dim allkomanum As List(Of JD_JIKANWARI_KOMA)

        allkomanum = FindList(prmNen, prmRenNo)

        usednum.AddRange(clsCst.コマ番号)
        ' Walking from the end lets RemoveAt drop an entry without shifting the entries not yet
        ' visited.
        For i = usednum.Count - 1 To 0 Step -1
            Dim findFlg As Boolean = False
            For Each ele As JD_JIKANWARI_KOMA In allkomanum
                If ele.UseFlg = 1 AndAlso ele.Time = usednum(i) Then
                    findFlg = True
                    Exit For
                End If
            Next
            If findFlg = False Then
                usednum.RemoveAt(i)
            End If
        Next

        Return usednum
    End Function

    '使用クラス
    Private _DB As clsDB = Nothing
    '使用クラス
    Private _TeacherId As String
    '使用クラス
    Private _SyuuanType As Enum週案種別

    ''' <summary>
    ''' Holds the class id in class mode and the pupil id in pupil mode. SelectList's filter, Save,
    ''' Save(DAT) and GetWhere all read it.
    ''' </summary>
    Private _Option As String = String.Empty

    Public Function GetTableName() As String
        ' School-wide and pupil modes get their own tables. Every other mode gets
        ' M_JIKANWARI_KOMA.
        If Me._SyuuanType = Enum週案種別.全校 Then
            Return "M_JIKANWARI_KOMA_ZENKO"
        ElseIf Me._SyuuanType = Enum週案種別.児童単位 OrElse Me._SyuuanType = Enum週案種別.児童書き出しデータ読込 Then
            Return "M_JIKANWARI_KOMA_JIDO"
        Else
            Return "M_JIKANWARI_KOMA"
        End If
    End Function

    ''' <summary>
    ''' Returns the condition text without the WHERE keyword, built from the stored fields. Unlike
    ''' SelectData, it adds the teacher and year conditions in school-wide mode too, and it adds no
    ''' ClassId condition in teacher mode. Values go through clsUtil conversions instead of format
    ''' placeholders.
    ''' </summary>
    Public Function GetWhere() As String
        Dim sb As New StringBuilderEx

        sb.AppendLine("    0 = 0")

        sb.AppendLine(" AND ")
        sb.AppendLine("     TeacherId = " & clsUtil.gfncNullCnvStr(Me._TeacherId))

        sb.AppendLine(" AND ")
        sb.AppendLine("     Nendo =  " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))

        If Me._SyuuanType = Enum週案種別.クラス単位 Then

            sb.AppendLine(" AND ")
            sb.AppendLine("     ClassId = " & clsUtil.gfncNullCnvStr(Me._Option))

        ElseIf Me._SyuuanType = Enum週案種別.児童単位 Then

            sb.AppendLine(" AND ")
            sb.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me._Option))

        End If

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Removes a day's rows from this list only, going backward so removals skip no items. The
    ''' database changes only when Save runs.
    ''' </summary>
    Public Sub DeleteAll(ByVal prmNen As Integer, ByVal prmRenNo As Integer)
        For i = Me.Count - 1 To 0 Step -1
            If Me._SyuuanType = Enum週案種別.全校 AndAlso Me.Item(i).Nen <> prmNen Then
                Continue For
            End If
            If Me.Item(i).RenNo = prmRenNo Then
                Me.RemoveAt(i)
            End If
        Next
    End Sub


    Public Sub Copy(ByVal prmNen As Integer, ByVal L_JD_JIKANWARI_KOMA As LIST_JD_JIKANWARI_KOMA, ByVal prmSrcRenNo As Integer, ByVal prmDstRenNo As Integer)
        Dim srcData As List(Of JD_JIKANWARI_KOMA)

        ' A source day of -1 selects the default day from GetDefaultData. Otherwise the rows come
        ' from the given list, which may be a different list, filtered by grade and day.
        If prmSrcRenNo = -1 Then
            srcData = GetDefaultData()
        Else
            srcData = L_JD_JIKANWARI_KOMA.FindList(prmNen, prmSrcRenNo)
        End If
        ' Copied rows keep Nen (the requested grade for the default day), Time, name, minutes
        ' and use flag and take the new RenNo. Rows
        ' already stored under prmDstRenNo are not removed, so the copies are added alongside
        ' them.
        For Each data As JD_JIKANWARI_KOMA In srcData
            ' Nendo, TeacherId, ClassId and JidoId are left unset on the copy. Save(DAT) writes
            ' the year from G_Nendo and the teacher and class or pupil from this list's own
            ' fields.
            Dim ele As New JD_JIKANWARI_KOMA
            ele.Nen = If(prmSrcRenNo = -1, prmNen, data.Nen)
            ele.RenNo = prmDstRenNo
            ele.UseFlg = data.UseFlg
            ele.Name = data.Name
            ele.Minutes = data.Minutes
            ele.Time = data.Time
            Add(ele)
        Next
    End Sub


    '========================================================================
    ' 機能      : データ保存（全データ）
    ' 返り値    : なし
    ' 機能説明  : void
    ' 備考      : 
    '========================================================================
    Public Sub Save()

        Dim sb As New ComLib.StringBuilderEx

        ' Deletes what is stored for this list's scope, then inserts each item, so the stored
        ' scope ends up matching the items in memory. School-wide mode deletes the whole table,
        ' since its rows carry no teacher or year.
        If Me._SyuuanType = Enum週案種別.全校 Then

            sb.AppendLine("DELETE FROM M_JIKANWARI_KOMA_ZENKO")

        ElseIf Me._SyuuanType = Enum週案種別.クラス単位 OrElse Me._SyuuanType = Enum週案種別.先生単位 Then

            ' Class and teacher modes share M_JIKANWARI_KOMA and differ only by ClassId, with
            ' teacher rows marked by a blank ClassId. Each mode therefore deletes only its own
            ' set.
            sb.AppendLine("DELETE FROM M_JIKANWARI_KOMA")
            sb.AppendLine("WHERE")
            sb.AppendLine("    TeacherId = {0}", Me._TeacherId)
            sb.AppendLine("AND Nendo = {0}", G_Nendo)

            If Me._SyuuanType = Enum週案種別.クラス単位 Then
                sb.AppendLine("AND ClassId = {0}", Me._Option)
            Else
                sb.AppendLine("AND ClassId = ''")
            End If


        ElseIf Me._SyuuanType = Enum週案種別.児童単位 Then
            sb.AppendLine("DELETE FROM M_JIKANWARI_KOMA_JIDO")
            sb.AppendLine("WHERE")
            sb.AppendLine("    TeacherId = {0}", Me._TeacherId)
            sb.AppendLine("AND Nendo = {0}", G_Nendo)
            sb.AppendLine("AND JidoId = {0}", Me._Option)

        End If

        ' The delete must run before the inserts below. In the reverse order, the newly inserted
        ' rows would be deleted as well.
        _DB.Execute(sb.ToString, False)

        'データ登録
        For Each ele As JD_JIKANWARI_KOMA In Me
            Call Save(ele)
        Next
    End Sub

    '========================================================================
    ' 機能      : データ保存（指定データ保存）
    ' 返り値    : なし
    ' 機能説明  : void
    ' 備考      : 
    '========================================================================
    Public Sub Save(ByVal DAT As JD_JIKANWARI_KOMA)

        Dim cmd As SqlSupporter

        ' School-wide rows carry Nen but no teacher, while other rows carry the teacher id but no
        ' Nen, which is why those are read back as 0 AS Nen. The year always comes from G_Nendo,
        ' never from DAT.Nendo.
        If Me._SyuuanType = Enum週案種別.全校 Then
            cmd = New SqlSupporter

            With cmd

                .Add("Nendo", G_Nendo)
                .Add("Nen", DAT.Nen)
                .Add("RenNo", DAT.RenNo)
                .Add("Time", DAT.Time)
                .Add("Name", DAT.Name)
                .Add("Minutes", DAT.Minutes)
                .Add("UseFlg", DAT.UseFlg)

            End With

            _DB.Execute(cmd.InsertSql("M_JIKANWARI_KOMA_ZENKO"), False)

        Else

            cmd = New SqlSupporter

            With cmd

                .Add("TeacherId", Me._TeacherId)
                .Add("Nendo", G_Nendo)
                .Add("RenNo", DAT.RenNo)
                .Add("Time", DAT.Time)
                .Add("Name", DAT.Name)
                .Add("Minutes", DAT.Minutes)
                .Add("UseFlg", DAT.UseFlg)

            End With

            ' Teacher mode writes a blank ClassId and class mode writes the option as ClassId.
            ' Every other mode writes the option as JidoId into the pupil table.
            If Me._SyuuanType = Enum週案種別.先生単位 Then
                ' クラスID をブランクで入れる
                With cmd
                    .Add("ClassId", "")
                End With
                _DB.Execute(cmd.InsertSql("M_JIKANWARI_KOMA"), False)
            ElseIf Me._SyuuanType = Enum週案種別.クラス単位 Then
                With cmd
                    .Add("ClassId", Me._Option)
                End With
                _DB.Execute(cmd.InsertSql("M_JIKANWARI_KOMA"), False)
            Else
                With cmd
                    .Add("JidoId", Me._Option)
                End With
                _DB.Execute(cmd.InsertSql("M_JIKANWARI_KOMA_JIDO"), False)
            End If

        End If
    End Sub

End Class
