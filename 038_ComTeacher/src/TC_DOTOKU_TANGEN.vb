Namespace Global.ComTeacher

    ''' <summary>
    ''' 道徳の教材（M_DOTOKU_TANGEN の1行）。Gaki 4 は学期未割当。OriginalGaki / OriginalSortNo は教科書どおりの
    ''' 学期と順（ResetSortNo で戻す先）。
    ''' </summary>
    Public Class TC_DOTOKU_TANGEN
        '先生ID
        Public Property TeacherId As String = String.Empty
        '年度
        Public Property Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
        '学年
        Public Property Nen As Integer = -1
        '道徳コード（教科書）
        Public Property DotokuCd As String = String.Empty
        '教材コード・教材名
        Public Property KyozaiCd As String = String.Empty
        ''' <summary>
        ''' The material name is stored in its own column next to KyozaiCd, so the name saved with
        ''' the row is what is shown even if the code is later reused.
        ''' </summary>
        Public Property KyozaiNm As String = String.Empty
        '学期・並び順
        Public Property Gaki As Integer = -1
        ''' <summary>
        ''' SortNo orders materials within one Gaki, so the order only has meaning together with the
        ''' term value.
        ''' </summary>
        Public Property SortNo As Integer = -1
        ''' <summary>
        ''' Kept apart from Gaki so that moving a material to another term keeps its textbook term;
        ''' both values are in 列 and are saved with the row.
        ''' </summary>
        Public Property OriginalGaki As Integer = -1
        ''' <summary>
        ''' This is the textbook position paired with OriginalGaki, and -1 means it was never set.
        ''' </summary>
        Public Property OriginalSortNo As Integer = -1
        '視点
        Public Property ShitenCd As Integer = -1
        ''' <summary>
        ''' The viewpoint name is stored with ShitenCd as a separate column, so the two can be saved
        ''' and shown without a lookup.
        ''' </summary>
        Public Property ShitenNm As String = String.Empty
        '内容項目
        Public Property NaiyoCd As Integer = -1
        ''' <summary>
        ''' The content item name is stored with NaiyoCd in the same way, and both are columns in 列.
        ''' </summary>
        Public Property NaiyoNm As String = String.Empty
        'ねらい
        Public Property Nerai As String = String.Empty
        '自作フラグ
        Public Property JisakuFlg As Integer = 0
        '保留フラグ
        Public Property HoryuFlg As Integer = 0
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_DOTOKU_TANGEN の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nendo", "Nen", "DotokuCd", "KyozaiCd", "KyozaiNm", "Gaki", "SortNo", _
                                                 "OriginalGaki", "OriginalSortNo", "ShitenCd", "ShitenNm", "NaiyoCd", "NaiyoNm", _
                                                 "Nerai", "JisakuFlg", "HoryuFlg"}
    End Class

End Namespace
