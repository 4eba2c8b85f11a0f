' Placeholder: stands for PRJ_SeisekisuiiIchiran (個人成績推移一覧表), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_SeisekisuiiIchiran

    Public Class F_KKOJINSUII
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("個人成績推移一覧表", "PRJ_SeisekisuiiIchiran")
        End Sub

    End Class

End Namespace
