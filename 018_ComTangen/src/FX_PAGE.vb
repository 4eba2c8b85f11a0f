''' <summary>
''' Holds one record of two Integers and two Strings through plain get/set properties. The
''' constructor sets the Integers to -1 and the Strings to String.Empty so an unassigned instance
''' can be recognized. The Strings still accept Nothing if a caller assigns it, since no setter
''' checks its input.
''' </summary>
Public Class FX_PAGE
    Private _Nendo As Integer
    Private _TestCd As String
    Private _RenNo As Integer
    Private _TangenCd As String

    Public Sub New()
        Me.Nendo = -1
        Me.TestCd = String.Empty
        Me.RenNo = -1
        Me.TangenCd = String.Empty
    End Sub

    Public Property Nendo As Integer
        Get
            Return _Nendo
        End Get
        Set(value As Integer)
            _Nendo = value
        End Set
    End Property

    Public Property TestCd As String
        Get
            Return _TestCd
        End Get
        Set(value As String)
            _TestCd = value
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

    Public Property TangenCd As String
        Get
            Return _TangenCd
        End Get
        Set(value As String)
            _TangenCd = value
        End Set
    End Property

End Class
