''' <summary>
''' 体力A
''' </summary>
Public Class LIST_SY_DEFAULT_TAIRYOKU1

    ''' <summary>
    ''' Loaded once in the constructor in Sex, Item, Rank order. Searches filter this in-memory list
    ''' rather than querying again.
    ''' </summary>
    Public Property LIST As List(Of SY_DEFAULT_TAIRYOKU1) = Nothing

    '　キー項目
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Shared criteria, written by each public search just before FindAll and read by Find. -1 for
    ''' Sex or Item, and an empty Rank, mean match any.
    ''' </summary>
    Private _FindStructure As New FindStructure

    ''' <summary>
    ''' 検索用の構造体
    ''' </summary>
    Private Structure FindStructure
        Dim Sex As Integer
        Dim Item As Integer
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
            Me.LIST = New List(Of SY_DEFAULT_TAIRYOKU1)

            Using dt As DataTable = SelectData()
                For Each dr As DataRow In dt.Rows
                    Dim obj As New SY_DEFAULT_TAIRYOKU1
                    obj.Sex = ComShare.clsUtil.gfncNullDefInt(dr("Sex").ToString)
                    obj.Item = ComShare.clsUtil.gfncNullDefInt(dr("Item").ToString)
                    ' Rank is kept as text through ToString, so a DBNull cell becomes an empty
                    ' string. Upper becomes a decimal through gfncNullDefDec.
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
            StrSql.AppendLine("      Sex ")
            StrSql.AppendLine("     ,Item ")
            StrSql.AppendLine("     ,Rank ")
            StrSql.AppendLine("     ,Upper ")
            StrSql.AppendLine(" FROM ")
            StrSql.AppendLine("      S_DEFAULT_TAIRYOKU1 ")
            StrSql.AppendLine(" ORDER BY ")
            StrSql.AppendLine("      Sex ")
            StrSql.AppendLine("     ,Item ")
            StrSql.AppendLine("     ,Rank ")

            dt = _DB.Fill(StrSql.ToString())
            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データの取り出し
    ''' </summary>
    Public Function FindList(ByVal prmSex As Integer) As List(Of SY_DEFAULT_TAIRYOKU1)
        Try
            ' Delegates with Item -1, so every item for the given Sex is returned.
            Return FindList(prmSex, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    Public Function FindList(ByVal prmSex As Integer _
                           , ByVal prmItem As Integer _
                             ) As List(Of SY_DEFAULT_TAIRYOKU1)
        Try
            ' FindDataの構造体へ取り出す文字を格納
            _FindStructure.Sex = prmSex
            _FindStructure.Item = prmItem
            ' Clearing Rank turns the rank filter off. Without this reset, a rank left by an
            ' earlier FindData would still restrict the list.
            _FindStructure.Rank = String.Empty

            '　検索と取得
            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データの取り出し
    ''' </summary>
    Public Function FindData(ByVal prmSex As Integer _
                           , ByVal prmItem As Integer _
                           , ByVal prmRank As String _
                             ) As SY_DEFAULT_TAIRYOKU1
        Try
            ' FindDataの構造体へ取り出す文字を格納
            _FindStructure.Sex = prmSex
            _FindStructure.Item = prmItem
            _FindStructure.Rank = prmRank

            '　検索と取得
            Dim objList As List(Of SY_DEFAULT_TAIRYOKU1) = Me.LIST.FindAll(AddressOf Find)
            Dim obj As SY_DEFAULT_TAIRYOKU1
            ' No match yields a new default object, never Nothing. Example: FindData(1, 3, "B")
            ' returns the first row with Sex 1, Item 3 and Rank "B". An empty prmRank acts as a
            ' wildcard and returns the Sex 1, Item 3 row with the lowest Rank in query order.
            If objList.Count = 0 Then
                obj = New SY_DEFAULT_TAIRYOKU1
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
    Private Function Find(ByVal x As SY_DEFAULT_TAIRYOKU1) As Boolean
        ' A row passes when each of Sex, Item and Rank equals its criterion or that criterion is
        ' the wildcard. In VB, a Nothing rank compares equal to String.Empty, so FindData with
        ' Nothing also matches every rank. Example: criteria (2, -1, "") accept any Sex 2 row.
        Try
            '　全て合致するもの
            If (x.Sex = _FindStructure.Sex OrElse _FindStructure.Sex = -1) AndAlso _
                (x.Item = _FindStructure.Item OrElse _FindStructure.Item = -1) AndAlso _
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
