''' <summary>
''' Holds one TangenCd row in a Nendo at position Nyujun, with PKantenCd and CKantenCd, the integers
''' Haiten, HyokaA, HyokaB and AvgAll, and the strings Komoku1 to Komoku5, all plain properties
''' except KantenCd. KantenCd has no field: the getter returns PKantenCd * 1000 + CKantenCd and the
''' setter splits the value with \ 1000 and Mod 1000, so 2015 gives 2 and 15 and back again. This
''' holds only while CKantenCd stays within 0 to 999; 2 and 1015 read as 3015, which splits to 3 and
''' 15. The constructor's -1 pair reads as -1001, which also splits back to -1 and -1.
''' </summary>
Public Class FX_KANTEN
#Region "変数"
    Private _Nendo As Integer
    Private _TangenCd As String
    Private _Nyujun As Integer
    Private _PKantenCd As Integer
    Private _CKantenCd As Integer
    Private _Haiten As Integer
    Private _HyokaA As Integer
    Private _HyokaB As Integer
    Private _AvgAll As Integer
    Private _Komoku1 As String
    Private _Komoku2 As String
    Private _Komoku3 As String
    Private _Komoku4 As String
    Private _Komoku5 As String
#End Region

    Public Sub New()
        Me.Nendo = -1
        Me.TangenCd = String.Empty
        Me.Nyujun = -1
        Me.PKantenCd = -1
        Me.CKantenCd = -1
        Me.Haiten = -1
        Me.HyokaA = -1
        Me.HyokaB = -1
        Me.AvgAll = -1
        Me.Komoku1 = String.Empty
        Me.Komoku2 = String.Empty
        Me.Komoku3 = String.Empty
        Me.Komoku4 = String.Empty
        Me.Komoku5 = String.Empty
    End Sub

#Region "プロパティ"
    ''' <summary>Nendo</summary>
    ''' <value>Nendo</value>
    ''' <returns>Nendo</returns>
    Public Property Nendo() As Integer
        Get
            Return _Nendo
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
            Return _TangenCd
        End Get
        Set(ByVal Value As String)
            _TangenCd = Value
        End Set
    End Property

    ''' <summary>Nyujun</summary>
    ''' <value>Nyujun</value>
    ''' <returns>Nyujun</returns>
    Public Property Nyujun() As Integer
        Get
            Return _Nyujun
        End Get
        Set(ByVal Value As Integer)
            _Nyujun = Value
        End Set
    End Property

    ''' <summary>PKantenCd</summary>
    ''' <value>PKantenCd</value>
    ''' <returns>PKantenCd</returns>
    ''' <remarks>大観点コード</remarks>
    Public Property PKantenCd() As Integer
        Get
            Return _PKantenCd
        End Get
        Set(ByVal Value As Integer)
            _PKantenCd = Value
        End Set
    End Property

    ''' <summary>CKantenCd</summary>
    ''' <value>CKantenCd</value>
    ''' <returns>CKantenCd</returns>
    ''' <remarks>小観点コード</remarks>
    Public Property CKantenCd() As Integer
        Get
            Return _CKantenCd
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

    ''' <summary>Haiten</summary>
    ''' <value>Haiten</value>
    ''' <returns>Haiten</returns>
    Public Property Haiten() As Integer
        Get
            Return _Haiten
        End Get
        Set(ByVal Value As Integer)
            _Haiten = Value
        End Set
    End Property

    ''' <summary>HyokaA</summary>
    ''' <value>HyokaA</value>
    ''' <returns>HyokaA</returns>
    Public Property HyokaA() As Integer
        Get
            Return _HyokaA
        End Get
        Set(ByVal Value As Integer)
            _HyokaA = Value
        End Set
    End Property

    ''' <summary>HyokaB</summary>
    ''' <value>HyokaB</value>
    ''' <returns>HyokaB</returns>
    Public Property HyokaB() As Integer
        Get
            Return _HyokaB
        End Get
        Set(ByVal Value As Integer)
            _HyokaB = Value
        End Set
    End Property

    ''' <summary>AvgAll</summary>
    ''' <value>AvgAll</value>
    ''' <returns>AvgAll</returns>
    Public Property AvgAll() As Integer
        Get
            Return _AvgAll
        End Get
        Set(ByVal Value As Integer)
            _AvgAll = Value
        End Set
    End Property

    ''' <summary>Komoku1</summary>
    ''' <value>Komoku1</value>
    ''' <returns>Komoku1</returns>
    Public Property Komoku1() As String
        Get
            Return _Komoku1
        End Get
        Set(ByVal Value As String)
            _Komoku1 = Value
        End Set
    End Property

    ''' <summary>Komoku2</summary>
    ''' <value>Komoku2</value>
    ''' <returns>Komoku2</returns>
    Public Property Komoku2() As String
        Get
            Return _Komoku2
        End Get
        Set(ByVal Value As String)
            _Komoku2 = Value
        End Set
    End Property

    ''' <summary>Komoku3</summary>
    ''' <value>Komoku3</value>
    ''' <returns>Komoku3</returns>
    Public Property Komoku3() As String
        Get
            Return _Komoku3
        End Get
        Set(ByVal Value As String)
            _Komoku3 = Value
        End Set
    End Property

    ''' <summary>Komoku4</summary>
    ''' <value>Komoku4</value>
    ''' <returns>Komoku4</returns>
    Public Property Komoku4() As String
        Get
            Return _Komoku4
        End Get
        Set(ByVal Value As String)
            _Komoku4 = Value
        End Set
    End Property

    ''' <summary>Komoku5</summary>
    ''' <value>Komoku5</value>
    ''' <returns>Komoku5</returns>
    Public Property Komoku5() As String
        Get
            Return _Komoku5
        End Get
        Set(ByVal Value As String)
            _Komoku5 = Value
        End Set
    End Property

#End Region

End Class
