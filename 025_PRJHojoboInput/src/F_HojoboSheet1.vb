' Builds a FarPoint spread of each student's evaluation results for the current term and subject,
' grouped by viewpoint (観点), unit, supplementary-book item and test, with A/B/C tallies in a
' footer, and can print it or export it to Excel. ProcSearch rebuilds in a fixed order:
' InitializeSpread resets the sheet and adds columns through SetSpreadHeader, JidoSet fills one
' row per JD_BASE entry, then SetFooter tallies the term-total columns. Tags on each data column's
' four header cells tell JidoSet and SetFooter what the column holds. Option states are loaded
' from and saved to TC_PRINT_DEFAULT records keyed by form name plus subject code.
Imports System.Text
Imports ComClass
Imports ComDB.DBGlobal
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports TaldeLix
Imports ComTeacher

Public Class F_HojoboSheet1
    ''' <summary>
    ''' Only handed on to F_SetteiHojobo in btnSetteiHojobo_Click; nothing else in this form reads
    ''' it.
    ''' </summary>
    Public Property P_FX_KANTEN_HOJO As ComTangen.LIST_FX_KANTEN_HOJO = Nothing
    ''' <summary>
    ''' Column-kind codes stored in the Tag of header row 3 (Row_Name) of each data column. JidoSet
    ''' picks the data source by this code, SetFooter tallies only the 学期総合, 学期補助簿 and 学期テスト kinds,
    ''' and InitializeSpread freezes one extra column per 学期総合 column. The values must stay distinct
    ''' because they are compared with Select Case.
    ''' </summary>
    Private Const TAG_学期総合 As Integer = 0
    Private Const TAG_観点 As Integer = 1
    Private Const TAG_観点補助簿 As Integer = 2
    Private Const TAG_観点テスト As Integer = 3
    Private Const TAG_学期補助簿 As Integer = 4
    Private Const TAG_学期テスト As Integer = 5

    ''' <summary>
    ''' Indices of the four header rows. Each data column stores in these rows, in order, the
    ''' viewpoint code, the TC_TANGEN, the TC_TANGEN_HOJO item and the column-kind code as cell
    ''' Tags.
    ''' </summary>
    Private Const Row_Kanten As Integer = 0
    Private Const Row_Tangen As Integer = 1
    Private Const Row_Komoku As Integer = 2
    Private Const Row_Name As Integer = 3
    ''' <summary>
    ''' Student rows use column 0 for the MeiboNo, with the JD_BASE in its Tag, and column 1 for the
    ''' name.
    ''' </summary>
    Private Const COL_MeiboNo As Integer = 0
    Private Const COL_Jido As Integer = 1

    ''' <summary>
    ''' FIXED_ROWS equals the four header rows, so student data starts at row 4. FOOTER_ROWS covers
    ''' a height-1 separator row plus the A, B and C count rows, so RowCount is always students + 4
    ''' + 4.
    ''' </summary>
    Private Const FIXED_ROWS As Integer = 4
    Private Const FIXED_COLS As Integer = 2
    Private Const FOOTER_ROWS As Integer = 4

    ''' <summary>
    ''' Grid widths: Width_Wide is used for item columns and for a unit test column that stands
    ''' without items; Width_Normal is used otherwise. ProcExcel maps a width exactly equal to
    ''' Width_Normal to Exl_Normal and any other width to Exl_Width, so a new width value needs a
    ''' matching rule there.
    ''' </summary>
    Private Const Width_Wide As Integer = 61
    Private Const Width_Normal As Integer = 31

    Private Enum 表示モード
        記号
        数値
    End Enum

    ''' <summary>
    ''' Set at the start of each ProcSearch. It is 数値 only when TC_SAIYO.NyuryokuKbn is 1 and
    ''' rdbHyoji2 is checked. In 数値 mode, item and unit-test cells show points instead of marks, and
    ''' SetFooter leaves the 学期補助簿 and 学期テスト columns without counts.
    ''' </summary>
    Private _DispMode As 表示モード = 表示モード.記号

    ''' <summary>
    ''' Footer row indices stay -1 until InitializeSpread derives them from RowCount. Example: 30
    ''' students give RowCount 38, so _FooterX = 34 (the separator), _FooterA = 35, _FooterB = 36
    ''' and _FooterC = 37. Printing, export and SetFooter read these values, so they are valid only
    ''' after InitializeSpread has run.
    ''' </summary>
    Private _FooterX As Integer = -1
    Private _FooterA As Integer = -1
    Private _FooterB As Integer = -1
    Private _FooterC As Integer = -1

#Region "Excel出力関連"
    ''' <summary>
    ''' Template file handed to the save dialog, and the default save-name format where {0} is the
    ''' term combo text and {1} the subject name. ProcExcel puts the year-and-class label in front
    ''' of the name.
    ''' </summary>
    Private ReadOnly EXL_TMP_FILE As String = "補助簿シート【観点別】.xlsx"
    Private ReadOnly EXL_SAVE_FILE As String = "補助簿一覧【観点別・{0}】（{1}）.xlsx"
    Private ReadOnly EU_Title As String = "補助簿一覧・観点別"
    ''' <summary>
    ''' Excel column widths that ProcExcel assigns in place of the grid's Width_Wide and
    ''' Width_Normal.
    ''' </summary>
    Private Const Exl_Width As Single = 5.78!
    Private Const Exl_Normal As Single = 2.63!
