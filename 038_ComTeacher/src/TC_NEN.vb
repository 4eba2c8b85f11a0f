Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生が受け持つ学年（学年コンボの1項目）。
    ''' </summary>
    Public Class TC_NEN
        '学年
        Public Property Nen As Integer = -1

        Public Overrides Function ToString() As String
            ' Example: Nen 3 is shown as "3年" in the grade combo, while an unset Nen shows "-1年".
            Return Nen.ToString & "年"
        End Function
    End Class

End Namespace
