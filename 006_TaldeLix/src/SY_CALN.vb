''' <summary>
''' Holds two integers and a DateTime as plain read-write properties, with no checks or logic.
''' </summary>
Public Class SY_CALN

    ' インスタンス変数
    Private _Nendo As Integer = -1
    ''' <summary>
    ''' Has no initialiser, so it holds DateTime.MinValue until CalendarDate is set, while _Nendo
    ''' and _Color start at -1.
    ''' </summary>
    Private _CalendarDate As DateTime
    Private _Color As Integer = -1

#Region "プロパティ"
    Public Property Nendo() As Integer
        Get
            Return _Nendo
        End Get
        Set(ByVal Value As Integer)
            _Nendo = Value
        End Set
    End Property
    Public Property CalendarDate() As DateTime
        Get
            Return _CalendarDate
        End Get
        Set(ByVal Value As DateTime)
            _CalendarDate = Value
        End Set
    End Property
    Public Property Color() As Integer
        Get
            Return _Color
        End Get
        Set(ByVal Value As Integer)
            _Color = Value
        End Set
    End Property

#End Region

End Class
