Namespace Global.ComTeacher

    ''' <summary>
    ''' 診断の文末（M_SINDAN_BUNMATSU の1行）。学年・教科・評価(A/B/C)ごとの文末の文。
    ''' </summary>
    Public Class TC_SINDAN_BUNMATSU
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        '評価
        Public Property Hyoka As String = String.Empty
        '文末
        Public Property Bunmatsu As String = String.Empty
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_SINDAN_BUNMATSU の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "SubjectCd", "Hyoka", "Bunmatsu"}
    End Class

End Namespace
