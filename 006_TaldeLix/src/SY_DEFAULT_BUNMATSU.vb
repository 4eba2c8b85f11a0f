''' <summary>
''' Holds one integer and two strings as plain read-write properties over private fields, with no
''' checks.
''' </summary>
Public Class SY_DEFAULT_BUNMATSU

    ' インスタンス変数
    Private _SubjectCd As Integer = -1
    ''' <summary>
    ''' Both strings start as String.Empty and _SubjectCd starts at -1, so a new instance reads as
    ''' empty until its values are set.
    ''' </summary>
    Private _Hyoka As String = String.Empty
    Private _Bunmatsu As String = String.Empty

#Region "プロパティ"
    Public Property SubjectCd() As Integer
        Get
            Return _SubjectCd
        End Get
        Set(ByVal Value As Integer)
            _SubjectCd = Value
        End Set
    End Property
    Public Property Hyoka() As String
        Get
            Return _Hyoka
        End Get
        Set(ByVal Value As String)
            _Hyoka = Value
        End Set
    End Property
    Public Property Bunmatsu() As String
        Get
            Return _Bunmatsu
        End Get
        Set(ByVal Value As String)
            _Bunmatsu = Value
        End Set
    End Property

#End Region

End Class
