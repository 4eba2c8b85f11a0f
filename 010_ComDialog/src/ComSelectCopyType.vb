''' <summary>
''' Exposes AllCopy, true when the rdbAll radio button is checked.
''' </summary>
Public Class ComSelectCopyType
    Inherits ComControl.ComHimaSubFormA

#Region "Property"
    Public ReadOnly Property AllCopy() As Boolean
        Get
            Return rdbAll.Checked
        End Get
    End Property
#End Region


End Class
