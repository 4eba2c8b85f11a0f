Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 時数一覧表（印刷）。クラス（先生）ごとに１ページ、教科ごとの標準時数・実施時数・残り時数・進捗率を
''' 月・学期・年間で並べる。データは F_JisuHyo.GetPrintData の表（教科 1～41）。
''' </summary>
Public Class R_JisuIchiran
    Inherits SectionReport

    ''' <summary>
    ''' Number of subject rows. The Detail height and the field names Subject1 to Subject41 both
    ''' come from it, so the bound data must supply fields up to index 41.
    ''' </summary>
    Private Const SUBJECT_MAX As Integer = 41
    ''' <summary>
    ''' Period prefixes, in the same order as the 月/学期/年間 header labels. Each one is joined with a
    ''' KOMOKU suffix and a subject number to form a field name.
    ''' </summary>
    Private ReadOnly KIKAN As String() = {"M", "G", "N"}
    ''' <summary>
    ''' Four values per period, so each period block is 4 × 0.48 = 1.92 wide and the whole table is
    ''' 1.5 + 3 × 1.92 = 7.26 wide.
    ''' </summary>
    Private ReadOnly KOMOKU As String() = {"Hyouzyun", "Zissi", "Nokori", "Sintyoku"}

    Private Const W_SUBJECT As Single = 1.5!    '教科名の幅
    Private Const W_CELL As Single = 0.48!      '時数ひとつの幅
    ''' <summary>
    ''' Every row uses this height, so the 41 detail rows take 41 × 0.2 = 8.2.
    ''' </summary>
    Private Const H_ROW As Single = 0.2!        '一行の高さ

    ''' <summary>学期名</summary>
    Public Property SetGakki As String = String.Empty
    ''' <summary>開始月</summary>
    Public Property SetFromMonth As String = String.Empty
    ''' <summary>終了月</summary>
    Public Property SetToMonth As String = String.Empty
    ''' <summary>年度</summary>
    Public Property SetNendo As Integer

    ''' <summary>
    ''' Kept as a field so ReportStart can fill in its text after the caller has set the Set*
    ''' properties.
    ''' </summary>
    Private ReadOnly lblTitle As New Label

    Public Sub New()

        PageSettings.Orientation = PageOrientation.Portrait
        PageSettings.Margins.Left = 0.4!
        PageSettings.Margins.Right = 0.4!
        PageSettings.Margins.Top = 0.4!
        PageSettings.Margins.Bottom = 0.4!

        'ページヘッダ（タイトル・出力日）
        Dim secPage As New PageHeader With {.Name = "PageHeader", .Height = 0.4!}
        lblTitle.Name = "lblTitle"
        lblTitle.Width = 5.0!
        lblTitle.Height = 0.3!
        lblTitle.Font = New Font("ＭＳ ゴシック", 14.0!)
        secPage.Controls.Add(lblTitle)
        secPage.Controls.Add(New TextBox With {.Name = "txtOutputDate", .DataField = "OutputDate", .Left = 5.2!, .Width = 2.2!, .Height = 0.3!,
                                               .Alignment = TextAlignment.Right})
        Sections.Add(secPage)

        'クラスごとの見出し（クラス名・期間・項目名）
        Dim secGroup As New GroupHeader With {.Name = "GroupHeader1", .DataField = "BKey", .Height = H_ROW * 3 + 0.1!, .NewPage = NewPage.Before}
        secGroup.Controls.Add(New TextBox With {.Name = "txtClassNm", .DataField = "ClassNm", .Left = 0, .Top = 0, .Width = 5.0!, .Height = H_ROW})
        secGroup.Controls.Add(Cell("lblSubject", String.Empty, "教科", 0, 0.1! + H_ROW, W_SUBJECT, H_ROW * 2))
        Dim strKikan As String() = {"月", "学期", "年間"}
        Dim strKomoku As String() = {"標準", "実施", "残り", "進捗"}
        For k As Integer = 0 To KIKAN.Length - 1
            ' Left edge of period block k. Example: k = 1 gives 1.5 + 1 × 1.92 = 3.42.
            Dim x As Single = W_SUBJECT + k * W_CELL * KOMOKU.Length
            secGroup.Controls.Add(Cell("lblKikan" & KIKAN(k), String.Empty, strKikan(k), x, 0.1! + H_ROW, W_CELL * KOMOKU.Length, H_ROW))
            For j As Integer = 0 To KOMOKU.Length - 1
                ' Item labels are named from the prefix and suffix, such as lblGZissi, and sit on
                ' the third header row under their period label.
                secGroup.Controls.Add(Cell("lbl" & KIKAN(k) & KOMOKU(j), String.Empty, strKomoku(j), x + j * W_CELL, 0.1! + H_ROW * 2, W_CELL, H_ROW))
            Next
        Next
        Sections.Add(secGroup)

        '教科ごとの時数（教科 1～41 を縦に並べる）
        Dim secDetail As New Detail With {.Name = "Detail", .Height = H_ROW * SUBJECT_MAX, .CanGrow = False}
        ' Rows are stacked from the top. Example: subject 41 starts at y = 40 × 0.2 = 8.0.
        For i As Integer = 1 To SUBJECT_MAX
            Dim y As Single = (i - 1) * H_ROW
            secDetail.Controls.Add(Cell("txtSubject" & i, "Subject" & i, String.Empty, 0, y, W_SUBJECT, H_ROW))
            For k As Integer = 0 To KIKAN.Length - 1
                Dim x As Single = W_SUBJECT + k * W_CELL * KOMOKU.Length
                For j As Integer = 0 To KOMOKU.Length - 1
                    ' The binding name is the period, item and subject number joined, such as
                    ' MHyouzyun1 or NSintyoku41. It must match the column names in the data.
                    secDetail.Controls.Add(Cell("txt" & KIKAN(k) & KOMOKU(j) & i, KIKAN(k) & KOMOKU(j) & i, String.Empty, x + j * W_CELL, y, W_CELL, H_ROW))
                Next
            Next
        Next
        Sections.Add(secDetail)

        ' A footer is added to pair with GroupHeader1, which starts a new page for each BKey
        ' value.
        Sections.Add(New GroupFooter With {.Name = "GroupFooter1", .Height = 0.1!})

    End Sub

    Private Sub R_JisuIchiran_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
        ' The title is built at report start, not in the constructor, so that property values set
        ' after construction are used.
        lblTitle.Text = "時数一覧表　" & SetNendo.ToString & "年度　" & SetGakki & "　" & SetFromMonth & "～" & SetToMonth
    End Sub

    ''' <summary>罫線で囲んだ一マス（DataField があれば項目の値、なければ Text）</summary>
    Private Function Cell(ByVal strName As String, ByVal strField As String, ByVal strText As String,
                          ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single) As TextBox
        ' Header cells are given an empty DataField and show their Text, while detail cells show
        ' the value of their bound field. CanGrow False with ShrinkToFit keeps every cell at the
        ' fixed grid size.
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
