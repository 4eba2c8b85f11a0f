' Placeholder: stands for PRJ_Renrakumou (電話連絡網), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_Renrakumou

    Public Class F_Renrakumou
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("電話連絡網", "PRJ_Renrakumou")
        End Sub

    End Class

End Namespace
