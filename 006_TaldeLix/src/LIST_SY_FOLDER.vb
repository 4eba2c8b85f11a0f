''' <summary>
''' Loads every S_FOLDER row once at construction into LIST, sorted by Nen, SubjectCd, JunkyoCd and
''' MondaiKbn, and answers later lookups from that in-memory copy without going back to the
''' database. The constructor stores the connection and calls SelectList, which takes its table from
''' SelectData and maps each row to an SY_FOLDER. FindList and FindData write their criteria into
''' the shared _FindStructure and then pass Find to List.FindAll, so Find reads whatever the last
''' caller set. A value of -1, or an empty JunkyoCd, acts as a wildcard.
''' </summary>
Public Class LIST_SY_FOLDER

#Region "プロパティ"

    ''' <summary>
    ''' The constructor fills this list, and nothing reloads it from the database. Reassigning or
    ''' editing it from outside changes what every later FindList or FindData call sees.
    ''' </summary>
    Public Property LIST() As List(Of SY_FOLDER) = Nothing
    Private _DB As ComLib.DB.clsDB = Nothing
#End Region

#Region "構造体"

    ''' <summary>
    ''' Holds the criteria of the current search. It is needed because a Predicate(Of SY_FOLDER)
    ''' passed to FindAll receives only the element, so Find cannot take the criteria as arguments.
    ''' </summary>
    Private Structure FindStructure
        Dim Nen As Integer
        Dim SubjectCd As Integer
        Dim JunkyoCd As String
        Dim MondaiKbn As Integer
    End Structure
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
            ' Throw without an argument rethrows the same exception with its stack trace intact,
            ' so each of these Try blocks passes every failure straight to the caller.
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
            LIST = New List(Of SY_FOLDER)

            ' データテーブルの取得
            Using dt As DataTable = SelectData()
                ' データの取得
                For Each row As DataRow In dt.Rows

                    Dim obj As New SY_FOLDER()

                    ' コード（Nen）の取り出し
                    obj.Nen = ComShare.clsUtil.gfncNullDefInt(row("Nen").ToString())

                    ' コード（SubjectCd）の取り出し
                    obj.SubjectCd = ComShare.clsUtil.gfncNullDefInt(row("SubjectCd").ToString())

                    ' コード（JunkyoCd）の取り出し
                    obj.JunkyoCd = row("JunkyoCd").ToString()

                    ' コード（MondaiKbn）の取り出し
                    obj.MondaiKbn = ComShare.clsUtil.gfncNullDefInt(row("MondaiKbn").ToString())

                    ' コード（Folder）の取り出し
                    obj.Folder = row("Folder").ToString()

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
            sbSql.AppendLine("      Nen ")
            sbSql.AppendLine("     ,SubjectCd ")
            sbSql.AppendLine("     ,JunkyoCd ")
            sbSql.AppendLine("     ,MondaiKbn ")
            sbSql.AppendLine("     ,Folder ")
            sbSql.AppendLine(" FROM ")
            sbSql.AppendLine("      S_FOLDER ")
            ' This sort order decides which row FindData returns when several match, because LIST
            ' keeps this order and FindAll preserves it.
            sbSql.AppendLine(" ORDER BY ")
            sbSql.AppendLine("      Nen ")
            sbSql.AppendLine("     ,SubjectCd ")
            sbSql.AppendLine("     ,JunkyoCd ")
            sbSql.AppendLine("     ,MondaiKbn ")

            ' SelectList's Using block disposes the returned table after the rows are copied.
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
    '''     指定条件のフォルダリストを返します.</summary>
    ''' <param name="prmNen">検索条件 年</param>
    ''' <returns>フォルダリスト</returns>
    ''' -----------------------------------------------------------------------------
    Public Function FindList(ByVal prmNen As Integer) As List(Of SY_FOLDER)

        Try
            ' リストの取得
            Return FindList(prmNen, -1, String.Empty)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     指定条件のフォルダリストを返します.</summary>
    ''' <param name="prmNen">検索条件 年</param>
    ''' <returns>フォルダリスト</returns>
    ''' -----------------------------------------------------------------------------
    Public Function FindList(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As List(Of SY_FOLDER)

        Try
            ' リストの取得
            Return FindList(prmNen, prmSubjectCd, String.Empty)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     指定条件のフォルダリストを返します.</summary>
    ''' <param name="prmNen">検索条件 年</param>
    ''' <returns>フォルダリスト</returns>
    ''' -----------------------------------------------------------------------------
    Public Function FindList(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer, ByVal prmJunkyoCd As String) As List(Of SY_FOLDER)

        Try
            ' 検索条件の設定
            _FindStructure.Nen = prmNen
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.JunkyoCd = prmJunkyoCd
            ' MondaiKbn is reset to -1 on every call, so a value left by an earlier FindData call
            ' cannot narrow this search.
            _FindStructure.MondaiKbn = -1

            ' リストの取得
            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     指定条件のフォルダオブジェクトを返します.</summary>
    ''' <param name="prmNen">検索条件 年</param>
    ''' <returns>フォルダマスタオブジェクト</returns>
    ''' -----------------------------------------------------------------------------
    Public Function FindData(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer, ByVal prmJunkyoCd As String, ByVal prmMondaiKbn As Integer) As SY_FOLDER

        Try
            ' 検索条件の設定
            _FindStructure.Nen = prmNen
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.JunkyoCd = prmJunkyoCd
            ' All four criteria are set on every call, so none carries over from an earlier
            ' search. Passing -1, or an empty JunkyoCd, still acts as a wildcard here.
            _FindStructure.MondaiKbn = prmMondaiKbn

            ' オブジェクトの生成
            Dim ret As SY_FOLDER

            ' オブジェクトの取得
            Dim lstStudent As List(Of SY_FOLDER) = LIST.FindAll(AddressOf Find)

            ' 確認
            If lstStudent.Count = 0 Then
                ' データがない場合
                ret = New SY_FOLDER()
            Else
                ' 初めのデータを設定
                ret = lstStudent(0)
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
    Private Function Find(ByVal x As SY_FOLDER) As Boolean

        Try
            ' 検索
            If (x.Nen = _FindStructure.Nen OrElse _FindStructure.Nen = -1) AndAlso _
                        (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1) AndAlso _
                        (x.JunkyoCd = _FindStructure.JunkyoCd OrElse _FindStructure.JunkyoCd = String.Empty) AndAlso _
                        (x.MondaiKbn = _FindStructure.MondaiKbn OrElse _FindStructure.MondaiKbn = -1) Then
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
