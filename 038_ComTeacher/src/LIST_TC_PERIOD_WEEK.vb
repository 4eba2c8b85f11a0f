Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の週案の週の期間（M_PERIOD_WEEK）。開始日順。
    ''' </summary>
    Public Class LIST_TC_PERIOD_WEEK
        Public Property LIST As List(Of TC_PERIOD_WEEK) = Nothing

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                ' Sorted by WeekF, though Is期間外 scans every week and does not rely on the order.
                LIST = TCDB.SelectList(Of TC_PERIOD_WEEK)(prmDB, "M_PERIOD_WEEK", prmTeacherId, -1, False, "WeekF")
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 日付(yyyyMMdd)がどの期間にも入らないか（期間がないときは False）
        ''' </summary>
        Public Function Is期間外(ByVal prmDate As String) As Boolean
            If LIST.Count = 0 Then
                Return False
            End If
            For Each DAT As TC_PERIOD_WEEK In LIST
                ' An ordinal comparison of yyyyMMdd strings follows date order because all of them
                ' are eight digits. For example, "20240410" lies between WeekF "20240408" and
                ' WeekT "20240414", both ends inclusive, so the method returns False at the first
                ' week that covers it.
                If String.Compare(DAT.WeekF, prmDate, StringComparison.Ordinal) <= 0 AndAlso _
                   String.Compare(prmDate, DAT.WeekT, StringComparison.Ordinal) <= 0 Then
                    Return False
                End If
            Next
            Return True
        End Function

    End Class

End Namespace
