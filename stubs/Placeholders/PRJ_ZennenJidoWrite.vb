' Placeholder: stands for PRJ_ZennenJidoWrite (前年度児童名簿書き出し), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_ZennenJidoWrite

    Public Class F_ListCreate
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("前年度児童名簿書き出し", "PRJ_ZennenJidoWrite")
        End Sub

    End Class

End Namespace
