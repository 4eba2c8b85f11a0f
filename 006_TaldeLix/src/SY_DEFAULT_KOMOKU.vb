''' <summary>
''' Holds one integer and four strings as plain read-write properties with no logic. Each getter
''' returns its own backing field and each setter overwrites it, so the four strings are independent
''' of each other and of RenNo.
''' </summary>
Public Class SY_DEFAULT_KOMOKU

    ' インスタンス変数
    Private _RenNo As Integer = -1
    ''' <summary>
    ''' The four strings start as String.Empty and _RenNo starts at -1. Nothing stops a caller from
    ''' assigning Nothing later.
    ''' </summary>
    Private _Gkatsu As String = String.Empty
    Private _Jkatsu As String = String.Empty
    Private _Ckatsu As String = String.Empty
    Private _Gyoji As String = String.Empty

#Region "プロパティ"
    Public Property RenNo() As Integer
        Get
            Return _RenNo
        End Get
        Set(ByVal Value As Integer)
            _RenNo = Value
        End Set
    End Property
    Public Property Gkatsu() As String
        Get
            Return _Gkatsu
        End Get
        Set(ByVal Value As String)
            _Gkatsu = Value
        End Set
    End Property
    Public Property Jkatsu() As String
        Get
            Return _Jkatsu
        End Get
        Set(ByVal Value As String)
            _Jkatsu = Value
        End Set
    End Property
    Public Property Ckatsu() As String
        Get
            Return _Ckatsu
        End Get
        Set(ByVal Value As String)
            _Ckatsu = Value
        End Set
    End Property
    Public Property Gyoji() As String
        Get
            Return _Gyoji
        End Get
        Set(ByVal Value As String)
            _Gyoji = Value
        End Set
    End Property

#End Region

End Class
