''' <summary>
''' Integer fields default to -1 and string fields to String.Empty, so string members are never
''' Nothing until assigned.
''' </summary>
Public Class JD_MANAGEMENT
    ''' <summary>
    ''' Properties without an access modifier are Public, and each initializer runs per new
    ''' instance; no setter checks input, so a caller can still assign Nothing to a string.
    ''' </summary>
    Property ManagementNo As String = String.Empty
    ''' <summary>
    ''' Since -1 is the starting value, an unassigned integer looks the same as one explicitly set
    ''' to -1.
    ''' </summary>
    Property Nendo As Integer = -1
    Property Nen As Integer = -1
    Property Kumi As String = String.Empty
    Property SyusekiNo As Integer = -1
    Property Name As String = String.Empty
    Property FName As String = String.Empty
    Property Sex As String = String.Empty
    Property Seinen As Integer = -1
    Property Seituki As Integer = -1
    Property Seihi As Integer = -1
    Property Tennen As Integer = -1
    Property Tentuki As Integer = -1
    Property Tenhi As Integer = -1
    Property Hogo As String = String.Empty
    Property Kankei As String = String.Empty
    Property Yubin As String = String.Empty
    Property Adre As String = String.Empty
    Property Tel As String = String.Empty
    Property Fax As String = String.Empty
    Property Telkin1 As String = String.Empty
    Property Telkin2 As String = String.Empty
    Property Renraku As String = String.Empty
    ''' <summary>
    ''' The Family and FKankei properties pair up only by numeric suffix; the class neither links a
    ''' pair nor requires either half.
    ''' </summary>
    Property Family1 As String = String.Empty
    Property FKankei1 As String = String.Empty
    Property Family2 As String = String.Empty
    Property FKankei2 As String = String.Empty
    Property Family3 As String = String.Empty
    Property FKankei3 As String = String.Empty
    Property Family4 As String = String.Empty
    Property FKankei4 As String = String.Empty
    Property Family5 As String = String.Empty
    Property FKankei5 As String = String.Empty
    Property FMemo As String = String.Empty
    Property RenkeiNo As String = String.Empty
    ''' <summary>
    ''' Status takes any Integer, with no range enforced.
    ''' </summary>
    Property Status As Integer = -1
    ''' <summary>
    ''' DelFlg is the only integer field that starts at 0 rather than -1.
    ''' </summary>
    Property DelFlg As Integer = 0
End Class
