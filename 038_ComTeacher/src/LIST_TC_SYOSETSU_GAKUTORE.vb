Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 学力とれーにんぐの単元の設定（M_SYOSETSU_GAKUTORE）。先生の全学年（TC）か1学年（TCN）を持つ。
    ''' </summary>
    Public Class LIST_TC_SYOSETSU_GAKUTORE
        Public Property LIST As List(Of TC_SYOSETSU_GAKUTORE) = Nothing
        ''' <summary>
        ''' The stored teacher and grade are the scope both for reloading in Reset and for rewriting
        ''' in updateM_SYOSETSU_GAKUTORE.
        ''' </summary>
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                Call SelectList()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Private Sub SelectList()
            ' Replaces LIST with a newly read list and marks every row as not added. Reset depends
            ' on this to discard pending changes.
            LIST = TCDB.SelectList(Of TC_SYOSETSU_GAKUTORE)(_DB, "M_SYOSETSU_GAKUTORE", _TeacherId, _Nen, False, "Nen, SubjectCd, TangenCd")
            For Each DAT As TC_SYOSETSU_GAKUTORE In LIST
                DAT.AddFlg = 0
            Next
        End Sub

        ''' <summary>
        ''' 変更を捨てて読み直す
        ''' </summary>
        Public Sub Reset()
            ' The connection is closed in Finally only when TCDB.Open returned True, so a failed
            ' reload still releases a connection opened here.
            Dim Opened As Boolean = TCDB.Open(_DB)
            Try
                Call SelectList()
            Finally
                If Opened Then _DB.DisConnect(True)
            End Try
        End Sub

        ''' <param name="prmSubjectCd">教科コード（-1 はすべて）</param>
        ''' <param name="prmTangenCd">単元コード（空はすべて）</param>
        Public Function FindList(ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of TC_SYOSETSU_GAKUTORE)
            Dim ret As New List(Of TC_SYOSETSU_GAKUTORE)
            For Each DAT As TC_SYOSETSU_GAKUTORE In LIST
                ' Both filters act as wildcards. For example, FindList(2, "") returns every unit
                ' row of subject 2, and FindList(-1, "") returns all rows.
                If (DAT.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1) AndAlso _
                   (DAT.TangenCd = prmTangenCd OrElse String.IsNullOrEmpty(prmTangenCd)) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 教科・単元の設定。ないときはリストにない新しい TC_SYOSETSU_GAKUTORE（SubjectCd・Status は -1）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As TC_SYOSETSU_GAKUTORE
            ' Returns the first match in LIST order. The fallback object is not stored, so it must
            ' go through SetData to be kept.
            Dim lst As List(Of TC_SYOSETSU_GAKUTORE) = FindList(prmSubjectCd, prmTangenCd)
            If lst.Count = 0 Then
                Return New TC_SYOSETSU_GAKUTORE
            End If
            Return lst(0)
        End Function

        ''' <summary>
        ''' 同じ先生・学年・教科・単元の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_SYOSETSU_GAKUTORE)
            ' The key is TeacherId, Nen, SubjectCd and TangenCd. The first match is replaced by
            ' the passed object; otherwise the object is appended.
            For i As Integer = 0 To LIST.Count - 1
                If LIST(i).TeacherId = prmDAT.TeacherId AndAlso LIST(i).Nen = prmDAT.Nen AndAlso _
                   LIST(i).SubjectCd = prmDAT.SubjectCd AndAlso LIST(i).TangenCd = prmDAT.TangenCd Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_SYOSETSU_GAKUTORE()
            ' The scope is deleted in the table before DelFlg 1 rows leave LIST. The remaining
            ' rows are then inserted and marked as not added.
            TCDB.DeleteScope(_DB, "M_SYOSETSU_GAKUTORE", _TeacherId, _Nen, False)
            LIST.RemoveAll(Function(x) x.DelFlg = 1)
            For Each DAT As TC_SYOSETSU_GAKUTORE In LIST
                TCDB.InsertRow(_DB, "M_SYOSETSU_GAKUTORE", DAT, TC_SYOSETSU_GAKUTORE.列)
                DAT.AddFlg = 0
            Next
        End Sub

    End Class

End Namespace
