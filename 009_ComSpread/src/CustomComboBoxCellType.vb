' Combo box cell type that, when WordWrap is set, paints its own display text instead of using the
' base painting: it fills the background, maps the stored value to its display item through
' ItemData and Items, and draws that text left-aligned and vertically centred in the cell
' rectangle. When WordWrap is false, painting is left entirely to the base class.
Imports FarPoint.Win.Spread.CellType
Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' 自定义ComboBoxCellType
''' </summary>
''' <remarks></remarks>

Public Class CustomComboBoxCellType : Inherits ComboBoxCellType
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' 默认背色
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DefaultBackColor As Color

    ''' <summary>
    ''' 换行
    ''' </summary>
    ''' <remarks></remarks>
    Public Property WordWrap As Boolean = False

    Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, ByVal r As System.Drawing.Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
        If Not Me.WordWrap Then
            MyBase.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor)
            Return
        End If
        '填充背景色
        Using brush As New SolidBrush(appearance.BackColor)
            g.FillRectangle(brush, r)
        End Using
        ' A null value leaves only the background drawn.
        If value Is Nothing Then Return '选择用
        '回显
        Dim strShow As String = String.Empty
        ' Linear search: the first ItemData entry equal to the value's string form supplies the
        ' matching Items entry; with no match strShow stays empty and no text appears.
        For i As Integer = 0 To Me.ItemData.Length - 1
            If Me.ItemData(i) = value.ToString Then
                strShow = Me.Items(i)
                Exit For
            End If
        Next

        ' No NoWrap flag is set, so DrawString wraps the text inside the layout rectangle.
        Using sf As New StringFormat(), foreBrush As New SolidBrush(appearance.ForeColor)
            sf.Alignment = StringAlignment.Near
            sf.LineAlignment = StringAlignment.Center
            g.DrawString(strShow.ToString, appearance.Font, foreBrush, r, sf)
        End Using
    End Sub
End Class
