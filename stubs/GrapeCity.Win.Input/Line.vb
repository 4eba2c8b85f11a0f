' Stand-in for GrapeCity InputMan (GrapeCity.Win.Input.Interop.Line and Margins), written from this
' program's calls: ComEdit (a plain TextBox) keeps a GridLine and TextMargins that its designer
' files build with these constructors; nothing reads them back.
Namespace GrapeCity.Win.Input.Interop

    ''' <summary>
    ''' Grid line of an edit box: a style and a colour.
    ''' </summary>
    Public Class Line
        Public Sub New(ByVal style As LineStyle, ByVal color As System.Drawing.Color)
        End Sub
    End Class

    ''' <summary>
    ''' Text margins of an edit box: left, top, right, bottom.
    ''' </summary>
    Public Class Margins
        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
        End Sub
    End Class

End Namespace
