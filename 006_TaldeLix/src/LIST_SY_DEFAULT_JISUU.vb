' Loads the rows of S_DEFAULT_JISUU that have a matching S_DEFAULT_SUBJECT entry into an in-memory
' list when the object is constructed, then serves lookups by Nendo, Nen, Gakisei and SubjectCd
' from that list. The constructor keeps the connection and calls SelectList, which copies each row
' from SelectData into a typed item holding three default values and twelve monthly values. The
' shorter FindList overloads fill the missing criteria with -1 and delegate to the four-argument
' form. That form and FindData store the criteria in _FindStructure before List.FindAll runs the
' private Find predicate.
Imports ComLib.DB
Imports ComShare

''' <summary>
''' S_DEFAULT_JISUUリストクラス
''' </summary>
''' <remarks></remarks>
Public Class LIST_SY_DEFAULT_JISUU

    ''' <summary>S_DEFAULT_JISUUリスト</summary>
    Public Property LIST As List(Of SY_DEFAULT_JISUU) = Nothing

    ''' <summary>DB</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>検索条件構造体</summary>
    Private _FindStructure As New FindStructure

    ''' <summary>検索条件構造体</summary>
    Private Structure FindStructure

        ''' <summary>年度</summary>
        Dim Nendo As Integer

        ''' <summary>年</summary>
        Dim Nen As Integer

        ''' <summary>学期 (1:前期 2:後期)</summary>
        Dim Gakisei As Integer

        ''' <summary>科目コード</summary>
        Dim SubjectCd As Integer

    End Structure

    ''' <summary>
    ''' S_DEFAULT_JISUUクラス
    ''' </summary>
    ''' <param name="prmDB">DB</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As clsDB)

        ' Loading happens in the constructor, so a failed query is raised from New and no object
        ' with an unfilled list is handed back.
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
    ''' S_DEFAULT_JISUUリスト取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList()

        Try

            ' Created anew on each load, so LIST is an empty list, not Nothing, when the query
            ' returns no rows.
            LIST = New List(Of SY_DEFAULT_JISUU)

            ' データ取得
            Using tb As DataTable = SelectData()

                ' The loop copies rows in query order, so the list is sorted by Nendo, Nen,
                ' Gakisei and then the subject's Sort value from the joined table.
                For Each row As DataRow In tb.Rows

                    ' Every numeric column, including Default1 to Default3 and Tuki1 to Tuki12, is
                    ' read as text and converted through gfncNullDefInt.
                    Dim Data As New SY_DEFAULT_JISUU

                    ' 年度
                    Data.Nendo = clsUtil.gfncNullDefInt(row("Nendo").ToString)

                    ' 年
                    Data.Nen = clsUtil.gfncNullDefInt(row("Nen").ToString)

                    ' 学期 (1:前期 2:後期)
                    Data.Gakisei = clsUtil.gfncNullDefInt(row("Gakisei").ToString)

                    ' 科目コード
                    Data.SubjectCd = clsUtil.gfncNullDefInt(row("SubjectCd").ToString)

                    ' Default1
                    Data.Default1 = clsUtil.gfncNullDefInt(row("Default1").ToString)

                    ' Default2
                    Data.Default2 = clsUtil.gfncNullDefInt(row("Default2").ToString)

                    ' Default3
                    Data.Default3 = clsUtil.gfncNullDefInt(row("Default3").ToString)

                    ' 1月
                    Data.Tuki1 = clsUtil.gfncNullDefInt(row("Tuki1").ToString)

                    ' 2月
                    Data.Tuki2 = clsUtil.gfncNullDefInt(row("Tuki2").ToString)

                    ' 3月
                    Data.Tuki3 = clsUtil.gfncNullDefInt(row("Tuki3").ToString)

                    ' 4月
                    Data.Tuki4 = clsUtil.gfncNullDefInt(row("Tuki4").ToString)

                    ' 5月
                    Data.Tuki5 = clsUtil.gfncNullDefInt(row("Tuki5").ToString)

                    ' 6月
                    Data.Tuki6 = clsUtil.gfncNullDefInt(row("Tuki6").ToString)

                    ' 7月
                    Data.Tuki7 = clsUtil.gfncNullDefInt(row("Tuki7").ToString)

                    ' 8月
                    Data.Tuki8 = clsUtil.gfncNullDefInt(row("Tuki8").ToString)

                    ' 9月
                    Data.Tuki9 = clsUtil.gfncNullDefInt(row("Tuki9").ToString)

                    ' 10月
                    Data.Tuki10 = clsUtil.gfncNullDefInt(row("Tuki10").ToString)

                    ' 11月
                    Data.Tuki11 = clsUtil.gfncNullDefInt(row("Tuki11").ToString)

                    ' 12月
                    Data.Tuki12 = clsUtil.gfncNullDefInt(row("Tuki12").ToString)

                    LIST.Add(Data)

                Next

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' S_DEFAULT_JISUU取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SelectData() As DataTable

        Try

            Dim ret As DataTable = Nothing

            Dim sql As New System.Text.StringBuilder

            ' データ取得SQL
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      A.Nendo ")
            sql.AppendLine("     ,A.Nen ")
            sql.AppendLine("     ,A.Gakisei ")
            sql.AppendLine("     ,A.SubjectCd ")
            sql.AppendLine("     ,A.Default1 ")
            sql.AppendLine("     ,A.Default2 ")
            sql.AppendLine("     ,A.Default3 ")
            sql.AppendLine("     ,A.Tuki1 ")
            sql.AppendLine("     ,A.Tuki2 ")
            sql.AppendLine("     ,A.Tuki3 ")
            sql.AppendLine("     ,A.Tuki4 ")
            sql.AppendLine("     ,A.Tuki5 ")
            sql.AppendLine("     ,A.Tuki6 ")
            sql.AppendLine("     ,A.Tuki7 ")
            sql.AppendLine("     ,A.Tuki8 ")
            sql.AppendLine("     ,A.Tuki9 ")
            sql.AppendLine("     ,A.Tuki10 ")
            sql.AppendLine("     ,A.Tuki11 ")
            sql.AppendLine("     ,A.Tuki12 ")
            sql.AppendLine(" FROM ")
            ' The INNER JOIN keeps only A rows whose Nen and SubjectCd both appear in
            ' S_DEFAULT_SUBJECT; a row without such a match is never loaded, and a key matching
            ' several B rows yields the A row once per match.
            sql.AppendLine("      S_DEFAULT_JISUU A")
            sql.AppendLine(" INNER JOIN")
            sql.AppendLine("      S_DEFAULT_SUBJECT B")
            sql.AppendLine(" ON")
            sql.AppendLine("      A.Nen = B.Nen")
            sql.AppendLine(" AND")
            sql.AppendLine("      A.SubjectCd = B.SubjectCd")
            sql.AppendLine(" ORDER BY ")
            sql.AppendLine("      A.Nendo ")
            sql.AppendLine("     ,A.Nen ")
            sql.AppendLine("     ,A.Gakisei ")
            ' Sorting by B.Sort instead of SubjectCd puts subjects in the order held by the joined
            ' table, and FindData's first match follows this order.
            sql.AppendLine("     ,B.Sort ")

            ' The statement has no parameters; the table returned by Fill is disposed by the Using
            ' block in SelectList after copying.
            ret = _DB.Fill(sql.ToString)

            Return ret

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <param name="prmNendo">年度</param>
    ''' <returns>該当リスト</returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of SY_DEFAULT_JISUU)
        Try
            ' Filters by year only: FindList(5) becomes FindList(5, -1, -1, -1) and returns every
            ' row whose Nendo is 5.
            Return FindList(prmNendo, -1, -1, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <param name="prmNendo">年度</param>
    ''' <param name="prmNen">年</param>
    ''' <returns>該当リスト</returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer,
                             ByVal prmNen As Integer) As List(Of SY_DEFAULT_JISUU)
        Try
            ' Adds the Nen filter and leaves term and subject open by passing -1 for both.
            Return FindList(prmNendo, prmNen, -1, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <param name="prmNendo">年度</param>
    ''' <param name="prmNen">年</param>
    ''' <param name="prmGakisei">学期(1:前期 2:後期)</param>
    ''' <param name="prmSubjectCd">科目コード</param>
    ''' <returns>該当リスト</returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer,
                             ByVal prmNen As Integer,
                             ByVal prmGakisei As Integer,
                             Optional ByVal prmSubjectCd As Integer = -1) As List(Of SY_DEFAULT_JISUU)

        Try

            ' 指定された検索条件をセット
            _FindStructure.Nendo = prmNendo
            _FindStructure.Nen = prmNen
            _FindStructure.Gakisei = prmGakisei
            ' The optional subject code defaults to -1, so a three-argument call filters by Nendo,
            ' Nen and Gakisei only. Every field is overwritten here, so no criterion from an
            ' earlier search carries over.
            _FindStructure.SubjectCd = prmSubjectCd

            ' 検索処理の実行	
            Dim ResultList As List(Of SY_DEFAULT_JISUU)
            ' FindAll walks LIST with Find and returns a new list, empty when nothing matches, in
            ' the loaded order.
            ResultList = Me.LIST.FindAll(New Predicate(Of SY_DEFAULT_JISUU)(AddressOf Find))

            Return ResultList

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <param name="prmNendo">年度</param>
    ''' <param name="prmNen">年</param>
    ''' <param name="prmGakisei">学期(1:前期 2:後期)</param>
    ''' <param name="prmSubjectCd">科目コード</param>
    ''' <returns>該当データ</returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmNendo As Integer,
                             ByVal prmNen As Integer,
                             ByVal prmGakisei As Integer,
                             ByVal prmSubjectCd As Integer) As SY_DEFAULT_JISUU

        Try

            ' 指定された検索条件をセット
            _FindStructure.Nendo = prmNendo
            _FindStructure.Nen = prmNen
            _FindStructure.Gakisei = prmGakisei
            ' All four criteria are required, but -1 in any of them still acts as a wildcard, so
            ' several rows may match.
            _FindStructure.SubjectCd = prmSubjectCd

            ' 検索処理の実行	
            Dim ResultList As List(Of SY_DEFAULT_JISUU)
            ResultList = Me.LIST.FindAll(New Predicate(Of SY_DEFAULT_JISUU)(AddressOf Find))

            ' データなし
            If ResultList.Count = 0 Then

                ' No match yields an empty new instance rather than Nothing.
                Return New SY_DEFAULT_JISUU

            Else

                ' The first match in load order is returned; FindData(5, 1, 1, -1) gives the row
                ' with the lowest B.Sort for that Nendo, Nen and Gakisei.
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
    Private Function Find(ByVal x As SY_DEFAULT_JISUU) As Boolean
        Try

            ' All four tests must pass, and each passes on equality or when its criterion is -1.
            ' Criteria (5, 2, -1, 7) accept rows with Nendo 5, Nen 2 and SubjectCd 7 in either
            ' term.
            If (x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1) _
                AndAlso (x.Nen = _FindStructure.Nen OrElse _FindStructure.Nen = -1) _
                AndAlso (x.Gakisei = _FindStructure.Gakisei OrElse _FindStructure.Gakisei = -1) _
                AndAlso (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1) Then

                Return True

            Else

                Return False

            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    End Class
