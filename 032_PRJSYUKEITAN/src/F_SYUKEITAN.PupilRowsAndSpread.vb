' Fills the form's spreadsheet with one row per pupil, sets up its header layout and styling, and
' drives printing. Each data column carries a TangenKantenInfo in the Tag of its row-0 cell, so
' those columns and tags must exist before JidoSet or CellSetInfo runs. JidoSet reads each tag and
' calls the matching lookup on C_CL's collections for the term G_Gaki and subject G_SubjectCd. It
' writes the results through SetCellValue, which picks colour and alignment by value type.
' SetRankCount then counts the A/B/C ratings that JidoSet wrote, so it must run after it.
' SetControls sets the shared G_SubjectCd that the lookups and GetTangenGokei read.
Imports ComClass
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.GL.clsGlobal
Imports ComTeacher

Partial Public Class F_SYUKEITAN
    Inherits ComControl.ComHimaFormC

    '============================================================================================================
    '児童出力用の情報をセットする
    '【引　数】開始行
    '============================================================================================================
    Private Sub JidoSet(ByVal intRow As Integer)

        ' Counts the pupils written so far. After every fifth pupil (5, 10, 15, …) a black line is
        ' drawn across all columns of that pupil's row, which groups the list in blocks of five.
        Dim intCnt As Integer = 0

        ' The order of L_SORT sets the row order. Each entry fills exactly one row starting at
        ' intRow, and intRow advances once per pupil in both branches below.
        For Each dataJ As JIDO_SORT In L_SORT
            ' The base record found by pupil id supplies the roster number in column 0 and the
            ' name in column 1. The lookups below use its JidoId.
            Dim JD_BASE As JD_BASE = C_CL.L_JD_BASE.FindData(dataJ.JidoId)
            FpSpread1_Sheet1.Cells(intRow, 0).Value = JD_BASE.MeiboNo
            FpSpread1_Sheet1.Cells(intRow, 1).Value = JD_BASE.Name

            intCnt += 1
            If intCnt Mod 5 = 0 Then
                FpSpread1.CustomCellSetLineOnly(intRow, 0, intRow, FpSpread1_Sheet1.ColumnCount - 1, System.Drawing.Color.Black, 1, False, False, False, True)
            End If


            ' When the sheet has only the pupil columns, there is nothing to compute, so the row
            ' just advances.
            If FpSpread1_Sheet1.ColumnCount = COLS_JIDO Then
                intRow = intRow + 1
            Else
                ' Each data column's row-0 Tag decides what is written. A DataType with no Case
                ' here leaves the cell empty. Cases that write several cells (col + 1 …) do not
                ' skip ahead, so the loop still visits those columns and their own Tags decide
                ' what else lands there.
                For col = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1

                    Dim Info As TangenKantenInfo = FpSpread1_Sheet1.Cells(0, col).Tag
                    Dim rets As JD_RESULT

                    Select Case Info.DataType
                        Case TangenKantenInfo.Enumデータ種別.学期総計      '****************************************************************************************

                            ' Without grouping, the total covers the whole subject for the term.
                            ' With grouping, it is limited to the units in Info.L_TANGEN.
                            If chkGroup.Checked = False Then
                                rets = C_CL.L_JD_TANGEN_KANTEN.TotalSubject(C_CL, JD_BASE.JidoId, G_Gaki, G_SubjectCd)
                            Else
                                rets = C_CL.L_JD_TANGEN_KANTEN.TotalSubject(C_CL, dataJ.JidoId, G_Gaki, G_SubjectCd, Info.L_TANGEN)
                            End If

                            ' Fills five adjacent columns from one result: score, standard A,
                            ' standard B, attainment rate and rating.
                            SetCellValue(intRow, col, rets.TokutenEx)
                            SetCellValue(intRow, col + 1, rets.KijunAEx)
                            SetCellValue(intRow, col + 2, rets.KijunBEx)
                            SetCellValue(intRow, col + 3, rets.TotatuRitu)
                            SetCellValue(intRow, col + 4, rets.Hyoka)

                            ' SetCellValue has already coloured these cells, so CLR_SUM must be
                            ' applied after it to take effect on the score and rate columns.
                            FpSpread1_Sheet1.Cells(intRow, col).ForeColor = CLR_SUM
                            FpSpread1_Sheet1.Cells(intRow, col + 3).ForeColor = CLR_SUM

                        Case TangenKantenInfo.Enumデータ種別.単元観点      '****************************************************************************************

                            ' A column with no TC_HOJOBO is a regular unit/viewpoint column.
                            ' Otherwise the rating comes from the L_JD_TOKUTEN_HOJO collection,
                            ' keyed by the unit and TC_HOJOBO's KantenCd.
                            If Info.TC_HOJOBO Is Nothing Then

                                ' A SyukeiNo of -1 means the column covers the single unit
                                ' TC_TANGEN. Any other value means it aggregates the viewpoint
                                ' over every unit in Info.L_TANGEN.
                                If Info.SyukeiNo = -1 Then
                                    Dim retK As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.GetKantenInfo(C_CL, JD_BASE.JidoId, G_Gaki, G_SubjectCd, Info.TC_TANGEN.TangenCd, Info.TC_KANTEN.KantenCd)
                                    ' When Ketsu is 1, TEXT_KESSEKI is shown centred instead of a
                                    ' value. Otherwise rdbDisp1 chooses between showing the score
                                    ' and showing the rating.
                                    If retK.Ketsu = 1 Then
                                        SetCellValue(intRow, col, TEXT_KESSEKI)
                                        FpSpread1_Sheet1.Cells(intRow, col).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                                    ElseIf rdbDisp1.Checked = True Then
                                        SetCellValue(intRow, col, retK.TokutenEx)
                                    Else
                                        SetCellValue(intRow, col, retK.Hyoka)
                                    End If

                                Else
                                    ' Same display rules as the single-unit branch, but the lookup
                                    ' is keyed by the unit list rather than one unit code.
                                    Dim retK As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.GetKantenInfo(C_CL, JD_BASE.JidoId, G_Gaki, G_SubjectCd, Info.L_TANGEN, Info.TC_KANTEN.KantenCd)
                                    If retK.Ketsu = 1 Then
                                        SetCellValue(intRow, col, TEXT_KESSEKI)
                                        FpSpread1_Sheet1.Cells(intRow, col).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                                    ElseIf rdbDisp1.Checked = True Then
                                        SetCellValue(intRow, col, retK.TokutenEx)
                                    Else
                                        SetCellValue(intRow, col, retK.Hyoka)
                                    End If
                                End If
                            Else
                                Dim retH As JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, JD_BASE.JidoId, G_SubjectCd, Info.TC_TANGEN.TangenCd, Info.TC_HOJOBO.KantenCd)
                                SetCellValue(intRow, col, retH.Hyoka)
                            End If

                        ' Unit totals fill three columns: score, rate and rating. When TC_HOJOBO
                        ' is set, nothing is written for this type.
                        Case TangenKantenInfo.Enumデータ種別.単元合計

                            If Info.TC_HOJOBO Is Nothing Then

                                If Info.SyukeiNo = -1 Then
                                    ' A single-unit total uses the unit's own term
                                    ' (TC_TANGEN.Gaki), whereas the aggregated total below uses
                                    ' the form's G_Gaki.
                                    Dim retT As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.GetTangenInfo(C_CL, JD_BASE.JidoId, Info.TC_TANGEN.Gaki, G_SubjectCd, Info.TC_TANGEN.TangenCd)
                                    SetCellValue(intRow, col, retT.TokutenEx)
                                    SetCellValue(intRow, col + 1, retT.TotatuRitu)
                                    SetCellValue(intRow, col + 2, retT.Hyoka)
                                Else
                                    Dim retT As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.GetTangenInfo(C_CL, JD_BASE.JidoId, G_Gaki, G_SubjectCd, Info.L_TANGEN)
                                    SetCellValue(intRow, col, retT.TokutenEx)
                                    SetCellValue(intRow, col + 1, retT.TotatuRitu)
                                    SetCellValue(intRow, col + 2, retT.Hyoka)
                                End If

                                ' Only the score and rate get CLR_SUM, after SetCellValue has set
                                ' its own colour. The rating keeps the colour that SetCellValue
                                ' gave it.
                                FpSpread1_Sheet1.Cells(intRow, col).ForeColor = CLR_SUM
                                FpSpread1_Sheet1.Cells(intRow, col + 1).ForeColor = CLR_SUM
                            End If

                    End Select

                Next

                ' The row advances only after every data column of this pupil has been filled.
                intRow = intRow + 1

            End If

        Next

    End Sub

    '============================================================================================================
    '評価のランク人数をセットする
    '============================================================================================================
    Private Sub SetRankCount(ByVal intStartRow As Integer)

        ' Counts ratings in the column at offset COLS_GAKI - 1 from the first data column, from
        ' intStartRow to the last row. Any value other than exactly "A", "B" or "C" is ignored.
        ' Example: A, B, blank, A gives 2人, 1人, 0人. With no data columns all three labels show 0人.
        Dim intA As Integer = 0
        Dim intB As Integer = 0
        Dim intC As Integer = 0

        If FpSpread1_Sheet1.ColumnCount > COLS_JIDO Then
            For row = intStartRow To FpSpread1_Sheet1.RowCount - 1
                ' The cell value is read as a String. Because SetCellValue writes ratings as
                ' strings, the Select compares them directly.
                Dim strVal As String = FpSpread1_Sheet1.Cells(row, COLS_JIDO + COLS_GAKI - 1).Value

                Select Case strVal

                    Case "A"
                        intA += 1
                    Case "B"
                        intB += 1
                    Case "C"
                        intC += 1

                End Select
            Next
        End If

        lblACnt.Text = intA.ToString + "人"
        lblBCnt.Text = intB.ToString + "人"
        lblCCnt.Text = intC.ToString + "人"

    End Sub

    '---------------------------------------------------------------------------------------------------------------------
    '単元の合計を取得
    '【引　数】単元コレクション
    '【概　要】検索条件の指定された集合で、得点のある単元を合計する
    '---------------------------------------------------------------------------------------------------------------------
    '
    '【単元合計】単元に含まれる観点の"配点"を合計する
    '
    '【総合合計】総合に含まれる単元の"単元合計"を合計する
    '---------------------------------------------------------------------------------------------------------------------
    Private Function GetTangenGokei(ByVal L_TC_TANGEN As List(Of TC_TANGEN)) As Integer

        ' Adds up the per-unit totals from the single-unit overload, skipping units that return
        ' -1. Example: units returning 50, -1 and 30 give 80. If the list is empty or every unit
        ' returns -1, the result is -1, which marks "no scored unit".
        Dim COUNT As Integer '単元数
        Dim rInt As Integer = 0
        COUNT = 0
        For Each rec As TC_TANGEN In L_TC_TANGEN
            Dim ret As Integer = GetTangenGokei(rec)
            If ret <> -1 Then
                rInt += ret
                COUNT += 1
            End If
        Next

        If COUNT = 0 Then
            Return -1
        Else
            Return rInt
        End If

    End Function

    ''' <summary>
    ''' Totals the allotted points of one unit's viewpoints for the current term and subject.
    ''' Returns -1 when the unit has no viewpoints, or when none of them has a Haiten other than -1.
    ''' </summary>
    Private Function GetTangenGokei(ByVal prmTC_TANGEN As TC_TANGEN)

        Dim L_TC_KANTEN As List(Of TC_KANTEN) = C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, prmTC_TANGEN.TangenCd)
        If L_TC_KANTEN.Count = 0 Then
            Return -1
        End If

        '総合の場合、下記の観点は対象外とする
        '    5（生活科表現・内容の理解）
        '    6（生活科環境上の働きかけ）
        If G_SubjectCd.ToString = 教科コード.総合.ToID() Then
            ' Walks backwards so that RemoveAt does not shift the indices still to be visited.
            For i = L_TC_KANTEN.Count - 1 To 0 Step -1
                If L_TC_KANTEN(i).KantenCd = 5 OrElse L_TC_KANTEN(i).KantenCd = 6 Then L_TC_KANTEN.RemoveAt(i)
            Next i
        End If

        Dim rInt As Integer = 0
        Dim COUNT As Integer = 0
        For Each rec As TC_KANTEN In L_TC_KANTEN
            ' The skip test reads Haiten, but the added value is HaitenEx rounded down to a whole
            ' number. Example: HaitenEx values 10.5 and 20 add to 10 + 20 = 30.
            If rec.Haiten <> -1 Then
                rInt += clsUtil.ToRoundDown(Convert.ToDouble(rec.HaitenEx), 0)
                COUNT += 1
            End If
        Next

        If COUNT = 0 Then
            Return -1
        Else
            Return rInt
        End If

    End Function

    '============================================================================================================
    ' 画面上のコントロールを設定する
    '============================================================================================================
    Private Sub SetControls()

        ' _LoadFlag is True for every control change in this method and is cleared only at its
        ' end. Keep any new control changes between the two assignments.
        _LoadFlag = True

        ' Without grouping, unit selection and the related options are enabled. The two attitude
        ' radio buttons are enabled only if chk関意態 is already checked.
        If chkGroup.Checked = False Then
            生活表示 = True
            音楽表示 = True
            図工表示 = True
            家庭表示 = True
            体育表示 = True

            cmbTangen.Enabled = True
            chk関意態.Enabled = True
            If chk関意態.Checked = True Then
                rdbTaido1.Enabled = True
                rdbTaido2.Enabled = True
            End If

            chkNationalAve.Enabled = True
        Else
            生活表示 = False
            音楽表示 = False
            図工表示 = False
            家庭表示 = False
            体育表示 = False

            cmbTangen.Enabled = False
            ' Forces the first combo entry, which TangenComboSet always adds as the term or annual
            ' total entry. This needs the combo to hold at least one item; on an empty combo,
            ' setting SelectedIndex to 0 throws.
            cmbTangen.SelectedIndex = 0
            chk関意態.Enabled = False
            chk関意態.Checked = False
            rdbTaido1.Enabled = False
            rdbTaido2.Enabled = False

            chkNationalAve.Enabled = False
        End If

        ' The subject code is taken from the combo every time, so callers can rely on G_SubjectCd
        ' matching cmbSubject after this call.
        G_SubjectCd = cmbSubject.SelectedValue

        _LoadFlag = False
    End Sub

    '=====================================================================
    '単元コンボをセットする
    '=====================================================================
    Private Sub TangenComboSet()

        '単元コンボにデータをセット
        cmbTangen.Items.Clear()
        ' Because the total entry is always added first, a unit's index in the combo is its index
        ' in L_TC_TANGEN plus 1.
        Dim L_TC_TANGEN As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)
        ' When G_Gaki is 9 the first entry reads 年間総合; any other value gives 学期総合.
        If G_Gaki = 9 Then
            cmbTangen.Items.Add("年間総合")
        Else
            cmbTangen.Items.Add("学期総合")
        End If
        For Each rec As ComTeacher.TC_TANGEN In L_TC_TANGEN
            cmbTangen.Items.Add(rec.TangenNm)
        Next


    End Sub

    '============================================================================================================
    ' セルのサイズを設定
    '============================================================================================================
    Private Sub SpreadSetSize()

        ' 行情報を設定する
        For row = 1 To FpSpread1_Sheet1.RowCount - 1
            ' Every row from 1 down gets the default height. Rows 0 and 2 are overridden after the
            ' loop, so moving those two lines before it would lose their heights.
            FpSpread1_Sheet1.Rows(row).Height = H_Others
        Next

        FpSpread1_Sheet1.Rows(0).Height = H_Others * 2
        FpSpread1_Sheet1.Rows(2).Height = H_Kanten            '観点行だけ高さを変える

        ' 列情報を設定する
        FpSpread1_Sheet1.Columns(0).Width = W_MeiboNo                ' 名列No.の列を設定
        FpSpread1_Sheet1.Columns(1).Width = W_JidoNm                 ' 氏名列を設定

        ' All data columns share one width, whatever their DataType.
        For col = COLS_JIDO To FpSpread1_Sheet1.ColumnCount - 1
            FpSpread1_Sheet1.Columns(col).Width = W_Kanten               ' 項目列を設定
        Next

    End Sub

    '============================================================================================================
    ' 列見出
    '============================================================================================================
    Private Sub CellSetInfo()

        Dim row As Integer = 0

        ' Rows 0 to 6 form the header. Row 0 is one span across all columns, top-aligned. In rows
        ' 1 to 6 the pupil columns are left-aligned and the data columns are styled per row. After
        ' the seven increments, row is 7, the first pupil row.
        FpSpread1.CustomCellSetText(row, 0, row, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, False, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        row += 1
        FpSpread1.CustomCellSetText(row, 0, row, COLS_JIDO - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpread1.CustomCellSetText(row, COLS_JIDO, row, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        row += 1
        FpSpread1.CustomCellSetText(row, 0, row, COLS_JIDO - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        ' Row 2 runs its text top-down, which fits the taller H_Kanten height that SpreadSetSize
        ' gives this row.
        FpSpread1.CustomCellSetText(row, COLS_JIDO, row, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextTopDown, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        row += 1
        FpSpread1.CustomCellSetText(row, 0, row, COLS_JIDO - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpread1.CustomCellSetText(row, COLS_JIDO, row, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        row += 1
        FpSpread1.CustomCellSetText(row, 0, row, COLS_JIDO - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpread1.CustomCellSetText(row, COLS_JIDO, row, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        row += 1
        FpSpread1.CustomCellSetText(row, 0, row, COLS_JIDO - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpread1.CustomCellSetText(row, COLS_JIDO, row, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        row += 1
        FpSpread1.CustomCellSetText(row, 0, row, COLS_JIDO - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpread1.CustomCellSetText(row, COLS_JIDO, row, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        row += 1
        ' From the first pupil row to the bottom, column 0 (roster number) is right-aligned and
        ' column 1 (name) is left-aligned.
        FpSpread1.CustomCellSetText(row, 0, FpSpread1_Sheet1.RowCount - 1, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpread1.CustomCellSetText(row, 1, FpSpread1_Sheet1.RowCount - 1, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)

        ' With only pupil columns there are no data-column tags to read, so the per-column styling
        ' is skipped.
        If FpSpread1_Sheet1.ColumnCount = COLS_JIDO Then Exit Sub

        For col = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1

            Dim TanKanInfo As TangenKantenInfo = FpSpread1_Sheet1.Cells(0, col).Tag
            ' Rating-type columns, and viewpoint columns backed by TC_HOJOBO, are centred for
            ' their letter ratings. All other data columns are right-aligned as numbers.
            If TanKanInfo.DataType = TangenKantenInfo.Enumデータ種別.学期評価 OrElse TanKanInfo.DataType = TangenKantenInfo.Enumデータ種別.単元評価 OrElse (TanKanInfo.DataType = TangenKantenInfo.Enumデータ種別.単元観点 AndAlso TanKanInfo.TC_HOJOBO IsNot Nothing) Then
                FpSpread1.CustomCellSetText(row, col, FpSpread1_Sheet1.RowCount - 1, col, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
            Else
                FpSpread1.CustomCellSetText(row, col, FpSpread1_Sheet1.RowCount - 1, col, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
            End If
        Next

    End Sub

    Private Sub SetCellBackColor()

        ' The whole header block, rows 0 to 6, gets the header colour first. Rows 4, 5 and 6 are
        ' then recoloured, so this order must be kept.
        For i As Integer = 0 To 6
            FpSpread1_Sheet1.Rows(0, 6).BackColor = Color_ヘッダ
        Next

        FpSpread1_Sheet1.Rows(4).BackColor = Color_全国平均
        FpSpread1_Sheet1.Rows(6).BackColor = Color_学級平均
        FpSpread1_Sheet1.Rows(5).BackColor = System.Drawing.Color.PaleTurquoise

        ' Gives pupil rows an alternating background from the second entry of the sheet's
        ' alternating-row pattern.
        FpSpread1_Sheet1.AlternatingRows(1).BackColor = Color_Alternate

    End Sub

    '=========================================================
    'セルに評価を設定
    '=========================================================
    Private Sub SetCellValue(ByVal intRow As Integer, ByVal intCol As Integer, ByVal Value As Object)

        ' String values are treated as ratings and centred. "A" and "B" get their own colours, and
        ' any other string, including TEXT_KESSEKI or an empty rating, gets the C colour.
        If TypeOf Value Is String Then
            FpSpread1_Sheet1.Cells(intRow, intCol).Value = Value
            Select Case CStr(Value)
                Case "A"
                    FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = Color_評価A
                Case "B"
                    FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = Color_評価B
                Case Else
                    FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = Color_評価C
            End Select
            FpSpread1_Sheet1.Cells(intRow, intCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Else
            ' Non-string values go through gfncEmptyCnvInt and are shown right-aligned in the C
            ' colour. Callers such as JidoSet may recolour them afterwards.
            FpSpread1_Sheet1.Cells(intRow, intCol).Value = clsUtil.gfncEmptyCnvInt(Value)
            FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = Color_評価C
            FpSpread1_Sheet1.Cells(intRow, intCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        End If

    End Sub

    '============================================================================================================
    '印刷処理
    '============================================================================================================
    Private Sub ProcPrint()

        ' The viewport's top row and left column are saved here because the print dialog receives
        ' FpSpread1 itself. They are restored afterwards so the user returns to the same scroll
        ' position.
        Dim intRow As Integer = FpSpread1.GetViewportTopRow(0)
        Dim intCol As Integer = FpSpread1.GetViewportLeftColumn(0)

        '印刷設定画面表示 
        Using frm As New ComControl.ComPrintSettei
            ' The header/footer handler is attached only for the lifetime of the dialog and
            ' removed before the Using block disposes it.
            AddHandler frm.RequestHeaderFooterString, AddressOf ComPrintSettei_RequestHeaderFooterString
            frm.Title = Title & SubTitle
            frm.FpSpread = FpSpread1
            frm.FormName = Me.Name & "_PRINT"
            frm.ShowDialog()
            ' After the dialog closes, the pupil columns plus the first COLS_GAKI data columns are
            ' frozen again.
            FpSpread1_Sheet1.FrozenColumnCount = COLS_JIDO + COLS_GAKI
            RemoveHandler frm.RequestHeaderFooterString, AddressOf ComPrintSettei_RequestHeaderFooterString
        End Using

        FpSpread1.SetViewportTopRow(0, intRow)
        FpSpread1.SetViewportLeftColumn(0, intCol)


    End Sub

End Class
