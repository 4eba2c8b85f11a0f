' Placeholder: stands for PRJ_TsutiSyosiki (通知表の書式), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_TsutiSyosiki

    Public Class F_SyosikiTorikomi
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("通知表の書式の取り込み", "PRJ_TsutiSyosiki")
        End Sub

    End Class

    Public Class F_SyosikiSentaku
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("通知表の書式の選択", "PRJ_TsutiSyosiki")
        End Sub

    End Class

End Namespace
