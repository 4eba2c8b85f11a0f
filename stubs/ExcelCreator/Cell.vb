' Stand-in for AdvanceSoftware ExcelCreator: what Cell(...) / Pos(...) return (a cell or range)
' and its .Attr (format). Written from the callers in this code; the NuGet package ClosedXML 0.95.4
' does the work.
Imports ClosedXML.Excel
Imports XColor = ClosedXML.Excel.XLColor
Imports HA = AdvanceSoftware.ExcelCreator.HorizontalAlignment
Imports VA = AdvanceSoftware.ExcelCreator.VerticalAlignment
Imports OR_ = AdvanceSoftware.ExcelCreator.Orientation

Namespace AdvanceSoftware.ExcelCreator

    Public Class CellRange

        Private ReadOnly _range As IXLRange

        Friend Sub New(ByVal range As IXLRange)
            _range = range
        End Sub

        Public ReadOnly Property Attr As CellAttr
            Get
                Return New CellAttr(_range)
            End Get
        End Property

        ''' <summary>
        ''' Writes every cell of the range: text stays text, numbers, dates and booleans keep their
        ''' type, Nothing empties the cell. Reading gives the first cell's value, Nothing when empty.
        ''' </summary>
        Public Property Value As Object
            Get
                Dim c As IXLCell = _range.FirstCell()
                If c.IsEmpty() Then Return Nothing
                Return c.Value
            End Get
            Set(ByVal value As Object)
                For Each c As IXLCell In _range.Cells(False)
                    If value Is Nothing OrElse TypeOf value Is DBNull Then
                        c.Value = String.Empty
                    ElseIf TypeOf value Is String Then
                        ' As in Excel, a leading apostrophe marks the rest as text and is not kept.
                        Dim s As String = DirectCast(value, String)
                        c.SetValue(If(s.StartsWith("'"), s.Substring(1), s))
                    ElseIf TypeOf value Is Char Then
                        c.SetValue(value.ToString())
                    Else
                        c.Value = value
                    End If
                Next
            End Set
        End Property

        ''' <summary>
        ''' Height in points of the range's first row.
        ''' </summary>
        Public Property RowHeight As Double
            Get
                Return _range.Worksheet.Row(_range.RangeAddress.FirstAddress.RowNumber).Height
            End Get
            Set(ByVal value As Double)
                For r As Integer = _range.RangeAddress.FirstAddress.RowNumber To _range.RangeAddress.LastAddress.RowNumber
                    _range.Worksheet.Row(r).Height = value
                Next
            End Set
        End Property

        ''' <summary>
        ''' Width in characters of the range's first column.
        ''' </summary>
        Public Property ColWidth As Double
            Get
                Return _range.Worksheet.Column(_range.RangeAddress.FirstAddress.ColumnNumber).Width
            End Get
            Set(ByVal value As Double)
                For c As Integer = _range.RangeAddress.FirstAddress.ColumnNumber To _range.RangeAddress.LastAddress.ColumnNumber
                    _range.Worksheet.Column(c).Width = value
                Next
            End Set
        End Property

        ''' <summary>
        ''' Empties the cells and takes away their formats.
        ''' </summary>
        Public Sub Clear()
            _range.Clear(XLClearOptions.All)
        End Sub

    End Class

    Public Class CellAttr

        Private ReadOnly _range As IXLRange

        Friend Sub New(ByVal range As IXLRange)
            _range = range
        End Sub

        Public Sub LineTop(Optional ByVal enmStyle As BorderStyle = BorderStyle.Thin, Optional ByVal enmColor As xlColor = xlColor.Black)
            SetEdge(_range.FirstRow().Style.Border, BoxType.Top, enmStyle, enmColor)
        End Sub

        Public Sub LineBottom(Optional ByVal enmStyle As BorderStyle = BorderStyle.Thin, Optional ByVal enmColor As xlColor = xlColor.Black)
            SetEdge(_range.LastRow().Style.Border, BoxType.Bottom, enmStyle, enmColor)
        End Sub

        Public Sub LineLeft(Optional ByVal enmStyle As BorderStyle = BorderStyle.Thin, Optional ByVal enmColor As xlColor = xlColor.Black)
            SetEdge(_range.FirstColumn().Style.Border, BoxType.Left, enmStyle, enmColor)
        End Sub

        Public Sub LineRight(Optional ByVal enmStyle As BorderStyle = BorderStyle.Thin, Optional ByVal enmColor As xlColor = xlColor.Black)
            SetEdge(_range.LastColumn().Style.Border, BoxType.Right, enmStyle, enmColor)
        End Sub

        ''' <summary>
        ''' Diagonal from bottom left to top right in each cell.
        ''' </summary>
        Public Sub LineRightUp(Optional ByVal enmStyle As BorderStyle = BorderStyle.Thin, Optional ByVal enmColor As xlColor = xlColor.Black)
            With _range.Style.Border
                .DiagonalUp = True
                .DiagonalBorder = Book.ToXLBorder(enmStyle)
                .DiagonalBorderColor = If(Book.ToXLColor(enmColor), XColor.Black)
            End With
        End Sub

        Public Sub Box(Optional ByVal enmType As BoxType = BoxType.Box, Optional ByVal enmStyle As BorderStyle = BorderStyle.Thin, Optional ByVal enmColor As xlColor = xlColor.Black)
            Select Case enmType
                Case BoxType.Left : LineLeft(enmStyle, enmColor)
                Case BoxType.Right : LineRight(enmStyle, enmColor)
                Case BoxType.Top : LineTop(enmStyle, enmColor)
                Case BoxType.Bottom : LineBottom(enmStyle, enmColor)
                Case Else
                    LineTop(enmStyle, enmColor)
                    LineBottom(enmStyle, enmColor)
                    LineLeft(enmStyle, enmColor)
                    LineRight(enmStyle, enmColor)
                    If enmType = BoxType.Ltc Then
                        _range.Style.Border.InsideBorder = Book.ToXLBorder(enmStyle)
                        _range.Style.Border.InsideBorderColor = If(Book.ToXLColor(enmColor), XColor.Black)
                    End If
            End Select
        End Sub

        Private Shared Sub SetEdge(ByVal b As IXLBorder, ByVal enmEdge As BoxType, ByVal enmStyle As BorderStyle, ByVal enmColor As xlColor)
            Dim s As XLBorderStyleValues = Book.ToXLBorder(enmStyle)
            Dim c As XColor = If(Book.ToXLColor(enmColor), XColor.Black)
            Select Case enmEdge
                Case BoxType.Top : b.TopBorder = s : b.TopBorderColor = c
                Case BoxType.Bottom : b.BottomBorder = s : b.BottomBorderColor = c
                Case BoxType.Left : b.LeftBorder = s : b.LeftBorderColor = c
                Case BoxType.Right : b.RightBorder = s : b.RightBorderColor = c
            End Select
        End Sub

        Public WriteOnly Property MergeCells As Boolean
            Set(ByVal value As Boolean)
                If value Then
                    _range.Merge()
                Else
                    _range.Unmerge()
                End If
            End Set
        End Property

        Public Property HorizontalAlignment As HorizontalAlignment
            Get
                Select Case _range.Style.Alignment.Horizontal
                    Case XLAlignmentHorizontalValues.Left : Return HA.Left
                    Case XLAlignmentHorizontalValues.Center : Return HA.Center
                    Case XLAlignmentHorizontalValues.Right : Return HA.Right
                    Case XLAlignmentHorizontalValues.Justify : Return HA.Justify
                    Case XLAlignmentHorizontalValues.CenterContinuous : Return HA.centering
                    Case Else : Return HA.General
                End Select
            End Get
            Set(ByVal value As HorizontalAlignment)
                Select Case value
                    Case HA.Left : _range.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Left
                    Case HA.Center : _range.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
                    Case HA.Right : _range.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Right
                    Case HA.Justify : _range.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Justify
                    Case HA.centering : _range.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.CenterContinuous
                    Case Else : _range.Style.Alignment.Horizontal = XLAlignmentHorizontalValues.General
                End Select
            End Set
        End Property

        Public WriteOnly Property VerticalAlignment As VerticalAlignment
            Set(ByVal value As VerticalAlignment)
                Select Case value
                    Case VA.Top : _range.Style.Alignment.Vertical = XLAlignmentVerticalValues.Top
                    Case VA.Center : _range.Style.Alignment.Vertical = XLAlignmentVerticalValues.Center
                    Case VA.Justify : _range.Style.Alignment.Vertical = XLAlignmentVerticalValues.Justify
                    Case VA.VerticalAlignment_Distributed : _range.Style.Alignment.Vertical = XLAlignmentVerticalValues.Distributed
                    Case Else : _range.Style.Alignment.Vertical = XLAlignmentVerticalValues.Bottom
                End Select
            End Set
        End Property

        ''' <summary>
        ''' An xlColor (XlsCreator callers) or a System.Drawing.Color (XlsxCreator callers).
        ''' </summary>
        Public WriteOnly Property FontColor As Object
            Set(ByVal value As Object)
                _range.Style.Font.FontColor = If(Book.ToXLColor(value), XColor.Black)
            End Set
        End Property

        ''' <summary>
        ''' Fill colour, an xlColor or a System.Drawing.Color; Automatic takes the fill away.
        ''' </summary>
        Public WriteOnly Property BackColor As Object
            Set(ByVal value As Object)
                Dim c As XColor = Book.ToXLColor(value)
                If c Is Nothing Then
                    _range.Style.Fill.PatternType = XLFillPatternValues.None
                Else
                    _range.Style.Fill.BackgroundColor = c
                End If
            End Set
        End Property

        Public WriteOnly Property FontPoint As Double
            Set(ByVal value As Double)
                _range.Style.Font.FontSize = value
            End Set
        End Property

        Public WriteOnly Property FontName As String
            Set(ByVal value As String)
                _range.Style.Font.FontName = value
            End Set
        End Property

        ''' <summary>
        ''' Bits as in System.Drawing.FontStyle: 1 bold, 2 italic, 4 underline, 8 strike-out.
        ''' </summary>
        Public WriteOnly Property FontStyle As FontStyle
            Set(ByVal value As FontStyle)
                Dim v As Integer = CInt(value)
                _range.Style.Font.Bold = (v And 1) <> 0
                _range.Style.Font.Italic = (v And 2) <> 0
                _range.Style.Font.Underline = If((v And 4) <> 0, XLFontUnderlineValues.Single, XLFontUnderlineValues.None)
                _range.Style.Font.Strikethrough = (v And 8) <> 0
            End Set
        End Property

        Public WriteOnly Property WrapText As Boolean
            Set(ByVal value As Boolean)
                _range.Style.Alignment.WrapText = value
            End Set
        End Property

        Public WriteOnly Property Orientation As Orientation
            Set(ByVal value As Orientation)
                Select Case value
                    Case OR_.Vertical : _range.Style.Alignment.TextRotation = 255
                    Case OR_.xlOrientUpward : _range.Style.Alignment.TextRotation = 90
                    Case Else : _range.Style.Alignment.TextRotation = 0
                End Select
            End Set
        End Property

        Public WriteOnly Property ShrinkToFit As Boolean
            Set(ByVal value As Boolean)
                _range.Style.Alignment.ShrinkToFit = value
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return _range.Style.Protection.Locked
            End Get
            Set(ByVal value As Boolean)
                _range.Style.Protection.Locked = value
            End Set
        End Property

    End Class

End Namespace
