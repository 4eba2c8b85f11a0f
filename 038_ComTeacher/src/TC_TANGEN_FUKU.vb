Namespace Global.ComTeacher

    ''' <summary>
    ''' 単元のまとめ（集計のグループ）の割り当て（M_TANGEN_FUKU の1行）。SyukeiCd はまとめの番号（-1 は割り当てなし）。
    ''' </summary>
    Public Class TC_TANGEN_FUKU
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        '単元コード
        Public Property TangenCd As String = String.Empty
        'まとめの番号
        Public Property SyukeiCd As Integer = -1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_TANGEN_FUKU の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "Gaki", "TangenCd", "SyukeiCd"}
    End Class

End Namespace
