Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' クラス別成績一覧表（印刷）。教科ごとに観点名・学期と学年平均を見出しにし、クラスごとに
''' 観点・学期の到達率（上段）と評価（下段）を並べる。
''' データは F_ClassSeiseki.GetPrintDataSet の表（観点 1～5、学期 1・2・3・9）。
''' </summary>
Public Class R_ClassSeiseki
    Inherits SectionReport

    ''' <summary>
    ''' Each subject has up to five viewpoint column groups. Viewpoints a subject lacks still print
    ''' as empty bordered cells.
    ''' </summary>
    Private Const KANTEN_MAX As Integer = 5
    ''' <summary>
    ''' These are the term codes in column order. Code 9 is the year column: its header cell shows
    ''' the fixed text 年間 instead of a bound term name.
    ''' </summary>
    Private ReadOnly GAKI As Integer() = {1, 2, 3, 9}

    ''' <summary>
    ''' These sizes use the same units as the page margins. They fix the grid: every cell is 0.45
    ''' wide and 0.2 tall.
    ''' </summary>
    Private Const W_CLASS As Single = 1.1!      'クラス名の幅
    Private Const W_CELL As Single = 0.45!      '学期ひとつの幅
    Private Const H_ROW As Single = 0.2!        '一行の高さ

    ''' <summary>タイトル（年度・学年）</summary>
    Public Property Title As String = String.Empty

    Private ReadOnly lblTitle As New Label

    Public Sub New()

        PageSettings.Orientation = PageOrientation.Landscape
        PageSettings.Margins.Left = 0.4!
        PageSettings.Margins.Right = 0.4!
        PageSettings.Margins.Top = 0.4!
        PageSettings.Margins.Bottom = 0.4!

        'ページヘッダ（タイトル・出力日）
        Dim secPage As New PageHeader With {.Name = "PageHeader", .Height = 0.4!}
        lblTitle.Name = "lblTitle"
        lblTitle.Width = 8.0!
        lblTitle.Height = 0.3!
        lblTitle.Font = New Font("ＭＳ ゴシック", 14.0!)
        secPage.Controls.Add(lblTitle)
        secPage.Controls.Add(New Label With {.Name = "lblDate", .Left = 8.5!, .Width = 2.3!, .Height = 0.3!,
                                                .Alignment = TextAlignment.Right,
                                                .Text = "出力日:" & Now.ToString("yyyy/MM/dd")})
        Sections.Add(secPage)

        '教科ごとの見出し（教科名・観点名・学期名）と学年平均
        Dim secGroup As New GroupHeader With {.Name = "GroupHeader1", .DataField = "SubjectName", .Height = H_ROW * 4 + 0.1!}
        secGroup.Controls.Add(Cell("txtSubjectName", "SubjectName", String.Empty, 0, 0.1!, W_CLASS, H_ROW * 2))
        secGroup.Controls.Add(Cell("lblGakunen", String.Empty, "学年平均", 0, 0.1! + H_ROW * 3, W_CLASS, H_ROW))
        For k As Integer = 1 To KANTEN_MAX
            ' Each viewpoint spans four term cells (1.8). For example, k=2 starts at
            ' 1.1+1×1.8=2.9, and k=5 starts at 8.3 and ends at 10.1.
            Dim x As Single = W_CLASS + (k - 1) * W_CELL * GAKI.Length
            secGroup.Controls.Add(Cell("txtKantenName" & k, "KantenName" & k, String.Empty, x, 0.1!, W_CELL * GAKI.Length, H_ROW))
            For g As Integer = 0 To GAKI.Length - 1
                If GAKI(g) = 9 Then
                    secGroup.Controls.Add(Cell("lblGaki" & k & "_9", String.Empty, "年間", x + g * W_CELL, 0.1! + H_ROW, W_CELL, H_ROW))
                Else
                    ' Term cells bind Gaki1–Gaki3, so every viewpoint shows the same term names.
                    ' Only the control names differ per viewpoint.
                    secGroup.Controls.Add(Cell("txtGaki" & k & "_" & GAKI(g), "Gaki" & GAKI(g), String.Empty, x + g * W_CELL, 0.1! + H_ROW, W_CELL, H_ROW))
                End If
                ' Average cells bind one field per viewpoint and term, for example intGakunen2_9
                ' for viewpoint 2's year column.
                secGroup.Controls.Add(Cell("txtGakunen" & k & "_" & GAKI(g), "intGakunen" & k & "_" & GAKI(g), String.Empty, x + g * W_CELL, 0.1! + H_ROW * 3, W_CELL, H_ROW))
            Next
        Next
        Sections.Add(secGroup)

        'クラスごとの到達率と評価
        Dim secDetail As New Detail With {.Name = "Detail", .Height = H_ROW * 2, .CanGrow = False}
        secDetail.Controls.Add(Cell("txtClassName", "ClassName", String.Empty, 0, 0, W_CLASS, H_ROW * 2))
        For k As Integer = 1 To KANTEN_MAX
            Dim x As Single = W_CLASS + (k - 1) * W_CELL * GAKI.Length
            For g As Integer = 0 To GAKI.Length - 1
                secDetail.Controls.Add(Cell("txtView" & k & "_" & GAKI(g), "intView" & k & "_" & GAKI(g), String.Empty, x + g * W_CELL, 0, W_CELL, H_ROW))
                secDetail.Controls.Add(Cell("txtHyoka" & k & "_" & GAKI(g), "intHyoka" & k & "_" & GAKI(g), String.Empty, x + g * W_CELL, H_ROW, W_CELL, H_ROW))
            Next
        Next
        Sections.Add(secDetail)

        ' The footer only adds a 0.1 gap after each subject's block.
        Sections.Add(New GroupFooter With {.Name = "GroupFooter1", .Height = 0.1!})

    End Sub

    ''' <summary>
    ''' Title is read when the report starts, so the caller must set it before running the report.
    ''' </summary>
    Private Sub R_ClassSeiseki_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
        lblTitle.Text = "クラス別成績一覧表　" & Title
    End Sub

    ''' <summary>罫線で囲んだ一マス（DataField があれば項目の値、なければ Text）</summary>
    Private Function Cell(ByVal strName As String, ByVal strField As String, ByVal strText As String,
                          ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single) As TextBox
        ' Cells never grow. ShrinkToFit shrinks long text instead, and the four solid borders let
        ' adjacent cells form one continuous grid.
        Dim txt As New TextBox With {.Name = strName, .DataField = strField, .Text = strText,
                                     .Left = x, .Top = y, .Width = w, .Height = h, .CanGrow = False,
                                     .Font = New Font("ＭＳ ゴシック", 8.0!),
                                     .Alignment = TextAlignment.Center, .VerticalAlignment = VerticalTextAlignment.Middle,
                                     .ShrinkToFit = True}
        txt.Border.LeftStyle = BorderLineStyle.Solid
        txt.Border.TopStyle = BorderLineStyle.Solid
        txt.Border.RightStyle = BorderLineStyle.Solid
        txt.Border.BottomStyle = BorderLineStyle.Solid
        Return txt
    End Function

End Class
