Namespace Global.ComTeacher

    ''' <summary>
    ''' 道徳で採用した教科書（M_DOTOKU_SAIYO の1行）。先生・学年ごとに1行。
    ''' </summary>
    Public Class TC_DOTOKU_SAIYO
        '先生ID
        Public Property TeacherId As String = String.Empty
        '年度
        Public Property Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
        '学年
        Public Property Nen As Integer = -1
        '道徳コード（教科書）
        Public Property DotokuCd As String = String.Empty
        '発行者コード
        Public Property MakerCd As String = String.Empty
        '学期制
        Public Property GakiSei As Integer = -1
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_DOTOKU_SAIYO の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nendo", "Nen", "DotokuCd", "MakerCd", "GakiSei"}
    End Class

End Namespace
