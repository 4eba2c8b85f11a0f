''' <summary>
''' Holds one Komoku text numbered RenNo under a TangenCd, a Nendo and a PKantenCd/CKantenCd pair,
''' with a UseTest integer whose docs give 1 and 0. KantenCd is derived: the getter returns
''' PKantenCd * 1000 + CKantenCd and the setter splits the value with \ 1000 and Mod 1000, so 1002
''' becomes 1 and 2. Codes keep this shape only while CKantenCd is 0 to 999. UseTest starts at -1,
''' so a test for 1 treats an unset row as No, while a test for 0 does not match it. All other
''' integers also start at -1 and strings at String.Empty.
''' </summary>
Public Class FX_KANTEN_HOJO
#Region "変数"
	Private _Nendo As Integer
	Private _TangenCd As String
	Private _PKantenCd As Integer
	Private _CKantenCd As Integer
	Private _RenNo As Integer
	Private _Komoku As String
    Private _UseTest As Integer
#End Region

	Public Sub New()
		Me.Nendo = -1
		Me.TangenCd = String.Empty
		Me.PKantenCd = -1
		Me.CKantenCd = -1
		Me.RenNo = -1
		Me.Komoku = String.Empty
		Me.UseTest = -1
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

	''' <summary>Komoku</summary>
	''' <value>Komoku</value>
	''' <returns>Komoku</returns>
	Public Property Komoku() As String
		Get
			return _Komoku
		End Get
		Set(ByVal Value As String)
			_Komoku = Value
		End Set
	End Property

    ''' <summary>利用テスト</summary>
    ''' <value>YesNo（1:Yes 0:No）</value>
    ''' <returns>YesNo（1:Yes 0:No）</returns>
    Public Property UseTest() As Integer
        Get
            Return _UseTest
        End Get
        Set(ByVal Value As Integer)
            _UseTest = Value
        End Set
    End Property
#End Region

End Class
