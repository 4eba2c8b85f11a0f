''' <summary>独自教材構成</summary>
Public Class FX_DOTOKU_KOUSEI
#Region "変数"
    ''' <summary>
    ''' Ties a DotokuCd to a KyozaiCd at a position given by Gakisei, Gaki and RenNo, with plain
    ''' get/set properties and no logic.
    ''' </summary>
    Private _DotokuCd As String
    Private _Gakisei As Integer
    Private _Gaki As Integer
    Private _RenNo As Integer
    Private _KyozaiCd As String
#End Region

    ''' <summary>
    ''' Codes start as String.Empty and positions as -1, so an instance that was never filled
    ''' carries -1 positions that callers can test for before using the row.
    ''' </summary>
    Public Sub New()
        Me.DotokuCd = String.Empty
        Me.Gakisei = -1
        Me.Gaki = -1
        Me.RenNo = -1
        Me.KyozaiCd = String.Empty
    End Sub

#Region "プロパティ"
    ''' <summary>独自教材コード</summary>
    ''' <value>独自教材コード</value>
    ''' <returns>独自教材コード</returns>
    Public Property DotokuCd() As String
        Get
            Return _DotokuCd
        End Get
        Set(ByVal Value As String)
            _DotokuCd = Value
        End Set
    End Property

    ''' <summary>該当学年</summary>
    ''' <value>該当学年</value>
    ''' <returns>該当学年</returns>
    Public Property Gakisei() As Integer
        Get
            Return _Gakisei
        End Get
        Set(ByVal Value As Integer)
            ' Nothing ties Gakisei to a grade range, so whatever Integer is passed is stored.
            _Gakisei = Value
        End Set
    End Property

    ''' <summary>該当学期</summary>
    ''' <value>該当学期</value>
    ''' <returns>該当学期</returns>
    Public Property Gaki() As Integer
        Get
            Return _Gaki
        End Get
        Set(ByVal Value As Integer)
            ' Gaki is likewise stored without a check.
            _Gaki = Value
        End Set
    End Property

    ''' <summary>連番</summary>
    ''' <value>連番</value>
    ''' <returns>連番</returns>
    Public Property RenNo() As Integer
        Get
            Return _RenNo
        End Get
        Set(ByVal Value As Integer)
            ' RenNo is an independent field; nothing here numbers entries or keeps RenNo unique
            ' within a DotokuCd.
            _RenNo = Value
        End Set
    End Property

    ''' <summary>教材コード</summary>
    ''' <value>教材コード</value>
    ''' <returns>教材コード</returns>
    Public Property KyozaiCd() As String
        Get
            Return _KyozaiCd
        End Get
        Set(ByVal Value As String)
            _KyozaiCd = Value
        End Set
    End Property
#End Region

End Class
