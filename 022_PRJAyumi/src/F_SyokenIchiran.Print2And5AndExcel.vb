' Exports class observation lists (所見) as on-screen reports or an Excel workbook for the current
' class and launch mode. Print2, Print5 and ProcExcel each start the same way: they pick the
' print-default record ("KeninSido" for the 指導要録 modes, otherwise "Kenin") and fetch a DataTable
' through GetPrintData. Its S01 value gives the number of stamp boxes, and S02 to S06 give the
' labels for those boxes. ProcExcel first fills a template through XlsCreator1 and saves it. When
' stamp boxes are wanted, it then reopens the saved file through Excel interop to draw them as
' text-box shapes. _DISP1 (a single term shown) versus the all-term layout decides the template,
' the column count and where the date goes.
Option Strict Off
Option Explicit On

Imports ComDB.DBGlobal
Imports ComDB.clsDBteacher

Imports ComShare
Imports ComShare.CS
Imports ComShare.MS
Imports ComShare.GL

Imports ComCL
Imports System.IO

Imports ComShare.clsExcel
Imports Excel = Microsoft.Office.Interop.Excel
Imports Office = Microsoft.Office.Core
Imports ExcelCreator = AdvanceSoftware.ExcelCreator

Imports ComControl

Partial Public Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC


#Region "  Print2 "
    ''' <summary>
    ''' 	Print2プロシージャ
    ''' </summary>
    Private Sub Print2()

        ' Both 指導要録 variants and 指導要録道徳 read the "KeninSido" defaults and every other mode reads
        ' "Kenin", so stamp settings are kept separately for the two groups. The same selection is
        ' repeated in Print5 and ProcExcel.
        Dim o01 As ComTeacher.TC_PRINT_DEFAULT = Nothing
        If _ExecMode = 起動モード.指導要録 OrElse _ExecMode = 起動モード.指導要録特別支援 OrElse _ExecMode = 起動モード.指導要録道徳 Then
            o01 = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        Else
            o01 = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
        End If

        ' The report and the data table are both in Using blocks, so the early Return on an empty
        ' table still disposes them.
        Using RP As New R_SyokenL_ALL
            Using dt As DataTable = GetPrintData(o01)
                If dt.Rows.Count = 0 Then Return

                ' S01 is the number of stamp columns the report lays out.
                RP.m_intKeninsu = o01.S01
                ' The term system is passed to the report; Print5 does not pass it.
                RP.m_Gakkisei = G_TC.D_TC_INFO.Gakisei

                RP.DataSource = dt
                ' 家庭情報 mode switches the report into its family-information layout. Print5 has no
                ' such switch.
                If _ExecMode = 起動モード.家庭情報 Then
                    RP.家庭情報 = True
                End If

                ' ShowDialog is modal, so the report and its data stay alive until the viewer
                ' closes and are disposed only afterwards.
                Using VIEW As New ComReport.ComViewer
                    VIEW.Title = Me.Title & Me.SubTitle
                    VIEW.Report = RP
                    VIEW.ShowDialog()
                End Using

            End Using
        End Using

    End Sub
#End Region

#Region "  Print5 "

    ''' <summary>特別支援　
    ''' 	Print5プロシージャ
    ''' </summary>
    Private Sub Print5()

        ' Same flow as Print2 but with the R_SyokenL3 report, which is labelled 特別支援. Only the
        ' stamp count and the data source are set.
        Dim o01 As ComTeacher.TC_PRINT_DEFAULT = Nothing
        If _ExecMode = 起動モード.指導要録 OrElse _ExecMode = 起動モード.指導要録特別支援 OrElse _ExecMode = 起動モード.指導要録道徳 Then
            o01 = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        Else
            o01 = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
        End If

        Using RP As New R_SyokenL3
            Using dt As DataTable = GetPrintData(o01)
                If dt.Rows.Count = 0 Then Return

                RP.m_intKeninsu = o01.S01

                RP.DataSource = dt

                Using VIEW As New ComReport.ComViewer
                    VIEW.Title = Me.Title & Me.SubTitle
                    VIEW.Report = RP
                    VIEW.ShowDialog()
                End Using

            End Using
        End Using

    End Sub
