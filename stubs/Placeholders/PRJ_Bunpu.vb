' Placeholder: stands for PRJ_Bunpu (成績分布表), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_Bunpu

    Public Class F_TBUNPU
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("成績分布表", "PRJ_Bunpu")
        End Sub

    End Class

End Namespace
