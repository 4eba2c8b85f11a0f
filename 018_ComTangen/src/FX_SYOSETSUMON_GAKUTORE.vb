''' <summary>
''' Holds one record of ten stored values plus KantenCd, which is derived from PKantenCd and
''' CKantenCd in the same way as in FX_SYOSETSUMON. It carries GakutoreCd where that class carries
''' SimenCd, SimenRenNo and NyuJun. The constructor sets each Integer to -1 and each String to
''' String.Empty as unset markers.
''' </summary>
Public Class FX_SYOSETSUMON_GAKUTORE
    Private _Nendo As Integer
    Private _TangenCd As String
    Private _RenNo As Integer
    Private _GakutoreCd As String
    Private _PKantenCd As Integer
    Private _CKantenCd As Integer
    Private _Daisetsu As String
    Private _Cyusetsu As String
    Private _Syosetsu As String
    Private _Haiten As Integer

    Public Sub New()
        Me.Nendo = -1
        Me.TangenCd = String.Empty
        Me.RenNo = -1
        Me.GakutoreCd = String.Empty
        Me.PKantenCd = -1
        Me.CKantenCd = -1
        Me.Daisetsu = String.Empty
        Me.Cyusetsu = String.Empty
        Me.Syosetsu = String.Empty
        Me.Haiten = -1
    End Sub

    Public Property Nendo As Integer
        Get
            ' Assigning to the property's own name inside Get sets the value the getter returns.
            ' This returns _Nendo just as a Return statement would, without calling the getter
            ' again.
            Nendo = _Nendo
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

    Public Property RenNo As Integer
        Get
            Return _RenNo
        End Get
        Set(value As Integer)
            _RenNo = value
        End Set
    End Property

    Public Property GakutoreCd As String
        Get
            Return _GakutoreCd
        End Get
        Set(value As String)
            _GakutoreCd = value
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
    ''' Computed, not stored: reading gives PKantenCd * 1000 + CKantenCd, and writing splits the
    ''' value with \ and Mod, so 4012 becomes 4 and 12. A CKantenCd outside 0 to 999 does not
    ''' survive the round trip; 2 and 1004 read as 3004 and write back as 3 and 4.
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

    Public Property Daisetsu As String
        Get
            Return _Daisetsu
        End Get
        Set(value As String)
            _Daisetsu = value
        End Set
    End Property

    Public Property Cyusetsu As String
        Get
            Return _Cyusetsu
        End Get
        Set(value As String)
            _Cyusetsu = value
        End Set
    End Property

    Public Property Syosetsu As String
        Get
            Return _Syosetsu
        End Get
        Set(value As String)
            _Syosetsu = value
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
