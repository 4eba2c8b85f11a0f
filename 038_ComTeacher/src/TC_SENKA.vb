Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生が受け持つ教科（M_SENKA_TANTO の1行）。学年・教科ごとに1行。
    ''' </summary>
    Public Class TC_SENKA
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        '科目ID
        Public Property KamokuId As Integer = -1
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '変更フラグ
        Public Property ModFlg As Integer = -1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_SENKA_TANTO の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "SubjectCd", "KamokuId"}
    End Class

End Namespace
