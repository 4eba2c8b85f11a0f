' Stand-in for GrapeCity ActiveReports (section reports): GrapeCity.ActiveReports.SectionReport,
' the base class of the program's reports, with its PageSettings, and
' GrapeCity.ActiveReports.Viewer.Win.Viewer (declared on a form only).
' Run() walks the data source (DataTable, DataView or DataSet) record by record, raises the
' report and section events, fills the controls bound by DataField and lays the sections out
' on pages (Document.Pages) of the paper size in PageSettings. Written from the callers in this
' code only.

Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace GrapeCity.ActiveReports

    ''' <summary>Paper, orientation and margins of a report; sizes in inches.</summary>
    Public Class PageSettings
        Private _PaperKind As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4

        Public Property Margins As New Margins
        Public Property Orientation As PageOrientation = PageOrientation.Default
        Public Property PaperWidth As Single = 8.27!
        Public Property PaperHeight As Single = 11.69!

        Public Property PaperKind As System.Drawing.Printing.PaperKind
            Get
                Return _PaperKind
            End Get
            Set(ByVal value As System.Drawing.Printing.PaperKind)
                _PaperKind = value
                Select Case value
                    Case System.Drawing.Printing.PaperKind.A3 : PaperWidth = 11.69! : PaperHeight = 16.54!
                    Case System.Drawing.Printing.PaperKind.A4 : PaperWidth = 8.27! : PaperHeight = 11.69!
                    Case System.Drawing.Printing.PaperKind.B4 : PaperWidth = 10.12! : PaperHeight = 14.33!
                    Case System.Drawing.Printing.PaperKind.B5 : PaperWidth = 7.17! : PaperHeight = 10.12!
                    Case System.Drawing.Printing.PaperKind.Letter : PaperWidth = 8.5! : PaperHeight = 11.0!
                End Select
            End Set
        End Property
    End Class

    Public Class SectionReport
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' Only these three report events exist here; the real SectionReport also raises FetchData
        ''' once for each record, and this stub has no such event.
        ''' </summary>
        Public Event ReportStart As EventHandler
        Public Event DataInitialize As EventHandler
        Public Event ReportEnd As EventHandler

        Public Property DataSource As Object
        Public ReadOnly Property PageSettings As New PageSettings
        Public ReadOnly Property Sections As New SectionCollection
        Public ReadOnly Property Fields As New FieldCollection
        Public ReadOnly Property Document As New Global.GrapeCity.ActiveReports.Document.SectionDocument

        ' The page being filled, where its body may go on, whether a body section is on it yet,
        ' and whether the last section asked for a new page after it.
        Private _Page As Page
        Private _Y As Single
        Private _PageHasBody As Boolean
        Private _BreakPending As Boolean

        Public Sub Run()
            Run(False)
        End Sub

        Public Sub Run(ByVal syncDocument As Boolean)
            Document.Pages.Clear()
            RunCore()
        End Sub

        Private Sub RunCore()
            RaiseEvent ReportStart(Me, EventArgs.Empty)

            Dim rows As IList = GetRows()
            RaiseEvent DataInitialize(Me, EventArgs.Empty)

            StartPage()
            PrintSection(FindSection(Of ReportHeader)())

            Dim headers As List(Of GroupHeader) = Sections.OfType(Of GroupHeader)().ToList()
            Dim footers As List(Of GroupFooter) = Sections.OfType(Of GroupFooter)().Reverse().ToList()
            Dim keys(headers.Count) As Object
            Dim detail As Detail = FindSection(Of Detail)()
            Dim index As Integer = 0
            Dim hasRecord As Boolean = False

            Do
                ' One record per row.
                If rows Is Nothing OrElse index >= rows.Count Then Exit Do
                SetFields(rows(index))
                index += 1

                ' The first group whose key changed closes the inner groups and opens again.
                Dim level As Integer = -1
                For i As Integer = 0 To headers.Count - 1
                    If Not hasRecord OrElse Not Object.Equals(FieldValue(headers(i).DataField), keys(i)) Then
                        level = i
                        Exit For
                    End If
                Next
                If hasRecord AndAlso level >= 0 Then PrintGroupFooters(footers, headers.Count - 1, level)
                If level >= 0 Then
                    For i As Integer = level To headers.Count - 1
                        keys(i) = FieldValue(headers(i).DataField)
                        PrintSection(headers(i))
                    Next
                End If

                hasRecord = True
                PrintSection(detail)
            Loop

            If hasRecord Then PrintGroupFooters(footers, headers.Count - 1, 0)
            PrintSection(FindSection(Of ReportFooter)())
            EndPage()

            RaiseEvent ReportEnd(Me, EventArgs.Empty)
        End Sub

        Private Sub PrintGroupFooters(ByVal footers As List(Of GroupFooter), ByVal fromLevel As Integer, ByVal toLevel As Integer)
            For i As Integer = fromLevel To toLevel Step -1
                If i < footers.Count Then PrintSection(footers(i))
            Next
        End Sub

        ''' <summary>The rows of the data source, or Nothing when the report is unbound.</summary>
        Private Function GetRows() As IList
            Dim table As DataTable = Nothing
            If TypeOf DataSource Is DataTable Then
                table = DirectCast(DataSource, DataTable)
            ElseIf TypeOf DataSource Is DataView Then
                Dim view As DataView = DirectCast(DataSource, DataView)
                AddFields(view.Table)
                Return view
            ElseIf TypeOf DataSource Is DataSet Then
                ' A DataSet always gives its first table here, while the real SectionReport takes
                ' the table named by its DataMember property, which this stub does not have.
                table = DirectCast(DataSource, DataSet).Tables(0)
            End If
            If table Is Nothing Then Return Nothing
            AddFields(table)
            Return table.Rows.Cast(Of DataRow)().Where(Function(r) r.RowState <> DataRowState.Deleted).ToList()
        End Function

        Private Sub AddFields(ByVal table As DataTable)
            For Each col As DataColumn In table.Columns
                Fields.Add(col.ColumnName)
            Next
        End Sub

        Private Sub SetFields(ByVal row As Object)
            Dim dr As DataRow = If(TypeOf row Is DataRowView, DirectCast(row, DataRowView).Row, DirectCast(row, DataRow))
            For Each col As DataColumn In dr.Table.Columns
                Fields(col.ColumnName).Value = dr(col)
            Next
        End Sub

        Private Function FieldValue(ByVal name As String) As Object
            If String.IsNullOrEmpty(name) Then Return Nothing
            Dim f As Field = Fields(name)
            Return If(f Is Nothing, Nothing, f.Value)
        End Function

        Private Function FindSection(Of T As Section)() As T
            Return Sections.OfType(Of T)().FirstOrDefault()
        End Function

        Private Sub BindControls(ByVal sec As Section)
            For Each c As ARControl In sec.Controls
                If Not String.IsNullOrEmpty(c.DataField) AndAlso Fields(c.DataField) IsNot Nothing Then
                    c.SetBoundValue(Fields(c.DataField).Value)
                End If
            Next
        End Sub

        ''' <summary>Lays out the visible controls (their grown heights) and returns the section's height.</summary>
        Private Function MeasureSection(ByVal sec As Section) As Single
            Dim h As Single = sec.Height
            For Each c As ARControl In sec.Controls
                If Not c.Visible Then Continue For
                Dim bottom As Single = c.LayoutBottom()
                c.LaidOutHeight = bottom - c.Top
                If sec.CanGrow Then h = Math.Max(h, bottom)
            Next
            Return h
        End Function

        Private Sub DrawSection(ByVal sec As Section, ByVal y As Single)
            Dim x As Single = PageSettings.Margins.Left
            For Each c As ARControl In sec.Controls.ToList()
                If c.Visible Then c.Render(_Page.Items, x, y, c.LaidOutHeight)
            Next
        End Sub

        ''' <summary>Prints a body section (all but the page header and footer) at the current place.</summary>
        Private Sub PrintSection(ByVal sec As Section)
            If sec Is Nothing Then Return
            If _BreakPending Then
                _BreakPending = False
                NextPage()
            End If
            BindControls(sec)
            sec.OnFormat()
            If Not sec.Visible Then Return
            If (sec.NewPage = NewPage.Before OrElse sec.NewPage = NewPage.BeforeAfter) AndAlso _PageHasBody Then NextPage()

            Dim h As Single = MeasureSection(sec)
            If _PageHasBody AndAlso _Y + h > BodyBottom() Then NextPage()
            DrawSection(sec, _Y)
            _Y += h
            _PageHasBody = True

            If sec.NewPage = NewPage.After OrElse sec.NewPage = NewPage.BeforeAfter Then _BreakPending = True
        End Sub

        Private Function PaperSize() As SizeF
            Dim w As Single = PageSettings.PaperWidth
            Dim h As Single = PageSettings.PaperHeight
            If PageSettings.Orientation = PageOrientation.Landscape Then
                Return New SizeF(Math.Max(w, h), Math.Min(w, h))
            End If
            Return New SizeF(w, h)
        End Function

        Private Function BodyBottom() As Single
            Dim footer As PageFooter = FindSection(Of PageFooter)()
            Dim h As Single = If(footer IsNot Nothing AndAlso footer.Visible, footer.Height, 0)
            Return _Page.Height - PageSettings.Margins.Bottom - h
        End Function

        Private Sub StartPage()
            _PageHasBody = False
            _BreakPending = False
            Dim size As SizeF = PaperSize()
            _Page = New Page With {.Width = size.Width, .Height = size.Height}
            Document.Pages.Add(_Page)
            _Y = PageSettings.Margins.Top

            Dim header As PageHeader = FindSection(Of PageHeader)()
            If header Is Nothing Then Return
            BindControls(header)
            header.OnFormat()
            If Not header.Visible Then Return
            Dim h As Single = MeasureSection(header)
            DrawSection(header, _Y)
            _Y += h
        End Sub

        Private Sub EndPage()
            Dim footer As PageFooter = FindSection(Of PageFooter)()
            If footer IsNot Nothing Then
                BindControls(footer)
                footer.OnFormat()
                If footer.Visible Then
                    MeasureSection(footer)
                    DrawSection(footer, _Page.Height - PageSettings.Margins.Bottom - footer.Height)
                End If
            End If
        End Sub

        Private Sub NextPage()
            EndPage()
            StartPage()
        End Sub
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Viewer.Win

    ''' <summary>The ActiveReports preview control; the program declares one but shows its own viewer.</summary>
    Public Class Viewer
        Inherits System.Windows.Forms.UserControl
    End Class

End Namespace
