' Loads the D_SYUSSEKI_D rows of one class, joined through D_JIDO_CLASS, into the in-memory LIST.
' When no class ID is given it loads every class whose ClassKbn is the 学年クラス ID and whose Nen
' equals G_Nen. It also writes changed rows back. The constructor fills LIST at once. Callers then
' read rows with FindList or FindData, add or replace rows with SetData, and use CalcSyusekiVal to
' convert between the Integer flags, the ○ symbol fields and the BoValue code. All lookups share
' one criteria field, _FindStructure, which each method fills before running the Find predicate
' over LIST. Saving is a separate pass: updateD_SYUSSEKI_D deletes, inserts or updates each row by
' its DelFlg and UpdFlg, keyed on JidoId, G_Nendo, Gaki, Month and Day. MonthlyValue and GakiValue
' add the counts per month and per month range, treating -1 as no value.
Imports System.Text
Imports ComLib.Sys.Log
Imports ComLib.DB
Imports ComLib.Utility
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL

''' <summary>
''' An instance is bound to one clsDB connection and one load; LIST is the single in-memory copy
''' that every lookup, SetData, the conversions and the write-back pass work on.
''' </summary>
Public Class LIST_JD_SYUSSEKI_D

#Region "プロパティ"
    '
    Property LIST As List(Of JD_SYUSSEKI_D) = Nothing
    '
#End Region

