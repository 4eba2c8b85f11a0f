''' <summary>
''' Holds one record of ten values through plain get/set properties that store and return exactly
''' what is assigned, with no checks or derived values. The constructor goes through the properties,
''' setting each Integer to -1 and each String to String.Empty. A fresh instance therefore returns
''' no Nothing strings, and -1 marks a number not yet filled. A value of 0 in any Integer property
''' is a real assigned value, not the unset state, so code testing for missing data must compare
''' against -1 and String.Empty rather than 0 or Nothing.
''' </summary>
Public Class FX_MINI_TANGEN
    Private _Nendo As Integer
    Private _TangenCd As String
    Private _MiniKbn As Integer
    Private _Nen As Integer
    Private _Gaki As Integer
    Private _SubjectCd As Integer
    Private _SyuruiCd As Integer
    Private _JunkyoCd As String
    Private _RenNo As Integer
    Private _TangenNm As String

    Public Sub New()
        Me.Nendo = -1
        Me.TangenCd = String.Empty
        Me.MiniKbn = -1
        Me.Nen = -1
        Me.Gaki = -1
        Me.SubjectCd = -1
        Me.SyuruiCd = -1
        Me.JunkyoCd = String.Empty
        Me.RenNo = -1
        Me.TangenNm = String.Empty
    End Sub

    Public Property Nendo As Integer
        Get
            Return _Nendo
        End Get
        Set(value As Integer)
            _Nendo = value
        End Set
    End Property

    Public Property TangenCd As String
        Get
            Return _TangenCd
        End Get
        Set(value As String)
            _TangenCd = value
        End Set
    End Property

    Public Property MiniKbn As Integer
        Get
            Return _MiniKbn
        End Get
        Set(value As Integer)
            _MiniKbn = value
        End Set
    End Property

    Public Property Nen As Integer
        Get
            Return _Nen
        End Get
        Set(value As Integer)
            _Nen = value
        End Set
    End Property

    Public Property Gaki As Integer
        Get
            Return _Gaki
        End Get
        Set(value As Integer)
            _Gaki = value
        End Set
    End Property

    Public Property SubjectCd As Integer
        Get
            Return _SubjectCd
        End Get
        Set(value As Integer)
            _SubjectCd = value
        End Set
    End Property

    Public Property SyuruiCd As Integer
        Get
            Return _SyuruiCd
        End Get
        Set(value As Integer)
            _SyuruiCd = value
        End Set
    End Property

    Public Property JunkyoCd As String
        Get
            Return _JunkyoCd
        End Get
        Set(value As String)
            _JunkyoCd = value
        End Set
    End Property

    Public Property RenNo As Integer
        Get
            Return _RenNo
        End Get
        Set(value As Integer)
            _RenNo = value
        End Set
    End Property

    Public Property TangenNm As String
        Get
            Return _TangenNm
        End Get
        Set(value As String)
            _TangenNm = value
        End Set
    End Property

End Class
