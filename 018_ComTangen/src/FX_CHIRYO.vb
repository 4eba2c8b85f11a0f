''' <summary>
''' Plain holder for unit-level values: every string property starts empty, and the two List(Of
''' String) properties start as Nothing, so a list must be assigned before items are added.
''' </summary>
Public Class FX_CHIRYO
    Public Property TangenCd As String = String.Empty
    Public Property SHyoka As String = String.Empty     '総合評価
    Public Property Hyoka As String = String.Empty
    Public Property ChiryoNm As String = String.Empty
    Public Property Pdf1 As String = String.Empty
    Public Property Pdf2 As String = String.Empty
    Public Property Comment As String = String.Empty
    Public Property List1 As List(Of String) = Nothing
    Public Property List2 As List(Of String) = Nothing
End Class
