Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

Namespace DB

    ''' <summary>
    ''' データベース（SQLite のファイル）への接続
    ''' 引数なしの Connect は、その時点の GL.Path.P_CURRENTDB を開く。
    ''' 同じファイルへの Connect を重ねた場合は同じ接続を使い、同じ数の DisConnect で閉じる。
    ''' </summary>
    Public Class clsDB

        ''' <summary>CheckDB の結果</summary>
        Public Enum チェック結果
            正常
            二次用
            不正
            旧り
            バージョン不一致
            登録年度異常
            前年度データ
            年度すり替え
            左が新しい
            右が新しい
            異なる年度のデータベース
            古いバージョン
            CosminexusDB
            その他de無い
            業者Ver
            違うバージョンのファイル形式
            ファイル形式で無い
            読込不要
            旧バージョン
            年度不備
            年度不一致
            存在しない
        End Enum

        ''' <summary>テーブルを一つ処理するごとに発生（進捗表示用）</summary>
        Public Event StepEnd()

        ''' <summary>読込時に年度を無視する（他の年度の書き出しファイルを読むとき）</summary>
        Public Property 読込時に年度を無視 As Boolean = False

        ''' <summary>
        ''' The one open connection, or Nothing when disconnected; every command built by
        ''' CreateCommand runs on it, and Run compares its file with the local copy path.
        ''' </summary>
        Private _Con As SqliteConnection = Nothing
        ''' <summary>
        ''' The outermost transaction, shared by nested BeginTransaction calls; CreateCommand
        ''' attaches it to every command, so each statement joins it while it exists.
        ''' </summary>
        Private _Tran As SqliteTransaction = Nothing
        ''' <summary>
        ''' Path of the open file with separators already normalised by ToLocalPath; Connect and Run
        ''' compare it without regard to case to decide reuse and mirroring.
        ''' </summary>
        Private _Path As String = String.Empty
        ''' <summary>
        ''' Count of outstanding Connect calls on the same file; the file closes only when
        ''' DisConnect brings this to zero or below, e.g. Connect, Connect, DisConnect leaves it at
        ''' 1 and the file still open.
        ''' </summary>
        Private _ConnectCount As Integer = 0
        ''' <summary>
        ''' Nesting depth of BeginTransaction; only the Commit that brings it back to zero really
        ''' commits.
        ''' </summary>
        Private _TranCount As Integer = 0

#Region "接続"
        ''' <summary>現在のデータベース（GL.Path.P_CURRENTDB）に接続</summary>
        Public Sub Connect()
            ' The global path is read at each call, so if it changed since the last Connect, the
            ' call closes the open file and opens the new one.
            Connect(ComShare.GL.Path.P_CURRENTDB, False)
        End Sub

        ''' <summary>指定のデータベースに接続</summary>
        ''' <param name="prmPath">データベースファイル</param>
        ''' <param name="prmFlag">呼び出し元は全て False（SQLite では共有で開く）</param>
        Public Sub Connect(ByVal prmPath As String, Optional ByVal prmFlag As Boolean = False)
            ' Normalised first, so the comparison with _Path, File.Exists and the connection
            ' string all see the same form of the path.
            Dim filePath As String = ToLocalPath(prmPath)
            If _Con IsNot Nothing Then
                ' Same file: count one more user and share the existing connection; prmFlag has no
                ' effect anywhere in this method.
                If String.Equals(_Path, filePath, StringComparison.OrdinalIgnoreCase) Then
                    _ConnectCount += 1
                    Return
                End If
                ' Different file: the current connection is closed outright whatever its count,
                ' rolling back any open transaction, so every earlier Connect on that file loses
                ' it.
                Close()
            End If
            ' SQLite は無いファイルを空で作ってしまうので、先に確かめる
            If Not File.Exists(filePath) Then
                ' Raised before any field is set, so on a missing file the object is left
                ' disconnected.
                Throw New FileNotFoundException("データベースがありません。", filePath)
            End If
            Dim con As New SqliteConnection("Data Source=" & filePath & ";Version=3;")
            con.Open()
            _Con = con
            _Path = filePath
            ' State is recorded only after Open succeeds, so a failed open leaves the object
            ' disconnected with a count of zero.
            _ConnectCount = 1
        End Sub

        ''' <summary>切断（接続していないときは何もしない）</summary>
        Public Sub DisConnect(Optional ByVal prmFlag As Boolean = True)
            ' Extra DisConnect calls on a closed object do nothing; prmFlag is not used.
            If _Con Is Nothing Then Return
            _ConnectCount -= 1
            If _ConnectCount <= 0 Then Close()
        End Sub

        ''' <summary>
        ''' Full teardown regardless of the count; uncommitted work is rolled back, never committed.
        ''' </summary>
        Private Sub Close()
            If _Tran IsNot Nothing Then
                _Tran.Rollback()
                _Tran.Dispose()
                _Tran = Nothing
            End If
            ' Resetting the depth lets the next BeginTransaction on a new connection start from
            ' one.
            _TranCount = 0
            _Con.Close()
            _Con.Dispose()
            _Con = Nothing
            _Path = String.Empty
            _ConnectCount = 0
        End Sub

        ''' <summary>接続中か</summary>
        Public Function IsConnected() As Boolean
            Return _Con IsNot Nothing
        End Function

        ''' <summary>現在のデータベースに接続できるか</summary>
        Public Function CheckConnect() As Boolean
            ' Returns True at once without checking which file is open or changing the count.
            If IsConnected() Then Return True
            Try
                ' Opens and immediately releases to test the current database; a missing file or a
                ' failed open both end in the Catch and give False.
                Connect()
                DisConnect(True)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>SQL Server CE のファイルか（SQLite なので常に False）</summary>
        Public Function IsCE() As Boolean
            Return False
        End Function
#End Region

#Region "トランザクション"
        ''' <summary>
        ''' Needs a prior Connect. Nested calls only raise the depth: Begin, Begin, Commit, Commit
        ''' commits once, at the second Commit.
        ''' </summary>
        Public Sub BeginTransaction()
            If _Tran Is Nothing Then
                _Tran = _Con.BeginTransaction()
                _TranCount = 1
            Else
                _TranCount += 1
            End If
        End Sub

        Public Sub Commit()
            If _Tran Is Nothing Then Return
            _TranCount -= 1
            ' Inner Commit calls only lower the depth; their work stays uncommitted until the
            ' outermost Commit.
            If _TranCount > 0 Then Return
            _Tran.Commit()
            _Tran.Dispose()
            _Tran = Nothing
        End Sub

        ''' <summary>ロールバック（トランザクションが無いときは何もしない）</summary>
        Public Sub RollBack()
            ' A RollBack at any depth discards the whole outer transaction and resets the depth,
            ' so the outer levels' later Commit calls return at their first check and do nothing.
            If _Tran Is Nothing Then Return
            _Tran.Rollback()
            _Tran.Dispose()
            _Tran = Nothing
            _TranCount = 0
        End Sub
