' Placeholder: stands for PRJ_GakunenSeiseki (学年別成績シート), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_GakunenSeiseki

    Public Class F_GakunenSeiseki
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("学年別成績シート", "PRJ_GakunenSeiseki")
        End Sub

    End Class

End Namespace
