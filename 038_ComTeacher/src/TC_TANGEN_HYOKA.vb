Namespace Global.ComTeacher

    ''' <summary>
    ''' 単元を通知表のどの観点の評価に使うか（M_TANGEN_HYOKA の1行）。KantenCd -1 は使わない。
    ''' </summary>
    Public Class TC_TANGEN_HYOKA
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        '単元コード
        Public Property TangenCd As String = String.Empty
        '観点コード
        Public Property KantenCd As Integer = -1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_TANGEN_HYOKA の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "Gaki", "SubjectCd", "TangenCd", "KantenCd"}
    End Class

End Namespace
