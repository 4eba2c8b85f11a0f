' Placeholder: stands for the entry form of 019 PRJ_DotokuInput (道徳の補助簿入力), which that part
' does not have yet (it has F_InputAll, F_EasySettei and F_DotokuAyumi). Remove this file when 019
' gets it.
Namespace PRJ_DotokuInput

    Public Class F_DotokuHojobo
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("道徳の補助簿入力", "PRJ_DotokuInput")
        End Sub

    End Class

End Namespace
