' Renders a date as one cached bitmap inside a Label subclass: the year, 年, the month, 月, the day,
' 日 and a bracketed weekday, each part in its own bold size of the control's font family.
' CreateImage first measures every part to size the bitmap, then draws the same parts left to
' right with fixed gaps, centring each part vertically. Every property setter, and any font or
' fore colour change, rebuilds the bitmap and invalidates the control, and OnPaint only copies
' that bitmap. AutoSize is held at False throughout.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Text
Imports System.ComponentModel

Public Class DateLabel
    Inherits Label

    ''' <summary>
    ''' Cached rendering from the last CreateImage call; it is disposed and replaced on each
    ''' rebuild, and is Nothing only before the first build.
    ''' </summary>
    Private _Image As Bitmap = Nothing

    ''' <summary>
    ''' Pixels added between adjacent characters of a part, never after the last one, so a
    ''' one-character part gets no extra width from it.
    ''' </summary>
    Private Const CharSpacing As Integer = 1
    ''' <summary>
    ''' Starts as the time of construction; only the year, month, day and weekday are shown.
    ''' </summary>
    Private _Date As DateTime = Now
    Private _NenFontSize As Single = 10
    Private _NenLabelFontSize As Single = 10
    Private _MonthDayFontSize As Single = 10
    Private _MonthDayLabelFontSize As Single = 10
    Private _WeekdayFontSize As Single = 10

    ''' <summary>
    ''' The image is built here so OnPaint has something to draw before any property is set; this
    ''' first build uses the default font and the default sizes.
    ''' </summary>
    Public Sub New()
        AutoSize = False
        CreateImage()
    End Sub

    ''' <summary>
    ''' Hidden from the property grid; setting it rebuilds the bitmap, and Invalidate then makes
    ''' OnPaint draw the new one.
    ''' </summary>
    <Browsable(False)> _
    Public Property 日付() As DateTime
        Get
            Return _Date
        End Get
        Set(ByVal value As DateTime)
            _Date = value
            CreateImage()
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The DefaultValue of 10 matches the field initialiser, so the designer treats 10 as
    ''' unchanged; the other four size properties follow the same pattern.
    ''' </summary>
    <DefaultValue(10)> _
    Public Property 年フォントサイズ() As Single
        Get
            Return _NenFontSize
        End Get
        Set(ByVal value As Single)
            _NenFontSize = value
            CreateImage()
            Me.Invalidate()
        End Set
    End Property

    <DefaultValue(10)> _
    Public Property ラベル年フォントサイズ() As Single
        Get
            Return _NenLabelFontSize
        End Get
        Set(ByVal value As Single)
            _NenLabelFontSize = value
            CreateImage()
            Me.Invalidate()
        End Set
    End Property

    <DefaultValue(10)> _
    Public Property 月日フォントサイズ() As Single
        Get
            Return _MonthDayFontSize
        End Get
        Set(ByVal value As Single)
            _MonthDayFontSize = value
            CreateImage()
            Me.Invalidate()
        End Set
    End Property

    <DefaultValue(10)> _
    Public Property ラベル月日フォントサイズ() As Single
        Get
            Return _MonthDayLabelFontSize
        End Get
        Set(ByVal value As Single)
            _MonthDayLabelFontSize = value
            CreateImage()
            Me.Invalidate()
        End Set
    End Property

    <DefaultValue(10)> _
    Public Property 曜日フォントサイズ() As Single
        Get
            Return _WeekdayFontSize
        End Get
        Set(ByVal value As Single)
            _WeekdayFontSize = value
            CreateImage()
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Draws only the cached bitmap at the top-left corner and does not call the base, so the
    ''' Label's own Text is not painted; any part of the bitmap beyond the control's bounds is
    ''' clipped.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If _Image IsNot Nothing Then e.Graphics.DrawImage(_Image, 0, 0)
    End Sub

    ''' <summary>
    ''' Works in two passes that must stay in step. The first pass measures each part and adds the
    ''' same 6- and 8-pixel gaps to find the bitmap's width and tallest height; the second pass
    ''' draws the parts with those gaps. Changing a gap or a part in one pass but not the other
    ''' crops the image or leaves space at its right edge.
    ''' </summary>
    Private Sub CreateImage()
        ' Releases the previous bitmap before it is replaced.
        If _Image IsNot Nothing Then _Image.Dispose()

        Dim ImageSizeF As New Size(0, 0)
        Dim TextSize As Size

        ' Measurement uses the control's own Graphics because the bitmap's size is what this pass
        ' computes.
        Using g As Graphics = MyBase.CreateGraphics
            Using f As New Font(MyBase.Font.FontFamily, _NenFontSize, FontStyle.Bold)
                TextSize = GetTextSize(g, f, _Date.Year.ToString, CharSpacing)
                ImageSizeF.Width += TextSize.Width
                If TextSize.Height > ImageSizeF.Height Then ImageSizeF.Height = TextSize.Height
            End Using

            ' 6 pixels separate a number from its label; the 8 pixels after each label separate
            ' the year, month, day and weekday groups.
            ImageSizeF.Width += 6

            Using f As New Font(MyBase.Font.FontFamily, _NenLabelFontSize, FontStyle.Bold)
                TextSize = GetTextSize(g, f, "年", CharSpacing)
                ImageSizeF.Width += TextSize.Width
                If TextSize.Height > ImageSizeF.Height Then ImageSizeF.Height = TextSize.Height
            End Using

            ImageSizeF.Width += 8

            Using f As New Font(MyBase.Font.FontFamily, _MonthDayFontSize, FontStyle.Bold)
                ' The month is padded to two characters, e.g. 3 becomes " 3"; GetTextSize measures
                ' the space as "A", so the slot keeps a visible width for single-digit months.
                TextSize = GetTextSize(g, f, _Date.Month.ToString.PadLeft(2, " "c), CharSpacing)
                ImageSizeF.Width += TextSize.Width
                If TextSize.Height > ImageSizeF.Height Then ImageSizeF.Height = TextSize.Height
            End Using

            ImageSizeF.Width += 6

            Using f As New Font(MyBase.Font.FontFamily, _MonthDayLabelFontSize, FontStyle.Bold)
                TextSize = GetTextSize(g, f, "月", CharSpacing)
                ImageSizeF.Width += TextSize.Width
                If TextSize.Height > ImageSizeF.Height Then ImageSizeF.Height = TextSize.Height
            End Using

            ImageSizeF.Width += 8

            Using f As New Font(MyBase.Font.FontFamily, _MonthDayFontSize, FontStyle.Bold)
                TextSize = GetTextSize(g, f, _Date.Day.ToString.PadLeft(2, " "c), CharSpacing)
                ImageSizeF.Width += TextSize.Width
                If TextSize.Height > ImageSizeF.Height Then ImageSizeF.Height = TextSize.Height
            End Using

            ImageSizeF.Width += 6

            Using f As New Font(MyBase.Font.FontFamily, _MonthDayLabelFontSize, FontStyle.Bold)
                TextSize = GetTextSize(g, f, "日", 0)
                ImageSizeF.Width += TextSize.Width
                If TextSize.Height > ImageSizeF.Height Then ImageSizeF.Height = TextSize.Height
            End Using

            ImageSizeF.Width += 8

            Using f As New Font(MyBase.Font.FontFamily, _WeekdayFontSize, FontStyle.Bold)
                ' The weekday width comes from a fixed sample string rather than GetWeekday, so
                ' the bitmap width does not depend on the day of the week.
                TextSize = GetTextSize(g, f, "（日）", CharSpacing)
                ImageSizeF.Width += TextSize.Width
                If TextSize.Height > ImageSizeF.Height Then ImageSizeF.Height = TextSize.Height
            End Using
        End Using

        ' Sized exactly from the first pass, with no margin.
        _Image = New Bitmap(ImageSizeF.Width, ImageSizeF.Height)

        Using g As Graphics = Graphics.FromImage(_Image)
            ' Fills the whole bitmap with a fixed background colour, so the space around shorter
            ' parts is not left transparent.
            Using bb As New SolidBrush(Color.FromArgb(200, 160, 110))
                g.FillRectangle(bb, New Rectangle(New Point(0, 0), _Image.Size))
            End Using

            ' X advances by each part's measured width plus the gaps; Y is recomputed for each
            ' part to centre it vertically.
            Dim X As Integer = 0, Y As Integer = 0
            Using f As New Font(MyBase.Font.FontFamily, _NenFontSize, FontStyle.Bold)
                TextSize = GetTextSize(g, f, _Date.Year.ToString, CharSpacing)
                ' Vertical centring: with a bitmap height of 20 and a part height of 14, Y = (20 -
                ' 14) / 2 = 3.
                Y = CInt((ImageSizeF.Height - TextSize.Height) / 2)
                DrawString(g, f, _Date.Year.ToString, New Point(X, Y), MyBase.ForeColor, CharSpacing)
                X += TextSize.Width
            End Using

            X += 6

            Using f As New Font(MyBase.Font.FontFamily, _NenLabelFontSize, FontStyle.Bold)
                TextSize = GetTextSize(g, f, "年", 0)
                Y = CInt((ImageSizeF.Height - TextSize.Height) / 2)
                DrawString(g, f, "年", New Point(X, Y), MyBase.ForeColor, CharSpacing)
                X += TextSize.Width
            End Using

            X += 8

            Using f As New Font(MyBase.Font.FontFamily, _MonthDayFontSize, FontStyle.Bold)
                TextSize = GetTextSize(g, f, _Date.Month.ToString.PadLeft(2, " "c), CharSpacing)
                Y = CInt((ImageSizeF.Height - TextSize.Height) / 2)
                DrawString(g, f, _Date.Month.ToString.PadLeft(2, " "c), New Point(X, Y), MyBase.ForeColor, CharSpacing)
                X += TextSize.Width
            End Using

            X += 6

            Using f As New Font(MyBase.Font.FontFamily, _MonthDayLabelFontSize, FontStyle.Bold)
                TextSize = GetTextSize(g, f, "月", CharSpacing)
                Y = CInt((ImageSizeF.Height - TextSize.Height) / 2)
                DrawString(g, f, "月", New Point(X, Y), MyBase.ForeColor, CharSpacing)
                X += TextSize.Width
            End Using

            X += 8

            Using f As New Font(MyBase.Font.FontFamily, _MonthDayFontSize, FontStyle.Bold)
                TextSize = GetTextSize(g, f, _Date.Day.ToString.PadLeft(2, " "c), CharSpacing)
                Y = CInt((ImageSizeF.Height - TextSize.Height) / 2)
                DrawString(g, f, _Date.Day.ToString.PadLeft(2, " "c), New Point(X, Y), MyBase.ForeColor, CharSpacing)
                X += TextSize.Width
            End Using

            X += 6

            Using f As New Font(MyBase.Font.FontFamily, _MonthDayLabelFontSize, FontStyle.Bold)
                TextSize = GetTextSize(g, f, "日", CharSpacing)
                Y = CInt((ImageSizeF.Height - TextSize.Height) / 2)
                DrawString(g, f, "日", New Point(X, Y), MyBase.ForeColor, CharSpacing)
                X += TextSize.Width
            End Using

            X += 8

            Using f As New Font(MyBase.Font.FontFamily, _WeekdayFontSize, FontStyle.Bold)
                ' The actual weekday for _Date is drawn here, in the slot whose width the first
                ' pass took from the fixed sample.
                Dim s As String = GetWeekday()
                TextSize = GetTextSize(g, f, s, CharSpacing)
                Y = CInt((ImageSizeF.Height - TextSize.Height) / 2)
                DrawString(g, f, s, New Point(X, Y), MyBase.ForeColor, CharSpacing)
                X += TextSize.Width
            End Using
        End Using

        ' Reasserted after each rebuild, in line with OnAutoSizeChanged.
        MyBase.AutoSize = False
    End Sub

    ''' <summary>
    ''' Width is the sum of each character's ceiling-rounded width plus CharSpace between
    ''' characters; height is that of the last character measured, not the tallest. For "12" with
    ''' digits 8 wide and CharSpace 1 the result is 8 + 1 + 8 = 17. An empty Text returns 0 x 0.
    ''' </summary>
    Private Function GetTextSize(ByVal g As Graphics, ByVal [Font] As Font, ByVal Text As String, ByVal CharSpace As Integer) As Size
        Dim TextSize As New Size(0, 0)
        Dim CharTextSize As Size
        Dim ch As String
        For i As Integer = 0 To Text.Length - 1
            ch = Text.Substring(i, 1)
            ' A half-width or full-width space is measured as a letter of the same width class, so
            ' padding spaces reserve visible width.
            If ch = " " Then
                ch = "A"
            ElseIf ch = "　" Then
                ch = "Ａ"
            End If
            CharTextSize = MeasureCharacter(g, [Font], ch)
            TextSize.Height = Math.Ceiling(CharTextSize.Height)
            TextSize.Width += Math.Ceiling(CharTextSize.Width)
            If i <> Text.Length - 1 Then TextSize.Width += CharSpace
        Next
        Return TextSize
    End Function

    ''' <summary>
    ''' Measures one string with anti-aliased rendering and the typographic format, restores the
    ''' caller's TextRenderingHint afterwards, and rounds both dimensions up to whole pixels.
    ''' </summary>
    Private Function MeasureCharacter(ByVal g As Graphics, ByVal [Font] As Font, ByVal Text As String) As Size
        Dim TextRenderingHint As TextRenderingHint = g.TextRenderingHint
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        If Text = " " Then
            Text = "A"
        ElseIf Text = "　" Then
            Text = "Ａ"
        End If
        ' 1000 is the layout width limit; GenericTypographic leaves out the extra padding that
        ' MeasureString otherwise adds around text.
        Dim SizeF As SizeF = g.MeasureString(Text, [Font], 1000, StringFormat.GenericTypographic)
        g.TextRenderingHint = TextRenderingHint
        Dim Size As New Size(Math.Ceiling(SizeF.Width), Math.Ceiling(SizeF.Height))
        Return Size
    End Function

    ''' <summary>
    ''' Draws one character at a time so CharSpace can be inserted between characters. Each step
    ''' advances X by the character's measured width, with spaces measured as letters, plus
    ''' CharSpace, which matches how GetTextSize adds up widths.
    ''' </summary>
    Private Sub DrawString(ByVal g As Graphics, ByVal [Font] As Font, ByVal Text As String, ByVal XY As Point, ByVal TextColor As Color, ByVal CharSpace As Integer)
        Dim sb As New SolidBrush(TextColor)
        Dim CharTextSize As Size
        Dim ch As String
        For i As Integer = 0 To Text.Length - 1
            ch = Text.Substring(i, 1)
            If ch = " " Then
                ch = "A"
            ElseIf ch = "　" Then
                ch = "Ａ"
            End If
            CharTextSize = MeasureCharacter(g, [Font], ch)
            ' The original character, including any space, is drawn; only the advance uses the
            ' substituted letter.
            g.DrawString(Text.Substring(i, 1), [Font], sb, XY, StringFormat.GenericTypographic)
            XY.X += CharTextSize.Width + CharSpace
        Next
        sb.Dispose()
    End Sub

    ''' <summary>
    ''' Maps DayOfWeek to a bracketed single-kanji label; Sunday falls to Case Else.
    ''' </summary>
    Private Function GetWeekday() As String
        Select Case _Date.DayOfWeek
            Case DayOfWeek.Monday : Return "(月)"
            Case DayOfWeek.Tuesday : Return "(火)"
            Case DayOfWeek.Wednesday : Return "(水)"
            Case DayOfWeek.Thursday : Return "(木)"
            Case DayOfWeek.Friday : Return "(金)"
            Case DayOfWeek.Saturday : Return "(土)"
            Case Else : Return "(日)"
        End Select
    End Function

    ''' <summary>
    ''' Forces AutoSize back to False whenever it changes, without calling the base, so the control
    ''' keeps its set size instead of fitting its Text.
    ''' </summary>
    Protected Overrides Sub OnAutoSizeChanged(ByVal e As EventArgs)
        AutoSize = False
    End Sub

    ''' <summary>
    ''' Only the family of the new font is used; the five size properties supply the sizes.
    ''' </summary>
    Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
        MyBase.OnFontChanged(e)
        CreateImage()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' ForeColor is drawn into the bitmap's text, so the bitmap must be rebuilt for the new colour
    ''' to appear.
    ''' </summary>
    Protected Overrides Sub OnForeColorChanged(ByVal e As EventArgs)
        MyBase.OnForeColorChanged(e)
        CreateImage()
        Me.Invalidate()
    End Sub

End Class
