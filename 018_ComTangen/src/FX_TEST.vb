' Holds one record of test attributes as twelve read/write properties, each of which simply stores
' to and reads from its own private field with no validation or conversion. Nothing in the class
' loads or saves itself, so callers fill the properties and read them back.
Imports ComLib
Imports ComLib.DB
Imports ComShare

''' <summary>FX_TEST</summary>
''' <remarks></remarks>
Public Class FX_TEST
    ''' <summary>
    ''' Starts every integer field at -1 and every string field at String.Empty. A fresh instance
    ''' therefore never holds Nothing strings, and an unset integer can be told apart from a real
    ''' zero. Code that tests for "not set" has to compare against these values.
    ''' </summary>
    Public Sub New()
        _Nendo = -1
        _TestCd = String.Empty
        _MakerCd = String.Empty
        _Nen = -1
        _Gaki = -1
        _SubjectCd = -1
        _SyubetsuCd = String.Empty
        _JunkyoCd = String.Empty
        _Gakisei = -1
        _TestNm = String.Empty
        ' The two flags also start at -1 rather than 0, so a flag that was never assigned reads as
        ' neither 0 nor 1.
        _PTestFlg = -1
        _VTestFlg = -1
    End Sub
    Public Property Nendo() As Integer
        Get
            Return _Nendo
        End Get
        Set(ByVal value As Integer)
            _Nendo = value
        End Set
    End Property
    ''' <summary>
    ''' Each backing field is written only by the constructor and its property setter. The string
    ''' setters accept Nothing, which would replace the empty-string default.
    ''' </summary>
    Private _Nendo As Integer

    Public Property TestCd() As String
        Get
            Return _TestCd
        End Get
        Set(ByVal value As String)
            _TestCd = value
        End Set
    End Property
    Private _TestCd As String

    Public Property MakerCd() As String
        Get
            Return _MakerCd
        End Get
        Set(ByVal value As String)
            _MakerCd = value
        End Set
    End Property
    Private _MakerCd As String

    Public Property Nen() As Integer
        Get
            Return _Nen
        End Get
        Set(ByVal value As Integer)
            _Nen = value
        End Set
    End Property
    Private _Nen As Integer

    Public Property Gaki() As Integer
        Get
            Return _Gaki
        End Get
        Set(ByVal value As Integer)
            _Gaki = value
        End Set
    End Property
    Private _Gaki As Integer

    Public Property SubjectCd() As Integer
        Get
            Return _SubjectCd
        End Get
        Set(ByVal value As Integer)
            _SubjectCd = value
        End Set
    End Property
    Private _SubjectCd As Integer

    Public Property SyubetsuCd() As String
        Get
            Return _SyubetsuCd
        End Get
        Set(ByVal value As String)
            _SyubetsuCd = value
        End Set
    End Property
    Private _SyubetsuCd As String

    Public Property JunkyoCd() As String
        Get
            Return _JunkyoCd
        End Get
        Set(ByVal value As String)
            _JunkyoCd = value
        End Set
    End Property
    Private _JunkyoCd As String

    Public Property Gakisei() As Integer
        Get
            Return _Gakisei
        End Get
        Set(ByVal value As Integer)
            _Gakisei = value
        End Set
    End Property
    Private _Gakisei As Integer

    Public Property TestNm() As String
        Get
            Return _TestNm
        End Get
        Set(ByVal value As String)
            _TestNm = value
        End Set
    End Property
    Private _TestNm As String

    Public Property PTestFlg() As Integer
        Get
            Return _PTestFlg
        End Get
        Set(ByVal value As Integer)
            _PTestFlg = value
        End Set
    End Property
    Private _PTestFlg As Integer

    Public Property VTestFlg() As Integer
        Get
            Return _VTestFlg
        End Get
        Set(ByVal value As Integer)
            _VTestFlg = value
        End Set
    End Property
    Private _VTestFlg As Integer

End Class
