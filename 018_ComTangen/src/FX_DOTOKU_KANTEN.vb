''' <summary>
''' Pairs a Nendo/RenNo row with a name KantenNm and three integers R, G and B, each stored as given
''' through a plain get/set property. No setter checks a range, so R, G and B accept any Integer,
''' including negatives. The constructor sets all four integers to -1 and KantenNm to String.Empty.
''' A fresh instance therefore has -1 in R, G and B until a caller fills them, and code that turns
''' them into anything else must handle that value first.
''' </summary>
Public Class FX_DOTOKU_KANTEN
#Region "変数"
	Private _Nendo As Integer
	Private _RenNo As Integer
	Private _KantenNm As String
	Private _R As Integer
	Private _G As Integer
	Private _B As Integer
#End Region

	Public Sub New()
		Me.Nendo = -1
		Me.RenNo = -1
		Me.KantenNm = String.Empty
		Me.R = -1
		Me.G = -1
		Me.B = -1
	End Sub

#Region "プロパティ"
	''' <summary>Nendo</summary>
	''' <value>Nendo</value>
	''' <returns>Nendo</returns>
	Public Property Nendo() As Integer
		Get
			return _Nendo
		End Get
		Set(ByVal Value As Integer)
			_Nendo = Value
		End Set
	End Property

	''' <summary>RenNo</summary>
	''' <value>RenNo</value>
	''' <returns>RenNo</returns>
	Public Property RenNo() As Integer
		Get
			return _RenNo
		End Get
		Set(ByVal Value As Integer)
			_RenNo = Value
		End Set
	End Property

	''' <summary>KantenNm</summary>
	''' <value>KantenNm</value>
	''' <returns>KantenNm</returns>
	Public Property KantenNm() As String
		Get
			return _KantenNm
		End Get
		Set(ByVal Value As String)
			_KantenNm = Value
		End Set
	End Property

	''' <summary>R</summary>
	''' <value>R</value>
	''' <returns>R</returns>
	Public Property R() As Integer
		Get
			return _R
		End Get
		Set(ByVal Value As Integer)
			_R = Value
		End Set
	End Property

	''' <summary>G</summary>
	''' <value>G</value>
	''' <returns>G</returns>
	Public Property G() As Integer
		Get
			return _G
		End Get
		Set(ByVal Value As Integer)
			_G = Value
		End Set
	End Property

	''' <summary>B</summary>
	''' <value>B</value>
	''' <returns>B</returns>
	Public Property B() As Integer
		Get
			return _B
		End Get
		Set(ByVal Value As Integer)
			_B = Value
		End Set
	End Property
#End Region

End Class
