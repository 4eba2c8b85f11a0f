''' <summary>
''' Holds one row per DotokuCd and KyozaiCd with a KyozaiNm name, a ShitenCd, a NaiyoCd, the Nerai
''' text and an integer JisakuFlg, each a plain get/set property with no validation. ShitenCd is an
''' Integer, but NaiyoCd is a String here while FX_DOTOKU_NAIYO keeps NaiyoCd as an Integer. Joining
''' the two therefore needs a conversion, and an empty NaiyoCd will not parse as an Integer. The
''' constructor sets every string to String.Empty and both integers to -1. JisakuFlg is thus neither
''' 0 nor 1 until set, and code testing it for one value must handle -1 separately.
''' </summary>
Public Class FX_DOTOKU_TANGEN
#Region "変数"
    Private _DotokuCd As String
    Private _KyozaiCd As String
    Private _KyozaiNm As String
    Private _ShitenCd As Integer
    Private _NaiyoCd As String
    Private _Nerai As String
    Private _JisakuFlg As Integer
#End Region

    Public Sub New()
        Me.DotokuCd = String.Empty
        Me.KyozaiCd = String.Empty
        Me.KyozaiNm = String.Empty
        Me.ShitenCd = -1
        Me.NaiyoCd = String.Empty
        Me.Nerai = String.Empty
        Me.JisakuFlg = -1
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

    ''' <summary>KyozaiCd</summary>
    ''' <value>KyozaiCd</value>
    ''' <returns>KyozaiCd</returns>
    Public Property KyozaiCd() As String
        Get
            Return _KyozaiCd
        End Get
        Set(ByVal Value As String)
            _KyozaiCd = Value
        End Set
    End Property

    ''' <summary>KyozaiNm</summary>
    ''' <value>KyozaiNm</value>
    ''' <returns>KyozaiNm</returns>
    Public Property KyozaiNm() As String
        Get
            Return _KyozaiNm
        End Get
        Set(ByVal Value As String)
            _KyozaiNm = Value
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

    ''' <summary>NaiyoCd</summary>
    ''' <value>NaiyoCd</value>
    ''' <returns>NaiyoCd</returns>
    Public Property NaiyoCd() As String
        Get
            Return _NaiyoCd
        End Get
        Set(ByVal Value As String)
            _NaiyoCd = Value
        End Set
    End Property

    ''' <summary>Nerai</summary>
    ''' <value>Nerai</value>
    ''' <returns>Nerai</returns>
    Public Property Nerai() As String
        Get
            Return _Nerai
        End Get
        Set(ByVal Value As String)
            _Nerai = Value
        End Set
    End Property

    ''' <summary>JisakuFlg</summary>
    ''' <value>JisakuFlg</value>
    ''' <returns>JisakuFlg</returns>
    Public Property JisakuFlg() As Integer
        Get
            Return _JisakuFlg
        End Get
        Set(ByVal Value As Integer)
            _JisakuFlg = Value
        End Set
    End Property
#End Region

End Class
