''' <summary>
''' Holds one record of two Integers and three Strings through plain get/set properties with no
''' logic between them. The constructor marks every value as unset by writing -1 to the Integers and
''' String.Empty to the Strings. A caller can therefore tell an unassigned value from a real one
''' only while -1 and the empty string are not valid data.
''' </summary>
Public Class FX_MEATE
    Private _Nendo As Integer
    Private _TangenCd As String
    Private _RenNo As Integer
    Private _KyokasyoTangenCd As String
    Private _Meate As String

    Public Sub New()
        Me.Nendo = -1
        Me.TangenCd = String.Empty
        Me.RenNo = -1
        Me.KyokasyoTangenCd = String.Empty
        Me.Meate = String.Empty
    End Sub

    Public Property Nendo() As Integer
        Get
            Return _Nendo
        End Get
        Set(ByVal Value As Integer)
            _Nendo = Value
        End Set
    End Property

    Public Property TangenCd() As String
        Get
            Return _TangenCd
        End Get
        Set(ByVal Value As String)
            _TangenCd = Value
        End Set
    End Property

    Public Property RenNo() As Integer
        Get
            Return _RenNo
        End Get
        Set(ByVal Value As Integer)
            _RenNo = Value
        End Set
    End Property

    Public Property KyokasyoTangenCd() As String
        Get
            Return _KyokasyoTangenCd
        End Get
        Set(ByVal Value As String)
            _KyokasyoTangenCd = Value
        End Set
    End Property

    Public Property Meate() As String
        Get
            Return _Meate
        End Get
        Set(ByVal Value As String)
            _Meate = Value
        End Set
    End Property

End Class
