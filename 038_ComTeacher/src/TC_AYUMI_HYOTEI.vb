Namespace Global.ComTeacher

    ''' <summary>
    ''' 通知表の評定の設定（M_AYUMI_HYOTEI の1行）。学期・教科ごとの評定の自動判定の設定。TeacherId が空の行はまだない設定。
    ''' </summary>
    Public Class TC_AYUMI_HYOTEI
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        '自動判定
        Public Property AutoFlg As Integer = 0
        '評定の基準
        Public Property HyoteiA As Decimal = 0
        ''' <summary>
        ''' HyoteiB is another grading criterion alongside HyoteiA, stored as a Decimal. It stays 0
        ''' until a loaded row sets it.
        ''' </summary>
        Public Property HyoteiB As Decimal = 0
        ''' <summary>
        ''' Hyotei4 is a Decimal criterion like the others and also defaults to 0.
        ''' </summary>
        Public Property Hyotei4 As Decimal = 0
        ''' <summary>
        ''' Hyotei5 is the last column listed in 列. AddFlg, declared below, is not in that list, so
        ''' it is never read from or written to the table.
        ''' </summary>
        Public Property Hyotei5 As Decimal = 0
        '追加フラグ
        Public Property AddFlg As Integer = 1

        ''' <summary>M_AYUMI_HYOTEI の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "Gaki", "SubjectCd", "AutoFlg", "HyoteiA", "HyoteiB", "Hyotei4", "Hyotei5"}
    End Class

End Namespace
