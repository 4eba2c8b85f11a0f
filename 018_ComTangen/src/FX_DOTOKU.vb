''' <summary>
''' Holds two string codes, DotokuCd and MakerCd, an integer Nen and a name DotokuNm, each a plain
''' property over its own private field with no validation or logic. The constructor starts the
''' strings at String.Empty and Nen at -1, so a caller can tell an unfilled Nen apart from any real
''' non-negative value.
''' </summary>
Public Class FX_DOTOKU
#Region "変数"
	Private _DotokuCd As String
	Private _MakerCd As String
	Private _Nen As Integer
	Private _DotokuNm As String
#End Region

	Public Sub New()
		Me.DotokuCd = String.Empty
		Me.MakerCd = String.Empty
		Me.Nen = -1
		Me.DotokuNm = String.Empty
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

	''' <summary>MakerCd</summary>
	''' <value>MakerCd</value>
	''' <returns>MakerCd</returns>
	Public Property MakerCd() As String
		Get
			return _MakerCd
		End Get
		Set(ByVal Value As String)
			_MakerCd = Value
		End Set
	End Property

	''' <summary>Nen</summary>
	''' <value>Nen</value>
	''' <returns>Nen</returns>
	Public Property Nen() As Integer
		Get
			return _Nen
		End Get
		Set(ByVal Value As Integer)
			_Nen = Value
		End Set
	End Property

	''' <summary>DotokuNm</summary>
	''' <value>DotokuNm</value>
	''' <returns>DotokuNm</returns>
	Public Property DotokuNm() As String
		Get
			return _DotokuNm
		End Get
		Set(ByVal Value As String)
			_DotokuNm = Value
		End Set
	End Property
#End Region

End Class
