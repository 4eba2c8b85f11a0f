Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Xunit

''' <summary>
''' 帳票プレビュー（ComReport.ComViewer）: a report handed over as callers do (DataSource, Title,
''' Report, Show) is run by the viewer and its pages carry the rows' values.
''' </summary>
Public Class ComReportTests

    ''' <summary>One line per pupil: the name bound to its column.</summary>
    Private Class R_Test
        Inherits SectionReport

        Public Sub New()
            Dim dtl As New Detail With {.Height = 0.3!}
            dtl.Controls.Add(New TextBox With {.Name = "txtJidoNm", .DataField = "JidoNm", .Width = 2, .Height = 0.2!})
            Sections.Add(dtl)
        End Sub
    End Class

    <Fact>
    Public Sub ComViewer_RunsTheReportAndShowsTheRowsOnItsPages()
        Using dt As New DataTable
            dt.Columns.Add("JidoNm", GetType(String))
            dt.Rows.Add("山田太郎")
            dt.Rows.Add("佐藤花子")

            Using rpt As New R_Test, frm As New ComReport.ComViewer
                rpt.DataSource = dt
                frm.Title = "テスト"
                frm.Report = rpt
                frm.Show()
                Application.DoEvents()

                Assert.Equal("1 / 1", frm.Controls.Find("lblPage", True)(0).Text)
                Dim texts As List(Of String) = rpt.Document.Pages(0).Items.OfType(Of PageText)().Select(Function(t) t.Text).ToList()
                Assert.Equal({"山田太郎", "佐藤花子"}, texts)
                frm.Close()
            End Using
        End Using
    End Sub

End Class
