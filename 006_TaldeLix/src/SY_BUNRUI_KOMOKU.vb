''' <summary>
''' Carries one record of integer and string values as plain read-write properties over private
''' fields, with no validation or behaviour, and callers may set and read them in any order. Unlike
''' several sibling record classes, every field here starts at 0 rather than -1. A new instance
''' therefore cannot be told apart from one whose values were set to zero.
''' </summary>
Public Class SY_BUNRUI_KOMOKU

    ' インスタンス変数
    Private _NENDO As Integer = 0
    Private _ID As Integer = 0
    ''' <summary>
    ''' Starts as String.Empty, but the NAME setter still accepts Nothing, and after that the getter
    ''' returns Nothing.
    ''' </summary>
    Private _NAME As String = String.Empty
    Private _A As Integer = 0
    Private _R As Integer = 0
    Private _G As Integer = 0
    Private _B As Integer = 0

#Region "プロパティ"
    Public Property NENDO() As Integer
        Get
            Return _NENDO
        End Get
        Set(ByVal Value As Integer)
            _NENDO = Value
        End Set
    End Property

    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal Value As Integer)
            _ID = Value
        End Set
    End Property
    Public Property NAME() As String
        Get
            Return _NAME
        End Get
        Set(ByVal Value As String)
            _NAME = Value
        End Set
    End Property
    Public Property A() As Integer
        Get
            Return _A
        End Get
        Set(ByVal Value As Integer)
            _A = Value
        End Set
    End Property
    Public Property R() As Integer
        Get
            Return _R
        End Get
        Set(ByVal Value As Integer)
            _R = Value
        End Set
    End Property
    Public Property G() As Integer
        Get
            Return _G
        End Get
        Set(ByVal Value As Integer)
            _G = Value
        End Set
    End Property
    Public Property B() As Integer
        Get
            Return _B
        End Get
        Set(ByVal Value As Integer)
            _B = Value
        End Set
    End Property

#End Region

End Class
