''' <summary>
''' 成績診断シート【観点別・年間】（関心・意欲・態度なし）
''' </summary>
Public Class R_ChartNenkan2
    Inherits R_ChartNenkan

    Public Sub New()
        MyBase.New()
        ' Hides row 3: its label and its twelve term cells.
        Taido = False
    End Sub

End Class
