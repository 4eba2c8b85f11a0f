' Stand-in for Microsoft.Office.Interop.Excel: text boxes and lines on a sheet (Shapes, Shape,
' TextFrame, LineFormat). Written from the callers in this code. The shapes are kept with the book
' and written into the saved .xlsx by Drawings.vb (DocumentFormat.OpenXml, which ClosedXML 0.95.4
' brings).
Namespace Microsoft.Office.Interop.Excel

    Public Class Shapes

        Private ReadOnly _sheet As Worksheet
        Private ReadOnly _list As List(Of Shape)

        Friend Sub New(ByVal sheet As Worksheet, ByVal list As List(Of Shape))
            _sheet = sheet
            _list = list
        End Sub

        Public Function AddTextbox(ByVal Orientation As Microsoft.Office.Core.MsoTextOrientation, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single, ByVal Height As Single) As Shape
            Dim s As New Shape(_sheet.Book.App, _list, False)
            s.Name = "TextBox " & (_list.Count + 1).ToString()
            s.Left = Left : s.Top = Top : s.Width = Width : s.Height = Height
            _list.Add(s)
            Return s
        End Function

        Public Function AddLine(ByVal BeginX As Single, ByVal BeginY As Single, ByVal EndX As Single, ByVal EndY As Single) As Shape
            Dim s As New Shape(_sheet.Book.App, _list, True)
            s.Name = "Line " & (_list.Count + 1).ToString()
            s.Left = BeginX : s.Top = BeginY : s.Width = EndX - BeginX : s.Height = EndY - BeginY
            _list.Add(s)
            Return s
        End Function

        ''' <summary>
        ''' A shape by name or number. Shapes that a template would hold are not in the stand-in's
        ''' books; for such a name a loose shape comes back, so Delete does nothing.
        ''' </summary>
        Public Function Item(ByVal Index As Object) As Shape
            If TypeOf Index Is String Then
                For Each s As Shape In _list
                    If s.Name = CStr(Index) Then Return s
                Next
                Return New Shape(_sheet.Book.App, New List(Of Shape), False)
            End If
            Return _list(CInt(Index) - 1)
        End Function

    End Class

    ''' <summary>
    ''' A text box, or a line from (Left, Top) over (Width, Height).
    ''' </summary>
    Public Class Shape

        Private ReadOnly _app As Application
        Private ReadOnly _list As List(Of Shape)
        Friend ReadOnly IsLine As Boolean

        Friend Name As String
        Friend Text As String = String.Empty
        Friend FontName As String = "ＭＳ Ｐゴシック"
        Friend FontSize As Double = 11
        Friend FontBold As Boolean
        Friend FontColor As System.Drawing.Color = System.Drawing.Color.Black
        Friend ReadOnly Frame As New TextFrame()
        Friend ReadOnly LineFormat As New LineFormat()

        Friend Sub New(ByVal app As Application, ByVal list As List(Of Shape), ByVal blnLine As Boolean)
            _app = app
            _list = list
            IsLine = blnLine
            Frame.Owner = Me
        End Sub

        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single

        Public ReadOnly Property TextFrame As TextFrame
            Get
                Return Frame
            End Get
        End Property

        Public ReadOnly Property Line As LineFormat
            Get
                Return LineFormat
            End Get
        End Property

        ''' <summary>
        ''' Selects the shape; Replace:=False adds it to the shapes already selected.
        ''' </summary>
        Public Sub [Select](Optional ByVal Replace As Object = Nothing)
            If Replace Is Nothing OrElse CBool(Replace) Then _app.SelectedShapes.Clear()
            _app.SelectedShapes.Add(Me)
        End Sub

        Public Sub Delete()
            _list.Remove(Me)
        End Sub

    End Class

    Public Class TextFrame

        Friend Owner As Shape

        Public Function Characters(Optional ByVal Start As Object = Nothing, Optional ByVal Length As Object = Nothing) As Characters
            Return New Characters(Owner)
        End Function

        Public Property HorizontalAlignment As XlHAlign = XlHAlign.xlHAlignLeft
        Public Property VerticalAlignment As XlVAlign = XlVAlign.xlVAlignTop
        Public Property MarginLeft As Single = 7.2F
        Public Property MarginTop As Single = 3.6F
        Public Property MarginRight As Single = 7.2F
        Public Property MarginBottom As Single = 3.6F
        Public Property AutoSize As Boolean

    End Class

    Public Class LineFormat

        Friend ReadOnly Color As New ColorFormat()

        ''' <summary>
        ''' Line colour; its RGB is an RGB(r, g, b) value.
        ''' </summary>
        Public ReadOnly Property ForeColor As ColorFormat
            Get
                Return Color
            End Get
        End Property

        Public Property Weight As Single = 0.75F
        Public Property Visible As Microsoft.Office.Core.MsoTriState = Microsoft.Office.Core.MsoTriState.msoTrue
        Public Property Style As Microsoft.Office.Core.MsoLineStyle = Microsoft.Office.Core.MsoLineStyle.msoLineSingle

    End Class

    Public Class ColorFormat

        Public Property RGB As Integer

    End Class

End Namespace
