Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の集計に選んだ単元（M_SENTAKUTANGEN）。
    ''' </summary>
    Public Class LIST_TC_SENTAKU_TANGEN
        Public Property LIST As List(Of TC_SENTAKU_TANGEN) = Nothing
        ''' <summary>
        ''' _DB, _TeacherId and _Nen fix the scope that SelectList reads and that
        ''' updateM_SENTAKU_TANGEN deletes and rewrites.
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
            ' Replaces LIST with a new list. References to the old list or its rows that are held
            ' elsewhere no longer reflect this object.
            LIST = TCDB.SelectList(Of TC_SENTAKU_TANGEN)(_DB, "M_SENTAKUTANGEN", _TeacherId, _Nen, False, "SubjectCd, TangenCd")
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

        ''' <summary>
        ''' 教科・単元の行。ないときはリストにない新しい TC_SENTAKU_TANGEN（SubjectCd は -1）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As TC_SENTAKU_TANGEN
            ' Matches on SubjectCd and TangenCd only. The fallback row is not in LIST, and its
            ' SubjectCd of -1 marks it as not found.
            For Each DAT As TC_SENTAKU_TANGEN In LIST
                If DAT.SubjectCd = prmSubjectCd AndAlso DAT.TangenCd = prmTangenCd Then Return DAT
            Next
            Return New TC_SENTAKU_TANGEN
        End Function

        ''' <summary>
        ''' 教科に選んだ単元（SelectFlg 1）があるか
        ''' </summary>
        ''' <param name="prmSubjectCd">教科コード（InputCharTypeExtend.ToID の文字列）</param>
        Public Function ExistSentakuTangen(ByVal prmSubjectCd As String) As Boolean
            ' The subject code arrives as text and is turned into an Integer by gfncNullDefInt
            ' before the comparison.
            Dim SubjectCd As Integer = ComShare.clsUtil.gfncNullDefInt(prmSubjectCd)
            Return LIST.Exists(Function(x) x.SubjectCd = SubjectCd AndAlso x.SelectFlg = 1)
        End Function

        ''' <summary>
        ''' 同じ先生・学年・教科・単元の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_SENTAKU_TANGEN)
            ' The key is TeacherId, Nen, SubjectCd and TangenCd. A match is replaced by the passed
            ' object; otherwise the object is appended.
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
        ''' 読んだ範囲の行をすべて書き直す。
        ''' </summary>
        Public Sub updateM_SENTAKU_TANGEN()
            ' Deletes the loaded scope and inserts every row of LIST as it stands. No row is
            ' dropped by a flag here.
            TCDB.DeleteScope(_DB, "M_SENTAKUTANGEN", _TeacherId, _Nen, False)
            For Each DAT As TC_SENTAKU_TANGEN In LIST
                TCDB.InsertRow(_DB, "M_SENTAKUTANGEN", DAT, TC_SENTAKU_TANGEN.列)
            Next
        End Sub

    End Class

End Namespace
