' Placeholder: stands for PRJ_KoumuRenkei (校務支援システム連携), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_KoumuRenkei

    Public Class F_KoumuMenu
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("校務支援システム連携", "PRJ_KoumuRenkei")
        End Sub

    End Class

End Namespace