#End Region


    ''' <summary>
    ''' Writes the print data into an Excel template and asks the user where to save it. The method
    ''' lays out a header, one row per pupil and borders, then a date line. When S01 is above zero
    ''' it reopens the saved file in Excel to add stamp boxes, and it shows the completion message
    ''' only after a file was actually saved.
    ''' </summary>
    Private Sub ProcExcel()

        Dim dataRow As DataRow

        Dim o01 As ComTeacher.TC_PRINT_DEFAULT = Nothing
        If _ExecMode = 起動モード.指導要録 OrElse _ExecMode = 起動モード.指導要録特別支援 OrElse _ExecMode = 起動モード.指導要録道徳 Then
            o01 = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        Else
            o01 = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
        End If

        ' Nothing is written and no dialog appears when the query returns no rows.
        Using DT1 As DataTable = GetPrintData(o01)

            If DT1.Rows.Count = 0 Then Return

            Dim IntPro As Integer

            Dim FilName As String
            Dim FilNameAll As String

            Dim FilNameTmp As String = String.Empty
            Dim FilNameOjt As String = String.Empty
            Dim FilExt As String = String.Empty

            ' Chooses the display part of the output file name from the launch mode. A mode not
            ' listed here leaves FilExt empty.
            Select Case _ExecMode
                Case 起動モード.学習所見, 起動モード.総合所見
                    ' The name is derived from the template's base name. For example, a template
                    ' named 所見一覧.xls would become 学習所見一覧.xlsx in 学習所見 mode; every 所見 in the name
                    ' is replaced.
                    FilExt = IO.Path.GetFileNameWithoutExtension(Me.EXL_TMP_FILE) & ".xlsx"
                    If _ExecMode = 起動モード.学習所見 Then
                        FilExt = FilExt.Replace("所見", "学習所見")
                    Else
                        FilExt = FilExt.Replace("所見", "総合所見")
                    End If
                Case 起動モード.外国語活動
                    FilExt = "外国語活動の記録.xlsx"
                Case 起動モード.交流級所見
                    FilExt = "交流学級担任からの所見.xlsx"
                Case 起動モード.特別支援
                    FilExt = "教科別所見(" & cmbKyouka.Text & ").xlsx"

                Case 起動モード.予備項目
                    FilExt = "予備項目一覧記述式用.xlsx"

                Case 起動モード.指導要録
                    FilExt = "総合所見一覧.xlsx"

                Case 起動モード.指導要録特別支援
                    If _KEISIKI = 0 Then
                        FilExt = "教科別所見一覧.xlsx"
                    Else
                        ' Unlike the 特別支援 case, which uses the combo text, this case reads the
                        ' selected item and so needs SelectedIndex to be valid.
                        FilExt = "教科別所見(" & cmbKyouka.Items(cmbKyouka.SelectedIndex).ToString & ").xlsx"
                    End If
                Case 起動モード.道徳
                    FilExt = "道徳.xlsx"
                Case 起動モード.指導要録道徳
                    FilExt = "道徳一覧.xlsx"

                Case 起動モード.家庭情報
                    FilExt = "児童ふりがなと保護者名一覧.xlsx"
            End Select


            ' Single-term layout: column C holds one term's text. 家庭情報 always takes the all-term
            ' branch, even when _DISP1 is set.
            If Me._DISP1 AndAlso _ExecMode <> 起動モード.家庭情報 Then
                If _ExecMode = 起動モード.外国語活動 Then
                    FilNameTmp = EXL_TMP_FILE3
                Else
                    FilNameTmp = EXL_TMP_FILE
                End If

                ' G_Gaki 9 means the whole year and gets the 【年間】 prefix. Other values are looked
                ' up as a term name for the current term system. 指導要録特別支援 gets no prefix.
                If _ExecMode <> 起動モード.指導要録特別支援 Then
                    If clsGlobal.G_Gaki = 9 Then
                        FilNameOjt = "【年間】" & FilExt
                    Else
                        FilNameOjt = "【" & G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, clsGlobal.G_Gaki).NmGaki & "】" & FilExt
                    End If
                Else
                    FilNameOjt = FilExt
                End If
            Else

                ' 外国語活動 uses its own pair of templates (EXL_TMP_FILE3 / EXL_TMP_FILE_ALL3).
                If _ExecMode = 起動モード.外国語活動 Then
                    FilNameTmp = EXL_TMP_FILE_ALL3
                Else
                    FilNameTmp = EXL_TMP_FILE_ALL
                End If

                If _ExecMode <> 起動モード.家庭情報 Then
                    FilNameOjt = "【全学期】" & FilExt
                Else
                    FilNameOjt = FilExt
                End If

            End If

            ' The suggested name becomes, for example, "3年2組_【全学期】道徳.xlsx" for year 3, class 2 in
            ' 道徳 mode across all terms.
            FilName = C_CL.D_CL_INFO.Nen & "年" & C_CL.D_CL_INFO.Kumi & "組_"
            FilNameAll = FilName & FilNameOjt

            ' An empty result means the user cancelled, and then the method ends without output or
            ' message.
            Dim svFileName As String = clsUtil.ExcelSaveFileDialog(Me, FilNameTmp, FilNameAll)
            If Not String.IsNullOrEmpty(svFileName) Then

                XlsCreator1.OpenBook(svFileName, String.Empty)

                ' The sheet is named after the class. The interop step later finds the sheet again
                ' by this same name, so the two must match.
                XlsCreator1.SheetName = DT1.Rows(0)("ClassName").ToString()
                XlsCreator1.Cell("A1").Value = DT1.Rows(0)("Title").ToString()
                If _DISP1 AndAlso _ExecMode <> 起動モード.家庭情報 Then
                    If clsGlobal.G_Gaki = 9 OrElse _ExecMode = 起動モード.指導要録特別支援 Then
                        XlsCreator1.Cell("C1").Value = Space(20) & DT1.Rows(0)("ClassName").ToString() & "    年" & "　" & "間"
                    Else
                        XlsCreator1.Cell("C1").Value = Space(20) & DT1.Rows(0)("ClassName").ToString() & "    " & G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, clsGlobal.G_Gaki).NmGaki
                    End If
                    XlsCreator1.Cell("C2").Value = DT1.Rows(0)("GakkiName").ToString()
                Else
                    ' All-term layout: C and D hold terms 1 and 2, and E holds term 3 only under
                    ' the three-term system. 家庭情報 never fills E.
                    XlsCreator1.Cell("C1").Value = DT1.Rows(0)("ClassName").ToString()
                    XlsCreator1.Cell("C2").Value = DT1.Rows(0)("GakkiName1").ToString()
                    XlsCreator1.Cell("D2").Value = DT1.Rows(0)("GakkiName2").ToString()
                    If G_TC.D_TC_INFO.Gakisei = clsCst.学期制.三学期制.ToID() AndAlso _ExecMode <> 起動モード.家庭情報 Then
                        XlsCreator1.Cell("E2").Value = DT1.Rows(0)("GakkiName3").ToString()
                    End If
                End If


                '３行目から出力
                IntPro = 3

                ' Pupil rows start at row 3, below the two header rows. IntPro is the current
                ' sheet row, so IntPro - 2 is the pupil's 1-based position.
                For Each dataRow In DT1.Rows
                    XlsCreator1.Cell("A" & IntPro.ToString()).Value = dataRow("MeiboNo").ToString()
                    XlsCreator1.Cell("B" & IntPro.ToString()).Value = dataRow("JidoNm").ToString()


                    If _DISP1 AndAlso _ExecMode <> 起動モード.家庭情報 Then
                        XlsCreator1.Cell("C" & IntPro.ToString()).Value = dataRow("HYOKA").ToString()
                    Else
                        XlsCreator1.Cell("C" & IntPro.ToString()).Value = dataRow("HYOKA1").ToString()
                        XlsCreator1.Cell("D" & IntPro.ToString()).Value = dataRow("HYOKA2").ToString()
                        If G_TC.D_TC_INFO.Gakisei = clsCst.学期制.三学期制.ToID() AndAlso _ExecMode <> 起動モード.家庭情報 Then
                            XlsCreator1.Cell("E" & IntPro.ToString()).Value = dataRow("HYOKA3").ToString()
                        End If
                    End If
