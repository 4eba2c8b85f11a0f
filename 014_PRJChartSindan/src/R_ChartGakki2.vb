''' <summary>
''' 成績診断シート【観点別・学期】（関心・意欲・態度なし）
''' </summary>
Public Class R_ChartGakki2
    Inherits R_ChartGakki

    Public Sub New()
        MyBase.New()
        ' Set after the base constructor; hides row 3 in every detail.
        Taido = False
    End Sub

End Class
