' Image cell type that paints a numeric value as a horizontal bar. It fills the background, draws
' a guide line at the cell's horizontal midpoint, then draws a bar whose width is the value taken
' as a percentage of the cell width. Optionally it draws a small downward triangle above the bar
' to mark the class average. All drawing happens in PaintCell from the current properties, and
' nothing is kept between calls.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread

''' <summary>
''' 按值的大小，用横向柱表示的CellType
''' </summary>
''' <remarks></remarks>
Public Class GraphCellType
    Inherits ImageCellType
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' 横向柱的颜色
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mclrBar As Color = Color.DodgerBlue
    ''' <summary>
    ''' 横向柱后面表示20%、40%等值的竖线的颜色
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mclrLine As Color = Color.DarkGray
    ''' <summary>
    ''' 是否标志平均成绩
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ShowClassAverage As Boolean = False
    ''' <summary>
    ''' 平均成绩标注颜色
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ClassAverageColor As Color = Color.Orange
    ''' <summary>
    ''' 平均成绩值
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ClassAverageValue As Integer = 0
    ''' <summary>
    ''' 平均成绩标注文本的尺寸
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ClassMarkSize As Integer = 3
    Public Overloads Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
        Using br As New SolidBrush(appearance.BackColor)
            g.FillRectangle(br, r)
        End Using
        ' The 50% guide line is drawn before the empty-value check, so empty cells still show it.
        Dim nxx As Integer = r.Left + CInt(r.Width / 2)
        Using pn As New Pen(Me.mclrLine, 1)
            g.DrawLine(pn, nxx, r.Top, nxx, r.Bottom)
        End Using
        ' Only an empty string stops here; Nothing is not a String, so it passes and CInt turns it
        ' into 0, which gives a bar with no width.
        If TypeOf (value) Is String Then
            If String.IsNullOrEmpty(value) Then
                Exit Sub
            End If
        End If
        Dim nleft As Integer = r.Left
        ' The bar fills the middle half of the cell height: for a height of 20, it starts 5 px
        ' down and is 10 px tall. For the width, a value of 75 in a 200 px cell gives 150 px.
        Dim ntop As Integer = r.Top + CInt(r.Height / 4)
        Dim nWidth As Integer = CInt(r.Width * (CInt(value) / 100))
        Dim nHeigth As Integer = CInt(r.Height / 2)
        Using br As New SolidBrush(Me.mclrBar)
            g.FillRectangle(br, New Rectangle(nleft, ntop, nWidth, nHeigth))
        End Using
        ' An average of -1 hides the marker even when ShowClassAverage is on.
        If Me.ShowClassAverage AndAlso Me.ClassAverageValue <> -1 Then
            nWidth = CInt(r.Width * Me.ClassAverageValue / 100)
            ' The triangle's base is 2*ClassMarkSize wide and sits 2*ClassMarkSize+3 px above the
            ' bar top; its tip is 2 px above the bar. With the default size of 3, an average of 60
            ' and a width of 200, the tip is at x=120 and the base runs from 117 to 123, 9 px
            ' above the bar.
            Dim ptLeft As New Point(r.Left + nWidth - Me.ClassMarkSize, ntop - Me.ClassMarkSize * 2 - 3)
            Dim ptRight As New Point(r.Left + nWidth + Me.ClassMarkSize, ntop - Me.ClassMarkSize * 2 - 3)
            Dim ptMiddle As New Point(r.Left + nWidth, ntop - 2)
            Using gp As New System.Drawing.Drawing2D.GraphicsPath
                gp.AddLine(ptLeft, ptRight)
                gp.AddLine(ptRight, ptMiddle)
                gp.AddLine(ptMiddle, ptLeft)
                Using br As New SolidBrush(Me.ClassAverageColor)
                    g.FillPath(br, gp)
                End Using
                ' Filling and then outlining in the same colour keeps the small triangle's edges
                ' solid.
                Using pn As New Pen(Me.ClassAverageColor)
                    g.DrawPath(pn, gp)
                End Using
            End Using
        End If
    End Sub
End Class
