Namespace Global.ComTeacher

    ''' <summary>
    ''' ミニテストの単元（M_TANGEN_MINI の1行）。
    ''' </summary>
    Public Class TC_TANGEN_MINI
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        'ミニテスト区分
        Public Property MiniKbn As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        '単元コード
        Public Property TangenCd As String = String.Empty
        '言語
        Public Property Gengo As Integer = 0
    End Class

End Namespace
