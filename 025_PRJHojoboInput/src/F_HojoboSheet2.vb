' Builds a FarPoint Spread grid of results for one class, term (G_Gaki) and subject (G_SubjectCd),
' laid out in blocks per Tangen, and can print it or write it into an Excel workbook. ProcSearch
' rebuilds the grid in a fixed order. InitializeSpread sizes the rows and calls SetSpreadHeader,
' which appends optional term-total columns and then one block per Tangen through SetTangenHeader1
' or SetTangenHeader2, depending on chkHyoka. JidoSet then fills one row per JD_BASE roster entry,
' and SetFooter counts A/B/C values into the footer rows. Each generated column records what it
' shows in the Tag values of its four header cells, and the fill, footer and freeze steps read
' those tags instead of recomputing the layout. Option controls rebuild the grid on change unless
' _LoadFlag is set, and their states are loaded from and saved to a TC_PRINT_DEFAULT record keyed
' by the form name.
Imports FarPoint.Win.Spread
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports ComShare.CS
Imports ComShare.MS
Imports ComDB.DBGlobal
Imports ComControl
Imports TaldeLix
Imports ComTeacher

''' <summary>
''' State shared across the methods lives on FpSpread1_Sheet1 itself: header-row tags, the _Footer
''' row indexes and _DispMode. InitializeSpread and ProcSearch must set these before JidoSet,
''' SetFooter, ProcPrint or ProcExcel read them.
''' </summary>
Public Class F_HojoboSheet2
    Inherits ComHimaFormC

#Region "定数宣言"
    ''' <summary>
    ''' Selects what JidoSet writes for test and total columns: the symbol (Hyoka) or the number
    ''' (TokutenEx or Tokuten). In numeric mode the total columns also keep the symbol in the cell
    ''' Tag. ProcSearch sets 記号 before every fill.
    ''' </summary>
    Private Enum 表示モード
        記号 = 0
        数値 = 1
    End Enum

    ''' <summary>
    ''' Column-kind codes stored in the Tag of each generated column's Row_Name cell. JidoSet picks
    ''' its lookup by this code, and SetFooter only totals TAG_学期補助簿, TAG_学期テスト and TAG_学期総合
    ''' columns. InitializeSpread freezes one extra column per TAG_学期総合, so the six values must stay
    ''' distinct.
    ''' </summary>
    Private Const TAG_学期総合 As Integer = 0
    Private Const TAG_観点 As Integer = 1
    Private Const TAG_観点補助簿 As Integer = 2
    Private Const TAG_観点テスト As Integer = 3
    Private Const TAG_学期補助簿 As Integer = 4
    Private Const TAG_学期テスト As Integer = 5

    ' 単元行
    Private Const Row_Tangen As Integer = 0
    ' 観点行
    Private Const Row_Kanten As Integer = 1
    ' 項目行
    Private Const Row_Komoku As Integer = 2
    ' 名前行
    Private Const Row_Name As Integer = 3

    ' 名簿番号列
    Private Const COL_MeiboNo As Integer = 0
    ' 児童名列
    Private Const COL_Jido As Integer = 1

    ' 参照用、固定
    Private Const FIXED_ROWS As Integer = 4
    ''' <summary>
    ''' FIXED_COLS (2) also appears as the literal 2 in SetSpreadHeader, ProcExcel and the
    ''' empty-grid checks in OnPrintButton and OnExcelButton. FOOTER_ROWS (4) matches the "+ 4" in
    ''' the RowCount formula and the four _Footer indexes, so changing either constant means
    ''' changing those literals too.
    ''' </summary>
    Private Const FIXED_COLS As Integer = 2
    Private Const FOOTER_ROWS As Integer = 4

    ''' <summary>
    ''' Spread column widths for wide and narrow columns. ProcExcel maps a column whose width equals
    ''' Width_Normal to Exl_Normal and any other width to Exl_Width, so a new width value would
    ''' export as the wide Excel width.
    ''' </summary>
    Private Const Width_Wide = 61
    Private Const Width_Normal = 31

    ''' <summary>
    ''' Current display mode read by JidoSet; reset to 記号 by ProcSearch before each fill.
    ''' </summary>
    Private _DispMode As 表示モード = 表示モード.記号

    ''' <summary>
    ''' Row indexes of the four trailing rows, which stay -1 until InitializeSpread derives them
    ''' from RowCount. _FooterX is a 1-pixel separator row, and _FooterA/B/C hold the A, B and C
    ''' counts or percentages. With 30 roster entries RowCount is 38, giving X=34, A=35, B=36, C=37.
    ''' </summary>
    Private _FooterX As Integer = -1
    Private _FooterA As Integer = -1
    Private _FooterB As Integer = -1
    Private _FooterC As Integer = -1

    ''' <summary>
    ''' Template name passed to clsUtil.ExcelSaveFileDialog along with the suggested save name.
    ''' </summary>
    Private ReadOnly EXL_TMP_FILE As String = "補助簿シート【単元別】.xlsx"
    ''' <summary>
    ''' Suggested save name: {0} gets the cmbGaki text and {1} the subject name, and ProcExcel
    ''' prefixes the class string (year, class, underscore).
    ''' </summary>
    Private ReadOnly EXL_SAVE_FILE As String = "補助簿一覧【単元別・{0}】（{1}）.xlsx"
    Private ReadOnly EU_Title As String = "補助簿一覧・単元別"

    ''' <summary>
    ''' Excel column widths that ProcExcel chooses for each exported spread column from its spread
    ''' width.
    ''' </summary>
    Private Const Exl_Width As Single = 5.78
    Private Const Exl_Normal As Single = 2.63

    ''' <summary>
    ''' Background for the test item cells created in SetTangenKantenHeader and SetTangenGakiHeader.
    ''' </summary>
    Private ReadOnly CLR_Header_Test As System.Drawing.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(187, Byte), Integer))
    ''' <summary>
    ''' Background for the 補助簿 item cells created in SetTangenKantenHeader and SetTangenGakiHeader.
    ''' </summary>
    Private ReadOnly CLR_Header_Hojobo As System.Drawing.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(207, Byte), Integer))
#End Region

    ''' <summary>
    ''' Passed unchanged to F_SetteiHojobo when the settings dialog opens; nothing else in this form
    ''' reads it.
    ''' </summary>
    Public Property P_FX_KANTEN_HOJO As ComTangen.LIST_FX_KANTEN_HOJO = Nothing

#Region "コントロールイベント"
    ' 補助簿一覧の場合
    Protected Overrides Sub OnPostSubjectChanged()
        ' PickupTangen filters by G_Gaki and G_SubjectCd, so the Tangen combo is rebuilt and reset
        ' to its dummy first item whenever the subject or term changes.
        SetTangenCombo()
    End Sub

    ' 補助簿一覧の場合
    Protected Overrides Sub OnPostGakiChanged()
        SetTangenCombo()
    End Sub
    ''' <summary>
    ''' The option handlers below share one pattern. They do nothing while _LoadFlag is set, so bulk
    ''' control changes do not trigger repeated rebuilds. Otherwise they rebuild with reason 指定無し,
    ''' which leaves the active cell where it was.
    ''' </summary>
    Private Sub chkHyoka_CheckedChanged(sender As Object, e As EventArgs) Handles chkHyoka.CheckedChanged
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.指定無し)
    End Sub

    Private Sub chkTest_CheckedChanged(sender As Object, e As EventArgs) Handles chkTest.CheckedChanged
        ' cmbTest's enabled state is updated before the _LoadFlag check, so it tracks chkTest even
        ' when ModuleInitialize sets the checkbox from saved defaults.
        If chkTest.Checked Then
            cmbTest.Enabled = True
        Else
            cmbTest.Enabled = False
        End If

        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.指定無し)
    End Sub

    Private Sub chkGakiSogo_CheckedChanged(sender As Object, e As EventArgs) Handles chkGakiSogo.CheckedChanged
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.指定無し)
    End Sub

    Private Sub chkPercent_CheckedChanged(sender As Object, e As EventArgs) Handles chkPercent.CheckedChanged
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.指定無し)
    End Sub

    Private Sub rdbHyoji1_CheckedChanged(sender As Object, e As EventArgs)
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.指定無し)
    End Sub

    ''' <summary>
    ''' One handler serves cmbHyouka, cmbTest and cmbGakiSogo; the header builders and JidoSet read
    ''' their SelectedIndex values directly during the rebuild.
    ''' </summary>
    Private Sub cmbHyoka_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHyouka.SelectedIndexChanged, cmbTest.SelectedIndexChanged, cmbGakiSogo.SelectedIndexChanged
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.指定無し)
    End Sub

    ''' <summary>
    ''' This handler is attached with AddHandler in SetTangenCombo rather than with Handles, so that
    ''' method can detach it while it repopulates the combo.
    ''' </summary>
    Private Sub cmbTangen_SelectedIndexChanged(sender As Object, e As EventArgs)
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.指定無し)
    End Sub

    Private Sub btnSetteiHojobo_Click(sender As Object, e As EventArgs) Handles btnSetteiHojobo.Click
        ' The form stays hidden while the modal settings dialog is open and is shown again only
        ' after the grid has been rebuilt.
        Me.Visible = False

        Using form As New F_SetteiHojobo
            form.P_FX_KANTEN_HOJO = Me.P_FX_KANTEN_HOJO
            form.C_TCN = C_TCN
            form.C_CL = C_CL
            form.P_TANGEN = Nothing
            form.SubMenuNo = Me.SubMenuNo
            form.ShowDialog()

            ' _LoadFlag is raised around ChangeSubject and the term reselection so their control
            ' events do not each start a rebuild. The single ProcSearch after the flag is lowered
            ' then rebuilds once with whatever the dialog changed.
            _LoadFlag = True

            Me.ChangeSubject()
            ' Reselects the term from G_Gaki after ChangeSubject has run.
            Me.cmbGaki.SelectedValue = G_Gaki

            _LoadFlag = False

            ProcSearch(画面表示理由.指定無し)
        End Using

        Me.Visible = True
    End Sub

    Protected Overrides Sub OnPrintButton()
        'エラーは表示しない
        If Me.FpSpread1_Sheet1.ColumnCount = 2 Then
            ' A column count of 2 means only the fixed number and name columns exist and no Tangen
            ' or total column was generated, so there is nothing to print and the method returns
            ' without a message.
            Exit Sub
        End If

        ProcPrint()
    End Sub

    Protected Overrides Sub OnExcelButton()
        'エラーは表示しない
        If Me.FpSpread1_Sheet1.ColumnCount = 2 Then
            ' Same empty-grid test as for printing: with only the two fixed columns, no workbook
            ' is created.
            Exit Sub
        End If

        ProcExcel()
    End Sub

    Protected Overrides Function OnCloseButton() As Boolean

        ' Closing saves the checkbox states through ProcExecute, whose True result comes only
        ' after a commit. A database exception is rethrown from ProcExecute rather than turned
        ' into False.
        Return ProcExecute()

    End Function

#End Region

#Region "印刷/Excel/登録関連 処理"
    ''' <summary>
    ''' Raised by ComPrintSettei to get the page header text. It also adjusts the sheet for printing
    ''' (frozen columns, footer top line, separator row), and ProcPrint reverses those changes after
    ''' the dialog closes.
    ''' </summary>
    Private Sub ComPrintSettei_RequestHeaderFooterString(ByVal sender As Object, ByVal e As EventArgs)

        Dim objPrintSettei As ComPrintSettei = CType(sender, ComPrintSettei)

        'スクロールに関わらず、全行表示する。
        FpSpread1_Sheet1.FrozenColumnCount = FIXED_COLS

        ' Redraws the first footer row's top line with 0 where InitializeSpread and ProcPrint use
        ' 1, and hides the _FooterX separator for the printed output. ProcPrint restores both
        ' after printing.
        FpSpread1.CustomCellSetLineOnly(_FooterA, 0, _FooterA, FpSpread1_Sheet1.ColumnCount - 1,
                                System.Drawing.Color.Black, 0, False, True, False, False)

        FpSpread1_Sheet1.Rows(_FooterX).Visible = False

        Dim strNen_Kumi As String
        Dim sb As New System.Text.StringBuilder

        ' Class label such as "3 年 2 組". Its byte length from clsUtil.LenB decides how much
        ' padding precedes the output-date part of the header.
        strNen_Kumi = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"

        ' sb mixes embedded FarPoint header codes (font name, size, colour, bold, underline,
        ' italic) with page-number, page-count and date placeholders. Three String.Format slots
        ' take {0} the subject name, {1} the class label and {2} the term text. Paper other than
        ' B5 gets wider spacing and the 一覧 title, while B5 gets compact spacing and the シート title.
        If objPrintSettei.PaperKind <> System.Drawing.Printing.PaperKind.B5 Then

            sb.Append("/fn""ＭＳ ゴシック""/fz""14""/cl""0""/fb1/fu0/fi0")
            sb.Append(" 補助簿一覧(単元別)【{0}】")
            sb.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
            sb.Append("        (/p///pc)")
            sb.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
            sb.Append("        {1} {2}")
            sb.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb1/fu0/fi0")

            ' Labels shorter than 10 bytes get the longest padding before the date. Longer labels
            ' get the shortest padding on A4 and a middle amount on other non-B5 sizes.
            If clsUtil.LenB(strNen_Kumi) < 10 Then
                sb.Append("              ")
                sb.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
                sb.Append("      出力日：/ds")
            ElseIf objPrintSettei.PaperKind = System.Drawing.Printing.PaperKind.A4 Then
                sb.Append("        ")
                sb.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
                sb.Append(" 出力日：/ds")
            Else
                sb.Append("            ")
                sb.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
                sb.Append("   出力日：/ds")
            End If

        Else
            sb.Append("/fn""ＭＳ ゴシック""/fz""14""/cl""0""/fb1/fu0/fi0")
            sb.Append(" 補助簿シート(単元別)【{0}】")
            sb.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
            sb.Append(" (/p///pc)")
            sb.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
            sb.Append(" {1} {2}")
            sb.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb1/fu0/fi0")
            sb.Append("       ")
            sb.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
            sb.Append(" 出力日：/ds")

        End If

        Dim objSubject As SY_SUBJECT
        ' The subject record for G_SubjectCd supplies SubjectNm for slot {0}.
        objSubject = G_SY.L_SY_SUBJECT.FindData(G_SubjectCd)

        ' The embedded header codes contain no braces, so String.Format substitutes only the three
        ' slots {0} to {2}.
        objPrintSettei.HeaderString = String.Format(sb.ToString(), objSubject.SubjectNm, strNen_Kumi, Me.cmbGaki.Text)

    End Sub

