Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の道徳の採用（M_DOTOKU_SAIYO）。
    ''' </summary>
    Public Class LIST_TC_DOTOKU_SAIYO
        Public Property LIST As List(Of TC_DOTOKU_SAIYO) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        ''' <param name="prmNen">学年</param>
        ''' <param name="prmCopyNen">取り込み元の学年（0 以下なら prmNen を読む）</param>
        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prmCopyNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                ' Example: prmNen 3 with prmCopyNen 2 reads grade 2, and _Nen stays 2, so SetData
                ' stamps grade 2 and updateM_DOTOKU_SAIYO rewrites grade 2's scope. With
                ' prmCopyNen 0, grade 3 is read and written.
                _Nen = If(prmCopyNen > 0, prmCopyNen, prmNen)
                LIST = TCDB.SelectList(Of TC_DOTOKU_SAIYO)(_DB, "M_DOTOKU_SAIYO", _TeacherId, _Nen, False, "Nen")
                ' Each loaded row gets AddFlg 0.
                For Each DAT As TC_DOTOKU_SAIYO In LIST
                    DAT.AddFlg = 0
                Next
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 採用の行（削除フラグ 1 を除く）
        ''' </summary>
        Public Function FindList() As List(Of TC_DOTOKU_SAIYO)
            ' FindAll returns a new list, so adding to it or removing from it leaves LIST
            ' unchanged.
            Return LIST.FindAll(Function(x) x.DelFlg <> 1)
        End Function

        ''' <summary>
        ''' 採用の行。ないときはリストにない新しい TC_DOTOKU_SAIYO（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData() As TC_DOTOKU_SAIYO
            Dim lst As List(Of TC_DOTOKU_SAIYO) = FindList()
            If lst.Count = 0 Then
                ' Only the first unflagged row is used. The fallback is not in LIST, so it must go
                ' through SetData to be saved.
                Return New TC_DOTOKU_SAIYO
            End If
            Return lst(0)
        End Function

        ''' <summary>
        ''' 先生・学年の行を入れ替え、なければ追加する（学年はこの一覧の学年にする）。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_DOTOKU_SAIYO)
            If _Nen > 0 Then prmDAT.Nen = _Nen
            For i As Integer = 0 To LIST.Count - 1
                ' The key is teacher and grade only, so SetData never adds a second row for a
                ' teacher and grade already in LIST.
                If LIST(i).TeacherId = prmDAT.TeacherId AndAlso LIST(i).Nen = prmDAT.Nen Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_DOTOKU_SAIYO()
            ' DeleteScope uses _Nen, the grade actually read. Then flagged rows are removed from
            ' LIST, and the rest are inserted with AddFlg reset to 0.
            TCDB.DeleteScope(_DB, "M_DOTOKU_SAIYO", _TeacherId, _Nen, False)
            LIST.RemoveAll(Function(x) x.DelFlg = 1)
            For Each DAT As TC_DOTOKU_SAIYO In LIST
                TCDB.InsertRow(_DB, "M_DOTOKU_SAIYO", DAT, TC_DOTOKU_SAIYO.列)
                DAT.AddFlg = 0
            Next
        End Sub

    End Class

End Namespace
