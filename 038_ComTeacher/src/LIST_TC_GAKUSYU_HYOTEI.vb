Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 通知表の書式の評定欄の教科（M_GAKUSYU_YOSU_SUBJECT_SAVE）。書式名と学年で読む。
    ''' </summary>
    Public Class LIST_TC_GAKUSYU_HYOTEI
        Public Property LIST As List(Of TC_GAKUSYU_HYOTEI) = Nothing

        Public Sub New(ByVal prmDB As clsDB, ByVal prmSyoshikiMei As String, ByVal prmNen As Integer)
            Try
                ' The list is created before the query runs, so it is empty rather than Nothing
                ' when the query returns no rows.
                LIST = New List(Of TC_GAKUSYU_HYOTEI)
                Using dt As DataTable = TCDB.SelectSyoshiki(prmDB, "M_GAKUSYU_YOSU_SUBJECT_SAVE", prmSyoshikiMei, prmNen, "Gaki, SubjectCd")
                    For Each dr As DataRow In dt.Rows
                        Dim DAT As New TC_GAKUSYU_HYOTEI
                        clsDB.SetDataValue(DAT, dt, dr)
                        LIST.Add(DAT)
                    Next
                End Using
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <param name="prmGaki">学期</param>
        Public Function FindList(ByVal prmGaki As Integer) As List(Of TC_GAKUSYU_HYOTEI)
            ' A Gaki of -1 returns every row; any other value returns only that term's rows, still
            ' in Gaki, SubjectCd order.
            Return LIST.FindAll(Function(x) x.Gaki = prmGaki OrElse prmGaki = -1)
        End Function

        ''' <summary>
        ''' 学期・教科の行。ないときは新しい TC_GAKUSYU_HYOTEI（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As TC_GAKUSYU_HYOTEI
            ' With prmGaki -1, the first matching subject in load order wins, which is the row
            ' from the lowest term that holds that subject.
            For Each DAT As TC_GAKUSYU_HYOTEI In FindList(prmGaki)
                If DAT.SubjectCd = prmSubjectCd Then Return DAT
            Next
            Return New TC_GAKUSYU_HYOTEI
        End Function

    End Class

End Namespace
