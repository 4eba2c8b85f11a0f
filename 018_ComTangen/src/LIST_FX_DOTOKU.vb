''' <summary>
''' Loads every S_DOTOKU row whose Nendo equals ComShare.GL.clsGlobal.G_Nendo into LIST when
''' constructed, and then answers lookups from that in-memory copy without querying again. New calls
''' SelectList, which takes the DataTable that SelectData gets from prmDB.Fill and copies each row
''' into a FX_DOTOKU. The lookup functions scan LIST in DotokuCd order, so when several rows match,
''' the one with the lowest DotokuCd wins. A miss gives String.Empty or an empty array. The year is
''' read only once, so an instance reflects the G_Nendo value at the time it was built.
''' </summary>
Public Class LIST_FX_DOTOKU
    ''' <summary>FXデータ[FX_DOTOKU]リスト</summary>
    Public Property LIST As List(Of FX_DOTOKU) = Nothing

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        ' Throw with no argument rethrows the original exception with its stack trace, so a failed
        ' query or conversion stops construction and the caller never receives an instance.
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
        Dim fx_dotoku As FX_DOTOKU

        Try
            LIST = New List(Of FX_DOTOKU)
            ' The Using disposes the DataTable once the loop ends; each FX_DOTOKU keeps only the
            ' strings and integers read from its row.
            Using dbData As DataTable = SelectData(prmDB)
                For Each dr In dbData.Rows
                    fx_dotoku = New FX_DOTOKU
                    fx_dotoku.DotokuCd = dr("DotokuCd").ToString
                    fx_dotoku.MakerCd = dr("MakerCd").ToString
                    ' Nen is the only numeric field and goes through gfncNullDefInt; the code and
                    ' name columns stay text, and a database null becomes an empty string through
                    ' ToString.
                    fx_dotoku.Nen = ComShare.clsUtil.gfncNullDefInt(dr("Nen").ToString)
                    fx_dotoku.DotokuNm = dr("DotokuNm").ToString
                    LIST.Add(fx_dotoku)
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
            strSql.AppendLine("      DotokuCd")
            strSql.AppendLine("     ,MakerCd")
            strSql.AppendLine("     ,Nen")
            strSql.AppendLine("     ,DotokuNm")
            strSql.AppendLine(" FROM ")
            strSql.AppendLine("     S_DOTOKU ")
            strSql.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets every following condition begin with AND.
            strSql.AppendLine("     0 = 0 ")
            strSql.AppendLine(" AND")
            strSql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSql.AppendLine(" ORDER BY ")
            ' This sort fixes the order of LIST, and that order decides which row each first-match
            ' lookup below returns.
            strSql.AppendLine("      DotokuCd ")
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
    ''' 篤読名称取得
    ''' </summary>
    ''' <param name="prmNen">年</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDotokuNm(prmNen As Integer) As String()
        Dim find_list As New List(Of String)
        '検索処理
        For Each obj As FX_DOTOKU In LIST
            ' Each name is kept once, in the order it first appears for the Nen: for rows
            ' (A,1,"X"), (B,1,"X"), (C,2,"Y"), a call with 1 returns {"X"}, and a call with 3
            ' returns an empty array.
            If obj.Nen = prmNen AndAlso find_list.Contains(obj.DotokuNm) = False Then
                find_list.Add(obj.DotokuNm)
            End If
        Next
        Return find_list.ToArray
    End Function
    ''' <summary>
    ''' 篤読名称取得
    ''' </summary>
    ''' <param name="prmMakerCd">誌名コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDotokuNm(prmMakerCd As String) As String
        '検索処理
        For Each obj As FX_DOTOKU In LIST
            ' Nen is not checked here, so the first row in DotokuCd order with this MakerCd
            ' supplies the name.
            If obj.MakerCd = prmMakerCd Then Return obj.DotokuNm
        Next
        ' Callers cannot tell this miss apart from a matching row whose DotokuNm is empty.
        Return String.Empty
    End Function
    ''' <summary>
    ''' 篤読コード取得
    ''' </summary>
    ''' <param name="prmNen">年</param>
    ''' <param name="prmDotokuNm">篤読名称</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDotokuCd(prmNen As Integer, prmDotokuNm As String) As String
        '検索処理
        For Each obj As FX_DOTOKU In LIST
            If obj.Nen = prmNen AndAlso obj.DotokuNm = prmDotokuNm Then Return obj.DotokuCd
        Next
        Return String.Empty
    End Function
    ''' <summary>
    ''' 誌名コード取得
    ''' </summary>
    ''' <param name="prmDotokuNm">篤読名称</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMakerCd(prmDotokuNm As String) As String
        '検索処理
        For Each obj As FX_DOTOKU In LIST
            ' Matches on the name alone across all Nen values: if "X" exists under Nen 1 with M1
            ' and under Nen 2 with M2, the row with the lower DotokuCd decides.
            If obj.DotokuNm = prmDotokuNm Then Return obj.MakerCd
        Next
        Return String.Empty
    End Function

End Class
