' Loads every row of the S_DEFAULT_FUKUNAME table into an in-memory list once, when the object is
' constructed, and answers later searches from that list without going back to the database. The
' constructor stores the connection and calls SelectList, which turns the DataTable from
' SelectData into typed items in the SQL sort order. FindList and FindData write their criteria
' into the shared _FindStructure field and then hand the private Find predicate to List.FindAll,
' so the criteria must be set before each FindAll call. A criterion of -1 matches any value.
Imports ComLib.DB
Imports ComShare

''' <summary>
''' S_DEFAULT_FUKUNAMEリストクラス
''' </summary>
''' <remarks></remarks>
Public Class LIST_SY_DEFAULT_FUKUNAME

    ''' <summary>S_DEFAULT_FUKUNAMEリスト</summary>
    Public Property LIST As List(Of SY_DEFAULT_FUKUNAME) = Nothing

    ''' <summary>DB</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>検索条件構造体</summary>
    Private _FindStructure As New FindStructure

    ''' <summary>検索条件構造体</summary>
    Private Structure FindStructure

        ''' <summary>学期(1:前期 2:後期）</summary>
        Dim Gaki As Integer

        ''' <summary>科目コード</summary>
        Dim SubjectCd As Integer

        ''' <summary>集計コード</summary>
        Dim SyukeiCd As Integer

    End Structure

    ''' <summary>
    ''' S_DEFAULT_FUKUNAMEクラス
    ''' </summary>
    ''' <param name="prmDB">DB</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As clsDB)

        ' The list is loaded inside the constructor, so a failing query surfaces from New and the
        ' caller never receives a half-built object.
        Try

            ' DB設定
            _DB = prmDB

            ' リスト取得
            SelectList()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' デフォルト値福名情報取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList()

        Try

            ' A fresh list is built on every load, so LIST is empty rather than Nothing when the
            ' table has no rows.
            LIST = New List(Of SY_DEFAULT_FUKUNAME)

            ' データ取得
            Using tb As DataTable = SelectData()

                ' Rows arrive ordered by Gaki, SubjectCd and SyukeiCd, and the list keeps that
                ' order, which decides which item FindData returns first.
                For Each row As DataRow In tb.Rows

                    Dim Data As New SY_DEFAULT_FUKUNAME

                    ' 学期(1:前期 2:後期）
                    Data.Gaki = clsUtil.gfncNullDefInt(row("Gaki").ToString)

                    ' 科目コード
                    Data.SubjectCd = clsUtil.gfncNullDefInt(row("SubjectCd").ToString)

                    ' 集計コード
                    Data.SyukeiCd = clsUtil.gfncNullDefInt(row("SyukeiCd").ToString)

                    ' 集計名称
                    Data.SyukeiNm = row("SyukeiNm").ToString

                    LIST.Add(Data)

                Next

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' S_DEFAULT_FUKUNAME取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SelectData() As DataTable

        Try

            Dim ret As DataTable = Nothing

            Dim sql As New System.Text.StringBuilder

            ' データ取得SQL
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      Gaki ")
            sql.AppendLine("     ,SubjectCd ")
            sql.AppendLine("     ,SyukeiCd ")
            sql.AppendLine("     ,SyukeiNm ")
            sql.AppendLine(" FROM ")
            sql.AppendLine("      S_DEFAULT_FUKUNAME ")
            sql.AppendLine(" ORDER BY ")
            sql.AppendLine("      Gaki ")
            sql.AppendLine("     ,SubjectCd ")
            sql.AppendLine("     ,SyukeiCd ")

            ' Fill is given the whole statement with no parameters; the Using block in SelectList
            ' disposes the returned table once its rows are copied.
            ret = _DB.Fill(sql.ToString)

            Return ret

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <param name="prmGaki">学期(1:前期 2:後期）</param>
    ''' <returns>該当リスト</returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmGaki As Integer) As List(Of SY_DEFAULT_FUKUNAME)
        Try
            ' Passing -1 for the subject code makes Find ignore it, so FindList(2) returns every
            ' row with Gaki = 2.
            Return FindList(prmGaki, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <param name="prmGaki">学期(1:前期 2:後期）</param>
    ''' <param name="prmSubjectCd">科目コード</param>
    ''' <returns>該当リスト</returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmGaki As Integer,
                             ByVal prmSubjectCd As Integer) As List(Of SY_DEFAULT_FUKUNAME)

        Try

            ' 指定された検索条件をセット
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            ' The aggregate code is reset to -1 here; without this, a value left in _FindStructure
            ' by an earlier FindData call would still filter the list.
            _FindStructure.SyukeiCd = -1

            ' 検索処理の実行	
            Dim ResultList As List(Of SY_DEFAULT_FUKUNAME)
            ' FindAll returns a new list, empty when nothing matches, in the loaded order; adding
            ' to or removing from it does not change LIST.
            ResultList = Me.LIST.FindAll(New Predicate(Of SY_DEFAULT_FUKUNAME)(AddressOf Find))

            Return ResultList

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <param name="prmGaki">学期(1:前期 2:後期）</param>
    ''' <param name="prmSubjectCd">科目コード</param>
    ''' <param name="prmSyukeiCd">集計コード</param>
    ''' <returns>該当データ</returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmGaki As Integer,
                              ByVal prmSubjectCd As Integer,
                              ByVal prmSyukeiCd As Integer) As SY_DEFAULT_FUKUNAME

        Try

            ' 指定された検索条件をセット
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.SyukeiCd = prmSyukeiCd

            ' 検索処理の実行	
            Dim ResultList As List(Of SY_DEFAULT_FUKUNAME)
            ResultList = Me.LIST.FindAll(New Predicate(Of SY_DEFAULT_FUKUNAME)(AddressOf Find))

            ' データなし
            If ResultList.Count = 0 Then

                ' When nothing matches, an empty new instance is returned instead of Nothing, so
                ' callers never receive a null result.
                Return New SY_DEFAULT_FUKUNAME

            Else

                ' With several matches, for instance when any argument is -1, the first one in the
                ' SQL sort order is returned.
                Return ResultList(0)

            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 検索条件に該当するデータを返す
    ''' </summary>
    ''' <param name="x">リスト情報</param>
    ''' <returns>該当する場合:True</returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As SY_DEFAULT_FUKUNAME) As Boolean
        Try

            ' Each field matches when it equals the stored criterion or when that criterion is -1.
            ' Example: criteria Gaki 1, SubjectCd -1, SyukeiCd 3 accept the row (1, 20, 3) but
            ' reject (2, 20, 3).
            If (x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1) _
                AndAlso (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1) _
                AndAlso (x.SyukeiCd = _FindStructure.SyukeiCd OrElse _FindStructure.SyukeiCd = -1) Then

                Return True

            Else

                Return False

            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
