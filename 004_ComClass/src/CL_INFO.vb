''' <summary>
''' Plain property bag for a class record with no logic of its own: every Integer property defaults
''' to -1 and every String property to empty, so a field never assigned reads as one of those
''' values.
''' </summary>
Public Class CL_INFO
    Public Property ClassId As String = String.Empty
    Public Property TeacherId As String = String.Empty
    Public Property ClassKbn As Integer = -1
    Public Property SubjectCd As Integer = -1
    Public Property Nen As Integer = -1
    Public Property Kumi As String = String.Empty

    Public Property ClassNo As Integer = -1
    Public Property NenkanHyojiFlg As Integer = -1
    Public Property Biko As String = String.Empty
    Public Property PassWord As String = String.Empty
    Public Property PublicFlg As Integer = -1


    Public Property PrintKumi As String = String.Empty
    Public Property PrintKumiNm As String = String.Empty
    Public Property DelFlg As Integer = -1
End Class
