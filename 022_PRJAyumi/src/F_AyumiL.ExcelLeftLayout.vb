' Exports the grade grid shown in FpSpreadGak to an Excel workbook whose path the user picks in a
' save dialog. The workbook gets headers, merged category cells, evaluation values, footer rows
' and columns, a symbol legend and an output date. ProcExcelL chooses the print settings and the
' default file name from _ExecMode and G_Gaki, opens the file with XlsCreator1, then copies spread
' cells one at a time while drawing borders and merges. Spread row i always lands on sheet row i +
' 2; the body stops at RowCount - 6 and ColumnCount - 6, and footer cells are located through
' GetFooterGakRow and GetFooterGakCol. After the book is closed, the same path and settings record
' go to ProcExcelKenin.
Option Strict Off
Option Explicit On

Imports System.IO
Imports ComDB.DBGlobal
Imports ComDB.clsDBCom.G_StudInfoClass
Imports ComDB.clsTRTeigiSearchClass
Imports ComDB.DBMaster.M_KmNameData
Imports ComDB.clsDBCom.称号
Imports ComDB.clsDBKanren.公民館
Imports ComDB.DBTCDataSet.TC_STUDIENT_GAKSEIDataTable
Imports AdvEC = AdvanceSoftware.ExcelCreator

Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

