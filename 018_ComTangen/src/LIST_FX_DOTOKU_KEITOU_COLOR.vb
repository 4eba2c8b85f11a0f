''' <summary>
''' Loads the S_DOTOKU_KEITOU_COLOR rows for the year in ComShare.GL.clsGlobal.G_Nendo into LIST at
''' construction, ordered by KeitouNo and SortNo, and then hands out colours per KeitouNo from
''' memory. Each entry also carries UseFlg, which exists only in this list: PickupColor sets it on
''' the colour it returns, and ClearUseFlg and ClearAllUseFlg reset it. SortNo order decides which
''' free colour comes next. Pickup and GetColorCnt only read LIST and change no flag.
''' </summary>
Public Class LIST_FX_DOTOKU_KEITOU_COLOR
    ''' <summary>FXデータ[FX_DOTOKU_KEITOU_COLOR]リスト</summary>
    Public Property LIST As List(Of FX_DOTOKU_KEITOU_COLOR) = Nothing

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            ' A failed load is rethrown unchanged, so no instance with a partial colour list is
            ' handed out.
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
        Dim fx_dotoku_keitou_color As FX_DOTOKU_KEITOU_COLOR

        Try
            LIST = New List(Of FX_DOTOKU_KEITOU_COLOR)
            Using dbData As DataTable = SelectData(prmDB)
                For Each dr In dbData.Rows
                    fx_dotoku_keitou_color = New FX_DOTOKU_KEITOU_COLOR
                    fx_dotoku_keitou_color.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    fx_dotoku_keitou_color.KeitouNo = ComShare.clsUtil.gfncNullDefInt(dr("KeitouNo").ToString)
                    ' SortNo is kept on each entry because ClearUseFlg identifies a single colour
                    ' by the KeitouNo and SortNo pair.
                    fx_dotoku_keitou_color.SortNo = ComShare.clsUtil.gfncNullDefInt(dr("SortNo").ToString)
                    fx_dotoku_keitou_color.R = ComShare.clsUtil.gfncNullDefInt(dr("R").ToString)
                    fx_dotoku_keitou_color.G = ComShare.clsUtil.gfncNullDefInt(dr("G").ToString)
                    fx_dotoku_keitou_color.B = ComShare.clsUtil.gfncNullDefInt(dr("B").ToString)

                    ' Every entry starts unused after a load, so a new instance hands out each
                    ' KeitouNo's colours again from the lowest SortNo.
                    fx_dotoku_keitou_color.UseFlg = False

                    LIST.Add(fx_dotoku_keitou_color)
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
            strSql.AppendLine("     ,SortNo")
            strSql.AppendLine("     ,R")
            strSql.AppendLine("     ,G")
            strSql.AppendLine("     ,B")
            strSql.AppendLine(" FROM ")
            strSql.AppendLine("     S_DOTOKU_KEITOU_COLOR ")
            strSql.AppendLine(" WHERE ")
            strSql.AppendLine("     0 = 0 ")
            strSql.AppendLine(" AND")
            strSql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSql.AppendLine(" ORDER BY ")
            strSql.AppendLine("      Nendo ")
            strSql.AppendLine("     ,KeitouNo ")
            ' Sorting by SortNo within each KeitouNo is the order in which PickupColor hands out
            ' colours and in which Pickup finds its first match.
            strSql.AppendLine("     ,SortNo ")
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
    ''' 系統色取得
    ''' </summary>
    ''' <param name="prmKeitouNo">系統番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Pickup(prmKeitouNo As Integer) As List(Of FX_DOTOKU_KEITOU_COLOR)
        Dim ret As New List(Of FX_DOTOKU_KEITOU_COLOR)
        '検索処理
        For cnt As Integer = 0 To LIST.Count - 1
            ' Stops at the first match, so the result holds at most one entry: the lowest SortNo
            ' for the KeitouNo, whatever its UseFlg. An unknown number gives an empty list.
            If LIST(cnt).KeitouNo = prmKeitouNo Then
                ret.Add(LIST(cnt))
                Exit For
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' 系統色取得(使用されていないもの)
    ''' </summary>
    ''' <param name="prmKeitouNo">系統番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PickupColor(prmKeitouNo As Integer) As List(Of FX_DOTOKU_KEITOU_COLOR)
        Dim ret As New List(Of FX_DOTOKU_KEITOU_COLOR)
        '検索処理
        For cnt As Integer = 0 To LIST.Count - 1
            ' Example: KeitouNo 3 has SortNo 1 and 2. The first call returns SortNo 1, the second
            ' returns SortNo 2, and the third returns an empty list. After ClearUseFlg(3, 1), the
            ' next call returns SortNo 1 again.
            If LIST(cnt).KeitouNo = prmKeitouNo AndAlso LIST(cnt).UseFlg = False Then
                ret.Add(LIST(cnt))
                ' The flag is set on the entry held in LIST, so the next call for the same
                ' KeitouNo skips it and moves on to the following SortNo.
                LIST(cnt).UseFlg = True
                Exit For
            End If
        Next
        ' When every colour of the KeitouNo is in use, or the number is unknown, the list is
        ' empty; there is no wrap-around until flags are cleared.
        Return ret
    End Function

    ''' <summary>
    ''' 使用フラグクリア
    ''' </summary>
    ''' <param name="prmKeitouNo">系統番号</param>
    ''' <param name="prmSortNo">並び順番号</param>
    ''' <remarks></remarks>
    Public Sub ClearUseFlg(prmKeitouNo As Integer, prmSortNo As Integer)
        '検索処理
        For cnt As Integer = 0 To LIST.Count - 1
            ' Only the entry with exactly this KeitouNo and SortNo pair is released; a pair not in
            ' LIST changes nothing.
            If LIST(cnt).KeitouNo = prmKeitouNo AndAlso LIST(cnt).SortNo = prmSortNo Then
                LIST(cnt).UseFlg = False
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' 使用フラグクリア
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearAllUseFlg()
        '検索処理
        For cnt As Integer = 0 To LIST.Count - 1
            ' Resets every entry of every KeitouNo, which returns the flags to their state right
            ' after loading.
            LIST(cnt).UseFlg = False
        Next
    End Sub
    ''' <summary>
    ''' 系統色　数取得
    ''' </summary>
    ''' <param name="prmKeitouNo">系統番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetColorCnt(prmKeitouNo As Integer) As Integer
        Dim cnt As Integer = 0
        '検索処理
        For i As Integer = 0 To LIST.Count - 1
            ' Counts all entries for the number regardless of UseFlg, so the result is the total
            ' number of colours, not the free ones.
            If LIST(i).KeitouNo = prmKeitouNo Then
                cnt += 1
            End If
        Next
        Return cnt
    End Function

End Class
