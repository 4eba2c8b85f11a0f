' Writes name text boxes into an Excel workbook already saved at a given path, saves the grading
' data for the current start-up mode in one database transaction, and lays out the three spread
' grids on this form. ProcExcelKenin opens the book in its own Excel instance, finds the class
' sheet, adds boxes from right to left and saves; its Finally block releases every COM object and
' passes two process-ID snapshots to EndProcess. ProcExecute fills the mode-specific parameter
' objects first, then runs the matching update calls and the M_PRINT_DEFAULT update before
' committing. ResetSpreadGak sizes FpSpreadGak by _Disp, then copies its row heights to FpSpreadR
' and its column widths to FpSpreadD.
Imports PRJ_Ayumi.C_TCN
Imports PRJ_Ayumi.C_CL
Imports ComDB.DBGlobal

Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

#Region "主変数"

    '起動モード

    '画面名

    '出力指定欄(左から数えた列番号)

#End Region

#Region "定数"

    'スプレッド列

    '検印の幅

#End Region

#Region "コントロール"

#End Region

#Region "RPT検印処理"
    ''' <summary>
    ''' 検印処理
    ''' </summary>
    ''' <param name="SaveFilePath"></param>
    ''' <param name="TC_PRINT_KENIN"></param>
    ''' <remarks></remarks>
    Public Sub ProcExcelKenin(ByVal SaveFilePath As String, ByVal TC_PRINT_KENIN As ComTeacher.TC_PRINT_DEFAULT)
        '１行目
        If CInt(TC_PRINT_KENIN.S01) <= 0 Then Return
        ' Each COM reference starts as Nothing so that the Finally block releases only the objects
        ' that were actually obtained.
        Dim xlsApp As Excel.Application = Nothing
        Dim xlsBooks As Excel.Workbooks = Nothing                                  'ワークブック
        Dim xlsBook As Excel.Workbook = Nothing                                    'ワークブック
        Dim xlsSheets As Excel.Sheets = Nothing                                    'シートコレクション
        Dim xlsSheet As Excel.Worksheet = Nothing                                  'ワークシート
        Dim objCells As Excel.Range = Nothing                                      'セル
        Dim lstBefExcelpProcessIDs As ArrayList = Nothing
        Dim lstAftExcelpProcessIDs As ArrayList = Nothing
        Try
            ' One snapshot is taken before New Excel.Application and one right after, so together
            ' they bracket the start of this Excel instance. Both lists go to EndProcess in the
            ' Finally block, so these three steps must stay in this order.
            lstBefExcelpProcessIDs = ComShare.clsExcel.GetProcessIdList
            xlsApp = New Excel.Application

            '後処理用のエクセルプロセスID取得
            lstAftExcelpProcessIDs = ComShare.clsExcel.GetProcessIdList()

            'エクセルファイルを開く
            xlsBooks = xlsApp.Workbooks
            ' The book is opened in place and later saved back to SaveFilePath, so the caller must
            ' have written the report to that path first.
            xlsBook = xlsBooks.Open(SaveFilePath)

            xlsSheets = xlsBook.Worksheets
            xlsApp.ScreenUpdating = False

            ' The sheet name is built as "<Nen> 年 <Kumi> 組", e.g. Nen 3 and Kumi 2 give "3 年 2 組".
            ' If no sheet has that name, Item throws and the Finally block still cleans up.
            xlsSheet = CType(xlsSheets.Item(C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"), Excel.Worksheet)   'Excelファイル内の個人データシートインスタンス作成

            objCells = xlsSheet.Cells

            'Y座標固定
            Dim _YK As Integer

            'OutPut X座標 + 1行(列)で行目
            _YK = CInt(CType(objCells(1, _OutPutDateCol + 1), Excel.Range).Left.ToString()) - KENIN_WIDTH_EX - 1
            ' _YK holds the Left position. It starts one box width plus 1 point left of column
            ' _OutPutDateCol + 1, so the first box ends just before that column. For example, with
            ' a left edge of 400 and a width of 40, the boxes sit at 359, 319, 279 and so on.
            Dim _cnt As Integer
            ' Counting down places the highest-numbered name at the right and name 1 at the left.
            ' If S01 is above 5, the extra boxes are still added but get empty text, because the
            ' Select Case only covers 1 to 5.
            For _cnt = CInt(TC_PRINT_KENIN.S01) To 1 Step -1
                ' Each slot gets two boxes at the same Left. shapeT sits on top with height
                ' KENIN_T_HEIGHT_EX, and shapeN starts at KENIN_T_HEIGHT_EX with height
                ' KENIN_HEIGHT_EX. Only shapeT receives text.
                Dim shapeT As Excel.Shape = xlsSheet.Shapes.AddTextbox(Office.MsoTextOrientation.msoTextOrientationHorizontal, _YK, KENIN_Y_EX, KENIN_WIDTH_EX, KENIN_T_HEIGHT_EX)
                Dim shapeN As Excel.Shape = xlsSheet.Shapes.AddTextbox(Office.MsoTextOrientation.msoTextOrientationHorizontal, _YK, KENIN_T_HEIGHT_EX, KENIN_WIDTH_EX, KENIN_HEIGHT_EX)
                Try
                    Dim _Sei As String = String.Empty
                    ' Slot numbers 1 to 5 map to S02 to S06.
                    Select Case _cnt
                        Case 1
                            _Sei = TC_PRINT_KENIN.S02
                        Case Is = 2
                            _Sei = TC_PRINT_KENIN.S03
                        Case Is = 3
                            _Sei = TC_PRINT_KENIN.S04
                        Case Is = 4
                            _Sei = TC_PRINT_KENIN.S05
                        Case Is = 5
                            _Sei = TC_PRINT_KENIN.S06
                    End Select

                    shapeT.TextFrame.Characters().Text = _Sei

                    With shapeT.TextFrame.Characters().Font

                        .Name = "ＭＳ ゴシック"
                        .FontStyle = "標準"
                        .Size = 7

                    End With

                    '横中央：指定　縦中央：指定
                    shapeT.TextFrame.MarginLeft = 0
                    ' Zero side margins let centred text use the whole narrow box width.
                    shapeT.TextFrame.MarginRight = 0
                    shapeT.TextFrame.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                    shapeT.TextFrame.VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                Finally
                    ' Releasing here drops only the COM references each pass, even if formatting
                    ' throws. The shapes themselves stay on the sheet.
                    If shapeT IsNot Nothing Then ComShare.clsExcel.ReleaseComObject(shapeT)
                    If shapeN IsNot Nothing Then ComShare.clsExcel.ReleaseComObject(shapeN)
                End Try
                ' Moves one box width to the left for the next slot.
                _YK -= KENIN_WIDTH_EX
            Next


            ' Rows 2 to 4 repeat at the top of every printed page.
            xlsSheet.PageSetup.PrintTitleRows = "$2:$4"
            ' Saving here is the only save, so Close(False) in the Finally block does not lose the
            ' added shapes.
            xlsBook.Save()

            xlsApp.ScreenUpdating = True
        Catch ex As Exception
            Throw ex
        Finally
            ' References are released from the innermost object outward: the book is closed
            ' without saving, Excel is quit, and EndProcess runs last with both ID lists.
            If objCells IsNot Nothing Then ComShare.clsExcel.ReleaseComObject(objCells)
            If xlsSheet IsNot Nothing Then ComShare.clsExcel.ReleaseComObject(xlsSheet)
            If xlsSheets IsNot Nothing Then ComShare.clsExcel.ReleaseComObject(xlsSheets)
            If xlsBook IsNot Nothing Then
                xlsBook.Close(False)
                ComShare.clsExcel.ReleaseComObject(xlsBook)
            End If
            If xlsBooks IsNot Nothing Then ComShare.clsExcel.ReleaseComObject(xlsBooks)
            If xlsApp IsNot Nothing Then
                xlsApp.Quit()
                ComShare.clsExcel.ReleaseComObject(xlsApp)
            End If
            ComShare.clsExcel.EndProcess(lstBefExcelpProcessIDs, lstAftExcelpProcessIDs)
        End Try

    End Sub

#End Region

#Region "メイン処理"

    ''' <summary>
    ''' 登録・更新処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ProcExecute() As Boolean
        'パラメタークラスセット
        Me.SetTC_PRINT_DEFAULT()

        ' The parameter objects are filled before the connection opens. Any other _ExecMode fills
        ' nothing and skips the mode updates below.
        Select Case _ExecMode
            Case 起動モード.通知表
                Me.SetJD_AYUMI_HYOKA_HYOTEI()

            Case 起動モード.指導要録
                Me.SetJD_SIDO_HYOKA_HYOTEI()

        End Select

        ' The outer Try makes sure DisConnect runs even when Connect or the transaction fails.
        Try

            'コネクトOPEN
            G_DB.Connect()

            Try
                ' All updates below share one transaction, so a failure in any of them, including
                ' the shared M_PRINT_DEFAULT update, undoes them all.
                G_DB.BeginTransaction()
                '通知表・指導要録「総合所見」の登録・UPDATE
                'All Delete -> Insert をしているので、Update,Delete,Insertと分けていない

                Select Case _ExecMode
                    Case 起動モード.通知表
                        '通信票
                        'M_AYUMI_HYOTEI
                        Call C_TCN.L_TC_AYUMI_HYOTEI.updateM_AYUMI_HYOTEI()
                        'D_AYUMI_HYOKA
                        Call C_CL.L_JD_AYUMI_HYOKA.updateD_AYUMI_HYOKA()
                        'D_AYUMI_HYOTEI
                        Call C_CL.L_JD_AYUMI_HYOTEI.updateD_AYUMI_HYOTEI()

                    Case 起動モード.指導要録

                        'M_SIDO_HYOTEI
                        Call C_TCN.L_TC_SIDO_HYOTEI.updateM_SIDO_HYOTEI()
                        'D_SIDO_HYOKA
                        Call C_CL.L_JD_SIDO_HYOKA.updateD_SIDO_HYOKA()
                        'D_SIDO_HYOTEI
                        Call C_CL.L_JD_SIDO_HYOTEI.updateD_SIDO_HYOTEI()

                End Select

                '概評 
                'M_PRINT_DEFAULT
                '複数選択科目は共有なので、文章配置は一度だけ
                Call G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                ' True is returned only after the commit. Failures are rethrown rather than
                ' returned as False.
                G_DB.Commit()

                Return True
            Catch ex As Exception
                ' A bare Throw after RollBack passes the original exception on to the caller.
                G_DB.RollBack()
                Throw
            End Try

        Finally
            ' This also runs after Return True.
            G_DB.DisConnect(True)
        End Try

    End Function

#End Region

#Region "スプレッドリセット・タイトル設定"

    ''' <summary>
    ''' スプレッドリセット２
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetSpreadGak()
        '罫線の設定をはずす
        FpSpreadGak.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        ' The same borderless, no-split, always-editing setup is applied to all three grids.
        FpSpreadGak.InterfaceRenderer = Nothing
        FpSpreadGak.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        FpSpreadGak.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpreadGak.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpreadGak.EditModePermanent = True

        FpSpreadD.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpreadD.InterfaceRenderer = Nothing
        FpSpreadD.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        FpSpreadD.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpreadD.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpreadD.EditModePermanent = True

        FpSpreadR.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpreadR.InterfaceRenderer = Nothing
        FpSpreadR.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        FpSpreadR.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpreadR.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpreadR.EditModePermanent = True

        '行列数を設定
        FpSpreadGak.ActiveSheet.RowCount = ROW_Title3 + 1
        ' Row counts are set on Gak and R, and column counts on Gak and D. D's row count and R's
        ' column count are left as they are.
        FpSpreadR.ActiveSheet.RowCount = ROW_Title3 + 1

        FpSpreadGak.ActiveSheet.ColumnCount = COL_Title3 + 1
        FpSpreadD.ActiveSheet.ColumnCount = COL_Title3 + 1

        '画面の選択により、表示を変える
        Select Case _Disp
            ' With 左側 the highlight starts at column 2, and the title columns are 20/20/136 wide
            ' with rows 25/90/18 high. With 上側 the highlight starts at row 2, and the sizes are
            ' largely swapped (rows 20/20/170, columns 25/90/18). Any other _Disp leaves the sizes
            ' unchanged.
            Case F_AyumiL.観点の位置.左側
                FpSpreadGak.HilightRows = 3
                FpSpreadGak.HilightColumns = 3
                FpSpreadGak.HilightStaRow = 0
                FpSpreadGak.HilightStaColumn = 2

                FpSpreadGak.ActiveSheet.Columns(COL_Title1).Width = 20
                FpSpreadGak.ActiveSheet.Columns(COL_Title2).Width = 20
                FpSpreadGak.ActiveSheet.Columns(COL_Title3).Width = 136

                FpSpreadGak.ActiveSheet.Rows(ROW_Title1).Height = 25
                FpSpreadGak.ActiveSheet.Rows(ROW_Title2).Height = 90
                FpSpreadGak.ActiveSheet.Rows(ROW_Title3).Height = 18

            Case F_AyumiL.観点の位置.上側
                FpSpreadGak.HilightRows = 3
                FpSpreadGak.HilightColumns = 3
                FpSpreadGak.HilightStaRow = 2
                FpSpreadGak.HilightStaColumn = 0

                FpSpreadGak.ActiveSheet.Rows(ROW_Title1).Height = 20
                FpSpreadGak.ActiveSheet.Rows(ROW_Title2).Height = 20
                FpSpreadGak.ActiveSheet.Rows(ROW_Title3).Height = 170

                FpSpreadGak.ActiveSheet.Columns(COL_Title1).Width = 25
                FpSpreadGak.ActiveSheet.Columns(COL_Title2).Width = 90
                FpSpreadGak.ActiveSheet.Columns(COL_Title3).Width = 18

        End Select

        'エリアをすべて
        FpSpreadR.ActiveSheet.Rows(ROW_Title1).Height = FpSpreadGak.ActiveSheet.Rows(ROW_Title1).Height
        ' FpSpreadR copies Gak's title row heights so the two grids line up side by side.
        FpSpreadR.ActiveSheet.Rows(ROW_Title2).Height = FpSpreadGak.ActiveSheet.Rows(ROW_Title2).Height
        FpSpreadR.ActiveSheet.Rows(ROW_Title3).Height = FpSpreadGak.ActiveSheet.Rows(ROW_Title3).Height

        ' FpSpreadD copies Gak's title column widths for the same alignment.
        FpSpreadD.ActiveSheet.Columns(COL_Title1).Width = FpSpreadGak.ActiveSheet.Columns(COL_Title1).Width
        FpSpreadD.ActiveSheet.Columns(COL_Title2).Width = FpSpreadGak.ActiveSheet.Columns(COL_Title2).Width
        FpSpreadD.ActiveSheet.Columns(COL_Title3).Width = FpSpreadGak.ActiveSheet.Columns(COL_Title3).Width


    End Sub

#End Region

End Class
