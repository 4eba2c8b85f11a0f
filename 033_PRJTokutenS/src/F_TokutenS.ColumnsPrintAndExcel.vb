' Builds a per-column description list (_ColList) for the score sheet and uses it, together with
' the grid's cell values, borders, colours and alignment, to export the grid to an Excel workbook;
' it also opens a print dialog for the grid. MakeupKantenInfo fills _ColList from the subject's
' kanten definitions. ProcExcel reads the entries' Break, ColIndex, ColSpan, ColType and RightLine
' to merge header cells and draw column separators. So _ColList must be built, and ColIndex
' assigned, before the export runs. The layout depends on whether rdbTangen or rdbKanten is
' checked, which sets the header height and the border pattern.
Imports ComControl.ComPrintSettei
Imports ComControl.ComPrintSetteiEx.PRINT_TYPE
Imports System.IO
Imports ComShare.LOG.clsLOG
Imports ComControl
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports ComShare
Imports ComShare.CS.clsCst
Imports ComShare.CS.InputCharTypeExtend
Imports ComShare.CS
Imports ComShare.DB.clsDB
Imports ComShare.FUNCTION_BOOL.clsFUNCTION_BOOL
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg
Imports ComShare.MS.clsMs_Util
Imports ComDB
Imports ComClass

Imports Excel = Microsoft.Office.Interop.Excel

Imports AdvanceSoftware.ExcelCreator.Xls
Imports AdvanceSoftware.ExcelCreator
Imports ComControl.ComPrintSetteiEx
Imports ComShare.CS.clsCst.教科コード
Imports PRJ_ExcelReadWrite
Imports ComSpread
Imports ComClass.LIST_JD_TANGEN_KANTEN
Imports TaldeLix
Imports ComTeacher

Partial Public Class F_TokutenS
    Inherits ComControl.ComHimaFormC

#Region "メンバー変数"

#End Region

