' Draws a rounded combo box as a user control that keeps its own item list and selected index.
' Every visual change goes through MakeImage, which renders the background, border, drop arrow and
' selected text into the cached _Image bitmap, and OnPaint only copies that bitmap. A mouse press
' opens a new ComHimaDropDown set up from this control's fields and given its Items list. The
' popup's ItemSelected raises a cancelable SelectedIndexChanging, applies the index and raises
' SelectedIndexChanged, and its Closed handler restores the closed outline. Setting SelectedIndex
' or SelectedItem in code redraws but raises neither event.
Imports System.ComponentModel

Public Class ComHimaCombobox
    Inherits UserControl

    Private _Image As Bitmap = Nothing
    ''' <summary>
    ''' Replaced on each opening; the previous popup is disposed at that point.
    ''' </summary>
    Private _DropDown As ComHimaDropDown = Nothing
    ''' <summary>
    ''' True while a popup is shown; GetControlPath then squares off the bottom so the box joins the
    ''' popup drawn below it.
    ''' </summary>
    Private _Opend As Boolean = False
    ''' <summary>
    ''' Width left for the selected text after the side margins and arrow; computed in MakeImage and
    ''' passed to the popup as DrawWidth.
    ''' </summary>
    Private _DispWidth As Integer = 0
    ''' <summary>
    ''' Exposed directly through Items. Changing it neither redraws nor adjusts _SelectedIndex, so
    ''' callers set SelectedIndex or call Refresh afterwards.
    ''' </summary>
    Private _Items As New List(Of Object)
    Private _SelectedIndex As Integer = -1

    Public Event SelectedIndexChanging(ByVal sender As Object, ByVal e As CancelEventArgs)
    Public Event SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The bitmap is sized to the client area, but MakeImage is not called here, so the first
    ''' drawing comes from a later resize, property change or Refresh.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.ForeColor = Color.FromArgb(110, 90, 70)
        Me.BackColor = Color.Transparent
        Me.DoubleBuffered = True
        Me.Font = New Font("メイリオ", 12, FontStyle.Bold)
        _Image = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)
    End Sub


    ''' <summary>
    ''' Returns ToString of the selected item, or an empty string when nothing is selected.
    ''' </summary>
    Public ReadOnly Property Text() As String
        Get
            Dim strText As String = String.Empty
            If Me.SelectedItem IsNot Nothing Then
                strText = Me.SelectedItem.ToString
            End If
            Return strText
        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property Items() As List(Of Object)
        Get
            Return _Items
        End Get
    End Property

    ''' <summary>
    ''' -1 clears the selection without redrawing. Other out-of-range values are ignored silently,
    ''' and a valid index redraws the box.
    ''' </summary>
    <Browsable(False)> _
    Public Property SelectedIndex() As Integer
        Get
            Return _SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            If Value = -1 Then
                _SelectedIndex = -1
            ElseIf Value >= 0 And Value < _Items.Count Then
                _SelectedIndex = Value
                MakeImage()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting matches by reference, so of two equal but distinct items the exact object passed is
    ''' chosen; a value not in the list changes nothing.
    ''' </summary>
    <Browsable(False)> _
    Public Property SelectedItem() As Object
        Get
            If _SelectedIndex = -1 Then
                Return Nothing
            Else
                Return _Items(_SelectedIndex)
            End If
        End Get
        Set(ByVal Value As Object)
            If _Items.Contains(Value) Then
                For i As Integer = 0 To _Items.Count - 1
                    If _Items(i) Is Value Then
                        _SelectedIndex = i
                        MakeImage()
                        Exit For
                    End If
                Next
            End If
        End Set
    End Property

    Private _InnerBackColor As Color = Color.White
    ''' <summary>
    ''' Each appearance setter from here on stores its value and rebuilds the bitmap.
    ''' </summary>
    <DefaultValue(GetType(Color), "White")> _
    Public Property InnerBackColor() As Color
        Get
            Return _InnerBackColor
        End Get
        Set(ByVal Value As Color)
            _InnerBackColor = Value
            MakeImage()
            Me.Invalidate()
        End Set
    End Property

    Private _BorderWidth As Integer = 0
    <DefaultValue(0)> _
    Public Property BorderWidth() As Integer
        Get
            Return _BorderWidth
        End Get
        Set(ByVal Value As Integer)
            _BorderWidth = Value
            MakeImage()
            Me.Invalidate()
        End Set
    End Property

    Private _BorderColor As Color = Color.FromArgb(155, 130, 95)
    <DefaultValue(GetType(Color), "155,230,255")> _
    Public Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal Value As Color)
            _BorderColor = Value
            MakeImage()
            Me.Invalidate()
        End Set
    End Property

    Private _Radius As Integer = 10
    <DefaultValue(0)> _
    Public Property Radius() As Integer
        Get
            Return _Radius
        End Get
        Set(ByVal Value As Integer)
            _Radius = Value
            MakeImage()
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Read only when the popup opens, so changing it needs no redraw.
    ''' </summary>
    Private _DisplayItems As Integer = 10
    <DefaultValue(10)> _
    Public Property DisplayItems() As Integer
        Get
            Return _DisplayItems
        End Get
        Set(ByVal Value As Integer)
            _DisplayItems = Value
        End Set
    End Property

    ''' <summary>
    ''' Names a bitmap in the project resources; an empty name or a missing resource means no arrow
    ''' is drawn and the text keeps the full width.
    ''' </summary>
    Private _ButtonImage As String = "コンボボックス三角"
    <DefaultValue("コンボボックス三角")> _
    Public Property ButtonImage() As String
        Get
            Return _ButtonImage
        End Get
        Set(ByVal Value As String)
            _ButtonImage = Value
            MakeImage()
        End Set
    End Property

    ''' <summary>
    ''' Like DisplayItems, both popup colours are passed on only when the popup opens.
    ''' </summary>
    Private _DropDownItemBackColor As Color = Color.FromArgb(250, 245, 230)
    <DefaultValue(GetType(Color), "250,245,230")> _
    Public Property DropDownItemBackColor() As Color
        Get
            Return _DropDownItemBackColor
        End Get
        Set(ByVal Value As Color)
            _DropDownItemBackColor = Value
        End Set
    End Property

    Private _DropDownHoverBackColor As Color = Color.FromArgb(255, 235, 125)
    <DefaultValue(GetType(Color), "255,235,125")> _
    Public Property DropDownHoverBackColor() As Color
        Get
            Return _DropDownHoverBackColor
        End Get
        Set(ByVal Value As Color)
            _DropDownHoverBackColor = Value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If _Image IsNot Nothing Then
            e.Graphics.DrawImage(_Image, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' The bitmap must match the client size, so the old one is disposed and a new one is rendered.
    ''' </summary>
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        If _Image IsNot Nothing Then
            _Image.Dispose()
        End If
        _Image = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)
        MakeImage()
        MyBase.OnSizeChanged(e)
    End Sub

    Protected Overrides Sub OnBackColorChanged(ByVal e As System.EventArgs)
        MyBase.OnBackColorChanged(e)
        MakeImage()
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnForeColorChanged(ByVal e As System.EventArgs)
        MyBase.OnForeColorChanged(e)
        MakeImage()
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)
        MakeImage()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Focus is requested first; if the form's active control is still another control, the press
    ''' is ignored.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Focus()
        If Me.FindForm.ActiveControl IsNot Me Then
            Exit Sub
        End If
        ' With zero or one item there is nothing to choose, which matches MakeImage drawing the
        ' arrow only for more than one item.
        If _Items.Count <= 1 Then
            Exit Sub
        End If
        ' A press while the box is flagged open only clears the flag.
        If _Opend = False Then
            If _DropDown IsNot Nothing Then _DropDown.Dispose()
            ' The flag is set before MakeImage so the outline is redrawn with square bottom
            ' corners to meet the popup.
            _Opend = True
            _DropDown = New ComHimaDropDown
            MakeImage()
            Me.Invalidate()
            AddHandler _DropDown.Closed, AddressOf DropDownClosed
            AddHandler _DropDown.ItemSelected, AddressOf ItemSelected
            _DropDown.Font = Me.Font
            _DropDown.Items = _Items
            _DropDown.DisplayItems = _DisplayItems
            _DropDown.Radius = _Radius
            ' The popup text starts at the same Radius offset as the text drawn here and gets the
            ' same width.
            _DropDown.DrawX = _Radius
            _DropDown.DrawWidth = _DispWidth
            _DropDown.ForeColor = Me.ForeColor
            _DropDown.BackColor = _InnerBackColor
            _DropDown.BorderWidth = _BorderWidth
            _DropDown.BorderColor = _BorderColor
            _DropDown.ListWidth = Me.ClientSize.Width
            ' The popup's SelectedItem holds an index, which ItemSelected later reads back into
            ' SelectedIndex.
            _DropDown.SelectedItem = _SelectedIndex
            _DropDown.ItemBackColor = _DropDownItemBackColor
            _DropDown.HoverBackColor = _DropDownHoverBackColor
            ' Shown in screen coordinates, directly below the control's bottom edge.
            _DropDown.ShowDropDown(Me.PointToScreen(New Point(0, Me.Size.Height)))
        Else
            _Opend = False
        End If
    End Sub

    Private Sub MakeImage()
        If _Image Is Nothing Then
            Exit Sub
        End If
        ' Everything is first filled black and black is made transparent at the end, so corners
        ' outside the rounded path show through. Any pixel drawn in pure black, including text or
        ' border in that colour, also turns transparent.
        Using g As Graphics = Graphics.FromImage(_Image)
            Using blackBrush As New SolidBrush(Color.Black)
                g.FillRectangle(blackBrush, Me.ClientRectangle)
            End Using
            ' The outer path is filled with the border colour and the inner path, inset by
            ' _BorderWidth, is filled over it, leaving a ring that wide.
            If _BorderWidth <> 0 Then
                Using it_Path As Drawing2D.GraphicsPath = GetControlPath(0, False), borderBrush As New SolidBrush(_BorderColor), borderPen As New Pen(_BorderColor, 1)
                    g.FillPath(borderBrush, it_Path)
                    g.DrawPath(borderPen, it_Path)
                End Using
            End If
            Using Path As Drawing2D.GraphicsPath = GetControlPath(_BorderWidth, False), innerBrush As New SolidBrush(_InnerBackColor), innerPen As New Pen(_InnerBackColor, 1)
                g.FillPath(innerBrush, Path)
                g.DrawPath(innerPen, Path)
            End Using
            ' Example: a width of 200, Radius 10 and a 20-pixel arrow give 180 at first. The arrow
            ' then goes at x 200 - 20 - 10 = 170, and the text width becomes 180 - (20 + 10) =
            ' 150.
            _DispWidth = Me.ClientSize.Width - 2 * _Radius
            If _Items.Count > 1 Then
                If String.IsNullOrEmpty(_ButtonImage) = False Then
                    Using bmp As Bitmap = CType(My.Resources.ResourceManager.GetObject(_ButtonImage, My.Resources.Culture), Bitmap)
                        If bmp IsNot Nothing Then
                            Dim x As Integer = CInt(Me.ClientSize.Width - 2 * _Radius - bmp.Width / 2)
                            Dim y As Integer = CInt(Me.ClientSize.Height / 2 - bmp.Size.Height / 2)
                            g.DrawImage(bmp, x, y)
                            _DispWidth -= (2 * _Radius + CInt(bmp.Width / 2))
                        End If
                    End Using
                End If
            End If
            ' The text is clipped to the rectangle from Radius with width _DispWidth so it cannot
            ' run under the arrow, and it is centred vertically using the font height.
            If Me.SelectedItem IsNot Nothing Then
                Dim h As Integer = CInt(Math.Ceiling(Me.Font.GetHeight))
                Dim r As New Rectangle(_Radius, 0, _DispWidth, Me.ClientSize.Height)
                Using p As New Drawing2D.GraphicsPath, textBrush As New SolidBrush(Me.ForeColor)
                    p.StartFigure()
                    p.AddRectangle(r)
                    p.CloseFigure()
                    g.SetClip(p)
                    g.DrawString(Me.SelectedItem.ToString, Me.Font, textBrush, _Radius, CInt(Me.ClientSize.Height / 2 - h / 2))
                End Using
            End If
        End Using
        _Image.MakeTransparent(Color.Black)
        Me.Invalidate()
    End Sub

    Private Function GetControlPath(ByVal intOffset As Integer, ByVal blnRegion As Boolean) As Drawing2D.GraphicsPath
        ' Shrinks the shape by the offset on each side; for outlines one more pixel is taken so
        ' the pen's right and bottom edge stays inside the bitmap.
        Dim w As Integer = Me.ClientSize.Width - (intOffset * 2)
        Dim h As Integer = Me.ClientSize.Height - (intOffset * 2)
        If blnRegion = False Then
            w -= 1
            h -= 1
        End If

        Dim _Path As New Drawing2D.GraphicsPath
        ' Corner radius also shrinks with the offset, so the inner path stays parallel to the
        ' outer one: Radius 10 with border 2 gives 8.
        Dim d As Integer = _Radius - intOffset
        ' When the box is open, only the top corners are rounded and the sides run straight to the
        ' bottom so the box joins the popup.
        If _Opend Then
            _Path.StartFigure()

            ''上
            _Path.AddLine(d, 0, w - d, 0)
            ''右上
            _Path.AddArc(w - 2 * d, 0, d * 2, d * 2, 270, 90)
            ''右
            _Path.AddLine(w, d, w, h + intOffset)
            _Path.AddLine(w, h + intOffset, w, h + intOffset)
            ''左
            _Path.AddLine(0, h + intOffset, 0, d)

            ''左上
            _Path.AddArc(0, 0, d * 2, d * 2, 180, 90)

        Else
            _Path.StartFigure()

            ''上
            _Path.AddLine(d, 0, w - d, 0)
            ''右上
            _Path.AddArc(w - 2 * d, 0, d * 2, d * 2, 270, 90)
            ''右
            _Path.AddLine(w, d, w, h - d)
            ''右下
            _Path.AddArc(w - 2 * d, h - 2 * d, d * 2, d * 2, 0, 90)
            ''下
            _Path.AddLine(w - d, h, d, h)
            ''左下
            _Path.AddArc(0, h - 2 * d, d * 2, d * 2, 90, 90)
            ''左
            _Path.AddLine(0, h - d, 0, d)
            ''左上
            _Path.AddArc(0, 0, d * 2, d * 2, 180, 90)

        End If
        _Path.CloseFigure()
        ' The shape was built from the origin, so it is shifted by the offset to sit centred
        ' inside the outer path.
        If intOffset <> 0 Then
            Dim mtx As New Drawing2D.Matrix(1, 0, 0, 1, intOffset, intOffset)
            _Path.Transform(mtx)
        End If
        Return _Path
    End Function

    ''' <summary>
    ''' Clearing the flag before redrawing brings back the rounded bottom corners.
    ''' </summary>
    Private Sub DropDownClosed(ByVal sender As Object, ByVal e As ToolStripDropDownClosedEventArgs)
        _Opend = False
        MakeImage()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' A cancelled change keeps the current index. Otherwise the popup's index is applied and
    ''' SelectedIndexChanged fires, even if the same item was picked again.
    ''' </summary>
    Private Sub ItemSelected(ByVal sender As Object, ByVal e As EventArgs)
        Dim ce As New CancelEventArgs
        RaiseEvent SelectedIndexChanging(Me, ce)
        If ce.Cancel Then
            Exit Sub
        End If
        Me.SelectedIndex = _DropDown.SelectedItem
        RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Rebuilds the bitmap before repainting, so changes made directly to Items, such as the arrow
    ''' appearing once there is more than one item, become visible.
    ''' </summary>
    Public Shadows Sub Refresh()
        MakeImage()
        MyBase.Refresh()
    End Sub

End Class
