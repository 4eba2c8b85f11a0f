''' <summary>
''' Maps a Nendo and KeitouNo to a name KeitouNm through three plain get/set properties with no
''' logic. The same Nendo and KeitouNo pair appears in FX_DOTOKU_KEITOU_COLOR, and KeitouNo also
''' appears in FX_DOTOKU_CHECKPOINT. The constructor sets both integers to -1 and the name to
''' String.Empty, so -1 reads as unset.
''' </summary>
Public Class FX_DOTOKU_KEITOU
#Region "変数"
    Private _Nendo As Integer
    Private _KeitouNo As Integer
    Private _KeitouNm As String
#End Region

    Public Sub New()
        Me.Nendo = -1
        Me.KeitouNo = -1
        Me.KeitouNm = String.Empty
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

    ''' <summary>KeitouNm</summary>
    ''' <value>KeitouNm</value>
    ''' <returns>KeitouNm</returns>
    Public Property KeitouNm() As String
        Get
            Return _KeitouNm
        End Get
        Set(ByVal Value As String)
            _KeitouNm = Value
        End Set
    End Property
#End Region

End Class
