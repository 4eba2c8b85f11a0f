' Exports the grid in FpSpread1_Sheet1 to an Excel file the user picks, then reopens that file
' through Excel automation to colour single characters. ProcExcel drives the work: it writes the
' title cells, calls the two header helpers and the border helper, and copies grid rows through
' CopySpreadDataToExcel. Two cursors move in step throughout: intTHCnt for the grid row and intRow
' for the Excel row. intJRow bounds the vertical borders and shrinks whenever a template row is
' deleted. The XlsCreator1 book must be closed before the interop pass opens the same file.
' SetTC_PRINT_DEFAULT separately maps the form's option controls onto a TC_PRINT_DEFAULT record
' keyed by the form name.
Option Strict On
Option Explicit On

Imports ComShare
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal
Imports ComDB
Imports ComDB.DBGlobal
Imports TaldeLix
Imports FarPoint.Win.Spread.Model
Imports Microsoft.Office.Interop
Imports XC = AdvanceSoftware.ExcelCreator

Partial Public Class F_SYUKEITAN
    Inherits ComControl.ComHimaFormC
#Region "変数定義"

    '行・列設定

#End Region

#Region "*** 出力処理 ***"

    ''' <summary>
    ''' Builds a default file name and asks for a destination. It then fills the book through
    ''' XlsCreator1, saves it, and recolours the A and B letters of the summary line through Excel
    ''' interop.
    ''' </summary>
    Private Sub ProcExcel()

        Dim strTmpFileName As String = EXL_TMP_FILE
        Dim strSaveFileName As String = String.Empty
        Dim strSaveFileNameCls As String = String.Empty
        Dim strRetFileName As String

        Dim objSySubject As SY_SUBJECT

        objSySubject = G_SY.L_SY_SUBJECT.FindData(G_SubjectCd)

        'ファイル名の設定
        strSaveFileNameCls = CStr(C_CL.D_CL_INFO.Nen) & "年" & C_CL.D_CL_INFO.Kumi & "組_"
        ' The checkbox chooses between two name formats; both take the term text and the subject
        ' name after the year-and-class prefix.
        If chkGroup.Checked = False Then
            strSaveFileName = strSaveFileNameCls & String.Format(EXL_SAVE_FILE1, cmbGaki.Text, objSySubject.SubjectNm)
        Else
            strSaveFileName = strSaveFileNameCls & String.Format(EXL_SAVE_FILE2, cmbGaki.Text, objSySubject.SubjectNm)
        End If
        strRetFileName = ExcelSaveFileDialog(Me, strTmpFileName, strSaveFileName) '戻り値による分岐

        ' An empty or null path ends the export with nothing written.
        If String.IsNullOrEmpty(strRetFileName) Then
            Exit Sub
        End If

        ' Every later Cell call targets this book until CloseBook is called.
        XlsCreator1.OpenBook(strRetFileName, String.Empty)

        'タイトル名書き込み
        If chkGroup.Checked = False Then
            XlsCreator1.Cell(ExlR1C1ToA1(EU_Row_Title, EU_Col_Title)).Value = EU_Title
            XlsCreator1.Cell(ExlR1C1ToA1(EU_Row_Title, EU_Col_Subject)).Value = "【" & objSySubject.SubjectNm & "】"
        Else
            XlsCreator1.Cell(ExlR1C1ToA1(EU_Row_Title, EU_Col_Title)).Value = EU_Title2
            ' In group mode the subject label sits two columns to the right of its ungrouped
            ' position.
            XlsCreator1.Cell(ExlR1C1ToA1(EU_Row_Title, EU_Col_Subject + 2)).Value = "【" & objSySubject.SubjectNm & "】"
        End If
        XlsCreator1.Cell(ExlR1C1ToA1(EU_Row_Title, EU_Col_Class)).Value = C_CL.D_CL_INFO.Nen.ToString & " 年 " & _
                                                                           C_CL.D_CL_INFO.Kumi & " 組"
        XlsCreator1.Cell(ExlR1C1ToA1(EU_Row_Title, EU_Col_Gaki)).Value = cmbGaki.Text
        If rdbSort1.Checked = True Then
            XlsCreator1.Cell(ExlR1C1ToA1(EU_Row_Title, EU_Col_Sort)).Value = "出席番号順"
        Else
            XlsCreator1.Cell(ExlR1C1ToA1(EU_Row_Title, EU_Col_Sort)).Value = cmbTangen.Text & "順"
        End If

        Dim intRow As Integer 'EXLへの書き込み開始行
        Dim intJRow As Integer '児童名行（スプレッドの結果行数を含む）
        ' Grid row counter, starting at 0. Grid rows 0 and 1 are the two header rows written by
        ' the helpers, not by CopySpreadDataToExcel.
        Dim intTHCnt As Integer
        Dim intSpCols As Integer 'スプレッドの列数
        Dim intSpcCols As Integer
        Dim blnLineDelete As Boolean 'その他の行が削除されたかを保存

        '書き込み開始行を設定
        intRow = EU_Row_Title + 1
        intTHCnt = 0
        ' Bottom Excel row for the vertical border ranges; it is reduced by one for each template
        ' row deleted below.
        intJRow = FpSpread1_Sheet1.RowCount + 1
        intSpCols = FpSpread1_Sheet1.ColumnCount
        intSpcCols = intSpCols '罫線用
        ' A grid with few columns still places the output date at column EU_Col_Date_Min or
        ' further right.
        If intSpcCols < EU_Col_Date_Min Then
            intSpcCols = EU_Col_Date_Min
        End If

        '出力日を書き込み
        XlsCreator1.Cell(ExlR1C1ToA1(EU_Row_Title, intSpcCols)).Value = _
                                    "出力日：" & System.DateTime.Now.ToString("yyyy/MM/dd")

        XlsCreator1.Cell(ExlR1C1ToA1(EU_Row_Title, intSpcCols)).Attr.HorizontalAlignment = XC.HorizontalAlignment.Right

        '短縮名を書き込み
        ExcelTangenNameSet(intRow, intJRow, intSpCols)
        intTHCnt += 1
        intRow += 1

        '段組、短縮項目名を書き込み
        ExcelTangenHaitenSet(intRow, intSpCols)
        intTHCnt += 1
        intRow += 1

        '観点の罫線を書き込み
        CopySpreadDataToExcel(intTHCnt, intRow, COLS_JIDO, intSpCols, XC.BorderStyle.Thin)

        '観点罫線以降を設定
        ExcelKantenLineWrite(intRow, intJRow)

        ' ExcelKantenLineWrite ran with intRow before this increment, so its hairlines start on
        ' the row just copied.
        intTHCnt += 1
        intRow += 1

        '区切り線を設定する。
        CopySpreadDataToExcel(intTHCnt, intRow, COLS_JIDO, intSpCols, XC.BorderStyle.Hair)

        'ここに全国平均、学年平均を追加
        intTHCnt += 1
        intRow += 1
        blnLineDelete = False
        ' Grid row 4 is written only when the national average is requested and group mode is off;
        ' otherwise its template row is removed.
        If chkNationalAve.Checked = True AndAlso chkGroup.Checked = False Then
            'chkGroupをチェックするとCplan側の学年平均は出力されないことになっている
            CopySpreadDataToExcel(intTHCnt, intRow, COLS_JIDO, intSpCols, XC.BorderStyle.Hair)
            intRow += 1
        Else
            'その他行を削除　行の増加おさめ
            XlsCreator1.RowDelete((intTHCnt + 1), 1)
            intJRow -= 1
            blnLineDelete = True
        End If

        intTHCnt += 1
        If chkGakunenAve.Checked = True Then
            CopySpreadDataToExcel(intTHCnt, intRow, COLS_JIDO, intSpCols, XC.BorderStyle.Hair)
            intRow += 1
        Else
            '全国平均を非表示にしていて、学年平均も非表示にするとき
            If blnLineDelete = True Then
                'その他行を削除　行の増加おさめ
                XlsCreator1.RowDelete((intTHCnt), 1)
            Else
                XlsCreator1.RowDelete((intTHCnt + 1), 1)
            End If
            intJRow -= 1
        End If

        ' Grid row 6 is copied with a thin bottom line on the current intRow. intTHCnt then
        ' becomes 7, the first per-student grid row.
        intTHCnt += 1
        '全国平均、学年平均を足したときに５行ごと罫線調整を行う
        CopySpreadDataToExcel(intTHCnt, intRow, COLS_JIDO, intSpCols, XC.BorderStyle.Thin)

        intTHCnt += 1   'ここまでスプレッドの行数

        ' Moves past the row written just above, since that call does not advance intRow.
        intRow += 1 '位置調整
        '児童データを設定
        intRow = ExcelJidoDataSet(intTHCnt, intRow, intJRow, intSpCols)

        'Excel出力 A△ B○ C空　を計算
        Dim strHanteiA As String = "A " & lblACnt.Text & " "
        Dim strHanteiB As String = "B " & lblBCnt.Text & " "
        Dim strHanteiC As String = "C " & lblCCnt.Text

        Dim intHanteiAstart As Integer = 1
        Dim intHanteiAend As Integer = strHanteiA.Length + intHanteiAstart

        XlsCreator1.Cell(ExlR1C1ToA1(intRow, 1)).Value = strHanteiA & strHanteiB & strHanteiC

        XlsCreator1.SheetName = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"

        'ファイル保存のための一時処理
        XlsCreator1.CloseBook(True)

        Dim xlApp As New Excel.Application
        Dim xlBook As Excel.Workbook
        Dim xlSheet As Excel.Worksheet

        ' Keeps Excel hidden and suppresses prompts so Save and Close run without user
        ' interaction.
        xlApp.Visible = False
        xlApp.DisplayAlerts = False
        xlBook = xlApp.Workbooks.Open(strRetFileName)
        xlSheet = CType(xlBook.Worksheets(1), Excel.Worksheet)

        'A、Bの文字色を変更
        Call ChangeCharacterColor(xlSheet, ExlR1C1ToA1(intRow, 1), CInt(EU_Color_Red), intHanteiAstart)
        Call ChangeCharacterColor(xlSheet, ExlR1C1ToA1(intRow, 1), CInt(EU_Color_Green), intHanteiAend)

        xlBook.Save()
        xlBook.Close()

        xlApp.Quit()

        ' Releases the COM references in reverse order of acquisition; without this the Excel
        ' process can stay alive after Quit.
        If System.Runtime.InteropServices.Marshal.IsComObject(xlSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlSheet)
        If System.Runtime.InteropServices.Marshal.IsComObject(xlBook) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlBook)
        If System.Runtime.InteropServices.Marshal.IsComObject(xlApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)

        ''メッセージの表示
        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Msg16)

    End Sub

    ''' <summary>
    ''' Writes the first header row. The term heading is merged across COLS_GAKI columns. Then, for
    ''' each grid column from COLS_JIDO whose row-0 tag has Break set, the row-0 text is merged
    ''' across ColSpan columns and given a thin right border down to intRows. Only Break columns
    ''' move the column cursor.
    ''' </summary>
    Private Sub ExcelTangenNameSet(ByVal intRow As Integer, ByVal intRows As Integer, ByVal intCols As Integer)

        Dim intPCol As Integer
        Dim udtTangenKantenInfo As TangenKantenInfo '観点の設定

        intPCol = EU_Col_Data
        '学期の見出しを設定
        If G_Gaki = 9 Then
            XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPCol)).Value = "年間"
        Else
            XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPCol)).Value = "学期"
        End If

        '年間の場合の対応
        XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPCol, intRow, intPCol + COLS_GAKI - 1)).Attr.MergeCells = True
        XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPCol)).Attr.HorizontalAlignment = XC.HorizontalAlignment.Center

        ' Thin top and hair bottom across the header row, plus a thin right border on the column
        ' left of the data area, down to intRows.
        XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPCol, intRow, intCols)).Attr.LineTop(XC.BorderStyle.Thin, XC.xlColor.Automatic)
        XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPCol, intRow, intCols)).Attr.LineBottom(XC.BorderStyle.Hair, XC.xlColor.Automatic)
        XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPCol - 1, intRows, intPCol - 1)).Attr.LineRight(XC.BorderStyle.Thin, XC.xlColor.Automatic)

        For i As Integer = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1

            ' Each grid column from COLS_JIDO is expected to carry a TangenKantenInfo in the Tag
            ' of row 0.
            udtTangenKantenInfo = CType(FpSpread1_Sheet1.Cells(0, i).Tag, TangenKantenInfo)

            If udtTangenKantenInfo.Break = True Then
                XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPCol)).Value = FpSpread1_Sheet1.Cells(0, i).Text
                '段組のの先頭の罫線設定を行う 2002/07/30先頭罫線設定
                XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPCol, intRow, intPCol + udtTangenKantenInfo.ColSpan - 1)).Attr.MergeCells = True
                XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPCol)).Attr.HorizontalAlignment = XC.HorizontalAlignment.Center
                ' Example: ColSpan 3 starting at column 10 merges columns 10 to 12. The cursor
                ' moves to 13, and the right border is drawn on column 12.
                intPCol += udtTangenKantenInfo.ColSpan
                XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPCol - 1, intRows, intPCol - 1)).Attr.LineRight(XC.BorderStyle.Thin, XC.xlColor.Automatic)
            End If

        Next i

    End Sub

    ''' <summary>
    ''' Second header row: the same walk over Break columns and ColSpan merges as
    ''' ExcelTangenNameSet, but using grid row 1 text. It draws only a hair bottom line from
    ''' EU_Col_Data to intCols, with no vertical borders.
    ''' </summary>
    Private Sub ExcelTangenHaitenSet(ByVal intRow As Integer, ByVal intCols As Integer)

        Dim intPcol As Integer
        Dim udtTangenKantenInfo As TangenKantenInfo '観点の設定

        '段組の部分だけ列を再設定
        intPcol = EU_Col_Data
        For i As Integer = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1

            udtTangenKantenInfo = CType(FpSpread1_Sheet1.Cells(0, i).Tag, TangenKantenInfo)

            If udtTangenKantenInfo.Break = True Then
                XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPcol)).Value = FpSpread1_Sheet1.Cells(1, i).Text
                '段組のの先頭の罫線設定を行う 2002/07/30先頭罫線設定
                XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPcol, intRow, intPcol + udtTangenKantenInfo.ColSpan - 1)).Attr.MergeCells = True
                XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPcol)).Attr.HorizontalAlignment = XC.HorizontalAlignment.Center
                intPcol += udtTangenKantenInfo.ColSpan
            End If

        Next i
        XlsCreator1.Cell(ExlR1C1ToA1(intRow, EU_Col_Data, intRow, intCols)).Attr.LineBottom(XC.BorderStyle.Hair, XC.xlColor.Automatic)

    End Sub

    ''' <summary>
    ''' Draws hair vertical lines inside each block from intRow to intRows. These go on the first
    ''' COLS_GAKI - 1 term columns and on the first ColSpan - 1 columns of each Break block. The
    ''' last column of a block keeps the thin right border set in ExcelTangenNameSet.
    ''' </summary>
    Private Sub ExcelKantenLineWrite(ByVal intRow As Integer, ByVal intRows As Integer)
        Dim intPcol As Integer
        Dim udtTangenKantenInfo As TangenKantenInfo '観点の設定

        '学期列の罫線
        intPcol = EU_Col_Data
        For i As Integer = 0 To COLS_GAKI - 2
            XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPcol + i, intRows, intPcol + i)).Attr.LineRight(XC.BorderStyle.Hair, XC.xlColor.Automatic)
        Next

        '段組の部分だけ引く場合 2002/08/26
        For i2 As Integer = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1

            udtTangenKantenInfo = CType(FpSpread1_Sheet1.Cells(0, i2).Tag, TangenKantenInfo)

            If udtTangenKantenInfo.Break = True Then
                ' Example: a block of ColSpan 3 at column 10 gets hairlines on columns 10 and 11.
                ' A ColSpan of 1 draws none.
                For i3 As Integer = 1 To udtTangenKantenInfo.ColSpan - 1
                    XlsCreator1.Cell(ExlR1C1ToA1(intRow, intPcol + i3 - 1, intRows, intPcol + i3 - 1)).Attr.LineRight(XC.BorderStyle.Hair, XC.xlColor.Automatic)
                Next
                intPcol += udtTangenKantenInfo.ColSpan
            End If
        Next i2

    End Sub

    ''' <summary>
    ''' Copies grid rows from intSpRow to the last row into consecutive Excel rows and returns the
    ''' Excel row after the last one written. If intSpRow is beyond the last row, nothing is copied
    ''' and intExRow is returned unchanged.
    ''' </summary>
    Private Function ExcelJidoDataSet(ByVal intSpRow As Integer, ByVal intExRow As Integer, ByVal intRows As Integer, ByVal intCols As Integer) As Integer

        '途中に罫線を挿入 (黒罫線対応に2002/08/22変更)
        XlsCreator1.Cell(ExlR1C1ToA1(intExRow, EU_Col_Data - 1, intRows, EU_Col_Data - 1)).Attr.LineRight(XC.BorderStyle.Thin, XC.xlColor.Automatic)
        XlsCreator1.Cell(ExlR1C1ToA1(intExRow, 1, intRows, 1)).Attr.LineLeft(XC.BorderStyle.Thin, XC.xlColor.Automatic)

        Dim intStart As Integer = 1
        Dim intLineStyle As XC.BorderStyle

        For i As Integer = intSpRow To FpSpread1_Sheet1.RowCount - 1

            ' intStart counts copied rows from 1. Rows 5, 10, 15 and so on, plus the final grid
            ' row, get a thin bottom line; all others get a hairline.
            If ((intStart Mod 5) = 0) OrElse (i = (FpSpread1_Sheet1.RowCount - 1)) Then
                intLineStyle = XC.BorderStyle.Thin
            Else
                intLineStyle = XC.BorderStyle.Hair
            End If

            '罫線をカスタム
            CopySpreadDataToExcel(i, intExRow, 0, intCols, intLineStyle)
            intStart += 1
            intExRow += 1
        Next

        Return intExRow

    End Function

    ''' <summary>
    ''' Copies one grid row into one Excel row. Grid column i2 maps to Excel column i2 + 1, because
    ''' the A1 conversion is 1-based. The cell value, font colour (through ExlColorChg) and
    ''' horizontal alignment are copied, then one bottom border is drawn from intStartCol + 1 to
    ''' intCols in the given style.
    ''' </summary>
    Private Sub CopySpreadDataToExcel(ByVal intSpRow As Integer, ByVal intExRow As Integer, _
                                      ByVal intStartCol As Integer, ByVal intCols As Integer, _
                                      ByVal LineStyle As XC.BorderStyle)
        For i2 As Integer = intStartCol To FpSpread1_Sheet1.ColumnCount - 1
            '文字は無条件に書き込み
            If FpSpread1_Sheet1.Cells(intSpRow, i2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right Then
                ' Right-aligned cells are written through IntValue instead of Cell().Value.
                XlsCreator1.IntValue(ExlR1C1ToA1(intExRow, i2 + 1)) = FpSpread1_Sheet1.Cells(intSpRow, i2).Value
            Else
                XlsCreator1.Cell(ExlR1C1ToA1(intExRow, i2 + 1)).Value = FpSpread1_Sheet1.Cells(intSpRow, i2).Value
            End If

            '文字色の変更
            XlsCreator1.Cell(ExlR1C1ToA1(intExRow, i2 + 1)).Attr.FontColor = _
                                                                ExlColorChg(FpSpread1_Sheet1.Cells(intSpRow, i2).ForeColor)


            '項目の配置
            Select Case FpSpread1_Sheet1.Cells(intSpRow, i2).HorizontalAlignment
                ' Alignments other than Left, Center and Right leave the template's alignment
                ' unchanged.
                Case FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    XlsCreator1.Cell(ExlR1C1ToA1(intExRow, i2 + 1)).Attr.HorizontalAlignment = XC.HorizontalAlignment.Left

                Case FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    XlsCreator1.Cell(ExlR1C1ToA1(intExRow, i2 + 1)).Attr.HorizontalAlignment = XC.HorizontalAlignment.Center

                Case FarPoint.Win.Spread.CellHorizontalAlignment.Right
                    XlsCreator1.Cell(ExlR1C1ToA1(intExRow, i2 + 1)).Attr.HorizontalAlignment = XC.HorizontalAlignment.Right
            End Select

        Next i2

        XlsCreator1.Cell(ExlR1C1ToA1(intExRow, intStartCol + 1, intExRow, intCols)).Attr.LineBottom(LineStyle, XC.xlColor.Automatic)

    End Sub

    ''' <summary>
    ''' Sets the colour index of the single character at 1-based position intPos in the given cell
    ''' and turns off ShrinkToFit for the range. The Range, Characters and Font references are
    ''' released in reverse order.
    ''' </summary>
    Private Sub ChangeCharacterColor(ByVal xlSheet As Excel.Worksheet _
                                     , ByVal strRange As String, ByVal intColor As Integer, ByVal intPos As Integer)
        Dim xlRange As Excel.Range = Nothing
        Dim xlChars As Excel.Characters = Nothing
        Dim xlFont As Excel.Font = Nothing

        xlRange = xlSheet.Range(strRange)
        xlChars = xlRange.Characters(intPos, 1)
        xlFont = xlChars.Font
        xlFont.ColorIndex = intColor
        xlRange.ShrinkToFit = False

        If System.Runtime.InteropServices.Marshal.IsComObject(xlFont) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlFont)
        If System.Runtime.InteropServices.Marshal.IsComObject(xlChars) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlChars)
        If System.Runtime.InteropServices.Marshal.IsComObject(xlRange) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlRange)
    End Sub

#End Region

#Region "TC_PRINT_DEFAULTの値を設定する"
    ''' <summary>
    ''' Loads the existing record for this form name and overwrites its fields from the current
    ''' control states. It returns the record without saving it.
    ''' </summary>
    Private Function SetTC_PRINT_DEFAULT() As ComTeacher.TC_PRINT_DEFAULT

        '既存データを取得
        SetTC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)

        '値をセット
        SetTC_PRINT_DEFAULT.TeacherId = G_TeacherId                                     '先生ID
        SetTC_PRINT_DEFAULT.Title = Me.Name                                             'キー
        ' If neither radio button in the pair is checked, S01, and likewise S02 below, keeps the
        ' value loaded by FindData.
        Select Case True
            Case rdbDisp1.Checked : SetTC_PRINT_DEFAULT.S01 = "1"
            Case rdbDisp2.Checked : SetTC_PRINT_DEFAULT.S01 = "2"
        End Select                                                                      '表示項目指定ON「1:行動の観察　2:所見」
        Select Case True
            Case rdbSort1.Checked : SetTC_PRINT_DEFAULT.S02 = "1"
            Case rdbSort2.Checked : SetTC_PRINT_DEFAULT.S02 = "2"
        End Select                                                                      '表示項目指定に対する順「1:出席番号順 2:短縮名順」
        If rdbKanten1.Checked Then
            SetTC_PRINT_DEFAULT.S09 = "1"                                               '観点別「1:出力する 2:出力しない」
        Else
            SetTC_PRINT_DEFAULT.S09 = "2"                                               '観点別「1:出力する 2:出力しない」
        End If
        If rdbTaido1.Checked Then
            SetTC_PRINT_DEFAULT.S10 = "1"                                               '態度別「1:出力する 2:出力しない」
        Else
            SetTC_PRINT_DEFAULT.S10 = "2"                                               '態度別「1:出力する 2:出力しない」
        End If
        ' Stores the combo's SelectedIndex as text; with no selection it becomes "-1".
        SetTC_PRINT_DEFAULT.S03 = cmbTangen.SelectedIndex.ToString()                    '表示項目指定の短縮者名の記録された位置
        ' S04, S06, S07 and S08 use "1" and "0", while S09 and S10 above use "1" and "2".
        If chk関意態.Checked Then
            SetTC_PRINT_DEFAULT.S04 = "1"                                               '関意態「1:出力する 0:出力しない」
        Else
            SetTC_PRINT_DEFAULT.S04 = "0"                                               '関意態「1:出力する 0:出力しない」
        End If
        If chkGroup.Checked Then
            SetTC_PRINT_DEFAULT.S06 = "1"                                               '転写
        Else
            SetTC_PRINT_DEFAULT.S06 = "0"                                               '転写
        End If
        If chkNationalAve.Checked Then
            SetTC_PRINT_DEFAULT.S07 = "1"                                               '全国平均
        Else
            SetTC_PRINT_DEFAULT.S07 = "0"                                               '全国平均
        End If
        If chkGakunenAve.Checked Then
            SetTC_PRINT_DEFAULT.S08 = "1"                                               '学年平均
        Else
            SetTC_PRINT_DEFAULT.S08 = "0"                                               '学年平均
        End If

    End Function
#End Region

End Class
