' Placeholder: stands for PRJ_Crt (学力テスト（ＣＲＴなど）), a part of the larger program that is not in this code.
' Only the members the main menu uses are here; the form says which part it stands for.
Namespace PRJ_Crt

    Public Class F_Crt
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("学力テスト（ＣＲＴなど）", "PRJ_Crt")
        End Sub

    End Class

End Namespace
