''' <summary>
''' Loads the S_DOTOKU_KANTEN rows for the year held in ComShare.GL.clsGlobal.G_Nendo into LIST at
''' construction, sorted by RenNo within that year. SelectList drives the load: it takes the
''' DataTable that SelectData builds through prmDB.Fill and copies each row, including its R, G and
''' B integers, into a FX_DOTOKU_KANTEN. Pickup answers RenNo lookups from that copy without
''' touching the database again.
''' </summary>
Public Class LIST_FX_DOTOKU_KANTEN
    ''' <summary>FXデータ[FX_DOTOKU_KANTEN]リスト</summary>
    Public Property LIST As List(Of FX_DOTOKU_KANTEN) = Nothing

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            ' A load failure is rethrown unchanged, so the caller never gets an instance whose
            ' LIST was only partly read.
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
        Dim fx_dotoku_kanten As FX_DOTOKU_KANTEN

        Try
            ' Creating the list first means an empty result still leaves LIST as an empty list
            ' that Pickup can scan.
            LIST = New List(Of FX_DOTOKU_KANTEN)
            Using dbData As DataTable = SelectData(prmDB)
                For Each dr In dbData.Rows
                    fx_dotoku_kanten = New FX_DOTOKU_KANTEN
                    fx_dotoku_kanten.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    fx_dotoku_kanten.RenNo = ComShare.clsUtil.gfncNullDefInt(dr("RenNo").ToString)
                    fx_dotoku_kanten.KantenNm = dr("KantenNm").ToString
                    ' R, G and B are each converted separately from the column text through
                    ' gfncNullDefInt; nothing here checks their range, so they carry whatever the
                    ' table holds.
                    fx_dotoku_kanten.R = ComShare.clsUtil.gfncNullDefInt(dr("R").ToString)
                    fx_dotoku_kanten.G = ComShare.clsUtil.gfncNullDefInt(dr("G").ToString)
                    fx_dotoku_kanten.B = ComShare.clsUtil.gfncNullDefInt(dr("B").ToString)
                    LIST.Add(fx_dotoku_kanten)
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
            strSql.AppendLine("     ,RenNo")
            strSql.AppendLine("     ,KantenNm")
            strSql.AppendLine("     ,R")
            strSql.AppendLine("     ,G")
            strSql.AppendLine("     ,B")
            strSql.AppendLine(" FROM ")
            strSql.AppendLine("     S_DOTOKU_KANTEN ")
            strSql.AppendLine(" WHERE ")
            strSql.AppendLine("     0 = 0 ")
            strSql.AppendLine(" AND")
            ' The year is taken from the global at the moment this query is built, so a later
            ' change to G_Nendo only affects objects constructed afterwards.
            strSql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSql.AppendLine(" ORDER BY ")
            strSql.AppendLine("      Nendo ")
            ' Ordering by RenNo sets the order in which Pickup returns entries that share a RenNo.
            strSql.AppendLine("     ,RenNo ")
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
    ''' 観点取得
    ''' </summary>
    ''' <param name="prmRenNo">連番</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Pickup(prmRenNo As Integer) As List(Of FX_DOTOKU_KANTEN)
        Dim ret As New List(Of FX_DOTOKU_KANTEN)
        '検索処理
        For Each obj As FX_DOTOKU_KANTEN In LIST
            ' Every entry with the requested RenNo is collected in LIST order; an unknown RenNo
            ' yields an empty list.
            If obj.RenNo = prmRenNo Then ret.Add(obj)
        Next
        Return ret
    End Function

End Class
