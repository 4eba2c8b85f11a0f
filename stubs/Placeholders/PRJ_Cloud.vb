' Placeholder: stands for PRJ_Cloud (クラウドデータ連携), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_Cloud

    Public Class F_Cloud
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("クラウドデータ連携", "PRJ_Cloud")
        End Sub

    End Class

End Namespace
