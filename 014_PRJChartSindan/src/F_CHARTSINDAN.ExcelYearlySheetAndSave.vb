Option Strict Off
Option Explicit On

Imports ComShare
Imports ComDB.DBGlobal
Imports Microsoft.Office.Interop

Partial Public Class F_CHARTSINDAN
    Inherits ComControl.ComHimaFormC

#Region "帳票作成（3:教科ごと)"

    Private Sub MakeExcelFile3(ByVal strExcelName As String, ByVal TC_FNC As ComTeacher.TC_FNC, ByVal objFrm As F_WHEREKAN2)
        Dim ClassInfo As ComClass.CL_INFO = C_CL.L_CL_INFO.FindData(Me.cmbClass.SelectedValue)
        '教科
        Dim KanjiArr() As Integer = {1, 2, 3, 9}

        With XlsCreator1
            'AppSpread出力パラメーターを設定
            .AppParams = New Object() {TC_FNC, objFrm}
            AddHandler XlsCreator1.UpdateWorkbook, AddressOf AdjustObjectsNenkan
            'エクセルを開く
            .OpenBook(strExcelName, "")

            'データの取得
            Dim row As Integer = 5
            Using tblPnt As DataTable = GetNenkanPrintDataSet(objFrm)

                Dim preJidoID As String = String.Empty
                For Each drPnt As DataRow In tblPnt.Rows
                    If preJidoID <> drPnt("JidoId").ToString Then
                        If row < 50 Then
                            If Not String.IsNullOrEmpty(preJidoID) Then
                                .RowDelete(row - 1, 50 - row)
                            End If
                        End If
                        .CopySheet(0, .SheetCount, drPnt("SheetName").ToString)
                        .SheetNo = .SheetNo2(drPnt("SheetName").ToString)
                        .Cell("T1").Value = drPnt("SeitoName").ToString
                        .Cell("A1").Value = objFrm.ReportName

                        Dim gakuFirst As TaldeLix.SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, 1)
                        Dim gakuSecond As TaldeLix.SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, 2)
                        Dim gakuThird As TaldeLix.SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, 3)

                        .Cell("C4").Value = gakuFirst.NmGaki.Substring(0, 1)
                        .Cell("D4").Value = gakuSecond.NmGaki.Substring(0, 1)
                        If Not String.IsNullOrEmpty(gakuThird.NmGaki) Then
                            .Cell("E4").Value = gakuThird.NmGaki.Substring(0, 1)
                        End If
                        .Cell("H4").Value = gakuFirst.NmGaki
                        .Cell("K4").Value = gakuSecond.NmGaki
                        .Cell("N4").Value = gakuThird.NmGaki
                        If chkDisp3.Checked Then
                            Select Case cmbAvgType.SelectedIndex
                                Case 0 : .Cell("R3").Value = "'=学級平均到達率"
                                Case 1 : .Cell("R3").Value = "'=学年平均到達率"
                                Case 2 : .Cell("R3").Value = "'=全国平均到達率"
                            End Select
                        Else
                            .Cell("O3").Value = ""
                            .Cell("R3").Value = ""
                        End If
                        preJidoID = drPnt("JidoId").ToString
                        row = 5
                    End If

                    .Cell(clsUtil.ExlR1C1ToA1(row + 0, 1)).RowHeight = 1.0
                    .Cell(clsUtil.ExlR1C1ToA1(row + 2, 1)).RowHeight = 1.0
                    .Cell(clsUtil.ExlR1C1ToA1(row + 3, 1)).RowHeight = 1.0
                    .Cell(clsUtil.ExlR1C1ToA1(row + 5, 1)).RowHeight = 1.0
                    .Cell(clsUtil.ExlR1C1ToA1(row + 6, 1)).RowHeight = 1.0
                    .Cell(clsUtil.ExlR1C1ToA1(row + 8, 1)).RowHeight = 1.0

                    .Cell(clsUtil.ExlR1C1ToA1(row, 1)).Value = drPnt("SubjectNm").ToString
                    .Cell(clsUtil.ExlR1C1ToA1(row + 0, 2)).Value = drPnt("Kanten1").ToString
                    .Cell(clsUtil.ExlR1C1ToA1(row + 3, 2)).Value = drPnt("Kanten2").ToString
                    .Cell(clsUtil.ExlR1C1ToA1(row + 6, 2)).Value = drPnt("Kanten3").ToString
                    '表
                    For ii As Integer = 0 To 2
                        .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 3)).Value = drPnt("Hyoka" & (ii + 1).ToString & "1").ToString
                        .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 4)).Value = drPnt("Hyoka" & (ii + 1).ToString & "2").ToString
                        .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 5)).Value = drPnt("Hyoka" & (ii + 1).ToString & "3").ToString
                        .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 6)).Value = drPnt("Hyoka" & (ii + 1).ToString & "9").ToString
                        Dim dat As String = drPnt("Hyoka" & (ii + 1).ToString & "1").ToString
                        '知識理解
                        If dat = "A" Then
                            .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 3)).Attr.FontColor = clsUtil.ExlColorChg(CLR_A)
                        ElseIf dat = "B" Then
                            .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 3)).Attr.FontColor = clsUtil.ExlColorChg(CLR_B)
                        Else
                            .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 3)).Attr.FontColor = clsUtil.ExlColorChg(CLR_C)
                        End If
                        dat = drPnt("Hyoka" & (ii + 1).ToString & "2").ToString
                        '思考力 
                        If dat = "A" Then
                            .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 4)).Attr.FontColor = clsUtil.ExlColorChg(CLR_A)
                        ElseIf dat = "B" Then
                            .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 4)).Attr.FontColor = clsUtil.ExlColorChg(CLR_B)
                        Else
                            .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 4)).Attr.FontColor = clsUtil.ExlColorChg(CLR_C)
                        End If
                        dat = drPnt("Hyoka" & (ii + 1).ToString & "3").ToString
                        '技能表現
                        If dat = "A" Then
                            .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 5)).Attr.FontColor = clsUtil.ExlColorChg(CLR_A)
                        ElseIf dat = "B" Then
                            .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 5)).Attr.FontColor = clsUtil.ExlColorChg(CLR_B)
                        Else
                            .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 5)).Attr.FontColor = clsUtil.ExlColorChg(CLR_C)
                        End If
                        dat = drPnt("Hyoka" & (ii + 1).ToString & "9").ToString
                        '総合評価 
                        If dat = "A" Then
                            .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 6)).Attr.FontColor = clsUtil.ExlColorChg(CLR_A)
                        ElseIf dat = "B" Then
                            .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 6)).Attr.FontColor = clsUtil.ExlColorChg(CLR_B)
                        Else
                            .Cell(clsUtil.ExlR1C1ToA1(row + ii * 3, 6)).Attr.FontColor = clsUtil.ExlColorChg(CLR_C)
                        End If
                    Next

                    '棒グラフ
                    For iii As Integer = 0 To 1
                        'グラフ出力
                        Dim col As Integer = 9
                        For Each ikanji As Integer In {1, 2, 3, 9}
                            If Not String.IsNullOrEmpty(drPnt("Totatsu" & (iii + 1).ToString & ikanji.ToString).ToString) Then
                                Dim GraphPrint As New ComChart.BarGraph
                                GraphPrint.Size = New Size(248, 72)
                                GraphPrint.ReportMode = True
                                Dim CGraph As New AdvanceSoftware.ExcelCreator.Xls.Drawing(XlsCreator1)
                                XlsCreator1.Pos(col - 1, row + iii * 3 + 1 - 1)
                                GraphPrint.Value = drPnt("Totatsu" & (iii + 1).ToString & ikanji.ToString).ToString
                                If Not String.IsNullOrEmpty(drPnt("Average" & (iii + 1).ToString & ikanji.ToString).ToString) Then
                                    GraphPrint.ShowAverage = chkDisp3.Checked
                                    GraphPrint.AverageValue = drPnt("Average" & (iii + 1).ToString & ikanji.ToString).ToString
                                Else
                                    GraphPrint.ShowAverage = False
                                End If
                                If iii = 0 Then
                                    GraphPrint.FillColor = G_SY.L_SY_GRAPH_COLOR.GetColor(drPnt("SubjectCd"), ComShare.clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0), 0)
                                    GraphPrint.FrameColor = Color.Black
                                Else
                                    GraphPrint.FillColor = G_SY.L_SY_GRAPH_COLOR.GetColor(drPnt("SubjectCd"), ComShare.clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0), 0)
                                    GraphPrint.FrameColor = Color.Black
                                End If
                                CGraph.AddImage(GraphPrint.CreateImage)
                            End If
                            col += 3
                        Next
                    Next

                    '評価価値グラフ
                    If chkKanitai.Checked Then
                        Dim col As Integer = 9
                        For Each ikanji As Integer In {1, 2, 3}
                            Dim GraphPrint As New ComChart.TaidoGraph
                            GraphPrint.Size = New Size(248, 72)
                            GraphPrint.ReportMode = True
                            Dim CGraph As New AdvanceSoftware.ExcelCreator.Xls.Drawing(XlsCreator1)
                            XlsCreator1.Pos(col - 1, row + 6 + 1 - 1)
                            'データ設定
                            Dim img As Image = GraphPrint.CreateImage(G_SY, C_TCN, C_CL, ikanji, preJidoID, drPnt("SubjectCd").ToString)
                            CGraph.AddImage(img)
                            col += 3
                        Next
                    Else
                        .Cell(clsUtil.ExlR1C1ToA1(row + 6, 1)).RowHeight = 0.0
                        .Cell(clsUtil.ExlR1C1ToA1(row + 7, 1)).RowHeight = 0.0
                        .Cell(clsUtil.ExlR1C1ToA1(row + 8, 1)).RowHeight = 0.0
                    End If

                    .Cell(clsUtil.ExlR1C1ToA1(row, 20)).Value = drPnt("Sindan").ToString
                    row += 9
                Next
            End Using

            If row < 50 Then
                .RowDelete(row - 1, 50 - row)
            End If

            'テンプレートシート削除
            .DeleteSheet(.SheetNo2("雛形"), 1)
            .ActiveSheet = 0
            .CloseBook(True)
            RemoveHandler XlsCreator1.UpdateWorkbook, AddressOf AdjustObjectsNenkan
        End With


    End Sub

    Private Sub AdjustObjectsGakkiGakusyu(ByVal xlsBook As Microsoft.Office.Interop.Excel.Workbook, ByVal AppParams() As Object)

        Dim xlsSheets As Microsoft.Office.Interop.Excel.Sheets = Nothing

        Dim TC_FNC As ComTeacher.TC_FNC = AppParams(0)
        Dim objFrm As F_WHEREKAN1 = AppParams(1)

        xlsSheets = xlsBook.Worksheets
        For index1 As Integer = 1 To xlsSheets.Count
            Dim xlsSheet As Microsoft.Office.Interop.Excel.Worksheet
            xlsSheet = xlsSheets.Item(index1)
            xlsSheet.Activate()
            xlsSheet.Unprotect()
            If Not chkDisp3.Checked Then
                xlsSheet.Shapes.Item("Line 6").Delete()
            End If
            '位置調整
            MoveChartLabel1(xlsSheet, TC_FNC, objFrm)
            xlsSheet.Protect(DrawingObjects:=True, Contents:=False, Scenarios:=True)

            If System.Runtime.InteropServices.Marshal.IsComObject(xlsSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlsSheet)
            xlsSheet = Nothing
        Next
        xlsSheets(1).Activate()
        xlsBook.Save()
        If System.Runtime.InteropServices.Marshal.IsComObject(xlsSheets) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlsSheets)
        xlsSheets = Nothing

    End Sub
    Private Sub AdjustObjectsGakkiTwoColumns(ByVal xlsBook As Microsoft.Office.Interop.Excel.Workbook, ByVal AppParams() As Object)

        Dim xlsSheets As Microsoft.Office.Interop.Excel.Sheets = Nothing

        Dim TC_FNC As ComTeacher.TC_FNC = AppParams(0)
        Dim objFrm As F_WHEREKAN1 = AppParams(1)

        xlsSheets = xlsBook.Worksheets
        For index1 As Integer = 1 To xlsSheets.Count
            Dim xlsSheet As Microsoft.Office.Interop.Excel.Worksheet
            xlsSheet = xlsSheets.Item(index1)
            xlsSheet.Activate()
            xlsSheet.Unprotect()
            If Not chkDisp3.Checked Then
                xlsSheet.Shapes.Item("Line 7").Delete()
            End If
            '位置調整
            MoveChartLabel2(xlsSheet, TC_FNC, objFrm)
            xlsSheet.Protect(DrawingObjects:=True, Contents:=False, Scenarios:=True)

            If System.Runtime.InteropServices.Marshal.IsComObject(xlsSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlsSheet)
            xlsSheet = Nothing
        Next
        xlsSheets(1).Activate()
        xlsBook.Save()
        If System.Runtime.InteropServices.Marshal.IsComObject(xlsSheets) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlsSheets)
        xlsSheets = Nothing

    End Sub

    Private Sub AdjustObjectsNenkan(ByVal xlsBook As Microsoft.Office.Interop.Excel.Workbook, ByVal AppParams() As Object)

        Dim xlsSheets As Microsoft.Office.Interop.Excel.Sheets = Nothing

        Dim TC_FNC As ComTeacher.TC_FNC = AppParams(0)
        Dim objFrm As F_WHEREKAN2 = AppParams(1)

        xlsSheets = xlsBook.Worksheets
        For index1 As Integer = 1 To xlsSheets.Count
            Dim xlsSheet As Microsoft.Office.Interop.Excel.Worksheet
            xlsSheet = xlsSheets.Item(index1)
            xlsSheet.Activate()
            xlsSheet.Unprotect()
            xlsSheet.Protect(DrawingObjects:=True, Contents:=False, Scenarios:=True)

            If System.Runtime.InteropServices.Marshal.IsComObject(xlsSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlsSheet)
            xlsSheet = Nothing
        Next
        xlsSheets(1).Activate()
        xlsBook.Save()
        If System.Runtime.InteropServices.Marshal.IsComObject(xlsSheets) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlsSheets)
        xlsSheets = Nothing

    End Sub

    Private Sub MoveChartLabel1(ByVal xlsSheet As Excel.Worksheet, ByVal TC_FNC As ComTeacher.TC_FNC, ByVal objFrm As F_WHEREKAN1)

    End Sub

    Private Sub MoveChartLabel2(ByVal xlsSheet As Excel.Worksheet, ByVal TC_FNC As ComTeacher.TC_FNC, ByVal objFrm As F_WHEREKAN1)

    End Sub

    Private Sub DeleteChart(ByVal xlsSheet As Excel.Worksheet, ByVal objFrm As F_WHEREKAN2)
        '下部非表示
        '国語
        If objFrm(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)) = False Then
            Dim objChartObj As Excel.ChartObject
            For IiCnt As Integer = 1 To 4
                objChartObj = xlsSheet.ChartObjects("chart " & IiCnt.ToString)
                objChartObj.Activate()
                objChartObj.Delete()
                System.Runtime.InteropServices.Marshal.ReleaseComObject(objChartObj)
                objChartObj = Nothing
            Next
            xlsSheet.Range(xlsSheet.Cells(5, 1), xlsSheet.Cells(10, 2)).ClearContents()
        End If
        '社会
        If objFrm(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会)) = False Then
            Dim objChartObj As Excel.ChartObject
            For IiCnt As Integer = 9 To 12
                objChartObj = xlsSheet.ChartObjects("chart " & IiCnt.ToString)
                objChartObj.Activate()
                objChartObj.Delete()
                System.Runtime.InteropServices.Marshal.ReleaseComObject(objChartObj)
                objChartObj = Nothing
            Next
            xlsSheet.Range(xlsSheet.Cells(15, 1), xlsSheet.Cells(18, 2)).ClearContents()
        End If
        '算数
        If objFrm(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数)) = False Then
            Dim objChartObj As Excel.ChartObject
            For IiCnt As Integer = 5 To 8
                objChartObj = xlsSheet.ChartObjects("chart " & IiCnt.ToString)
                objChartObj.Activate()
                objChartObj.Delete()
                System.Runtime.InteropServices.Marshal.ReleaseComObject(objChartObj)
                objChartObj = Nothing
            Next
            xlsSheet.Range(xlsSheet.Cells(11, 1), xlsSheet.Cells(14, 2)).ClearContents()
        End If
        '理科
        If objFrm(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科)) = False Then
            Dim objChartObj As Excel.ChartObject
            For IiCnt As Integer = 13 To 16
                objChartObj = xlsSheet.ChartObjects("chart " & IiCnt.ToString)
                objChartObj.Activate()
                objChartObj.Delete()
                System.Runtime.InteropServices.Marshal.ReleaseComObject(objChartObj)
                objChartObj = Nothing
            Next
            xlsSheet.Range(xlsSheet.Cells(19, 1), xlsSheet.Cells(22, 2)).ClearContents()
        End If
    End Sub

#End Region

    Private Function ProcExecute() As Boolean
        Try
            G_DB.Connect()
            Try
                G_DB.BeginTransaction()
                C_CL.L_JD_INFO.updateD_JIDO_INFO()
                Dim PrintDefault() As ComTeacher.TC_PRINT_DEFAULT = SetTC_PRINT_DEFAULT()
                G_TC.L_TC_PRINT_DEFAULT.SetData(PrintDefault(0))
                G_TC.L_TC_PRINT_DEFAULT.SetData(PrintDefault(1))
                G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()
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

End Class
