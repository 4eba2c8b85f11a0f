''' <summary>
''' Holds one text value, Nerai, keyed by Nendo, DotokuCd, KyozaiCd and RenNo. DotokuCd and KyozaiCd
''' are strings here, as in FX_DOTOKU_KOUSEI and FX_DOTOKU_TANGEN, while Nendo and RenNo are
''' integers. Every property simply reads or writes its private field. The constructor leaves
''' strings as String.Empty and integers as -1, so an empty code and a -1 number both mean the value
''' was never set.
''' </summary>
Public Class FX_DOTOKU_KANTEN_NERAI
#Region "変数"
	Private _Nendo As Integer
	Private _DotokuCd As String
	Private _KyozaiCd As String
	Private _RenNo As Integer
	Private _Nerai As String
#End Region

	Public Sub New()
		Me.Nendo = -1
		Me.DotokuCd = String.Empty
		Me.KyozaiCd = String.Empty
		Me.RenNo = -1
		Me.Nerai = String.Empty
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

	''' <summary>KyozaiCd</summary>
	''' <value>KyozaiCd</value>
	''' <returns>KyozaiCd</returns>
	Public Property KyozaiCd() As String
		Get
			return _KyozaiCd
		End Get
		Set(ByVal Value As String)
			_KyozaiCd = Value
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

	''' <summary>Nerai</summary>
	''' <value>Nerai</value>
	''' <returns>Nerai</returns>
	Public Property Nerai() As String
		Get
			return _Nerai
		End Get
		Set(ByVal Value As String)
			_Nerai = Value
		End Set
	End Property
#End Region

End Class