#End Region

    ''' <summary>
    ''' Row 2 backgrounds that set test columns and supplementary-book total columns apart from item
    ''' columns.
    ''' </summary>
    Private ReadOnly CLR_Header_Test As Color = Color.FromArgb(255, 222, 187)
    Private ReadOnly CLR_Header_Hojobo As Color = Color.FromArgb(255, 255, 207)

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each option handler rebuilds with reason その他, which keeps the viewpoint checkboxes and the
    ''' active cell as they are. While _LoadFlag is set, the change comes from code and no rebuild
    ''' runs.
    ''' </summary>
    Private Sub chkHyoka_CheckedChanged(sender As Object, e As EventArgs) Handles chkHyoka.CheckedChanged
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.その他)
    End Sub

    Private Sub chkTest_CheckedChanged(sender As Object, e As EventArgs) Handles chkTest.CheckedChanged
        ' cmbTest follows chkTest before the _LoadFlag check, so the combo is enabled correctly
        ' even when a saved default sets chkTest during loading.
        If chkTest.Checked Then
            cmbTest.Enabled = True
        Else
            cmbTest.Enabled = False
        End If
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.その他)
    End Sub

    Private Sub chkGakiSogo_CheckedChanged(sender As Object, e As EventArgs) Handles chkGakiSogo.CheckedChanged
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.その他)
    End Sub

    ''' <summary>
    ''' All three viewpoint checkboxes share this handler. A change here adds or removes whole
    ''' viewpoint column groups in SetSpreadHeader.
    ''' </summary>
    Private Sub chkKanten_CheckedChanged(sender As Object, e As EventArgs) Handles chkKanten11.CheckedChanged, chkKanten12.CheckedChanged, chkKanten13.CheckedChanged
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.その他, False)
    End Sub

    ''' <summary>
    ''' Percent mode changes both the footer labels set in InitializeSpread and the values written
    ''' by SetFooter, so a full rebuild is used.
    ''' </summary>
    Private Sub chkPercent_CheckedChanged(sender As Object, e As EventArgs) Handles chkPercent.CheckedChanged
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.その他)
    End Sub

    ''' <summary>
    ''' Switching between the two radio buttons changes both of them, so this single event covers
    ''' the switch. ProcSearch then reads rdbHyoji2 to choose the display mode.
    ''' </summary>
    Private Sub rdbHyoji1_CheckedChanged(sender As Object, e As EventArgs) Handles rdbHyoji1.CheckedChanged
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.その他)
    End Sub

    ''' <summary>
    ''' Saves the current options under the subject code still held in G_SubjectCd, before the
    ''' subject switches. ProcExecute returns True after a commit, and a failed save comes out as an
    ''' exception from ProcExecute rather than as False.
    ''' </summary>
    Protected Overrides Function OnPreSubjectChanged() As Boolean
        If Not ProcExecute() Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The cmbHyouka and cmbTest filters and the cmbGakiSogo source are read during the rebuild, so
    ''' any change to them rebuilds the whole grid.
    ''' </summary>
    Private Sub cmbOption_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGakiSogo.SelectedIndexChanged, cmbHyouka.SelectedIndexChanged, cmbTest.SelectedIndexChanged
        If _LoadFlag Then Exit Sub
        ProcSearch(画面表示理由.その他)
    End Sub

    ''' <summary>
    ''' 補助簿の設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnSetteiHojobo_Click(sender As Object, e As EventArgs) Handles btnSetteiHojobo.Click

        ' The form is hidden while the modal settings dialog runs. Afterwards, the subject is
        ' reloaded and cmbGaki is reset to G_Gaki with _LoadFlag set, so this form's option
        ' handlers ignore those changes. A single ProcSearch then rebuilds the grid with any items
        ' the dialog changed.
        Me.Visible = False

        Using F As New F_SetteiHojobo
            F.P_FX_KANTEN_HOJO = Me.P_FX_KANTEN_HOJO
            F.C_TCN = Me.C_TCN
            F.C_CL = Me.C_CL
            F.P_TANGEN = Nothing
            F.SubMenuNo = Me.SubMenuNo
            F.ShowDialog()

            _LoadFlag = True
            ChangeSubject()
            Me.cmbGaki.SelectedValue = G_Gaki
            _LoadFlag = False

            ProcSearch(画面表示理由.その他)
        End Using

        Me.Visible = True

    End Sub

    ''' <summary>
    ''' 一覧表を印刷する。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPrintButton()

        ' A sheet with only the number and name columns means no viewpoint column was built, so
        ' there is nothing to print. OnExcelButton uses the same test.
        If FpSpread1_Sheet1.ColumnCount = 2 Then Exit Sub
        ProcPrint()

    End Sub

    Protected Overrides Sub OnExcelButton()
        If FpSpread1_Sheet1.ColumnCount = 2 Then Exit Sub
        ProcExcel()
    End Sub

    ''' <summary>
    ''' Saves the options before closing; ProcExecute describes how failures come out.
    ''' </summary>
    Protected Overrides Function OnCloseButton() As Boolean
        If Not ProcExecute() Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Called by the print settings dialog while ProcPrint has this handler attached. It first
    ''' changes the grid for printing: only the two student columns stay frozen, the separator row
    ''' _FooterX is hidden, and a top line is drawn on the A row in its place. ProcPrint undoes all
    ''' three after the dialog closes.
    ''' </summary>
    Private Sub ComPrintSettei_RequestHeaderFooterString(sender As Object, e As EventArgs)

        Dim cpSet As ComControl.ComPrintSettei = CType(sender, ComControl.ComPrintSettei)

        FpSpread1_Sheet1.FrozenColumnCount = 2

        FpSpread1_Sheet1.Rows(_FooterX).Visible = False

        FpSpread1.CustomCellSetLineOnly(_FooterA, 0, _FooterA, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 0, False, True, False, False)

        Dim strNenKumi As String
        Dim sb As New StringBuilder
        ' The header template mixes FarPoint print-header codes (/fn font, /fz size, /fb bold, /p
        ' page, /pc page count, /ds date) with String.Format slots: {0} is the subject name, {1}
        ' the year-and-class label and {2} the term text. They are filled at the end.
        strNenKumi = C_CL.D_CL_INFO.Nen.ToString + " 年 " + C_CL.D_CL_INFO.Kumi + " 組"

        ' Paper other than B5 gets the 補助簿一覧 title, and the padding before the output date depends
        ' on the class label width and the paper kind. B5 uses the 補助簿シート title with short fixed
        ' spacing.
        If cpSet.PaperKind <> Printing.PaperKind.B5 Then
            sb.Append("/fn""ＭＳ ゴシック""/fz""14""/cl""0""/fb1/fu0/fi0")
            sb.Append(" 補助簿一覧(観点別)【{0}】")
            sb.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
            sb.Append("        (/p///pc)")
            sb.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
            sb.Append("        {1} {2}")
            sb.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb1/fu0/fi0")
            ' LenB gives the label's byte length. A label under 10 bytes gets the widest gap
            ' before the date; a longer label gets the shortest gap on A4 and a middle gap on
            ' other sizes.
            If ComShare.clsUtil.LenB(strNenKumi) < 10 Then
                sb.Append("              ")
                sb.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
                sb.Append("      出力日：/ds")
            ElseIf cpSet.PaperKind = Printing.PaperKind.A4 Then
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
            sb.Append(" 補助簿シート(観点別)【{0}】")
            sb.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
            sb.Append(" (/p///pc)")
            sb.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
            sb.Append(" {1} {2}")
            sb.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb1/fu0/fi0")
            sb.Append("       ")
            sb.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
            sb.Append(" 出力日：/ds")
        End If

        Dim sy As TaldeLix.SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(G_SubjectCd)
        ' The subject record is looked up by G_SubjectCd, and its SubjectNm fills slot {0}.
        cpSet.HeaderString = String.Format(sb.ToString(), sy.SubjectNm, strNenKumi, Me.cmbGaki.Text)

    End Sub

    Protected Overrides Sub ModuleInitialize()

        ' Fills the three option combos with fixed choices, with cmbGakiSogo starting on テスト＋補助簿.
        ' It then restores checkbox and radio states from this subject's TC_PRINT_DEFAULT record.
        ' Combo selections are not stored, so they start from these defaults each time.
        Me.cmbHyouka.Items.Clear()
        Me.cmbHyouka.Items.Add("全て表示")
        Me.cmbHyouka.Items.Add("入力した単元のみ表示")
        Me.cmbHyouka.SelectedIndex = 0

        Me.cmbTest.Items.Clear()
        Me.cmbTest.Items.Add("全て表示")
        Me.cmbTest.Items.Add("入力した単元のみ表示")
        Me.cmbTest.SelectedIndex = 0

        Me.cmbGakiSogo.Items.Clear()
        Me.cmbGakiSogo.Items.Add("補助簿")
        Me.cmbGakiSogo.Items.Add("テスト＋補助簿")
        Me.cmbGakiSogo.SelectedIndex = 1

        Dim rg As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name & G_SubjectCd.ToString)
        Dim CheckValue As String

        ' Field mapping shared with SetTC_PRINT_DEFAULT: S01 is chkHyoka, S02 chkTest, S03
        ' chkGakiSogo, S12 rdbHyoji1 or rdbHyoji2 as "1" or "2", and S13 chkPercent. Any other
        ' value, such as in a record never saved, leaves the control in its designer state.
        CheckValue = rg.S01
        If CheckValue = "1" Then
            Me.chkHyoka.Checked = True
        ElseIf CheckValue = "0" Then
            Me.chkHyoka.Checked = False
        End If

        CheckValue = rg.S02
        If CheckValue = "1" Then
            Me.chkTest.Checked = True
        ElseIf CheckValue = "0" Then
            Me.chkTest.Checked = False
        End If

        CheckValue = rg.S03
        If CheckValue = "1" Then
            Me.chkGakiSogo.Checked = True
        ElseIf CheckValue = "0" Then
            Me.chkGakiSogo.Checked = False
        End If

        CheckValue = rg.S12
        If CheckValue = "1" Then
            Me.rdbHyoji1.Checked = True
        ElseIf CheckValue = "2" Then
            Me.rdbHyoji2.Checked = True
        End If

        CheckValue = rg.S13
        If CheckValue = "1" Then
            Me.chkPercent.Checked = True
        ElseIf CheckValue = "0" Then
            Me.chkPercent.Checked = False
        End If

        FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(1)

    End Sub
    ''' <summary>
    ''' Order matters here. _DispMode is set first because JidoSet and SetFooter read it.
    ''' InitializeSpread must build the header Tags before JidoSet reads them. SetFooter needs both
    ''' the filled rows and the footer indices set by InitializeSpread. When NyuryokuKbn is not 1,
    ''' pnlHyouji is hidden and the mode is forced to 記号.
    ''' </summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray params() As Object)

        Dim tc As TC_SAIYO = Me.C_TCN.L_TC_SAIYO.FindData(G_Gaki, G_SubjectCd)
        If tc.NyuryokuKbn <> 1 Then
            _DispMode = 表示モード.記号
            pnlHyouji.Visible = False
        Else
            If rdbHyoji2.Checked Then
                _DispMode = 表示モード.数値
            Else
                _DispMode = 表示モード.記号
            End If
            pnlHyouji.Visible = True
        End If

        ' The viewpoint checkboxes are reset from the master and saved defaults only on initial
        ' display or a condition change. _LoadFlag keeps their CheckedChanged handler from
        ' starting nested rebuilds meanwhile. With reason その他, the user's choices in those boxes
        ' are kept.
        If Reason = 画面表示理由.初期表示 OrElse Reason = 画面表示理由.条件変更 Then
            _LoadFlag = True
            SetKantenCheckBox()
            _LoadFlag = False
        End If

        InitializeSpread()

        JidoSet()

        SetFooter()

        ' Only rebuilds other than その他 move the active cell to the first student row and first
        ' data column.
        If Reason <> 画面表示理由.その他 Then
            FpSpread1.CustomSetActiveCell(FIXED_ROWS, FIXED_COLS)
        End If

    End Sub

    ''' <summary>
    ''' 観点チェックボックスの設定（マスターのデータに沿った状態にする）
    ''' </summary>
    Private Sub SetKantenCheckBox()
        ' All three boxes are hidden first. A box is then shown and labelled only when SY_KANTEN
        ' has that parent viewpoint for the subject; FindData returns KantenCd -1 when it has
        ' none. Controls.Find(...)(0) requires a control named chkKanten plus the code to exist.
        Me.chkKanten13.Visible = False
        Me.chkKanten11.Visible = False
        Me.chkKanten12.Visible = False

        Dim tc As TC_PRINT_DEFAULT
        For Each intKantenCd As Integer In New Integer() {13, 11, 12}
            Dim sk As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, ComShare.clsUtil.GetKanten(intKantenCd, 0))
            If sk.KantenCd <> -1 Then
                Dim chk As ComControl.ComCheckBox = DirectCast(Controls.Find("chkKanten" + intKantenCd.ToString(), True)(0), ComControl.ComCheckBox)
                chk.Text = sk.KantenNm
                chk.Visible = True
            End If
        Next
        ' Check states come from S07 (13), S08 (11) and S09 (12) of this subject's defaults. Only
        ' "0" unchecks a box, so a missing or other value leaves the viewpoint checked.
        ' SetTC_PRINT_DEFAULT writes these fields for the current subject only.
        tc = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name & G_SubjectCd.ToString)
        Dim CheckValue As String

        CheckValue = tc.S07
        If CheckValue = "1" Then
            Me.chkKanten13.Checked = True
        ElseIf CheckValue = "0" Then
            Me.chkKanten13.Checked = False
        Else
            Me.chkKanten13.Checked = True
        End If

        CheckValue = tc.S08
        If CheckValue = "1" Then
            Me.chkKanten11.Checked = True
        ElseIf CheckValue = "0" Then
            Me.chkKanten11.Checked = False
        Else
            Me.chkKanten11.Checked = True
        End If

        CheckValue = tc.S09
        If CheckValue = "1" Then
            Me.chkKanten12.Checked = True
        ElseIf CheckValue = "0" Then
            Me.chkKanten12.Checked = False
        Else
            Me.chkKanten12.Checked = True
        End If
    End Sub

    Private Function GetKantenList() As List(Of SY_KANTEN)
        ' Returns the child viewpoints of parents 11, 12 and 13, in that order, for the subject.
        ' Entries whose PKantenCd equals CKantenCd are dropped, so each element's PKantenCd names
        ' the parent checkbox that controls it. The loop runs backwards so that RemoveAt does not
        ' shift entries still to be checked.
        Dim ret As New List(Of SY_KANTEN)
        ret.AddRange(G_SY.L_SY_KANTEN.FindPKanten(G_SubjectCd, 11, -1))
        ret.AddRange(G_SY.L_SY_KANTEN.FindPKanten(G_SubjectCd, 12, -1))
        ret.AddRange(G_SY.L_SY_KANTEN.FindPKanten(G_SubjectCd, 13, -1))
        For i As Integer = ret.Count - 1 To 0 Step -1
            If ret(i).PKantenCd = ret(i).CKantenCd Then
                ret.RemoveAt(i)
            End If
        Next
        Return ret
    End Function

    Private Sub SetSpreadHeader()

        ' Truncates the sheet to the two student columns. Every data column is then appended at
        ' the current end, so column order follows the order of the calls below.
        FpSpread1_Sheet1.ColumnCount = 2

        '観点列
        Dim intCol As Integer = 2

        Dim n As Integer = 0

        ' Optional term-summary block right after the student columns, with one column per checked
        ' parent viewpoint that exists in SY_KANTEN. Each column is tagged with its code in row 0
        ' and TAG_学期総合 in row 3. Example: with 11 and 13 checked and present, columns 2 and 3 are
        ' added, n = 2, and the title at (0, 2) spans both.
        If chkGakiSogo.Checked Then
            Dim blnTest As Boolean = False
            Dim chk As ComControl.ComCheckBox
            Dim sk As SY_KANTEN
            For Each intKantenCd As Integer In New Integer() {11, 12, 13}
                chk = DirectCast(Controls.Find("chkKanten" + intKantenCd.ToString(), True)(0), ComControl.ComCheckBox)

                If chk.Checked AndAlso G_SY.L_SY_KANTEN.FindData(G_SubjectCd, ComShare.clsUtil.GetKanten(intKantenCd, 0)).KantenCd <> -1 Then
                    blnTest = True

                    n += 1

                    FpSpread1_Sheet1.Columns.Add(intCol, 1)
                    FpSpread1.CustomCellSetText(0, intCol, 1, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
                    FpSpread1.CustomCellSetText(2, intCol, 3, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextTopDown, True, True, "ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
                    ' Styling runs down to RowCount - 1, so InitializeSpread must set RowCount
                    ' before this method is called.
                    FpSpread1.CustomCellSetText(4, intCol, FpSpread1_Sheet1.RowCount - 1, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

                    FpSpread1_Sheet1.Columns(intCol).Width = Width_Normal

                    FpSpread1_Sheet1.Cells(0, intCol, 3, intCol).BackColor = Color.FromArgb(255, 224, 224)

                    sk = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, ComShare.clsUtil.GetKanten(intKantenCd, 0))
                    FpSpread1_Sheet1.Cells(2, intCol).Text = sk.KantenNm
                    FpSpread1_Sheet1.Cells(2, intCol).RowSpan = 2

                    FpSpread1_Sheet1.Cells(0, intCol).Tag = sk.KantenCd
                    FpSpread1_Sheet1.Cells(1, intCol).Tag = Nothing
                    FpSpread1_Sheet1.Cells(2, intCol).Tag = Nothing
                    FpSpread1_Sheet1.Cells(3, intCol).Tag = TAG_学期総合

                    intCol += 1
                End If
            Next

            ' The title always sits in column 2, the first summary column. It names the source
            ' chosen in cmbGakiSogo, which JidoSet also uses to fill these cells.
            If blnTest Then
                If Me.cmbGakiSogo.SelectedIndex = 0 Then
                    FpSpread1_Sheet1.Cells(0, 2).Text = "学期総合" + vbCrLf + "（補助簿）"
                Else
                    FpSpread1_Sheet1.Cells(0, 2).Text = "学期総合" + vbCrLf + "（テスト＋補助簿）"
                End If

                FpSpread1_Sheet1.Cells(0, 2).RowSpan = 2
                FpSpread1_Sheet1.Cells(0, 2).ColumnSpan = n
            End If
            ' Right border down the body of the last column added by this block, separating it
            ' from the viewpoint groups.
            FpSpread1.CustomCellSetLineOnly(4, intCol - 1, FpSpread1_Sheet1.RowCount - 1, intCol - 1, Color.Black, 1, False, False, True, False)
        End If

        ' Each child viewpoint whose parent box is checked gets one column group. chkHyoka chooses
        ' between the per-item layout (SetKantenHeader1) and the per-unit layout
        ' (SetKantenHeader2). Group order follows GetKantenList.
        For Each sk As SY_KANTEN In GetKantenList()
            Dim chk As ComControl.ComCheckBox = DirectCast(Controls.Find("chkKanten" + sk.PKantenCd.ToString(), True)(0), ComControl.ComCheckBox)
            If chk.Checked = True Then
                If chkHyoka.Checked = True Then
                    '評価項目を表示する場合
                    SetKantenHeader1(sk.KantenCd)
                Else
                    '評価項目を表示しない場合
                    SetKantenHeader2(sk.KantenCd)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' 観点のヘッダーを設定する。(評価項目を表示する)
    ''' </summary>
    ''' <param name="prmKantenCd"></param>
    ''' <remarks></remarks>
    Private Sub SetKantenHeader1(ByVal prmKantenCd As Integer)
        ' Per-item layout for one viewpoint: one block per unit from PickupTangen, then term
        ' totals. flgTest is set ByRef by any unit that added a test column, and it decides
        ' whether SetKantenGakiHeader adds a term test total. Example: two units, each giving 2
        ' items, 1 supplementary column and 1 test column (4 each), plus 2 term totals make a
        ' 10-column group.
        Dim intCol1 As Integer = FpSpread1_Sheet1.ColumnCount
        Dim intColSpan As Integer = 0

        '単元別のヘッダー設定
        Dim lst As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)
        Dim flgTest As Boolean = False
        For Each pt As TC_TANGEN In lst
            intColSpan += SetKantenTangenHeader(pt, prmKantenCd, flgTest)
        Next
        '学期総合
        If intColSpan > 0 Then
            ' Term totals are skipped when no unit produced a column, so an empty viewpoint adds
            ' nothing and gets no span.
            intColSpan += SetKantenGakiHeader(prmKantenCd, flgTest)
        End If

        If intColSpan > 0 Then
            ' The row 0 cell at the group's first column holds the viewpoint name and spans the
            ' whole group.
            FpSpread1_Sheet1.Cells(Row_Kanten, intCol1).ColumnSpan = intColSpan
        End If
    End Sub

    ''' <summary>
    ''' 単元のヘッダーを設定する
    ''' </summary>
    ''' <param name="prmTC_TANGEN">単元マスター</param>
    ''' <param name="prmKantenCd">観点コード</param>
    ''' <param name="prmTest">テストがある場合、True</param>
    ''' <returns>設定された列数</returns>
    ''' <remarks>評価項目を表示する場合</remarks>
    Private Function SetKantenTangenHeader(ByVal prmTC_TANGEN As TC_TANGEN, ByVal prmKantenCd As Integer, ByRef prmTest As Boolean) As Integer
        ' Builds one unit's block for the per-item layout and returns how many columns it added.
        ' An item is kept when its RenNo is not 1 or its UseTest is はい. With cmbHyouka on
        ' 入力した単元のみ表示, an item is also dropped when the JD_TOKUTEN_HOJO looked up with an empty
        ' student id has an empty JidoId.
        Dim intCol1 As Integer = FpSpread1_Sheet1.ColumnCount
        Dim intColSpan As Integer = 0

        '単元名
        Dim intCol2 As Integer
        Dim blnKomoku As Boolean = False
        Dim st As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, prmKantenCd)
        Dim strjido As String

        Dim lstTC_TANGEN_HOJO As List(Of TC_TANGEN_HOJO) = C_TCN.L_TC_TANGEN_HOJO.FindList(G_SubjectCd, prmTC_TANGEN.TangenCd, prmKantenCd)

        Dim lstTC_TANGEN_HOJO_work As New List(Of TC_TANGEN_HOJO)

        For i As Integer = 0 To lstTC_TANGEN_HOJO.Count - 1
            Dim tgh As TC_TANGEN_HOJO = lstTC_TANGEN_HOJO(i)
            If tgh.RenNo <> 1 OrElse tgh.UseTest = clsCst.使用区分._1_はい_ Then
                If cmbHyouka.SelectedIndex = 1 Then
                    Dim wk As JD_TOKUTEN_HOJO = C_CL.L_JD_TOKUTEN_HOJO.FindData(G_Gaki, String.Empty, G_SubjectCd, prmTC_TANGEN.TangenCd, tgh.RenNo)
                    If String.IsNullOrEmpty(wk.JidoId) Then
                        Continue For
                    End If
                End If
                lstTC_TANGEN_HOJO_work.Add(tgh)
            End If
        Next

        For i As Integer = 0 To lstTC_TANGEN_HOJO_work.Count - 1
            Dim pnh As TC_TANGEN_HOJO = lstTC_TANGEN_HOJO_work(i)

            ' Only the last item column gets the body right border. The supplementary and test
            ' columns after it get their own, so borders close each sub-block.
            If i = lstTC_TANGEN_HOJO_work.Count - 1 Then
                intCol2 = AddHojoboColumn(False, False, True)
            Else
                intCol2 = AddHojoboColumn(False, False, False)
            End If
            ' Viewpoint and unit names are written once, on the block's first column; the spans
            ' set later cover the columns that follow.
            If blnKomoku = False Then
                FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Text = st.KantenNm
                FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Text = prmTC_TANGEN.TangenNm
                blnKomoku = True
            End If
            FpSpread1_Sheet1.Columns(intCol2).Width = Width_Wide
            strjido = pnh.Komoku
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Text = strjido
            ' JidoSet reads these Tags. Row 2 holds the TC_TANGEN_HOJO whose RenNo selects the
            ' item result, and TAG_観点 in row 3 marks an item column.
            FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Tag = prmKantenCd
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Tag = prmTC_TANGEN
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Tag = pnh
            FpSpread1_Sheet1.Cells(Row_Name, intCol2).Tag = TAG_観点
            intColSpan += 1
        Next

        ' A unit supplementary-book column follows the items only when at least one item column
        ' was added. JidoSet fills it with the unit-level mark for the viewpoint.
        If blnKomoku Then
            intCol2 = AddHojoboColumn(True, False, True)
            FpSpread1_Sheet1.Columns(intCol2).Width = Width_Normal
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Text = "補助簿"
            FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Tag = prmKantenCd
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Tag = prmTC_TANGEN
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Tag = Nothing
            FpSpread1_Sheet1.Cells(Row_Name, intCol2).Tag = TAG_観点補助簿
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).BackColor = CLR_Header_Hojobo
            intColSpan += 1
        End If

        ' A unit test column needs chkTest checked and at least one TC_KANTEN row for this term,
        ' unit and viewpoint. With cmbTest on 入力した単元のみ表示, at least one JD_TEST row is also needed.
        ' Without item columns, the test column becomes the block's first column, so it carries
        ' the names and is wide; otherwise it is narrow.
        If Me.chkTest.Checked Then

            Dim intCnt As Integer = 0
            Dim lstTC_KANTEN As List(Of TC_KANTEN) = C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, prmTC_TANGEN.TangenCd, prmKantenCd)

            intCnt = lstTC_KANTEN.Count

            If intCnt > 0 Then
                Dim blnTest2 As Boolean = True
                If Me.cmbTest.SelectedIndex = 1 Then
                    Dim wk As List(Of JD_TEST) = C_CL.L_JD_TEST.FindList(G_Gaki, String.Empty, G_SubjectCd, prmTC_TANGEN.TangenCd, -1, -1, prmKantenCd)
                    If wk.Count = 0 Then
                        blnTest2 = False
                    End If

                End If

                If blnTest2 Then
                    '観点テスト
                    intCol2 = AddHojoboColumn(True, False, True)
                    If blnKomoku Then
                        FpSpread1_Sheet1.Columns(intCol2).Width = Width_Normal
                    Else
                        FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Text = st.KantenNm
                        FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Text = prmTC_TANGEN.TangenNm
                        FpSpread1_Sheet1.Columns(intCol2).Width = Width_Wide
                    End If
                    FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Text = "テスト"
                    FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Tag = prmKantenCd
                    FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Tag = prmTC_TANGEN
                    FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Tag = Nothing
                    FpSpread1_Sheet1.Cells(Row_Name, intCol2).Tag = TAG_観点テスト
                    FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).BackColor = CLR_Header_Test
                    intColSpan += 1
                    ' Tells SetKantenHeader1 to add a term test total column for this viewpoint.
                    prmTest = True
                End If

            End If
        End If

        ' A span is needed only for two or more columns. The row 1 cell at the block start then
        ' covers the unit's whole block.
        If intColSpan > 1 Then
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol1).ColumnSpan = intColSpan
        End If

        Return intColSpan
    End Function

    ''' <summary>
    ''' 観点のヘッダーを設定する。(評価項目を表示しない場合)
    ''' </summary>
    ''' <param name="prmKantenCd"></param>
    ''' <remarks></remarks>
    Private Sub SetKantenHeader2(ByVal prmKantenCd As Integer)
        ' Per-unit layout for one viewpoint: a supplementary-book block with one column per unit,
        ' then, if chkTest is checked, a test block with one column per unit. The overload is
        ' picked by list element type. The TC_TANGEN_HOJO version sets flgTest ByRef, and the
        ' TC_TANGEN version takes it ByVal to decide which units to show for the Japanese
        ' subject's viewpoint 4.
        Dim intCol1 As Integer = FpSpread1_Sheet1.ColumnCount
        Dim intColSpan As Integer = 0

        '単元名
        Dim lst As List(Of TC_TANGEN_HOJO) = C_TCN.L_TC_TANGEN_HOJO.FindList(G_SubjectCd, String.Empty, prmKantenCd)

        Dim flgTest As Boolean = False
        intColSpan += SetKantenTangenHeader(lst, prmKantenCd, flgTest)

        If Me.chkTest.Checked Then
            Dim lstTC_TANGEN As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd, prmKantenCd)

            intColSpan += SetKantenTangenHeader(lstTC_TANGEN, prmKantenCd, flgTest)

        End If

        ' The viewpoint name cell spans both blocks. Nothing is spanned when neither block added a
        ' column.
        If intColSpan > 0 Then
            FpSpread1_Sheet1.Cells(Row_Kanten, intCol1).ColumnSpan = intColSpan
        End If
    End Sub

    ''' <summary>
    ''' 単元のヘッダーを設定する
    ''' </summary>
    ''' <param name="prmL_TC_TANGEN_HOJO">単元マスター（補助簿）</param>
    ''' <param name="prmKantenCd">観点コード</param>
    ''' <param name="prmGengo">言語のみの場合</param>
    ''' <returns>設定された列数</returns>
    ''' <remarks>評価項目を表示しない場合</remarks>
    Private Function SetKantenTangenHeader(ByVal prmL_TC_TANGEN_HOJO As List(Of TC_TANGEN_HOJO), ByVal prmKantenCd As Integer, ByRef prmGengo As Boolean) As Integer
        ' Per-unit supplementary-book block. Items are filtered as in the per-item layout. An item
        ' is also dropped when its unit is not found for the term, or when the unit's TangenKbn is
        ' neither 文法 nor 単語. lstTANGEN keeps only the first surviving item of each unit, so each
        ' unit gets exactly one column.
        Dim intCol1 As Integer = FpSpread1_Sheet1.ColumnCount
        Dim intColSpan As Integer = 0

        Dim blnKomoku As Boolean = False
        Dim lstTC_TANGEN_HOJO As New List(Of TC_TANGEN_HOJO)
        Dim lstTANGEN As New List(Of String)
        Dim st As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, prmKantenCd)
        For i As Integer = 0 To prmL_TC_TANGEN_HOJO.Count - 1
            Dim pnh As TC_TANGEN_HOJO = prmL_TC_TANGEN_HOJO(i)
            If pnh.RenNo <> 1 OrElse pnh.UseTest = clsCst.使用区分._1_はい_ Then
                '単元が参照できない場合。
                Dim pt As TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(G_Gaki, G_SubjectCd, pnh.TangenCd)
                If String.IsNullOrEmpty(pt.TangenCd) Then
                    Continue For
                End If

                ' TangenKbn is compared as a string with the IDs of 文法 and 単語; every other unit
                ' kind is skipped here.
                Select Case pt.TangenKbn.ToString
                    Case InputCharTypeExtend.ToID(clsCst.単元区分.文法), InputCharTypeExtend.ToID(clsCst.単元区分.単語)
                        '何もしない
                    Case Else
                        Continue For
                End Select

                If cmbHyouka.SelectedIndex = 1 Then
                    Dim wk As JD_TOKUTEN_HOJO = C_CL.L_JD_TOKUTEN_HOJO.FindData(G_Gaki, String.Empty, G_SubjectCd, pnh.TangenCd, pnh.RenNo)
                    If String.IsNullOrEmpty(wk.JidoId) Then
                        Continue For
                    End If
                End If

                If lstTANGEN.Contains(pnh.TangenCd) Then
                    Continue For
                End If

                lstTANGEN.Add(pnh.TangenCd)
                lstTC_TANGEN_HOJO.Add(pnh)
            End If
        Next

        '単元名
        Dim intCol2 As Integer
        For i As Integer = 0 To lstTC_TANGEN_HOJO.Count - 1
            Dim pnh As TC_TANGEN_HOJO = lstTC_TANGEN_HOJO(i)

            If i = lstTC_TANGEN_HOJO.Count - 1 Then
                intCol2 = AddHojoboColumn(True, False, True)
            Else
                intCol2 = AddHojoboColumn(True, False, False)
            End If

            ' The first column carries the viewpoint name and the centred 補助簿 title in row 1; the
            ' row 1 span set below covers the rest of the block.
            If blnKomoku = False Then
                FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Text = st.KantenNm
                FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Text = "補助簿"
                FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

                blnKomoku = True
            End If

            FpSpread1_Sheet1.Columns(intCol2).Width = Width_Normal

            Dim pt As TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(G_Gaki, G_SubjectCd, pnh.TangenCd)

            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Text = pt.TangenNm

            ' Row 2's Tag stays Nothing and row 1 holds the TC_TANGEN, so JidoSet shows the
            ' unit-level mark through its TAG_観点補助簿 case.
            FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Tag = prmKantenCd
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Tag = pt
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Tag = Nothing
            FpSpread1_Sheet1.Cells(Row_Name, intCol2).Tag = TAG_観点補助簿

            intColSpan += 1
        Next

        ' A 合計 column tagged TAG_学期補助簿 ends the block. Its row 1 Tag is Nothing because it covers
        ' all units, and SetFooter tallies it.
        If blnKomoku Then
            intCol2 = AddHojoboColumn(True, False, True)
            FpSpread1_Sheet1.Columns(intCol2).Width = Width_Normal
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Text = "合計"
            FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Tag = prmKantenCd
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Tag = Nothing
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Tag = Nothing
            FpSpread1_Sheet1.Cells(Row_Name, intCol2).Tag = TAG_学期補助簿
            intColSpan += 1
        End If

        ' blnKomoku means at least one unit column plus the total exists, so the span here is
        ' always at least 2.
        If blnKomoku Then
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol1).ColumnSpan = intColSpan
        End If

        '言語のみ処理(開始)
        If G_SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.Japanese) AndAlso prmKantenCd = 4 Then
            If intColSpan > 0 Then
                prmGengo = True
            Else
                prmGengo = False
            End If
        End If
        '言語のみ処理(終了)

        Return intColSpan
    End Function

    ''' <summary>
    ''' 単元のヘッダーを設定する
    ''' </summary>
    ''' <param name="prmL_TC_TANGEN">単元マスター</param>
    ''' <param name="prmKantenCd">観点コード</param>
    ''' <param name="prmGengo">言語のみの場合</param>
    ''' <returns>設定された列数</returns>
    ''' <remarks>評価項目を表示しない場合</remarks>
    Private Function SetKantenTangenHeader(ByVal prmL_TC_TANGEN As List(Of TC_TANGEN), ByVal prmKantenCd As Integer, ByVal prmGengo As Boolean) As Integer
        ' Per-unit test block. A unit is kept only when it has TC_KANTEN rows for the viewpoint,
        ' and also JD_TEST rows when cmbTest is on 入力した単元のみ表示.
        Dim intCol1 As Integer = FpSpread1_Sheet1.ColumnCount
        Dim intColSpan As Integer = 0

        Dim blnKomoku As Boolean = False
        Dim lstTC_TANGEN As New List(Of TC_TANGEN)

        Dim st As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, prmKantenCd)
        Dim intCnt As Integer
        For i As Integer = 0 To prmL_TC_TANGEN.Count - 1
            Dim pt As TC_TANGEN = prmL_TC_TANGEN(i)

            '観点に単元が登録されていない場合。
            intCnt = 0
            Dim lstTC_KANTEN As List(Of TC_KANTEN) = C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, pt.TangenCd, prmKantenCd)
            intCnt = lstTC_KANTEN.Count

            If intCnt = 0 Then
                Continue For
            End If

            If Me.cmbTest.SelectedIndex = 1 Then
                Dim wk As List(Of JD_TEST) = C_CL.L_JD_TEST.FindList(G_Gaki, String.Empty, G_SubjectCd, pt.TangenCd, -1, -1, prmKantenCd)
                If wk.Count = 0 Then
                    Continue For
                End If
            End If

            '言語のみ処理(開始)
            If G_SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.Japanese) Then
                If prmKantenCd = 4 Then
                    If prmGengo = False Then
                        If pt.Gengo <> 0 Then
                            Continue For
                        End If
                    End If
                ElseIf prmKantenCd = 5 OrElse prmKantenCd = 6 Then
                    If pt.Gengo = 0 Then
                        Continue For
                    End If
                End If
            End If
            '言語のみ処理(終了)

            lstTC_TANGEN.Add(pt)

        Next

        '単元名
        Dim intCol2 As Integer
        For i As Integer = 0 To lstTC_TANGEN.Count - 1
            Dim pn As TC_TANGEN = lstTC_TANGEN(i)

            If i = lstTC_TANGEN.Count - 1 Then
                intCol2 = AddHojoboColumn(True, False, True)
            Else
                intCol2 = AddHojoboColumn(True, False, False)
            End If
            FpSpread1_Sheet1.Columns(intCol2).Width = Width_Normal
            ' The first column carries the viewpoint name and the centred テスト title. TAG_観点テスト in
            ' row 3, with the TC_TANGEN in row 1, makes JidoSet show that unit's test result.
            If blnKomoku = False Then
                FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Text = st.KantenNm
                FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Text = "テスト"
                FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                blnKomoku = True
            End If

            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Text = pn.TangenNm
            FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Tag = prmKantenCd
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Tag = pn
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Tag = Nothing
            FpSpread1_Sheet1.Cells(Row_Name, intCol2).Tag = TAG_観点テスト

            intColSpan += 1
        Next

        ' A 合計 column tagged TAG_学期テスト closes the block, and SetFooter tallies it.
        If blnKomoku Then
            intCol2 = AddHojoboColumn(True, False, True)
            FpSpread1_Sheet1.Columns(intCol2).Width = Width_Normal
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Text = "合計"

            FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Tag = prmKantenCd
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Tag = Nothing
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Tag = Nothing
            FpSpread1_Sheet1.Cells(Row_Name, intCol2).Tag = TAG_学期テスト
            intColSpan += 1
        End If

        If intColSpan > 1 Then
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol1).ColumnSpan = intColSpan
        End If

        Return intColSpan
    End Function

    ''' <summary>
    ''' 学期のヘッダーを設定する
    ''' </summary>
    ''' <param name="prmKantenCd">観点コード</param>
    ''' <param name="prmTest">テストがある場合、True</param>
    ''' <returns>設定された列数</returns>
    ''' <remarks></remarks>
    Private Function SetKantenGakiHeader(ByVal prmKantenCd As Integer, ByVal prmTest As Boolean) As Integer
        ' Term total columns for the per-item layout, styled as term columns through
        ' AddHojoboColumn(True, True, True). The supplementary total is added when any
        ' TC_TANGEN_HOJO row for the viewpoint belongs to a unit found for the term. Unlike the
        ' unit blocks, this check ignores RenNo, UseTest and cmbHyouka.
        Dim intCol1 As Integer = FpSpread1_Sheet1.ColumnCount
        Dim intColSpan As Integer = 0

        Dim lstTest As List(Of TC_TANGEN_HOJO) = C_TCN.L_TC_TANGEN_HOJO.FindList(G_SubjectCd, String.Empty, prmKantenCd)

        ' Runs backwards so that RemoveAt does not skip entries.
        For i As Integer = lstTest.Count - 1 To 0 Step -1
            Dim pt As TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(G_Gaki, G_SubjectCd, lstTest(i).TangenCd)
            If String.IsNullOrEmpty(pt.TangenCd) Then
                lstTest.RemoveAt(i)
            End If
        Next

        '補助簿
        If lstTest.Count > 0 Then
            Dim intCol2 As Integer = AddHojoboColumn(True, True, True)
            FpSpread1_Sheet1.Columns(intCol2).Width = Width_Normal
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Text = "合計"
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Text = "補助簿"
            FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Tag = prmKantenCd
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Tag = Nothing
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Tag = Nothing
            FpSpread1_Sheet1.Cells(Row_Name, intCol2).Tag = TAG_学期補助簿
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).BackColor = CLR_Header_Hojobo
            intColSpan += 1
        End If

        '学期テスト
        Dim lstTangen As List(Of TC_KANTEN) = C_TCN.L_TC_KANTEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd, prmKantenCd)
        ' The test total needs units from PickupTangen, chkTest checked and prmTest True, which
        ' means at least one unit test column exists for this viewpoint.
        If lstTangen.Count > 0 And Me.chkTest.Checked = True And prmTest = True Then
            Dim intCol2 As Integer = AddHojoboColumn(True, True, True)
            FpSpread1_Sheet1.Columns(intCol2).Width = Width_Normal
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Text = "合計"
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Text = "テスト"
            FpSpread1_Sheet1.Cells(Row_Kanten, intCol2).Tag = prmKantenCd
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol2).Tag = Nothing
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).Tag = Nothing
            FpSpread1_Sheet1.Cells(Row_Name, intCol2).Tag = TAG_学期テスト
            FpSpread1_Sheet1.Cells(Row_Komoku, intCol2).BackColor = CLR_Header_Test
            intColSpan += 1
            prmTest = True
        End If

        ' When both totals exist, the 合計 text in row 1 of the first column spans both.
        If intColSpan > 1 Then
            FpSpread1_Sheet1.Cells(Row_Tangen, intCol1).ColumnSpan = intColSpan
        End If

        Return intColSpan
    End Function

#Region "補助簿の設定"

    ''' <summary>
    ''' Appends one column at the end and returns its index. It styles header rows 0-3 and the body
    ''' down to RowCount - 1, so RowCount must already be final. blnGaki selects the term-column
    ''' look: centred top-down unit text and the title background. blnKomokuCenter centres row 2
    ''' instead of right-aligning it. blnKeisen draws a right border down the body to close a block.
    ''' </summary>
    Private Function AddHojoboColumn(ByVal blnKomokuCenter As Boolean, ByVal blnGaki As Boolean, ByVal blnKeisen As Boolean) As Integer

        Dim intCol As Integer = FpSpread1_Sheet1.ColumnCount

        FpSpread1_Sheet1.Columns.Add(intCol, 1)
        FpSpread1.CustomCellSetText(0, intCol, 0, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        If blnGaki = False Then
            FpSpread1.CustomCellSetText(1, intCol, 1, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
        Else
            FpSpread1.CustomCellSetText(1, intCol, 1, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextTopDown, True, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
        End If

        If blnKomokuCenter = False Then
            FpSpread1.CustomCellSetVertical(2, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Right, False, True, "ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
        Else
            FpSpread1.CustomCellSetVertical(2, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, False, True, "ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
        End If

        FpSpread1.CustomCellSetText(4, intCol, FpSpread1_Sheet1.RowCount - 1, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        ' Row 2 spans rows 2 and 3, which leaves row 3 holding only the column-kind Tag.
        FpSpread1_Sheet1.Cells(2, intCol).RowSpan = 2

        If blnGaki = False Then
            FpSpread1_Sheet1.Cells(0, intCol, 3, intCol).BackColor = clsCst.Color_ヘッダ
        Else
            FpSpread1_Sheet1.Cells(0, intCol, 3, intCol).BackColor = clsCst.Color_通常タイトルベース
        End If

        If blnKeisen = True Then
            FpSpread1.CustomCellSetLineOnly(4, intCol, FpSpread1_Sheet1.RowCount - 1, intCol, Color.Black, 1, False, False, True, False)
        End If

        Return intCol
    End Function
#End Region

#Region "自動設定"
    Private Sub JidoSet()
        ' Writes one row per JD_BASE in list order, starting at FIXED_ROWS, and keeps the JD_BASE
        ' in column 0's Tag. For every data column it reads back the header Tags and dispatches on
        ' row 3. CType of a Nothing Tag gives 0 for the viewpoint code and Nothing for pt and pn.
        ' Only the cases whose header builders set those Tags use them.
        Dim rowindex As Integer = FIXED_ROWS

        Dim tcSAIYO As TC_SAIYO = C_TCN.L_TC_SAIYO.FindData(G_Gaki, G_SubjectCd)
        Dim strHyoka As String
        Dim rowJD_BASE As JD_BASE
        For i As Integer = 0 To C_CL.L_JD_BASE.LIST.Count - 1
            rowJD_BASE = C_CL.L_JD_BASE.LIST(i)
            FpSpread1_Sheet1.Cells(rowindex, 0).Tag = rowJD_BASE
            FpSpread1_Sheet1.Cells(rowindex, 0).Text = CType(rowJD_BASE.MeiboNo, String)
            FpSpread1_Sheet1.Cells(rowindex, 1).Text = rowJD_BASE.Name

            For intCol As Integer = FIXED_COLS To FpSpread1_Sheet1.ColumnCount - 1
                Dim intKantenCd As Integer = CType(FpSpread1_Sheet1.Cells(Row_Kanten, intCol).Tag, Integer)
                Dim pt As TC_TANGEN = CType(FpSpread1_Sheet1.Cells(Row_Tangen, intCol).Tag, TC_TANGEN)
                Dim pn As TC_TANGEN_HOJO = CType(FpSpread1_Sheet1.Cells(Row_Komoku, intCol).Tag, TC_TANGEN_HOJO)
                Select Case FpSpread1_Sheet1.Cells(Row_Name, intCol).Tag
                    Case TAG_学期総合
                        ' Term summary: cmbGakiSogo index 0 shows the supplementary-book mark
                        ' only; otherwise GetTestHojoboHyoka supplies the combined test and
                        ' supplementary mark. These cells show marks even in 数値 mode.
                        If cmbGakiSogo.SelectedIndex = 0 Then
                            '補助簿のみ
                            Dim d As JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, rowJD_BASE.JidoId, G_SubjectCd, intKantenCd)
                            strHyoka = d.Hyoka
                        Else
                            strHyoka = C_CL.L_JD_TOKUTEN_HOJO.GetTestHojoboHyoka(G_Gaki, rowJD_BASE.JidoId, G_SubjectCd, intKantenCd)
                        End If

                        SetCellValue(rowindex, intCol, strHyoka)

                    Case TAG_観点
                        ' Item columns look up the result by unit, viewpoint and the item's RenNo.
                        ' In 数値 mode they show Tokuten instead of the mark.
                        Dim d As JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, rowJD_BASE.JidoId, G_SubjectCd, pt.TangenCd, intKantenCd, pn.RenNo)
                        If _DispMode = 表示モード.数値 Then
                            SetCellValue(rowindex, intCol, d.Tokuten)
                        Else
                            SetCellValue(rowindex, intCol, d.Hyoka)
                        End If

                    Case TAG_観点補助簿
                        ' The same lookup without RenNo, giving the unit-level supplementary mark.
                        Dim d As JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, rowJD_BASE.JidoId, G_SubjectCd, pt.TangenCd, intKantenCd)
                        SetCellValue(rowindex, intCol, d.Hyoka)

                    Case TAG_観点テスト
                        Dim k As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.GetKantenInfo(C_CL, rowJD_BASE.JidoId, G_Gaki, G_SubjectCd, pt.TangenCd, intKantenCd)
                        ' Ketsu = 1 shows 欠 in either mode. SetCellValue gives 欠 the C colour
                        ' because it is neither A nor B.
                        If k.Ketsu <> 1 Then
                            If _DispMode = 表示モード.数値 Then
                                SetCellValue(rowindex, intCol, k.TokutenEx)
                            Else
                                SetCellValue(rowindex, intCol, k.Hyoka)
                            End If
                        Else
                            SetCellValue(rowindex, intCol, "欠")
                        End If

                    Case TAG_学期補助簿
                        ' Term columns use viewpoint-wide lookups with no unit: GetHyokaValue for
                        ' the supplementary total and PickupKanten for the test total.
                        Dim dh As JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, rowJD_BASE.JidoId, G_SubjectCd, intKantenCd)
                        SetCellValue(rowindex, intCol, dh.Hyoka)

                    Case TAG_学期テスト
                        Dim dk As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, rowJD_BASE.JidoId, G_Gaki, G_SubjectCd, intKantenCd, False)
                        SetCellValue(rowindex, intCol, dk.Hyoka)

                End Select
            Next
            ' Draws a solid bottom line after every fifth student and after the last one. Example:
            ' the fifth student sits at row 8, and (8 - 4 + 1) Mod 5 = 0.
            If ((rowindex - FIXED_ROWS + 1) Mod 5 = 0) OrElse i = C_CL.L_JD_BASE.LIST.Count - 1 Then
                FpSpread1.CustomCellSetLineOnly(rowindex, 0, rowindex, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)
            End If

            rowindex += 1
        Next
    End Sub
#End Region

#Region "集計結果の設定"

    ''' <summary>
    ''' Fills the A, B and C rows only for term columns (row 3 tag 学期補助簿, 学期テスト or 学期総合); unit and
    ''' item columns keep empty footers. It counts the cell texts JidoSet wrote, so it must run
    ''' after JidoSet.
    ''' </summary>
    Private Sub SetFooter()

        Dim y As Integer
        Dim intCol As Integer
        Dim intA As Integer
        Dim intB As Integer
        Dim intC As Integer
        Dim intTotal As Integer

        Dim strHyoka As String
        Dim strTag As String
        Dim tcSAIYO As TC_SAIYO

        For intCol = 2 To FpSpread1_Sheet1.ColumnCount - 1
            Select Case FpSpread1_Sheet1.Cells(3, intCol).Tag
                Case TAG_学期補助簿, TAG_学期テスト, TAG_学期総合
                    intA = 0
                    intB = 0
                    intC = 0
                    intTotal = 0

                    tcSAIYO = C_TCN.L_TC_SAIYO.FindData(G_Gaki, G_SubjectCd)

                    ' The range stops before _FooterA, so it includes the empty _FooterX separator
                    ' row, which adds nothing. intTotal counts every non-empty cell, so marks
                    ' other than A, B and C lower the percentages without being shown.
                    For y = FIXED_ROWS To _FooterA - 1
                        strHyoka = FpSpread1_Sheet1.Cells(y, intCol).Text
                        strTag = CType(FpSpread1_Sheet1.Cells(y, intCol).Tag, String)
                        Select Case strHyoka
                            Case "A"
                                intA += 1
                            Case "B"
                                intB += 1
                            Case "C"
                                intC += 1
                        End Select
                        If String.IsNullOrEmpty(strHyoka) = False Then
                            intTotal += 1
                        End If
                    Next

                    ' A 学期総合 column with no values at all gets no counts, while the other term
                    ' columns show zeros. In 数値 mode, the 学期補助簿 and 学期テスト columns are skipped.
                    If FpSpread1_Sheet1.Cells(3, intCol).Tag <> TAG_学期総合 OrElse intTotal <> 0 Then

                        If (FpSpread1_Sheet1.Cells(3, intCol).Tag = TAG_学期補助簿 OrElse FpSpread1_Sheet1.Cells(3, intCol).Tag = TAG_学期テスト) AndAlso _DispMode = 表示モード.数値 Then
                            Continue For
                        End If

                        If chkPercent.Checked = False Then
                            FpSpread1_Sheet1.Cells(_FooterA, intCol).Value = intA
                            FpSpread1_Sheet1.Cells(_FooterB, intCol).Value = intB
                            FpSpread1_Sheet1.Cells(_FooterC, intCol).Value = intC
                        Else
                            If intTotal <> 0 Then
                                ' Each value is a percentage of the non-empty cells, passed
                                ' through ToRoundDown with 0 digits. Example: 7 A out of 30
                                ' non-empty cells gives 700 / 30 = 23.33 before ToRoundDown.
                                FpSpread1_Sheet1.Cells(_FooterA, intCol).Value = CInt(ComShare.clsUtil.ToRoundDown((intA * 100) / intTotal, 0))
                                FpSpread1_Sheet1.Cells(_FooterB, intCol).Value = CInt(ComShare.clsUtil.ToRoundDown((intB * 100) / intTotal, 0))
                                FpSpread1_Sheet1.Cells(_FooterC, intCol).Value = CInt(ComShare.clsUtil.ToRoundDown((intC * 100) / intTotal, 0))
                            Else
                                ' A column with no values shows 0 instead of dividing by zero.
                                FpSpread1_Sheet1.Cells(_FooterA, intCol).Value = 0
                                FpSpread1_Sheet1.Cells(_FooterB, intCol).Value = 0
                                FpSpread1_Sheet1.Cells(_FooterC, intCol).Value = 0
                            End If
                        End If
                    End If
            End Select
        Next
    End Sub
