''' <summary>
''' Names one KantenCd for a Nen and SubjectCd through KantenNm, with plain get/set properties and
''' no logic. Here KantenCd is a single stored Integer, unlike FX_KANTEN, FX_KANTEN_GAKUTORE and
''' FX_KANTEN_HOJO, which compute it from PKantenCd and CKantenCd. A new instance has -1 in every
''' integer and String.Empty in the name.
''' </summary>
Public Class FX_HYOKA
#Region "変数"
	Private _Nen As Integer
	Private _SubjectCd As Integer
	Private _KantenCd As Integer
	Private _KantenNm As String
#End Region

	Public Sub New()
		Me.Nen = -1
		Me.SubjectCd = -1
		Me.KantenCd = -1
		Me.KantenNm = String.Empty
	End Sub

#Region "プロパティ"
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

	''' <summary>SubjectCd</summary>
	''' <value>SubjectCd</value>
	''' <returns>SubjectCd</returns>
	Public Property SubjectCd() As Integer
		Get
			return _SubjectCd
		End Get
		Set(ByVal Value As Integer)
			_SubjectCd = Value
		End Set
	End Property

	''' <summary>KantenCd</summary>
	''' <value>KantenCd</value>
	''' <returns>KantenCd</returns>
	Public Property KantenCd() As Integer
		Get
			return _KantenCd
		End Get
		Set(ByVal Value As Integer)
			_KantenCd = Value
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
#End Region

End Class
