' Placeholder: stands for PRJ_SyokenNote (所見用記録ノート), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_SyokenNote

    Public Class F_SyokenNote
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("所見用記録ノート", "PRJ_SyokenNote")
        End Sub

    End Class

End Namespace
