''' <summary>
''' Holds one record of seven values through plain get/set properties; the constructor sets each
''' Integer to -1 and each String to String.Empty as unset markers, and no property checks or
''' derives anything.
''' </summary>
Public Class FX_TANGEN_GAKUTORE
    Private _Nendo As Integer
    Private _Nen As Integer
    Private _SubjectCd As Integer
    Private _TangenCd As String
    Private _TangenNm As String
    Private _AvgAall As Integer
    Private _AvgBall As Integer

    Public Sub New()
        Me.Nendo = -1
        Me.Nen = -1
        Me.SubjectCd = -1
        Me.TangenCd = String.Empty
        Me.TangenNm = String.Empty
        Me.AvgAall = -1
        Me.AvgBall = -1
    End Sub

    Public Property Nendo As Integer
        Get
            Return _Nendo
        End Get
        Set(value As Integer)
            _Nendo = value
        End Set
    End Property

    Public Property Nen As Integer
        Get
            Return _Nen
        End Get
        Set(value As Integer)
            _Nen = value
        End Set
    End Property

    Public Property SubjectCd As Integer
        Get
            Return _SubjectCd
        End Get
        Set(value As Integer)
            _SubjectCd = value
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

    Public Property TangenNm As String
        Get
            Return _TangenNm
        End Get
        Set(value As String)
            _TangenNm = value
        End Set
    End Property

    ''' <summary>
    ''' AvgAall and AvgBall are independent Integers that default to -1 and are set separately.
    ''' FX_TANGEN holds only one such value, AvgAll, so copying between the classes means choosing
    ''' which of the two to use.
    ''' </summary>
    Public Property AvgAall As Integer
        Get
            Return _AvgAall
        End Get
        Set(value As Integer)
            _AvgAall = value
        End Set
    End Property

    Public Property AvgBall As Integer
        Get
            Return _AvgBall
        End Get
        Set(value As Integer)
            _AvgBall = value
        End Set
    End Property
End Class
