' Holds the monthly attendance records of D_SYUSSEKI_M for the year in GL.clsGlobal.G_Nendo. It
' loads them for one class or for every current class of the global grade, looks them up by child,
' term and month, saves them back as insert-or-update, and derives and totals attendance figures.
' Loading runs constructor, then SelectList, then SelectData, which fills LIST. FindList, FindData
' and SetData all search LIST through Find, which reads its keys from the shared _FindStructure
' field, so each caller sets all three keys just before FindAll. GakiValue and SumValue total
' YouSyuseki and Syuseki, which only CalcSyusekiVal sets, so it must run first for those totals to
' mean anything.
Imports ComShare
Imports ComShare.clsUtil

''' <summary>
''' 児童クラスリスト情報クラス(D_SYUSSEKI_M)
''' </summary>
Public Class LIST_JD_SYUSSEKI_M
    ''' <summary>
    ''' Replaced by a new list on every SelectList, so a reference taken before a reload still
    ''' points at the old list. Order is the SQL ORDER BY order, with SetData appending new keys at
    ''' the end, and FindData returns the first match in this order.
    ''' </summary>
    Public Property LIST As List(Of JD_SYUSSEKI_M) = Nothing
    ''' <summary>
    ''' Set only by the DB constructor; with the parameterless constructor it stays Nothing, and
    ''' SelectData and the save methods cannot run.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB = Nothing

#Region " 機能：コンストラクタ "
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks>1.初期処理を行う。</remarks>
    Public Sub New()
        ' Starts with an empty list and no database, so records arrive only through SetData or by
        ' assigning LIST.
        LIST = New List(Of JD_SYUSSEKI_M)
    End Sub
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">DB情報</param>
    ''' <param name="prmClassId">クラスID</param>
    ''' <remarks>1.対象テーブルのデータを選択し、リストに追加する。</remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmClassId As String)
        Try
            'メイン処理
            ''DB情報を記憶
            _DB = prmDB
            ''対象テーブルのデータを選択し、リストに追加する。
            Call SelectList(prmClassId)

        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its stack trace intact; the Try blocks
            ' in this class add no handling of their own.
            Throw
        End Try

    End Sub
#End Region

#Region "　SELECT"

    ''' <summary>
    ''' 指定クラスの生徒リストを取得する
    ''' </summary>
    ''' <param name="prmClassId">条件：クラスID</param>
    Private Sub SelectList(ByVal prmClassId As String)
        ' Builds a new LIST rather than clearing the old one, with one JD_SYUSSEKI_M per result
        ' row, keyed by JidoId, Gaki and Month.
        Try
            'メイン処理
            ''リスト初期化
            LIST = New List(Of JD_SYUSSEKI_M)

            ''児童情報読み込み
            Using IS_DR As DataTable = SelectData(prmClassId)
                For Each IS_ROW As DataRow In IS_DR.Rows
                    '取得した１レコード分の情報のインスタンスを生成
                    Dim DAT As New JD_SYUSSEKI_M
                    DAT.JidoId = IS_ROW("JidoId").ToString
                    ' DBNull.ToString gives an empty string, so gfncNullDefInt is what turns a
                    ' NULL count column into an Integer.
                    DAT.Gaki = gfncNullDefInt(IS_ROW("Gaki").ToString)
                    DAT.Month = gfncNullDefInt(IS_ROW("Month").ToString)
                    DAT.Jnichi = gfncNullDefInt(IS_ROW("Jnichi").ToString)
                    DAT.Teishi = gfncNullDefInt(IS_ROW("Teishi").ToString)
                    DAT.Kibiki = gfncNullDefInt(IS_ROW("Kibiki").ToString)
                    DAT.Byouki = gfncNullDefInt(IS_ROW("Byouki").ToString)
                    DAT.Jiko = gfncNullDefInt(IS_ROW("Jiko").ToString)
                    DAT.Chikoku = gfncNullDefInt(IS_ROW("Chikoku").ToString)
                    DAT.Soutai = gfncNullDefInt(IS_ROW("Soutai").ToString)
                    ''指定クラスの生徒データをリストに追加
                    LIST.Add(DAT)
                Next IS_ROW
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 指定クラスの生徒出席簿マスターを取得する
    ''' </summary>
    ''' <param name="prmClassId">条件：クラスID</param>
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        ' Builds one of two query shapes. With a class ID it returns that class's rows; without
        ' one it returns rows of every class whose M_CLASS row has the current-class kind and the
        ' grade in GL.clsGlobal.G_Nen. Both shapes are limited to the year in G_Nendo.
        Try
            'メイン処理
            SelectData = Nothing
            ''生徒出席簿マスターを取得する。
            Dim StrSQL As New System.Text.StringBuilder
            StrSQL.AppendLine(" SELECT ")
            StrSQL.AppendLine("      B.JidoId")
            StrSQL.AppendLine("     ,B.Gaki")
            StrSQL.AppendLine("     ,B.Month")
            StrSQL.AppendLine("     ,B.Jnichi")
            StrSQL.AppendLine("     ,B.Teishi")
            StrSQL.AppendLine("     ,B.Kibiki")
            StrSQL.AppendLine("     ,B.Byouki")
            StrSQL.AppendLine("     ,B.Jiko")
            StrSQL.AppendLine("     ,B.Chikoku")
            StrSQL.AppendLine("     ,B.Soutai")
            StrSQL.AppendLine(" FROM ")
            StrSQL.AppendLine("     D_JIDO_CLASS A ")
            StrSQL.AppendLine(" INNER JOIN ")
            StrSQL.AppendLine("     D_SYUSSEKI_M B ")
            StrSQL.AppendLine(" ON ")
            StrSQL.AppendLine("     A.JidoId = B.JidoId ")
            ' M_CLASS is joined only when no class ID is given, because only that branch's WHERE
            ' and ORDER BY refer to alias C. The three IsNullOrEmpty tests must stay in step, or
            ' the SQL names an alias it never defined.
            If String.IsNullOrEmpty(prmClassId) Then
                StrSQL.AppendLine(" INNER JOIN ")
                StrSQL.AppendLine("     M_CLASS C ")
                StrSQL.AppendLine(" ON ")
                StrSQL.AppendLine("     A.ClassId = C.ClassId ")
            End If
            StrSQL.AppendLine(" WHERE ")
            ' 0 = 0 is always true, so every following condition can start with AND.
            StrSQL.AppendLine("     0 = 0 ")
            StrSQL.AppendLine(" AND ")
            StrSQL.AppendLine("     B.Nendo = " & gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            If Not String.IsNullOrEmpty(prmClassId) Then
                StrSQL.AppendLine(" AND ")
                StrSQL.AppendLine("     A.ClassId = " & gfncNullCnvStr(prmClassId))
            Else
                StrSQL.AppendLine(" AND ")
                StrSQL.AppendLine("     C.ClassKbn = " & gfncNullCnvInt(CS.InputCharTypeExtend.ToID(CS.clsCst.クラス区分.現クラス)))
                StrSQL.AppendLine(" AND ")
                StrSQL.AppendLine("     C.Nen = " & gfncNullCnvInt(GL.clsGlobal.G_Nen.ToString))
            End If
            StrSQL.AppendLine(" ORDER BY ")
            ' A single class sorts by term, roll number, then month. All classes sort by Kumi and
            ' ClassId first, so each class's children stay together.
            If Not String.IsNullOrEmpty(prmClassId) Then
                StrSQL.AppendLine("      B.Gaki ")
                StrSQL.AppendLine("     ,A.MeiboNo ")
                StrSQL.AppendLine("     ,B.Month ")
            Else
                StrSQL.AppendLine("      C.Kumi ")
                StrSQL.AppendLine("     ,C.ClassId ")
                StrSQL.AppendLine("     ,B.Gaki ")
                StrSQL.AppendLine("     ,A.MeiboNo ")
                StrSQL.AppendLine("     ,B.Month ")
            End If
            ' The DataTable returned here is disposed by the Using block in SelectList.
            Return _DB.Fill(StrSQL.ToString)

        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "　FIND"
    ''' <summary>
    ''' FIND文用構造体
    ''' </summary>
    Private Structure FindStructure
        ''' <summary>
        ''' Search keys read by Find. An empty JidoId, or -1 in Gaki or Month, means that key is not
        ''' checked.
        ''' </summary>
        Dim JidoId As String
        Dim Gaki As Integer
        Dim Month As Integer
    End Structure

    ''' <summary>
    ''' List.FindでデリゲートとしてFind関数を渡すため値の入れ物を定義する
    ''' </summary>
    Dim _FindStructure As New FindStructure

    ''' <summary>
    ''' リストデータ取得
    ''' </summary>
    ''' <param name="prmJidoId">子供ID</param>
    ''' <returns>リスト</returns>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_SYUSSEKI_M)
        ' Gaki -1 switches the term check off, so this returns every record of the child in LIST
        ' order.
        Try
            'メイン処理
            FindList = FindList(prmJidoId, -1)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' リストデータを取得する
    ''' </summary>
    ''' <param name="prmJidoId">条件：生徒ID</param>
    ''' <param name="prmGaki">条件：学期</param>
    ''' <returns>リスト</returns>
    Public Function FindList(ByVal prmJidoId As String, _
                             ByVal prmGaki As Integer) As List(Of JD_SYUSSEKI_M)
        Try
            'メイン処理
            ''リストを検索するにあたり条件となる値を記憶する。
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            ' Month is reset to -1 because the shared _FindStructure may still hold a month from
            ' an earlier FindData or SetData call.
            _FindStructure.Month = -1
            ''この関数にマッチした値のリストを返却する
            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 単一レコード取得
    ''' </summary>
    ''' <param name="prmJidoId">子供ID</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmMonth">月</param>
    ''' <returns>データ</returns>
    Public Function FindData(ByVal prmJidoId As String,
                             ByVal prmGaki As Integer,
                             ByVal prmMonth As Integer) As JD_SYUSSEKI_M
        Try
            'メイン処理
            ''リストを検索するにあたり条件となる値を記憶する。
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            _FindStructure.Month = prmMonth
            ''この関数にマッチした値のリストを返却する
            Dim rtn As List(Of JD_SYUSSEKI_M) = LIST.FindAll(AddressOf Find)

            ' A miss returns a fresh JD_SYUSSEKI_M instead of Nothing, so GakiValue and SumValue
            ' test its JidoId rather than test for Nothing. With duplicate keys, the first record
            ' in LIST order wins.
            If rtn.Count = 0 Then
                Return New JD_SYUSSEKI_M
            Else
                Return rtn.Item(0)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' キー項目が一致するデータを返す
    ''' </summary>
    ''' <param name="x">判定対象</param>
    ''' <returns>True:一致/False不一致</returns>
    Private Function Find(ByVal x As JD_SYUSSEKI_M) As Boolean
        ' In VB, AndAlso binds tighter than OrElse, so the test is three separate mismatch checks:
        ' JidoId differs and a JidoId was given; Gaki differs and is not -1; Month differs and is
        ' not -1. For example, keys ("A", 2, -1) accept A's term-2 records for any month.
        Try
            'メイン処理
            ''比較を行う。
            If x.JidoId <> _FindStructure.JidoId AndAlso _
               Not String.IsNullOrEmpty(_FindStructure.JidoId) OrElse _
               (x.Gaki <> _FindStructure.Gaki AndAlso _FindStructure.Gaki <> -1) OrElse _
               (x.Month <> _FindStructure.Month AndAlso _FindStructure.Month <> -1) Then
                Return False
            End If

            'キー項目が一致
            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region " 機能：値設定処理 "
    ''' <summary>
    ''' 値設定処理
    ''' </summary>
    ''' <param name="prmDAT">設定するデータ</param>
    ''' <remarks>1.設定処理を行う。</remarks>
    Public Sub SetData(ByVal prmDAT As JD_SYUSSEKI_M)
        ' Searches with prmDAT's own keys. An empty JidoId, or -1 in its Gaki or Month, acts as a
        ' wildcard and matches the first record that fits the other keys.
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.Gaki = prmDAT.Gaki
        _FindStructure.Month = prmDAT.Month

        'この関数にマッチした値のリストを返却する
        Dim fndData As List(Of JD_SYUSSEKI_M) = LIST.FindAll(AddressOf Find)

        If fndData.Count = 0 Then
            LIST.Add(prmDAT)
        Else
            ' Replaces the first match where it stands, keeping its position in LIST; IndexOf
            ' finds that position.
            LIST(LIST.IndexOf(fndData(0))) = prmDAT
        End If
    End Sub
#End Region

#Region "　INSERT,UPDATE"


    ''' <summary>
    ''' 全てのデータを対象テーブルに登録する
    ''' </summary>
    Public Sub updateD_SYUSSEKI_M()
        Try
            ' Each record is written with its own statements in LIST order, and an exception ends
            ' the loop at that record.
            For Each DAT As JD_SYUSSEKI_M In LIST
                updateD_SYUSSEKI_M(DAT)
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データを対象テーブルに登録する
    ''' </summary>
    Public Sub updateD_SYUSSEKI_M(ByVal prmDAT As JD_SYUSSEKI_M)
        ' Upsert keyed on JidoId, Gaki, Month and the global year. ExistData runs a SELECT first,
        ' so each record costs two statements.
        Try
            'メイン処理
            If Not ExistData(prmDAT) Then
                ''データが存在しない場合は挿入する
                InsertData(prmDAT)
            Else
                ''データが存在する場合は更新する
                UpdateData(prmDAT)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 指定のデータが存在するか否か返す
    ''' </summary>
    ''' <returns>True：存在/False：存在しない</returns>
    Private Function ExistData(ByVal prmDAT As JD_SYUSSEKI_M) As Boolean
        ' Uses the same key columns as InsertData and UpdateData; Nendo comes from
        ' GL.clsGlobal.G_Nendo, not from prmDAT.
        ExistData = False
        Try
            Dim StrSQL As New System.Text.StringBuilder
            StrSQL.AppendLine(" SELECT ")
            StrSQL.AppendLine("      JidoId ")
            StrSQL.AppendLine(" FROM ")
            StrSQL.AppendLine("     D_SYUSSEKI_M ")
            StrSQL.AppendLine(" WHERE ")
            StrSQL.AppendLine("     0 = 0 ")
            StrSQL.AppendLine(" AND ")
            StrSQL.AppendLine("     JidoId = " & gfncNullCnvStr(prmDAT.JidoId))
            StrSQL.AppendLine(" AND ")
            StrSQL.AppendLine("     Nendo = " & gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            StrSQL.AppendLine(" AND ")
            StrSQL.AppendLine("     Gaki = " & gfncNullCnvInt(prmDAT.Gaki.ToString))
            StrSQL.AppendLine(" AND ")
            StrSQL.AppendLine("     Month = " & gfncNullCnvInt(prmDAT.Month.ToString))
            'データの件数が０件でない場合は、trueを返す。
            Using IS_DR As DataTable = _DB.Fill(StrSQL.ToString)
                ' Any matching row counts as existing, whatever the row count.
                Return IS_DR.Rows.Count > 0
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データを対象テーブルに挿入する
    ''' </summary>
    Private Sub InsertData(ByVal prmDAT As JD_SYUSSEKI_M)
        Try
            Dim StrSQL As New System.Text.StringBuilder
            ' Writes the keys and the seven count columns. YouSyuseki and Syuseki, which
            ' CalcSyusekiVal computes, are not stored.
            StrSQL.AppendLine(" INSERT INTO D_SYUSSEKI_M ( ")
            StrSQL.AppendLine("      JidoId")
            StrSQL.AppendLine("     ,Nendo")
            StrSQL.AppendLine("     ,Gaki")
            StrSQL.AppendLine("     ,Month")
            StrSQL.AppendLine("     ,Jnichi")
            StrSQL.AppendLine("     ,Teishi")
            StrSQL.AppendLine("     ,Kibiki")
            StrSQL.AppendLine("     ,Byouki")
            StrSQL.AppendLine("     ,Jiko")
            StrSQL.AppendLine("     ,Chikoku")
            StrSQL.AppendLine("     ,Soutai")
            StrSQL.AppendLine(" ) VALUES ( ")
            StrSQL.AppendLine("      " & gfncNullCnvStr(prmDAT.JidoId))
            StrSQL.AppendLine("     ," & gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            StrSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Gaki.ToString))
            StrSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Month.ToString))
            StrSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Jnichi.ToString))
            StrSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Teishi.ToString))
            StrSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Kibiki.ToString))
            StrSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Byouki.ToString))
            StrSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Jiko.ToString))
            StrSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Chikoku.ToString))
            StrSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Soutai.ToString))
            StrSQL.AppendLine(" ) ")
            _DB.Execute(StrSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データを対象テーブルに更新する
    ''' </summary>
    Private Sub UpdateData(ByVal prmDAT As JD_SYUSSEKI_M)
        Try
            Dim StrSQL As New System.Text.StringBuilder
            ' Only the seven counts change; the key columns in the WHERE stay as they are.
            StrSQL.AppendLine(" UPDATE D_SYUSSEKI_M SET ")
            StrSQL.AppendLine("      Jnichi = " & gfncNullCnvInt(prmDAT.Jnichi.ToString))
            StrSQL.AppendLine("     ,Teishi = " & gfncNullCnvInt(prmDAT.Teishi.ToString))
            StrSQL.AppendLine("     ,Kibiki = " & gfncNullCnvInt(prmDAT.Kibiki.ToString))
            StrSQL.AppendLine("     ,Byouki = " & gfncNullCnvInt(prmDAT.Byouki.ToString))
            StrSQL.AppendLine("     ,Jiko = " & gfncNullCnvInt(prmDAT.Jiko.ToString))
            StrSQL.AppendLine("     ,Chikoku = " & gfncNullCnvInt(prmDAT.Chikoku.ToString))
            StrSQL.AppendLine("     ,Soutai = " & gfncNullCnvInt(prmDAT.Soutai.ToString))
            StrSQL.AppendLine(" WHERE ")
            StrSQL.AppendLine("     0 = 0 ")
            StrSQL.AppendLine(" AND ")
            StrSQL.AppendLine("     JidoId = " & gfncNullCnvStr(prmDAT.JidoId))
            StrSQL.AppendLine(" AND ")
            StrSQL.AppendLine("     Nendo = " & gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            StrSQL.AppendLine(" AND ")
            StrSQL.AppendLine("     Gaki = " & gfncNullCnvInt(prmDAT.Gaki.ToString))
            StrSQL.AppendLine(" AND ")
            StrSQL.AppendLine("     Month = " & gfncNullCnvInt(prmDAT.Month.ToString))
            _DB.Execute(StrSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region " 機能：出席計算処理 "
    ''' <summary>
    ''' 出席計算処理(要出席日数,登園日数)
    ''' </summary>
    ''' <param name="prmCL">クラス情報</param>
    ''' <param name="Gaki">学期</param>
    ''' <param name="Month">月(-1:全ての月)</param>
    ''' <param name="JidoId">子供ID(空:全ての子供)</param>
    ''' <remarks>1.対象クラスの子供ごとにD_SYUSSEKI_Mのデータを取得する。
    '''          2.出席計算処理を行い、各項目に値設定する。(要出席日数,登園日数)</remarks>
    Public Sub CalcSyusekiVal(ByVal prmCL As CL,
                              ByVal Gaki As Integer,
                              ByVal Month As Integer,
                              ByVal JidoId As String)

        ' Children come from the global class GL.clsGlobal.G_ClassId, so records in LIST for other
        ' children are left untouched. For each selected record with a JidoId, YouSyuseki = Jnichi
        ' - Teishi - Kibiki and Syuseki = YouSyuseki - Byouki - Jiko. For example, 20 - 1 - 2
        ' gives 17 required days, and 17 - 3 - 1 gives 13 attended.
        For Each JD_BASE_DAT As JD_BASE In prmCL.L_JD_BASE.FindList(GL.clsGlobal.G_ClassId)
            '特定の生徒の計算をする場合
            If Not String.IsNullOrEmpty(JidoId) AndAlso JidoId <> JD_BASE_DAT.JidoId Then
                ' A non-empty JidoId limits the run to that child; an empty one processes every
                ' child of the class.
                Continue For
            End If

            ' Gaki -1 covers every term through Find's wildcard. Months are filtered below rather
            ' than in FindList, so Month -1 keeps every month.
            For Each JD_SYUSSEKI_M_DAT As JD_SYUSSEKI_M In Me.FindList(JD_BASE_DAT.JidoId, Gaki)
                '特定の月の計算をする場合
                If Month <> -1 AndAlso Month <> JD_SYUSSEKI_M_DAT.Month Then
                    Continue For
                End If

                'D_SYUSSEKI_M作成件数チェック(データがないと計算してもしょうがないため)
                If Not String.IsNullOrEmpty(JD_SYUSSEKI_M_DAT.JidoId) Then

                    'Set:要出席日数
                    JD_SYUSSEKI_M_DAT.YouSyuseki = JD_SYUSSEKI_M_DAT.Jnichi - JD_SYUSSEKI_M_DAT.Teishi - JD_SYUSSEKI_M_DAT.Kibiki
                    'Set:登園日数
                    JD_SYUSSEKI_M_DAT.Syuseki = JD_SYUSSEKI_M_DAT.YouSyuseki - JD_SYUSSEKI_M_DAT.Byouki - JD_SYUSSEKI_M_DAT.Jiko
                End If


            Next
        Next

    End Sub
#End Region

#Region " 集計処理 "
    ''' <summary>
    ''' 指定の学期の合計値を計算するための処理(GakiValue)
    ''' </summary>
    ''' <param name="prmJidoId">子供ID</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmMonth1">開始月</param>
    ''' <param name="prmMonth2">終了月</param>
    ''' <remarks>1.戻り値を新規作成する。
    '''          2.対象の学期の合計を集計する。</remarks>
    Public Function GakiValue(ByVal prmJidoId As String,
                              ByVal prmGaki As Integer,
                              ByVal prmMonth1 As Integer,
                              ByVal prmMonth2 As Integer) As JD_SYUSSEKI_S

        ' JidoId is set on the result only once some month has a record, so a child with no data
        ' comes back without one.
        GakiValue = New JD_SYUSSEKI_S

        ' Walks an inclusive month range upward without wrapping: 4 to 7 looks up months 4, 5, 6
        ' and 7 of prmGaki, while 12 to 3 makes no iterations and returns the fresh result.
        For Nmonth As Integer = prmMonth1 To prmMonth2
            Dim DataST As JD_SYUSSEKI_M = FindData(prmJidoId,
                                                   prmGaki,
                                                   Nmonth)


            ' Months whose record carries no JidoId are skipped, so they add nothing to the
            ' totals.
            If String.IsNullOrEmpty(DataST.JidoId) Then
                Continue For
            End If

            'データがある場合は加算する
            GakiValue.JidoId = prmJidoId
            ' SumNisuu treats -1 as "no value", so a -1 field in one month does not lower the
            ' total.
            GakiValue.Jnichi = SumNisuu(GakiValue.Jnichi, DataST.Jnichi)
            GakiValue.YouSyuseki = SumNisuu(GakiValue.YouSyuseki, DataST.YouSyuseki)
            GakiValue.Byouki = SumNisuu(GakiValue.Byouki, DataST.Byouki)
            GakiValue.Jiko = SumNisuu(GakiValue.Jiko, DataST.Jiko)
            GakiValue.Syuseki = SumNisuu(GakiValue.Syuseki, DataST.Syuseki)
            GakiValue.Teishi = SumNisuu(GakiValue.Teishi, DataST.Teishi)
            GakiValue.Kibiki = SumNisuu(GakiValue.Kibiki, DataST.Kibiki)
            GakiValue.Chikoku = SumNisuu(GakiValue.Chikoku, DataST.Chikoku)
            GakiValue.Soutai = SumNisuu(GakiValue.Soutai, DataST.Soutai)

        Next

        Return GakiValue

    End Function

    ''' <summary>
    ''' 戻り値をJD_SYUSSEKI_MとするSUM
    ''' </summary>
    ''' <param name="prmJidoId">子供ID</param>
    ''' <param name="prmTC_INFO">X学期の期間判定の元</param>
    ''' <param name="prmGaki">何学期時点での情報を指定</param>
    ''' <param name="prmMonth">集計する月</param>
    ''' <returns>集計結果</returns>
    Public Function SumValue(ByVal prmJidoId As String, _
                             ByVal prmTC_INFO As ComTeacher.TC_INFO, _
                             ByVal prmGaki As Integer, _
                             ByVal prmMonth As Integer) As JD_SYUSSEKI_M

        ' Totals one month, prmMonth, across terms prmGaki down to 1, rather than totalling months
        ' within a term.
        SumValue = New JD_SYUSSEKI_M

        For Gaki As Integer = prmGaki To 1 Step -1
            '学期の期間に属していない場合
            If Not prmTC_INFO Is Nothing Then
                ' With prmTC_INFO, a term counts only if prmMonth lies in its F..T range, and
                ' terms above 3 get no range check. For example, with prmGaki 2, prmMonth 9, term
                ' 1 = 4..7 and term 2 = 9..12, term 2 is added and term 1 skipped. Without
                ' prmTC_INFO, every term from prmGaki down to 1 is looked up.
                Select Case Gaki
                    Case 1
                        If Not (prmMonth >= prmTC_INFO.F1 AndAlso prmMonth <= prmTC_INFO.T1) Then
                            Continue For
                        End If
                    Case 2
                        If Not (prmMonth >= prmTC_INFO.F2 AndAlso prmMonth <= prmTC_INFO.T2) Then
                            Continue For
                        End If
                    Case 3
                        If Not (prmMonth >= prmTC_INFO.F3 AndAlso prmMonth <= prmTC_INFO.T3) Then
                            Continue For
                        End If
                End Select
            End If

            Dim DataST As JD_SYUSSEKI_M = FindData(prmJidoId,
                                                   Gaki,
                                                   prmMonth)


            ' A term with no record for this month adds nothing.
            If String.IsNullOrEmpty(DataST.JidoId) Then
                Continue For
            End If

            'データがある場合は加算する
            SumValue.JidoId = prmJidoId
            SumValue.Jnichi = SumNisuu(SumValue.Jnichi, DataST.Jnichi)
            SumValue.YouSyuseki = SumNisuu(SumValue.YouSyuseki, DataST.YouSyuseki)
            SumValue.Byouki = SumNisuu(SumValue.Byouki, DataST.Byouki)
            SumValue.Jiko = SumNisuu(SumValue.Jiko, DataST.Jiko)
            SumValue.Syuseki = SumNisuu(SumValue.Syuseki, DataST.Syuseki)
            SumValue.Teishi = SumNisuu(SumValue.Teishi, DataST.Teishi)
            SumValue.Kibiki = SumNisuu(SumValue.Kibiki, DataST.Kibiki)
            SumValue.Chikoku = SumNisuu(SumValue.Chikoku, DataST.Chikoku)
            SumValue.Soutai = SumNisuu(SumValue.Soutai, DataST.Soutai)

        Next

        Return SumValue

    End Function

    ''' <summary>
    ''' 日数の加算処理
    ''' </summary>
    ''' <param name="intValue1">加算される数</param>
    ''' <param name="intValue2">加算する数</param>
    ''' <returns>加算結果</returns>
    Private Function SumNisuu(ByVal intValue1 As Integer, _
                              ByVal intValue2 As Integer) As Integer
        ' -1 marks a missing count: (-1, 5) gives 5, (5, -1) gives 5, (5, 3) gives 8, and (-1, -1)
        ' stays -1.
        If intValue1 = -1 Then
            intValue1 = intValue2
        ElseIf intValue2 <> -1 Then
            intValue1 += intValue2
        End If

        Return intValue1
    End Function
#End Region

End Class
