Namespace Global.ComTeacher

    ''' <summary>
    ''' 道徳補助簿のチェックポイント（M_DOTOKU_CHECKPOINT の1行）。先生ごと。
    ''' </summary>
    Public Class TC_DOTOKU_CHECKPOINT
        '先生ID
        Public Property TeacherId As String = String.Empty
        '連番
        Public Property RenNo As Integer = -1
        'チェックポイント名
        Public Property CPNm As String = String.Empty
        '系統番号
        Public Property KeitouNo As Integer = -1

        ''' <summary>M_DOTOKU_CHECKPOINT の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "RenNo", "CPNm", "KeitouNo"}
    End Class

End Namespace