#End Region

#Region "SQL実行"
        ''' <summary>SELECT の結果を返す</summary>
        Public Function Fill(ByVal prmSQL As String) As DataTable
            ' Runs with an empty parameter array, so no parameters are bound.
            Return FillParams(prmSQL)
        End Function

        ''' <summary>SELECT の結果を返す（? に値を順に当てる）</summary>
        Public Function FillParams(ByVal prmSQL As String, ByVal ParamArray prmValues As Object()) As DataTable
            Dim dt As New DataTable
            Using cmd As SqliteCommand = CreateCommand(prmSQL, prmValues)
                Using reader As SqliteDataReader = cmd.ExecuteReader()
                    ' 式の列（型宣言の無い列）は行ごとに値の型が変わりうるので Object の列にする
                    ' tinyint の列（M_EXPORT.Nen など）は SQLite では -1 なども持つので、整数の列にして読む
                    Dim tinyints As New List(Of Integer)
                    For i As Integer = 0 To reader.FieldCount - 1
                        Dim name As String = reader.GetName(i)
                        Dim no As Integer = 0
                        ' Duplicate column names, e.g. from a join, get numeric suffixes: a second
                        ' Id finds Id taken, tries Id1 and uses it; a third Id ends up as Id2.
                        While dt.Columns.Contains(If(no = 0, name, name & no.ToString()))
                            no += 1
                        End While
                        ' An empty declared type marks an expression column, typed Object so rows
                        ' of mixed value types still load.
                        Dim colType As Type = If(String.IsNullOrEmpty(reader.GetDataTypeName(i)), GetType(Object), reader.GetFieldType(i))
                        ' Byte columns are remembered by position and widened to Integer so values
                        ' outside the Byte range fit.
                        If colType Is GetType(Byte) Then
                            tinyints.Add(i)
                            colType = GetType(Integer)
                        End If
                        dt.Columns.Add(If(no = 0, name, name & no.ToString()), colType)
                    Next
                    ' One buffer is reused for every row; each Rows.Add builds a new row from its
                    ' current contents.
                    Dim values(reader.FieldCount - 1) As Object
                    While reader.Read()
                        For i As Integer = 0 To values.Length - 1
                            If tinyints.Contains(i) AndAlso Not reader.IsDBNull(i) Then
                                ' Read as 64-bit and narrowed, so a stored -1 arrives as Integer
                                ' -1.
                                values(i) = CInt(reader.GetInt64(i))
                            Else
                                values(i) = reader.GetValue(i)
                            End If
                        Next
                        dt.Rows.Add(values)
                    End While
                End Using
            End Using
            ' Marks the loaded rows Unchanged, so the returned table carries no pending additions.
            dt.AcceptChanges()
            Return dt
        End Function

        ''' <summary>更新系SQLの実行</summary>
        ''' <param name="blnServer">True: ローカルコピーで作業中は元のデータベースにも同じ更新をかける</param>
        Public Sub Execute(ByVal prmSQL As String, Optional ByVal blnServer As Boolean = False)
            Run(prmSQL, blnServer, Nothing)
        End Sub

        ''' <summary>更新系SQLの実行（? に値を順に当てる）</summary>
        Public Sub ExecuteParams(ByVal prmSQL As String, ByVal ParamArray prmValues As Object())
            ' Parameterised statements always run on this connection only and are never mirrored.
            Run(prmSQL, False, prmValues)
        End Sub

        ''' <summary>学校全体のデータの更新（ローカルコピーのときは元のデータベースにも）</summary>
        Public Sub ExecuteServer(ByVal prmSQL As String)
            Run(prmSQL, True, Nothing)
        End Sub

        ''' <summary>先頭行先頭列の値を数値で返す（NULL は 0）</summary>
        Public Function SelectCount(ByVal prmSQL As String) As Integer
            ' Gives 0 for no rows or a NULL first cell; otherwise CInt of that cell, e.g. a
            ' COUNT(*) of 5 returns 5.
            Using dt As DataTable = Fill(prmSQL)
                If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return 0
                Return CInt(dt.Rows(0)(0))
            End Using
        End Function

        ''' <summary>データベースエンジンのバージョン</summary>
        Public Function GetVersion() As Object
            Using dt As DataTable = Fill("SELECT sqlite_version()")
                Return dt.Rows(0)(0).ToString()
            End Using
        End Function

        Private Sub Run(ByVal prmSQL As String, ByVal blnServer As Boolean, ByVal prmValues As Object())
            ' Runs on this connection first, inside the current transaction if one is open.
            Using cmd As SqliteCommand = CreateCommand(prmSQL, prmValues)
                cmd.ExecuteNonQuery()
            End Using
            ' ローカルコピー（P_LOCALDB）で作業中なら元のデータベースにも
            If blnServer AndAlso ComShare.GL.clsGlobal.G_LocalCopyMode _
                AndAlso String.Equals(_Path, ToLocalPath(ComShare.GL.Path.P_LOCALDB), StringComparison.OrdinalIgnoreCase) Then
                ' Mirroring needs all three: the caller's flag, the global local-copy mode, and
                ' this object open on the local copy; open on any other file, nothing is mirrored.
                Dim server As New clsDB
                server.Connect(ComShare.GL.Path.P_ORIGINALDB, False)
                Try
                    ' A separate connection outside this object's transaction; passing False keeps
                    ' the call from mirroring again.
                    server.Run(prmSQL, False, prmValues)
                Finally
                    ' Released even when the mirrored statement fails; the exception then reaches
                    ' the caller after the local statement has already run.
                    server.DisConnect(True)
                End Try
            End If
        End Sub

        Private Function CreateCommand(ByVal prmSQL As String, ByVal prmValues As Object()) As SqliteCommand
            ' Every Fill, Execute and query method passes through here, so all of them throw when
            ' disconnected.
            If _Con Is Nothing Then
                Throw New InvalidOperationException("データベースに接続していません。")
            End If
            Dim cmd As SqliteCommand = _Con.CreateCommand()
            cmd.CommandText = prmSQL
            ' Nothing when no transaction is open, in which case each statement stands alone.
            cmd.Transaction = _Tran
            ' Values bind to the ? marks in order, so their count and order must match the SQL
            ' text.
            If prmValues IsNot Nothing Then
                For Each value As Object In prmValues
                    Dim prm As SqliteParameter = cmd.CreateParameter()
                    ' Nothing becomes NULL, Boolean becomes 1 or 0, and a Date becomes eight-digit
                    ' yyyyMMdd text with any time part dropped.
                    If value Is Nothing Then
                        prm.Value = DBNull.Value
                    ElseIf TypeOf value Is Boolean Then
                        prm.Value = If(CBool(value), 1, 0)
                    ElseIf TypeOf value Is Date Then
                        prm.Value = CDate(value).ToString("yyyyMMdd")
                    Else
                        prm.Value = value
                    End If
                    cmd.Parameters.Add(prm)
                Next
            End If
            Return cmd
        End Function
