''' <summary>
''' Subclass of the GrapeCity Interop List that adds no members.
''' </summary>
Public Class ComList
    Inherits GrapeCity.Win.Input.Interop.List
#Region "Events"

#End Region

End Class
