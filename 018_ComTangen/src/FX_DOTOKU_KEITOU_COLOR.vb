''' <summary>
''' 独自系統色Entityクラス
''' </summary>
Public Class FX_DOTOKU_KEITOU_COLOR
#Region "変数"
    ''' <summary>
    ''' Holds, for one KeitouNo in a Nendo, a SortNo, three integers R, G and B, and a Boolean
    ''' UseFlg, all as plain get/set properties over private fields. It shares the Nendo and
    ''' KeitouNo pair with FX_DOTOKU_KEITOU, and nothing in it computes or checks values.
    ''' </summary>
    Private _Nendo As Integer
    Private _KeitouNo As Integer
    Private _SortNo As Integer
    Private _R As Integer
    Private _G As Integer
    Private _B As Integer
    Private _UseFlg As Boolean
#End Region

    Public Sub New()
        ' Integers start at -1 so that an unloaded instance can be recognised. A SortNo of -1
        ' would come before any non-negative SortNo if instances are ordered by it.
        Me.Nendo = -1
        Me.KeitouNo = -1
        Me.SortNo = -1
        Me.R = -1
        Me.G = -1
        Me.B = -1
        ' UseFlg has no unset marker. False is both the default and a real value, so a new
        ' instance cannot be told apart from one explicitly marked as not used.
        Me.UseFlg = False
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

    ''' <summary>SortNo</summary>
    ''' <value>SortNo</value>
    ''' <returns>SortNo</returns>
    Public Property SortNo() As Integer
        Get
            Return _SortNo
        End Get
        Set(ByVal Value As Integer)
            _SortNo = Value
        End Set
    End Property

    ''' <summary>R</summary>
    ''' <value>R</value>
    ''' <returns>R</returns>
    Public Property R() As Integer
        Get
            Return _R
        End Get
        Set(ByVal Value As Integer)
            ' Like R and B, G is stored without a range check, so any Integer is kept, including
            ' the -1 default.
            _R = Value
        End Set
    End Property

    ''' <summary>G</summary>
    ''' <value>G</value>
    ''' <returns>G</returns>
    Public Property G() As Integer
        Get
            Return _G
        End Get
        Set(ByVal Value As Integer)
            _G = Value
        End Set
    End Property

    ''' <summary>B</summary>
    ''' <value>B</value>
    ''' <returns>B</returns>
    Public Property B() As Integer
        Get
            Return _B
        End Get
        Set(ByVal Value As Integer)
            _B = Value
        End Set
    End Property

    ''' <summary>対象フラグ</summary>
    ''' <value>対象フラグ</value>
    ''' <returns>対象フラグ</returns>
    Public Property UseFlg() As Boolean
        Get
            Return _UseFlg
        End Get
        Set(ByVal Value As Boolean)
            _UseFlg = Value
        End Set
    End Property
#End Region

End Class
