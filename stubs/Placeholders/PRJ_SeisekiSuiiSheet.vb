' Placeholder: stands for PRJ_SeisekiSuiiSheet (成績推移シート), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_SeisekiSuiiSheet

    Public Class F_SeisekiSuiiSheet
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("成績推移シート", "PRJ_SeisekiSuiiSheet")
        End Sub

    End Class

End Namespace
