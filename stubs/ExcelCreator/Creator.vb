' Stand-in for AdvanceSoftware ExcelCreator: the members that XlsCreator and XlsxCreator share
' (open/close a book, sheets, cells, rows and columns). Written from the callers in this code; the
' NuGet package ClosedXML 0.95.4 reads and writes the workbook. Sheet, row and column numbers count
' from 0; addresses are A1 style ("B3", "A1:C4").
Namespace AdvanceSoftware.ExcelCreator

    Public MustInherit Class Creator
        Inherits System.ComponentModel.Component

        Friend ReadOnly Book As New Book()

        Protected Sub New()
            MyBase.New()
        End Sub

        Protected Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New()
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' Opens strOverlay as a template for strFileName, or strFileName itself when strOverlay is
        ''' empty. A missing file gives a blank book with one sheet.
        ''' </summary>
        Public Sub OpenBook(ByVal strFileName As String, Optional ByVal strOverlay As String = "")
            Book.OpenBook(strFileName, strOverlay)
        End Sub

        ''' <summary>
        ''' True saves the book to the file named in OpenBook, False closes it unsaved.
        ''' </summary>
        Public Sub CloseBook(ByVal blnMode As Boolean)
            Book.CloseBook(blnMode)
        End Sub

        Public Function Cell(ByVal strAddress As String) As CellRange
            Return New CellRange(Book.Range(strAddress))
        End Function

        ''' <summary>
        ''' The cell at (column, row), or the range to (column2, row2); Drawing.AddImage uses it.
        ''' </summary>
        Public Function Pos(ByVal intCol As Integer, ByVal intRow As Integer) As CellRange
            Return Pos(intCol, intRow, intCol, intRow)
        End Function

        Public Function Pos(ByVal intCol1 As Integer, ByVal intRow1 As Integer, ByVal intCol2 As Integer, ByVal intRow2 As Integer) As CellRange
            Book.PosRange = Book.Range(intCol1, intRow1, intCol2, intRow2)
            Return New CellRange(Book.PosRange)
        End Function

        ''' <summary>
        ''' The sheet that Cell and the row/column methods work on.
        ''' </summary>
        Public Property SheetNo As Integer
            Get
                Return Book.SheetNo
            End Get
            Set(ByVal value As Integer)
                Book.SheetNo = value
            End Set
        End Property

        Public Property SheetName As String
            Get
                Return Book.SheetName(Book.SheetNo)
            End Get
            Set(ByVal value As String)
                Book.RenameSheet(Book.SheetNo, value)
            End Set
        End Property

        Public ReadOnly Property SheetCount As Integer
            Get
                Return Book.SheetCount
            End Get
        End Property

        ''' <summary>
        ''' Number of the sheet named strName (-1 when there is none).
        ''' </summary>
        Public ReadOnly Property SheetNo2(ByVal strName As String) As Integer
            Get
                Return Book.SheetIndex(strName)
            End Get
        End Property

        Public ReadOnly Property SheetName2(ByVal intIndex As Integer) As String
            Get
                Return Book.SheetName(intIndex)
            End Get
        End Property

        ''' <summary>
        ''' The sheet shown when the file is opened.
        ''' </summary>
        Public Property ActiveSheet As Integer
            Get
                Return Book.ActiveSheet
            End Get
            Set(ByVal value As Integer)
                Book.ActiveSheet = value
            End Set
        End Property

        Public Sub CopySheet(ByVal intSource As Integer, ByVal intTarget As Integer, ByVal strName As String)
            Book.CopySheet(intSource, intTarget, strName)
        End Sub

        ''' <summary>
        ''' Deletes sheet2 sheets from sheet number sheet1 on.
        ''' </summary>
        Public Sub DeleteSheet(ByVal sheet1 As Integer, ByVal sheet2 As Integer)
            Book.DeleteSheet(sheet1, sheet2)
        End Sub

        Public Sub RowCopy(ByVal intSource As Integer, ByVal intTarget As Integer)
            Book.RowCopy(intSource, intTarget)
        End Sub

        Public Sub RowInsert(ByVal intRow As Integer, ByVal intCount As Integer)
            Book.RowInsert(intRow, intCount)
        End Sub

        Public Sub RowDelete(ByVal intRow As Integer, Optional ByVal intCount As Integer = 1)
            Book.RowDelete(intRow, intCount)
        End Sub

        Public Sub ColumnDelete(ByVal intCol As Integer, ByVal intCount As Integer)
            Book.ColumnDelete(intCol, intCount)
        End Sub

        ''' <summary>
        ''' Remembers a column for ColumnInsertCopied.
        ''' </summary>
        Public Sub ColumnCopy(ByVal intCol As Integer)
            Book.ColumnCopy(intCol)
        End Sub

        Public Sub ColumnInsertCopied(ByVal intCol As Integer, ByVal intCount As Integer)
            Book.ColumnInsertCopied(intCol, intCount)
        End Sub

        Public Sub PrintArea(ByVal intCol1 As Integer, ByVal intRow1 As Integer, ByVal intCol2 As Integer, ByVal intRow2 As Integer)
            Book.PrintArea(intCol1, intRow1, intCol2, intRow2)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Book.CloseBook(False)
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
