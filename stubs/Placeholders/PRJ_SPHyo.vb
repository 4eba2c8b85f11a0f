' Placeholder: stands for PRJ_SPHyo (小設問反応表（ＳＰ表）), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_SPHyo

    Public Class F_SPHyo
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("小設問反応表（ＳＰ表）", "PRJ_SPHyo")
        End Sub

    End Class

End Namespace
