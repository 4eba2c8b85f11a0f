' Placeholder: stands for PRJ_SetteiXyz (少人数クラスの設定), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_SetteiXyz

    Public Class F_SETTEIXYZ
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("少人数クラスの設定", "PRJ_SetteiXyz")
        End Sub

    End Class

End Namespace