#End Region

#Region "スプレッドの初期化"

    Private Sub InitializeSpread()

        ' Reset returns the sheet to its defaults, so each build starts without the spans, Tags
        ' and styles of the previous build.
        FpSpread1_Sheet1.Reset()

        FpSpread1_Sheet1.ColumnHeader.Visible = False
        FpSpread1_Sheet1.RowHeader.Visible = False

        'ヘッダ
        FpSpread1.CustomCellSetText(0, 0, 3, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
        FpSpread1_Sheet1.Cells(0, 0, 3, 1).ForeColor = Color.Black
        FpSpread1_Sheet1.Cells(0, 0, 3, 1).BackColor = clsCst.Color_ヘッダ
        FpSpread1_Sheet1.Cells(0, 0).Text = "観点"
        FpSpread1_Sheet1.Cells(0, 0).ColumnSpan = 2
        FpSpread1_Sheet1.Cells(1, 0).Text = "単元名"

        ' With chkHyoka off there is no item row, so the 単元名 label spans rows 1 and 2.
        If chkHyoka.Checked Then
            FpSpread1_Sheet1.Cells(1, 0).ColumnSpan = 2

            FpSpread1_Sheet1.Cells(2, 0).Text = "評価項目"
            FpSpread1_Sheet1.Cells(2, 0).ColumnSpan = 2
        Else
            FpSpread1_Sheet1.Cells(1, 0).ColumnSpan = 2
            FpSpread1_Sheet1.Cells(1, 0).RowSpan = 2
        End If

        FpSpread1_Sheet1.Cells(3, 0).Text = "名前"
        FpSpread1_Sheet1.Cells(3, 0).ColumnSpan = 2

        ' RowCount must be set before SetSpreadHeader, whose column styling reaches RowCount - 1.
        ' Example: 30 students give 30 + 4 + 4 = 38 rows.
        FpSpread1_Sheet1.RowCount = C_CL.L_JD_BASE.LIST.Count + FIXED_ROWS + FOOTER_ROWS

        '列ヘッダー

        SetSpreadHeader()

        Dim intCol As Integer
        Dim intFreeze As Integer = 0

        ' Term-summary columns stay frozen with the two student columns, so they remain in view
        ' while the viewpoint groups scroll. ProcPrint restores this count after printing.
        For intCol = FIXED_COLS To FpSpread1_Sheet1.ColumnCount - 1
            If FpSpread1_Sheet1.Cells(3, intCol).Tag = TAG_学期総合 Then
                intFreeze += 1
            End If
        Next

        FpSpread1_Sheet1.FrozenRowCount = 4
        FpSpread1_Sheet1.FrozenColumnCount = FIXED_COLS + intFreeze
        FpSpread1_Sheet1.FrozenTrailingRowCount = FOOTER_ROWS

        FpSpread1_Sheet1.Columns(0).Width = 25.0!
        FpSpread1_Sheet1.Columns(1).Width = 115.0!

        FpSpread1_Sheet1.Rows(0).Height = 20.0!
        FpSpread1_Sheet1.Rows(1).Height = 40.0!
        FpSpread1_Sheet1.Rows(2).Height = 140.0!
        FpSpread1_Sheet1.Rows(3).Height = 20.0!
        FpSpread1_Sheet1.Rows(4, FpSpread1_Sheet1.RowCount - 1).Height = 20.0!
        FpSpread1.CustomCellSetText(4, 0, FpSpread1_Sheet1.RowCount - 1, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1.CustomCellSetText(4, 1, FpSpread1_Sheet1.RowCount - 1, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        'フッタ
        _FooterX = FpSpread1_Sheet1.RowCount - 4
        ' Footer indices are taken from the final RowCount. The styling below spans every column,
        ' so it must follow SetSpreadHeader.
        _FooterA = FpSpread1_Sheet1.RowCount - 3
        _FooterB = FpSpread1_Sheet1.RowCount - 2
        _FooterC = FpSpread1_Sheet1.RowCount - 1
        FpSpread1.CustomCellSetText(_FooterA, 0, _FooterC, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, True, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(_FooterA, 0, _FooterC, FpSpread1_Sheet1.ColumnCount - 1).BackColor = clsCst.Color_ヘッダ
        FpSpread1_Sheet1.Cells(_FooterA, 0, _FooterA, FpSpread1_Sheet1.ColumnCount - 1).ForeColor = clsCst.Color_評価A
        FpSpread1_Sheet1.Cells(_FooterB, 0, _FooterB, FpSpread1_Sheet1.ColumnCount - 1).ForeColor = clsCst.Color_評価B
        FpSpread1_Sheet1.Cells(_FooterC, 0, _FooterC, FpSpread1_Sheet1.ColumnCount - 1).ForeColor = clsCst.Color_評価C

        ' Row labels follow chkPercent, matching the counts or percentages SetFooter writes.
        If chkPercent.Checked = True Then
            FpSpread1_Sheet1.Cells(_FooterA, 0).Text = "Aの人数(％)"
            FpSpread1_Sheet1.Cells(_FooterB, 0).Text = "Bの人数(％)"
            FpSpread1_Sheet1.Cells(_FooterC, 0).Text = "Cの人数(％)"
        Else
            FpSpread1_Sheet1.Cells(_FooterA, 0).Text = "Aの人数(人)"
            FpSpread1_Sheet1.Cells(_FooterB, 0).Text = "Bの人数(人)"
            FpSpread1_Sheet1.Cells(_FooterC, 0).Text = "Cの人数(人)"
        End If

        FpSpread1_Sheet1.Cells(_FooterA, 0).ColumnSpan = 2

        FpSpread1_Sheet1.Cells(_FooterB, 0).ColumnSpan = 2

        FpSpread1_Sheet1.Cells(_FooterC, 0).ColumnSpan = 2

        'ヘッダーの枠線
        FpSpread1.CustomCellSetLineOnly(0, 0, 3, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, True, True)
        FpSpread1.CustomCellSetLineOnly(4, 1, FpSpread1_Sheet1.RowCount - 1, 1, Color.Black, 1, False, False, True, False)

        FpSpread1.CustomCellSetLineOnly(_FooterA, 0, _FooterC, 0, Color.Black, 1, False, False, True, False)
        FpSpread1.CustomCellSetLineOnly(_FooterA, 0, _FooterA, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, True, False, False)
        FpSpread1.CustomCellSetLineOnly(_FooterC, 0, _FooterC, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)

        ' The separator row _FooterX is shrunk to height 1 rather than removed, so the layout
        ' stays students + 4 + 4 rows.
        FpSpread1_Sheet1.AlternatingRows(0).BackColor = Color.Empty
        FpSpread1_Sheet1.AlternatingRows(1).BackColor = clsCst.Color_Alternate
        FpSpread1_Sheet1.Rows(_FooterX).Height = 1

    End Sub
#End Region

#Region "セルへの値の設定"

    ''' <summary>
    ''' Strings are written as text and coloured: A and B get their own colours, and every other
    ''' string, including 欠 and empty, gets the C colour. Any other value is cast to Integer and its
    ''' text comes from gfncEmptyCnvInt, so the value must convert to Integer.
    ''' </summary>
    Private Sub SetCellValue(ByVal intRow As Integer, ByVal intCol As Integer, ByVal Value As Object)

        If TypeOf (Value) Is String Then

            FpSpread1_Sheet1.Cells(intRow, intCol).Text = CType(Value, String)

            Dim str As String
            str = CType(Value, String)
            Select Case str
                Case "A"
                    FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = clsCst.Color_評価A
                Case "B"
                    FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = clsCst.Color_評価B
                Case Else
                    FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = clsCst.Color_評価C
            End Select
        Else
            FpSpread1_Sheet1.Cells(intRow, intCol).Text = clsUtil.gfncEmptyCnvInt(CType(Value, Integer))
        End If
    End Sub
#End Region

#Region "セルへのTagの設定"

    Private Sub SetTagValue(ByVal intRow As Integer, ByVal intCol As Integer, ByVal Value As String)
        FpSpread1_Sheet1.Cells(intRow, intCol).Tag = Value
    End Sub
#End Region

    Private Sub ProcPrint()

        Dim intTopRow As Integer
        Dim intLeftColumn As Integer
        Dim foldFrozenColumnCount As Integer

        ' The view position and frozen column count are saved because the header handler changes
        ' the frozen count during printing; all of them are put back after the dialog.
        intTopRow = FpSpread1.GetViewportTopRow(0)
        intLeftColumn = FpSpread1.GetViewportLeftColumn(0)
        foldFrozenColumnCount = FpSpread1_Sheet1.FrozenColumnCount

        Using cpSet As New ComControl.ComPrintSettei
            ' The handler is attached only for this dialog and removed before the dialog is
            ' disposed.
            AddHandler cpSet.RequestHeaderFooterString, AddressOf ComPrintSettei_RequestHeaderFooterString
            cpSet.Title = MyBase.Title & SubTitle
            cpSet.FormName = Me.Name & "_PRINT"
            cpSet.FpSpread = FpSpread1
            cpSet.ShowDialog()

            ' Undoes the handler's print-only changes: the separator row is shown again and the A
            ' row's top line is redrawn with width 1, as InitializeSpread draws it.
            FpSpread1_Sheet1.Rows(_FooterX).Visible = True

            FpSpread1.CustomCellSetLineOnly(_FooterA, 0, _FooterA, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, True, False, False)

            RemoveHandler cpSet.RequestHeaderFooterString, AddressOf ComPrintSettei_RequestHeaderFooterString
        End Using

        FpSpread1_Sheet1.FrozenColumnCount = foldFrozenColumnCount
        FpSpread1.SetViewportTopRow(0, intTopRow)
        FpSpread1.SetViewportLeftColumn(0, intLeftColumn)

    End Sub

    Private Sub ProcExcel()

        'シート名
        Dim strSheetName As String = C_CL.D_CL_INFO.Nen.ToString() + "年" + C_CL.D_CL_INFO.Kumi + "組_"

        '科目マスタから科目名取得
        Dim sySubject As TaldeLix.SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(G_SubjectCd)

        ' The save dialog starts from the template and a name built from the class label and
        ' EXL_SAVE_FILE. An empty result ends the export before anything is written.
        Dim ExcelBook As String = ComShare.clsUtil.ExcelSaveFileDialog(Me, EXL_TMP_FILE, strSheetName + String.Format(EXL_SAVE_FILE, Me.cmbGaki.Text, sySubject.SubjectNm))
        If String.IsNullOrEmpty(ExcelBook) Then Exit Sub

        XlsCreator1.OpenBook(ExcelBook, String.Empty)

        Dim intRowMax As Integer
        Dim intColMax As Integer
        Dim exlRow As Integer
        Dim exlColumn As Integer
        Dim i As Integer
        Dim j As Integer

        intRowMax = FpSpread1_Sheet1.RowCount
        intColMax = FpSpread1_Sheet1.ColumnCount

        ' Title row 1 has fixed cells at Excel columns 1, 6, 12 and 20. The output date is
        ' right-aligned at the last grid column's position, or at column 28 when the grid has 28
        ' columns or fewer.
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 1)).Value = EU_Title
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 6)).Value = "【" + sySubject.SubjectNm + "】"
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 12)).Value = C_CL.D_CL_INFO.Nen.ToString + " 年 " + C_CL.D_CL_INFO.Kumi + " 組"
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 20)).Value = Me.cmbGaki.Text

        If intColMax > 28 Then
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, intColMax)).Value = "出力日：" + Date.Now.ToString("yyyy/MM/dd")
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, intColMax)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
        Else
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 28)).Value = "出力日：" + Date.Now.ToString("yyyy/MM/dd")
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 28)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
        End If

        ' Grid row i goes to Excel row i + 2 and grid column j to Excel column j + 1, so the first
        ' student (grid row 4) lands on row 6. Example: Excel row 10 holds the fifth student and
        ' gets a thin bottom line since (10 - 5) Mod 5 = 0; other rows get a hairline.
        exlRow = 6
        For i = FIXED_ROWS To FpSpread1_Sheet1.RowCount - FOOTER_ROWS - 1
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(exlRow, 1)).Value = FpSpread1_Sheet1.Cells(i, 0).Value
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(exlRow, 2)).Value = FpSpread1_Sheet1.Cells(i, 1).Value

            exlColumn = 3
            For j = FIXED_COLS To FpSpread1_Sheet1.ColumnCount - 1

                CopySpreadDataToExcel(i, j, exlRow, exlColumn, True)

                If (exlRow - 5) Mod 5 = 0 OrElse exlRow = intRowMax Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(exlRow, 1, exlRow, intColMax)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                Else
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(exlRow, 1, exlRow, intColMax)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                End If

                exlColumn += 1
            Next
            exlRow += 1
        Next

        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(2, 2, intRowMax, 2)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)


        Dim tmp As Object
        ' Header rows are copied with blnKeisen False. The return value is the copied cell's
        ' ColumnSpan, so j and exlColumn jump past columns covered by a merged header. Example: a
        ' viewpoint title spanning 10 columns advances both by 10.
        For exlRow = 0 To 4
            j = 2
            exlColumn = 3
            Do While (j < FpSpread1_Sheet1.ColumnCount)
                tmp = CopySpreadDataToExcel(exlRow, j, exlRow + 2, exlColumn, False)
                j += tmp
                exlColumn += tmp
            Loop
        Next

        ' Excel widths follow the grid: a width exactly equal to Width_Normal becomes Exl_Normal,
        ' and anything else becomes Exl_Width.
        For j = 2 To FpSpread1_Sheet1.ColumnCount - 1
            If FpSpread1_Sheet1.Columns(j).Width = Width_Normal Then
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, j + 1)).ColWidth = Exl_Normal
            Else
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, j + 1)).ColWidth = Exl_Width
            End If
        Next

        ' Footer rows are written one row above the i + 2 mapping, so the separator row has no
        ' Excel counterpart. Example: with 38 grid rows, the A, B and C rows 35-37 go to Excel
        ' rows 36-38, right after the last student on row 35.
        CopySpreadDataToExcel(_FooterA, 0, intRowMax - 2, 1, True)
        CopySpreadDataToExcel(_FooterB, 0, intRowMax - 1, 1, True)
        CopySpreadDataToExcel(_FooterC, 0, intRowMax - (0), 1, True)

        For j = 2 To FpSpread1_Sheet1.ColumnCount - 1
            CopySpreadDataToExcel(_FooterA, j, intRowMax - 2, j + 1, True)
            CopySpreadDataToExcel(_FooterB, j, intRowMax - 1, j + 1, True)
            CopySpreadDataToExcel(_FooterC, j, intRowMax - (0), j + 1, True)
        Next

        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(2, 1, 2, intColMax)).Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(2, 1, intRowMax, 1)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(2, 1, 2, intColMax)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(3, 1, 3, intColMax)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(4, 1, 4, intColMax)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(5, 1, 5, intColMax)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRowMax - 2, 1, intRowMax - 2, intColMax)).Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRowMax, 1, intRowMax, intColMax)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

        ' The sheet is named after the class before the book is closed and the completion message
        ' is shown.
        XlsCreator1.SheetName = C_CL.D_CL_INFO.Nen.ToString() + " 年 " + C_CL.D_CL_INFO.Kumi + " 組"

        XlsCreator1.CloseBook(True)

        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.処理完了)

    End Sub

    Private Function CopySpreadDataToExcel(ByVal intSpRow As Integer, ByVal intSpCol As Integer, ByVal intExRow As Integer, ByVal intExCol As Integer, ByVal blnKeisen As Boolean) As Integer

        ' Copies one grid cell to one Excel cell and returns the grid cell's ColumnSpan so that
        ' callers can step over merged columns. A cell covered by another cell's span is not
        ' written; only its own ColumnSpan is returned.
        Dim cr As FarPoint.Win.Spread.Model.CellRange = FpSpread1_Sheet1.GetSpanCell(intSpRow, intSpCol)
        If cr IsNot Nothing Then
            If cr.Column <> intSpCol OrElse cr.Row <> intSpRow Then
                Return FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ColumnSpan
            End If
        End If

        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Value = FpSpread1_Sheet1.Cells(intSpRow, intSpCol).Value
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.FontColor = ComShare.clsUtil.ExlColorChg(FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ForeColor)

        ' A grid span becomes an Excel merge of the same size, starting at the target cell.
        If FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ColumnSpan > 1 OrElse FpSpread1_Sheet1.Cells(intSpRow, intSpCol).RowSpan > 1 Then
            Dim intExRow2 As Integer
            Dim intExCol2 As Integer
            intExRow2 = intExRow + FpSpread1_Sheet1.Cells(intSpRow, intSpCol).RowSpan - 1
            intExCol2 = intExCol + FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ColumnSpan - 1
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol, intExRow2, intExCol2)).Attr.MergeCells = True
        End If

        Select Case FpSpread1_Sheet1.Cells(intSpRow, intSpCol).HorizontalAlignment
            Case FarPoint.Win.Spread.CellHorizontalAlignment.Left
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
            Case FarPoint.Win.Spread.CellHorizontalAlignment.Center
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
            Case FarPoint.Win.Spread.CellHorizontalAlignment.Right
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
        End Select

        Select Case FpSpread1_Sheet1.Cells(intSpRow, intSpCol).VerticalAlignment
            Case FarPoint.Win.Spread.CellVerticalAlignment.Top
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Top
            Case FarPoint.Win.Spread.CellVerticalAlignment.Center
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            Case FarPoint.Win.Spread.CellVerticalAlignment.Bottom
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Bottom
        End Select

        ' Top-down text in the grid becomes vertical text in Excel. Wrapping is turned on for
        ' every copied cell.
        Dim ct As FarPoint.Win.Spread.CellType.TextCellType
        ct = CType(FpSpread1_Sheet1.Cells(intSpRow, intSpCol).CellType, FarPoint.Win.Spread.CellType.TextCellType)
        If ct.TextOrientation = FarPoint.Win.TextOrientation.TextTopDown Then
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.Orientation = AdvanceSoftware.ExcelCreator.Orientation.Vertical
        End If

        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.WrapText = True

        Dim lb As FarPoint.Win.LineBorder

        ' A grid right border becomes a thin line down the right edge of the merged range. Without
        ' one, blnKeisen adds a hairline on the single target cell.
        lb = CType(FpSpread1_Sheet1.Cells(intSpRow, intSpCol).Border, FarPoint.Win.LineBorder)
        If lb IsNot Nothing Then
            If lb.Right = True Then
                Dim intExRow2 As Integer
                Dim intExCol2 As Integer
                intExRow2 = intExRow + FpSpread1_Sheet1.Cells(intSpRow, intSpCol).RowSpan - 1
                intExCol2 = intExCol + FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ColumnSpan - 1
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol2, intExRow2, intExCol2)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

            Else
                If blnKeisen Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)

                End If

            End If
        Else
            If blnKeisen Then
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
            End If
        End If

        Return FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ColumnSpan

    End Function

#Region "終了処理"
    ''' <summary>
    ''' Saves the options inside one transaction: on success it commits and returns True, and on any
    ''' exception it rolls back and rethrows. The outer Finally closes the connection in every case.
    ''' </summary>
    Private Function ProcExecute() As Boolean
        Try

            G_DB.Connect()
            Try
                G_DB.BeginTransaction()
                SetTC_PRINT_DEFAULT()

                G_DB.Commit()
                Return True
            Catch ex As Exception
                G_DB.RollBack()
                Throw
            End Try
        Finally
            G_DB.DisConnect(True)
        End Try
    End Function

    Private Sub SetTC_PRINT_DEFAULT()
        ' The shared option flags are written to the record of every listed subject, so a change
        ' here carries over to those subjects. The viewpoint flags S07-S09 go only to the current
        ' subject's record. Keys are the form name plus the subject code, as read by
        ' ModuleInitialize and SetKantenCheckBox.
        For Each cd As Integer In New Integer() {
            ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.Japanese),
            ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.Math),
            ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.Science),
            ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.Society),
            ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.Art),
            ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.Habilitation),
            ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.Technological),
            ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.HomeEconomics),
            ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.InformationEx)
        }
            Dim d As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name & cd.ToString)
            d.TeacherId = G_TeacherId
            d.Title = Me.Name & cd.ToString

            If chkHyoka.Checked = True Then
                d.S01 = "1"
            Else
                d.S01 = "0"
            End If

            If chkTest.Checked = True Then
                d.S02 = "1"
            Else
                d.S02 = "0"
            End If

            If chkGakiSogo.Checked = True Then
                d.S03 = "1"
            Else
                d.S03 = "0"
            End If

            If rdbHyoji1.Checked = True Then
                d.S12 = "1"
            Else
                d.S12 = "2"
            End If

            If chkPercent.Checked = True Then
                d.S13 = "1"
            Else
                d.S13 = "0"
            End If

            If cd = G_SubjectCd Then
                If chkKanten13.Checked = True Then
                    d.S07 = "1"
                Else
                    d.S07 = "0"
                End If

                If chkKanten11.Checked = True Then
                    d.S08 = "1"
                Else
                    d.S08 = "0"
                End If

                If chkKanten12.Checked = True Then
                    d.S09 = "1"
                Else
                    d.S09 = "0"
                End If
            End If

            ' Each record is stored and then written through updateM_PRINT_DEFAULT inside the
            ' transaction opened by ProcExecute.
            G_TC.L_TC_PRINT_DEFAULT.SetData(d)
            G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()
        Next

    End Sub
#End Region
End Class
