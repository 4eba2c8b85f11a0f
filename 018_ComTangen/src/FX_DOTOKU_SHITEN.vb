''' <summary>
''' Names one ShitenCd within a DotokuCd through the ShitenNm property, and all three members are
''' plain get/set properties over private fields. ShitenCd is an Integer, the same type used in
''' FX_DOTOKU_NAIYO and FX_DOTOKU_TANGEN. A new instance has String.Empty for both strings and -1
''' for ShitenCd, so -1 reads as not set.
''' </summary>
Public Class FX_DOTOKU_SHITEN
#Region "変数"
    Private _DotokuCd As String
    Private _ShitenCd As Integer
    Private _ShitenNm As String
#End Region

    Public Sub New()
        Me.DotokuCd = String.Empty
        Me.ShitenCd = -1
        Me.ShitenNm = String.Empty
    End Sub

#Region "プロパティ"
    ''' <summary>DotokuCd</summary>
    ''' <value>DotokuCd</value>
    ''' <returns>DotokuCd</returns>
    Public Property DotokuCd() As String
        Get
            Return _DotokuCd
        End Get
        Set(ByVal Value As String)
            _DotokuCd = Value
        End Set
    End Property

    ''' <summary>ShitenCd</summary>
    ''' <value>ShitenCd</value>
    ''' <returns>ShitenCd</returns>
    Public Property ShitenCd() As Integer
        Get
            Return _ShitenCd
        End Get
        Set(ByVal Value As Integer)
            _ShitenCd = Value
        End Set
    End Property

    ''' <summary>ShitenNm</summary>
    ''' <value>ShitenNm</value>
    ''' <returns>ShitenNm</returns>
    Public Property ShitenNm() As String
        Get
            Return _ShitenNm
        End Get
        Set(ByVal Value As String)
            _ShitenNm = Value
        End Set
    End Property
#End Region

End Class
