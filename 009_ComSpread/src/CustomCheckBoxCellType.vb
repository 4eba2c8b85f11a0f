Imports FarPoint.Win.Spread.CellType
Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' 自定义CheckBoxCellType
''' </summary>
''' <remarks></remarks>
Public Class CustomCheckBoxCellType : Inherits CheckBoxCellType
    ''' <summary>
    ''' Only adds the DefaultBackColor and ChangeBackColor settings; painting and behaviour stay
    ''' those of the base CheckBoxCellType.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' 默认背色
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DefaultBackColor As Color

    ''' <summary>
    ''' 改变背景色
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ChangeBackColor As Boolean = True
End Class
