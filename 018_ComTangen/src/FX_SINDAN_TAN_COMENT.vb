''' <summary>
''' Has the same three properties and defaults as FX_SINDAN_KAN_COMENT: one Integer set to -1 and
''' two Strings set to String.Empty by the constructor, each stored and returned as assigned with no
''' checks.
''' </summary>
Public Class FX_SINDAN_TAN_COMENT
    Private _Nendo As Integer
    Private _SindanId As String
    Private _Sindanbun As String

    Public Sub New()
        Me.Nendo = -1
        Me.SindanId = String.Empty
        Me.Sindanbun = String.Empty
    End Sub

    Public Property Nendo As Integer
        Get
            Return _Nendo
        End Get
        Set(value As Integer)
            _Nendo = value
        End Set
    End Property

    Public Property SindanId As String
        Get
            Return _SindanId
        End Get
        Set(value As String)
            _SindanId = value
        End Set
    End Property

    Public Property Sindanbun As String
        Get
            Return _Sindanbun
        End Get
        Set(value As String)
            _Sindanbun = value
        End Set
    End Property


End Class
