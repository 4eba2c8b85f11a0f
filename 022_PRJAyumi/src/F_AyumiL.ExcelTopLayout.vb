' Exports the grade grid shown in fpSpreadGak to an Excel workbook built from the template
' EXL_TMP_FILE_U, then hands the saved file to ProcExcelKenin. ProcExcelU asks for a save path and
' stops if none comes back. Otherwise it writes the sheet name and titles, draws the subject
' header groups, the unit rows, the footer rows and columns, and the cell values, and adds a
' legend and an output-date line. It then adjusts the sheet for the chosen layout and closes the
' book. The code converts 0-based spread indexes to 1-based Excel R1C1 positions through
' cu.ExlR1C1ToA1. The row and column counters prevTitle1, prevTitle2 and sPrevClassCd are shared,
' and reset, between its grouping passes.
Option Strict On
Option Explicit On

Imports ComLib.clsMain
Imports ComLib.clsParam
Imports System.Drawing

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Imports GrapeCity.Win.Editors
Imports GrapeCity.Win.Buttons

Imports ComDB.DBGlobal
Imports ComDB
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg
Imports ComTeacher
Imports PRJ_Preview
Imports Excel = AdvanceSoftware.ExcelCreator
Imports cb = ComLib.clsControl
Imports cc = ComClass.clsReport
Imports cu = ComShare.clsUtil
Imports DSPAY03N


Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

