' Fills the chart grid on this form with each subject's viewpoint evaluations for the child
' selected in lstJido, and opens the matching printed report. SetGakiKantenData lays out one term
' and SetNenkanKantenData lays out four stages side by side; both turn A/B/C letters into coloured
' full-width symbols, put rates into bar-graph cells and look up diagnosis sentences in C_TCN.
' Both read class averages from GetAverageValue, whose source is chosen by cmbAvgType and whose -1
' result means there is no average. ProcPrint picks a condition dialog and a report class from
' cmbGaki, chkDisp1 and chkKanitai. The same checkboxes steer the grid and the reports: chkKanitai
' controls the 態度 row and chkDisp3 controls the averages.
Imports ComDB
Imports ComDB.DBGlobal
Imports ComDB.Query
Imports ComDB.clsDBData
Imports ComSpread
Imports ComChart
Imports TaldeLix
Imports TaldeLix.clsConst
Imports ComClass
Imports ComShare
Imports ComShare.GL
Imports ComReport
Imports ComTeacher
Imports ComTangen

Partial Public Class F_CHARTSINDAN
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Fills the single-term grid for G_Gaki. Each subject takes a block of six rows: offsets 1 to
    ''' 4 hold the 知技, 思判表, 態度 and 総評 rows, and offsets 0 and 5 stay blank. The columns are 0 label,
    ''' 1 symbol, 2 rate, 3 class average, 4 graph and 5 diagnosis. For subject index 1 the block
    ''' starts at row 6, so its labels go to rows 7 to 10.
    ''' </summary>
    Private Sub SetGakiKantenData()

        ' A term value of 0 switches every PickupKanten and average lookup in this method to
        ' selected-unit mode.
        Dim 選択単元処理 As Boolean = False
        If Me.cmbGaki.SelectedValue = 0 Then
            選択単元処理 = True
        End If

        ' A single TaidoGraph is reused to render the 態度 image for every subject, and its size
        ' sets the image placed in column 4.
        Dim cls As New TaidoGraph
        With cls
            .Size = New Size(140, 30)

            .Padding = New Padding(4)
        End With

        ' 見出しセットＢＥＧＩＮ

        Dim intRow As Integer
        ' intRow carries over from one subject to the next, and each block advances it by exactly
        ' six: one before the kanten loop, one per data row and two at the end.
        intRow = 0

        For i As Integer = 0 To Me.L_Subject.Count - 1  '教科

            ' Row labels here use KantenSeiNm, while the annual grid uses KantenNm.
            FpSpread1_Sheet1.Cells(intRow + 1, 0).Value = G_SY.L_SY_KANTEN.FindData(Me.L_Subject(i), clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0)).KantenSeiNm
            FpSpread1_Sheet1.Cells(intRow + 2, 0).Value = G_SY.L_SY_KANTEN.FindData(Me.L_Subject(i), clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0)).KantenSeiNm
            FpSpread1_Sheet1.Cells(intRow + 3, 0).Value = G_SY.L_SY_KANTEN.FindData(Me.L_Subject(i), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0)).KantenSeiNm
            FpSpread1_Sheet1.Cells(intRow + 4, 0).Value = "総評"

            ' chkKanitai hides only the 態度 row. Its cells are still filled below, so showing the
            ' row again shows current data.
            FpSpread1_Sheet1.Rows(intRow + 3).Visible = chkKanitai.Checked

            Dim Result As JD_RESULT = Nothing
            intRow = intRow + 1
            ' GetKanten with offset 0 turns the shared constants into store codes. The same code
            ' is used for the result, the diagnosis, the colour and the average, so all four
            ' describe the same kanten.
            For Each KantenCd As Integer In {clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0), clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0)}        '観点
                ' The returned JD_RESULT carries a letter in Hyoka and a rate in TotatuRitu; a
                ' rate of -1 means there is none.
                Result = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, Me.lstJido.SelectedValue, G_Gaki, Me.L_Subject(i), KantenCd, 選択単元処理)
                ' 判定記号
                Select Case Result.Hyoka
                    Case "A"
                        FpSpread1_Sheet1.Cells(intRow, 1).Text = "Ａ"
                        FpSpread1_Sheet1.Cells(intRow, 1).ForeColor = CLR_A
                    Case "B"
                        FpSpread1_Sheet1.Cells(intRow, 1).Text = "Ｂ"
                        FpSpread1_Sheet1.Cells(intRow, 1).ForeColor = CLR_B
                    Case "C"
                        FpSpread1_Sheet1.Cells(intRow, 1).Text = "Ｃ"
                        FpSpread1_Sheet1.Cells(intRow, 1).ForeColor = CLR_C
                    Case Else
                        FpSpread1_Sheet1.Cells(intRow, 1).Text = String.Empty
                        FpSpread1_Sheet1.Cells(intRow, 1).ForeColor = CLR_C
                End Select
                ' 到達目標率
                If Result.TotatuRitu <> -1 Then
                    FpSpread1_Sheet1.Cells(intRow, 2).Value = Result.TotatuRitu
                    FpSpread1_Sheet1.Cells(intRow, 4).Value = Result.TotatuRitu
                Else
                    FpSpread1_Sheet1.Cells(intRow, 2).Value = String.Empty
                    FpSpread1_Sheet1.Cells(intRow, 4).Value = String.Empty
                End If

                ' The diagnosis is keyed by term, subject, kanten and the letter just read, so an
                ' empty Hyoka looks up whatever entry exists for an empty letter.
                Dim tcSindan As TC_SINDAN_KAN = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, G_Gaki, Me.L_Subject(i), KantenCd, Result.Hyoka)
                FpSpread1_Sheet1.Cells(intRow, 5).Value = tcSindan.Sindanbun
                Dim avg As Integer = Me.GetAverageValue(G_Gaki, Me.L_Subject(i), KantenCd, 選択単元処理)
                ' This assumes column 4 already holds a ComSpread.GraphCellType. The bar colour
                ' and the average marker are set per cell, so each row can differ.
                Dim cell As ComSpread.GraphCellType = FpSpread1_Sheet1.Cells(intRow, 4).CellType
                cell.mclrBar = G_SY.L_SY_GRAPH_COLOR.GetColor(Me.L_Subject(i), KantenCd, 0)
                cell.ShowClassAverage = Me.chkDisp3.Checked

                ' The average is shown only when the checkbox is on and GetAverageValue found a
                ' value. Otherwise -1 tells the graph cell to draw no average marker.
                If (avg <> -1 AndAlso Me.chkDisp3.Checked = True) Then
                    FpSpread1_Sheet1.Cells(intRow, 3).Value = avg
                    cell.ClassAverageValue = avg
                Else
                    FpSpread1_Sheet1.Cells(intRow, 3).Value = String.Empty
                    cell.ClassAverageValue = -1
                End If
                Dim tcSindan2 As TC_SINDAN_KAN = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, G_Gaki, Me.L_Subject(i), KantenCd, Result.Hyoka)
                intRow = intRow + 1
            Next

            ' 態度 is read from the score-assist table through GetHyokaValue rather than from
            ' PickupKanten, and it does not use the selected-unit flag.
            Result = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, Me.lstJido.SelectedValue, Me.L_Subject(i), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0))

            ' 判定記号
            Select Case Result.Hyoka
                Case "A"
                    FpSpread1_Sheet1.Cells(intRow, 1).Text = "Ａ"
                    FpSpread1_Sheet1.Cells(intRow, 1).ForeColor = CLR_A
                Case "B"
                    FpSpread1_Sheet1.Cells(intRow, 1).Text = "Ｂ"
                    FpSpread1_Sheet1.Cells(intRow, 1).ForeColor = CLR_B
                Case "C"
                    FpSpread1_Sheet1.Cells(intRow, 1).Text = "Ｃ"
                    FpSpread1_Sheet1.Cells(intRow, 1).ForeColor = CLR_C
                Case Else
                    FpSpread1_Sheet1.Cells(intRow, 1).Text = String.Empty
                    FpSpread1_Sheet1.Cells(intRow, 1).ForeColor = CLR_C
            End Select

            ' 到達目標率
            FpSpread1_Sheet1.Cells(intRow, 2).Value = "－"

            If Me.chkDisp3.Checked = True Then
                FpSpread1_Sheet1.Cells(intRow, 3).Value = "－"
            Else
                FpSpread1_Sheet1.Cells(intRow, 3).Value = String.Empty
            End If
            ' Column 4 of the 態度 row holds an image built by TaidoGraph instead of a bar value.
            FpSpread1_Sheet1.Cells(intRow, 4).Value = cls.CreateImage(G_SY, C_TCN, C_CL, G_Gaki, Me.lstJido.SelectedValue, Me.L_Subject(i))

            Dim tcSindan3 As TC_SINDAN_KAN = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, G_Gaki, Me.L_Subject(i), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0), Result.Hyoka)
            FpSpread1_Sheet1.Cells(intRow, 5).Value = tcSindan3.Sindanbun
            intRow = intRow + 1

            ' Kanten -1 asks PickupKanten for the subject's overall result, while the diagnosis,
            ' graph colour and average for this same 総評 row are looked up with 99.
            Result = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, Me.lstJido.SelectedValue, G_Gaki, Me.L_Subject(i), -1, 選択単元処理)
            ' 判定記号
            Select Case Result.Hyoka
                Case "A"
                    FpSpread1_Sheet1.Cells(intRow, 1).Text = "Ａ"
                    FpSpread1_Sheet1.Cells(intRow, 1).ForeColor = CLR_A
                Case "B"
                    FpSpread1_Sheet1.Cells(intRow, 1).Text = "Ｂ"
                    FpSpread1_Sheet1.Cells(intRow, 1).ForeColor = CLR_B
                Case "C"
                    FpSpread1_Sheet1.Cells(intRow, 1).Text = "Ｃ"
                    FpSpread1_Sheet1.Cells(intRow, 1).ForeColor = CLR_C
                Case Else
                    FpSpread1_Sheet1.Cells(intRow, 1).Text = String.Empty
                    FpSpread1_Sheet1.Cells(intRow, 1).ForeColor = CLR_C
            End Select
            ' 到達目標率
            If Result.TotatuRitu <> -1 Then
                FpSpread1_Sheet1.Cells(intRow, 2).Value = Result.TotatuRitu
                FpSpread1_Sheet1.Cells(intRow, 4).Value = Result.TotatuRitu
            Else
                FpSpread1_Sheet1.Cells(intRow, 2).Value = String.Empty
                FpSpread1_Sheet1.Cells(intRow, 4).Value = String.Empty
            End If

            Dim tcSindan4 As TC_SINDAN_KAN = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, G_Gaki, Me.L_Subject(i), 99, Result.Hyoka)
            FpSpread1_Sheet1.Cells(intRow, 5).Value = tcSindan4.Sindanbun
            Dim avg2 As Integer = Me.GetAverageValue(G_Gaki, Me.L_Subject(i), 99, 選択単元処理)

            Dim cell2 As ComSpread.GraphCellType = FpSpread1_Sheet1.Cells(intRow, 4).CellType
            cell2.mclrBar = G_SY.L_SY_GRAPH_COLOR.GetColor(Me.L_Subject(i), 99, 0)
            cell2.ShowClassAverage = Me.chkDisp3.Checked
            ' Unlike the kanten rows, the overall average is also hidden when the child's own rate
            ' is -1, so no marker is drawn without a bar.
            If Result.TotatuRitu <> -1 AndAlso avg2 <> -1 AndAlso Me.chkDisp3.Checked = True Then
                FpSpread1_Sheet1.Cells(intRow, 3).Value = avg2
                cell2.ClassAverageValue = avg2
            Else
                FpSpread1_Sheet1.Cells(intRow, 3).Value = String.Empty
                cell2.ClassAverageValue = -1
            End If

            ' Steps past the 総評 row and the blank row, so the next subject's labels begin at
            ' offset 1 of a fresh six-row block.
            intRow = intRow + 2

        Next

        'ここからがかき

        '進捗の場合、なにもない
        If chkDisp1.Checked = False Then
            Dim info As JD_INFO = C_CL.L_JD_INFO.FindData(G_Gaki, Me.lstJido.SelectedValue)
            ' An empty memo is replaced by the 【メモ】 heading. If there is no JD_INFO record yet
            ' (its JidoId is empty), one keyed to the current child and term is first registered
            ' through SetData.
            If String.IsNullOrEmpty(info.ChartMemo) Then
                '新規作成だとメモが読めないのでデータを作成してあげる
                If String.IsNullOrEmpty(info.JidoId) Then
                    info.JidoId = Me.lstJido.SelectedValue
                    info.Gaki = G_Gaki
                    C_CL.L_JD_INFO.SetData(info)
                End If
                info.ChartMemo = "【メモ】"
            End If
            Me.txtMemo.Text = info.ChartMemo
        End If

    End Sub

    ''' <summary>
    ''' Fills the annual grid. Each subject takes three rows starting at subjectIndex*3+2, for 知技,
    ''' 思判表 and 態度. Each stage gets a symbol column from 2 to 5 and a graph column four places to
    ''' the right, from 6 to 9. Column 10 of the subject's first row collects notes. For subject 1
    ''' at stage index 2 (value 3), rows 5 to 7 are used, symbols go to column 4 and graphs to
    ''' column 8.
    ''' </summary>
    Private Sub SetNenkanKantenData()
        ' These values are passed where a term number is expected. 9 is the value ProcPrint treats
        ' as the annual selection; here it turns on note collection and skips the 態度 image.
        Dim printKantenCds() = {1, 2, 3, 9}
        Dim cls As New TaidoGraph
        With cls
            ' Image size for the 態度 cells in the annual columns, smaller than the 140x30 used in
            ' the term grid.
            .Size = New Size(119, 27)
        End With
        Dim Result As JD_RESULT = Nothing

        Dim tcSindan As TC_SINDAN_KAN
        Dim tcSindan2 As TC_SINDAN_KAN
        Dim strTokki As String
        Dim kantenCol As Integer

        For subjectIndex As Integer = 0 To L_Subject.Count - 1
            ' The notes and the column pointer are reset for each subject, and the pointer moves
            ' one column per stage.
            strTokki = ""
            kantenCol = 2
            For stage As Integer = 0 To printKantenCds.Length - 1
                ' The row is recomputed at the start of every stage, so all four stages write into
                ' the same three rows, one column further right each time.
                Dim intRow As Integer = (subjectIndex * 3) + 2
                For Each KantenCd As Integer In {clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0), clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0)}    '観点
                    '観点名出力
                    If stage = 0 Then
                        FpSpread1_Sheet1.Cells(intRow, 1).Value = G_SY.L_SY_KANTEN.FindData(Me.L_Subject(subjectIndex), KantenCd).KantenNm
                    End If

                    ' The selected-unit flag is always False here, so annual figures never use
                    ' selected-unit mode.
                    Result = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, Me.lstJido.SelectedValue, printKantenCds(stage), Me.L_Subject(subjectIndex), KantenCd, False)
                    ' 判定記号
                    Select Case Result.Hyoka
                        Case "A"
                            FpSpread1_Sheet1.Cells(intRow, kantenCol).Text = "Ａ"
                            FpSpread1_Sheet1.Cells(intRow, kantenCol).ForeColor = CLR_A
                        Case "B"
                            FpSpread1_Sheet1.Cells(intRow, kantenCol).Text = "Ｂ"
                            FpSpread1_Sheet1.Cells(intRow, kantenCol).ForeColor = CLR_B
                        Case "C"
                            FpSpread1_Sheet1.Cells(intRow, kantenCol).Text = "Ｃ"
                            FpSpread1_Sheet1.Cells(intRow, kantenCol).ForeColor = CLR_C
                        Case Else
                            FpSpread1_Sheet1.Cells(intRow, kantenCol).Text = String.Empty
                            FpSpread1_Sheet1.Cells(intRow, kantenCol).ForeColor = CLR_C
                    End Select
                    ' 到達目標率
                    If Result.TotatuRitu <> -1 Then
                        FpSpread1_Sheet1.Cells(intRow, kantenCol + 4).Value = Result.TotatuRitu
                    Else
                        FpSpread1_Sheet1.Cells(intRow, kantenCol + 4).Value = String.Empty
                    End If

                    ' Only the stage valued 9 adds diagnosis sentences to the notes. Each sentence
                    ' is prefixed with ＜kanten name＞ and separated by CRLF, so two kanten give two
                    ' lines.
                    If printKantenCds(stage) = 9 Then
                        tcSindan = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, printKantenCds(stage), Me.L_Subject(subjectIndex), KantenCd, Result.Hyoka)
                        If Not String.IsNullOrEmpty(strTokki) Then strTokki = strTokki & vbCrLf
                        strTokki = strTokki & "＜" & G_SY.L_SY_KANTEN.FindData(Me.L_Subject(subjectIndex), KantenCd).KantenNm & "＞" & tcSindan.Sindanbun
                    End If
                    Dim cell As ComSpread.GraphCellType = FpSpread1_Sheet1.Cells(intRow, kantenCol + 4).CellType
                    cell.mclrBar = G_SY.L_SY_GRAPH_COLOR.GetColor(Me.L_Subject(subjectIndex), KantenCd, 0)
                    cell.ShowClassAverage = Me.chkDisp3.Checked
                    ' Annual averages go only to the graph marker, never to a text column, and are
                    ' skipped when the child has no rate for that stage.
                    If Result.TotatuRitu <> -1 Then
                        cell.ClassAverageValue = Me.GetAverageValue(printKantenCds(stage), Me.L_Subject(subjectIndex), KantenCd, False)
                    Else
                        cell.ClassAverageValue = -1
                    End If
                    intRow = intRow + 1
                Next '観点Ｃｄ

                If stage = 0 Then
                    FpSpread1_Sheet1.Cells(intRow, 1).Value = G_SY.L_SY_KANTEN.FindData(Me.L_Subject(subjectIndex), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0)).KantenNm
                End If

                '取得する評価基準の学期をすべてにする
                Result = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(printKantenCds(stage), Me.lstJido.SelectedValue, Me.L_Subject(subjectIndex), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0))
                ' 判定記号
                Select Case Result.Hyoka
                    Case "A"
                        FpSpread1_Sheet1.Cells(intRow, kantenCol).Text = "Ａ"
                        FpSpread1_Sheet1.Cells(intRow, kantenCol).ForeColor = CLR_A
                    Case "B"
                        FpSpread1_Sheet1.Cells(intRow, kantenCol).Text = "Ｂ"
                        FpSpread1_Sheet1.Cells(intRow, kantenCol).ForeColor = CLR_B
                    Case "C"
                        FpSpread1_Sheet1.Cells(intRow, kantenCol).Text = "Ｃ"
                        FpSpread1_Sheet1.Cells(intRow, kantenCol).ForeColor = CLR_C
                    Case Else
                        FpSpread1_Sheet1.Cells(intRow, kantenCol).Text = String.Empty
                        FpSpread1_Sheet1.Cells(intRow, kantenCol).ForeColor = CLR_C
                End Select

                ' The 態度 image is drawn only for stages 1 to 3; the stage valued 9 leaves that
                ' graph cell as it was.
                If printKantenCds(stage) <> 9 Then
                    FpSpread1_Sheet1.Cells(intRow, kantenCol + 4).Value = cls.CreateImage(G_SY, C_TCN, C_CL, printKantenCds(stage), Me.lstJido.SelectedValue, Me.L_Subject(subjectIndex))
                End If

                ' The 態度 diagnosis joins the notes only while chkKanitai is on. With it off, the
                ' notes hold just the two kanten lines.
                If Me.chkKanitai.Checked = True AndAlso printKantenCds(stage) = 9 Then
                    tcSindan2 = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, printKantenCds(stage), Me.L_Subject(subjectIndex), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0), Result.Hyoka)
                    '態度は総評を加える
                    If Not String.IsNullOrEmpty(strTokki) Then strTokki = strTokki & vbCrLf
                    strTokki = strTokki & "＜" & G_SY.L_SY_KANTEN.FindData(Me.L_Subject(subjectIndex), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0)).KantenNm & "＞" & tcSindan2.Sindanbun
                End If
                ' This is set again on every stage with the same checkbox value, so the result
                ' does not depend on the stage order.
                FpSpread1_Sheet1.Rows(intRow).Visible = Me.chkKanitai.Checked

                kantenCol = kantenCol + 1
            Next '学期

            ' 特記事項
            FpSpread1_Sheet1.Cells(subjectIndex * 3 + 2, 10).Value = strTokki
        Next '教科


    End Sub

    ''' <summary>
    ''' Returns the class average rate for one term, subject and kanten, from the source chosen in
    ''' cmbAvgType. Index 0 reads the class-average record, 1 rounds the unit average down to 0
    ''' digits, and 2 asks L_FX_KANTEN. Any other index, including -1 when nothing is selected,
    ''' returns -1, which every caller treats as no average.
    ''' </summary>
    Private Function GetAverageValue(ByVal prmGaki As Integer, ByVal intSubjectCd As Integer, ByVal intKantenCd As Integer, ByVal blnSentakuTangen As Boolean) As Integer
        Dim avg As Integer = -1
        Select Case Me.cmbAvgType.SelectedIndex
            Case 0
                ' This source does not take blnSentakuTangen, so selected-unit mode has no effect
                ' on it.
                Dim classAvg As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.観点別学級平均(C_CL, prmGaki, intSubjectCd, intKantenCd)
                avg = classAvg.TotatuRitu
            Case 1
                avg = clsUtil.ToRoundDown(C_CL.L_CL_AVERAGE_TANGEN.GetKantenTotatuAve(C_CL, prmGaki, intSubjectCd, intKantenCd, blnSentakuTangen), 0)
            Case 2
                avg = L_FX_KANTEN.TotatuAverage(C_TCN, prmGaki, intSubjectCd, intKantenCd, blnSentakuTangen)
        End Select
        Return avg
    End Function

    ''' <summary>
    ''' Prints the chart. Term value 9 goes through F_WHEREKAN2 and an annual report; any other
    ''' value goes through F_WHEREKAN1 and a term report. Cancelling either dialog returns without
    ''' printing.
    ''' </summary>
    Private Sub ProcPrint()
        If Me.cmbGaki.SelectedValue = 9 Then
            ' The condition form is passed to the report as PrintJoken, and the viewer is opened
            ' inside this Using block, before the form and the table are disposed.
            Using frmNenkan As New F_WHEREKAN2()
                frmNenkan.C_TCN = C_TCN
                frmNenkan.C_CL = C_CL
                frmNenkan.JidoId = Me.lstJido.SelectedValue
                frmNenkan.Gaki = Me.cmbGaki.SelectedValue
                frmNenkan.GakusyuMode = Me.chkDisp1.Checked
                If frmNenkan.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                Using dt As DataTable = GetNenkanPrintDataSet(frmNenkan)
                    ' chkKanitai picks between two report classes that receive identical settings.
                    If Me.chkKanitai.Checked Then
                        Dim rpt As New R_ChartNenkan
                        rpt.C_SY = G_SY
                        rpt.C_TC = G_TC
                        rpt.C_TCN = Me.C_TCN
                        rpt.C_CL = Me.C_CL
                        rpt.L_FX_KANTEN = L_FX_KANTEN
                        rpt.PrintAverage = Me.chkDisp3.Checked
                        rpt.AverageType = Me.cmbAvgType.SelectedIndex
                        rpt.PrintJoken = frmNenkan
                        rpt.CLR_A = Me.CLR_A
                        rpt.CLR_B = Me.CLR_B
                        rpt.CLR_C = Me.CLR_C
                        rpt.DataSource = dt
                        Using vw As New ComReport.ComViewer
                            vw.Title = Me.Title + Me.SubTitle
                            vw.Report = rpt
                            vw.ShowDialog()
                        End Using
                    Else
                        Dim rpt As New R_ChartNenkan2
                        rpt.C_SY = G_SY
                        rpt.C_TC = G_TC
                        rpt.C_TCN = Me.C_TCN
                        rpt.C_CL = Me.C_CL
                        rpt.L_FX_KANTEN = L_FX_KANTEN
                        rpt.PrintAverage = Me.chkDisp3.Checked
                        rpt.AverageType = Me.cmbAvgType.SelectedIndex
                        rpt.PrintJoken = frmNenkan
                        rpt.CLR_A = Me.CLR_A
                        rpt.CLR_B = Me.CLR_B
                        rpt.CLR_C = Me.CLR_C
                        rpt.DataSource = dt
                        Using vw As New ComReport.ComViewer
                            vw.Title = Me.Title + Me.SubTitle
                            vw.Report = rpt
                            vw.ShowDialog()
                        End Using
                    End If
                End Using
            End Using
        Else
            Using frmGakki As New F_WHEREKAN1
                frmGakki.C_TCN = C_TCN
                frmGakki.C_CL = C_CL
                frmGakki.JidoId = Me.lstJido.SelectedValue
                frmGakki.Gaki = Me.cmbGaki.SelectedValue
                frmGakki.GakusyuMode = Me.chkDisp1.Checked
                If frmGakki.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                ' With chkDisp1 on, the term reports receive colours and Space = False. With it
                ' off, a single R_ChartGakkiN receives a row dictionary and a 態度 flag instead.
                If Me.chkDisp1.Checked Then
                    Using dt As DataTable = GetGakkiPrintDataSet(frmGakki)
                        If Me.chkKanitai.Checked Then
                            Dim rpt As New R_ChartGakki
                            ' Same rule as SetGakiKantenData: a term value of 0 means
                            ' selected-unit mode.
                            If Me.cmbGaki.SelectedValue = 0 Then
                                rpt.SentakuTangen = True
                            Else
                                rpt.SentakuTangen = False
                            End If
                            rpt.C_SY = G_SY
                            rpt.C_TC = G_TC
                            rpt.C_TCN = Me.C_TCN
                            rpt.C_CL = Me.C_CL
                            rpt.L_FX_KANTEN = L_FX_KANTEN
                            rpt.PrintAverage = Me.chkDisp3.Checked
                            rpt.AverageType = Me.cmbAvgType.SelectedIndex
                            rpt.PrintJoken = frmGakki
                            rpt.CLR_A = Me.CLR_A
                            rpt.CLR_B = Me.CLR_B
                            rpt.CLR_C = Me.CLR_C
                            rpt.DataSource = dt
                            rpt.Space = False
                            Using vw As New ComReport.ComViewer
                                vw.Title = Me.Title + Me.SubTitle
                                vw.Report = rpt
                                vw.ShowDialog()
                            End Using
                        Else
                            Dim rpt As New R_ChartGakki2
                            If Me.cmbGaki.SelectedValue = 0 Then
                                rpt.SentakuTangen = True
                            Else
                                rpt.SentakuTangen = False
                            End If
                            rpt.C_SY = G_SY
                            rpt.C_TC = G_TC
                            rpt.C_TCN = Me.C_TCN
                            rpt.C_CL = Me.C_CL
                            rpt.L_FX_KANTEN = L_FX_KANTEN
                            rpt.PrintAverage = Me.chkDisp3.Checked
                            rpt.AverageType = Me.cmbAvgType.SelectedIndex
                            rpt.PrintJoken = frmGakki
                            rpt.CLR_A = Me.CLR_A
                            rpt.CLR_B = Me.CLR_B
                            rpt.CLR_C = Me.CLR_C
                            rpt.DataSource = dt
                            rpt.Space = False
                            Using vw As New ComReport.ComViewer
                                vw.Title = Me.Title + Me.SubTitle
                                vw.Report = rpt
                                vw.ShowDialog()
                            End Using
                        End If
                    End Using
                Else
                    ' Passed to GetGakkiPrintDataSet and then to the report as DataList, alongside
                    ' the table that call returns.
                    Dim daList As New Dictionary(Of String, DataRow)
                    Using dt As DataTable = GetGakkiPrintDataSet(frmGakki, daList)
                        Dim rpt As New R_ChartGakkiN
                        If Me.cmbGaki.SelectedValue = 0 Then
                            rpt.SentakuTangen = True
                        Else
                            rpt.SentakuTangen = False
                        End If
                        rpt.C_SY = G_SY
                        rpt.C_TC = G_TC
                        rpt.C_TCN = Me.C_TCN
                        rpt.C_CL = Me.C_CL
                        rpt.L_FX_KANTEN = L_FX_KANTEN
                        rpt.PrintAverage = Me.chkDisp3.Checked
                        rpt.AverageType = Me.cmbAvgType.SelectedIndex
                        rpt.PrintJoken = frmGakki
                        rpt.DataSource = dt
                        rpt.DataList = daList
                        ' Here the 態度 row is controlled by a flag on one report, rather than by
                        ' choosing a second report class.
                        rpt.態度 = Me.chkKanitai.Checked
                        Using vw As New ComReport.ComViewer
                            vw.Title = Me.Title + Me.SubTitle
                            vw.Report = rpt
                            vw.ShowDialog()
                        End Using
                    End Using
                End If
            End Using
        End If
    End Sub

End Class
