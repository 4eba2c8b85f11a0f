Imports ComLib.DB
Imports ComShare.clsUtil

''' <summary>
''' 自動グループ別詳細テーブル
''' </summary>
''' <remarks>Useful for mapping a full class to a database table.</remarks>
Public Class JD_GROUP_TEST
    'Base構造体を継承（削除）
#Region "メンバー定義"
    ''' <summary>
    ''' A plain data holder with no behaviour: each property is an auto-property whose integer and
    ''' decimal values start at -1 and whose strings start as String.Empty until a caller assigns
    ''' them.
    ''' </summary>
    Public Property JidoId As String = String.Empty
    Public Property SyukeiCd As Integer = -1
    Public Property KantenCd As Integer = -1
    Public Property Tokuten As Integer = -1
    Public Property Haiten As Integer = -1
    Public Property KijunA As Integer = -1
    Public Property KijunB As Integer = -1
    ''' <summary>
    ''' From here the numeric fields are Decimal rather than Integer, but they keep the same -1
    ''' default.
    ''' </summary>
    Public Property TokutenEx As Decimal = -1
    Public Property HaitenEx As Decimal = -1
    Public Property KijunAEx As Decimal = -1
    Public Property KijunBEx As Decimal = -1
    Public Property Hyoka As String = String.Empty
#End Region

End Class
