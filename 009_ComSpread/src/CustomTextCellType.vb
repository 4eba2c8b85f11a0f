' Replaces TextCellType painting with three paths, chosen by CharSpacing and AutoFontSize, and can
' overlay a rounded frame on the cell. With CharSpacing at -1 and AutoFontSize off, the base
' painter draws the cell. Otherwise the background is filled here and the text is drawn in one of
' two ways. It is either placed character by character with extra spacing and wrapping, or drawn
' as one string whose font shrinks until it fits the width. DrawFrame builds the frame at twice
' the cell size from two CreatePath rounded rectangles and scales it down onto the cell.
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing
Imports FarPoint.Win.Spread

''' <summary>
''' to replace FarPoint.Win.Spread.CellType.TextCellType
''' Function：1:Add  CharSpacing。
''' add Frame
''' </summary>
''' <remarks></remarks>
Public Class CustomTextCellType : Inherits TextCellType
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' 默认背色
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DefaultBackColor As Color

    ''' <summary>
    ''' 字间隔
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CharSpacing As Integer = -1
    ''' <summary>
    ''' 设置总是焦点
    ''' </summary>
    ''' <remarks></remarks>
    Public Property HilightAllways As Boolean = False

    ''' <summary>
    ''' 设置隐藏菜单项
    ''' </summary>
    ''' <remarks></remarks>
    Public Property NoContextMenu As Boolean = False

    ''' <summary>
    ''' 字节数
    ''' </summary>
    ''' <remarks></remarks>
    Public Property LengtnAsByte As Boolean = False

    ''' <summary>
    ''' 自动调整字体大小
    ''' </summary>
    ''' <remarks></remarks>
    Public Property AutoFontSize As Boolean = False

    ''' <summary>
    ''' 画文字外的边框
    ''' </summary>
    ''' <remarks></remarks>
    Public Property PaintFrame As Boolean = False

    ''' <summary>
    ''' 文字外边框颜色
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FrameColor As Color = Color.Empty

    ''' <summary>
    ''' 文字外边框宽度
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FrameWidth As Integer = 2

    ''' <summary>
    ''' 文字外边框弧度宽度
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FrameRadius As Integer = 6

    ''' <summary>
    ''' 用户自定义数据
    ''' </summary>
    ''' <remarks></remarks>
    Public Property UserData As Integer = 0

    Public Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
        ' -1 is the default and means no spacing. Any other value, including 0, switches to the
        ' character-by-character path. In this base path the frame is drawn even when value is
        ' Nothing.
        If Me.CharSpacing = -1 AndAlso Not Me.AutoFontSize Then
            MyBase.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor)
            '画外边框
            If Me.PaintFrame AndAlso Not Me.FrameColor.IsEmpty Then
                Me.DrawFrame(g, r)
            End If
            Return
        End If
        '填充背景色
        Using brush As New SolidBrush(appearance.BackColor)
            g.FillRectangle(brush, r)
        End Using

        ' With no value only the background is painted, and both custom paths skip the frame.
        If value Is Nothing Then Return '选择用

        Dim fontHeigth As Integer = CInt(Math.Ceiling(appearance.Font.GetHeight))


        If Not Me.AutoFontSize Then
            Dim currentLeft As Integer = r.Left + appearance.CellPadding.Left
            Dim currentTop As Integer = r.Top + appearance.CellPadding.Top
            Dim stringValue = value.ToString
            ' Each character is measured alone and advanced by its width plus CharSpacing, so a
            ' negative spacing overlaps glyphs. A character that would cross the right padding
            ' starts a new line at the left padding, one character height plus 1 pixel lower. With
            ' left 0, padding 2, right 40 and 10-pixel characters at spacing 2, characters land at
            ' 2, 14 and 26; the fourth would end at 48, past 38, so it wraps.
            For i As Integer = 0 To stringValue.Length - 1
                Dim oneChar As String = stringValue(i)
                Dim size As Size = MeasureCharacter(g, appearance.Font, oneChar)
                If currentLeft + size.Width > r.Right - appearance.CellPadding.Right Then
                    currentLeft = r.Left + appearance.CellPadding.Left
                    currentTop += size.Height + 1
                End If
                Using charBrush As New SolidBrush(appearance.ForeColor)
                    g.DrawString(oneChar, appearance.Font, charBrush, currentLeft, currentTop)
                End Using
                currentLeft += size.Width + Me.CharSpacing
            Next
            '画外边框
            If Me.PaintFrame AndAlso Not Me.FrameColor.IsEmpty Then
                Me.DrawFrame(g, r)
            End If
            Return
        End If


        '以下是自动调节大小
        Dim fontNew = New Font(appearance.Font.Name, appearance.Font.Size, appearance.Font.Style)
        ' Shrinks the font by 0.5 pt per pass until the measured width fits the cell or the size
        ' reaches 6 pt or below. For example, a 10 pt font needing two steps ends at 9 pt. Only
        ' width is tested, not height.
        While (True)
            Dim strMea = g.MeasureString(value.ToString, fontNew)
            If strMea.Width <= r.Width OrElse fontNew.Size <= 6 Then
                Exit While
            End If
            Dim smallerSize As Single = fontNew.Size - 0.5F
            ' Each replaced font is disposed before the next is created, leaving only the final
            ' one for drawing and disposal below.
            fontNew.Dispose()
            fontNew = New Font(appearance.Font.Name, smallerSize, appearance.Font.Style)
        End While
        Dim sf = New StringFormat()
        ' Alignments other than the three listed keep the StringFormat default, which is Near.
        Select Case appearance.HorizontalAlignment
            Case CellHorizontalAlignment.Left
                sf.Alignment = StringAlignment.Near
            Case CellHorizontalAlignment.Center
                sf.Alignment = StringAlignment.Center
            Case CellHorizontalAlignment.Right
                sf.Alignment = StringAlignment.Far
        End Select
        Select Case appearance.VerticalAlignment
            Case CellVerticalAlignment.Top
                sf.LineAlignment = StringAlignment.Near
            Case CellVerticalAlignment.Center
                sf.LineAlignment = StringAlignment.Center
            Case CellVerticalAlignment.Bottom
                sf.LineAlignment = StringAlignment.Far
        End Select
        Using textBrush As New SolidBrush(appearance.ForeColor)
            g.DrawString(value.ToString, fontNew, textBrush, r, sf)
        End Using
        sf.Dispose()
        fontNew.Dispose()
        '画外边框
        If Me.PaintFrame AndAlso Not Me.FrameColor.IsEmpty Then
            Me.DrawFrame(g, r)
        End If
    End Sub

    ''' <summary>
    ''' Switches to antialiased rendering only for the measurement and restores the caller's hint
    ''' afterward, so later drawing on g is unaffected.
    ''' </summary>
    Private Function MeasureCharacter(ByVal g As Graphics, ByVal Font As Font, ByVal Text As String) As Size
        Dim antialia As System.Drawing.Text.TextRenderingHint = g.TextRenderingHint
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias

        ' GenericTypographic leaves trailing spaces out of the measurement, so a lone space would
        ' measure zero wide. The half-width or full-width letter A is measured in its place.
        If Text = " " Then
            Text = "A"
        ElseIf Text = "　" Then
            Text = "Ａ"
        End If

        Dim size As SizeF = g.MeasureString(Text, Font, 1000, StringFormat.GenericTypographic)
        g.TextRenderingHint = antialia

        Return New Size(CInt(Math.Ceiling(size.Width)), CInt(Math.Ceiling(size.Height)))
    End Function

    ''' <summary>
    ''' 画外边框
    ''' </summary>
    ''' <param name="g"></param>
    ''' <param name="r"></param>
    ''' <remarks></remarks>
    Private Sub DrawFrame(g As Graphics, r As Rectangle)
        ' Draws at double resolution. With a 40 by 20 cell and FrameWidth 2, the bitmap is 80 by
        ' 40, the outer path fills it, and the inner path starts at 4,4 and is 72 by 32. The black
        ' center is made transparent, leaving a ring that DrawImage scales back down to the cell
        ' at about 2 pixels thick.
        Using bmp As Bitmap = New Bitmap(r.Width * 2, r.Height * 2)
            Using g2d As Graphics = Graphics.FromImage(bmp)
                'CreatePath返回GraphicsPath对象，以下代码为画外框线
                Dim gp As Drawing2D.GraphicsPath = Me.CreatePath(0, 0, r.Width * 2, r.Height * 2)
                Using frameBrush As New SolidBrush(Me.FrameColor), framePen As New Pen(Me.FrameColor)
                    g2d.FillPath(frameBrush, gp)
                    g2d.DrawPath(framePen, gp)
                End Using
                gp.Dispose()
                gp = Me.CreatePath(Me.FrameWidth * 2, Me.FrameWidth * 2, r.Width * 2 - Me.FrameWidth * 4, r.Height * 2 - Me.FrameWidth * 4)
                Using innerBrush As New SolidBrush(Color.Black), innerPen As New Pen(Color.Black)
                    g2d.FillPath(innerBrush, gp)
                    g2d.DrawPath(innerPen, gp)
                End Using
                gp.Dispose()
            End Using
            bmp.MakeTransparent(Color.Black) '设置透明背景
            g.DrawImage(bmp, r.Left, r.Top, r.Width, r.Height) '绘制图片
        End Using
    End Sub

    ''' <summary>
    ''' Each corner is a quarter circle whose bounding box is FrameRadius times 4. That gives a
    ''' radius of FrameRadius times 2 in bitmap pixels, which becomes FrameRadius pixels once
    ''' DrawFrame halves the image. The right and bottom edges sit 2 pixels inside intW and intH.
    ''' Arcs run clockwise from the top-left, and each line joins one arc's end to the next arc's
    ''' start.
    ''' </summary>
    Private Function CreatePath(ByVal intX As Integer, ByVal intY As Integer, ByVal intW As Integer, ByVal intH As Integer) As Drawing2D.GraphicsPath
        '画一个圆角矩形，实际上是四条直线加四个四分之一圆
        Dim flexPoint As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
        Dim point1 As Point = New Point(intX, intY)
        Dim point2 As Point = New Point(intX + intW - 2, intY)
        Dim point3 As Point = New Point(intX + intW - 2, intY + intH - 2)
        Dim point4 As Point = New Point(intX, intY + intH - 2)

        flexPoint.AddArc(point1.X, point1.Y, Me.FrameRadius * 4, Me.FrameRadius * 4, 180, 90)

        flexPoint.AddLine(point1.X + Me.FrameRadius * 2, point1.Y, point2.X - Me.FrameRadius * 2, point2.Y)

        flexPoint.AddArc(point2.X - Me.FrameRadius * 4, point2.Y, Me.FrameRadius * 4, Me.FrameRadius * 4, 270, 90)

        flexPoint.AddLine(point2.X, point2.Y + Me.FrameRadius * 2, point2.X, point3.Y - Me.FrameRadius * 2)

        flexPoint.AddArc(point3.X - Me.FrameRadius * 4, point3.Y - Me.FrameRadius * 4, Me.FrameRadius * 4, Me.FrameRadius * 4, 0, 90)

        flexPoint.AddLine(point3.X - Me.FrameRadius * 2, point3.Y, point4.X + Me.FrameRadius * 2, point4.Y)

        flexPoint.AddArc(point4.X, point4.Y - Me.FrameRadius * 4, Me.FrameRadius * 4, Me.FrameRadius * 4, 90, 90)

        flexPoint.AddLine(point4.X, point4.Y - Me.FrameRadius * 2, point1.X, point1.Y + Me.FrameRadius * 2)
        Return flexPoint
    End Function
End Class
