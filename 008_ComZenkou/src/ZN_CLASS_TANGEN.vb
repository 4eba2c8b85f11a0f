''' <summary>
''' Holds one unit record: year, grade, class, term and subject keys, a unit code and name, an
''' attainment value and a sort order, each defaulting to -1 or an empty string until assigned.
''' </summary>
Public Class ZN_CLASS_TANGEN

    '年度
    Public Property Nendo As Integer = -1
    '年
    Public Property Nen As Integer = -1
    '組
    Public Property Kumi As String = String.Empty
    '学期
    Public Property Gaki As Integer = -1
    '科目コード
    Public Property SubjectCd As Integer = -1
    '単元コード
    Public Property TangenCd As String = String.Empty
    '単元名
    Public Property TangenNm As String = String.Empty
    '到達度
    Public Property Totatsu As Decimal = -1
    '並び順
    Public Property Sort As Integer = -1
End Class