#End Region

#Region "テーブル情報"
        ''' <summary>テーブルがあるか</summary>
        Public Function IsExist(ByVal prmTable As String) As Boolean
            ' The name is bound as a parameter and matched without case, so a table named m_class
            ' matches M_CLASS.
            Using dt As DataTable = FillParams("SELECT name FROM sqlite_master WHERE type = 'table' AND name = ? COLLATE NOCASE", prmTable)
                Return dt.Rows.Count > 0
            End Using
        End Function

        ''' <summary>テーブルに列があるか</summary>
        Public Function IsExistColumn(ByVal prmTable As String, ByVal prmColumn As String) As Boolean
            Using dt As DataTable = FillParams("SELECT name FROM pragma_table_info(?) WHERE name = ? COLLATE NOCASE", prmTable, prmColumn)
                Return dt.Rows.Count > 0
            End Using
        End Function

        ''' <summary>主キーの列名</summary>
        Public Function GetPrimaryKey(ByVal prmTable As String) As List(Of String)
            Dim keys As New List(Of String)
            ' Ordering by pk gives composite key columns in key order; a table without a declared
            ' key returns an empty list.
            Using dt As DataTable = FillParams("SELECT name FROM pragma_table_info(?) WHERE pk > 0 ORDER BY pk", prmTable)
                For Each dr As DataRow In dt.Rows
                    keys.Add(dr("name").ToString())
                Next
            End Using
            Return keys
        End Function
#End Region

#Region "ファイル"
        ''' <summary>データベースファイルのチェック</summary>
        ''' <remarks>SQLite のファイルには版・年度の印が無いので、有無と形式だけを見る。</remarks>
        Public Function CheckDB(ByVal prmPath As String, Optional ByVal prmFlag As Boolean = True) As チェック結果
            Dim filePath As String = ToLocalPath(prmPath)
            ' ToLocalPath turns Nothing into an empty string, so the first test catches both
            ' Nothing and empty input.
            If String.IsNullOrEmpty(prmPath) OrElse Not File.Exists(filePath) Then
                Return チェック結果.存在しない
            End If
            ' 作ったばかりの空のファイルも SQLite のデータベース
            Dim header(15) As Byte
            Using fs As New FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                If fs.Length = 0 Then Return チェック結果.正常
                ' Fewer than 16 bytes, or a first 16 bytes that differ from the standard SQLite
                ' header text ending in a NUL byte, means some other kind of file.
                If fs.Read(header, 0, header.Length) < header.Length _
                    OrElse Text.Encoding.ASCII.GetString(header) <> "SQLite format 3" & ChrW(0) Then
                    Return チェック結果.ファイル形式で無い
                End If
            End Using
            ' prmFlag is unused; only 存在しない, ファイル形式で無い and 正常 are ever returned here.
            Return チェック結果.正常
        End Function

        ''' <summary>空のデータベースファイルを作る（あれば作り直す）</summary>
        Public Shared Function CreateDataBase(ByVal prmPath As String) As Boolean
            Try
                ' Any exception is reported as False instead of being raised.
                SqliteConnection.CreateFile(ToLocalPath(prmPath))
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>データベースファイルの最適化</summary>
        Public Shared Function Compact(ByVal prmPath As String) As Boolean
            ' A separate instance, so the caller's own connection and transaction are untouched;
            ' DisConnect in Finally does nothing if Connect failed.
            Dim db As New clsDB
            Try
                db.Connect(prmPath, False)
                db.Execute("VACUUM", False)
                Return True
            Catch ex As Exception
                Return False
            Finally
                db.DisConnect(True)
            End Try
        End Function

        ''' <summary>ファイルコピー中のロック（SQL Server CE 用。SQLite では不要）</summary>
        Public Sub Lock(ByVal prmPath As String)
        End Sub

        ''' <summary>Lock の解除（SQLite では不要）</summary>
        Public Sub Unlock()
        End Sub
