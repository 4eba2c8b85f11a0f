Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 所見一覧表（学期の所見を児童ごとに１行）
''' </summary>
''' <remarks>
''' データは F_SyokenIchiran.GetPrintData の表。見出しは１行目の値。R_SyokenL2 は学期ごとの列、
''' R_SyokenL3 は教科の項目と評価、R_SyokenL_ALL・R_SyokenL_ALL2 は１年分の列の一覧。
''' </remarks>
Public Class R_SyokenL
    Inherits SectionReport

    ''' <summary>検印の数</summary>
    Public m_intKeninsu As Integer = 0
    ''' <summary>学期制</summary>
    Public m_Gakkisei As Integer = 0
    ''' <summary>家庭情報の一覧</summary>
    Public 家庭情報 As Boolean = False

    '列幅・行の高さ（インチ）
    Private Const W_MeiboNo As Single = 0.4!
    ''' <summary>
    ''' The column widths sum to 0.4 + 1.4 + 5.4 = 7.2 inches, which fits A4's 8.27-inch width less
    ''' the two 0.5-inch margins.
    ''' </summary>
    Private Const W_JidoNm As Single = 1.4!
    Private Const W_Body As Single = 5.4!
    ''' <summary>
    ''' Every row is 0.3 inch. The page header is three rows: the title row, an empty row, and the
    ''' column headings at 0.6 inch.
    ''' </summary>
    Private Const H_Row As Single = 0.3!

    Private lblTitle As Label
    Private lblClass As Label
    Private lblDate As Label
    ''' <summary>
    ''' One heading label per value column, in the same order as the value fields. DataInitialize
    ''' fills their text.
    ''' </summary>
    Private lblHead As New List(Of Label)
    ''' <summary>
    ''' Columns of the first data row whose values become the value-column headings.
    ''' </summary>
    Private ReadOnly _HeadFields As String()

    Public Sub New()
        ' The default report has one value column, HYOKA, headed by the first row's GakkiName.
        Me.New({"GakkiName"}, {"HYOKA"})
    End Sub

    ''' <param name="prmHeadFields">値の列の見出しを入れる列（１行目の値）</param>
    ''' <param name="prmFields">値の列</param>
    Protected Sub New(ByVal prmHeadFields As String(), ByVal prmFields As String())

        ' _HeadFields may be shorter than prmFields, because DataInitialize reuses its last entry.
        _HeadFields = prmHeadFields
        PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        PageSettings.Margins.Left = 0.5!
        PageSettings.Margins.Right = 0.5!
        PageSettings.Margins.Top = 0.5!
        PageSettings.Margins.Bottom = 0.5!

        Dim hdr As New PageHeader With {.Name = "PageHeader", .Height = H_Row * 3}
        Dim dtl As New Detail With {.Name = "Detail", .Height = H_Row}

        ' Top row: title 3.6 inches, class 1.8 inches and date 1.8 inches, which together match
        ' the 7.2-inch body. Their text comes from the first data row.
        lblTitle = AddCell(hdr, 0, 0, 3.6!, H_Row, String.Empty, False)
        lblTitle.Font = New Font("ＭＳ ゴシック", 12.0!, FontStyle.Bold)
        lblClass = AddCell(hdr, 3.6!, 0, 1.8!, H_Row, String.Empty, False)
        lblDate = AddCell(hdr, 5.4!, 0, 1.8!, H_Row, String.Empty, False)

        AddCell(hdr, 0, H_Row * 2, W_MeiboNo, H_Row, String.Empty, True).Text = "番号"
        AddCell(hdr, W_MeiboNo, H_Row * 2, W_JidoNm, H_Row, String.Empty, True).Text = "児童名"
        ' Detail cells take their values from the MeiboNo and JidoNm columns of each row.
        AddCell(dtl, 0, 0, W_MeiboNo, H_Row, "MeiboNo", True)
        AddCell(dtl, W_MeiboNo, 0, W_JidoNm, H_Row, "JidoNm", True)

        ' The 5.4-inch body is split evenly. With three fields each column is 1.8 inches wide and
        ' starts at 1.8, 3.6 and 5.4 inches.
        Dim w As Single = W_Body / prmFields.Length
        For i As Integer = 0 To prmFields.Length - 1
            Dim x As Single = W_MeiboNo + W_JidoNm + w * i
            lblHead.Add(AddCell(hdr, x, H_Row * 2, w, H_Row, String.Empty, True))
            Dim txt As New TextBox With {.Left = x, .Top = 0, .Width = w, .Height = H_Row, .DataField = prmFields(i), _
                                         .Font = New Font("ＭＳ ゴシック", 9.0!)}
            SetBorder(txt)
            dtl.Controls.Add(txt)
        Next

        ' The header section is added before the detail section.
        Sections.Add(hdr)
        Sections.Add(dtl)

    End Sub

    ''' <summary>
    ''' 見出しに１行目の値（タイトル・クラス・出力日・学期名）を入れる
    ''' </summary>
    Private Sub R_SyokenL_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize

        Dim dt As DataTable = TryCast(DataSource, DataTable)
        ' If the data source is not a DataTable or has no rows, the title and heading labels keep
        ' their empty text.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        Dim dr As DataRow = dt.Rows(0)

        lblTitle.Text = ColumnText(dr, "Title")
        lblClass.Text = ColumnText(dr, "ClassName")
        lblDate.Text = ColumnText(dr, "OutputDate")
        For i As Integer = 0 To lblHead.Count - 1
            ' The index is capped at the last head field. With three value columns and a single
            ' head field, all three headings show that field's value; for example, i = 2 with
            ' length 1 reads index 0.
            lblHead(i).Text = ColumnText(dr, _HeadFields(Math.Min(i, _HeadFields.Length - 1)))
        Next

    End Sub

    Private Shared Function ColumnText(ByVal dr As DataRow, ByVal strColumn As String) As String
        ' A missing column shows its own name, so a table without GakkiName prints "GakkiName" as
        ' the heading.
        If Not dr.Table.Columns.Contains(strColumn) Then Return strColumn
        Return dr(strColumn).ToString
    End Function

    Private Shared Function AddCell(ByVal sec As Section, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, _
                                    ByVal strField As String, ByVal blnBorder As Boolean) As Label
        Dim lbl As New Label With {.Left = x, .Top = y, .Width = w, .Height = h, .DataField = strField, _
                                   .Font = New Font("ＭＳ ゴシック", 9.0!), .VerticalAlignment = VerticalTextAlignment.Middle}
        ' Only bordered cells get the solid frame. The three title labels stay unframed.
        If blnBorder Then SetBorder(lbl)
        sec.Controls.Add(lbl)
        Return lbl
    End Function

    Private Shared Sub SetBorder(ByVal ctl As ARTextControl)
        ctl.Border.LeftStyle = BorderLineStyle.Solid
        ctl.Border.RightStyle = BorderLineStyle.Solid
        ctl.Border.TopStyle = BorderLineStyle.Solid
        ctl.Border.BottomStyle = BorderLineStyle.Solid
    End Sub

