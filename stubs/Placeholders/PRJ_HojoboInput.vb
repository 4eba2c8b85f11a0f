' Placeholder: stands for the entry form of 025 PRJ_HojoboInput (補助簿入力), which that part does
' not have yet (it has the sheets and settings only). Remove this file when 025 gets F_HOJOBO.
Namespace PRJ_HojoboInput

    Public Class F_HOJOBO
        Inherits Global.Placeholders.F_Placeholder

        Public Property MenuNo As ComShare.CS.clsCst.メニューNO

        Public Sub New()
            MyBase.New("補助簿入力", "PRJ_HojoboInput")
        End Sub

    End Class

End Namespace
