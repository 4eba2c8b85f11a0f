Imports ComDB.DBGlobal
Imports ComShare

''' <summary>
''' Table-based lock that lets one teacher at a time hold M_SYUUAN_LOCK. Each call opens and closes
''' its own connection on the shared G_DB.
''' </summary>
Public Class M_SYUUAN_LOCK

    ''' <summary>推薦項目マスタの同時更新を制御します。</summary>
    ''' <param name="prmTeacherId">先生ＩＤ</param>
    ''' <returns>
    ''' 他の先生がロック中の場合はその先生名を返す。
    ''' ロック成功時は空文字を返す。
    ''' </returns>
    Public Shared Function Lock(ByVal prmTeacherId As String) As String

        G_DB.Connect(GL.Path.P_ORIGINALDB, False)
        Try
            Dim sb As New ComLib.StringBuilderEx
            With sb
                .AppendLine("SELECT")
                .AppendLine("    A.TeacherId")
                .AppendLine("   ,B.TeacherNm")
                .AppendLine("FROM")
                .AppendLine("    M_SYUUAN_LOCK A")
                .AppendLine("INNER JOIN")
                .AppendLine("    M_SENSEI B")
                .AppendLine("ON")
                .AppendLine("    A.TeacherId = B.TeacherId")
                .AppendLine("WHERE")
                ' Only lock rows belonging to other teachers count. Because of the inner join, a
                ' lock row whose TeacherId has no M_SENSEI match does not block.
                .AppendLine("    A.TeacherId <> " & clsUtil.gfncNullCnvStr(prmTeacherId))
            End With

            G_DB.BeginTransaction()

            '共有中データが存在する場合、共有中の先生名を返す。
            Using dt As DataTable = G_DB.Fill(sb.ToString)
                If 0 < dt.Rows.Count Then
                    G_DB.RollBack()
                    ' The Finally block still disconnects after this early return.
                    Return dt.Rows(0)("TeacherNm").ToString() 'ロック失敗
                End If
            End Using

            '共有中ロックテーブル用にロックデータを準備
            With sb
                .Clear()
                ' Deleting the caller's own row before inserting a new one keeps a repeated Lock
                ' by the same teacher from leaving duplicate rows.
                .AppendLine("DELETE FROM M_SYUUAN_LOCK")
                .AppendLine("WHERE")
                .AppendLine("    TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId))
            End With

            G_DB.Execute(sb.ToString, False)

            Dim sql As New ComLib.SqlSupporter
            With sql
                .Add("TeacherId", prmTeacherId, ComLib.SqlSupporter.Enum種類.文字列)
            End With

            G_DB.Execute(sql.InsertSql("M_SYUUAN_LOCK"), False)
            G_DB.Commit()

            Return String.Empty 'ロック成功
        Catch ex As Exception
            ' Any failure inside the Try rolls back, so the delete and the insert take effect
            ' together or not at all.
            G_DB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try
    End Function

    ''' <summary>推薦項目マスタのロックを解除します。</summary>
    Public Shared Sub Unlock()

        G_DB.Connect(GL.Path.P_ORIGINALDB, False)
        Try
            With New ComLib.StringBuilderEx
                G_DB.BeginTransaction()
                ' With no WHERE clause, this removes every teacher's lock row, not only the
                ' caller's.
                .AppendLine("DELETE FROM M_SYUUAN_LOCK")
                G_DB.Execute(.ToString(), False)
                G_DB.Commit()
            End With
        Catch ex As Exception
            G_DB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try
    End Sub
End Class
