''' <summary>
''' Publishers of S_MAKER, read once at construction and ordered by Sort.
''' </summary>
Public Class LIST_SY_MAKER

#Region "プロパティ"
    ''' <summary>
    ''' The constructor fills LIST once from S_MAKER through SelectList and SelectData, keeping
    ''' makers whatever their NoUse value, so callers must check NoUse themselves. FindData puts the
    ''' code in _FindStructure, lets List.FindAll run Find over every entry, and returns the first
    ''' hit.
    ''' </summary>
    Public Property LIST() As List(Of SY_MAKER) = Nothing
    Private _DB As ComLib.DB.clsDB = Nothing
#End Region

#Region "構造体"
    Private Structure FindStructure
        Dim MakerCd As String
    End Structure
    ''' <summary>
    ''' Holds the code FindData searches for. Find reads it, so it must be set before FindAll runs.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing
#End Region

#Region "コンストラクタ"
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "リスト取得処理"
    Private Sub SelectList()
        Try
            LIST = New List(Of SY_MAKER)

            Using DT As DataTable = SelectData()
                For Each DR As DataRow In DT.Rows
                    Dim Work As New SY_MAKER
                    Work.MakerCd = DR("MakerCd").ToString()
                    Work.MakerNm = DR("MakerNm").ToString()
                    Work.NoUse = ComShare.clsUtil.gfncNullDefInt(DR("NoUse").ToString())
                    Work.Sort = ComShare.clsUtil.gfncNullDefInt(DR("Sort").ToString())
                    LIST.Add(Work)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim DT As DataTable = Nothing
            Dim Cmd As New Text.StringBuilder

            Cmd.AppendLine(" SELECT ")
            Cmd.AppendLine("      MakerCd ")
            Cmd.AppendLine("     ,MakerNm ")
            Cmd.AppendLine("     ,NoUse ")
            Cmd.AppendLine("     ,Sort ")
            Cmd.AppendLine(" FROM ")
            Cmd.AppendLine("      S_MAKER ")
            Cmd.AppendLine(" ORDER BY ")
            Cmd.AppendLine("      Sort ")
            ' MakerCd breaks ties in Sort, so makers with equal Sort come out by code. This order
            ' also decides which maker an empty FindData code returns.
            Cmd.AppendLine("     ,MakerCd ")

            DT = _DB.Fill(Cmd.ToString)

            SelectData = DT
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "FindData"
    Public Function FindData(ByVal prmMakerCd As String) As SY_MAKER
        Try
            _FindStructure.MakerCd = prmMakerCd

            Dim w_findList As List(Of SY_MAKER)
            w_findList = LIST.FindAll(AddressOf Find)

            ' An unknown code gives a new empty SY_MAKER, so MakerNm is empty rather than Nothing.
            If (w_findList.Count = 0) Then
                Return New SY_MAKER
            Else
                ' With an empty code every maker matches, so the result is the first by Sort then
                ' MakerCd: makers (Sort 1, B) and (Sort 2, A) give B.
                Return w_findList(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function Find(ByVal x As SY_MAKER) As Boolean
        Try
            ' An empty search code matches every maker. Because VB string equality counts Nothing
            ' as empty, a Nothing code matches every maker too.
            If (x.MakerCd = _FindStructure.MakerCd Or _FindStructure.MakerCd = String.Empty) Then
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
