''' <summary>
''' Holds one record of three integer values and four string values as plain read-write properties,
''' with no logic of its own. Each property reads and writes only its own backing field, so callers
''' can fill and read an instance in any order. Integer fields start at -1 and string fields at
''' String.Empty, so the getters on a new instance never return Nothing until a caller assigns it.
''' </summary>
Public Class SY_AYUMI_HYOKANEN

    ' インスタンス変数
    Private _GSKbn As Integer = -1
    ''' <summary>
    ''' Starts at -1 like _GSKbn and _RenNo. The setters below store any Integer, including
    ''' negatives, without checks.
    ''' </summary>
    Private _Gakisei As Integer = -1
    Private _RenNo As Integer = -1
    Private _Hyoka1 As String = String.Empty
    Private _Hyoka2 As String = String.Empty
    Private _Hyoka3 As String = String.Empty
    Private _Hyoka9 As String = String.Empty

#Region "プロパティ"

    Public Property GSKbn() As Integer
        Get
            Return _GSKbn
        End Get
        Set(ByVal Value As Integer)
            _GSKbn = Value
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

    Public Property RenNo() As Integer
        Get
            Return _RenNo
        End Get
        Set(ByVal Value As Integer)
            _RenNo = Value
        End Set
    End Property

    Public Property Hyoka1() As String
        Get
            Return _Hyoka1
        End Get
        Set(ByVal Value As String)
            _Hyoka1 = Value
        End Set
    End Property

    Public Property Hyoka2() As String
        Get
            Return _Hyoka2
        End Get
        Set(ByVal Value As String)
            _Hyoka2 = Value
        End Set
    End Property

    Public Property Hyoka3() As String
        Get
            Return _Hyoka3
        End Get
        Set(ByVal Value As String)
            _Hyoka3 = Value
        End Set
    End Property

    Public Property Hyoka9() As String
        Get
            Return _Hyoka9
        End Get
        Set(ByVal Value As String)
            _Hyoka9 = Value
        End Set
    End Property

#End Region

End Class
