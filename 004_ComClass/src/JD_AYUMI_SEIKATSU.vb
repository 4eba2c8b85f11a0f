''' <summary>
''' Plain data holder for one row: numeric fields default to -1, text fields to empty, with no
''' tracking or database code.
''' </summary>
Public Class JD_AYUMI_SEIKATSU
#Region "プロパティ"
    Public Property JidoId() As String = String.Empty
    Public Property Gaki() As Integer = -1
    Public Property RenNo() As Integer = -1
    Public Property Hyoka() As String = String.Empty
    Public Property HyokaRead() As String = String.Empty
    Public Property UpdFlg() As Integer = -1
#End Region
End Class