#Region "   罫線処理  "

                    Dim intPar As Integer
                    ' A thin bottom line after every fifth pupil and after the last one, and a
                    ' hair line otherwise. With 12 pupils, rows 7, 12 and 14 get thin lines.
                    If (IntPro - 2) Mod 5 = 0 Then
                        intPar = 1  '下罫線１
                    ElseIf (IntPro - 2) = DT1.Rows.Count Then
                        intPar = 1  '下罫線１
                    Else
                        intPar = 2  '下罫線なし
                    End If
                    Select Case intPar
                        Case 1
                            If _DISP1 AndAlso _ExecMode <> 起動モード.家庭情報 Then
                                ' The bottom line spans A to C in the single-term layout and A to
                                ' E in the all-term layout.
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(IntPro, 1, IntPro, 3)).Attr.LineBottom(ExcelCreator.BorderStyle.Thin, ExcelCreator.xlColor.Black)
                            Else
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(IntPro, 1, IntPro, 5)).Attr.LineBottom(ExcelCreator.BorderStyle.Thin, ExcelCreator.xlColor.Black)
                            End If
                        Case Else
                            If _DISP1 AndAlso _ExecMode <> 起動モード.家庭情報 Then
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(IntPro, 1, IntPro, 3)).Attr.LineBottom(ExcelCreator.BorderStyle.Hair, ExcelCreator.xlColor.Black)
                            Else
                                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(IntPro, 1, IntPro, 5)).Attr.LineBottom(ExcelCreator.BorderStyle.Hair, ExcelCreator.xlColor.Black)
                            End If
                    End Select


