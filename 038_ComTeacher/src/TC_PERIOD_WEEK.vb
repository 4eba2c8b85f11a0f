Namespace Global.ComTeacher

    ''' <summary>
    ''' 週案を作る週の期間（M_PERIOD_WEEK の1行）。WeekF〜WeekT は yyyyMMdd。
    ''' </summary>
    Public Class TC_PERIOD_WEEK
        '先生ID
        Public Property TeacherId As String = String.Empty
        '期間
        Public Property WeekF As String = String.Empty
        Public Property WeekT As String = String.Empty
    End Class

End Namespace
