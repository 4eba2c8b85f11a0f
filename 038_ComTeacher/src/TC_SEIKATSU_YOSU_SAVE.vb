Namespace Global.ComTeacher

    ''' <summary>
    ''' 通知表の書式の生活の記録の項目（M_SEIKATSU_YOSU_SAVE の1行）。
    ''' </summary>
    Public Class TC_SEIKATSU_YOSU_SAVE
        '書式名
        Public Property SyoshikiMei As String = String.Empty
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        '連番
        Public Property RenNo As Integer = -1
        '項目・要素
        Public Property Komoku As String = String.Empty
        ''' <summary>
        ''' GetJidoValues shows Komoku as the item label and looks up each child's rating by RenNo,
        ''' keeping only rows whose HyojiFlg is 使用; Yosu is not read there.
        ''' </summary>
        Public Property Yosu As String = String.Empty
        '表示フラグ
        Public Property HyojiFlg As Integer = 0
    End Class

End Namespace
