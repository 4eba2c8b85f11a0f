''' <summary>
''' Reads the S_DOTOKU_CHECKPOINT rows for the year in ComShare.GL.clsGlobal.G_Nendo once, in the
''' constructor, and keeps them in LIST sorted by RenNo. New runs SelectList, which maps each row of
''' the DataTable that SelectData obtains through prmDB.Fill into a FX_DOTOKU_CHECKPOINT. Pickup
''' then filters LIST by RenNo in memory, so a later change to G_Nendo does not affect an existing
''' instance.
''' </summary>
Public Class LIST_FX_DOTOKU_CHECKPOINT
    ''' <summary>FXデータ[FX_DOTOKU_CHECKPOINT]リスト</summary>
    Public Property LIST As List(Of FX_DOTOKU_CHECKPOINT) = Nothing

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        ' Rethrowing keeps the original exception, so a failed load ends construction instead of
        ' leaving LIST half filled.
        Try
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
        Dim fx_dotoku_checkpoint As FX_DOTOKU_CHECKPOINT

        Try
            ' LIST is created before the query runs, so a year with no rows leaves an empty list
            ' rather than Nothing for Pickup to loop over.
            LIST = New List(Of FX_DOTOKU_CHECKPOINT)
            Using dbData As DataTable = SelectData(prmDB)
                For Each dr In dbData.Rows
                    fx_dotoku_checkpoint = New FX_DOTOKU_CHECKPOINT
                    ' Nendo, RenNo and KeitouNo are read as column text and converted through
                    ' gfncNullDefInt; CPNm stays a string and is empty for a database null.
                    fx_dotoku_checkpoint.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    fx_dotoku_checkpoint.RenNo = ComShare.clsUtil.gfncNullDefInt(dr("RenNo").ToString)
                    '名称を表示
                    fx_dotoku_checkpoint.CPNm = dr("CPNm").ToString
                    fx_dotoku_checkpoint.KeitouNo = ComShare.clsUtil.gfncNullDefInt(dr("KeitouNo").ToString)
                    LIST.Add(fx_dotoku_checkpoint)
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
            strSql.AppendLine("     ,CPNm")
            strSql.AppendLine("     ,KeitouNo")
            strSql.AppendLine(" FROM ")
            strSql.AppendLine("     S_DOTOKU_CHECKPOINT ")
            strSql.AppendLine(" WHERE ")
            strSql.AppendLine("     0 = 0 ")
            strSql.AppendLine(" AND")
            ' Only the year current when the query is built is loaded; the 0 = 0 term above lets
            ' this condition start with AND.
            strSql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSql.AppendLine(" ORDER BY ")
            ' Every loaded row shares one Nendo, so RenNo alone sets the order of LIST and of each
            ' Pickup result.
            strSql.AppendLine("      Nendo ")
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
    ''' CP取得
    ''' </summary>
    ''' <param name="prmRenNo">連番</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Pickup(prmRenNo As Integer) As List(Of FX_DOTOKU_CHECKPOINT)
        Dim ret As New List(Of FX_DOTOKU_CHECKPOINT)
        '検索処理
        For Each obj As FX_DOTOKU_CHECKPOINT In LIST
            ' Every row with the requested RenNo is added in LIST order; an unknown RenNo returns
            ' an empty list, never Nothing.
            If obj.RenNo = prmRenNo Then ret.Add(obj)
        Next
        Return ret
    End Function

End Class
