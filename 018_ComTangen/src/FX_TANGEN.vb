''' <summary>
''' Holds one record of nine values through plain get/set properties with no derived values. The
''' constructor sets every Integer to -1 and every String to String.Empty, so 0 in any Integer, the
''' flag properties included, is an assigned value rather than the unset state.
''' </summary>
Public Class FX_TANGEN
    Private _Nendo As Integer
    Private _TangenCd As String
    Private _TangenNm As String
    Private _TangenKbn As Integer
    Private _JisakuFlg As Integer
    Private _AvgAll As Integer
    Private _Jisuu As Integer
    Private _Nerai As String
    ''' <summary>
    ''' _TaidoFlg is an Integer here, while FX_SINDAN_TAN_ID holds TaidoFlg as a String defaulting
    ''' to String.Empty. Moving the value between the two classes needs a conversion and a mapping
    ''' between their different unset markers.
    ''' </summary>
    Private _TaidoFlg As Integer

    Public Sub New()
        Me.Nendo = -1
        Me.TangenCd = String.Empty
        Me.TangenNm = String.Empty
        Me.TangenKbn = -1
        Me.JisakuFlg = -1
        Me.AvgAll = -1
        Me.Jisuu = -1
        Me.Nerai = String.Empty
        Me.TaidoFlg = -1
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

    Public Property TangenNm As String
        Get
            Return _TangenNm
        End Get
        Set(value As String)
            _TangenNm = value
        End Set
    End Property

    Public Property TangenKbn As Integer
        Get
            Return _TangenKbn
        End Get
        Set(value As Integer)
            _TangenKbn = value
        End Set
    End Property

    Public Property JisakuFlg As Integer
        Get
            Return _JisakuFlg
        End Get
        Set(value As Integer)
            _JisakuFlg = value
        End Set
    End Property

    Public Property AvgAll As Integer
        Get
            Return _AvgAll
        End Get
        Set(value As Integer)
            _AvgAll = value
        End Set
    End Property

    ''' <summary>
    ''' Jisuu is an Integer, whereas FX_KYOKASHO_TANGEN.DefaultJisuu is a Decimal, so a value taken
    ''' from there cannot keep its fractional part here.
    ''' </summary>
    Public Property Jisuu As Integer
        Get
            Return _Jisuu
        End Get
        Set(value As Integer)
            _Jisuu = value
        End Set
    End Property

    Public Property Nerai As String
        Get
            Return _Nerai
        End Get
        Set(value As String)
            _Nerai = value
        End Set
    End Property

    Public Property TaidoFlg As Integer
        Get
            Return _TaidoFlg
        End Get
        Set(value As Integer)
            _TaidoFlg = value
        End Set
    End Property
End Class
