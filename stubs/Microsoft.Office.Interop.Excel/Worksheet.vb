' Stand-in for Microsoft.Office.Interop.Excel: Worksheet, Range and the objects hanging on a range
' (Font, Characters, Interior, Validation, PageSetup, ChartObject). Written from the callers in this
' code; the NuGet package ClosedXML 0.95.4 holds the sheet. Positions and sizes are in points.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class _Worksheet

        Friend ReadOnly Book As _Workbook
        Friend ReadOnly WS As IXLWorksheet

        Friend Sub New(ByVal book As _Workbook, ByVal ws As IXLWorksheet)
            Me.Book = book
            Me.WS = ws
        End Sub

        ''' <summary>
        ''' The cell or range at an A1 address.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Cell1 As Object) As Range
            Get
                Return Range(Cell1)
            End Get
        End Property

        ''' <summary>
        ''' A1 address, or two corner cells.
        ''' </summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim r1 As Range = If(TypeOf Cell1 Is Range, DirectCast(Cell1, Range), Excel.Range.FromAddress(Me, CStr(Cell1)))
                If Cell2 Is Nothing Then Return r1
                Dim r2 As Range = If(TypeOf Cell2 Is Range, DirectCast(Cell2, Range), Excel.Range.FromAddress(Me, CStr(Cell2)))
                Return New Range(Me, Math.Min(r1.Row1, r2.Row1), Math.Min(r1.Col1, r2.Col1), Math.Max(r1.Row2, r2.Row2), Math.Max(r1.Col2, r2.Col2), RangeKind.Cells)
            End Get
        End Property

        ''' <summary>
        ''' Protects the sheet; with Contents:=False the cells stay open (only drawings are meant).
        ''' </summary>
        Public Sub Protect(Optional ByVal Password As Object = Nothing, Optional ByVal DrawingObjects As Object = Nothing, Optional ByVal Contents As Object = Nothing, Optional ByVal Scenarios As Object = Nothing)
            ' Returns before protecting anything whenever Contents is False, and DrawingObjects
            ' and Scenarios are ignored; Excel still protects the sheet in that case, covering
            ' drawing objects and scenarios as those arguments ask.
            If Contents IsNot Nothing AndAlso Not CBool(Contents) Then Return
            If Password Is Nothing Then
                WS.Protect()
            Else
                WS.Protect(CStr(Password))
            End If
        End Sub

    End Class

    Public Class Worksheet
        Inherits _Worksheet

        Friend Sub New(ByVal book As _Workbook, ByVal ws As IXLWorksheet)
            MyBase.New(book, ws)
        End Sub

        Public Property Name As String
            Get
                Return WS.Name
            End Get
            Set(ByVal value As String)
                WS.Name = value
            End Set
        End Property

        ''' <summary>
        ''' 1-based position among the book's sheets.
        ''' </summary>
        Public ReadOnly Property Index As Integer
            Get
                Return WS.Position
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, RangeKind.Cells)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, RangeKind.Rows)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, RangeKind.Columns)
            End Get
        End Property

        Public ReadOnly Property Shapes As Shapes
            Get
                If Not Book.ShapeLists.ContainsKey(WS) Then Book.ShapeLists.Add(WS, New List(Of Shape))
                Return New Shapes(Me, Book.ShapeLists(WS))
            End Get
        End Property

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return New PageSetup(WS)
            End Get
        End Property

        ''' <summary>
        ''' Charts are not kept by the stand-in's books, so this is an empty chart to act on.
        ''' </summary>
        Public Function ChartObjects(Optional ByVal Index As Object = Nothing) As ChartObject
            ' The Index argument is ignored and a new do-nothing chart object comes back even when
            ' the sheet has no chart; in Excel, asking for a chart that does not exist raises an
            ' error.
            Return New ChartObject()
        End Function

        Public Sub Activate()
            WS.SetTabActive()
        End Sub

        Public Sub Unprotect(Optional ByVal Password As Object = Nothing)
            If Password Is Nothing Then
                WS.Unprotect()
            Else
                WS.Unprotect(CStr(Password))
            End If
        End Sub

        ''' <summary>
        ''' Copies the sheet after (or before) the sheet given by name or object; the copy gets a
        ''' free name and becomes the last one looked up by position.
        ''' </summary>
        Public Sub Copy(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing)
            ' With neither Before nor After, this stub appends the copy to the same book; Excel
            ' instead puts the copy into a new workbook.
            Dim target As Object = If(After, Before)
            Dim intPos As Integer = Book.WB.Worksheets.Count + 1
            If target IsNot Nothing Then
                Dim ws As IXLWorksheet = If(TypeOf target Is Worksheet, DirectCast(target, Worksheet).WS, Book.WB.Worksheet(CStr(target)))
                intPos = ws.Position + If(After IsNot Nothing, 1, 0)
            End If
            Dim strName As String = WS.Name
            Dim n As Integer = 2
            Do While Book.WB.Worksheets.Contains(strName & " (" & n & ")")
                n += 1
            Loop
            WS.CopyTo(strName & " (" & n & ")", intPos)
        End Sub

    End Class

    Friend Enum RangeKind
        Cells
        Rows
        Columns
    End Enum

    ''' <summary>
    ''' A block of cells (rows and columns from 1). Rows and Columns give ranges whose items are
    ''' whole rows or columns.
    ''' </summary>
    Public Class Range

        Friend ReadOnly Sheet As _Worksheet
        Friend ReadOnly Row1 As Integer
        Friend ReadOnly Col1 As Integer
        Friend ReadOnly Row2 As Integer
        Friend ReadOnly Col2 As Integer
        Private ReadOnly _kind As RangeKind

        Friend Sub New(ByVal sheet As _Worksheet, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer, ByVal kind As RangeKind)
            Me.Sheet = sheet
            Row1 = r1 : Col1 = c1 : Row2 = r2 : Col2 = c2
            _kind = kind
        End Sub

        Friend Shared Function FromAddress(ByVal sheet As _Worksheet, ByVal strAddress As String) As Range
            Dim a As IXLRangeAddress = sheet.WS.Range(strAddress.Replace("$", "")).RangeAddress
            Return New Range(sheet, a.FirstAddress.RowNumber, a.FirstAddress.ColumnNumber, a.LastAddress.RowNumber, a.LastAddress.ColumnNumber, RangeKind.Cells)
        End Function

        Private ReadOnly Property XL As IXLRange
            Get
                Return Sheet.WS.Range(Row1, Col1, Row2, Col2)
            End Get
        End Property

        ''' <summary>
        ''' Cells(row, column) counted from the range's corner; Rows(i) / Columns(i) give a whole
        ''' row or column (a column also by letter).
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Range
            Get
                Select Case _kind
                    Case RangeKind.Rows
                        Dim r As Integer = Row1 + CInt(RowIndex) - 1
                        Return New Range(Sheet, r, Col1, r, Col2, RangeKind.Cells)
                    Case RangeKind.Columns
                        Dim c As Integer = If(TypeOf RowIndex Is String, XLHelper.GetColumnNumberFromLetter(CStr(RowIndex)), CInt(RowIndex)) + Col1 - 1
                        Return New Range(Sheet, Row1, c, Row2, c, RangeKind.Cells)
                    Case Else
                        If ColumnIndex Is Nothing AndAlso TypeOf RowIndex Is String Then Return FromAddress(Sheet, CStr(RowIndex))
                        If ColumnIndex Is Nothing Then
                            ' One number counts cells row by row.
                            Dim i As Integer = CInt(RowIndex) - 1
                            Dim w As Integer = Col2 - Col1 + 1
                            Return New Range(Sheet, Row1 + i \ w, Col1 + i Mod w, Row1 + i \ w, Col1 + i Mod w, RangeKind.Cells)
                        End If
                        Dim rr As Integer = Row1 + CInt(RowIndex) - 1
                        Dim cc As Integer = Col1 + CInt(ColumnIndex) - 1
                        Return New Range(Sheet, rr, cc, rr, cc, RangeKind.Cells)
                End Select
            End Get
        End Property

        ''' <summary>
        ''' The first cell's value (Nothing when empty); setting writes every cell, reading text as
        ''' Excel does (numbers and dates are recognised).
        ''' </summary>
        Public Property Value As Object
            Get
                Dim c As IXLCell = Sheet.WS.Cell(Row1, Col1)
                ' Only the first cell is read, even for a range of many cells; Excel returns a
                ' two-dimensional array of all the values for such a range.
                If c.IsEmpty() Then Return Nothing
                Return c.Value
            End Get
            Set(ByVal value As Object)
                For Each c As IXLCell In XL.Cells(False)
                    c.Value = If(value Is Nothing OrElse TypeOf value Is DBNull, String.Empty, value)
                Next
            End Set
        End Property

        Public Property Value2 As Object
            Get
                ' Returns exactly what Value returns; in Excel, Value2 differs from Value by
                ' giving dates and currency as plain Double values.
                Return Value
            End Get
            Set(ByVal value As Object)
                Me.Value = value
            End Set
        End Property

        Public Sub ClearContents()
            XL.Clear(XLClearOptions.Contents)
        End Sub

        Public ReadOnly Property Locked As Object
            Get
                Return Sheet.WS.Cell(Row1, Col1).Style.Protection.Locked
            End Get
        End Property

        Public WriteOnly Property ShrinkToFit As Object
            Set(ByVal value As Object)
                XL.Style.Alignment.ShrinkToFit = CBool(value)
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(XL.Style.Font)
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(XL)
            End Get
        End Property

        Public ReadOnly Property Validation As Validation
            Get
                Return New Validation(XL)
            End Get
        End Property

        ''' <summary>
        ''' Part of the first cell's text, from Start (counted from 1) for Length characters.
        ''' </summary>
        Public ReadOnly Property Characters(Optional ByVal Start As Object = Nothing, Optional ByVal Length As Object = Nothing) As Characters
            Get
                Return New Characters(Sheet.WS.Cell(Row1, Col1), If(Start Is Nothing, 1, CInt(Start)), If(Length Is Nothing, -1, CInt(Length)))
            End Get
        End Property

        ''' <summary>
        ''' Distance from the sheet's left edge.
        ''' </summary>
        Public ReadOnly Property Left As Double
            Get
                Dim d As Double = 0
                For c As Integer = 1 To Col1 - 1
                    d += ColumnPoints(c)
                Next
                Return d
            End Get
        End Property

        Public ReadOnly Property Top As Double
            Get
                Dim d As Double = 0
                For r As Integer = 1 To Row1 - 1
                    d += Sheet.WS.Row(r).Height
                Next
                Return d
            End Get
        End Property

        Public ReadOnly Property Width As Double
            Get
                Dim d As Double = 0
                ' At most 256 columns are added up (and at most 1024 rows in Height), so a larger
                ' range measures less here than in Excel, which sums the whole range.
                For c As Integer = Col1 To Math.Min(Col2, Col1 + 255)
                    d += ColumnPoints(c)
                Next
                Return d
            End Get
        End Property

        Public ReadOnly Property Height As Double
            Get
                Dim d As Double = 0
                For r As Integer = Row1 To Math.Min(Row2, Row1 + 1023)
                    d += Sheet.WS.Row(r).Height
                Next
                Return d
            End Get
        End Property

        ''' <summary>
        ''' Height in points of the first row.
        ''' </summary>
        Public Property RowHeight As Double
            Get
                Return Sheet.WS.Row(Row1).Height
            End Get
            Set(ByVal value As Double)
                For r As Integer = Row1 To Row2
                    Sheet.WS.Row(r).Height = value
                Next
            End Set
        End Property

        ''' <summary>
        ''' Width of the first column in characters.
        ''' </summary>
        Public Property ColumnWidth As Double
            Get
                Return Sheet.WS.Column(Col1).Width
            End Get
            Set(ByVal value As Double)
                For c As Integer = Col1 To Col2
                    Sheet.WS.Column(c).Width = value
                Next
            End Set
        End Property

        ''' <summary>
        ''' Fits the heights of the range's rows to their text.
        ''' </summary>
        Public Sub AutoFit()
            ' Row heights are always fitted, even for a range taken from Columns; on columns,
            ' Excel fits the column widths instead.
            For r As Integer = Row1 To Row2
                Sheet.WS.Row(r).AdjustToContents()
            Next
        End Sub

        ''' <summary>
        ''' A width in characters as points, by Excel's rule for a 7-pixel digit.
        ''' </summary>
        Private Function ColumnPoints(ByVal intCol As Integer) As Double
            Dim w As Double = Sheet.WS.Column(intCol).Width
            Return Math.Truncate(((256 * w + Math.Truncate(128 / 7)) / 256) * 7) * 0.75
        End Function

    End Class

    ''' <summary>
    ''' Font of cells, of part of a cell's text, or of a text box.
    ''' </summary>
    Public Class Font

        Private ReadOnly _fonts As IXLFontBase()
        Private ReadOnly _shape As Shape

        Friend Sub New(ByVal ParamArray fonts As IXLFontBase())
            _fonts = fonts
        End Sub

        Friend Sub New(ByVal shape As Shape)
            _shape = shape
        End Sub

        Public Property Name As Object
            Get
                Return If(_shape IsNot Nothing, _shape.FontName, _fonts.FirstOrDefault()?.FontName)
            End Get
            Set(ByVal value As Object)
                If _shape IsNot Nothing Then
                    _shape.FontName = CStr(value)
                Else
                    For Each f As IXLFontBase In _fonts : f.FontName = CStr(value) : Next
                End If
            End Set
        End Property

        Public Property Size As Object
            Get
                Return If(_shape IsNot Nothing, _shape.FontSize, _fonts.FirstOrDefault()?.FontSize)
            End Get
            Set(ByVal value As Object)
                If _shape IsNot Nothing Then
                    _shape.FontSize = CDbl(value)
                Else
                    For Each f As IXLFontBase In _fonts : f.FontSize = CDbl(value) : Next
                End If
            End Set
        End Property

        ''' <summary>
        ''' True, or msoTrue (-1), for bold.
        ''' </summary>
        Public WriteOnly Property Bold As Object
            Set(ByVal value As Object)
                If _shape IsNot Nothing Then
                    _shape.FontBold = CBool(value)
                Else
                    For Each f As IXLFontBase In _fonts : f.Bold = CBool(value) : Next
                End If
            End Set
        End Property

        ''' <summary>
        ''' Style name as Excel shows it in Japanese: 標準, 太字, 斜体, 太字 斜体.
        ''' </summary>
        Public WriteOnly Property FontStyle As Object
            Set(ByVal value As Object)
                Dim s As String = CStr(value)
                Dim blnBold As Boolean = s.Contains("太字") OrElse s.IndexOf("Bold", StringComparison.OrdinalIgnoreCase) >= 0
                Dim blnItalic As Boolean = s.Contains("斜体") OrElse s.IndexOf("Italic", StringComparison.OrdinalIgnoreCase) >= 0
                If _shape IsNot Nothing Then
                    ' For a text box only bold is applied, so any italic in the style name is
                    ' dropped; Excel applies both bold and italic to shape text.
                    _shape.FontBold = blnBold
                Else
                    For Each f As IXLFontBase In _fonts
                        f.Bold = blnBold
                        f.Italic = blnItalic
                    Next
                End If
            End Set
        End Property

        ''' <summary>
        ''' Entry 1 to 56 of Excel's palette.
        ''' </summary>
        Public WriteOnly Property ColorIndex As Object
            Set(ByVal value As Object)
                SetColor(Palette.FromIndex(CInt(value)))
            End Set
        End Property

        ''' <summary>
        ''' An RGB value as made by RGB(r, g, b), or a System.Drawing.Color.
        ''' </summary>
        Public WriteOnly Property Color As Object
            Set(ByVal value As Object)
                SetColor(Palette.FromObject(value))
            End Set
        End Property

        Private Sub SetColor(ByVal c As System.Drawing.Color)
            If _shape IsNot Nothing Then
                _shape.FontColor = c
            Else
                For Each f As IXLFontBase In _fonts : f.FontColor = XLColor.FromColor(c) : Next
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Text of a text box, or part of a cell's text (for its font).
    ''' </summary>
    Public Class Characters

        Private ReadOnly _cell As IXLCell
        Private ReadOnly _start As Integer
        Private ReadOnly _length As Integer
        Private ReadOnly _shape As Shape

        Friend Sub New(ByVal cell As IXLCell, ByVal intStart As Integer, ByVal intLength As Integer)
            _cell = cell
            _start = intStart
            _length = intLength
        End Sub

        Friend Sub New(ByVal shape As Shape)
            _shape = shape
        End Sub

        Public Property Text As String
            Get
                ' The whole cell text is read and written, whatever Start and Length say; in
                ' Excel, Characters(Start, Length).Text covers only that part of the text.
                Return If(_shape IsNot Nothing, _shape.Text, _cell.GetString())
            End Get
            Set(ByVal value As String)
                If _shape IsNot Nothing Then
                    _shape.Text = value
                Else
                    _cell.SetValue(value)
                End If
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                If _shape IsNot Nothing Then Return New Font(_shape)
                Dim strText As String = _cell.GetString()
                Dim intStart As Integer = Math.Min(Math.Max(_start - 1, 0), strText.Length)
                Dim intLength As Integer = If(_length < 0, strText.Length - intStart, Math.Min(_length, strText.Length - intStart))
                If intLength <= 0 Then Return New Font(New IXLFontBase() {})
                Return New Font(_cell.RichText.Substring(intStart, intLength).Cast(Of IXLFontBase)().ToArray())
            End Get
        End Property

    End Class

    Public Class Interior

        Private ReadOnly _range As IXLRange

        Friend Sub New(ByVal range As IXLRange)
            _range = range
        End Sub

        ''' <summary>
        ''' Fill colour: an RGB value as made by RGB(r, g, b), or a System.Drawing.Color.
        ''' </summary>
        Public WriteOnly Property Color As Object
            Set(ByVal value As Object)
                _range.Style.Fill.BackgroundColor = XLColor.FromColor(Palette.FromObject(value))
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Input rule of a range, written as an Excel data validation.
    ''' </summary>
    Public Class Validation

        Private ReadOnly _range As IXLRange

        Friend Sub New(ByVal range As IXLRange)
            _range = range
        End Sub

        Private ReadOnly Property Rule As IXLDataValidation
            Get
                Return _range.SetDataValidation()
            End Get
        End Property

        Public Sub Add(ByVal Type As XlDVType, Optional ByVal AlertStyle As Object = Nothing, Optional ByVal [Operator] As Object = Nothing, Optional ByVal Formula1 As Object = Nothing, Optional ByVal Formula2 As Object = Nothing)
            Dim dv As IXLDataValidation = Rule
            Dim strFormula1 As String = If(Formula1 Is Nothing, String.Empty, CStr(Formula1))
            Select Case Type
                Case XlDVType.xlValidateList
                    ' A list given as text ("A,B,C") is quoted; a reference or formula is not.
                    If strFormula1.StartsWith("=") Then
                        dv.List(strFormula1.Substring(1), True)
                    Else
                        dv.List("""" & strFormula1 & """", True)
                    End If
                Case XlDVType.xlValidateTextLength
                    Dim intMax As Integer = CInt(Val(strFormula1.TrimStart("="c)))
                    ' Only the less-or-equal and equal operators are kept; every other operator
                    ' becomes Between, with Formula2 or 0 as the second bound, whereas Excel
                    ' honours each operator.
                    Select Case CInt(If([Operator], XlFormatConditionOperator.xlBetween))
                        Case XlFormatConditionOperator.xlLessEqual : dv.TextLength.EqualOrLessThan(intMax)
                        Case XlFormatConditionOperator.xlEqual : dv.TextLength.EqualTo(intMax)
                        Case Else : dv.TextLength.Between(intMax, CInt(Val(CStr(If(Formula2, "0")).TrimStart("="c))))
                    End Select
                ' Every other validation type, such as whole number, decimal or date, becomes a
                ' custom formula and Operator is ignored; Excel applies the type's own comparison.
                Case Else
                    dv.Custom(strFormula1.TrimStart("="c))
            End Select
            If AlertStyle IsNot Nothing AndAlso CInt(AlertStyle) = XlDVAlertStyle.xlValidAlertInformation Then
                dv.ErrorStyle = XLErrorStyle.Information
            Else
                dv.ErrorStyle = XLErrorStyle.Stop
            End If
            dv.ShowErrorMessage = True
        End Sub

        Public WriteOnly Property ErrorMessage As String
            Set(ByVal value As String)
                Rule.ErrorMessage = value
            End Set
        End Property

        Public WriteOnly Property ErrorTitle As String
            Set(ByVal value As String)
                Rule.ErrorTitle = value
            End Set
        End Property

        Public WriteOnly Property ShowError As Boolean
            Set(ByVal value As Boolean)
                Rule.ShowErrorMessage = value
            End Set
        End Property

    End Class

    Public Class PageSetup

        Private ReadOnly _ws As IXLWorksheet

        Friend Sub New(ByVal ws As IXLWorksheet)
            _ws = ws
        End Sub

        ''' <summary>
        ''' Rows printed on every page, as "$2:$4".
        ''' </summary>
        Public WriteOnly Property PrintTitleRows As String
            Set(ByVal value As String)
                ' An empty string cannot be split into row numbers, so CInt fails here; in Excel,
                ' setting PrintTitleRows to an empty string clears the print titles.
                Dim parts As String() = value.Replace("$", "").Split(":"c)
                _ws.PageSetup.SetRowsToRepeatAtTop(CInt(parts(0)), CInt(parts(parts.Length - 1)))
            End Set
        End Property

    End Class

    ''' <summary>
    ''' An embedded chart. The stand-in's books hold none, so both calls do nothing.
    ''' </summary>
    Public Class ChartObject

        Friend Sub New()
        End Sub

        Public Sub Activate()
        End Sub

        Public Sub Delete()
        End Sub

    End Class

    ''' <summary>
    ''' Excel colour numbers: RGB values (red in the low byte) and the 56-entry palette.
    ''' </summary>
    Friend Module Palette

        Private ReadOnly Entries As Integer() = {
            &H0, &HFFFFFF, &HFF0000, &HFF00, &HFF, &HFFFF00, &HFF00FF, &HFFFF,
            &H800000, &H8000, &H80, &H808000, &H800080, &H8080, &HC0C0C0, &H808080,
            &H9999FF, &H993366, &HFFFFCC, &HCCFFFF, &H660066, &HFF8080, &H66CC, &HCCCCFF,
            &H80, &HFF00FF, &HFFFF00, &HFFFF, &H800080, &H800000, &H8080, &HFF,
            &HCCFF, &HCCFFFF, &HCCFFCC, &HFFFF99, &H99CCFF, &HFF99CC, &HCC99FF, &HFFCC99,
            &H3366FF, &H33CCCC, &H99CC00, &HFFCC00, &HFF9900, &HFF6600, &H666699, &H969696,
            &H3366, &H339966, &H3300, &H333300, &H993300, &H993366, &H333399, &H333333}

        Friend Function FromIndex(ByVal intIndex As Integer) As System.Drawing.Color
            If intIndex < 1 OrElse intIndex > 56 Then Return System.Drawing.Color.Black
            Return System.Drawing.Color.FromArgb(&HFF000000 Or Entries(intIndex - 1))
        End Function

        Friend Function FromObject(ByVal value As Object) As System.Drawing.Color
            If TypeOf value Is System.Drawing.Color Then Return DirectCast(value, System.Drawing.Color)
            Dim v As Integer = CInt(value)
            Return System.Drawing.Color.FromArgb(v And &HFF, (v >> 8) And &HFF, (v >> 16) And &HFF)
        End Function

    End Module

End Namespace
