''' <summary>
''' Holds, for one SubjectCd, the integer scores HaitenA, HaitenB and HaitenGokei plus six
''' collections: the lists KantenCdA, KantenCdB, KantenHaitenA, KantenHaitenB and KantenHaiten, and
''' a SortedList KantenCd. HaitenGokei is stored on its own rather than computed from HaitenA and
''' HaitenB, so a caller that changes either must update it too. The constructor leaves every
''' collection as Nothing, so callers must assign each one before calling Add or Count, or a
''' NullReferenceException follows. Getters return the stored collection object itself, so edits
''' made through them change this instance. KantenCd keeps its entries ordered by key, and its Add
''' throws on a duplicate key.
''' </summary>
Public Class FX_GAKUTORE_SUBJECT
#Region "変数"
    Private _SubjectCd As Integer
    Private _HaitenA As Integer
    Private _HaitenB As Integer
    Private _HaitenGokei As Integer
    Private _KantenCdA As List(Of Integer)
    Private _KantenCdB As List(Of Integer)
    Private _KantenCd As SortedList(Of Integer, Integer)
    Private _KantenHaitenA As List(Of Integer)
    Private _KantenHaitenB As List(Of Integer)
    Private _KantenHaiten As List(Of Integer)
#End Region

    Public Sub New()
        Me.SubjectCd = -1
        Me.HaitenA = -1
        Me.HaitenB = -1
        Me.HaitenGokei = -1
        Me.KantenCdA = Nothing
        Me.KantenCdB = Nothing
        Me.KantenCd = Nothing
        Me.KantenHaitenA = Nothing
        Me.KantenHaitenB = Nothing
        Me.KantenHaiten = Nothing
    End Sub

#Region "プロパティ"
    ''' <summary>SubjectCd</summary>
    ''' <value>SubjectCd</value>
    ''' <returns>SubjectCd</returns>
    Public Property SubjectCd() As Integer
        Get
            Return _SubjectCd
        End Get
        Set(ByVal Value As Integer)
            _SubjectCd = Value
        End Set
    End Property

    ''' <summary>HaitenA</summary>
    ''' <value>HaitenA</value>
    ''' <returns>HaitenA</returns>
    Public Property HaitenA() As Integer
        Get
            Return _HaitenA
        End Get
        Set(ByVal Value As Integer)
            _HaitenA = Value
        End Set
    End Property

    ''' <summary>HaitenB</summary>
    ''' <value>HaitenB</value>
    ''' <returns>HaitenB</returns>
    Public Property HaitenB() As Integer
        Get
            Return _HaitenB
        End Get
        Set(ByVal Value As Integer)
            _HaitenB = Value
        End Set
    End Property

    ''' <summary>HaitenGokei</summary>
    ''' <value>HaitenGokei</value>
    ''' <returns>HaitenGokei</returns>
    Public Property HaitenGokei() As Integer
        Get
            Return _HaitenGokei
        End Get
        Set(ByVal Value As Integer)
            _HaitenGokei = Value
        End Set
    End Property

    ''' <summary>KantenCdA</summary>
    ''' <value>KantenCdA</value>
    ''' <returns>KantenCdA</returns>
    Public Property KantenCdA() As List(Of Integer)
        Get
            Return _KantenCdA
        End Get
        Set(ByVal Value As List(Of Integer))
            _KantenCdA = Value
        End Set
    End Property

    ''' <summary>KantenCdB</summary>
    ''' <value>KantenCdB</value>
    ''' <returns>KantenCdB</returns>
    Public Property KantenCdB() As List(Of Integer)
        Get
            Return _KantenCdB
        End Get
        Set(ByVal Value As List(Of Integer))
            _KantenCdB = Value
        End Set
    End Property

    ''' <summary>KantenCd</summary>
    ''' <value>KantenCd</value>
    ''' <returns>KantenCd</returns>
    Public Property KantenCd() As SortedList(Of Integer, Integer)
        Get
            Return _KantenCd
        End Get
        Set(ByVal Value As SortedList(Of Integer, Integer))
            _KantenCd = Value
        End Set
    End Property

    ''' <summary>KantenHaitenA</summary>
    ''' <value>KantenHaitenA</value>
    ''' <returns>KantenHaitenA</returns>
    Public Property KantenHaitenA() As List(Of Integer)
        Get
            Return _KantenHaitenA
        End Get
        Set(ByVal Value As List(Of Integer))
            _KantenHaitenA = Value
        End Set
    End Property

    ''' <summary>KantenHaitenB</summary>
    ''' <value>KantenHaitenB</value>
    ''' <returns>KantenHaitenB</returns>
    Public Property KantenHaitenB() As List(Of Integer)
        Get
            Return _KantenHaitenB
        End Get
        Set(ByVal Value As List(Of Integer))
            _KantenHaitenB = Value
        End Set
    End Property

    ''' <summary>KantenHaiten</summary>
    ''' <value>KantenHaiten</value>
    ''' <returns>KantenHaiten</returns>
    Public Property KantenHaiten() As List(Of Integer)
        Get
            Return _KantenHaiten
        End Get
        Set(ByVal Value As List(Of Integer))
            _KantenHaiten = Value
        End Set
    End Property
#End Region

End Class
