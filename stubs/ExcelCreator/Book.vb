' Stand-in for AdvanceSoftware ExcelCreator: the open workbook behind XlsCreator and XlsxCreator.
' Written from the callers in this code; the NuGet package ClosedXML 0.95.4 reads and writes the
' .xlsx file. Sheet, row and column numbers given to the creators count from 0.
Imports ClosedXML.Excel
Imports XColor = ClosedXML.Excel.XLColor

Namespace AdvanceSoftware.ExcelCreator

    Friend Class Book

        Private _wb As XLWorkbook
        Private _source As System.IO.MemoryStream
        Private _fileName As String
        Private _sheetNo As Integer
        Private _copiedColumn As Integer = -1

        ''' <summary>
        ''' Range last given to Pos; Drawing.AddImage places its picture there.
        ''' </summary>
        Friend PosRange As IXLRange

        ''' <summary>
        ''' Opens strOverlay as the template of a book that CloseBook writes to strFileName; with no
        ''' template, strFileName itself is opened. A file that is not there gives a blank book with one
        ''' sheet (the placeholder for a template that is not shipped).
        ''' </summary>
        Friend Sub OpenBook(ByVal strFileName As String, ByVal strOverlay As String)
            Dim strSource As String = If(String.IsNullOrEmpty(strOverlay), strFileName, strOverlay)
            CloseBook(False)
            If Not String.IsNullOrEmpty(strSource) AndAlso System.IO.File.Exists(strSource) Then
                ' Read through a stream: the name may end in .xls while the content is .xlsx. The
                ' workbook reads from it again when it is saved, so it stays open with the book.
                _source = New System.IO.MemoryStream(System.IO.File.ReadAllBytes(strSource))
                _wb = New XLWorkbook(_source)
            Else
                _wb = New XLWorkbook()
                _wb.Worksheets.Add("Sheet1")
            End If
            _fileName = strFileName
            _sheetNo = 0
            _copiedColumn = -1
            PosRange = Nothing
        End Sub

        ''' <summary>
        ''' True writes the book to the file named in OpenBook; False drops the changes.
        ''' </summary>
        Friend Sub CloseBook(ByVal blnSave As Boolean)
            If _wb Is Nothing Then Return
            If blnSave Then
                Using fs As New System.IO.FileStream(_fileName, System.IO.FileMode.Create)
                    _wb.SaveAs(fs)
                End Using
            End If
            _wb.Dispose()
            _wb = Nothing
            If _source IsNot Nothing Then _source.Dispose()
            _source = Nothing
        End Sub

        Friend ReadOnly Property Sheet As IXLWorksheet
            Get
                Return _wb.Worksheet(_sheetNo + 1)
            End Get
        End Property

        Friend Property SheetNo As Integer
            Get
                Return _sheetNo
            End Get
            Set(ByVal value As Integer)
                _sheetNo = value
            End Set
        End Property

        Friend ReadOnly Property SheetCount As Integer
            Get
                Return _wb.Worksheets.Count
            End Get
        End Property

        Friend Function SheetIndex(ByVal strName As String) As Integer
            For i As Integer = 1 To _wb.Worksheets.Count
                If _wb.Worksheet(i).Name = strName Then Return i - 1
            Next
            Return -1
        End Function

        Friend Function SheetName(ByVal intIndex As Integer) As String
            Return _wb.Worksheet(intIndex + 1).Name
        End Function

        Friend Sub RenameSheet(ByVal intIndex As Integer, ByVal strName As String)
            _wb.Worksheet(intIndex + 1).Name = strName
        End Sub

        Friend Property ActiveSheet As Integer
            Get
                For i As Integer = 1 To _wb.Worksheets.Count
                    If _wb.Worksheet(i).TabActive Then Return i - 1
                Next
                Return 0
            End Get
            Set(ByVal value As Integer)
                For i As Integer = 1 To _wb.Worksheets.Count
                    _wb.Worksheet(i).TabSelected = False
                Next
                _wb.Worksheet(value + 1).SetTabActive()
                _wb.Worksheet(value + 1).TabSelected = True
            End Set
        End Property

        ''' <summary>
        ''' Copies sheet intSource (values, formats, merges, sizes) to position intTarget under
        ''' the name strName; intTarget = SheetCount appends it.
        ''' </summary>
        Friend Sub CopySheet(ByVal intSource As Integer, ByVal intTarget As Integer, ByVal strName As String)
            Dim ws As IXLWorksheet = _wb.Worksheet(intSource + 1).CopyTo(strName, intTarget + 1)
            ws.TabSelected = False
        End Sub

        ''' <summary>
        ''' Deletes intCount sheets from intIndex on.
        ''' </summary>
        Friend Sub DeleteSheet(ByVal intIndex As Integer, ByVal intCount As Integer)
            For i As Integer = 1 To intCount
                _wb.Worksheet(intIndex + 1).Delete()
            Next
            If _sheetNo >= _wb.Worksheets.Count Then _sheetNo = _wb.Worksheets.Count - 1
        End Sub

        ''' <summary>
        ''' "A1" or "A1:C3" on the current sheet.
        ''' </summary>
        Friend Function Range(ByVal strAddress As String) As IXLRange
            Return Sheet.Range(strAddress.Replace("$", ""))
        End Function

        Friend Function Range(ByVal intCol1 As Integer, ByVal intRow1 As Integer, ByVal intCol2 As Integer, ByVal intRow2 As Integer) As IXLRange
            Return Sheet.Range(intRow1 + 1, intCol1 + 1, intRow2 + 1, intCol2 + 1)
        End Function

        ''' <summary>
        ''' Copies row intSource (values, formats, height) over row intTarget.
        ''' </summary>
        Friend Sub RowCopy(ByVal intSource As Integer, ByVal intTarget As Integer)
            Dim src As IXLRow = Sheet.Row(intSource + 1)
            Dim dst As IXLRow = Sheet.Row(intTarget + 1)
            src.CopyTo(dst)
            dst.Height = src.Height
        End Sub

        Friend Sub RowInsert(ByVal intRow As Integer, ByVal intCount As Integer)
            Sheet.Row(intRow + 1).InsertRowsAbove(intCount)
        End Sub

        Friend Sub RowDelete(ByVal intRow As Integer, ByVal intCount As Integer)
            Sheet.Rows(intRow + 1, intRow + intCount).Delete()
        End Sub

        Friend Sub ColumnDelete(ByVal intCol As Integer, ByVal intCount As Integer)
            Sheet.Columns(intCol + 1, intCol + intCount).Delete()
        End Sub

        Friend Sub ColumnCopy(ByVal intCol As Integer)
            _copiedColumn = intCol
        End Sub

        ''' <summary>
        ''' Inserts intCount copies of the column given to ColumnCopy before column intCol.
        ''' </summary>
        Friend Sub ColumnInsertCopied(ByVal intCol As Integer, ByVal intCount As Integer)
            Dim intSource As Integer = _copiedColumn + 1
            Sheet.Column(intCol + 1).InsertColumnsBefore(intCount)
            If intSource >= intCol + 1 Then intSource += intCount
            Dim src As IXLColumn = Sheet.Column(intSource)
            For i As Integer = 0 To intCount - 1
                Dim dst As IXLColumn = Sheet.Column(intCol + 1 + i)
                src.CopyTo(dst)
                dst.Width = src.Width
            Next
        End Sub

        Friend Sub PrintArea(ByVal intCol1 As Integer, ByVal intRow1 As Integer, ByVal intCol2 As Integer, ByVal intRow2 As Integer)
            Sheet.PageSetup.PrintAreas.Clear()
            Sheet.PageSetup.PrintAreas.Add(intRow1 + 1, intCol1 + 1, intRow2 + 1, intCol2 + 1)
        End Sub

        ''' <summary>
        ''' Puts an image over PosRange.
        ''' </summary>
        Friend Sub AddImage(ByVal img As System.Drawing.Image)
            Dim ms As New System.IO.MemoryStream()
            img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            ms.Position = 0
            Dim pic = Sheet.AddPicture(ms)
            If PosRange IsNot Nothing Then
                Dim last As IXLCell = PosRange.LastCell()
                pic.MoveTo(PosRange.FirstCell(), Sheet.Cell(last.Address.RowNumber + 1, last.Address.ColumnNumber + 1))
            End If
        End Sub

        ''' <summary>
        ''' A colour given as xlColor (palette entry or RGB value) or as System.Drawing.Color;
        ''' Nothing for Automatic or a transparent colour.
        ''' </summary>
        Friend Shared Function ToXLColor(ByVal value As Object) As XColor
            If TypeOf value Is System.Drawing.Color Then
                Dim c As System.Drawing.Color = DirectCast(value, System.Drawing.Color)
                If c.A = 0 Then Return Nothing
                Return XColor.FromArgb(c.R, c.G, c.B)
            End If
            Dim v As Integer = CInt(value)
            If v = xlColor.Automatic Then Return Nothing
            If (v And &HFF000000) = &H70000000 Then
                Dim idx As Integer = v And &HFFFF
                If idx < 8 OrElse idx > 63 Then Return XColor.Black
                Dim rgbValue As Integer = Palette(idx - 8)
                Return XColor.FromArgb((rgbValue >> 16) And &HFF, (rgbValue >> 8) And &HFF, rgbValue And &HFF)
            End If
            Return XColor.FromArgb(v And &HFF, (v >> 8) And &HFF, (v >> 16) And &HFF)
        End Function

        ''' <summary>
        ''' Excel's standard palette, entries 8 to 63, as &amp;HRRGGBB.
        ''' </summary>
        Private Shared ReadOnly Palette As Integer() = {
            &H0, &HFFFFFF, &HFF0000, &HFF00, &HFF, &HFFFF00, &HFF00FF, &HFFFF,
            &H800000, &H8000, &H80, &H808000, &H800080, &H8080, &HC0C0C0, &H808080,
            &H9999FF, &H993366, &HFFFFCC, &HCCFFFF, &H660066, &HFF8080, &H66CC, &HCCCCFF,
            &H80, &HFF00FF, &HFFFF00, &HFFFF, &H800080, &H800000, &H8080, &HFF,
            &HCCFF, &HCCFFFF, &HCCFFCC, &HFFFF99, &H99CCFF, &HFF99CC, &HCC99FF, &HFFCC99,
            &H3366FF, &H33CCCC, &H99CC00, &HFFCC00, &HFF9900, &HFF6600, &H666699, &H969696,
            &H3366, &H339966, &H3300, &H333300, &H993300, &H993366, &H333399, &H333333}

        Friend Shared Function ToXLBorder(ByVal enmStyle As BorderStyle) As XLBorderStyleValues
            Dim v As Integer = CInt(enmStyle)
            If v >= &H1000000 Then v = v >> 24
            Select Case v
                Case 0 : Return XLBorderStyleValues.None
                Case 2 : Return XLBorderStyleValues.Medium
                Case 3 : Return XLBorderStyleValues.Dashed
                Case 4 : Return XLBorderStyleValues.Dotted
                Case 5 : Return XLBorderStyleValues.Thick
                Case 6 : Return XLBorderStyleValues.Double
                Case 7 : Return XLBorderStyleValues.Hair
                Case 8 : Return XLBorderStyleValues.MediumDashed
                Case 9 : Return XLBorderStyleValues.DashDot
                Case 10 : Return XLBorderStyleValues.MediumDashDot
                Case 11 : Return XLBorderStyleValues.DashDotDot
                Case 12 : Return XLBorderStyleValues.MediumDashDotDot
                Case 13 : Return XLBorderStyleValues.SlantDashDot
                Case Else : Return XLBorderStyleValues.Thin
            End Select
        End Function

    End Class

End Namespace
