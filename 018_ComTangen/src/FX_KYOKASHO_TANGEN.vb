''' <summary>
''' FX_KYOKASHO_TANGENのデータクラス
''' </summary>
Public Class FX_KYOKASHO_TANGEN

    ''' <summary>
    ''' The class has no constructor, so its Integer fields start at 0, _DefaultJisuu at 0D and its
    ''' String fields at Nothing. The sibling classes instead set -1 and String.Empty in their
    ''' constructors, so a test for -1 or String.Empty will not spot an unset value here.
    ''' </summary>
    Private _Nendo As Integer
    Private _KyokashoTangenCd As String
    Private _TangenNm As String
    Private _Nen As Integer
    Private _SubjectCd As Integer
    Private _JunkyoCd As String
    ''' <summary>
    ''' _DefaultGaki3 and _DefaultGaki2 are separate Integers with no link between them, so setting
    ''' one leaves the other unchanged.
    ''' </summary>
    Private _DefaultGaki3 As Integer
    Private _DefaultGaki2 As Integer
    Private _DefaultSort As Integer
    ''' <summary>
    ''' _DefaultJisuu is a Decimal and can hold a fraction, whereas FX_TANGEN.Jisuu is an Integer,
    ''' so copying this value into that one cannot keep the fractional part.
    ''' </summary>
    Private _DefaultJisuu As Decimal

    Public Property Nendo() As Integer
        Get
            Return _Nendo
        End Get
        Set(ByVal Value As Integer)
            _Nendo = Value
        End Set
    End Property

    ''' <summary>
    ''' KyokashoTangenCd and the other String properties store whatever is assigned, including
    ''' Nothing, since no setter checks or trims its value.
    ''' </summary>
    Public Property KyokashoTangenCd() As String
        Get
            Return _KyokashoTangenCd
        End Get
        Set(ByVal Value As String)
            _KyokashoTangenCd = Value
        End Set
    End Property

    Public Property TangenNm() As String
        Get
            Return _TangenNm
        End Get
        Set(ByVal Value As String)
            _TangenNm = Value
        End Set
    End Property

    Public Property Nen() As Integer
        Get
            Return _Nen
        End Get
        Set(ByVal Value As Integer)
            _Nen = Value
        End Set
    End Property

    Public Property SubjectCd() As Integer
        Get
            Return _SubjectCd
        End Get
        Set(ByVal Value As Integer)
            _SubjectCd = Value
        End Set
    End Property

    Public Property JunkyoCd() As String
        Get
            Return _JunkyoCd
        End Get
        Set(ByVal Value As String)
            _JunkyoCd = Value
        End Set
    End Property

    Public Property DefaultGaki3() As Integer
        Get
            Return _DefaultGaki3
        End Get
        Set(ByVal Value As Integer)
            _DefaultGaki3 = Value
        End Set
    End Property

    Public Property DefaultGaki2() As Integer
        Get
            Return _DefaultGaki2
        End Get
        Set(ByVal Value As Integer)
            _DefaultGaki2 = Value
        End Set
    End Property

    Public Property DefaultSort() As Integer
        Get
            Return _DefaultSort
        End Get
        Set(ByVal Value As Integer)
            _DefaultSort = Value
        End Set
    End Property

    Public Property DefaultJisuu() As Decimal
        Get
            Return _DefaultJisuu
        End Get
        Set(ByVal Value As Decimal)
            _DefaultJisuu = Value
        End Set
    End Property

End Class
