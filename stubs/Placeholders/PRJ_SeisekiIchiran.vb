' Placeholder: stands for PRJ_SeisekiIchiran (個人別成績一覧表), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_SeisekiIchiran

    Public Class F_KKOJIN
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("個人別成績一覧表", "PRJ_SeisekiIchiran")
        End Sub

    End Class

End Namespace
