Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の指導要録の評定の設定（M_SIDO_HYOTEI）。
    ''' </summary>
    Public Class LIST_TC_SIDO_HYOTEI
        Public Property LIST As List(Of TC_SIDO_HYOTEI) = Nothing
        ''' <summary>
        ''' The stored teacher and grade define the range that updateM_SIDO_HYOTEI clears and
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
                LIST = TCDB.SelectList(Of TC_SIDO_HYOTEI)(_DB, "M_SIDO_HYOTEI", _TeacherId, _Nen, False, "Gaki, SubjectCd")
                ' Only AddFlg is reset on load. updateM_SIDO_HYOTEI resets it again after each
                ' insert.
                For Each DAT As TC_SIDO_HYOTEI In LIST
                    DAT.AddFlg = 0
                Next
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <param name="prmGaki">学期</param>
        Public Function FindList(ByVal prmGaki As Integer) As List(Of TC_SIDO_HYOTEI)
            ' -1 returns all terms. The result is a new list holding the same row objects as LIST.
            Return LIST.FindAll(Function(x) x.Gaki = prmGaki OrElse prmGaki = -1)
        End Function

        ''' <summary>
        ''' 学期・教科の設定。ないときはリストにない新しい TC_SIDO_HYOTEI（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As TC_SIDO_HYOTEI
            ' Filters by term through FindList, then takes the first row with the subject. For
            ' example, FindData(-1, 4) returns the first subject-4 row of any term.
            For Each DAT As TC_SIDO_HYOTEI In FindList(prmGaki)
                If DAT.SubjectCd = prmSubjectCd Then
                    Return DAT
                End If
            Next
            Return New TC_SIDO_HYOTEI
        End Function

        ''' <summary>
        ''' 先生・学年・学期・教科の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_SIDO_HYOTEI)
            ' The key includes Gaki, so the same subject in two terms stays as two separate rows.
            For i As Integer = 0 To LIST.Count - 1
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
        Public Sub updateM_SIDO_HYOTEI()
            ' Deletes the whole loaded scope before inserting LIST, so removing a row from LIST
            ' removes it from the table.
            TCDB.DeleteScope(_DB, "M_SIDO_HYOTEI", _TeacherId, _Nen, False)
            For Each DAT As TC_SIDO_HYOTEI In LIST
                TCDB.InsertRow(_DB, "M_SIDO_HYOTEI", DAT, TC_SIDO_HYOTEI.列)
                DAT.AddFlg = 0
            Next
        End Sub

    End Class

End Namespace
