' Placeholder: stands for PRJ_GAKURYOKUTORE (学力調査トレーニング), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_GAKURYOKUTORE

    Public Class F_GakuTore
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("学力調査トレーニング", "PRJ_GAKURYOKUTORE")
        End Sub

    End Class

End Namespace
