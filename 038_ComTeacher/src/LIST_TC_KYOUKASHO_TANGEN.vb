Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の週案の教科書の単元（D_KYOUKASHO_TANGEN、今年度）。クラスIDを渡すとそのクラスの分だけ読む。
    ''' </summary>
    Public Class LIST_TC_KYOUKASHO_TANGEN
        Inherits List(Of TC_KYOUKASHO_TANGEN)

        ''' <summary>
        ''' Friend so that MoveData on another instance can read the destination's teacher. Set on
        ''' every Reload.
        ''' </summary>
        Friend Property TeacherId As String = String.Empty

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmClassId As String)
            Try
                ' Construction is just a first Reload, so the list starts filled with the same
                ' rows a later Reload would give.
                Call Reload(prmDB, prmTeacherId, prmClassId)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 読み直す
        ''' </summary>
        Public Sub Reload(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmClassId As String)
            ' Clearing first makes a reload replace the contents instead of appending to them.
            Me.Clear()
            TeacherId = prmTeacherId
            ' Reads with -1 and then filters by class in this loop. An empty or Nothing prmClassId
            ' keeps every row of the teacher.
            For Each DAT As TC_KYOUKASHO_TANGEN In TCDB.SelectList(Of TC_KYOUKASHO_TANGEN)(prmDB, "D_KYOUKASHO_TANGEN", prmTeacherId, -1, True, "SubjectSeqNo, Sort, RenNo, BunkatuNo")
                If String.IsNullOrEmpty(prmClassId) OrElse DAT.ClassId = prmClassId Then
                    Me.Add(DAT)
                End If
            Next
        End Sub

        ''' <summary>
        ''' 教科・単元コードの単元。ないときは Nothing。
        ''' </summary>
        Public Function FindData(ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As TC_KYOUKASHO_TANGEN
            ' Linear scan that returns the first row whose subject code and unit code both match;
            ' later duplicates are never returned.
            For Each DAT As TC_KYOUKASHO_TANGEN In Me
                If DAT.SubjectCd = prmSubjectCd AndAlso DAT.KyoukashoTangenCd = prmTangenCd Then Return DAT
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' 科目連番の単元を取り除く
        ''' </summary>
        Public Sub RemoveData(ByVal prmSubjectSeqNo As Integer)
            ' Removes every unit with that sequence number; nothing happens if none match.
            Me.RemoveAll(Function(x) x.SubjectSeqNo = prmSubjectSeqNo)
        End Sub

        ''' <summary>
        ''' 科目連番の単元を、クラスID・科目連番を付け替えて prmDST に移す
        ''' </summary>
        Public Sub MoveData(ByVal prmDST As LIST_TC_KYOUKASHO_TANGEN, ByVal prmSrcSubjectSeqNo As Integer, ByVal prmClassId As String, ByVal prmDstSubjectSeqNo As Integer)
            ' FindAll's copy lets Me.Remove run during the loop. The moved objects are the same
            ' instances, now owned by prmDST with its teacher.
            For Each DAT As TC_KYOUKASHO_TANGEN In Me.FindAll(Function(x) x.SubjectSeqNo = prmSrcSubjectSeqNo)
                Me.Remove(DAT)
                DAT.TeacherId = prmDST.TeacherId
                DAT.ClassId = prmClassId
                DAT.SubjectSeqNo = prmDstSubjectSeqNo
                prmDST.Add(DAT)
            Next
        End Sub

        ''' <summary>
        ''' 科目連番を付け替える
        ''' </summary>
        Public Sub ExchangeSubjectSeqNo(ByVal prmSrcSubjectSeqNo As Integer, ByVal prmDstSubjectSeqNo As Integer)
            ' Rows already at prmDstSubjectSeqNo keep that number, so the two sets are merged, not
            ' exchanged.
            For Each DAT As TC_KYOUKASHO_TANGEN In Me.FindAll(Function(x) x.SubjectSeqNo = prmSrcSubjectSeqNo)
                DAT.SubjectSeqNo = prmDstSubjectSeqNo
            Next
        End Sub

    End Class

End Namespace