#End Region

#Region "テーブルのコピー"
        ''' <summary>テーブルの定義をコピー（コピー先に作る）</summary>
        Public Shared Sub CreateTable(ByVal prmSrc As clsDB, ByVal prmDst As clsDB, ByVal prmTable As String)
            ' Only the table's CREATE statement is copied, run as stored in the source.
            Using dt As DataTable = prmSrc.FillParams("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = ? COLLATE NOCASE", prmTable)
                prmDst.Execute(dt.Rows(0)("sql").ToString(), False)
            End Using
        End Sub

        ''' <summary>全テーブルをコピー（定義と、blnData が True なら行も）</summary>
        Public Shared Sub CopyTable(ByVal prmSrc As clsDB, ByVal prmDst As clsDB, ByVal blnData As Boolean)
            ' Tables whose names begin with sqlite are skipped; existing destination tables are
            ' kept, and rows are added to them.
            Using dt As DataTable = prmSrc.Fill("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%' ORDER BY name")
                For Each dr As DataRow In dt.Rows
                    Dim table As String = dr("name").ToString()
                    If Not prmDst.IsExist(table) Then CreateTable(prmSrc, prmDst, table)
                    ' This shared overload copies without a filter and raises no StepEnd.
                    If blnData Then prmSrc.CopyRows(prmDst, table, String.Empty)
                Next
            End Using
        End Sub

        ''' <summary>条件に合う行をコピー先のテーブルへ（無ければテーブルも作る）</summary>
        ''' <param name="prmUseMap">呼び出し元の区別（SQLite のファイル同士では行をそのまま写す）</param>
        Public Sub CopyTable(ByVal prmDst As clsDB, ByVal prmTable As String, ByVal prmWhere As String, Optional ByVal prmUseMap As Boolean = False)
            ' Me is the source; the destination table is created from the source definition only
            ' when missing.
            If Not prmDst.IsExist(prmTable) Then CreateTable(Me, prmDst, prmTable)
            CopyRows(prmDst, prmTable, prmWhere)
            ' Raised on the destination object, so a progress listener must subscribe to the
            ' destination's StepEnd.
            prmDst.OnStepEnd()
        End Sub

        Private Sub CopyRows(ByVal prmDst As clsDB, ByVal prmTable As String, ByVal prmWhere As String)
            ' prmWhere is added as raw SQL text, evaluated against the source table.
            Dim sql As String = "SELECT * FROM [" & prmTable & "]"
            If Not String.IsNullOrEmpty(prmWhere) Then sql &= " WHERE " & prmWhere
            Using dt As DataTable = Fill(sql)
                ' No rows means no INSERT text is built and nothing is written.
                If dt.Rows.Count = 0 Then Return
                Dim cols As New List(Of String)
                Dim marks As New List(Of String)
                For Each col As DataColumn In dt.Columns
                    cols.Add("[" & col.ColumnName & "]")
                    marks.Add("?")
                Next
                Dim insert As String = "INSERT INTO [" & prmTable & "] (" & String.Join(",", cols) & ") VALUES (" & String.Join(",", marks) & ")"
                For Each dr As DataRow In dt.Rows
                    ' One INSERT per row through ExecuteParams, so each row joins the
                    ' destination's open transaction and is never mirrored.
                    prmDst.ExecuteParams(insert, dr.ItemArray)
                Next
            End Using
        End Sub

        Private Sub OnStepEnd()
            RaiseEvent StepEnd()
        End Sub

        ''' <summary>
        ''' 現在の先生のデータを全て削除（ローカルからサーバーへ書き戻す前）
        ''' 書き出し（DataReadWrite.ExportData）と同じ範囲を、児童・学級の絞り込みに使う表を最後にして消す。
        ''' </summary>
        Public Sub DeleteData(ByVal blnServer As Boolean)
            Dim teacherId As String = ComShare.GL.clsGlobal.G_TeacherId
            ' The subquery gets ? in place of {0}, so the teacher ID is bound as a parameter
            ' rather than put into the SQL text.
            Dim jido As String = " WHERE JidoId IN (" & String.Format(C_JIDOID_SQL, "?") & ")"
            For Each table As String In ComShare.CS.clsCst.C_Tables_Jido.Concat(ComShare.CS.clsCst.C_Tables_Tuchi).Concat(ComShare.CS.clsCst.C_Tables_Syuuan_Jido)
                ' blnServer is passed on, so in local-copy mode each DELETE also runs on the
                ' original database.
                Run("DELETE FROM " & table & jido, blnServer, {teacherId})
            Next
            For Each table As String In ComShare.CS.clsCst.C_Tables_Class
                Run("DELETE FROM " & table & " WHERE ClassId IN (" & String.Format(C_CLASSID_SQL, "?") & ")", blnServer, {teacherId})
            Next
            ' M_CLASS is filtered out and appended last because the child and class deletions
            ' above select through it; deleting it earlier would leave those subqueries empty.
            For Each table As String In ComShare.CS.clsCst.C_Tables_Syuuan.Concat(ComShare.CS.clsCst.C_Tables_Sensei.Where(Function(t) t <> "M_CLASS")).Concat({"M_CLASS"})
                ' These two tables keep the teacher ID in SyoshikiMei rather than TeacherId.
                If table = "M_GAKUSYU_YOSU_SAVE" OrElse table = "M_GAKUSYU_YOSU_SUBJECT_SAVE" Then
                    Run("DELETE FROM " & table & " WHERE SyoshikiMei = ?", blnServer, {teacherId})
                Else
                    Run("DELETE FROM " & table & " WHERE TeacherId = ?", blnServer, {teacherId})
                End If
            Next
        End Sub
