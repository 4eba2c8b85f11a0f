''' <summary>データクラス（実データ）の　データリスト操作　定義</summary>
''' <remarks></remarks>
Public Class LIST_JD_SYUSSEKI_S

#Region "定義"
    ''' <summary>
    ''' 検索条件の構造
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        ''' <summary>
        ''' Student id part of the search key; the Find predicate treats an empty value as matching
        ''' every student.
        ''' </summary>
        Public JidoId As String
        ''' <summary>
        ''' Term part of the search key; the value -1 is the wildcard that FindList sets so that
        ''' every term matches.
        ''' </summary>
        Public Gaki As Integer
    End Structure
#End Region

#Region "宣言"
    ''' <summary>実データの保持</summary>
    Property LIST As List(Of JD_SYUSSEKI_S) = Nothing
    ''' <summary>DBクラス</summary>
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>検索条件の設定</summary>
    Dim _FindStructure As New FindStructure
#End Region

#Region "New"
    ''' <summary>
    ''' クラス名のコンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' _DB stays Nothing after this constructor, so the database methods (SelectData,
        ' ExistData, InsertData, UpdateData) can run only on an instance built with the other
        ' constructor.
        Me.LIST = New List(Of JD_SYUSSEKI_S)
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmClassId As String)
        ' The DB object has to be stored before SelectList runs, because SelectData reads it to
        ' fill the table.
        Try
            '--------------------------------------------------------------------------
            '　処理パラメタの設定
            '--------------------------------------------------------------------------
            _DB = prmDB

            '--------------------------------------------------------------------------
            '　リストデータの読込み
            '--------------------------------------------------------------------------
            Call Me.SelectList(prmClassId)

        Catch ex As Exception
            ' Throw with no argument rethrows the same exception with its stack trace, so these
            ' Try blocks only hand failures on to the caller.
            Throw
        End Try
    End Sub
#End Region

