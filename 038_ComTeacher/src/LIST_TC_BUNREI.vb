Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の補助簿の文例（M_BUNREI）。項目・学年・観点(教科)と文字列で絞って読み、並び順(Id)の順に持つ。
    ''' </summary>
    Public Class LIST_TC_BUNREI
        ''' <summary>
        ''' Rows come in Id order from the constructor's query. updateM_BUNREI writes them back and
        ''' takes out the ones flagged for deletion.
        ''' </summary>
        Public Property LIST As List(Of TC_BUNREI) = Nothing
        Private _DB As clsDB = Nothing

        ''' <param name="prmKomokuId">項目（-1 はすべて）</param>
        ''' <param name="prmNen">学年（0 以下はすべて）</param>
        ''' <param name="prmPoint">観点・教科（-1 はすべて）</param>
        ''' <param name="prmSearch">文例に含む文字列（空はすべて）</param>
        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmKomokuId As Integer, ByVal prmNen As Integer, _
                       ByVal prmPoint As Integer, ByVal prmSearch As String)
            Try
                _DB = prmDB
                ' Each optional filter appends its AND clause and its value together, so the ?
                ' marks and Values stay in the same order. For example, prmKomokuId 4, prmNen 0,
                ' prmPoint -1 and prmSearch "春" give the TeacherId, KomokuId and Bunrei clauses
                ' with the values teacher, 4 and "春".
                Dim SQL As New System.Text.StringBuilder
                Dim Values As New List(Of Object)
                SQL.AppendLine(" SELECT ")
                SQL.AppendLine("     * ")
                SQL.AppendLine(" FROM ")
                SQL.AppendLine("     M_BUNREI ")
                SQL.AppendLine(" WHERE ")
                SQL.AppendLine("     TeacherId = ? ")
                Values.Add(prmTeacherId)
                If prmKomokuId <> -1 Then
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     KomokuId = ? ")
                    Values.Add(prmKomokuId)
                End If
                If prmNen > 0 Then
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     NEN = ? ")
                    Values.Add(prmNen)
                End If
                If prmPoint <> -1 Then
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     Point = ? ")
                    Values.Add(prmPoint)
                End If
                If Not String.IsNullOrEmpty(prmSearch) Then
                    SQL.AppendLine(" AND ")
                    ' The search text goes in as a parameter and is joined to the wildcards with
                    ' the SQL || operator, which gives a substring match on Bunrei.
                    SQL.AppendLine("     Bunrei LIKE '%' || ? || '%' ")
                    Values.Add(prmSearch)
                End If
                SQL.AppendLine(" ORDER BY ")
                SQL.AppendLine("     Id ")

                LIST = New List(Of TC_BUNREI)
                ' Each row becomes a TC_BUNREI, filled by clsDB.SetDataValue from the columns of
                ' dt.
                Using dt As DataTable = _DB.FillParams(SQL.ToString, Values.ToArray)
                    For Each dr As DataRow In dt.Rows
                        Dim DAT As New TC_BUNREI
                        clsDB.SetDataValue(DAT, dt, dr)
                        LIST.Add(DAT)
                    Next
                End Using
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' ログイン中の先生に同じ項目・学年・観点・文例があるか
        ''' </summary>
        Public Shared Function DuplicateCheck(ByVal prmDB As clsDB, ByVal prmKomokuId As Integer, ByVal prmNen As Integer, _
                                              ByVal prmPoint As Integer, ByVal prmBunrei As String) As Boolean
            Dim SQL As New System.Text.StringBuilder
            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("     InsertDate ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     M_BUNREI ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     TeacherId = ? AND KomokuId = ? AND NEN = ? AND Point = ? AND Bunrei = ? ")
            ' The teacher comes from the global G_TeacherId, not from a parameter, so the check is
            ' made against the signed-in teacher. Any matching row makes the result True.
            Using dt As DataTable = prmDB.FillParams(SQL.ToString, ComShare.GL.clsGlobal.G_TeacherId, prmKomokuId, prmNen, prmPoint, prmBunrei)
                Return dt.Rows.Count > 0
            End Using
        End Function

        ''' <summary>
        ''' ログイン中の先生の次の並び順（最大 + 1）
        ''' </summary>
        Public Shared Function GetNextId(ByVal prmDB As clsDB) As Integer
            ' MAX over no rows still gives one row holding NULL, so dt.Rows(0) exists. Its
            ' ToString is empty, and the result then rests on gfncNullZeroInt. With a largest Id
            ' of 7 the result is 8.
            Using dt As DataTable = prmDB.FillParams(" SELECT MAX(Id) AS Id FROM M_BUNREI WHERE TeacherId = ? ", ComShare.GL.clsGlobal.G_TeacherId)
                Return ComShare.clsUtil.gfncNullZeroInt(dt.Rows(0)("Id").ToString) + 1
            End Using
        End Function

        ''' <summary>
        ''' 一覧の文例を書き直す（削除フラグ 1 の行は削除する）
        ''' </summary>
        Public Sub updateM_BUNREI()
            ' Each row is deleted or updated on its own, through its DeleteData or UpdateData on
            ' _DB.
            For Each DAT As TC_BUNREI In LIST
                If DAT.DelFlg = 1 Then
                    DAT.DeleteData(_DB)
                Else
                    DAT.UpdateData(_DB)
                End If
            Next
            ' Flagged rows are taken out of LIST only after the loop, because removing them inside
            ' For Each would throw while the list is being enumerated.
            LIST.RemoveAll(Function(x) x.DelFlg = 1)
        End Sub

    End Class

End Namespace
