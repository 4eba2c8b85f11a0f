' A plain data holder for one JidoId's subject-level totals, rate, evaluation text and two pairs
' of base values. Every integer starts at -1 and the text starts empty, meaning not set.
Option Explicit On
Option Strict On

Imports ComLib

Public Class JD_GROUP_SUBJECT
    Public Property JidoId As String = String.Empty
    Public Property SubjectGoukei As Integer = -1
    Public Property SubjectGoukeiEx As Integer = -1
    Public Property SubjectRitu As Integer = -1
    Public Property SubjectHyoka As String = String.Empty
    Public Property SubjectBaseA As Integer = -1
    Public Property SubjectBaseB As Integer = -1
    Public Property SubjectBaseAEx As Integer = -1
    Public Property SubjectBaseBEx As Integer = -1

End Class