#Region "列情報の作成"

    ''' <summary>
    ''' Rebuilds _ColList from scratch, one entry per sheet column, in the order the SY_KANTEN list
    ''' returns them. Each group of entries shares one StartIndex (its position in _ColList when the
    ''' group began) and one ColSpan (the group's total width). Only the group's first entry has
    ''' Break set.
    ''' </summary>
    Private Sub MakeupKantenInfo()

        _ColList.Clear()

        ' Branch order matters: a kanten whose PKantenCd is 11 or 12 takes the first branch even
        ' if its CKantenCd equals C_粘り強さ. Kanten matching neither case add no columns.
        For Each syKanten As SY_KANTEN In DBGlobal.G_SY.L_SY_KANTEN.FindList(G_SubjectCd)
            If syKanten.PKantenCd = 0 _
            OrElse syKanten.CKantenCd = 0 Then
                'SKIP
            ElseIf syKanten.PKantenCd = 11 _
            OrElse syKanten.PKantenCd = 12 Then
                Dim firstTangen As Boolean

                ' Unit list for this kanten; when it is empty the kanten contributes no columns at
                ' all.
                Dim tangenList As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen _
                                                    (C_TCN, G_Gaki, G_SubjectCd, syKanten.KantenCd)
                If tangenList.Count = 0 Then
                    Continue For
                End If

                firstTangen = True

                Dim intStartColIndex As Integer = _ColList.Count

                ' First pass only counts the columns the second pass will create, so ColSpan is
                ' known before any entry is added. Both passes must apply the same 国語 filter, or
                ' ColSpan will not match the real number of columns.
                Dim intColSpan As Integer = 0
                For Each tcTangen As TC_TANGEN In tangenList
                    For Each tcKanten As TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, tcTangen.TangenCd, syKanten.KantenCd)


                        ' For the 国語 subject, chkGengo picks one of two alternatives. When it is
                        ' checked, C_知技知技 is dropped. When it is unchecked, C_知技漢字 and C_知技言葉 are
                        ' dropped instead.
                        If G_SubjectCd.ToString() = InputCharTypeExtend.ToID(教科コード.C_教科_国語) Then
                            If chkGengo.Checked Then
                                If tcKanten.KantenCd = C_知技知技 Then
                                    Continue For
                                Else
                                    'SKIP
                                End If
                            Else
                                If tcKanten.KantenCd = C_知技漢字 _
                                OrElse tcKanten.KantenCd = C_知技言葉 Then
                                    Continue For
                                Else
                                    'SKIP
                                End If
                            End If
                        Else
                            'SKIP
                        End If

                        intColSpan += 1
                    Next

                Next

                ' Adds the three summary columns (合計, 到達率, 評価) appended after the unit columns.
                ' Example: two units with 3 and 2 kept kanten give ColSpan = 5 + 3 = 8.
                intColSpan += 3

                ' Second pass over the same units and kanten, now creating one 単元観点 entry per kept
                ' kanten.
                For Each tcTangen As TC_TANGEN In tangenList

                    For Each tcKanten As TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, tcTangen.TangenCd, syKanten.KantenCd)


                        If G_SubjectCd.ToString() = InputCharTypeExtend.ToID(教科コード.C_教科_国語) Then
                            If chkGengo.Checked Then
                                If tcKanten.KantenCd = C_知技知技 Then
                                    Continue For
                                Else
                                    'SKIP
                                End If
                            Else
                                If tcKanten.KantenCd = C_知技漢字 _
                                OrElse tcKanten.KantenCd = C_知技言葉 Then
                                    Continue For
                                Else
                                    'SKIP
                                End If
                            End If
                        Else
                            'SKIP
                        End If

                        Dim info As New ColInfo()
                        info.SY_KANTEN = syKanten
                        info.TC_KANTEN = tcKanten
                        info.TC_TANGEN = tcTangen
                        info.ColType = ColInfo.Enum列種類.単元観点
                        ' Only the group's first column gets Break = True; ProcExcel merges the
                        ' group header starting from that entry.
                        info.Break = firstTangen
                        info.ColSpan = intColSpan
                        ' Example: if _ColList already held 4 entries, this group starts at 4 and
                        ' fills entries 4 to 11 for ColSpan 8.
                        info.StartIndex = intStartColIndex

                        _ColList.Add(info)

                        firstTangen = False
                    Next

                Next

                ' firstTangen is still True when every kanten was filtered out. In that case the
                ' group adds neither unit columns nor summary columns, even though units exist.
                If firstTangen = False Then

                    Dim info As New ColInfo()
                    info.SY_KANTEN = syKanten
                    info.StartIndex = intStartColIndex
                    info.ColSpan = intColSpan
                    info.Break = False
                    info.ColType = ColInfo.Enum列種類.合計
                    _ColList.Add(info)


                    info = New ColInfo()
                    info.SY_KANTEN = syKanten
                    info.StartIndex = intStartColIndex
                    info.ColSpan = intColSpan
                    info.Break = False
                    info.ColType = ColInfo.Enum列種類.到達率
                    _ColList.Add(info)


                    info = New ColInfo()
                    info.SY_KANTEN = syKanten
                    info.StartIndex = intStartColIndex
                    info.ColSpan = intColSpan
                    info.Break = False
                    info.ColType = ColInfo.Enum列種類.評価
                    _ColList.Add(info)
                End If

            ElseIf syKanten.CKantenCd = ComShare.CS.clsCst.C_粘り強さ Then

                ' 態度 group: one column per unit that has a TC_TANGEN_HOJO from FindUseTest. Units
                ' without one are left out.
                Dim bolFirstTc As Boolean

                '態度の場合は汎用性に対応する
                Dim tangenTcList As List(Of TC_TANGEN) = New List(Of TC_TANGEN)
                ' tangenTcList and hojoboTcList are filled in step, so index ii in one list
                ' matches index ii in the other.
                Dim hojoboTcList As List(Of TC_TANGEN_HOJO) = New List(Of TC_TANGEN_HOJO)

                For Each tcTangen As TC_TANGEN In C_TCN.L_TC_TANGEN.FindList(G_Gaki, G_SubjectCd)
                    Dim tcHojobo As TC_TANGEN_HOJO = C_TCN.L_TC_TANGEN_HOJO.FindUseTest(G_SubjectCd, tcTangen.TangenCd)
                    If tcHojobo Is Nothing Then
                        Continue For
                    Else
                        tangenTcList.Add(tcTangen)
                        hojoboTcList.Add(tcHojobo)
                    End If
                Next

                ' With no qualifying unit, this kanten adds nothing.
                If tangenTcList.Count = 0 Then
                    Continue For
                End If

                bolFirstTc = True

                Dim intStartColIndex As Integer = _ColList.Count

                For ii As Integer = 0 To tangenTcList.Count - 1
                    Dim info As New ColInfo()
                    info.SY_KANTEN = syKanten
                    info.TC_TANGEN = tangenTcList(ii)
                    info.TC_HOJOBO = hojoboTcList(ii)
                    info.ColType = ColInfo.Enum列種類.態度
                    info.Break = bolFirstTc
                    ' The 態度 group has no summary columns, so its span is just the unit count.
                    ' Example: 3 units give 3 columns with ColSpan 3.
                    info.ColSpan = tangenTcList.Count
                    info.StartIndex = intStartColIndex

                    _ColList.Add(info)

                    bolFirstTc = False

                Next

            Else
                'SKIP
            End If
        Next

    End Sub
