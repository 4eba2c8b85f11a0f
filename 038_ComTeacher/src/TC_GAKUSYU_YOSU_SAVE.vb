Namespace Global.ComTeacher

    ''' <summary>
    ''' 通知表の書式の学習の記録の要素（M_GAKUSYU_YOSU_SAVE の1行）。書式名・学年・学期・教科・観点ごとに、表示するか(HyojiFlg)と
    ''' 観点名・項目を持つ。KakuteiFlg は画面で使うだけの値。
    ''' </summary>
    Public Class TC_GAKUSYU_YOSU_SAVE
        '書式名
        Public Property SyoshikiMei As String = String.Empty
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        '教科
        Public Property SubjectCd As Integer = -1
        ''' <summary>
        ''' The subject name is held next to SubjectCd for the screen; this class has no 列 array of
        ''' its own.
        ''' </summary>
        Public Property SubjectNm As String = String.Empty
        '観点
        Public Property KantenCd As Integer = -1
        ''' <summary>
        ''' The kanten name is kept with KantenCd, and a KantenCd of -1 means no kanten has been
        ''' set.
        ''' </summary>
        Public Property KantenNm As String = String.Empty
        '項目
        Public Property Komoku As String = String.Empty
        '表示フラグ
        Public Property HyojiFlg As Integer = 0
        '確定フラグ（画面用）
        Public Property KakuteiFlg As Integer = 0
    End Class

End Namespace