#Region "一覧を取得"
    ''' <summary>
    ''' 一覧を取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmClassId As String)
        ' LIST is replaced by a new empty list first, so if the query fails, the list is empty
        ' rather than holding only some of the rows.
        Try
            '----------------------------------------------------------------------
            'データリストの初期化
            '----------------------------------------------------------------------
            Me.LIST = New List(Of JD_SYUSSEKI_S)

            ' The Using block disposes the filled DataTable once all of its rows have been copied
            ' into LIST, so the records do not depend on the table.
            Using T As DataTable = SelectData(prmClassId)
                ' Rows are appended in the query's ORDER BY order, so FindData later returns
                ' matches in that same order.
                For Each R As DataRow In T.Rows
                    '----------------------------------
                    ' 構造体へ値セット
                    '----------------------------------
                    Dim DAT As New JD_SYUSSEKI_S

                    ' JidoId is copied as text through ToString; every other column goes through
                    ' the shared integer conversion helper.
                    DAT.JidoId = R("JidoId").ToString()
                    DAT.Gaki = ComShare.clsUtil.gfncNullDefInt(R("Gaki").ToString())
                    DAT.Jnichi = ComShare.clsUtil.gfncNullDefInt(R("Jnichi").ToString())
                    DAT.Teishi = ComShare.clsUtil.gfncNullDefInt(R("Teishi").ToString())
                    DAT.Kibiki = ComShare.clsUtil.gfncNullDefInt(R("Kibiki").ToString())
                    DAT.Byouki = ComShare.clsUtil.gfncNullDefInt(R("Byouki").ToString())
                    DAT.Jiko = ComShare.clsUtil.gfncNullDefInt(R("Jiko").ToString())
                    DAT.Chikoku = ComShare.clsUtil.gfncNullDefInt(R("Chikoku").ToString())
                    DAT.Soutai = ComShare.clsUtil.gfncNullDefInt(R("Soutai").ToString())

                    '----------------------------------
                    ' 構造体をリストへ追加
                    '----------------------------------
                    Me.LIST.Add(DAT)

                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "クラス取得"
    ''' <summary>
    ''' 一覧クラス取得
    ''' </summary>
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Try
            ' The return value is set to Nothing first, so nothing is returned unless the Fill
            ' call at the end succeeds.
            SelectData = Nothing

            '-------------------------------------------------------------------------------
            ' SQL文の作成
            '-------------------------------------------------------------------------------
            Dim sql As New System.Text.StringBuilder

            ' Every column selected here comes from D_SYUSSEKI_S (alias B); D_JIDO_CLASS (alias A)
            ' is joined only to filter and sort by class.
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      B.JidoId")
            sql.AppendLine("     ,B.Gaki")
            sql.AppendLine("     ,B.Jnichi")
            sql.AppendLine("     ,B.Teishi")
            sql.AppendLine("     ,B.Kibiki")
            sql.AppendLine("     ,B.Byouki")
            sql.AppendLine("     ,B.Jiko")
            sql.AppendLine("     ,B.Chikoku")
            sql.AppendLine("     ,B.Soutai")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     D_JIDO_CLASS A ")
            sql.AppendLine(" INNER JOIN ")
            sql.AppendLine("     D_SYUSSEKI_S B ")
            sql.AppendLine(" ON ")
            sql.AppendLine("     A.JidoId = B.JidoId ")
            ' M_CLASS is joined only when no class id is given, because only that branch filters
            ' and sorts on C columns; without this join, those references would fail.
            If String.IsNullOrEmpty(prmClassId) Then
                sql.AppendLine(" INNER JOIN ")
                sql.AppendLine("     M_CLASS C ")
                sql.AppendLine(" ON ")
                sql.AppendLine("     A.ClassId = C.ClassId ")
            End If
            sql.AppendLine(" WHERE ")
            ' The always-true condition lets each following condition begin with AND, whichever
            ' branch adds it.
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            ' The year comes from the global G_Nendo when the list is loaded, so LIST holds only
            ' rows for the year that was set at construction time.
            sql.AppendLine("     B.Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            If Not String.IsNullOrEmpty(prmClassId) Then
                '１クラスを対象とする
                sql.AppendLine(" AND ")
                ' A class id given: only students in that one class are loaded.
                sql.AppendLine("     A.ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmClassId))
            Else
                '学年を対象とする
                sql.AppendLine(" AND ")
                ' No class id: every normal class whose Nen equals the global G_Nen is loaded,
                ' which means the whole grade.
                sql.AppendLine("     C.ClassKbn = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.通常クラス)))
                sql.AppendLine(" AND ")
                sql.AppendLine("     C.Nen = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nen.ToString))
            End If
            sql.AppendLine(" ORDER BY ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                '１クラスを対象とする
                sql.AppendLine("      B.Gaki ")
                sql.AppendLine("     ,A.MeiboNo ")
            Else
                '学年を対象とする
                sql.AppendLine("      C.Kumi ")
                sql.AppendLine("     ,C.ClassId ")
                sql.AppendLine("     ,B.Gaki ")
                sql.AppendLine("     ,A.MeiboNo ")
            End If
            '-------------------------------------------------------------------------------
            ' データの取得
            '-------------------------------------------------------------------------------
            SelectData = _DB.Fill(sql.ToString)

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "データの検索(Function)"
    ''' <summary>
    ''' 指定の条件で検索（子クラス用）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function FindList(ByVal prmJidoId As String) As List(Of JD_SYUSSEKI_S)
        Try
            ''検索文字列の設定
            _FindStructure.JidoId = prmJidoId
            ' -1 turns off the term test in Find, so FindList("A01") returns every term's record
            ' for student A01, in list order. An empty id returns the whole list.
            _FindStructure.Gaki = -1

            ''文字列検索の実行
            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            ' The criteria are kept in the shared _FindStructure field that Find reads, so setting
            ' them and calling FindAll must happen together, with no other search in between.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 指定の条件で検索（単一のデータ）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmJidoId As String, ByVal prmGaki As Integer) As JD_SYUSSEKI_S
        Try
            ''検索文字列の設定
            _FindStructure.JidoId = prmJidoId
            ' The term is matched exactly here, so the first record for that student and term is
            ' returned. An empty prmJidoId matches any student with that term.
            _FindStructure.Gaki = prmGaki

            ''文字列検索の実行
            Dim DAT As List(Of JD_SYUSSEKI_S) = LIST.FindAll(AddressOf Find)
            ' When nothing matches, a new empty record is returned. It is not added to LIST, so
            ' changing it does not change the list unless it is passed to SetData.
            If DAT.Count = 0 Then
                ''取得データがない場合は、新たにインスタンスを生成
                Return New JD_SYUSSEKI_S
            Else
                ''取得データがある場合は、そのインスタンスを使用
                Return DAT.Item(0)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データリストの検索条件
    ''' </summary>
    ''' <param name="x"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Overloads Function Find(ByVal x As JD_SYUSSEKI_S) As Boolean
        Try
            '' データの検索（JidoId,Gaki）
            If x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId) Then
                ' The record must pass both tests: the student test (or an empty id) and the term
                ' test (or -1).
                If x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1 Then
                    Return True
                End If
            End If

            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "データの設定"
    ''' <summary>
    ''' データの設定（存在しない場合は追加、存在する場合は置換）
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal prmDAT As JD_SYUSSEKI_S)
        ''検索文字列の設定
        _FindStructure.JidoId = prmDAT.JidoId
        ' The key is the record's own JidoId and Gaki. An empty JidoId here matches the first
        ' entry with that term, and a Gaki of -1 matches any term.
        _FindStructure.Gaki = prmDAT.Gaki

        ''文字列検索の実行
        Dim DAT As List(Of JD_SYUSSEKI_S) = LIST.FindAll(AddressOf Find)
        ' No match: prmDAT is appended to the end of LIST.
        If DAT.Count = 0 Then
            LIST.Add(prmDAT)
        Else
            ' A match: the first matching entry is replaced at its current index, so list order
            ' stays the same. Any later duplicates are left as they are.
            LIST(LIST.IndexOf(DAT(0))) = prmDAT
        End If
    End Sub
#End Region

#Region "実績データTBLの更新"
    ''' <summary>
    ''' データ(全て)の更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub updateD_SYUSSEKI_S()
        Try

            '' データの更新（リストのデータすべて）
            For Each DAT As JD_SYUSSEKI_S In Me.LIST
                ' Each record is saved through the single-record overload in list order. Each one
                ' costs one existence query plus one INSERT or UPDATE.
                updateD_SYUSSEKI_S(DAT)
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データ(単一)の更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub updateD_SYUSSEKI_S(ByVal prmDAT As JD_SYUSSEKI_S)
        ' The database is checked again for each record, so a record added through SetData and a
        ' record loaded from the table are both saved correctly.
        Try

            '' データの存在チェック
            If Me.ExistData(prmDAT) = False Then
                ''データが存在しない場合は、データを挿入
                Me.InsertData(prmDAT)
            Else
                '' データがある場合は、データ更新
                Me.UpdateData(prmDAT)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 主キーが存在するかの確認
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ExistData(ByVal prmDAT As JD_SYUSSEKI_S) As Boolean
        ' The default is False; the real answer comes from the row count below.
        ExistData = False

        Try

            '-------------------------------------------------------------------------------
            ' SQL文の作成
            '-------------------------------------------------------------------------------
            Dim sql As New System.Text.StringBuilder

            sql.AppendLine(" SELECT ")
            sql.AppendLine("      JidoId ")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     D_SYUSSEKI_S ")
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            ' The key is student id plus year plus term. The year is read from G_Nendo when this
            ' runs, not kept from load time.
            sql.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.JidoId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Gaki = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Gaki.ToString))

            '-------------------------------------------------------------------------------
            ' 取得データの判定
            '-------------------------------------------------------------------------------
            Using T As DataTable = _DB.Fill(sql.ToString)
                ' Any returned row counts as existing, so one or more rows mean the record is
                ' updated instead of inserted.
                Return T.Rows.Count > 0
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データの挿入処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InsertData(ByVal prmDAT As JD_SYUSSEKI_S)

        Try
            '-------------------------------------------------------------------------------
            ' SQL文の作成
            '-------------------------------------------------------------------------------
            Dim sql As New System.Text.StringBuilder

            ' Nendo is not held in the record; the global year is written with it, matching the
            ' key used by ExistData and UpdateData.
            sql.AppendLine(" INSERT INTO D_SYUSSEKI_S ( ")
            sql.AppendLine("      JidoId")
            sql.AppendLine("     ,Nendo")
            sql.AppendLine("     ,Gaki")
            sql.AppendLine("     ,Jnichi")
            sql.AppendLine("     ,Teishi")
            sql.AppendLine("     ,Kibiki")
            sql.AppendLine("     ,Byouki")
            sql.AppendLine("     ,Jiko")
            sql.AppendLine("     ,Chikoku")
            sql.AppendLine("     ,Soutai")
            sql.AppendLine(" ) VALUES ( ")
            sql.AppendLine("      " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.JidoId))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Gaki.ToString))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Jnichi.ToString))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Teishi.ToString))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Kibiki.ToString))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Byouki.ToString))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Jiko.ToString))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Chikoku.ToString))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Soutai.ToString))
            sql.AppendLine(" ) ")

            '-------------------------------------------------------------------------------
            ' SQL文の実行
            '-------------------------------------------------------------------------------
            _DB.Execute(sql.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データの更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateData(ByVal prmDAT As JD_SYUSSEKI_S)
        Try

            '-------------------------------------------------------------------------------
            ' SQL文の作成
            '-------------------------------------------------------------------------------
            Dim sql As New System.Text.StringBuilder

            ' Only the seven count columns are set. The key columns JidoId, Nendo and Gaki appear
            ' only in the WHERE clause, so they never change.
            sql.AppendLine(" UPDATE D_SYUSSEKI_S SET ")
            sql.AppendLine("      Jnichi = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Jnichi.ToString))
            sql.AppendLine("     ,Teishi = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Teishi.ToString))
            sql.AppendLine("     ,Kibiki = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Kibiki.ToString))
            sql.AppendLine("     ,Byouki = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Byouki.ToString))
            sql.AppendLine("     ,Jiko = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Jiko.ToString))
            sql.AppendLine("     ,Chikoku = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Chikoku.ToString))
            sql.AppendLine("     ,Soutai = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Soutai.ToString))
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(prmDAT.JidoId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Gaki = " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Gaki.ToString))

            '-------------------------------------------------------------------------------
            ' SQL文の実行
            '-------------------------------------------------------------------------------
            _DB.Execute(sql.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "出席データの更新処理"
    ''' <summary>
    ''' 集計項目の設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CalcSyusekiVal(ByVal prmCL As ComClass.CL, ByVal Gaki As Integer, ByVal JidoId As String)

        ' Goes through the student list that prmCL.L_JD_BASE.FindList returns for the global class
        ' id, not through LIST. So a LIST entry is recalculated only when its student is in that
        ' list.
        For Each JidoBase As JD_BASE In prmCL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)

            ' An empty JidoId argument recalculates every student; a given id limits the work to
            ' that one student.
            If Not String.IsNullOrEmpty(JidoId) AndAlso JidoId <> JidoBase.JidoId Then
                Continue For
            End If

            ' Gets the record for this student in the requested term. When no record exists,
            ' FindData gives back a new unlisted instance instead of Nothing.
            Dim JD As JD_SYUSSEKI_S = FindData(JidoBase.JidoId, Gaki)

            ' Records with no student id are skipped, so nothing is computed for an empty entry.
            If Not String.IsNullOrEmpty(JD.JidoId) Then
                ' Example: 200 school days minus 2 suspension days minus 3 bereavement days gives
                ' 195 required days. Whether the change reaches the entry in LIST depends on
                ' JD_SYUSSEKI_S being a reference type.
                JD.YouSyuseki = JD.Jnichi - JD.Teishi - JD.Kibiki '要出席 ＝ 授業日数　－　停止　－　忌引
                ' Continuing the example: 195 required days minus 5 sick days minus 1 day for
                ' personal reasons gives 189 days present. These two totals are not written by
                ' InsertData or UpdateData.
                JD.Syuseki = JD.YouSyuseki - JD.Byouki - JD.Jiko '出席 ＝ 要出席　－　欠席　－　事故
            End If
        Next

    End Sub
#End Region

End Class
