''' <summary>
''' 段階テストの図分類単元の観点毎の学力位置づけポイントのEntity
''' </summary>
Public Class FX_DBUNREI_POINT
#Region "変数"
    ''' <summary>
    ''' Holds a KomokuId, NEN, Point and display name, each behind a plain get/set property. The
    ''' constructor sets unset markers, and ToString hands back the display name.
    ''' </summary>
    Private _KomokuId As Integer
    Private _NEN As Integer
    Private _Point As Integer
    Private _HyoujiNm As String
#End Region

    ''' <summary>
    ''' -1 marks a field as unset. It differs from 0, which the property docs give as 'no link' for
    ''' NEN and 'not covered' for Point.
    ''' </summary>
    Public Sub New()
        Me.KomokuId = -1
        Me.NEN = -1
        Me.Point = -1
        Me.HyoujiNm = String.Empty
    End Sub

#Region "プロパティ"
    ''' <summary>項目ID</summary>
    ''' <value>項目ID</value>
    ''' <returns>項目ID</returns>
    Public Property KomokuId() As Integer
        Get
            Return _KomokuId
        End Get
        Set(ByVal Value As Integer)
            _KomokuId = Value
        End Set
    End Property

    ''' <summary>利用学年</summary>
    ''' <value>利用学年（1～6, 0=紐付けなし）</value>
    ''' <returns>利用学年（1～6, 0=紐付けなし）</returns>
    Public Property NEN() As Integer
        Get
            Return _NEN
        End Get
        Set(ByVal Value As Integer)
            ' There is no range check, so values outside the documented 1–6 or 0 are stored as
            ' given.
            _NEN = Value
        End Set
    End Property

    ''' <summary>学力位置ポイント</summary>
    ''' <value>学力位置ポイント（2～5, 0=未網羅）</value>
    ''' <returns>学力位置ポイント（2～5, 0=未網羅）</returns>
    Public Property Point() As Integer
        Get
            Return _Point
        End Get
        Set(ByVal Value As Integer)
            ' Point is not checked against its documented 2–5 or 0 either, so a -1 left by the
            ' constructor passes through unchanged.
            _Point = Value
        End Set
    End Property

    ''' <summary>表示名称</summary>
    ''' <value>表示名称</value>
    ''' <returns>表示名称</returns>
    Public Property HyoujiNm() As String
        Get
            Return _HyoujiNm
        End Get
        Set(ByVal Value As String)
            _HyoujiNm = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Returns HyoujiNm as is. A new instance prints as an empty string, and one whose name was set
    ''' to Nothing returns Nothing.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return HyoujiNm
    End Function
End Class
