Imports FarPoint.Win.Spread.CellType
Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' 特殊的NumberCellType
''' </summary>
''' <remarks></remarks>
Public Class CustomNumberCellType : Inherits NumberCellType
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' 默认背色
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DefaultBackColor As Color

    ''' <summary>
    ''' Empty paste text passes; otherwise the text must be numeric and lie within
    ''' MinimumValue..MaximumValue inclusive.
    ''' </summary>
    Public Function CheckPasteString(strValue As String) As Boolean
        If String.IsNullOrEmpty(strValue) Then
            Return True
        End If
        If Not IsNumeric(strValue) Then
            Return False
        End If
        ' CDbl keeps fractions when comparing, so "10.4" is checked as 10.4.
        If CDbl(strValue) < Me.MinimumValue OrElse Me.MaximumValue < CDbl(strValue) Then
            Return False
        End If
        Return True
    End Function
End Class
