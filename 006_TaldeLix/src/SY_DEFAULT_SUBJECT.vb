''' <summary>
''' Holds one subject's settings for a year and grade: sequence number, code, full and print names,
''' change flag, display order, total-display flag, total category and parent sequence number. The
''' numeric fields start at -1, with the two flags using Decimal.MinusOne. ParentSeqNo is the only
''' one that starts at 0, so a new object that is never assigned a parent reads as parent 0, not -1.
''' </summary>
Public Class SY_DEFAULT_SUBJECT
    Public Property Nendo() As Integer = -1                                                 '年度
    Public Property Nen() As Integer = -1                                                   '学年
    Public Property SubjectSeqNo() As Integer = -1                                          '科目順番
    Public Property SubjectCd() As Integer = -1                                             '科目コード
    Public Property SubjectNm() As String = String.Empty                                    '科目名
    Public Property PrintSubNm() As String = String.Empty                                   '印字名
    Public Property ChangeFlg() As Decimal = Decimal.MinusOne                               '変更フラグ
    Public Property Sort() As Integer = -1                                                  '表示順番
    Public Property KeiHyojiFlg() As Decimal = Decimal.MinusOne                             '計表示フラグ
    Public Property KeiKbn() As String = String.Empty                                      '計区分
    Public Property ParentSeqNo() As Integer = 0                                            '親科目連番
End Class
