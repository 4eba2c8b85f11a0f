Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の通知表の評定の設定（M_AYUMI_HYOTEI）。
    ''' </summary>
    Public Class LIST_TC_AYUMI_HYOTEI
        Public Property LIST As List(Of TC_AYUMI_HYOTEI) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                ' Rows for this teacher and year are loaded ordered by Gaki and SubjectCd.
                LIST = TCDB.SelectList(Of TC_AYUMI_HYOTEI)(_DB, "M_AYUMI_HYOTEI", _TeacherId, _Nen, False, "Gaki, SubjectCd")
                For Each DAT As TC_AYUMI_HYOTEI In LIST
                    ' Every loaded row starts with AddFlg 0, the same value the update sets after
                    ' writing a row.
                    DAT.AddFlg = 0
                Next
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <param name="prmGaki">学期</param>
        Public Function FindList(ByVal prmGaki As Integer) As List(Of TC_AYUMI_HYOTEI)
            ' A term of -1 matches every term.
            Return LIST.FindAll(Function(x) x.Gaki = prmGaki OrElse prmGaki = -1)
        End Function

        ''' <summary>
        ''' 学期・教科の設定。ないときはリストにない新しい TC_AYUMI_HYOTEI（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As TC_AYUMI_HYOTEI
            ' With term -1, the first row for the subject wins. Among loaded rows that is the
            ' lowest term, but rows added later sit at the end.
            For Each DAT As TC_AYUMI_HYOTEI In FindList(prmGaki)
                If DAT.SubjectCd = prmSubjectCd Then
                    Return DAT
                End If
            Next
            ' The new row is not added to LIST until it is passed to SetData.
            Return New TC_AYUMI_HYOTEI
        End Function

        ''' <summary>
        ''' 先生・学年・学期・教科の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_AYUMI_HYOTEI)
            For i As Integer = 0 To LIST.Count - 1
                ' The key is teacher, year, term and subject; the matching object is replaced, not
                ' edited.
                If LIST(i).TeacherId = prmDAT.TeacherId AndAlso LIST(i).Nen = prmDAT.Nen AndAlso _
                   LIST(i).Gaki = prmDAT.Gaki AndAlso LIST(i).SubjectCd = prmDAT.SubjectCd Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す。
        ''' </summary>
        Public Sub updateM_AYUMI_HYOTEI()
            ' Every row of this teacher and year is deleted, then LIST is inserted in its current
            ' order.
            TCDB.DeleteScope(_DB, "M_AYUMI_HYOTEI", _TeacherId, _Nen, False)
            For Each DAT As TC_AYUMI_HYOTEI In LIST
                TCDB.InsertRow(_DB, "M_AYUMI_HYOTEI", DAT, TC_AYUMI_HYOTEI.列)
                ' Once a row is written, its AddFlg is reset to 0, the same as a freshly loaded
                ' row.
                DAT.AddFlg = 0
            Next
        End Sub

    End Class

End Namespace
