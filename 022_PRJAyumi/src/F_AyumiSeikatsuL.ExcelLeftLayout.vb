' Exports the school-life grid shown in the FpSpreadGak spread to an Excel workbook by copying
' cell text into a template chosen through a save dialog, then drawing borders, merging headers
' and sizing rows with ExcelCreator. The layout depends on G_Gaki and the rdbNenkan2/rdbGakiAll
' radio buttons, and the footer rows and columns are sized by _FooterHyoteiCount through
' GetFooterGakRow and GetFooterGakCol. The steps run in a fixed order: choose the sheet, draw
' header and body borders, copy titles, body and footer values, write the output date, adjust the
' header rows, add the top margin row and set the print area. Only then is the book closed and
' handed to ProcExcelKenin. _OutPutDateCol is set here for use by other code.
Imports PRJ_Ayumi.ComValue
Imports ComDB
Imports AdvanceSoftware.ExcelCreator
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports ComClass.F_Shiryo.C_SHIRYO

Partial Public Class F_AyumiSeikatsuL
    Inherits ComControl.ComHimaFormC

#Region "EXCEL出力"

#Region "EXCEL出力処理（学校生活の様子）"
    ''' <summary>
    ''' EXCEL出力処理（学校生活の様子）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcExcelL()
        Dim fileNm As String
        Dim fileNmOld As String
        Dim fileNmNew As String
        ' Holds the period-specific tail of the file name, such as the annual label or the term
        ' name plus the fixed suffix.
        Dim 縮小 As String

        '教諭設定情報の取得
        Dim dtlTCL As ComTeacher.TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")

        ' Starts empty but is always replaced by the template path before the dialog uses it.
        Dim fileP As String = String.Empty

        縮小 = String.Empty

        fileP = EXL_TMP_FILE_L

        ' A G_Gaki of 9 uses the fixed 年間 label. Any other value is looked up in L_SY_GAKI with
        ' the teacher's Gakisei to get the term name.
        If ComShare.GL.clsGlobal.G_Gaki = 9 Then
            縮小 = "【年間】学校生活のようす.xlsx"
        Else
            縮小 = "【" & _
                   DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, ComShare.GL.clsGlobal.G_Gaki).NmGaki & _
                   "】学校生活のようす.xlsx"
        End If

        ' The suggested name starts with the class. For example, year 3, class 2 in the annual
        ' case gives "3年2組_【年間】学校生活のようす.xlsx".
        fileNmOld = C_CL.D_CL_INFO.Nen & "年" & C_CL.D_CL_INFO.Kumi & "組_"

        fileNm = fileNmOld & 縮小

        ' The template path and the suggested name go to the dialog. An empty result means nothing
        ' was chosen, and the whole export is skipped.
        fileNmNew = ComShare.clsUtil.ExcelSaveFileDialog(Me, fileP, fileNm)

        If Not String.IsNullOrEmpty(fileNmNew) Then

            ' This threshold on the item count chooses which template sheet is kept and how tall
            ' the body rows are.
            Const CMAX_FOOTER_PRINT_COUNT As Integer = 15

            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim X1 As Integer
            Dim X2 As Integer
            Dim R As Integer
            Dim Col As Integer
            Dim c As Integer
            Dim rowH As Decimal
            Dim lastData As String
            Dim endColNo As Integer
            Dim endRowNo As Integer
            Dim dataCol1 As Integer
            Dim dataCol2 As Integer
            Dim F_Hyotei_Row As Integer
            Dim rowH1 As Double

            rowH = 0

            ' Every cell written below goes into the workbook at the path the user chose.
            XlsCreator1.OpenBook(fileNmNew, String.Empty)

            ' With 15 or fewer items, the second sheet is removed and the body rows are 44.25
            ' high. With more items, the first sheet is removed and the rows are 26.25, so more
            ' rows fit. In both cases the kept sheet ends up at index 0, which is selected next.
            If GetKomokuCount() <= CMAX_FOOTER_PRINT_COUNT Then
                XlsCreator1.DeleteSheet(1, 1)

                rowH = 44.25D
            Else
                XlsCreator1.DeleteSheet(0, 1)

                rowH = 26.25D
            End If

            XlsCreator1.SheetNo = 0
            ' The sheet tab is renamed to the class, and J1 gets the class plus the period label,
            ' worked out as for the file name.
            XlsCreator1.SheetName = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"

            If ComShare.GL.clsGlobal.G_Gaki = 9 Then
                XlsCreator1.Cell("J1").Value = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組　　年　間"
            Else
                XlsCreator1.Cell("J1").Value = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組　　" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, ComShare.GL.clsGlobal.G_Gaki).NmGaki
            End If

            ' Spread row r always maps to worksheet row r + 2. Title columns map to spread column
            ' + 1, while data and footer columns use the spread column index unchanged. The last
            ' data column is therefore ColumnCount - 4, because the right four spread columns hold
            ' footer values.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, COL_Title1 + 1, _
                                          ROW_Title1 + 2, FpSpreadGak.ActiveSheet.ColumnCount - 4)).Attr.LineTop(BorderStyle.Thin, xlColor.Black)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, COL_Title1 + 1, _
                                          ROW_Title1 + 2, FpSpreadGak.ActiveSheet.ColumnCount - 4)).Attr.LineBottom(BorderStyle.Hair, xlColor.Black)

            ' This condition marks the grouped layout (annual with rdbNenkan2, or a term with
            ' rdbGakiAll). It adds a hair line under the second title row, since that row stays
            ' separate there. Both branches draw the thin line under the third title row.
            If (ComShare.GL.clsGlobal.G_Gaki = 9 AndAlso rdbNenkan2.Checked = True) OrElse _
               (ComShare.GL.clsGlobal.G_Gaki <> 9 AndAlso rdbGakiAll.Checked = True) Then
                '年間＆期間選択
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, COL_Title1 + 1, _
                                          ROW_Title2 + 2, FpSpreadGak.ActiveSheet.ColumnCount - 4)).Attr.LineBottom(BorderStyle.Hair, xlColor.Black)

                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 2, COL_Title1 + 1, _
                                          ROW_Title3 + 2, FpSpreadGak.ActiveSheet.ColumnCount - 4)).Attr.LineBottom(BorderStyle.Thin, xlColor.Black)
            Else
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 2, COL_Title1 + 1, _
                                          ROW_Title3 + 2, FpSpreadGak.ActiveSheet.ColumnCount - 4)).Attr.LineBottom(BorderStyle.Thin, xlColor.Black)
            End If

            ' The body spans spread rows ROW_Title3 + 1 through RowCount - 4, because the bottom
            ' four spread rows belong to the footer. The first title column gets a thin left edge
            ' and a hair right edge, and the second title column gets a thin right edge.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 1 + 2, COL_Title1 + 1, _
                                          FpSpreadGak.ActiveSheet.RowCount - 4 + 2, COL_Title1 + 1)).Attr.LineLeft(BorderStyle.Thin, xlColor.Black)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 1 + 2, COL_Title1 + 1, _
                                          FpSpreadGak.ActiveSheet.RowCount - 4 + 2, COL_Title1 + 1)).Attr.LineRight(BorderStyle.Hair, xlColor.Black)

            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 1 + 2, COL_Title2 + 1, _
                                          FpSpreadGak.ActiveSheet.RowCount - 4 + 2, COL_Title2 + 1)).Attr.LineRight(BorderStyle.Thin, xlColor.Black)

            ' The footer rating columns, from GetFooterGakCol(COL_R_1) to
            ' GetFooterGakCol(_FooterHyoteiCount - 1), get a thin line above and below the header
            ' block.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(COL_R_1), _
                                          ROW_Title1 + 2, GetFooterGakCol(_FooterHyoteiCount - 1))).Attr.LineTop(BorderStyle.Thin, xlColor.Black)

            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 2, GetFooterGakCol(COL_R_1), _
                                          ROW_Title3 + 2, GetFooterGakCol(_FooterHyoteiCount - 1))).Attr.LineBottom(BorderStyle.Thin, xlColor.Black)

            ' The footer rating rows get thin left and right edges on the title columns, from the
            ' first footer row down to the last one in use.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 2, COL_Title1 + 1, _
                                          GetFooterGakRow(_FooterHyoteiCount - 1) + 2, COL_Title1 + 1)).Attr.LineLeft(BorderStyle.Thin, xlColor.Black)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 2, COL_Title2 + 1, _
                                          GetFooterGakRow(_FooterHyoteiCount - 1) + 2, COL_Title2 + 1)).Attr.LineRight(BorderStyle.Thin, xlColor.Black)

            ' Only the first body row's text in the first title column is copied. That cell is
            ' then merged down every body row, so one label spans the whole body.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 1 + 2, COL_Title1 + 1)).Value = _
                FpSpreadGak.ActiveSheet.Cells(ROW_Title3 + 1, COL_Title1).Text

            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 1 + 2, COL_Title1 + 1, _
                                          FpSpreadGak.ActiveSheet.RowCount - 4 + 2, COL_Title1 + 1)).Attr.MergeCells = True

            ' For each body row, the second-title text is copied and the bottom border is drawn
            ' across the data columns plus _FooterHyoteiCount footer columns. The last body row
            ' gets a thin line and the others a hair line.
            For i = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 4
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, COL_Title2 + 1)).Value = _
                    FpSpreadGak.ActiveSheet.Cells(i, COL_Title2).Text

                If i = FpSpreadGak.ActiveSheet.RowCount - 4 Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, COL_Title1 + 1, _
                                               i + 2, FpSpreadGak.ActiveSheet.ColumnCount - 4 + _FooterHyoteiCount)).Attr.LineBottom(BorderStyle.Thin, xlColor.Black)
                Else
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, COL_Title1 + 1, _
                                               i + 2, FpSpreadGak.ActiveSheet.ColumnCount - 4 + _FooterHyoteiCount)).Attr.LineBottom(BorderStyle.Hair, xlColor.Black)
                End If

                ' This applies the row height chosen from the item count, 44.25 or 26.25.
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, COL_Title1 + 1)).RowHeight = rowH
            Next i

            ' A footer index j is used only while j + 1 <= _FooterHyoteiCount. With a count of 2,
            ' indexes 0 and 1 pass and 2 is skipped. Each footer row used gets its label merged
            ' across both title columns and centred.
            For j = ROW_D_1 To ROW_D_3
                If j + 1 <= _FooterHyoteiCount Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(j) + 2, COL_Title1 + 1)).Value = _
                        FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(j), COL_Title1).Text

                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(j) + 2, COL_Title1 + 1, _
                                                  GetFooterGakRow(j) + 2, COL_Title2 + 1)).Attr.MergeCells = True

                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(j) + 2, COL_Title1 + 1)).Attr.HorizontalAlignment = HorizontalAlignment.Center

                    ' Footer rows before the last one used get a hair bottom line, and the last
                    ' one gets a thin line that closes the table.
                    If j + 1 < _FooterHyoteiCount Then
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(j) + 2, COL_Title1 + 1, _
                                                      GetFooterGakRow(j) + 2, FpSpreadGak.ActiveSheet.ColumnCount - 4 + _FooterHyoteiCount)).Attr.LineBottom(BorderStyle.Hair, xlColor.Black)
                    Else
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(j) + 2, COL_Title1 + 1, _
                                                      GetFooterGakRow(j) + 2, FpSpreadGak.ActiveSheet.ColumnCount - 4 + _FooterHyoteiCount)).Attr.LineBottom(BorderStyle.Thin, xlColor.Black)
                    End If
                End If
            Next j


            ' X1 and X2 track the first and last worksheet column of the current header group.
            ' lastData holds the Tag of the previous column's ROW_Title2 cell, so a new group
            ' starts whenever that Tag changes. Every ROW_Title2 cell in the data range is
            ' expected to carry a Tag, because ToString is called on it.
            X1 = -1
            X2 = -1
            lastData = String.Empty
            For c = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 4
                ' In the grouped layout, a Tag change closes the previous group before X1 moves
                ' on. Its first two title rows are merged from X1 to X2 and centred, and a thin
                ' right edge is drawn down to the last footer row. For Tags A, A, B in columns 5
                ' to 7, reaching column 7 merges 5 to 6 and restarts the group at 7. The first
                ' column only opens a group, because lastData is still empty.
                If FpSpreadGak.ActiveSheet.Cells(ROW_Title2, c).Tag.ToString <> lastData Then
                    If (ComShare.GL.clsGlobal.G_Gaki = 9 AndAlso rdbNenkan2.Checked = True) OrElse _
                       (ComShare.GL.clsGlobal.G_Gaki <> 9 AndAlso rdbGakiAll.Checked = True) Then
                        '年間＆期間選択
                        If Not String.IsNullOrEmpty(lastData) Then
                            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, X1, _
                                                          ROW_Title1 + 2, X2)).Attr.MergeCells = True

                            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, X1, _
                                                          ROW_Title2 + 2, X2)).Attr.MergeCells = True

                            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, X1)).Attr.HorizontalAlignment = HorizontalAlignment.Center

                            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, X2, _
                                                          FpSpreadGak.ActiveSheet.RowCount - 4 + _FooterHyoteiCount + 2, X2)).Attr.LineRight(BorderStyle.Thin, xlColor.Black)
                        End If
                    End If

                    X1 = c
                End If

                ' All three title rows are copied for every data column. Merging later keeps only
                ' the first cell's text visible.
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, c)).Value = _
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, c).Text

                '単元名も出力
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, c)).Value = _
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title2, c).Text

                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 2, c)).Value = _
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title3, c).Text

                ' X2 follows the current column, so it always marks the end of the open group.
                X2 = c

                '年間＆期間選択 Or 次以降の期 ON/OFF判定
                If ComShare.GL.clsGlobal.G_Gaki = 9 AndAlso rdbNenkan2.Checked = True Then
                    '年間＆期間選択
                ElseIf ComShare.GL.clsGlobal.G_Gaki <> 9 AndAlso rdbGakiAll.Checked = True Then
                Else
                    ' Outside the grouped layout, the second and third title cells of each column
                    ' are merged into one header cell.
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, c, _
                                                      ROW_Title3 + 2, c)).Attr.MergeCells = True
                End If


                '年間＆期間選択 Or 次以降の期 ON/OFF判定
                If (ComShare.GL.clsGlobal.G_Gaki = 9 AndAlso rdbNenkan2.Checked = True) OrElse _
                   (ComShare.GL.clsGlobal.G_Gaki <> 9 AndAlso rdbGakiAll.Checked = True) Then
                    '年間＆期間選択
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 2, c, _
                                                  FpSpreadGak.ActiveSheet.RowCount - 4 + _FooterHyoteiCount + 2, c)).Attr.LineRight(BorderStyle.Hair, xlColor.Black)
                Else
                    ' Outside the grouped layout, every fifth column after COL_Title3 gets a thin
                    ' right edge and the rest get hair lines. For example, COL_Title3 + 5 and
                    ' COL_Title3 + 10 are thin, and COL_Title3 + 1 to + 4 are hair.
                    If (c - COL_Title3) Mod 5 = 0 Then
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, c, _
                                                      FpSpreadGak.ActiveSheet.RowCount - 4 + _FooterHyoteiCount + 2, c)).Attr.LineRight(BorderStyle.Thin, xlColor.Black)
                    Else
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, c, _
                                                          FpSpreadGak.ActiveSheet.RowCount - 4 + _FooterHyoteiCount + 2, c)).Attr.LineRight(BorderStyle.Hair, xlColor.Black)
                    End If
                End If

                ' This records the Tag after the column is written, so the next column can tell
                ' whether it starts a new group.
                lastData = FpSpreadGak.ActiveSheet.Cells(ROW_Title2, c).Tag.ToString
            Next c

            ' The loop only closes a group when a later Tag differs, so the final group is merged
            ' and edged here in the same way.
            If (ComShare.GL.clsGlobal.G_Gaki = 9 AndAlso rdbNenkan2.Checked = True) OrElse _
               (ComShare.GL.clsGlobal.G_Gaki <> 9 AndAlso rdbGakiAll.Checked = True) Then
                '年間＆期間選択
                If Not String.IsNullOrEmpty(lastData) Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, X1, _
                                                  ROW_Title1 + 2, X2)).Attr.MergeCells = True

                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, X1, _
                                                  ROW_Title2 + 2, X2)).Attr.MergeCells = True

                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, X1)).Attr.HorizontalAlignment = HorizontalAlignment.Center

                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, X2, _
                                                  FpSpreadGak.ActiveSheet.RowCount - 4 + _FooterHyoteiCount + 2, X2)).Attr.LineRight(BorderStyle.Thin, xlColor.Black)
                End If

            End If

            ' Each footer rating column in use gets its header text merged over the three title
            ' rows and a narrow width of 2.13. Columns before the last one get a hair right edge
            ' down the body. The last one gets a thin edge that runs on through the footer rows.
            For k = COL_R_1 To COL_R_3
                If k + 1 <= _FooterHyoteiCount Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(k))).Value = _
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(k)).Text

                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(k), _
                                                  ROW_Title3 + 2, GetFooterGakCol(k))).Attr.MergeCells = True

                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(k), _
                                                  ROW_Title3 + 2, GetFooterGakCol(k))).ColWidth = 2.13

                    If k + 1 < _FooterHyoteiCount Then
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(k), _
                                                      FpSpreadGak.ActiveSheet.RowCount - 4 + 2, GetFooterGakCol(k))).Attr.LineRight(BorderStyle.Hair, xlColor.Black)
                    Else
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(k), _
                                                      FpSpreadGak.ActiveSheet.RowCount - 4 + _FooterHyoteiCount + 2, GetFooterGakCol(k))).Attr.LineRight(BorderStyle.Thin, xlColor.Black)
                    End If
                End If
            Next k

            ' Body values are copied cell by cell and centred, using the same row + 2 mapping and
            ' the unchanged column index.
            For R = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 4
                For Col = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 4
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(R + 2, Col)).Value = _
                        FpSpreadGak.ActiveSheet.Cells(R, Col).Text

                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(R + 2, Col)).Attr.HorizontalAlignment = HorizontalAlignment.Center
                Next Col
            Next R

            ' Footer row values are copied across the data columns, only for footer indexes within
            ' _FooterHyoteiCount.
            For dataCol1 = ROW_D_1 To ROW_D_3
                If dataCol1 + 1 <= _FooterHyoteiCount Then
                    For dataCol2 = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 4
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(dataCol1) + 2, dataCol2)).Value = _
                            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(dataCol1), dataCol2).Text

                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(dataCol1) + 2, dataCol2)).Attr.HorizontalAlignment = HorizontalAlignment.Center
                    Next dataCol2
                End If
            Next dataCol1

            ' Footer column values are copied down the body rows, limited the same way by
            ' _FooterHyoteiCount.
            For i = COL_R_1 To COL_R_3
                If i + 1 <= _FooterHyoteiCount Then
                    For j = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 4
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(j + 2, GetFooterGakCol(i))).Value = _
                           FpSpreadGak.ActiveSheet.Cells(j, GetFooterGakCol(i)).Text

                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(j + 2, GetFooterGakCol(i))).Attr.HorizontalAlignment = HorizontalAlignment.Center
                    Next j
                End If
            Next i

            ' Where footer rows meet footer columns, only the value in the first footer column is
            ' copied. It is merged across _FooterHyoteiCount columns; with a count of 3, the merge
            ' covers GetFooterGakCol(COL_R_1) to that column + 2.
            For F_Hyotei_Row = ROW_D_1 To ROW_D_3
                If F_Hyotei_Row + 1 <= _FooterHyoteiCount Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(F_Hyotei_Row) + 2, GetFooterGakCol(COL_R_1))).Value = _
                        FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(F_Hyotei_Row), GetFooterGakCol(COL_R_1)).Text

                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(F_Hyotei_Row) + 2, GetFooterGakCol(COL_R_1), _
                                                      GetFooterGakRow(F_Hyotei_Row) + 2, GetFooterGakCol(COL_R_1) + _FooterHyoteiCount - 1)).Attr.MergeCells = True
                End If
            Next F_Hyotei_Row

            endColNo = 0
            ' The date column is the last footer column in use, but never left of column 12, so
            ' short tables still place it at column 12.
            If GetFooterGakCol(COL_R_1) + _FooterHyoteiCount - 1 < 12 Then
                endColNo = 12
            Else
                endColNo = GetFooterGakCol(COL_R_1) + _FooterHyoteiCount - 1
            End If
            ' The date goes two rows below the last footer row, right-aligned. If the first footer
            ' spread row is 20 and the count is 3, the row is 20 + 2 + 2 + 2 = 26.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 2 + _FooterHyoteiCount - 1 + 2, endColNo)).Value = _
                        "出力日：" & String.Format("{0}/{1}/{2}", Now.Year, Now.Month, Now.Day)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 2 + _FooterHyoteiCount - 1 + 2, endColNo)).Attr.HorizontalAlignment = HorizontalAlignment.Right

            ' endRowNo starts at the date row and follows every later row deletion or insertion,
            ' because it sets the print area.
            endRowNo = GetFooterGakRow(ROW_D_1) + 2 + _FooterHyoteiCount - 1 + 2
            ' The date column is kept in _OutPutDateCol, and the print area below is derived from
            ' it.
            _OutPutDateCol = endColNo

            If ComShare.GL.clsGlobal.G_Gaki = 9 AndAlso rdbNenkan2.Checked = True Then
                '年間＆期間選択
            ElseIf ComShare.GL.clsGlobal.G_Gaki <> 9 AndAlso rdbGakiAll.Checked = True Then
            Else
                ' Outside the grouped layout, the third title row is removed. Its height is saved
                ' first and added to the second title row, so the header keeps its total height.
                ' The thin bottom line that sat under the removed row is redrawn under the second
                ' title row.
                rowH1 = XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 2, COL_Title1 + 1)).RowHeight
                XlsCreator1.RowDelete(ROW_Title3 + 1, 1)
                endRowNo = endRowNo - 1
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, COL_Title1 + 1)).RowHeight += rowH1
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, COL_Title1 + 1, _
                                              ROW_Title2 + 2, FpSpreadGak.ActiveSheet.ColumnCount - 4 + _FooterHyoteiCount)).Attr.LineBottom(BorderStyle.Thin, xlColor.Black)
            End If

            ' A positive S01 in the "Kenin" print settings inserts a margin row of height
            ' KENIN_MARGIN_EX above everything, which moves the date row down by one.
            If CType(dtlTCL.S01, Integer) > 0 Then
                XlsCreator1.RowInsert(0, 1)
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 1)).RowHeight = KENIN_MARGIN_EX

                endRowNo = endRowNo + 1
            End If

            ' The print area covers at least 26 columns (0 to 25), or runs up to the date column
            ' when that is wider. Its rows go from the top to the date row, converted to a
            ' zero-based index. For a date column of 30, the columns printed are 0 to 29.
            If _OutPutDateCol < 26 Then
                XlsCreator1.PrintArea(0, 0, 25, endRowNo - 1)
            Else
                XlsCreator1.PrintArea(0, 0, _OutPutDateCol - 1, endRowNo - 1)
            End If

            ' The book is closed with True before its path is passed on, so ProcExcelKenin works
            ' on the saved file. The completion message appears only after that step returns.
            XlsCreator1.CloseBook(True)

            ProcExcelKenin(fileNmNew, dtlTCL)

            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.excel出力完了)
        End If

    End Sub
#End Region

#End Region

End Class
