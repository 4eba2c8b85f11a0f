''' <summary>
''' 将来的には児童マスターから来るデータ
''' 現在は生成されたもの
''' </summary>
Public Class JidoInfo

    ''' <summary>
    ''' Integer fields here default to -1 and string fields to String.Empty, so an unset number
    ''' stays distinguishable from a real zero and text starts non-null.
    ''' </summary>
    Public Property Nen As Integer = -1
    ''' <summary>
    ''' Held as a string, unlike Nen, so it can carry non-numeric values.
    ''' </summary>
    Public Property Kumi As String = String.Empty
    ''' <summary>
    ''' 外から来たもの
    ''' </summary>
    Public Property SyusekiNo As Integer = -1
    Public Property Name As String = String.Empty
    Public Property Furigana As String = String.Empty
    Public Property Sex As String = String.Empty
    ''' <summary>
    ''' 管理番号
    ''' </summary>
    Public Property ManagementNo As String = String.Empty

    ''' <summary>
    ''' Three separate integers, each starting at -1, so any part left unset can be detected on its
    ''' own; nothing here checks that they form a valid date.
    ''' </summary>
    Public Property Seinen As Integer = -1
    Public Property Seituki As Integer = -1
    Public Property Seihi As Integer = -1

    ''' <summary>
    ''' Same three-way split and -1 defaults as the group above, with no link enforced between the
    ''' groups.
    ''' </summary>
    Public Property Tennen As Integer = -1
    Public Property Tentuki As Integer = -1
    Public Property Tenhi As Integer = -1
    Public Property Hogo As String = String.Empty

    Public Property Kankei As String = String.Empty

    Public Property Yubin As String = String.Empty
    Public Property Adre As String = String.Empty

    Public Property Tel As String = String.Empty
    Public Property Fax As String = String.Empty

    ''' <summary>
    ''' Two numbered slots with no ordering rule between them.
    ''' </summary>
    Public Property Telkin1 As String = String.Empty
    Public Property Telkin2 As String = String.Empty

    ''' <summary>
    ''' 連絡
    ''' </summary>
    Public Property Renraku As String = String.Empty

#Region "保護者の連絡先"
    ''' <summary>
    ''' Five numbered pairs, where each Family field goes with the FKankei field of the same number;
    ''' the pairs are independent, and any of them may stay empty.
    ''' </summary>
    Public Property Family1 As String = String.Empty
    Public Property FKankei1 As String = String.Empty

    Public Property Family2 As String = String.Empty
    Public Property FKankei2 As String = String.Empty

    Public Property Family3 As String = String.Empty
    Public Property FKankei3 As String = String.Empty

    Public Property Family4 As String = String.Empty
    Public Property FKankei4 As String = String.Empty

    Public Property Family5 As String = String.Empty
    Public Property FKankei5 As String = String.Empty

    ''' <summary>
    ''' One free-text field that covers the whole group of pairs above.
    ''' </summary>
    Public Property FMemo As String = String.Empty
#End Region

    ''' <summary>
    ''' 連携番号
    ''' </summary>
    Public Property RenkeiNo As String = String.Empty

    ''' <summary>
    ''' 読み込み元のタイプがEDOLOGタイプなのか、現在のタイプなのかを知らせてくれるプロパティ
    ''' </summary>
    Public Property LoadDataType As MeiboCreatror.LoadDataType = MeiboCreatror.LoadDataType.未選択

    ''' <summary>
    ''' 新しい座標を調整している途中の、生徒番号を保持しておくためのもの
    ''' 未定義（常に０未満）の場合はスルーだよ
    ''' </summary>
    Public Property NewSyusekiNo As Integer = -1
End Class
