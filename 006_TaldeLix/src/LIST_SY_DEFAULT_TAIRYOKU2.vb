''' <summary>
''' 体力B
''' </summary>
Public Class LIST_SY_DEFAULT_TAIRYOKU2

    ''' <summary>
    ''' Filled once by the constructor in Nen, Rank order. FindList and FindData only filter this
    ''' list and never query again.
    ''' </summary>
    Public Property LIST As List(Of SY_DEFAULT_TAIRYOKU2) = Nothing

    '　キー項目
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Criteria shared between the public searches and Find. A Nen of -1 or an empty Rank matches
    ''' any value. Each search sets both fields before FindAll.
    ''' </summary>
    Private _FindStructure As New FindStructure

    ''' <summary>
    ''' 検索用の構造体
    ''' </summary>
    Private Structure FindStructure
        Dim Nen As Integer
        Dim Rank As String
    End Structure

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            _DB = prmDB
            Call SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 一覧の取得
    ''' </summary>
    Private Sub SelectList()
        Try
            Me.LIST = New List(Of SY_DEFAULT_TAIRYOKU2)

            Using dt As DataTable = SelectData()
                For Each dr As DataRow In dt.Rows
                    Dim obj As New SY_DEFAULT_TAIRYOKU2
                    obj.Nen = ComShare.clsUtil.gfncNullDefInt(dr("Nen").ToString)
                    ' ToString turns a DBNull rank into an empty string. Upper goes through
                    ' gfncNullDefDec.
                    obj.Rank = dr("Rank").ToString
                    obj.Upper = ComShare.clsUtil.gfncNullDefDec(dr("Upper").ToString)
                    Me.LIST.Add(obj)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データの取得
    ''' </summary>
    Private Function SelectData() As DataTable
        Try
            Dim dt As DataTable = Nothing

            Dim StrSql As New System.Text.StringBuilder
            StrSql.AppendLine(" SELECT ")
            StrSql.AppendLine("      Nen ")
            StrSql.AppendLine("     ,Rank ")
            StrSql.AppendLine("     ,Upper ")
            StrSql.AppendLine(" FROM ")
            StrSql.AppendLine("      S_DEFAULT_TAIRYOKU2 ")
            StrSql.AppendLine(" ORDER BY ")
            StrSql.AppendLine("      Nen ")
            StrSql.AppendLine("     ,Rank ")

            dt = _DB.Fill(StrSql.ToString())
            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function
    Public Function FindList(ByVal prmNen As Integer) As List(Of SY_DEFAULT_TAIRYOKU2)
        Try
            _FindStructure.Nen = prmNen
            ' Emptying Rank removes the rank filter, including any rank left by an earlier
            ' FindData, so all ranks for prmNen are returned. A prmNen of -1 returns every row, as
            ' a new List of the same objects.
            _FindStructure.Rank = String.Empty

            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データの取り出し
    ''' </summary>
    Public Function FindData(ByVal prmNen As Integer _
                           , ByVal prmRank As String _
                             ) As SY_DEFAULT_TAIRYOKU2
        Try
            ' FindDataの構造体へ取り出す文字を格納
            _FindStructure.Nen = prmNen
            _FindStructure.Rank = prmRank

            '　検索と取得
            Dim objList As List(Of SY_DEFAULT_TAIRYOKU2) = Me.LIST.FindAll(AddressOf Find)
            Dim obj As SY_DEFAULT_TAIRYOKU2
            ' An unmatched key gives a new default object instead of Nothing. Example: FindData(4,
            ' "C") returns the first row with Nen 4 and Rank "C", while FindData(4, "") returns
            ' the Nen 4 row with the lowest Rank in query order.
            If objList.Count = 0 Then
                obj = New SY_DEFAULT_TAIRYOKU2
            Else
                obj = objList(0)
            End If

            Return obj

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 主キーで検索
    ''' </summary>
    ''' <param name="x">検索値</param>
    ''' <returns>検索結果 True：合致 False;不一致</returns>
    Private Function Find(ByVal x As SY_DEFAULT_TAIRYOKU2) As Boolean
        ' Both conditions must hold. In VB, a Nothing criterion rank compares equal to
        ' String.Empty, so it also matches every rank.
        Try
            '　全て合致するもの
            If (x.Nen = _FindStructure.Nen OrElse _FindStructure.Nen = -1) AndAlso _
                (x.Rank = _FindStructure.Rank OrElse _FindStructure.Rank = String.Empty) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function


End Class
