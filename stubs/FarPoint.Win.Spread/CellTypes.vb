' Stand-in for FarPoint Spread for Windows Forms (a plain grid), written from this program's calls.
' This file: the FarPoint.Win.Spread.CellType namespace - the cell types (how a value is shown,
' typed and painted) and the text editor put over a cell.

Imports System.Drawing
Imports System.Windows.Forms

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>A cell type. The base classes below hold its behaviour.</summary>
    Public Interface ICellType
        Inherits IRenderer
    End Interface

    ''' <summary>What kind of editor a cell type opens.</summary>
    Friend Enum EditorKind
        None
        Text
        Combo
        Check
    End Enum

    ''' <summary>Common base of the cell types: shows the value as text.</summary>
    <Serializable>
    Public MustInherit Class BaseCellType
        Implements ICellType

        Public Overridable Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single) Implements IRenderer.PaintCell
            FillBack(g, r, appearance)
            If value Is Nothing Then Exit Sub
            DrawText(g, r, appearance, Format(value), IsNumber(value), TextOrientation.TextHorizontal, True, zoomFactor)
        End Sub

        ''' <summary>The text shown for a value.</summary>
        Friend Overridable Function Format(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return String.Empty
            Return Convert.ToString(value)
        End Function

        ''' <summary>The value kept for typed text.</summary>
        Friend Overridable Function Parse(ByVal text As String) As Object
            Return text
        End Function

        Friend Overridable ReadOnly Property Editor As EditorKind
            Get
                Return EditorKind.Text
            End Get
        End Property

        Friend Shared Function IsNumber(ByVal value As Object) As Boolean
            Return TypeOf value Is Integer OrElse TypeOf value Is Double OrElse TypeOf value Is Decimal OrElse
                TypeOf value Is Single OrElse TypeOf value Is Long OrElse TypeOf value Is Short OrElse TypeOf value Is Byte
        End Function

        Friend Shared Sub FillBack(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance)
            If appearance Is Nothing OrElse appearance.BackColor.IsEmpty OrElse appearance.BackColor.A = 0 Then Exit Sub
            Using b As New SolidBrush(appearance.BackColor)
                g.FillRectangle(b, r)
            End Using
        End Sub

        ''' <summary>Draws text inside a cell with the cell's alignment, padding and direction.</summary>
        Friend Shared Sub DrawText(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal text As String, ByVal numeric As Boolean, ByVal orientation As TextOrientation, ByVal wordWrap As Boolean, ByVal zoomFactor As Single)
            If String.IsNullOrEmpty(text) OrElse appearance Is Nothing OrElse appearance.Font Is Nothing Then Exit Sub
            Dim pad As CellPadding = If(appearance.CellPadding, New CellPadding())
            Dim rect As New RectangleF(r.X + 1 + pad.Left, r.Y + 1 + pad.Top, r.Width - 2 - pad.Left - pad.Right, r.Height - 2 - pad.Top - pad.Bottom)
            If rect.Width <= 0 OrElse rect.Height <= 0 Then Exit Sub
            Using sf As New StringFormat()
                Select Case appearance.HorizontalAlignment
                    Case CellHorizontalAlignment.Left
                        sf.Alignment = StringAlignment.Near
                    Case CellHorizontalAlignment.Center
                        sf.Alignment = StringAlignment.Center
                    Case CellHorizontalAlignment.Right
                        sf.Alignment = StringAlignment.Far
                    Case Else
                        sf.Alignment = If(numeric, StringAlignment.Far, StringAlignment.Near)
                End Select
                Select Case appearance.VerticalAlignment
                    Case CellVerticalAlignment.Top
                        sf.LineAlignment = StringAlignment.Near
                    Case CellVerticalAlignment.Bottom
                        sf.LineAlignment = StringAlignment.Far
                    Case Else
                        sf.LineAlignment = StringAlignment.Center
                End Select
                Select Case orientation
                    Case TextOrientation.TextTopDown, TextOrientation.TextTopDownRTL, TextOrientation.TextTopDownEastAsia,
                         TextOrientation.VerticalFarEast, TextOrientation.TextVertical, TextOrientation.TextVerticalLeft
                        ' Mono paints nothing with StringFormatFlags.DirectionVertical: one character a line.
                        text = String.Join(Of Char)(vbLf, text)
                End Select
                If Not wordWrap Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoWrap
                sf.Trimming = StringTrimming.None
                Dim font As Font = appearance.Font
                Dim scaled As Font = Nothing
                If zoomFactor > 0 AndAlso Math.Abs(zoomFactor - 1.0F) > 0.001F Then
                    scaled = New Font(font.FontFamily, font.Size * zoomFactor, font.Style, font.Unit)
                    font = scaled
                End If
                Using b As New SolidBrush(If(appearance.ForeColor.IsEmpty, Color.Black, appearance.ForeColor))
                    g.DrawString(text, font, b, rect, sf)
                End Using
                If scaled IsNot Nothing Then scaled.Dispose()
            End Using
        End Sub
    End Class

    ''' <summary>Base of the cell types edited in a text box.</summary>
    <Serializable>
    Public MustInherit Class EditBaseCellType
        Inherits BaseCellType

        Public Property FocusPosition As EditorFocusCursorPosition = EditorFocusCursorPosition.MouseCursor
        Public Property [ReadOnly] As Boolean
        Public Property TextOrientation As TextOrientation = TextOrientation.TextHorizontal
        Public Property WordWrap As Boolean

        Public Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
            FillBack(g, r, appearance)
            If value Is Nothing Then Exit Sub
            DrawText(g, r, appearance, Format(value), IsNumber(value), TextOrientation, WordWrap, zoomFactor)
        End Sub
    End Class

    ''' <summary>Text cells.</summary>
    <Serializable>
    Public Class TextCellType
        Inherits EditBaseCellType

        Public Sub New()
        End Sub

        Public Property MaxLength As Integer = 255
        Public Property Multiline As Boolean
        Public Property ScrollBars As ScrollBars = ScrollBars.None
        Public Property CharacterCasing As CharacterCasing = CharacterCasing.Normal
        Public Property PasswordChar As Char

        Public Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
            FillBack(g, r, appearance)
            If value Is Nothing Then Exit Sub
            DrawText(g, r, appearance, Format(value), False, TextOrientation, WordWrap OrElse Multiline, zoomFactor)
        End Sub
    End Class

    ''' <summary>Rich text cells; shown as plain text here.</summary>
    <Serializable>
    Public Class RichTextCellType
        Inherits TextCellType

        ''' <summary>An RTF value shows its plain text.</summary>
        Friend Overrides Function Format(ByVal value As Object) As String
            Dim text As String = MyBase.Format(value)
            If Not text.StartsWith("{\rtf") Then Return text
            Using rtb As New RichTextBox()
                ' Mono's RichTextBox writes a character past 255 as \'hhhh, which it does not read back; \uN it does.
                rtb.Rtf = System.Text.RegularExpressions.Regex.Replace(text, "\\'([0-9A-Fa-f]{4})", Function(m) "\u" & Convert.ToInt16(m.Groups(1).Value, 16) & "?")
                Return rtb.Text
            End Using
        End Function
    End Class

    ''' <summary>Number cells: the value is a Double shown with DecimalPlaces digits.</summary>
    <Serializable>
    Public Class NumberCellType
        Inherits EditBaseCellType

        Public Sub New()
        End Sub

        Public Property DecimalPlaces As Integer = 2
        Public Property MinimumValue As Double = -99999999999999.0R
        Public Property MaximumValue As Double = 99999999999999.0R
        Public Property ShowSeparator As Boolean

        Friend Overrides Function Format(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return String.Empty
            Dim d As Double
            If TypeOf value Is String Then
                If Not Double.TryParse(CStr(value), d) Then Return CStr(value)
            Else
                Try
                    d = Convert.ToDouble(value)
                Catch ex As Exception
                    Return Convert.ToString(value)
                End Try
            End If
            Dim places As Integer = Math.Max(0, DecimalPlaces)
            Return d.ToString(If(ShowSeparator, "N", "F") & places.ToString())
        End Function

        Friend Overrides Function Parse(ByVal text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            Dim d As Double
            If Not Double.TryParse(text, d) Then Return Nothing
            If d < MinimumValue Then d = MinimumValue
            If d > MaximumValue Then d = MaximumValue
            Return Math.Round(d, Math.Max(0, Math.Min(15, DecimalPlaces)))
        End Function

        Public Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
            FillBack(g, r, appearance)
            If value Is Nothing Then Exit Sub
            DrawText(g, r, appearance, Format(value), True, TextOrientation, WordWrap, zoomFactor)
        End Sub
    End Class

    ''' <summary>Check box cells: the value is True or False.</summary>
    <Serializable>
    Public Class CheckBoxCellType
        Inherits BaseCellType

        Public Sub New()
        End Sub

        Public Property Caption As String = String.Empty
        Public Property BackgroundImage As Picture

        Friend Overrides ReadOnly Property Editor As EditorKind
            Get
                Return EditorKind.Check
            End Get
        End Property

        Friend Overrides Function Format(ByVal value As Object) As String
            Return If(IsChecked(value), "True", "False")
        End Function

        Friend Overrides Function Parse(ByVal text As String) As Object
            Return IsChecked(text)
        End Function

        Friend Shared Function IsChecked(ByVal value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim s As String = Convert.ToString(value).Trim()
            If s.Length = 0 Then Return False
            Dim d As Double
            If Double.TryParse(s, d) Then Return d <> 0
            Return String.Equals(s, "True", StringComparison.OrdinalIgnoreCase)
        End Function

        Public Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
            FillBack(g, r, appearance)
            If BackgroundImage IsNot Nothing AndAlso BackgroundImage.Image IsNot Nothing Then
                g.DrawImage(BackgroundImage.Image, r.X, r.Y, Math.Min(r.Width, BackgroundImage.Image.Width), Math.Min(r.Height, BackgroundImage.Image.Height))
            End If
            Dim size As Integer = Math.Max(8, Math.Min(13, Math.Min(r.Width, r.Height) - 4))
            Dim boxX As Integer
            If String.IsNullOrEmpty(Caption) Then
                Select Case appearance.HorizontalAlignment
                    Case CellHorizontalAlignment.Left
                        boxX = r.X + 2
                    Case CellHorizontalAlignment.Right
                        boxX = r.Right - size - 2
                    Case Else
                        boxX = r.X + (r.Width - size) \ 2
                End Select
            Else
                boxX = r.X + 2
            End If
            Dim box As New Rectangle(boxX, r.Y + (r.Height - size) \ 2, size, size)
            ControlPaint.DrawCheckBox(g, box, If(IsChecked(value), ButtonState.Checked Or ButtonState.Flat, ButtonState.Normal Or ButtonState.Flat))
            If Not String.IsNullOrEmpty(Caption) Then
                Dim textRect As New Rectangle(box.Right + 2, r.Y, Math.Max(0, r.Right - box.Right - 2), r.Height)
                Dim app As New Appearance With {.Font = appearance.Font, .ForeColor = appearance.ForeColor,
                    .HorizontalAlignment = CellHorizontalAlignment.Left, .VerticalAlignment = CellVerticalAlignment.Center}
                DrawText(g, textRect, app, Caption, False, TextOrientation.TextHorizontal, False, zoomFactor)
            End If
        End Sub
    End Class

    ''' <summary>Drop-down list cells. EditorValue tells what the cell value holds.</summary>
    <Serializable>
    Public Class ComboBoxCellType
        Inherits BaseCellType

        Public Sub New()
        End Sub

        Public Property Items As String() = New String() {}
        Public Property ItemData As String() = New String() {}
        Public Property EditorValue As EditorValue = EditorValue.String
        Public Property ListWidth As Integer = -1
        Public Property Editable As Boolean

        Friend Overrides ReadOnly Property Editor As EditorKind
            Get
                Return EditorKind.Combo
            End Get
        End Property

        ''' <summary>The list index that a value stands for, or -1.</summary>
        Friend Function IndexOfValue(ByVal value As Object) As Integer
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse Items Is Nothing Then Return -1
            Select Case EditorValue
                Case EditorValue.Index
                    Dim i As Integer
                    If Integer.TryParse(Convert.ToString(value), i) AndAlso i >= 0 AndAlso i < Items.Length Then Return i
                    Return -1
                Case EditorValue.ItemData
                    If ItemData Is Nothing Then Return -1
                    Return Array.IndexOf(ItemData, Convert.ToString(value))
                Case Else
                    Return Array.IndexOf(Items, Convert.ToString(value))
            End Select
        End Function

        ''' <summary>The value kept for a list index.</summary>
        Friend Function ValueOfIndex(ByVal index As Integer) As Object
            If index < 0 OrElse Items Is Nothing OrElse index >= Items.Length Then Return Nothing
            Select Case EditorValue
                Case EditorValue.Index
                    Return index
                Case EditorValue.ItemData
                    If ItemData Is Nothing OrElse index >= ItemData.Length Then Return Nothing
                    Return ItemData(index)
                Case Else
                    Return Items(index)
            End Select
        End Function

        Friend Overrides Function Format(ByVal value As Object) As String
            Dim i As Integer = IndexOfValue(value)
            If i >= 0 Then Return Items(i)
            If EditorValue = EditorValue.String Then Return MyBase.Format(value)
            Return String.Empty
        End Function

        Friend Overrides Function Parse(ByVal text As String) As Object
            If Items Is Nothing Then Return Nothing
            Dim i As Integer = Array.IndexOf(Items, text)
            If i >= 0 Then Return ValueOfIndex(i)
            If EditorValue = EditorValue.String Then Return text
            Return Nothing
        End Function

        Public Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
            FillBack(g, r, appearance)
            If value Is Nothing Then Exit Sub
            DrawText(g, r, appearance, Format(value), False, TextOrientation.TextHorizontal, False, zoomFactor)
        End Sub
    End Class

    ''' <summary>Button cells; a click raises ButtonClicked.</summary>
    <Serializable>
    Public Class ButtonCellType
        Inherits BaseCellType

        Public Sub New()
        End Sub

        Public Property Text As String = String.Empty
        Public Property BackgroundStyle As BackStyle
        Public Property ButtonColor As Color = SystemColors.Control
        Public Property DarkColor As Color = SystemColors.ControlDark
        Public Property LightColor As Color = SystemColors.ControlLightLight
        Public Property TextColor As Color = SystemColors.ControlText
        Public Property ShadowSize As Integer = 1
        Public Property UseVisualStyleBackColor As Boolean = True

        Friend Overrides ReadOnly Property Editor As EditorKind
            Get
                Return EditorKind.None
            End Get
        End Property

        Public Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
            FillBack(g, r, appearance)
            Dim face As New Rectangle(r.X + 1, r.Y + 1, r.Width - 3, r.Height - 3)
            If face.Width <= 0 OrElse face.Height <= 0 Then Exit Sub
            Using b As New SolidBrush(If(UseVisualStyleBackColor, SystemColors.Control, ButtonColor))
                g.FillRectangle(b, face)
            End Using
            ' The button's edges are always drawn one pixel wide, because this stub never reads
            ' ShadowSize; in Spread, ShadowSize sets the width of the button's shadow.
            Using light As New Pen(LightColor), dark As New Pen(DarkColor)
                g.DrawLine(light, face.Left, face.Top, face.Right, face.Top)
                g.DrawLine(light, face.Left, face.Top, face.Left, face.Bottom)
                g.DrawLine(dark, face.Right, face.Top, face.Right, face.Bottom)
                g.DrawLine(dark, face.Left, face.Bottom, face.Right, face.Bottom)
            End Using
            Dim caption As String = If(String.IsNullOrEmpty(Text), Format(value), Text)
            Dim app As New Appearance With {.Font = appearance.Font, .ForeColor = If(UseVisualStyleBackColor, SystemColors.ControlText, TextColor),
                .HorizontalAlignment = CellHorizontalAlignment.Center, .VerticalAlignment = CellVerticalAlignment.Center}
            DrawText(g, face, app, caption, False, TextOrientation.TextHorizontal, False, zoomFactor)
        End Sub
    End Class

    ''' <summary>Image cells: an Image value is drawn over the cell.</summary>
    <Serializable>
    Public Class ImageCellType
        Inherits BaseCellType

        Public Sub New()
        End Sub

        Friend Overrides ReadOnly Property Editor As EditorKind
            Get
                Return EditorKind.None
            End Get
        End Property

        Public Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
            FillBack(g, r, appearance)
            Dim img As Image = TryCast(value, Image)
            If img IsNot Nothing Then g.DrawImage(img, r)
        End Sub
    End Class

    ''' <summary>Paints a cell like a column header.</summary>
    Public Class ColumnHeaderRenderer
        Implements IRenderer

        Public Property WordWrap As Boolean = True

        Public Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single) Implements IRenderer.PaintCell
            Dim app As New Appearance With {.BackColor = If(appearance.BackColor.IsEmpty, SystemColors.Control, appearance.BackColor),
                .ForeColor = appearance.ForeColor, .Font = appearance.Font, .HorizontalAlignment = CellHorizontalAlignment.Center,
                .VerticalAlignment = CellVerticalAlignment.Center}
            BaseCellType.FillBack(g, r, app)
            If value IsNot Nothing Then BaseCellType.DrawText(g, r, app, Convert.ToString(value), False, TextOrientation.TextHorizontal, WordWrap, zoomFactor)
        End Sub
    End Class

    ''' <summary>The text box put over a cell while it is edited.</summary>
    Public Class GeneralEditor
        Inherits InputTextBox

        Friend Owner As FpSpread
        Private _MarginTop As Integer
        Private _MarginRight As Integer

        Public Sub New()
            MyBase.New()
            Me.BorderStyle = BorderStyle.None
            Me.AutoSize = False
        End Sub

        ''' <summary>Space above the text; the editor is moved down inside the cell by this much.</summary>
        Public Property MarginTop As Integer
            Get
                Return _MarginTop
            End Get
            Set(ByVal value As Integer)
                _MarginTop = Math.Max(0, value)
                If Owner IsNot Nothing Then Owner.LayoutEditor()
            End Set
        End Property

        ''' <summary>Space right of the text; the editor is made narrower by this much.</summary>
        Public Property MarginRight As Integer
            Get
                Return _MarginRight
            End Get
            Set(ByVal value As Integer)
                _MarginRight = Math.Max(0, value)
                If Owner IsNot Nothing Then Owner.LayoutEditor()
            End Set
        End Property

        Public Property AcceptsArrowKeys As FarPoint.Win.SuperEdit.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.All

        Public Property TextOrientation As TextOrientation = TextOrientation.TextHorizontal

        Friend Sub ResetMargins()
            _MarginTop = 0
            _MarginRight = 0
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            If Owner IsNot Nothing AndAlso Owner.IsEditorKey(keyData) Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Owner IsNot Nothing Then Owner.ProcessEditorKeyDown(Me, e)
        End Sub

        ''' <summary>Hands a key pressed on the grid itself to this editor, as if it had been pressed here.</summary>
        Friend Sub RaiseKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
        End Sub

        ''' <summary>Hands a character typed on the grid itself to this editor and inserts it unless a handler took it.</summary>
        Friend Sub RaiseKeyPress(ByVal ch As Char)
            Dim e As New KeyPressEventArgs(ch)
            OnKeyPress(e)
            If e.Handled Then Exit Sub
            If Char.IsControl(e.KeyChar) Then
                If e.KeyChar = ChrW(8) AndAlso Me.SelectionStart > 0 AndAlso Me.SelectionLength = 0 Then
                    Dim pos As Integer = Me.SelectionStart
                    Me.Text = Me.Text.Remove(pos - 1, 1)
                    Me.SelectionStart = pos - 1
                End If
                Exit Sub
            End If
            If Me.ReadOnly Then Exit Sub
            If Me.MaxLength > 0 AndAlso Me.TextLength - Me.SelectionLength >= Me.MaxLength Then Exit Sub
            Me.SelectedText = e.KeyChar.ToString()
        End Sub
    End Class

End Namespace

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>The cell type of a cell that has none: text, with numbers to the right.</summary>
    <Serializable>
    Public Class GeneralCellType
        Inherits EditBaseCellType
    End Class

End Namespace
