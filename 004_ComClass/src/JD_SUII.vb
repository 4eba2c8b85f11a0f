''' <summary>
''' Holds a Kanten code and names, plus a TotatuRitu list that stays Nothing until assigned.
''' </summary>
Public Class JD_SUII
	Public Property KantenCd As integer = -1
	Public Property KantenNm As String = String.Empty
	Public Property KantenRkNm As String = String.Empty
    ''' <summary>
    ''' 達成率設定
    ''' </summary>
    Public Property TotatuRitu As List(Of Integer) = Nothing
End Class
