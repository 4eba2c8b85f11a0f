Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生が使う通知表の書式（M_SYOSIKI の1行）。
    ''' </summary>
    Public Class TC_SYOSIKI
        '先生ID
        Public Property TeacherId As String = String.Empty
        '書式名
        Public Property SyoshikiMei As String = String.Empty
    End Class

End Namespace
