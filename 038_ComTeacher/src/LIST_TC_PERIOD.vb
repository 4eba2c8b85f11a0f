Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の週案の学期の期間（M_PERIOD）。先生ごとに1行。
    ''' </summary>
    Public Class LIST_TC_PERIOD
        Public Property LIST As List(Of TC_PERIOD) = Nothing

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                ' No ordering is passed, so when several rows exist, which one FindData returns
                ' depends on the order the read yields.
                LIST = TCDB.SelectList(Of TC_PERIOD)(prmDB, "M_PERIOD", prmTeacherId, -1, False, String.Empty)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 期間の行。ないときは新しい TC_PERIOD（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData() As TC_PERIOD
            ' On an empty list it returns a new object that is not added to LIST, so changes made
            ' to it are not kept here.
            If LIST.Count = 0 Then
                Return New TC_PERIOD
            End If
            Return LIST(0)
        End Function

    End Class

End Namespace
