Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 診断の文末（M_SINDAN_BUNMATSU）。先生の全学年（TC）か1学年（TCN）を持つ。
    ''' </summary>
    Public Class LIST_TC_SINDAN_BUNMATSU
        Public Property LIST As List(Of TC_SINDAN_BUNMATSU) = Nothing
        ''' <summary>
        ''' The stored teacher and grade define the range that updateM_SINDAN_BUNMATSU clears and
        ''' rewrites.
        ''' </summary>
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                LIST = TCDB.SelectList(Of TC_SINDAN_BUNMATSU)(_DB, "M_SINDAN_BUNMATSU", _TeacherId, _Nen, False, "Nen, SubjectCd, Hyoka")
                ' Loaded rows are marked as not added. updateM_SINDAN_BUNMATSU clears AddFlg again
                ' after inserting each row.
                For Each DAT As TC_SINDAN_BUNMATSU In LIST
                    DAT.AddFlg = 0
                Next
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <param name="prmSubjectCd">教科コード（-1 はすべて）</param>
        ''' <param name="prmHyoka">評価（空はすべて）</param>
        Public Function FindList(ByVal prmSubjectCd As Integer, ByVal prmHyoka As String) As List(Of TC_SINDAN_BUNMATSU)
            Dim ret As New List(Of TC_SINDAN_BUNMATSU)
            For Each DAT As TC_SINDAN_BUNMATSU In LIST
                ' A subject of -1 and an evaluation of Nothing or empty each widen the match, so
                ' FindList(-1, "") returns every row.
                If (DAT.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1) AndAlso _
                   (DAT.Hyoka = prmHyoka OrElse String.IsNullOrEmpty(prmHyoka)) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 教科・評価の文末。ないときはリストにない新しい TC_SINDAN_BUNMATSU（SubjectCd は -1）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmSubjectCd As Integer, ByVal prmHyoka As String) As TC_SINDAN_BUNMATSU
            ' Skips rows with DelFlg 1, so a row marked for deletion counts as missing until it is
            ' replaced through SetData or the list is reloaded.
            For Each DAT As TC_SINDAN_BUNMATSU In FindList(prmSubjectCd, prmHyoka)
                If DAT.DelFlg <> 1 Then
                    Return DAT
                End If
            Next
            Return New TC_SINDAN_BUNMATSU
        End Function

        ''' <summary>
        ''' 同じ先生・学年・教科・評価の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_SINDAN_BUNMATSU)
            ' The key is TeacherId, Nen, SubjectCd and Hyoka. The first match is replaced by the
            ' passed object; otherwise the object is appended.
            For i As Integer = 0 To LIST.Count - 1
                If LIST(i).TeacherId = prmDAT.TeacherId AndAlso LIST(i).Nen = prmDAT.Nen AndAlso _
                   LIST(i).SubjectCd = prmDAT.SubjectCd AndAlso LIST(i).Hyoka = prmDAT.Hyoka Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_SINDAN_BUNMATSU()
            ' The table scope is cleared before LIST drops its DelFlg 1 rows, so flagged rows
            ' vanish from both. The remaining rows are inserted and marked as not added.
            TCDB.DeleteScope(_DB, "M_SINDAN_BUNMATSU", _TeacherId, _Nen, False)
            LIST.RemoveAll(Function(x) x.DelFlg = 1)
            For Each DAT As TC_SINDAN_BUNMATSU In LIST
                TCDB.InsertRow(_DB, "M_SINDAN_BUNMATSU", DAT, TC_SINDAN_BUNMATSU.列)
                DAT.AddFlg = 0
            Next
        End Sub

    End Class

End Namespace
