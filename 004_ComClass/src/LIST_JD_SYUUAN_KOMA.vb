' Loads, edits in memory and writes back weekly lesson-slot rows and per-date memos for a teacher,
' class or child. LIST_JD_SYUUAN_KOMA is itself the list of slot rows. Its constructor records the
' database, type and option, then immediately queries M_SYUUAN_KOMA or M_SYUUAN_KOMA_JIDO. The
' Copy overloads and DeleteWeek change rows only in memory, marking replaced rows with DelFlg = 1.
' Save then deletes one week in the database and reinserts that week's rows still flagged 0.
' LIST_JD_SYUUAN_MEMO keeps its memos in the LIST property, loads them the same way, and saves
' each one by checking for an existing row, then updating or inserting.
Imports System.Text
Imports ComShare.CS.clsCst
Imports ComShare.GL.clsGlobal

Imports ComLib.General.clsFile
Imports ComShare.clsUtil

Public Class LIST_JD_SYUUAN_KOMA
    Inherits List(Of JD_SYUUAN_KOMA)

    ''' <summary>
    ''' The value picks both the table and the filter in SelectData: 1 and 4 read the child table,
    ''' while 3 and 4 read with no condition besides 0 = 0.
    ''' </summary>
    Public Enum Enum週案種別
        クラス単位 = 0
        児童単位 = 1
        先生単位 = 2
        書き出しデータ読込 = 3
        児童書き出しデータ読込 = 4
    End Enum

