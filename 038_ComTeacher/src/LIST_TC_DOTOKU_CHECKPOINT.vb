Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の道徳補助簿のチェックポイント（M_DOTOKU_CHECKPOINT）。連番順。
    ''' </summary>
    Public Class LIST_TC_DOTOKU_CHECKPOINT
        Public Property LIST As List(Of TC_DOTOKU_CHECKPOINT) = Nothing
        Private _TeacherId As String = String.Empty

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                _TeacherId = prmTeacherId
                ' -1 is passed for the grade here, and updateM_DOTOKU_CHECKPOINT passes the same
                ' -1, so the write covers the same scope as this read.
                LIST = TCDB.SelectList(Of TC_DOTOKU_CHECKPOINT)(prmDB, "M_DOTOKU_CHECKPOINT", _TeacherId, -1, False, "RenNo")
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 連番のチェックポイント。ないときは新しい TC_DOTOKU_CHECKPOINT（名前は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmRenNo As Integer) As TC_DOTOKU_CHECKPOINT
            ' The first row with the RenNo wins. A miss returns an object that is not in LIST.
            For Each DAT As TC_DOTOKU_CHECKPOINT In LIST
                If DAT.RenNo = prmRenNo Then
                    Return DAT
                End If
            Next
            Return New TC_DOTOKU_CHECKPOINT
        End Function

        ''' <summary>
        ''' 既定のチェックポイントを加える
        ''' </summary>
        Public Sub SetDefaltData(ByVal prmRenNo As Integer, ByVal prmCPNm As String, ByVal prmKeitouNo As Integer)
            ' The row is appended without checking for an existing RenNo. Calling this for a RenNo
            ' already loaded leaves two rows with it, and FindData keeps returning the earlier
            ' one.
            Dim DAT As New TC_DOTOKU_CHECKPOINT
            DAT.TeacherId = _TeacherId
            DAT.RenNo = prmRenNo
            DAT.CPNm = prmCPNm
            DAT.KeitouNo = prmKeitouNo
            LIST.Add(DAT)
        End Sub

        ''' <summary>
        ''' この先生の行をすべて prmDB に書き直す
        ''' </summary>
        Public Sub updateM_DOTOKU_CHECKPOINT(ByVal prmDB As clsDB)
            ' The target database is the argument, not one kept from the constructor. DeleteScope
            ' runs first, and then every row in LIST at this point is inserted.
            TCDB.DeleteScope(prmDB, "M_DOTOKU_CHECKPOINT", _TeacherId, -1, False)
            For Each DAT As TC_DOTOKU_CHECKPOINT In LIST
                TCDB.InsertRow(prmDB, "M_DOTOKU_CHECKPOINT", DAT, TC_DOTOKU_CHECKPOINT.列)
            Next
        End Sub

    End Class

End Namespace
