''' <summary>
''' Holds two integers and a string as plain read-write properties over private fields, with no
''' validation.
''' </summary>
Public Class SY_CLASS_SENKA

    ' インスタンス変数
    Private _SenkaMode As Integer = -1
    Private _ClassRenNo As Integer = -1
    ''' <summary>
    ''' Starts as String.Empty, while the integers above start at -1. Every setter stores whatever
    ''' value it is given.
    ''' </summary>
    Private _ClassNm As String = String.Empty

#Region "プロパティ"
    Public Property SenkaMode() As Integer
        Get
            Return _SenkaMode
        End Get
        Set(ByVal Value As Integer)
            _SenkaMode = Value
        End Set
    End Property
    Public Property ClassRenNo() As Integer
        Get
            Return _ClassRenNo
        End Get
        Set(ByVal Value As Integer)
            _ClassRenNo = Value
        End Set
    End Property
    Public Property ClassNm() As String
        Get
            Return _ClassNm
        End Get
        Set(ByVal Value As String)
            _ClassNm = Value
        End Set
    End Property
#End Region

End Class