#End Region

#Region "先生の学級・児童"
        ''' <summary>
        ''' {0} is filled with ? in DeleteData or with a teacher value through
        ''' StringBuilderEx.Format in the ...Ex functions.
        ''' </summary>
        Private Const C_CLASSID_SQL As String = "SELECT ClassId FROM M_CLASS WHERE TeacherId = {0}"
        Private Const C_JIDOID_SQL As String = "SELECT DISTINCT JidoId FROM D_JIDO_CLASS WHERE ClassIdJido IN (SELECT ClassId FROM M_CLASS WHERE TeacherId = {0})"

        ''' <summary>現在の先生の学級IDを返す副問い合わせ</summary>
        Public Shared ReadOnly Property ClassIdSql As String
            Get
                ' The global teacher ID is read at each access, not cached.
                Return ClassIdSqlEx(ComShare.GL.clsGlobal.G_TeacherId)
            End Get
        End Property

        ''' <summary>指定の先生の学級IDを返す副問い合わせ</summary>
        Public Shared Function ClassIdSqlEx(ByVal prmTeacherId As String) As String
            Return StringBuilderEx.Format(C_CLASSID_SQL, prmTeacherId)
        End Function

        ''' <summary>現在の先生の学級の児童IDを返す副問い合わせ</summary>
        Public Shared ReadOnly Property JidoIdSql As String
            Get
                Return JidoIdSqlEx(ComShare.GL.clsGlobal.G_TeacherId)
            End Get
        End Property

        ''' <summary>指定の先生の学級の児童IDを返す副問い合わせ</summary>
        Public Shared Function JidoIdSqlEx(ByVal prmTeacherId As String) As String
            Return StringBuilderEx.Format(C_JIDOID_SQL, prmTeacherId)
        End Function
