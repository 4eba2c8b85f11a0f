' Placeholder: stands for PRJ_NyugakunenSeiseki (入学年度別学年成績推移シート), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_NyugakunenSeiseki

    Public Class F_NyugakunenSeiseki
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("入学年度別学年成績推移シート", "PRJ_NyugakunenSeiseki")
        End Sub

    End Class

End Namespace
