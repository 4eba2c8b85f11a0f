Namespace Global.ComTeacher

    ''' <summary>
    ''' 学力とれーにんぐの単元の設定（M_SYOSETSU_GAKUTORE の1行）。Status は通知のステータス（-1 は未設定）。
    ''' </summary>
    Public Class TC_SYOSETSU_GAKUTORE
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        '単元コード
        Public Property TangenCd As String = String.Empty
        '言語
        Public Property Gengo As Integer = 0
        'ステータス
        Public Property Status As Integer = -1
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_SYOSETSU_GAKUTORE の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "SubjectCd", "TangenCd", "Gengo", "Status"}
    End Class

End Namespace
