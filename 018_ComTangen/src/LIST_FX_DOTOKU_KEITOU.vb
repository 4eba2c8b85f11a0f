''' <summary>
''' Loads the S_DOTOKU_KEITOU rows whose Nendo equals ComShare.GL.clsGlobal.G_Nendo into LIST at
''' construction, ordered by KeitouNo within that year. The constructor calls SelectList, which
''' fills LIST from the DataTable that SelectData obtains through prmDB.Fill. Pickup then answers
''' KeitouNo lookups from this copy without touching the database again.
''' </summary>
Public Class LIST_FX_DOTOKU_KEITOU
    ''' <summary>FXデータ[FX_DOTOKU_KEITOU]リスト</summary>
    Public Property LIST As List(Of FX_DOTOKU_KEITOU) = Nothing

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            ' Rethrowing the same exception means a failed load ends construction, so no instance
            ' with a partial LIST is handed out.
            SelectList(prmDB)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データ選択
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmDB As ComLib.DB.clsDB)
        Dim dr As DataRow
        Dim fx_dotoku_keitou As FX_DOTOKU_KEITOU

        Try
            ' A year with no rows still leaves LIST as an empty list, so Pickup returns an empty
            ' result rather than failing on Nothing.
            LIST = New List(Of FX_DOTOKU_KEITOU)
            Using dbData As DataTable = SelectData(prmDB)
                For Each dr In dbData.Rows
                    fx_dotoku_keitou = New FX_DOTOKU_KEITOU
                    fx_dotoku_keitou.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    ' Nendo and KeitouNo are converted from column text through gfncNullDefInt;
                    ' KeitouNm stays a string and is empty for a database null.
                    fx_dotoku_keitou.KeitouNo = ComShare.clsUtil.gfncNullDefInt(dr("KeitouNo").ToString)
                    fx_dotoku_keitou.KeitouNm = dr("KeitouNm").ToString
                    LIST.Add(fx_dotoku_keitou)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Function SelectData(ByVal prmDB As ComLib.DB.clsDB) As DataTable
        Try
            Dim dbData As DataTable = Nothing
            Dim strSql As New System.Text.StringBuilder
            '------------------------------------------------------------------------------------------
            ' SELECT
            '------------------------------------------------------------------------------------------
            strSql.AppendLine(" SELECT ")
            strSql.AppendLine("      Nendo")
            strSql.AppendLine("     ,KeitouNo")
            strSql.AppendLine("     ,KeitouNm")
            strSql.AppendLine(" FROM ")
            strSql.AppendLine("     S_DOTOKU_KEITOU ")
            strSql.AppendLine(" WHERE ")
            strSql.AppendLine("     0 = 0 ")
            strSql.AppendLine(" AND")
            ' The year is read from the global only while this query is built, so an existing
            ' instance keeps the rows of the year that was current at construction.
            strSql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSql.AppendLine(" ORDER BY ")
            strSql.AppendLine("      Nendo ")
            strSql.AppendLine("     ,KeitouNo ")
            '------------------------------------------------------------------------------------------
            ' SELECT
            '------------------------------------------------------------------------------------------
            dbData = prmDB.Fill(strSql.ToString)
            Return dbData
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 系統取得
    ''' </summary>
    ''' <param name="prmKeitouNo">系統番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Pickup(prmKeitouNo As Integer) As List(Of FX_DOTOKU_KEITOU)
        Dim ret As New List(Of FX_DOTOKU_KEITOU)
        '検索処理
        For Each obj As FX_DOTOKU_KEITOU In LIST
            ' Every entry with the number is returned in LIST order: a KeitouNo defined once gives
            ' a one-item list, and an unknown one gives an empty list.
            If obj.KeitouNo = prmKeitouNo Then ret.Add(obj)
        Next
        Return ret
    End Function

End Class
