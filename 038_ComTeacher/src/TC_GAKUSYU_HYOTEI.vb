Namespace Global.ComTeacher

    ''' <summary>
    ''' 通知表の書式の評定欄の教科（M_GAKUSYU_YOSU_SUBJECT_SAVE の1行）。HyojiFlg は教科を出すか、HyouteiFlg は評定を出すか。
    ''' KakuteiFlg は画面で使うだけの値。
    ''' </summary>
    Public Class TC_GAKUSYU_HYOTEI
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
        Public Property SubjectNm As String = String.Empty
        '表示フラグ・評定フラグ
        Public Property HyojiFlg As Integer = 0
        Public Property HyouteiFlg As Integer = 0
        '確定フラグ（画面用）
        Public Property KakuteiFlg As Integer = 0
    End Class

End Namespace
