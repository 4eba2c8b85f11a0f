Namespace Global.ComTeacher

    ''' <summary>
    ''' 道徳の基本観点（M_DOTOKU_KANTEN の1行）。
    ''' </summary>
    Public Class TC_DOTOKU_KANTEN
        '先生ID
        Public Property TeacherId As String = String.Empty
        '年度
        Public Property Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
        '学年
        Public Property Nen As Integer = -1
        '連番
        Public Property RenNo As Integer = -1
        '並び順
        Public Property SortNo As Integer = -1
        '観点名
        Public Property KantenNm As String = String.Empty
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_DOTOKU_KANTEN の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nendo", "Nen", "RenNo", "SortNo", "KantenNm"}
    End Class

End Namespace
