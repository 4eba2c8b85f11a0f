''' <summary>
''' Pairs a year value with an integer open flag.
''' </summary>
Public Class JD_SYUUAN_OPEN

    Public Property Nen As Integer = 0
    Public Property OpenFlg As Integer = 0

End Class
