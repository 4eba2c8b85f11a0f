' Stand-in for AdvanceSoftware ExcelCreator's XlsCreator component (and its Drawing helper).
' Written from the callers in this code; the NuGet package ClosedXML 0.95.4 does the work, so the
' book is always written in the .xlsx format, whatever the file name says.
Namespace AdvanceSoftware.ExcelCreator.Xls

    Public Class XlsCreator
        Inherits AdvanceSoftware.ExcelCreator.Creator

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        ''' <summary>
        ''' Set by the designer; it has no effect here.
        ''' </summary>
        Public Property DoubleMode As Boolean

    End Class

    ''' <summary>
    ''' Puts images on the current sheet of an XlsCreator, over the range last given to Pos.
    ''' </summary>
    Public Class Drawing

        Private ReadOnly _creator As XlsCreator

        Public Sub New(ByVal creator As XlsCreator)
            _creator = creator
        End Sub

        Public Sub AddImage(ByVal img As System.Drawing.Image)
            _creator.Book.AddImage(img)
        End Sub

    End Class

End Namespace
