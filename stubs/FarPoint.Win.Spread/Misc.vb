' Stand-in for FarPoint Spread for Windows Forms (a plain grid), written from this program's calls.
' This file: appearance, styles, renderers, scroll bars, printing settings and the small helper
' classes of FarPoint.Win.Spread.

Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>Space between the cell edge and its text.</summary>
    <Serializable>
    Public Class CellPadding
        Public Sub New()
        End Sub

        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub

        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Class

    ''' <summary>The look of one cell as handed to PaintCell.</summary>
    Public Class Appearance
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property CellPadding As CellPadding = New CellPadding()
    End Class

    ''' <summary>A set of style settings; an empty colour or Nothing means "not set".</summary>
    Public Class StyleInfo
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property CellType As ICellType
        Public Property Border As IBorder
        Public Property Renderer As IRenderer
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property ImeMode As ImeMode = ImeMode.NoControl
        Public Property Locked As Boolean
        Public Property TabStop As Boolean = True
    End Class

    ''' <summary>Paints the content of a cell. Cell types are renderers too.</summary>
    Public Interface IRenderer
        Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
    End Interface

    ''' <summary>Draws the mark around the active cell.</summary>
    Public Interface IFocusIndicatorRenderer
    End Interface

    Public Class DefaultFocusIndicatorRenderer
        Implements IFocusIndicatorRenderer

        Public Sub New()
            Me.New(2)
        End Sub

        Public Sub New(ByVal thickness As Integer)
            Me.Thickness = thickness
        End Sub

        Public ReadOnly Property Thickness As Integer
    End Class

    Public Class SolidFocusIndicatorRenderer
        Implements IFocusIndicatorRenderer

        Public Sub New(ByVal color As Color, ByVal thickness As Integer)
            Me.Color = color
            Me.Thickness = thickness
        End Sub

        Public ReadOnly Property Color As Color
        Public ReadOnly Property Thickness As Integer
    End Class

    ''' <summary>The look of the parts of the control outside the cells.</summary>
    Public Interface IInterfaceRenderer
    End Interface

    Public Class EnhancedInterfaceRenderer
        Implements IInterfaceRenderer
        Public Property GrayAreaColor As Color = SystemColors.ControlDark
    End Class

    Public Interface IScrollBarRenderer
    End Interface

    Public Class DefaultScrollBarRenderer
        Implements IScrollBarRenderer

        Public Shared ReadOnly Property [Default] As DefaultScrollBarRenderer = New DefaultScrollBarRenderer()
    End Class

    ''' <summary>The buttons of a scroll bar, given as a comma separated list of names.</summary>
    Public Class FpScrollBarButtonCollection
        Public Sub New(ByVal buttons As String)
            Me.Buttons = buttons
        End Sub

        Public ReadOnly Property Buttons As String
    End Class

    Public Class SpreadHScrollBar
        Inherits HScrollBar
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Renderer As IScrollBarRenderer
    End Class

    Public Class SpreadVScrollBar
        Inherits VScrollBar
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Renderer As IScrollBarRenderer
    End Class

    ''' <summary>The sheet tabs; the grid shows no tabs, so only the settings are kept.</summary>
    Public Class TabStrip
        Public Property ButtonPolicy As TabStripButtonPolicy
    End Class

    ''' <summary>The grid line drawn between cells.</summary>
    <Serializable>
    Public Class GridLine
        ''' <summary>
        ''' This stub takes the highlight and shadow colours but does not store them, so its
        ''' GridLine has no HighlightColor or ShadowColor, unlike Spread's GridLine, which keeps
        ''' both as properties.
        ''' </summary>
        Public Sub New(ByVal type As GridLineType, ByVal color As Color, ByVal highlightColor As Color, ByVal shadowColor As Color, ByVal width As Integer)
            Me.Type = type
            Me.Color = color
            Me.Width = width
        End Sub

        Public ReadOnly Property Type As GridLineType
        Public ReadOnly Property Color As Color
        Public ReadOnly Property Width As Integer
    End Class

    ''' <summary>The style of every n-th row.</summary>
    Public Class AlternatingRow
        Public Property BackColor As Color
        Public Property ForeColor As Color
    End Class

    Public Class AlternatingRows
        Private ReadOnly _Items As New List(Of AlternatingRow) From {New AlternatingRow()}

        ''' <summary>How many row styles alternate; asking for index n makes at least n + 1.</summary>
        Public Property Count As Integer
            Get
                Return _Items.Count
            End Get
            Set(ByVal value As Integer)
                If value < 1 Then value = 1
                While _Items.Count < value
                    _Items.Add(New AlternatingRow())
                End While
                While _Items.Count > value
                    _Items.RemoveAt(_Items.Count - 1)
                End While
            End Set
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As AlternatingRow
            Get
                Return [Get](index)
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As AlternatingRow
            If index + 1 > _Items.Count Then Count = index + 1
            Return _Items(index)
        End Function

        Friend Function ForRow(ByVal row As Integer) As AlternatingRow
            Return _Items(row Mod _Items.Count)
        End Function
    End Class

    Public Class PrintMargin
        Public Property Top As Integer
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
        Public Property Header As Integer
        Public Property Footer As Integer
    End Class

    ''' <summary>Settings for printing a sheet.</summary>
    Public Class PrintInfo
        Public Property PaperSize As System.Drawing.Printing.PaperSize
        Public Property Printer As String
        Public Property ZoomFactor As Single = 1.0F
        Public Property Orientation As PrintOrientation = PrintOrientation.Auto
        Public Property ShowPrintDialog As Boolean
        Public Property Preview As Boolean
        Public Property Colors As Color()
        Public Property Header As String
        Public Property Footer As String
        Public Property Margin As PrintMargin = New PrintMargin()
    End Class

    ''' <summary>The grid as the actions see it: the control that owns it and its sheets.</summary>
    Public Class SpreadView
        Friend Sub New(ByVal owner As FpSpread)
            Me.Owner = owner
        End Sub

        Public ReadOnly Property Owner As FpSpread

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return Owner.Sheets
            End Get
        End Property

        Public ReadOnly Property ActiveSheetIndex As Integer
            Get
                Return Owner.ActiveSheetIndex
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As SheetView
            Get
                Return Owner.ActiveSheet
            End Get
        End Property
    End Class

    ''' <summary>The sheets of a grid.</summary>
    Public Class SheetViewCollection
        Implements IEnumerable(Of SheetView)

        Private ReadOnly _Owner As FpSpread
        Private ReadOnly _Items As New List(Of SheetView)

        Friend Sub New(ByVal owner As FpSpread)
            _Owner = owner
        End Sub

        ''' <summary>The sheet the grid made by itself before any sheet was added; it gives way to the first added sheet.</summary>
        Friend ImplicitSheet As SheetView

        Public ReadOnly Property Count As Integer
            Get
                Return _Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SheetView
            Get
                Return _Items(index)
            End Get
        End Property

        Public Function Add(ByVal sheet As SheetView) As Integer
            DropImplicit()
            sheet.Parent = _Owner
            _Items.Add(sheet)
            _Owner.SheetsChanged()
            Return _Items.Count - 1
        End Function

        Public Sub AddRange(ByVal sheets As SheetView())
            DropImplicit()
            For Each s As SheetView In sheets
                s.Parent = _Owner
                _Items.Add(s)
            Next
            _Owner.SheetsChanged()
        End Sub

        Public Sub RemoveAt(ByVal index As Integer)
            _Items.RemoveAt(index)
            _Owner.SheetsChanged()
        End Sub

        Public Sub Remove(ByVal sheet As SheetView)
            _Items.Remove(sheet)
            _Owner.SheetsChanged()
        End Sub

        Public Sub Clear()
            _Items.Clear()
            _Owner.SheetsChanged()
        End Sub

        Public Function IndexOf(ByVal sheet As SheetView) As Integer
            Return _Items.IndexOf(sheet)
        End Function

        Friend Sub AddImplicit(ByVal sheet As SheetView)
            sheet.Parent = _Owner
            _Items.Add(sheet)
            ImplicitSheet = sheet
        End Sub

        Private Sub DropImplicit()
            If ImplicitSheet IsNot Nothing Then
                _Items.Remove(ImplicitSheet)
                ImplicitSheet = Nothing
            End If
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of SheetView) Implements IEnumerable(Of SheetView).GetEnumerator
            Return _Items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _Items.GetEnumerator()
        End Function
    End Class

End Namespace