#End Region

#Region "値の設定"
        ''' <summary>行の列の値を、同じ名前のプロパティに入れる（NULL・空の値は入れない）</summary>
        Public Shared Sub SetDataValue(ByVal prmObj As Object, ByVal prmDT As DataTable, ByVal prmDR As DataRow)
            For Each col As DataColumn In prmDT.Columns
                ' Matches public instance properties by column name without regard to case.
                Dim prop As PropertyInfo = prmObj.GetType().GetProperty(col.ColumnName, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                ' Missing, read-only and indexed properties are left alone.
                If prop Is Nothing OrElse Not prop.CanWrite OrElse prop.GetIndexParameters().Length > 0 Then Continue For
                Dim value As Object = prmDR(col)
                ' NULL keeps the property's current value.
                If IsDBNull(value) Then Continue For
                If prop.PropertyType Is GetType(String) Then
                    ' String properties take any value's text, an empty string included.
                    prop.SetValue(prmObj, value.ToString(), Nothing)
                ElseIf value.ToString() = String.Empty Then
                    Continue For
                ElseIf prop.PropertyType.IsEnum Then
                    ' Converted through Int32, so a stored 2 becomes the enum value 2.
                    prop.SetValue(prmObj, [Enum].ToObject(prop.PropertyType, Convert.ToInt32(value)), Nothing)
                ElseIf prop.PropertyType Is GetType(Boolean) Then
                    ' Any nonzero number gives True and 0 gives False.
                    prop.SetValue(prmObj, Convert.ToInt32(value) <> 0, Nothing)
                Else
                    ' Invariant culture keeps the parsing of text such as 1.5 the same whatever
                    ' the system locale.
                    prop.SetValue(prmObj, Convert.ChangeType(value, prop.PropertyType, Globalization.CultureInfo.InvariantCulture), Nothing)
                End If
            Next
        End Sub
#End Region

        ''' <summary>パスの区切りをこの環境のものに</summary>
        Private Shared Function ToLocalPath(ByVal prmPath As String) As String
            If String.IsNullOrEmpty(prmPath) Then Return String.Empty
            ' Only backslashes are replaced; where the separator is itself a backslash, the path
            ' is returned unchanged.
            Return prmPath.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

    End Class

End Namespace
