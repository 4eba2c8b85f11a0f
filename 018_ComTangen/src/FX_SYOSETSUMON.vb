''' <summary>
''' Holds one record of twelve stored values plus KantenCd, which is computed from PKantenCd and
''' CKantenCd. The constructor sets each Integer to -1 and each String to String.Empty so unassigned
''' values stay recognizable. Every other property stores and returns exactly what is assigned.
''' </summary>
Public Class FX_SYOSETSUMON
    Private _Nendo As Integer
    Private _TangenCd As String
    Private _RenNo As Integer
    Private _PKantenCd As Integer
    Private _CKantenCd As Integer
    Private _Daisetsu As String
    Private _Cyusetsu As String
    Private _Syosetsu As String
    Private _Haiten As Integer
    Private _SimenCd As String
    Private _SimenRenNo As Integer
    Private _NyuJun As Integer

    Public Sub New()
        Me.Nendo = -1
        Me.TangenCd = String.Empty
        Me.RenNo = -1
        Me.PKantenCd = -1
        Me.CKantenCd = -1
        Me.Daisetsu = String.Empty
        Me.Cyusetsu = String.Empty
        Me.Syosetsu = String.Empty
        Me.Haiten = -1
        Me.SimenCd = String.Empty
        Me.SimenRenNo = -1
        Me.NyuJun = -1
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

    Public Property RenNo As Integer
        Get
            Return _RenNo
        End Get
        Set(value As Integer)
            _RenNo = value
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
    ''' Reads PKantenCd * 1000 + CKantenCd on each call, so changing either part changes KantenCd at
    ''' once; writing splits the value with \ and Mod, turning 12007 into 12 and 7. Because \
    ''' truncates toward zero and Mod keeps the dividend's sign, the default pair -1 and -1 reads as
    ''' -1001, and writing -1001 restores -1 and -1. The product leaves the Integer range once
    ''' PKantenCd is above 2147483 or below -2147483.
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

    ''' <summary>
    ''' Haiten defaults to -1, so 0 is an assigned value rather than the unset state, and summing
    ''' Haiten across records without skipping -1 counts each unset entry as -1.
    ''' </summary>
    Public Property Haiten As Integer
        Get
            Return _Haiten
        End Get
        Set(value As Integer)
            _Haiten = value
        End Set
    End Property

    Public Property SimenCd As String
        Get
            Return _SimenCd
        End Get
        Set(value As String)
            _SimenCd = value
        End Set
    End Property

    ''' <summary>
    ''' SimenRenNo is set independently of RenNo, and neither is derived from the other.
    ''' </summary>
    Public Property SimenRenNo As Integer
        Get
            Return _SimenRenNo
        End Get
        Set(value As Integer)
            _SimenRenNo = value
        End Set
    End Property

    Public Property NyuJun As Integer
        Get
            Return _NyuJun
        End Get
        Set(value As Integer)
            _NyuJun = value
        End Set
    End Property
End Class