#Region "変数"
    '   
    Private _DB As clsDB = Nothing
    '
    '   DB読込時の条件
    Private _FindStructure As FindStructure = New FindStructure
    '
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">DB接続</param>
    ''' <param name="prmClassId">クラスID</param>
    Public Sub New(ByVal prmDB As clsDB,
                   ByVal prmClassId As String)

        ' The connection is stored before SelectList runs because SelectData reads _DB; any load
        ' error propagates out of the constructor, so no partly loaded instance is returned.
        Try
            '
            _DB = prmDB
            '
            '   読込
            SelectList(prmClassId)
            '
        Catch ex As Exception
            '           キャッチした例外をスロー
            Throw
        End Try
    End Sub
#End Region

#Region "読込"
    ''' <summary>
    ''' ロードする
    ''' </summary>
    ''' <param name="prmClassId">クラスID</param>
    Private Sub SelectList(ByVal prmClassId As String)

        ' LIST is replaced rather than cleared, so a reference a caller held to an earlier list
        ' keeps the old rows.
        Try
            '
            LIST = New List(Of JD_SYUSSEKI_D)
            '
            '   DBから取得したデータを退避するテーブル
            '
            Using tbl As DataTable = SelectData(prmClassId)
                '
                For Each R As DataRow In tbl.Rows
                    '
                    Dim DAT = New JD_SYUSSEKI_D
                    ' Each result row becomes one JD_SYUSSEKI_D in query order; Nendo is neither
                    ' selected nor copied, so the objects carry no Nendo and the write queries
                    ' take it from G_Nendo instead.
                    DAT.JidoId = R("JidoId").ToString
                    ' Each numeric column is read through its string form into gfncNullDefInt, so
                    ' DBNull values reach that helper as text rather than through a direct cast;
                    ' DelFlg and UpdFlg are not set here.
                    DAT.Gaki = gfncNullDefInt(R("Gaki").ToString)
                    DAT.Month = gfncNullDefInt(R("Month").ToString)
                    DAT.Day = gfncNullDefInt(R("Day").ToString)
                    DAT.Jnichi = gfncNullDefInt(R("Jnichi").ToString)
                    DAT.Teishi = gfncNullDefInt(R("Teishi").ToString)
                    DAT.Kibiki = gfncNullDefInt(R("Kibiki").ToString)
                    DAT.Byouki = gfncNullDefInt(R("Byouki").ToString)
                    DAT.Jiko = gfncNullDefInt(R("Jiko").ToString)
                    DAT.Chikoku = gfncNullDefInt(R("Chikoku").ToString)
                    DAT.Soutai = gfncNullDefInt(R("Soutai").ToString)
                    DAT.TenNyuSyu = gfncNullDefInt(R("TenNyuSyu").ToString)
                    '
                    LIST.Add(DAT)
                Next
            End Using
            '
        Catch ex As Exception
            '           キャッチした例外をスロー
            Throw
        End Try
    End Sub
    '
    ''' <summary>
    ''' SQLを実行してデータを取得
    ''' </summary>
    ''' <returns>取得したデータを格納するテーブル</returns>
    Private Function SelectData(ByVal prmClassId As String) As DataTable

        Try
            ' This default is never seen by callers on failure, because the exception is rethrown.
            SelectData = Nothing
            '
            Dim SQL As StringBuilder = New StringBuilder
            '
            SQL.AppendLine(" SELECT ")
            ' These column names must match the names SelectList reads from each DataRow; renaming
            ' one side alone makes the DataRow indexer throw for the missing column.
            SQL.AppendLine("      B.JidoId")
            SQL.AppendLine("     ,B.Gaki")
            SQL.AppendLine("     ,B.Month")
            SQL.AppendLine("     ,B.Day")
            SQL.AppendLine("     ,B.Jnichi")
            SQL.AppendLine("     ,B.Teishi")
            SQL.AppendLine("     ,B.Kibiki")
            SQL.AppendLine("     ,B.Byouki")
            SQL.AppendLine("     ,B.Jiko")
            SQL.AppendLine("     ,B.Chikoku")
            SQL.AppendLine("     ,B.Soutai")
            SQL.AppendLine("     ,B.TenNyuSyu")
            SQL.AppendLine(" FROM ")
            ' D_JIDO_CLASS supplies ClassId and MeiboNo, and D_SYUSSEKI_D supplies the per-day
            ' values; the inner join drops D_SYUSSEKI_D rows whose JidoId has no D_JIDO_CLASS row.
            SQL.AppendLine("     D_JIDO_CLASS A ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_SYUSSEKI_D B ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.JidoId = B.JidoId ")
            '
            If String.IsNullOrEmpty(prmClassId) Then
                ' M_CLASS is joined only when no class ID is given, because only that branch
                ' filters and sorts on its columns (ClassKbn, Nen, Kumi).
                SQL.AppendLine(" INNER JOIN ")
                SQL.AppendLine("     M_CLASS C ")
                SQL.AppendLine(" ON ")
                SQL.AppendLine("     A.ClassId = C.ClassId ")
            End If
            '
            SQL.AppendLine(" WHERE ")
            ' 0 = 0 is always true, so every following condition can be appended with a leading
            ' AND whichever branch adds it.
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            ' Rows are limited to the global G_Nendo; the insert, update, delete and existence
            ' queries use the same value, so reads and writes address the same rows.
            SQL.AppendLine("     B.Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            '
            If Not String.IsNullOrEmpty(prmClassId) Then
                SQL.AppendLine(" AND ")
                ' Single-class mode keeps only students whose D_JIDO_CLASS row has this ClassId.
                SQL.AppendLine("     A.ClassId = " & gfncNullCnvStr(prmClassId))
            Else
                SQL.AppendLine(" AND ")
                ' Whole-grade mode keeps every class with the 学年クラス ClassKbn and a Nen equal to
                ' the global G_Nen, so one instance then holds the rows of several classes.
                SQL.AppendLine("     C.ClassKbn = " & gfncNullCnvInt(ComShare.CS.clsCst.クラス区分.学年クラス.ToID))
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     C.Nen = " & gfncNullCnvInt(G_Nen.ToString))
            End If

            ' This order becomes LIST order, because SelectList adds rows as they come and FindAll
            ' keeps that order; it therefore decides which match FindData and SetData treat as the
            ' first.
            SQL.AppendLine(" ORDER BY ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                ' Within one class, rows are ordered by Gaki, then MeiboNo, then Month and Day, so
                ' one student's rows within a Gaki stay together.
                SQL.AppendLine("      B.Gaki ")
                SQL.AppendLine("     ,A.MeiboNo ")
                SQL.AppendLine("     ,B.Month ")
                SQL.AppendLine("     ,B.Day ")
            Else
                ' Across classes, rows are grouped by Kumi and ClassId first, and each class block
                ' keeps the same inner order as single-class mode.
                SQL.AppendLine("      C.Kumi ")
                SQL.AppendLine("     ,C.ClassId ")
                SQL.AppendLine("     ,B.Gaki ")
                SQL.AppendLine("     ,A.MeiboNo ")
                SQL.AppendLine("     ,B.Month ")
                SQL.AppendLine("     ,B.Day ")
            End If
            '
            SelectData = _DB.Fill(SQL.ToString)
            '
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "取得"
    ''' <summary>
    ''' オブジェクト検索
    ''' </summary>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <returns>該当するオブジェクト</returns>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_SYUSSEKI_D)

        Try
            ' -1 is the wildcard value that Find checks for Gaki and Month, so this overload
            ' returns every row of the student.
            FindList = FindList(prmJidoId, -1, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' オブジェクト検索
    ''' </summary>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmGaki">学期</param>
    ''' <returns>該当するオブジェクト</returns>
    Public Function FindList(ByVal prmJidoId As String,
                             ByVal prmGaki As Integer) As List(Of JD_SYUSSEKI_D)

        Try
            ' Month -1 means any month; for example, a student ID with Gaki 2 returns all of that
            ' student's rows whose Gaki is 2.
            FindList = FindList(prmJidoId, prmGaki, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' オブジェクト検索
    ''' </summary>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmMonth">月</param>
    ''' <returns>該当するオブジェクト</returns>
    Public Function FindList(ByVal prmJidoId As String,
                             ByVal prmGaki As Integer,
                             ByVal prmMonth As Integer) As List(Of JD_SYUSSEKI_D)

        Try
            ' Find reads these shared fields, so all four are set before FindAll. Day is forced to
            ' -1 so that a Day left by an earlier FindData or SetData call does not narrow the
            ' result. An empty prmJidoId matches every student.
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            _FindStructure.Month = prmMonth
            _FindStructure.Day = -1
            '
            FindList = LIST.FindAll(AddressOf Find)
            '
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' オブジェクト検索
    ''' </summary>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmMonth">月</param>
    ''' <param name="prmDay">日</param>
    ''' <returns>該当するオブジェクト</returns>
    Public Function FindData(ByVal prmJidoId As String,
                             ByVal prmGaki As Integer,
                             ByVal prmMonth As Integer,
                             ByVal prmDay As Integer) As JD_SYUSSEKI_D

        Try
            ' Normally this uses the full key JidoId/Gaki/Month/Day. Passing -1 in any place
            ' widens the match, and only the first row in LIST order is returned.
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            _FindStructure.Month = prmMonth
            ' When nothing matches, the fresh object that is returned is not added to LIST; a
            ' caller must pass it to SetData for it to be kept and later written.
            _FindStructure.Day = prmDay
            '
            Dim rtnList As List(Of JD_SYUSSEKI_D) = LIST.FindAll(AddressOf Find)
            '
            If rtnList.Count = 0 Then
                '   該当するデータが取得できない場合は新規にオブジェクトを作成
                FindData = New JD_SYUSSEKI_D
            Else
                '   該当するデータが存在する場合は１件目をセット
                FindData = rtnList.Item(0)
            End If
            '
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "存在"
    ''' <summary>
    ''' 検索条件に一致したデータを取得するための条件式
    ''' </summary>
    ''' <param name="x">リスト内のオブジェクト</param>
    ''' <returns>
    '''     True    :   該当データ有り
    '''     False   :   該当データ無し
    ''' </returns>
    ''' <remarks>
    ''' Find句から使われるため、引数を変えてはいけない
    ''' </remarks>
    Private Function Find(ByVal x As JD_SYUSSEKI_D) As Boolean

        Try
            ' A criterion matches when the field is equal or the criterion is its wildcard: an
            ' empty JidoId, or -1 for the Integer fields. Example: criteria (S1, 1, -1, -1) accept
            ' a row (S1, 1, 5, 12) but reject (S1, 2, 5, 12) because the Gaki differs.
            If (x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) _
                AndAlso (x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1) _
                AndAlso (x.Month = _FindStructure.Month OrElse _FindStructure.Month = -1) _
                AndAlso (x.Day = _FindStructure.Day OrElse _FindStructure.Day = -1) Then
                '
                Find = True
            Else
                Find = False
            End If
            '
        Catch ex As Exception
            '           キャッチした例外をスロー
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 月データ存在チェック
    ''' </summary>
    ''' <param name="prmMonthVal">対象月</param>
    Public Function ExistData(ByVal prmMonthVal As Integer) As Boolean

        ' This checks only the in-memory LIST, across all students and all Gaki. It never queries
        ' the database, unlike the private ExistData overload that takes a JD_SYUSSEKI_D.
        For Each DAT As JD_SYUSSEKI_D In LIST
            '
            If DAT.Month = prmMonthVal Then
                ' Returns at the first row with that Month; an empty LIST gives False.
                Return True
            End If
        Next
        '
        Return False
    End Function
#End Region

#Region "セット"
    ''' <summary>
    ''' データのSET
    ''' </summary>
    ''' <param name="prmDAT">データ</param>
    Public Sub SetData(ByVal prmDAT As JD_SYUSSEKI_D)

        ' The key of prmDAT becomes the search criteria, so SetData acts as an add-or-replace on
        ' JidoId/Gaki/Month/Day within LIST.
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.Gaki = prmDAT.Gaki
        _FindStructure.Month = prmDAT.Month
        ' On a match, IndexOf finds the position of the first matching element and that slot is
        ' overwritten with prmDAT. Nothing reaches the database until updateD_SYUSSEKI_D runs.
        _FindStructure.Day = prmDAT.Day
        '
        Dim rtnList As List(Of JD_SYUSSEKI_D) = LIST.FindAll(AddressOf Find)
        '
        If rtnList.Count = 0 Then
            '   存在しない場合は追加
            LIST.Add(prmDAT)
        Else
            '   存在する場合は上書き
            LIST.Item(LIST.IndexOf(rtnList.Item(0))) = prmDAT
        End If
    End Sub
#End Region

#Region "反映処理"
    ''' <summary>
    ''' (LIST上の)全てのデータに対して反映処理を行う
    ''' </summary>
    Public Sub updateD_SYUSSEKI_D()

        ' Rows are handled in LIST order, and an exception from any row stops the loop after
        ' earlier rows were already written; no transaction is opened here.
        Try
            '
            For Each D_SYUSSEKI_D As JD_SYUSSEKI_D In LIST
                '
                updateD_SYUSSEKI_D(D_SYUSSEKI_D)
            Next
            '
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 引数のデータ１件に対して反映処理を行う
    ''' </summary>
    ''' <param name="prmDAT">データクラス</param>
    Public Sub updateD_SYUSSEKI_D(ByVal prmDAT As JD_SYUSSEKI_D)

        ' DelFlg = 1 takes precedence over UpdFlg, so a row marked with both is only deleted.
        ' Other flag values leave the database untouched. For UpdFlg = 1, a SELECT on the full key
        ' chooses between INSERT and UPDATE, which costs one extra query per changed row.
        Try
            '
            If prmDAT.DelFlg = 1 Then
                '   削除
                DeleteData(prmDAT)
            ElseIf prmDAT.UpdFlg = 1 Then
                '   更新 OR 挿入
                If Not ExistData(prmDAT) Then
                    '   挿入
                    InsertData(prmDAT)
                Else
                    '   更新
                    UpdateData(prmDAT)
                End If
            End If
            '
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "更新系処理関連"
    ''' <summary>
    ''' 全てのデータに関してUpdFlgをクリアする
    ''' </summary>
    Public Sub ClearUpdFlg_D_SYUSSEKI_D()

        ' Setting UpdFlg to -1 makes updateD_SYUSSEKI_D skip every row until a flag is set to 1
        ' again, so calling this after a write keeps the next pass from rewriting the same rows;
        ' DelFlg is left as it is.
        Try
            '
            For Each D_SYUSSEKI_D As JD_SYUSSEKI_D In LIST
                '
                D_SYUSSEKI_D.UpdFlg = -1
            Next
            '
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データの存在チェック
    ''' </summary>
    ''' <param name="prmDAT">チェックするデータを格納したデータクラス</param>
    ''' <returns>
    '''     True    :   存在する
    '''     False   :   存在しない
    ''' </returns>
    Private Function ExistData(ByVal prmDAT As JD_SYUSSEKI_D) As Boolean

        ' The real answer is returned from inside the Using block, which disposes the DataTable on
        ' the way out; errors are rethrown, never reported as False.
        ExistData = False
        '
        Try
            Dim SQL As StringBuilder = New StringBuilder
            '
            SQL.AppendLine(" SELECT ")
            ' Only the presence of a row matters: a count above zero means an INSERT would repeat
            ' an existing key, so UpdateData is used instead.
            SQL.AppendLine("      JidoId ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_SYUSSEKI_D ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            ' The key is JidoId, G_Nendo, Gaki, Month and Day; InsertData, UpdateData and
            ' DeleteData filter or fill the same five columns, so all four queries address the
            ' same row.
            SQL.AppendLine("     JidoId = " & gfncNullCnvStr(prmDAT.JidoId))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Gaki = " & gfncNullCnvInt(prmDAT.Gaki.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Month = " & gfncNullCnvInt(prmDAT.Month.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Day = " & gfncNullCnvInt(prmDAT.Day.ToString))
            '
            Using tbl As DataTable = _DB.Fill(SQL.ToString)
                '
                Return (tbl.Rows.Count > 0)
            End Using
            '
        Catch ex As Exception
            '
            Throw
        End Try
    End Function
    '
    ''' <summary>
    ''' 引数のデータをInsertする
    ''' </summary>
    ''' <param name="prmDAT">挿入するデータを格納したデータクラス</param>
    Private Sub InsertData(ByVal prmDAT As JD_SYUSSEKI_D)

        Try
            Dim SQL As StringBuilder = New StringBuilder
            '
            SQL.AppendLine(" INSERT INTO D_SYUSSEKI_D ( ")
            ' Nendo is the only column not taken from prmDAT; it comes from G_Nendo, so a change
            ' to that global between load and save writes under a different Nendo.
            SQL.AppendLine("      JidoId")
            SQL.AppendLine("     ,Nendo")
            SQL.AppendLine("     ,Gaki")
            SQL.AppendLine("     ,Month")
            SQL.AppendLine("     ,Day")
            SQL.AppendLine("     ,Jnichi")
            SQL.AppendLine("     ,Teishi")
            SQL.AppendLine("     ,Kibiki")
            SQL.AppendLine("     ,Byouki")
            SQL.AppendLine("     ,Jiko")
            SQL.AppendLine("     ,Chikoku")
            SQL.AppendLine("     ,Soutai")
            SQL.AppendLine("     ,TenNyuSyu")
            SQL.AppendLine(" ) VALUES ( ")
            ' Values are appended in the same order as the column list above, so adding a column
            ' means adding it to both lists at the same position.
            SQL.AppendLine("      " & gfncNullCnvStr(prmDAT.JidoId))
            SQL.AppendLine("     ," & gfncNullCnvInt(G_Nendo.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Gaki.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Month.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Day.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Jnichi.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Teishi.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Kibiki.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Byouki.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Jiko.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Chikoku.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Soutai.ToString))
            SQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.TenNyuSyu.ToString))
            SQL.AppendLine(" ) ")
            '
            _DB.Execute(SQL.ToString, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    '
    ''' <summary>
    ''' 引数のデータで更新をかける
    ''' </summary>
    ''' <param name="prmDAT">更新するデータを格納したデータクラス</param>
    Private Sub UpdateData(ByVal prmDAT As JD_SYUSSEKI_D)

        Try
            Dim SQL As StringBuilder = New StringBuilder
            '
            SQL.AppendLine(" UPDATE D_SYUSSEKI_D SET ")
            ' Only the value columns are set, and the key columns appear only in the WHERE clause.
            ' An object whose JidoId, Gaki, Month or Day was changed therefore fails the existence
            ' check and is inserted as a new row, while the row under the old key stays.
            SQL.AppendLine("      Jnichi = " & gfncNullCnvInt(prmDAT.Jnichi.ToString))
            SQL.AppendLine("     ,Teishi = " & gfncNullCnvInt(prmDAT.Teishi.ToString))
            SQL.AppendLine("     ,Kibiki = " & gfncNullCnvInt(prmDAT.Kibiki.ToString))
            SQL.AppendLine("     ,Byouki = " & gfncNullCnvInt(prmDAT.Byouki.ToString))
            SQL.AppendLine("     ,Jiko = " & gfncNullCnvInt(prmDAT.Jiko.ToString))
            SQL.AppendLine("     ,Chikoku = " & gfncNullCnvInt(prmDAT.Chikoku.ToString))
            SQL.AppendLine("     ,Soutai = " & gfncNullCnvInt(prmDAT.Soutai.ToString))
            SQL.AppendLine("     ,TenNyuSyu = " & gfncNullCnvInt(prmDAT.TenNyuSyu.ToString))
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     JidoId = " & gfncNullCnvStr(prmDAT.JidoId))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Gaki = " & gfncNullCnvInt(prmDAT.Gaki.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Month = " & gfncNullCnvInt(prmDAT.Month.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Day = " & gfncNullCnvInt(prmDAT.Day.ToString))
            '
            _DB.Execute(SQL.ToString, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    '
    ''' <summary>
    ''' 引数のデータを削除
    ''' </summary>
    ''' <param name="prmDAT">削除するデータを格納したデータクラス</param>
    Private Sub DeleteData(ByVal prmDAT As JD_SYUSSEKI_D)

        Try
            Dim SQL As StringBuilder = New StringBuilder
            '
            SQL.AppendLine(" DELETE FROM D_SYUSSEKI_D ")
            ' Deletes by the full key only. The object stays in LIST with DelFlg still 1, so a
            ' later pass issues the same DELETE again, and it then matches no row.
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     JidoId = " & gfncNullCnvStr(prmDAT.JidoId))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Gaki = " & gfncNullCnvInt(prmDAT.Gaki.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Month = " & gfncNullCnvInt(prmDAT.Month.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Day = " & gfncNullCnvInt(prmDAT.Day.ToString))
            '
            _DB.Execute(SQL.ToString, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "計算"
    '
    ''' <summary>
    ''' 出欠の値・記号・出欠簿を相互に変換し、出席日数を算出する
    ''' </summary>
    ''' <param name="prmCL">クラスリスト</param>
    ''' <param name="Gaki">対象の学期</param>
    ''' <param name="Month">対象の月（日以下算出時）</param>
    ''' <param name="Day">対象の日</param>
    ''' <param name="JidoId">児童ID</param>
    ''' <param name="CalcMode">算出モード</param>
    Public Sub CalcSyusekiVal(ByVal prmCL As CL,
                              ByVal Gaki As Integer,
                              ByVal Month As Integer,
                              ByVal Day As Integer,
                              ByVal JidoId As String,
                              ByVal CalcMode As 算出モード)

        '
        '   クラスに所属する全ての児童ID
        For Each Bs As JD_BASE In prmCL.L_JD_BASE.FindList(G_ClassId)
            '
            If Not String.IsNullOrEmpty(JidoId) AndAlso JidoId <> Bs.JidoId Then
                '   シート上の対象児童IDが入っていない場合は無視
            Else
                ' The students come from prmCL for the global G_ClassId, and an empty JidoId
                ' selects all of them. For each student, FindList narrows LIST to that student and
                ' Gaki (-1 for all) and overwrites _FindStructure as it does so. Only rows already
                ' in LIST are converted; a student with no loaded rows is passed over.
                For Each CD As JD_SYUSSEKI_D In FindList(Bs.JidoId, Gaki)
                    '
                    If (Month <> -1 AndAlso Month <> CD.Month) OrElse Day <> -1 AndAlso Day <> CD.Day Then
                        '   シート上の対象月及び対象日が入っていない場合は無視
                    Else
                        ' In the check just above, -1 for Month or Day means any value. AndAlso
                        ' binds tighter than OrElse, so a row is skipped when its Month differs or
                        ' its Day differs. Rows with an empty JidoId are neither converted nor
                        ' recomputed.
                        If Not String.IsNullOrEmpty(CD.JidoId) Then
                            '
                            Select Case CalcMode
                                ' 値から記号 turns the Integer flags into ○ marks. At most one of the
                                ' five marks SyusekiKigo, TeishiKigo, KibikiKigo, ByoukiKigo and
                                ' JikoKigo is set. Teishi is checked first, then Kibiki, Byouki
                                ' and Jiko; with none of these the ○ goes to SyusekiKigo. When
                                ' Jnichi is not 1, all five are blank.
                                Case 算出モード.値から記号
                                    '
                                    '   値から記号
                                    '
                                    If CD.Jnichi = 1 Then
                                        ' Example: Jnichi 1, Kibiki 1 and Byouki 1 give a ○ in
                                        ' KibikiKigo only, because Kibiki is checked before
                                        ' Byouki.
                                        If CD.Teishi = 1 Then
                                            CD.SyusekiKigo = String.Empty : CD.TeishiKigo = "○" : CD.KibikiKigo = String.Empty : CD.ByoukiKigo = String.Empty : CD.JikoKigo = String.Empty
                                        ElseIf CD.Kibiki = 1 Then
                                            CD.SyusekiKigo = String.Empty : CD.TeishiKigo = String.Empty : CD.KibikiKigo = "○" : CD.ByoukiKigo = String.Empty : CD.JikoKigo = String.Empty
                                        ElseIf CD.Byouki = 1 Then
                                            CD.SyusekiKigo = String.Empty : CD.TeishiKigo = String.Empty : CD.KibikiKigo = String.Empty : CD.ByoukiKigo = "○" : CD.JikoKigo = String.Empty
                                        ElseIf CD.Jiko = 1 Then
                                            CD.SyusekiKigo = String.Empty : CD.TeishiKigo = String.Empty : CD.KibikiKigo = String.Empty : CD.ByoukiKigo = String.Empty : CD.JikoKigo = "○"
                                        Else
                                            ' Jnichi 1 with Teishi, Kibiki, Byouki and Jiko all
                                            ' different from 1 puts the ○ in SyusekiKigo.
                                            CD.SyusekiKigo = "○" : CD.TeishiKigo = String.Empty : CD.KibikiKigo = String.Empty : CD.ByoukiKigo = String.Empty : CD.JikoKigo = String.Empty
                                        End If
                                    Else
                                        CD.SyusekiKigo = String.Empty : CD.TeishiKigo = String.Empty : CD.KibikiKigo = String.Empty : CD.ByoukiKigo = String.Empty : CD.JikoKigo = String.Empty
                                    End If
                                    '
                                    If CD.Chikoku = 1 Then
                                        ' Chikoku and Soutai are mapped independently of the block
                                        ' above, so both marks can appear together, even on a day
                                        ' whose Jnichi is 0.
                                        CD.ChikokuKigo = "○"
                                    Else
                                        CD.ChikokuKigo = String.Empty
                                    End If
                                    '
                                    If CD.Soutai = 1 Then
                                        CD.SoutaiKigo = "○"
                                    Else
                                        CD.SoutaiKigo = String.Empty
                                    End If
                                ' 値から出欠簿 folds the flags into one BoValue code; the labels for the
                                ' codes are the comments in the 出欠簿から値 branch below.
                                Case 算出モード.値から出欠簿
                                    '
                                    '   値から出欠簿
                                    '
                                    If CD.Jnichi = 1 Then
                                        ' Teishi, Kibiki, Byouki and Jiko take precedence in that
                                        ' order; Chikoku and Soutai are looked at only when none
                                        ' of them is 1.
                                        If CD.Teishi = 1 Then
                                            CD.BoValue = "2"
                                        ElseIf CD.Kibiki = 1 Then
                                            CD.BoValue = "3"
                                        ElseIf CD.Byouki = 1 Then
                                            CD.BoValue = "4"
                                        ElseIf CD.Jiko = 1 Then
                                            CD.BoValue = "5"
                                        ElseIf CD.Chikoku = 1 AndAlso CD.Soutai = 1 Then
                                            ' The combined test must come before the single tests,
                                            ' or code 9 could never be produced. Example: Jnichi 1
                                            ' with Chikoku 1 and Soutai 1 gives 9, and Chikoku 1
                                            ' alone gives 6.
                                            CD.BoValue = "9"
                                        ElseIf CD.Chikoku = 1 Then
                                            CD.BoValue = "6"
                                        ElseIf CD.Soutai = 1 Then
                                            CD.BoValue = "7"
                                        Else
                                            CD.BoValue = "1"
                                        End If
                                    Else
                                        ' When Jnichi is not 1, only TenNyuSyu is considered; a
                                        ' day with neither value gives an empty BoValue.
                                        If CD.TenNyuSyu = 1 Then
                                            CD.BoValue = "8"
                                        Else
                                            CD.BoValue = String.Empty
                                        End If
                                    End If
                                ' 記号から値 is the inverse of 値から記号: the first ○ found among the five
                                ' marks, checked from SyusekiKigo to JikoKigo, decides Jnichi,
                                ' Teishi, Kibiki, Byouki and Jiko. With no ○, all five become 0.
                                ' TenNyuSyu is not changed in this mode.
                                Case 算出モード.記号から値
                                    '
                                    '   記号から値
                                    '
                                    If CD.SyusekiKigo = "○" Then
                                        ' A ○ in SyusekiKigo gives Jnichi 1 with the other four at
                                        ' 0; each later branch gives Jnichi 1 plus exactly one of
                                        ' Teishi, Kibiki, Byouki or Jiko.
                                        CD.Jnichi = 1 : CD.Teishi = 0 : CD.Kibiki = 0 : CD.Byouki = 0 : CD.Jiko = 0
                                    ElseIf CD.TeishiKigo = "○" Then
                                        CD.Jnichi = 1 : CD.Teishi = 1 : CD.Kibiki = 0 : CD.Byouki = 0 : CD.Jiko = 0
                                    ElseIf CD.KibikiKigo = "○" Then
                                        CD.Jnichi = 1 : CD.Teishi = 0 : CD.Kibiki = 1 : CD.Byouki = 0 : CD.Jiko = 0
                                    ElseIf CD.ByoukiKigo = "○" Then
                                        CD.Jnichi = 1 : CD.Teishi = 0 : CD.Kibiki = 0 : CD.Byouki = 1 : CD.Jiko = 0
                                    ElseIf CD.JikoKigo = "○" Then
                                        CD.Jnichi = 1 : CD.Teishi = 0 : CD.Kibiki = 0 : CD.Byouki = 0 : CD.Jiko = 1
                                    Else
                                        CD.Jnichi = 0 : CD.Teishi = 0 : CD.Kibiki = 0 : CD.Byouki = 0 : CD.Jiko = 0
                                    End If
                                    '
                                    If CD.ChikokuKigo = "○" Then
                                        ' Chikoku and Soutai are read from their own marks,
                                        ' independently of the five marks above.
                                        CD.Chikoku = 1
                                    Else
                                        CD.Chikoku = 0
                                    End If
                                    '
                                    If CD.SoutaiKigo = "○" Then
                                        CD.Soutai = 1
                                    Else
                                        CD.Soutai = 0
                                    End If
                                ' 出欠簿から値 resets all eight flags from BoValue, so no earlier flag
                                ' value survives. Each code sets exactly the flags that 値から出欠簿
                                ' turns back into the same code; for example, 9 sets Jnichi,
                                ' Chikoku and Soutai to 1 and the rest to 0.
                                Case 算出モード.出欠簿から値
                                    '
                                    '   出欠簿から値
                                    '
                                    If CD.BoValue = "1" Then        '   出席
                                        CD.Jnichi = 1 : CD.Teishi = 0 : CD.Kibiki = 0 : CD.Byouki = 0 : CD.Jiko = 0 : CD.Chikoku = 0 : CD.Soutai = 0 : CD.TenNyuSyu = 0
                                    ElseIf CD.BoValue = "2" Then    '   出席停止
                                        CD.Jnichi = 1 : CD.Teishi = 1 : CD.Kibiki = 0 : CD.Byouki = 0 : CD.Jiko = 0 : CD.Chikoku = 0 : CD.Soutai = 0 : CD.TenNyuSyu = 0
                                    ElseIf CD.BoValue = "3" Then    '   忌引
                                        CD.Jnichi = 1 : CD.Teishi = 0 : CD.Kibiki = 1 : CD.Byouki = 0 : CD.Jiko = 0 : CD.Chikoku = 0 : CD.Soutai = 0 : CD.TenNyuSyu = 0
                                    ElseIf CD.BoValue = "4" Then    '   病気
                                        CD.Jnichi = 1 : CD.Teishi = 0 : CD.Kibiki = 0 : CD.Byouki = 1 : CD.Jiko = 0 : CD.Chikoku = 0 : CD.Soutai = 0 : CD.TenNyuSyu = 0
                                    ElseIf CD.BoValue = "5" Then    '   事故
                                        CD.Jnichi = 1 : CD.Teishi = 0 : CD.Kibiki = 0 : CD.Byouki = 0 : CD.Jiko = 1 : CD.Chikoku = 0 : CD.Soutai = 0 : CD.TenNyuSyu = 0
                                    ElseIf CD.BoValue = "6" Then    '   遅刻
                                        CD.Jnichi = 1 : CD.Teishi = 0 : CD.Kibiki = 0 : CD.Byouki = 0 : CD.Jiko = 0 : CD.Chikoku = 1 : CD.Soutai = 0 : CD.TenNyuSyu = 0
                                    ElseIf CD.BoValue = "7" Then    '   早退
                                        CD.Jnichi = 1 : CD.Teishi = 0 : CD.Kibiki = 0 : CD.Byouki = 0 : CD.Jiko = 0 : CD.Chikoku = 0 : CD.Soutai = 1 : CD.TenNyuSyu = 0
                                    ElseIf CD.BoValue = "8" Then    '   転入
                                        CD.Jnichi = 0 : CD.Teishi = 0 : CD.Kibiki = 0 : CD.Byouki = 0 : CD.Jiko = 0 : CD.Chikoku = 0 : CD.Soutai = 0 : CD.TenNyuSyu = 1
                                    ElseIf CD.BoValue = "9" Then    '   同日に遅刻と早退有り
                                        CD.Jnichi = 1 : CD.Teishi = 0 : CD.Kibiki = 0 : CD.Byouki = 0 : CD.Jiko = 0 : CD.Chikoku = 1 : CD.Soutai = 1 : CD.TenNyuSyu = 0
                                    Else
                                        ' Any other value, including an empty BoValue, sets every
                                        ' flag to 0, which 値から出欠簿 turns back into an empty code.
                                        CD.Jnichi = 0 : CD.Teishi = 0 : CD.Kibiki = 0 : CD.Byouki = 0 : CD.Jiko = 0 : CD.Chikoku = 0 : CD.Soutai = 0 : CD.TenNyuSyu = 0
                                    End If
                            End Select
                            '
                            CD.YouSyuseki = CD.Jnichi - CD.Teishi - CD.Kibiki
                            ' These are recomputed after every mode from the current flags:
                            ' YouSyuseki = Jnichi - Teishi - Kibiki, and Syuseki = YouSyuseki -
                            ' Byouki - Jiko. Example: Jnichi 1 with Byouki 1 gives 1 and 0; Jnichi
                            ' 1 with Teishi 1 gives 0 and 0. No mode sets UpdFlg, so converted
                            ' rows are saved only if the caller flags them.
                            CD.Syuseki = CD.YouSyuseki - CD.Byouki - CD.Jiko
                        End If
                    End If
                Next
            End If
        Next
        '
    End Sub
    ''' <summary>
    ''' データ出力用（月別）計算値の取得
    ''' </summary>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="intGaki">学期</param>
    ''' <param name="prmMonth">月</param>
    Public Function MonthlyValue(ByVal prmJidoId As String,
                                 ByVal intGaki As Integer,
                                 ByVal prmMonth As Integer) As JD_SYUSSEKI_M

        ' Each matching day row is added into a fresh JD_SYUSSEKI_M with SumNisuu, which treats -1
        ' as no value. An empty prmJidoId matches every student's rows and sums them together.
        MonthlyValue = New JD_SYUSSEKI_M
        '
        For Each CD As JD_SYUSSEKI_D In FindList(prmJidoId, intGaki, prmMonth)
            '
            If Not String.IsNullOrEmpty(CD.JidoId) Then
                ' The same formulas as in CalcSyusekiVal are applied here, so the totals do not
                ' depend on that method having run first.
                CD.YouSyuseki = CD.Jnichi - CD.Teishi - CD.Kibiki
                CD.Syuseki = CD.YouSyuseki - CD.Byouki - CD.Jiko
            End If
            '
            MonthlyValue.JidoId = prmJidoId
            ' JidoId is assigned only inside the loop, so a month with no matching rows keeps its
            ' initial JidoId, and GakiValue skips months whose JidoId is null or empty. TenNyuSyu
            ' is not added into the result. Example: days with Jnichi 1, 1 and 0 give a monthly
            ' Jnichi of 2.
            MonthlyValue.Jnichi = SumNisuu(MonthlyValue.Jnichi, CD.Jnichi)
            MonthlyValue.YouSyuseki = SumNisuu(MonthlyValue.YouSyuseki, CD.YouSyuseki)
            MonthlyValue.Byouki = SumNisuu(MonthlyValue.Byouki, CD.Byouki)
            MonthlyValue.Jiko = SumNisuu(MonthlyValue.Jiko, CD.Jiko)
            MonthlyValue.Syuseki = SumNisuu(MonthlyValue.Syuseki, CD.Syuseki)
            MonthlyValue.Teishi = SumNisuu(MonthlyValue.Teishi, CD.Teishi)
            MonthlyValue.Kibiki = SumNisuu(MonthlyValue.Kibiki, CD.Kibiki)
            MonthlyValue.Chikoku = SumNisuu(MonthlyValue.Chikoku, CD.Chikoku)
            MonthlyValue.Soutai = SumNisuu(MonthlyValue.Soutai, CD.Soutai)
        Next
        '
    End Function
    '
    ''' <summary>
    ''' データ出力用（期間別）計算値の取得
    ''' </summary>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="intGaki">学期</param>
    ''' <param name="prmMonth1">月（From）</param>
    ''' <param name="prmMonth2">月（To）</param>
    Public Function GakiValue(ByVal prmJidoId As String,
                              ByVal intGaki As Integer,
                              ByVal prmMonth1 As Integer,
                              ByVal prmMonth2 As Integer) As JD_SYUSSEKI_S

        ' Months prmMonth1 through prmMonth2 are visited inclusively, each summed by MonthlyValue.
        ' When prmMonth1 is greater than prmMonth2 the loop runs zero times; for example, 12 To 3
        ' yields no sums.
        GakiValue = New JD_SYUSSEKI_S
        '
        For i As Integer = prmMonth1 To prmMonth2
            '
            Dim D As JD_SYUSSEKI_M = MonthlyValue(prmJidoId, intGaki, i)
            ' A monthly result with no JidoId had no matching rows and is left out, so the period
            ' result gets its JidoId only when at least one month had data.
            If String.IsNullOrEmpty(D.JidoId) Then
                Continue For
            End If
            '
            GakiValue.JidoId = prmJidoId
            ' Monthly totals are combined with SumNisuu in the same way as days within a month.
            ' Example: Syuseki 18 in one month and 20 in the next give 38.
            GakiValue.Jnichi = SumNisuu(GakiValue.Jnichi, D.Jnichi)
            GakiValue.YouSyuseki = SumNisuu(GakiValue.YouSyuseki, D.YouSyuseki)
            GakiValue.Byouki = SumNisuu(GakiValue.Byouki, D.Byouki)
            GakiValue.Jiko = SumNisuu(GakiValue.Jiko, D.Jiko)
            GakiValue.Syuseki = SumNisuu(GakiValue.Syuseki, D.Syuseki)
            GakiValue.Teishi = SumNisuu(GakiValue.Teishi, D.Teishi)
            GakiValue.Kibiki = SumNisuu(GakiValue.Kibiki, D.Kibiki)
            GakiValue.Chikoku = SumNisuu(GakiValue.Chikoku, D.Chikoku)
            GakiValue.Soutai = SumNisuu(GakiValue.Soutai, D.Soutai)
        Next
    End Function
#End Region

#Region "共通処理"
    ''' <summary>
    ''' 日数計算
    ''' </summary>
    Private Function SumNisuu(ByVal intValue1 As Integer,
                              ByVal intValue2 As Integer) As Integer

        ' -1 marks a count with no value: an accumulator of -1 takes the new value as it is, and a
        ' new value of -1 is ignored. Examples: (-1, 3) gives 3, (3, -1) gives 3, (3, 2) gives 5,
        ' and (-1, -1) stays -1.
        If intValue1 = -1 Then
            intValue1 = intValue2
        Else
            If intValue2 <> -1 Then
                intValue1 = intValue1 + intValue2
            End If
        End If
        '
        Return intValue1
    End Function
#End Region

#Region "構造体など"
    ''' <summary>
    ''' read条件用変数
    ''' </summary>
    Private Structure FindStructure
        ''' <summary>
        ''' The single _FindStructure field holds these criteria. The find methods and SetData
        ''' overwrite it before each search and Find reads it during FindAll, so it always describes
        ''' the most recent search; because it is a field of a value type, setting a member changes
        ''' the field in place.
        ''' </summary>
        Dim JidoId As String            '   児童ID
        ''' <summary>
        ''' For Gaki, Month and Day, -1 means any value; for JidoId, an empty or Nothing string
        ''' means any student.
        ''' </summary>
        Dim Gaki As Integer             '   学期
        Dim Month As Integer            '   月
        Dim Day As Integer              '   日
    End Structure
    ''' <summary>
    ''' モード
    ''' </summary>
    Public Enum 算出モード As Integer
        値から記号
        記号から値
        値から出欠簿
        出欠簿から値
    End Enum
#End Region
End Class
