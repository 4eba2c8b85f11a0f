' Placeholder: stands for PRJ_SidoYoroku (指導要録資料の作成), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_SidoYoroku

    Public Class F_SidoYoroku
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("指導要録資料の作成", "PRJ_SidoYoroku")
        End Sub

    End Class

End Namespace
