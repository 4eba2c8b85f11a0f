Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 通知表（標準の書式）
''' </summary>
''' <remarks>
''' データは TsutiData.GetTsutiTable の表（１行＝児童１人の欄の項目１つ）。児童ごとに改ページする。
''' 文字を縮小する欄（G_Manager.P_FontControl）は、枠に入るまで文字を小さくする。
''' </remarks>
Public Class R_Tsuti
    Inherits SectionReport

    '列幅（インチ）
    Private Const W_Ran As Single = 2.0!
    ''' <summary>
    ''' Ran + Komoku + Value come to 2.0 + 1.8 + 3.4 = 7.2 inches, which fits the A4 width of about
    ''' 8.27 inches minus the 0.5-inch left and right margins (7.27 inches).
    ''' </summary>
    Private Const W_Komoku As Single = 1.8!
    Private Const W_Value As Single = 3.4!
    '行の高さ（インチ）
    Private Const H_Row As Single = 0.22!

    ''' <summary>
    ''' The value box is kept as a field so Detail_Format can change its shrink and grow settings
    ''' for each detail row.
    ''' </summary>
    Private txtValue As TextBox

    Public Sub New()

        PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        PageSettings.Margins.Left = 0.5!
        PageSettings.Margins.Right = 0.5!
        PageSettings.Margins.Top = 0.5!
        PageSettings.Margins.Bottom = 0.5!

        '児童ごとの見出し（改ページ）
        Dim grp As New GroupHeader With {.Name = "GroupHeader", .DataField = "JidoId", .Height = H_Row * 2, .NewPage = NewPage.Before}
        ' The title spans all three columns (7.2 inches) and is 1.5 rows tall inside the 2-row
        ' group header.
        Dim lblTitle As Label = AddText(grp, 0, W_Ran + W_Komoku + W_Value, H_Row * 1.5!, "Title")
        lblTitle.Font = New Font("ＭＳ ゴシック", 12.0!, FontStyle.Bold)

        '欄・項目・値
        Dim dtl As New Detail With {.Name = "Detail", .Height = H_Row}
        AddCell(dtl, 0, W_Ran, "Ran")
        AddCell(dtl, W_Ran, W_Komoku, "Komoku")
        txtValue = New TextBox With {.Left = W_Ran + W_Komoku, .Top = 0, .Width = W_Value, .Height = H_Row, .DataField = "Value", _
                                     .Font = New Font("ＭＳ ゴシック", 9.0!)}
        SetBorder(txtValue)
        dtl.Controls.Add(txtValue)
        ' Format is raised for each detail row before layout, so the value box settings follow
        ' that row's Ran.
        AddHandler dtl.Format, AddressOf Detail_Format

        ' The group header on JidoId with NewPage.Before starts a new page whenever the id
        ' changes, so rows must arrive grouped by child, as GetTsutiTable adds them.
        Sections.Add(grp)
        Sections.Add(dtl)

    End Sub

    ''' <summary>
    ''' 文字を縮小する欄は、１行の枠に入るまで文字を小さくする
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As EventArgs)
        ' The current row's Ran name decides which mode the value box uses.
        Dim strRan As String = Fields("Ran").Value.ToString
        Dim blnShrink As Boolean = G_Manager.IsFontControl(strRan)
        ' ShrinkToFit and CanGrow are always set opposite: shrink columns keep the one-row height,
        ' and the others may grow taller to show all the text.
        txtValue.ShrinkToFit = blnShrink
        txtValue.CanGrow = Not blnShrink
    End Sub

    ''' <summary>
    ''' 文字の欄を置く
    ''' </summary>
    Private Shared Function AddText(ByVal sec As Section, ByVal x As Single, ByVal w As Single, ByVal h As Single, ByVal strField As String) As Label
        ' Labels are vertically centred and take their height from the caller, unlike AddCell,
        ' which always uses H_Row.
        Dim lbl As New Label With {.Left = x, .Top = 0, .Width = w, .Height = h, .DataField = strField, _
                                   .Font = New Font("ＭＳ ゴシック", 9.0!), .VerticalAlignment = VerticalTextAlignment.Middle}
        sec.Controls.Add(lbl)
        Return lbl
    End Function

    ''' <summary>
    ''' 罫線で囲んだ欄を置く（DataField の値を出す）
    ''' </summary>
    Private Shared Sub AddCell(ByVal sec As Section, ByVal x As Single, ByVal w As Single, ByVal strField As String)
        Dim txt As New TextBox With {.Left = x, .Top = 0, .Width = w, .Height = H_Row, .DataField = strField, _
                                     .Font = New Font("ＭＳ ゴシック", 9.0!)}
        ' AddCell and the value box share SetBorder, so every detail cell is boxed on all four
        ' sides.
        SetBorder(txt)
        sec.Controls.Add(txt)
    End Sub

    Private Shared Sub SetBorder(ByVal ctl As ARTextControl)
        ctl.Border.LeftStyle = BorderLineStyle.Solid
        ctl.Border.RightStyle = BorderLineStyle.Solid
        ctl.Border.TopStyle = BorderLineStyle.Solid
        ctl.Border.BottomStyle = BorderLineStyle.Solid
    End Sub

End Class
