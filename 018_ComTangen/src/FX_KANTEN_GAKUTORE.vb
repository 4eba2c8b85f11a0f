''' <summary>
''' Holds one TangenCd row in a Nendo with PKantenCd and CKantenCd and the score pairs HaitenA/AvgA
''' and HaitenB/AvgB, all stored in plain properties with no checks. KantenCd is computed rather
''' than stored: reading gives PKantenCd * 1000 + CKantenCd, and writing sets PKantenCd to the value
''' \ 1000 and CKantenCd to the value Mod 1000, so 3007 gives 3 and 7. The round trip needs
''' CKantenCd in 0 to 999, and a PKantenCd above 2147483 makes the multiplication overflow Integer.
''' Every integer starts at -1 and TangenCd at String.Empty, so an unset KantenCd reads -1001.
''' </summary>
Public Class FX_KANTEN_GAKUTORE
#Region "変数"
	Private _Nendo As Integer
	Private _TangenCd As String
	Private _PKantenCd As Integer
	Private _CKantenCd As Integer
	Private _HaitenA As Integer
	Private _AvgA As Integer
	Private _HaitenB As Integer
	Private _AvgB As Integer
#End Region

	Public Sub New()
		Me.Nendo = -1
		Me.TangenCd = String.Empty
		Me.PKantenCd = -1
		Me.CKantenCd = -1
		Me.HaitenA = -1
		Me.AvgA = -1
		Me.HaitenB = -1
		Me.AvgB = -1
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

	''' <summary>TangenCd</summary>
	''' <value>TangenCd</value>
	''' <returns>TangenCd</returns>
	Public Property TangenCd() As String
		Get
			return _TangenCd
		End Get
		Set(ByVal Value As String)
			_TangenCd = Value
		End Set
	End Property

	''' <summary>PKantenCd</summary>
	''' <value>PKantenCd</value>
	''' <returns>PKantenCd</returns>
	Public Property PKantenCd() As Integer
		Get
			return _PKantenCd
		End Get
		Set(ByVal Value As Integer)
			_PKantenCd = Value
		End Set
	End Property

	''' <summary>CKantenCd</summary>
	''' <value>CKantenCd</value>
	''' <returns>CKantenCd</returns>
	Public Property CKantenCd() As Integer
		Get
			return _CKantenCd
		End Get
		Set(ByVal Value As Integer)
			_CKantenCd = Value
		End Set
	End Property

	''' <summary>KantenCd</summary>
	''' <value>KantenCd</value>
	''' <returns>KantenCd</returns>
	Public Property KantenCd() As Integer
		Get
			Return (Me.PKantenCd * 1000) + Me.CKantenCd
		End Get
		Set(ByVal Value As Integer)
			Me.PKantenCd = Value \ 1000
			Me.CKantenCd = (Value Mod 1000)
		End Set
	End Property

	''' <summary>HaitenA</summary>
	''' <value>HaitenA</value>
	''' <returns>HaitenA</returns>
	Public Property HaitenA() As Integer
		Get
			return _HaitenA
		End Get
		Set(ByVal Value As Integer)
			_HaitenA = Value
		End Set
	End Property

	''' <summary>AvgA</summary>
	''' <value>AvgA</value>
	''' <returns>AvgA</returns>
	Public Property AvgA() As Integer
		Get
			return _AvgA
		End Get
		Set(ByVal Value As Integer)
			_AvgA = Value
		End Set
	End Property

	''' <summary>HaitenB</summary>
	''' <value>HaitenB</value>
	''' <returns>HaitenB</returns>
	Public Property HaitenB() As Integer
		Get
			return _HaitenB
		End Get
		Set(ByVal Value As Integer)
			_HaitenB = Value
		End Set
	End Property

	''' <summary>AvgB</summary>
	''' <value>AvgB</value>
	''' <returns>AvgB</returns>
	Public Property AvgB() As Integer
		Get
			return _AvgB
		End Get
		Set(ByVal Value As Integer)
			_AvgB = Value
		End Set
	End Property
#End Region

End Class
