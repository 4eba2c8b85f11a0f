' Placeholder: stands for PRJ_Syusseki (出席簿（出欠日別入力）), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_Syusseki

    Public Class F_Syusseki
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("出席簿（出欠日別入力）", "PRJ_Syusseki")
        End Sub

    End Class

End Namespace
