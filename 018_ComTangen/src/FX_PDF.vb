''' <summary>
''' FX_PDFデータクラス
''' </summary>
Public Class FX_PDF

    ''' <summary>
    ''' The constructor writes -1 to the Integers and String.Empty to the Strings as unset markers,
    ''' but leaves both lists as Nothing. List1 and List2 must therefore be given a List before
    ''' anything is added to them.
    ''' </summary>
    Private _Nendo As Integer
    Private _TangenCd As String
    Private _MondaiKbn As Integer
    Private _Pdf1 As String
    Private _Pdf2 As String
    ''' <summary>
    ''' _List1 and _List2 are independent of _Pdf1 and _Pdf2: nothing in the class fills the lists
    ''' from the strings or checks that they agree.
    ''' </summary>
    Private _List1 As List(Of String)
    Private _List2 As List(Of String)

    Public Sub New()
        Me.Nendo = -1
        Me.TangenCd = String.Empty
        Me.MondaiKbn = -1
        Me.Pdf1 = String.Empty
        Me.Pdf2 = String.Empty
        Me.List1 = Nothing
        Me.List2 = Nothing
    End Sub

    Public Property Nendo() As Integer
        Get
            Return _Nendo
        End Get
        Set(ByVal Value As Integer)
            _Nendo = Value
        End Set
    End Property

    Public Property TangenCd() As String
        Get
            Return _TangenCd
        End Get
        Set(ByVal Value As String)
            _TangenCd = Value
        End Set
    End Property

    Public Property MondaiKbn() As Integer
        Get
            Return _MondaiKbn
        End Get
        Set(ByVal Value As Integer)
            _MondaiKbn = Value
        End Set
    End Property

    Public Property Pdf1() As String
        Get
            Return _Pdf1
        End Get
        Set(ByVal Value As String)
            _Pdf1 = Value
        End Set
    End Property

    Public Property Pdf2() As String
        Get
            Return _Pdf2
        End Get
        Set(ByVal Value As String)
            _Pdf2 = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter hands back the same List instance that was assigned, not a copy, so changes made
    ''' through it are seen by every holder of that reference.
    ''' </summary>
    Public Property List1 As List(Of String)
        Get
            Return _List1
        End Get
        Set(value As List(Of String))
            _List1 = value
        End Set
    End Property

    Public Property List2 As List(Of String)
        Get
            Return _List2
        End Get
        Set(value As List(Of String))
            _List2 = value
        End Set
    End Property

End Class
