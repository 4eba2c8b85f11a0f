''' <summary>
''' Every figure defaults to -1 and every name to an empty string until a value is assigned.
''' </summary>
Public Class JD_CHART
    ''' <summary> 観点コード </summary>
    Public Property KantenCd As Integer = -1
    ''' <summary> 観点名称 </summary>
    Public Property KantenNm As String = String.Empty
    ''' <summary> 観点略称 </summary>
    Public Property KantenRkNm As String = String.Empty
    ''' <summary> 到達率 </summary>
    Public Property TotatuRitu As Integer = -1
    ''' <summary> A以上 </summary>
    Public Property TotatuA As Integer = -1
    ''' <summary> 平均点 </summary>
    Public Property TotatuAvg As Integer = -1

End Class
