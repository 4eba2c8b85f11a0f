''' <summary>
''' Holds one record of five values through plain properties, with -1 and String.Empty set by the
''' constructor as unset markers. KantenCd here is a single stored Integer, not split into PKantenCd
''' and CKantenCd as in FX_MINI_KANTEN, so any number assigned is returned unchanged. A value
''' combined elsewhere as PKantenCd * 1000 + CKantenCd, such as 3025, can be stored here directly.
''' </summary>
Public Class FX_SINDAN_KAN_ID

    Private _Nendo As Integer
    Private _TestCd As String
    Private _KantenCd As Integer
    Private _Hyoka As String
    Private _SindanId As String

    Public Sub New()
        Me.Nendo = -1
        Me.TestCd = String.Empty
        Me.KantenCd = -1
        Me.Hyoka = String.Empty
        Me.SindanId = String.Empty
    End Sub

    Public Property Nendo As Integer
        Get
            Return _Nendo
        End Get
        Set(value As Integer)
            _Nendo = value
        End Set
    End Property

    Public Property TestCd As String
        Get
            Return _TestCd
        End Get
        Set(value As String)
            _TestCd = value
        End Set
    End Property

    Public Property KantenCd As Integer
        Get
            Return _KantenCd
        End Get
        Set(value As Integer)
            _KantenCd = value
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

End Class