#Region "Excel"
    ''' <summary>Excelにデータをセット</summary>
    ''' <remarks></remarks>
    Private Sub ProcExcelL()
        ' The settings key depends on the mode: Kenin for the report card and KeninSido for the
        ' guidance record. Its S01 later decides whether a top margin row is inserted, and the
        ' record is also handed to ProcExcelKenin.
        Dim Kenin As ComTeacher.TC_PRINT_DEFAULT = Nothing
        Select Case _ExecMode
            Case 起動モード.通知表
                Kenin = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")        '担任資料の設定
            Case 起動モード.指導要録
                Kenin = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")    '指導要録
        End Select

        Dim TmpFile As String = String.Empty
        Dim InitFile As String = String.Empty
        Dim SaveFile As String

        'Excel Template File
        TmpFile = EXL_TMP_FILE_L

        ' Builds the suggested file name. When G_Gaki is 9 the bracket holds 年間; for any other
        ' value the term name NmGaki is looked up for the current Gakisei and used instead.
        Select Case _ExecMode
            Case 起動モード.通知表
                If ComShare.GL.clsGlobal.G_Gaki = 9 Then
                    InitFile = "【年間】学習のようす.xlsx"
                Else
                    InitFile = "【" & G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, ComShare.GL.clsGlobal.G_Gaki).NmGaki & "】学習のようす.xlsx"
                End If
            Case 起動モード.指導要録
                If ComShare.GL.clsGlobal.G_Gaki = 9 Then
                    InitFile = "【年間】評価・評定一覧表.xlsx"
                Else
                    InitFile = "【" & G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, ComShare.GL.clsGlobal.G_Gaki).NmGaki & "】評価・評定一覧表.xlsx"
                End If
        End Select

        ' Prefixes the class, so Nen 3 and Kumi "2" give "3年2組_【年間】学習のようす.xlsx".
        Dim ClassNm As String = CStr(C_CL.D_CL_INFO.Nen) & "年" & C_CL.D_CL_INFO.Kumi & "組_"
        InitFile = ClassNm & InitFile

        'ダイアログのファイル選択
        SaveFile = ComShare.clsUtil.ExcelSaveFileDialog(Me, TmpFile, InitFile)

        ' An empty path, as on a cancelled dialog, skips the whole export, including the
        ' completion message.
        If Not String.IsNullOrEmpty(SaveFile) Then  'ファイル選択がある場合
            XlsCreator1.OpenBook(SaveFile, String.Empty)

            XlsCreator1.SheetName = C_CL.D_CL_INFO.Nen.ToString() & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"

            Select Case _ExecMode
                Case 起動モード.通知表
                    XlsCreator1.Cell("A1").Value = "学習のようす"
                Case 起動モード.指導要録
                    XlsCreator1.Cell("A1").Value = "評価・評定一覧表"
            End Select

            ' The C1 header repeats the class and adds either 年間 or the looked-up term name,
            ' matching the file name rule above.
            If ComShare.GL.clsGlobal.G_Gaki = 9 Then
                XlsCreator1.Cell("C1").Value = C_CL.D_CL_INFO.Nen.ToString() & " 年 " & C_CL.D_CL_INFO.Kumi & " 組" & "　　年　間"
            Else
                XlsCreator1.Cell("C1").Value = C_CL.D_CL_INFO.Nen.ToString() & " 年 " & C_CL.D_CL_INFO.Kumi & " 組　　" & G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, ComShare.GL.clsGlobal.G_Gaki).NmGaki
            End If


            ' The value -1 means nothing has been seen yet. In the category pass, index holds the
            ' previous subject code, changeMax the first row of the current category and preSbc
            ' the last row written. The header pass later reuses index and index2 as the start and
            ' end columns of a header group.
            Dim index As Integer
            Dim index2 As Integer
            Dim changeMax As Integer '変化する前の前回の位置
            Dim preSbc As Integer

            changeMax = -1
            preSbc = -1
            index = -1

            '罫線追加
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, COL_Title1 + 1, ROW_Title1 + 2, FpSpreadGak.ActiveSheet.ColumnCount - 6)).Attr.LineTop(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, COL_Title1 + 1, ROW_Title1 + 2, FpSpreadGak.ActiveSheet.ColumnCount - 6)).Attr.LineBottom(AdvEC.BorderStyle.Hair, AdvEC.xlColor.Black)

            ' This condition recurs throughout: G_Gaki 9 with rdbNenkan2, or any other G_Gaki with
            ' rdbGakiAll. In that grouped case all three header rows are kept, and the Title2 row
            ' gets its own hair line. Otherwise only the thin line under Title3 is drawn.
            If (ComShare.GL.clsGlobal.G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse
               (ComShare.GL.clsGlobal.G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, COL_Title1 + 1, ROW_Title2 + 2, FpSpreadGak.ActiveSheet.ColumnCount - 6)).Attr.LineBottom(AdvEC.BorderStyle.Hair, AdvEC.xlColor.Black)
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 2, COL_Title1 + 1, ROW_Title3 + 2, FpSpreadGak.ActiveSheet.ColumnCount - 6)).Attr.LineBottom(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
            Else
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 2, COL_Title1 + 1, ROW_Title3 + 2, FpSpreadGak.ActiveSheet.ColumnCount - 6)).Attr.LineBottom(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
            End If

            ' Vertical borders run down the two title columns for the body rows only; the footer
            ' rows get their own borders below.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 1 + 2, COL_Title1 + 1, FpSpreadGak.ActiveSheet.RowCount - 6 + 2, COL_Title1 + 1)).Attr.LineLeft(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 1 + 2, COL_Title1 + 1, FpSpreadGak.ActiveSheet.RowCount - 6 + 2, COL_Title1 + 1)).Attr.LineRight(AdvEC.BorderStyle.Hair, AdvEC.xlColor.Black)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 1 + 2, COL_Title2 + 1, FpSpreadGak.ActiveSheet.RowCount - 6 + 2, COL_Title2 + 1)).Attr.LineRight(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)

            ' Boxes the header area above the footer columns, from the first footer column to the
            ' column at index _FooterCount - 1.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(COL_R_1), ROW_Title1 + 2, GetFooterGakCol(_FooterCount - 1))).Attr.LineTop(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 2, GetFooterGakCol(COL_R_1), ROW_Title3 + 2, GetFooterGakCol(_FooterCount - 1))).Attr.LineBottom(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)


            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 2, COL_Title1 + 1, GetFooterGakRow(_FooterCount - 1) + 2, COL_Title1 + 1)).Attr.LineLeft(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 2, COL_Title2 + 1, GetFooterGakRow(_FooterCount - 1) + 2, COL_Title2 + 1)).Attr.LineRight(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)

            'カテゴリ名
            Dim TmpTeigiCd As Integer

            ' Category cells are grouped by subject code. For example, if rows 3 and 4 have code
            ' 10 and row 5 has code 20, then at i = 5 sheet rows 5 to 6 are merged and a thin line
            ' is drawn under row 6.
            For i = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6

                TmpTeigiCd = GetSubjectCd(i, COL_Title1)

                If index <> TmpTeigiCd Then

                    If index <> -1 Then
                        ' Closing the previous category: its title cells are merged vertically,
                        ' and its last row gets a thin bottom line across body and footer columns.
                        ' That thin line replaces the hair line drawn earlier for the same row.
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(changeMax + 2, COL_Title1 + 1, preSbc + 2, COL_Title1 + 1)).Attr.MergeCells = True
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(preSbc + 2, COL_Title1 + 1, preSbc + 2, FpSpreadGak.ActiveSheet.ColumnCount - 6 + _FooterCount)).Attr.LineBottom(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
                    End If

                    ' Records where the new category starts. Note that this is a spread row; the
                    ' +2 offset is applied only when the merge is drawn.
                    changeMax = i
                End If

                'データ出力
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, COL_Title1 + 1)).Value = GetPrintSubjectNm(i, COL_Title1)
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, COL_Title1 + 1)).Attr.HorizontalAlignment = AdvEC.HorizontalAlignment.Center
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, COL_Title1 + 1)).Attr.VerticalAlignment = AdvEC.VerticalAlignment.Center
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, COL_Title1 + 1)).Attr.Orientation = AdvEC.Orientation.Vertical

                ' Text from spread column COL_Title3 goes into sheet column COL_Title2 + 1, next
                ' to the category name.
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, COL_Title2 + 1)).Value = FpSpreadGak.ActiveSheet.Cells(i, COL_Title3).Text

                preSbc = i

                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, COL_Title1 + 1, i + 2, FpSpreadGak.ActiveSheet.ColumnCount - 6 + _FooterCount)).Attr.LineBottom(AdvEC.BorderStyle.Hair, AdvEC.xlColor.Black)

                index = TmpTeigiCd
            Next

            ' The loop closes a category only when the code changes, so the last one is closed
            ' here. The value -1 means no body rows were written.
            If index <> -1 Then 'do for enter
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(changeMax + 2, COL_Title1 + 1, preSbc + 2, COL_Title1 + 1)).Attr.MergeCells = True
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(preSbc + 2, COL_Title1 + 1, preSbc + 2, FpSpreadGak.ActiveSheet.ColumnCount - 6 + _FooterCount)).Attr.LineBottom(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
            End If

            ' Footer row titles are written only while k + 1 <= _FooterCount. Each title is merged
            ' across both title columns. The entry where k + 1 equals _FooterCount gets a thin
            ' bottom line and earlier entries get hair lines, so with _FooterCount 3 only the
            ' third footer row is closed thin.
            For k As Integer = ROW_D_1 To ROW_D_5
                If k + 1 <= _FooterCount Then
                    'タイトル
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(k) + 2, COL_Title1 + 1)).Value = FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(k), COL_Title1).Text
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(k) + 2, COL_Title1 + 1, GetFooterGakRow(k) + 2, COL_Title2 + 1)).Attr.MergeCells = True
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(k) + 2, COL_Title1 + 1)).Attr.HorizontalAlignment = AdvEC.HorizontalAlignment.Center

                    If k + 1 < _FooterCount Then
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(k) + 2, COL_Title1 + 1, GetFooterGakRow(k) + 2, FpSpreadGak.ActiveSheet.ColumnCount - 6 + _FooterCount)).Attr.LineBottom(AdvEC.BorderStyle.Hair, AdvEC.xlColor.Black)
                    Else
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(k) + 2, COL_Title1 + 1, GetFooterGakRow(k) + 2, FpSpreadGak.ActiveSheet.ColumnCount - 6 + _FooterCount)).Attr.LineBottom(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
                    End If
                End If
            Next

            ' Resets the trackers for the header pass. Here idxPrvV holds the previous column's
            ' Tag from the Title2 row.
            index = -1
            index2 = -1
            Dim idxPrvV As String = String.Empty

            'Info
            For j = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6

                ' A change of Tag in the Title2 row starts a new header group. Tag.ToString() is
                ' called on every column, so every body column there carries a Tag.
                If FpSpreadGak.ActiveSheet.Cells(ROW_Title2, j).Tag.ToString() <> idxPrvV Then

                    If (ComShare.GL.clsGlobal.G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse
                       (ComShare.GL.clsGlobal.G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                        ' The first change arrives with an empty idxPrvV, so no merge is attempted
                        ' before any group exists. A group whose Tag is itself an empty string is
                        ' not merged either.
                        If Not String.IsNullOrEmpty(idxPrvV) Then
                            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, index, ROW_Title1 + 2, index2)).Attr.MergeCells = True
                            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, index, ROW_Title2 + 2, index2)).Attr.MergeCells = True

                            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, index2, FpSpreadGak.ActiveSheet.RowCount - 6 + _FooterCount + 2, index2)).Attr.LineRight(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
                        End If
                    End If

                    index = j

                End If

                ' Body columns are written at sheet column j itself, not j + 1 as for the title
                ' columns.
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, j)).Value = FpSpreadGak.ActiveSheet.Cells(ROW_Title1, j).Text
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, j)).Value = FpSpreadGak.ActiveSheet.Cells(ROW_Title2, j).Text
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 2, j)).Value = FpSpreadGak.ActiveSheet.Cells(ROW_Title3, j).Text

                index2 = j

                If (ComShare.GL.clsGlobal.G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse
                   (ComShare.GL.clsGlobal.G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                    '他の処理( 期2では行わない )
                Else
                    ' In the single-row-header case, Title2 and Title3 are merged per column
                    ' because the Title3 row is deleted later.
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, j, ROW_Title3 + 2, j)).Attr.MergeCells = True
                End If

                If (ComShare.GL.clsGlobal.G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse
                   (ComShare.GL.clsGlobal.G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 2, j, FpSpreadGak.ActiveSheet.RowCount - 6 + _FooterCount + 2, j)).Attr.LineRight(AdvEC.BorderStyle.Hair, AdvEC.xlColor.Black)
                Else
                    ' Thin lines fall every fifth column counted from COL_Title3, and on the last
                    ' body column. With COL_Title3 = 2, columns 7 and 12 are thin and the rest are
                    ' hair.
                    If (j - COL_Title3) Mod 5 = 0 OrElse
                       j = FpSpreadGak.ActiveSheet.ColumnCount - 6 Then
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, j, FpSpreadGak.ActiveSheet.RowCount - 6 + _FooterCount + 2, j)).Attr.LineRight(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
                    Else
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, j, FpSpreadGak.ActiveSheet.RowCount - 6 + _FooterCount + 2, j)).Attr.LineRight(AdvEC.BorderStyle.Hair, AdvEC.xlColor.Black)
                    End If
                End If

                '前回出力位置の更新
                idxPrvV = FpSpreadGak.ActiveSheet.Cells(ROW_Title2, j).Tag.ToString()
            Next

            ' Merges the last header group, which the loop cannot close because no further Tag
            ' change follows it.
            If (ComShare.GL.clsGlobal.G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse
                    (ComShare.GL.clsGlobal.G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                If Not String.IsNullOrEmpty(idxPrvV) Then
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, index, ROW_Title1 + 2, index2)).Attr.MergeCells = True
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, index, ROW_Title2 + 2, index2)).Attr.MergeCells = True

                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, index2, FpSpreadGak.ActiveSheet.RowCount - 6 + _FooterCount + 2, index2)).Attr.LineRight(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
                End If
            End If


            ' Footer columns use the same k + 1 <= _FooterCount rule as the footer rows. Each
            ' title is merged across all three header rows.
            For k = COL_R_1 To COL_R_5
                If k + 1 <= _FooterCount Then
                    'タイトル
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(k))).Value = FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(k)).Text
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(k), ROW_Title3 + 2, GetFooterGakCol(k))).Attr.MergeCells = True
                    ' Sets a fixed column width of 2.4 on each footer column.
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(k))).ColWidth = 2.4

                    ' Non-final footer columns get a hair line that stops at the body's last row.
                    ' The final column's thin line runs on through the footer rows to frame the
                    ' block.
                    If k + 1 < _FooterCount Then
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(k), FpSpreadGak.ActiveSheet.RowCount - 6 + 2, GetFooterGakCol(k))).Attr.LineRight(AdvEC.BorderStyle.Hair, AdvEC.xlColor.Black)
                    Else
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title1 + 2, GetFooterGakCol(k), FpSpreadGak.ActiveSheet.RowCount - 6 + _FooterCount + 2, GetFooterGakCol(k))).Attr.LineRight(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
                    End If
                End If
            Next

            'サブジェクト & 評価
            Dim TmpVal As Integer
            For i = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6

                For j = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                    ' GetHyokaHyotei classifies each cell. HYOKA_KBN values go through PrintHyoka,
                    ' and HYOTEI_KBN values are copied as typed. For any other kind no value is
                    ' written, but centering and font colour are still applied.
                    TmpVal = GetHyokaHyotei(i, j)
                    If TmpVal = HYOKA_KBN Then
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, j)).Value = PrintHyoka(FpSpreadGak.ActiveSheet.Cells(i, j).Text)
                    ElseIf TmpVal = HYOTEI_KBN Then
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, j)).Value = FpSpreadGak.ActiveSheet.Cells(i, j).Text
                    End If
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, j)).Attr.HorizontalAlignment = AdvEC.HorizontalAlignment.Center
                    ' The font colour comes from GetHyokaColor for the same spread cell, converted
                    ' by ExlColorChg into the colour form XlsCreator1 uses.
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, j)).Attr.FontColor = ComShare.clsUtil.ExlColorChg(GetHyokaColor(i, j))
                Next
            Next

            'フッター ヘッダ部
            For k As Integer = ROW_D_1 To ROW_D_5

                If k + 1 <= _FooterCount Then
                    ' Copies the footer rows' values under every body column, using the same
                    ' column mapping as the body.
                    For j = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(k) + 2, j)).Value = FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(k), j).Text
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(k) + 2, j)).Attr.HorizontalAlignment = AdvEC.HorizontalAlignment.Center
                    Next
                End If
            Next

            'フッター 明細部
            For k As Integer = COL_R_1 To COL_R_5

                If k + 1 <= _FooterCount Then
                    ' Copies the footer columns' values for every body row, at the column that
                    ' GetFooterGakCol returns for each k.
                    For i = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, GetFooterGakCol(k))).Value = FpSpreadGak.ActiveSheet.Cells(i, GetFooterGakCol(k)).Text
                        XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(i + 2, GetFooterGakCol(k))).Attr.HorizontalAlignment = AdvEC.HorizontalAlignment.Center
                    Next
                End If
            Next

            For k As Integer = ROW_D_1 To ROW_D_5

                If k + 1 <= _FooterCount Then
                    ' Where a footer row meets the footer columns, the value from the first footer
                    ' column is written once. It is then merged across all _FooterCount footer
                    ' columns.
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(k) + 2, GetFooterGakCol(COL_R_1))).Value = FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(k), GetFooterGakCol(COL_R_1)).Text
                    XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(k) + 2, GetFooterGakCol(COL_R_1), GetFooterGakRow(k) + 2, GetFooterGakCol(COL_R_1) + _FooterCount - 1)).Attr.MergeCells = True
                End If

            Next

            '記号説明
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 2 + _FooterCount - 1 + 2, COL_Title2 + 1)).Value = GetKigoInfoE()

            ' The legend from GetKigoInfoE and the date share a row two below the row reached by
            ' stepping _FooterCount - 1 from the first footer row. The date column is the last
            ' footer column, but never less than 27. For example, a first footer column of 24 with
            ' _FooterCount 3 gives 26, which is raised to 27, while 26 with 3 gives 28.
            Dim PrnCol As Integer = 0

            If GetFooterGakCol(COL_R_1) + _FooterCount - 1 < 27 Then
                PrnCol = 27
            Else
                PrnCol = GetFooterGakCol(COL_R_1) + _FooterCount - 1
            End If

            ' The date is built from Now as year/month/day without zero padding and is
            ' right-aligned in its cell.
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 2 + _FooterCount - 1 + 2, PrnCol)).Value = "出力日：" &
                                                                                                                                String.Format("{0}/{1}/{2}", Now.Year, Now.Month, Now.Day)
            XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(GetFooterGakRow(ROW_D_1) + 2 + _FooterCount - 1 + 2, PrnCol)).Attr.HorizontalAlignment = AdvEC.HorizontalAlignment.Right

            ' The chosen date column is kept in _OutPutDateCol after this method returns.
            _OutPutDateCol = PrnCol

            If (ComShare.GL.clsGlobal.G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse
                (ComShare.GL.clsGlobal.G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                '他の処理( 期2では行わない )
            Else
                ' In the single-row-header case the Title3 row is deleted. Its height is read
                ' first and added to the Title2 row, so the header keeps its combined height. A
                ' thin line is then redrawn under Title2, because the line under the deleted row
                ' is lost.
                Dim rowHgt As Double = XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title3 + 2, COL_Title1 + 1)).RowHeight

                XlsCreator1.RowDelete(ROW_Title3 + 1, 1)
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, COL_Title1 + 1)).RowHeight += rowHgt

                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(ROW_Title2 + 2, COL_Title1 + 1, ROW_Title2 + 2, FpSpreadGak.ActiveSheet.ColumnCount - 6 + _FooterCount)).Attr.LineBottom(AdvEC.BorderStyle.Thin, AdvEC.xlColor.Black)
            End If
            ' A positive S01 inserts a blank row at the very top with height KENIN_MARGIN_EX.
            ' Every row written above moves down by one.
            If CInt(Kenin.S01) > 0 Then
                XlsCreator1.RowInsert(0, 1)
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 1)).RowHeight = KENIN_MARGIN_EX
            End If
            '------ Close Book  --------
            XlsCreator1.CloseBook(True)
            ' Runs only after CloseBook(True) has finished writing the layout, and works from the
            ' saved path rather than the open book.
            ProcExcelKenin(SaveFile, Kenin)
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Q0005)
        End If
    End Sub
#End Region

End Class
