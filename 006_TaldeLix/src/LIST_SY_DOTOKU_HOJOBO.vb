''' <summary>
''' Loads, once at construction, the S_DOTOKU_HOJOBO rows for the year in clsGlobal.G_Nendo into
''' LIST, ordered by DotokuCd, Gaki and RenNo. The database object is passed through to SelectList
''' and SelectData and is not kept. There are no search helpers, so callers filter LIST themselves.
''' </summary>
Public Class LIST_SY_DOTOKU_HOJOBO

    Public Property LIST As List(Of SY_DOTOKU_HOJOBO) = Nothing

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            Call SelectList(prmDB)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList(ByVal prmDB As ComLib.DB.clsDB)
        Try
            Me.LIST = New List(Of SY_DOTOKU_HOJOBO)

            Using dt As DataTable = SelectData(prmDB)
                For Each dr As DataRow In dt.Rows
                    Dim obj As New SY_DOTOKU_HOJOBO
                    ' DotokuCd and HyokaNm are read as text through ToString, so DBNull becomes an
                    ' empty string. Gaki and RenNo go through gfncNullDefInt.
                    obj.DotokuCd = dr("DotokuCd").ToString
                    obj.Gaki = ComShare.clsUtil.gfncNullDefInt(dr("Gaki").ToString)
                    obj.RenNo = ComShare.clsUtil.gfncNullDefInt(dr("RenNo").ToString)
                    obj.HyokaNm = dr("HyokaNm").ToString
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
    Private Function SelectData(ByVal prmDB As ComLib.DB.clsDB) As DataTable
        Try
            Dim dt As DataTable = Nothing

            Dim StrSql As New System.Text.StringBuilder
            StrSql.AppendLine(" SELECT ")
            StrSql.AppendLine("       DotokuCd ")
            StrSql.AppendLine("      ,Gaki ")
            StrSql.AppendLine("      ,RenNo ")
            StrSql.AppendLine("      ,HyokaNm ")
            StrSql.AppendLine(" FROM ")
            StrSql.AppendLine("      S_DOTOKU_HOJOBO ")
            StrSql.AppendLine(" WHERE")
            ' 0 = 0 is always true and lets each real condition start with AND.
            StrSql.AppendLine("      0 = 0")
            StrSql.AppendLine(" AND")
            ' G_Nendo is read only at construction, so a later change to it does not reload LIST.
            ' The value passes through gfncNullCnvInt before being concatenated into the SQL text.
            StrSql.AppendLine("      Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            StrSql.AppendLine(" ORDER BY ")
            StrSql.AppendLine("      DotokuCd ")
            StrSql.AppendLine("     ,Gaki ")
            StrSql.AppendLine("     ,RenNo ")

            dt = prmDB.Fill(StrSql.ToString())
            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
