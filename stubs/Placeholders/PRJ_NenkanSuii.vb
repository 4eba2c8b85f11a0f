' Placeholder: stands for PRJ_NenkanSuii (年間成績推移シート), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_NenkanSuii

    Public Class F_NenkanSuii
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("年間成績推移シート", "PRJ_NenkanSuii")
        End Sub

    End Class

End Namespace
