' A plain data holder for a JidoId and SyukeiCd with a total, an alternative total, a rate and an
' evaluation text. -1 or empty means not set.
Option Explicit On
Option Strict On

Imports ComLib

Public Class JD_GROUP_SAMMARY
    Public Property JidoId As String = String.Empty
    Public Property SyukeiCd As Integer = -1
    Public Property Gokei As Integer = -1
    Public Property GokeiEx As Integer = -1
    Public Property Ritu As Integer = -1
    Public Property Hyoka As String = String.Empty

End Class
