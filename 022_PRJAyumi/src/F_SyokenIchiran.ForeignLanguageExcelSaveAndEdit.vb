' Exports the class's foreign-language activity record to an Excel workbook, saves the grid's
' edits to the database according to the launch mode, and keeps a character counter and live
' preview in step with the spreadsheet. The export runs in two passes on the same saved path:
' XlsCreator1 writes and closes the book, then, when print default S01 is above zero, Excel
' interop reopens it to add text boxes. ProcExecute puts every database update in one transaction
' and stores the preview window position only after the commit. The spread event handlers,
' setMeyasu and RealPreview share _ExecMode, _LoadFlag and _ImagePreview to decide which cells get
' a count or a preview.
Imports ComDB
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg
Imports PRJ_TsutiSakusei.mdlGlobals

Partial Public Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC

#Region "変数定義(共通)"

    '所見一覧印刷用設定


    '予備所見入力時のコメントプレビューの位置設定用変数


#End Region

#Region "UserDefine Method"

    '外国語活動の記録　一覧表(ExcelFile)
    Private Sub ProcExcel3()
        Dim ws_name As String
        Dim FILE_NAME As String
        Dim EXCEL_TITLE As String
        Dim defItem As ComTeacher.TC_PRINT_DEFAULT

        ' The three 指導要録 modes read the "KeninSido" print default and every other mode reads
        ' "Kenin"; defItem.S01 to S06 later decide whether the text boxes are added and what they
        ' say.
        If (_ExecMode <> 起動モード.指導要録) AndAlso (_ExecMode <> 起動モード.指導要録特別支援) AndAlso (_ExecMode <> 起動モード.指導要録道徳) Then
            defItem = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
        Else
            defItem = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        End If

        Using dt As DataTable = GetPrintData(defItem)

            ' With no print rows nothing is written and no save dialog opens, because the sheet
            ' name, title and headers all come from the first row.
            If dt.Rows.Count = 0 Then
                Exit Sub
            End If

            EXCEL_TITLE = EXL_TMP_FILE4

            ' The file name is the class prefix plus the bracketed name of the current term, so
            ' each term gets its own suggested file.
            FILE_NAME = "【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki & "】" & "外国語活動の記録.xlsx"

            ws_name = C_CL.D_CL_INFO.Nen & "年" & C_CL.D_CL_INFO.Kumi & "組_"

            '' Addd 2012/06/25
            Dim sFilename As String = ws_name & FILE_NAME

            Dim filePath As String = clsUtil.ExcelSaveFileDialog(Me, EXCEL_TITLE, sFilename)

            ' An empty path means the dialog was cancelled, so no workbook is written and no
            ' completion message is shown.
            If filePath <> String.Empty Then
                XlsCreator1.OpenBook(filePath)
                ' The sheet is named after the class, and the interop pass later finds it by the
                ' same ClassName value, so the two must stay equal.
                XlsCreator1.SheetName = dt.Rows(0)("ClassName").ToString

                XlsCreator1.Cell("A1").Value = dt.Rows(0)("Title").ToString()

                ' Column 4 is narrowed by three widths of column 3 plus 1. For example, a width of
                ' 40 with column 3 at 5 becomes 40 - 15 - 1 = 24, which makes room for the two
                ' copied columns inserted next.
                Dim w As Double = XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, 4)).ColWidth
                w = w - XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, 3)).ColWidth * 3 - 1
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, 4)).ColWidth = w

                XlsCreator1.ColumnCopy(2)                                           ' 2列目をコピー
                XlsCreator1.ColumnInsertCopied(3, 2)                                ' 3-4列目に挿入


                '列カウンターリセット
                Dim colCnt As Integer = 0

                ' Header row 2 gets one perspective title per perspective, starting at column 3,
                ' so the n-th perspective (from 0) goes to column 3 + n and reads field "Kanten" +
                ' n.
                For Each kanten As TaldeLix.SY_KANTEN In DBGlobal.G_SY.L_SY_KANTEN.GetKantenRyoiki(CInt(CS.clsCst.教科コード.外国語活動.ToID()), False)
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, 2 + colCnt + 1)).Value = dt.Rows(0)("Kanten" & colCnt.ToString).ToString
                    ' The third perspective (colCnt 2, column 5) gets a thin right border to close
                    ' the perspective group before the evaluation column 6; the others get a
                    ' hairline.
                    If colCnt = 2 Then
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, 2 + colCnt + 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Else
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, 2 + colCnt + 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    End If

                    '他の設定(観点の設定された列数分ループ)
                    colCnt = colCnt + 1
                Next

                '2行目
                XlsCreator1.Cell("C1").Value = Space(20) & dt.Rows(0)("ClassName").ToString & "    " & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki
                ' Column 6 of row 2 holds the term name above the HYOKA values written below it.
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, 6)).Value = dt.Rows(0)("GakkiName").ToString

                ' Each DataRow becomes one sheet row; rowCnt ends one past the last data row, and
                ' the border and footer steps below rely on that.
                Dim rowCnt As Integer = 3   '3行目から出力開始
                For Each r As DataRow In dt.Rows
                    XlsCreator1.Cell("A" & rowCnt.ToString).Value = r("MeiboNo").ToString     '出席番号
                    XlsCreator1.Cell("B" & rowCnt.ToString).Value = r("JidoNm").ToString      '児童名

                    '列カウンターリセット
                    colCnt = 0

                    For Each Hojo As TaldeLix.SY_KANTEN In DBGlobal.G_SY.L_SY_KANTEN.GetKantenRyoiki(CInt(CS.clsCst.教科コード.外国語活動.ToID()), False)
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(rowCnt, 2 + colCnt + 1)).Value = r("Hojo" & colCnt.ToString).ToString
                        colCnt = colCnt + 1
                    Next

                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(rowCnt, 6)).Value = r("HYOKA").ToString()

                    Dim rowEndCol As Integer
                    ' Student k sits on row k + 2. A thin bottom line is drawn after every fifth
                    ' student and after the last one, and a hairline otherwise. For example, with
                    ' 12 students, rows 7, 12 and 14 get thin lines.
                    If (rowCnt - 2) Mod 5 = 0 Then
                        rowEndCol = 1
                    ElseIf rowCnt - 2 = dt.Rows.Count Then
                        rowEndCol = 1
                    Else
                        rowEndCol = 2
                    End If

                    If rowEndCol = 1 Then
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(rowCnt, 1, rowCnt, 6)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Else
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(rowCnt, 1, rowCnt, 6)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    End If
                    rowCnt = rowCnt + 1
                Next

                ' Vertical borders cover rows 3 to rowCnt - 1, the data block only: a thin left
                ' edge and hairline right edge on the number column, and a thin line after the
                ' name column.
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 1, rowCnt - 1, 1)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 1, rowCnt - 1, 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 2, rowCnt - 1, 2)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

                '列カウンターリセット
                colCnt = 0
                ' The data rows repeat the header's column borders, thin after the third
                ' perspective and hairline elsewhere, so the header and body line up.
                For Each Hojo As TaldeLix.SY_KANTEN In DBGlobal.G_SY.L_SY_KANTEN.GetKantenRyoiki(CInt(CS.clsCst.教科コード.外国語活動.ToID()), False)
                    If colCnt = 2 Then
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 2 + colCnt + 1, rowCnt - 1, 2 + colCnt + 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Else
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 2 + colCnt + 1, rowCnt - 1, 2 + colCnt + 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    End If
                    '他の設定(観点の設定された列数分ループ)
                    colCnt = colCnt + 1
                Next

                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 6, rowCnt - 1, 6)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

                ' The output date goes one row below the last data row, leaving row rowCnt blank
                ' as a spacer. Both rows are set to height 13.5.
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(rowCnt + 1, 6)).Value = dt.Rows(0)("OutputDate").ToString()
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(rowCnt + 1, 6)).Attr.FontPoint = 11
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(rowCnt + 1, 6)).Attr.FontStyle = 1
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(rowCnt + 1, 6)).Attr.HorizontalAlignment = 23

                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(rowCnt, 6)).RowHeight = 13.5
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(rowCnt + 1, 6)).RowHeight = 13.5

                ' mSeikatsuStartRow is used below as a column index, so xlRanges(1, 7) points at
                ' column 7, just right of the evaluation column 6.
                Dim mSeikatsuStartRow As Integer = 6
                ' When text boxes are requested, one blank row is inserted on top, with height
                ' KENIN_MARGIN_EX, to hold them. Every written row shifts down by one.
                If CInt(defItem.S01) > 0 Then
                    XlsCreator1.RowInsert(0, 1)
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, 1)).RowHeight = KENIN_MARGIN_EX
                End If

                ' The book must be saved and closed here, because the interop pass below opens the
                ' same file from disk.
                XlsCreator1.CloseBook(True)

                If CInt(defItem.S01) > 0 Then
                    Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
                    Dim xlBooks As Microsoft.Office.Interop.Excel.Workbooks = Nothing
                    Dim xlBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
                    Dim xlSheets As Microsoft.Office.Interop.Excel.Sheets = Nothing
                    Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
                    Dim xlRanges As Microsoft.Office.Interop.Excel.Range = Nothing
                    Dim afterExcelProcesses As ArrayList = Nothing
                    Dim beforeExcelProcesses As ArrayList = Nothing

                    ' The process id lists taken just before and just after the Excel Application
                    ' is created are handed to clsExcel.EndProcess in the Finally block, as the
                    ' existing comment there describes.
                    Try
                        '起動前のプロセスID一覧を保持
                        beforeExcelProcesses = clsExcel.GetProcessIdList()

                        xlApp = New Microsoft.Office.Interop.Excel.Application

                        '起動後のプロセスID一覧を保持
                        afterExcelProcesses = clsExcel.GetProcessIdList()

                        xlBooks = xlApp.Workbooks
                        xlBook = xlBooks.Open(filePath)
                        xlSheets = xlBook.Worksheets

                        xlApp.ScreenUpdating = False

                        xlSheet = DirectCast(xlSheets(dt.Rows(0)("ClassName").ToString), Microsoft.Office.Interop.Excel.Worksheet)
                        xlRanges = xlSheet.Cells()

                        If CInt(defItem.S01) > 0 Then
                            ' pos is the left edge of column 7 minus the 48-point box width minus
                            ' 1, so the first box ends just left of column 7. Each later box steps
                            ' 48 points further left.
                            Dim pos As Integer = CInt(xlRanges(1, mSeikatsuStartRow + 1).Left.ToString()) - 48 - 1
                            ' Boxes are placed from i = S01 down to 1, so the S02 label ends up
                            ' leftmost. For example, with S01 = 3 and column 7 at 500: i = 3 (S04)
                            ' at 451, i = 2 (S03) at 403, i = 1 (S02) at 355.
                            For i As Integer = CInt(defItem.S01) To 1 Step -1
                                Dim OBJ_Kenin1 As Microsoft.Office.Interop.Excel.Shape = xlSheet.Shapes.AddTextbox(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, pos, 0, 48, 16)
                                ' The 48x48 box below each label is left empty and only released.
                                ' An i outside 1 to 5 leaves its label blank.
                                Dim OBJ_KininSTART As Microsoft.Office.Interop.Excel.Shape = xlSheet.Shapes.AddTextbox(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, pos, 16, 48, 48)

                                Try
                                    Dim kenin As String = String.Empty

                                    Select Case i
                                        Case 1
                                            kenin = defItem.S02
                                        Case 2
                                            kenin = defItem.S03
                                        Case 3
                                            kenin = defItem.S04
                                        Case 4
                                            kenin = defItem.S05
                                        Case 5
                                            kenin = defItem.S06
                                    End Select

                                    OBJ_Kenin1.TextFrame.Characters().Text = kenin
                                    With OBJ_Kenin1.TextFrame.Characters().Font
                                        .Name = "ＭＳ ゴシック"
                                        .FontStyle = "標準"
                                        .Size = 7
                                    End With
                                    OBJ_Kenin1.TextFrame.MarginLeft = 0
                                    OBJ_Kenin1.TextFrame.MarginRight = 0
                                    OBJ_Kenin1.TextFrame.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                                    OBJ_Kenin1.TextFrame.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
                                Finally
                                    If Not OBJ_Kenin1 Is Nothing Then
                                        clsExcel.ReleaseComObject(OBJ_Kenin1)
                                    End If
                                    If Not OBJ_KininSTART Is Nothing Then
                                        clsExcel.ReleaseComObject(OBJ_KininSTART)
                                    End If
                                End Try
                                pos = pos - 48
                            Next

                            ' After the inserted row, the original header rows 1 and 2 are now
                            ' rows 2 and 3, so those rows repeat on every printed page.
                            xlSheet.PageSetup.PrintTitleRows = "$2:$3"
                        End If

                        xlBook.Save()
                        xlApp.ScreenUpdating = True
                    Catch ex As Exception
                        Throw ex
                    Finally
                        If Not xlRanges Is Nothing Then
                            clsExcel.ReleaseComObject(xlRanges)
                        End If
                        If Not xlSheet Is Nothing Then
                            clsExcel.ReleaseComObject(xlSheet)
                        End If
                        If Not xlSheets Is Nothing Then
                            clsExcel.ReleaseComObject(xlSheets)
                        End If
                        ' The book was already saved above, so it is closed without saving.
                        ' Release runs in reverse order of acquisition, from the range down to the
                        ' application.
                        If Not xlBook Is Nothing Then
                            xlBook.Close(False)
                            clsExcel.ReleaseComObject(xlBook)
                        End If
                        If Not xlBooks Is Nothing Then
                            clsExcel.ReleaseComObject(xlBooks)
                        End If
                        ' Quitting and releasing the application, then calling EndProcess with
                        ' both process lists, also runs when an exception is rethrown, so an error
                        ' does not leave the Excel instance started here open.
                        If Not xlApp Is Nothing Then
                            xlApp.Quit()
                            clsExcel.ReleaseComObject(xlApp)
                        End If

                        '念のため起動直後のプロセスが残っていれば終了する
                        clsExcel.EndProcess(beforeExcelProcesses, afterExcelProcesses)
                    End Try
                End If

                ' The completion message is shown only after a file was chosen and both passes
                ' finished without an exception.
                ShowMessage(Me, 16)
            End If
        End Using

    End Sub

    '実行処理
    Private Function ProcExecute() As Boolean

        ' The function-key and child-info settings are collected before connecting. The
        ' function-key update inside the transaction depends on them.
        SetTC_FNC()                                 'ユーザー定義ファンクションキーを表示

        SetJD_INFO()                'Ｂ）児童共通挿入

        Try
            ' The Finally block always disconnects, even after the rollback and rethrow, so
            ' callers never inherit an open connection.
            DBGlobal.G_DB.Connect()

            Try
                DBGlobal.G_DB.BeginTransaction()

                DBGlobal.G_TC.L_TC_FNC.updateM_SENSEI_FNC()     'Ａ）ファンクションキー出力

                ' Each mode writes only its own table. Every mode not named here, 外国語活動 and the 所見
                ' modes included, goes through updateD_AYUMI_JIDO.
                If _ExecMode = 起動モード.特別支援 Then
                    C_CL.L_JD_AYUMI_TOKUGAKU.updateD_AYUMI_TOKUGAKU()
                ElseIf (_ExecMode = 起動モード.指導要録) OrElse (_ExecMode = 起動モード.指導要録道徳) Then
                    C_CL.L_JD_INFO.updateD_JIDO_INFO()                '観点入力 ’05.10.08
                ElseIf (_ExecMode = 起動モード.指導要録特別支援) Then
                    C_CL.L_JD_SIDO_TOKUGAKU.updateD_SIDO_TOKUGAKU()    '観点入力 ’05.12.06
                    ' In the 指導要録特別支援 mode, the chosen layout is also stored, inside the same
                    ' transaction: S01 is "0" when rdbKeisiki1 is checked and "1" otherwise.
                    Dim def As ComTeacher.TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("SidoKyokaSyoken")
                    def.TeacherId = G_TeacherId
                    def.Title = "SidoKyokaSyoken"
                    If Me.rdbKeisiki1.Checked Then def.S01 = "0" Else def.S01 = "1"
                    DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(def)

                    def.updateM_PRINT_DEFAULT(DBGlobal.G_DB)  '登録実行を追加 2010/01/22
                ElseIf (_ExecMode = 起動モード.家庭情報) Then
                    C_CL.L_JD_BASE.updateD_JIDO(DBGlobal.G_TC.D_TC_INFO)    '家庭情報の”FUTOKOKO”を’1’にセット
                Else
                    C_CL.L_JD_AYUMI_JIDO.updateD_AYUMI_JIDO()                ' 2010/01/29
                End If

                DBGlobal.G_DB.Commit()

                '予備所見のプレビュー位置の記憶
                _PreviewMove = _ImagePreview.PreviewMove
                ' The preview position is stored only after a successful commit, so a failed save
                ' leaves the remembered position unchanged.
                _PreviewX = _ImagePreview.Location.X
                _PreviewY = _ImagePreview.Location.Y

                ' The function returns True only after a commit; a failure rolls back and rethrows
                ' instead of returning False.
                ProcExecute = True

            Catch ex As Exception
                DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            '切断
            DBGlobal.G_DB.DisConnect(True)
        End Try
    End Function

    ''' <summary>
    ''' The character counter refreshes as soon as editing starts, before any text changes.
    ''' </summary>
    Private Sub FpSpread1_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.EditModeOn
        Call setMeyasu()

    End Sub

    ''' <summary>
    ''' On each keystroke the counter refreshes, and then the active cell decides whether the
    ''' preview is redrawn or hidden.
    ''' </summary>
    Private Sub FpSpread1_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FpSpread1.EditChange

        Dim row As Integer = 0
        Dim col As Integer = 0

        ' Programmatic loading also fires EditChange, so it is ignored while _LoadFlag is set.
        If _LoadFlag Then Exit Sub

        Call setMeyasu()

        row = FpSpread1_Sheet1.ActiveRowIndex
        col = FpSpread1_Sheet1.ActiveColumnIndex

        ' Row 0 never drives the preview. For the other rows, the editable columns depend on the
        ' mode: 2 to 6 for 特別支援, the _Col_EHyoka columns for 外国語活動, and 2 to 5 otherwise. The 指導要録
        ' modes always hide it.
        If row >= 1 Then
            If _ExecMode = 起動モード.特別支援 Then
                Select Case col
                    Case 2, 3, 4, 5, 6
                        ' The CType cast assumes these columns hold TextCellType cells. Read-only
                        ' cells hide the preview, and editable ones redraw it only if it is
                        ' already open.
                        If CType(FpSpread1_Sheet1.Cells(row, col).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly Then    '読み取り専用（項目名・出欠）
                            _ImagePreview.Hide()
                        Else
                            If _ImagePreview.Visible Then
                                RealPreview(FpSpread1, False)   'リアルタイムプレビュー　データ更新無し
                            End If
                        End If
                    Case Else
                        _ImagePreview.Hide()
                End Select
            ElseIf _ExecMode = 起動モード.指導要録 OrElse _ExecMode = 起動モード.指導要録特別支援 OrElse _ExecMode = 起動モード.指導要録道徳 Then
                _ImagePreview.Hide()
            Else
                ' In 外国語活動 mode only the three perspective evaluation columns and the overall
                ' evaluation column can show the preview.
                If _ExecMode = 起動モード.外国語活動 Then
                    Select Case col
                        Case _Col_EHyoka1, _Col_EHyoka2, _Col_EHyoka3, _Col_EHyoka
                            If CType(FpSpread1_Sheet1.Cells(row, col).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly Then    '読み取り専用（項目名・出欠）
                                _ImagePreview.Hide()
                            Else
                                If _ImagePreview.Visible Then
                                    RealPreview(FpSpread1, False)   'リアルタイムプレビュー　データ更新無し
                                End If
                            End If
                        Case Else
                            _ImagePreview.Hide()
                    End Select
                Else
                    Select Case col
                        Case 2, 3, 4, 5
                            If CType(FpSpread1_Sheet1.Cells(row, col).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly Then    '読み取り専用（項目名・出欠）
                                _ImagePreview.Hide()
                            Else
                                If _ImagePreview.Visible Then
                                    RealPreview(FpSpread1, False)   'リアルタイムプレビュー　データ更新無し
                                End If
                            End If
                        Case Else
                            _ImagePreview.Hide()
                    End Select
                End If
            End If
        Else
            ' Edits outside the data rows hide the preview.
            _ImagePreview.Hide()
        End If
    End Sub

    'フォーカスが離れた時
    Private Sub FpSpread1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.Leave
        Call setMeyasuClear()
    End Sub

    ''' <summary>
    ''' Shows the active cell's length with line breaks removed, so "ab" + vbCrLf + "cd" counts as
    ''' 4. Where the mode defines a guide length, it is shown as well.
    ''' </summary>
    Private Sub setMeyasu()

        '予備所見
        If (_ExecMode = 起動モード.指導要録) OrElse (_ExecMode = 起動モード.指導要録特別支援) OrElse (_ExecMode = 起動モード.指導要録道徳) Then

            ' The 指導要録 modes show only the current count, with no limit.
            Me.lblMeyasu.Text = DirectCast(FpSpread1, ComSpread.ComSpread).ActiveSheet.ActiveCell.Text.Replace(vbCrLf, "").Length.ToString + "文字"

        Else

            Dim mojisu As String = ""

            ' Each mode reads its guide length from its own setting. A mode not listed leaves
            ' mojisu empty, so the label shows just the count followed by "／ ".
            Select Case _ExecMode
                Case 起動モード.総合所見
                    mojisu = G_Page(G_Nen).SEIKATSU.SogoSyoken.MojiSu & "文字"
                Case 起動モード.学習所見
                    mojisu = G_Page(G_Nen).GAKUSYU.GakusyuSyoken.MojiSu & "文字"
                Case 起動モード.外国語活動
                    mojisu = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(3).MojiSu & "文字"
                Case 起動モード.交流級所見
                    mojisu = G_Page(G_Nen).SEIKATSU.KoryuSyoken.MojiSu & "文字"
                Case 起動モード.予備項目
                    mojisu = G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(_YOBINO).MojiSu & "文字"
                Case 起動モード.特別支援
                    ' In 特別支援 mode, column 2 uses the item guide length and every other column
                    ' uses the evaluation guide length, both looked up by term and _KYOUKACD.
                    Dim item As ComTeacher.TC_TOKUGAKU_YOSU_SAVE = C_TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindData(G_Gaki, _KYOUKACD)
                    If FpSpread1_Sheet1.ActiveColumnIndex = 2 Then
                        mojisu = item.KomokuMeyasu & "文字"
                    Else
                        mojisu = item.HyokaMeyasu & "文字"
                    End If
                Case 起動モード.道徳
                    mojisu = G_Page(G_Nen).SEIKATSU.Dotoku.MojiSu & "文字"
            End Select

            ' The result reads "count／ limit文字", for example "45／ 100文字" when the limit is 100.
            Me.lblMeyasu.Text = DirectCast(FpSpread1, ComSpread.ComSpread).ActiveSheet.ActiveCell.Text.Replace(vbCrLf, "").Length.ToString + "／ " & mojisu

        End If

    End Sub

#End Region

End Class
