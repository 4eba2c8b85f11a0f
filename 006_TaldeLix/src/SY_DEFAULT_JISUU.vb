''' <summary>
''' Twelve separate month fields instead of an array, so code working by month number must map 1 to
''' Tuki1 through 12 to Tuki12 itself; there is no indexer.
''' </summary>
Public Class SY_DEFAULT_JISUU

    ' インスタンス変数
    Private _Nendo As Integer = -1
    ''' <summary>
    ''' Nendo, Nen, Gakisei and SubjectCd all start at -1; setters accept any Integer, including
    ''' negatives.
    ''' </summary>
    Private _Nen As Integer = -1
    ''' <summary>
    ''' _Gakisei keeps -1 until the Gakisei setter runs, so -1 serves as the "not set" marker; a
    ''' caller that stores -1 on purpose cannot be told apart from one that never set it.
    ''' </summary>
    Private _Gakisei As Integer = -1
    ''' <summary>
    ''' _SubjectCd uses the same -1 start, so code that needs a real subject code has to test for -1
    ''' before using the value.
    ''' </summary>
    Private _SubjectCd As Integer = -1
    ''' <summary>
    ''' Default1 to Default3 are independent of the Tuki fields; setting one never updates the
    ''' other.
    ''' </summary>
    Private _Default1 As Integer = -1
    ''' <summary>
    ''' _Default2 starts at -1 like _Default1 and is read and written only through the Default2
    ''' property.
    ''' </summary>
    Private _Default2 As Integer = -1
    Private _Default3 As Integer = -1
    ''' <summary>
    ''' Every Tuki field starts at -1, so summing them without skipping unset months gives a wrong
    ''' total: with only Tuki1 = 10 set, the sum of all twelve is 10 + 11 × (-1) = -1.
    ''' </summary>
    Private _Tuki1 As Integer = -1
    ''' <summary>
    ''' _Tuki2 through _Tuki12 each start at -1 on their own, and no field reads another, so setting
    ''' months out of order leaves the skipped months at -1.
    ''' </summary>
    Private _Tuki2 As Integer = -1
    Private _Tuki3 As Integer = -1
    Private _Tuki4 As Integer = -1
    Private _Tuki5 As Integer = -1
    Private _Tuki6 As Integer = -1
    Private _Tuki7 As Integer = -1
    Private _Tuki8 As Integer = -1
    Private _Tuki9 As Integer = -1
    Private _Tuki10 As Integer = -1
    Private _Tuki11 As Integer = -1
    Private _Tuki12 As Integer = -1

#Region "プロパティ"

    ''' <summary>
    ''' Nendo and every property below are plain pass-throughs to one backing field, with no range
    ''' check, no conversion and no change notification, so an assigned value comes back unchanged.
    ''' </summary>
    Public Property Nendo() As Integer
        Get
            Return _Nendo
        End Get
        Set(ByVal Value As Integer)
            _Nendo = Value
        End Set
    End Property
    ''' <summary>
    ''' Assigning Nen changes only _Nen; Nendo, Gakisei and SubjectCd keep whatever they held
    ''' before.
    ''' </summary>
    Public Property Nen() As Integer
        Get
            Return _Nen
        End Get
        Set(ByVal Value As Integer)
            _Nen = Value
        End Set
    End Property

    Public Property Gakisei() As Integer
        Get
            Return _Gakisei
        End Get
        Set(ByVal Value As Integer)
            _Gakisei = Value
        End Set
    End Property

    ''' <summary>
    ''' SubjectCd returns -1 on a new instance until it is assigned.
    ''' </summary>
    Public Property SubjectCd() As Integer
        Get
            Return _SubjectCd
        End Get
        Set(ByVal Value As Integer)
            _SubjectCd = Value
        End Set
    End Property

    ''' <summary>
    ''' Reading Default1 before any assignment returns -1; after Default1 = 5, it returns 5 until
    ''' the next assignment.
    ''' </summary>
    Public Property Default1() As Integer
        Get
            Return _Default1
        End Get
        Set(ByVal Value As Integer)
            _Default1 = Value
        End Set
    End Property

    Public Property Default2() As Integer
        Get
            Return _Default2
        End Get
        Set(ByVal Value As Integer)
            _Default2 = Value
        End Set
    End Property

    Public Property Default3() As Integer
        Get
            Return _Default3
        End Get
        Set(ByVal Value As Integer)
            _Default3 = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Tuki1 = 10 on a new instance leaves Tuki2 through Tuki12 at -1, so reading Tuki2
    ''' right after still gives -1.
    ''' </summary>
    Public Property Tuki1() As Integer
        Get
            Return _Tuki1
        End Get
        Set(ByVal Value As Integer)
            _Tuki1 = Value
        End Set
    End Property

    Public Property Tuki2() As Integer
        Get
            Return _Tuki2
        End Get
        Set(ByVal Value As Integer)
            _Tuki2 = Value
        End Set
    End Property

    Public Property Tuki3() As Integer
        Get
            Return _Tuki3
        End Get
        Set(ByVal Value As Integer)
            _Tuki3 = Value
        End Set
    End Property

    Public Property Tuki4() As Integer
        Get
            Return _Tuki4
        End Get
        Set(ByVal Value As Integer)
            _Tuki4 = Value
        End Set
    End Property

    Public Property Tuki5() As Integer
        Get
            Return _Tuki5
        End Get
        Set(ByVal Value As Integer)
            _Tuki5 = Value
        End Set
    End Property

    ''' <summary>
    ''' Tuki6 gets and sets only _Tuki6, so changing it never touches the Default fields.
    ''' </summary>
    Public Property Tuki6() As Integer
        Get
            Return _Tuki6
        End Get
        Set(ByVal Value As Integer)
            _Tuki6 = Value
        End Set
    End Property

    Public Property Tuki7() As Integer
        Get
            Return _Tuki7
        End Get
        Set(ByVal Value As Integer)
            _Tuki7 = Value
        End Set
    End Property

    Public Property Tuki8() As Integer
        Get
            Return _Tuki8
        End Get
        Set(ByVal Value As Integer)
            _Tuki8 = Value
        End Set
    End Property

    Public Property Tuki9() As Integer
        Get
            Return _Tuki9
        End Get
        Set(ByVal Value As Integer)
            _Tuki9 = Value
        End Set
    End Property

    Public Property Tuki10() As Integer
        Get
            Return _Tuki10
        End Get
        Set(ByVal Value As Integer)
            _Tuki10 = Value
        End Set
    End Property

    Public Property Tuki11() As Integer
        Get
            Return _Tuki11
        End Get
        Set(ByVal Value As Integer)
            _Tuki11 = Value
        End Set
    End Property

    ''' <summary>
    ''' Tuki12 is the last month property; a month number above 12 has no matching property.
    ''' </summary>
    Public Property Tuki12() As Integer
        Get
            Return _Tuki12
        End Get
        Set(ByVal Value As Integer)
            _Tuki12 = Value
        End Set
    End Property

#End Region

End Class