End Class

''' <summary>所見一覧表（学期ごとの列）</summary>
Public Class R_SyokenL2
    Inherits R_SyokenL

    Public Sub New()
        ' Three value columns of 1.8 inches, each headed by its own GakkiName column.
        MyBase.New({"GakkiName1", "GakkiName2", "GakkiName3"}, {"HYOKA1", "HYOKA2", "HYOKA3"})
    End Sub
End Class

''' <summary>所見一覧表（教科の項目と評価）</summary>
Public Class R_SyokenL3
    Inherits R_SyokenL

    Public Sub New()
        ' Two 2.7-inch columns. The first shows HYOKAKOMOKU under the first row's HYOKAKOMOKU, and
        ' the second shows HYOKA under GakkiName.
        MyBase.New({"HYOKAKOMOKU", "GakkiName"}, {"HYOKAKOMOKU", "HYOKA"})
    End Sub
End Class

''' <summary>所見一覧表（１年分）</summary>
Public Class R_SyokenL_ALL
    Inherits R_SyokenL

    Public Sub New()
        ' Same columns and headings as R_SyokenL2.
        MyBase.New({"GakkiName1", "GakkiName2", "GakkiName3"}, {"HYOKA1", "HYOKA2", "HYOKA3"})
    End Sub
End Class

''' <summary>所見一覧表（１年分・学期制に合わせる）</summary>
Public Class R_SyokenL_ALL2
    Inherits R_SyokenL

    Public Sub New()
        ' Same columns and headings as R_SyokenL2. m_Gakkisei is not read by the shown layout
        ' code.
        MyBase.New({"GakkiName1", "GakkiName2", "GakkiName3"}, {"HYOKA1", "HYOKA2", "HYOKA3"})
    End Sub
End Class
