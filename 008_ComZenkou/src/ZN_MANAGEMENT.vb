''' <summary>
''' Holds the base record for one managed person, keyed by ManagementNo. Birth and transfer-in dates
''' are each split into separate year, month and day integers. The record also holds guardian name
''' and relation, postal and phone contacts, a contact-order string, up to five family name and
''' relation pairs, a free-text note and a linking student number. It has no logic: every integer
''' starts at -1 and every string at an empty string, so callers must fill each field they later
''' read, and code reading a date must combine its three parts itself.
''' </summary>
Public Class ZN_MANAGEMENT
    '管理番号
    Public Property ManagementNo As String = String.Empty
    '生年
    Public Property Seinen As Integer = -1
    '生月
    Public Property Seituki As Integer = -1
    '生日
    Public Property Seihi As Integer = -1
    '転入年
    Public Property Tennen As Integer = -1
    '転入月
    Public Property Tentuki As Integer = -1
    '転入日
    Public Property Tenhi As Integer = -1
    '保護者氏名
    Public Property Hogo As String = String.Empty
    '関係
    Public Property Kankei As String = String.Empty
    '郵便番号
    Public Property Yubin As String = String.Empty
    '住所
    Public Property Adre As String = String.Empty
    '電話
    Public Property Tel As String = String.Empty
    'FAX
    Public Property Fax As String = String.Empty
    '携帯（１）
    Public Property Telkin1 As String = String.Empty
    '携帯（２）
    Public Property Telkin2 As String = String.Empty
    '連絡順位
    Public Property Renraku As String = String.Empty
    '家族1氏名
    Public Property Family1 As String = String.Empty
    '家族1関係
    Public Property FKankei1 As String = String.Empty
    '家族2氏名
    Public Property Family2 As String = String.Empty
    '家族2関係
    Public Property FKankei2 As String = String.Empty
    '家族3氏名
    Public Property Family3 As String = String.Empty
    '家族3関係
    Public Property FKankei3 As String = String.Empty
    '家族4氏名
    Public Property Family4 As String = String.Empty
    '家族4関係
    Public Property FKankei4 As String = String.Empty
    '家族5氏名
    Public Property Family5 As String = String.Empty
    '家族5関係
    Public Property FKankei5 As String = String.Empty
    '特記事項
    Public Property FMemo As String = String.Empty
    '連携用学籍番号
    Public Property RenkeiNo As String = String.Empty

    '#############################################################################
    'クラス　：　ZN_MANAGEMENT
    '概要：管理対象者の基本情報を出力する。
End Class
