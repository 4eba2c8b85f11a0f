' Builds an Excel workbook of per-student chart results from the form's current selections.
' ProcExcel shows a condition dialog, asks for a save path and hands off to one of three writers
' depending on the term combo and chkDisp1. MakeExcelFile1 opens the chosen book and copies sheet
' 0 once per student. It fills fifteen-row subject blocks with text, evaluations, rates and graph
' images, trims unused block rows, then deletes the 雛形 sheet and saves. All writers share the
' XlsCreator1 component, whose AppParams and UpdateWorkbook handler are set before OpenBook and
' whose handler is detached after CloseBook.
Imports ComDB.Pub
Imports ComDB.clsDBCL
Imports ComDB.clsDBSC
Imports ComDB.clsDBSY
Imports ComDB.clsDBTC
Imports ComDB.clsDBTP
Imports ComDB.clsDBTU
Imports ComDB.Row
Imports ComDB.MOJI
Imports ComDB.DBGlobal
Imports ComShare

Imports GrapeCity.ActiveReports

Imports System.Drawing.Printing
Imports System.Data.SqlClient

Imports ComChart
Imports AdvanceSoftware.ExcelCreator.Xls

Imports GrapeCity.ActiveReports.Document

Partial Public Class F_CHARTSINDAN
    Inherits ComControl.ComHimaFormC

    '---------------------------------------------------------------------
    ' シートテンプレート
    '---------------------------------------------------------------------

    Private Sub ProcExcel()

        ' The teacher function record is looked up for the global teacher id and year and handed
        ' to whichever writer runs, which passes it on through AppParams.
        Dim objTC_FNC As ComTeacher.TC_FNC
        objTC_FNC = G_TC.L_TC_FNC.FindData(ComShare.GL.clsGlobal.G_TeacherId, ComShare.GL.clsGlobal.G_Nen)

        ' A term value of 9 takes its own dialog, template and writer; every other value,
        ' including 0, goes through F_WHEREKAN1.
        If Me.cmbGaki.SelectedValue = 9 Then
            Using frm As New F_WHEREKAN2
                frm.C_TCN = C_TCN
                frm.C_CL = C_CL
                frm.JidoId = Me.lstJido.SelectedValue

                frm.Gaki = Me.cmbGaki.SelectedValue

                frm.GakusyuMode = chkDisp1.Checked
                frm.PrintMode = False

                ' Cancelling the dialog leaves before any save dialog appears, so nothing is
                ' written and no message is shown.
                If frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If

                Dim strTemplate As String
                Dim strFileName As String

                strTemplate = EXL_TMP_FILE7
                strFileName = ComShare.clsUtil.ExcelSaveFileDialog(Me, strTemplate, String.Format(EXL_SAVE_FILE, frm.ReportName))

                ' An empty name from the save dialog means nothing is exported; the completion
                ' message is shown only after a writer has run.
                If String.IsNullOrEmpty(strFileName) = False Then
                    MakeExcelFile3(strFileName, objTC_FNC, frm)

                    'メッセージBOX
                    ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.該当データの印刷完了)
                End If

            End Using
        Else
            Using frm As New F_WHEREKAN1
                frm.C_TCN = C_TCN
                frm.C_CL = C_CL
                frm.JidoId = Me.lstJido.SelectedValue

                frm.Gaki = Me.cmbGaki.SelectedValue

                frm.GakusyuMode = chkDisp1.Checked
                frm.PrintMode = False

                If frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If

                Dim strTemplate As String
                Dim strFileName As String
                strTemplate = EXL_TMP_FILE1
                ' chkDisp1 decides both the template and the writer, so the two must change
                ' together: checked pairs EXL_TMP_FILE1 with MakeExcelFile1, unchecked pairs
                ' EXL_TMP_FILE2 with MakeExcelFile2.
                If chkDisp1.Checked = False Then
                    strTemplate = EXL_TMP_FILE2
                End If
                strFileName = ComShare.clsUtil.ExcelSaveFileDialog(Me, strTemplate, String.Format(EXL_SAVE_FILE, frm.ReportName))

                If String.IsNullOrEmpty(strFileName) = False Then

                    If chkDisp1.Checked = True Then
                        MakeExcelFile1(strFileName, objTC_FNC, frm)
                    Else
                        MakeExcelFile2(strFileName, objTC_FNC, frm)
                    End If
                    'メッセージBOX
                    ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.該当データの印刷完了)
                End If

            End Using
        End If

    End Sub

    ''' <summary>
    ''' Writes one sheet per student and one fifteen-row block per data row; rows must arrive
    ''' grouped by JidoId, since only a change from the previous row's id starts a new sheet.
    ''' </summary>
    Private Sub MakeExcelFile1(ByVal strExcelName As String, ByVal TC_FNC As ComTeacher.TC_FNC, ByVal objFrm As F_WHEREKAN1)
        Dim sGaki As Boolean = False
        If Me.cmbGaki.SelectedValue = 0 Then
            sGaki = True
        End If

        '***********************************************************************

        Dim objCl_Info As ComClass.CL_INFO = C_CL.L_CL_INFO.FindData(Me.cmbClass.SelectedValue)

        ' AppParams and the handler are set before OpenBook so AdjustObjectsGakkiGakusyu receives
        ' the teacher record and the dialog; the handler is removed at the end so a later export
        ' does not attach it a second time.
        XlsCreator1.AppParams = New Object() {TC_FNC, objFrm}
        AddHandler XlsCreator1.UpdateWorkbook, AddressOf AdjustObjectsGakkiGakusyu
        XlsCreator1.OpenBook(strExcelName, "")

        Dim intRow As Integer, jidoId As String
        jidoId = String.Empty
        ' intRow is the first row of the current block; it starts at 2 and advances by 15, so a
        ' sheet's blocks start at 2, 17, 32, 47 and 62, and five blocks bring it to 77.
        intRow = 2
        Using dtb As DataTable = GetGakkiPrintDataSet(objFrm)
            For Each objrow As DataRow In dtb.Rows

                If jidoId <> objrow("JidoId").ToString Then
                    ' On a change of student the previous sheet's unused rows are trimmed. This is
                    ' skipped for the first student, while jidoId is still empty, and once five or
                    ' more blocks were filled. Example: two subjects leave intRow at 32, so
                    ' RowDelete gets start 31 and count 44.
                    If intRow < 77 AndAlso String.IsNullOrEmpty(jidoId) = False Then
                        XlsCreator1.RowDelete(intRow - 1, 76 - intRow)
                    End If

                    ' The width change runs before the copy, on the sheet still selected, so each
                    ' student's sheet is adjusted when the next student begins and the last one
                    ' after the loop.
                    If chkDisp3.Checked = False Then
                        XlsCreator1.Cell("A1").ColWidth = 24.57
                        XlsCreator1.Cell("D1").ColWidth = 0
                    End If

                    ' The new sheet is appended after all existing ones and selected by name, so
                    ' every later Cell call writes to it.
                    XlsCreator1.CopySheet(0, XlsCreator1.SheetCount, objrow("SheetName").ToString)
                    XlsCreator1.SheetNo = XlsCreator1.SheetNo2(objrow("SheetName").ToString)

                    jidoId = objrow("JidoId").ToString

                    intRow = 2
                End If

                ' These header cells are rewritten for every block of the same student with the
                ' same values.
                XlsCreator1.Cell("M1").Value = objrow("SeitoName").ToString

                XlsCreator1.Cell("A1").Value = objFrm.ReportName

                ' The term name is taken from the term chosen in the combo.
                If Me.cmbGaki.SelectedValue <> 0 Then
                    Dim sy_gaki As TaldeLix.SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, Me.cmbGaki.SelectedValue)
                    XlsCreator1.Cell("F1").Value = sy_gaki.NmGaki
                End If

                ' With chkDisp3 the block header shows the chosen average type; without it the
                ' average header and three cells of the block's second row are blanked.
                If chkDisp3.Checked = True Then
                    'ヘッダーに平均
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 0, 4)).Value = cmbAvgType.Text & vbCrLf & "平均"
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 1, 7)).Value = "'=" & cmbAvgType.Text & "平均到達率"
                Else
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 0, 4)).Value = String.Empty
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 1, 6)).Value = String.Empty
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 1, 7)).Value = String.Empty
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 1, 8)).Value = String.Empty
                End If

                '開始行
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 0, 1)).Value = objrow("SubjectNm").ToString

                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 2, 1)).Value = objrow("Kanten1").ToString
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 5, 1)).Value = objrow("Kanten2").ToString
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 8, 1)).Value = objrow("Kanten3").ToString

                ' Without PrintHyoka the evaluation cells keep the template's content and only the
                ' column header at offset 0 is cleared.
                If objFrm.PrintHyoka Then
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 2, 2)).Value = objrow("Hyoka1").ToString
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 5, 2)).Value = objrow("Hyoka2").ToString
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 8, 2)).Value = objrow("Hyoka3").ToString

                    XlsCreator1.SetHyokaColor(clsUtil.ExlR1C1ToA1(intRow + 2, 2))
                    XlsCreator1.SetHyokaColor(clsUtil.ExlR1C1ToA1(intRow + 5, 2))
                    XlsCreator1.SetHyokaColor(clsUtil.ExlR1C1ToA1(intRow + 8, 2))
                Else
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 0, 2)).Value = String.Empty
                End If

                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 2, 3)).Value = objrow("Totatsu1").ToString
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 5, 3)).Value = objrow("Totatsu2").ToString
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 2, 4)).Value = objrow("Average1").ToString
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 5, 4)).Value = objrow("Average2").ToString

                '学習指導
                If chkDisp3.Checked = False Then
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 8, 4)).Value = String.Empty
                End If

                'グラフをファイルとしてどこかに保存
                Dim objBarGraph As ComChart.BarGraph
                ' Each bar graph is drawn only when its rate text is non-empty; only emptiness is
                ' checked, so text that CInt cannot convert raises an exception. The image is
                ' placed over columns 5 to 7 on the row passed to Pos, e.g. intRow 17 gives row
                ' 19.
                If String.IsNullOrEmpty(objrow("Totatsu1").ToString) = False Then
                    objBarGraph = New ComChart.BarGraph
                    objBarGraph.Size = New Size(464, 68)
                    objBarGraph.ReportMode = True

                    Dim drawing As New AdvanceSoftware.ExcelCreator.Xls.Drawing(XlsCreator1)
                    XlsCreator1.Pos(5, (intRow + 3) - 1, 7, (intRow + 3) - 1)

                    objBarGraph.Value = CInt(objrow("Totatsu1").ToString)

                    ' The average marker needs both chkDisp3 and a non-empty average value.
                    If String.IsNullOrEmpty(objrow("Average1").ToString) = False Then
                        objBarGraph.ShowAverage = chkDisp3.Checked
                        objBarGraph.AverageValue = CInt(objrow("Average1").ToString)
                    Else
                        objBarGraph.ShowAverage = False
                    End If

                    ' The colour is chosen by subject code and the kanten code from
                    ' clsUtil.GetKanten; the second graph uses C_思判表 where this one uses C_知技.
                    objBarGraph.FillColor = G_SY.L_SY_GRAPH_COLOR.GetColor(CInt(objrow("SubjectCd")), clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0), 0)
                    objBarGraph.FrameColor = System.Drawing.Color.Black
                    drawing.AddImage(objBarGraph.CreateImage)
                End If

                If String.IsNullOrEmpty(objrow("Totatsu2").ToString) = False Then
                    objBarGraph = New ComChart.BarGraph
                    objBarGraph.Size = New Size(464, 68)
                    objBarGraph.ReportMode = True

                    Dim drawing As New AdvanceSoftware.ExcelCreator.Xls.Drawing(XlsCreator1)
                    XlsCreator1.Pos(5, (intRow + 6) - 1, 7, (intRow + 6) - 1)

                    objBarGraph.Value = CInt(objrow("Totatsu2").ToString)

                    If String.IsNullOrEmpty(objrow("Average2").ToString) = False Then
                        objBarGraph.ShowAverage = chkDisp3.Checked
                        objBarGraph.AverageValue = CInt(objrow("Average2").ToString)
                    Else
                        objBarGraph.ShowAverage = False
                    End If

                    objBarGraph.FillColor = G_SY.L_SY_GRAPH_COLOR.GetColor(CInt(objrow("SubjectCd")), clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0), 0)
                    objBarGraph.FrameColor = System.Drawing.Color.Black
                    drawing.AddImage(objBarGraph.CreateImage)
                End If


                ' The attitude graph is drawn whenever chkKanitai is checked, with no data check,
                ' using the global G_Gaki and the current jidoId; it spans columns 5 to 6 only.
                If chkKanitai.Checked = True Then
                    'グラフをファイルとしてどこかに保存
                    Dim objTaidoGraph As ComChart.TaidoGraph
                    objTaidoGraph = New ComChart.TaidoGraph
                    objTaidoGraph.Size = New Size(464, 68)
                    objTaidoGraph.ReportMode = True

                    Dim drawing As New AdvanceSoftware.ExcelCreator.Xls.Drawing(XlsCreator1)
                    XlsCreator1.Pos(5, (intRow + 9) - 1, 6, (intRow + 9) - 1)
                    drawing.AddImage(objTaidoGraph.CreateImage(G_SY, C_TCN, C_CL, ComShare.GL.clsGlobal.G_Gaki, jidoId, CInt(objrow("SubjectCd").ToString)))

                Else
                    ' When unchecked, rows at offsets 8 to 10 get zero height, hiding the third
                    ' aspect's label, evaluation and guidance text written at offset 8.
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 8, 1)).RowHeight = 0#
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 9, 1)).RowHeight = 0#
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 10, 1)).RowHeight = 0#
                End If

                'グラフをファイルとしてどこかに保存
                If String.IsNullOrEmpty(objrow("Totatsu4").ToString) = False Then
                    Dim objBarGraph4 As ComChart.BarGraph
                    objBarGraph4 = New ComChart.BarGraph
                    objBarGraph4.Size = New Size(464, 68)
                    objBarGraph4.ReportMode = True

                    Dim drawing As New AdvanceSoftware.ExcelCreator.Xls.Drawing(XlsCreator1)
                    XlsCreator1.Pos(5, (intRow + 12) - 1, 7, (intRow + 12) - 1)

                    objBarGraph4.Value = CInt(objrow("Totatsu4").ToString)

                    If String.IsNullOrEmpty(objrow("Average4").ToString) = False Then
                        objBarGraph4.ShowAverage = chkDisp3.Checked
                        objBarGraph4.AverageValue = CInt(objrow("Average4").ToString)
                    Else
                        objBarGraph4.ShowAverage = False
                    End If

                    ' The fourth graph passes 99 where the others pass a GetKanten result to
                    ' choose the colour.
                    objBarGraph4.FillColor = G_SY.L_SY_GRAPH_COLOR.GetColor(CInt(objrow("SubjectCd")), 99, 0)
                    objBarGraph4.FrameColor = System.Drawing.Color.Black
                    drawing.AddImage(objBarGraph4.CreateImage)
                End If

                ' Guidance texts go in column 10 at offsets 2, 5, 8 and 11, the same rows as the
                ' matching aspect labels.
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 2, 10)).Value = objrow("Gakusyu1").ToString
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 5, 10)).Value = objrow("Gakusyu2").ToString
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 8, 10)).Value = objrow("Gakusyu3").ToString
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow + 11, 10)).Value = objrow("Gakusyu4").ToString

                ' Moves to the next 15-row block on the same sheet.
                intRow += 15

            Next
        End Using

        '余白行を削除
        If intRow < 77 Then
            XlsCreator1.RowDelete(intRow - 1, 76 - intRow)
        End If

        If chkDisp3.Checked = False Then
            XlsCreator1.Cell("A1").ColWidth = 24.57
            XlsCreator1.Cell("D1").ColWidth = 0
        End If

        ' The 雛形 sheet is deleted only after all copies are made, and sheet 0 is made active, so
        ' the saved book opens on the first remaining sheet.
        XlsCreator1.DeleteSheet(XlsCreator1.SheetNo2("雛形"), 1)
        XlsCreator1.ActiveSheet = 0

        '***********************************************************************

        XlsCreator1.CloseBook(True)
        RemoveHandler XlsCreator1.UpdateWorkbook, AddressOf AdjustObjectsGakkiGakusyu

    End Sub

End Class
