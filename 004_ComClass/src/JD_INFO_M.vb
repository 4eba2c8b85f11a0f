''' <summary>
''' 児童出欠情報マスタクラス
''' </summary>
''' <remarks></remarks>
Public Class JD_INFO_M

    '児童ID
    Public Property JidoId() As String = String.Empty
    '月
    Public Property Month() As Integer = -1
    '授業日数
    Public Property Jnichi() As Integer = 0
    '停止
    Public Property Teishi() As Integer = 0
    '忌引
    Public Property Kibiki() As Integer = 0
    '停止・忌引
    Public Property TeiKib() As Integer = 0
    '要出席停止
    Public Property YouSyuseki() As Integer = 0
    '病欠
    Public Property Byouki() As Integer = 0
    '事故
    Public Property Jiko() As Integer = 0
    '欠席
    Public Property Kesseki() As Integer = 0
    '出席
    Public Property Syuseki() As Integer = 0
    '遅刻
    Public Property Chikoku() As Integer = 0
    '早退
    Public Property Soutai() As Integer = 0
    '備考
    Public Property Biko() As String = String.Empty

End Class
