' Placeholder: stands for PRJ_Toutatsudo (学習到達度シート), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_Toutatsudo

    Public Class F_Toutatsudo
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("学習到達度シート", "PRJ_Toutatsudo")
        End Sub

    End Class

End Namespace
