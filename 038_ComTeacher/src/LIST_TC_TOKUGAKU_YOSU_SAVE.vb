Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 通知表の書式の特別活動などの項目（M_TOKUGAKU_YOSU_SAVE）。書式名と学年で読む。
    ''' </summary>
    Public Class LIST_TC_TOKUGAKU_YOSU_SAVE
        ''' <summary>
        ''' Filled only by the constructor. It stays an empty list when the table is absent, so
        ''' FindList and FindData still work and return nothing or a blank item.
        ''' </summary>
        Public Property LIST As List(Of TC_TOKUGAKU_YOSU_SAVE) = Nothing

        ''' <summary>
        ''' Reads the rows for the form name and grade, ordered by term and then subject code. A
        ''' grade of 0 or less reads every grade. Each column is copied into the same-named property
        ''' of a new row object.
        ''' </summary>
        Public Sub New(ByVal prmDB As clsDB, ByVal prmSyoshikiMei As String, ByVal prmNen As Integer)
            Try
                LIST = New List(Of TC_TOKUGAKU_YOSU_SAVE)
                '表の名前は推定（どの SQL にも出てこない）なので、表がないデータベースでは空にする
                If Not prmDB.IsExist("M_TOKUGAKU_YOSU_SAVE") Then Exit Sub
                Using dt As DataTable = TCDB.SelectSyoshiki(prmDB, "M_TOKUGAKU_YOSU_SAVE", prmSyoshikiMei, prmNen, "Gaki, SubjectCd")
                    For Each dr As DataRow In dt.Rows
                        Dim DAT As New TC_TOKUGAKU_YOSU_SAVE
                        clsDB.SetDataValue(DAT, dt, dr)
                        LIST.Add(DAT)
                    Next
                End Using
            Catch ex As Exception
                ' Rethrows the same exception unchanged, so the caller sees the original stack
                ' trace.
                Throw
            End Try
        End Sub

        ''' <param name="prmGaki">学期</param>
        Public Function FindList(ByVal prmGaki As Integer) As List(Of TC_TOKUGAKU_YOSU_SAVE)
            ' A term of -1 matches every row. FindList(2) keeps only term 2 rows, while
            ' FindList(-1) returns a copy of the whole list.
            Return LIST.FindAll(Function(x) x.Gaki = prmGaki OrElse prmGaki = -1)
        End Function

        ''' <summary>
        ''' 学期・教科の項目。ないときは新しい TC_TOKUGAKU_YOSU_SAVE を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As TC_TOKUGAKU_YOSU_SAVE
            ' Takes the first row in list order whose subject code matches within the term filter.
            ' A term of -1 therefore finds the subject in the earliest term read.
            For Each DAT As TC_TOKUGAKU_YOSU_SAVE In FindList(prmGaki)
                If DAT.SubjectCd = prmSubjectCd Then Return DAT
            Next
            ' The blank item returned here is not added to LIST, so changes made to it are not
            ' kept in this object.
            Return New TC_TOKUGAKU_YOSU_SAVE
        End Function

    End Class

End Namespace
