' Builds the on-screen unit grid for the selected term and subject, works out the average figure
' for each unit and viewpoint, and builds the print rows that feed the report preview.
' SpreadInitailize fills L_TangenInfo through GetTangenInfo and lays out the sheet. Each unit
' takes one grid row per viewpoint. The unit name, graph and notes cells span those rows.
' GetAverage picks its data source from cmbAvgType's index, and the headers in SpreadInitailize
' and the strHeikinTitle column in GetPrintData follow the same 0/1/2 order. ProcPrint shows the
' print-condition dialog, has GetPrintData turn its choices into a DataTable (student × subject ×
' term × unit), and hands that table to R_GraphGakki in a modal viewer.
Imports ComDB.DBGlobal
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports TaldeLix
Imports ComTangen
Imports FarPoint.Win.Spread

Partial Public Class F_SINDAN
    Inherits ComControl.ComHimaFormC

    '****************************************************************************************
    ' 機能　：平均を取得する
    '     　
    ' 返り値：int
    '
    ' 機能説明：
    '
    ' 備考：
    '****************************************************************************************
    Private Function GetAverage(ByVal info As TangenInfo, ByVal prmSubjectCd As Integer, ByVal intKantenCd As Integer) As Integer

        ' Only the class-average branch (case 0) fills this.
        Dim jdRes As ComClass.JD_RESULT = Nothing

        ' Index 0 is the class average, 1 the grade average and 2 the national average, the same
        ' order as the header labels below. Any other index, including -1 when nothing is
        ' selected, returns -1.
        Select Case cmbAvgType.SelectedIndex

            Case 0

                ' Units whose kind is 国語単元 use a lookup keyed by subject, term and viewpoint. All
                ' other units use 単元観点学級平均, which also takes the unit code.
                If info.TC_TANGEN.TangenKbn.ToString() = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.単元区分.国語単元) Then

                    jdRes = C_CL.L_JD_TANGEN_KANTEN.TangenClassKokusanAverage(C_CL, prmSubjectCd, info.TC_TANGEN.Gaki, intKantenCd)

                Else

                    jdRes = C_CL.L_JD_TANGEN_KANTEN.単元観点学級平均(C_CL, String.Empty, info.TC_TANGEN.Gaki, prmSubjectCd, info.TC_TANGEN.TangenCd, intKantenCd)

                End If

                Return jdRes.TotatsuAvg

            Case 1
                ' For the grade average, average rows are gathered first and then narrowed down to
                ' the ones that belong to this unit or viewpoint.
                Dim LIST_AVE_TANGEN As New List(Of ComClass.CL_AVERAGE_TANGEN)

                If info.TC_TANGEN.TangenKbn.ToString() = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.単元区分.国語単元) Then
                    ' getKokusanPrint is keyed by subject and term only, which is why the 国語単元
                    ' case is later filtered by unit code. GetGakunenTokutenAve already takes the
                    ' unit code, so its rows are later filtered by viewpoint.
                    LIST_AVE_TANGEN.AddRange(C_CL.L_CL_AVERAGE_TANGEN.getKokusanPrint(C_TCN.TC, C_CL, info.TC_TANGEN.SubjectCd, info.TC_TANGEN.Gaki))
                Else
                    LIST_AVE_TANGEN.AddRange(C_CL.L_CL_AVERAGE_TANGEN.GetGakunenTokutenAve(C_CL, info.TC_TANGEN.Gaki, info.TC_TANGEN.SubjectCd, info.TC_TANGEN.TangenCd))

                    '国語かつ表記、ことばの特となる単元コードリストの中に
                    '該当する単元名が存在する場合は観点知技知技（99）を除外する（平均表記）
                    If info.TC_TANGEN.SubjectCd.ToString() = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語) AndAlso info.TC_TANGEN.Gengo = ComShare.CS.clsCst.ペア区分.後 Then

                        ' The list is walked from the end so that RemoveAt does not shift entries
                        ' that have not been checked yet. A forward loop would skip the item after
                        ' each removal.
                        For index As Integer = LIST_AVE_TANGEN.Count - 1 To 0 Step -1

                            If LIST_AVE_TANGEN(index).KantenCd = ComShare.CS.clsCst.C_知技知技 Then LIST_AVE_TANGEN.RemoveAt(index)

                        Next

                    End If

                End If

                Dim prmList As List(Of ComClass.CL_AVERAGE_TANGEN)

                If info.TC_TANGEN.TangenKbn.ToString() = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.単元区分.国語単元) Then
                    ' Only the unit code is matched here, so every viewpoint row of the unit goes
                    ' into the total.
                    prmList = LIST_AVE_TANGEN.FindAll(Function(aveTangen As ComClass.CL_AVERAGE_TANGEN) aveTangen.TangenCd = info.TC_TANGEN.TangenCd)
                Else
                    ' Keeps the rows that ComShare.clsUtil.MatchKanten accepts for the requested
                    ' viewpoint code.
                    prmList = LIST_AVE_TANGEN.FindAll(Function(aveTangen As ComClass.CL_AVERAGE_TANGEN) ComShare.clsUtil.MatchKanten(intKantenCd, aveTangen.KantenCd))
                End If

                ' -1 is the no-value marker. GetPrintData prints a -1 in LS_AVERAGE as an empty
                ' cell.
                If prmList.Count = 0 Then Return -1

                ' getTotalData folds the filtered rows into one aggregate row, and its Totatsu is
                ' the returned figure.
                Dim TotalTangen As ComClass.CL_AVERAGE_TANGEN = C_CL.L_CL_AVERAGE_TANGEN.getTotalData(prmList)

                Return TotalTangen.Totatsu

            Case 2

                Dim totatuAverage As Integer

                ' The national figure comes from L_FX_KANTEN with C_TCN, not from the class object
                ' C_CL used by the other two cases.
                totatuAverage = L_FX_KANTEN.TangenKantenTotatuAverage(C_TCN, info.TC_TANGEN.Gaki, prmSubjectCd, info.TC_TANGEN.TangenCd, intKantenCd)

                Return totatuAverage

            Case Else
                Return -1
        End Select

    End Function

    '****************************************************************************************
    ' 機能　：Spreadの初期設定
    '
    ' 機能説明：
    '
    ' 備考：
    '****************************************************************************************
    Private Sub SpreadInitailize()

        ' Reset clears the row spans, cell types, tags and colours from the last build, so every
        ' call lays the sheet out from scratch.
        FpSpread1_Sheet1.Reset()
        FpSpread1_Sheet1.RowHeaderVisible = False
        FpSpread1_Sheet1.ColumnHeaderVisible = False

        '単元情報の取得
        L_TangenInfo = GetTangenInfo(G_Gaki, G_SubjectCd)    '単元の取得

        '行、列を固定する
        FpSpread1_Sheet1.RowCount = FIXED_ROWS + GetTangenCount()                  '行数の設定   

        '----------------------------------------------------------------------
        '   単元名 | 観点 | 評価 | 平均 | グラフ
        '----------------------------------------------------------------------
        '列幅の計算
        FpSpread1_Sheet1.ColumnCount = COL_GAKUSYU + 1         '列数の設定

        '行ヘッダーの設定
        FpSpread1_Sheet1.FrozenRowCount = FIXED_ROWS          '全てに凍結を導入

        '###########################################################
        '   高さ
        '###########################################################
        FpSpread1_Sheet1.Rows(0).Height = 15.0F
        ' Rows 0 and 1 form the header band, and each header cell below spans both through RowSpan
        ' = 2.
        FpSpread1_Sheet1.Rows(1).Height = 15.0F

        ' Data rows start at FIXED_ROWS. In total mode (rdbKanten3) each row is doubled from 31 to
        ' 62 points.
        For row As Integer = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1

            If rdbKanten3.Checked = False Then
                FpSpread1_Sheet1.Rows(row).Height = 31.0F
            Else
                '観点合計を表示する場合
                FpSpread1_Sheet1.Rows(row).Height = 31.0F * 2
            End If

        Next

        '###########################################################
        '   列幅、ヘッダーテキストの設定
        '###########################################################
        '単元名
        If Me.rdbKanten3.Checked = True Then
            ' In total mode the viewpoint column is hidden, and its 80 points go to the unit
            ' column (97 + 80 = 177), so the sheet keeps the same overall width.
            FpSpread1_Sheet1.Columns(COL_TANGEN).Width = 177.0F
        Else
            FpSpread1_Sheet1.Columns(COL_TANGEN).Width = 97.0F
        End If
        ' Header text goes in row 0 only, and the span of 2 makes it cover row 1 as well.
        FpSpread1_Sheet1.Cells(0, COL_TANGEN).Value = "単元名"
        FpSpread1_Sheet1.Cells(0, COL_TANGEN).RowSpan = 2

        '観点
        FpSpread1_Sheet1.Columns(COL_KANTEN).Width = 80.0F
        FpSpread1_Sheet1.Cells(0, COL_KANTEN).Value = "観点"
        FpSpread1_Sheet1.Cells(0, COL_KANTEN).RowSpan = 2

        '観点最上部から下部へ合計に変更
        If rdbKanten3.Checked = True Then
            ' Hiding the column keeps its cells, which are still filled and tagged in the loop at
            ' the end.
            FpSpread1_Sheet1.Columns(COL_KANTEN).Visible = False
        Else
            FpSpread1_Sheet1.Columns(COL_KANTEN).Visible = True
        End If

        '評価
        FpSpread1_Sheet1.Columns(COL_HYOKA).Width = 43.0F
        FpSpread1_Sheet1.Cells(0, COL_HYOKA).Value = "評価"
        FpSpread1_Sheet1.Cells(0, COL_HYOKA).RowSpan = 2

        '到達率
        FpSpread1_Sheet1.Columns(COL_TOTATSU).Width = 43.0F
        FpSpread1_Sheet1.Cells(0, COL_TOTATSU).Value = "到達率"
        FpSpread1_Sheet1.Cells(0, COL_TOTATSU).RowSpan = 2

        '平均
        Select Case cmbAvgType.SelectedIndex
            ' The label follows the same index order as GetAverage. Any other index leaves the
            ' header blank, because Reset cleared it.
            Case 0 : FpSpread1_Sheet1.Cells(0, COL_AVERAGE).Value = "学級" & vbCrLf & "平均"
            Case 1 : FpSpread1_Sheet1.Cells(0, COL_AVERAGE).Value = "学年" & vbCrLf & "平均"
            Case 2 : FpSpread1_Sheet1.Cells(0, COL_AVERAGE).Value = "全国" & vbCrLf & "平均"
        End Select

        FpSpread1_Sheet1.Columns(COL_AVERAGE).Width = 44.0F
        FpSpread1_Sheet1.Cells(0, COL_AVERAGE).RowSpan = 2

        'グラフ
        FpSpread1_Sheet1.Columns(COL_GRAPH).Width = 140.0F
        FpSpread1_Sheet1.Cells(0, COL_GRAPH).Value = "到達率グラフ"
        FpSpread1_Sheet1.Cells(0, COL_GRAPH).RowSpan = 2

        '学習の様子
        FpSpread1_Sheet1.Columns(COL_GAKUSYU).Width = 232.0F
        FpSpread1_Sheet1.Cells(0, COL_GAKUSYU).Value = "学習の様子（単元別）"
        FpSpread1_Sheet1.Cells(0, COL_GAKUSYU).RowSpan = 2

        '###########################################################
        '   データ部分のフォント・背景色・罫線の設定
        '###########################################################
        FpSpread1.CustomCellSetText(0, COL_TANGEN, FIXED_ROWS - 1, COL_GAKUSYU, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.0F, FontStyle.Regular, ImeMode.Disable, True, False)
        ' Each CustomCellSetText call styles a block from (row, column) to (row, column). This one
        ' left-aligns the data rows from COL_TANGEN through COL_KANTEN.
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_TANGEN, FpSpread1_Sheet1.RowCount - 1, COL_KANTEN, CellHorizontalAlignment.Left, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.0F, FontStyle.Regular, ImeMode.Disable, True, False)    '観点
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_HYOKA, FpSpread1_Sheet1.RowCount - 1, COL_HYOKA, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.0F, FontStyle.Regular, ImeMode.Disable, True, False)    '評価
        ' The numeric columns, COL_TOTATSU through COL_AVERAGE, are right-aligned.
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_TOTATSU, FpSpread1_Sheet1.RowCount - 1, COL_AVERAGE, CellHorizontalAlignment.Right, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.0F, FontStyle.Regular, ImeMode.Disable, True, False)    '平均値
        ' The notes column uses a smaller 8-point font than the 9-point font used elsewhere.
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_GAKUSYU, FpSpread1_Sheet1.RowCount - 1, COL_GAKUSYU, CellHorizontalAlignment.Left, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 8.0F, FontStyle.Regular, ImeMode.Disable, True, False)  '学習の様子

        Dim kantenInfoColumn As ComSpread.CustomTextCellType

        For row As Integer = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1

            ' This must run after the CustomCellSetText call above. DirectCast throws
            ' InvalidCastException if a notes cell holds any other cell type.
            kantenInfoColumn = DirectCast(FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).CellType, ComSpread.CustomTextCellType)
            kantenInfoColumn.CharSpacing = 0
            FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).CellPadding.Top = 3

        Next

        '背景色の設定
        For row As Integer = 0 To FIXED_ROWS - 1
            ' Only the header band gets the title background colour.
            FpSpread1_Sheet1.Rows(row).BackColor = CS.clsCst.Color_強調タイトルベース
        Next

        '罫線（外枠）の設定
        For col As Integer = 0 To FpSpread1_Sheet1.ColumnCount - 1
            ' The first loop draws the lines for each column over the full sheet height, and the
            ' second draws them for each row across the full width. Together they form the grid.
            ' The two loops set different edge flags.
            FpSpread1.CustomCellSetLineOnly(0, col, FpSpread1_Sheet1.RowCount - 1, col, Color.Black, 1, False, False, True, False)
        Next
        For row As Integer = 0 To FpSpread1_Sheet1.RowCount - 1
            FpSpread1.CustomCellSetLineOnly(row, 0, row, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        Next

        ' CurRow moves down one row per viewpoint. RowCount, set from GetTangenCount, has to cover
        ' the sum of all viewpoint counts for this cursor to stay in range.
        Dim CurRow As Integer = FIXED_ROWS

        For Each info As TangenInfo In L_TangenInfo

            ' A unit with no viewpoints takes no rows. GetPrintData skips the same units.
            If info.LS_KANTEN.Count = 0 Then Continue For

            '単元名の設定
            FpSpread1_Sheet1.Cells(CurRow, COL_TANGEN).Tag = info                           ''//判定性向上のために追加 2017.1.30
            ' The TangenInfo object is kept on the unit cell so it can be read back from the grid.
            ' The RowSpan covers one row per viewpoint.
            FpSpread1_Sheet1.Cells(CurRow, COL_TANGEN).RowSpan = info.LS_KANTEN.Count
            FpSpread1_Sheet1.Cells(CurRow, COL_TANGEN).Value = info.TC_TANGEN.TangenNm

            ' Example: a unit with 3 viewpoints starting at row 2 spans rows 2–4 in the name,
            ' graph and notes columns, and the next unit starts at row 5.
            FpSpread1_Sheet1.Cells(CurRow, COL_GRAPH).RowSpan = info.LS_KANTEN.Count
            FpSpread1_Sheet1.Cells(CurRow, COL_GAKUSYU).RowSpan = info.LS_KANTEN.Count

            'グラフを表示する設定
            Dim cit As New FarPoint.Win.Spread.CellType.ImageCellType
            ' Each unit gets a new ImageCellType, so the graph cell shows an image instead of
            ' text.
            FpSpread1_Sheet1.Cells(CurRow, COL_GRAPH).CellType = cit

            '観点の設定
            For index As Integer = 0 To info.LS_KANTEN.Count - 1

                ' Each viewpoint row carries its own viewpoint object as its tag.
                FpSpread1_Sheet1.Cells(CurRow, COL_KANTEN).Tag = info.LS_KANTEN(index)      ''//判定性向上のために追加 2017.1.30
                ' Code 99 is shown as the fixed label "合計" (total) rather than a name looked up
                ' from G_SY.
                If info.LS_KANTEN(index).KantenCd = 99 Then
                    FpSpread1_Sheet1.Cells(CurRow, COL_KANTEN).Value = "合計"
                Else
                    ' The name is looked up by the screen subject G_SubjectCd together with the
                    ' viewpoint code.
                    FpSpread1_Sheet1.Cells(CurRow, COL_KANTEN).Value = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, info.LS_KANTEN(index).KantenCd).KantenNm
                End If
                '観点が一つの場合、高さを調整する
                If info.LS_KANTEN.Count = 1 Then FpSpread1_Sheet1.Rows(CurRow).Height = 31.0F * 2
                '次の行に処理を移す
                CurRow += 1
            Next

        Next

    End Sub

    '****************************************************************************************
    ' 機能　：スプレッドのセルに値をセットする
    '
    ' 引数　：intRow As Integer     - 行位置
    '       　intCol As Integer     - 列位置
    '         Value As Object       - セル値
    '
    ' 機能説明：
    '
    ' 備考：
    '****************************************************************************************
    Private Sub SetCellValue(ByVal intRow As Integer, ByVal intCol As Integer, ByVal Value As Object)
        ' String values are written as they are, and the text colour is chosen from them: "A" uses
        ' CLR_A, "B" uses CLR_B, and anything else falls back to the default text colour. The
        ' fallback also clears a colour left in the cell by an earlier value.
        If TypeOf Value Is String Then
            FpSpread1_Sheet1.Cells(intRow, intCol).Value = Value

            Select Case CStr(Value)
                Case "A" : FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = CLR_A
                Case "B" : FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = CLR_B
                Case Else : FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = System.Drawing.SystemColors.ControlText
            End Select
        Else
            ' Non-string values go through CInt first, so Nothing becomes 0. An object that cannot
            ' convert throws InvalidCastException before it is written.
            FpSpread1_Sheet1.Cells(intRow, intCol).Value = ComShare.clsUtil.gfncEmptyCnvInt(CInt(Value))
        End If
    End Sub

    '****************************************************************************************
    ' 機能　：印刷条件の設定
    '
    ' 機能説明：
    '
    ' 備考：
    '****************************************************************************************
    Private Sub ProcPrint()

        ' The dialog stays open in this Using block until the preview closes, because GetPrintData
        ' reads its settings.
        Using objFrm As New F_WHERESIN

            objFrm.C_TCN = Me.C_TCN
            objFrm.C_CL = Me.C_CL
            ' The dialog starts from the student and term currently selected on this form.
            objFrm.JidoId = lstJido.SelectedValue
            objFrm.Gaki = Me.cmbGaki.SelectedValue

            ' Cancel ends printing with nothing built. Any other result goes on to the report.
            If objFrm.ShowDialog() = DialogResult.Cancel Then Exit Sub

            '帳票の生成
            Dim objRpt As GrapeCity.ActiveReports.SectionReport

            ' The viewer is modal, so the report has finished with DataSource before the table is
            ' disposed.
            Using objTable As DataTable = GetPrintData(objFrm)

                ' An empty table, for example a number range with no enrolled students, opens no
                ' preview.
                If objTable.Rows.Count = 0 Then Exit Sub

                Dim RPT As New R_GraphGakki

                ' The report gets the same data objects and display settings as the screen, so
                ' printed averages, colours and total mode match what is shown.
                RPT.C_SY = G_SY
                RPT.C_TC = G_TC
                RPT.C_TCN = C_TCN
                RPT.C_CL = C_CL

                RPT.L_FX_KANTEN = L_FX_KANTEN

                RPT.PrintAverage = chkDisp2.Checked
                ' The report uses the same 0/1/2 average-type index as GetAverage.
                RPT.AverageType = cmbAvgType.SelectedIndex

                RPT.CLR_A = CLR_A
                RPT.CLR_B = CLR_B
                RPT.CLR_C = CLR_C

                ' Gokei passes the total-mode choice (rdbKanten3) to the report.
                RPT.Gokei = rdbKanten3.Checked

                objRpt = RPT

                '帳票に渡すデータの設定
                objRpt.DataSource = objTable

                '帳票プレビュー画面の起動
                Using frmVwr As New ComReport.ComViewer

                    ' The viewer title is the form title followed by the subtitle.
                    frmVwr.Title = Me.Title & Me.SubTitle
                    frmVwr.Report = objRpt
                    frmVwr.ShowDialog()

                End Using

            End Using

        End Using

    End Sub


    '****************************************************************************************
    ' 機能　：印刷用データの取得
    '
    ' 返り値：DataTable
    '
    ' 備考：
    '****************************************************************************************
    Private Function GetPrintData(ByVal objFrm As F_WHERESIN) As DataTable

        ' This is reassigned on each pass of the five-subject loop below.
        Dim SelectedSubjectCd As Integer
        Dim incFlg As Boolean = False

        If G_Gaki = 0 Then
            incFlg = True
        End If

        ' The class record supplies the year and class numbers for the name line.
        Dim info As ComClass.CL_INFO = Me.C_CL.L_CL_INFO.FindData(Me.cmbClass.SelectedValue)

        Dim fnc As ComTeacher.TC_FNC = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)


        Dim objTable As New DataTable

        ' SetColumns must create every column name used below. Assigning a name the table does not
        ' have throws ArgumentException.
        SetColumns(objTable)

        ' Every student in the class is visited, and the filters below decide which ones produce
        ' rows.
        For Each objJd As ComClass.JD_BASE In Me.C_CL.L_JD_BASE.LIST

            '印刷条件が選択されている場合、選択された児童以外は読み飛ばす
            If objFrm.SelectedJidoOnly = True Then
                ' With SelectedJidoOnly, only the student selected in lstJido is printed.
                If objJd.JidoId <> Me.lstJido.SelectedValue Then Continue For

                '番号範囲を指定されている場合、範囲外は読み飛ばす
            Else

                ' The number range is inclusive. For example, Min 5 and Max 10 keeps students
                ' numbered 5 through 10.
                If objJd.MeiboNo < objFrm.MinMeiboNo OrElse _
                   objJd.MeiboNo > objFrm.MaxMeiboNo Then Continue For


            End If

            ' Students with TenFlg = 1 are left out whichever selection mode is used.
            If objJd.TenFlg = 1 Then Continue For

            ' There are five fixed subjects, and this order sets the order of subject rows for
            ' each student.
            For index As Integer = 0 To 4

                Select Case index
                    Case 0 : SelectedSubjectCd = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)
                    Case 1 : SelectedSubjectCd = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数)
                    Case 2 : SelectedSubjectCd = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科)
                    Case 3 : SelectedSubjectCd = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会)
                    Case 4 : SelectedSubjectCd = CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.生活)
                End Select

                ' On an all-subject sheet, a subject is included when the dialog's indexer returns
                ' True for its code. Any other sheet type keeps only the subject shown on screen.
                If objFrm.SheetType = F_WHERESIN.PrintSheetType.AllSubject Then
                    If objFrm(SelectedSubjectCd) = False Then Continue For
                Else
                    If SelectedSubjectCd <> G_SubjectCd Then Continue For
                End If

                '該当する教科の学期ループ
                Dim objSyGaki As SY_GAKI
                Dim objSyGakis As List(Of SY_GAKI)
                Dim objSyGakiList As List(Of SY_GAKI)
                Dim Subject As SY_SUBJECT

                '各学期に実施されている単元情報を取得する。
                '表示単位が年間の場合は、１換算の数値から構築した仮想情報を渡す。

                Subject = G_SY.L_SY_SUBJECT.FindData(SelectedSubjectCd)
                ' The term list is built in one of three ways. A yearly sheet uses every term of
                ' the term system plus an extra entry for the whole year. Screen term 0 uses a
                ' single entry with Gaki = 0. Otherwise only the selected term is used.
                If objFrm.SheetType = F_WHERESIN.PrintSheetType.Nenkan Then       ''通年のときの挙動の変更

                    '学期一覧には年間を含まないため仮想データを追加する(追加したItemもパラメータとして使用)

                    objSyGakis = G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)

                    ' Gaki = 9 is the whole-year marker passed on to GetTangenInfo and
                    ' GetJidoInfo. Its NmGaki is never set.
                    Dim nenkan_tmp As New TaldeLix.SY_GAKI
                    nenkan_tmp.Gaki = 9

                    ' Putting the year entry first leaves the last real term at the end of the
                    ' list, and strLastGaki relies on that.
                    objSyGakis.Insert(0, nenkan_tmp)
                    objSyGakiList = objSyGakis

                ElseIf G_Gaki = 0 Then

                    ' A single entry with Gaki = 0 keeps the term loop's shape when the screen
                    ' term is 0.
                    Dim tms As New SY_GAKI
                    tms.Gaki = 0

                    objSyGakiList = New List(Of SY_GAKI)
                    objSyGakiList.Add(tms)

                    '通年モードでは先頭学期ループの形式に合わせないとデータがない為表示できない。

                Else

                    objSyGakiList = G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei, G_Gaki)

                End If

                '各学期をループ
                For Each objSyGaki In objSyGakiList

                    '各テーマをループ
                    Dim TangenInfos As List(Of TangenInfo) = GetTangenInfo(objSyGaki.Gaki, SelectedSubjectCd)

                    ' This is called on the newly built TangenInfos, for this student, term and
                    ' subject, before any of its LS_ lists or TAIDO values are read below.
                    GetJidoInfo(TangenInfos, objJd.JidoId, objSyGaki.Gaki, SelectedSubjectCd)

                    ' This finds the last unit that has viewpoints, because units without
                    ' viewpoints produce no row. If there is none, it is Nothing and no row
                    ' matches it.
                    Dim lastTangenInfo As TangenInfo = TangenInfos.FindLast(Function(t) t.LS_KANTEN.Count > 0)

                    For Each TangenInfo As TangenInfo In TangenInfos

                        If TangenInfo.LS_KANTEN.Count = 0 Then Continue For

                        '------------------------------------------------------------------------
                        '一行追加
                        '------------------------------------------------------------------------
                        Dim objRow As DataRow = objTable.NewRow

                        ' The title depends on the settings. Screen term 0 gives the plain report
                        ' name. A yearly sheet adds the subject name and 年間 (whole year).
                        ' Otherwise the term name is added.
                        If Me.cmbGaki.SelectedValue = 0 Then
                            objRow("strTitle") = objFrm.ReportName
                        Else
                            If objFrm.SheetType = F_WHERESIN.PrintSheetType.Nenkan Then
                                objRow("strTitle") = objFrm.ReportName & "(" & Subject.SubjectNm & "/年間" & ")"
                            Else
                                objRow("strTitle") = objFrm.ReportName & "(" & objSyGaki.NmGaki & ")"
                            End If
                        End If

                        ' Example: year 3, class 2, number 15 gives "3 年 2 組 15 番 " followed by
                        ' the student's name.
                        objRow("strName") = String.Format("{0} 年 {1} 組 {2} 番 {3}", info.Nen.ToString(), info.Kumi.ToString(), objJd.SyusekiNo, objJd.Name)
                        objRow("strSheet") = objJd.MeiboNo.ToString & objJd.Name
                        objRow("strJidoId") = objJd.JidoId
                        objRow("strGakki") = objSyGaki.NmGaki
                        objRow("strGakkiNo") = objSyGaki.Gaki
                        '最終学期の最終単元か否かを表す項目追加
                        If objSyGaki Is objSyGakiList(objSyGakiList.Count - 1) AndAlso TangenInfo Is lastTangenInfo Then
                            objRow("strLastGaki") = "1"
                        Else
                            objRow("strLastGaki") = "0"
                        End If

                        ' On an all-subject sheet strSubject holds the subject name. On other
                        ' sheets it holds the term name.
                        If objFrm.SheetType = F_WHERESIN.PrintSheetType.AllSubject Then
                            objRow("strSubject") = Subject.SubjectNm
                        Else
                            objRow("strSubject") = objSyGaki.NmGaki
                        End If
                        objRow("strSubjectCd") = Subject.SubjectCd

                        '単元の最終かを表す項目の追加
                        If TangenInfo Is lastTangenInfo Then
                            objRow("strLastData") = 1
                        Else
                            objRow("strLastData") = 0
                        End If

                        ' These labels follow the same index order as the grid header and
                        ' GetAverage.
                        Select Case cmbAvgType.SelectedIndex
                            Case 0 : objRow("strHeikinTitle") = "学級"
                            Case 1 : objRow("strHeikinTitle") = "学年"
                            Case 2 : objRow("strHeikinTitle") = "全国"
                        End Select


                        objRow("strTangenCd") = TangenInfo.TC_TANGEN.TangenCd
                        objRow("strTangenNm") = TangenInfo.TC_TANGEN.TangenNm

                        ' The Kanten, KantenCd, Hyoka, bytTotatsu, intTotatsu and intHeikin
                        ' columns are numbered from 1 up to KantenSu. SetColumns must provide at
                        ' least as many as the largest viewpoint count.
                        objRow("KantenSu") = TangenInfo.LS_KANTEN.Count.ToString()

                        For kantenIndex As Integer = 0 To TangenInfo.LS_KANTEN.Count - 1
                            objRow("Kanten" & (kantenIndex + 1).ToString()) = G_SY.L_SY_KANTEN.FindData(SelectedSubjectCd, TangenInfo.LS_KANTEN(kantenIndex).KantenCd).KantenNm
                            objRow("KantenCd" & (kantenIndex + 1).ToString()) = TangenInfo.LS_KANTEN(kantenIndex).KantenCd
                            objRow("Hyoka" & (kantenIndex + 1).ToString()) = TangenInfo.LS_HYOKA(kantenIndex)

                            ' bytTotatsu is the printed text: the rate when it is not -1,
                            ' otherwise TEXT_KESSEKI when the absence flag is set, otherwise
                            ' blank.
                            If TangenInfo.LS_TOTATSU(kantenIndex) <> -1 Then
                                objRow("bytTotatsu" & (kantenIndex + 1).ToString()) = TangenInfo.LS_TOTATSU(kantenIndex)
                            ElseIf TangenInfo.LS_KETU(kantenIndex) = True Then
                                objRow("bytTotatsu" & (kantenIndex + 1).ToString()) = TEXT_KESSEKI
                            Else
                                objRow("bytTotatsu" & (kantenIndex + 1).ToString()) = ""
                            End If

                            ' intTotatsu is the numeric value, and the absence flag wins here.
                            ' Example: a rate of 80 with the absence flag set prints 80 in
                            ' bytTotatsu but stores -1 in intTotatsu.
                            If TangenInfo.LS_KETU(kantenIndex) = True Then
                                objRow("intTotatsu" & (kantenIndex + 1).ToString()) = -1
                            Else
                                objRow("intTotatsu" & (kantenIndex + 1).ToString()) = TangenInfo.LS_TOTATSU(kantenIndex)
                            End If

                            ' The hyphen flag prints "-". Without it, a -1 average (no value from
                            ' GetAverage) prints as empty.
                            If TangenInfo.LS_HAIHUN(kantenIndex) = True Then
                                objRow("intHeikin" & (kantenIndex + 1).ToString()) = "-"
                            Else
                                If TangenInfo.LS_AVERAGE(kantenIndex) <> -1 Then
                                    objRow("intHeikin" & (kantenIndex + 1).ToString()) = TangenInfo.LS_AVERAGE(kantenIndex)
                                Else
                                    objRow("intHeikin" & (kantenIndex + 1).ToString()) = String.Empty
                                End If
                            End If

                        Next

                        ' The attitude text, attitude grade and comment are stored once per unit
                        ' row, not per viewpoint.
                        objRow("Taido") = TangenInfo.TAIDO
                        objRow("TaidoHyoka") = TangenInfo.TAIDOHYOKA
                        objRow("strSindanbun") = TangenInfo.SINDANBUN

                        '観点別所見の取得
                        Dim infoYousu As KantenInfo
                        ' The viewpoint notes are fetched per student, term and subject, not per
                        ' unit, so every unit row of a term repeats them. Their columns are
                        ' numbered from 0, not from 1 like Kanten1.
                        Dim listYousu As List(Of KantenInfo) = GetKantenSindanbunInfo(objJd.JidoId, objSyGaki.Gaki, SelectedSubjectCd)

                        Dim yousuCounter As Integer = 0
                        For Each infoYousu In listYousu
                            objRow("strYousuTitle" & yousuCounter.ToString()) = infoYousu.KantenNm
                            objRow("strYousu" & yousuCounter.ToString()) = infoYousu.Sindanbun
                            yousuCounter += 1
                        Next

                        '出力日
                        objRow("strDate") = Now.ToString("出力日：yyyy/MM/dd")

                        '評価を印刷する
                        If objFrm.HyokaPrint = True Then
                            ' The report reads these display flags as the strings "1" and "0".
                            objRow("strHyokaDisp") = "1"
                        Else
                            objRow("strHyokaDisp") = "0"
                        End If

                        '合計を印刷する
                        If Me.chkKanitai.Checked = True Then
                            ' This flag comes from chkKanitai on this form, not from the print
                            ' dialog.
                            objRow("strKaniDisp") = "1"
                        Else
                            objRow("strKaniDisp") = "0"
                        End If

                        ' Rows are added in nested order: student, then subject, then term, then
                        ' unit.
                        objTable.Rows.Add(objRow)

                    Next

                Next

            Next

        Next

        ' The caller, ProcPrint, owns the returned table and disposes it.
        Return objTable

    End Function

End Class
