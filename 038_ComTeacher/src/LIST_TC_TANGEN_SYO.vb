Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の単元の小設問（M_TANGEN_SYO）。検索の -1 と空はすべてに一致する。
    ''' </summary>
    Public Class LIST_TC_TANGEN_SYO
        ''' <summary>
        ''' Rows for one teacher and grade, loaded ordered by SubjectCd, TangenCd, RenNo. AddFlg is
        ''' set to 0 on every loaded row, the same reset done after each save.
        ''' </summary>
        Public Property LIST As List(Of TC_TANGEN_SYO) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                LIST = TCDB.SelectList(Of TC_TANGEN_SYO)(_DB, "M_TANGEN_SYO", _TeacherId, _Nen, False, "SubjectCd, TangenCd, RenNo")
                For Each DAT As TC_TANGEN_SYO In LIST
                    DAT.AddFlg = 0
                Next
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Function FindList(ByVal prmGaki As Integer) As List(Of TC_TANGEN_SYO)
            ' -1 for the subject and an empty unit code match every row of the term; passing -1 as
            ' the term matches every term as well.
            Return FindList(prmGaki, -1, String.Empty)
        End Function

        Public Function FindList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_TANGEN_SYO)
            Return FindList(prmGaki, prmSubjectCd, String.Empty)
        End Function

        ''' <param name="prmGaki">学期</param>
        ''' <param name="prmSubjectCd">教科コード</param>
        ''' <param name="prmTangenCd">単元コード</param>
        Public Function FindList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As List(Of TC_TANGEN_SYO)
            Return LIST.FindAll(Function(x) (x.Gaki = prmGaki OrElse prmGaki = -1) AndAlso _
                                            (x.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1) AndAlso _
                                            (x.TangenCd = prmTangenCd OrElse String.IsNullOrEmpty(prmTangenCd)))
        End Function

        ''' <summary>
        ''' 同じ先生・学年・教科・単元・連番の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_TANGEN_SYO)
            For i As Integer = 0 To LIST.Count - 1
                Dim DAT As TC_TANGEN_SYO = LIST(i)
                ' Gaki is not part of the key, so a row for another term with the same subject,
                ' unit and RenNo is replaced.
                If DAT.TeacherId = prmDAT.TeacherId AndAlso DAT.Nen = prmDAT.Nen AndAlso DAT.SubjectCd = prmDAT.SubjectCd AndAlso _
                   DAT.TangenCd = prmDAT.TangenCd AndAlso DAT.RenNo = prmDAT.RenNo Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            ' A row that matches nothing is appended after the loaded rows.
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 教科の、チェックした学期（gakiFlg(学期-1)）と保留の行に削除フラグを立てる。
        ''' </summary>
        Public Sub SetDeleteFlag(ByVal gakiFlg As Boolean(), ByVal prmSubjectCd As Integer)
            ' Passing -1 as the term makes FindList return every term of the subject.
            For Each DAT As TC_TANGEN_SYO In FindList(-1, prmSubjectCd)
                ' Rows whose Gaki is below 1 or beyond the array length are marked too. For
                ' example, flags {True, False, False} mark Gaki 1 and Gaki 0 rows and keep Gaki 2
                ' and 3.
                If DAT.Gaki < 1 OrElse DAT.Gaki > gakiFlg.Length OrElse gakiFlg(DAT.Gaki - 1) Then
                    DAT.DelFlg = 1
                End If
            Next
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_TANGEN_SYO()
            ' Deletes every row of the scope, then inserts what remains after DelFlg 1 rows are
            ' removed, clearing AddFlg on each.
            TCDB.DeleteScope(_DB, "M_TANGEN_SYO", _TeacherId, _Nen, False)
            LIST.RemoveAll(Function(x) x.DelFlg = 1)
            For Each DAT As TC_TANGEN_SYO In LIST
                TCDB.InsertRow(_DB, "M_TANGEN_SYO", DAT, TC_TANGEN_SYO.列)
                DAT.AddFlg = 0
            Next
        End Sub

    End Class

End Namespace
