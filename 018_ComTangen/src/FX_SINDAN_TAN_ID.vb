''' <summary>
''' Holds one record of one Integer and four Strings through plain properties, and the constructor
''' sets -1 and String.Empty as unset markers. It carries TangenCd where FX_SINDAN_KAN_ID carries
''' TestCd and KantenCd. TaidoFlg is a String here but an Integer in FX_TANGEN, so moving it between
''' the two needs a conversion, and its default here is String.Empty against -1 there.
''' </summary>
Public Class FX_SINDAN_TAN_ID
    Private _Nendo As Integer
    Private _TangenCd As String
    Private _Hyoka As String
    Private _SindanId As String
    Private _TaidoFlg As String

    Public Sub New()
        Me.Nendo = -1
        Me.TangenCd = String.Empty
        Me.Hyoka = String.Empty
        Me.SindanId = String.Empty
        Me.TaidoFlg = String.Empty
    End Sub

    Public Property Nendo As Integer
        Get
            Return _Nendo
        End Get
        Set(value As Integer)
            _Nendo = value
        End Set
    End Property

    Public Property TangenCd As String
        Get
            Return _TangenCd
        End Get
        Set(value As String)
            _TangenCd = value
        End Set
    End Property

    Public Property Hyoka As String
        Get
            Return _Hyoka
        End Get
        Set(value As String)
            _Hyoka = value
        End Set
    End Property

    Public Property SindanId As String
        Get
            Return _SindanId
        End Get
        Set(value As String)
            _SindanId = value
        End Set
    End Property

    Public Property TaidoFlg As String
        Get
            Return _TaidoFlg
        End Get
        Set(value As String)
            _TaidoFlg = value
        End Set
    End Property

End Class
