''' <summary>
''' Plain data holder with no behaviour: each integer property starts at -1 and each string property
''' at an empty string until assigned.
''' </summary>
Public Class JD_AYUMI_TOKUGAKU
    Public Property JidoId As String = String.Empty
    Public Property Gaki As Integer = -1
    Public Property SubjectCd As Integer = -1
    Public Property Komoku As String = String.Empty
    Public Property Hyoka As String = String.Empty
    Public Property KomokuRead As String = String.Empty
    Public Property HyokaRead As String = String.Empty
    Public Property UpdFlg As Integer = -1
End Class
