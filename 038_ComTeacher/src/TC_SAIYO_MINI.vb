Namespace Global.ComTeacher

    ''' <summary>
    ''' 採用したミニテストの扱い（M_SAIYO_MINI の1行）。HaneiFlg 1 なら教科の評価に入れ、OmomiRitu はその重み(%)、
    ''' PerA / PerB は A・B の基準(%)。
    ''' </summary>
    Public Class TC_SAIYO_MINI
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        'ミニテスト区分
        Public Property MiniKbn As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        '評価に入れる
        Public Property HaneiFlg As Integer = 0
        '重み
        Public Property OmomiRitu As Decimal = 0
        '基準
        Public Property PerA As Integer = 0
        Public Property PerB As Integer = 0
    End Class

End Namespace
