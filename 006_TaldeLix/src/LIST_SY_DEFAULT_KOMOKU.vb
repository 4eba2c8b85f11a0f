' Caches the whole S_DEFAULT_KOMOKU table, ordered by RenNo, in an in-memory list built once by
' the constructor, and looks single rows up by RenNo from that list. The constructor stores the
' connection and calls SelectList, which converts each row from SelectData into a typed item with
' RenNo and four text columns. FindData writes the number into _FindStructure before List.FindAll
' applies the private Find predicate, which reads it.
Imports ComLib.DB
Imports ComShare

''' <summary>
''' S_DEFAULT_KOMOKUリストクラス
''' </summary>
''' <remarks></remarks>
Public Class LIST_SY_DEFAULT_KOMOKU

    ''' <summary>S_DEFAULT_KOMOKUリスト</summary>
    Public Property LIST As List(Of SY_DEFAULT_KOMOKU) = Nothing

    ''' <summary>DB</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>検索条件構造体</summary>
    Private _FindStructure As New FindStructure

    ''' <summary>検索条件構造体</summary>
    Private Structure FindStructure

        ''' <summary>通番</summary>
        Dim RenNo As Integer

    End Structure

    ''' <summary>
    ''' S_DEFAULT_KOMOKUクラス
    ''' </summary>
    ''' <param name="prmDB">DB</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As clsDB)

        ' The table is read during construction, so a query error is raised from New rather than
        ' left for a later FindData call.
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
    ''' S_DEFAULT_KOMOKUリストを取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList()

        Try

            ' A new list is built on each load and is empty when the table has no rows.
            LIST = New List(Of SY_DEFAULT_KOMOKU)

            ' データ取得
            Using tb As DataTable = SelectData()

                For Each row As DataRow In tb.Rows

                    Dim Data As New SY_DEFAULT_KOMOKU

                    ' 通番
                    Data.RenNo = clsUtil.gfncNullDefInt(row("RenNo").ToString)

                    ' G活用名
                    Data.Gkatsu = row("Gkatsu").ToString

                    ' J活用名
                    Data.Jkatsu = row("Jkatsu").ToString

                    ' C活用名
                    Data.Ckatsu = row("Ckatsu").ToString

                    ' 行事名
                    Data.Gyoji = row("Gyoji").ToString

                    LIST.Add(Data)

                Next

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' S_DEFAULT_KOMOKU取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SelectData() As DataTable

        Try

            Dim ret As DataTable = Nothing

            Dim sql As New System.Text.StringBuilder

            ' データ取得SQL
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      RenNo ")
            sql.AppendLine("     ,Gkatsu ")
            sql.AppendLine("     ,Jkatsu ")
            sql.AppendLine("     ,Ckatsu ")
            sql.AppendLine("     ,Gyoji ")
            sql.AppendLine(" FROM ")
            sql.AppendLine("      S_DEFAULT_KOMOKU ")
            sql.AppendLine(" ORDER BY ")
            ' Ordering by RenNo makes the list ascending by that number, which decides which row
            ' FindData picks when several match.
            sql.AppendLine("      RenNo ")

            ret = _DB.Fill(sql.ToString)

            Return ret

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <param name="prmRenNo">通番</param>
    ''' <returns>該当データ</returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmRenNo As Integer) As SY_DEFAULT_KOMOKU

        Try

            ' 指定された検索条件をセット
            _FindStructure.RenNo = prmRenNo

            ' 検索処理の実行	
            Dim ResultList As List(Of SY_DEFAULT_KOMOKU)
            ' FindAll checks every item even though only the first match is used.
            ResultList = Me.LIST.FindAll(New Predicate(Of SY_DEFAULT_KOMOKU)(AddressOf Find))

            ' データなし
            If ResultList.Count = 0 Then

                ' An empty new instance is returned instead of Nothing when no row has that
                ' number.
                Return New SY_DEFAULT_KOMOKU

            Else

                ' This is the first match in RenNo order, so FindData(-1) returns the row with the
                ' lowest RenNo, because -1 matches every row.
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
    Private Function Find(ByVal x As SY_DEFAULT_KOMOKU) As Boolean
        Try

            ' A criterion of -1 makes every row match; any other value needs an exact RenNo match.
            If (x.RenNo = _FindStructure.RenNo OrElse _FindStructure.RenNo = -1) Then

                Return True

            Else

                Return False

            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
