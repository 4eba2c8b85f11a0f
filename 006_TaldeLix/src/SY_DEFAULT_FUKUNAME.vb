''' <summary>
''' Holds three integers and a string as plain read-write properties over private fields. The
''' setters store values unchanged, and no combination of the values is validated.
''' </summary>
Public Class SY_DEFAULT_FUKUNAME

    ' インスタンス変数
    Private _Gaki As Integer = -1
    ''' <summary>
    ''' Every integer here starts at -1 and _SyukeiNm starts at String.Empty until a caller assigns
    ''' them.
    ''' </summary>
    Private _SubjectCd As Integer = -1
    Private _SyukeiCd As Integer = -1
    Private _SyukeiNm As String = String.Empty

#Region "プロパティ"
    Public Property Gaki() As Integer
        Get
            Return _Gaki
        End Get
        Set(ByVal Value As Integer)
            _Gaki = Value
        End Set
    End Property
    Public Property SubjectCd() As Integer
        Get
            Return _SubjectCd
        End Get
        Set(ByVal Value As Integer)
            _SubjectCd = Value
        End Set
    End Property
    ''' <summary>
    ''' Any Integer is accepted here, including negatives.
    ''' </summary>
    Public Property SyukeiCd() As Integer
        Get
            Return _SyukeiCd
        End Get
        Set(ByVal Value As Integer)
            _SyukeiCd = Value
        End Set
    End Property
    Public Property SyukeiNm() As String
        Get
            Return _SyukeiNm
        End Get
        Set(ByVal Value As String)
            _SyukeiNm = Value
        End Set
    End Property

#End Region

End Class
