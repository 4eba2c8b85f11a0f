''' <summary>
''' Holds six integers, two strings and a Boolean as independent read-write properties with no logic
''' of their own. Nothing links Day1 to Day2 or Hour1 to Hour2, and callers may set them in any
''' order.
''' </summary>
Public Class SY_COMMENT

    ' インスタンス変数
    Private _Year As Integer = -1
    Private _Month As Integer = -1
    ''' <summary>
    ''' The day and hour fields start at -1, a value no calendar day or hour can take. The setters
    ''' accept any Integer, so 0 or 32 is stored exactly as given.
    ''' </summary>
    Private _Day1 As Integer = -1
    Private _Day2 As Integer = -1
    Private _Hour1 As Integer = -1
    Private _Hour2 As Integer = -1
    ''' <summary>
    ''' Both comment strings start as String.Empty, and nothing stops a caller from assigning
    ''' Nothing through the setters.
    ''' </summary>
    Private _Comment1 As String = String.Empty
    Private _Comment2 As String = String.Empty
    ''' <summary>
    ''' Has no initialiser, so it is False on a new instance, unlike the -1 and String.Empty
    ''' defaults above.
    ''' </summary>
    Private _Displayed As Boolean

#Region "プロパティ"
    Public Property Year() As Integer
        Get
            Return _Year
        End Get
        Set(ByVal Value As Integer)
            _Year = Value
        End Set
    End Property
    Public Property Month() As Integer
        Get
            Return _Month
        End Get
        Set(ByVal Value As Integer)
            _Month = Value
        End Set
    End Property
    Public Property Day1() As Integer
        Get
            Return _Day1
        End Get
        Set(ByVal Value As Integer)
            _Day1 = Value
        End Set
    End Property
    Public Property Day2() As Integer
        Get
            Return _Day2
        End Get
        Set(ByVal Value As Integer)
            _Day2 = Value
        End Set
    End Property
    Public Property Hour1() As Integer
        Get
            Return _Hour1
        End Get
        Set(ByVal Value As Integer)
            _Hour1 = Value
        End Set
    End Property
    Public Property Hour2() As Integer
        Get
            Return _Hour2
        End Get
        Set(ByVal Value As Integer)
            _Hour2 = Value
        End Set
    End Property
    Public Property Comment1() As String
        Get
            Return _Comment1
        End Get
        Set(ByVal Value As String)
            _Comment1 = Value
        End Set
    End Property
    Public Property Comment2() As String
        Get
            Return _Comment2
        End Get
        Set(ByVal Value As String)
            _Comment2 = Value
        End Set
    End Property

    Public Property Displayed() As Boolean
        Get
            Return _Displayed
        End Get
        Set(ByVal Value As Boolean)
            _Displayed = Value
        End Set
    End Property

#End Region

End Class