#Region "通知表入力 ＥＸＣＥＬ出力"
    ''' <summary>
    ''' Runs the whole export in one pass over the active sheet of fpSpreadGak. Later steps depend
    ''' on earlier ones: column deletion, row insertion and the handoff to ProcExcelKenin all act on
    ''' cells that are already written.
    ''' </summary>
    Private Sub ProcExcelU()

        Dim Tuti As String          'テンプレートファイル
        Dim ExlFile As String       '出力ファイル
        Dim Fnm As String           '初期ファイル名
        Dim F_Nm As String
        ' This print-default record comes from G_TC.L_TC_PRINT_DEFAULT. Its S01 field decides
        ' whether a margin row is inserted, and the record is passed on to ProcExcelKenin.
        Dim ToResearch As TC_PRINT_DEFAULT

        ' The key depends on the launch mode: "Kenin" for the report-card mode and "KeninSido" for
        ' the guidance-record mode.
        Select Case _ExecMode
            Case 起動モード.通知表
                ToResearch = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
            Case 起動モード.指導要録
                ToResearch = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        End Select

        Tuti = String.Empty
        F_Nm = String.Empty

        Tuti = EXL_TMP_FILE_U

        ' G_Gaki = 9 is treated as the whole year and gets a fixed label. Any other value looks up
        ' the term name through G_SY.L_SY_GAKI for the current term system.
        Select Case _ExecMode
            Case 起動モード.通知表
                If G_Gaki = 9 Then
                    F_Nm = "【年間】学習のようす" + ".xlsx"
                Else
                    F_Nm = "【" + G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki + "】学習のようす" + ".xlsx"
                End If

            Case 起動モード.指導要録
                If G_Gaki = 9 Then
                    F_Nm = "【年間】評価・評定一覧表" + ".xlsx"
                Else
                    F_Nm = "【" + G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki + "】評価・評定一覧表" + ".xlsx"
                End If
        End Select

        ' The suggested name is the grade and class prefix joined to the mode and term part, for
        ' example 3年2組_ followed by the label built above.
        Fnm = C_CL.D_CL_INFO.Nen.ToString & "年" & C_CL.D_CL_INFO.Kumi & "組_"    'default filename

        Fnm = Fnm & F_Nm


        ' The dialog receives the template path and the suggested name. An empty result skips
        ' every step below, so nothing is written and no message is shown.
        ExlFile = cu.ExcelSaveFileDialog(Me, Tuti, Fnm)


        If Not String.IsNullOrEmpty(ExlFile) Then

            XlsCreator1.OpenBook(ExlFile, String.Empty)
            ' The sheet name uses the same grade and class text as the O1 title, with spaces
            ' around the 年 and 組 characters.
            XlsCreator1.SheetName = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"

            Select Case _ExecMode
                Case 起動モード.通知表
                    XlsCreator1.Cell("A1").Value = "学習のようす"
                Case 起動モード.指導要録
                    XlsCreator1.Cell("A1").Value = "評価・評定一覧表"

            End Select

            'タイトル
            If G_Gaki = 9 Then
                ' The term label follows the same rule as the file name: a fixed annual text when
                ' G_Gaki is 9, otherwise the looked-up term name.
                XlsCreator1.Cell("O1").Value = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組" + "　　" + "年　間"
            Else
                XlsCreator1.Cell("O1").Value = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組" + "　　" + G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki
            End If

            ' These counters track the first and last index of the current group. The column pass
            ' uses them for columns and the unit pass reuses them for rows, which is why they are
            ' reset before the unit pass.
            Dim prevTitle1 As Integer = -1
            Dim prevTitle2 As Integer = -1
            Dim prevClassCd As Integer = -1
            Dim z As Integer
            Dim itemNumber As Integer
            Dim sPrevClassCd As String = String.Empty

            'タイトル１罫線   
            XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, COL_Title1 + 1, fpSpreadGak.ActiveSheet.RowCount - 6 + 1, COL_Title1 + 1)).Attr.LineLeft(Excel.BorderStyle.Thin, Excel.xlColor.Black)
            ' Spread indexes are 0-based, so body cells go to Excel at index + 1. Header rows are
            ' written at ROW_Title1 + 2 and ROW_Title2 + 2. RowCount - 6 and ColumnCount - 6 are
            ' the last body row and column, so the final six rows and columns stay out of the body
            ' loops.
            XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, COL_Title1 + 1, fpSpreadGak.ActiveSheet.RowCount - 6 + 1, COL_Title1 + 1)).Attr.LineRight(Excel.BorderStyle.Double, Excel.xlColor.Black)

            ' AndAlso binds tighter than OrElse, so this reads as (annual and rdbNenkan2) or
            ' (single term and rdbGakiAll). In that layout the third title column is kept as its
            ' own column. Otherwise it is merged into the second per row and later deleted.
            If G_Gaki = 9 AndAlso rdbNenkan2.Checked OrElse G_Gaki <> 9 AndAlso rdbGakiAll.Checked Then
                XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, COL_Title2 + 1, fpSpreadGak.ActiveSheet.RowCount - 6 + 1, COL_Title2 + 1)).Attr.LineRight(Excel.BorderStyle.Double, Excel.xlColor.Black)
                XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, COL_Title3 + 1, fpSpreadGak.ActiveSheet.RowCount - 6 + 1, COL_Title3 + 1)).Attr.LineRight(Excel.BorderStyle.Thin, Excel.xlColor.Black)
            Else
                XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, COL_Title3 + 1, fpSpreadGak.ActiveSheet.RowCount - 6 + 1, COL_Title3 + 1)).Attr.LineRight(Excel.BorderStyle.Thin, Excel.xlColor.Black)
            End If

            'タイトル１
            XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, COL_Title1 + 1, Me.ROW_Title1 + 2, fpSpreadGak.ActiveSheet.ColumnCount - 6 + 1)).Attr.LineTop(Excel.BorderStyle.Thin, Excel.xlColor.Black)
            ' A thin top and a double bottom frame the first header row across every column up to
            ' the last body column.
            XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, COL_Title1 + 1, Me.ROW_Title1 + 2, fpSpreadGak.ActiveSheet.ColumnCount - 6 + 1)).Attr.LineBottom(Excel.BorderStyle.Double, Excel.xlColor.Black)
            XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title2 + 2, COL_Title1 + 1, Me.ROW_Title2 + 2, fpSpreadGak.ActiveSheet.ColumnCount - 6 + 1)).Attr.LineBottom(Excel.BorderStyle.Thin, Excel.xlColor.Black)

            'Footer row header
            XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 1, COL_Title1 + 1, GetFooterGakRow(ROW_D_1) + _FooterCount - 1 + 1, COL_Title1 + 1)).Attr.LineLeft(Excel.BorderStyle.Thin, Excel.xlColor.Black)
            ' These borders frame the label area of the footer rows, which spans _FooterCount rows
            ' starting at GetFooterGakRow(ROW_D_1).
            XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 1, COL_Title3 + 1, GetFooterGakRow(ROW_D_1) + _FooterCount - 1 + 1, COL_Title3 + 1)).Attr.LineRight(Excel.BorderStyle.Thin, Excel.xlColor.Black)

            'Footer col header
            XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, GetFooterGakCol(COL_R_1) + 1, Me.ROW_Title1 + 2, GetFooterGakCol(COL_R_1) + _FooterCount - 1 + 1)).Attr.LineTop(Excel.BorderStyle.Thin, Excel.xlColor.Black)
            XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title2 + 2, GetFooterGakCol(COL_R_1) + 1, Me.ROW_Title2 + 2, GetFooterGakCol(COL_R_1) + _FooterCount - 1 + 1)).Attr.LineBottom(Excel.BorderStyle.Thin, Excel.xlColor.Black)

            'タイトル１（教科名）
            For col As Integer = Me.COL_Title3 + 1 To Me.fpSpreadGak.ActiveSheet.ColumnCount - 6
                ' Adjacent body columns with the same subject code form one header group. The
                ' group's name cells are merged once the code changes.
                z = Me.GetSubjectCd(Me.ROW_Title1, col)

                ' This reads as (prevClassCd = z) = False, so it is true whenever the subject code
                ' differs from the previous column's, including the first column where prevClassCd
                ' is -1.
                If prevClassCd = z = False Then
                    If prevClassCd <> -1 Then
                        XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, prevTitle1 + 1, Me.ROW_Title1 + 2, prevTitle2 + 1)).Attr.MergeCells = True
                        ' This thin right border is drawn after the double border that the
                        ' previous column got on its own iteration, so the thin line wins at group
                        ' edges.
                        XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, prevTitle2 + 1, Me.fpSpreadGak.ActiveSheet.RowCount - 6 + Me._FooterCount + 1, prevTitle2 + 1)).Attr.LineRight(Excel.BorderStyle.Thin, Excel.xlColor.Black)

                    End If

                    ' Marks the first column of the new subject group.
                    prevTitle1 = col
                End If

                ' The name comes from GetPrintSubjectNm. Merging later keeps only the first cell's
                ' text visible.
                XlsCreator1.Cell(cu.ExlR1C1ToA1(ROW_Title1 + 2, col + 1)).Value = Me.GetPrintSubjectNm(Me.ROW_Title1, col)
                XlsCreator1.Cell(cu.ExlR1C1ToA1(ROW_Title1 + 2, col + 1)).Attr.HorizontalAlignment = Excel.HorizontalAlignment.Center
                XlsCreator1.Cell(cu.ExlR1C1ToA1(ROW_Title1 + 2, col + 1)).Attr.VerticalAlignment = Excel.VerticalAlignment.Center

                ' タイトル 2
                XlsCreator1.Cell(cu.ExlR1C1ToA1(ROW_Title2 + 2, col + 1)).Value = Me.fpSpreadGak.ActiveSheet.Cells(ROW_Title3, col).Text

                prevTitle2 = col

                ' Every column first gets a double right border, and group ends are later changed
                ' to thin. Example: codes 10, 10, 20 in columns 5 to 7 leave a double line after
                ' 5, a thin line after 6, and a thin line after 7 once the loop ends.
                XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, col + 1, Me.fpSpreadGak.ActiveSheet.RowCount - 6 + Me._FooterCount + 1, col + 1)).Attr.LineRight(Excel.BorderStyle.Double, Excel.xlColor.Black)
                prevClassCd = z

            Next

            'last row
            If prevClassCd <> -1 Then
                ' The loop only closes a group when the code changes, so the final group is merged
                ' and given its thin edge here.
                XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, prevTitle1 + 1, Me.ROW_Title1 + 2, prevTitle2 + 1)).Attr.MergeCells = True
                XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, prevTitle2 + 1, Me.fpSpreadGak.ActiveSheet.RowCount - 6 + Me._FooterCount + 1, prevTitle2 + 1)).Attr.LineRight(Excel.BorderStyle.Thin, Excel.xlColor.Black)
            End If

            ' 足跡 行1
            For colCount As Integer = COL_R_1 To COL_R_5
                ' Only footer slots whose index + 1 is at most _FooterCount are written, so unused
                ' slots between COL_R_1 and COL_R_5 are skipped.
                If colCount + 1 <= _FooterCount Then
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(colCount) + 1)).Value = Me.fpSpreadGak.ActiveSheet.Cells(Me.ROW_Title1, Me.GetFooterGakCol(colCount)).Text
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(colCount) + 1, ROW_Title2 + 2, GetFooterGakCol(colCount) + 1)).Attr.MergeCells = True
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(colCount) + 1)).Attr.HorizontalAlignment = Excel.HorizontalAlignment.Center
                    ' Each footer column is narrowed to width 2.4. Its header is merged down
                    ' through both header rows.
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(colCount) + 1)).ColWidth = 2.4

                    ' Footer columns are separated by double lines, and the last used one closes
                    ' with a thin line.
                    If colCount + 1 < _FooterCount Then
                        XlsCreator1.Cell(cu.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(colCount) + 1, fpSpreadGak.ActiveSheet.RowCount - 6 + _FooterCount + 1, GetFooterGakCol(colCount) + 1)).Attr.LineRight(Excel.BorderStyle.Double, Excel.xlColor.Black)
                    Else
                        XlsCreator1.Cell(cu.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(colCount) + 1, fpSpreadGak.ActiveSheet.RowCount - 6 + _FooterCount + 1, GetFooterGakCol(colCount) + 1)).Attr.LineRight(Excel.BorderStyle.Thin, Excel.xlColor.Black)
                    End If
                End If
            Next

            ' Resets the shared counters so the unit pass starts with no open group. The empty
            ' sPrevClassCd means the first row opens a group without closing one.
            prevTitle1 = -1
            prevTitle2 = -1
            sPrevClassCd = String.Empty

            '単元
            For row As Integer = Me.ROW_Title3 + 1 To Me.fpSpreadGak.ActiveSheet.RowCount - 6
                ' Rows are grouped by the Tag text of their second title cell. A change of Tag
                ' closes the previous group.
                If Me.fpSpreadGak.ActiveSheet.Cells(row, Me.COL_Title2).Tag.ToString <> sPrevClassCd Then
                    If G_Gaki = 9 AndAlso rdbNenkan2.Checked OrElse G_Gaki <> 9 AndAlso rdbGakiAll.Checked Then
                        If Not String.IsNullOrEmpty(sPrevClassCd) Then
                            'A
                            XlsCreator1.Cell(cu.ExlR1C1ToA1(prevTitle1 + 1, Me.COL_Title1 + 1, prevTitle2 + 1, Me.COL_Title1 + 1)).Attr.MergeCells = True
                            ' In the full-term layout, the first and second title cells of the
                            ' finished group are merged vertically over rows prevTitle1 to
                            ' prevTitle2 and centred.
                            XlsCreator1.Cell(cu.ExlR1C1ToA1(prevTitle1 + 1, Me.COL_Title2 + 1, prevTitle2 + 1, Me.COL_Title2 + 1)).Attr.MergeCells = True
                            XlsCreator1.Cell(cu.ExlR1C1ToA1(prevTitle1 + 1, Me.COL_Title1 + 1, prevTitle2 + 1, Me.COL_Title1 + 1)).Attr.VerticalAlignment = Excel.VerticalAlignment.Center
                            XlsCreator1.Cell(cu.ExlR1C1ToA1(prevTitle1 + 1, Me.COL_Title2 + 1, prevTitle2 + 1, Me.COL_Title2 + 1)).Attr.VerticalAlignment = Excel.VerticalAlignment.Center

                            ' This thin bottom border under the group's last row is drawn after
                            ' that row's double border, so it replaces the double line there.
                            XlsCreator1.Cell(cu.ExlR1C1ToA1(prevTitle2 + 1, Me.COL_Title1 + 1, prevTitle2 + 1, Me.fpSpreadGak.ActiveSheet.ColumnCount - 6 + Me._FooterCount + 1)).Attr.LineBottom(Excel.BorderStyle.Thin, Excel.xlColor.Black)
                        End If

                    End If

                    ' Marks the first row of the new group.
                    prevTitle1 = row
                End If

                XlsCreator1.Cell(cu.ExlR1C1ToA1(row + 1, COL_Title1 + 1)).Value = Me.fpSpreadGak.ActiveSheet.Cells(row, COL_Title1).Text '行教科
                XlsCreator1.Cell(cu.ExlR1C1ToA1(row + 1, COL_Title2 + 1)).Value = Me.fpSpreadGak.ActiveSheet.Cells(row, COL_Title2).Text '行素点
                XlsCreator1.Cell(cu.ExlR1C1ToA1(row + 1, COL_Title3 + 1)).Value = Me.fpSpreadGak.ActiveSheet.Cells(row, COL_Title3).Text

                prevTitle2 = row

                If Not (G_Gaki = 9 AndAlso rdbNenkan2.Checked OrElse G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                    ' In the compact layout the second and third title cells are merged on every
                    ' row instead of grouped.
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(row + 1, COL_Title2 + 1, row + 1, COL_Title3 + 1)).Attr.MergeCells = True
                End If

                If Not (G_Gaki = 9 AndAlso rdbNenkan2.Checked OrElse G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                    ' A thin line falls after every fifth row counted from ROW_Title3 and after
                    ' the last body row, with double lines elsewhere. Example: with ROW_Title3 =
                    ' 3, rows 8 and 13 get thin lines.
                    If (row - Me.ROW_Title3) Mod 5 = 0 OrElse row = fpSpreadGak.ActiveSheet.RowCount - 6 Then
                        'A
                        XlsCreator1.Cell(cu.ExlR1C1ToA1(row + 1, COL_Title1 + 1, row + 1, fpSpreadGak.ActiveSheet.ColumnCount - 6 + _FooterCount + 1)).Attr.LineBottom(Excel.BorderStyle.Thin, Excel.xlColor.Black)
                    Else
                        XlsCreator1.Cell(cu.ExlR1C1ToA1(row + 1, COL_Title1 + 1, row + 1, fpSpreadGak.ActiveSheet.ColumnCount - 6 + _FooterCount + 1)).Attr.LineBottom(Excel.BorderStyle.Double, Excel.xlColor.Black)
                    End If
                Else
                    ' In the full-term layout each row gets a double line only from the third
                    ' title column onward, so the merged group cells on the left are not crossed.
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(row + 1, COL_Title3 + 1, row + 1, fpSpreadGak.ActiveSheet.ColumnCount - 6 + _FooterCount + 1)).Attr.LineBottom(Excel.BorderStyle.Double, Excel.xlColor.Black)
                End If

                ' Remembers this row's Tag so the next row can detect a new group.
                sPrevClassCd = Me.fpSpreadGak.ActiveSheet.Cells(row, Me.COL_Title2).Tag.ToString
            Next
            ''last row
            If G_Gaki = 9 AndAlso rdbNenkan2.Checked OrElse G_Gaki <> 9 AndAlso rdbGakiAll.Checked Then
                ' Closes the final row group, which the loop never closes itself.
                If Not String.IsNullOrEmpty(sPrevClassCd) Then
                    'A
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(prevTitle1 + 1, Me.COL_Title1 + 1, prevTitle2 + 1, Me.COL_Title1 + 1)).Attr.MergeCells = True
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(prevTitle1 + 1, Me.COL_Title2 + 1, prevTitle2 + 1, Me.COL_Title2 + 1)).Attr.MergeCells = True
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(prevTitle1 + 1, Me.COL_Title1 + 1, prevTitle2 + 1, Me.COL_Title1 + 1)).Attr.VerticalAlignment = Excel.VerticalAlignment.Center
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(prevTitle1 + 1, Me.COL_Title2 + 1, prevTitle2 + 1, Me.COL_Title2 + 1)).Attr.VerticalAlignment = Excel.VerticalAlignment.Center
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(prevTitle2 + 1, Me.COL_Title1 + 1, prevTitle2 + 1, Me.fpSpreadGak.ActiveSheet.ColumnCount - 6 + Me._FooterCount + 1)).Attr.LineBottom(Excel.BorderStyle.Thin, Excel.xlColor.Black)
                End If
            End If


            ' Footer
            For rowCount As Integer = ROW_D_1 To ROW_D_5
                ' Uses the same index + 1 ≤ _FooterCount rule as the footer columns. The label
                ' spans all three title columns.
                If rowCount + 1 <= _FooterCount Then
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(rowCount) + 1, COL_Title1 + 1)).Value = Me.fpSpreadGak.ActiveSheet.Cells(Me.GetFooterGakRow(rowCount), COL_Title1).Text
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(rowCount) + 1, COL_Title1 + 1, GetFooterGakRow(rowCount) + 1, COL_Title3 + 1)).Attr.MergeCells = True
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(rowCount) + 1, COL_Title1 + 1)).Attr.HorizontalAlignment = Excel.HorizontalAlignment.Center

                    ' Footer rows are separated by double lines, and the last used one closes with
                    ' a thin line.
                    If rowCount + 1 < _FooterCount Then
                        XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(rowCount) + 1, COL_Title1 + 1, GetFooterGakRow(rowCount) + 1, fpSpreadGak.ActiveSheet.ColumnCount - 6 + _FooterCount + 1)).Attr.LineBottom(Excel.BorderStyle.Double, Excel.xlColor.Black)
                    Else
                        XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(rowCount) + 1, COL_Title1 + 1, GetFooterGakRow(rowCount) + 1, fpSpreadGak.ActiveSheet.ColumnCount - 6 + _FooterCount + 1)).Attr.LineBottom(Excel.BorderStyle.Thin, Excel.xlColor.Black)
                    End If
                End If
            Next


            ''学習のようす
            For row As Integer = Me.ROW_Title3 + 1 To Me.fpSpreadGak.ActiveSheet.RowCount - 6
                For col As Integer = Me.COL_Title3 + 1 To Me.fpSpreadGak.ActiveSheet.ColumnCount - 6
                    ' GetHyokaHyotei decides what a cell holds. HYOKA_KBN text is converted
                    ' through PrintHyoka and HYOTEI_KBN text is copied as is. Any other kind
                    ' writes no value, but alignment and colour are still set.
                    itemNumber = Me.GetHyokaHyotei(row, col)
                    Select Case itemNumber
                        Case Me.HYOKA_KBN
                            XlsCreator1.Cell(cu.ExlR1C1ToA1(row + 1, col + 1)).Value = Me.PrintHyoka(Me.fpSpreadGak.ActiveSheet.Cells(row, col).Text.ToString)
                        Case Me.HYOTEI_KBN
                            XlsCreator1.Cell(cu.ExlR1C1ToA1(row + 1, col + 1)).Value = Me.fpSpreadGak.ActiveSheet.Cells(row, col).Text
                    End Select

                    XlsCreator1.Cell(cu.ExlR1C1ToA1(row + 1, col + 1)).Attr.HorizontalAlignment = Excel.HorizontalAlignment.Center
                    ' The spread's colour from GetHyokaColor is converted by cu.ExlColorChg into
                    ' the Excel colour form.
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(row + 1, col + 1)).Attr.FontColor = cu.ExlColorChg(Me.GetHyokaColor(row, col))
                Next
            Next

            ''足跡　データ
            For colCount As Integer = COL_R_1 To COL_R_5
                ' Copies each used footer column's value for every body row.
                If colCount + 1 <= _FooterCount Then
                    For rowCount As Integer = Me.ROW_Title3 + 1 To Me.fpSpreadGak.ActiveSheet.RowCount - 6
                        XlsCreator1.Cell(cu.ExlR1C1ToA1(rowCount + 1, GetFooterGakCol(colCount) + 1)).Value = Me.fpSpreadGak.ActiveSheet.Cells(rowCount, GetFooterGakCol(colCount)).Text
                        XlsCreator1.Cell(cu.ExlR1C1ToA1(rowCount + 1, GetFooterGakCol(colCount) + 1)).Attr.HorizontalAlignment = Excel.HorizontalAlignment.Center
                    Next
                End If
            Next

            ''Footer data
            For rowCount As Integer = ROW_D_1 To ROW_D_5
                If rowCount + 1 <= _FooterCount Then
                    ' Copies each used footer row's value for every body column.
                    For colCount As Integer = COL_Title3 + 1 To fpSpreadGak.ActiveSheet.ColumnCount - 6
                        XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(rowCount) + 1, colCount + 1)).Value = Me.fpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(rowCount), colCount).Text
                        XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(rowCount) + 1, colCount + 1)).Attr.HorizontalAlignment = Excel.HorizontalAlignment.Center
                    Next
                End If
            Next

            For rowCount As Integer = ROW_D_1 To ROW_D_5
                If rowCount + 1 <= _FooterCount Then
                    ' The corner cell where a footer row meets the footer columns holds one value,
                    ' taken from the first footer column, and is merged across all _FooterCount
                    ' footer columns.
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(rowCount) + 1, GetFooterGakCol(COL_R_1) + 1)).Value = Me.fpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(rowCount), GetFooterGakCol(COL_R_1)).Text
                    XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(rowCount) + 1, GetFooterGakCol(COL_R_1) + 1, GetFooterGakRow(rowCount) + 1, GetFooterGakCol(COL_R_1) + _FooterCount - 1 + 1)).Attr.MergeCells = True
                End If
            Next

            ' The legend from GetKigoInfoE goes two rows below the last footer row. Example: a
            ' footer start of 20 and a count of 3 put the footer in Excel rows 21 to 23 and the
            ' legend in row 25.
            XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 2 + _FooterCount - 1 + 1, COL_Title2 + 1)).Value = GetKigoInfoE()

            ''今日のデータ
            Dim colHi As Integer = 0

            ' The date column is the last footer column's Excel number, but never less than 45.
            ' Example: a footer start of 38 and a count of 3 gives 41, so 45 is used.
            If GetFooterGakCol(COL_R_1) + _FooterCount - 1 + 1 < 45 Then
                colHi = 45
            Else
                colHi = GetFooterGakCol(COL_R_1) + _FooterCount - 1 + 1
            End If

            ' Month and day are written without zero padding.
            XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 2 + _FooterCount - 1 + 1, colHi)).Value = "出力日：" & Now.Year & "/" & Now.Month & "/" & Now.Day
            XlsCreator1.Cell(cu.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 2 + _FooterCount - 1 + 1, colHi)).Attr.HorizontalAlignment = Excel.HorizontalAlignment.Right
            ' _OutPutDateCol keeps the date's column for later use and is kept in step if a column
            ' is removed below.
            _OutPutDateCol = colHi
            '空欄
            If Not (G_Gaki = 9 AndAlso rdbNenkan2.Checked OrElse G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                ' The width is read before the deletion so it can be given to the second title
                ' column, which keeps the overall table width.
                Dim dblTitle3Width As Double = XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, COL_Title3 + 1)).ColWidth
                XlsCreator1.ColumnDelete(COL_Title3, 1)
                XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, COL_Title2 + 1)).ColWidth += dblTitle3Width
                XlsCreator1.Cell(cu.ExlR1C1ToA1(Me.ROW_Title1 + 2, COL_Title2 + 1, Me.fpSpreadGak.ActiveSheet.RowCount - 6 + _FooterCount + 1, COL_Title2 + 1)).Attr.LineRight(Excel.BorderStyle.Thin, Excel.xlColor.Black)
                ' The date cell shifted left with the deleted column, so the stored column moves
                ' down by one.
                _OutPutDateCol = _OutPutDateCol - 1
            End If

            ' A positive S01 inserts one row of height KENIN_MARGIN_EX at the top. This comes
            ' after all writes, so every written row moves down by one.
            If CInt(ToResearch.S01) > 0 Then
                XlsCreator1.RowInsert(0, 1)
                XlsCreator1.Cell(cu.ExlR1C1ToA1(1, 1)).RowHeight = Me.KENIN_MARGIN_EX
            End If

            ' The book is saved and closed before ProcExcelKenin receives the file path.
            XlsCreator1.CloseBook(True)


            Me.ProcExcelKenin(ExlFile, ToResearch)

            ' The completion message is shown only after the handoff returns.
            Call ShowMessage(Me, メッセージID.終了)
        End If

    End Sub
#End Region


End Class
