' Stand-in for AdvanceSoftware ExcelCreator's XlsxCreator component. Written from the callers in
' this code; the NuGet package ClosedXML 0.95.4 reads and writes the .xlsx file.
Namespace AdvanceSoftware.ExcelCreator.Xlsx

    Public Class XlsxCreator
        Inherits AdvanceSoftware.ExcelCreator.Creator

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

    End Class

End Namespace
