''' <summary>
''' Data holder for Sex, Item, Rank and a decimal Upper, defaulting to -1.
''' </summary>
Public Class SY_TAIRYOKU1

    Public Sub New()

    End Sub

    Public Property Sex() As Integer = -1
    Public Property Item() As Integer = -1
    Public Property Rank() As String = String.Empty
    Public Property Upper() As Decimal = -1

End Class
