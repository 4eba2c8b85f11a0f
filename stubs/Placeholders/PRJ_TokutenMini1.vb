' Placeholder: stands for PRJ_TokutenMini1 (実力テスト), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_TokutenMini1

    Public Class F_SetteiMini1
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("実力テストの設定", "PRJ_TokutenMini1")
        End Sub

    End Class

    Public Class F_TokutenMini1
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("実力テストの得点入力", "PRJ_TokutenMini1")
        End Sub

    End Class

End Namespace
