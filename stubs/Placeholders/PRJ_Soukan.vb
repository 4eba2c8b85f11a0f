' Placeholder: stands for PRJ_Soukan (成績相関シート（プレテスト用）), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_Soukan

    Public Class F_Soukan
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("成績相関シート（プレテスト用）", "PRJ_Soukan")
        End Sub

    End Class

End Namespace
