' Placeholder: stands for PRJ_GakusyuKiroku (学習の記録), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_GakusyuKiroku

    Public Class F_GakusyuKiroku
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("学習の記録", "PRJ_GakusyuKiroku")
        End Sub

    End Class

End Namespace
