' Writes viewpoint text boxes into an Excel workbook, saves the form's data to the database in one
' transaction, and lays out three spread grids. ProcExcelKenin opens the workbook at the given
' path in a new Excel instance and adds boxes right to left on one class sheet. It then saves,
' closes, releases every COM reference and ends the Excel process it started. ProcExecute writes
' two tables in one transaction, rolling back and rethrowing on failure. ResetSpreadGak sizes
' FpSpreadGak by _Disp, then copies its row heights to FpSpreadR and its column widths to
' FpSpreadD.
Option Explicit On

Imports System.Data.SqlTypes

Imports System.Runtime.InteropServices
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.Office.Interop

Imports ComDB
Imports ComShare

Partial Public Class F_AyumiSeikatsuL
    Inherits ComControl.ComHimaFormC


#Region "エクセル出力(クラス)"

#Region "  観点シート"
    ''' <summary>
    ''' 改善メソッド
    ''' </summary>
    ''' <param name="SaveFilePath"></param>
    ''' <param name="TC_PRINT_KENIN"></param>
    ''' <remarks>TC_PRINT_DEFAULT.S01)の数だけ、左上・右上・右中...へ移動して"TC_PRINT_DEFAULT.S02～06"の内容を転記する</remarks>
    Public Sub ProcExcelKenin(
                     ByVal SaveFilePath As String _
                   , ByVal TC_PRINT_KENIN As ComTeacher.TC_PRINT_DEFAULT)

        ' S01 is the number of boxes to draw; zero or a negative count returns before Excel is
        ' started, and a non-numeric S01 makes CInt throw.
        If CInt(TC_PRINT_KENIN.S01) <= 0 Then Exit Sub

        Dim oExcelApp As Excel.Application = Nothing
        Dim oExcelBKs As Excel.Workbooks = Nothing
        Dim oExcelBK As Excel.Workbook = Nothing
        Dim oExcelST As Excel.Worksheet = Nothing
        Dim oExcelSTs As Excel.Sheets = Nothing
        Dim oExcelRg As Excel.Range = Nothing

        oExcelST = Nothing
        oExcelRg = Nothing

        Dim oOldPro As ArrayList = Nothing
        Dim oNewPro As ArrayList = Nothing


        Try
            '終了時に必要
            oOldPro = (clsExcel.GetProcessIdList)
            oExcelApp = New Excel.Application

            oNewPro = (clsExcel.GetProcessIdList)

            'ブック読込
            oExcelBKs = oExcelApp.Workbooks
            oExcelBK = oExcelBKs.Open(SaveFilePath)

            'シートを取得する(シートが複数の場合に欲しいシートを指定する様に変更する)
            oExcelSTs = oExcelBK.Worksheets

            '処理中の画面描画をOFFにする
            oExcelApp.ScreenUpdating = False

            ' The sheet name is built from year and class, e.g. Nen 3 and Kumi 2 give "3 年 2 組";
            ' if no such sheet exists Item throws and the Finally block still closes and releases
            ' everything.
            oExcelST = CType(oExcelSTs.Item(C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"), Excel.Worksheet)
            oExcelRg = oExcelST.Cells

            Dim intX As Integer
            ' The start X is the left edge of Excel column _OutPutDateCol + 1 (1-based) as a whole
            ' number, minus one box width and one more point, so the first box ends just left of
            ' that column.
            intX = CType(CType(oExcelRg(1, _OutPutDateCol + 1), Excel.Range).Left.ToString, Integer) - KENIN_WIDTH_EX - 1

            '"S01"の数だけ、エクセルのセルに印字
            For intCol As Integer = CInt(TC_PRINT_KENIN.S01) To 1 Step -1

                With oExcelST
                    ' objShape1 is drawn at top KENIN_Y_EX with height KENIN_T_HEIGHT_EX;
                    ' objShape2 shares its X and width but starts at top KENIN_T_HEIGHT_EX with
                    ' height KENIN_HEIGHT_EX and gets no text or font in this method.
                    Dim objShape1 As Excel.Shape = .Shapes.AddTextbox(
                            Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal _
                          , intX _
                          , KENIN_Y_EX _
                          , KENIN_WIDTH_EX _
                          , KENIN_T_HEIGHT_EX _
                          )
                    Dim objShape2 As Excel.Shape = .Shapes.AddTextbox(
                            Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal _
                          , intX _
                          , KENIN_T_HEIGHT_EX _
                          , KENIN_WIDTH_EX _
                          , KENIN_HEIGHT_EX _
                          )

                    Dim StringKenin As String = String.Empty
                    Try
                        '紐付く観点の内容を取り出し
                        Select Case intCol
                            ' intCol 1 to 5 maps to S02 to S06; since the loop counts down, S01 =
                            ' 3 with start X0 and width W puts S04 at X0, S03 at X0 - W and S02 at
                            ' X0 - 2W. A count above 5 leaves the extra boxes with empty text.
                            Case 1
                                StringKenin = TC_PRINT_KENIN.S02
                            Case 2
                                StringKenin = TC_PRINT_KENIN.S03
                            Case 3
                                StringKenin = TC_PRINT_KENIN.S04
                            Case 4
                                StringKenin = TC_PRINT_KENIN.S05
                            Case 5
                                StringKenin = TC_PRINT_KENIN.S06
                        End Select

                        'テキストボックスに文字を織り込み
                        objShape1.TextFrame.Characters.Text = StringKenin

                        'テキストボックスにフォントを設定
                        Dim tmpHon As Excel.Font = objShape1.TextFrame.Characters.Font
                        tmpHon.Name = "ＭＳ ゴシック"
                        tmpHon.FontStyle = "標準"
                        tmpHon.Size = 7
                        tmpHon = Nothing

                        ' With zero side margins the text can use the full box width, and it is
                        ' then centred both ways.
                        objShape1.TextFrame.MarginLeft = 0
                        objShape1.TextFrame.MarginRight = 0

                        objShape1.TextFrame.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                        objShape1.TextFrame.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter

                    Finally

                        ' Both shape references are released at the end of every iteration, even
                        ' when setting the text or font throws, so no shape wrapper outlives its
                        ' pass through the loop.
                        If Not objShape1 Is Nothing Then
                            clsExcel.ReleaseComObject(objShape1)
                        End If

                        If Not objShape2 Is Nothing Then
                            clsExcel.ReleaseComObject(objShape2)
                        End If
                    End Try

                    ' Moving left by exactly one box width makes the boxes sit edge to edge with
                    ' no gap.
                    intX = intX - KENIN_WIDTH_EX

                End With
            Next

            '基本情報がページ２行目から始まるので、印刷範囲を制御
            '①印刷範囲設定
            oExcelST.PageSetup.PrintTitleRows = "$2:$4"

            '5.ファイルを保存する
            oExcelBK.Save()

            '処理中の画面描画をONにする
            oExcelApp.ScreenUpdating = True

        Catch objException As Exception
            Throw objException
        Finally

            ' References are released in the reverse order they were obtained: range, sheet, sheet
            ' collection, book, book collection, then the application. The book is closed without
            ' saving because Save has already run on success.
            If Not oExcelRg Is Nothing Then
                clsExcel.ReleaseComObject(oExcelRg)
            End If

            If Not oExcelST Is Nothing Then
                clsExcel.ReleaseComObject(oExcelST)
            End If

            If Not oExcelSTs Is Nothing Then
                clsExcel.ReleaseComObject(oExcelSTs)
            End If

            If Not oExcelBK Is Nothing Then
                oExcelBK.Close(False)
                clsExcel.ReleaseComObject(oExcelBK)
            End If

            If Not oExcelBKs Is Nothing Then
                clsExcel.ReleaseComObject(oExcelBKs)
            End If

            If Not oExcelApp Is Nothing Then
                ' Quit must come before the application reference is released, and EndProcess runs
                ' last, after every reference is gone.
                oExcelApp.Quit()
                clsExcel.ReleaseComObject(oExcelApp)
            End If

            clsExcel.EndProcess(oOldPro, oNewPro)
        End Try
    End Sub


#End Region

#End Region

#Region "出力処理"

    ''' <summary>
    ''' 出力処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ProcExecute() As Boolean

        'クラスモジュールDB更新値をセット
        '文章モジュールDB更新値をセット
        SetTC_PRINT_DEFAULT()

        'クラスモジュールDB更新値をセット
        SetJD_AYUMI_SEIKATSU()

        'DB処理
        Try
            'DBオープン
            G_DB.Connect()
            ' The inner Try covers only work done after the connection opens, so a failed Connect
            ' skips RollBack, but the outer Finally still calls DisConnect.
            Try
                'トランザクション
                G_DB.BeginTransaction()

                'データの更新      
                C_CL.L_JD_AYUMI_SEIKATSU.updateD_AYUMI_SEIKATSU()
                ' Both updates share one transaction; if the second throws, the first is rolled
                ' back too.
                G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()
                'コミット  
                G_DB.Commit()
                ' The function returns True only on commit; every failure is rethrown, so it never
                ' returns False. The Finally block still disconnects after this Return.
                Return True
            Catch oException As Exception
                'ロールバック
                G_DB.RollBack()
                ' A bare Throw rethrows the original exception with its stack trace after the
                ' rollback.
                Throw
            End Try
        Finally
            'ＤＢクローズ
            G_DB.DisConnect(True)
        End Try

    End Function

#Region "スプレッド設定初期化処理"




    Private Sub ResetSpreadGak()
        With Me.FpSpreadGak
            ' All three grids get the same display settings: no split boxes, permanent edit mode
            ' and collapsed borders.
            .FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
            .InterfaceRenderer = Nothing
            .BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
            .ColumnSplitBoxPolicy = SplitBoxPolicy.Never
            .RowSplitBoxPolicy = SplitBoxPolicy.Never
            .EditModePermanent = True
        End With
        With Me.FpSpreadD
            .FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
            .InterfaceRenderer = Nothing
            .BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
            .ColumnSplitBoxPolicy = SplitBoxPolicy.Never
            .RowSplitBoxPolicy = SplitBoxPolicy.Never
            .EditModePermanent = True
        End With
        With Me.FpSpreadR
            .FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
            .InterfaceRenderer = Nothing
            .BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
            .ColumnSplitBoxPolicy = SplitBoxPolicy.Never
            .RowSplitBoxPolicy = SplitBoxPolicy.Never
            .EditModePermanent = True
        End With

        ' Row and column counts of ROW_Title3 + 1 and COL_Title3 + 1 make every title index used
        ' below exist; FpSpreadD gets no row count and FpSpreadR no column count here.
        Me.FpSpreadGak.ActiveSheet.RowCount = ROW_Title3 + 1
        Me.FpSpreadR.ActiveSheet.RowCount = ROW_Title3 + 1

        Me.FpSpreadGak.ActiveSheet.ColumnCount = COL_Title3 + 1
        Me.FpSpreadD.ActiveSheet.ColumnCount = COL_Title3 + 1

        ' The two layouts swap axes: left side gives columns 20/20/196 and rows 25/90/18, top side
        ' gives rows 20/20/196 and columns 25/90/18. The highlight start moves between column 2
        ' and row 2 to match, and any other _Disp value leaves sizes unchanged.
        Select Case _Disp

            Case 観点の位置.左側

                'ハイライト範囲（列と行）
                FpSpreadGak.HilightRows = 3
                FpSpreadGak.HilightColumns = 3
                '開始位置（列と行）
                FpSpreadGak.HilightStaRow = 0
                FpSpreadGak.HilightStaColumn = 2


                Me.FpSpreadGak.ActiveSheet.Columns(COL_Title1).Width = 20
                Me.FpSpreadGak.ActiveSheet.Columns(COL_Title2).Width = 20
                Me.FpSpreadGak.ActiveSheet.Columns(COL_Title3).Width = 196
                Me.FpSpreadGak.ActiveSheet.Rows(ROW_Title1).Height = 25
                Me.FpSpreadGak.ActiveSheet.Rows(ROW_Title2).Height = 90
                Me.FpSpreadGak.ActiveSheet.Rows(ROW_Title3).Height = 18


            Case 観点の位置.上側

                'ハイライト範囲（列と行）
                FpSpreadGak.HilightRows = 3
                FpSpreadGak.HilightColumns = 3
                '開始位置（列と行）
                FpSpreadGak.HilightStaRow = 2
                FpSpreadGak.HilightStaColumn = 0

                Me.FpSpreadGak.ActiveSheet.Rows(ROW_Title1).Height = 20
                Me.FpSpreadGak.ActiveSheet.Rows(ROW_Title2).Height = 20
                Me.FpSpreadGak.ActiveSheet.Rows(ROW_Title3).Height = 196
                Me.FpSpreadGak.ActiveSheet.Columns(COL_Title1).Width = 25
                Me.FpSpreadGak.ActiveSheet.Columns(COL_Title2).Width = 90
                Me.FpSpreadGak.ActiveSheet.Columns(COL_Title3).Width = 18


        End Select

        ' The row heights and column widths are copied after the Select so they take the values
        ' chosen for the current layout, keeping FpSpreadR rows and FpSpreadD columns aligned with
        ' FpSpreadGak.
        Me.FpSpreadR.ActiveSheet.Rows(ROW_Title1).Height = Me.FpSpreadGak.ActiveSheet.Rows(ROW_Title1).Height
        Me.FpSpreadR.ActiveSheet.Rows(ROW_Title2).Height = Me.FpSpreadGak.ActiveSheet.Rows(ROW_Title2).Height
        Me.FpSpreadR.ActiveSheet.Rows(ROW_Title3).Height = Me.FpSpreadGak.ActiveSheet.Rows(ROW_Title3).Height

        Me.FpSpreadD.ActiveSheet.Columns(COL_Title1).Width = Me.FpSpreadGak.ActiveSheet.Columns(COL_Title1).Width
        Me.FpSpreadD.ActiveSheet.Columns(COL_Title2).Width = Me.FpSpreadGak.ActiveSheet.Columns(COL_Title2).Width
        Me.FpSpreadD.ActiveSheet.Columns(COL_Title3).Width = Me.FpSpreadGak.ActiveSheet.Columns(COL_Title3).Width


    End Sub

#End Region

#End Region

End Class