#End Region

#Region "画面操作関連 処理"
    Protected Overrides Sub ModuleInitialize()
        ' Index 1 of cmbHyouka and cmbTest (入力した観点のみ表示) makes the header builders drop columns
        ' that have no recorded results, while index 0 shows every configured column.
        Me.cmbHyouka.Items.Clear()
        Me.cmbHyouka.Items.Add("全て表示")
        Me.cmbHyouka.Items.Add("入力した観点のみ表示")
        Me.cmbHyouka.SelectedIndex = 0

        Me.cmbTest.Items.Clear()
        Me.cmbTest.Items.Add("全て表示")
        Me.cmbTest.Items.Add("入力した観点のみ表示")
        Me.cmbTest.SelectedIndex = 0

        ' cmbGakiSogo index 0 shows 補助簿-only term totals and index 1, the default, shows test plus
        ' 補助簿. Both the term-total header title and JidoSet branch on this index.
        Me.cmbGakiSogo.Items.Clear()
        Me.cmbGakiSogo.Items.Add("補助簿")
        Me.cmbGakiSogo.Items.Add("テスト＋補助簿")
        Me.cmbGakiSogo.SelectedIndex = 1

        SetTangenCombo()

        'プロジェクト別個別項目
        Dim objTC_PRINT_DEFAULT As TC_PRINT_DEFAULT
        ' ﾌﾟﾘﾝﾄ制御情報の読込
        objTC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)

        Dim pValue As String

        ' The saved option slots are keyed by form name: S01 holds chkHyoka, S02 chkTest, S03
        ' chkGakiSogo and S08 chkPercent, and SetTC_PRINT_DEFAULT writes them back on close. Only
        ' "1" or "0" changes a checkbox; any other value leaves the control as it was.
        pValue = objTC_PRINT_DEFAULT.S01
        If pValue = "1" Then
            Me.chkHyoka.Checked = True
        ElseIf pValue = "0" Then
            Me.chkHyoka.Checked = False
        End If

        pValue = objTC_PRINT_DEFAULT.S02
        If pValue = "1" Then
            Me.chkTest.Checked = True
        ElseIf pValue = "0" Then
            Me.chkTest.Checked = False
        End If

        pValue = objTC_PRINT_DEFAULT.S03
        If pValue = "1" Then
            Me.chkGakiSogo.Checked = True
        ElseIf pValue = "0" Then
            Me.chkGakiSogo.Checked = False
        End If

        pValue = objTC_PRINT_DEFAULT.S08
        If pValue = "1" Then
            Me.chkPercent.Checked = True
        ElseIf pValue = "0" Then
            Me.chkPercent.Checked = False
        End If

        Me.FpSpread1.FocusRenderer = New DefaultFocusIndicatorRenderer(1)

    End Sub

    ''' <summary>
    ''' The rebuild order is required. InitializeSpread creates the rows, all columns and their
    ''' header tags; JidoSet reads those tags to fill the roster rows; SetFooter then counts the
    ''' filled cell texts. Reordering these steps would leave cells or footers empty or stale.
    ''' </summary>
    Protected Overrides Sub ProcSearch(Reason As ComControl.ComHimaFormB.画面表示理由, ParamArray params() As Object)

        InitializeSpread()

        ' 最終在籍時は最終時限のデータとする
        Dim objTC_SAIYO As TC_SAIYO
        objTC_SAIYO = C_TCN.L_TC_SAIYO.FindData(G_Gaki, G_SubjectCd)

        ' Mode is reset to symbols before filling, so JidoSet takes its 記号 branches on this
        ' rebuild.
        _DispMode = 表示モード.記号

        JidoSet()

        SetFooter()

        ' The active cell moves to the first data cell (row FIXED_ROWS, column FIXED_COLS) only
        ' when a specific reason is passed. Option-change rebuilds pass 指定無し and keep the current
        ' position.
        If Not Reason = 画面表示理由.指定無し Then
            FpSpread1.CustomSetActiveCell(FIXED_ROWS, FIXED_COLS)
        End If

    End Sub

    Private Sub SetTangenCombo()
        ' Detaching the handler keeps Clear, Add and the SelectedItem assignment from triggering
        ' ProcSearch mid-rebuild. Reattaching at the end keeps a single subscription.
        RemoveHandler cmbTangen.SelectedIndexChanged, AddressOf cmbTangen_SelectedIndexChanged
        '単元名が設定されている場合に それらを設定する。
        Me.cmbTangen.Items.Clear()
        'ダミー追加
        Dim objDummy As New TC_TANGEN
        ' The dummy item stands for every Tangen. SetSpreadHeader skips no record when the
        ' selected item's TangenCd is null or empty, and this item is given no TangenCd.
        objDummy.TangenNm = "全ての単元"
        Me.cmbTangen.Items.Add(objDummy)

        Dim prmList As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)
        For Each prmRecord In prmList
            ' Each listed record has DataExist and UseMark cleared before it is added to the
            ' combo.
            prmRecord.DataExist = False
            prmRecord.UseMark = False

            Me.cmbTangen.Items.Add(prmRecord)
        Next
        Me.cmbTangen.SelectedItem = objDummy

        AddHandler cmbTangen.SelectedIndexChanged, AddressOf cmbTangen_SelectedIndexChanged
    End Sub

    Private Sub SetSpreadHeader()
        ' Cuts the sheet back to the two fixed columns. Columns are then appended left to right:
        ' term totals first, then one block per Tangen in PickupTangen order.
        Me.FpSpread1_Sheet1.ColumnCount = FIXED_COLS

        ' 学期総合のヘッダ
        Dim intColNow As Integer = FIXED_COLS
        ' Each of the codes 11, 12 and 13 is mapped through clsUtil.GetKanten(code, 0). A code
        ' whose SY_KANTEN lookup returns KantenCd -1 gets no term-total column.
        Dim arrZenki() = New Integer() {11, 12, 13}
        If chkGakiSogo.Checked Then
            For Each intKanten As Integer In arrZenki
                If G_SY.L_SY_KANTEN.FindData(G_SubjectCd, clsUtil.GetKanten(intKanten, 0)).KantenCd = -1 Then Continue For
                Me.FpSpread1_Sheet1.Columns.Add(intColNow, 1)
                ' 項目名：単元コード
                FpSpread1.CustomCellSetText(Row_Tangen, intColNow, Row_Kanten, intColNow,
                                        FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                        FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                        FarPoint.Win.TextOrientation.Horizontal,
                                        True, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular,
                                        System.Windows.Forms.ImeMode.Disable, True, False)
                ' 項目名：観点
                FpSpread1.CustomCellSetText(Row_Komoku, intColNow, Row_Name, intColNow,
                                        FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                        FarPoint.Win.Spread.CellVerticalAlignment.Top,
                                        FarPoint.Win.TextOrientation.VerticalFarEast,
                                        True, True, "ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular,
                                        System.Windows.Forms.ImeMode.Disable, True, False)
                ' 項目名構成行データ
                FpSpread1.CustomCellSetText(FIXED_ROWS, intColNow, Me.FpSpread1_Sheet1.RowCount - 1, intColNow,
                                        FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                        FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                        FarPoint.Win.TextOrientation.Horizontal,
                                        True, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular,
                                        System.Windows.Forms.ImeMode.Disable, True, False)
                ' 列の幅
                Me.FpSpread1_Sheet1.Columns.Item(intColNow).Width = Width_Normal
                ' 色の設定（ヘッダ）
                Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColNow, Row_Name, intColNow).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))

                ' Same lookup as in the skip test; its KantenNm labels the column and its KantenCd
                ' becomes the Row_Kanten tag.
                Dim obj As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, clsUtil.GetKanten(intKanten, 0))

                Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColNow).Text = obj.KantenNm
                ' The Kanten name cell spans Row_Komoku and Row_Name; the hidden Row_Name cell
                ' still carries the column-kind tag.
                Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColNow).RowSpan = 2

                ' JidoSet reads only the Row_Kanten code and the TAG_学期総合 kind for these columns.
                ' Row_Tangen and Row_Komoku stay Nothing because term totals belong to no single
                ' Tangen or item.
                Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColNow).Tag = Nothing
                Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColNow).Tag = obj.KantenCd
                Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColNow).Tag = Nothing
                Me.FpSpread1_Sheet1.Cells(Row_Name, intColNow).Tag = TAG_学期総合

                intColNow += 1
            Next

            ' 学期総合ヘッダー
            If Me.cmbGakiSogo.SelectedIndex = 0 Then
                ' Column 2 is the first term-total column because FIXED_COLS is 2. The title spans
                ' all term-total columns and rows 0-1.
                Me.FpSpread1_Sheet1.Cells(0, 2).Text = "学期総合" & vbCrLf & "（補助簿）"
            Else
                ' Column 2 is the first term-total column because FIXED_COLS is 2.
                Me.FpSpread1_Sheet1.Cells(0, 2).Text = "学期総合" & vbCrLf & "（テスト＋補助簿）"
            End If
            ' The title spans two rows and every term-total column. For example, three columns at
            ' 2 to 4 leave intColNow at 5, giving a span of 5 - 2 = 3.
            Me.FpSpread1_Sheet1.Cells(0, 2).RowSpan = 2
            Me.FpSpread1_Sheet1.Cells(0, 2).ColumnSpan = intColNow - FIXED_COLS

            ' Right border down the data rows after the last term-total column; InitializeSpread
            ' freezes exactly these columns.
            FpSpread1.CustomCellSetLineOnly(4, intColNow - 1, Me.FpSpread1_Sheet1.RowCount - 1, intColNow - 1,
                                        System.Drawing.Color.Black, 1, False, False, True, False)

        End If

        Dim objTangen As TC_TANGEN = Me.cmbTangen.SelectedItem

        ' コンボに単元名が設定されていれば それを表示
        Dim prmList As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)
        ' A Tangen is skipped only when its TangenCd differs from the selected item's and the
        ' selected TangenCd is non-empty. Choosing the dummy item therefore builds every Tangen.
        For Each prmRecord In prmList
            ' コンボと同一の単元
            If Not objTangen.TangenCd = prmRecord.TangenCd _
                     AndAlso Not String.IsNullOrEmpty(objTangen.TangenCd) Then
                Continue For
            End If

            ' Checked chkHyoka builds one group per Kanten with a column per item plus Tangen
            ' totals (SetTangenHeader1). Unchecked builds a 補助簿 block and a test block with one
            ' column per Kanten (SetTangenHeader2).
            Select Case chkHyoka.Checked
                Case True
                    SetTangenHeader1(prmRecord)
                Case False
                    SetTangenHeader2(prmRecord)
            End Select

        Next

    End Sub

    ''' <summary>
    ''' Concatenates the FindPKanten results for codes 11, 12 and 13 (with -1 as the third argument)
    ''' in that order, which fixes the left-to-right order of SetTangenHeader1's groups.
    ''' </summary>
    Private Function GetKantenList() As List(Of SY_KANTEN)
        ' 順序を決めて 評価項目のリストを作成
        Dim arrList As New List(Of SY_KANTEN)
        arrList.AddRange(G_SY.L_SY_KANTEN.FindPKanten(G_SubjectCd, 11, -1))
        arrList.AddRange(G_SY.L_SY_KANTEN.FindPKanten(G_SubjectCd, 12, -1))
        arrList.AddRange(G_SY.L_SY_KANTEN.FindPKanten(G_SubjectCd, 13, -1))
        Return arrList
    End Function

    ''' <summary>
    ''' intCol is captured before any column is added, so it is the block's first column. Row 0
    ''' there gets a span over the whole block, letting the Tangen name written by the first group
    ''' cover it. If no Kanten yields a column, no totals are added and the Tangen gets no columns
    ''' at all.
    ''' </summary>
    Private Sub SetTangenHeader1(prmTC_TANGEN As TC_TANGEN)
        'SetTangenHeaderの結果 　学期総合（補助簿）、学期総合（テスト）の結合を行い 単元名を中央配置する。
        Dim intCol As Integer = Me.FpSpread1_Sheet1.ColumnCount
        Dim intColumnCount As Integer = 0

        Dim arrKanten As List(Of SY_KANTEN) = GetKantenList()

        Dim blnTest As Boolean

        Dim blnTestAll As Boolean = False

        'すべての観点についてヘッダを作成する。
        For Each ClassKanten As SY_KANTEN In arrKanten
            blnTest = False
            intColumnCount += SetTangenKantenHeader(prmTC_TANGEN, ClassKanten.KantenCd, blnTest)

            If blnTest Then
                blnTestAll = True
            End If
        Next

        '単元のテストはここで作る 1列（観点無し）
        If intColumnCount > 0 Then
            ' blnTestAll is True if any Kanten group produced a test column, and only then does
            ' SetTangenGakiHeader add a test total.
            intColumnCount += SetTangenGakiHeader(prmTC_TANGEN, blnTestAll)
        End If


        ' 学期総合ヘッダー
        If intColumnCount > 0 Then
            Me.FpSpread1_Sheet1.Cells(0, intCol).ColumnSpan = intColumnCount
        End If
    End Sub

    ''' <summary>
    ''' Builds one Kanten group in this order: item columns, then a 補助簿 aggregate column when items
    ''' exist, then an optional test column. It returns the number of columns added and sets prmTest
    ''' when the test column was created.
    ''' </summary>
    Private Function SetTangenKantenHeader(prmTC_TANGEN As TC_TANGEN, prmKantenCd As Integer, ByRef prmTest As Boolean) As Integer
        Dim intCol As Integer = Me.FpSpread1_Sheet1.ColumnCount
        Dim intColumnCount As Integer = 0

        ' 先頭 学期総合ヘッダー
        Dim intColPos As Integer
        Dim arrTangenHojo As List(Of TC_TANGEN_HOJO)

        Dim NewTangenHojo As New List(Of TC_TANGEN_HOJO)

        Dim objKanten As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, prmKantenCd)

        ' Item definitions for this subject, Tangen and Kanten.
        arrTangenHojo = C_TCN.L_TC_TANGEN_HOJO.FindList(G_SubjectCd, prmTC_TANGEN.TangenCd, prmKantenCd)
        For Each objTangenHojo As TC_TANGEN_HOJO In arrTangenHojo

            ' An item is listed unless it has RenNo 1 and UseTest other than はい. With cmbHyouka
            ' index 1, an item also needs a JD_TOKUTEN_HOJO result for this term, subject, Tangen
            ' and RenNo; a result with null or empty JidoId counts as no data.
            If (Not objTangenHojo.RenNo = 1) OrElse (objTangenHojo.UseTest = clsCst.使用区分._1_はい_) Then
                If cmbHyouka.SelectedIndex = 1 Then
                    Dim objTokutenHojo As ComClass.JD_TOKUTEN_HOJO = C_CL.L_JD_TOKUTEN_HOJO.FindData(G_Gaki, String.Empty, G_SubjectCd, prmTC_TANGEN.TangenCd, objTangenHojo.RenNo)
                    If String.IsNullOrEmpty(objTokutenHojo.JidoId) Then
                        Continue For
                    End If
                End If

                NewTangenHojo.Add(objTangenHojo)
            End If
        Next

        Dim blnHojoboCol As Boolean = False
        For ii = 0 To NewTangenHojo.Count - 1 Step 1
            Dim objTangenHojo As TC_TANGEN_HOJO = NewTangenHojo.Item(ii)

            If (Not objTangenHojo.RenNo = 1) OrElse (objTangenHojo.UseTest = clsCst.使用区分._1_はい_) Then
                ' Only the group's last item column gets the right border on its data rows
                ' (blnKeisen True).
                If ii = NewTangenHojo.Count - 1 Then
                    intColPos = AddHojoboColumn(False, False, True)
                Else
                    intColPos = AddHojoboColumn(False, False, False)
                End If

                ' Kanten and Tangen names are written once, on the group's first column; the span
                ' set at the end stretches the Kanten name across the group.
                If Not blnHojoboCol Then
                    ' 観点名
                    Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Text = objKanten.KantenNm
                    Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Text = prmTC_TANGEN.TangenNm

                    blnHojoboCol = True
                End If

                ' 列の幅
                Me.FpSpread1_Sheet1.Columns.Item(intColPos).Width = Width_Wide

                ' 項目名構成行データ
                Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Text = objTangenHojo.Komoku

                ' タグに保持データを設定
                Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Tag = prmKantenCd
                ' The Row_Komoku tag holds the TC_TANGEN_HOJO item, whose RenNo JidoSet passes to
                ' GetHyokaValue for TAG_観点 columns.
                Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Tag = prmTC_TANGEN
                Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Tag = objTangenHojo
                Me.FpSpread1_Sheet1.Cells(Row_Name, intColPos).Tag = TAG_観点

                intColumnCount += 1
            End If

        Next

        ''補助簿列を作る
        If blnHojoboCol Then
            ' The aggregate column exists only when at least one item column was added. JidoSet
            ' reads it with GetHyokaValue by Tangen and Kanten, without a RenNo.
            intColPos = AddHojoboColumn(True, False, True)
            Me.FpSpread1_Sheet1.Columns.Item(intColPos).Width = Width_Normal

            ' 項目名構成行データ
            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Text = "補助簿"

            ' タグに保持データを設定
            Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Tag = prmTC_TANGEN
            Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Tag = prmKantenCd
            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Tag = Nothing
            Me.FpSpread1_Sheet1.Cells(Row_Name, intColPos).Tag = TAG_観点補助簿

            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).BackColor = CLR_Header_Hojobo
            intColumnCount += 1

        End If

        ' Cleared here and set to True only where the test column is actually added.
        prmTest = False

        '''''ここからテスト

        If Me.chkTest.Checked Then

            Dim intTestCount As Integer = 0

            ' TC_KANTEN rows for this term, subject, Tangen and Kanten; with none, the group gets
            ' no test column.
            Dim ArrKanten2 As List(Of TC_KANTEN) = C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, prmTC_TANGEN.TangenCd, prmKantenCd)
            intTestCount = ArrKanten2.Count

            If intTestCount > 0 Then
                Dim blnTestCol As Boolean = True
                'テストのオプション選択時に データが存在しないと列を作らない
                If Me.cmbTest.SelectedIndex = 1 Then
                    ' With cmbTest index 1, the test column also needs at least one JD_TEST result
                    ' for this Tangen and Kanten.
                    Dim ArrTest As List(Of ComClass.JD_TEST) = C_CL.L_JD_TEST.FindList(G_Gaki, String.Empty, G_SubjectCd, prmTC_TANGEN.TangenCd, -1, -1, prmKantenCd)
                    If ArrTest.Count = 0 Then
                        blnTestCol = False
                    End If
                End If

                ' For the 国語 subject code, Kanten 4 gets a test column unless Gengo is non-zero
                ' and the group has no item columns, and Kanten 5 and 6 get one only when Gengo is
                ' non-zero. For example, Gengo 1 with no items for Kanten 4 gives 4 no test
                ' column, while 5 and 6 may still get one.
                If blnTestCol AndAlso G_SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード._1_国語) Then
                    If prmKantenCd = 4 Then
                        If prmTC_TANGEN.Gengo <> 0 AndAlso Not blnHojoboCol Then
                            blnTestCol = False
                            '言語、日本語　言語
                        End If
                    ElseIf prmKantenCd = 5 OrElse prmKantenCd = 6 Then
                        If prmTC_TANGEN.Gengo = 0 Then
                            blnTestCol = False
                            '言語、漢字・文法
                        End If
                    End If
                End If

                If blnTestCol Then
                    intColPos = AddHojoboColumn(True, False, True)

                    ' A test column beside item columns is narrow. A test-only group gets a wide
                    ' column that carries the Kanten and Tangen names, since no item column wrote
                    ' them.
                    If blnHojoboCol Then
                        Me.FpSpread1_Sheet1.Columns.Item(intColPos).Width = Width_Normal
                    Else
                        ' 観点名
                        'テストのみ場合に条件を満たすこととなる。
                        Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Text = objKanten.KantenNm
                        Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Text = prmTC_TANGEN.TangenNm
                        Me.FpSpread1_Sheet1.Columns.Item(intColPos).Width = Width_Wide
                    End If

                    ' 項目名構成行データ
                    'テスト列を作る。
                    Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Text = "テスト"

                    ' タグに保持データを設定
                    Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Tag = prmTC_TANGEN
                    Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Tag = prmKantenCd
                    Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Tag = Nothing
                    Me.FpSpread1_Sheet1.Cells(Row_Name, intColPos).Tag = TAG_観点テスト

                    Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).BackColor = CLR_Header_Test

                    intColumnCount += 1

                    prmTest = True
                End If
            End If
        End If

        ' A single-column group needs no span; larger groups span Row_Kanten from their first
        ' column.
        If intColumnCount > 1 Then
            Me.FpSpread1_Sheet1.Cells(Row_Kanten, intCol).ColumnSpan = intColumnCount
        End If

        Return intColumnCount
    End Function

    ''' <summary>
    ''' Layout for unchecked chkHyoka: a 補助簿 block, then a test block when chkTest is on. blnGengo
    ''' tells the test block whether the 補助簿 block gave Kanten 4 a column. Row_Tangen spans both
    ''' blocks from the first column.
    ''' </summary>
    Private Sub SetTangenHeader2(prmTC_TANGEN As TC_TANGEN)
        Dim intCol As Integer = Me.FpSpread1_Sheet1.ColumnCount
        Dim intColumnCount As Integer = 0

        Dim blnGengo As Boolean = False

        intColumnCount += SetTangenKantenHojo(prmTC_TANGEN, blnGengo)

        If Me.chkTest.Checked Then
            intColumnCount += SetTangenKantenTest(prmTC_TANGEN, blnGengo)
        End If

        If intColumnCount > 0 Then
            Me.FpSpread1_Sheet1.Cells(Row_Tangen, intCol).ColumnSpan = intColumnCount
        End If

    End Sub

    ''' <summary>
    ''' Builds one column per Kanten code from PickupKanten, then a 合計 column, and returns how many
    ''' columns were added. prmGengo becomes True when code 4 gets a column.
    ''' </summary>
    Private Function SetTangenKantenHojo(prmTC_TANGEN As TC_TANGEN, ByRef prmGengo As Boolean) As Integer
        Dim intCol As Integer = Me.FpSpread1_Sheet1.ColumnCount
        Dim intColumnCount As Integer = 0

        Dim blnHojobo As Boolean = False

        Dim intColPos As Integer

        Dim ArrKanten As List(Of Integer) = C_TCN.L_TC_TANGEN_HOJO.PickupKanten(G_SubjectCd, prmTC_TANGEN.TangenCd)

        ' Iterates backwards so RemoveAt does not shift entries still to be visited. With
        ' cmbHyouka index 1, Kanten codes with no JD_TOKUTEN_HOJO results for this term and Tangen
        ' are dropped.
        For ii = ArrKanten.Count - 1 To 0 Step -1
            If cmbHyouka.SelectedIndex = 1 Then
                Dim ArrHojobo As List(Of ComClass.JD_TOKUTEN_HOJO) = C_CL.L_JD_TOKUTEN_HOJO.FindList(G_Gaki, String.Empty, G_SubjectCd, prmTC_TANGEN.TangenCd, ArrKanten(ii))
                If ArrHojobo.Count = 0 Then
                    ArrKanten.RemoveAt(ii)
                End If
            End If
        Next

        For ii = 0 To ArrKanten.Count - 1
            Dim objKanten As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, ArrKanten(ii))

            ' Only the last Kanten column draws the right border on the data rows.
            If ii = ArrKanten.Count - 1 Then
                intColPos = AddHojoboColumn(True, False, True)
            Else
                intColPos = AddHojoboColumn(True, False, False)
            End If

            ' The first column carries the Tangen name and the 補助簿 label; the span set at the end
            ' stretches that label over the block, 合計 included.
            If Not blnHojobo Then
                Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Text = prmTC_TANGEN.TangenNm
                Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Text = "補助簿"


                Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

                blnHojobo = True
            End If

            Me.FpSpread1_Sheet1.Columns.Item(intColPos).Width = Width_Normal
            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Text = objKanten.KantenNm
            Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Tag = prmTC_TANGEN
            Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Tag = ArrKanten(ii)
            ' Reports code 4 to SetTangenKantenTest, which uses it to decide whether the test
            ' block keeps Kanten 4.
            If ArrKanten(ii) = 4 Then
                prmGengo = True
            End If
            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Tag = Nothing
            Me.FpSpread1_Sheet1.Cells(Row_Name, intColPos).Tag = TAG_観点補助簿

            intColumnCount += 1
        Next

        If blnHojobo Then
            ' The 合計 column has Kanten tag -1 and kind TAG_学期補助簿, so JidoSet reads the
            ' Tangen-level GetHyokaValue and SetFooter counts it.
            intColPos = AddHojoboColumn(True, False, True)

            Me.FpSpread1_Sheet1.Columns.Item(intColPos).Width = Width_Normal
            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Text = "合計"
            Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Tag = prmTC_TANGEN
            Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Tag = -1
            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Tag = Nothing
            Me.FpSpread1_Sheet1.Cells(Row_Name, intColPos).Tag = TAG_学期補助簿
            intColumnCount += 1
        End If

        ' When blnHojobo is set, the count is at least 2 (one Kanten column plus 合計), so the span
        ' always covers several columns.
        If blnHojobo Then
            Me.FpSpread1_Sheet1.Cells(Row_Kanten, intCol).ColumnSpan = intColumnCount
        End If

        Return intColumnCount

    End Function

    ''' <summary>
    ''' Test block for the unchecked layout: one column per TC_KANTEN left after filtering, then a
    ''' 合計 column of kind TAG_学期テスト. It returns the number of columns added.
    ''' </summary>
    Private Function SetTangenKantenTest(prmTC_TANGEN As TC_TANGEN, blnGengo As Boolean) As Integer
        Dim intCol As Integer = Me.FpSpread1_Sheet1.ColumnCount
        Dim intColumnCount As Integer = 0

        Dim blnTest As Boolean = False

        Dim intColPos As Integer
        Dim ArrKanten As List(Of TC_KANTEN) = C_TCN.L_TC_KANTEN.PickupKanten(G_Gaki, G_SubjectCd, prmTC_TANGEN.TangenCd)

        ' Backward filtering pass. For 国語, code 4 is kept when Gengo is 0 or the 補助簿 block already
        ' has Kanten 4, and codes 5 and 6 are removed when Gengo is 0. Continue For after those
        ' removals is required: otherwise the cmbTest filter below could call RemoveAt(ii) again
        ' and delete the next, already-visited entry.
        For ii = ArrKanten.Count - 1 To 0 Step -1
            Dim objKanten As TC_KANTEN = ArrKanten(ii)
            If G_SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード._1_国語) Then
                If objKanten.KantenCd = 4 Then
                    '言語、日本語　言語
                    If prmTC_TANGEN.Gengo = 0 OrElse blnGengo Then
                        '補助簿側で言語がある場合に作成済み。
                        '補助簿側で言語がない場合に言語を作成。
                    Else
                        '補助簿側にないわけなので 削除する。
                        ArrKanten.RemoveAt(ii)
                        Continue For
                    End If
                ElseIf objKanten.KantenCd = 5 OrElse objKanten.KantenCd = 6 Then
                    '言語、漢字・文法
                    If prmTC_TANGEN.Gengo = 0 Then
                        ArrKanten.RemoveAt(ii)
                        Continue For
                    End If
                End If
            End If

            ' With cmbTest index 1, Kanten without JD_TEST results are removed. objKanten was
            ' taken before any removal, so the correct code is checked.
            If Me.cmbTest.SelectedIndex = 1 Then
                Dim arrTest As List(Of ComClass.JD_TEST) _
                        = C_CL.L_JD_TEST.FindList(G_Gaki, String.Empty, G_SubjectCd, prmTC_TANGEN.TangenCd, -1, -1, objKanten.KantenCd)
                If arrTest.Count = 0 Then
                    ArrKanten.RemoveAt(ii)
                End If
            End If
        Next

        For ii = 0 To ArrKanten.Count - 1
            Dim objTC_KANTEN As TC_KANTEN = ArrKanten(ii)
            Dim objKanten As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, objTC_KANTEN.KantenCd)

            If ii = ArrKanten.Count - 1 Then
                intColPos = AddHojoboColumn(True, False, True)
            Else
                intColPos = AddHojoboColumn(True, False, False)
            End If

            ' All test columns in this layout are narrow.
            Me.FpSpread1_Sheet1.Columns(intColPos).Width = Width_Normal

            If Not blnTest Then
                Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Text = prmTC_TANGEN.TangenNm

                Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Text = "テスト"

                Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

                blnTest = True
            End If

            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Text = objKanten.KantenNm
            Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Tag = prmTC_TANGEN
            Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Tag = objTC_KANTEN.KantenCd
            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Tag = Nothing
            Me.FpSpread1_Sheet1.Cells(Row_Name, intColPos).Tag = TAG_観点テスト

            intColumnCount += 1
        Next

        ' The 合計 column uses Kanten tag -1, so JidoSet calls GetTangenInfo for the whole Tangen,
        ' and SetFooter counts it.
        If blnTest Then
            intColPos = AddHojoboColumn(True, False, True)

            Me.FpSpread1_Sheet1.Columns.Item(intColPos).Width = Width_Normal
            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Text = "合計"
            Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Tag = prmTC_TANGEN
            Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Tag = -1
            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Tag = Nothing
            Me.FpSpread1_Sheet1.Cells(Row_Name, intColPos).Tag = TAG_学期テスト
            intColumnCount += 1
        End If

        ' Same span rule as the 補助簿 block: the Row_Kanten label covers every test column plus 合計.
        If intColumnCount > 1 Then
            ' テスト項目が二つ以上ある場合、項目名行はテストを結合
            Me.FpSpread1_Sheet1.Cells(Row_Kanten, intCol).ColumnSpan = intColumnCount

        End If

        Return intColumnCount

    End Function


    ''' <summary>
    ''' Tangen totals for the checked chkHyoka layout. A 補助簿 合計 column is added when the Tangen has
    ''' any TC_TANGEN_HOJO rows for any Kanten, regardless of the display filters. A テスト 合計 column
    ''' is added only when chkTest is on and some group made a test column. Returns the number of
    ''' columns added.
    ''' </summary>
    Private Function SetTangenGakiHeader(prmTC_TANGEN As TC_TANGEN, prmTest As Boolean) As Integer
        Dim intCol As Integer = Me.FpSpread1_Sheet1.ColumnCount
        Dim intColumnCount As Integer = 0

        Dim arrTangenHojoGroup As List(Of TC_TANGEN_HOJO) = C_TCN.L_TC_TANGEN_HOJO.FindList(G_SubjectCd, prmTC_TANGEN.TangenCd)

        Dim intColPos As Integer
        If arrTangenHojoGroup.Count > 0 Then
            ' blnGaki True gives these total columns the Color_通常タイトルベース header instead of
            ' Color_ヘッダ.
            intColPos = AddHojoboColumn(True, True, True)

            ' タグに保持データを設定
            Me.FpSpread1_Sheet1.Columns.Item(intColPos).Width = Width_Normal
            Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Text = "合計"
            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Text = "補助簿"

            ' タグに保持データを設定
            Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Tag = prmTC_TANGEN
            Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Tag = -1
            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Tag = Nothing
            Me.FpSpread1_Sheet1.Cells(Row_Name, intColPos).Tag = TAG_学期補助簿

            Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).BackColor = CLR_Header_Hojobo

            intColumnCount += 1
        End If

        If chkTest.Checked Then
            If prmTest Then
                intColPos = AddHojoboColumn(True, True, True)
                ' タグに保持データを設定
                Me.FpSpread1_Sheet1.Columns.Item(intColPos).Width = Width_Normal
                Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Text = "合計"
                Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Text = "テスト"

                Me.FpSpread1_Sheet1.Cells(Row_Tangen, intColPos).Tag = prmTC_TANGEN
                Me.FpSpread1_Sheet1.Cells(Row_Kanten, intColPos).Tag = -1
                Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).Tag = Nothing
                Me.FpSpread1_Sheet1.Cells(Row_Name, intColPos).Tag = TAG_学期テスト

                Me.FpSpread1_Sheet1.Cells(Row_Komoku, intColPos).BackColor = CLR_Header_Test

                intColumnCount += 1
            End If
        End If

        If intColumnCount > 1 Then
            Me.FpSpread1_Sheet1.Cells(Row_Kanten, intCol).ColumnSpan = intColumnCount
        End If

        Return intColumnCount
    End Function

    ''' <summary>
    ''' Appends one column at the right edge, formats its four header cells and every row from
    ''' FIXED_ROWS to the last footer row, and returns the new index. RowCount must already be
    ''' final. blnKomokuCenter sets the vertical item text to centre (else right), blnGaki picks the
    ''' header colour, and blnKeisen adds a right border on the data rows.
    ''' </summary>
    Private Function AddHojoboColumn(blnKomokuCenter As Boolean, blnGaki As Boolean, blnKeisen As Boolean) As Integer
        Dim intCol As Integer = Me.FpSpread1_Sheet1.ColumnCount

        Me.FpSpread1_Sheet1.Columns.Add(intCol, 1)

        ' 項目名：単元名
        FpSpread1.CustomCellSetText(Row_Tangen, intCol, Row_Tangen, intCol,
                                FarPoint.Win.Spread.CellHorizontalAlignment.Left,
                                FarPoint.Win.Spread.CellVerticalAlignment.Top,
                                FarPoint.Win.TextOrientation.Horizontal,
                                False, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular,
                                System.Windows.Forms.ImeMode.Disable, True, False)

        ' 項目名：観点
        FpSpread1.CustomCellSetText(Row_Kanten, intCol, Row_Kanten, intCol,
                                FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                FarPoint.Win.TextOrientation.Horizontal,
                                False, False, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular,
                                System.Windows.Forms.ImeMode.Disable, True, False)
        ' 項目名：項目
        If Not blnKomokuCenter Then
            FpSpread1.CustomCellSetVertical(Row_Komoku, intCol,
                                        FarPoint.Win.Spread.CellHorizontalAlignment.Right,
                                        False, True, "ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular,
                                        System.Windows.Forms.ImeMode.Disable, True, False)
        Else
            FpSpread1.CustomCellSetVertical(Row_Komoku, intCol,
                                        FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                        False, True, "ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular,
                                        System.Windows.Forms.ImeMode.Disable, True, False)
        End If

        ' データ行の設定
        FpSpread1.CustomCellSetText(FIXED_ROWS, intCol, Me.FpSpread1_Sheet1.RowCount - 1, intCol,
                                FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                FarPoint.Win.TextOrientation.Horizontal,
                                True, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular,
                                System.Windows.Forms.ImeMode.Disable, True, False)
        ' The item cell covers Row_Komoku and Row_Name; callers still store the column-kind tag on
        ' the hidden Row_Name cell.
        Me.FpSpread1_Sheet1.Cells(Row_Komoku, intCol).RowSpan = 2

        ' 色の設定（ヘッダ）
        If Not blnGaki Then
            Me.FpSpread1_Sheet1.Cells(Row_Tangen, intCol, Row_Name, intCol).BackColor = CS.clsCst.Color_ヘッダ
        Else
            Me.FpSpread1_Sheet1.Cells(Row_Tangen, intCol, Row_Name, intCol).BackColor = CS.clsCst.Color_通常タイトルベース
        End If

        ' Only the last column of a group passes True here, so borders mark group boundaries.
        If blnKeisen Then
            '罫線を設定
            FpSpread1.CustomCellSetLineOnly(FIXED_ROWS, intCol, Me.FpSpread1_Sheet1.RowCount - 1, intCol,
                                            System.Drawing.Color.Black, 1, False, False, True, False)

        End If

        Return intCol
    End Function

    ''' <summary>
    ''' Fills roster rows from FIXED_ROWS in L_JD_BASE.LIST order. For each generated column it
    ''' reads the header tags and calls the lookup that matches the column kind. The number cell's
    ''' Tag keeps the JD_BASE entry for the row.
    ''' </summary>
    Private Sub JidoSet()
        Dim cr As Integer
        Dim objTC_SAIYO As TC_SAIYO
        objTC_SAIYO = C_TCN.L_TC_SAIYO.FindData(G_Gaki, G_SubjectCd)

        cr = FIXED_ROWS
        For cnt As Integer = 0 To C_CL.L_JD_BASE.LIST.Count - 1
            Dim objBase As ComClass.JD_BASE = C_CL.L_JD_BASE.LIST.Item(cnt)
            FpSpread1_Sheet1.Cells(cr, COL_MeiboNo).Tag = objBase
            FpSpread1_Sheet1.Cells(cr, COL_MeiboNo).Text = objBase.MeiboNo
            FpSpread1_Sheet1.Cells(cr, COL_Jido).Text = objBase.Name

            For cntCol As Integer = FIXED_COLS To FpSpread1_Sheet1.ColumnCount - 1
                ' Tags are read for every column. objTangen is Nothing in term-total columns, and
                ' objTangenHojo is used only in TAG_観点 columns, the only kind where
                ' SetTangenKantenHeader sets it.
                Dim objKanten As Integer = Me.FpSpread1_Sheet1.Cells(Row_Kanten, cntCol).Tag
                Dim objTangen As TC_TANGEN = Me.FpSpread1_Sheet1.Cells(Row_Tangen, cntCol).Tag
                Dim objTangenHojo As TC_TANGEN_HOJO = Me.FpSpread1_Sheet1.Cells(Row_Komoku, cntCol).Tag
                Dim strType As Object = Me.FpSpread1_Sheet1.Cells(Row_Name, cntCol).Tag

                ' Term totals by Kanten: cmbGakiSogo index 0 reads the 補助簿 Hyoka via
                ' GetHyokaValue, and index 1 writes the string returned by GetTestHojoboHyoka.
                If strType = TAG_学期総合 Then
                    ' 単元ベース
                    ' 指定の補助簿一覧
                    If Me.cmbGakiSogo.SelectedIndex = 0 Then
                        ' 補助簿のみの場合
                        Dim objHyoka As ComClass.JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, objBase.JidoId, G_SubjectCd, objKanten)
                        SetCellValue(cr, cntCol, objHyoka.Hyoka)
                    Else
                        ' テスト＋補助簿の場合
                        Dim objHyoka As String = C_CL.L_JD_TOKUTEN_HOJO.GetTestHojoboHyoka(G_Gaki, objBase.JidoId, G_SubjectCd, objKanten)
                        SetCellValue(cr, cntCol, objHyoka)
                    End If
                ElseIf strType = TAG_観点 Then
                    ' 観点ベース
                    Dim objHyoka As ComClass.JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, objBase.JidoId, G_SubjectCd, objTangen.TangenCd, objKanten, objTangenHojo.RenNo)
                    SetCellValue(cr, cntCol, objHyoka.Hyoka)
                ElseIf strType = TAG_観点補助簿 Then
                    ' 観点ベース 補助簿
                    Dim objHyoka As ComClass.JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, objBase.JidoId, G_SubjectCd, objTangen.TangenCd, objKanten)
                    SetCellValue(cr, cntCol, objHyoka.Hyoka)
                ElseIf strType = TAG_観点テスト Then
                    ' 観点ベース テスト
                    Dim objResult As ComClass.JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.GetKantenInfo(C_CL, objBase.JidoId, G_Gaki, G_SubjectCd, objTangen.TangenCd, objKanten)
                    ' Ketsu equal to 1 always shows 欠; any other Ketsu shows TokutenEx or Hyoka
                    ' depending on _DispMode.
                    If objResult.Ketsu <> 1 Then
                        If _DispMode = 表示モード.数値 Then
                            SetCellValue(cr, cntCol, objResult.TokutenEx)
                        Else
                            SetCellValue(cr, cntCol, objResult.Hyoka)
                        End If
                    Else
                        SetCellValue(cr, cntCol, "欠")
                    End If
                ElseIf strType = TAG_学期補助簿 Then
                    ' 学期ベース
                    Dim objHyoka As ComClass.JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, objBase.JidoId, G_SubjectCd, objTangen.TangenCd)

                    ' Numeric mode puts the number in Text and keeps the symbol in Tag; symbol
                    ' mode writes only the symbol.
                    If _DispMode = 表示モード.数値 Then
                        SetCellValue(cr, cntCol, objHyoka.Tokuten)
                        SetTagValue(cr, cntCol, objHyoka.Hyoka)
                    Else
                        SetCellValue(cr, cntCol, objHyoka.Hyoka)
                    End If

                ElseIf strType = TAG_学期テスト Then
                    ' 学期ベース テスト
                    Dim objResult As ComClass.JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.GetTangenInfo(C_CL, objBase.JidoId, G_Gaki, G_SubjectCd, objTangen.TangenCd)
                    If _DispMode = 表示モード.数値 Then
                        SetCellValue(cr, cntCol, objResult.TokutenEx)
                        SetTagValue(cr, cntCol, objResult.Hyoka)
                    Else
                        SetCellValue(cr, cntCol, objResult.Hyoka)
                    End If
                End If
            Next

            ' Bottom border on every fifth roster row and on the last one. (cr - 4 + 1) Mod 5 is 0
            ' for cr = 8, 13, 18 and so on; for example, 12 entries get borders after rows 8, 13
            ' and 15.
            If ((cr - 4) + 1) Mod 5 = 0 OrElse cnt = C_CL.L_JD_BASE.LIST.Count - 1 Then
                FpSpread1.CustomCellSetLineOnly(cr, 0, cr, FpSpread1_Sheet1.ColumnCount - 1,
                                                System.Drawing.Color.Black, 1, False, False, False, True)

            End If

            cr += 1
        Next
    End Sub

    ''' <summary>
    ''' Fills footer counts only for TAG_学期補助簿, TAG_学期テスト and TAG_学期総合 columns; item, aggregate and
    ''' per-Kanten test columns keep empty footers.
    ''' </summary>
    Private Sub SetFooter()
        For intCol As Integer = FIXED_COLS To Me.FpSpread1_Sheet1.ColumnCount - 1
            ' 項目名構成行データが単元名と項目無し
            Dim tagpp As Object = Me.FpSpread1_Sheet1.Cells(Row_Name, intCol).Tag

            If tagpp = TAG_学期補助簿 OrElse tagpp = TAG_学期テスト OrElse tagpp = TAG_学期総合 Then

            Else
                Continue For
            End If

            Dim intCountA As Integer = 0
            Dim intCountB As Integer = 0
            Dim intCountC As Integer = 0
            Dim intCountX As Integer = 0

            ' A cell counts as A, B or C when its text equals TC_SAIYO's KanA, KanB or KanC for
            ' this term and subject, or the literal letter. If symbols overlap, the first matching
            ' Case wins.
            Dim objTC_SAIYO As TC_SAIYO = C_TCN.L_TC_SAIYO.FindData(G_Gaki, G_SubjectCd)

            ' Scans row 4 to _FooterA - 1, which includes the empty _FooterX row. intCountX counts
            ' any non-empty text, including values that match none of A, B or C, so it is the
            ' percentage denominator.
            For ii As Integer = 4 To _FooterA - 1
                Dim strVal As String = Me.FpSpread1_Sheet1.Cells(ii, intCol).Text
                Dim strTag As String = Me.FpSpread1_Sheet1.Cells(ii, intCol).Tag

                Select Case strVal
                    Case objTC_SAIYO.KanA, "A"
                        intCountA += 1
                    Case objTC_SAIYO.KanB, "B"
                        intCountB += 1
                    Case objTC_SAIYO.KanC, "C"
                        intCountC += 1
                    Case Else

                End Select

                If Not String.IsNullOrEmpty(strVal) Then
                    intCountX += 1
                End If
            Next

            ' A term-total column with no filled cells keeps a blank footer; every other footer
            ' column shows numbers, zeros included.
            If Me.FpSpread1_Sheet1.Cells(Row_Name, intCol).Tag <> TAG_学期総合 OrElse intCountX <> 0 Then
                If Not Me.chkPercent.Checked Then
                    Me.FpSpread1_Sheet1.Cells(_FooterA, intCol).Value = intCountA
                    Me.FpSpread1_Sheet1.Cells(_FooterB, intCol).Value = intCountB
                    Me.FpSpread1_Sheet1.Cells(_FooterC, intCol).Value = intCountC
                Else
                    If intCountX <> 0 Then
                        ' Percentages are rounded down by ToRoundDown. For example, 7 A values
                        ' among 29 filled cells gives 700 / 29 = 24.13, shown as 24. With no
                        ' filled cells, all three are set to 0 instead of dividing by zero.
                        Me.FpSpread1_Sheet1.Cells(_FooterA, intCol).Value = CInt(clsUtil.ToRoundDown((intCountA * 100) / intCountX, 0))
                        Me.FpSpread1_Sheet1.Cells(_FooterB, intCol).Value = CInt(clsUtil.ToRoundDown((intCountB * 100) / intCountX, 0))
                        Me.FpSpread1_Sheet1.Cells(_FooterC, intCol).Value = CInt(clsUtil.ToRoundDown((intCountC * 100) / intCountX, 0))
                    Else
                        Me.FpSpread1_Sheet1.Cells(_FooterA, intCol).Value = 0
                        Me.FpSpread1_Sheet1.Cells(_FooterB, intCol).Value = 0
                        Me.FpSpread1_Sheet1.Cells(_FooterC, intCol).Value = 0
                    End If
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the sheet from scratch in this order: fixed header labels, RowCount, columns via
    ''' SetSpreadHeader, freeze, sizes, then footer text and borders. The footer steps come after
    ''' SetSpreadHeader so their ranges reach the final ColumnCount.
    ''' </summary>
    Private Sub InitializeSpread()

        Me.FpSpread1_Sheet1.Reset()

        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False

        ' ヘッダ行（固定）
        ' 列項目名：単元
        FpSpread1.CustomCellSetText(0, 0, 3, 1,
                                FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                FarPoint.Win.TextOrientation.Horizontal,
                                False, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular,
                                System.Windows.Forms.ImeMode.Disable, True, False)
        ' 色の設定（ヘッダ）
        Me.FpSpread1_Sheet1.Cells(0, 0, 3, 1).ForeColor = System.Drawing.Color.Black
        Me.FpSpread1_Sheet1.Cells(0, 0, 3, 1).BackColor = CS.clsCst.Color_ヘッダ

        ' ヘッダ
        Me.FpSpread1_Sheet1.Cells(0, 0).Text = "単元名"
        Me.FpSpread1_Sheet1.Cells(0, 0).ColumnSpan = FIXED_COLS

        ' 観点
        Me.FpSpread1_Sheet1.Cells(1, 0).Text = "観点"
        ' With chkHyoka, row 2 is labelled 評価項目 for the item names; without it, the 観点 label spans
        ' rows 1 and 2.
        If chkHyoka.Checked Then
            Me.FpSpread1_Sheet1.Cells(1, 0).ColumnSpan = FIXED_COLS
            Me.FpSpread1_Sheet1.Cells(2, 0).Text = "評価項目"
            Me.FpSpread1_Sheet1.Cells(2, 0).ColumnSpan = FIXED_COLS
        Else
            Me.FpSpread1_Sheet1.Cells(1, 0).ColumnSpan = FIXED_COLS
            Me.FpSpread1_Sheet1.Cells(1, 0).RowSpan = 2
        End If

        ' 名前
        Me.FpSpread1_Sheet1.Cells(3, 0).Text = "名前"
        ' RowCount, set next, is 4 header rows plus one row per roster entry plus 4 footer rows,
        ' so 30 entries give 38. It must be set before SetSpreadHeader, because AddHojoboColumn
        ' formats down to RowCount - 1.
        Me.FpSpread1_Sheet1.Cells(3, 0).ColumnSpan = FIXED_COLS

        ' 行数
        Me.FpSpread1_Sheet1.RowCount = C_CL.L_JD_BASE.LIST.Count + 4 + 4

        ' 観点
        SetSpreadHeader()

        'フリージング解除数ｶｳﾝﾄ
        Dim intCol As Integer = FIXED_COLS
        Dim intCount As Integer = 0
        ' Term-total columns are always the first generated ones, so FIXED_COLS plus their count
        ' freezes exactly the name columns and those totals.
        For intCol = FIXED_COLS To Me.FpSpread1_Sheet1.ColumnCount - 1
            ' 項目名構成行データが単元名と項目無し
            Dim tagpp As Object = Me.FpSpread1_Sheet1.Cells(Row_Name, intCol).Tag
            ' タグが学期総合(長期固定分)

            If tagpp = TAG_学期総合 Then
                intCount += 1
                'フリージングする列数
            End If
        Next

        ' The four header rows, the frozen left columns and the four trailing footer rows stay
        ' visible while scrolling.
        Me.FpSpread1_Sheet1.FrozenRowCount = FIXED_ROWS
        Me.FpSpread1_Sheet1.FrozenColumnCount = FIXED_COLS + intCount
        Me.FpSpread1_Sheet1.FrozenTrailingRowCount = FOOTER_ROWS

        ' 列の幅
        Me.FpSpread1_Sheet1.Columns.Item(COL_MeiboNo).Width = 25
        Me.FpSpread1_Sheet1.Columns.Item(COL_Jido).Width = 115

        ' 行の高さ
        Me.FpSpread1_Sheet1.Rows.Item(Row_Tangen).Height = 40
        Me.FpSpread1_Sheet1.Rows.Item(Row_Kanten).Height = 20
        Me.FpSpread1_Sheet1.Rows.Item(Row_Komoku).Height = 140
        Me.FpSpread1_Sheet1.Rows.Item(Row_Name).Height = 20

        ' Applies one height to every data row and footer row; _FooterX is shrunk again at the
        ' end.
        Me.FpSpread1_Sheet1.Rows.Item(FIXED_ROWS, FpSpread1_Sheet1.RowCount - 1).Height = 20

        ' 番号列
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_MeiboNo, FpSpread1_Sheet1.RowCount - 1, COL_MeiboNo,
                                    FarPoint.Win.Spread.CellHorizontalAlignment.Right,
                                    FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                    FarPoint.Win.TextOrientation.Horizontal,
                                    False, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular,
                                    System.Windows.Forms.ImeMode.Disable, True, False)
        ' 児童名列
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_Jido, FpSpread1_Sheet1.RowCount - 1, COL_Jido,
                                    FarPoint.Win.Spread.CellHorizontalAlignment.Left,
                                    FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                    FarPoint.Win.TextOrientation.Horizontal,
                                    False, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular,
                                    System.Windows.Forms.ImeMode.Disable, True, False)

        ' フッタ
        _FooterX = FpSpread1_Sheet1.RowCount - 4
        _FooterA = FpSpread1_Sheet1.RowCount - 3
        _FooterB = FpSpread1_Sheet1.RowCount - 2
        _FooterC = FpSpread1_Sheet1.RowCount - 1
        ' Formats the three count rows across all columns; the footer indexes were computed just
        ' above from the final RowCount.
        FpSpread1.CustomCellSetText(_FooterA, 0, _FooterC, FpSpread1_Sheet1.ColumnCount - 1,
                                    FarPoint.Win.Spread.CellHorizontalAlignment.Right,
                                    FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                    FarPoint.Win.TextOrientation.Horizontal,
                                    False, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular,
                                    System.Windows.Forms.ImeMode.Disable, True, False)

        ' 色の設定
        FpSpread1_Sheet1.Cells(_FooterA, 0, _FooterC, FpSpread1_Sheet1.ColumnCount - 1).BackColor = CS.clsCst.Color_ヘッダ
        FpSpread1_Sheet1.Cells(_FooterA, 0, _FooterA, FpSpread1_Sheet1.ColumnCount - 1).ForeColor = CS.clsCst.Color_評価A
        FpSpread1_Sheet1.Cells(_FooterB, 0, _FooterB, FpSpread1_Sheet1.ColumnCount - 1).ForeColor = CS.clsCst.Color_評価B
        FpSpread1_Sheet1.Cells(_FooterC, 0, _FooterC, FpSpread1_Sheet1.ColumnCount - 1).ForeColor = CS.clsCst.Color_評価C

        ' Labels follow chkPercent, which is the same flag SetFooter uses to choose counts or
        ' rounded-down percentages.
        If Me.chkPercent.Checked Then
            FpSpread1_Sheet1.Cells(_FooterA, 0).Text = "Aの人数(％)"
            FpSpread1_Sheet1.Cells(_FooterB, 0).Text = "Bの人数(％)"
            FpSpread1_Sheet1.Cells(_FooterC, 0).Text = "Cの人数(％)"
        Else
            FpSpread1_Sheet1.Cells(_FooterA, 0).Text = "Aの人数(人)"
            FpSpread1_Sheet1.Cells(_FooterB, 0).Text = "Bの人数(人)"
            FpSpread1_Sheet1.Cells(_FooterC, 0).Text = "Cの人数(人)"
        End If

        ' Each footer label spans both fixed columns, which CopySpreadDataToExcel later reproduces
        ' as a merged range.
        FpSpread1_Sheet1.Cells(_FooterA, 0).ColumnSpan = 2
        FpSpread1_Sheet1.Cells(_FooterB, 0).ColumnSpan = 2
        FpSpread1_Sheet1.Cells(_FooterC, 0).ColumnSpan = 2

        ' ヘッダ
        ' 境界線の設定
        FpSpread1.CustomCellSetLineOnly(0, 0, Row_Name, Me.FpSpread1_Sheet1.ColumnCount - 1,
                                    System.Drawing.Color.Black, 1, False, False, True, True)

        ' フリーズ罫線
        FpSpread1.CustomCellSetLineOnly(FIXED_ROWS, COL_Jido, Me.FpSpread1_Sheet1.RowCount - 1, COL_Jido,
                                    System.Drawing.Color.Black, 1, False, False, True, False)

        ' フッタ
        FpSpread1.CustomCellSetLineOnly(_FooterA, 0, _FooterC, 0,
                                    System.Drawing.Color.Black, 1, False, False, True, False)

        FpSpread1.CustomCellSetLineOnly(_FooterA, 0, _FooterA, FpSpread1_Sheet1.ColumnCount - 1,
                                    System.Drawing.Color.Black, 1, False, True, False, False)

        FpSpread1.CustomCellSetLineOnly(_FooterC, 0, _FooterC, FpSpread1_Sheet1.ColumnCount - 1,
                                    System.Drawing.Color.Black, 1, False, False, False, True)

        ' 色の設定（上下）
        Me.FpSpread1_Sheet1.AlternatingRows(0).BackColor = System.Drawing.Color.Empty
        ' Alternating background for odd rows from Color_Alternate; even rows keep the default.
        Me.FpSpread1_Sheet1.AlternatingRows(1).BackColor = CS.clsCst.Color_Alternate

        ' _FooterX shrinks to 1 pixel so it acts as a thin separator above the count rows; the
        ' print header handler hides it completely.
        Me.FpSpread1_Sheet1.Rows.Item(_FooterX).Height = 1

    End Sub

    ''' <summary>
    ''' String values set Text and colour. "A" and "B" get their own colours, and every other string
    ''' (欠 and empty included) gets Color_評価C. Non-string values are converted by
    ''' clsUtil.gfncEmptyCnvInt and keep the existing colour.
    ''' </summary>
    Private Sub SetCellValue(intRow As Integer, intCol As Integer, Value As Object)
        ' 詳細設定
        If TypeOf (Value) Is String Then
            Me.FpSpread1_Sheet1.Cells(intRow, intCol).Text = Value

            Select Case Value
                Case "A"
                    Me.FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = CS.clsCst.Color_評価A
                Case "B"
                    Me.FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = CS.clsCst.Color_評価B
                Case Else
                    Me.FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = CS.clsCst.Color_評価C
            End Select
        Else
            Me.FpSpread1_Sheet1.Cells(intRow, intCol).Text = clsUtil.gfncEmptyCnvInt(Value)
        End If
    End Sub

    ''' <summary>
    ''' Stores the symbol behind a numeric cell; SetFooter reads cell Tags into strTag but counts
    ''' from Text.
    ''' </summary>
    Private Sub SetTagValue(intRow As Integer, intCol As Integer, Value As String)
        Me.FpSpread1_Sheet1.Cells(intRow, intCol).Tag = Value
    End Sub

    ''' <summary>
    ''' Saves the viewport position and frozen column count, shows ComPrintSettei with the header
    ''' event attached, then restores. The restore must follow ShowDialog because the header handler
    ''' changes frozen columns, the footer line and the separator row for printing.
    ''' </summary>
    Private Sub ProcPrint()
        Dim intSelColTop As Integer
        Dim intSelRowTop As Integer

        intSelRowTop = Me.FpSpread1.GetViewportTopRow(0)
        intSelColTop = Me.FpSpread1.GetViewportLeftColumn(0)

        Dim intFrozenCol As Integer = Me.FpSpread1_Sheet1.FrozenColumnCount

        Using objPrintSettei As New ComPrintSettei

            ' The handler is detached inside the Using block, before the dialog object is
            ' disposed.
            AddHandler objPrintSettei.RequestHeaderFooterString, AddressOf ComPrintSettei_RequestHeaderFooterString

            'オプションの設定を行います。

            objPrintSettei.Title = Me.Title & Me.SubTitle
            objPrintSettei.FormName = Me.Name & "_PRINT"
            objPrintSettei.FpSpread = Me.FpSpread1

            objPrintSettei.ShowDialog()

            ' Undoes the print-time changes: the separator row is shown again and the footer top
            ' line gets width 1 again.
            Me.FpSpread1_Sheet1.Rows(_FooterX).Visible = True

            FpSpread1.CustomCellSetLineOnly(_FooterA, 0, _FooterA, FpSpread1_Sheet1.ColumnCount - 1,
                                            System.Drawing.Color.Black, 1, False, True, False, False)

            'スプレッドに設定したイベントを解除する
            RemoveHandler objPrintSettei.RequestHeaderFooterString, AddressOf ComPrintSettei_RequestHeaderFooterString

        End Using

        ' Restores the frozen count that the header handler reduced to FIXED_COLS, then scrolls
        ' back to the saved top row and left column.
        Me.FpSpread1_Sheet1.FrozenColumnCount = intFrozenCol

        Me.FpSpread1.SetViewportTopRow(0, intSelRowTop)
        Me.FpSpread1.SetViewportLeftColumn(0, intSelColTop)
    End Sub

