' Builds the class sheet for the foreign-language activity record and drives its on-screen
' preview. MakeExcelFile opens an Excel template through the ExcelCreator component, fills it from
' GetPrintDataGaki rows and saves it; the sheet name it chooses comes back through prmSheetName.
' MakeExcelFileKenin then reopens the saved file through Excel interop and, when
' TC_PRINT_KENIN.S01 is above zero, draws stamp boxes along the top row. Both methods read the
' same S01 count: MakeExcelFile inserts a 65-point top row for the boxes in non-MENU modes, so it
' must run first. The remaining helpers set ON/OFF captions, show the _ImagePreview window and
' join text pieces with line breaks.
Option Strict Off
Option Explicit On

Imports ComDB.DBGlobal
Imports ComTeacher.TC_CL.L_JD_BASE
Imports ComTeacher.TC_CL.L_JD_CLASS
Imports ComTeacher.TC_SBT_GAIKOKUGO
Imports PRJ_TsutiSakusei.通知作成
Imports ComShare.GL.clsGlobal
Imports ComShare.clsUtil
Imports PRJ_TsutiSakusei.mdlGlobals


Partial Public Class F_EnglishL
    Inherits ComControl.ComHimaFormC
    '	通知票用  Ｖ2.1  99/09/13
    '	外国語活動の記録


    Private Sub MakeExcelFile(ByVal strExcelName As String, ByVal TC_PRINT_KENIN As ComTeacher.TC_PRINT_DEFAULT, ByRef prmSheetName As String) ' 1:Excel雛形ファイル 2:検印設定 3:シート名

        Dim i As Integer

        ' Starts a new list so that the check after CloseBook reports only errors collected during
        ' this run.
        XlsCreateErrorList = New List(Of String)

        '  通知帳用Excel作成
        Dim xlsC As ComControl.ComExcel
        Dim lngSaveIndex As Integer

        '-----キャプション
        Dim Kanten1 As TaldeLix.SY_KANTEN
        Dim Kanten2 As TaldeLix.SY_KANTEN
        Dim Kanten3 As TaldeLix.SY_KANTEN
        Dim j As Integer
        '----------------

        Using dtPrintData As DataTable = GetPrintDataGaki()

            ' With no rows the method returns before opening the template, so no file is written
            ' and prmSheetName is left unchanged.
            If dtPrintData.Rows.Count = 0 Then Exit Sub

            xlsC = Me.XlsCreator1

            xlsC.OpenBook(strExcelName, String.Empty)
            ' The sheet is renamed to the first row's class name, and that name goes back to the
            ' caller through prmSheetName.
            xlsC.SheetName = dtPrintData.Rows(0).Item("ClassName").ToString
            prmSheetName = xlsC.SheetName
            ' Three layouts are chosen here and again in the row loop and date block. They are
            ' AYUMI mode below grade 5 (marks and texts through column 8), non-AYUMI mode with
            ' input style 2 (one comment column 3), and otherwise three text columns 3 to 5.
            If _KidoModeKbn = KidoMode.AYUMI AndAlso G_Nen < 5 Then
                xlsC.Cell(ExlR1C1ToA1(1, 4)).Value = dtPrintData.Rows(0).Item("ClassName").ToString
                xlsC.Cell(ExlR1C1ToA1(1, 6)).Value = dtPrintData.Rows(0).Item("GakkiName").ToString
            ElseIf _KidoModeKbn <> KidoMode.AYUMI AndAlso rdbGaiInput2.Checked Then
                xlsC.Cell(ExlR1C1ToA1(1, 3)).Value = dtPrintData.Rows(0).Item("ClassName").ToString & "　　" & dtPrintData.Rows(0).Item("GakkiName").ToString
            Else
                xlsC.Cell(ExlR1C1ToA1(1, 3)).Value = dtPrintData.Rows(0).Item("ClassName").ToString
                xlsC.Cell(ExlR1C1ToA1(1, 4)).Value = dtPrintData.Rows(0).Item("GakkiName").ToString
            End If

            ' Row 2 holds the column captions. AYUMI mode takes the three Detail titles for the
            ' grade, and input style 1 takes the viewpoint names found through GetKanten(11..13,
            ' 0). In every other case row 2 keeps the template's text.
            If _KidoModeKbn = KidoMode.AYUMI Then
                If G_Nen < 5 Then
                    xlsC.Cell(ExlR1C1ToA1(2, 3)).Value = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(0).Title
                    xlsC.Cell(ExlR1C1ToA1(2, 5)).Value = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(1).Title
                    xlsC.Cell(ExlR1C1ToA1(2, 7)).Value = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(2).Title
                Else
                    xlsC.Cell(ExlR1C1ToA1(2, 3)).Value = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(0).Title
                    xlsC.Cell(ExlR1C1ToA1(2, 4)).Value = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(1).Title
                    xlsC.Cell(ExlR1C1ToA1(2, 5)).Value = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(2).Title
                End If
            ElseIf rdbGaiInput1.Checked Then
                Kanten1 = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(1, GetKanten(11, 0))
                Kanten2 = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(1, GetKanten(12, 0))
                Kanten3 = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(1, GetKanten(13, 0))

                xlsC.Cell(ExlR1C1ToA1(2, 3)).Value = Kanten1.KantenSeiNm
                xlsC.Cell(ExlR1C1ToA1(2, 4)).Value = Kanten2.KantenSeiNm
                xlsC.Cell(ExlR1C1ToA1(2, 5)).Value = Kanten3.KantenSeiNm
            End If


            ' Student rows start at row 3, under the two header rows.
            lngSaveIndex = 3
            i = lngSaveIndex

            ' Each student fills one row: attendance number in column 1, name in column 2, then
            ' the layout's own columns. The last bordered column is kept in j for the bottom line.
            For Each row As DataRow In dtPrintData.Rows

                xlsC.Cell(ExlR1C1ToA1(i, 1)).Value = row.Item("Syuseki").ToString
                xlsC.Cell(ExlR1C1ToA1(i, 2)).Value = row.Item("SeitoName").ToString

                '-- 罫線の最大列
                j = 8

                '旧版
                If _KidoModeKbn = KidoMode.AYUMI AndAlso G_Nen < 5 Then
                    ' Older layout: texts go in columns 4, 6 and 8, and the Hojobo marks go in
                    ' columns 3, 5 and 7. Right borders are hair inside each mark/text pair and
                    ' thin after each pair.
                    xlsC.Cell(ExlR1C1ToA1(i, 4)).Value = row.Item("GKatsudo").ToString
                    xlsC.Cell(ExlR1C1ToA1(i, 6)).Value = row.Item("GKanten").ToString
                    xlsC.Cell(ExlR1C1ToA1(i, 8)).Value = row.Item("GHyouka").ToString

                    '全角　星
                    xlsC.Cell(ExlR1C1ToA1(i, 3)).Value = row.Item("Hojobo1").ToString
                    xlsC.Cell(ExlR1C1ToA1(i, 5)).Value = row.Item("Hojobo2").ToString
                    xlsC.Cell(ExlR1C1ToA1(i, 7)).Value = row.Item("Hojobo3").ToString


                    '罫線
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 1, i, 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 3, i, 3)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 4, i, 4)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 5, i, 5)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 6, i, 6)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 7, i, 7)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 8, i, 8)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                ElseIf _KidoModeKbn <> KidoMode.AYUMI AndAlso rdbGaiInput2.Checked Then

                    ' Comment layout: one text column, so the bottom border stops at column 3.
                    xlsC.Cell(ExlR1C1ToA1(i, 3)).Value = row.Item("GSyoken").ToString

                    '罫線

                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 1, i, 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 3)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    j = 3
                Else
                    ' Three-column layout: activity, viewpoint and evaluation in columns 3 to 5,
                    ' with the bottom border through column 5.
                    xlsC.Cell(ExlR1C1ToA1(i, 3)).Value = row.Item("GKatsudo").ToString
                    xlsC.Cell(ExlR1C1ToA1(i, 4)).Value = row.Item("GKanten").ToString
                    xlsC.Cell(ExlR1C1ToA1(i, 5)).Value = row.Item("GHyouka").ToString


                    '罫線
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 1, i, 1)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 3, i, 3)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 4, i, 4)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 5, i, 5)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    j = 5
                End If

                ' These borders apply in all three layouts: a thin left edge on column 1 and a
                ' thin line after the name column.
                Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 1, i, 1)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 2, i, 2)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

                '罫線
                If i = lngSaveIndex + dtPrintData.Rows.Count - 1 OrElse i Mod 5 = 2 Then
                    '最終行　または　5行毎の最終行
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 1, i, j)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                Else
                    ' Rows that do not close a group of five get a hair bottom line. The thin
                    ' branch above covers the last data row and rows where i Mod 5 = 2. Those are
                    ' rows 7, 12 and 17, which hold the 5th, 10th and 15th students because data
                    ' starts at row 3.
                    Me.XlsCreator1.Cell(ExlR1C1ToA1(i, 1, i, j)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                End If

                ' After the loop i is one past the last data row. For example, 30 students fill
                ' rows 3 to 32 and leave i = 33.
                i = i + 1
            Next

            '出力日
            If _KidoModeKbn = KidoMode.MENU Then
                ' In MENU mode the output date goes in header row 1, right-aligned: column 5 for
                ' input style 1, otherwise column 4.
                If rdbGaiInput1.Checked Then
                    xlsC.Cell(ExlR1C1ToA1(1, 5)).Value = dtPrintData.Rows(0).Item("OutputDate").ToString
                    xlsC.Cell(ExlR1C1ToA1(1, 5)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                Else
                    xlsC.Cell(ExlR1C1ToA1(1, 4)).Value = dtPrintData.Rows(0).Item("OutputDate").ToString
                    xlsC.Cell(ExlR1C1ToA1(1, 4)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                End If

            Else
                ' In other modes the date goes below the table, in the last table column. It uses
                ' the same 8 / 3 / 5 rule as the loop, because j still holds the value from the
                ' last student row. With 30 students it lands in row 34, leaving row 33 blank.
                j = 5
                If _KidoModeKbn = KidoMode.AYUMI AndAlso G_Nen < 5 Then
                    j = 8
                ElseIf _KidoModeKbn <> KidoMode.AYUMI AndAlso rdbGaiInput2.Checked Then
                    j = 3
                End If

                xlsC.Cell(ExlR1C1ToA1(i + 1, j)).Value = dtPrintData.Rows(0).Item("OutputDate").ToString
                xlsC.Cell(ExlR1C1ToA1(i + 1, j)).Attr.FontPoint = 11
                xlsC.Cell(ExlR1C1ToA1(i + 1, j)).Attr.FontStyle = AdvanceSoftware.ExcelCreator.FontStyle.Bold
                xlsC.Cell(ExlR1C1ToA1(i + 1, j)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
                ' Row heights are set by passing the row number as a string address. These two
                ' rows are the date row and the one after it.
                xlsC.Cell(CStr(i + 1)).RowHeight = 13.5
                xlsC.Cell(CStr(i + 2)).RowHeight = 13.5

                '検印欄項目が1行目から始まる場合
                If CInt(TC_PRINT_KENIN.S01) > 0 Then
                    ' Inserts a row at the top and makes it 65 points high. This leaves room for
                    ' the 16-point label and 48-point stamp box that MakeExcelFileKenin places at
                    ' top 0.
                    xlsC.RowInsert(0, 1)
                    xlsC.Cell(CStr(1)).RowHeight = 65
                End If
            End If


            ' CloseBook(True) saves the workbook. The error check below therefore runs after the
            ' file is written, and any collected messages are joined with line breaks into one
            ' ApplicationException.
            xlsC.CloseBook(True)
            xlsC = Nothing

            If XlsCreateErrorList.Count > 0 Then
                Throw New ApplicationException("ExcelCreatorエラー/ " & String.Join(vbCrLf, XlsCreateErrorList.ToArray))
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Reopens the file written by MakeExcelFile in a new Excel instance, adds a labelled box for
    ''' each stamp field, sets the print titles, saves, and shuts Excel down.
    ''' </summary>
    Private Sub MakeExcelFileKenin(ByVal prmExcelName As String, ByVal TC_PRINT_KENIN As ComTeacher.TC_PRINT_DEFAULT, ByVal prmSheetName As String)

        ' S01 is the number of stamp fields. Zero or less leaves the file as MakeExcelFile saved
        ' it.
        If CInt(TC_PRINT_KENIN.S01) <= 0 Then Exit Sub

        Dim app As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim book As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing

        Try

            app = New Microsoft.Office.Interop.Excel.Application()
            book = app.Workbooks.Open(prmExcelName)

            ' Screen updating is off while the shapes are added and is turned back on after the
            ' save.
            app.ScreenUpdating = False

            sheet = CType(book.Worksheets(prmSheetName), Microsoft.Office.Interop.Excel.Worksheet)

            ' The x position of the rightmost box is the left edge of column 9, minus the 48-point
            ' box width, minus one point. For example, if column 9 starts at 500, the first box is
            ' placed at 451.
            Dim space As Integer = CInt(CType(sheet.Cells(1, 9), Microsoft.Office.Interop.Excel.Range).Left.ToString) - 48 - 1

            ' In OTHER mode, when the default format's S01 is "0", the boxes are anchored to
            ' column 4 instead of column 9.
            If _KidoModeKbn = KidoMode.OTHER Then
                Dim g_DefData As ComTeacher.TC_PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.外国語活動形式()
                If g_DefData.S01 = "0" Then
                    space = CInt(CType(sheet.Cells(1, 4), Microsoft.Office.Interop.Excel.Range).Left.ToString) - 48 - 1
                End If
            End If

            Dim intLoop As Integer
            ' Counts down so the highest-numbered field sits rightmost and each next field moves
            ' 48 points left. With 3 fields, field 3 is at space, field 2 at space-48 and field 1
            ' at space-96.
            For intLoop = CInt(TC_PRINT_KENIN.S01) To 1 Step -1

                ' txt1 is a 48x16 label at the top of the sheet. txt2 is an empty 48x48 box
                ' directly under it, so the pair spans 64 points of the inserted row.
                Dim txt1 As Microsoft.Office.Interop.Excel.Shape = sheet.Shapes.AddTextbox( _
                        Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, space, 0, 48, 16)
                Dim txt2 As Microsoft.Office.Interop.Excel.Shape = sheet.Shapes.AddTextbox( _
                        Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, space, 16, 48, 48)
                Try

                    Dim kanren As String = String.Empty

                    ' Fields 1 to 5 take their labels from S02 to S06. A count above 5 leaves the
                    ' extra labels empty.
                    Select Case intLoop
                        Case 1
                            kanren = TC_PRINT_KENIN.S02
                        Case 2
                            kanren = TC_PRINT_KENIN.S03
                        Case 3
                            kanren = TC_PRINT_KENIN.S04
                        Case 4
                            kanren = TC_PRINT_KENIN.S05
                        Case 5
                            kanren = TC_PRINT_KENIN.S06
                    End Select

                    txt1.TextFrame.Characters().Text = kanren

                    With txt1.TextFrame.Characters().Font
                        .Name = "ＭＳ ゴシック"
                        .FontStyle = "標準"
                        .Size = 7
                    End With

                    txt1.TextFrame.MarginLeft = 0
                    txt1.TextFrame.MarginRight = 0
                    txt1.TextFrame.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                    txt1.TextFrame.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter

                Finally
                    ' Only the .NET wrappers are released here; the shapes stay on the sheet.
                    If txt1 IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(txt1) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(txt1)
                    If txt2 IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(txt2) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(txt2)
                End Try

                space = space - 48
            Next
            ' With the top row inserted, the original header rows sit at rows 2 and 3, and these
            ' repeat on every printed page.
            sheet.PageSetup.PrintTitleRows = "$2:$3"

            book.Save()
            app.ScreenUpdating = True

        Catch ex As Exception
            Throw ex
        Finally
            ' Releases the sheet, closes the book without saving again (Save already ran), and
            ' quits Excel. This stops the instance started here even when an error is raised.
            If sheet IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(sheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(sheet)
            If book IsNot Nothing Then
                book.Close(False)
                If System.Runtime.InteropServices.Marshal.IsComObject(book) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(book)
            End If
            If app IsNot Nothing Then
                app.Quit()
                If System.Runtime.InteropServices.Marshal.IsComObject(app) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(app)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Maps 3 to 3, 5 to 4 and 7 to 5, and returns -1 for any other index.
    ''' </summary>
    Private Function GetBunrei(ByVal idx As Integer) As Short
        Select Case idx
            Case 3
                Return 3
            Case 5
                Return 4
            Case 7
                Return 5
            Case Else
                Return -1
        End Select
    End Function

    '**********************************************************************
    '処理概要：イメージ表示チェックボックス（下位コントロールを含む）の
    '　　　　　ＯＮ／ＯＦＦ表示を設定する
    '戻り値  ：無し
    '**********************************************************************
    Private Sub ControlCheckImagePreview(ByVal Ctl As Control)

        ' The previous value is kept so that, in the recursive calls, each nested Finally restores
        ' True and only the outermost call restores the caller's original flag.
        Dim prevLoadFlag As Boolean = _LoadFlag
        Try
            ' Held true while the check boxes are changed and restored to its previous value in
            ' Finally even if an exception is raised.
            _LoadFlag = True

            '再帰呼び出し　下位コントロールを次々に見ていく
            For Each col As Control In Ctl.Controls
                '外国語活動の記録
                If col.Name Like "chkImagePreview*" Then
                    ' Every check box whose name starts with chkImagePreview, at any depth, takes
                    ' its state and caption from _Preview. Matching controls are cast to
                    ' ComCheckBox.
                    If _Preview = True Then
                        '外国語活動の記録イメージ表示ＯＮ
                        CType(col, ComControl.ComCheckBox).Checked = True
                        CType(col, ComControl.ComCheckBox).Text = "ＯＮ"
                    Else
                        '外国語活動の記録イメージ表示ＯＦＦ
                        CType(col, ComControl.ComCheckBox).Checked = False
                        CType(col, ComControl.ComCheckBox).Text = "ＯＦＦ"
                    End If
                End If
                ' Recurses into every child, matched or not, so check boxes inside panels or group
                ' boxes are reached too.
                ControlCheckImagePreview(col)
            Next
        Finally
            _LoadFlag = prevLoadFlag
        End Try

    End Sub

    '**********************************************************************
    '処理概要：チェックボックスコントロール－ＯＮ ＯＦＦ表示用 フォントコントロールの
    '　　　　　キャプション表示を　ＯＮ／ＯＦＦにする
    '引数    ：chkObj
    '戻り値  ：無し
    '**********************************************************************
    Private Sub ControlCheckFontControl(ByVal chkObj As ComControl.ComCheckBox)

        ' Both branches of the Select do nothing, so the caption depends only on Checked.
        Dim Index As String = chkObj.Name
        Select Case Index
            Case Me.chkFontControl.Name
                '処理なし
            Case Else
                '処理なし
        End Select

        If chkObj.Checked = True Then
            chkObj.Text = "ＯＮ"
        Else
            chkObj.Text = "ＯＦＦ"
        End If

    End Sub

    '**********************************************************************
    '処理概要：イメージプレビュー
    '引数    ：ctlObj   対象コントロール
    '　　　　　FocusFlg 表示後に対象コントロールへフォーカスを戻すか
    '戻り値  ：無し
    '**********************************************************************
    Private Sub RealPreview(ByVal ctlObj As Control, ByVal FocusFlg As Boolean)

        Dim i As Integer
        Dim j As Integer
        Dim wStr As String

        ' Nothing is shown while preview is off.
        If _Preview Then
            _ImagePreview.Owner = Me
            _ImagePreview.学期 = G_Gaki

            ' Until the preview window has been moved, it is placed relative to the form's
            ' bottom-right corner. For a form at X 100 with width 1000, LocationX is 244, and
            ' LocationY is the form's bottom minus 418. Once moved, it keeps its current position.
            If (_ImagePreview.PreviewMove = False) Then
                _ImagePreview.LocationX = Me.Location.X + Me.Width - 856
                _ImagePreview.LocationY = Me.Location.Y + Me.Height - 298 - 120
            Else
                _ImagePreview.LocationX = _ImagePreview.Location.X
                _ImagePreview.LocationY = _ImagePreview.Location.Y
            End If

            ' A student is loaded only when the grid is the source. Column 9 of the active row
            ' holds the key looked up in L_JD_BASE after SetJD_INFO has set up the student data.
            If ctlObj.Name = sprBody.Name Then
                j = sprBody_Sheet1.ActiveRowIndex
                i = sprBody_Sheet1.ActiveColumnIndex
                wStr = sprBody_Sheet1.Cells(j, 9).Text
                '児童情報設定
                SetJD_INFO()
                _ImagePreview.児童 = C_CL.L_JD_BASE.FindData(wStr)
                _ImagePreview.図形名 = "外国語活動の記録"
                _ImagePreview.FontControl = chkFontControl.Checked
                _ImagePreview.FormName = "外国語活動の記録"
            End If

            ' The window is shown first and then redrawn with the properties set above.
            _ImagePreview.Show()
            _ImagePreview.RefreshView()

            ' FocusFlg returns focus to the calling control after the window is shown.
            If FocusFlg Then ctlObj.Focus()
        End If

    End Sub

    '引数 --- JidoValue:児童分析進捗状況文字列
    '     --- AyumiValue1:歩み内容文字列
    '     --- AyumiValue2:歩み内容文字列
    '     --- AyumiValue3:歩み内容文字列
    '機能 --- 児童分析と歩み内容を結合する
    '戻値 --- 児童分析と歩み内容を結合した文字列
    Private Function PasteAyumiInfo(ByVal JidoValue As String, ByVal AyumiValue1 As String, ByVal AyumiValue2 As String, ByVal AyumiValue3 As String) As String

        ' Starts from JidoValue and appends each non-empty text, adding CRLF only when something
        ' is already present, so no blank lines appear. For example, ("", "A", "", "B") gives "A"
        ' & vbCrLf & "B". If JidoValue is Nothing and all three texts are empty, Nothing is
        ' returned.
        Dim rtn As String = JidoValue

        If Not String.IsNullOrEmpty(AyumiValue1) Then
            If Not String.IsNullOrEmpty(rtn) Then rtn &= vbCrLf
            rtn &= AyumiValue1
        End If

        If Not String.IsNullOrEmpty(AyumiValue2) Then
            If Not String.IsNullOrEmpty(rtn) Then rtn &= vbCrLf
            rtn &= AyumiValue2
        End If

        If Not String.IsNullOrEmpty(AyumiValue3) Then
            If Not String.IsNullOrEmpty(rtn) Then rtn &= vbCrLf
            rtn &= AyumiValue3
        End If

        Return rtn

    End Function

End Class
