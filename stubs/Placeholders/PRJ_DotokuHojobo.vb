' Placeholder: stands for the 道徳の補助簿入力 screen, which no part of this code has (019
' PRJ_DotokuInput has the growth record F_DotokuAyumi and the sub-dialogs only). Only the menu opens it.
Namespace PRJ_DotokuHojobo

    Public Class F_DotokuHojobo
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("道徳の補助簿入力", "PRJ_DotokuHojobo")
        End Sub

    End Class

End Namespace
