Namespace Global.ComTeacher

    ''' <summary>
    ''' 通知表の書式の特別活動などの項目（M_TOKUGAKU_YOSU_SAVE の1行）。KomokuMeyasu / HyokaMeyasu は文字数の目安。
    ''' </summary>
    Public Class TC_TOKUGAKU_YOSU_SAVE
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
        ''' SubjectNm2 is a name text kept beside SubjectCd; like the rest of this class, it has no
        ''' 列 array or update method.
        ''' </summary>
        Public Property SubjectNm2 As String = String.Empty
        '項目
        Public Property Komoku As String = String.Empty
        '文字数の目安
        Public Property KomokuMeyasu As String = String.Empty
        ''' <summary>
        ''' KomokuMeyasu and HyokaMeyasu are held as strings, not numbers, so any numeric use must
        ''' parse them first, and both are empty by default.
        ''' </summary>
        Public Property HyokaMeyasu As String = String.Empty
        '表示フラグ
        Public Property HyojiFlg As Integer = 0
    End Class

End Namespace