#End Region

#Region "EXCEL出力 処理"

    ''' <summary>
    ''' Writes the grid into a workbook created through the save dialog. Spread row r maps to Excel
    ''' row r + 2 and spread column c to Excel column c + 1, with title cells on Excel row 1.
    ''' intRowMax and intColMax are taken from the spread and reused as Excel bounds.
    ''' </summary>
    Private Sub ProcExcel()
        Dim PathString As String
        Dim FilePath As String

        Dim intRow As Integer
        Dim intCol As Integer
        Dim intX As Integer
        Dim objData As Object

        ' Class prefix for the suggested file name, for example "3年2組_".
        PathString = Me.C_CL.D_CL_INFO.Nen.ToString & "年" & Me.C_CL.D_CL_INFO.Kumi & "組_"

        Dim objSubject As SY_SUBJECT
        objSubject = G_SY.L_SY_SUBJECT.FindData(G_SubjectCd)

        FilePath = clsUtil.ExcelSaveFileDialog(Me, EXL_TMP_FILE, PathString & String.Format(EXL_SAVE_FILE, Me.cmbGaki.Text, objSubject.SubjectNm))

        ' An empty path means the dialog was cancelled, so no workbook is opened.
        If String.IsNullOrEmpty(FilePath) Then
            Exit Sub
        End If

        'ファイルを開く
        Me.XlsCreator1.OpenBook(FilePath, String.Empty)

        ' ヘッダ情報（行）
        Dim intRowMax As Integer = Me.FpSpread1_Sheet1.RowCount
        Dim intColMax As Integer = Me.FpSpread1_Sheet1.ColumnCount

        ' タイトル部分
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, 1)).Value = EU_Title
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, 6)).Value = "【" & objSubject.SubjectNm & "】"
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, 12)).Value = Me.C_CL.D_CL_INFO.Nen.ToString & " 年 " & Me.C_CL.D_CL_INFO.Kumi & " 組"
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, 20)).Value = Me.cmbGaki.Text

        ' The output date goes into the last used column when there are more than 28 columns,
        ' otherwise into column 28, right-aligned.
        If intColMax > 28 Then
            Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, intColMax)).Value = "出力日：" & DateTime.Now.ToString("yyyy/MM/dd")
            Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, intColMax)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
        Else
            Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, 28)).Value = "出力日：" & DateTime.Now.ToString("yyyy/MM/dd")
            Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, 28)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
        End If

        ' Excel row 6 receives the first roster row (spread row 4 + 2).
        Dim intRowIndex As Integer = 6

        ' Only roster rows are copied here; the four footer rows are handled separately below.
        For intSpRow As Integer = FIXED_ROWS To FpSpread1_Sheet1.RowCount - FOOTER_ROWS - 1
            ' 名簿番号
            Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRowIndex, 1)).Value = Me.FpSpread1_Sheet1.Cells(intSpRow, COL_MeiboNo).Value

            ' 名前
            Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRowIndex, 2)).Value = Me.FpSpread1_Sheet1.Cells(intSpRow, COL_Jido).Value

            ' 開始列位置
            intX = 3

            For intSpCol As Integer = FIXED_COLS To FpSpread1_Sheet1.ColumnCount - 1
                ' 項目
                CopySpreadDataToExcel(intSpRow, intSpCol, intRowIndex, intX, True)

                ' Excel rows 10, 15, 20 and so on (every fifth roster row counted from row 6) get
                ' a thin bottom line, and other rows a hairline, matching the five-row grouping
                ' drawn by JidoSet.
                If (((intRowIndex - 5) Mod 5 = 0) OrElse (intRowIndex = intRowMax)) Then
                    ' 横線
                    Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRowIndex, 1, intRowIndex, intColMax)) _
                        .Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                                                            AdvanceSoftware.ExcelCreator.xlColor.Automatic)

                Else
                    Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRowIndex, 1, intRowIndex, intColMax)) _
                        .Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair,
                                                            AdvanceSoftware.ExcelCreator.xlColor.Automatic)
                End If
                intX += 1
            Next

            intRowIndex += 1
        Next

        ' Thin right border on the name column (Excel column 2) from the first header row to the
        ' last footer row.
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, 2, intRowMax, 2)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                                                            AdvanceSoftware.ExcelCreator.xlColor.Automatic)

        ' Header rows are copied with row ii going to Excel row ii + 2. Each call returns the
        ' cell's column span, so the loop skips columns covered by a merged header; a Tangen name
        ' spanning 5 columns advances intCol and intX by 5.
        For ii As Integer = 0 To FOOTER_ROWS
            intCol = 2
            intX = 3

            While intCol < FpSpread1_Sheet1.ColumnCount

                objData = CopySpreadDataToExcel(ii, intCol, ii + 2, intX, False)

                intCol += objData
                intX += objData

            End While
        Next

        ' Excel widths follow the spread width: exactly Width_Normal gives Exl_Normal, and
        ' anything else gives Exl_Width.
        For intCol = 2 To Me.FpSpread1_Sheet1.ColumnCount - 1
            If Me.FpSpread1_Sheet1.Columns(intCol).Width = Width_Normal Then
                Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, intCol + 1)).ColWidth = Exl_Normal
            Else
                Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, intCol + 1)).ColWidth = Exl_Width
            End If
        Next

        ' フッタ
        CopySpreadDataToExcel(_FooterA, 0, intRowMax - 2, 1, True)
        CopySpreadDataToExcel(_FooterB, 0, intRowMax - 1, 1, True)
        CopySpreadDataToExcel(_FooterC, 0, intRowMax - 0, 1, True)

        ' The A, B and C rows go to Excel rows intRowMax - 2 through intRowMax. With 30 entries
        ' that is rows 36 to 38, directly after the last roster row 35, so _FooterX is not
        ' exported. The label cells were copied just above from column 0 with their two-column
        ' span.
        For intCol = 2 To Me.FpSpread1_Sheet1.ColumnCount - 1
            CopySpreadDataToExcel(_FooterA, intCol, intRowMax - 2, intCol + 1, True)
            CopySpreadDataToExcel(_FooterB, intCol, intRowMax - 1, intCol + 1, True)
            CopySpreadDataToExcel(_FooterC, intCol, intRowMax - 0, intCol + 1, True)
        Next

        ' フッタラインの設定
        ' 見出し行 上
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, 1, 2, intColMax)) _
            .Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                                            AdvanceSoftware.ExcelCreator.xlColor.Automatic)

        ' 見出し行 左
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, 1, intRowMax, 1)) _
            .Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                                            AdvanceSoftware.ExcelCreator.xlColor.Automatic)

        ' 第一、第二下
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, 1, 2, intColMax)) _
            .Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                                            AdvanceSoftware.ExcelCreator.xlColor.Automatic)
        ' Thin bottom lines under each of the four header rows (Excel rows 2 to 5) and a thin top
        ' line above them.
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 1, 3, intColMax)) _
            .Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                                            AdvanceSoftware.ExcelCreator.xlColor.Automatic)
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(4, 1, 4, intColMax)) _
            .Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                                            AdvanceSoftware.ExcelCreator.xlColor.Automatic)
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(5, 1, 5, intColMax)) _
            .Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                                            AdvanceSoftware.ExcelCreator.xlColor.Automatic)

        ' フッタ上下 上
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRowMax - 2, 1, intRowMax - 2, intColMax)) _
            .Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                                            AdvanceSoftware.ExcelCreator.xlColor.Automatic)

        ' フッタ下 下
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRowMax, 1, intRowMax, intColMax)) _
            .Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                                            AdvanceSoftware.ExcelCreator.xlColor.Automatic)

        ' シート名設定
        Me.XlsCreator1.SheetName = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"

        'ブックを閉じる
        Me.XlsCreator1.CloseBook(True)

        ' The completion message appears only after CloseBook(True) has run.
        clsMsg.ShowMessage(Me, clsMsg.メッセージID.M01_S003)

    End Sub

    ''' <summary>
    ''' Copies one spread cell into one Excel cell: value, font colour, merge range, alignment,
    ''' vertical text, wrap and right border. It returns the cell's ColumnSpan so callers can step
    ''' across merged header cells.
    ''' </summary>
    Private Function CopySpreadDataToExcel(intSpRow As Integer, intSpCol As Integer, intExRow As Integer, intExCol As Integer, blnKeisen As Boolean) As Integer
        Dim cr As FarPoint.Win.Spread.Model.CellRange

        cr = Me.FpSpread1_Sheet1.GetSpanCell(intSpRow, intSpCol)

        ' 状況により結合されていないセルに設定されている
        If Not cr Is Nothing Then
            ' A cell inside a span but not at its anchor is skipped, because the anchor's call
            ' merges the whole Excel range. The cell's own ColumnSpan is returned so the caller
            ' still advances.
            If cr.Column <> intSpCol OrElse cr.Row <> intSpRow Then
                ' 起点ではない
                Return Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ColumnSpan
            End If
        End If

        ' データ（値）
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Value = Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).Value

        '文字色
        Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.FontColor = clsUtil.ExlColorChg(Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ForeColor)

        ' The merge range comes from the spans. For example, an anchor at Excel row 2, column 3
        ' with ColumnSpan 5 merges row 2, columns 3 to 7.
        If Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ColumnSpan > 1 OrElse Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).RowSpan > 1 Then
            Dim intCol As Integer
            Dim intRow As Integer

            intRow = intExRow + Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).RowSpan - 1
            intCol = intExCol + Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ColumnSpan - 1

            Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol, intRow, intCol)).Attr.MergeCells = True
        End If

        Select Case Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).HorizontalAlignment
            Case FarPoint.Win.Spread.CellHorizontalAlignment.Left
                Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
            Case FarPoint.Win.Spread.CellHorizontalAlignment.Center
                Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
            Case FarPoint.Win.Spread.CellHorizontalAlignment.Right
                Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
        End Select

        Select Case Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).VerticalAlignment
            Case FarPoint.Win.Spread.CellVerticalAlignment.Top
                Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Top
            Case FarPoint.Win.Spread.CellVerticalAlignment.Center
                Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            Case FarPoint.Win.Spread.CellVerticalAlignment.Bottom
                Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Bottom
        End Select

        ' The cell type is read as a TextCellType, the type that the CustomCellSetText calls in
        ' this form apply.
        Dim objCellType As FarPoint.Win.Spread.CellType.TextCellType = Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).CellType
        'テキストの向きが縦の場合、縦書きにする。
        If objCellType.TextOrientation = FarPoint.Win.TextOrientation.VerticalFarEast Then
            Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.Orientation = AdvanceSoftware.ExcelCreator.Orientation.Vertical
        End If

        If objCellType.WordWrap Then
            Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.WrapText = True
        Else
            Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.WrapText = False
        End If

        Dim objRectBorder As FarPoint.Win.LineBorder = Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).Border

        '罫線の設定
        If Not objRectBorder Is Nothing Then
            ' An explicit right border in the spread becomes a thin line on the last Excel column
            ' of the span, for every spanned row. Otherwise a hairline is drawn when blnKeisen is
            ' True.
            If objRectBorder.Right Then
                Dim intRowR As Integer
                Dim intColR As Integer

                intRowR = intExRow + Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).RowSpan - 1
                intColR = intExCol + Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ColumnSpan - 1

                Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intColR, intRowR, intColR)) _
                              .Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin,
                                                                  AdvanceSoftware.ExcelCreator.xlColor.Automatic)


            Else
                If blnKeisen Then
                    Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)) _
                                 .Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair,
                                                                     AdvanceSoftware.ExcelCreator.xlColor.Automatic)
                End If

            End If
        Else
            If blnKeisen Then
                Me.XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)) _
                             .Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair,
                                                                 AdvanceSoftware.ExcelCreator.xlColor.Automatic)
            End If
        End If

        Return Me.FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ColumnSpan

    End Function


