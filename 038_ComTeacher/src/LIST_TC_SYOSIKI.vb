Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の通知表の書式（M_SYOSIKI）。
    ''' </summary>
    Public Class LIST_TC_SYOSIKI
        Public Property LIST As List(Of TC_SYOSIKI) = Nothing

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                ' Reads this teacher's rows with -1 in place of a grade and an empty order string.
                LIST = TCDB.SelectList(Of TC_SYOSIKI)(prmDB, "M_SYOSIKI", prmTeacherId, -1, False, String.Empty)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 先生の書式。ないときは新しい TC_SYOSIKI（書式名は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmTeacherId As String) As TC_SYOSIKI
            ' Returns the first row whose TeacherId matches. The fallback object is not added to
            ' LIST.
            For Each DAT As TC_SYOSIKI In LIST
                If DAT.TeacherId = prmTeacherId Then
                    Return DAT
                End If
            Next
            Return New TC_SYOSIKI
        End Function

    End Class

End Namespace
