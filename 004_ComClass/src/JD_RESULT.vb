Imports ComTeacher
Imports ComShare

''' <summary>
''' Holds one result row. Numeric fields start at -1 and strings at empty, so callers can tell "not
''' set" apart from a real zero or blank value.
''' </summary>
Public Class JD_RESULT
    Public Property Gaki As Integer = -1
    '単元コード
    Public Property TangenCd As String = String.Empty
    '単元名
    Public Property TangenNm As String = String.Empty
    '観点（大項目）コード
    Public Property PKantenCd As Integer = -1
    '観点（中項目）コード
    Public Property CKantenCd As Integer = -1
    Private _KantenCd As Integer = -1
    ''' <summary>
    ''' The combined code is not stored in one field. It lives in PKantenCd and CKantenCd, so
    ''' assigning KantenCd overwrites both of those properties.
    ''' </summary>
    Public Property KantenCd As Integer
        Get
            ' An unset major code (-1) makes the getter return -1 at once, whatever CKantenCd
            ' holds. clsUtil.GetKanten is then not called.
            If PKantenCd = -1 Then Return -1
            ' Recombining the two parts is left to clsUtil.GetKanten. The getter does not rebuild
            ' the value from the setter's arithmetic itself.
            Return clsUtil.GetKanten(PKantenCd, CKantenCd)
        End Get
        Set(value As Integer)
            ' Integer division keeps the thousands and above, so setting 2005 gives 2. Setting -1
            ' gives -1 \ 1000 = 0, so PKantenCd becomes 0 rather than -1, and the getter no longer
            ' returns -1.
            PKantenCd = value \ 1000
            ' Mod keeps the last three digits, so 2005 gives 5 and -1 gives -1. A middle code of
            ' 1000 or more cannot be stored through this setter without spilling into PKantenCd.
            CKantenCd = value Mod 1000
        End Set
    End Property
    '観点名
    Public Property KantenNm As String = String.Empty
    '観点略称
    Public Property KantenRkNm As String = String.Empty
    '対象観点存在フラグ
    Public Property ExistKanten As Boolean = False
    '欠
    Public Property Ketsu As Integer = -1
    '得点
    Public Property Tokuten As Integer = -1
    '配点
    Public Property Haiten As Integer = -1
    'ベース観点達成率
    Public Property BaseTotatuRitu As Integer = -1
    'ベース観点達成率（少数）
    Public Property BaseTotatuRituEx As Decimal = -1
    'ベース観点評価
    Public Property BaseHyoka As String = String.Empty
    '観点達成率
    Public Property TotatuRitu As Integer = -1
    '観点達成率（少数）
    Public Property TotatuRituEx As Decimal = -1
    '観点評価
    Public Property Hyoka As String = String.Empty
    '比較URL判定区分A
    Public Property KijunA As Integer = -1
    '比較URL判定区分B
    Public Property KijunB As Integer = -1
    'A問題得点
    Public Property TokutenA As Integer = -1
    'B問題得点
    Public Property TokutenB As Integer = -1
    'ベース観点A達成率
    Public Property BaseTotatuA As Integer = -1
    'ベース観点B達成率
    Public Property BaseTotatuB As Integer = -1
    '観点A達成率
    Public Property TotatuA As Integer = -1
    '観点B達成率
    Public Property TotatuB As Integer = -1
    '得点（少数）
    Public Property TokutenEx As Integer = -1
    '配点（少数）
    Public Property HaitenEx As Integer = -1
    '比較URL判定区分A（少数）
    Public Property KijunAEx As Integer = -1
    '比較URL判定区分B（少数）
    Public Property KijunBEx As Integer = -1
    '診断
    Public Property Sindan As String = String.Empty
    '得点平均
    Public Property TokutenAvg As Integer = -1
    '得点平均（少数）
    Public Property TokutenAvgEx As Integer = -1
    '達成率平均
    Public Property TotatsuAvg As Integer = -1
    '達成率平均（少数）
    Public Property TotatsuAvgDec As Decimal = -1
    '配点平均
    Public Property HaitenAvg As Integer = -1
    '配点平均（少数）
    Public Property HaitenAvgEx As Integer = -1

    '対象観点指導案情報
    Public Property SAIYOKANTEN As TC_SAIYOKANTEN() = Nothing

End Class
