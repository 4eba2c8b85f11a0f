' Exports the subject-remarks list for the current class to an Excel workbook built from a
' template. The rows come from GetPrintData and are written into the sheet with XlsCreator1:
' header cells first, then one sheet row per record, then borders and an output-date footer. The
' footer's column is kept in intRowPageBreakF for a second pass. When the print default's S01 is
' above zero, that pass reopens the saved file through Excel Interop. It adds labelled text boxes
' in a new top row and sets the print title rows, then releases every COM object and ends the
' Excel process.
Imports System.Data.OleDb
Imports ComBase
Imports ComDB
Imports ComDB.clsDBCommon
Imports ComDB.DBGlobal
Imports ComTeacher
Imports ComShare
Imports ComShare.clsCommon
Imports ComShare.clsSql
Imports ComShare.clsReports
Imports ComShare.GL.clsGlobal
Imports ComDialog
Imports ComReport.clsComReportMethod
Imports ComReport
Imports ComShare.CS
Imports Excel = Microsoft.Office.Interop.Excel

Partial Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC

    '===============================================================================
    ' 機能      : Excel作成処理 
    '
    ' 返り値    : なし 
    '
    ' 機能説明  : 教科別所見一覧をExcelファイルに出力する
    '===============================================================================
    ' 教科別所見一覧（Excel出力）
    Private Overloads Sub ProcExcel2()
        '出力条件を取得
        Dim cErr As ComTeacher.TC_PRINT_DEFAULT = Nothing
        '処理選択（指導要録・通知票）
        If _ExecMode = 起動モード.指導要録 OrElse _
           _ExecMode = 起動モード.指導要録特別支援 OrElse _
           _ExecMode = 起動モード.指導要録道徳 Then
            '指導要録・特別支援学級用指導要録
            cErr = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        Else
            ' Report-card modes use the "Kenin" defaults. The result's S01 is read as a count of
            ' boxes, and S02 to S06 supply the text for boxes 1 to 5.
            cErr = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
        End If
        ' The Using block disposes the table on every exit path, including the early Exit Sub
        ' calls below.
        Using dgSyoken As DataTable = GetPrintData(cErr)
            ' With no rows there is nothing to write, so the method returns before the save dialog
            ' and without the completion message.
            If dgSyoken.Rows.Count = 0 Then
                Exit Sub
            End If


            Dim strTempName As String = String.Empty
            Dim strFileName As String
            Dim strOutDirF As String
            Dim strKyoukaName As String = String.Empty
            ' Class prefix for the file name. For example, Nen 3 and Kumi 2 give "3年2組_".
            Dim strCalssName As String = C_CL.D_CL_INFO.Nen & "年" & C_CL.D_CL_INFO.Kumi & "組_"

            '出力するExcelテンプレート選択（学期別・全学期）
            If _DISP1 = True Then
                '学期別
                strTempName = EXL_TMP_FILE2
                ' The per-term file name includes the current term's name looked up for the
                ' school's term system, plus the subject chosen in cmbKyouka.
                strKyoukaName = "【" & G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki & "】教科別所見(" & Me.cmbKyouka.Text & ").xlsx"
            Else
                '全学期 
                strTempName = EXL_TMP_FILE_ALL2
                strKyoukaName = "【全学期】教科別所見(" & Me.cmbKyouka.Text & ").xlsx"
            End If
            strFileName = strCalssName & strKyoukaName
            ' The dialog receives the template name and the proposed file name and returns the
            ' chosen path. That path is opened by both XlsCreator1 and the Interop pass.
            strOutDirF = clsUtil.ExcelSaveFileDialog(Me, strTempName, strFileName)

            ' An empty path ends the export quietly, with no file written and no message.
            If String.IsNullOrEmpty(strOutDirF) Then
                Exit Sub
            End If
            XlsCreator1.OpenBook(strOutDirF, "")
            ' The template must contain a sheet named after the class in the first row. The same
            ' name is used again to find the worksheet in the Interop pass.
            XlsCreator1.SheetName = dgSyoken.Rows(0)("ClassName").ToString 'シート選択
            XlsCreator1.Cell("A1").Value = dgSyoken.Rows(0)("Title").ToString()

            If _DISP1 = True Then
                If G_Gaki = 9 Then
                    XlsCreator1.Cell("D1").Value = dgSyoken.Rows(0)("ClassName").ToString() & "    年　間"

                Else
                    XlsCreator1.Cell("D1").Value = dgSyoken.Rows(0)("ClassName").ToString() & "    " & G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki

                End If
                ' The alignment is cast from a raw enum value, not a named member.
                XlsCreator1.Cell("D1").Attr.HorizontalAlignment = CType(21, AdvanceSoftware.ExcelCreator.HorizontalAlignment)
                XlsCreator1.Cell("D2").Value = dgSyoken.Rows(0)("GakkiName").ToString()
            Else
                XlsCreator1.Cell("D1").Value = dgSyoken.Rows(0)("ClassName").ToString()
                XlsCreator1.Cell("D2").Value = dgSyoken.Rows(0)("GakkiName1").ToString()
                XlsCreator1.Cell("E2").Value = dgSyoken.Rows(0)("GakkiName2").ToString()
                ' The third term's header cell F2 is filled only under the three-term system.
                ' Otherwise F is handled later by the column delete.
                If G_TC.D_TC_INFO.Gakisei = clsCst.学期制.三学期制.ToID() Then '三学期制なら
                    XlsCreator1.Cell("F2").Value = dgSyoken.Rows(0)("GakkiName3").ToString()

                End If

            End If

            ' iMOJI is the current sheet row. Data starts at row 3, under the title and header
            ' rows.
            Dim iMOJI As Integer
            iMOJI = 3
            Dim intRowPageBreak As Integer
            Dim dr As DataRow
            Dim intRowPageBreakF As Integer
            ' Each record becomes one sheet row. Per-term mode fills columns A to D, and all-term
            ' mode fills A to E, or A to F for three terms.
            For Each dr In dgSyoken.Rows
                XlsCreator1.Cell(String.Concat("A", iMOJI.ToString())).Value = dr("MeiboNo").ToString()
                XlsCreator1.Cell(String.Concat("B", iMOJI.ToString())).Value = dr("JidoNm").ToString()
                XlsCreator1.Cell(String.Concat("C", iMOJI.ToString())).Value = dr("HYOKAKOMOKU").ToString()
                If _DISP1 = True Then
                    XlsCreator1.Cell(String.Concat("D", iMOJI.ToString())).Value = dr("HYOKA").ToString()
                Else
                    XlsCreator1.Cell(String.Concat("D", iMOJI.ToString())).Value = dr("HYOKA1").ToString()
                    XlsCreator1.Cell(String.Concat("E", iMOJI.ToString())).Value = dr("HYOKA2").ToString()
                    If G_TC.D_TC_INFO.Gakisei = clsCst.学期制.三学期制.ToID() Then '三学期制なら
                        XlsCreator1.Cell(String.Concat("F", iMOJI.ToString())).Value = dr("HYOKA3").ToString()
                    End If
                End If
                Dim iRow2 As Integer
                ' iRow2 is the 1-based record number, since row 3 holds record 1.
                iRow2 = iMOJI - 2
                ' Every fifth record and the last record get a thin bottom border, and all others
                ' a hair line. With 12 records, records 5, 10 and 12 get thin lines.
                If iRow2 Mod 5 = 0 Then
                    intRowPageBreak = 1
                ElseIf iRow2 = dgSyoken.Rows.Count Then
                    intRowPageBreak = 1
                Else
                    intRowPageBreak = 2
                End If

                ' The border spans columns 1 to 4 in per-term mode and 1 to 6 in all-term mode.
                If intRowPageBreak = 1 Then
                    If _DISP1 = True Then
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(iMOJI, 1, iMOJI, 4)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Else
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(iMOJI, 1, iMOJI, 6)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    End If
                Else
                    If _DISP1 = True Then
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(iMOJI, 1, iMOJI, 4)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Else
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(iMOJI, 1, iMOJI, 6)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    End If
                End If
                iMOJI = iMOJI + 1

            Next
            '個人線を描画
            'Excel枠
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 1, iMOJI - 1, 1)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            ' After the loop iMOJI is one past the last data row, so these vertical lines run from
            ' row 3 to row iMOJI-1. Column A gets a thin left edge, and A and B get hair right
            ' edges. From C onward the right edges are thin.
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 1, iMOJI - 1, 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 2, iMOJI - 1, 2)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 3, iMOJI - 1, 3)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

            ' Each term column used by the current mode gets a thin right edge.
            If _DISP1 = True Then
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 4, iMOJI - 1, 4)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            Else
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 4, iMOJI - 1, 4)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 5, iMOJI - 1, 5)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 6, iMOJI - 1, 6)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            End If

            ' intRowPageBreakF ends up as the last used column number: 4 for per-term, 6 for three
            ' terms, 5 for two terms. The box placement below reads it.
            intRowPageBreakF = -1
            If _DISP1 = True Then
                ' The output date goes one row below the blank row that follows the data, in the
                ' rightmost used column. Both rows are set to height 13.5.
                XlsCreator1.Cell("D" & (iMOJI + 1).ToString()).Value = dgSyoken.Rows(0)("OutputDate").ToString()
                XlsCreator1.Cell("D" & (iMOJI + 1).ToString()).Attr.FontPoint = 11
                XlsCreator1.Cell("D" & (iMOJI + 1).ToString()).Attr.FontStyle = AdvanceSoftware.ExcelCreator.FontStyle.Bold
                XlsCreator1.Cell("D" & (iMOJI + 1).ToString()).Attr.HorizontalAlignment = CType(23, AdvanceSoftware.ExcelCreator.HorizontalAlignment)
                XlsCreator1.Cell("D" & iMOJI.ToString()).RowHeight = 13.5
                XlsCreator1.Cell("D" & (iMOJI + 1).ToString()).RowHeight = 13.5
                intRowPageBreakF = 4


            Else
                ' In all-term mode the footer column depends on the term system: F for three
                ' terms, E after the column is removed otherwise.
                If G_TC.D_TC_INFO.Gakisei = clsCst.学期制.三学期制.ToID() Then '三学期制なら
                    XlsCreator1.Cell("F" & (iMOJI + 1).ToString()).Value = dgSyoken.Rows(0)("OutputDate").ToString()
                    XlsCreator1.Cell("F" & (iMOJI + 1).ToString()).Attr.FontPoint = 11
                    XlsCreator1.Cell("F" & (iMOJI + 1).ToString()).Attr.FontStyle = AdvanceSoftware.ExcelCreator.FontStyle.Bold
                    XlsCreator1.Cell("F" & (iMOJI + 1).ToString()).Attr.HorizontalAlignment = CType(23, AdvanceSoftware.ExcelCreator.HorizontalAlignment)
                    XlsCreator1.Cell("F" & iMOJI.ToString()).RowHeight = 13.5
                    XlsCreator1.Cell("F" & (iMOJI + 1).ToString()).RowHeight = 13.5
                    intRowPageBreakF = 6
                Else
                    ' Without a third term, one column is deleted from the template. D and E are
                    ' then widened to the same width for the two remaining terms.
                    XlsCreator1.ColumnDelete(5, 1)
                    XlsCreator1.Cell("D1").ColWidth = 49.32
                    XlsCreator1.Cell("E1").ColWidth = 49.32
                    XlsCreator1.Cell("E" & (iMOJI + 1).ToString()).Value = dgSyoken.Rows(0)("OutputDate").ToString()
                    XlsCreator1.Cell("E" & (iMOJI + 1).ToString()).Attr.FontPoint = 11
                    XlsCreator1.Cell("E" & (iMOJI + 1).ToString()).Attr.FontStyle = AdvanceSoftware.ExcelCreator.FontStyle.Bold
                    XlsCreator1.Cell("E" & (iMOJI + 1).ToString()).Attr.HorizontalAlignment = CType(23, AdvanceSoftware.ExcelCreator.HorizontalAlignment)
                    XlsCreator1.Cell("E" & iMOJI.ToString()).RowHeight = 13.5
                    XlsCreator1.Cell("E" & (iMOJI + 1).ToString()).RowHeight = 13.5
                    intRowPageBreakF = 5
                End If

            End If

            ' When boxes are requested, a row is inserted at the very top and sized by
            ' KENIN_MARGIN_EX. This pushes the title and header down to rows 2 and 3.
            If CInt(cErr.S01) > 0 Then
                XlsCreator1.RowInsert(0, 1)
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, 1)).RowHeight = KENIN_MARGIN_EX
            End If
            ' The workbook is saved and closed here, because the text boxes and print titles are
            ' added afterwards through Excel Interop on the saved file.
            XlsCreator1.CloseBook(True)

            ' 印刷タイトル生成
            Dim xlsAct As Excel.Application = Nothing
            ' These COM references are kept in variables so the Finally block can release each
            ' one.
            Dim xlsBooks As Excel.Workbooks = Nothing
            Dim xlsBook As Excel.Workbook = Nothing
            Dim xlsSheets As Excel.Sheets = Nothing
            Dim xlWs As Excel.Worksheet = Nothing
            Dim xlsRange As Excel.Range = Nothing
            Dim xlsBefIDList As ArrayList = Nothing
            Dim xlsActIDList As ArrayList = Nothing
            ' The Interop pass runs only when S01 is above zero. Otherwise the file written by
            ' XlsCreator1 is final.
            If CInt(cErr.S01) > 0 Then
                Try
                    'Excelを終了確認用にプロセスID一覧を取得
                    xlsBefIDList = clsExcel.GetProcessIdList()

                    'Excelを起動
                    xlsAct = New Excel.Application

                    '起動後のプロセスID一覧を取得
                    xlsActIDList = clsExcel.GetProcessIdList()

                    xlsBooks = xlsAct.Workbooks
                    xlsBook = xlsBooks.Open(strOutDirF)
                    xlsSheets = xlsBook.Worksheets

                    ' Screen updating is switched off while shapes are added and switched back on
                    ' after the save.
                    xlsAct.ScreenUpdating = False

                    ' The sheet is found by the same class name that XlsCreator1 selected.
                    xlWs = xlsSheets.Item(dgSyoken.Rows(0)("ClassName").ToString)

                    xlsRange = xlWs.Cells

                    If CInt(cErr.S01) > 0 Then
                        Dim sakaiLineLeft As Integer
                        ' The first box's left edge is one box width plus one point left of the
                        ' column after the last used one. If that column starts at 300, the box
                        ' spans 251 to 299.
                        sakaiLineLeft = CInt(CType(xlsRange(1, intRowPageBreakF + 1), Excel.Range).Left.ToString()) - 48 - 1
                        ' Pages are counted down, and each box moves 48 further left. So page 1
                        ' ends up leftmost and the last page sits next to the data area.
                        For iPage As Integer = CInt(cErr.S01) To 1 Step -1
                            Dim txtNo As Excel.Shape
                            Dim txtPage As Excel.Shape
                            ' Each step adds a 16-high label box at the top of the inserted row
                            ' and a 48-high box directly below it, both 48 wide.
                            txtNo = xlWs.Shapes.AddTextbox(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, sakaiLineLeft, 0, 48, 16)
                            txtPage = xlWs.Shapes.AddTextbox(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, sakaiLineLeft, 16, 48, 16 * 3)
                            Try

                                Dim strKENIN As String = String.Empty
                                ' Only pages 1 to 5 have label text. A larger S01 produces boxes
                                ' with an empty label.
                                Select Case iPage
                                    Case 1
                                        strKENIN = cErr.S02
                                    Case 2
                                        strKENIN = cErr.S03
                                    Case 3
                                        strKENIN = cErr.S04
                                    Case 4
                                        strKENIN = cErr.S05
                                    Case 5
                                        strKENIN = cErr.S06

                                End Select
                                ' The label is centred with zero side margins at size 7 so it fits
                                ' the 48-point box.
                                txtNo.TextFrame.Characters.Text = strKENIN
                                Dim shpFont As Excel.Font = txtNo.TextFrame.Characters.Font()
                                shpFont.Name = "ＭＳ ゴシック"
                                shpFont.FontStyle = "標準"
                                shpFont.Size = 7
                                shpFont = Nothing
                                txtNo.TextFrame.MarginLeft = 0
                                txtNo.TextFrame.MarginRight = 0
                                txtNo.TextFrame.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                                txtNo.TextFrame.VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                            Finally
                                ' Both shapes are released on every iteration, even if setting the
                                ' text fails, so no COM reference outlives its loop pass.
                                If txtNo IsNot Nothing Then
                                    clsExcel.ReleaseComObject(txtNo)
                                End If
                                If txtPage IsNot Nothing Then
                                    clsExcel.ReleaseComObject(txtPage)
                                End If

                            End Try
                            sakaiLineLeft = sakaiLineLeft - 48
                        Next

                        ' The title and header rows, now at 2 and 3 after the insert, repeat on
                        ' every printed page.
                        xlWs.PageSetup.PrintTitleRows = "$2:$3"

                    End If

                    xlsBook.Save()

                    xlsAct.ScreenUpdating = True


                Catch ex As System.Exception
                    ' The exception goes to the caller after the Finally block has released Excel.
                    ' The completion message is then skipped.
                    Throw ex

                Finally
                    ' COM objects are released in reverse order of acquisition: range, sheet,
                    ' sheet collection, workbook, workbook collection, application.
                    If xlsRange IsNot Nothing Then
                        clsExcel.ReleaseComObject(xlsRange)
                    End If
                    If xlWs IsNot Nothing Then
                        clsExcel.ReleaseComObject(xlWs)
                    End If
                    If xlsSheets IsNot Nothing Then
                        clsExcel.ReleaseComObject(xlsSheets)
                    End If

                    If xlsBook IsNot Nothing Then
                        ' The book is closed without saving because it was already saved above.
                        xlsBook.Close(False)
                        clsExcel.ReleaseComObject(xlsBook)
                    End If
                    If xlsBooks IsNot Nothing Then
                        clsExcel.ReleaseComObject(xlsBooks)
                    End If

                    If xlsAct IsNot Nothing Then
                        xlsAct.Quit()
                        clsExcel.ReleaseComObject(xlsAct)
                    End If

                    ' The process ID lists taken before and after starting Excel are passed here
                    ' once the application has quit.
                    Call clsExcel.EndProcess(xlsBefIDList, xlsActIDList)

                End Try

            End If

            ' The completion message appears only after the workbook is fully written. The early
            ' exits for no data or no path skip it.
            Call ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.出力完了)
        End Using

    End Sub

End Class
