' Placeholder: stands for PRJ_ClassHensei (学級編成サポート), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_ClassHensei

    Public Class F_ClassHensei
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("学級編成サポート", "PRJ_ClassHensei")
        End Sub

    End Class

End Namespace
