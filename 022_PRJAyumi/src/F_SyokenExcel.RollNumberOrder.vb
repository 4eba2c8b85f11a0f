Partial Public Class F_SyokenExcel
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' 名簿番号順に並べる
    ''' </summary>
    Private Function CompareMeiboNo(ByVal x As ComClass.JD_BASE, ByVal y As ComClass.JD_BASE) As Integer
        ' Ascending by roll number: negative puts x first, and equal numbers return zero.
        Return x.MeiboNo.CompareTo(y.MeiboNo)
    End Function

End Class
