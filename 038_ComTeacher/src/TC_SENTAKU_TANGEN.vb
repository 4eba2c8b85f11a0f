Namespace Global.ComTeacher

    ''' <summary>
    ''' 集計に選んだ単元（M_SENTAKUTANGEN の1行）。見つからないときの行は SubjectCd が -1。
    ''' </summary>
    Public Class TC_SENTAKU_TANGEN
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        '単元コード
        Public Property TangenCd As String = String.Empty
        '選択フラグ
        Public Property SelectFlg As Integer = 0

        ''' <summary>M_SENTAKUTANGEN の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "SubjectCd", "TangenCd", "SelectFlg"}
    End Class

End Namespace
