Namespace Global.ComTeacher

    ''' <summary>
    ''' 道徳の教材ごとの基本観点のねらい（M_DOTOKU_KANTEN_NERAI の1行）。
    ''' </summary>
    Public Class TC_DOTOKU_KANTEN_NERAI

        ''' <summary>追加フラグの値</summary>
        Public Enum 追加フラグ
            教材単元毎で登録された基本観点 = 1
        End Enum

        '先生ID
        Public Property TeacherId As String = String.Empty
        '年度
        Public Property Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
        '学年
        Public Property Nen As Integer = -1
        '道徳コード（教科書）
        Public Property DotokuCd As String = String.Empty
        '教材コード
        Public Property KyozaiCd As String = String.Empty
        '基本観点の連番
        Public Property RenNo As Integer = -1
        'ねらい
        Public Property Nerai As String = String.Empty
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_DOTOKU_KANTEN_NERAI の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nendo", "Nen", "DotokuCd", "KyozaiCd", "RenNo", "Nerai"}
    End Class

End Namespace
