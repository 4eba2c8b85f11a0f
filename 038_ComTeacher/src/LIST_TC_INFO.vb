Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生情報（M_SENSEI）の一覧。先生IDを渡すとその先生の行だけ、渡さないと全先生を読む。
    ''' </summary>
    Public Class LIST_TC_INFO
        ''' <summary>
        ''' Ordered by TeacherId; it holds one teacher or all teachers, depending on the constructor
        ''' argument.
        ''' </summary>
        Public Property LIST As List(Of TC_INFO) = Nothing
        Private _DB As clsDB = Nothing

        ''' <summary>
        ''' 全先生を読む
        ''' </summary>
        Public Sub New(ByVal prmDB As clsDB)
            Me.New(prmDB, String.Empty)
        End Sub

        ''' <summary>
        ''' 先生IDの先生を読む（空なら全先生）
        ''' </summary>
        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                _DB = prmDB
                LIST = TCDB.SelectList(Of TC_INFO)(_DB, "M_SENSEI", prmTeacherId, -1, False, "TeacherId")
                For Each DAT As TC_INFO In LIST
                    ' Rows that have just been read count as unchanged.
                    DAT.AddFlg = 0
                    DAT.ModFlg = 0
                Next
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 先生IDの先生を返す。ないときはリストにない新しい TC_INFO（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmTeacherId As String) As TC_INFO
            For Each DAT As TC_INFO In LIST
                If DAT.TeacherId = prmTeacherId Then
                    Return DAT
                End If
            Next
            ' The result is detached from LIST, so edits to it are kept only through SetData.
            Return New TC_INFO
        End Function

        ''' <summary>
        ''' 同じ先生IDの行を入れ替え、なければ追加する（メモリ上のみ）。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_INFO)
            For i As Integer = 0 To LIST.Count - 1
                ' Only TeacherId is compared, so at most the first row with that ID is replaced.
                If LIST(i).TeacherId = prmDAT.TeacherId Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 全校管理の先生が M_SENSEI に1人でもいるか
        ''' </summary>
        Public Shared Function 全校管理アカウントの有無(ByVal prmDB As clsDB) As Boolean
            Dim SQL As New System.Text.StringBuilder
            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("     TeacherId ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     M_SENSEI ")
            SQL.AppendLine(" WHERE ")
            ' The teacher kind is passed as a query parameter and not built into the SQL text; the
            ' caller learns only whether some row comes back, not which teachers those are.
            SQL.AppendLine("     TeacherKbn = ? ")
            ' The enum value is converted to Integer before it is bound to the parameter.
            Using dt As DataTable = prmDB.FillParams(SQL.ToString, CInt(ComShare.CS.clsCst.先生区分.全校成績))
                Return dt.Rows.Count > 0
            End Using
        End Function

    End Class

End Namespace
