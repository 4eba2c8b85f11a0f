' Loads the FpSpreadGak grid with evaluation values and prepares that same grid for printing, in
' one of two modes chosen by _ExecMode. PreInitialDataClass and ModuleInitialize set the menu
' number, titles and buttons, restore the saved layout options, and fix _Disp, which decides
' whether GetJidoId reads its id from a title row or from a title column. ProcSearch then rebuilds
' the header, detail and footer cells, fills every data cell from the C_CL record lists, and saves
' the back colours. The print handler works on that filled grid: it rewrites cells for print,
' restructures the title area in 通知表 mode, and sets the header, footer and top margin on the
' F_PrintSetteiAyumi sender.
Imports ComClass.clsDBCL
Imports ComClass.clsConst
Imports ComDB.Ijou_HightLights
Imports ComDB.DBGlobal
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports PRJ_TsutiSakusei.mdlInterface

Imports ComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' 印刷実行時の画面制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub F_PrintSetteiAyumi_RequestHeaderFooterString(ByVal sender As Object, ByVal e As System.EventArgs)

        '項目は確定したもののみ印刷する
        Select Case _Disp
            ' Here the id comes from row ROW_Title2, so each data column has one JD_BASE looked up
            ' once, outside the row loop.
            Case 観点の位置.左側
                ' The last five columns are left out of the data range. For example, with 20
                ' columns the loop stops at index 14 and columns 15 to 19 are untouched.
                Dim kanLasCol As Integer = FpSpreadGak.ActiveSheet.ColumnCount - 6
                For icol As Integer = COL_Title3 + 1 To kanLasCol

                    ' FindData's result is used without a check, so every data column is expected
                    ' to carry an id that exists in L_JD_BASE.
                    Dim jid As String = GetJidoId(ROW_Title2, icol)
                    Dim jd As ComClass.JD_BASE = C_CL.L_JD_BASE.FindData(jid)


                    ' The same five-from-the-end rule applies to rows. With 30 rows, rows
                    ' ROW_Title3+1 through 24 are processed.
                    Dim bunLastRow As Integer = FpSpreadGak.ActiveSheet.RowCount - 6
                    For irow As Integer = ROW_Title3 + 1 To bunLastRow

                        ' Only HYOKA_KBN cells have their value replaced by PrintHyoka of their
                        ' current text. Cells of other kinds keep the value loaded by ProcSearch.
                        Dim val As Integer = GetHyokaHyotei(irow, icol)
                        If val = HYOKA_KBN Then
                            FpSpreadGak.ActiveSheet.Cells(irow, icol).Value = PrintHyoka(FpSpreadGak.ActiveSheet.Cells(irow, icol).Text)
                        End If

                        ' A JD_BASE whose TenFlg is not 1 has every cell in its column reset
                        ' through CustomResetBackColor. A TenFlg of 1 keeps the colour that is
                        ' currently shown.
                        If jd.TenFlg <> 1 Then
                            FpSpreadGak.CustomResetBackColor(FpSpreadGak.ActiveSheet.Cells(irow, icol))
                        End If

                    Next
                Next

            ' This is the mirror of the case above: the id is read from column COL_Title2, once
            ' per row, and the inner loop walks the columns.
            Case 観点の位置.上側
                Dim kanLasRow As Integer = FpSpreadGak.ActiveSheet.RowCount - 6
                For irow As Integer = ROW_Title3 + 1 To kanLasRow
                    Dim jid As String = GetJidoId(irow, COL_Title2)
                    Dim jd As ComClass.JD_BASE = C_CL.L_JD_BASE.FindData(jid)

                    Dim bunLastCol As Integer = FpSpreadGak.ActiveSheet.ColumnCount - 6
                    For icol As Integer = COL_Title3 + 1 To bunLastCol

                        Dim val As Integer = GetHyokaHyotei(irow, icol)
                        If val = HYOKA_KBN Then
                            FpSpreadGak.ActiveSheet.Cells(irow, icol).Value = PrintHyoka(FpSpreadGak.ActiveSheet.Cells(irow, icol).Text)
                        End If

                        If jd.TenFlg <> 1 Then
                            FpSpreadGak.CustomResetBackColor(FpSpreadGak.ActiveSheet.Cells(irow, icol))
                        End If
                    Next
                Next
        End Select

        'フッター（合計）
        Call SetFooterGakDisp(True)

        ' The title area is rebuilt only in 通知表 mode. In 指導要録 mode the grid prints with its title
        ' rows and columns as they are.
        If _ExecMode = 起動モード.通知表 Then
            Dim begin As Integer
            Dim lastRow As Integer
            Dim lastCol As Integer

            Select Case _Disp
                Case 観点の位置.左側
                    '見出し部分処理
                    FpSpreadGak.ActiveSheet.Columns(COL_Title1).Visible = False 'まず、表示項目の名称だけを印刷用名称に書換
                    FpSpreadGak.ActiveSheet.Columns(COL_Title2).Visible = False
                    FpSpreadGak.ActiveSheet.Columns.Add(COL_Title1, 1)
                    ' Four leading columns are frozen after the insert.
                    FpSpreadGak.ActiveSheet.FrozenColumnCount = 4


                    lastRow = FpSpreadGak.ActiveSheet.RowCount - 6
                    For irow As Integer = ROW_Title3 + 1 To lastRow
                        FpSpreadGak.CustomCellSetText(irow, COL_Title1, CellHorizontalAlignment.Center _
                        , CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                    Next

                    ' The footer rows between ROW_D_1 and ROW_D_5, as mapped by GetFooterGakRow,
                    ' receive the same text cell type as the detail rows.
                    begin = GetFooterGakRow(ROW_D_1)
                    lastRow = GetFooterGakRow(ROW_D_5)
                    For irow As Integer = begin To lastRow
                        'フッター部分
                        FpSpreadGak.CustomCellSetText(irow, COL_Title1, CellHorizontalAlignment.Center _
                        , CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                    Next

                    ' The new column takes CLR_Cha from the first data row down to the last row of
                    ' the sheet, which covers the footer rows too.
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title3 + 1, COL_Title1, FpSpreadGak.ActiveSheet.RowCount - 1, COL_Title1).BackColor = CLR_Cha

                    'フリーズ枠の線は特別変更（横にのばす）
                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, COL_Title1, FpSpreadGak.ActiveSheet.RowCount - 1, COL_Title1, Color.Black, 1, True, True, True, True)

                    ' A single black border is drawn across the full width at row RowCount - 5,
                    ' the first row after the data range.
                    FpSpreadGak.CustomCellSetLineOnly(FpSpreadGak.ActiveSheet.RowCount - 5, 0 _
                                                      , FpSpreadGak.ActiveSheet.RowCount - 5, FpSpreadGak_Sheet1.ColumnCount - 1, Color.Black, 1, False, True, False, False)


                    ' Each new cell copies the Tag and RowSpan of the hidden column to its right,
                    ' so merged subject cells keep their height. Its value comes from
                    ' GetPrintSubjectNm, not from a copy of the text.
                    lastRow = FpSpreadGak.ActiveSheet.RowCount - 6
                    For irow As Integer = ROW_Title3 + 1 To lastRow
                        FpSpreadGak.ActiveSheet.Cells(irow, COL_Title1).Tag = FpSpreadGak.ActiveSheet.Cells(irow, COL_Title1 + 1).Tag
                        FpSpreadGak.ActiveSheet.Cells(irow, COL_Title1).Value = GetPrintSubjectNm(irow, COL_Title1 + 1)
                        FpSpreadGak.ActiveSheet.Cells(irow, COL_Title1).RowSpan = FpSpreadGak.ActiveSheet.Cells(irow, COL_Title1 + 1).RowSpan
                    Next

                    'フッター部分
                    begin = GetFooterGakRow(ROW_D_1)
                    lastRow = GetFooterGakRow(ROW_D_5)
                    ' The footer labels are copied as plain text and widened to span four columns.
                    For irow As Integer = begin To lastRow
                        FpSpreadGak.ActiveSheet.Cells(irow, COL_Title1).Text = FpSpreadGak.ActiveSheet.Cells(irow, COL_Title1 + 1).Text
                        FpSpreadGak.ActiveSheet.Cells(irow, COL_Title1).ColumnSpan = 4
                    Next

                    ' The top-left corner is merged into 3 rows by 4 columns and given the CLR_Cha
                    ' background.
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, COL_Title1).RowSpan = 3
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, COL_Title1).ColumnSpan = 4
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, COL_Title1).BackColor = CLR_Cha

                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, COL_Title1, ROW_Title3, COL_Title3 + 1, Color.Black, 1, True, True, True, True)

                ' This is the row-wise mirror of the case above: the title rows are hidden, a row
                ' is inserted at ROW_Title1, and the original ROW_Title1 moves to ROW_Title1 + 1.
                Case 観点の位置.上側
                    'まず、表示項目の名称だけを印刷用名称に書換
                    FpSpreadGak.ActiveSheet.Rows(ROW_Title1).Visible = False
                    FpSpreadGak.ActiveSheet.Rows(ROW_Title2).Visible = False
                    FpSpreadGak.ActiveSheet.Rows.Add(ROW_Title1, 1)
                    FpSpreadGak.ActiveSheet.FrozenRowCount = 4

                    lastCol = FpSpreadGak.ActiveSheet.ColumnCount - 6
                    For icol As Integer = COL_Title1 + 1 To lastCol
                        FpSpreadGak.CustomCellSetText(ROW_Title1, icol, CellHorizontalAlignment.Center _
                                        , CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                    Next

                    ' GetFooterGakCol maps COL_R_1 to COL_R_5 to the footer columns, which receive
                    ' the same cell type as the data columns.
                    begin = GetFooterGakCol(COL_R_1)
                    lastCol = GetFooterGakCol(COL_R_5)
                    For icol As Integer = begin To lastCol
                        FpSpreadGak.CustomCellSetText(ROW_Title1, icol, CellHorizontalAlignment.Center _
                        , CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                    Next


                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, COL_Title3 + 1, ROW_Title1, FpSpreadGak.ActiveSheet.ColumnCount - 1).BackColor = CLR_Cha

                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, COL_Title3 + 1, ROW_Title1, FpSpreadGak.ActiveSheet.ColumnCount - 1, Color.Black, 1, True, True, True, True)

                    ' Each header cell takes its Tag, its ColumnSpan and the GetPrintSubjectNm
                    ' name from the hidden row directly below it.
                    lastCol = FpSpreadGak.ActiveSheet.ColumnCount - 6
                    For icol As Integer = COL_Title3 + 1 To lastCol
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, icol).Tag = FpSpreadGak.ActiveSheet.Cells(ROW_Title1 + 1, icol).Tag
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, icol).Value = GetPrintSubjectNm(ROW_Title1 + 1, icol)
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, icol).ColumnSpan = FpSpreadGak.ActiveSheet.Cells(ROW_Title1 + 1, icol).ColumnSpan
                    Next

                    begin = GetFooterGakCol(COL_R_1)
                    lastCol = GetFooterGakCol(COL_R_5)
                    ' The footer headers copy their text from the row below and span four rows.
                    For icol As Integer = begin To lastCol
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, icol).Text = FpSpreadGak.ActiveSheet.Cells(ROW_Title1 + 1, icol).Text
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, icol).RowSpan = 4
                    Next

                    ' In this layout the corner is 4 rows by 3 columns, the transpose of the other
                    ' case.
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, COL_Title1).RowSpan = 4
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, COL_Title1).ColumnSpan = 3
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, COL_Title1).BackColor = CLR_Cha

                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, COL_Title1, ROW_Title3 + 1, COL_Title3, Color.Black, 1, True, True, True, True)

            End Select
        End If

        '改ページ
        Dim sidoteiDef As ComTeacher.TC_PRINT_DEFAULT = Nothing
        ' The print default key depends on the mode. For any other _ExecMode, sidoteiDef stays
        ' Nothing, and the S01 check further down would then fail.
        Select Case _ExecMode
            Case 起動モード.通知表
                sidoteiDef = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
            Case 起動モード.指導要録
                sidoteiDef = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        End Select

        ' The cast requires the event to come from an F_PrintSetteiAyumi. Any other sender throws
        ' InvalidCastException.
        Dim SP As F_PrintSetteiAyumi = DirectCast(sender, F_PrintSetteiAyumi)
        Dim sbHead As New System.Text.StringBuilder
        ' Four runs of Chr(0) characters are placed between the parts of the header and footer.
        ' Their lengths depend on _Disp and the paper size. For a paper size not listed here, all
        ' four stay empty and _KeninX keeps its previous value.
        Dim KenhyoGak_Space(3) As String
        KenhyoGak_Space(0) = ""
        KenhyoGak_Space(1) = ""
        KenhyoGak_Space(2) = ""
        KenhyoGak_Space(3) = ""

        Select Case _Disp
            Case 観点の位置.左側
                Select Case SP.PaperKind
                    Case System.Drawing.Printing.PaperKind.A3
                        _KeninX = KENIN_X_A3_L
                        KenhyoGak_Space(0) = "".PadLeft(8, Chr(0))
                        KenhyoGak_Space(1) = "".PadLeft(8, Chr(0))
                        KenhyoGak_Space(2) = "".PadLeft(30, Chr(0))
                        KenhyoGak_Space(3) = "".PadLeft(89, Chr(0))
                    Case System.Drawing.Printing.PaperKind.A4
                        _KeninX = KENIN_X_A4_L
                        KenhyoGak_Space(0) = "".PadLeft(8, Chr(0))
                        KenhyoGak_Space(1) = "".PadLeft(8, Chr(0))
                        KenhyoGak_Space(2) = "".PadLeft(10, Chr(0))
                        KenhyoGak_Space(3) = "".PadLeft(40, Chr(0))
                    Case System.Drawing.Printing.PaperKind.B4
                        _KeninX = KENIN_X_B4_L
                        KenhyoGak_Space(0) = "".PadLeft(14, Chr(0))
                        KenhyoGak_Space(1) = "".PadLeft(14, Chr(0))
                        KenhyoGak_Space(2) = "".PadLeft(25, Chr(0))
                        KenhyoGak_Space(3) = "".PadLeft(66, Chr(0))
                    Case System.Drawing.Printing.PaperKind.B5
                        _KeninX = KENIN_X_B5_L
                        KenhyoGak_Space(0) = "".PadLeft(6, Chr(0))
                        KenhyoGak_Space(1) = "".PadLeft(6, Chr(0))
                        KenhyoGak_Space(2) = "".PadLeft(10, Chr(0))
                        KenhyoGak_Space(3) = "".PadLeft(24, Chr(0))
                End Select

            Case 観点の位置.上側
                Select Case SP.PaperKind
                    Case System.Drawing.Printing.PaperKind.A3
                        _KeninX = KENIN_X_A3_U
                        KenhyoGak_Space(0) = "".PadLeft(14, Chr(0))
                        KenhyoGak_Space(1) = "".PadLeft(14, Chr(0))
                        KenhyoGak_Space(2) = "".PadLeft(70, Chr(0))
                        KenhyoGak_Space(3) = "".PadLeft(153, Chr(0))
                    Case System.Drawing.Printing.PaperKind.A4
                        _KeninX = KENIN_X_A4_U
                        KenhyoGak_Space(0) = "".PadLeft(8, Chr(0))
                        KenhyoGak_Space(1) = "".PadLeft(8, Chr(0))
                        KenhyoGak_Space(2) = "".PadLeft(30, Chr(0))
                        KenhyoGak_Space(3) = "".PadLeft(86, Chr(0))
                    Case System.Drawing.Printing.PaperKind.B4
                        _KeninX = KENIN_X_B4_U
                        KenhyoGak_Space(0) = "".PadLeft(14, Chr(0))
                        KenhyoGak_Space(1) = "".PadLeft(14, Chr(0))
                        KenhyoGak_Space(2) = "".PadLeft(45, Chr(0))
                        KenhyoGak_Space(3) = "".PadLeft(122, Chr(0))
                    Case System.Drawing.Printing.PaperKind.B5
                        _KeninX = KENIN_X_B5_U
                        KenhyoGak_Space(0) = "".PadLeft(6, Chr(0))
                        KenhyoGak_Space(1) = "".PadLeft(6, Chr(0))
                        KenhyoGak_Space(2) = "".PadLeft(10, Chr(0))
                        KenhyoGak_Space(3) = "".PadLeft(62, Chr(0))
                End Select
        End Select

        ' The header is written in Spread's print control codes: /fn font name, /fz size, /cl
        ' colour, /fb /fu /fi bold, underline and italic, and /p and /pc page number and page
        ' count. Only the bold segments switch /fb1 on.
        sbHead.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
        Select Case _ExecMode
            Case 起動モード.通知表
                sbHead.Append(" 学習のようす")
            Case 起動モード.指導要録
                sbHead.Append(" 評価・評定一覧表")
        End Select
        sbHead.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
        sbHead.Append(KenhyoGak_Space(0) & "(/p///pc)")
        sbHead.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb1/fu0/fi0")
        ' The {0} and {1} placeholders are left in the text and filled by String.Format below.
        sbHead.Append("　　　　　" & KenhyoGak_Space(1) & "{0}  {1}")

        ' When G_Gaki is 9, the second placeholder gets fixed text. Otherwise the term name is
        ' looked up in L_SY_GAKI by the teacher's Gakisei and G_Gaki.
        If G_Gaki = 9 Then
            SP.HeaderString = String.Format(sbHead.ToString(), C_CL.D_CL_INFO.Nen.ToString + " 年 " + C_CL.D_CL_INFO.Kumi + " 組", "年　間")
        Else
            SP.HeaderString = String.Format(sbHead.ToString(), C_CL.D_CL_INFO.Nen.ToString + " 年 " + C_CL.D_CL_INFO.Kumi + " 組", G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki)
        End If

        ' The footer contains GetKigoInfoP's output at size 10, then the padding in
        ' KenhyoGak_Space(3), and then the output date from /ds.
        Dim sb As New System.Text.StringBuilder

        sb.Append("/fn""ＭＳ ゴシック""/fz""10""/cl""0""/fb0/fu0/fi0")
        sb.Append(GetKigoInfoP())
        sb.Append("/fn""ＭＳ ゴシック""/fz""10""/cl""0""/fb0/fu0/fi0")
        sb.Append(" " & KenhyoGak_Space(3) & "出力日：/ds")
        SP.FooterString = sb.ToString()

        ' 印影欄を表示する場合
        If CInt(sidoteiDef.S01) > 0 Then
            Select Case _Disp
                Case 観点の位置.左側
                    SP.PrintTopMargin = KENIN_MARGIN
                Case 観点の位置.上側
                    SP.PrintTopMargin = KENIN_MARGIN
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Sets MenuNo from the mode, and in 指導要録 mode also sets the 学期コンボ種類 option to 全て. Modes not
    ''' listed leave both settings unchanged.
    ''' </summary>
    Protected Overrides Sub PreInitialDataClass()

        Select Case _ExecMode
            Case 起動モード.通知表
                Me.MenuNo = 31
            Case 起動モード.指導要録
                Me.MenuNo = 63
                Me.学期コンボ種類 = 学期種類.全て
        End Select

    End Sub

    Protected Overrides Sub ModuleInitialize()

        ' _HojoHyokaFlg is true only when the teacher's TC_FNC record for G_Nen has HojoHyokaFlg =
        ' 1.
        Dim tcfnc As ComTeacher.TC_FNC = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)

        _HojoHyokaFlg = tcfnc.HojoHyokaFlg = 1

        Select Case _ExecMode
            Case 起動モード.通知表
                Me.Title = "通知表の作成"
                Me.SubTitle = "【学習のようす】"
                ' The mode decides the titles, the visibility of the clear button and the footer
                ' panel, and which image the bulk input button shows.
                btnClear.Visible = False
                Me.btnAllInput.ImageName = "B_一括入力"
                Me.pnlFooterDisp.Visible = True
            Case 起動モード.指導要録
                Me.Title = "評価・評定の編集"
                Me.SubTitle = String.Empty
                btnClear.Visible = True
                Me.btnAllInput.ImageName = "B_通知表の評価評定を貼り付け"
                Me.pnlFooterDisp.Visible = False
        End Select

        Select Case _ExecMode
            Case 起動モード.通知表
                ' Each mode keeps its own print default record, so the options restored below are
                ' per mode.
                _TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData("F_AyumiL")
            Case 起動モード.指導要録
                _TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData("F_SidoL")
        End Select

        '前回選択したオプションを設定する
        Select Case _TC_PRINT_DEFAULT.S10

            Case "1"
                Me.rdbDisp1.Checked = True
            Case "2"
                Me.rdbDisp2.Checked = True

        End Select

        ' _Disp must be fixed here, before ProcSearch and the print handler branch on it. If
        ' neither radio button is checked, _Disp keeps its prior value.
        Select Case True
            Case Me.rdbDisp1.Checked
                _Disp = 観点の位置.左側

            Case Me.rdbDisp2.Checked
                _Disp = 観点の位置.上側

        End Select

        '前回選択したオプションを設定する
        Select Case _TC_PRINT_DEFAULT.S11

            Case "1"
                Me.rdbCursor1.Checked = True
            Case "2"
                Me.rdbCursor2.Checked = True

        End Select

        ' chkDisp is restored from S12 only in 通知表 mode.
        If _ExecMode = 起動モード.通知表 Then
            Me.chkDisp.Checked = _TC_PRINT_DEFAULT.S12 = "1"
        End If

    End Sub

    ''' <summary>
    ''' 画面情報をセット（明細）
    ''' </summary>
    ''' <param name="Reason"></param>
    ''' <param name="params"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)

        ' _LoadFlag stays true for the whole load and is cleared in Finally, so it is reset even
        ' if a step throws.
        Try
            _LoadFlag = True

            '学期フッター制御
            ControlGaki()

            'スプレッドのクリア
            ResetSpreadGak()

            'ヘッダー部のセッティング
            HeaderCellSetInfoGak()

            '明細部
            DetailCellSetInfoGak()

            'フッター部のセッティング
            FooterCellSetInfoGak()

            '評定ボタンの表示（表示しない場合もある）
            If _ExecMode = 起動モード.指導要録 OrElse _
                IsHyoteiEnabled(G_TC, C_TCN, G_Nen, G_Gaki, False) Then
                ' The 評定 button always shows in 指導要録 mode. In 通知表 mode it shows only when
                ' IsHyoteiEnabled allows it for the current year and term.
                btnFncHyotei.Visible = True
            Else
                btnFncHyotei.Visible = False
            End If

            ' Every data cell carries its own keys (id, term, subject, kanten, kind, test term),
            ' and these select which record fills it.
            Dim vlastRow As Integer = FpSpreadGak.ActiveSheet.RowCount - 6
            For irow As Integer = ROW_Title3 + 1 To vlastRow

                Dim vLasCol As Integer = FpSpreadGak.ActiveSheet.ColumnCount - 6
                For icol As Integer = COL_Title3 + 1 To vLasCol

                    Dim jid As String = GetJidoId(irow, icol)
                    Dim gaki As Integer = GetGaki(irow, icol)
                    Dim subCd As Integer = GetSubjectCd(irow, icol)
                    Dim kantenCd As Integer = GetKantenCd(irow, icol)
                    Dim hyokaHyotei As Integer = GetHyokaHyotei(irow, icol)
                    Dim testGaki As Integer = GetTestGaki(irow, icol)

                    Select Case hyokaHyotei
                        Case HYOKA_KBN

                            Select Case _ExecMode
                                Case 起動モード.通知表

                                    ' In 通知表 mode an evaluation cell shows the stored Hyoka, keeps
                                    ' the test evaluation for testGaki in its Tag, and takes its
                                    ' fore colour from GetHyokaColor.
                                    Dim ayumiHyoka As ComClass.JD_AYUMI_HYOKA = C_CL.L_JD_AYUMI_HYOKA.FindData(jid, gaki, subCd, kantenCd)

                                    FpSpreadGak.ActiveSheet.Cells(irow, icol).Value = ayumiHyoka.Hyoka
                                    FpSpreadGak.ActiveSheet.Cells(irow, icol).Tag = GetTestHyoka(jid, testGaki, subCd, kantenCd)

                                    FpSpreadGak.ActiveSheet.Cells(irow, icol).ForeColor = GetHyokaColor(irow, icol)

                                    ' The confirmed state is applied only to cells of the current
                                    ' term G_Gaki. Cells of other terms are displayed without it.
                                    If gaki = G_Gaki Then
                                        SetKakuteiFlg(irow, icol, ayumiHyoka.KakuteiFlg = 1)
                                    End If

                                Case 起動モード.指導要録

                                    ' The 指導要録 lookup passes the kanten code through
                                    ' clsUtil.GetPKanten before searching L_JD_SIDO_HYOKA, and the
                                    ' Tag is cleared.
                                    Dim sidoHyoka As ComClass.JD_SIDO_HYOKA = C_CL.L_JD_SIDO_HYOKA.FindData(jid, gaki, subCd, clsUtil.GetPKanten(kantenCd))
                                    FpSpreadGak.ActiveSheet.Cells(irow, icol).Value = sidoHyoka.Hyoka
                                    FpSpreadGak.ActiveSheet.Cells(irow, icol).Tag = String.Empty

                            End Select

                        Case HYOTEI_KBN

                            Select Case _ExecMode
                                Case 起動モード.通知表
                                    Dim ayumiHyotei As ComClass.JD_AYUMI_HYOTEI = C_CL.L_JD_AYUMI_HYOTEI.FindData(jid, gaki, subCd)
                                    ' When the 評定 is not enabled for that term and subject, the
                                    ' cell is blanked instead of showing stored data, and no
                                    ' confirmed state is set.
                                    If IsHyoteiEnabled(G_TC, C_TCN, -1, G_Nen, gaki, subCd, False) Then
                                        FpSpreadGak.ActiveSheet.Cells(irow, icol).Value = clsUtil.gfncEmptyCnvInt(ayumiHyotei.Hyotei)
                                        FpSpreadGak.ActiveSheet.Cells(irow, icol).Tag = String.Empty

                                        If gaki = G_Gaki Then
                                            SetKakuteiFlg(irow, icol, ayumiHyotei.KakuteiFlg = 1)
                                        End If
                                    Else
                                        FpSpreadGak.ActiveSheet.Cells(irow, icol).Value = String.Empty
                                        FpSpreadGak.ActiveSheet.Cells(irow, icol).Tag = String.Empty
                                    End If

                                Case 起動モード.指導要録
                                    Dim sidoHyotei As ComClass.JD_SIDO_HYOTEI = C_CL.L_JD_SIDO_HYOTEI.FindData(jid, gaki, subCd)
                                    FpSpreadGak.ActiveSheet.Cells(irow, icol).Value = clsUtil.gfncEmptyCnvInt(sidoHyotei.Hyotei)
                                    FpSpreadGak.ActiveSheet.Cells(irow, icol).Tag = String.Empty

                            End Select

                    End Select

                Next

            Next

            'フッター部分
            Select Case _Disp
                ' The footer is filled only after every data cell has its value, and -1 is passed
                ' for both arguments.
                Case 観点の位置.左側
                    SetFooterInfoL(-1, -1)
                Case 観点の位置.上側
                    SetFooterInfoU(-1, -1)
            End Select

            'フッター部分
            ControlGaki()
            Call SetFooterGakDisp(False)

            ' The back colours of all three spreads are saved only after every colour above has
            ' been applied, so the saved state includes them.
            FpSpreadGak.CustomSaveBackColorAll()
            FpSpreadD.CustomSaveBackColorAll()
            FpSpreadR.CustomSaveBackColorAll()

            Call ControlKantenLock(-1, -1)

            FpSpreadGak.CustomSetLeftTopCell(True)

            ' The active cell after CustomSetLeftTopCell is recorded as the starting click
            ' position.
            _ClickRow = FpSpreadGak.ActiveSheet.ActiveRowIndex
            _ClickCol = FpSpreadGak.ActiveSheet.ActiveColumnIndex

        Finally
            _LoadFlag = False
        End Try


    End Sub

End Class