#Region "ユニークKey"
    ''' <summary>
    ''' Kept from the constructor so the write paths use the same type and ClassId/JidoId value as
    ''' the load; the teacher written by Save and InsertData comes from G_TeacherId instead.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB = Nothing
    Private _TeacherId As String
    Private _SyuuanType As LIST_JD_SYUUAN_KOMA.Enum週案種別
    Private _Option As String = String.Empty
#End Region

    ''' <summary>
    ''' クラスコンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, ByVal prmOption As String)
        Try
            _DB = prmDB
            _TeacherId = prmTeacherId
            _SyuuanType = prmType
            _Option = prmOption
            ' The list is filled as soon as it is constructed; exceptions from the query are
            ' rethrown unchanged.
            SelectList(prmTeacherId, prmType, prmOption)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' リスト抽出
    ''' </summary>
    Public Sub SelectList(ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, ByVal prmOption As String)
        Try
            ' Clearing first makes a repeated call replace the rows rather than append them;
            ' DelFlg is not read from the database, so loaded rows keep the default of
            ' JD_SYUUAN_KOMA.
            Me.Clear()
            Using dt = SelectData(prmTeacherId, prmType, prmOption)
                For Each row As DataRow In dt.Rows
                    Dim dat As New JD_SYUUAN_KOMA
                    dat.TeacherId = row("TeacherId").ToString
                    dat.Nendo = gfncNullDefInt(row("Nendo").ToString)
                    dat.ClassId = row("ClassId").ToString
                    dat.JidoId = row("JidoId").ToString
                    dat.Monday = row("Monday").ToString
                    dat.YojitsuKbn = gfncNullDefInt(row("YojitsuKbn").ToString)
                    dat.Time = gfncNullDefInt(row("Time").ToString)
                    dat.Name = row("Name").ToString
                    dat.Minutes = gfncNullDefInt(row("Minutes").ToString)
                    Me.Add(dat)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 時間割りデータを取得
    ''' </summary>
    Private Function SelectData(ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, ByVal prmOption As String) As DataTable
        Dim sb As New ComLib.StringBuilderEx
        With sb
            .AppendLine("SELECT")
            .AppendLine("    TeacherId")
            ' sFlg is nonzero, which If treats as True, for every type except 児童単位 and
            ' 児童書き出しデータ読込. Those two select JidoId and an empty ClassId, the rest do the reverse,
            ' so every result has both columns that SelectList reads.
            Dim sFlg As Integer = If(prmType = Enum週案種別.児童単位 OrElse prmType = Enum週案種別.児童書き出しデータ読込, 0, 1)
            If sFlg Then
                .AppendLine("   ,ClassId ")
                .AppendLine("   ,'' AS JidoId ")
            Else
                .AppendLine("   ,'' AS ClassId ")
                .AppendLine("   ,JidoId ")
            End If
            .AppendLine("   ,Nendo ")
            .AppendLine("   ,Monday ")
            .AppendLine("   ,YojitsuKbn")
            .AppendLine("   ,Time ")
            .AppendLine("   ,Name ")
            .AppendLine("   ,Minutes")
            .AppendLine("FROM")
            ' Same condition as sFlg: only the two child types read M_SYUUAN_KOMA_JIDO.
            Dim sFlg2 As Integer = If(prmType = Enum週案種別.児童単位 OrElse prmType = Enum週案種別.児童書き出しデータ読込, 0, 1)
            If sFlg2 Then
                sb.AppendLine("     M_SYUUAN_KOMA ")
            Else
                sb.AppendLine("     M_SYUUAN_KOMA_JIDO ")
            End If

            .AppendLine("WHERE ")
            .AppendLine("     0 = 0 ")
            ' For the two 書き出しデータ読込 types sFlg3 is 0, so every row of the table is returned.
            ' Otherwise rows are limited to the teacher and G_Nendo, plus ClassId for クラス単位 or
            ' JidoId for 児童単位; 先生単位 stays at teacher and year.
            Dim sFlg3 As Integer = If(prmType = Enum週案種別.書き出しデータ読込 OrElse prmType = Enum週案種別.児童書き出しデータ読込, 0, 1)
            If sFlg3 Then
                .AppendLine("AND TeacherId = {0}", prmTeacherId)
                .AppendLine("AND Nendo = {0}", G_Nendo)
                Select Case prmType
                    Case Enum週案種別.クラス単位
                        .AppendLine("AND ")
                        .AppendLine("    ClassId = {0}", prmOption)

                    Case Enum週案種別.児童単位
                        .AppendLine("AND ")
                        .AppendLine("    JidoId = {0}", prmOption)

                    Case Else
                        '処理なし

                End Select
            End If
            .AppendLine("ORDER BY ")
            .AppendLine("      Monday ")
            .AppendLine("     ,Time ")
        End With

        Try
            Return _DB.Fill(sb.ToString)
        Catch ex As Exception
            Throw

        End Try
    End Function

    ''' <summary>
    ''' リスト抽出
    ''' </summary>
    Public Function FindList(ByVal strMonday As String, ByVal prmYojitsuKbn As Integer, ByVal prmDefault As Boolean) As List(Of JD_SYUUAN_KOMA)
        ' Slots are keyed by the position of their Time within コマ番号, not by the Time value itself,
        ' so the result follows the order of コマ番号; a Time missing from コマ番号 gets key -1.
        Dim lst使用可能時間 As New List(Of Integer)
        lst使用可能時間.AddRange(コマ番号)

        Dim sltLst As New SortedList(Of Integer, JD_SYUUAN_KOMA)

        '抽出
        Dim lst As New List(Of JD_SYUUAN_KOMA)
        For Each d As JD_SYUUAN_KOMA In Me
            If d.Monday = strMonday AndAlso d.YojitsuKbn = prmYojitsuKbn AndAlso d.DelFlg = 0 Then
                ' SortedList.Add throws ArgumentException on a duplicate key, so two live rows of
                ' the same week and kind with the same Time make this call fail.
                sltLst.Add(lst使用可能時間.IndexOf(d.Time), d)
            End If
        Next

        '抽出件数なしでデフォルトの場合は、集計対象データを作成
        If prmDefault AndAlso sltLst.Count = 0 Then
            ' With prmDefault set and nothing matched, seven placeholders for Time 0 to 6 are
            ' returned: Time 0 is named 朝時間, Time 3 becomes the full-width ３. They are not added
            ' to Me, so Save never writes them unless the caller adds them.
            For Each t As Integer In {0, 1, 2, 3, 4, 5, 6}
                Dim dat As New JD_SYUUAN_KOMA
                If t = 0 Then
                    dat.Name = "朝時間"
                Else
                    dat.Name = StrConv(t.ToString, VbStrConv.Wide)
                End If
                dat.Time = t
                sltLst.Add(lst使用可能時間.IndexOf(dat.Time), dat)

            Next
        End If

        ' The returned rows are the same objects held in Me, which is why the Copy overloads can
        ' flag DelFlg through this result and change this list.
        For Each t As Integer In sltLst.Keys
            lst.Add(sltLst(t))
        Next

        Return lst
    End Function

    ''' <summary>
    ''' データ取得
    ''' </summary>
    Public Function FindData(ByVal strMonday As String, ByVal prmYojitsuKbn As Integer, ByVal intTime As Integer) As JD_SYUUAN_KOMA
        ' Returns the first live row (DelFlg = 0) for the week, kind and slot, or Nothing; rows
        ' already flagged deleted are never found.
        For Each dat As JD_SYUUAN_KOMA In Me
            If dat.Monday = strMonday AndAlso dat.YojitsuKbn = prmYojitsuKbn AndAlso dat.Time = intTime AndAlso dat.DelFlg = 0 Then
                Return dat
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' １週間分の削除
    ''' </summary>
    Public Sub DeleteWeek(ByVal strDate As String)
        '月曜を取得、主に指定された日が水土日の場合は誤って巻き戻る
        Dim strMonday As String = (GetMonday(StringToDate(strDate, "yyyyMMdd"))).ToString("yyyyMMdd")
        ' Walks backwards so RemoveAt does not shift an unchecked row into the current index.
        ' Every row of that week goes, whatever its YojitsuKbn or DelFlg; the database changes
        ' only when Save runs for that Monday.
        For i As Integer = Me.Count - 1 To 0 Step -1
            If Me(i).Monday = strMonday Then
                Me.RemoveAt(i)
            End If
        Next
    End Sub


    ''' <summary>
    ''' 1件のみの追加 
    ''' </summary>
    Public Sub Copy(ByVal strMonday As String, ByVal prmYJ As Integer, ByVal SRC As JD_JIKANWARI_KOMA)
        '新しいデータ
        Dim DAT As New JD_SYUUAN_KOMA
        ' Appends without looking for a row already in that slot; TeacherId, ClassId and JidoId
        ' stay unset because InsertData takes them from G_TeacherId and _Option.
        DAT.Monday = strMonday
        DAT.YojitsuKbn = prmYJ
        DAT.Time = SRC.Time
        DAT.Name = SRC.Name
        DAT.Minutes = SRC.Minutes

        Me.Add(DAT)
    End Sub

    ''' <summary>
    ''' コピー(画面データが前提)
    ''' </summary>
    Public Sub Copy(ByVal strMonday As String, ByVal prmYJ As Integer, ByVal lst As List(Of JD_JIKANWARI_KOMA))
        '全データの削除状態で初期化
        For Each d As JD_SYUUAN_KOMA In FindList(strMonday, prmYJ, False)
            ' Existing live rows of the week and kind are flagged rather than removed, so they
            ' stay in memory but Save no longer inserts them.
            d.DelFlg = 1
        Next

        For Each tgt As JD_JIKANWARI_KOMA In lst
            ' Slots whose UseFlg is not 1 get no row, so after Save that slot has no data for the
            ' week and kind.
            If tgt.UseFlg = 1 Then
                Dim DAT As JD_SYUUAN_KOMA = FindData(strMonday, prmYJ, tgt.Time)
                If DAT Is Nothing Then DAT = New JD_SYUUAN_KOMA
                DAT.Monday = strMonday
                DAT.YojitsuKbn = prmYJ
                DAT.Time = tgt.Time
                DAT.Name = tgt.Name
                DAT.Minutes = tgt.Minutes

                Me.Add(DAT)
            End If
        Next

    End Sub

    ''' <summary>
    ''' コピー
    ''' </summary>
    Public Sub Copy(ByVal strMonday As String, ByVal prmYJ As Integer, ByVal lst As List(Of JD_SYUUAN_KOMA))
        '全データの削除状態で初期化
        For Each d As JD_SYUUAN_KOMA In FindList(strMonday, prmYJ, False)
            d.DelFlg = 1
        Next

        ' Every source row is copied, whatever its own DelFlg; only Time, Name and Minutes are
        ' taken from it.
        For Each src As JD_SYUUAN_KOMA In lst
            Dim DAT As JD_SYUUAN_KOMA = FindData(strMonday, prmYJ, src.Time)
            If DAT Is Nothing Then DAT = New JD_SYUUAN_KOMA
            DAT.Monday = strMonday
            DAT.YojitsuKbn = prmYJ
            DAT.Time = src.Time
            DAT.Name = src.Name
            DAT.Minutes = src.Minutes

            Me.Add(DAT)
        Next
    End Sub

    ''' <summary>
    ''' コピー
    ''' </summary>
    Public Sub Copy(ByVal strMonday As String)
        '全データの削除状態で初期化
        For Each d As JD_SYUUAN_KOMA In FindList(strMonday, 1, False)
            ' Copies the week's YojitsuKbn 0 rows into YojitsuKbn 1: the 1 rows are flagged
            ' deleted first, then one fresh 1 row is added per live 0 row.
            d.DelFlg = 1
        Next

        ' Enumerating the separate list from FindList, not Me, lets Me.Add run inside the loop
        ' without List(Of T) raising InvalidOperationException for a modified collection.
        For Each src As JD_SYUUAN_KOMA In FindList(strMonday, 0, False)
            Dim DAT As New JD_SYUUAN_KOMA
            DAT.Monday = strMonday
            DAT.YojitsuKbn = 1
            DAT.Time = src.Time
            DAT.Name = src.Name
            DAT.Minutes = src.Minutes

            Me.Add(DAT)
        Next

    End Sub

    ''' <summary>
    ''' DB保存(引数テーブルは前提)
    ''' </summary>
    Public Sub Save(ByVal strMonday As String)
        ' The delete covers both YojitsuKbn values of the week for G_TeacherId and G_Nendo. It
        ' adds ClassId or JidoId from _Option for クラス単位 or 児童単位; for 先生単位 every row of the
        ' teacher, year and week in M_SYUUAN_KOMA is deleted.
        Dim WHERE_SQL As New ComLib.StringBuilderEx
        With WHERE_SQL
            If Me._SyuuanType = Enum週案種別.児童単位 Then
                .AppendLine("DELETE FROM M_SYUUAN_KOMA_JIDO")
            Else
                .AppendLine("DELETE FROM M_SYUUAN_KOMA")
            End If
            .AppendLine("WHERE")
            .AppendLine("    TeacherId = {0}", G_TeacherId)
            If Me._SyuuanType = Enum週案種別.クラス単位 Then
                .AppendLine("AND ClassId = {0}", Me._Option)
            ElseIf Me._SyuuanType = Enum週案種別.児童単位 Then
                .AppendLine("AND JidoId = {0}", Me._Option)
            End If
            .AppendLine("AND Nendo = {0}", G_Nendo)
            .AppendLine("AND Monday = {0}", strMonday)
        End With
        _DB.Execute(WHERE_SQL.ToString, False)

        '挿入
        For Each DAT As JD_SYUUAN_KOMA In Me
            ' Rows flagged DelFlg = 1 by the Copy overloads are skipped, which is how replaced
            ' slots disappear from the database.
            If DAT.Monday = strMonday AndAlso DAT.DelFlg = 0 Then
                Me.InsertData(DAT)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 実データの入れ替え
    ''' </summary>
    Public Sub InsertData(ByVal DAT As JD_SYUUAN_KOMA)
        ' Teacher and year come from G_TeacherId and G_Nendo, and ClassId or JidoId from _Option,
        ' not from DAT; for 先生単位 neither column is given.
        Dim sql As New ComLib.SqlSupporter
        With sql
            .Add("TeacherId", G_TeacherId, ComLib.SqlSupporter.Enum種類.通常)
            .Add("Nendo", G_Nendo, ComLib.SqlSupporter.Enum種類.通常)
            .Add("Monday", DAT.Monday, ComLib.SqlSupporter.Enum種類.通常)
            .Add("YojitsuKbn", DAT.YojitsuKbn, ComLib.SqlSupporter.Enum種類.通常)
            .Add("Time", DAT.Time, ComLib.SqlSupporter.Enum種類.通常)
            .Add("Name", DAT.Name, ComLib.SqlSupporter.Enum種類.通常)
            .Add("Minutes", DAT.Minutes, ComLib.SqlSupporter.Enum種類.通常)
            If Me._SyuuanType = Enum週案種別.クラス単位 Then
                .Add("ClassId", Me._Option, ComLib.SqlSupporter.Enum種類.通常)
            ElseIf Me._SyuuanType = Enum週案種別.児童単位 Then
                .Add("JidoId", Me._Option, ComLib.SqlSupporter.Enum種類.通常)
            End If
        End With
        If Me._SyuuanType = Enum週案種別.児童単位 Then
            _DB.Execute(sql.InsertSql("M_SYUUAN_KOMA_JIDO"), False)
        Else
            _DB.Execute(sql.InsertSql("M_SYUUAN_KOMA"), False)
        End If

    End Sub

