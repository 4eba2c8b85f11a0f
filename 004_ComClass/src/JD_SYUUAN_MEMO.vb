''' <summary>
''' Holds separate plan and actual memo texts for one teacher, year, class, child and date.
''' </summary>
Public Class JD_SYUUAN_MEMO

    Public Property TeacherId As String = String.Empty      '教師ID 
    Public Property Nendo As Integer = -1                   '年度 
    Public Property ClassId As String = String.Empty        '組ID 
    Public Property JidoId As String = String.Empty         '児童ID
    ''' <summary>
    ''' The brackets are needed because Date is a Visual Basic keyword.
    ''' </summary>
    Public Property [Date] As String = String.Empty         '日付
    Public Property YMemo As String = String.Empty          '予メモ
    Public Property JMemo As String = String.Empty          '実メモ

End Class