#End Region

#Region "解除/登録 処理"
    ''' <summary>
    ''' Saves the option states inside one transaction. It connects, begins, updates and commits,
    ''' rolls back and rethrows on any exception, and always disconnects in Finally. It returns True
    ''' only after a successful commit.
    ''' </summary>
    Private Function ProcExecute() As Boolean
        Dim blnResult As Boolean
        Try
            '初期処理
            G_DB.Connect()

            'ここから処理
            Try


                G_DB.BeginTransaction()

                '印刷制御テーブルの制御情報を更新
                Dim objTC_PRINT_DEFAULT As TC_PRINT_DEFAULT
                objTC_PRINT_DEFAULT = Me.SetTC_PRINT_DEFAULT()

                G_TC.L_TC_PRINT_DEFAULT.SetData(objTC_PRINT_DEFAULT)
                G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                'ここまで処理
                G_DB.Commit()

                blnResult = True

            Catch ex As Exception
                G_DB.RollBack()
                Throw
            End Try

        Finally
            G_DB.DisConnect(True)
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Starts from the stored record for Me.Name, so slots not set here keep their saved values. It
    ''' then sets TeacherId, Title and the S01, S02, S03 and S08 flags that ModuleInitialize reads
    ''' back, each as "1" or "0".
    ''' </summary>
    Private Function SetTC_PRINT_DEFAULT() As TC_PRINT_DEFAULT
        Dim objTC_PRINT_DEFAULT As TC_PRINT_DEFAULT

        ' 既存情報のｷｰを取得
        objTC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        ' ログインユーザの教員ＩＤとプロジェクト区分を登録
        objTC_PRINT_DEFAULT.TeacherId = G_TeacherId
        objTC_PRINT_DEFAULT.Title = Me.Name

        If Me.chkHyoka.Checked Then
            objTC_PRINT_DEFAULT.S01 = "1"
        Else
            objTC_PRINT_DEFAULT.S01 = "0"
        End If
        If Me.chkTest.Checked Then
            objTC_PRINT_DEFAULT.S02 = "1"
        Else
            objTC_PRINT_DEFAULT.S02 = "0"
        End If
        '学期総合
        If Me.chkGakiSogo.Checked Then
            objTC_PRINT_DEFAULT.S03 = "1"
        Else
            objTC_PRINT_DEFAULT.S03 = "0"
        End If

        If Me.chkPercent.Checked Then
            objTC_PRINT_DEFAULT.S08 = "1"
        Else
            objTC_PRINT_DEFAULT.S08 = "0"
        End If

        Return objTC_PRINT_DEFAULT
    End Function

#End Region

End Class
