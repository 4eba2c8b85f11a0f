Namespace Global.ComTeacher

    ''' <summary>
    ''' 観点別の診断文（M_SINDAN_KAN の1行）。テスト・教科・観点(親観点)・評価ごと。見つからないときの行は KantenCd が -1。
    ''' </summary>
    Public Class TC_SINDAN_KAN
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        'テストコード
        Public Property TestCd As String = String.Empty
        '教科コード
        Public Property SubjectCd As Integer = -1
        '観点コード
        Public Property KantenCd As Integer = -1
        '評価
        Public Property Hyoka As String = String.Empty
        '診断文
        Public Property Sindanbun As String = String.Empty

        ''' <summary>M_SINDAN_KAN の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "TestCd", "SubjectCd", "KantenCd", "Hyoka", "Sindanbun"}
    End Class

End Namespace