#End Region
                    ' 家庭情報 rows are made taller (25) and centred vertically across A to E.
                    If _ExecMode = 起動モード.家庭情報 Then
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(IntPro, 1)).RowHeight = 25
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(IntPro, 1, IntPro, 5)).Attr.VerticalAlignment = ExcelCreator.VerticalAlignment.Center

                    End If

                    IntPro += 1
                Next

                ' After the loop, IntPro - 1 is the last data row. The vertical borders run from
                ' row 3 to that row: A has a thin left line and a hair right line, and B has a
                ' thin right line.
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 1, IntPro - 1, 1)).Attr.LineLeft(ExcelCreator.BorderStyle.Thin, ExcelCreator.xlColor.Black)
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 1, IntPro - 1, 1)).Attr.LineRight(ExcelCreator.BorderStyle.Hair, ExcelCreator.xlColor.Black)
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 2, IntPro - 1, 2)).Attr.LineRight(ExcelCreator.BorderStyle.Thin, ExcelCreator.xlColor.Black)

                If _DISP1 AndAlso _ExecMode <> 起動モード.家庭情報 Then
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 3, IntPro - 1, 3)).Attr.LineRight(ExcelCreator.BorderStyle.Thin, ExcelCreator.xlColor.Black)
                Else
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 3, IntPro - 1, 3)).Attr.LineRight(ExcelCreator.BorderStyle.Thin, ExcelCreator.xlColor.Black)
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 4, IntPro - 1, 4)).Attr.LineRight(ExcelCreator.BorderStyle.Thin, ExcelCreator.xlColor.Black)
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, 5, IntPro - 1, 5)).Attr.LineRight(ExcelCreator.BorderStyle.Thin, ExcelCreator.xlColor.Black)
                End If


                '作成日付出力位置
                Dim CellDate As Integer = -1

                ' The date is written one row below a blank row (IntPro + 1), in the last data
                ' column of the layout. CellDate records that column's number for placing the
                ' stamp boxes.
                If _DISP1 AndAlso _ExecMode <> 起動モード.家庭情報 Then
                    XlsCreator1.Cell("C" & (IntPro + 1).ToString()).Value = DT1.Rows(0)("OutputDate").ToString()
                    XlsCreator1.Cell("C" & (IntPro + 1).ToString()).Attr.FontPoint = 11
                    XlsCreator1.Cell("C" & (IntPro + 1).ToString()).Attr.FontStyle = ExcelCreator.FontStyle.Standard
                    XlsCreator1.Cell("C" & (IntPro + 1).ToString()).Attr.HorizontalAlignment = ExcelCreator.HorizontalAlignment.Right
                    XlsCreator1.Cell("C" & IntPro.ToString()).RowHeight = 13.5
                    XlsCreator1.Cell("C" & (IntPro + 1).ToString()).RowHeight = 13.5

                    CellDate = 3
                Else

                    ' Three-term all-term layout: the date goes under column E.
                    If G_TC.D_TC_INFO.Gakisei = clsCst.学期制.三学期制.ToID() AndAlso _ExecMode <> 起動モード.家庭情報 Then
                        XlsCreator1.Cell("E" & (IntPro + 1).ToString()).Value = DT1.Rows(0)("OutputDate").ToString()
                        XlsCreator1.Cell("E" & (IntPro + 1).ToString()).Attr.FontPoint = 11
                        XlsCreator1.Cell("E" & (IntPro + 1).ToString()).Attr.FontStyle = ExcelCreator.FontStyle.Standard
                        XlsCreator1.Cell("E" & (IntPro + 1).ToString()).Attr.HorizontalAlignment = ExcelCreator.HorizontalAlignment.Right
                        XlsCreator1.Cell("E" & IntPro.ToString()).RowHeight = 13.5
                        XlsCreator1.Cell("E" & (IntPro + 1).ToString()).RowHeight = 13.5


                        CellDate = 5
                    Else

                        ' Two-term all-term layout and 家庭情報: one column is deleted, C and D are
                        ' given the same width of 60.88, and the date goes under D.
                        XlsCreator1.ColumnDelete(4, 1)

                        XlsCreator1.Cell("C1").ColWidth = 60.88
                        XlsCreator1.Cell("D1").ColWidth = 60.88


                        XlsCreator1.Cell("D" & (IntPro + 1).ToString()).Value = DT1.Rows(0)("OutputDate").ToString()
                        XlsCreator1.Cell("D" & (IntPro + 1).ToString()).Attr.FontPoint = 11
                        XlsCreator1.Cell("D" & (IntPro + 1).ToString()).Attr.FontStyle = ExcelCreator.FontStyle.Standard
                        XlsCreator1.Cell("D" & (IntPro + 1).ToString()).Attr.HorizontalAlignment = ExcelCreator.HorizontalAlignment.Right
                        XlsCreator1.Cell("D" & IntPro.ToString()).RowHeight = 13.5
                        XlsCreator1.Cell("D" & (IntPro + 1).ToString()).RowHeight = 13.5


                        CellDate = 4
                    End If



                End If
                ' With stamps, a blank row of height KENIN_MARGIN_EX is inserted at the top to
                ' hold the boxes. This shifts the header down to rows 2 and 3.
                If CInt(o01.S01) > 0 Then
                    XlsCreator1.RowInsert(0, 1)
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(1, 1)).RowHeight = KENIN_MARGIN_EX
                End If


                ' The workbook must be saved and closed here so that Excel can open the same file
                ' below.
                XlsCreator1.CloseBook(True)

                '印影
                If CInt(o01.S01) > 0 Then


