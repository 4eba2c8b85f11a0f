Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 通知表の書式の学習の記録の要素（M_GAKUSYU_YOSU_SAVE）。書式名と学年で読む。
    ''' </summary>
    Public Class LIST_TC_GAKUSYU_YOSU_SAVE
        ''' <summary>
        ''' The list starts empty, so with the parameterless constructor every search returns
        ''' nothing until SelectListEx is called.
        ''' </summary>
        Public Property LIST As List(Of TC_GAKUSYU_YOSU_SAVE) = New List(Of TC_GAKUSYU_YOSU_SAVE)

        Public Sub New()
        End Sub

        Public Sub New(ByVal prmDB As clsDB, ByVal prmSyoshikiMei As String, ByVal prmNen As Integer)
            Try
                Call SelectListEx(prmDB, prmSyoshikiMei, prmNen)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 書式名・学年の要素を読む
        ''' </summary>
        Public Sub SelectListEx(ByVal prmDB As clsDB, ByVal prmSyoshikiMei As String, ByVal prmNen As Integer)
            ' This replaces the list rather than adding to it, so calling it again discards the
            ' rows read before.
            LIST = New List(Of TC_GAKUSYU_YOSU_SAVE)
            Using dt As DataTable = TCDB.SelectSyoshiki(prmDB, "M_GAKUSYU_YOSU_SAVE", prmSyoshikiMei, prmNen, "Gaki, SubjectCd, KantenCd")
                For Each dr As DataRow In dt.Rows
                    Dim DAT As New TC_GAKUSYU_YOSU_SAVE
                    clsDB.SetDataValue(DAT, dt, dr)
                    LIST.Add(DAT)
                Next
            End Using
        End Sub

        ''' <param name="prmGaki">学期</param>
        Public Function FindList(ByVal prmGaki As Integer) As List(Of TC_GAKUSYU_YOSU_SAVE)
            Return FindList(prmGaki, -1)
        End Function

        ''' <param name="prmGaki">学期</param>
        ''' <param name="prmSubjectCd">教科コード（-1 はすべて）</param>
        Public Function FindList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_GAKUSYU_YOSU_SAVE)
            ' A -1 in either argument turns that condition off; for example (2, -1) gives every
            ' term-2 row and (-1, -1) gives all rows.
            Return LIST.FindAll(Function(x) (x.Gaki = prmGaki OrElse prmGaki = -1) AndAlso (x.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1))
        End Function

        ''' <summary>
        ''' 学期・教科・観点の要素。ないときは新しい TC_GAKUSYU_YOSU_SAVE（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As TC_GAKUSYU_YOSU_SAVE
            ' Only the first row with that KantenCd is returned, in the load order Gaki,
            ' SubjectCd, KantenCd.
            For Each DAT As TC_GAKUSYU_YOSU_SAVE In FindList(prmGaki, prmSubjectCd)
                If DAT.KantenCd = prmKantenCd Then Return DAT
            Next
            Return New TC_GAKUSYU_YOSU_SAVE
        End Function

        ''' <summary>
        ''' 学期の表示する要素を教科ごとにまとめる（教科コード → 要素）
        ''' </summary>
        Public Function GetSubjectList(ByVal prmGaki As Integer) As Dictionary(Of Integer, List(Of TC_GAKUSYU_YOSU_SAVE))
            Dim ret As New Dictionary(Of Integer, List(Of TC_GAKUSYU_YOSU_SAVE))
            For Each DAT As TC_GAKUSYU_YOSU_SAVE In FindList(prmGaki)
                ' Rows whose HyojiFlg is not 使用 are left out, so a subject whose rows are all
                ' hidden gets no key at all.
                If DAT.HyojiFlg <> ComShare.CS.SHIYO_FLG.使用 Then Continue For
                If Not ret.ContainsKey(DAT.SubjectCd) Then
                    ret.Add(DAT.SubjectCd, New List(Of TC_GAKUSYU_YOSU_SAVE))
                End If
                ' Within each subject, the rows keep the order in which FindList returned them.
                ret(DAT.SubjectCd).Add(DAT)
            Next
            Return ret
        End Function

    End Class

End Namespace