#End Region

    ''' <summary>
    ''' Shows the shared print dialog for the given grid, using the form's title plus subtitle and a
    ''' form name ending in "_PRINT".
    ''' </summary>
    Private Sub ProcPrint(ByVal fpSpread As ComSpread.ComSpread)

        Using printSettei As New ComControl.ComPrintSettei()

            ' The header/footer request handler is attached only while the dialog is open and
            ' detached before the dialog object is disposed at End Using.
            AddHandler printSettei.RequestHeaderFooterString, AddressOf Me.ComPrintSettei_RequestHeaderFooterString

            printSettei.FpSpread = fpSpread
            printSettei.Title = Me.Title + Me.SubTitle
            printSettei.FormName = Me.Name & "_PRINT"
            printSettei.ShowDialog(GetWindow())

            RemoveHandler printSettei.RequestHeaderFooterString, AddressOf Me.ComPrintSettei_RequestHeaderFooterString

        End Using

    End Sub

#Region " Excel出力 "
    ''' <summary>
    ''' Exports the grid to Excel. It picks the template by layout mode and proposes a file name.
    ''' Then it writes the title row, the names, every grid cell with its colour and alignment, and
    ''' the borders and merges derived from _ColList, and finally saves.
    ''' </summary>
    Private Sub ProcExcel()
        Dim strBookName_Export As String = String.Empty
        Dim strBookName As String
        Dim strExcelFileName2 As String = String.Empty

        If rdbTangen.Checked = True Then
            strBookName_Export = EXL_TMP_FILE1
        Else
            strBookName_Export = EXL_TMP_FILE2
        End If

        ' Default name is the template's base name, then the subject name in （）, then the term
        ' name in 【】, always ending in .xlsx whatever the template's extension.
        strExcelFileName2 = Path.GetFileNameWithoutExtension(strBookName_Export) & "（" & DBGlobal.G_SY.L_SY_SUBJECT.FindData(G_SubjectCd).SubjectNm & "）【" & DBGlobal.G_SY.L_SY_GAKI.FindData( _
                              DBGlobal.G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki & "】.xlsx"

        ' Prefixed with grade and class, e.g. grade 3, class 2 gives "3年2組_" followed by the name
        ' built above.
        strBookName = C_CL.D_CL_INFO.Nen & "年" & C_CL.D_CL_INFO.Kumi & "組_" & strExcelFileName2

        Dim fileName As String = clsUtil.ExcelSaveFileDialog(Me, strBookName_Export, strBookName)

        ' An empty or null name from the save dialog ends the method without writing anything.
        If Not String.IsNullOrEmpty(fileName) Then
            C_CL.L_JD_TANGEN_KANTEN = New LIST_JD_TANGEN_KANTEN(DBGlobal.G_DB, C_CL)
            XlsCreator1.OpenBook(fileName, String.Empty)
            Dim rc As Integer
            rc = C_CL.L_JD_BASE.LIST.Count

            'タイトル
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(E_ROW_Title, E_COL_Title)).Value = "テスト得点表・集計表"
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(E_ROW_Title, E_COL_SubjectNm)).Value = "【" & DBGlobal.G_SY.L_SY_SUBJECT.FindData(G_SubjectCd).SubjectNm & "】"
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(E_ROW_Title, E_COL_Class)).Value = C_CL.D_CL_INFO.Nen.ToString() & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(E_ROW_Title, E_COL_Gaki)).Value = DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki

            If rdbTangen.Checked = True Then
                Dim isOrder As Boolean = True

                ' Select Case True picks the first Case whose comparison is True. So "テスト順" is
                ' written when rdbOrder1 is checked, "要録順" when only rdbOrder2 is checked, and
                ' nothing otherwise.
                Select Case True
                    Case isOrder = rdbOrder1.Checked
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(E_ROW_Title, E_COL_Order)).Value = "テスト順"
                    Case isOrder = rdbOrder2.Checked
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(E_ROW_Title, E_COL_Order)).Value = "要録順"
                End Select
            End If

            ' ColumnCount used as a 1-based Excel column lands on the grid's last column, so the
            ' output date sits right-aligned at the far right of the title row.
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(E_ROW_Title, _FpSpread.ActiveSheet.ColumnCount)).Value = "出力日：" & DateTime.Now.ToShortDateString()
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(E_ROW_Title, _FpSpread.ActiveSheet.ColumnCount)).Attr.HorizontalAlignment = HorizontalAlignment.Alignment_Right

            'タイトル罫線
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, E_COL_MeiboNo, _FpSpread.ActiveSheet.RowCount + 1, E_COL_MeiboNo)).Attr.LineLeft(BorderStyle.BorderThin, xlColor.Black)  '罫内にグリッド線
            ' Grid row Y maps to Excel row Y + 2, so rows 2 through RowCount + 1 cover the whole
            ' grid. The outer left and right lines of the number and name columns span that full
            ' height.
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, E_COL_JidoNm, _FpSpread.ActiveSheet.RowCount + 1, E_COL_JidoNm)).Attr.LineRight(BorderStyle.BorderThin, xlColor.Black)  '罫内にグリッド線

            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, E_COL_MeiboNo, 2, _FpSpread.ActiveSheet.ColumnCount)).Attr.LineTop(BorderStyle.BorderThin, xlColor.Black)  '罫内にグリッド線
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, E_COL_MeiboNo, 2, _FpSpread.ActiveSheet.ColumnCount)).Attr.LineBottom(BorderStyle.BorderDotted, xlColor.Black)  '罫内にグリッド線
            ' Tangen mode has one more header row than kanten mode. Row 3 is a dotted inner line
            ' there, while in kanten mode it closes the header with a thin line; in tangen mode
            ' row 6 does that.
            If rdbTangen.Checked = True Then
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, E_COL_MeiboNo, 3, _FpSpread.ActiveSheet.ColumnCount)).Attr.LineBottom(BorderStyle.BorderDotted, xlColor.Black)  '罫内にグリッド線
            Else
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, E_COL_MeiboNo, 3, _FpSpread.ActiveSheet.ColumnCount)).Attr.LineBottom(BorderStyle.BorderThin, xlColor.Black)  '罫内にグリッド線
            End If
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(4, E_COL_MeiboNo, 4, _FpSpread.ActiveSheet.ColumnCount)).Attr.LineBottom(BorderStyle.BorderThin, xlColor.Black)  '罫内にグリッド線
            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(5, E_COL_MeiboNo, 5, _FpSpread.ActiveSheet.ColumnCount)).Attr.LineBottom(BorderStyle.BorderDotted, xlColor.Black)   '罫内にグリッド線
            If rdbTangen.Checked = True Then
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(6, E_COL_MeiboNo, 6, _FpSpread.ActiveSheet.ColumnCount)).Attr.LineBottom(BorderStyle.BorderThin, xlColor.Black)  '罫内にグリッド線
            End If
            Dim intRowCount As Integer = 0
            Dim X As Integer
            Dim cellBorder As FarPoint.Win.LineBorder
            ' First Excel body row for the name loop. For names to sit beside the values written
            ' later at Y + 2, this must equal _HeaderRows + 2.
            If rdbTangen.Checked = True Then
                intRowCount = 7
            Else
                intRowCount = 6
            End If

            ' Writes number and name for each body row. The bottom line is thin when the grid
            ' cell's border has a bottom line, and dotted otherwise.
            For Y As Integer = _HeaderRows To _FpSpread.ActiveSheet.RowCount - 1

                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRowCount, 1)).Value = _FpSpread.ActiveSheet.Cells(Y, COL_MeiboNo).Value      '取得済   
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRowCount, 2)).Value = _FpSpread.ActiveSheet.Cells(Y, COL_JidoNm).Value      '取得済   

                cellBorder = CType(_FpSpread.ActiveSheet.Cells(Y, COL_MeiboNo).Border, FarPoint.Win.LineBorder)

                ' Only the first body row gets a thin top line, separating the data from the
                ' header.
                If Y = _HeaderRows Then
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRowCount, 1, intRowCount, _FpSpread.ActiveSheet.ColumnCount)).Attr.LineTop(BorderStyle.BorderThin, xlColor.Black)  '罫内にグリッド線
                End If

                If cellBorder.Bottom = True Then
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRowCount, 1, intRowCount, _FpSpread.ActiveSheet.ColumnCount)).Attr.LineBottom(BorderStyle.BorderThin, xlColor.Black)  '罫内にグリッド線
                Else
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRowCount, 1, intRowCount, _FpSpread.ActiveSheet.ColumnCount)).Attr.LineBottom(BorderStyle.BorderDotted, xlColor.Black)  '罫内にグリッド線
                End If

                intRowCount = intRowCount + 1
            Next

            '処理済区分は別処理
            For Y As Integer = 0 To _FpSpread.ActiveSheet.RowCount - 1
                ' Copies every row, headers included, but only from column _HeaderCols onward, at
                ' Excel position (Y + 2, X + 1). Example: grid cell (0, 3) goes to Excel row 2,
                ' column 4.
                For X = _HeaderCols To _FpSpread.ActiveSheet.ColumnCount - 1
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(Y + 2, X + 1)).Value = _FpSpread.ActiveSheet.Cells(Y, X).Value
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(Y + 2, X + 1)).Attr.FontColor = ComShare.clsUtil.ExlColorChg(_FpSpread.ActiveSheet.Cells(Y, X).ForeColor) '文字色を反映する

                    ' In kanten mode, the row at ROW_TangenNm2 wraps its text in Excel.
                    If rdbKanten.Checked = True AndAlso Y = ROW_TangenNm2 Then
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(Y + 2, X + 1)).Attr.WrapText = True
                    End If

                    ' Only left, right and centre alignment are carried over; any other alignment
                    ' leaves the template's setting in place.
                    Select Case _FpSpread.ActiveSheet.Cells(Y, X).HorizontalAlignment
                        Case CellHorizontalAlignment.Left
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(Y + 2, X + 1)).Attr.HorizontalAlignment = HorizontalAlignment.Alignment_Left
                        Case CellHorizontalAlignment.Right
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(Y + 2, X + 1)).Attr.HorizontalAlignment = HorizontalAlignment.Alignment_Right
                        Case CellHorizontalAlignment.Center
                            XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(Y + 2, X + 1)).Attr.HorizontalAlignment = HorizontalAlignment.Alignment_HCenter
                        Case Else
                            'SKIP
                    End Select
                Next
            Next

            Dim lastColIndex As Integer = 0

            ' Uses each entry's ColIndex, a 0-based sheet column, so Excel columns run from
            ' ColIndex + 1. Example: ColIndex 4 with ColSpan 8 merges columns 5 to 12.
            For Each info As ColInfo In _ColList
                If info.Break = True Then
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, info.ColIndex + 1, 2, info.ColIndex + info.ColSpan)).Attr.MergeCells = True
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, info.ColIndex + 1, 2, info.ColIndex + info.ColSpan)).Attr.HorizontalAlignment = HorizontalAlignment.Alignment_HCenter
                    If rdbTangen.Checked = True Then
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, info.ColIndex + 1, 3, info.ColIndex + info.ColSpan)).Attr.MergeCells = True
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, info.ColIndex + 1, 3, info.ColIndex + info.ColSpan)).Attr.HorizontalAlignment = HorizontalAlignment.Alignment_HCenter
                    End If
                    ' In kanten mode a 態度 group header also gets a thin right edge at the end of
                    ' its merged range.
                    If rdbKanten.Checked = True AndAlso info.ColType = ColInfo.Enum列種類.態度 Then
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, info.ColIndex + 1, 2, info.ColIndex + info.ColSpan)).Attr.LineRight(BorderStyle.BorderThin, xlColor.Black)  '罫内にグリッド線
                    End If
                End If

                ' Tangen mode: a column flagged RightLine gets a thin separator from row 2 down.
                ' Other columns get a dotted one only from row 4, so it does not cut through the
                ' merged header rows.
                If rdbTangen.Checked = True Then

                    If info.RightLine = True Then
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, info.ColIndex + 1, _FpSpread.ActiveSheet.RowCount + 1, info.ColIndex + 1)).Attr.LineRight(BorderStyle.BorderThin, xlColor.Black)  '罫内にグリッド線
                    Else
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(4, info.ColIndex + 1, _FpSpread.ActiveSheet.RowCount + 1, info.ColIndex + 1)).Attr.LineRight(BorderStyle.BorderDotted, xlColor.Black)  '罫内にグリッド線
                    End If
                Else

                    ' Kanten mode: 評価 columns close a group with a thin full-height line; other
                    ' columns get dotted lines from row 3.
                    If info.ColType = ColInfo.Enum列種類.評価 Then

                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, info.ColIndex + 1, _FpSpread.ActiveSheet.RowCount + 1, info.ColIndex + 1)).Attr.LineRight(BorderStyle.BorderThin, xlColor.Black)  '罫内にグリッド線

                    Else
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(3, info.ColIndex + 1, _FpSpread.ActiveSheet.RowCount + 1, info.ColIndex + 1)).Attr.LineRight(BorderStyle.BorderDotted, xlColor.Black)  '罫内にグリッド線
                    End If
                    ' Remembers the last column seen so the table's right edge can be drawn after
                    ' the loop. With an empty _ColList it stays 0, and that line falls on Excel
                    ' column 1.
                    lastColIndex = info.ColIndex

                End If

            Next

            If rdbKanten.Checked = True Then
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(2, lastColIndex + 1, _FpSpread.ActiveSheet.RowCount + 1, lastColIndex + 1)).Attr.LineRight(BorderStyle.BorderThin, xlColor.Black)  '罫内にグリッド線
            End If

            ' The sheet name passes through ExlSheetNameChg before it is assigned.
            XlsCreator1.SheetName = clsUtil.ExlSheetNameChg(C_CL.D_CL_INFO.Nen.ToString() & " 年 " & C_CL.D_CL_INFO.Kumi & " 組")

            ' CloseBook(True) saves the book. Only then is the completion message shown.
            XlsCreator1.CloseBook(True)

            ShowMessage(Me, メッセージID.Msg_ExcelOut)

        End If

    End Sub
#End Region

#Region " Excel条件色設定 "
    ''' <summary>
    ''' Excel条件色設定
    ''' </summary>
    Private Sub ChangeCharacterColor(ByVal xlSheet As Excel.Worksheet, ByVal strRange As String, ByVal intColor As Integer, ByVal intPos As Integer)
        ' Recolours the single character at position intPos of the given range using an Excel
        ' colour index, and turns off shrink-to-fit for the range.
        Dim range As Excel.Range = Nothing
        Dim characters As Excel.Characters = Nothing
        Dim font As Excel.Font = Nothing

        ' Each interop object is kept in its own variable so the Finally block can release it even
        ' when a step throws. A chained call would leave intermediate COM objects unreleased and
        ' can keep Excel running.
        Try
            range = xlSheet.Range(strRange)
            characters = range.Characters(intPos, 1)
            font = characters.Font
            font.ColorIndex = intColor
            range.ShrinkToFit = False
        Finally
            ' Released in reverse order of creation: font, then characters, then range.
            If font IsNot Nothing Then Call System.Runtime.InteropServices.Marshal.ReleaseComObject(font)
            If characters IsNot Nothing Then Call System.Runtime.InteropServices.Marshal.ReleaseComObject(characters)
            If range IsNot Nothing Then Call System.Runtime.InteropServices.Marshal.ReleaseComObject(range)
        End Try

    End Sub
#End Region

#Region "メンバー変数"

    '単元名２の行数


#End Region

#Region "変数"

    '**********************
    '* Excel用の列定数
    '**********************

#End Region

End Class
