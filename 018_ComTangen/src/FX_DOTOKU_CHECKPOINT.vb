''' <summary>
''' Holds one row keyed by Nendo and RenNo, carrying a name CPNm and a KeitouNo of the same integer
''' type as FX_DOTOKU_KEITOU.KeitouNo. Every member is a plain get/set property over a private
''' field, with no checks or derived values. The constructor puts -1 in each integer and
''' String.Empty in CPNm, so code reading an instance should treat -1 as not yet loaded.
''' </summary>
Public Class FX_DOTOKU_CHECKPOINT
#Region "変数"
    Private _Nendo As Integer
    Private _RenNo As Integer
    Private _CPNm As String
    Private _KeitouNo As Integer
#End Region

    Public Sub New()
        Me.Nendo = -1
        Me.RenNo = -1
        Me.CPNm = String.Empty
        Me.KeitouNo = -1
    End Sub

#Region "プロパティ"
    ''' <summary>Nendo</summary>
    ''' <value>Nendo</value>
    ''' <returns>Nendo</returns>
    Public Property Nendo() As Integer
        Get
            Return _Nendo
        End Get
        Set(ByVal Value As Integer)
            _Nendo = Value
        End Set
    End Property

    ''' <summary>RenNo</summary>
    ''' <value>RenNo</value>
    ''' <returns>RenNo</returns>
    Public Property RenNo() As Integer
        Get
            Return _RenNo
        End Get
        Set(ByVal Value As Integer)
            _RenNo = Value
        End Set
    End Property

    ''' <summary>CPNm</summary>
    ''' <value>CPNm</value>
    ''' <returns>CPNm</returns>
    Public Property CPNm() As String
        Get
            Return _CPNm
        End Get
        Set(ByVal Value As String)
            _CPNm = Value
        End Set
    End Property

    ''' <summary>KeitouNo</summary>
    ''' <value>KeitouNo</value>
    ''' <returns>KeitouNo</returns>
    Public Property KeitouNo() As Integer
        Get
            Return _KeitouNo
        End Get
        Set(ByVal Value As Integer)
            _KeitouNo = Value
        End Set
    End Property
#End Region

End Class
