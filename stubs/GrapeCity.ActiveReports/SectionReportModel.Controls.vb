' Stand-in for GrapeCity ActiveReports (section reports): the report controls of
' GrapeCity.ActiveReports.SectionReportModel (ARControl, ControlCollection, Border, TextBox, Label,
' RichTextBox, Line, Shape, Picture, SubReport) and GrapeCity.ActiveReports.PaddingEx.
' Positions and sizes are in inches within their section. Each control puts its drawn items on a
' page when its section is printed. Written from the callers in this code only.
Imports GrapeCity.ActiveReports.Document.Section

Namespace GrapeCity.ActiveReports

    ''' <summary>Inner margins of a text control, in points (left, top, right, bottom).</summary>
    Public Structure PaddingEx
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer

        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
    End Structure

End Namespace

Namespace GrapeCity.ActiveReports.SectionReportModel

    Public Enum BorderLineStyle
        None
        Solid
        Dot
    End Enum

    Public Enum LineStyle
        Solid
        Dot
    End Enum

    Public Enum ShapeType
        Rectangle
        Ellipse
    End Enum

    Public Enum PictureAlignment
        Center
    End Enum

    Public Enum SizeModes
        Clip
        Stretch
        Zoom
    End Enum

    Public Class Border
        Public Property LeftStyle As BorderLineStyle
        Public Property RightStyle As BorderLineStyle
        Public Property TopStyle As BorderLineStyle
        Public Property BottomStyle As BorderLineStyle
    End Class

    ''' <summary>The controls of a section, found by index or by Name.</summary>
    Public Class ControlCollection
        Inherits System.Collections.ObjectModel.Collection(Of ARControl)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ARControl
            Get
                For Each c As ARControl In Me
                    If c.Name = name Then Return c
                Next
                Return Nothing
            End Get
        End Property

        Public Sub AddRange(ByVal controls As ARControl())
            For Each c As ARControl In controls
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ARControl)
            MyBase.InsertItem(index, item)
            item.Owner = Me
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
        End Sub
    End Class

    ''' <summary>A report control; later controls in the collection are drawn over earlier ones.</summary>
    Public MustInherit Class ARControl
        Friend Owner As ControlCollection
        ' Height of the control as last laid out in its section (grown with its content).
        Friend LaidOutHeight As Single

        Public Property Name As String = String.Empty
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Property Visible As Boolean = True
        Public Property DataField As String = String.Empty
        Public ReadOnly Property Border As New Border

        Public Sub BringToFront()
            Dim l As ControlCollection = Owner
            If l Is Nothing Then Return
            l.Remove(Me)
            l.Add(Me)
        End Sub

        Public Sub SendToBack()
            Dim l As ControlCollection = Owner
            If l Is Nothing Then Return
            l.Remove(Me)
            l.Insert(0, Me)
        End Sub

        ''' <summary>Takes the value of the bound field (DataField).</summary>
        Friend Overridable Sub SetBoundValue(ByVal value As Object)
        End Sub

        ''' <summary>Bottom of the control in its section once its content is laid out.</summary>
        Friend Overridable Function LayoutBottom() As Single
            Return Top + Height
        End Function

        ''' <summary>Puts the drawn items at (ox, oy) + (Left, Top), with the laid-out height h.</summary>
        Friend MustOverride Sub Render(ByVal items As List(Of PageItem), ByVal ox As Single, ByVal oy As Single, ByVal h As Single)

        Friend Sub RenderBorder(ByVal items As List(Of PageItem), ByVal r As RectangleF)
            AddBorderLine(items, Border.TopStyle, r.Left, r.Top, r.Right, r.Top)
            AddBorderLine(items, Border.BottomStyle, r.Left, r.Bottom, r.Right, r.Bottom)
            AddBorderLine(items, Border.LeftStyle, r.Left, r.Top, r.Left, r.Bottom)
            AddBorderLine(items, Border.RightStyle, r.Right, r.Top, r.Right, r.Bottom)
        End Sub

        Private Shared Sub AddBorderLine(ByVal items As List(Of PageItem), ByVal style As BorderLineStyle,
                                         ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
            If style = BorderLineStyle.None Then Return
            items.Add(New PageLine With {.X1 = x1, .Y1 = y1, .X2 = x2, .Y2 = y2,
                      .Style = If(style = BorderLineStyle.Dot, LineStyle.Dot, LineStyle.Solid)})
        End Sub

        Friend Shared Function HasColor(ByVal c As Color) As Boolean
            Return Not c.IsEmpty AndAlso c.A > 0
        End Function
    End Class

    ''' <summary>What TextBox, Label and RichTextBox share: text, its font, colours and placing.</summary>
    Public MustInherit Class ARTextControl
        Inherits ARControl

        Private _Text As String = String.Empty
        Private _Value As Object

        Public Property Font As Font = New Font("MS UI Gothic", 9.0!)
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Transparent
        Public Property Alignment As TextAlignment = TextAlignment.Left
        Public Property VerticalAlignment As VerticalTextAlignment = VerticalTextAlignment.Top
        Public Property WrapMode As WrapMode = WrapMode.WordWrap
        Public Property Padding As PaddingEx
        Public Property ShrinkToFit As Boolean
        Public Property OutputFormat As String = String.Empty

        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(ByVal value As String)
                _Text = If(value, String.Empty)
                _Value = value
            End Set
        End Property

        Public Property Value As Object
            Get
                Return _Value
            End Get
            Set(ByVal value As Object)
                _Value = value
                If value Is Nothing OrElse IsDBNull(value) Then
                    _Text = String.Empty
                ElseIf OutputFormat <> String.Empty AndAlso TypeOf value Is IFormattable Then
                    _Text = DirectCast(value, IFormattable).ToString(OutputFormat, Nothing)
                Else
                    _Text = value.ToString()
                End If
            End Set
        End Property

        ''' <summary>Grows with its text when set (TextBox, RichTextBox).</summary>
        Protected Overridable ReadOnly Property Grows As Boolean
            Get
                Return False
            End Get
        End Property

        Friend Overrides Sub SetBoundValue(ByVal value As Object)
            Me.Value = value
        End Sub

        Friend Overrides Function LayoutBottom() As Single
            If Not Grows OrElse ShrinkToFit OrElse _Text = String.Empty Then Return Top + Height
            Dim sz As SizeF = TextMeasure.Measure(_Text, Font, InnerWidth(), WrapMode)
            Return Top + Math.Max(Height, sz.Height + (Padding.Top + Padding.Bottom) / 72.0!)
        End Function

        Private Function InnerWidth() As Single
            Return Math.Max(0.01!, Width - (Padding.Left + Padding.Right) / 72.0!)
        End Function

        Friend Overrides Sub Render(ByVal items As List(Of PageItem), ByVal ox As Single, ByVal oy As Single, ByVal h As Single)
            Dim r As New RectangleF(ox + Left, oy + Top, Width, h)
            If HasColor(BackColor) Then items.Add(New PageRect With {.Bounds = r, .FillColor = BackColor})
            RenderBorder(items, r)
            If _Text = String.Empty Then Return

            Dim inner As New RectangleF(r.X + Padding.Left / 72.0!, r.Y + Padding.Top / 72.0!,
                                        InnerWidth(), Math.Max(0.01!, h - (Padding.Top + Padding.Bottom) / 72.0!))
            Dim f As Font = Font
            If ShrinkToFit Then
                ' The font shrinks in 0.5-point steps until the text fits the box.
                Do While f.Size > 4
                    Dim sz As SizeF = TextMeasure.Measure(_Text, f, inner.Width, WrapMode)
                    If sz.Height <= inner.Height AndAlso sz.Width <= inner.Width Then Exit Do
                    f = New Font(f.FontFamily, f.Size - 0.5!, f.Style)
                Loop
            End If
            items.Add(New PageText With {.Text = _Text, .Bounds = inner, .Font = f, .ForeColor = ForeColor,
                      .Alignment = Alignment, .VerticalAlignment = VerticalAlignment, .WrapMode = WrapMode})
        End Sub
    End Class

    Public Class TextBox
        Inherits ARTextControl

        Public Property CanGrow As Boolean = True

        Protected Overrides ReadOnly Property Grows As Boolean
            Get
                Return CanGrow
            End Get
        End Property
    End Class

    Public Class Label
        Inherits ARTextControl
    End Class

    ''' <summary>
    ''' Text with a selection. The selection font and colour apply to the whole box when the
    ''' selection covers all of the text; a part of the text keeps the box's own font and colour.
    ''' </summary>
    Public Class RichTextBox
        Inherits ARTextControl

        Public Property CanGrow As Boolean = True
        Public Property SelectionStart As Integer
        Public Property SelectionLength As Integer

        Protected Overrides ReadOnly Property Grows As Boolean
            Get
                Return CanGrow
            End Get
        End Property

        Public Property SelectionFont As Font
            Get
                Return Font
            End Get
            Set(ByVal value As Font)
                ' Setting a font while only part of the text is selected is dropped in this stub,
                ' unlike ActiveReports, whose RichTextBox applies SelectionFont to the selected
                ' range alone; the getter above likewise gives the whole box's Font whatever is
                ' selected.
                If SelectsAll() Then Font = value
            End Set
        End Property

        Public Property SelectionColor As Color
            Get
                Return ForeColor
            End Get
            Set(ByVal value As Color)
                ' As with SelectionFont, a colour for a partial selection is dropped in this stub,
                ' whereas ActiveReports colours just the selected range.
                If SelectsAll() Then ForeColor = value
            End Set
        End Property

        Private Function SelectsAll() As Boolean
            Return SelectionStart = 0 AndAlso SelectionLength >= Text.Length
        End Function
    End Class

    Public Class Line
        Inherits ARControl

        Public Property X1 As Single
        Public Property Y1 As Single
        Public Property X2 As Single
        Public Property Y2 As Single
        Public Property LineColor As Color = Color.Black
        Public Property LineWeight As Single = 1
        Public Property LineStyle As LineStyle = LineStyle.Solid

        Friend Overrides Function LayoutBottom() As Single
            Return Math.Max(Y1, Y2)
        End Function

        Friend Overrides Sub Render(ByVal items As List(Of PageItem), ByVal ox As Single, ByVal oy As Single, ByVal h As Single)
            items.Add(New PageLine With {.X1 = ox + X1, .Y1 = oy + Y1, .X2 = ox + X2, .Y2 = oy + Y2,
                      .Color = LineColor, .Weight = LineWeight, .Style = LineStyle})
        End Sub
    End Class

    Public Class Shape
        Inherits ARControl

        Public Property Style As ShapeType = ShapeType.Rectangle
        Public Property BackColor As Color = Color.Transparent
        Public Property LineColor As Color = Color.Black
        Public Property LineWeight As Single = 1
        Public Property LineStyle As LineStyle = LineStyle.Solid

        Friend Overrides Sub Render(ByVal items As List(Of PageItem), ByVal ox As Single, ByVal oy As Single, ByVal h As Single)
            items.Add(New PageRect With {.Bounds = New RectangleF(ox + Left, oy + Top, Width, h), .Shape = Style,
                      .FillColor = If(HasColor(BackColor), BackColor, Color.Empty), .LineColor = LineColor,
                      .Weight = LineWeight, .Style = LineStyle})
        End Sub
    End Class

    Public Class Picture
        Inherits ARControl

        Public Property Image As Image
        Public Property SizeMode As SizeModes = SizeModes.Clip
        Public Property PictureAlignment As PictureAlignment = PictureAlignment.Center
        Public Property BackColor As Color = Color.Transparent

        Friend Overrides Sub SetBoundValue(ByVal value As Object)
            If TypeOf value Is Image Then Image = DirectCast(value, Image)
        End Sub

        Friend Overrides Sub Render(ByVal items As List(Of PageItem), ByVal ox As Single, ByVal oy As Single, ByVal h As Single)
            Dim r As New RectangleF(ox + Left, oy + Top, Width, h)
            If HasColor(BackColor) Then items.Add(New PageRect With {.Bounds = r, .FillColor = BackColor})
            If Image IsNot Nothing Then
                ' A new bitmap has 0 dpi on Mono: it counts as 96 dpi then.
                Dim w As Single = Image.Width / If(Image.HorizontalResolution > 0, Image.HorizontalResolution, 96.0F)
                Dim ih As Single = Image.Height / If(Image.VerticalResolution > 0, Image.VerticalResolution, 96.0F)
                Select Case SizeMode
                    Case SizeModes.Stretch
                        w = r.Width : ih = r.Height
                    Case SizeModes.Zoom
                        Dim s As Single = Math.Min(r.Width / w, r.Height / ih)
                        w *= s : ih *= s
                End Select
                ' The image sits in the middle of the box (PictureAlignment.Center).
                Dim dest As New RectangleF(r.X + (r.Width - w) / 2, r.Y + (r.Height - ih) / 2, w, ih)
                items.Add(New PageImage With {.Image = Image, .Bounds = dest, .ClipBounds = r})
            End If
            RenderBorder(items, r)
        End Sub
    End Class

End Namespace
