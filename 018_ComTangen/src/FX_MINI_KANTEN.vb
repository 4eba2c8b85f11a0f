''' <summary>
''' Holds one record through get/set properties. The constructor sets each Integer to -1 and
''' TangenCd to String.Empty as unset markers, and KantenCd is worked out from PKantenCd and
''' CKantenCd rather than stored.
''' </summary>
Public Class FX_MINI_KANTEN
    Private _Nendo As Integer
    Private _TangenCd As String
    Private _Nyujun As Integer
    Private _PKantenCd As Integer
    Private _CKantenCd As Integer
    Private _Haiten As Integer

    Public Sub New()
        Me.Nendo = -1
        Me.TangenCd = String.Empty
        Me.Nyujun = -1
        Me.PKantenCd = -1
        Me.CKantenCd = -1
        Me.Haiten = -1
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

    Public Property Nyujun As Integer
        Get
            Return _Nyujun
        End Get
        Set(value As Integer)
            _Nyujun = value
        End Set
    End Property

    Public Property PKantenCd As Integer
        Get
            Return _PKantenCd
        End Get
        Set(value As Integer)
            _PKantenCd = value
        End Set
    End Property

    Public Property CKantenCd As Integer
        Get
            Return _CKantenCd
        End Get
        Set(value As Integer)
            _CKantenCd = value
        End Set
    End Property

    ''' <summary>
    ''' No field backs this property: the getter computes PKantenCd * 1000 + CKantenCd, and the
    ''' setter splits the value with \ and Mod, so 3025 becomes 3 and 25. The round trip holds only
    ''' while CKantenCd stays within 0 to 999; 1 and 1500 read as 2500 and write back as 2 and 500.
    ''' </summary>
    Public Property KantenCd() As Integer
        Get
            Return PKantenCd * 1000 + CKantenCd
        End Get
        Set(ByVal Value As Integer)
            PKantenCd = Value \ 1000
            CKantenCd = Value Mod 1000
        End Set
    End Property

    Public Property Haiten As Integer
        Get
            Return _Haiten
        End Get
        Set(value As Integer)
            _Haiten = value
        End Set
    End Property
End Class
