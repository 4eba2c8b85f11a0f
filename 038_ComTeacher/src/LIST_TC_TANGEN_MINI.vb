Imports ComLib.DB
Imports ComShare.CS

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生のミニテストの単元（M_TANGEN_MINI、今年度）。検索の -1 はすべてに一致する。
    ''' </summary>
    Public Class LIST_TC_TANGEN_MINI
        ''' <summary>
        ''' Rows for this teacher are loaded with Nen passed as -1 and ordered by Nen, Gaki,
        ''' MiniKbn, SubjectCd, TangenCd. FindList filters by grade afterwards.
        ''' </summary>
        Public Property LIST As List(Of TC_TANGEN_MINI) = Nothing
        ''' <summary>観点の一覧（GetAllKanten で使う）</summary>
        Friend Property P_KANTEN_MINI As LIST_TC_KANTEN_MINI = Nothing

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                LIST = TCDB.SelectList(Of TC_TANGEN_MINI)(prmDB, "M_TANGEN_MINI", prmTeacherId, -1, True, "Nen, Gaki, MiniKbn, SubjectCd, TangenCd")
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <param name="prmNen">学年</param>
        Public Function FindList(ByVal prmNen As Integer) As List(Of TC_TANGEN_MINI)
            Return FindList(prmNen, -1, -1, -1)
        End Function

        ''' <param name="prmNen">学年</param>
        ''' <param name="prmGaki">学期</param>
        ''' <param name="prmMiniKbn">ミニテスト区分</param>
        ''' <param name="prmSubjectCd">教科コード</param>
        Public Function FindList(ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_TANGEN_MINI)
            Dim ret As New List(Of TC_TANGEN_MINI)
            For Each DAT As TC_TANGEN_MINI In LIST
                ' Each -1 argument drops that condition. For example, FindList(3) becomes (3, -1,
                ' -1, -1) and returns every row of grade 3 in load order.
                If (DAT.Nen = prmNen OrElse prmNen = -1) AndAlso _
                   (DAT.Gaki = prmGaki OrElse prmGaki = -1) AndAlso _
                   (DAT.MiniKbn = prmMiniKbn OrElse prmMiniKbn = -1) AndAlso _
                   (DAT.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 単元。ないときは新しい TC_TANGEN_MINI（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As TC_TANGEN_MINI
            For Each DAT As TC_TANGEN_MINI In FindList(prmNen, prmGaki, prmMiniKbn, prmSubjectCd)
                ' When -1 arguments are used, several rows can share the code, and the first one
                ' in load order is returned.
                If DAT.TangenCd = prmTangenCd Then
                    Return DAT
                End If
            Next
            ' The new object is not added to LIST.
            Return New TC_TANGEN_MINI
        End Function

        ''' <summary>
        ''' 学期・教科の全単元の観点コード（重複なし・コード順）。親観点なら親観点だけのコードにする。
        ''' </summary>
        Public Function GetAllKanten(ByVal prmGaki As Integer, ByVal prmMiniKbn As Integer, ByVal prmSubjectCd As Integer, ByVal prmType As clsCst.Enum集計単位) As List(Of Integer)
            Dim ret As New List(Of Integer)
            ' An empty unit code asks PickupKanten for all units, and prmType is passed through,
            ' so the grouping by parent kanten is done by that call.
            For Each DAT As TC_KANTEN_MINI In P_KANTEN_MINI.PickupKanten(prmGaki, prmMiniKbn, prmSubjectCd, String.Empty, prmType)
                ret.Add(DAT.KantenCd)
            Next
            Return ret
        End Function

    End Class

End Namespace
