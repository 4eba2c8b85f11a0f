''' <summary>
''' Assigns an RGB colour to a combination of subject, viewpoint, area and category. Every field,
''' including R, G and B, defaults to 0 through Nothing.
''' </summary>
Public Class SY_GRAPH_COLOR
    Public Property SubjectCd() As Integer = Nothing ' 科目CD
    Public Property KantenCd() As Integer = Nothing ' 観点CD
    Public Property RyoikiCd() As Integer = Nothing ' 領域連番
    Public Property Kubun() As Integer = Nothing ' 区分
    Public Property R() As Integer = Nothing ' R
    Public Property G() As Integer = Nothing ' G
    Public Property B() As Integer = Nothing ' B
End Class
