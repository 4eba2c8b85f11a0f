''' <summary>
''' 準拠の並び順Listクラス
''' </summary>
''' <remarks></remarks>
Public Class LIST_SY_JUNKYO_SORT
    ''' <summary>リスト</summary>
    ''' <remarks></remarks>
    Public Property LIST As List(Of SY_JUNKYO_SORT) = Nothing

    ''' <summary>DB</summary>
    ''' <remarks></remarks>
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>検索structureクラス</summary>
    ''' <remarks></remarks>
    Private _FindStructure As FindStructure = Nothing

    ''' <summary>
    ''' 検索structureクラス
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        ''' <summary>準拠CD</summary>
        ''' <remarks></remarks>
        Dim JunkyoCd As String
        ''' <summary>教科CD</summary>
        ''' <remarks></remarks>
        Dim SubjectCd As Integer
    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">DB</param>
    ''' <remarks></remarks>
    Public Sub New(prmDB As ComLib.DB.clsDB)
        ' Stores the connection before SelectList because SelectData reads _DB. The whole table is
        ' loaded once here, and every later search filters LIST in memory without another query.
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 並び順リストSELECT
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList()
        Try
            ' A new list is assigned on each load, so rows are replaced rather than appended.
            ' SubjectCd and Sort pass through gfncNullDefInt, while JunkyoCd is kept as text.
            LIST = New List(Of SY_JUNKYO_SORT)

            Using dtData As DataTable = SelectData()
                For Each dr As DataRow In dtData.Rows
                    Dim item As New SY_JUNKYO_SORT
                    item.JunkyoCd = dr("JunkyoCd").ToString
                    item.SubjectCd = ComShare.clsUtil.gfncNullDefInt(dr("SubjectCd").ToString)
                    item.Sort = ComShare.clsUtil.gfncNullDefInt(dr("Sort").ToString)
                    LIST.Add(item)
                Next dr
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 並び順リストゲッター
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectData() As DataTable
        Try
            Dim dtList As DataTable = Nothing
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine(" SELECT ")
            sb.AppendLine("      JunkyoCd ")
            sb.AppendLine("     ,SubjectCd ")
            sb.AppendLine("     ,Sort ")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     S_JUNKYO_SORT ")
            ' Rows arrive grouped by subject and ordered by Sort within each subject. FindAll
            ' keeps this order, so search results are sorted by subject and then Sort, and
            ' FindData's first match is the row with the lowest Sort.
            sb.AppendLine(" ORDER BY ")
            sb.AppendLine("      SubjectCd ")
            sb.AppendLine("     ,Sort ")
            sb.AppendLine("     ,JunkyoCd ")

            dtList = _DB.Fill(sb.ToString())

            Return dtList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 並び順検索
    ''' </summary>
    ''' <param name="prmJunkyoCd">準拠CD</param>
    ''' <returns>List(Of SY_JUNKYO_SORT)</returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmJunkyoCd As String) As List(Of SY_JUNKYO_SORT)
        Try
            ' Passing -1 as the subject turns that condition off in Find, so every row with this
            ' JunkyoCd comes back across all subjects.
            Return FindList(prmJunkyoCd, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 並び順検索
    ''' </summary>
    ''' <param name="prmJunkyoCd">準拠CD</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <returns>List(Of SY_JUNKYO_SORT)</returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmJunkyoCd As String, ByVal prmSubjectCd As Integer) As List(Of SY_JUNKYO_SORT)
        Try
            ' The key is written to the shared _FindStructure before FindAll, because Find reads
            ' its criteria from that field rather than from parameters. Both fields must be set on
            ' every call, or Find would use the previous search's values.
            _FindStructure.JunkyoCd = prmJunkyoCd
            _FindStructure.SubjectCd = prmSubjectCd

            Return LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 検索データゲッター
    ''' </summary>
    ''' <param name="prmJunkyoCd">準拠コード</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <returns>SY_JUNKYO_SORT</returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmJunkyoCd As String, ByVal prmSubjectCd As Integer) As SY_JUNKYO_SORT
        Try
            _FindStructure.JunkyoCd = prmJunkyoCd
            _FindStructure.SubjectCd = prmSubjectCd

            Dim lstData As List(Of SY_JUNKYO_SORT) = LIST.FindAll(AddressOf Find)
            ' With no match, a new default SY_JUNKYO_SORT is returned instead of Nothing, so
            ' callers can read its fields without a null check. Otherwise the first match in query
            ' order is taken, which is the lowest Sort for the pair.
            If lstData.Count = 0 Then
                Return New SY_JUNKYO_SORT
            Else
                Return lstData(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 検索条件
    ''' </summary>
    ''' <param name="x"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As SY_JUNKYO_SORT) As Boolean
        Try
            ' A row is rejected only when a criterion is active and differs. A null or empty
            ' JunkyoCd and a SubjectCd of -1 each act as a wildcard. Example: with key ("A", -1),
            ' rows ("A", 3) and ("A", 5) pass and ("B", 3) fails.
            If (x.JunkyoCd <> _FindStructure.JunkyoCd AndAlso _
                Not String.IsNullOrEmpty(_FindStructure.JunkyoCd)) OrElse _
               (x.SubjectCd <> _FindStructure.SubjectCd AndAlso _
                _FindStructure.SubjectCd <> -1) Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class
