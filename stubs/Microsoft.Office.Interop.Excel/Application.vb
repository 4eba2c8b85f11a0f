' Stand-in for Microsoft.Office.Interop.Excel (Excel automation): Application, Workbooks,
' Workbook and Sheets. Written from the callers in this code; no Excel runs. The NuGet package
' ClosedXML 0.95.4 opens and saves the workbook files (always in the .xlsx format), and text boxes
' and lines are added to the saved file with DocumentFormat.OpenXml (see Drawings.vb).
' These objects are plain .NET objects, not COM objects: Marshal.ReleaseComObject refuses them.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Application

        Private _workbooks As Workbooks

        ''' <summary>
        ''' Shapes chosen with Shape.Select, for Selection.
        ''' </summary>
        Friend ReadOnly SelectedShapes As New List(Of Shape)

        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean
        Public Property EnableEvents As Boolean
        Public Property ScreenUpdating As Boolean

        Public ReadOnly Property Workbooks As Workbooks
            Get
                If _workbooks Is Nothing Then _workbooks = New Workbooks(Me)
                Return _workbooks
            End Get
        End Property

        ''' <summary>
        ''' The version of Excel whose file format is written (Open XML).
        ''' </summary>
        Public ReadOnly Property Version As String
            Get
                Return "16.0"
            End Get
        End Property

        ''' <summary>
        ''' The shapes last selected; Group() on it keeps them as they are.
        ''' </summary>
        Public ReadOnly Property Selection As Object
            Get
                Return New ShapeRange(SelectedShapes.ToArray())
            End Get
        End Property

        Public Function CentimetersToPoints(ByVal Centimeters As Double) As Double
            Return Centimeters * 72.0 / 2.54
        End Function

        ''' <summary>
        ''' Closes every book still open, unsaved.
        ''' </summary>
        Public Sub Quit()
            If _workbooks IsNot Nothing Then _workbooks.CloseAll()
        End Sub

    End Class

    Public Class Workbooks

        Private ReadOnly _app As Application
        Private ReadOnly _books As New List(Of Workbook)

        Friend Sub New(ByVal app As Application)
            _app = app
        End Sub

        ''' <summary>
        ''' Opens a workbook file; the content must be Open XML, whatever the extension. The other
        ''' arguments of Excel's Open (update links, read-only, format, passwords, …) are accepted
        ''' as callers pass them and have no effect.
        ''' </summary>
        Public Function Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing,
                             Optional ByVal Format As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal WriteResPassword As Object = Nothing,
                             Optional ByVal IgnoreReadOnlyRecommended As Object = Nothing, Optional ByVal Origin As Object = Nothing, Optional ByVal Delimiter As Object = Nothing,
                             Optional ByVal Editable As Object = Nothing, Optional ByVal Notify As Object = Nothing, Optional ByVal Converter As Object = Nothing,
                             Optional ByVal AddToMru As Object = Nothing) As Workbook
            Dim book As New Workbook(_app, Filename)
            _books.Add(book)
            Return book
        End Function

        Friend Sub CloseAll()
            For Each book As Workbook In _books.ToArray()
                book.Close(False)
            Next
            _books.Clear()
        End Sub

    End Class

    Public Class _Workbook

        Friend ReadOnly App As Application
        Friend WB As XLWorkbook
        Private _fileName As String
        Private _source As System.IO.MemoryStream
        Private ReadOnly _saved As New List(Of System.IO.MemoryStream)

        ''' <summary>
        ''' Text boxes and lines added to each sheet, written on save.
        ''' </summary>
        Friend ReadOnly ShapeLists As New Dictionary(Of IXLWorksheet, List(Of Shape))

        Friend Sub New(ByVal app As Application, ByVal strFileName As String)
            Me.App = app
            _fileName = strFileName
            ' The workbook reads from this stream again when it is saved.
            _source = New System.IO.MemoryStream(System.IO.File.ReadAllBytes(strFileName))
            WB = New XLWorkbook(_source)
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        Public Sub Save()
            SaveTo(_fileName)
        End Sub

        ''' <summary>
        ''' Writes the book to Filename in the .xlsx format (FileFormat is not followed) and keeps
        ''' working on that file.
        ''' </summary>
        Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing)
            _fileName = CStr(Filename)
            SaveTo(_fileName)
        End Sub

        Private Sub SaveTo(ByVal strFileName As String)
            ' The workbook reads the stream it was last saved to again on the next save (Save and
            ' then SaveAs), so that stream stays open until Close; the shapes go into a copy.
            Dim saved As New System.IO.MemoryStream()
            WB.SaveAs(saved)
            _saved.Add(saved)
            Using ms As New System.IO.MemoryStream()
                saved.WriteTo(ms)
                Drawings.AddShapes(ms, ShapeLists)
                System.IO.File.WriteAllBytes(strFileName, ms.ToArray())
            End Using
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If WB Is Nothing Then Return
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
            WB.Dispose()
            WB = Nothing
            _source.Dispose()
            For Each ms As System.IO.MemoryStream In _saved
                ms.Dispose()
            Next
        End Sub

        ''' <summary>
        ''' Locks the book's structure and/or windows with the password.
        ''' </summary>
        Public Sub Protect(Optional ByVal Password As Object = Nothing, Optional ByVal [Structure] As Object = Nothing, Optional ByVal Windows As Object = Nothing)
            WB.Protect(If([Structure] Is Nothing, False, CBool([Structure])), If(Windows Is Nothing, False, CBool(Windows)), If(Password Is Nothing, Nothing, CStr(Password)))
        End Sub

        ''' <summary>
        ''' Turning a book into PDF needs Excel itself; the stand-in cannot do it.
        ''' </summary>
        Public Sub ExportAsFixedFormat(ByVal Type As XlFixedFormatType, Optional ByVal Filename As Object = Nothing, Optional ByVal Quality As Object = Nothing, Optional ByVal IncludeDocProperties As Object = Nothing, Optional ByVal IgnorePrintAreas As Object = Nothing)
            Throw New NotSupportedException("PDF export needs Microsoft Excel.")
        End Sub

    End Class

    Public Class Workbook
        Inherits _Workbook

        Friend Sub New(ByVal app As Application, ByVal strFileName As String)
            MyBase.New(app, strFileName)
        End Sub

    End Class

    ''' <summary>
    ''' The worksheets of a book, numbered from 1 or found by name.
    ''' </summary>
    Public Class Sheets

        Private ReadOnly _book As _Workbook

        Friend Sub New(ByVal book As _Workbook)
            _book = book
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _book.WB.Worksheets.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    Return New Worksheet(_book, _book.WB.Worksheet(CStr(Index)))
                End If
                Return New Worksheet(_book, _book.WB.Worksheet(CInt(Index)))
            End Get
        End Property

    End Class

    ''' <summary>
    ''' What Application.Selection gives after shapes were selected.
    ''' </summary>
    Public Class ShapeRange

        Private ReadOnly _shapes As Shape()

        Friend Sub New(ByVal shapes As Shape())
            _shapes = shapes
        End Sub

        ''' <summary>
        ''' The shapes stay where they are, each written on its own.
        ''' </summary>
        Public Function Group() As ShapeRange
            Return Me
        End Function

    End Class

End Namespace
