''' <summary>
''' Holds one error-check result: sheet number, subject code, row, column and message. Numeric
''' fields start at zero and the message starts empty.
''' </summary>
Public Class ErrorInfo
    ''' <summary>シート№</summary>
    Public Property SheetNo As Integer = 0
    ''' <summary>科目CD</summary>
    Public Property SubjectCd As Integer = 0
    ''' <summary>行</summary>
    Public Property Row As Integer = 0
    ''' <summary>列</summary>
    Public Property Col As Integer = 0
    ''' <summary>エラーメッセージ</summary>
    Public Property ErrorMessage As String = String.Empty
End Class
