' Exports the on-screen grid in FpSpreadGak to Excel, rebuilding its borders, merges and column
' widths in a copy of a per-term template. ProcExcelU asks for a destination file and opens it
' with XlsCreator1. It keeps one of the template's two sheets according to the item count, then
' writes header rows, item rows, footer rows and columns, and an output date, in that order.
' Zero-based spread coordinates are shifted by RANGE_ADD_1 (or RANGE_ADD_2 for header rows) before
' ExlR1C1ToA1 builds cell addresses. A repeated test of G_Gaki and two radio buttons picks between
' a row-grouping layout and a one-row-per-item layout, and the finished file goes to
' ProcExcelKenin.
Option Strict Off

Imports ComDB
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg

Partial Public Class F_AyumiSeikatsuL
    Inherits ComControl.ComHimaFormC

#Region "Excel作成処理 UC MJ"
    '****************************************************
    'EXCEL作成処理（表の縦幅修正）
    'EXCEL作成処理（先頭行に検印欄追加)
    '****************************************************
    Private Sub ProcExcelU()
        ' Print defaults found under the key "Kenin"; only S01 is read here, to decide on an extra
        ' top row, and the whole record is passed on to ProcExcelKenin after saving.
        Dim DefInfo As ComTeacher.TC_PRINT_DEFAULT
        Dim dllPszName As String
        ' strSrcFile holds only the template's base name and feeds the suggested save name;
        ' strOraFile is the template handed to the save dialog; strDstFile is the path the dialog
        ' returns.
        Dim strSrcFile As String
        Dim strOraFile As String
        Dim strDstFile As String

        '通知表のデフォルトの取得
        DefInfo = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")

        'テンプレートファイルの格納されているPATH(dll用)
        strSrcFile = String.Empty

        'テンプレートファイル（コピーして書き込みするファイル）
        strOraFile = EXL_TMP_FILE_U

        ' G_Gaki = 9 selects the annual name; any other value is looked up as a term of the
        ' current term system, and its NmGaki fills the brackets.
        If G_Gaki = 9 Then
            strSrcFile = "【年間】学校生活のようす.xlsx"
        Else
            strSrcFile = "【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki & "】学校生活のようす.xlsx"
        End If

        ' Suggested save name is class year and class in front of the template name, e.g. year 3,
        ' class 2 gives "3年2組_" followed by the bracketed name.
        dllPszName = C_CL.D_CL_INFO.Nen & "年" & C_CL.D_CL_INFO.Kumi & "組_" & strSrcFile
        ' An empty or Nothing result skips the whole export, so nothing is written and no
        ' completion message appears.
        strDstFile = ComShare.clsUtil.ExcelSaveFileDialog(Me, strOraFile, dllPszName)
        If Not String.IsNullOrEmpty(strDstFile) Then
            ' This value is only used as the width of each rating column, set at
            ' the end of the header loop.
            Dim ExcelHyokaColWidth As Decimal = 0

            ' startMargeRow and lastrow bound the current run of item rows that share a Tag;
            ' OutPutDateRow ends as the last row of the print area.
            Dim lastrow As Integer
            Dim ExcelRow As Integer
            Dim OutPutDateRow As Integer
            Dim startMargeRow As Integer
            Dim strTmpTag As String

            'ファイルを開く
            XlsCreator1.OpenBook(strDstFile, String.Empty)

            '初期設定を行う
            '項目が１５項目以下の場合は2sheet目、それ以外は1sheet目を削除
            If GetKomokuCount() <= KOMOKU_CNT_15 Then
                ' Whichever sheet is deleted, the one left has index 0, which is why SheetNo is
                ' set to 0 right after; the kept sheet is the second when items are at or below
                ' KOMOKU_CNT_15.
                XlsCreator1.DeleteSheet(1, 1)
                ExcelHyokaColWidth = 6.75
            Else
                XlsCreator1.DeleteSheet(0, 1)
                ExcelHyokaColWidth = 3.75
            End If
            XlsCreator1.SheetNo = 0
            ' Tab name and the G1 caption both use year and class; G1 also gets "年間" for the
            ' annual case or the term name otherwise, matching the file name choice.
            XlsCreator1.SheetName = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"
            If G_Gaki = 9 Then
                XlsCreator1.Cell("G1").Value = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組" & "　　年　間"
            Else
                XlsCreator1.Cell("G1").Value = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組　　" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki
            End If
            '項目、評定 右側罫線
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, COL_Title1 + RANGE_ADD_1, FpSpreadGak.ActiveSheet.RowCount - RANGE_SUB_4 + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            ' The item column gets a thin left and a hair right border from the first header row
            ' to the last item row; footer rows are framed separately further down.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, COL_Title1 + RANGE_ADD_1, FpSpreadGak.ActiveSheet.RowCount - RANGE_SUB_4 + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
            ' Grouping layout: COL_Title2 and COL_Title3 stay separate, so each gets a right
            ' border (hair, then thin); in the other layout only COL_Title3's right edge is drawn,
            ' since both are merged per row later.
            If (G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse (G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, COL_Title2 + RANGE_ADD_1, FpSpreadGak.ActiveSheet.RowCount - RANGE_SUB_4 + RANGE_ADD_1, COL_Title2 + RANGE_ADD_1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, COL_Title3 + RANGE_ADD_1, FpSpreadGak.ActiveSheet.RowCount - RANGE_SUB_4 + RANGE_ADD_1, COL_Title3 + RANGE_ADD_1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            Else
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, COL_Title3 + RANGE_ADD_1, FpSpreadGak.ActiveSheet.RowCount - RANGE_SUB_4 + RANGE_ADD_1, COL_Title3 + RANGE_ADD_1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            End If
            '見出し上下罫線
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, COL_Title1 + RANGE_ADD_1, ROW_Title1 + RANGE_ADD_2, FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4 + RANGE_ADD_1)).Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            ' Header band: thin top and hair bottom on the first header row, thin bottom on the
            ' second, across every column up to the last grading column.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, COL_Title1 + RANGE_ADD_1, ROW_Title1 + RANGE_ADD_2, FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4 + RANGE_ADD_1)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + RANGE_ADD_2, COL_Title1 + RANGE_ADD_1, ROW_Title2 + RANGE_ADD_2, FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4 + RANGE_ADD_1)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

            '各階層 左右、上下罫線
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1, GetFooterGakRow(ROW_D_1) + _FooterHyoteiCount - RANGE_SUB_1 + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            ' Frames the footer: thin left and right edges over the _FooterHyoteiCount rows
            ' starting at GetFooterGakRow(ROW_D_1), then thin top and bottom of the header band
            ' over the _FooterHyoteiCount columns starting at GetFooterGakCol(COL_R_1).
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + RANGE_ADD_1, COL_Title3 + RANGE_ADD_1, GetFooterGakRow(ROW_D_1) + _FooterHyoteiCount - RANGE_SUB_1 + RANGE_ADD_1, COL_Title3 + RANGE_ADD_1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, GetFooterGakCol(COL_R_1) + RANGE_ADD_1, ROW_Title1 + RANGE_ADD_2, GetFooterGakCol(COL_R_1) + _FooterHyoteiCount - RANGE_SUB_1 + RANGE_ADD_1)).Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + RANGE_ADD_2, GetFooterGakCol(COL_R_1) + RANGE_ADD_1, ROW_Title2 + RANGE_ADD_2, GetFooterGakCol(COL_R_1) + _FooterHyoteiCount - RANGE_SUB_1 + RANGE_ADD_1)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

            '学期のセル(見出し)セット
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, COL_Title3 + RANGE_ADD_1 + RANGE_ADD_1)).Value = FpSpreadGak.ActiveSheet.Cells(ROW_Title1, COL_Title3 + RANGE_ADD_1).Text
            ' The first header row's caption comes from the spread cell in the first grading
            ' column and is merged across all grading columns and centred, so one caption spans
            ' them.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, COL_Title3 + RANGE_ADD_1 + RANGE_ADD_1, ROW_Title1 + RANGE_ADD_2, FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4 + RANGE_ADD_1)).Attr.MergeCells = True
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, COL_Title3 + RANGE_ADD_1 + RANGE_ADD_1)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.center
            ' Each grading column runs from just after COL_Title3 to ColumnCount - RANGE_SUB_4; it
            ' gets its second-row header, a right border, and the width chosen by the sheet
            ' decision.
            For ExcelCol As Integer = COL_Title3 + RANGE_ADD_1 To FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4
                'レイアウト２行目
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + RANGE_ADD_2, ExcelCol + RANGE_ADD_1)).Value = FpSpreadGak.ActiveSheet.Cells(ROW_Title2, ExcelCol).Text
                If ExcelCol = FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4 Then
                    ' The right border runs down to _FooterHyoteiCount rows below the last item
                    ' row; the last grading column closes the block with a thin line and the
                    ' others use hair lines.
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, ExcelCol + RANGE_ADD_1, FpSpreadGak.ActiveSheet.RowCount - RANGE_SUB_4 + _FooterHyoteiCount + RANGE_ADD_1, ExcelCol + RANGE_ADD_1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                Else
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, ExcelCol + RANGE_ADD_1, FpSpreadGak.ActiveSheet.RowCount - RANGE_SUB_4 + _FooterHyoteiCount + RANGE_ADD_1, ExcelCol + RANGE_ADD_1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                End If
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + RANGE_ADD_2, ExcelCol + RANGE_ADD_1)).ColWidth = ExcelHyokaColWidth
            Next ExcelCol

            'レイアウト各階層先頭行
            For ExcelCol As Integer = COL_R_1 To COL_R_3
                ' A footer column is written only if its index plus RANGE_ADD_1 does not exceed
                ' _FooterHyoteiCount, so the count limits how many of COL_R_1 to COL_R_3 appear;
                ' each title is merged over both header rows and centred.
                If ExcelCol + RANGE_ADD_1 <= _FooterHyoteiCount Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, GetFooterGakCol(ExcelCol) + RANGE_ADD_1)).Value = FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(ExcelCol)).Text
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, GetFooterGakCol(ExcelCol) + RANGE_ADD_1, ROW_Title2 + RANGE_ADD_2, GetFooterGakCol(ExcelCol) + RANGE_ADD_1)).Attr.MergeCells = True
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, GetFooterGakCol(ExcelCol) + RANGE_ADD_1)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.center
                    ' The strict test gives hair lines between footer columns and a thin line on
                    ' the last one written.
                    If (ExcelCol + RANGE_ADD_1) < _FooterHyoteiCount Then
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, GetFooterGakCol(ExcelCol) + RANGE_ADD_1, FpSpreadGak.ActiveSheet.RowCount - RANGE_SUB_4 + _FooterHyoteiCount + RANGE_ADD_1, GetFooterGakCol(ExcelCol) + RANGE_ADD_1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Else
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, GetFooterGakCol(ExcelCol) + RANGE_ADD_1, FpSpreadGak.ActiveSheet.RowCount - RANGE_SUB_4 + _FooterHyoteiCount + RANGE_ADD_1, GetFooterGakCol(ExcelCol) + RANGE_ADD_1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    End If
                End If
            Next ExcelCol

            '初期位置のセット
            '文字が入った一番目の行が０・列も０始まりのため"-1"にする
            startMargeRow = -1
            ' With both bounds at -1 and strTmpTag empty, the first item row opens a group without
            ' trying to close one.
            lastrow = -1
            '各項目ごとのタグを比較して罫線制御
            strTmpTag = String.Empty

            ' Item rows are grouped by the Tag of their COL_Title2 cell, and a change of Tag
            ' closes the previous group; Tag.ToString is called on every one of these cells, so
            ' each needs a Tag.
            For ExcelRow = ROW_Title3 + RANGE_ADD_1 To FpSpreadGak.ActiveSheet.RowCount - RANGE_SUB_4
                If Not FpSpreadGak.ActiveSheet.Cells(ExcelRow, COL_Title2).Tag.ToString = strTmpTag Then
                    ' Only the grouping layout closes groups: it merges the item and sub-item
                    ' columns from startMargeRow to lastrow, centres them vertically, and draws a
                    ' thin line under the group's last row out to _FooterHyoteiCount columns past
                    ' the last grading column. An empty previous Tag means no group is open.
                    If (G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse (G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                        If Not String.IsNullOrEmpty(strTmpTag) Then
                            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(startMargeRow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1, lastrow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1)).Attr.MergeCells = True
                            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(startMargeRow + RANGE_ADD_1, COL_Title2 + RANGE_ADD_1, lastrow + RANGE_ADD_1, COL_Title2 + RANGE_ADD_1)).Attr.MergeCells = True

                            '上下の位置
                            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(startMargeRow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1, lastrow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Middle
                            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(startMargeRow + RANGE_ADD_1, COL_Title2 + RANGE_ADD_1, lastrow + RANGE_ADD_1, COL_Title2 + RANGE_ADD_1)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Middle
                            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(lastrow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1, lastrow + RANGE_ADD_1, FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4 + _FooterHyoteiCount + RANGE_ADD_1)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

                        End If
                    End If
                    ' Example: Tags A, A, B on rows r, r+1, r+2 close group A as r to r+1 when r+2
                    ' is reached, and B starts at r+2.
                    startMargeRow = ExcelRow
                End If

                '項目は全て毎回書き込み
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ExcelRow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1)).Value = FpSpreadGak.ActiveSheet.Cells(ExcelRow, COL_Title1).Text
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ExcelRow + RANGE_ADD_1, COL_Title2 + RANGE_ADD_1)).Value = FpSpreadGak.ActiveSheet.Cells(ExcelRow, COL_Title2).Text
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ExcelRow + RANGE_ADD_1, COL_Title3 + RANGE_ADD_1)).Value = FpSpreadGak.ActiveSheet.Cells(ExcelRow, COL_Title3).Text
                ' lastrow trails ExcelRow so that, when the next row's Tag differs, it still
                ' points at the previous group's final row.
                lastrow = ExcelRow

                'sheet2はマージしない
                If (G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse (G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                Else
                    ' In the one-row-per-item layout, COL_Title2 and COL_Title3 are merged on each
                    ' row instead of rows being grouped.
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ExcelRow + RANGE_ADD_1, COL_Title2 + RANGE_ADD_1, ExcelRow + RANGE_ADD_1, COL_Title3 + RANGE_ADD_1)).Attr.MergeCells = True
                End If

                If (G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse (G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                    ' Grouping layout: a hair line under each row starts at COL_Title3, leaving
                    ' the thin group lines in the two title columns untouched.
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ExcelRow + RANGE_ADD_1, COL_Title3 + RANGE_ADD_1, ExcelRow + RANGE_ADD_1, FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4 + _FooterHyoteiCount + RANGE_ADD_1)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                Else
                    ' Other layout: a thin line under a row when ExcelRow - COL_Title3 is a
                    ' multiple of KOMOKU_CNT_5, hair otherwise, which bands the items in
                    ' fixed-size blocks.
                    If (ExcelRow - COL_Title3) Mod KOMOKU_CNT_5 = 0 Then
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ExcelRow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1, ExcelRow + RANGE_ADD_1, FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4 + _FooterHyoteiCount + RANGE_ADD_1)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Else
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ExcelRow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1, ExcelRow + RANGE_ADD_1, FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4 + _FooterHyoteiCount + RANGE_ADD_1)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    End If
                End If

                ' Stores this row's Tag for comparison with the next row.
                strTmpTag = FpSpreadGak.ActiveSheet.Cells(ExcelRow, COL_Title2).Tag.ToString
            Next ExcelRow
            '活動分野、活動内容の下罫線

            If (G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse (G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                ' The loop closes a group only when a later Tag differs, so the last group is
                ' merged, centred and underlined here with the same steps.
                If Not String.IsNullOrEmpty(strTmpTag) Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(startMargeRow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1, lastrow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1)).Attr.MergeCells = True
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(startMargeRow + RANGE_ADD_1, COL_Title2 + RANGE_ADD_1, lastrow + RANGE_ADD_1, COL_Title2 + RANGE_ADD_1)).Attr.MergeCells = True
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(startMargeRow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1, lastrow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Middle
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(startMargeRow + RANGE_ADD_1, COL_Title2 + RANGE_ADD_1, lastrow + RANGE_ADD_1, COL_Title2 + RANGE_ADD_1)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Middle
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(lastrow + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1, lastrow + RANGE_ADD_1, FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4 + _FooterHyoteiCount + RANGE_ADD_1)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                End If
            End If

            '各階層（文字列）
            For ExcelRow = ROW_D_1 To ROW_D_3
                ' Footer rows use the same count limit as footer columns; each label comes from
                ' the spread row that GetFooterGakRow gives, is merged across the three title
                ' columns, centred, and set to a fixed height of 16.5.
                If ExcelRow + RANGE_ADD_1 <= _FooterHyoteiCount Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ExcelRow) + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1)).Value = FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(ExcelRow), COL_Title1).Text
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ExcelRow) + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1, GetFooterGakRow(ExcelRow) + RANGE_ADD_1, COL_Title3 + RANGE_ADD_1)).Attr.MergeCells = True
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ExcelRow) + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.center
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ExcelRow) + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1)).RowHeight = 16.5
                    ' Hair lines between footer rows, and a thin line under the last one written.
                    If (ExcelRow + RANGE_ADD_1) < _FooterHyoteiCount Then
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ExcelRow) + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1, GetFooterGakRow(ExcelRow) + RANGE_ADD_1, FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4 + _FooterHyoteiCount + RANGE_ADD_1)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Else
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ExcelRow) + RANGE_ADD_1, COL_Title1 + RANGE_ADD_1, GetFooterGakRow(ExcelRow) + RANGE_ADD_1, FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4 + _FooterHyoteiCount + RANGE_ADD_1)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    End If
                End If
            Next ExcelRow

            '各階層（スプレッドの値）
            For ExcelRow = ROW_Title3 + RANGE_ADD_1 To FpSpreadGak.ActiveSheet.RowCount - RANGE_SUB_4
                ' Grading values of the item rows are copied cell by cell and centred, using the
                ' same RANGE_ADD_1 shift for both row and column.
                For ExcelCol As Integer = COL_Title3 + RANGE_ADD_1 To FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ExcelRow + RANGE_ADD_1, ExcelCol + RANGE_ADD_1)).Value = FpSpreadGak.ActiveSheet.Cells(ExcelRow, ExcelCol).Text
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ExcelRow + RANGE_ADD_1, ExcelCol + RANGE_ADD_1)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.center
                Next ExcelCol
            Next ExcelRow

            '各階層（スプレッドの値）
            For ExcelCol As Integer = COL_R_1 To COL_R_3
                ' For each footer column that is written, every item row is filled from the spread
                ' column that GetFooterGakCol maps it to.
                If ExcelCol + RANGE_ADD_1 <= _FooterHyoteiCount Then
                    For ExcelRow = ROW_Title3 + RANGE_ADD_1 To FpSpreadGak.ActiveSheet.RowCount - RANGE_SUB_4
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ExcelRow + RANGE_ADD_1, GetFooterGakCol(ExcelCol) + RANGE_ADD_1)).Value = FpSpreadGak.ActiveSheet.Cells(ExcelRow, GetFooterGakCol(ExcelCol)).Text
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ExcelRow + RANGE_ADD_1, GetFooterGakCol(ExcelCol) + RANGE_ADD_1)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.center
                    Next ExcelRow
                End If
            Next ExcelCol

            '各階層（スプレッドの値）
            For ExcelRow = ROW_D_1 To ROW_D_3
                ' Footer rows across the grading columns are filled from the spread rows that
                ' GetFooterGakRow gives.
                If ExcelRow + RANGE_ADD_1 <= _FooterHyoteiCount Then
                    For ExcelCol As Integer = COL_Title3 + RANGE_ADD_1 To FpSpreadGak.ActiveSheet.ColumnCount - RANGE_SUB_4
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ExcelRow) + RANGE_ADD_1, ExcelCol + RANGE_ADD_1)).Value = FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(ExcelRow), ExcelCol).Text
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ExcelRow) + RANGE_ADD_1, ExcelCol + RANGE_ADD_1)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.center
                    Next ExcelCol
                End If
            Next ExcelRow

            '各階層評定タイトル
            For ExcelRow = ROW_D_1 To ROW_D_3
                ' Where footer rows meet footer columns, only the first footer column's text is
                ' copied, and it is merged across all _FooterHyoteiCount footer columns.
                If (ExcelRow + RANGE_ADD_1) <= _FooterHyoteiCount Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ExcelRow) + RANGE_ADD_1, GetFooterGakCol(COL_R_1) + RANGE_ADD_1)).Value = FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(ExcelRow), GetFooterGakCol(COL_R_1)).Text
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ExcelRow) + RANGE_ADD_1, GetFooterGakCol(COL_R_1) + RANGE_ADD_1, GetFooterGakRow(ExcelRow) + RANGE_ADD_1, GetFooterGakCol(COL_R_1) + _FooterHyoteiCount - RANGE_SUB_1 + RANGE_ADD_1)).Attr.MergeCells = True
                End If
            Next

            ' The date column is one past the last footer column but never left of 20: a computed
            ' 17 becomes 20, while 23 stays 23. It goes to ExlR1C1ToA1 without a further
            ' RANGE_ADD_1.
            Dim FooterCol As Integer = 0
            '列情報変更（評定最大列情報から、出力日を取得)
            If (GetFooterGakCol(COL_R_1) + _FooterHyoteiCount - RANGE_SUB_1 + RANGE_ADD_1) < 20 Then
                FooterCol = 20
            Else
                FooterCol = GetFooterGakCol(COL_R_1) + _FooterHyoteiCount - RANGE_SUB_1 + RANGE_ADD_1
            End If

            ' The date row lies RANGE_ADD_2 rows below the last footer row; the date comes from
            ' the local clock as year/month/day without zero padding and is right-aligned.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + RANGE_ADD_2 + _FooterHyoteiCount - RANGE_SUB_1 + RANGE_ADD_1, FooterCol)).Value = "出力日：" & String.Format("{0}/{1}/{2}", Now.Year, Now.Month, Now.Day)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + RANGE_ADD_2 + _FooterHyoteiCount - RANGE_SUB_1 + RANGE_ADD_1, FooterCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.rightEx

            ' The same row without the RANGE_ADD_1 shift, kept as the bottom edge of the print
            ' area.
            OutPutDateRow = GetFooterGakRow(ROW_D_1) + RANGE_ADD_2 + _FooterHyoteiCount - RANGE_SUB_1
            ' _OutPutDateCol is a class field, so the date column outlives this method; it sets
            ' the right edge of the print area.
            _OutPutDateCol = FooterCol
            ' Only the one-row-per-item layout removes the COL_Title3 column, after all of its
            ' cells are written.
            If (G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse (G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
            Else

                '不要列（関連の活動）削除
                Dim SashikaeFlg As Double = XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, COL_Title3 + RANGE_ADD_1)).ColWidth
                ' SashikaeFlg holds the width of the column being deleted; adding it to COL_Title2
                ' keeps the table's total width. The thin right border is redrawn on COL_Title2,
                ' and the date column moves left one place to follow the deletion.
                XlsCreator1.ColumnDelete(COL_Title3, 1)
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + RANGE_ADD_2, COL_Title2 + RANGE_ADD_1)).ColWidth += SashikaeFlg
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, COL_Title2 + 1, FpSpreadGak.ActiveSheet.RowCount - 4 + _FooterHyoteiCount + 1, COL_Title2 + 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                _OutPutDateCol = _OutPutDateCol - 1

            End If

            '1行目に検印欄追加
            If CInt(DefInfo.S01) > 0 Then
                ' A positive S01 inserts one blank row at the top with KENIN_MARGIN_EX height;
                ' everything shifts down, so OutPutDateRow is raised to keep the print area ending
                ' on the date row. CInt throws if S01 cannot be converted.
                XlsCreator1.RowInsert(0, 1)
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 1)).RowHeight = KENIN_MARGIN_EX
                OutPutDateRow = OutPutDateRow + 1
            End If

            ' The print area runs from the top-left cell to the date row, ending one column before
            ' _OutPutDateCol.
            XlsCreator1.PrintArea(0, 0, _OutPutDateCol - 1, OutPutDateRow)

            'ファイルを保存して閉じる
            XlsCreator1.CloseBook(True)

            '印影を押すエクセル作成
            ProcExcelKenin(strDstFile, DefInfo)

            ' Reached only after CloseBook(True) has saved the book and ProcExcelKenin has been
            ' given the saved path; message I00060 is then shown.
            ShowMessage(Me, メッセージID.I00060)
        End If
    End Sub

#End Region


End Class
