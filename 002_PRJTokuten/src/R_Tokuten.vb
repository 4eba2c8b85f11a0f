Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' テスト得点表・単元別（観点５列）
''' </summary>
''' <remarks>
''' データは F_Tokuten.GetPrintData の表（１行＝児童１人）。見出しは１行目の値、クラス平均は最後の行の値。
''' R_Tokuten2（観点４列＋態度）、R_Tokuten3（観点５列＋態度）はこの帳票の列数違い。
''' </remarks>
Public Class R_Tokuten
    Inherits SectionReport

    '列幅（インチ）
    Private Const W_MeiboNo As Single = 0.4!
    ''' <summary>
    ''' Column widths add up as follows: five viewpoints with no attitude column give 0.4 + 1.8 + 5
    ''' × 0.7 + 0.7 = 6.4 inches. Five viewpoints plus attitude give 7.0 inches, which fits inside
    ''' the A4 width left by the two 0.5-inch margins.
    ''' </summary>
    Private Const W_JidoNm As Single = 1.8!
    Private Const W_Kanten As Single = 0.7!
    Private Const W_Taido As Single = 0.6!
    '行の高さ（インチ）
    Private Const H_Row As Single = 0.22!

    '見出し（１行目の値を入れる）
    Private lblTitle As Label
    ''' <summary>
    ''' These labels stay blank until DataInitialize copies the first data row into them.
    ''' </summary>
    Private lblClass As Label
    Private lblGaki As Label
    Private lblDate As Label
    Private lblTangen As Label
    ''' <summary>
    ''' There is one label per viewpoint column, kept in column order. DataInitialize uses their
    ''' count to decide which KantenNm and Haiten fields to read.
    ''' </summary>
    Private lblKanten As New List(Of Label)
    Private lblHaiten As New List(Of Label)
    Private lblHaitenGoukei As Label

    Public Sub New()
        ' The default layout has five viewpoint columns and no attitude column.
        Me.New(5, False)
    End Sub

    ''' <param name="prmKantenSu">観点の列数</param>
    ''' <param name="prmTaido">態度の列を出すとき True</param>
    Protected Sub New(ByVal prmKantenSu As Integer, ByVal prmTaido As Boolean)

        PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        PageSettings.Margins.Left = 0.5!
        PageSettings.Margins.Right = 0.5!
        PageSettings.Margins.Top = 0.5!
        PageSettings.Margins.Bottom = 0.5!

        ' The header is five rows tall: title line, unit line, then two rows of column headings.
        ' The last row is left empty.
        Dim hdr As New PageHeader With {.Name = "PageHeader", .Height = H_Row * 5}
        Dim dtl As New Detail With {.Name = "Detail", .Height = H_Row}
        ' The report footer prints once, after all pupils, and carries the class averages.
        Dim ftr As New ReportFooter With {.Name = "ReportFooter", .Height = H_Row}

        'タイトル・クラス・学期・出力日・単元
        lblTitle = AddText(hdr, 0, 0, 3.4!)
        lblTitle.Font = New Font("ＭＳ ゴシック", 12.0!, FontStyle.Bold)
        lblClass = AddText(hdr, 3.4!, 0, 1.2!)
        lblGaki = AddText(hdr, 4.6!, 0, 0.8!)
        lblDate = AddText(hdr, 5.4!, 0, 1.6!)
        lblTangen = AddText(hdr, 0, H_Row, 7.0!)

        '番号・児童名
        Dim x As Single = 0
        ' The number and name headings span two rows so they line up with the stacked
        ' viewpoint-name and points headings.
        AddCell(hdr, x, H_Row * 2, W_MeiboNo, H_Row * 2).Text = "番号"
        AddCell(dtl, x, 0, W_MeiboNo, H_Row, "MeiboNo", TextAlignment.Right)
        ' The footer label spans the number and name widths together, so the average cells stay
        ' under their columns.
        AddCell(ftr, x, 0, W_MeiboNo + W_JidoNm, H_Row).Text = "平均"
        x += W_MeiboNo
        AddCell(hdr, x, H_Row * 2, W_JidoNm, H_Row * 2).Text = "児童名"
        AddCell(dtl, x, 0, W_JidoNm, H_Row, "JidoNm")
        x += W_JidoNm

        '観点（観点名・配点・得点・クラス平均）
        For i As Integer = 1 To prmKantenSu
            ' Column i binds its detail cell to Tokuten{i} and its footer cell to ClassAvg{i}. For
            ' example, column 1 starts at x = 2.2 and column 2 at 2.9.
            lblKanten.Add(AddCell(hdr, x, H_Row * 2, W_Kanten, H_Row, String.Empty, TextAlignment.Center))
            lblHaiten.Add(AddCell(hdr, x, H_Row * 3, W_Kanten, H_Row, String.Empty, TextAlignment.Right))
            AddCell(dtl, x, 0, W_Kanten, H_Row, "Tokuten" & i.ToString, TextAlignment.Right)
            AddCell(ftr, x, 0, W_Kanten, H_Row, "ClassAvg" & i.ToString, TextAlignment.Right)
            x += W_Kanten
        Next

        '合計
        AddCell(hdr, x, H_Row * 2, W_Kanten, H_Row, String.Empty, TextAlignment.Center).Text = "合計"
        ' The total column follows the last viewpoint. With five viewpoints it starts at 0.4 + 1.8
        ' + 3.5 = 5.7 inches.
        lblHaitenGoukei = AddCell(hdr, x, H_Row * 3, W_Kanten, H_Row, String.Empty, TextAlignment.Right)
        AddCell(dtl, x, 0, W_Kanten, H_Row, "TokutenGoukei", TextAlignment.Right)
        AddCell(ftr, x, 0, W_Kanten, H_Row, "ClassAvgGoukei", TextAlignment.Right)
        x += W_Kanten

        '態度
        If prmTaido Then
            ' The attitude footer cell has no data field, so it prints as an empty bordered box.
            AddCell(hdr, x, H_Row * 2, W_Taido, H_Row * 2, String.Empty, TextAlignment.Center).Text = "態度"
            AddCell(dtl, x, 0, W_Taido, H_Row, "Taido", TextAlignment.Center)
            AddCell(ftr, x, 0, W_Taido, H_Row)
        End If

        ' Sections are added in header, detail, footer order, which is the order they print.
        Sections.Add(hdr)
        Sections.Add(dtl)
        Sections.Add(ftr)

    End Sub

    ''' <summary>
    ''' 見出しに１行目の値（教科・クラス・学期・出力日・単元・観点名・配点）を入れる
    ''' </summary>
    Private Sub R_Tokuten_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize

        Dim dt As DataTable = TryCast(DataSource, DataTable)
        ' With no table or an empty one, every heading keeps its blank text.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        Dim dr As DataRow = dt.Rows(0)

        lblTitle.Text = "テスト得点表・単元別  " & dr("SubjectNm").ToString
        lblClass.Text = dr("Class").ToString
        lblGaki.Text = dr("Gaki").ToString
        lblDate.Text = dr("Date").ToString
        lblTangen.Text = "単元名：" & dr("TangenNm").ToString & "（" & dr("TangenHaiten").ToString & "点）"

        ' The count of columns built by the constructor sets how many KantenNm and Haiten fields
        ' are read. A four-column layout needs KantenNm1 to KantenNm4 in the table.
        For i As Integer = 0 To lblKanten.Count - 1
            lblKanten(i).Text = dr("KantenNm" & (i + 1).ToString).ToString
            lblHaiten(i).Text = dr("Haiten" & (i + 1).ToString).ToString
        Next
        lblHaitenGoukei.Text = dr("HaitenGoukei").ToString

    End Sub

    ''' <summary>
    ''' 文字の欄を置く
    ''' </summary>
    Private Shared Function AddText(ByVal sec As Section, ByVal x As Single, ByVal y As Single, ByVal w As Single) As Label
        ' Each label defaults to one row high, with a 9-point font and vertical centering. AddCell
        ' may change the height afterwards.
        Dim lbl As New Label With {.Left = x, .Top = y, .Width = w, .Height = H_Row, _
                                   .Font = New Font("ＭＳ ゴシック", 9.0!), .VerticalAlignment = VerticalTextAlignment.Middle}
        sec.Controls.Add(lbl)
        Return lbl
    End Function

    ''' <summary>
    ''' 罫線で囲んだ欄を置く（DataField の値を出す）
    ''' </summary>
    Private Shared Function AddCell(ByVal sec As Section, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, _
                                    Optional ByVal strField As String = "", Optional ByVal align As TextAlignment = TextAlignment.Left) As Label
        ' The label is re-sized to the given height, then boxed on all four sides. Neighbouring
        ' cells therefore draw their shared edge twice, on the same line.
        Dim lbl As Label = AddText(sec, x, y, w)
        lbl.Height = h
        lbl.DataField = strField
        lbl.Alignment = align
        lbl.Border.LeftStyle = BorderLineStyle.Solid
        lbl.Border.RightStyle = BorderLineStyle.Solid
        lbl.Border.TopStyle = BorderLineStyle.Solid
        lbl.Border.BottomStyle = BorderLineStyle.Solid
        Return lbl
    End Function

End Class
