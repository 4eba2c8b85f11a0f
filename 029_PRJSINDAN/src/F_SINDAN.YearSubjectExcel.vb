' Builds the yearly per-subject Excel report, one sheet per student, by copying formatted template
' rows within a workbook opened through XlsCreator1 and filling them in row by row. MakeExcelFile3
' drives the layout. It reads the chosen class, students and terms, writes each sheet's headings
' and merges cells, and hands the unit and viewpoint blocks to WriteTangenInfo and
' WriteKantenInfo. ExlSetHyoka, SetGraphHanrei and SetGakusyu fill single cells or rows for
' grades, the graph legend and the bar graph of each unit. The form's controls (cmbAvgType,
' chkDisp2, rdbKanten3) and objFrm.HyokaPrint decide which columns and labels appear.
Imports ComClass
Imports ComClass.CommonConst
Imports ComClass.CommonConst.PB_MODE_KB
Imports ComClass.TstInfo
Imports ComShare
Imports System.Collections.Generic
Imports AdvanceSoftware.ComFunction.CommFunction
Imports AdvanceSoftware.ReportUtility
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports AdvanceSoftware.ComFunction

Partial Public Class F_SINDAN
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Writes every student's sheet and then saves the book. intPageCnt is the next output row of
    ''' the current sheet, and it starts again for each student.
    ''' </summary>
    Private Sub MakeExcelFile3(ByVal strExcelName As String, _
                               ByVal TC_FNC As ComTeacher.TC_FNC, _
                               ByVal objFrm As F_WHERESIN, _
                               ByVal dt As DataTable)

        Dim clsCl As CL_INFO = C_CL.L_CL_INFO.FindData(Me.cmbClass.SelectedValue)

        '児童ファイル
        Dim lstJidoInfo As List(Of ComClass.JD_BASE) = GetJidoList(objFrm)

        '教科ファイル
        Dim lstSubject As List(Of TaldeLix.SY_SUBJECT) = GetSubjectList(objFrm)
        Dim lstGaki As List(Of TaldeLix.SY_GAKI) = GetGakiList(objFrm)
        Dim tanens As List(Of TangenInfo)

        Dim bolDisp As Boolean
        Dim colSort As List(Of Integer())

        Dim intCurRow, intPageCnt As Integer
        Dim strCurTangenCd As String

        With XlsCreator1
            colSort = New List(Of Integer())
            .AppParams = New Object() {colSort, TC_FNC}
            .OpenBook(strExcelName, String.Empty)

            ' Template rows are read from row 500 onward: 500 holds the title row, 501 and 502
            ' hold the two-row section header. All later RowCopy calls take their formatting from
            ' these offsets.
            intCurRow = 500

            intPageCnt = 0
            strCurTangenCd = ""
            bolDisp = True


            Dim strTmp, strKey As String

            For Each clsJid As JD_BASE In lstJidoInfo

                strTmp = String.Format("{0} 年 {1} 組 {2} 番 {3}", clsCl.Nen.ToString(), _
                                                                   clsCl.Kumi.ToString(), _
                                                                   clsJid.SyusekiNo, _
                                                                   clsJid.Name)
                ' The key becomes the sheet name, so each full-width or half-width question mark
                ' is replaced with ・ before the sheet is created.
                strKey = clsJid.MeiboNo.ToString() & clsJid.Name
                strKey = strKey.Replace("?", "・").Replace("？", "・")

                ' Each student gets a copy of sheet 0 appended at the end, and that copy becomes
                ' the active sheet for every following Cell call.
                .CopySheet(0, .SheetCount, strKey)
                .SheetNo = .SheetCount - 1

                intPageCnt = 1

                ' RowCopy is given intPageCnt - 1 while ExlPos gets intPageCnt for the same row,
                ' so the two functions count rows one apart.
                .RowCopy(intCurRow, intPageCnt - 1)
                .Cell(ExlPos(intPageCnt, "B")).Value = GetReportTitle(objFrm)
                .Cell(ExlPos(intPageCnt, "AO")).Value = strTmp
                .Cell(ExlPos(intPageCnt, "AO")).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right

                intPageCnt = intPageCnt + 1

                .RowCopy(intCurRow + 1, intPageCnt - 1)
                .RowCopy(intCurRow + 2, intPageCnt)
                .Cell(ExlPos(intPageCnt, "B")).Value = "■年間総評■"
                .Cell(ExlPos(intPageCnt, "B")).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
                .Cell(ExlPos(intPageCnt, "B", intPageCnt + 1, "AO")).Attr.MergeCells = True
                .Cell(ExlPos(intPageCnt, "B", intPageCnt + 1, "AO")).Attr.LineTop()
                .Cell(ExlPos(intPageCnt, "B", intPageCnt + 1, "AO")).Attr.LineLeft()
                .Cell(ExlPos(intPageCnt, "B", intPageCnt + 1, "AO")).Attr.LineRight()

                ' Example: title on row 1, the year-summary block merged over B2:AO3, the year
                ' viewpoint block on rows 4–11, and a 5-high spacer on row 12. The first term
                ' header then starts on row 13.
                intPageCnt = intPageCnt + 2

                ' Term 9 is written here as the year-wide block, which is why the term loop below
                ' skips it.
                WriteKantenInfo(intCurRow, clsJid.JidoId, 9, GL.G_SubjectCd, intPageCnt)
                intPageCnt = intPageCnt + 8
                .Cell(ExlPos(intPageCnt, "A")).RowHeight = 5
                intPageCnt = intPageCnt + 1

                For Each clsGaki As TaldeLix.SY_GAKI In lstGaki
                    If (clsGaki.Gaki = 9) Then Continue For

                    tanens = GetTangenInfo(clsGaki.Gaki, GL.G_SubjectCd)
                    ' Terms with no units produce no rows at all, not even a header.
                    If (tanens.Count = 0) Then Continue For

                    .RowCopy(intCurRow + 1, intPageCnt - 1)        '学期の書式コピー
                    .RowCopy(intCurRow + 2, intPageCnt)
                    .Cell(ExlPos(intPageCnt, "B")).Value = clsGaki.NmGaki

                    ' Index 0, 1 and 2 label the column as class, grade or national average; any
                    ' other index leaves the template text.
                    Select Case cmbAvgType.SelectedIndex
                        Case 0
                            .Cell(ExlPos(intPageCnt, "P")).Value = "学級" & vbCrLf & "平均"
                        Case 1
                            .Cell(ExlPos(intPageCnt, "P")).Value = "学年" & vbCrLf & "平均"
                        Case 2
                            .Cell(ExlPos(intPageCnt, "P")).Value = "全国" & vbCrLf & "平均"
                    End Select
                    If chkDisp2.Checked = False Then
                        .Cell(ExlPos(intPageCnt + 1, "S")).Value = System.String.Empty
                    End If

                    ' When grades are not printed, columns L and M are shrunk to zero width
                    ' instead of removed, so later column letters keep their positions. The width
                    ' applies to the whole sheet.
                    If (objFrm.HyokaPrint) Then
                        .Cell(ExlPos(intPageCnt, "L")).Value = "評価"
                    Else
                        .Cell(ExlPos(intPageCnt, "L")).Value = ""
                        .Cell(ExlPos(intPageCnt, "L")).ColWidth = 0
                    End If
                    .Cell(ExlPos(intPageCnt, "N")).Value = "到達率"



                    ' With rdbKanten3 the unit name spans B:K as one block; otherwise it is split
                    ' into B:H and I:K.
                    If (rdbKanten3.Checked) Then
                        .Cell(ExlPos(intPageCnt, "B", intPageCnt + 1, "K")).Attr.MergeCells = True
                    Else
                        .Cell(ExlPos(intPageCnt, "B", intPageCnt + 1, "H")).Attr.MergeCells = True
                        .Cell(ExlPos(intPageCnt, "I", intPageCnt + 1, "K")).Attr.MergeCells = True
                    End If
                    If (objFrm.HyokaPrint) Then
                        .Cell(ExlPos(intPageCnt, "L", intPageCnt + 1, "M")).Attr.MergeCells = True
                    Else
                        .Cell(ExlPos(intPageCnt, "M")).ColWidth = 0
                    End If
                    .Cell(ExlPos(intPageCnt, "N", intPageCnt + 1, "O")).Attr.MergeCells = True
                    .Cell(ExlPos(intPageCnt, "P", intPageCnt + 1, "Q")).Attr.MergeCells = True

                    .Cell(ExlPos(intPageCnt, "S", intPageCnt, EXL_COL_GRAPHE)).Attr.MergeCells = True
                    .Cell(ExlPos(intPageCnt + 1, "S", intPageCnt + 1, EXL_COL_GRAPHE)).Attr.MergeCells = True

                    .Cell(ExlPos(intPageCnt, EXL_COL_SINDANS, intPageCnt + 1, "AO")).Attr.MergeCells = True

                    ' Skips past the two-row term header so unit rows start directly below it.
                    intPageCnt = intPageCnt + 2

                    'データ取得
                    GetJidoInfo(tanens, clsJid.JidoId, clsGaki.Gaki, GL.G_SubjectCd)

                    '到達率等があれば出力
                    For Each tan As TangenInfo In tanens
                        ' The unit rows are written first, and the term's viewpoint block follows
                        ' at the current intPageCnt.
                        Call WriteTangenInfo(intCurRow, tan, GL.G_SubjectCd, intPageCnt)
                    Next

                    '評価と診断部分
                    Call WriteKantenInfo(intCurRow, clsJid.JidoId, clsGaki.Gaki, GL.G_SubjectCd, intPageCnt)

                    ' The viewpoint block takes 8 rows, followed by a single 5-high spacer row,
                    ' the same spacing used for the year block.
                    intPageCnt = intPageCnt + 8

                    .Cell(ExlPos(intPageCnt, "A")).RowHeight = 5

                    intPageCnt = intPageCnt + 1

                Next

                ' With the average display off, the average columns P and Q are hidden by setting
                ' their width to zero, matching the cleared header text above.
                If chkDisp2.Checked = False Then
                    .Cell("P1").ColWidth = 0
                    .Cell("Q1").ColWidth = 0
                End If

                ' 基準観点ﾍｯﾀﾞ部削除
                .RowDelete(300, 16)

            Next

            ' After every student sheet exists, sheets 0 and 1 are removed, including template
            ' sheet 0 that each copy came from. The appended student sheets move down to start at
            ' index 0.
            .DeleteSheet(sheet1:=0, sheet2:=1)
            .SheetNo = 0

            Call .CloseBook(True)

        End With
    End Sub

    '評価の設定
    Private Sub ExlSetHyoka(ByVal intRow As Integer, ByVal strCol As String, _
                            ByVal strHyoka As String)
        ' Writes the grade text and colours A, B and C from the CS settings; any other value keeps
        ' the template font colour.
        With XlsCreator1
            .Cell(ExlPos(intRow, strCol)).Value = strHyoka

            Select Case strHyoka
                Case "A"
                    .Cell(ExlPos(intRow, strCol)).Attr.FontColor = clsUtil.ExlColorChg(CS.Color_評価A)
                Case "B"
                    .Cell(ExlPos(intRow, strCol)).Attr.FontColor = clsUtil.ExlColorChg(CS.Color_評価B)
                Case "C"
                    .Cell(ExlPos(intRow, strCol)).Attr.FontColor = clsUtil.ExlColorChg(CS.Color_評価C)
            End Select
        End With
    End Sub

#Region "　観点帳票・教科帳票"
    'グラフの凡例部分
    Private Sub SetGraphHanrei(ByVal intRow As Integer, ByVal dtRow As DataRow)
        ' Column M gets the average title. On the next row, AT holds the marker and AY the
        ' caption. Both are blank when averages are hidden.
        With XlsCreator1
            .Cell(ExlPos(intRow, "M")).Value = dtRow("strHeikinTitle")

            If chkDisp2.Checked = False Then
                .Cell(ExlPos(intRow + 1, "AT")).Value = ""
                .Cell(ExlPos(intRow + 1, "AY")).Value = ""
            ElseIf (cmbAvgType.SelectedValue = 0) Then
                .Cell(ExlPos(intRow + 1, "AT")).Value = "▼"
                ' The leading apostrophe keeps a text starting with = from being read as a
                ' formula.
                .Cell(ExlPos(intRow + 1, "AY")).Value = "'=学級平均到達率"
                .Cell(ExlPos(intRow + 1, "AY")).Attr.FontColor = AdvanceSoftware.ExcelCreator.xlColor.Black
            ElseIf (cmbAvgType.SelectedValue = 1) Then
                .Cell(ExlPos(intRow + 1, "AT")).Value = "▼"
                .Cell(ExlPos(intRow + 1, "AY")).Value = "'=学年平均到達率"
                .Cell(ExlPos(intRow + 1, "AY")).Attr.FontColor = AdvanceSoftware.ExcelCreator.xlColor.Black
            Else
                .Cell(ExlPos(intRow + 1, "AT")).Value = "▽"
                .Cell(ExlPos(intRow + 1, "AT")).Attr.FontColor = AdvanceSoftware.ExcelCreator.xlColor.Green
                .Cell(ExlPos(intRow + 1, "AY")).Value = "'=全国平均到達率"
                .Cell(ExlPos(intRow + 1, "AY")).Attr.FontColor = AdvanceSoftware.ExcelCreator.xlColor.Black
            End If
        End With
    End Sub
    'グラフの設定
    Private Sub SetGakusyu(ByVal intRow As Integer, ByVal dtRow As DataRow)
        ' Fills one unit across three rows: name in B:J, reach rate in K:L, average in M:N and
        ' diagnosis in DK:DV. The graph area starts at column EU_Col_Graph.
        With XlsCreator1
            .Cell(ExlPos(intRow, "B", intRow + 2, "J")).Attr.MergeCells = True
            .Cell(ExlPos(intRow, "B")).Value = dtRow("strTangenNm").ToString()

            .Cell(ExlPos(intRow, "K", intRow + 2, "L")).Attr.MergeCells = True
            .Cell(ExlPos(intRow, "K", intRow + 2, "L")).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
            .Cell(ExlPos(intRow, "K")).Value = dtRow("bytTotatsu")

            .Cell(ExlPos(intRow, "M", intRow + 2, "N")).Attr.MergeCells = True
            .Cell(ExlPos(intRow, "M", intRow + 2, "N")).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
            .Cell(ExlPos(intRow, "M")).Value = dtRow("intHeikin")

            .Cell(ExlPos(intRow, "DK", intRow + 2, "DV")).Attr.MergeCells = True
            .Cell(ExlPos(intRow, "DK")).Value = dtRow("strSindanbun")
            ' The unit code 9999999999 gets a diagonal line through its diagnosis cell.
            If dtRow("strTangenCd") = "9999999999" Then
                .Cell(ExlPos(intRow, "DK")).Attr.LineRightUp(, AdvanceSoftware.ExcelCreator.xlColor.Black)
            End If

            Dim intEndCol As Integer

            ' The empty first branch means no average marker is drawn when averages are hidden.
            If (chkDisp2.Checked = False) Then
            ElseIf (Not String.IsNullOrEmpty(dtRow("intHeikin"))) Then
                ' One column per point: with EU_Col_Graph at 20 and an average of 75, the marker
                ' goes in column 94 on the unit's first row.
                intEndCol = Me.EU_Col_Graph + CInt(dtRow("intHeikin")) - 1
                .Cell(clsUtil.ExlR1C1ToA1(intRow, intEndCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center

                If (cmbAvgType.SelectedIndex <> 2) Then
                    .Cell(clsUtil.ExlR1C1ToA1(intRow, intEndCol)).Value = "▼"
                Else
                    .Cell(clsUtil.ExlR1C1ToA1(intRow, intEndCol)).Value = "▽"
                    .Cell(clsUtil.ExlR1C1ToA1(intRow, intEndCol)).Attr.FontColor = AdvanceSoftware.ExcelCreator.xlColor.Green
                End If
            End If

            ' A zero reach rate draws no bar; without this exit the merge range would end one
            ' column before it starts. The average marker above is still drawn.
            If (CInt(dtRow("bytTotatsu")) = 0) Then Exit Sub

            ' The bar on the middle row spans from EU_Col_Graph for bytTotatsu columns, so a rate
            ' of 40 fills 40 merged blue cells.
            intEndCol = Me.EU_Col_Graph + CInt(dtRow("bytTotatsu")) - 1
            .Cell(clsUtil.ExlR1C1ToA1(intRow + 1, EU_Col_Graph, intRow + 1, intEndCol)).Attr.MergeCells = True

            .Cell(clsUtil.ExlR1C1ToA1(intRow + 1, EU_Col_Graph)).Attr.BackColor = AdvanceSoftware.ExcelCreator.xlColor.Blue
            .Cell(clsUtil.ExlR1C1ToA1(intRow + 1, EU_Col_Graph)).Attr.Box(, , AdvanceSoftware.ExcelCreator.xlColor.Black)
        End With
    End Sub
#End Region
End Class