End Class

''' <summary>
''' Holds its memos in the LIST property instead of inheriting from List, and saves each memo by key
''' rather than deleting a whole week.
''' </summary>
Public Class LIST_JD_SYUUAN_MEMO

    Public Enum Enum週案種別
        クラス単位 = 0
        児童単位 = 1
        先生単位 = 2
    End Enum

    ''' <summary>
    ''' Replaced with a new list on each load; FindData, Save and SetDefaultJidoSyuuan all work on
    ''' it.
    ''' </summary>
    Public Property LIST As List(Of JD_SYUUAN_MEMO) = Nothing

#Region "ユニークKey"
    Private _DB As ComLib.DB.clsDB = Nothing
    Private _SyuuanType As LIST_JD_SYUUAN_MEMO.Enum週案種別
    Private _Option As String = String.Empty
#End Region

    ''' <summary>
    ''' クラスコンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, ByVal prmOption As String)
        Try
            _DB = prmDB
            _SyuuanType = prmType
            _Option = prmOption
            ' A teacher-level memo is stored with a single space as its ClassId. Loading,
            ' update and insert all use this value as the key.
            If prmType = Enum週案種別.先生単位 Then _Option = " "
            SelectList(prmTeacherId, prmType, _Option)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' リスト抽出
    ''' </summary>
    Private Sub SelectList(ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, ByVal prmOption As String)
        Try
            Me.LIST = New List(Of JD_SYUUAN_MEMO)
            Using dt = SelectData(prmTeacherId, prmType, prmOption)
                For Each row As DataRow In dt.Rows
                    Dim dat As New JD_SYUUAN_MEMO
                    dat.TeacherId = row("TeacherId").ToString
                    dat.Nendo = gfncNullDefInt(row("Nendo").ToString)
                    ' For 児童単位 the JidoId column is stored in the memo's ClassId, matching the
                    ' single id column SelectData selects.
                    If prmType <> Enum週案種別.児童単位 Then
                        dat.ClassId = row("ClassId").ToString
                    Else
                        dat.ClassId = row("JidoId").ToString
                    End If
                    dat.Date = row("Date").ToString
                    dat.YMemo = row("YMemo").ToString
                    dat.JMemo = row("JMemo").ToString
                    Me.LIST.Add(dat)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' メモを取得
    ''' </summary>
    Private Function SelectData(ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, ByVal prmOption As String) As DataTable
        Dim dt As DataTable = Nothing

        Dim sb As New System.Text.StringBuilder
        sb.AppendLine(" SELECT ")
        sb.AppendLine("      TeacherId  ")
        sb.AppendLine("      ,Nendo  ")
        If prmType <> Enum週案種別.児童単位 Then
            sb.AppendLine("      ,ClassId  ")
        Else
            sb.AppendLine("      ,JidoId  ")
        End If
        sb.AppendLine("      ,Date")
        sb.AppendLine("      ,YMemo  ")
        sb.AppendLine("      ,JMemo  ")

        sb.AppendLine(" FROM ")
        If prmType <> Enum週案種別.児童単位 Then
            sb.AppendLine("     M_SYUUAN_MEMO ")
        Else
            sb.AppendLine("     M_SYUUAN_MEMO_JIDO ")
        End If

        sb.AppendLine(" WHERE ")
        sb.AppendLine("     0 = 0 ")
        sb.AppendLine(" AND ")
        sb.AppendLine("     TeacherId = " & gfncNullCnvStr(prmTeacherId))
        sb.AppendLine(" AND ")
        sb.AppendLine("     Nendo = " & gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
        Select Case prmType
            Case Enum週案種別.クラス単位
                sb.AppendLine(" AND ")
                sb.AppendLine(" ClassId = " & gfncNullCnvStr(prmOption))

            Case Enum週案種別.児童単位
                sb.AppendLine(" AND ")
                sb.AppendLine(" JidoId = " & gfncNullCnvStr(prmOption))

            ' 先生単位 also filters on ClassId, matched against the single space set in the
            ' constructor.
            Case Enum週案種別.先生単位
                sb.AppendLine(" AND ")
                sb.AppendLine(" ClassId = " & gfncNullCnvStr(prmOption))

        End Select
        sb.AppendLine(" ORDER BY ")
        sb.AppendLine("      Date")

        Try
            dt = _DB.Fill(sb.ToString)
            Return dt
        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' メモ取得
    ''' </summary>
    Public Function FindData(ByVal prmDate As String) As JD_SYUUAN_MEMO
        ' Never returns Nothing: a miss yields a new empty memo that is not added to LIST. Callers
        ' detect absence by its empty TeacherId, as SetDefaultJidoSyuuan does.
        For Each dat As JD_SYUUAN_MEMO In Me.LIST
            If dat.Date = prmDate Then
                Return dat
            End If
        Next

        Return New JD_SYUUAN_MEMO
    End Function

    ''' <summary>
    ''' メモの保存
    ''' </summary>
    Public Sub Save()
        ' Every memo in LIST is written, changed or not, with one existence query plus one insert
        ' or update each.
        For Each dat As JD_SYUUAN_MEMO In Me.LIST
            insertUpdateM_SYUUAN_SAVE(dat)
        Next
    End Sub

    ''' <summary>
    ''' 登録処理
    ''' </summary>
    Public Sub insertUpdateM_SYUUAN_SAVE(ByVal prmDAT As JD_SYUUAN_MEMO)
        Try

            ' The key is the memo's TeacherId, G_Nendo, this instance's _Option and the memo's
            ' Date, not the memo's ClassId or JidoId; an update rewrites only YMemo and JMemo.
            If ExistData(prmDAT) Then
                Dim updWhere As New ComLib.SqlSupporter
                Dim updData As New ComLib.SqlSupporter
                updWhere.Add("TeacherId", prmDAT.TeacherId, ComLib.SqlSupporter.Enum種類.通常)
                updWhere.Add("Nendo", ComShare.GL.clsGlobal.G_Nendo, ComLib.SqlSupporter.Enum種類.通常)
                If _SyuuanType <> Enum週案種別.児童単位 Then
                    updWhere.Add("ClassId", _Option, ComLib.SqlSupporter.Enum種類.通常)
                Else
                    updWhere.Add("JidoId", _Option, ComLib.SqlSupporter.Enum種類.通常)
                End If
                updWhere.Add("Date", prmDAT.Date, ComLib.SqlSupporter.Enum種類.通常)
                updData.Add("YMemo", prmDAT.YMemo, ComLib.SqlSupporter.Enum種類.通常)
                updData.Add("JMemo", prmDAT.JMemo, ComLib.SqlSupporter.Enum種類.通常)
                If _SyuuanType <> Enum週案種別.児童単位 Then
                    _DB.Execute(updData.UpdateSql("M_SYUUAN_MEMO", updWhere.Where), False)
                Else
                    _DB.Execute(updData.UpdateSql("M_SYUUAN_MEMO_JIDO", updWhere.Where), False)
                End If
            Else
                Dim Updsql As New ComLib.SqlSupporter
                '先生IDは上書き防止のためのキー
                Updsql.Add("TeacherId", prmDAT.TeacherId, ComLib.SqlSupporter.Enum種類.通常)
                Updsql.Add("Nendo", ComShare.GL.clsGlobal.G_Nendo, ComLib.SqlSupporter.Enum種類.通常)
                If _SyuuanType <> Enum週案種別.児童単位 Then
                    Updsql.Add("ClassId", _Option, ComLib.SqlSupporter.Enum種類.通常)
                Else
                    Updsql.Add("JidoId", _Option, ComLib.SqlSupporter.Enum種類.通常)
                End If
                Updsql.Add("Date", prmDAT.Date, ComLib.SqlSupporter.Enum種類.通常)
                Updsql.Add("YMemo", prmDAT.YMemo, ComLib.SqlSupporter.Enum種類.通常)
                Updsql.Add("JMemo", prmDAT.JMemo, ComLib.SqlSupporter.Enum種類.通常)
                If _SyuuanType <> Enum週案種別.児童単位 Then
                    _DB.Execute(Updsql.InsertSql("M_SYUUAN_MEMO"), False)
                Else
                    _DB.Execute(Updsql.InsertSql("M_SYUUAN_MEMO_JIDO"), False)
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' For the teacher-level type the single-space ClassId is used as the condition, so only
    ''' the teacher memo with the same teacher, year and date counts as existing.
    ''' </summary>
    Private Function ExistData(ByVal prmDAT As JD_SYUUAN_MEMO) As Boolean
        Dim sql As New ComLib.StringBuilderEx
        With sql
            .AppendLine("SELECT")
            .AppendLine("    Date")
            .AppendLine("FROM")
            If _SyuuanType <> Enum週案種別.児童単位 Then
                .AppendLine("    M_SYUUAN_MEMO ")
            Else
                .AppendLine("    M_SYUUAN_MEMO_JIDO ")
            End If
            .AppendLine("WHERE")
            .AppendLine("    0 = 0")
            .AppendLine("AND TeacherId = {0}", prmDAT.TeacherId)
            .AppendLine("AND Nendo = {0}", ComShare.GL.clsGlobal.G_Nendo)
            ' Uses the same key as insertUpdateM_SYUUAN_SAVE, so an existing row found here is the
            ' one that the update then changes.
            If _SyuuanType = Enum週案種別.クラス単位 OrElse _SyuuanType = Enum週案種別.先生単位 Then
                .AppendLine(" AND ClassId = {0}", _Option)
            ElseIf _SyuuanType = Enum週案種別.児童単位 Then
                .AppendLine(" AND JidoId = {0}", _Option)
            End If
            .AppendLine("AND Date = {0}", prmDAT.Date)
        End With

        Try
            Using dt = _DB.Fill(sql.ToString)
                Return dt.Rows.Count > 0
            End Using
        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' 週案メモのデフォルト登録
    ''' </summary>
    Public Sub SetDefaultJidoSyuuan(ByVal prmClassId As String, ByVal prmJidoId As String, ByVal prmDate As String)
        'メモ存在チェック
        Dim mem As JD_SYUUAN_MEMO = Me.FindData(prmDate)

        ' An empty TeacherId marks the placeholder from FindData; a memo already loaded for that
        ' date is left as it is.
        If Not String.IsNullOrEmpty(mem.TeacherId) Then
            '存在する場合は更新しない
            Exit Sub
        End If

        'クラスメモ取得
        Dim obj As New LIST_JD_SYUUAN_MEMO(_DB, ComShare.GL.clsGlobal.G_TeacherId, Enum週案種別.クラス単位, prmClassId)
        mem = obj.FindData(prmDate)

        If String.IsNullOrEmpty(mem.TeacherId) Then
            '取得データなしで処理終了
            Exit Sub
        End If


        '新しいメモを作成してリストへ追加
        mem.JidoId = prmJidoId
        ' The class memo object itself is added, keeping its TeacherId, Date and text. Save later
        ' writes it to this instance's table with _Option as the ClassId or JidoId key, not the
        ' JidoId set just above.
        Me.LIST.Add(mem)

    End Sub

End Class
