''' <summary>
''' Holds JidoId, Month, Day and TenNyuSyu; the integers default to -1 until set.
''' </summary>
Public Class JD_SYUSSEKI_BO
	Public Property JidoId As String = String.Empty
	Public Property Month As Integer = -1
	Public Property Day As Integer = -1
	Public Property TenNyuSyu As Integer = -1
End Class
