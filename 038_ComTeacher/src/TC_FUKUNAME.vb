Namespace Global.ComTeacher

    ''' <summary>
    ''' 単元のまとめの名前（M_FUKUNAME の1行）。見つからないときの行は SyukeiCd が -1。
    ''' </summary>
    Public Class TC_FUKUNAME
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        'まとめの番号・名前
        Public Property SyukeiCd As Integer = -1
        Public Property SyukeiNm As String = String.Empty

        ''' <summary>M_FUKUNAME の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "Gaki", "SubjectCd", "SyukeiCd", "SyukeiNm"}
    End Class

End Namespace
