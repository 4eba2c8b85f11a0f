Imports ComDB.clsDBSindan
Imports ComDB.clsCmn
Imports ComShare
Imports ComShare.clsCmnFnc
Imports ComDB.clsCmnClass
Imports ComDialog
Imports ComChart

Imports ComTeacher
Imports ComDB
Imports ComClass
Imports ComReport
Imports ComDB.DBGlobal
Imports ComShare.clsUtil
Imports ComShare.PrintUtil

Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.SectionReportModel

Imports AdvanceSoftware.ExcelCreator
Imports Excel = AdvanceSoftware.ExcelCreator

Partial Public Class F_CHARTSINDAN
    Inherits ComControl.ComHimaFormC

#Region "印刷・保存処理"
    ''' <summary>
    ''' Writes one sheet per student into the template workbook. Each sheet has up to six subject
    ''' blocks of 15 rows by 10 columns, in two columns (A and K) starting at rows 2, 17 and 32. The
    ''' blocks fill left, then right, then the next band down.
    ''' </summary>
    Private Sub MakeExcelFile2(ByVal strExcelName As String, ByVal TC_FNC As TC_FNC, _
                            ByVal objFrm As F_WHEREKAN1)

        Dim bNotSetGaki As Boolean = False
        If cmbGaki.SelectedValue = 0 Then
            bNotSetGaki = True
        End If

        Dim CL_INFO As ComClass.CL_INFO = C_CL.L_CL_INFO.FindData(cmbClass.SelectedValue)

        Dim RowIdx As Integer
        Dim ColIdx As Integer
        Dim BaseRowIdx As Integer
        Dim BaseColIdx As Integer
        Dim JidoId As String
        Dim Memo As String

        With Me.XlsCreator1
            ' Passes the caller's settings into the Excel control along with the workbook.
            .AppParams = New Object() {TC_FNC, objFrm}
            AddHandler XlsCreator1.UpdateWorkbook, AddressOf AdjustObjectsGakkiTwoColumns

            '出力ファイル設定（テンプレート）
            .OpenBook(strExcelName, String.Empty)
            '複数シート出力
            JidoId = String.Empty
            Memo = String.Empty

            RowIdx = 2
            ColIdx = 1

            ' Rows are expected to arrive grouped by JidoId. Every change of JidoId starts a new
            ' sheet, so a student whose rows are split would get a second sheet.
            Using da As DataTable = GetGakkiPrintDataSet(objFrm)
                For Each dr As DataRow In da.Rows
                    If JidoId <> dr("JidoId").ToString Then
                        ' An empty JidoId means no sheet exists yet. The first student therefore
                        ' has no earlier sheet to finish.
                        If Not String.IsNullOrEmpty(JidoId) Then
                            '前のシートの処理
                            BaseRowIdx = RowIdx
                            BaseColIdx = ColIdx
                            ' Unused blocks are cleared up to row 45. For example, after three
                            ' subjects this clears (17,K), (32,A) and (32,K).
                            Do While RowIdx < 45
                                .Cell(ExlR1C1ToA1(RowIdx, ColIdx, RowIdx + 14, ColIdx + 9)).Attr.MergeCells = False
                                .Cell(ExlR1C1ToA1(RowIdx, ColIdx, RowIdx + 14, ColIdx + 9)).Clear()
                                '枠線を外す。
                                .Cell(ExlR1C1ToA1(RowIdx, ColIdx, RowIdx + 14, ColIdx + 9)).Attr.Box(Excel.BoxType.Box, Excel.BorderStyle.None, Excel.xlColor.Auto)
                                If ColIdx = 11 Then
                                    RowIdx = RowIdx + 15
                                    ColIdx = 1
                                Else
                                    ColIdx = 11
                                End If
                            Loop
                            If objFrm.PrintMemo Then
                                ' The memo area is 14 rows by 9 columns, one row and one column
                                ' smaller than a block.
                                .Cell(ExlR1C1ToA1(BaseRowIdx, BaseColIdx, BaseRowIdx + 13, BaseColIdx + 8)).Attr.MergeCells = True
                                .Cell(ExlR1C1ToA1(BaseRowIdx, BaseColIdx, BaseRowIdx + 13, BaseColIdx + 8)).Attr.Box(Excel.BoxType.Box, Excel.BorderStyle.Thin, Excel.xlColor.Black)
                                .Cell(ExlR1C1ToA1(BaseRowIdx, BaseColIdx)).Value = Memo
                                .Cell(ExlR1C1ToA1(BaseRowIdx, BaseColIdx)).Attr.HorizontalAlignment = Excel.HorizontalAlignment.Justify
                                .Cell(ExlR1C1ToA1(BaseRowIdx, BaseColIdx)).Attr.VerticalAlignment = Excel.VerticalAlignment.Top
                            End If

                            '表示データなし
                            If chkDisp3.Checked = False Then
                                'グラフ・タイトル・年長児表示なしの場合 
                                .Cell("A1").ColWidth = 24.57
                                .Cell("K1").ColWidth = 24.57
                                .Cell("D1").ColWidth = 0
                                .Cell("N1").ColWidth = 0
                            End If
                        End If

                        'â—‹â—‹â—‹シート名なしシートをコピーする。
                        .CopySheet(0, .SheetCount, dr("SheetName").ToString)
                        ' Later Cell writes go to the current sheet, so the new copy must be
                        ' selected before anything is written.
                        .SheetNo = .SheetNo2(dr("SheetName").ToString)
                        JidoId = dr("JidoId").ToString
                        ' The memo is taken from the student's first row and written only when the
                        ' sheet is finished.
                        Memo = dr("Memo").ToString

                        '行列設定
                        RowIdx = 2
                        ColIdx = 1
                    End If

                    '固定セル設定
                    .Cell("P1").Value = dr("SeitoName").ToString
                    .Cell("A1").Value = objFrm.ReportName
                    If Me.cmbGaki.SelectedValue <> 0 Then
                        Dim SY_GAKI As TaldeLix.SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, GL.G_Gaki)
                        .Cell("F1").Value = SY_GAKI.NmGaki
                    End If
                    If chkDisp3.Checked = True Then
                        .Cell(ExlR1C1ToA1(RowIdx + 0, ColIdx + 3)).Value = cmbAvgType.Text & vbCrLf & "平均"
                        ' The leading apostrophe keeps the text that starts with "=" from being
                        ' read as a formula.
                        .Cell(ExlR1C1ToA1(RowIdx + 1, ColIdx + 6)).Value = "'=" & cmbAvgType.Text & "平均到達率"
                    Else
                        .cell(ExlR1C1ToA1(RowIdx + 0, ColIdx + 3)).Value = String.Empty
                        .cell(ExlR1C1ToA1(RowIdx + 1, ColIdx + 5)).Value = String.Empty
                        .cell(ExlR1C1ToA1(RowIdx + 1, ColIdx + 6)).Value = String.Empty
                        .cell(ExlR1C1ToA1(RowIdx + 1, ColIdx + 7)).Value = String.Empty
                    End If

                    .Cell(ExlR1C1ToA1(RowIdx + 0, ColIdx)).Value = dr("SubjectNm").ToString
                    .cell(ExlR1C1ToA1(RowIdx + 2, ColIdx)).Value = dr("Kanten1").ToString
                    .cell(ExlR1C1ToA1(RowIdx + 5, ColIdx)).Value = dr("Kanten2").ToString
                    .cell(ExlR1C1ToA1(RowIdx + 8, ColIdx)).Value = dr("Kanten3").ToString
                    If objFrm.PrintHyoka Then
                        .cell(ExlR1C1ToA1(RowIdx + 2, ColIdx + 1)).Value = dr("Hyoka1").ToString
                        .cell(ExlR1C1ToA1(RowIdx + 5, ColIdx + 1)).Value = dr("Hyoka2").ToString
                        .cell(ExlR1C1ToA1(RowIdx + 8, ColIdx + 1)).Value = dr("Hyoka3").ToString
                        .SetHyokaColor(ExlR1C1ToA1(RowIdx + 2, ColIdx + 1))
                        .SetHyokaColor(ExlR1C1ToA1(RowIdx + 5, ColIdx + 1))
                        .SetHyokaColor(ExlR1C1ToA1(RowIdx + 8, ColIdx + 1))
                    Else
                        ' Without ratings, only the rating column heading is blanked. The rating
                        ' cells are left as they are in the template.
                        .cell(ExlR1C1ToA1(RowIdx + 0, ColIdx + 1)).Value = String.Empty
                    End If
                    .cell(ExlR1C1ToA1(RowIdx + 2, ColIdx + 2)).Value = dr("Totatsu1").ToString
                    .cell(ExlR1C1ToA1(RowIdx + 5, ColIdx + 2)).Value = dr("Totatsu2").ToString
                    .cell(ExlR1C1ToA1(RowIdx + 2, ColIdx + 3)).Value = dr("Average1").ToString
                    .cell(ExlR1C1ToA1(RowIdx + 5, ColIdx + 3)).Value = dr("Average2").ToString
                    If chkDisp3.Checked = False Then
                        .cell(ExlR1C1ToA1(RowIdx + 8, ColIdx + 3)).Value = String.Empty
                    End If
                    '到達率設定
                    If dr("Totatsu1").ToString <> String.Empty Then
                        Dim objBar As New BarGraph
                        objBar.Size = New Size(464, 68)
                        objBar.ReportMode = True
                        Dim pic = New Excel.Xls.Drawing(XlsCreator1)
                        ' Sets the drawing position for the image added below it, beside viewpoint
                        ' 1. The other graphs use the same offset-minus-one form.
                        .Pos(ColIdx + 4, RowIdx + 3 - 1, ColIdx + 6, RowIdx + 3 - 1)

                        objBar.Value = dr("Totatsu1").ToString
                        If dr("Average1").ToString <> String.Empty Then
                            ' The average marker is shown only when averages are displayed and the
                            ' row has an average.
                            objBar.ShowAverage = chkDisp3.Checked
                            objBar.AverageValue = dr("Average1").ToString
                        Else
                            objBar.ShowAverage = False
                        End If
                        objBar.FillColor = G_SY.L_SY_GRAPH_COLOR.GetColor( _
                                                dr("SubjectCd"), _
                                                GetKanten(ComShare.CS.clsCst.C_知技, 0), _
                                                0 _
                                            )
                        objBar.FrameColor = Color.Black
                        pic.AddImage(objBar.CreateImage)
                    End If

                    If dr("Totatsu2").ToString <> String.Empty Then
                        Dim objBar As New BarGraph
                        objBar.Size = New Size(464, 68)
                        objBar.ReportMode = True
                        Dim pic = New Excel.Xls.Drawing(XlsCreator1)
                        .Pos(ColIdx + 4, RowIdx + 6 - 1, ColIdx + 6, RowIdx + 6 - 1)

                        objBar.Value = dr("Totatsu2").ToString
                        If dr("Average2").ToString <> String.Empty Then
                            objBar.ShowAverage = chkDisp3.Checked
                            objBar.AverageValue = dr("Average2").ToString
                        Else
                            objBar.ShowAverage = False
                        End If
                        objBar.FillColor = G_SY.L_SY_GRAPH_COLOR.GetColor( _
                                                dr("SubjectCd"), _
                                                GetKanten(ComShare.CS.clsCst.C_思判表, 0), _
                                                0 _
                                            )
                        objBar.FrameColor = Color.Black
                        pic.AddImage(objBar.CreateImage)
                    End If

                    '延べ数のタテ棒
                    If chkKanitai.Checked = True Then
                        Dim objBar As New TaidoGraph
                        objBar.Size = New Size(464, 68)
                        objBar.ReportMode = True
                        Dim pic = New Excel.Xls.Drawing(XlsCreator1)
                        .Pos(ColIdx + 4, RowIdx + 9 - 1, ColIdx + 5, RowIdx + 9 - 1)
                        pic.AddImage(objBar.CreateImage(G_SY, C_TCN, C_CL, GL.G_Gaki, JidoId, CInt(dr("SubjectCd").ToString)))
                    Else
                        ' Row height applies to the whole sheet row, so this hides offsets 8 to 10
                        ' for both blocks on the same band.
                        .Cell(ExlR1C1ToA1(RowIdx + 8, 1)).RowHeight = 0
                        .Cell(ExlR1C1ToA1(RowIdx + 9, 1)).RowHeight = 0
                        .Cell(ExlR1C1ToA1(RowIdx + 10, 1)).RowHeight = 0
                    End If

                    If dr("Totatsu4").ToString <> String.Empty Then
                        Dim objBar As New BarGraph
                        objBar.Size = New Size(464, 68)
                        objBar.ReportMode = True
                        Dim pic = New Excel.Xls.Drawing(XlsCreator1)
                        .Pos(ColIdx + 4, RowIdx + 12 - 1, ColIdx + 6, RowIdx + 12 - 1)

                        objBar.Value = dr("Totatsu4").ToString
                        If dr("Average4").ToString <> String.Empty Then
                            objBar.ShowAverage = chkDisp3.Checked
                            objBar.AverageValue = dr("Average4").ToString
                        Else
                            objBar.ShowAverage = False
                        End If
                        objBar.FillColor = G_SY.L_SY_GRAPH_COLOR.GetColor( _
                                                dr("SubjectCd"), _
                                                99, _
                                                0 _
                                            )
                        objBar.FrameColor = Color.Black
                        pic.AddImage(objBar.CreateImage)
                    End If

                    ' Moves to the next block: left to right, then down 15 rows.
                    If ColIdx = 11 Then
                        RowIdx = RowIdx + 15
                        ColIdx = 1
                    Else
                        ColIdx = 11
                    End If
                Next
            End Using

            ' The loop only finishes a sheet when the next student appears, so the last student's
            ' sheet is finished here.
            BaseRowIdx = RowIdx
            BaseColIdx = ColIdx
            Do While RowIdx < 45
                .Cell(ExlR1C1ToA1(RowIdx, ColIdx, RowIdx + 14, ColIdx + 9)).Attr.MergeCells = False
                .Cell(ExlR1C1ToA1(RowIdx, ColIdx, RowIdx + 14, ColIdx + 9)).Clear()
                '枠線を外す。
                .Cell(ExlR1C1ToA1(RowIdx, ColIdx, RowIdx + 14, ColIdx + 9)).Attr.Box(Excel.BoxType.Box, Excel.BorderStyle.None, Excel.xlColor.Auto)
                If ColIdx = 11 Then
                    RowIdx = RowIdx + 15
                    ColIdx = 1
                Else
                    ColIdx = 11
                End If
            Loop
            If objFrm.PrintMemo Then
                .Cell(ExlR1C1ToA1(BaseRowIdx, BaseColIdx, BaseRowIdx + 13, BaseColIdx + 8)).Attr.MergeCells = True
                .Cell(ExlR1C1ToA1(BaseRowIdx, BaseColIdx, BaseRowIdx + 13, BaseColIdx + 8)).Attr.Box(Excel.BoxType.Box, Excel.BorderStyle.Thin, Excel.xlColor.Black)
                .Cell(ExlR1C1ToA1(BaseRowIdx, BaseColIdx)).Value = Memo
                .Cell(ExlR1C1ToA1(BaseRowIdx, BaseColIdx)).Attr.HorizontalAlignment = Excel.HorizontalAlignment.Justify
                .Cell(ExlR1C1ToA1(BaseRowIdx, BaseColIdx)).Attr.VerticalAlignment = Excel.VerticalAlignment.Top
            End If
            If chkDisp3.Checked = False Then
                'グラフ・タイトル・年長児表示なしの場合 
                .Cell("A1").ColWidth = 24.57
                .Cell("K1").ColWidth = 24.57
                .Cell("D1").ColWidth = 0
                .Cell("N1").ColWidth = 0
            End If
            '雛形シート削除
            .DeleteSheet(.SheetNo2("雛形"), 1)
            'アクティブシートを戻す
            .ActiveSheet = 0
            .CloseBook(True)
            RemoveHandler XlsCreator1.UpdateWorkbook, AddressOf AdjustObjectsGakkiTwoColumns
        End With

    End Sub
#End Region


End Class
