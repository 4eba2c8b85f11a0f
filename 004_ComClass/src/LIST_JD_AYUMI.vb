' Two list classes load one year's records from D_AYUMI_SEIKATSU and D_AYUMI_TOKUGAKU into memory,
' let callers look up and merge edited rows, and write flagged rows back to the database. Each
' instance is filled once at construction: the constructor calls SelectList, which turns the
' DataTable from SelectData into objects. FindList, FindData and SetData share the _FindStructure
' key. Each sets that key and then runs List.FindAll with the Find predicate, so the key must be
' written right before each FindAll. The update methods walk LIST and, for each row with UpdFlg =
' 1, ask the table whether the key exists, then INSERT or UPDATE.
Option Strict On
Option Explicit On

Imports System.Text

Imports ComLib.DB
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.clsUtil

''' <summary>
''' 発達支援学級児童の歩み（生活）List
''' </summary>
Public Class LIST_JD_AYUMI_SEIKATSU

#Region "定義"

    ''' <summary>発達支援学級児童の歩み（生活）</summary>
    Public Property LIST As List(Of JD_AYUMI_SEIKATSU) = Nothing
    ''' <summary>DBハンドル</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>検索条件</summary>
    Private _FindStructure As FindStructure = Nothing
    ''' <summary>検索条件クラス</summary>
    Private Structure FindStructure
        ''' <summary>支援学級ID</summary>
        Public JidoId As String
        ''' <summary>
        ''' In Find, a value of -1 here means "any Gaki"; FindList sets it to -1 when it is called
        ''' without a Gaki.
        ''' </summary>
        Public Gaki As Integer
        ''' <summary>
        ''' A value of -1 means "any RenNo"; FindList always sets -1 here, so it never narrows by
        ''' RenNo.
        ''' </summary>
        Public RenNo As Integer
    End Structure

#End Region

#Region "データセット"

    ''' <summary>
    ''' コンストラクター
    ''' </summary>
    Public Sub New()
        ' Builds an empty list and leaves _DB as Nothing, so only the in-memory list methods can
        ' be used; the database update methods need an instance made with the other constructor.
        MyBase.New()

        ' データリストを生成する
        LIST = New List(Of JD_AYUMI_SEIKATSU)
    End Sub

    ''' <summary>
    ''' コンストラクター
    ''' </summary>
    Sub New(ByVal prmDB As clsDB, ByVal prmClassId As String)
        ' Loads the list at once for prmClassId, reusing the caller's open database handle rather
        ' than opening a new one.
        MyBase.New()

        ' The Catch only rethrows, so a failed query ends construction and the caller gets the
        ' original exception.
        Try
            ' DBの使いまわし
            _DB = prmDB

            ' DB-READ
            SelectList(prmClassId)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <param name="prmClassId">クラスＩＤ (省略可)</param>
    Private Sub SelectList(ByVal prmClassId As String)

        ' A new list replaces any earlier one, so rows are never appended to stale data.
        Try
            ' データ格納するListクラスのインスタンス作成
            LIST = New List(Of JD_AYUMI_SEIKATSU)

            ' The DataTable is only needed while rows are copied, so Using disposes it as soon as
            ' the loop ends.
            Using dt As DataTable = SelectData(prmClassId)

                ' 一覧取得
                Dim r As DataRow
                For Each r In dt.Rows

                    ' データを取得してListへ格納
                    Dim DATA As New JD_AYUMI_SEIKATSU
                    ' Calling ToString on a DBNull column gives an empty string, so JidoId is
                    ' never Nothing for a loaded row.
                    DATA.JidoId = r.Item("JidoId").ToString()
                    DATA.Gaki = gfncNullDefInt(r.Item("Gaki").ToString)
                    DATA.Gaki = gfncNullDefInt(r.Item("Gaki").ToString)
                    DATA.RenNo = gfncNullDefInt(r.Item("RenNo").ToString)
                    DATA.Hyoka = r.Item("Hyoka").ToString()

                    ' HyokaRead keeps the value as loaded, and SetData compares an incoming Hyoka
                    ' against it to decide whether the row must be written.
                    DATA.HyokaRead = DATA.Hyoka

                    ' Rows are added in the query's ORDER BY sequence, and FindData and FindList
                    ' return matches in that same order.
                    LIST.Add(DATA)

                Next

            End Using
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データ取得
    ''' </summary>
    ''' <param name="prmClassId">クラスＩＤ (省略可)</param>
    ''' <returns>データテーブル</returns>
    Private Function SelectData(ByVal prmClassId As String) As DataTable

        Dim dt As DataTable = Nothing
        Dim strSQL As StringBuilder

        Try

            strSQL = New StringBuilder()
            ' Only the four columns copied in SelectList are selected. Nendo is filtered but not
            ' read back, because writes take it from G_Nendo again.
            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      B.JidoId")
            strSQL.AppendLine("     ,B.Gaki")
            strSQL.AppendLine("     ,B.RenNo")
            strSQL.AppendLine("     ,B.Hyoka")
            strSQL.AppendLine(" FROM ")
            strSQL.AppendLine("     D_JIDO_CLASS A ")
            strSQL.AppendLine(" INNER JOIN ")
            strSQL.AppendLine("     D_AYUMI_SEIKATSU B ")
            strSQL.AppendLine(" ON ")
            strSQL.AppendLine("     A.JidoId = B.JidoId ")

            ' M_CLASS is joined only when no class id is given, because its ClassKbn, Nen and Kumi
            ' columns are used only in that branch's filter and sort.
            If String.IsNullOrEmpty(prmClassId) Then
                strSQL.AppendLine(" INNER JOIN ")
                strSQL.AppendLine("     M_CLASS C ")
                strSQL.AppendLine(" ON ")
                strSQL.AppendLine("     A.ClassId = C.ClassId ")
            End If

            strSQL.AppendLine(" WHERE ")
            ' "0 = 0" is always true, so every later condition can be appended with a leading AND.
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            ' Only rows of the current global G_Nendo are loaded; ExistData, InsertData and
            ' UpdateData use the same value, so reads and writes cover one year.
            strSQL.AppendLine("     B.Nendo = " & gfncNullCnvInt(G_Nendo.ToString()))

            ' With a class id, rows are limited to children of that class. With an empty or
            ' Nothing id, rows come from every class whose ClassKbn equals the 学級 value and whose
            ' Nen equals G_Nen.
            If Not String.IsNullOrEmpty(prmClassId) Then
                strSQL.AppendLine(" AND ")
                strSQL.AppendLine("     A.ClassId = " & gfncNullCnvStr(prmClassId))
            Else
                strSQL.AppendLine(" AND ")
                strSQL.AppendLine("     C.ClassKbn = " & gfncNullCnvInt(InputCharTypeExtend.ToID(clsCst.クラス区分.学級)))
                strSQL.AppendLine(" AND ")
                strSQL.AppendLine("     C.Nen = " & gfncNullCnvInt(G_Nen.ToString()))
            End If

            strSQL.AppendLine(" ORDER BY ")

            ' For example, with class id "" the rows come out by Kumi, then ClassId, then Gaki,
            ' MeiboNo and RenNo. With a class id they are sorted by Gaki, MeiboNo and RenNo only.
            If Not String.IsNullOrEmpty(prmClassId) Then
                strSQL.AppendLine("      B.Gaki ")
                strSQL.AppendLine("     ,A.MeiboNo ")
                strSQL.AppendLine("     ,B.RenNo ")
            Else
                strSQL.AppendLine("      C.Kumi ")
                strSQL.AppendLine("     ,C.ClassId ")
                strSQL.AppendLine("     ,B.Gaki ")
                strSQL.AppendLine("     ,A.MeiboNo ")
                strSQL.AppendLine("     ,B.RenNo ")
            End If

            ' The returned table is disposed by the Using block in SelectList.
            dt = _DB.Fill(strSQL.ToString())

            Return dt

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "データ読込"

    ''' <summary>
    ''' 検索一致する全てのデータを返す
    ''' </summary>
    ''' <param name="prmJidoId">支援学級ID</param>
    ''' <returns>対象データ</returns>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_AYUMI_SEIKATSU)
        Try
            ' 全データを返す
            Return FindList(prmJidoId, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索一致する全てのデータを返す
    ''' </summary>
    ''' <param name="prmJidoId">支援学級ID</param>
    ''' <returns>対象データ</returns>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmGaki As Integer) As List(Of JD_AYUMI_SEIKATSU)
        Try
            ' キーをセット
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            ' RenNo is always a wildcard here. For example, FindList("J1", 2) returns every row
            ' with JidoId "J1" and Gaki 2, whatever its RenNo, in list order.
            _FindStructure.RenNo = -1

            ' データIDが一致するデータの一覧を返す
            Dim ret As List(Of JD_AYUMI_SEIKATSU) = LIST.FindAll(AddressOf Find)

            Return ret
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 最初に検索一致するデータを返す
    ''' </summary>
    ''' <param name="prmJidoId">支援学級ID</param>
    Public Function FindData( _
                            ByVal prmJidoId As String, _
                            ByVal prmGaki As Integer, _
                            ByVal prmRenNo As Integer _
                            ) As JD_AYUMI_SEIKATSU
        ' All three key parts are set, so only a row matching the child, Gaki and RenNo is
        ' returned, unless a part is empty or -1, which Find treats as "any".
        Try
            ' キーをセット
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            _FindStructure.RenNo = prmRenNo

            Dim RET As List(Of JD_AYUMI_SEIKATSU)
            RET = LIST.FindAll(AddressOf Find)

            ' When nothing matches, a new empty object is returned instead of Nothing. It is not
            ' added to LIST, so changes made to it are lost unless the caller passes it to
            ' SetData.
            If RET.Count = 0 Then
                Return New JD_AYUMI_SEIKATSU
            Else
                ' The first match in list order is returned. For loaded rows that is the
                ' SelectData order; for rows added by SetData it is the order in which they were
                ' added.
                Return RET(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 一致条件判定
    ''' </summary>
    ''' <param name="x">対象データ</param>
    ''' <returns>TRUE...一致  FALSE...不一致</returns>
    Private Function Find(ByVal x As JD_AYUMI_SEIKATSU) As Boolean
        Try
            ' A row matches when each part of the key either equals the row's value or is a
            ' wildcard (empty or Nothing JidoId, or -1 for an integer). For example, the key
            ' ("J1", 1, -1) matches every "J1" row with Gaki 1. Because VB string "=" treats
            ' Nothing and "" as equal, a row with an empty JidoId also matches a Nothing key.
            If ((x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) _
             And (x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1) _
             And (x.RenNo = _FindStructure.RenNo OrElse _FindStructure.RenNo = -1) _
            ) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' マスターデータ内容を該当変数に詰める
    ''' </summary>
    ''' <param name="prmDAT">該当クラス</param>
    Public Sub SetData(ByVal prmDAT As JD_AYUMI_SEIKATSU)

        ' キーをセット
        _FindStructure.JidoId = prmDAT.JidoId
        ' The key comes from the object being stored, so an empty JidoId or a key part of -1 in
        ' prmDAT would widen the match to other rows.
        _FindStructure.Gaki = prmDAT.Gaki
        _FindStructure.RenNo = prmDAT.RenNo

        ' データが存在するか検索する
        Dim RET As List(Of JD_AYUMI_SEIKATSU) = LIST.FindAll(AddressOf Find)
        ' With no row for this key, the object is marked for writing and appended. ExistData later
        ' decides whether that write is an INSERT or an UPDATE.
        If RET.Count = 0 Then
            prmDAT.UpdFlg = 1
            ' データがない場合、新規追加
            LIST.Add(prmDAT)
            Exit Sub
        End If

        ' データを更新
        If RET(0).HyokaRead <> prmDAT.Hyoka Then
            ' The flag is set only when Hyoka differs from the value loaded into the existing
            ' element. An unchanged value leaves whatever UpdFlg prmDAT already carries.
            prmDAT.UpdFlg = 1
        End If
        ' The caller's object takes the existing element's place at the same index, so list order
        ' is kept and later lookups return prmDAT.
        LIST(LIST.IndexOf(RET(0))) = prmDAT

    End Sub

#End Region

#Region "データ更新"

    ''' <summary>
    ''' 確定処理
    ''' </summary>
    Public Sub updateD_AYUMI_SEIKATSU()

        Try
            ' ListのデータをDBへ反映
            Dim DATA As JD_AYUMI_SEIKATSU
            ' Every row is visited, but only rows with UpdFlg = 1 reach the database, so a list
            ' with no edits sends no SQL.
            For Each DATA In LIST
                ' 確定処理
                updateD_AYUMI_SEIKATSU(DATA)
            Next
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 確定処理（１レコード登録・更新）
    ''' </summary>
    Public Sub updateD_AYUMI_SEIKATSU(ByVal prmDAT As JD_AYUMI_SEIKATSU)

        Try
            ' Rows loaded by SelectList and not changed through SetData are skipped here.
            If prmDAT.UpdFlg = 1 Then

                ' Whether to insert is decided by querying the table, not by where the row came
                ' from in the list, so a row appended by SetData whose key already exists becomes
                ' an UPDATE.
                If ExistData(prmDAT) = False Then
                    ' データがない場合 Insert処理
                    InsertData(prmDAT)
                Else
                    ' データがある場合 Update処理
                    UpdateData(prmDAT)
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データ存在チェック
    ''' </summary>
    ''' <returns>TRUE:レコードあり  FALSE:レコードなし</returns>
    Private Function ExistData(ByVal prmDAT As JD_AYUMI_SEIKATSU) As Boolean
        ' The row is looked up by JidoId, G_Nendo, Gaki and RenNo, the same four columns that
        ' UpdateData uses in its WHERE clause.
        Dim ret As Boolean = False
        Dim strSQL As StringBuilder

        Try

            strSQL = New StringBuilder()

            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      JidoId ")
            strSQL.AppendLine(" FROM ")
            strSQL.AppendLine("     D_AYUMI_SEIKATSU ")
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     JidoId = " & gfncNullCnvStr(prmDAT.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & gfncNullCnvInt(G_Nendo.ToString()))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Gaki = " & gfncNullCnvInt(prmDAT.Gaki.ToString()))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     RenNo = " & gfncNullCnvInt(prmDAT.RenNo.ToString()))

            Using dt As DataTable = _DB.Fill(strSQL.ToString)

                ' Finding any row, even more than one, counts as existing.
                If dt.Rows.Count > 0 Then ret = True

            End Using

            Return ret

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 新規の場合は当該データをInsert
    ''' </summary>
    ''' <param name="prmDAT">追加するデータ</param>
    Private Sub InsertData(ByVal prmDAT As JD_AYUMI_SEIKATSU)

        Dim strSQL As StringBuilder
        Try
            strSQL = New StringBuilder()

            ' Nendo is written from the global G_Nendo, not from the object, so a row is stored
            ' under the year the list was loaded for only while G_Nendo is unchanged.
            strSQL.AppendLine(" INSERT INTO D_AYUMI_SEIKATSU ( ")
            strSQL.AppendLine("      JidoId")
            strSQL.AppendLine("     ,Nendo")
            strSQL.AppendLine("     ,Gaki")
            strSQL.AppendLine("     ,RenNo")
            strSQL.AppendLine("     ,Hyoka")
            strSQL.AppendLine(" ) VALUES ( ")
            strSQL.AppendLine("      " & gfncNullCnvStr(prmDAT.JidoId))
            strSQL.AppendLine("     ," & gfncNullCnvInt(G_Nendo.ToString()))
            strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Gaki.ToString()))
            strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.RenNo.ToString()))
            strSQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Hyoka))
            strSQL.AppendLine(" ) ")

            _DB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データが有る場合は当該データをUPDATE
    ''' </summary>
    ''' <param name="prmDAT">更新するデータ</param>
    Private Sub UpdateData(ByVal prmDAT As JD_AYUMI_SEIKATSU)

        Dim strSQL As StringBuilder
        Try
            strSQL = New StringBuilder()

            ' Only Hyoka is changed; the key columns stay as they are, so changing Gaki or RenNo
            ' on an object cannot move an existing row.
            strSQL.AppendLine(" UPDATE D_AYUMI_SEIKATSU SET ")
            strSQL.AppendLine("      Hyoka = " & gfncNullCnvStr(prmDAT.Hyoka))
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     JidoId = " & gfncNullCnvStr(prmDAT.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & gfncNullCnvInt(G_Nendo.ToString()))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Gaki = " & gfncNullCnvInt(prmDAT.Gaki.ToString()))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     RenNo = " & gfncNullCnvInt(prmDAT.RenNo.ToString()))

            _DB.Execute(strSQL.ToString, False)
        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

End Class

''' <summary>
''' 発達支援学級児童の歩み（特別活動）List
''' </summary>
Public Class LIST_JD_AYUMI_TOKUGAKU

#Region "定義"

    ''' <summary>発達支援学級児童の歩み（特別活動）</summary>
    Public Property LIST As List(Of JD_AYUMI_TOKUGAKU) = Nothing
    ''' <summary>DBハンドル</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>検索条件</summary>
    Private _FindStructure As FindStructure = Nothing
    ''' <summary>検索条件クラス</summary>
    Private Structure FindStructure
        ''' <summary>支援学級ID</summary>
        Public JidoId As String
        ''' <summary>
        ''' A value of -1 means "any Gaki" in Find.
        ''' </summary>
        Public Gaki As Integer
        ''' <summary>
        ''' A value of -1 means "any SubjectCd"; FindList always sets -1 here.
        ''' </summary>
        Public SubjectCd As Integer
    End Structure

#End Region

#Region "データセット"

    ''' <summary>
    ''' コンストラクター
    ''' </summary>
    Sub New(ByVal prmDB As clsDB, ByVal prmClassId As String)
        ' There is no parameterless constructor in this class, so every instance has a database
        ' handle and a loaded list.
        MyBase.New()

        Try
            ' DBの使いまわし
            _DB = prmDB

            ' DB-READ
            SelectList(prmClassId)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <param name="prmClassId">クラスＩＤ (省略可)</param>
    Private Sub SelectList(ByVal prmClassId As String)

        Try
            ' データ格納するListクラスのインスタンス作成
            LIST = New List(Of JD_AYUMI_TOKUGAKU)

            ' The DataTable is disposed once its rows have been copied into objects.
            Using dt As DataTable = SelectData(prmClassId)

                ' 一覧取得
                Dim r As DataRow
                For Each r In dt.Rows

                    ' データを取得してListへ格納
                    Dim DATA As New JD_AYUMI_TOKUGAKU
                    ' ToString on a DBNull column gives an empty string, so JidoId, Komoku and
                    ' Hyoka are never Nothing after loading.
                    DATA.JidoId = r.Item("JidoId").ToString()
                    DATA.Gaki = gfncNullDefInt(r.Item("Gaki").ToString)
                    DATA.SubjectCd = gfncNullDefInt(r.Item("SubjectCd").ToString)
                    DATA.Komoku = r.Item("Komoku").ToString()
                    DATA.Hyoka = r.Item("Hyoka").ToString()

                    ' Both loaded values are kept so SetData can tell whether either text was
                    ' edited.
                    DATA.KomokuRead = DATA.Komoku
                    DATA.HyokaRead = DATA.Hyoka

                    LIST.Add(DATA)

                Next

            End Using
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データ取得
    ''' </summary>
    ''' <returns>データテーブル</returns>
    Private Function SelectData(ByVal prmClassId As String) As DataTable

        Dim dt As DataTable = Nothing
        Dim strSQL As StringBuilder

        Try

            strSQL = New StringBuilder()
            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      B.JidoId")
            strSQL.AppendLine("     ,B.Gaki")
            strSQL.AppendLine("     ,B.SubjectCd")
            strSQL.AppendLine("     ,B.Komoku")
            strSQL.AppendLine("     ,B.Hyoka")
            strSQL.AppendLine(" FROM ")
            strSQL.AppendLine("     D_JIDO_CLASS A ")
            strSQL.AppendLine(" INNER JOIN ")
            strSQL.AppendLine("     D_AYUMI_TOKUGAKU B ")
            strSQL.AppendLine(" ON ")
            strSQL.AppendLine("     A.JidoId = B.JidoId ")

            ' M_CLASS is joined only when no class id is given, because ClassKbn, Nen and Kumi are
            ' needed only for that branch.
            If String.IsNullOrEmpty(prmClassId) Then
                strSQL.AppendLine(" INNER JOIN ")
                strSQL.AppendLine("     M_CLASS C ")
                strSQL.AppendLine(" ON ")
                strSQL.AppendLine("     A.ClassId = C.ClassId ")
            End If

            strSQL.AppendLine(" WHERE ")
            ' The always-true "0 = 0" lets every following condition start with AND.
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     B.Nendo = " & gfncNullCnvInt(G_Nendo.ToString()))

            ' With a class id, rows come only from that class. Without one, they come from every
            ' class with the 学級 ClassKbn in grade G_Nen.
            If Not String.IsNullOrEmpty(prmClassId) Then
                strSQL.AppendLine(" AND ")
                strSQL.AppendLine("     A.ClassId = " & gfncNullCnvStr(prmClassId))
            Else
                strSQL.AppendLine(" AND ")
                strSQL.AppendLine("     C.ClassKbn = " & gfncNullCnvInt(InputCharTypeExtend.ToID(clsCst.クラス区分.学級)))
                strSQL.AppendLine(" AND ")
                strSQL.AppendLine("     C.Nen = " & gfncNullCnvInt(G_Nen.ToString()))
            End If

            strSQL.AppendLine(" ORDER BY ")
            ' SubjectCd is the last sort key, so one child's subjects for a Gaki stay together in
            ' list order.
            If Not String.IsNullOrEmpty(prmClassId) Then
                strSQL.AppendLine("      B.Gaki ")
                strSQL.AppendLine("     ,A.MeiboNo ")
                strSQL.AppendLine("     ,B.SubjectCd ")
            Else
                strSQL.AppendLine("      C.Kumi ")
                strSQL.AppendLine("     ,C.ClassId ")
                strSQL.AppendLine("     ,B.Gaki ")
                strSQL.AppendLine("     ,A.MeiboNo ")
                strSQL.AppendLine("     ,B.SubjectCd ")
            End If

            ' The Using block in SelectList disposes this table.
            dt = _DB.Fill(strSQL.ToString())

            Return dt

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "データ読込"

    ''' <summary>
    ''' 検索一致する全てのデータを返す
    ''' </summary>
    ''' <param name="prmJidoId">支援学級ID</param>
    ''' <returns>対象データ</returns>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_AYUMI_TOKUGAKU)
        Try
            ' 全データを返す
            Return FindList(prmJidoId, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索一致する全てのデータを返す
    ''' </summary>
    ''' <param name="prmJidoId">支援学級ID</param>
    ''' <returns>対象データ</returns>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmGaki As Integer) As List(Of JD_AYUMI_TOKUGAKU)
        Try
            ' キーをセット
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            ' SubjectCd is always a wildcard here. For example, FindList("J1", 3) returns all "J1"
            ' rows with Gaki 3.
            _FindStructure.SubjectCd = -1

            ' データIDが一致するデータの一覧を返す
            Dim ret As List(Of JD_AYUMI_TOKUGAKU) = LIST.FindAll(AddressOf Find)

            Return ret
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 最初に検索一致するデータを返す
    ''' </summary>
    ''' <param name="prmJidoId">支援学級ID</param>
    Public Function FindData( _
                            ByVal prmJidoId As String, _
                            ByVal prmGaki As Integer, _
                            ByVal prmSubjectCd As Integer _
    ) As JD_AYUMI_TOKUGAKU

        ' An empty JidoId or a key part of -1 still acts as a wildcard, so the first row in list
        ' order that fits the remaining parts is returned.
        Try
            '  キーをセット
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd

            Dim RET As List(Of JD_AYUMI_TOKUGAKU)
            RET = LIST.FindAll(AddressOf Find)

            ' When nothing matches, a new empty object that is not in LIST is returned instead of
            ' Nothing.
            If RET.Count = 0 Then
                Return New JD_AYUMI_TOKUGAKU
            Else
                Return RET(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 一致条件判定
    ''' </summary>
    ''' <param name="x">対象データ</param>
    ''' <returns>TRUE...一致  FALSE...不一致</returns>
    Private Function Find(ByVal x As JD_AYUMI_TOKUGAKU) As Boolean
        Try
            ' Each of the three parts passes when it equals the key or the key is a wildcard. For
            ' example, ("J1", -1, 5) matches every "J1" row with SubjectCd 5.
            If ((x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) _
             And (x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1) _
             And (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1) _
            ) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' マスターデータ内容を該当変数に詰める
    ''' </summary>
    ''' <param name="prmDAT">該当クラス</param>
    Public Sub SetData(ByVal prmDAT As JD_AYUMI_TOKUGAKU)

        ' キーをセット
        _FindStructure.JidoId = prmDAT.JidoId
        ' The key is taken from the incoming object, so its JidoId, Gaki and SubjectCd choose
        ' which list element is updated.
        _FindStructure.Gaki = prmDAT.Gaki
        _FindStructure.SubjectCd = prmDAT.SubjectCd

        ' データが存在するか検索する
        Dim RET As List(Of JD_AYUMI_TOKUGAKU) = LIST.FindAll(AddressOf Find)
        ' With no matching element, the incoming object is flagged and appended, and ExistData
        ' later picks INSERT or UPDATE for it.
        If RET.Count = 0 Then
            prmDAT.UpdFlg = 1
            ' データがない場合、新規追加
            LIST.Add(prmDAT)
            Exit Sub
        End If

        ' データを更新
        If RET(0).HyokaRead <> prmDAT.Hyoka OrElse RET(0).KomokuRead <> prmDAT.Komoku Then
            ' Unlike the SEIKATSU list, the existing element is updated in place. Its KomokuRead
            ' and HyokaRead keep the loaded values, so later SetData calls still compare against
            ' what the database held. When neither text differs, the incoming object's values are
            ' not stored.
            RET(0).UpdFlg = 1
            RET(0).Komoku = prmDAT.Komoku
            RET(0).Hyoka = prmDAT.Hyoka
        End If
    End Sub

#End Region

#Region "データ更新"

    ''' <summary>
    ''' 確定処理
    ''' </summary>
    Public Sub updateD_AYUMI_TOKUGAKU()

        Try
            ' ListのデータをDBへ反映
            Dim DATA As JD_AYUMI_TOKUGAKU
            ' Each row is visited, but only those with UpdFlg = 1 reach the database.
            For Each DATA In LIST
                ' 確定処理
                updateD_AYUMI_TOKUGAKU(DATA)
            Next
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 確定処理（１レコード登録・更新）
    ''' </summary>
    Public Sub updateD_AYUMI_TOKUGAKU(ByVal prmDAT As JD_AYUMI_TOKUGAKU)

        Try
            ' Rows that were never changed through SetData are skipped, so they cost no query.
            If prmDAT.UpdFlg = 1 Then

                ' Insert versus update is decided by the table's current contents for this key,
                ' not by the list.
                If ExistData(prmDAT) = False Then
                    ' データがない場合 Insert処理
                    InsertData(prmDAT)
                Else
                    ' データがある場合 Update処理
                    UpdateData(prmDAT)
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データ存在チェック
    ''' </summary>
    ''' <returns>TRUE:レコードあり  FALSE:レコードなし</returns>
    Private Function ExistData(ByVal prmDAT As JD_AYUMI_TOKUGAKU) As Boolean
        ' The key columns JidoId, G_Nendo, Gaki and SubjectCd match the WHERE clause in
        ' UpdateData, so a row found here is the one that UpdateData updates.
        Dim ret As Boolean = False
        Dim strSQL As StringBuilder

        Try

            strSQL = New StringBuilder()

            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      JidoId ")
            strSQL.AppendLine(" FROM ")
            strSQL.AppendLine("     D_AYUMI_TOKUGAKU ")
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     JidoId = " & gfncNullCnvStr(prmDAT.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & gfncNullCnvInt(G_Nendo.ToString()))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Gaki = " & gfncNullCnvInt(prmDAT.Gaki.ToString()))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     SubjectCd = " & gfncNullCnvInt(prmDAT.SubjectCd.ToString()))

            Using dt As DataTable = _DB.Fill(strSQL.ToString)

                ' One or more rows counts as existing.
                If dt.Rows.Count > 0 Then ret = True

            End Using

            Return ret

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 新規の場合は当該データをInsert
    ''' </summary>
    ''' <param name="prmDAT">追加するデータ</param>
    Private Sub InsertData(ByVal prmDAT As JD_AYUMI_TOKUGAKU)

        Dim strSQL As StringBuilder
        Try
            strSQL = New StringBuilder()

            ' Nendo comes from the global G_Nendo, the same value SelectData filtered on when the
            ' list was loaded.
            strSQL.AppendLine(" INSERT INTO D_AYUMI_TOKUGAKU ( ")
            strSQL.AppendLine("      JidoId")
            strSQL.AppendLine("     ,Nendo")
            strSQL.AppendLine("     ,Gaki")
            strSQL.AppendLine("     ,SubjectCd")
            strSQL.AppendLine("     ,Komoku")
            strSQL.AppendLine("     ,Hyoka")
            strSQL.AppendLine(" ) VALUES ( ")
            strSQL.AppendLine("      " & gfncNullCnvStr(prmDAT.JidoId))
            strSQL.AppendLine("     ," & gfncNullCnvInt(G_Nendo.ToString()))
            strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Gaki.ToString()))
            strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.SubjectCd.ToString()))
            strSQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Komoku))
            strSQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Hyoka))
            strSQL.AppendLine(" ) ")

            _DB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データが有る場合は当該データをUPDATE
    ''' </summary>
    ''' <param name="prmDAT">更新するデータ</param>
    Private Sub UpdateData(ByVal prmDAT As JD_AYUMI_TOKUGAKU)

        Dim strSQL As StringBuilder
        Try
            strSQL = New StringBuilder()

            ' Both Komoku and Hyoka are written, whichever one changed; the key columns are never
            ' updated.
            strSQL.AppendLine(" UPDATE D_AYUMI_TOKUGAKU SET ")
            strSQL.AppendLine("      Komoku = " & gfncNullCnvStr(prmDAT.Komoku))
            strSQL.AppendLine("     ,Hyoka = " & gfncNullCnvStr(prmDAT.Hyoka))
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     JidoId = " & gfncNullCnvStr(prmDAT.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & gfncNullCnvInt(G_Nendo.ToString()))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Gaki = " & gfncNullCnvInt(prmDAT.Gaki.ToString()))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     SubjectCd = " & gfncNullCnvInt(prmDAT.SubjectCd.ToString()))

            _DB.Execute(strSQL.ToString, False)
        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

End Class
