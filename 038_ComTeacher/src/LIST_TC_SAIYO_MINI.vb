Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の採用したミニテスト（M_SAIYO_MINI）。
    ''' </summary>
    Public Class LIST_TC_SAIYO_MINI
        Public Property LIST As List(Of TC_SAIYO_MINI) = Nothing

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                ' Loads this teacher's M_SAIYO_MINI rows for the grade through TCDB.SelectList,
                ' with the order string Gaki, MiniKbn, SubjectCd.
                LIST = TCDB.SelectList(Of TC_SAIYO_MINI)(prmDB, "M_SAIYO_MINI", prmTeacherId, prmNen, False, "Gaki, MiniKbn, SubjectCd")
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 学期・ミニテスト区分・教科の行。ないときは新しい TC_SAIYO_MINI（HaneiFlg は 0）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer) As TC_SAIYO_MINI
            ' Linear scan that returns the first row matching all three keys. The fallback object
            ' is not added to LIST, so changes made to it stay local.
            For Each DAT As TC_SAIYO_MINI In LIST
                If DAT.Gaki = prmGaki AndAlso DAT.MiniKbn = prmMiniKbn AndAlso DAT.SubjectCd = prmSubjectCd Then Return DAT
            Next
            Return New TC_SAIYO_MINI
        End Function

    End Class

End Namespace
