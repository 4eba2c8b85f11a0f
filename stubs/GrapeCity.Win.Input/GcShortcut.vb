' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors.GcShortcut), written from this program's
' calls: ComPrintSettei's designer makes one in its components container and sets nothing on it.
Namespace GrapeCity.Win.Editors

    ''' <summary>
    ''' Shortcut-key component of a form; it only joins the form's container.
    ''' </summary>
    Public Class GcShortcut
        Inherits System.ComponentModel.Component

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New()
            container.Add(Me)
        End Sub
    End Class

End Namespace
