' Placeholder: stands for the entry forms of 019 PRJ_DotokuInput (道徳の成長の記録・補助簿入力), which
' that part does not have yet (it has F_InputAll and F_EasySettei only). Remove this file when 019
' gets them.
Namespace PRJ_DotokuInput

    Public Class F_DotokuAyumi
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("成長の記録（道徳）", "PRJ_DotokuInput")
        End Sub

    End Class

    Public Class F_DotokuHojobo
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("道徳の補助簿入力", "PRJ_DotokuInput")
        End Sub

    End Class

End Namespace
