' Exports class remarks for the selected Gaki to an Excel workbook that the user names in a save
' dialog, then passes the saved file to ProcExcelKenin for printing. ProcExcel builds the file
' name from the launch mode and the Gaki, and opens the chosen file. It writes a title row, then a
' header row with one merged block of EXL_SYOKEN_COLS columns per checked section, then one row
' per student and Gaki code. Report-card modes read values from JD_AYUMI_JIDO records and the
' other modes read JD_INFO records. The book is closed and saved before ProcExcelKenin receives
' the same path, the print-default record and the last used column.
Imports ComClass
Imports ComControl
Imports ComDB.DBGlobal
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.InputCharTypeExtend
Imports ComShare.MS.clsMsg
Imports TaldeLix
Imports ComTeacher

Partial Public Class F_SyokenExcel
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' Reads the form's current selections (cmbGaki, the chkKomoku check boxes, rdbGaikokugo1,
    ''' rdbNenkan1), so these must be set before it runs; if the user cancels the dialog, nothing is
    ''' written and no message is shown.
    ''' </summary>
    Private Sub ProcExcel()

        Dim NewFileName As String
        Dim SaveFileName As String
        Dim Nasio As String
        ' GakiInfo.Gaki = 9 marks the annual selection throughout: it changes the file name to 年間,
        ' decides the per-student row set (GakiList) and decides whether columns 2 and 3 are
        ' merged.
        Dim GakiInfo As SY_GAKI = cmbGaki.SelectedItem()
        Dim tmpfile As String = EXL_TMP_FILE

        '******************************************************************************
        ' 入力支援Excelファイルのテンプレートをコピーして入力ファイルのファイル名とする。
        '******************************************************************************

        '保存ファイル名
        Select Case 起動モード
            ' Both report-card modes share the 通知表 name; every other mode falls into Case Else and
            ' gets the 指導要録 name.
            Case Enum起動モード.通知表, Enum起動モード.校務支援通知表

                If GakiInfo.Gaki = 9 Then
                    SaveFileName = String.Format(EXL_SAVE_FILE, "通知表", "年間")
                Else
                    SaveFileName = String.Format(EXL_SAVE_FILE, "通知表", GakiInfo.NmGaki)
                End If

            Case Else
                If GakiInfo.Gaki = 9 Then
                    SaveFileName = String.Format(EXL_SAVE_FILE, "指導要録", "年間")
                Else
                    SaveFileName = String.Format(EXL_SAVE_FILE, "指導要録", GakiInfo.NmGaki)
                End If
        End Select

        ' The prefix is grade, 年, class, 組_, so grade 3, class 2 gives "3年2組_" in front of the
        ' formatted save name.
        Nasio = C_CL.D_CL_INFO.Nen & "年" & C_CL.D_CL_INFO.Kumi & "組_"

        NewFileName = Nasio & SaveFileName

        'EXCELの保存ダイアログの表示
        Dim strParent As String = clsUtil.ExcelSaveFileDialog(Me, tmpfile, NewFileName)

        ' An empty or null result from the dialog means no path was chosen, and the whole export
        ' is skipped.
        If Not String.IsNullOrEmpty(strParent) Then

            ' Only the two report-card modes and the two guidance-record modes select a
            ' print-default record; its S01 field controls the top margin below, and the record is
            ' passed on to ProcExcelKenin.
            Dim cTCPrintDefault As TC_PRINT_DEFAULT = Nothing
            Select Case 起動モード
                Case Enum起動モード.通知表, Enum起動モード.校務支援通知表
                    cTCPrintDefault = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
                Case Enum起動モード.指導要録, Enum起動モード.校務支援指導要録
                    cTCPrintDefault = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
            End Select

            ' The book is opened at the path returned by the dialog, so every cell written below
            ' goes into the file the user chose.
            Dim excel As New ComControl.ComExcel
            excel.OpenBook(strParent, String.Empty)

            ' ColEnd is set once the header blocks are laid out, and it is then used for borders,
            ' the date cell and the print call.
            Dim ColEnd As Integer
            ' m is the title row: 1 normally, 2 when a margin row is inserted; the header row is
            ' always m + 1 and student rows start at m + 2.
            Dim m As Integer = 1
            ' Tracks whether CloseBook has been reached, so the Finally block does not close the
            ' book a second time.
            Dim bookClosed As Boolean = False
            Try

            ' A positive S01 inserts one row at the top with height KENIN_MARGIN_EX; every later
            ' row index goes through m, so the whole table shifts down by one.
            If CInt(cTCPrintDefault.S01) > 0 Then '上部余白

                excel.RowInsert(0, 1)
                excel.Cell(clsUtil.ExlR1C1ToA1(1, 15)).RowHeight = KENIN_MARGIN_EX

                m = 2
            End If

            'タイトル
            excel.Cell(clsUtil.ExlR1C1ToA1(m, 4)).Value = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組　　" & GakiInfo.NmGaki

            ' Columns 2 and 3 are merged when each student gets a single row, which happens for a
            ' single Gaki or for an annual export with rdbNenkan1; the data rows repeat the same
            ' test.
            If GakiInfo.Gaki <> 9 OrElse rdbNenkan1.Checked Then

                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, 2, m + 1, 3)).Attr.MergeCells = True

            End If

            ' Sections are laid out left to right from column 4 in a fixed order: special
            ' activities, integrated study, foreign language, moral education, overall remarks.
            ' Each takes EXL_SYOKEN_COLS columns, and StartCol always points at the first free
            ' column.
            Dim StartCol As Integer = 4

            '特別活動の記録
            If chkKomoku1.Checked Then
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Value = "特別活動の記録"
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol, m + 1, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                StartCol += EXL_SYOKEN_COLS
            End If

            '総合的な学習の時間の記録
            If chkKomoku2.Checked Then
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Value = "総合的な学習の時間の記録"
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol, m + 1, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                StartCol += EXL_SYOKEN_COLS
            End If

            '外国語活動
            If chkKomoku3.Checked Then

                ' With rdbGaikokugo1 the foreign-language section takes three blocks, headed with
                ' the KantenSeiNm of the viewpoints looked up through GetKanten(11, 0), (12, 0)
                ' and (13, 0); otherwise it takes one block.
                If rdbGaikokugo1.Checked Then

                    '保存時は、くくり毎に出力する

                    Dim sy_kanten_1 As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(CInt(ToID(clsCst.教科コード.外国語活動)), clsUtil.GetKanten(11, 0))
                    Dim sy_kanten_2 As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(CInt(ToID(clsCst.教科コード.外国語活動)), clsUtil.GetKanten(12, 0))
                    Dim sy_kanten_3 As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(CInt(ToID(clsCst.教科コード.外国語活動)), clsUtil.GetKanten(13, 0))

                    '１
                    excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Value = "外国語活動（" & sy_kanten_1.KantenSeiNm & "）"
                    excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                    excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol, m + 1, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                    StartCol += EXL_SYOKEN_COLS

                    '２
                    excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Value = "外国語活動（" & sy_kanten_2.KantenSeiNm & "）"
                    excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                    excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol, m + 1, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                    StartCol += EXL_SYOKEN_COLS

                    '３
                    excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Value = "外国語活動（" & sy_kanten_3.KantenSeiNm & "）"
                    excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                    excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol, m + 1, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                    StartCol += EXL_SYOKEN_COLS

                Else
                    excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Value = "外国語活動（評価）"
                    excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                    excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol, m + 1, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                    StartCol += EXL_SYOKEN_COLS

                End If

            End If

            '道徳
            If chkKomoku5.Checked Then
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Value = "道徳"
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol, m + 1, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                StartCol += EXL_SYOKEN_COLS
            End If

            '総合所見
            If chkKomoku4.Checked Then
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Value = "総合所見"
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, StartCol, m + 1, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                StartCol += EXL_SYOKEN_COLS
            End If

            ' Example: with special activities and overall remarks checked, StartCol ends at 4 + 2
            ' × EXL_SYOKEN_COLS, so ColEnd is 3 + 2 × EXL_SYOKEN_COLS, the last column of the
            ' second block.
            ColEnd = StartCol - 1

            ' GakiList decides how many rows each student gets and in what order; whenever it has
            ' more than one entry, 9 is last, and the border and merge logic in the row loop
            ' relies on that.
            Dim GakiList() As Integer

            If GakiInfo.Gaki = 9 Then '年間
                If rdbNenkan1.Checked Then
                    GakiList = New Integer() {9}
                Else

                    ' Without rdbNenkan1, each student gets one row per Gaki plus an annual row:
                    ' 1, 2, 3, 9 when Gakisei matches 三学期制, and 1, 2, 9 for any other value; the
                    ' match is a string comparison against ToID's result.
                    Select Case G_TC.D_TC_INFO.Gakisei.ToString()

                        Case ToID(clsCst.学期制.三学期制)
                            GakiList = New Integer() {1, 2, 3, 9}
                        Case Else
                            GakiList = New Integer() {1, 2, 9}
                    End Select

                End If
            Else
                GakiList = New Integer() {GakiInfo.Gaki}
            End If

            ' Every data row gets this fixed height, whatever the length of its text.
            Dim RowHeight As Double = 100

            ' row advances by one for each student and Gaki pair, so after the loop it is one past
            ' the last data row.
            Dim row As Integer = m + 2

            ' Students are written in the order of C_CL.L_JD_BASE.LIST, each followed by all
            ' entries of GakiList before the next student.
            For Each jdBase As JD_BASE In C_CL.L_JD_BASE.LIST

                For Each GakiCode As Integer In GakiList

                    excel.Cell(clsUtil.ExlR1C1ToA1(row, 1)).RowHeight = RowHeight

                    Dim gakiName As String

                    If GakiCode <> 9 Then

                        Dim gaki As SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, GakiCode)
                        ' The column 3 label is the first character of the Gaki name, converted to
                        ' full width with StrConv vbWide; the annual row uses 年 instead.
                        gakiName = StrConv(gaki.NmGaki.Substring(0, 1), vbWide)

                    Else
                        gakiName = "年"
                    End If

                    excel.Cell(clsUtil.ExlR1C1ToA1(row, 1)).Value = jdBase.MeiboNo.ToString()
                    excel.Cell(clsUtil.ExlR1C1ToA1(row, 1)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right

                    excel.Cell(clsUtil.ExlR1C1ToA1(row, 2)).Value = jdBase.Name
                    excel.Cell(clsUtil.ExlR1C1ToA1(row, 2)).Attr.WrapText = True

                    excel.Cell(clsUtil.ExlR1C1ToA1(row, 3)).Value = gakiName
                    excel.Cell(clsUtil.ExlR1C1ToA1(row, 3)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center

                    If GakiInfo.Gaki <> 9 OrElse rdbNenkan1.Checked Then

                        excel.Cell(clsUtil.ExlR1C1ToA1(row, 2, row, 3)).Attr.MergeCells = True

                    End If

                    ' JD_INFO is looked up by Gaki code and then student id, while JD_AYUMI_JIDO
                    ' below is looked up by student id and then Gaki code, so the argument order
                    ' differs between the two FindData calls.
                    Dim jdInfo As JD_INFO = C_CL.L_JD_INFO.FindData(GakiCode, jdBase.JidoId)

                    ' jdAyumiJido stays Nothing in the other modes; each read below is guarded by
                    ' the same report-card mode test, so it is only read after it was looked up.
                    Dim jdAyumiJido As JD_AYUMI_JIDO = Nothing
                    If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
                        jdAyumiJido = C_CL.L_JD_AYUMI_JIDO.FindData(jdBase.JidoId, GakiCode)
                    End If

                    ' StartCol is reset so each data row fills the same blocks as the header row,
                    ' in the same order and under the same check boxes; adding a section needs
                    ' matching changes in both places.
                    StartCol = 4

                    '特別活動の記録
                    If chkKomoku1.Checked Then
                        ' Special activities always come from JD_INFO.TSyoken in every mode, while
                        ' each later section switches its source by launch mode.
                        excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdInfo.TSyoken
                        excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                        excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.WrapText = True
                        StartCol += EXL_SYOKEN_COLS
                    End If

                    '総合的な学習の時間の記録
                    If chkKomoku2.Checked Then
                        If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdAyumiJido.SHyouka
                        Else
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdInfo.SHyouka
                        End If
                        excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                        excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.WrapText = True
                        StartCol += EXL_SYOKEN_COLS
                    End If

                    '外国語活動
                    If chkKomoku3.Checked Then

                        ' The three values follow the order of the three header blocks: Language
                        ' or GKatsudo, then LKanten or GKanten, then LHyouka or GHyouka.
                        If rdbGaikokugo1.Checked Then
                            '外国語活動　評価と所見欄

                            If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
                                excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdAyumiJido.Language '外国語活動
                            Else
                                excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdInfo.GKatsudo '外国語活動
                            End If
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.WrapText = True
                            StartCol += EXL_SYOKEN_COLS

                            If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
                                excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdAyumiJido.LKanten
                            Else
                                excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdInfo.GKanten '外国語活動
                            End If
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.WrapText = True
                            StartCol += EXL_SYOKEN_COLS

                            If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
                                excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdAyumiJido.LHyouka
                            Else
                                excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdInfo.GHyouka '外国語活動
                            End If
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.WrapText = True
                            StartCol += EXL_SYOKEN_COLS

                        Else
                            '外国語活動　所見欄

                            If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
                                excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdAyumiJido.LSyoken
                            Else
                                excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdInfo.GSyoken
                            End If
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.WrapText = True
                            StartCol += EXL_SYOKEN_COLS

                        End If

                    End If

                    '道徳
                    If chkKomoku5.Checked Then
                        If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdAyumiJido.DotokuSyoken
                        Else
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdInfo.DotokuSyoken
                        End If
                        excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                        excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.WrapText = True
                        StartCol += EXL_SYOKEN_COLS
                    End If

                    '総合所見
                    If chkKomoku4.Checked Then
                        If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdAyumiJido.Syoken
                        Else
                            excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol)).Value = jdInfo.Syoken
                        End If
                        excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.MergeCells = True
                        excel.Cell(clsUtil.ExlR1C1ToA1(row, StartCol, row, StartCol + EXL_SYOKEN_COLS - 1)).Attr.WrapText = True
                    End If

                    ' A thin bottom border closes a student's group: on the only row when GakiList
                    ' has one entry, or on the Gaki 9 row, which is last in the list. Rows in
                    ' between get a hair line.
                    If GakiList.Length = 1 OrElse GakiCode = 9 Then

                        excel.Cell(clsUtil.ExlR1C1ToA1(row, 1, row, ColEnd)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black) '罫線

                        ' Columns 1 and 2 are merged down over the whole group. Example: with
                        ' GakiList 1, 2, 3, 9 (length 4) and the Gaki 9 row at row 10, rows 7 to
                        ' 10 are merged, so the number and name span the student's rows.
                        If GakiList.Length <> 1 Then

                            '年間の時
                            excel.Cell(clsUtil.ExlR1C1ToA1(row - (GakiList.Length - 1), 1, row, 1)).Attr.MergeCells = True
                            excel.Cell(clsUtil.ExlR1C1ToA1(row - (GakiList.Length - 1), 2, row, 2)).Attr.MergeCells = True

                        End If

                    Else

                        excel.Cell(clsUtil.ExlR1C1ToA1(row, 1, row, ColEnd)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black) '罫線

                    End If

                    row += 1

                Next GakiCode

            Next jdBase

            ' The header row, m + 1, gets thin lines above and below across columns 1 to ColEnd.
            excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, 1, m + 1, ColEnd)).Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black) '罫線
            excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, 1, m + 1, ColEnd)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black) '罫線

            ' Vertical lines run from the header row to row - 1, the last data row. The left edge
            ' is thin; the right edges are hair after columns 1 and 2 and thin after column 3,
            ' which separates the student columns from the remark blocks.
            excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, 1, row - 1, 1)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black) '罫線
            excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, 1, row - 1, 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black) '罫線
            excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, 2, row - 1, 2)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black) '罫線
            excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, 3, row - 1, 3)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black) '罫線

            ' Thin vertical lines are drawn at column 17 and then every EXL_SYOKEN_COLS columns up
            ' to ColEnd, so column 17 is taken as the right edge of the first remark block; with
            ' no section checked, ColEnd is 3 and the loop does not run.
            For i As Integer = 17 To ColEnd Step EXL_SYOKEN_COLS
                excel.Cell(clsUtil.ExlR1C1ToA1(m + 1, i, row - 1, i)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black) '罫線
            Next

            ' Skips one row, leaving a blank line between the table and the output-date cell.
            row += 1

            ' The date goes in the last used column and is right-aligned, so it sits at the
            ' table's right edge whichever sections were chosen.
            excel.Cell(clsUtil.ExlR1C1ToA1(row, ColEnd)).Value = "出力日：" & System.DateTime.Now.ToString("yyyy/MM/dd")
            excel.Cell(clsUtil.ExlR1C1ToA1(row, ColEnd)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right

            ' The sheet is named by grade and class only, matching the title row without the Gaki
            ' name.
            excel.SheetName = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"

            ' The flag is set before CloseBook is called, so if CloseBook itself throws, the
            ' Finally block skips a second close. Any exception still propagates, so printing and
            ' the completion message are then skipped.
            bookClosed = True
            excel.CloseBook(True)
            Finally
                ' CloseBook writes the work file over the chosen file even when given False, so a
                ' book left open by an error is only dropped, with CloseBookSyoshiki.
                If Not bookClosed Then excel.CloseBookSyoshiki(False)
            End Try

            'エクセル（所見一覧）を印刷する
            ProcExcelKenin(strParent, cTCPrintDefault, ColEnd)

            '保存が終わりました。
            ShowMessage(Me, メッセージID.保存が終わりました)

        End If

    End Sub

End Class
