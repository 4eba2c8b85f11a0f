' Placeholder: stands for PRJ_PTest (プレテスト得点集計表), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_PTest

    Public Class F_PTest
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("プレテスト得点集計表", "PRJ_PTest")
        End Sub

    End Class

End Namespace
