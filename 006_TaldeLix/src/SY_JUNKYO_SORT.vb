''' <summary>
''' Links a code to a subject code, with Sort giving the display order; -1 marks unset values.
''' </summary>
Public Class SY_JUNKYO_SORT

    Public Property JunkyoCd As String = String.Empty    '【KEY】順教科コード
    Public Property SubjectCd As Integer = -1            '【KEY】科目コード
    Public Property Sort As Integer = -1                 '表示順
End Class
