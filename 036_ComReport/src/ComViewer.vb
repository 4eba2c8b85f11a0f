Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 帳票プレビュー画面。Report (と Report2) を実行し、そのページを表示・印刷する。
''' Report2 のページは Report のページの後に続く。
''' </summary>
Public Class ComViewer

    ''' <summary>
    ''' Holds the pages of Report followed by those of Report2, filled once in OnLoad; both the
    ''' preview and the print events index into this list, so it must not change while a print job
    ''' is running.
    ''' </summary>
    Private _Pages As New List(Of Page)     '表示するページ
    ''' <summary>
    ''' Only ShowPage sets this; the Prev and Next buttons step from it, and the Paint handler draws
    ''' the page it names.
    ''' </summary>
    Private _PageIndex As Integer = 0       '表示中のページ
    ''' <summary>
    ''' BeginPrint resets this and each PrintPage advances it. QueryPageSettings runs before each
    ''' PrintPage and reads the same value, so the paper chosen and the page drawn are the same
    ''' page.
    ''' </summary>
    Private _PrintIndex As Integer = 0      '印刷中のページ

    ''\ -------------------------------------------------------------------------  \''
    ''/ 画面のタイトル                                                            /''
    ''\ -------------------------------------------------------------------------  \''
    Public Property Title() As String
        Get
            ' The form caption is also used as the print job's document name when printing starts.
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    ''\ -------------------------------------------------------------------------  \''
    ''/ 表示する帳票（DataSource を設定済みのもの）                              /''
    ''\ -------------------------------------------------------------------------  \''
    Public Property Report As SectionReport = Nothing
    ''' <summary>
    ''' Report2 is optional; OnLoad skips either report when it is Nothing.
    ''' </summary>
    Public Property Report2 As SectionReport = Nothing

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        '帳票を実行してページを集める
        For Each rpt As SectionReport In New SectionReport() {Report, Report2}
            ' Skipping Nothing lets the form show Report2 alone, or show no pages at all.
            If rpt Is Nothing Then Continue For
            rpt.Run()
            ' Pages are appended in report order. For example, with 3 pages in Report and 2 in
            ' Report2, indexes 0–2 belong to Report and 3–4 to Report2, and the first Report2 page
            ' is shown as "4 / 5".
            _Pages.AddRange(rpt.Document.Pages)
        Next

        ' This also runs when there are no pages; ShowPage then shows "0 / 0" and disables Print.
        ShowPage(0)
    End Sub

    ''' <summary>Shows the page at index; the picture is sized to the paper at the screen's resolution.</summary>
    Private Sub ShowPage(ByVal index As Integer)
        _PageIndex = index
        ' The label is one-based. With 3 pages at index 1 it reads "2 / 3".
        lblPage.Text = If(_Pages.Count = 0, 0, index + 1) & " / " & _Pages.Count
        ' ShowPage does not clamp the index itself. Disabling Prev at the first page and Next at
        ' the last page is the only thing that keeps their clicks inside the list.
        btnPrev.Enabled = index > 0
        btnNext.Enabled = index < _Pages.Count - 1
        btnPrint.Enabled = _Pages.Count > 0
        ' Stops before _Pages(index) is read, since an empty list has no page 0.
        If _Pages.Count = 0 Then Exit Sub

        Using g As Graphics = picPage.CreateGraphics()
            ' Page sizes are in inches, so multiplying by the screen DPI gives pixels. For
            ' example, an 8.27 × 11.69 inch page at 96 DPI becomes 793 × 1122 pixels.
            picPage.Size = New Size(CInt(_Pages(index).Width * g.DpiX), CInt(_Pages(index).Height * g.DpiY))
        End Using
        ' The size may not change between pages of the same paper size, so the repaint is
        ' requested explicitly; otherwise the old page would stay on screen.
        picPage.Invalidate()
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ShowPage(_PageIndex - 1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ShowPage(_PageIndex + 1)
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub picPage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picPage.Paint
        ' Paint can run when no report produced pages, and there is no page to read then.
        If _Pages.Count = 0 Then Exit Sub
        ' In pixel units with a scale of DpiX, one inch of the page covers DpiX pixels. This
        ' matches the picture size set in ShowPage.
        e.Graphics.PageUnit = GraphicsUnit.Pixel
        PaintPage(e.Graphics, _Pages(_PageIndex), e.Graphics.DpiX)
    End Sub

#Region " 印刷処理 "

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The print job is named after the form caption.
        PrintDocument1.DocumentName = Me.Text
        ' Cancelling the dialog prints nothing.
        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Without this reset, a second print from the same form would start past the last page and
        ' fail on the first page lookup.
        _PrintIndex = 0
    End Sub

    ''' <summary>Each page is printed on paper of its own size and orientation, when the printer has it.</summary>
    Private Sub PrintDocument1_QueryPageSettings(ByVal sender As Object, ByVal e As QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings
        ' The Print button is disabled when there are no pages, so this lookup has a page to read.
        Dim p As Page = _Pages(_PrintIndex)
        ' A page wider than tall prints landscape; a square page stays portrait.
        e.PageSettings.Landscape = p.Width > p.Height
        ' PaperSize is in hundredths of an inch, portrait.
        Dim w As Single = Math.Min(p.Width, p.Height) * 100
        ' For example, a landscape A4 page of 11.69 × 8.27 inches gives w = 827 and h = 1169,
        ' which can be compared with the portrait paper sizes the printer lists.
        Dim h As Single = Math.Max(p.Width, p.Height) * 100
        For Each ps As PaperSize In e.PageSettings.PrinterSettings.PaperSizes
            ' A tolerance under 5 hundredths of an inch absorbs rounding between inch sizes and
            ' the printer's whole-number sizes. If no paper matches, the paper chosen in the
            ' dialog stays.
            If Math.Abs(ps.Width - w) < 5 AndAlso Math.Abs(ps.Height - h) < 5 Then
                e.PageSettings.PaperSize = ps
                Exit For
            End If
        Next
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Printing draws in hundredths of an inch. The page's origin is the paper's corner, the
        ' printer's origin its printable area.
        e.Graphics.PageUnit = GraphicsUnit.Display
        ' Shifting back by the hard margins puts page coordinate (0, 0) at the paper's corner
        ' instead of the corner of the printable area.
        e.Graphics.TranslateTransform(-e.PageSettings.HardMarginX, -e.PageSettings.HardMarginY)
        ' A scale of 100 turns inches into hundredths of an inch, the Display unit on a printer.
        PaintPage(e.Graphics, _Pages(_PrintIndex), 100)
        _PrintIndex += 1
        ' Each call prints one page; the job ends when the last page has been printed.
        e.HasMorePages = _PrintIndex < _Pages.Count
    End Sub

#End Region

#Region " ページ描画 "

    ''' <summary>
    ''' Paints the drawn items of a page (placed in inches) at scale units of the graphics per
    ''' inch; line weights are in pixels of 1/96 inch, fonts keep their point size.
    ''' </summary>
    Private Shared Sub PaintPage(ByVal g As Graphics, ByVal p As Page, ByVal scale As Single)
        ' Items of any type other than the four handled below are skipped.
        For Each item As PageItem In p.Items
            If TypeOf item Is PageRect Then
                Dim r As PageRect = DirectCast(item, PageRect)
                Dim rc As RectangleF = ToUnits(r.Bounds, scale)
                ' An empty fill color means no fill, and an empty line color means no outline, so
                ' each part can be drawn alone.
                If Not r.FillColor.IsEmpty Then
                    Using b As New SolidBrush(r.FillColor)
                        If r.Shape = ShapeType.Ellipse Then
                            g.FillEllipse(b, rc)
                        Else
                            g.FillRectangle(b, rc)
                        End If
                    End Using
                End If
                If Not r.LineColor.IsEmpty Then
                    Using pen As Pen = CreatePen(r.LineColor, r.Weight, r.Style, scale)
                        If r.Shape = ShapeType.Ellipse Then
                            g.DrawEllipse(pen, rc)
                        Else
                            g.DrawRectangle(pen, rc.X, rc.Y, rc.Width, rc.Height)
                        End If
                    End Using
                End If

            ElseIf TypeOf item Is PageLine Then
                Dim l As PageLine = DirectCast(item, PageLine)
                Using pen As Pen = CreatePen(l.Color, l.Weight, l.Style, scale)
                    ' Both end points are scaled from inches in the same way as rectangles are.
                    g.DrawLine(pen, l.X1 * scale, l.Y1 * scale, l.X2 * scale, l.Y2 * scale)
                End Using

            ElseIf TypeOf item Is PageText Then
                Dim t As PageText = DirectCast(item, PageText)
                ' The typographic format omits the extra padding GDI+ adds by default, so text
                ' starts where the report placed it in both preview and print.
                Using sf As New StringFormat(StringFormat.GenericTypographic), b As New SolidBrush(t.ForeColor)
                    ' Left and any other horizontal alignment map to Near.
                    Select Case t.Alignment
                        Case TextAlignment.Center : sf.Alignment = StringAlignment.Center
                        Case TextAlignment.Right : sf.Alignment = StringAlignment.Far
                        Case Else : sf.Alignment = StringAlignment.Near
                    End Select
                    Select Case t.VerticalAlignment
                        Case VerticalTextAlignment.Middle : sf.LineAlignment = StringAlignment.Center
                        Case VerticalTextAlignment.Bottom : sf.LineAlignment = StringAlignment.Far
                        Case Else : sf.LineAlignment = StringAlignment.Near
                    End Select
                    ' Only an explicit no-wrap mode stops wrapping; otherwise text wraps inside
                    ' its bounds.
                    If t.WrapMode = WrapMode.NoWrap Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoWrap
                    ' The font keeps its own unit, so its point size is the same whatever the
                    ' scale.
                    g.DrawString(t.Text, t.Font, b, ToUnits(t.Bounds, scale), sf)
                End Using

            ElseIf TypeOf item Is PageImage Then
                Dim i As PageImage = DirectCast(item, PageImage)
                ' The clip limits the image to its clip bounds. ResetClip afterwards keeps the
                ' clip from affecting later items.
                g.SetClip(ToUnits(i.ClipBounds, scale))
                g.DrawImage(i.Image, ToUnits(i.Bounds, scale))
                g.ResetClip()
            End If
        Next
    End Sub

    Private Shared Function ToUnits(ByVal r As RectangleF, ByVal scale As Single) As RectangleF
        ' All four values are multiplied by the scale. For example, (1, 2, 3, 0.5) at 96 becomes
        ' (96, 192, 288, 48).
        Return New RectangleF(r.X * scale, r.Y * scale, r.Width * scale, r.Height * scale)
    End Function

    Private Shared Function CreatePen(ByVal c As Color, ByVal weight As Single, ByVal style As LineStyle, ByVal scale As Single) As Pen
        ' Line weight 1 becomes 1 pixel at 96 DPI, 1.25 pixels at 120 DPI, and 100/96 ≈ 1.04
        ' hundredths of an inch on the printer.
        Dim pen As New Pen(c, weight * scale / 96.0!)
        ' Only Dot gets a dash pattern; every other style is drawn solid.
        If style = LineStyle.Dot Then pen.DashStyle = Drawing2D.DashStyle.Dot
        Return pen
    End Function

#End Region

End Class
