Namespace Global.ComTeacher

    ''' <summary>
    ''' ある日の全校の予定（先生ID "ZENKO" の M_YOTEI）。行の ClassId は学年（空なら全学年）。
    ''' </summary>
    Public Class LIST_TC_ZENKO_YOTEI
        Inherits List(Of TC_YOTEI)

        ''' <summary>
        ''' Copies the items of the given list into this one. Later changes to the source list do
        ''' not appear here.
        ''' </summary>
        Public Sub New(ByVal prmLIST As List(Of TC_YOTEI))
            MyBase.New(prmLIST)
        End Sub

        ''' <summary>
        ''' 学年に当たる予定があるか
        ''' </summary>
        Public Function HaveYotei(ByVal prmNen As Integer) As Boolean
            ' True when at least one row applies to the grade. Rows with an empty ClassId apply to
            ' every grade and count too.
            Return PickupNen(prmNen).Count > 0
        End Function

        ''' <summary>
        ''' 学年に当たる予定を1つにまとめる（予定の文は「・」でつなぎ、1つでも休日なら休日）
        ''' </summary>
        Public Function 連結(ByVal prmNen As Integer) As TC_YOTEI
            ' When no row applies, this fresh TC_YOTEI is returned with its fields left at their
            ' defaults.
            Dim ret As New TC_YOTEI
            For Each DAT As TC_YOTEI In PickupNen(prmNen)
                ' The ID, year and date are overwritten on each pass, so the last matching row
                ' supplies them. Rows built by FIndZenko all share one date.
                ret.TeacherId = DAT.TeacherId
                ret.Nendo = DAT.Nendo
                ret.datDate = DAT.datDate
                If Not String.IsNullOrEmpty(DAT.Yotei) Then
                    ' Empty texts are skipped, so no doubled separator appears. For example, texts
                    ' "A", "" and "B" give "A・B".
                    ret.Yotei &= If(String.IsNullOrEmpty(ret.Yotei), String.Empty, "・") & DAT.Yotei
                End If
                If DAT.KyujitsuFlg = 1 Then
                    ret.KyujitsuFlg = 1
                End If
            Next
            Return ret
        End Function

        Private Function PickupNen(ByVal prmNen As Integer) As List(Of TC_YOTEI)
            ' Compares ClassId with the grade as text. Grade 3 matches "3" but not "03", and an
            ' empty ClassId matches every grade.
            Return Me.FindAll(Function(x) String.IsNullOrEmpty(x.ClassId) OrElse x.ClassId = prmNen.ToString)
        End Function

    End Class

End Namespace
