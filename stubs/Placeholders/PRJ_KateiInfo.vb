' Placeholder: stands for PRJ_KateiInfo (家庭情報), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_KateiInfo

    Public Class F_KateiInfo
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("家庭情報", "PRJ_KateiInfo")
        End Sub

    End Class

End Namespace
