' Lays out a FarPoint sheet of per-student scores by evaluation item, then saves the print
' options, prints, or exports the sheet to Excel. SpreadInitalize sizes the sheet from L_Kanten
' and the C_CL student list, with six fixed header rows and four footer rows, and stores the
' footer row indexes in Row_FooterW to Row_FooterC. ProcPrint and OutPutExcel read those indexes
' later, so the sheet must be initialized before either runs. Print options go to the shared G_DB
' in one transaction, and the Excel path writes only visible columns, row by row, into the chosen
' workbook.
Imports MSG = ComShare.MS.clsMsg
Imports ComShare.GL.clsGlobal

Partial Public Class F_SYUKEIKAN
    Inherits ComControl.ComHimaFormC

    'Excel定数

#Region "スプレッド初期化"

    ''' <summary>
    ''' スプレッド初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SpreadInitalize()

        ' Reset clears any earlier layout, spans and colors, so each call rebuilds the sheet from
        ' nothing.
        Me.FpSpread1.Reset()
        Me.FpSpread1.TabStop = False

        '**********************
        '①列数と行数の確定
        '**********************
        If L_Kanten.Count > 0 Then
            ' Columns 0 and 1 are the label columns, and each L_Kanten entry adds one item column;
            ' for example 10 entries give 12 columns. Freezing 7 keeps the labels and the first
            ' five item columns in view.
            FpSpread1_Sheet1.ColumnCount = 2 + L_Kanten.Count
            FpSpread1_Sheet1.FrozenColumnCount = 7
        Else
            ' With no items only the two label columns exist, so the item-column width and
            ' formatting steps below act on no real item columns.
            FpSpread1_Sheet1.ColumnCount = 2
            FpSpread1_Sheet1.FrozenColumnCount = 2
        End If

        '行数はヘッダー+生徒数+フッタ
        FpSpread1_Sheet1.RowCount = 6 + C_CL.L_JD_BASE.LIST.Count + 4
        ' Rows are 6 header rows, one per student and 4 footer rows. For example 30 students give
        ' 40 rows: 0–5 header, 6–35 students, 36–39 footer. Freezing both ends keeps the headers
        ' and counts in view while the students scroll.
        FpSpread1_Sheet1.FrozenRowCount = 6
        FpSpread1_Sheet1.FrozenTrailingRowCount = 4

        '**********************
        '②列幅、行幅の設定
        '**********************
        '出席番号、試験名、回数
        FpSpread1_Sheet1.Columns(0).Width = 24
        '得点名称、テスト名称
        FpSpread1_Sheet1.Columns(1).Width = 106

        '項目
        If L_Kanten.Count > 0 Then
            '点数項目
            FpSpread1_Sheet1.Columns(2, FpSpread1_Sheet1.ColumnCount - 1).Width = 30
        End If

        '行高さ
        FpSpread1_Sheet1.Rows(0, FpSpread1_Sheet1.RowCount - 1).Height = 18
        ' Row 1 holds the item names, which are drawn vertically below, so it is much taller than
        ' the other rows.
        FpSpread1_Sheet1.Rows(1).Height = 102

        '***************
        '③ヘッダー
        '***************
        '観点、単元
        Me.FpSpread1.CustomCellSetText(0, 0, 5, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                                       FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                       FarPoint.Win.TextOrientation.Horizontal, False, False, _
                                       Me.FontNmae, 9, FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        '観点
        FpSpread1_Sheet1.Cells(0, 0).Value = "観点　　　　　"
        ' Each header label spans columns 0 and 1, so the labels fill the whole label area.
        FpSpread1_Sheet1.Cells(0, 0).ColumnSpan = 2

        '単元名
        If ComShare.GL.clsGlobal.G_Gaki = 9 Then
            ' G_Gaki 9 is the whole-year case (ProcExcel calls it 年間), where the columns are terms
            ' rather than units.
            FpSpread1_Sheet1.Cells(1, 0).Value = "学期　　　　　"
        Else
            FpSpread1_Sheet1.Cells(1, 0).Value = "単元名　　　　"
        End If
        FpSpread1_Sheet1.Cells(1, 0).ColumnSpan = 2

        '配点
        FpSpread1_Sheet1.Cells(2, 0).Value = "配点　　　　　"
        FpSpread1_Sheet1.Cells(2, 0).ColumnSpan = 2

        '全国平均
        FpSpread1_Sheet1.Cells(3, 0).Value = "全国平均　　　"
        FpSpread1_Sheet1.Cells(3, 0).ColumnSpan = 2

        '学年平均
        FpSpread1_Sheet1.Cells(4, 0).Value = "学年平均　　　"
        FpSpread1_Sheet1.Cells(4, 0).ColumnSpan = 2

        '学級平均
        FpSpread1_Sheet1.Cells(5, 0).Value = "学級平均　　　"
        FpSpread1_Sheet1.Cells(5, 0).ColumnSpan = 2

        'テスト名称
        '得点分類
        Me.FpSpread1.CustomCellSetText(0, 2, 0, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                                       FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                       FarPoint.Win.TextOrientation.Horizontal, False, False, _
                                       Me.FontNmae, 9, FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        'テスト大分類
        For ii As Integer = 2 To FpSpread1_Sheet1.ColumnCount - 1 Step 1
            ' Each item column's name in row 1 is set to vertical text, which is why row 1 was
            ' made tall.
            Me.FpSpread1.CustomCellSetVertical(1, ii, FarPoint.Win.Spread.CellHorizontalAlignment.Center, False, True, _
                                               Me.FontNmae, 9, FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
        Next ii

        '項目（設問番号、開始時間、所要時間、誤答分析）条件では折り返し付き
        Me.FpSpread1.CustomCellSetText(2, 2, 5, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Right, _
                                       FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                       FarPoint.Win.TextOrientation.Horizontal, False, False, _
                                       Me.FontNmae, 9, FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        '***************
        '④データ部
        '***************
        '氏名
        Me.FpSpread1.CustomCellSetText(6, 0, FpSpread1_Sheet1.RowCount - 1, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Right, _
                                       FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                       FarPoint.Win.TextOrientation.Horizontal, False, False, _
                                       Me.FontNmae, 9, FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        '生徒ID
        Me.FpSpread1.CustomCellSetText(6, 1, FpSpread1_Sheet1.RowCount - 1, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                                       FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                       FarPoint.Win.TextOrientation.Horizontal, False, False, _
                                       Me.FontNmae, 9, FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        '項目部
        Me.FpSpread1.CustomCellSetText(6, 2, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                                       FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                       FarPoint.Win.TextOrientation.Horizontal, False, False, _
                                       Me.FontNmae, 9, FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        '背景色
        FpSpread1_Sheet1.Cells(0, 0, 2, FpSpread1_Sheet1.ColumnCount - 1).BackColor = ComShare.CS.clsCst.Color_ヘッダ
        ' Rows 0–2 share the header color, and the national, grade and class average rows 3–5 each
        ' get their own color.
        FpSpread1_Sheet1.Cells(3, 0, 3, FpSpread1_Sheet1.ColumnCount - 1).BackColor = ComShare.CS.clsCst.Color_全国平均
        FpSpread1_Sheet1.Cells(4, 0, 4, FpSpread1_Sheet1.ColumnCount - 1).BackColor = Color.PaleTurquoise
        FpSpread1_Sheet1.Cells(5, 0, 5, FpSpread1_Sheet1.ColumnCount - 1).BackColor = ComShare.CS.clsCst.Color_学級平均

        '罫線
        'ヘッダー
        Me.FpSpread1.CustomCellSetLineOnly(0, 0, 5, FpSpread1_Sheet1.ColumnCount - 1, System.Drawing.Color.Black, 1, False, False, True, True)
        Me.FpSpread1.CustomCellSetLineOnly(6, 1, FpSpread1_Sheet1.RowCount - 1, 1, System.Drawing.Color.Black, 1, False, False, True, False)

        '交互に背景色を変える
        FpSpread1_Sheet1.AlternatingRows(0).BackColor = ComShare.CS.clsCst.Color_Alternate

        '***********************
        '⑥A・B・Cの人数
        '***********************
        Row_FooterW = Me.FpSpread1_Sheet1.RowCount - 4
        ' The footer indexes come from RowCount. With 40 rows, W=36, A=37, B=38 and C=39. Row W is
        ' a thin separator, and OutPutExcel stops copying students just before it.
        Row_FooterA = Me.FpSpread1_Sheet1.RowCount - 3
        Row_FooterB = Me.FpSpread1_Sheet1.RowCount - 2
        Row_FooterC = Me.FpSpread1_Sheet1.RowCount - 1


        '名前、ID
        Me.FpSpread1.CustomCellSetText(Row_FooterA, 0, Row_FooterC, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                                      FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                      FarPoint.Win.TextOrientation.Horizontal, False, False, _
                                      Me.FontNmae, 9, FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        '数字部
        Me.FpSpread1.CustomCellSetText(Row_FooterA, 2, Row_FooterC, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Right, _
                                       FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                       FarPoint.Win.TextOrientation.Horizontal, False, False, _
                                       Me.FontNmae, 9, FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)

        'Aの人数
        FpSpread1_Sheet1.Cells(Row_FooterA, 0).Value = "Aの人数"
        ' Each count label spans both label columns, like the header labels.
        FpSpread1_Sheet1.Cells(Row_FooterA, 0).ColumnSpan = 2
        'Bの人数
        FpSpread1_Sheet1.Cells(Row_FooterB, 0).Value = "Bの人数"
        FpSpread1_Sheet1.Cells(Row_FooterB, 0).ColumnSpan = 2
        'Cの人数
        FpSpread1_Sheet1.Cells(Row_FooterC, 0).Value = "Cの人数"
        FpSpread1_Sheet1.Cells(Row_FooterC, 0).ColumnSpan = 2

        ' The separator and the three count rows take the header background.
        FpSpread1_Sheet1.Cells(Row_FooterW, 0, Row_FooterC, FpSpread1_Sheet1.ColumnCount - 1).BackColor = ComShare.CS.clsCst.Color_ヘッダ
        ' A height of 1 makes row W a visual divider rather than a data row.
        FpSpread1_Sheet1.Rows(Row_FooterW).Height = 1

        'A人数の文字色
        FpSpread1_Sheet1.Cells(Row_FooterA, 0, Row_FooterA, FpSpread1_Sheet1.ColumnCount - 1).ForeColor = ComShare.CS.clsCst.Color_評価A
        ' The A/B/C count rows use the same rank colors that SetCellValue gives the letters A, B
        ' and C.
        FpSpread1_Sheet1.Cells(Row_FooterB, 0, Row_FooterB, FpSpread1_Sheet1.ColumnCount - 1).ForeColor = ComShare.CS.clsCst.Color_評価B
        FpSpread1_Sheet1.Cells(Row_FooterC, 0, Row_FooterC, FpSpread1_Sheet1.ColumnCount - 1).ForeColor = ComShare.CS.clsCst.Color_評価C


        '罫線(A,B,C人数部）
        Me.FpSpread1.CustomCellSetLineOnly(Row_FooterA, 0, Row_FooterC, FpSpread1_Sheet1.ColumnCount - 1, System.Drawing.Color.Black, 1, False, False, True, False)
        ' Row A gets an extra line call of its own, and ProcPrint repeats this same call after
        ' printing.
        Me.FpSpread1.CustomCellSetLineOnly(Row_FooterA, 0, Row_FooterA, FpSpread1_Sheet1.ColumnCount - 1, System.Drawing.Color.Black, 1, False, True, False, False)
        Me.FpSpread1.CustomCellSetLineOnly(Row_FooterC, 0, Row_FooterC, FpSpread1_Sheet1.ColumnCount - 1, System.Drawing.Color.Black, 1, False, False, False, True)

    End Sub

#End Region

#Region "スプレッドにデータセット"

    ''' <summary>
    ''' セルに値をセット
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <remarks></remarks>
    Private Sub SetCellValue(ByVal intRow As Integer, _
                                  ByVal intCol As Integer, _
                                  ByVal Value As Object, _
                                  ByVal blnBlue As Boolean)

        ' A string value is treated as a rank letter or a mark. Any other value is taken as a
        ' number through CInt, so it must be convertible by CInt.
        If TypeOf Value Is String Then
            'テキストならそのまま
            FpSpread1_Sheet1.Cells(intRow, intCol).Value = Value

            'ランクの色設定
            Select Case CStr(Value)
                ' Only "A" and "B" get their own colors. Every other string, including "欠" and the
                ' empty string, gets the C color.
                Case "A"
                    FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = ComShare.CS.clsCst.Color_評価A
                Case "B"
                    FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = ComShare.CS.clsCst.Color_評価B
                Case Else
                    FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = ComShare.CS.clsCst.Color_評価C
            End Select

            ' "欠" is right-aligned like numbers, while rank letters are centered.
            If Value.ToString = "欠" Then
                FpSpread1_Sheet1.Cells(intRow, intCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            Else
                FpSpread1_Sheet1.Cells(intRow, intCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            End If
        Else
            ' Numbers are stored as the converted result of gfncEmptyCnvInt, not as the raw value,
            ' and are always right-aligned.
            FpSpread1_Sheet1.Cells(intRow, intCol).Value = ComShare.clsUtil.gfncEmptyCnvInt(CInt(Value))
            FpSpread1_Sheet1.Cells(intRow, intCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right

            'スタイルの色設定
            If blnBlue Then
                ' blnBlue chooses blue. Otherwise numbers take the C rank color.
                FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = Color.Blue
            Else
                FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = ComShare.CS.clsCst.Color_評価C
            End If

        End If

    End Sub
#End Region

#Region "観点マスタ取得"

    ''' <summary>
    ''' 観点マスタ取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetKantenMaster()
        ' This uses its own connection to the path P_FixPass instead of the shared G_DB, and
        ' Finally disconnects even if loading fails.
        Dim DB As New ComLib.DB.clsDB

        Try
            DB.Connect(ComShare.GL.Path.P_FixPass, False)

            ' The item master list is loaded for the grade held in G_Nen.
            L_FX_KANTEN = New ComTangen.LIST_FX_KANTEN(DB, G_Nen)
        Finally
            DB.DisConnect(True)
        End Try

    End Sub
#End Region

#Region "設定保存"

    ''' <summary>
    ''' 設定保存
    ''' </summary>
    ''' <returns>True:保存成功、False:保存失敗</returns>
    ''' <remarks></remarks>
    Private Function SavePrintSetting() As Boolean

        ' The outer Finally always disconnects the shared G_DB. The inner Catch rolls back and
        ' rethrows, so a call either returns True after commit or ends in an exception.
        Try
            '初期接続
            ComDB.DBGlobal.G_DB.Connect()

            Try
                ComDB.DBGlobal.G_DB.BeginTransaction()

                ' The record is built after BeginTransaction, so the FindData lookup and the
                ' update both run on the open connection.
                Dim KOSEI_PRINT As ComTeacher.TC_PRINT_DEFAULT = SetPrintDefault()

                '日付テーブルにデータセット
                ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(KOSEI_PRINT)

                '印刷設定更新（共通化はここまで）
                ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()
                ' Commit comes only after both SetData and the update succeed. A failure in either
                ' reaches the rollback.
                ComDB.DBGlobal.G_DB.Commit()

                Return True
            Catch ex As Exception
                ComDB.DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            '切断
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

    End Function

    ''' <summary>
    ''' 印刷設定テーブルに保存する情報をセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SetPrintDefault() As ComTeacher.TC_PRINT_DEFAULT

        Dim KOSEI_PRINT As ComTeacher.TC_PRINT_DEFAULT = Nothing

        '既に存在するか確認
        KOSEI_PRINT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)

        With KOSEI_PRINT
            .TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            .Title = Me.Name

            '表示項目（1:得点）
            If rdbDispScore.Checked Then
                ' Radio pairs save "1" for the first choice and "2" otherwise, while check boxes
                ' save "1"/"0". For example, a score display sorted by attendance number saves
                ' S01="1" and S02="1".
                .S01 = "1"
            Else
                .S01 = "2"
            End If

            '並び順 (1：出席番号順)
            If rdbSortSyusekiNo.Checked Then
                .S02 = "1"
            Else
                .S02 = "2"
            End If

            '簡易帳票対応
            If chkKanitai.Checked Then
                .S07 = "1"
            Else
                .S07 = "0"
            End If

            '全国
            If chkZenkokuAve.Checked Then
                .S09 = "1"
            Else
                .S09 = "0"
            End If

            '学年
            If chkGakunenAve.Checked Then
                .S10 = "1"
            Else
                .S10 = "0"
            End If

            '観点
            '（１：観点１　２：観点２）
            If rdbKanten1.Checked Then
                .S11 = "1"
            Else
                .S11 = "2"
            End If

            '態度
            '（１：態度１　２：態度２）
            If rdbTaido1.Checked Then
                .S12 = "1"
            Else
                .S12 = "2"
            End If
        End With

        Return KOSEI_PRINT
    End Function

#End Region

#Region "印刷処理"

    ''' <summary>
    ''' 印刷処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcPrint()

        '印刷前の表示位置を保持
        Dim topRow As Integer = Me.FpSpread1.GetViewportTopRow(0)
        ' The viewport is saved because the sheet is handed to the print dialog, and the saved
        ' position is restored after the dialog closes.
        Dim leftCol As Integer = FpSpread1.GetViewportLeftColumn(0)

        '印刷用紙設定
        Using PrintSetteiDialog As New ComControl.ComPrintSettei

            ' The dialog asks this form for header and footer text through this event. The handler
            ' is removed before the Using block disposes the dialog.
            AddHandler PrintSetteiDialog.RequestHeaderFooterString, New ComControl.ComPrintSettei.RequestHeaderFooterStringEventHandler(AddressOf Me.ComPrintSettei_RequestHeaderFooterString)

            PrintSetteiDialog.FpSpread = Me.FpSpread1
            ' The "_PRINT" suffix gives the print settings their own key, apart from the form's
            ' name.
            PrintSetteiDialog.FormName = Me.Name & "_PRINT"
            PrintSetteiDialog.Title = Me.Title & Me.SubTitle

            '印刷ダイアログ表示
            PrintSetteiDialog.ShowDialog()

            '印刷終了後に、フッター区切り行、罫線、固定列を再設定する
            Me.FpSpread1_Sheet1.Rows(Row_FooterW).Visible = True
            ' Makes the separator row visible again, then draws the same row-A line that
            ' SpreadInitalize draws.
            Me.FpSpread1.CustomCellSetLineOnly(Row_FooterA, 0, Row_FooterA, FpSpread1_Sheet1.ColumnCount - 1, System.Drawing.Color.Black, 1, False, True, False, False)
            ' This sets 7 frozen columns no matter how many items there are.
            FpSpread1_Sheet1.FrozenColumnCount = 7

            RemoveHandler PrintSetteiDialog.RequestHeaderFooterString, New ComControl.ComPrintSettei.RequestHeaderFooterStringEventHandler(AddressOf Me.ComPrintSettei_RequestHeaderFooterString)

        End Using

        '表示位置を戻す
        FpSpread1.SetViewportTopRow(0, topRow)
        ' Restored after the dialog is disposed, so the user returns to the same scroll position.
        FpSpread1.SetViewportLeftColumn(0, leftCol)

    End Sub
#End Region

#Region "エクセル処理"

    ''' <summary>
    ''' エクセル処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcExcel()

        Dim SUBJECT As TaldeLix.SY_SUBJECT = Nothing

        '教科を取得
        SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.GL.clsGlobal.G_SubjectCd)

        Dim rFileName As String = Me.EXL_TMP_FILE
        Dim str学期 As String = String.Empty
        ' A selected value of 9 means the whole year, labelled 年間. Otherwise the selected SY_GAKI
        ' item supplies the term name.
        If Me.cmbGaki.SelectedValue = 9 Then
            str学期 = "年間"
        Else
            Dim gaki As TaldeLix.SY_GAKI = CType(Me.cmbGaki.SelectedItem, TaldeLix.SY_GAKI)
            str学期 = gaki.NmGaki
        End If

        Dim sFileName As String = ""
        Dim saveFilePath As String = ""

        ' For example, grade 2, class "3" gives "2年3組_", followed by EXL_SAVE_FILE with {0} as the
        ' term and {1} as the subject name.
        sFileName = CStr(C_CL.D_CL_INFO.Nen) & "年" & C_CL.D_CL_INFO.Kumi & "組_"
        sFileName &= String.Format(Me.EXL_SAVE_FILE, str学期, SUBJECT.SubjectNm)

        ' EXL_TMP_FILE is passed along as the base file. An empty result means the user cancelled,
        ' and nothing is written.
        saveFilePath = ComShare.clsUtil.ExcelSaveFileDialog(Me, rFileName, sFileName)

        If String.IsNullOrEmpty(saveFilePath) = False Then
            '出力
            OutPutExcel(saveFilePath)

            ' Message 16 is shown only after the export has finished.
            MSG.ShowMessage(Me, 16)
        End If

    End Sub
#End Region

#Region "データ統計表出力"

    ''' <summary>
    ''' データ統計表出力
    ''' </summary>
    ''' <param name="prmSaveFilePath"></param>
    ''' <remarks></remarks>
    Private Sub OutPutExcel(ByVal prmSaveFilePath As String)

        Dim ii As Integer

        Dim I_Col As Integer
        Dim aCol As Integer

        '元となるExcel文書
        XlsCreator1.OpenBook(prmSaveFilePath, String.Empty)

        '-------------------
        '①タイトル部
        '-------------------
        'タイトル
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 1)).Value = "テスト得点集計表・観点別"

        '教科名、クラス名、並び順
        Dim SUBJECT As TaldeLix.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.GL.clsGlobal.G_SubjectCd)
        ' ExlR1C1ToA1 turns a 1-based row and column into an A1 address. The title row puts the
        ' subject, class, term and sort order in columns 6, 12, 20 and 27.
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 6)).Value = String.Format("【{0}】", SUBJECT.SubjectNm)
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 12)).Value = cmbClass.Text
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 20)).Value = cmbGaki.Text

        Dim S_Wk As String = String.Empty
        If rdbSortSyusekiNo.Checked Then
            S_Wk = "出席番号順"
        Else
            ' The sort label is built from the chosen item's text, for example "<item>順".
            S_Wk = cmbKanten.Text & "順"

        End If
        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 27)).Value = S_Wk

        '-------------------
        '②出力日付（１行目）
        '-------------------
        '表示されている項目数を取得
        Dim iVisible As Integer = 0
        Dim aColonM As Integer = 0

        ' Counts visible columns from column 0, so the two label columns are included.
        For ii = aColonM To FpSpread1_Sheet1.ColumnCount - 1 Step 1
            If FpSpread1_Sheet1.Columns(ii).Visible = True Then
                iVisible += 1
            End If
        Next

        ' The output date goes in column 34, or in the last visible column when there are more
        ' than 34. For example, 40 visible columns put it in column 40.
        If iVisible > 34 Then
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, iVisible)).Value = "出力日：" & Now.ToString("yyyy/MM/dd")
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, iVisible)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
        Else
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 34)).Value = "出力日：" & Now.ToString("yyyy/MM/dd")
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 34)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
        End If


        ' In the whole-year case the unit-name label in Excel row 3 is replaced with 学期.
        If G_Gaki = 9 Then
            '学期別
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(3, 1)).Value = "学期"
        Else
            '単元
        End If

        ' Header rows 0–5 go to Excel rows 2–7. Item columns start at Excel column 3, after the
        ' two label columns, and hidden columns are skipped so the Excel columns stay contiguous.
        For ii = 0 To 5 Step 1
            I_Col = 3
            For aCol = 2 To FpSpread1_Sheet1.ColumnCount - 1
                If FpSpread1_Sheet1.Columns(aCol).Visible = True Then
                    CopySpreadDataToExcel(ii, aCol, ii + 2, I_Col, False)

                    ' Only the item-name row (sheet row 1) wraps in Excel.
                    If ii = 1 Then
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ii + 2, I_Col)).Attr.WrapText = True
                    End If
                    I_Col += 1
                End If
            Next
        Next

        '----------------
        '生徒部
        '----------------
        Dim Gyo As Integer
        ' Student rows are shifted down two rows like the header, and every visible column from 0
        ' onward is written. For example, sheet row 6 goes to Excel row 8.
        For ii = 6 To Row_FooterW - 1 Step 1
            Gyo = 1
            For aCol = 0 To FpSpread1_Sheet1.ColumnCount - 1
                If FpSpread1_Sheet1.Columns(aCol).Visible = True Then
                    CopySpreadDataToExcel(ii, aCol, ii + 2, Gyo, True)
                    Gyo = Gyo + 1
                End If
            Next
        Next

        '----------------
        'フッター部
        '----------------
        For ii = Row_FooterA To Row_FooterC Step 1
            Gyo = 1
            For aCol = 0 To FpSpread1_Sheet1.ColumnCount - 1
                If FpSpread1_Sheet1.Columns(aCol).Visible = True Then
                    ' The footer offset is +1 instead of +2 because the separator row W is never
                    ' copied. With 30 students, the last student (row 35) goes to Excel row 37 and
                    ' row A (37) to Excel row 38.
                    CopySpreadDataToExcel(ii, aCol, ii + 1, Gyo, True)
                    Gyo = Gyo + 1
                End If
            Next
        Next

        '平均行が非表示なら該当する行を削除
        Dim del As Boolean = False
        ' If the national average row is hidden, its Excel row is removed, and del records that
        ' the rows below have moved up by one.
        If Not FpSpread1_Sheet1.Rows(3).Visible Then
            XlsCreator1.RowDelete(3 + 1, 1)
            del = True
        End If
        If Not FpSpread1_Sheet1.Rows(4).Visible Then
            ' After the first deletion the grade row has moved up into the same position, so the
            ' same index is used. Otherwise it is one further down.
            If del Then
                XlsCreator1.RowDelete(3 + 1, 1)
            Else
                XlsCreator1.RowDelete(3 + 2, 1)
            End If

        End If


        'シート名
        XlsCreator1.SheetName = Me.cmbClass.Text

        '上書き保存
        XlsCreator1.CloseBook(True)

    End Sub
#End Region

End Class
