Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の年間指導計画の分類項目の名前（M_BUNRUI_KOMOKU）。
    ''' </summary>
    Public Class LIST_TC_BUNRUI_KOMOKU
        Public Property LIST As List(Of TC_BUNRUI_KOMOKU) = Nothing

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                ' The grade is given as -1 and rows come ordered by Nen then ID, so Pickup matches
                ' the grade itself.
                LIST = TCDB.SelectList(Of TC_BUNRUI_KOMOKU)(prmDB, "M_BUNRUI_KOMOKU", prmTeacherId, -1, False, "Nen, ID")
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 学年・分類の名前。ないときは新しい TC_BUNRUI_KOMOKU（名前は空）を返す。
        ''' </summary>
        Public Function Pickup(ByVal prmNen As Integer, ByVal prmBunruiId As Integer) As TC_BUNRUI_KOMOKU
            ' A miss returns a fresh object that is not in LIST, so edits made to it do not reach
            ' LIST.
            For Each DAT As TC_BUNRUI_KOMOKU In LIST
                If DAT.Nen = prmNen AndAlso DAT.ID = prmBunruiId Then Return DAT
            Next
            Return New TC_BUNRUI_KOMOKU
        End Function

    End Class

End Namespace
