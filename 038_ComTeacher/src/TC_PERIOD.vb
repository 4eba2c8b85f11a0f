Namespace Global.ComTeacher

    ''' <summary>
    ''' 週案の学期の期間（M_PERIOD の1行）。Period1F〜Period4T は各学期の開始日・終了日（yyyyMMdd）。
    ''' </summary>
    Public Class TC_PERIOD
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学期制（0 は先生の学期制に従う）
        Public Property Gakisei As Integer = 0
        '学期の期間
        Public Property Period1F As String = String.Empty
        ''' <summary>
        ''' These dates are kept as yyyyMMdd text, so ordering and parsing are left to the code that
        ''' reads them.
        ''' </summary>
        Public Property Period1T As String = String.Empty
        Public Property Period2F As String = String.Empty
        Public Property Period2T As String = String.Empty
        Public Property Period3F As String = String.Empty
        Public Property Period3T As String = String.Empty
        ''' <summary>
        ''' Period4 provides a fourth term pair, and every pair starts empty.
        ''' </summary>
        Public Property Period4F As String = String.Empty
        Public Property Period4T As String = String.Empty
        '児童ごとの週案
        Public Property JidoSyuuan As Integer = 0
    End Class

End Namespace
