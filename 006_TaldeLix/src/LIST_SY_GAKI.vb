''' <summary>
''' Loads the S_GAKI rows once at construction into LIST, sorted by Gaki then Gakisei, and leaves
''' out the rows where Gakisei is 1 or 2 and Gaki is 3. The constructor calls SelectList, which
''' turns the table from SelectData into SY_GAKI objects. FindList and FindData place Gakisei and
''' Gaki criteria in the shared _FindStructure before calling List.FindAll with Find, so both fields
''' must be set before each search. A value of -1 in either field matches every value.
''' </summary>
Public Class LIST_SY_GAKI

#Region "プロパティ"

    ''' <summary>
    ''' Lookups read only this in-memory copy. Rows changed in S_GAKI after construction are not
    ''' seen until a new instance is built.
    ''' </summary>
    Public Property LIST() As List(Of SY_GAKI) = Nothing
    Private _DB As ComLib.DB.clsDB = Nothing
#End Region

#Region "構造体"

    Private Structure FindStructure
        Dim Gakisei As Integer
        Dim Gaki As Integer
    End Structure
    ''' <summary>
    ''' Every FindList(prmGakisei, prmGaki) and FindData call overwrites both fields before FindAll
    ''' runs, so no earlier criterion carries over.
    ''' </summary>
    Private _FindStructure As New FindStructure

#End Region

#Region "コンストラクタ"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     インスタンスを初期化します.</summary>
    ''' -----------------------------------------------------------------------------
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)

        Try
            'DBのセット
            _DB = prmDB

            ' リストの生成
            Call SelectList()

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "リスト取得処理"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     リスト情報のセットを行います.</summary>
    ''' -----------------------------------------------------------------------------
    Private Sub SelectList()

        Try
            ' リストの生成
            LIST = New List(Of SY_GAKI)

            ' データテーブルの取得
            Using dt As DataTable = SelectData()
                ' データの取得
                For Each row As DataRow In dt.Rows

                    Dim obj As New SY_GAKI

                    ' 学期コードの取り出し
                    obj.Gaki = ComShare.clsUtil.gfncNullDefInt(row("Gaki").ToString())

                    ' 学期制の取り出し
                    obj.Gakisei = ComShare.clsUtil.gfncNullDefInt(row("Gakisei").ToString())

                    ' 学期名称の取り出し
                    obj.NmGaki = row("NmGaki").ToString()

                    ' 学期略称1の取り出し
                    obj.NmGakiOmit1 = row("NmGakiOmit1").ToString()

                    ' 学期略称2の取り出し
                    obj.NmGakiOmit2 = row("NmGakiOmit2").ToString()

                    ' 学期名称（スペース）の取り出し
                    obj.NmGakiSpace = row("NmGakiSpace").ToString()

                    ' リストに追加
                    LIST.Add(obj)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     DBからデータテーブルに情報を取得します.</summary>
    ''' <returns>取得したデータテーブル</returns>
    ''' -----------------------------------------------------------------------------
    Private Function SelectData() As DataTable

        Try

            ' データテーブルの作成
            Dim dt As DataTable = Nothing

            ' SQL文の生成
            Dim sbSql As New System.Text.StringBuilder()

            ' SQL文の作成
            sbSql.AppendLine(" SELECT ")
            sbSql.AppendLine("      Gaki ")
            sbSql.AppendLine("     ,Gakisei ")
            sbSql.AppendLine("     ,NmGaki ")
            sbSql.AppendLine("     ,NmGakiOmit1 ")
            sbSql.AppendLine("     ,NmGakiOmit2 ")
            sbSql.AppendLine("     ,NmGakiSpace ")
            sbSql.AppendLine(" FROM ")
            sbSql.AppendLine("     S_GAKI ")
            ' 学校16区分 対応
            sbSql.AppendLine(" WHERE ")
            ' The excluded rows never reach LIST, so FindData(1, 3) and FindData(2, 3) find
            ' nothing and return an empty SY_GAKI.
            sbSql.AppendLine("     NOT (Gakisei IN (1,2) AND Gaki = 3) ")
            ' Within one Gakisei, the rows come out in ascending Gaki order. For example,
            ' FindList(3) returns that Gakisei's rows starting from the lowest Gaki.
            sbSql.AppendLine(" ORDER BY ")
            sbSql.AppendLine("      Gaki ")
            sbSql.AppendLine("     ,Gakisei ")

            dt = _DB.Fill(sbSql.ToString())

            ' データテーブルの返送
            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "オブジェクト取得処理"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     指定学期制のリストを返します.</summary>
    ''' <param name="prmGakisei">検索条件 学期制</param>
    ''' <returns>学期リスト</returns>
    ''' -----------------------------------------------------------------------------
    Public Function FindList(ByVal prmGakisei As Integer) As List(Of SY_GAKI)

        Try
            ' リストの取得
            Return FindList(prmGakisei, -1)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     指定学期コードのリストを返します.</summary>
    ''' <param name="prmGakisei">検索条件 学期制</param>
    ''' <returns>学期リスト</returns>
    ''' -----------------------------------------------------------------------------
    Public Function FindList(ByVal prmGakisei As Integer, ByVal prmGaki As Integer) As List(Of SY_GAKI)

        Try
            ' 検索条件の設定
            _FindStructure.Gakisei = prmGakisei
            _FindStructure.Gaki = prmGaki

            ' リストの取得
            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     指定学期コードのオブジェクトを返します.</summary>
    ''' <param name="prmGakisei">検索条件 学期制</param>
    ''' <returns>学期マスタオブジェクト</returns>
    ''' -----------------------------------------------------------------------------
    Public Function FindData(ByVal prmGakisei As Integer, ByVal prmGaki As Integer) As SY_GAKI

        Try
            ' 検索条件の設定
            _FindStructure.Gakisei = prmGakisei
            _FindStructure.Gaki = prmGaki

            ' オブジェクトの生成
            Dim ret As SY_GAKI

            ' オブジェクトの取得
            Dim lstScore As List(Of SY_GAKI) = LIST.FindAll(AddressOf Find)

            ' 確認
            If lstScore.Count = 0 Then
                ' データがない場合
                ret = New SY_GAKI()
            Else
                ' 初めのデータを設定
                ret = lstScore(0)
            End If

            ' オブジェクトの返送
            Return ret

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     実際の検索処理を行います.</summary>
    ''' <param name="x">検索対象のオブジェクト</param>
    ''' <returns>検索条件に一致した場合、TRUE 以外、FALSE</returns>
    ''' -----------------------------------------------------------------------------
    Private Function Find(ByVal x As SY_GAKI) As Boolean

        Try
            ' 検索
            If (x.Gakisei = _FindStructure.Gakisei OrElse _FindStructure.Gakisei = -1) AndAlso _
                                (x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

End Class
