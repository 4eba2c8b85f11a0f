' Date input control that adds no members to its base class.
Imports System.Windows.Forms.Control

Public Class ComDate
    Inherits GrapeCity.Win.Input.Interop.Date

End Class