#Region "  変数定義  "

                    ' Process-ID lists taken before and after starting Excel let EndProcess end
                    ' the Excel process this method created.
                    Dim lPID1 As ArrayList = Nothing
                    Dim lPID2 As ArrayList = Nothing

                    Dim eApp As Excel.Application = Nothing
                    Dim eBooks As Excel.Workbooks = Nothing
                    Dim eBook As Excel.Workbook = Nothing
                    Dim eSheets As Excel.Sheets = Nothing
                    Dim eSheet As Excel.Worksheet = Nothing
                    Dim eCells As Excel.Range = Nothing

                    Dim intLeft, intRetu As Integer
                    Dim shKantoku, shTannin As Excel.Shape
                    Dim strKFullName As String
#End Region

                    Try

                        'ＰＩＤリスト取得
                        lPID1 = clsExcel.GetProcessIdList()

                        eApp = New Excel.Application()

                        'ＰＩＤリスト取得
                        lPID2 = clsExcel.GetProcessIdList()

                        eBooks = eApp.Workbooks
                        eBook = eBooks.Open(svFileName)
                        eSheets = eBook.Worksheets

                        '非表示
                        eApp.ScreenUpdating = False
                        ' The sheet is found by the class name given to it when the template was
                        ' filled.
                        eSheet = eSheets.Item(DT1.Rows(0)("ClassName").ToString())
                        eCells = eSheet.Cells

                        If CInt(o01.S01) > 0 Then

                            ' Column CellDate + 1's left edge is the right edge of the date
                            ' column. The first box therefore ends one point inside that edge: 48
                            ' points wide, starting 49 points to its left.
                            intLeft = CInt(CType(eCells(1, CellDate + 1), Excel.Range).Left.ToString()) - 48 - 1

                            ' Boxes are placed from right to left, with the highest-numbered stamp
                            ' at the right. With S01 = 3, box 3 (S04) sits at intLeft, box 2 (S03)
                            ' 48 points further left and box 1 (S02) 96 points left. Each stamp is
                            ' a 48×16 label box at the top with an empty 48×48 box below it.
                            For intRetu = CInt(o01.S01) To 1 Step -1
                                'Kantoku
                                shKantoku = eSheet.Shapes.AddTextbox(Office.MsoTextOrientation.msoTextOrientationHorizontal, intLeft, 0, 48, 16)
                                'Tannin
                                shTannin = eSheet.Shapes.AddTextbox(Office.MsoTextOrientation.msoTextOrientationHorizontal, intLeft, 16, 48, 48)
                                Try
                                    strKFullName = String.Empty

                                    ' S02 to S06 supply the labels for stamps 1 to 5. A count
                                    ' above 5 leaves the extra labels empty.
                                    Select Case intRetu
                                        Case 1
                                            strKFullName = o01.S02
                                        Case 2
                                            strKFullName = o01.S03
                                        Case 3
                                            strKFullName = o01.S04
                                        Case 4
                                            strKFullName = o01.S05
                                        Case 5
                                            strKFullName = o01.S06

                                    End Select

                                    'テキストを追加
                                    shKantoku.TextFrame.Characters.Text = strKFullName
                                    'フォント設定
                                    With shKantoku.TextFrame.Characters.Font
                                        .Name = "ＭＳ ゴシック"
                                        .FontStyle = "標準"
                                        .Size = 7
                                    End With
                                    '余白を０にする
                                    shKantoku.TextFrame.MarginLeft = 0
                                    shKantoku.TextFrame.MarginRight = 0
                                    '中央寄せにする
                                    shKantoku.TextFrame.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                                    shKantoku.TextFrame.VerticalAlignment = Excel.XlVAlign.xlVAlignCenter

                                Finally
                                    ' Each pair of shapes is released every pass, so no COM
                                    ' references pile up across iterations.
                                    If (Not shKantoku Is Nothing) Then
                                        ReleaseComObject(shKantoku)
                                    End If
                                    If (Not shTannin Is Nothing) Then
                                        ReleaseComObject(shTannin)
                                    End If
                                End Try

                                ' Moves left by exactly one box width, so the boxes sit edge to
                                ' edge.
                                intLeft -= 48

                            Next

                            ' After the inserted top row, the header is in rows 2 and 3, and those
                            ' rows repeat on every printed page.
                            eSheet.PageSetup.PrintTitleRows = "$2:$3"
                        End If
                        ' The stamps are saved here, which is why the cleanup below closes the
                        ' workbook without saving again.
                        eBook.Save()
                        eApp.ScreenUpdating = True

                    Catch ex As Exception
                        Throw ex
                    Finally
                        ' COM objects are released from the innermost outward: cells, sheet,
                        ' sheets, book, books and then the application, before any leftover Excel
                        ' process is ended.
                        If Not eCells Is Nothing Then
                            ReleaseComObject(eCells)
                        End If
                        If Not eSheet Is Nothing Then
                            ReleaseComObject(eSheet)
                        End If
                        If Not eSheets Is Nothing Then
                            ReleaseComObject(eSheets)
                        End If
                        If Not eBook Is Nothing Then
                            eBook.Close(False)
                            ReleaseComObject(eBook)
                        End If
                        If Not eBooks Is Nothing Then
                            ReleaseComObject(eBooks)
                        End If
                        If Not eApp Is Nothing Then
                            eApp.Quit()
                            ReleaseComObject(eApp)
                        End If

                        'プロセス終了
                        clsExcel.EndProcess(lPID1, lPID2)
                    End Try

                End If


                ' The completion message is reached only after a save path was chosen and the file
                ' was written.
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.出力完了)

            End If

        End Using

    End Sub

End Class
