''' <summary>
''' Holds the name NaiyoNm for a key of DotokuCd, ShitenCd and NaiyoCd, through plain get/set
''' properties. NaiyoCd is an Integer here but a String in FX_DOTOKU_TANGEN, so matching the two
''' needs a conversion. The constructor sets DotokuCd to String.Empty, both integer codes to -1 and
''' the name to String.Empty; -1 marks an unset code.
''' </summary>
Public Class FX_DOTOKU_NAIYO
#Region "変数"
	Private _DotokuCd As String
	Private _ShitenCd As Integer
	Private _NaiyoCd As Integer
	Private _NaiyoNm As String
#End Region

	Public Sub New()
		Me.DotokuCd = String.Empty
		Me.ShitenCd = -1
		Me.NaiyoCd = -1
		Me.NaiyoNm = String.Empty
	End Sub

#Region "プロパティ"
	''' <summary>DotokuCd</summary>
	''' <value>DotokuCd</value>
	''' <returns>DotokuCd</returns>
	Public Property DotokuCd() As String
		Get
			return _DotokuCd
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
			return _ShitenCd
		End Get
		Set(ByVal Value As Integer)
			_ShitenCd = Value
		End Set
	End Property

	''' <summary>NaiyoCd</summary>
	''' <value>NaiyoCd</value>
	''' <returns>NaiyoCd</returns>
	Public Property NaiyoCd() As Integer
		Get
			return _NaiyoCd
		End Get
		Set(ByVal Value As Integer)
			_NaiyoCd = Value
		End Set
	End Property

	''' <summary>NaiyoNm</summary>
	''' <value>NaiyoNm</value>
	''' <returns>NaiyoNm</returns>
	Public Property NaiyoNm() As String
		Get
			return _NaiyoNm
		End Get
		Set(ByVal Value As String)
			_NaiyoNm = Value
		End Set
	End Property
#End Region

End Class
