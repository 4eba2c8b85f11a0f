''' <summary>
''' Describes one school term: its number, a student count, the full name and several shortened
''' forms. ToString returns only NmGaki, so any code that turns the object into a string gets the
''' full term name.
''' </summary>
Public Class SY_GAKI
    Public Property Gaki() As Integer = -1                                          '学期
    Public Property Gakisei() As Integer = -1                                       '学生数
    Public Property NmGaki() As String = String.Empty                               '学期名称
    Public Property NmGakiOmit1() As String = String.Empty                          '省略学期名称1
    Public Property NmGakiOmit2() As String = String.Empty                          '省略学期名称2
    Public Property NmGakiSpace() As String = String.Empty                          '空白省略学期名
    Public Overrides Function ToString() As String
        Return NmGaki
    End Function
End Class
