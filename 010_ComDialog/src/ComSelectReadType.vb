''' <summary>
''' AllJido reflects rdbJido2's checked state; GakiNm is set before showing, since OnShown formats
''' it into TitleString.
''' </summary>
Public Class ComSelectReadType
    Inherits ComControl.ComHimaSubFormA

    Public Property GakiNm As String


#Region "Property"
    Public ReadOnly Property AllJido() As Boolean
        Get
            Return rdbJido2.Checked
        End Get
    End Property
#End Region

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        Me.TitleString = String.Format(Me.TitleString, GakiNm)
    End Sub
End Class
