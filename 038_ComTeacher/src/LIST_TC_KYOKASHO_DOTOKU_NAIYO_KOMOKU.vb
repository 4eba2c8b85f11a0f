Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の週案の教科書の単元の道徳の内容項目（D_KYOKASHO_DOTOKU_NAIYO_KOMOKU、今年度）。
    ''' </summary>
    Public Class LIST_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU
        ''' <summary>
        ''' Stays Nothing until the constructor fills it. Its rows carry SubjectSeqNo,
        ''' KyoukashoTangenCd, BunkatuNo and DotokuId, the fields the methods below filter on or
        ''' rewrite.
        ''' </summary>
        Public Property LIST As List(Of TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU) = Nothing
        Private _TeacherId As String = String.Empty

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                ' Saved so that another instance's MoveData can stamp rows moved into this list
                ' with this teacher; the private field is readable because both sides are the same
                ' class.
                _TeacherId = prmTeacherId
                LIST = TCDB.SelectList(Of TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU)(prmDB, "D_KYOKASHO_DOTOKU_NAIYO_KOMOKU", prmTeacherId, prmNen, True, "SubjectSeqNo, KyoukashoTangenCd, BunkatuNo, DotokuId")
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 単元・分割番号の道徳の内容項目のID
        ''' </summary>
        Public Function GetDotokuiId(ByVal prmKyoukashoTangenCd As String, ByVal prmBunkatuNo As Integer) As List(Of Integer)
            ' SubjectSeqNo is not part of the filter, so rows with the same unit code and split
            ' number under any subject sequence are all included. The result keeps LIST order and
            ' is an empty list when nothing matches.
            Return LIST.Where(Function(x) x.KyoukashoTangenCd = prmKyoukashoTangenCd AndAlso x.BunkatuNo = prmBunkatuNo) _
                       .Select(Function(x) x.DotokuId).ToList()
        End Function

        ''' <summary>
        ''' 科目連番の行を取り除く
        ''' </summary>
        Public Sub RemoveData(ByVal prmSubjectSeqNo As Integer)
            LIST.RemoveAll(Function(x) x.SubjectSeqNo = prmSubjectSeqNo)
        End Sub

        ''' <summary>
        ''' 科目連番の行を、クラスID・科目連番を付け替えて prmDST に移す
        ''' </summary>
        Public Sub MoveData(ByVal prmDST As LIST_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU, ByVal prmSrcSubjectSeqNo As Integer, ByVal prmClassId As String, ByVal prmDstSubjectSeqNo As Integer)
            ' Iterating the separate list from FindAll lets the loop remove rows from LIST without
            ' breaking enumeration. Each row object itself moves to prmDST after its teacher,
            ' class and sequence are overwritten.
            For Each DAT As TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU In LIST.FindAll(Function(x) x.SubjectSeqNo = prmSrcSubjectSeqNo)
                LIST.Remove(DAT)
                DAT.TeacherId = prmDST._TeacherId
                DAT.ClassId = prmClassId
                DAT.SubjectSeqNo = prmDstSubjectSeqNo
                prmDST.LIST.Add(DAT)
            Next
        End Sub

        ''' <summary>
        ''' 科目連番を付け替える
        ''' </summary>
        Public Sub ExchangeSubjectSeqNo(ByVal prmSrcSubjectSeqNo As Integer, ByVal prmDstSubjectSeqNo As Integer)
            ' No swap takes place: rows already numbered prmDstSubjectSeqNo are left alone, so
            ' both groups end up under the destination number.
            For Each DAT As TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU In LIST.FindAll(Function(x) x.SubjectSeqNo = prmSrcSubjectSeqNo)
                DAT.SubjectSeqNo = prmDstSubjectSeqNo
            Next
        End Sub

    End Class

End Namespace
