Imports ComClass
Imports ComTeacher
Imports PRJ_TsutiSakusei
Imports ComControl
Imports ComDB
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.MS
Imports TaldeLix
Imports ComShare
Imports ComSpread
Imports BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle
Imports HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment
Imports VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment
Imports xlColor = AdvanceSoftware.ExcelCreator.xlColor

''' <summary>
''' Exports and imports of the Excel books that are filled in outside the program and then read
''' back. Every export runs in the same order: save dialog, wait cursor, OpenBook, fill the sheets
''' while collecting input rules in a ValidationDic, CloseBook(True), then reopen the saved file
''' with 入力規則Excel to apply the rules, lock and protect it. Every import opens the chosen file,
''' checks it, gathers values and errors per sheet, and writes to the database in one transaction
''' only when no error was collected.
''' </summary>
Public Class ExcelReadWrite

    ''' <summary>
    ''' Every export in this class passes this value to both Locked and Protect. Changing it changes
    ''' the protection of all of them.
    ''' </summary>
    Public Const ExcelPassword As String = "EXCEL_PASSWORD_PLACEHOLDER"

    ''' <summary>
    ''' Switches the current sheet to 0 before writing strDataId into cell (1, 1). A caller working
    ''' on another sheet must set SheetNo again afterwards.
    ''' </summary>
    Private Shared Sub WriteDataId(xls As ComExcel, strDataId As String)
        With xls
            .SheetNo = 0
            .SetValue(1, 1, strDataId)
        End With
    End Sub

    ''' <summary>
    ''' 得点入力集計表の出力を行います
    ''' </summary>
    ''' <param name="blnNyujun">背景色とする種別(単元・観点は同じ)</param>
    ''' <param name="blnSingle">単教科の場合True(ファイル名と背景色のカスタマイズ用)</param>
    ''' <param name="lstSubjectCd">複数教科の場合、処理対象の教科リストを渡してください</param>
    ''' <param name="blnMask">テスト名等を伏せて出力する場合True(単教科用指定。複数教科の場合、無条件で伏せ無し)</param>
    Public Shared Function 得点入力集計表_単元別(f As Form, TCN As TCN, CL As CL, _
                                            TEST As LIST_JD_TEST, HOJO As LIST_JD_TOKUTEN_HOJO, _
                                            blnNyujun As Boolean, prmGaki As Integer, _
                                            blnSingle As Boolean, lstSubjectCd As List(Of Integer), blnMask As Boolean) As Boolean

        Dim strFile As String = String.Empty
        Dim strName As String = String.Empty
        Dim strSubject As String = String.Empty

        ' lstSubjectCd(0) is read only for a single subject, so the list must then hold at least
        ' one entry.
        If blnSingle Then
            Dim sub1 = DBGlobal.G_SY.L_SY_SUBJECT.FindData(lstSubjectCd(0))
            ' The full-width parentheses go round the subject name only for a single subject. With
            ' several subjects strSubject stays empty, and the file name carries no subject part.
            strSubject = "（" & sub1.SubjectNm & "）"
        End If

        ' The suggested name joins grade, class, table kind, the optional subject and the term
        ' name from L_SY_GAKI, looked up with the school's Gakisei and prmGaki. Example: Nen 4,
        ' Kumi 1 and single subject 算数 give "4年1組_テスト得点表・集計表【単元別】（算数）【term name】.xlsx".
        strName = CL.D_CL_INFO.Nen & "年" & CL.D_CL_INFO.Kumi & "組_テスト得点表・集計表【単元別】" & strSubject & _
            "【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, prmGaki).NmGaki & "】.xlsx"
        ' The dialog receives a fixed name and the suggested name. The path it returns is used
        ' twice: once for writing the book and again for the validation pass after saving.
        Dim strFileName As String = clsUtil.ExcelSaveFileDialog(f, "RWテスト得点表・集計表【単元別】.xlsx", strName)

        ' Cancelling the dialog returns False before anything is written.
        If String.IsNullOrEmpty(strFileName) Then Return False

        ' The cursor is changed only after a file has been chosen.
        f.Owner.Cursor = Cursors.WaitCursor

        'テスト情報
        Dim hi As New TokutenHeaderInfo(CL, prmGaki)

        '持ち出しExcel
        Dim xls As New 得点入力持出Excel
        ' dv is declared outside the With block because the sheet loop fills it and the validation
        ' step reads it after CloseBook.
        Dim dv As ValidationDic
        With xls
            ' The book is opened at the chosen path with an empty second argument. All sheet work
            ' below goes to this book until CloseBook(True).
            .OpenBook(strFileName, String.Empty)

            ' Row 3 (prmRowGaki) and rows 4–7 (prmRow1–prmRow4) form the visible heading block.
            ' These numbers are passed to OutputTangen and also drive the border code, so moving a
            ' row means changing both places.
            Dim prmRowGaki As Integer = 3
            Dim prmRow1 As Integer = 4
            Dim prmRow2 As Integer = 5
            Dim prmRow3 As Integer = 6
            Dim prmRow4 As Integer = 7
            Dim prmRowTenEx As Integer = 8
            Dim prmRowTen As Integer = 9
            Dim prmRowHyoka As Integer = 10
            Dim prmRowKeisiki As Integer = 11
            hi.JidoRow = 12
            ' Students fill rows from 12. Example: 30 students end at row 41. With no students
            ' LastRow is 11, and only the headers are written.
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            ' MakeupTangenInfo numbers its columns from this value. The borders start at column 2,
            ' so columns 2 and 3 sit to the left of every data column.
            hi.DataCol = 4

            '入力規則を設定する辞書
            dv = New ValidationDic

            ' Starts at 1 because index 0 holds the sheet being copied. Each CopySheet appends at
            ' SheetCount, so the new copy always sits at index sheetNo.
            Dim sheetNo As Integer = 1
            For Each subjectCd As Integer In lstSubjectCd
                ' Both lists are new for each subject, because MakeupTangenInfo numbers columns
                ' from col.Count + intCol. A reused list would push the next subject's columns to
                ' the right.
                Dim lstTangen As New List(Of TangenInfoEx)
                Dim lstColPosition As New List(Of ColInfo)
                ' On False no unit qualified and lstColPosition stays empty. The sheet is still
                ' created with its header, the students and the empty-column fallback below.
                If Not MakeupTangenInfo(TCN, hi.DataCol, prmGaki, subjectCd, blnNyujun, lstTangen, lstColPosition) Then
                    'エラー処理
                End If

                ' With no columns, LastCol is 3, one left of the first data column, so the borders
                ' below cover columns 2–3 only.
                If lstColPosition.Count > 0 Then
                    ' MakeupTangenInfo appends columns with rising ColIndex, so the last entry
                    ' holds the rightmost data column.
                    hi.LastCol = lstColPosition(lstColPosition.Count - 1).ColIndex
                Else
                    hi.LastCol = hi.DataCol - 1
                End If

                ' The subject record names the copied sheet and fills the title.
                Dim sujb As SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT.FindData(subjectCd)

                '1教科ずつ作業入れ替え
                .CopySheet(0, .SheetCount, sujb.SubjectNm)
                ' Every later write goes to the new copy. The template at index 0 is left as it
                ' was, so it can be copied again for the next subject.
                .SheetNo = sheetNo

                '単元観点テンプレに教科コードをセットしてから呼び出しを行う
                Dim tcsaiyo As TC_SAIYO = TCN.L_TC_SAIYO.FindData(prmGaki, subjectCd)
                ' hi is reused for every subject. SubjectCd and TestCd are set before
                ' GetHeaderInfo so each sheet's header carries its own subject.
                hi.SubjectCd = subjectCd
                ' TestCd comes from the TC_SAIYO row for this term and subject and goes into the
                ' sheet header. The import later checks test codes against that header.
                hi.TestCd = tcsaiyo.TestCd

                ' WriteHeader must come after SheetNo is set, so the header lands on the current
                ' subject's sheet and not on the template.
                xls.WriteHeader(hi.GetHeaderInfo())

                ' Row 1 and column 1 get zero height and width, so they stay in the file but
                ' cannot be seen. Every sheet this class writes opens with this pair.
                .Height(1, 1) = 0
                .Width(1, 1) = 0

                ' Rows 8–11 stay in the sheet at zero height, and only rows 3–7 show the unit and
                ' viewpoint headings.
                .Height(prmRowTenEx, 1) = 0
                .Height(prmRowTen, 1) = 0
                .Height(prmRowHyoka, 1) = 0
                .Height(prmRowKeisiki, 1) = 0

                .OutputTitle("【{S}】　{C}　{G}", sujb, CL, prmGaki, String.Empty, 7)

                ' The label uses the same blnNyujun flag that chose the viewpoint sort in
                ' MakeupTangenInfo, so the label and the column order always agree.
                If blnNyujun Then
                    ' Cell (2, 28) records the order the viewpoints were sorted in.
                    .SetValue(2, 28, "テスト順")
                Else
                    .SetValue(2, 28, "要録順")
                End If

                If lstColPosition.Count > 0 Then
                    ' A subject with no usable unit skips OutputTangen. Its sheet then holds only
                    ' the header block, the students and the borders.
                    .OutputTangen(hi, lstColPosition, prmRowGaki, prmRow1, prmRow2, prmRow3, prmRow4, prmRowTenEx, prmRowTen, prmRowHyoka, prmRowKeisiki)
                End If


                '児童氏名and出席番号
                .OutputJido(CL, hi, blnMask)

                'テスト点
                .OutputTokuten(hi, sheetNo, True, TEST, HOJO, lstColPosition, prmGaki, subjectCd, prmRow3, dv)

                '枠設定
                'ここから
                Dim prmRow As Integer = prmRowGaki
                ' Rows 3 and 6 open with a Style01 line, and rows 4, 5 and 7 with Style02. Row 7
                ' also gets a Style01 line underneath.
                .Over(prmRow, 2, prmRow, hi.LastCol, BorderStyle.Style01)
                prmRow += 1

                .Over(prmRow, 2, prmRow, hi.LastCol, BorderStyle.Style02)
                prmRow += 1

                .Over(prmRow, 2, prmRow, hi.LastCol, BorderStyle.Style02)
                prmRow += 1

                .Over(prmRow, 2, prmRow, hi.LastCol, BorderStyle.Style01)
                prmRow += 1

                .Over(prmRow, 2, prmRow, hi.LastCol, BorderStyle.Style02)
                .Under(prmRow, 2, prmRow, hi.LastCol, BorderStyle.Style01)

                'ここまで

                .OutputPrintDate(hi, 35, HorizontalAlignment.Right)
                ' The header colouring covers rows 3–7.
                .SetHeaderBackColor(hi, prmRowGaki, prmRow4)

                ' sheetNo grows by one with every CopySheet, so it stays equal to the index of the
                ' next copy.
                sheetNo += 1
            Next

            ' Sheet 0 is the sheet every subject sheet is copied from, so it can only be removed
            ' after the last copy. The filled sheets were written at indexes 1, 2, … and each
            ' moves down by one. A file for 3 subjects ends with sheets 0 to 2.
            .DeleteSheet(0, 1)
            ' CloseBook(True) saves the book to strFileName, and the validation pass below reopens
            ' that saved file.
            .CloseBook(True)
        End With

        '入力規則
        Dim val As New 入力規則Excel
        ' This runs on the file that CloseBook(True) has just saved, so it must come after the
        ' With block. The rules collected in dv during the fill are applied here, and then the
        ' book is protected with ExcelPassword. Cells set with Locked(...) = False during the fill
        ' are the ones meant for teacher input.
        val.Open(strFileName)
        val.SetValidation(dv)
        val.Locked(ExcelPassword)
        val.Protect(ExcelPassword, True, False)
        ' Saving to the same path replaces the file that CloseBook wrote with the validated and
        ' protected one.
        val.Save(strFileName)
        val.Close()

        ' The completion message is only reached after the file has been saved and protected. A
        ' cancelled dialog returns before it.
        clsMsg.ShowMessage(f, clsMsg.メッセージID.M0070)

        Return True

    End Function

    ''' <summary>
    ''' 得点入力集計表の出力を行います
    ''' </summary>
    ''' <param name="blnKanjiKotoba">観点「感じＣに対応」「言葉ＣＤに対応」'ある場合、子画面から得られます。</param>
    ''' <param name="blnSingle">単教科の場合True(ファイル名と背景色のカスタマイズ用)</param>
    ''' <param name="lstSubjectCd">複数教科の場合、処理対象の教科リストを渡してください</param>
    ''' <param name="blnMask">テスト名等を伏せて出力する場合True(単教科用指定。複数教科の場合、無条件で伏せ無し)</param>
    Public Shared Function 得点入力集計表_観点別(f As Form, TCN As TCN, CL As CL, _
                                            TEST As LIST_JD_TEST, HOJO As LIST_JD_TOKUTEN_HOJO,
                                            blnKanjiKotoba As Boolean, prmGaki As Integer, _
                                            blnSingle As Boolean, lstSubjectCd As List(Of Integer), blnMask As Boolean) As Boolean

        Dim strFile As String = String.Empty
        Dim strName As String = String.Empty
        Dim strSubject As String = String.Empty

        If blnSingle Then
            ' As in the unit version, lstSubjectCd(0) is read only for a single subject, so the
            ' list needs at least one entry then.
            Dim sub1 = DBGlobal.G_SY.L_SY_SUBJECT.FindData(lstSubjectCd(0))
            strSubject = "（" & sub1.SubjectNm & "）"
        End If

        ' Only the table kind 【観点別】 differs from the unit version's file name.
        strName = CL.D_CL_INFO.Nen & "年" & CL.D_CL_INFO.Kumi & "組_テスト得点表・集計表【観点別】" & strSubject & _
                    "【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, prmGaki).NmGaki & "】.xlsx"
        Dim strFileName As String = clsUtil.ExcelSaveFileDialog(f, "RWテスト得点表・集計表【観点別】.xlsx", strName)

        ' Cancel returns False with nothing written and the cursor unchanged.
        If String.IsNullOrEmpty(strFileName) Then Return False

        f.Owner.Cursor = Cursors.WaitCursor

        'テスト情報
        Dim hi As New TokutenHeaderInfo(CL, prmGaki)

        '持ち出しExcel
        Dim xls As New 得点入力持出Excel
        Dim dv As ValidationDic
        With xls
            .OpenBook(strFileName, String.Empty)

            ' The visible heading block here is rows 3–6 (prmRowGaki to prmRow3), one row shorter
            ' than in the unit layout. Rows 7–10 are the hidden ones, and students start one row
            ' earlier, at 11.
            Dim prmRowGaki As Integer = 3
            Dim prmRow1 As Integer = 4
            Dim prmRow2 As Integer = 5
            Dim prmRow3 As Integer = 6
            Dim prmRowTen As Integer = 7
            Dim prmRowHyoka As Integer = 8
            Dim prmRowKeisiki As Integer = 9
            Dim prmRowShidoGnaiyo As Integer = 10
            hi.JidoRow = 11
            ' Students fill rows from 11. Example: 30 students end at row 40.
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            ' This first data column must match the literal passed to MakeupKantenInfo below.
            hi.DataCol = 4

            '入力規則を設定する辞書
            dv = New ValidationDic

            ' Copies again start at index 1, behind the template at 0, and sheetNo follows every
            ' copy.
            Dim sheetNo As Integer = 1
            For Each subjectCd As Integer In lstSubjectCd
                Dim lstKanten As New List(Of KantenInfoEx)
                Dim lstColPosition As New List(Of ColInfo)
                ' The literal 4 is the same first data column as hi.DataCol, and the two must stay
                ' equal.
                MakeupKantenInfo(TCN, 4, prmGaki, subjectCd, blnKanjiKotoba, lstKanten, lstColPosition)

                ' With no columns, LastCol falls back to 3, as in the unit layout, so the borders
                ' cover only columns 2 and 3.
                If lstColPosition.Count > 0 Then
                    hi.LastCol = lstColPosition(lstColPosition.Count - 1).ColIndex
                Else
                    hi.LastCol = hi.DataCol - 1
                End If

                Dim sujb As SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT.FindData(subjectCd)

                '1教科ずつ作業入れ替え
                .CopySheet(0, .SheetCount, sujb.SubjectNm)
                ' From here on all writes go to this subject's copy.
                .SheetNo = sheetNo

                '単元観点テンプレに教科コードをセットしてから呼び出しを行う
                Dim tcsaiyo As TC_SAIYO = TCN.L_TC_SAIYO.FindData(prmGaki, subjectCd)
                hi.SubjectCd = subjectCd
                ' TestCd and SubjectCd are set for each subject before WriteHeader, so each
                ' sheet's header carries its own subject.
                hi.TestCd = tcsaiyo.TestCd

                xls.WriteHeader(hi.GetHeaderInfo())

                .Height(1, 1) = 0
                .Width(1, 1) = 0

                ' Rows 7–10 stay in the sheet at zero height, and only rows 3–6 show the headings.
                .Height(prmRowTen, 1) = 0
                .Height(prmRowHyoka, 1) = 0
                .Height(prmRowKeisiki, 1) = 0
                .Height(prmRowShidoGnaiyo, 1) = 0

                .OutputTitle("【{S}】　{C}　{G}", sujb, CL, prmGaki, String.Empty, 7)

                ' OutputKanten runs only when MakeupKantenInfo produced at least one column.
                If lstColPosition.Count > 0 Then
                    .OutputKanten(hi, lstColPosition, prmRowGaki, prmRow1, prmRow2, prmRow3, _
                                  prmRowTen, prmRowHyoka, prmRowKeisiki, prmRowShidoGnaiyo)
                End If


                '児童氏名and出席番号
                .OutputJido(CL, hi, blnMask)

                'テスト点
                .OutputTokuten(hi, sheetNo, False, TEST, HOJO, lstColPosition, prmGaki, subjectCd, prmRow2, dv)

                '枠設定
                'ここから
                Dim prmRow As Integer = prmRowGaki
                ' Rows 3, 5 and 6 open with a Style01 line and row 4 with Style02, and row 6 also
                ' gets one underneath.
                .Over(prmRow, 2, prmRow, hi.LastCol, BorderStyle.Style01)
                prmRow += 1

                .Over(prmRow, 2, prmRow, hi.LastCol, BorderStyle.Style02)
                prmRow += 1

                .Over(prmRow, 2, prmRow, hi.LastCol, BorderStyle.Style01)
                prmRow += 1

                .Over(prmRow, 2, prmRow, hi.LastCol, BorderStyle.Style01)
                .Under(prmRow, 2, prmRow, hi.LastCol, BorderStyle.Style01)

                'ここまで

                .OutputPrintDate(hi, 35, HorizontalAlignment.Right)
                ' The header colouring covers rows 3–6, the visible heading block of this layout.
                .SetHeaderBackColor(hi, prmRowGaki, prmRow3)

                sheetNo += 1
            Next

            .DeleteSheet(0, 1)
            .CloseBook(True)
        End With

        '入力規則
        Dim val As New 入力規則Excel
        val.Open(strFileName)
        ' The rules gathered in dv for all subject sheets are applied in one pass to the saved
        ' file before it is locked and protected.
        val.SetValidation(dv)
        val.Locked(ExcelPassword)
        val.Protect(ExcelPassword, True, False)
        val.Save(strFileName)
        val.Close()

        clsMsg.ShowMessage(f, clsMsg.メッセージID.M0070)

        Return True

    End Function

    ''' <summary>
    ''' Builds the layout for one subject and term on the unit-based sheet. tan holds the units with
    ''' their viewpoints, and col is the flat column list. Units come in PickupTangen order, and
    ''' their viewpoints are filtered for 国語 and sorted by blnNyujun. Each unit's columns are its
    ''' viewpoints, then a total, then an attitude column when the unit has a hojobo test.
    ''' </summary>
    Private Shared Function MakeupTangenInfo(TCN As TCN, intCol As Integer, prmGaki As Integer, _
                                     prmSubject As Integer, blnNyujun As Boolean, _
                                     ByVal tan As List(Of TangenInfoEx), col As List(Of ColInfo)) As Boolean

        ' data always points to the unit most recently added to tan. The sorted viewpoints are
        ' appended to its TC_KANTEN list.
        Dim data As TangenInfoEx

        ' Only tan is cleared. col keeps any entries it already has, and new columns are numbered
        ' after them (col.Count + intCol). The callers pass a new list.
        tan.Clear()

        For Each tcTan As TC_TANGEN In TCN.L_TC_TANGEN.PickupTangen(TCN, prmGaki, prmSubject)

            'この単元で使える観点がない場合、スキップ
            If TCN.L_TC_KANTEN.FindList(prmGaki, prmSubject, tcTan.TangenCd).Count = 0 Then Continue For

            ' FindUseTest gives the unit's hojobo record or Nothing. Nothing means no attitude
            ' column later, and the total column then carries the right edge line.
            Dim hojoboTan As TC_TANGEN_HOJO = TCN.L_TC_TANGEN_HOJO.FindUseTest(prmSubject, tcTan.TangenCd)

            data = New TangenInfoEx(tcTan, hojoboTan)

            ' The unit is added to tan before its viewpoints are filtered. A 国語 unit whose
            ' viewpoints are all removed by the filter therefore stays in tan, gets no viewpoint
            ' columns, and still receives a total column.
            tan.Add(data)

            Dim kantenList As New List(Of TC_KANTEN)

            ' The same FindList query as the skip check above is run again, this time to collect
            ' the viewpoints to keep.
            For Each tcKanten As TC_KANTEN In TCN.L_TC_KANTEN.FindList(prmGaki, prmSubject, tcTan.TangenCd)
                ' Subject codes are compared as strings. For 国語, a unit with Gengo = 1 drops the
                ' combined 知技 viewpoint and keeps 漢字 and 言葉. Any other unit drops 漢字 and 言葉 and
                ' keeps the combined one, so a unit never shows both.
                If prmSubject.ToString = ComShare.CS.InputCharTypeExtend.ToID(clsCst.教科コード.国語) Then
                    If tcTan.Gengo = clsCst.ペア区分.後 Then
                        If tcKanten.KantenCd = clsCst.C_知技知技 Then Continue For
                    Else
                        If tcKanten.KantenCd = clsCst.C_知技漢字 OrElse _
                           tcKanten.KantenCd = clsCst.C_知技言葉 Then Continue For
                    End If
                End If
                kantenList.Add(tcKanten)
            Next

            '観点情報を設定

            If blnNyujun Then
                ' List.Sort is not stable. Viewpoints with equal Nyujun may come out in either
                ' order. The KantenCd comparer falls back to Nyujun when the codes tie.
                kantenList.Sort(AddressOf KantenSortNyujun)
            Else
                kantenList.Sort(AddressOf KantenSortKantenCd)
            End If

            ' The sorted order becomes the left-to-right order of the unit's viewpoint columns.
            For Each tcKanten As TC_KANTEN In kantenList
                data.TC_KANTEN.Add(tcKanten)
            Next

        Next

        ' Returns False when no unit qualified. col then gets no new entries, and the caller falls
        ' back to LastCol = DataCol - 1.
        If tan.Count = 0 Then
            Return False
        End If

        ' Columns are numbered from intCol in the order they are added. Example: intCol is 4. Unit
        ' A has two viewpoints and a hojobo test, so it gets 4 and 5 (viewpoints), 6 (total) and 7
        ' (attitude). Unit B has one viewpoint and none, so it gets 8 (viewpoint) and 9 (total).
        ' StartIndex is 4 for every column of A and 8 for every column of B.
        For Each tangen As TangenInfoEx In tan
            ' f is reset to True for every unit, so each unit has its own first column.
            Dim f As Boolean = True
            ' startIndex is fixed before any column of the unit is added, so every column of the
            ' unit, total and attitude included, shares it.
            Dim startIndex As Integer = col.Count + intCol
            For Each kanten As TC_KANTEN In tangen.TC_KANTEN
                Dim colData As New ColInfo
                colData.TC_TANGEN = tangen.TC_TANGEN
                colData.TC_KANTEN = kanten
                ' The master viewpoint for each column is looked up by subject and viewpoint code.
                colData.SY_KANTEN = DBGlobal.G_SY.L_SY_KANTEN.FindData(prmSubject, colData.TC_KANTEN.KantenCd)
                colData.ColType = ColInfo.Enum列種類.単元観点
                ' Break is True only on a unit's first viewpoint column.
                colData.Break = f
                ' ColSpan comes from the unit object's ColCount and is the same on every column of
                ' the unit. It is not counted here.
                colData.ColSpan = tangen.ColCount
                ' ColIndex = col.Count + intCol stays consecutive because every Add raises
                ' col.Count by exactly one.
                colData.ColIndex = col.Count + intCol
                colData.StartIndex = startIndex
                col.Add(colData)

                f = False
            Next

            '合計
            Dim colT As New ColInfo
            colT.TC_TANGEN = tangen.TC_TANGEN
            colT.ColType = ColInfo.Enum列種類.合計
            colT.ColSpan = tangen.ColCount
            colT.ColIndex = col.Count + intCol
            colT.StartIndex = startIndex
            col.Add(colT)

            ' Only units with a hojobo record get the attitude column. The record is copied to
            ' TC_HOJOBO so the column knows which test it shows.
            If tangen.TC_HOJOBO IsNot Nothing Then
                '態度
                Dim colF As New ColInfo
                colF.TC_TANGEN = tangen.TC_TANGEN
                colF.TC_HOJOBO = tangen.TC_HOJOBO
                colF.ColType = ColInfo.Enum列種類.態度
                colF.ColSpan = tangen.ColCount
                colF.ColIndex = col.Count + intCol
                colF.StartIndex = startIndex
                colF.RightLine = True
                col.Add(colF)
            Else
                ' The right edge line goes on the unit's last column: the attitude column when
                ' there is one, otherwise the total.
                colT.RightLine = True
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' 観点の情報を設定
    ''' </summary>
    ''' <param name="kan"></param>
    ''' <param name="col"></param>
    Private Shared Sub MakeupKantenInfo(TCN As TCN, intCol As Integer, prmGaki As Integer, _
                                     prmSubject As Integer, blnKanjiKotoba As Boolean, _
                                     ByVal kan As List(Of KantenInfoEx), col As List(Of ColInfo))

        ' Master viewpoints are walked in the order FindList returns them, and that order becomes
        ' the block order on the sheet. An entry that matches neither branch below adds no
        ' columns.
        For Each skanten As SY_KANTEN In DBGlobal.G_SY.L_SY_KANTEN.FindList(prmSubject)
            ' Entries with either code at 0 are skipped before any block is built.
            If skanten.PKantenCd = 0 OrElse skanten.CKantenCd = 0 Then Continue For

            ' A PKantenCd of 11 or 12 produces a block of unit-viewpoint columns for this master
            ' viewpoint, one for each kept viewpoint of each unit that uses it, followed by one
            ' total column.
            If skanten.PKantenCd = 11 OrElse skanten.PKantenCd = 12 Then
                ' PickupTangen with KantenCd returns the units linked to this master viewpoint. An
                ' empty result skips the viewpoint without adding any column.
                Dim t As List(Of TC_TANGEN) = TCN.L_TC_TANGEN.PickupTangen(TCN, prmGaki, prmSubject, skanten.KantenCd)

                If t.Count = 0 Then Continue For

                Dim f As Boolean = True
                ' startIndex is the first column of the block, and every column of the block
                ' stores it.
                Dim startIndex As Integer = col.Count + intCol
                ' The first pass over the units only counts columns, so that every column of the
                ' block can carry the final ColSpan. Both passes must apply the same 国語 filter, or
                ' ColSpan will not match the number of columns added.
                Dim colCount As Integer = 0
                For Each tangen As TC_TANGEN In t
                    For Each kanten As TC_KANTEN In TCN.L_TC_KANTEN.FindList(prmGaki, prmSubject, tangen.TangenCd, skanten.KantenCd)
                        If prmSubject.ToString = ComShare.CS.InputCharTypeExtend.ToID(clsCst.教科コード.国語) Then
                            ' Here the 国語 choice comes from blnKanjiKotoba for the whole sheet,
                            ' not from each unit's Gengo as in MakeupTangenInfo.
                            If blnKanjiKotoba Then
                                If kanten.KantenCd = clsCst.C_知技知技 Then Continue For
                            Else
                                If kanten.KantenCd = clsCst.C_知技漢字 OrElse _
                                   kanten.KantenCd = clsCst.C_知技言葉 Then Continue For
                            End If
                        End If

                        colCount += 1
                    Next
                Next
                'カラムの総数をカウント
                colCount += 1

                ' The second pass repeats the same loops and the same filter as the counting pass,
                ' and now adds the columns.
                For Each tangen As TC_TANGEN In t
                    For Each kanten As TC_KANTEN In TCN.L_TC_KANTEN.FindList(prmGaki, prmSubject, tangen.TangenCd, skanten.KantenCd)

                        If prmSubject.ToString = ComShare.CS.InputCharTypeExtend.ToID(clsCst.教科コード.国語) Then
                            If blnKanjiKotoba Then
                                If kanten.KantenCd = clsCst.C_知技知技 Then Continue For
                            Else
                                If kanten.KantenCd = clsCst.C_知技漢字 OrElse _
                                   kanten.KantenCd = clsCst.C_知技言葉 Then Continue For
                            End If
                        End If

                        Dim colData As New ColInfo
                        colData.SY_KANTEN = skanten
                        colData.TC_KANTEN = kanten
                        colData.TC_TANGEN = tangen
                        colData.ColType = ColInfo.Enum列種類.単元観点
                        ' Break marks only the block's first column, because f turns False after
                        ' the first Add.
                        colData.Break = f
                        ' Example: intCol 4, unit A with two kept viewpoints and unit B with one.
                        ' The count pass gives 3 + 1 = 4. Columns 4, 5 and 6 are viewpoints and 7
                        ' is the total, each with ColSpan 4 and StartIndex 4.
                        colData.ColSpan = colCount
                        colData.ColIndex = col.Count + intCol
                        colData.StartIndex = startIndex
                        col.Add(colData)
                        f = False
                    Next
                Next

                ' f is still True only when the filter left no column, and then no total is
                ' written.
                If Not f Then
                    '観点に一つでも処理された、つまり、単元観点があれば、合計を追加
                    Dim colT As New ColInfo
                    ' The total carries the master viewpoint but no unit or TC_KANTEN. Break is
                    ' set False explicitly.
                    colT.SY_KANTEN = skanten
                    colT.ColIndex = col.Count + intCol
                    colT.StartIndex = startIndex
                    colT.ColSpan = colCount
                    colT.Break = False
                    colT.ColType = ColInfo.Enum列種類.合計
                    col.Add(colT)
                End If

            ElseIf skanten.CKantenCd = clsCst.C_粘り強さ Then 'C2-1

                '態度の時
                Dim lstTan As New List(Of TC_TANGEN)
                ' lstTan and lstHojo are filled in step, so index ii in one always matches index
                ' ii in the other.
                Dim lstHojo As New List(Of TC_TANGEN_HOJO)

                ' Unlike the viewpoint blocks, this walks every unit of the term and subject
                ' through FindList, not PickupTangen.
                For Each tcTan As TC_TANGEN In TCN.L_TC_TANGEN.FindList(prmGaki, prmSubject)
                    Dim tcHojo As TC_TANGEN_HOJO = TCN.L_TC_TANGEN_HOJO.FindUseTest(prmSubject, tcTan.TangenCd)

                    If tcHojo Is Nothing Then Continue For

                    lstTan.Add(tcTan)
                    lstHojo.Add(tcHojo)

                Next

                ' No unit of the subject has a hojobo test, so the attitude block is skipped.
                If lstTan.Count = 0 Then Continue For

                Dim f As Boolean = True
                Dim startCol As Integer = col.Count + intCol
                For ii As Integer = 0 To lstTan.Count - 1
                    Dim colData As New ColInfo
                    colData.SY_KANTEN = skanten
                    colData.TC_TANGEN = lstTan(ii)
                    colData.TC_HOJOBO = lstHojo(ii)
                    colData.ColType = ColInfo.Enum列種類.態度
                    colData.Break = f
                    ' All attitude columns of the block share ColSpan equal to the number of units
                    ' and start at startCol.
                    colData.ColSpan = lstTan.Count
                    ' Example: three units with hojobo tests starting at column 10 give columns
                    ' 10, 11 and 12, each with StartIndex 10 and ColSpan 3.
                    colData.ColIndex = col.Count + intCol
                    colData.StartIndex = startCol
                    col.Add(colData)

                    f = False
                Next

            End If

        Next

    End Sub

    ''' <summary>
    ''' Orders by Nyujun only. Equal values compare as 0.
    ''' </summary>
    Private Shared Function KantenSortNyujun(ByVal a As TC_KANTEN, ByVal b As TC_KANTEN) As Integer

        If a.Nyujun < b.Nyujun Then
            Return -1
        ElseIf a.Nyujun > b.Nyujun Then
            Return 1
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Orders by KantenCd, then by Nyujun when the codes are equal.
    ''' </summary>
    Private Shared Function KantenSortKantenCd(ByVal a As TC_KANTEN, ByVal b As TC_KANTEN) As Integer
        If a.KantenCd < b.KantenCd Then
            Return -1
        ElseIf a.KantenCd > b.KantenCd Then
            Return 1
        End If
        If a.Nyujun < b.Nyujun Then
            Return -1
        ElseIf a.Nyujun > b.Nyujun Then
            Return 1
        End If
        Return 0

    End Function

    ''' <summary>
    ''' 補助簿の画面からの呼び出しを行います
    ''' </summary>
    ''' <param name="blnSingle">単教科の場合True(ファイル名と背景色のカスタマイズ用)</param>
    ''' <param name="lstSubjectCd">複数教科の場合、処理対象の教科リストを渡してください</param>
    ''' <param name="blnMask">テスト名等を伏せて出力する場合True(単教科用指定。複数教科の場合、無条件で伏せ無し)</param>
    Public Shared Function 補助簿出力(f As Form, TCN As TCN, CL As CL, prmGaki As Integer, blnSingle As Boolean, _
                                lstSubjectCd As List(Of Integer), blnMask As Boolean) As Boolean

        Dim strName As String = String.Empty
        Dim strSubject As String = String.Empty

        If blnSingle Then
            ' For a single subject the first list entry names the file. With blnSingle False the
            ' name has no subject part.
            Dim sub1 = DBGlobal.G_SY.L_SY_SUBJECT.FindData(lstSubjectCd(0))
            strSubject = "（" & sub1.SubjectNm & "）"
        End If

        ' Example: Nen 2, Kumi 3 and single subject 生活 give "2年3組_補助簿（生活）【term name】.xlsx".
        strName = CL.D_CL_INFO.Nen & "年" & CL.D_CL_INFO.Kumi & "組_補助簿" & strSubject & _
            "【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, prmGaki).NmGaki & "】.xlsx"
        Dim strFileName As String = clsUtil.ExcelSaveFileDialog(f, "RW補助簿の入力.xlsx", strName)

        ' Cancel returns False before any book is opened.
        If String.IsNullOrEmpty(strFileName) Then Return False

        f.Owner.Cursor = Cursors.WaitCursor

        'ファームの情報を取得
        Dim hi As New HojoboHeaderInfo(CL, prmGaki)

        '持ち出しExcel
        Dim xls As New 補助簿持出Excel
        ' Rows 3 and 4 are the two heading rows passed to OutputHojoboKanten and
        ' OutputHojoboHyoka. Row 5 closes the header, and students start at row 6.
        Dim prmRowShidouGaiyo As Integer = 3
        Dim prmRowHantei As Integer = 4
        hi.JidoRow = 6
        ' Students fill rows from 6. Example: 30 students end at row 35.
        hi.LastRow = hi.JidoRow + CL.L_JD_BASE.LIST.Count - 1

        ' MakeupHojoboInfo numbers its first column from this value.
        hi.DataCol = 4

        '入力規則を設定する辞書
        Dim dv As New ValidationDic

        ' sheetNo is shared across all subjects and grows only when a sheet is copied. It is
        ' therefore always the index of the next copy in the whole book.
        Dim sheetNo As Integer = 1
        With xls
            .OpenBook(strFileName, String.Empty)

            '教科ごとでテンプレが変わる
            For Each subjectCd As Integer In lstSubjectCd

                ' Counts repeated unit names within one subject so each unit gets its own sheet
                ' name. The first "X" stays "X", the next becomes "X_2", then "X_3". The count
                ' restarts for every subject.
                Dim dict As New Dictionary(Of String, Integer)

                ' The subject record gives the sheet-name prefix and the title.
                Dim sub1 = DBGlobal.G_SY.L_SY_SUBJECT.FindData(subjectCd)

                'ループ
                For Each tcTangen As TC_TANGEN In TCN.L_TC_TANGEN.PickupTangen(TCN, prmGaki, subjectCd)
                    ' Only units of type ゲスト or 道徳 get a sheet. The type is compared as a string.
                    Select Case tcTangen.TangenKbn.ToString
                        ' Units of any other type get no sheet and do not touch the name counter.
                        Case ComShare.CS.InputCharTypeExtend.ToID(clsCst.単元区分.ゲスト), _
                            ComShare.CS.InputCharTypeExtend.ToID(clsCst.単元区分.道徳)
                            ' strTemp starts as the plain unit name and gets a suffix only when
                            ' the name was already used in this subject.
                            Dim strTemp As String = tcTangen.TangenNm
                            If dict.ContainsKey(strTemp) Then
                                Dim iNo As Integer = dict(strTemp)
                                iNo += 1
                                dict(strTemp) = iNo
                                strTemp = strTemp & "_" & iNo.ToString
                            Else
                                dict.Add(strTemp, 1)
                            End If

                            ' The column list is built before the sheet is copied, because the
                            ' sheet only exists once there is something to put on it.
                            Dim lstData As List(Of HojoboInfoEx) = MakeupHojoboInfo(TCN, tcTangen, hi.DataCol, prmGaki, subjectCd)

                            If lstData.Count = 0 Then Continue For

                            'この時点で残っている単元数発だけシートを追加する
                            .CopySheet(0, .SheetCount, ComShare.clsUtil.ConvertSheetName(sub1.SubjectNm & "(" & strTemp & "）"))

                            ' All writes below go to the new copy.
                            .SheetNo = sheetNo

                            '教科・学期・組・各種拡張情報を設定
                            Dim tcsaiyo As TC_SAIYO = TCN.L_TC_SAIYO.FindData(prmGaki, subjectCd)
                            hi.SubjectCd = subjectCd
                            hi.TestCd = tcsaiyo.TestCd
                            ' TangenCd joins SubjectCd and TestCd in the header, so each sheet's
                            ' header names its own unit.
                            hi.TangenCd = tcTangen.TangenCd
                            ' The last entry is the closing column that MakeupHojoboInfo always
                            ' adds, and its ColIndex becomes LastCol.
                            hi.LastCol = lstData(lstData.Count - 1).ColIndex

                            ' WriteHeader runs after LastCol has been taken from lstData.
                            xls.WriteHeader(hi.GetHeaderInfo())

                            ' Both arguments depend only on the number of entries. Example: 5
                            ' entries with DataCol 4 give ColumnDelete(7, 26). Each extra entry
                            ' moves the first argument right by one and lowers the second by one.
                            .ColumnDelete(lstData.Count + hi.DataCol - 2, 30 - (lstData.Count - 1))

                            'A,Bを非表示
                            .Height(1, 1) = 0
                            .Width(1, 1) = 0


                            ' The unit's name is passed as the text argument, so the title names
                            ' the unit as well as the subject.
                            .OutputTitle("【{S}】　{C}　{G}　{1}", sub1, CL, prmGaki, tcTangen.TangenNm, 4)

                            '出力観点
                            .OutputHojoboKanten(lstData, prmRowShidouGaiyo, prmRowHantei)

                            '拡張児童情報を取得
                            .OutputJido(CL, hi, blnMask)
                            ' sheetNo and dv are passed so that the evaluation cells of this sheet
                            ' register their input rules in the shared dictionary.
                            .OutputHojoboHyoka(CL, hi, sheetNo, lstData, prmRowShidouGaiyo, dv)

                            ' The left edge of column 2 and the right edge of column 3 are drawn
                            ' from row 3 down to the last student, framing the student columns.
                            .Left(prmRowShidouGaiyo, 2, hi.LastRow, 2, BorderStyle.Style01)
                            .Right(prmRowShidouGaiyo, 3, hi.LastRow, 3, BorderStyle.Style01)

                            ' The print date goes to column 11 and is left-aligned, while the
                            ' other sheets align it right.
                            .OutputPrintDate(hi, 11, HorizontalAlignment.Left)
                            ' The header colouring runs from row 3 to row 5, one row past
                            ' prmRowHantei.
                            .SetHeaderBackColor(hi, prmRowShidouGaiyo, prmRowHantei + 1)

                            sheetNo += 1

                    End Select
                Next
            Next

            .DeleteSheet(0, 1)
            .CloseBook(True)
        End With

        '入力規則
        Dim val As New 入力規則Excel
        ' This is the same validation pass as in the score tables. All units' rules in dv are
        ' applied, then the book is locked and protected.
        val.Open(strFileName)
        val.SetValidation(dv)
        val.Locked(ExcelPassword)
        val.Protect(ExcelPassword, True, False)
        val.Save(strFileName)
        val.Close()

        clsMsg.ShowMessage(f, clsMsg.メッセージID.M0070)

        Return True
    End Function

    ''' <summary>
    ''' Returns one entry per hojobo record of the unit, numbered from intCol. Records with DelFlg =
    ''' 1 are skipped, and so is record RenNo 1 when UseTest = 0. A closing entry always follows at
    ''' the next column, so the list is never empty. Example: records RenNo 1 (UseTest 0), 2 and 3
    ''' with intCol 4 give entries at 4 and 5 and the closing entry at 6.
    ''' </summary>
    Private Shared Function MakeupHojoboInfo(TCN As TCN, TAN As TC_TANGEN, _
                                             intCol As Integer, prmGaki As Integer, prmSubjectCd As Integer) As List(Of HojoboInfoEx)

        Dim d As New List(Of HojoboInfoEx)

        ' Records are fetched by subject and unit code and kept in the order FindList returns
        ' them, which becomes the column order.
        Dim lst As List(Of TC_TANGEN_HOJO) = TCN.L_TC_TANGEN_HOJO.FindList(prmSubjectCd, TAN.TangenCd)

        For Each h As TC_TANGEN_HOJO In lst
            If h.DelFlg = 1 Then Continue For
            If h.RenNo = 1 AndAlso h.UseTest = 0 Then Continue For
            ' Each kept record takes the current intCol, which then moves one column right.
            d.Add(New HojoboInfoEx(TAN, h, intCol))
            intCol += 1
        Next

        ' The closing entry has no hojobo record and sits at the first column after the kept
        ' records.
        d.Add(New HojoboInfoEx(TAN, intCol))

        Return d

    End Function

    ''' <summary>
    ''' 通知表の出力を行います
    ''' </summary>
    Public Shared Function 通知表出力(f As Form, TCN As TCN, CL As CL, prmGaki As Integer, blnMask As Boolean, _
                               blnHyoteiAuto As Boolean) As Boolean


        Dim strName As String = String.Empty
        ' The 通知表 file name has no subject part. Example: Nen 5, Kumi 2 give "5年2組_通知表【term
        ' name】.xlsx".
        strName = CL.D_CL_INFO.Nen & "年" & CL.D_CL_INFO.Kumi & "組_通知表【" & _
            DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, prmGaki).NmGaki & "】.xlsx"
        Dim strFileName As String = clsUtil.ExcelSaveFileDialog(f, "RW通知表.xlsx", strName)

        If String.IsNullOrEmpty(strFileName) Then Return False

        f.Owner.Cursor = Cursors.WaitCursor

        Dim xls As New 通知表持出Excel
        ' dv lives outside the With block so that it can still be used after CloseBook.
        Dim dv As ValidationDic
        With xls
            ' No sheet is copied here. Each writer below is given a fixed sheet index in the
            ' opened book, and the import identifies sheets by those same indexes.
            .OpenBook(strFileName, String.Empty)

            '入力規則を設定する辞書
            dv = New ValidationDic

            学習のようす(xls, TCN, CL, prmGaki, blnMask, blnHyoteiAuto, 0, dv)

            ' Only teachers of type 通常 get sheets 1–11. For any other type, every sheet after 0 is
            ' deleted and only 学習のようす remains. The type is compared as a string.
            If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(clsCst.先生区分.通常) Then
                生活のようす(xls, TCN, CL, prmGaki, blnMask, 1, dv)
                特別活動の記録(xls, TCN, CL, prmGaki, blnMask, 2, dv)
                総合的な学習の時間の記録(xls, CL, prmGaki, blnMask, 3)
                外国語活動の記録(xls, CL, prmGaki, blnMask, 4)
                道徳(xls, CL, prmGaki, blnMask, 5)
                総合所見(xls, CL, prmGaki, blnMask, 6)
                教科別所見(xls, TCN, CL, prmGaki, blnMask, 7)
                交流学級担任からの所見(xls, CL, prmGaki, blnMask, 8)
                予備項目小(xls, TCN, CL, prmGaki, blnMask, 9, dv)
                予備項目記(xls, CL, prmGaki, blnMask, 10)
                学習所見(xls, CL, prmGaki, blnMask, 11)
            Else
                .DeleteSheet(1, .SheetCount - 1)
            End If

            ' The book is saved before the validation pass reopens it.
            .CloseBook(True)
        End With

        '入力規則
        Dim val As New 入力規則Excel
        val.Open(strFileName)
        val.SetValidation(dv)
        val.Locked(ExcelPassword)
        val.Protect(ExcelPassword, True, False)
        val.Save(strFileName)
        val.Close()

        ' The message follows a successful save and protection, as in the other exports.
        clsMsg.ShowMessage(f, clsMsg.メッセージID.M0070)

        Return True

    End Function

    ''' <summary>
    ''' Fills sheet intSheetNo with the 学習のようす layout. MakeupGakusyu supplies the column list. The
    ''' sheet gets a header, heading rows 3–4, one row per student from row 5, a block of sum rows
    ''' under the students, and borders. Input rules for the evaluation cells go into dic through
    ''' OutputHyokaHyotei.
    ''' </summary>
    Private Shared Sub 学習のようす(xls As 通知表持出Excel, TCN As TCN, CL As CL, prmGaki As Integer, blnMask As Boolean, blnHyoteiAuto As Boolean, _
                               intSheetNo As Integer, dic As ValidationDic)

        Dim hi As New GakusyuHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            '先生氏名
            hi.SyosikiMei = DBGlobal.G_TC.L_TC_SYOSIKI.FindData(clsGlobal.G_TeacherId).SyoshikiMei

            hi.DataCol = 4

            ' Rows 3 and 4 hold viewpoint names and level labels, so students start at row 5.
            hi.JidoRow = 5
            ' Example: 28 students give LastRow 32.
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1
            ' The evaluation scale comes from GetHyokaDankai for this grade and term.
            hi.HyokaDankai = GetHyokaDankai(CL.D_CL_INFO.Nen, prmGaki)
            ' The grading scale comes from the grade's settings and does not depend on the term.
            hi.HyoteiDankai = GetHyoteiDankai(CL.D_CL_INFO.Nen)
            ' Nenkan 1 marks a yearly report. MakeupGakusyu then reads the saved settings of term
            ' 1.
            If G_Page(CL.D_CL_INFO.Nen).GAKUSYU.Report = EnumReport.年間 Then
                hi.Nenkan = 1
            Else
                hi.Nenkan = 0
            End If

            ' The number of total columns is the larger of the two scales, raised to 3 when it is
            ' 2. Example: evaluation 3 and grading 5 give 5, and 2 and 2 give 3.
            If hi.HyokaDankai > hi.HyoteiDankai Then
                hi.HyokaHyoteiDankai = hi.HyokaDankai
            Else
                hi.HyokaHyoteiDankai = hi.HyoteiDankai
            End If

            If hi.HyokaHyoteiDankai = 2 Then
                hi.HyokaHyoteiDankai = 3
            End If

            ' MakeupGakusyu sets hi.LastKanten, hi.LastCol and hi.HyoteiUmu, so it must run before
            ' WriteHeader.
            Dim lst As List(Of GaksyuInfo) = MakeupGakusyu(hi, TCN, CL.D_CL_INFO.Nen, prmGaki, blnHyoteiAuto)

            xls.WriteHeader(hi.GetHeaderInfo())

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0


            ' This title pattern has no subject, so Nothing is passed in its place.
            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 7)

            '観点と評定
            hi.LastSumRow = hi.LastRow + hi.HyokaHyoteiDankai

            ' rowKanten and rowDankai also bound the borders and the header colouring below.
            Dim rowKanten As Integer = 3
            Dim rowDankai As Integer = 4
            .OutputGakusyuKanten(hi, lst, rowKanten, rowDankai)

            'プレビュー用
            .OutputJido(CL, hi, blnMask)

            ' intSheetNo and dic are passed so that the evaluation cells register their validation
            ' under this sheet.
            .OutputHyokaHyotei(hi, CL, lst, prmGaki, intSheetNo, dic)

            '合計行
            .OutputGakusyuSumRow(hi, lst)

            ' The print date is written at column 26, right-aligned.
            .OutputPrintDate(hi, 26, HorizontalAlignment.Right)

            ' Lines above rows 3 and 4 and below row 4 frame the heading rows from the first data
            ' column to LastCol.
            .Over(rowKanten, hi.DataCol, rowKanten, hi.LastCol, BorderStyle.Style01)
            .Over(rowDankai, hi.DataCol, rowDankai, hi.LastCol, BorderStyle.Style01)
            .Under(rowDankai, hi.DataCol, rowDankai, hi.LastCol, BorderStyle.Style01)

            '左枠
            .Left(hi.JidoRow, 2, hi.LastSumRow, 2, BorderStyle.Style01)
            '右枠
            .Right(hi.JidoRow, 3, hi.LastSumRow, 2, BorderStyle.Style01)

            ' After the colouring, the merge starts one row below the last student and one column
            ' right of LastKanten, spanning HyokaHyoteiDankai rows and columns. Example: LastRow
            ' 32, LastKanten 20 and scale 5 give a 5×5 block from row 33, column 21. It runs after
            ' the sum rows have been written.
            .SetHeaderBackColor(hi, rowKanten, rowDankai)

            'マージ中は、setvalueは使用できません
            .CellMergeEx(hi.LastRow + 1, hi.LastKanten + 1, hi.HyokaHyoteiDankai, hi.HyokaHyoteiDankai)
        End With

    End Sub

    ''' <summary>
    ''' Builds the 学習のようす column list. Saved viewpoint rows that are shown for the term are grouped
    ''' by subject, and each subject's viewpoints get consecutive columns. A 評定 column follows when
    ''' grading is enabled and not automatic, and HyokaHyoteiDankai total columns close the list.
    ''' The method also sets LastKanten, LastCol and, when any 評定 column exists, HyoteiUmu on
    ''' header.
    ''' </summary>
    Private Shared Function MakeupGakusyu(header As GakusyuHeaderInfo, TCN As TCN, prmNen As Integer, prmGaki As Integer, blnHyoteiAuto As Boolean) As List(Of GaksyuInfo)

        ' Keys are subject codes. Each value lists that subject's viewpoints in the order the
        ' saved rows arrive.
        Dim dic As New Dictionary(Of Integer, List(Of GaksyuInfo))

        Dim lstGaksyu As List(Of GaksyuInfo)
        Dim gkinfo As GaksyuInfo

        Dim savegaki As Integer = prmGaki

        ' For a yearly report the saved settings are read under term 1 instead of prmGaki.
        If header.Nenkan = 1 Then
            savegaki = 1
        End If

        '各教科の観点件数を整理
        For Each tc As TC_GAKUSYU_YOSU_SAVE In TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(savegaki)
            '学習の要素が表示対象外
            If tc.HyojiFlg <> 1 Then Continue For
            '先生区分☆として「教科担任」が「一般」の場合、TC_SENKA参照
            If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(clsCst.先生区分.一般) AndAlso _
               String.IsNullOrEmpty(DBGlobal.G_TC.L_TC_SENKA.FindData(G_Nen, tc.SubjectCd).TeacherId) Then
                ' For 一般 teachers, a subject is left out when L_TC_SENKA has no TeacherId for it
                ' in year G_Nen.
                Continue For
            End If

            lstGaksyu = Nothing
            ' The first row of a subject creates its list, and later rows of the same subject
            ' append to it.
            If Not dic.ContainsKey(tc.SubjectCd) Then
                lstGaksyu = New List(Of GaksyuInfo)
                dic.Add(tc.SubjectCd, lstGaksyu)
            Else
                lstGaksyu = dic(tc.SubjectCd)
            End If

            gkinfo = New GaksyuInfo
            gkinfo.ColType = GaksyuInfo.Enum学習のようす.観点
            gkinfo.SubjectCd = tc.SubjectCd
            gkinfo.SubjectNm = tc.SubjectNm
            gkinfo.KantenCd = tc.KantenCd
            gkinfo.KantenNm = tc.KantenNm
            lstGaksyu.Add(gkinfo)

        Next

        ' gaksyu is the flat result in column order: each subject's viewpoints, its optional 評定,
        ' then the totals.
        Dim gaksyu As New List(Of GaksyuInfo)
        ' Column numbers start at DataCol and run on across subjects without gaps.
        Dim colIndex As Integer = header.DataCol

        For Each sujtCD As Integer In dic.Keys
            Dim lstData As List(Of GaksyuInfo) = dic(sujtCD)
            ' lstData has at least one entry, because a key is added only together with its first
            ' item.
            lstData(0).StartCol = True
            For Each info As GaksyuInfo In lstData
                info.ColIndex = colIndex
                ' Before the 評定 adjustment, ColSpan on every viewpoint column is the subject's
                ' number of viewpoints.
                info.ColSpan = lstData.Count

                ' The reference comparison picks out the list's last element. It is marked LastCol
                ' unless a 評定 column follows.
                If info Is lstData(lstData.Count - 1) Then
                    info.LastCol = True
                Else
                    info.LastCol = False
                End If
                ' With grading enabled and not automatic, each subject gets one more column for
                ' 評定. Every viewpoint column's ColSpan grows by one, and none of them is marked
                ' last. Example: 3 viewpoints at columns 4–6 get ColSpan 4, and the 評定 column is
                ' 7.
                If IsHyoteiEnabled(DBGlobal.G_TC, TCN, G_TeacherKbn, G_Nen, prmGaki, sujtCD, False) AndAlso Not blnHyoteiAuto Then

                    With info
                        .ColSpan += 1
                        info.LastCol = False
                    End With
                End If

                gaksyu.Add(info)

                colIndex += 1
            Next

            ' The 評定 column is added on the same IsHyoteiEnabled check as the ColSpan change
            ' above, so the two always agree for a subject.
            If IsHyoteiEnabled(DBGlobal.G_TC, TCN, G_TeacherKbn, G_Nen, prmGaki, sujtCD, False) AndAlso Not blnHyoteiAuto Then
                Dim h As New GaksyuInfo
                h.SubjectCd = sujtCD
                h.ColType = GaksyuInfo.Enum学習のようす.評定
                h.ColIndex = colIndex
                h.ColSpan = lstData.Count + 1
                h.LastCol = True
                header.HyoteiUmu = True
                gaksyu.Add(h)
                colIndex += 1
            End If

        Next

        '合計のカラムを作成
        header.LastKanten = colIndex - 1

        ' There is one total column per level, labelled A, B, C, … by position, so
        ' HyokaHyoteiDankai must stay within 1–5 for Substring. From the fourth column on, a label
        ' is blank when its level is above HyokaDankai. Example: evaluation 3 and grading 5 give
        ' A, B, C, blank, blank.
        For n As Integer = 1 To header.HyokaHyoteiDankai
            Dim h As New GaksyuInfo
            h.ColType = GaksyuInfo.Enum学習のようす.合計
            h.ColIndex = colIndex
            h.KantenNm = "ABCDE".Substring(n - 1, 1)
            If n > header.HyokaDankai AndAlso n >= 4 Then
                h.KantenNm = String.Empty
            End If
            ' Only the final total column is marked LastCol.
            If n = header.HyokaHyoteiDankai Then
                h.LastCol = True
            End If
            gaksyu.Add(h)
            colIndex += 1
        Next

        ' Example: subject columns 4–17 and scale 5 give LastKanten 17, totals 18–22 and LastCol
        ' 22.
        header.LastCol = colIndex - 1

        Return gaksyu

    End Function

    ''' <summary>
    ''' If term 1 has RetsuSu 1, the scale comes from DetailGakki(intGaki).Dankai. Otherwise it is
    ''' the term's RetsuSu, with 2 or less raised to 3. Example: 2 gives 3, and 4 stays 4.
    ''' </summary>
    Private Shared Function GetHyokaDankai(intNen As Integer, intGaki As Integer) As Integer

        If G_Page(intNen).GAKUSYU.GakusyuRetsuSu(1) = 1 Then
            Return G_Page(intNen).GAKUSYU.GakusyuYosu.DetailGakki(intGaki).Dankai
        Else
            If G_Page(intNen).GAKUSYU.GakusyuRetsuSu(intGaki) <= 2 Then
                Return 3
            Else
                Return G_Page(intNen).GAKUSYU.GakusyuRetsuSu(intGaki)
            End If
        End If

    End Function

    ''' <summary>
    ''' The grading scale is read from the grade's HeaderKihon, so it is the same for every term.
    ''' </summary>
    Private Shared Function GetHyoteiDankai(intNen As Integer) As Integer

        Return G_Page(intNen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai

    End Function

    ''' <summary>
    ''' Fills the 生活のようす sheet. MakeupSeikatu gives one column per shown item and three total
    ''' columns labelled with the evaluation symbols. The sheet gets three sum rows under the
    ''' students, borders, and a 3×3 merge at the bottom right. Input rules for the evaluation cells
    ''' go into dic.
    ''' </summary>
    Private Shared Sub 生活のようす(xls As 通知表持出Excel, TCN As TCN, CL As CL, prmGaki As Integer, blnMask As Boolean, _
                               intSheetNo As Integer, dic As ValidationDic)

        Dim hi As New SeikatuHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            ' Nenkan comes from the SEIKATSU page's report type, separate from the one the 学習
            ' sheet uses.
            If G_Page(CL.D_CL_INFO.Nen).SEIKATSU.Report = EnumReport.年間 Then
                hi.Nenkan = 1
            Else
                hi.Nenkan = 0
            End If

            '先生氏名
            hi.SyosikiMei = DBGlobal.G_TC.L_TC_SYOSIKI.FindData(clsGlobal.G_TeacherId).SyoshikiMei

            hi.DataCol = 4

            ' Rows 3 and 4 are the heading rows, so students start at row 5.
            hi.JidoRow = 5
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            '評価記号（優・良・可など）を取得、セットする
            If G_Page(G_Nen).SEIKATSU.SeikatsuRetsuSu(prmGaki) = 1 Then
                Dim dtlGaki As TsutiSeikatuDetailGaki = G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(prmGaki)
                ' The defaults ◎, ○ and △ apply only when all three custom symbols are empty. If
                ' any one is set, all three are taken from the settings as they are, empty ones
                ' included.
                If String.IsNullOrEmpty(dtlGaki.HyokaKigo(1)) AndAlso String.IsNullOrEmpty(dtlGaki.HyokaKigo(2)) AndAlso String.IsNullOrEmpty(dtlGaki.HyokaKigo(3)) Then
                    hi.HyokaKigo3 = "◎"
                    hi.HyokaKigo2 = "○"
                    hi.HyokaKigo1 = "△"
                Else
                    hi.HyokaKigo3 = dtlGaki.HyokaKigo(3)
                    hi.HyokaKigo2 = dtlGaki.HyokaKigo(2)
                    hi.HyokaKigo1 = dtlGaki.HyokaKigo(1)
                End If

                dtlGaki = Nothing
            Else
                ' With any RetsuSu other than 1 the symbols are A, B and C.
                hi.HyokaKigo3 = "A"
                hi.HyokaKigo2 = "B"
                hi.HyokaKigo1 = "C"
            End If

            ' MakeupSeikatu reads the symbols from hi to label the total columns, so they must be
            ' set first. It also sets LastKomoku and LastCol, which WriteHeader needs.
            Dim lst As List(Of SeikatuInfo) = MakeupSeikatu(hi, TCN, CL.D_CL_INFO.Nen, prmGaki)

            xls.WriteHeader(hi.GetHeaderInfo())

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 7)

            ' There are three summary rows below the students, one per symbol.
            hi.LastSumRow = hi.LastRow + 3
            Dim rowKanten As Integer = 3
            Dim rowDankai As Integer = 4
            ' Item names go in row 3 and level labels in row 4.
            .OutputSeikatuKomoku(hi, lst, rowKanten, rowDankai)

            'プレビュー用
            .OutputJido(CL, hi, blnMask)
            ' The evaluation cells register their validation under intSheetNo.
            .OutputSeikatuHyoka(hi, CL, lst, prmGaki, intSheetNo, dic)

            '合計行
            .OutputSeikatuSumRow(hi, lst)

            ' The print date is written at column 14, right-aligned.
            .OutputPrintDate(hi, 14, HorizontalAlignment.Right)
            .Over(rowKanten, hi.DataCol, rowKanten, hi.LastCol, BorderStyle.Style01)
            .Over(rowDankai, hi.DataCol, rowDankai, hi.LastCol, BorderStyle.Style01)
            .Under(rowDankai, hi.DataCol, rowDankai, hi.LastCol, BorderStyle.Style01)

            '左枠
            .Left(hi.JidoRow, 2, hi.LastSumRow, 2, BorderStyle.Style01)
            '右枠
            .Right(hi.JidoRow, 3, hi.LastSumRow, 2, BorderStyle.Style01)

            ' The following merge covers 3 rows by 3 columns. It starts one row below the last
            ' student and one column after LastKomoku, matching the three sum rows and the three
            ' total columns.
            .SetHeaderBackColor(hi, rowKanten, rowDankai)

            'マージ中は、setvalueは使用できません
            .CellMergeEx(hi.LastRow + 1, hi.LastKomoku + 1, 3, 3)
        End With

    End Sub

    ''' <summary>
    ''' Builds the 生活のようす column list: one evaluation column per saved item shown for the term, then
    ''' three total columns. It sets LastKomoku and LastCol on header.
    ''' </summary>
    Private Shared Function MakeupSeikatu(header As SeikatuHeaderInfo, TCN As TCN, prmNen As Integer, prmGaki As Integer) As List(Of SeikatuInfo)

        Dim info As SeikatuInfo

        Dim seikatu As New List(Of SeikatuInfo)
        ' Columns are numbered from DataCol with no gaps.
        Dim colIndex As Integer = header.DataCol

        '表示中の前期・後期・年間を調査する
        Dim savegaki As Integer = prmGaki
        ' For a yearly report the saved items are read under term 1.
        If header.Nenkan = 1 Then
            savegaki = 1
        End If

        '各生活項目の評価を取得
        For Each tc As TC_SEIKATSU_YOSU_SAVE In TCN.L_TC_SEIKATSU_YOSU_SAVE.FindList(savegaki)

            '学習の要素が表示対象外
            If tc.HyojiFlg <> 1 Then Continue For

            ' Each shown item takes the next column in saved order, and RenNo keeps the link to
            ' the saved item.
            info = New SeikatuInfo
            info.ColType = SeikatuInfo.Enum生活のようす.評価
            info.ColIndex = colIndex
            info.RenNo = tc.RenNo
            info.KomokuNm = tc.Komoku
            seikatu.Add(info)
            colIndex += 1
        Next

        ' Example: 6 shown items from column 4 give LastKomoku 9, and after the three totals
        ' LastCol 12.
        header.LastKomoku = colIndex - 1

        ' At least one item must have HyojiFlg 1; with none, seikatu is empty and index 0 throws.
        ' Only the first item carries the ColSpan.
        seikatu(0).ColSpan = seikatu.Count

        ' The total columns come in the order HyokaKigo3, 2, 1. The reader skips these three by
        ' stopping at LastCol - 3.
        For n As Integer = 1 To 3
            Dim h As New SeikatuInfo
            h.ColType = SeikatuInfo.Enum生活のようす.合計
            h.ColIndex = colIndex
            Select Case n
                Case 1
                    h.KomokuNm = header.HyokaKigo3
                Case 2
                    h.KomokuNm = header.HyokaKigo2
                Case 3
                    h.KomokuNm = header.HyokaKigo1
            End Select
            seikatu.Add(h)
            colIndex += 1
        Next

        header.LastCol = colIndex - 1

        Return seikatu


    End Function

    ''' <summary>
    ''' Writes three free-text columns, 4 to 6, for each student from that student's JD_AYUMI_JIDO
    ''' record for the term. No validation rules are added, so dic is not taken.
    ''' </summary>
    Private Shared Sub 総合的な学習の時間の記録(xls As 通知表持出Excel, _
                                  CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer)

        ' GaikokugoHeaderInfo serves as the header type for this sheet and for several other
        ' single-table sheets of the 通知表.
        Dim hi As New GaikokugoHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            ' There is one heading row (3), students start at row 4, and the data columns are
            ' fixed at 4–6.
            hi.JidoRow = 4
            hi.LastCol = 6
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            Dim prmRowKokyo As Integer = 3

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0


            ' The last argument here is 5, while the wider sheets pass 7.
            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 5)

            'プレビュー用
            .OutputJido(CL, hi, blnMask)

            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                ' The record is looked up by student and by hi.Gaki.
                Dim tc As JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(jd.JidoId, hi.Gaki)
                .SetValue(iRow, 4, tc.Sougou)
                .SetValue(iRow, 5, tc.SKanten)
                .SetValue(iRow, 6, tc.SHyouka)

                ' Wrapping is set on all three text cells, so long text stays inside the column.
                .WrapText(iRow, 4) = True
                .WrapText(iRow, 5) = True
                .WrapText(iRow, 6) = True

                ' Students with TenFlg = 1 keep every cell locked. All other students get the
                ' three text cells unlocked for input.
                If jd.TenFlg <> 1 Then
                    .Locked(iRow, 4) = False
                    .Locked(iRow, 5) = False
                    .Locked(iRow, 6) = False
                End If

                iRow += 1
            Next

            ' Columns 3 and 6 get Style01 right edges and the inner columns 4 and 5 get Style02,
            ' so only the outer frame is drawn in Style01.
            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            .Right(hi.JidoRow, 4, hi.LastRow, 4, BorderStyle.Style02)
            .Right(hi.JidoRow, 5, hi.LastRow, 5, BorderStyle.Style02)
            .Right(hi.JidoRow, 6, hi.LastRow, 6, BorderStyle.Style01)

            .OutputPrintDate(hi, 6, HorizontalAlignment.Right)

            .SetHeaderBackColor(hi, prmRowKokyo, prmRowKokyo)
        End With

    End Sub

    ''' <summary>
    ''' Writes the 外国語活動 sheet. From grade 5 each of the three areas shows only its input column.
    ''' Below grade 5 each area has a read-only column of hojobo values beside its input column, and
    ''' column 10 takes input in both layouts.
    ''' </summary>
    Private Shared Sub 外国語活動の記録(xls As 通知表持出Excel, _
                              CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer)

        Dim hi As New GaikokugoHeaderInfo(CL, prmGaki)

        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 4
            ' Columns run from 4 to 10 in both layouts.
            hi.LastCol = 10
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            Dim prmRowKokyo As Integer = 3

            'A.Bを自動高さ幅調整（幅０に収縮）
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 7)

            ' From grade 5, columns 4, 6 and 8 are hidden and the titles go over 5, 7 and 9. Below
            ' grade 5, each title is merged over its pair of columns, and columns 4, 6 and 8 are
            ' filled from the hojobo values.
            If CL.D_CL_INFO.Nen >= 5 Then
                .Width(1, 4) = 0
                .Width(1, 6) = 0
                .Width(1, 8) = 0

                ' The three titles come from details 0 to 2 of the grade's SEIKATSU.Gaikokugo
                ' settings.
                .SetValue(prmRowKokyo, 5, G_Page(CL.D_CL_INFO.Nen).SEIKATSU.Gaikokugo.Detail(0).Title)
                .SetValue(prmRowKokyo, 7, G_Page(CL.D_CL_INFO.Nen).SEIKATSU.Gaikokugo.Detail(1).Title)
                .SetValue(prmRowKokyo, 9, G_Page(CL.D_CL_INFO.Nen).SEIKATSU.Gaikokugo.Detail(2).Title)

                ' The outer and pair lines are the same in both layouts: the right edges of
                ' columns 3, 5, 7, 9 and 10.
                .Right(prmRowKokyo, 3, hi.LastRow, 3, BorderStyle.Style01)
                .Right(prmRowKokyo, 5, hi.LastRow, 5, BorderStyle.Style01)
                .Right(prmRowKokyo, 7, hi.LastRow, 7, BorderStyle.Style01)
                .Right(prmRowKokyo, 9, hi.LastRow, 9, BorderStyle.Style01)
                .Right(prmRowKokyo, 10, hi.LastRow, 10, BorderStyle.Style01)
            Else

                .SetValue(prmRowKokyo, 4, G_Page(CL.D_CL_INFO.Nen).SEIKATSU.Gaikokugo.Detail(0).Title)
                .SetValue(prmRowKokyo, 6, G_Page(CL.D_CL_INFO.Nen).SEIKATSU.Gaikokugo.Detail(1).Title)
                .SetValue(prmRowKokyo, 8, G_Page(CL.D_CL_INFO.Nen).SEIKATSU.Gaikokugo.Detail(2).Title)

                ' Each title is merged over 1 row and 2 columns: 4–5, 6–7 and 8–9.
                .CellMergeEx(prmRowKokyo, 4, 1, 2)
                .CellMergeEx(prmRowKokyo, 6, 1, 2)
                .CellMergeEx(prmRowKokyo, 8, 1, 2)


                .Right(prmRowKokyo, 3, hi.LastRow, 3, BorderStyle.Style01)
                .Right(prmRowKokyo, 5, hi.LastRow, 5, BorderStyle.Style01)
                .Right(prmRowKokyo, 7, hi.LastRow, 7, BorderStyle.Style01)
                .Right(prmRowKokyo, 9, hi.LastRow, 9, BorderStyle.Style01)
                .Right(prmRowKokyo, 10, hi.LastRow, 10, BorderStyle.Style01)

                ' The Style02 lines between the two columns of each pair start at row 4, under the
                ' merged titles.
                .Right(prmRowKokyo + 1, 4, hi.LastRow, 4, BorderStyle.Style02)
                .Right(prmRowKokyo + 1, 6, hi.LastRow, 6, BorderStyle.Style02)
                .Right(prmRowKokyo + 1, 8, hi.LastRow, 8, BorderStyle.Style02)

            End If

            'プレビュー用
            .OutputJido(CL, hi, blnMask)

            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                Dim tc As JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(jd.JidoId, hi.Gaki)
                ' Input goes to columns 5, 7, 9 and 10 in both layouts.
                .SetValue(iRow, 5, tc.Language)
                .SetValue(iRow, 7, tc.LKanten)
                .SetValue(iRow, 9, tc.LHyouka)
                .SetValue(iRow, 10, tc.LSyoken)

                .WrapText(iRow, 5) = True
                .WrapText(iRow, 7) = True
                .WrapText(iRow, 9) = True
                .WrapText(iRow, 10) = True

                ' The same TenFlg rule applies: these four cells are unlocked only for students
                ' without TenFlg 1.
                If jd.TenFlg <> 1 Then
                    .Locked(iRow, 5) = False
                    .Locked(iRow, 7) = False
                    .Locked(iRow, 9) = False
                    .Locked(iRow, 10) = False
                End If

                If CL.D_CL_INFO.Nen < 5 Then
                    ' These cells show the hojobo evaluation for reference and are never unlocked,
                    ' so only columns 5, 7, 9 and 10 take input.
                    .SetValue(iRow, 4, CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(hi.Gaki, jd.JidoId, 14, ComShare.clsUtil.GetKanten(11, 0)).Hyoka) '← 11）
                    .SetValue(iRow, 6, CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(hi.Gaki, jd.JidoId, 14, ComShare.clsUtil.GetKanten(12, 0)).Hyoka) ' ← 12）
                    .SetValue(iRow, 8, CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(hi.Gaki, jd.JidoId, 14, ComShare.clsUtil.GetKanten(13, 0)).Hyoka) ' ← 13）

                    ' The same colour is used on the 教科別所見 item cells that are left locked.
                    .BackColor(iRow, 4) = CType(1879048218, xlColor)
                    .BackColor(iRow, 6) = CType(1879048218, xlColor)
                    .BackColor(iRow, 8) = CType(1879048218, xlColor)
                End If

                iRow += 1
            Next

            ' The print date is written at column 10.
            .OutputPrintDate(hi, 10, HorizontalAlignment.Right)

            .SetHeaderBackColor(hi, prmRowKokyo, prmRowKokyo)
        End With

    End Sub

    ''' <summary>
    ''' Writes one wrapped text column (4) per student from DotokuSyoken, unlocked by the TenFlg
    ''' rule.
    ''' </summary>
    Private Shared Sub 道徳(xls As 通知表持出Excel, _
                              CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer)

        Dim hi As New GaikokugoHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 4
            ' LastCol equals DataCol, because this sheet has a single data column.
            hi.LastCol = 4
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            Dim prmRowKokyo As Integer = 3

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0


            ' OutputTitleEx takes the pattern without a trailing number. The leading full-width
            ' spaces are part of the title text.
            .OutputTitleEx("　　　　　　{C}　{G}", Nothing, CL, prmGaki, String.Empty)

            'プレビュー用
            .OutputJido(CL, hi, blnMask)
            ' Students fill rows from 4, one per entry of L_JD_BASE in list order, which must
            ' match the order OutputJido writes.
            Dim iRow = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                Dim tc As JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(jd.JidoId, hi.Gaki)
                .SetValue(iRow, 4, tc.DotokuSyoken)
                .WrapText(iRow, 4) = True
                If jd.TenFlg <> 1 Then
                    .Locked(iRow, 4) = False
                End If
                iRow += 1
            Next

            ' The right edges of column 3 and of the single data column frame the text column.
            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            .Right(hi.JidoRow, hi.LastCol, hi.LastRow, hi.LastCol, BorderStyle.Style01)

            .OutputPrintDate(hi, 5, HorizontalAlignment.Right)

            .SetHeaderBackColor(hi, prmRowKokyo, prmRowKokyo)
        End With

    End Sub

    ''' <summary>
    ''' Uses the same single-column layout as 道徳, filled from Syoken.
    ''' </summary>
    Private Shared Sub 総合所見(xls As 通知表持出Excel, _
                              CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer)

        Dim hi As New GaikokugoHeaderInfo(CL, prmGaki)

        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 4
            hi.LastCol = 4
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            Dim prmRowKokyo As Integer = 3

            'A.Bを自動高さ幅調整（幅０に収縮）
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            ' Only the run of leading spaces in the title differs from 道徳.
            .OutputTitleEx("　　　　　　　　　　{C}　{G}", Nothing, CL, prmGaki, String.Empty)

            'プレビュー用
            .OutputJido(CL, hi, blnMask)

            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                Dim tc As JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(jd.JidoId, hi.Gaki)
                ' Each student's Syoken goes into column 4 of that student's row.
                .SetValue(iRow, 4, tc.Syoken)
                .WrapText(iRow, 4) = True
                If jd.TenFlg <> 1 Then
                    .Locked(iRow, 4) = False
                End If
                iRow += 1
            Next


            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            .Right(hi.JidoRow, hi.LastCol, hi.LastRow, hi.LastCol, BorderStyle.Style01)

            .OutputPrintDate(hi, 5, HorizontalAlignment.Right)

            .SetHeaderBackColor(hi, prmRowKokyo, prmRowKokyo)

        End With

    End Sub

    ''' <summary>
    ''' Writes the 教科別所見 sheet with two columns per saved subject, item text then evaluation text.
    ''' Subject names are merged over each pair in row 3, and row 4 labels the pair. Whether item
    ''' text is per student or shared depends on KobetuOption.
    ''' </summary>
    Private Shared Sub 教科別所見(xls As 通知表持出Excel, TCN As TCN, CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer)

        ' TokugakuHeaderInfo carries KobetuOption, Nenkan and the teacher name for this sheet.
        Dim hi As New TokugakuHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            '先生氏名
            hi.SyosikiMei = DBGlobal.G_TC.L_TC_SYOSIKI.FindData(clsGlobal.G_TeacherId).SyoshikiMei

            hi.DataCol = 4

            ' Row 3 holds subject names and row 4 the 評価項目 and 評価内容 labels, so students start at
            ' row 5.
            hi.JidoRow = 5
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            If G_Page(CL.D_CL_INFO.Nen).GAKUSYU.Report = EnumReport.年間 Then
                hi.Nenkan = 1
            Else
                hi.Nenkan = 0
            End If

            ' KobetuOption is read from the TokuGakuYosu header settings of the 学習 page.
            If G_Page(CL.D_CL_INFO.Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption Then
                hi.KobetuOption = 1
            Else
                hi.KobetuOption = 0
            End If

            ' For a yearly report the subject list is read under term 1.
            Dim saveGaki As Integer = prmGaki
            If hi.Nenkan = 1 Then
                saveGaki = 1
            End If

            '教科数取得
            Dim lst As List(Of TC_TOKUGAKU_YOSU_SAVE) = TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindList(saveGaki)

            ' Each subject takes two columns. Example: 6 subjects give columns 4–15.
            hi.LastCol = hi.DataCol + lst.Count * 2 - 1

            ' WriteHeader runs after LastCol and KobetuOption are set.
            xls.WriteHeader(hi.GetHeaderInfo())

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 5)

            ' row is heading row 3, and row + 1 is the label row 4.
            Dim row As Integer = 3

            ' The widths of the first pair are copied to every pair, so only columns 4 and 5 need
            ' sizing in the sheet.
            Dim w1 As Single = .Width(1, hi.DataCol)
            Dim w2 As Single = .Width(1, hi.DataCol + 1)

            ' col advances two columns per subject, in the same order as the student loop further
            ' down.
            Dim col As Integer = hi.DataCol
            For Each tok As TC_TOKUGAKU_YOSU_SAVE In TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindList(saveGaki)
                .Width(1, col + 0) = w1
                .Width(1, col + 1) = w2

                ' Row 1 of each subject's first column holds the subject code. That row has zero
                ' height.
                .SetValue(1, col + 0, tok.SubjectCd)
                .SetValue(row + 0, col + 0, tok.SubjectNm2)
                ' The subject name is merged across its two columns in row 3.
                .CellMergeEx(row + 0, col + 0, 1, 2)

                .HorizontalAlignment(row + 0, col + 0) = HorizontalAlignment.Center
                .VerticalAlignment(row + 0, col + 0) = VerticalAlignment.Center

                .SetValue(row + 1, col + 0, "評価項目")
                .HorizontalAlignment(row + 1, col + 0) = HorizontalAlignment.Center
                .VerticalAlignment(row + 1, col + 0) = VerticalAlignment.Center

                .SetValue(row + 1, col + 1, "評価内容")
                .HorizontalAlignment(row + 1, col + 1) = HorizontalAlignment.Center
                .VerticalAlignment(row + 1, col + 1) = VerticalAlignment.Center

                ' A Style02 line separates item from content starting at row 4, below the merged
                ' name. A Style01 line after the content column closes the subject from row 3.
                .Right(row + 1, col + 0, hi.LastRow, col + 0, BorderStyle.Style02)
                .Right(row + 0, col + 1, hi.LastRow, col + 1, BorderStyle.Style01)

                col += 2
            Next

            'プレビュー用
            .OutputJido(CL, hi, blnMask)
            Dim iRow As Integer = hi.JidoRow
            ' For each student the subjects are walked again in the same order as the heading
            ' loop, so each value lands under its subject's heading.
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                col = hi.DataCol
                For Each tok As TC_TOKUGAKU_YOSU_SAVE In TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindList(saveGaki)

                    ' The evaluation record is read with prmGaki, while the subject list comes
                    ' from saveGaki.
                    Dim soubo As JD_AYUMI_TOKUGAKU = CL.L_JD_AYUMI_TOKUGAKU.FindData(jd.JidoId, prmGaki, tok.SubjectCd)
                    ' With KobetuOption, each student's own item text is shown and unlocked.
                    ' Otherwise the shared item from the settings fills every row and stays
                    ' locked.
                    If hi.KobetuOption = 1 Then
                        .SetValue(iRow, col + 0, soubo.Komoku)
                        If jd.TenFlg <> 1 Then
                            .Locked(iRow, col + 0) = False
                        End If
                    Else
                        .SetValue(iRow, col + 0, tok.Komoku)
                        .BackColor(iRow, col + 0) = CType(1879048218, xlColor)
                    End If

                    .HorizontalAlignment(iRow, col + 0) = HorizontalAlignment.Left
                    .VerticalAlignment(iRow, col + 0) = VerticalAlignment.Top
                    .WrapText(iRow, col + 0) = True

                    ' The evaluation text goes to the second column of the pair in both modes and
                    ' is unlocked under the TenFlg rule.
                    .SetValue(iRow, col + 1, soubo.Hyoka)
                    .HorizontalAlignment(iRow, col + 1) = HorizontalAlignment.Left
                    .VerticalAlignment(iRow, col + 1) = VerticalAlignment.Top
                    .WrapText(iRow, col + 1) = True
                    If jd.TenFlg <> 1 Then
                        .Locked(iRow, col + 1) = False
                    End If

                    col += 2
                Next
                iRow += 1
            Next

            ' The lines over row 3, under row 3 and under row 4 frame the heading rows from
            ' DataCol to LastCol.
            .Over(row + 0, hi.DataCol, row, hi.LastCol, BorderStyle.Style01)
            .Under(row + 0, hi.DataCol, row, hi.LastCol, BorderStyle.Style02)
            .Under(row + 1, hi.DataCol, row, hi.LastCol, BorderStyle.Style01)

            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            .OutputPrintDate(hi, 6, HorizontalAlignment.Right)
            ' The header colouring covers rows 3–4.
            .SetHeaderBackColor(hi, row, row + 1)
        End With

    End Sub

    ''' <summary>
    ''' Uses the single-column layout, filled from KoryuSyoken.
    ''' </summary>
    Private Shared Sub 交流学級担任からの所見(xls As 通知表持出Excel, _
                                CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer)

        Dim hi As New GaikokugoHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 4
            hi.LastCol = 4
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            Dim prmRowKokyo As Integer = 3

            'A.Bを自動高さ幅調整（幅０に収縮）
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitleEx("　　　{C}　{G}", Nothing, CL, prmGaki, String.Empty)

            'プレビュー用
            .OutputJido(CL, hi, blnMask)

            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                Dim tc As JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(jd.JidoId, hi.Gaki)
                ' The text is wrapped and unlocked under the same TenFlg rule as the other
                ' single-column sheets.
                .SetValue(iRow, 4, tc.KoryuSyoken)
                .WrapText(iRow, 4) = True
                If jd.TenFlg <> 1 Then
                    .Locked(iRow, 4) = False
                End If
                iRow += 1
            Next


            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            .Right(hi.JidoRow, hi.LastCol, hi.LastRow, hi.LastCol, BorderStyle.Style01)

            .OutputPrintDate(hi, 5, HorizontalAlignment.Right)

            .SetHeaderBackColor(hi, prmRowKokyo, prmRowKokyo)
        End With

    End Sub

    ''' <summary>
    ''' Writes one column for each enabled spare item among 1–10, in item order. Each student cell
    ''' is unlocked under the TenFlg rule and gets a 10-character limit in dic.
    ''' </summary>
    Private Shared Sub 予備項目小(xls As 通知表持出Excel, TCN As TCN, CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer, dic As ValidationDic)

        Dim hi As New GaikokugoHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 4
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1


            ' FindData takes no arguments here. Its YobiFlag(1..10) decides which items appear.
            Dim tc As TC_AYUMI_YOBI = TCN.L_TC_AYUMI_YOBI.FindData()
            Dim lstYobi As New List(Of Integer)
            ' Only items 1–10 with YobiFlag 1 get a column, in item order. With none, LastCol
            ' becomes 3 and the header borders below are skipped.
            For ii As Integer = 1 To 10
                If tc.YobiFlag(ii) = 1 Then
                    lstYobi.Add(ii)
                End If
            Next

            ' Example: items 2, 5 and 7 enabled give columns 4–6 and LastCol 6.
            hi.LastCol = hi.DataCol + lstYobi.Count - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            Dim prmRowKokyo As Integer = 3

            'A.Bを自動高さ幅調整（幅０に収縮）
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 5)
            Dim col As Integer = hi.DataCol
            For Each num As Integer In lstYobi
                ' Row 1 keeps the item number for the column. The visible heading is in row 3.
                .SetValue(1, col, num)
                ' Row 3 headings come from G_Yobi for the grade, the term and the item number.
                .SetValue(prmRowKokyo, col, G_Yobi(CL.D_CL_INFO.Nen).Gakki(prmGaki).YobiDetail(num).Komoku)

                col += 1
            Next

            'プレビュー用
            .OutputJido(CL, hi, blnMask)

            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                col = hi.DataCol
                For Each num As Integer In lstYobi
                    ' The student's record is looked up again for every item column.
                    Dim jdAyumi As JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(jd.JidoId, hi.Gaki)
                    .SetValue(iRow, col, jdAyumi.YobiValue(num))

                    If jd.TenFlg <> 1 Then
                        ' Input is limited to 10 characters. Validation keys are intSheetNo + 1,
                        ' so they count sheets from 1, and the other sheets follow the same rule.
                        dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.文字数上限, iRow, col, 10))
                        .Locked(iRow, col) = False
                    End If
                    ' The column lines are drawn inside the student loop, so each student's pass
                    ' redraws the same full-height lines. With no students no column line is
                    ' drawn.
                    If col = hi.LastCol Then
                        .Right(prmRowKokyo, col, hi.LastRow, col, BorderStyle.Style01)
                    Else
                        .Right(prmRowKokyo, col, hi.LastRow, col, BorderStyle.Style02)
                    End If

                    col += 1
                Next
                iRow += 1
            Next

            If lstYobi.Count > 0 Then
                .Over(prmRowKokyo, hi.DataCol, prmRowKokyo, hi.LastCol, BorderStyle.Style01)
                .Under(prmRowKokyo, hi.DataCol, prmRowKokyo, hi.LastCol, BorderStyle.Style01)
            End If

            ' The right edge of column 3 runs from the first to the last student row.
            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            .OutputPrintDate(hi, 8, HorizontalAlignment.Right)
            .SetHeaderBackColor(hi, prmRowKokyo, prmRowKokyo)
        End With

    End Sub

    ''' <summary>
    ''' Writes the spare items 11–20 as ten wrapped text columns (4–13). Cells are unlocked under
    ''' the TenFlg rule, and no validation rule is added.
    ''' </summary>
    Private Shared Sub 予備項目記(xls As 通知表持出Excel, _
                              CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer)

        Dim hi As New GaikokugoHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 4
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1
            ' LastCol is fixed at DataCol + 9, ten columns whatever the settings say.
            hi.LastCol = hi.DataCol + 9

            xls.WriteHeader(hi.GetHeaderInfo())

            Dim prmRowKokyo As Integer = 3

            'A.Bを自動高さ幅調整（幅０に収縮）
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            ' The last argument here is 6.
            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 6)

            Dim col As Integer = hi.DataCol

            ' Items 11 to 20 always get a column each, so LastCol is DataCol + 9 = 13.
            For num As Integer = 11 To 20
                ' Row 1 holds the item number above each column, in the zero-height row.
                .SetValue(1, col, num)
                .SetValue(prmRowKokyo, col, G_Yobi(CL.D_CL_INFO.Nen).Gakki(prmGaki).YobiDetail(num).Komoku)
                .HorizontalAlignment(prmRowKokyo, col) = HorizontalAlignment.Center
                col += 1
            Next


            'プレビュー用
            .OutputJido(CL, hi, blnMask)

            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                col = hi.DataCol
                ' The inner loop walks the same 11–20 range as the heading loop, so each value
                ' sits under its heading.
                For num As Integer = 11 To 20
                    Dim tc As JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(jd.JidoId, hi.Gaki)
                    .SetValue(iRow, col, tc.YobiValue(num))
                    .WrapText(iRow, col) = True
                    If jd.TenFlg <> 1 Then
                        .Locked(iRow, col) = False
                    End If

                    If col = hi.LastCol Then
                        .Right(prmRowKokyo, col, hi.LastRow, col, BorderStyle.Style01)
                    Else
                        .Right(prmRowKokyo, col, hi.LastRow, col, BorderStyle.Style02)
                    End If

                    col += 1
                Next
                iRow += 1
            Next

            .Over(prmRowKokyo, hi.DataCol, prmRowKokyo, hi.LastCol, BorderStyle.Style01)
            .Under(prmRowKokyo, hi.DataCol, prmRowKokyo, hi.LastCol, BorderStyle.Style01)

            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            ' The print date is placed at LastCol, column 13.
            .OutputPrintDate(hi, hi.LastCol, HorizontalAlignment.Right)
            .SetHeaderBackColor(hi, prmRowKokyo, prmRowKokyo)
        End With

    End Sub

    ''' <summary>
    ''' Uses the single-column layout, filled from GSyoken.
    ''' </summary>
    Private Shared Sub 学習所見(xls As 通知表持出Excel, _
                              CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer)

        Dim hi As New GaikokugoHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 4
            hi.LastCol = 4
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            Dim prmRowKokyo As Integer = 3

            'A.Bを自動高さ幅調整（幅０に収縮）
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitleEx("　　　　　　　　　　{C}　{G}", Nothing, CL, prmGaki, String.Empty)

            'プレビュー用
            .OutputJido(CL, hi, blnMask)

            Dim iRow = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                Dim tc As JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(jd.JidoId, hi.Gaki)
                ' Each student's GSyoken goes into column 4, wrapped, and is unlocked under the
                ' TenFlg rule.
                .SetValue(iRow, 4, tc.GSyoken)
                .WrapText(iRow, 4) = True
                If jd.TenFlg <> 1 Then
                    .Locked(iRow, 4) = False
                End If
                iRow += 1
            Next


            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            .Right(hi.JidoRow, hi.LastCol, hi.LastRow, hi.LastCol, BorderStyle.Style01)

            .OutputPrintDate(hi, 5, HorizontalAlignment.Right)

            .SetHeaderBackColor(hi, prmRowKokyo, prmRowKokyo)
        End With

    End Sub

    ''' <summary>
    ''' Writes four item and evaluation pairs (columns 4–11) and a comment column (12) per student
    ''' from JD_INFO for prmGaki. Choice lists from L_TC_KOMOKU and evaluation rules are added to
    ''' dic for every student without TenFlg 1.
    ''' </summary>
    Private Shared Sub 特別活動の記録(xls As 通知表持出Excel, _
                               TCN As TCN, CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer, dic As ValidationDic)

        Dim hi As New GaikokugoHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            ' Rows 3 and 4 are the header, so students start at row 5.
            hi.JidoRow = 5
            hi.LastCol = 12
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            ' One choice list per item column, gathered from the Gkatsu, Jkatsu, Ckatsu and Gyoji
            ' fields of every L_TC_KOMOKU row.
            Dim lstGkatsu As New List(Of String)
            Dim lstJkatsu As New List(Of String)
            Dim lstCkatsu As New List(Of String)
            Dim lstGyoji As New List(Of String)

            ' The choice lists for the four item columns come from the settings, with empty
            ' entries skipped. The same list is added again for each student row.
            For Each tckomoku As TC_KOMOKU In TCN.TC.L_TC_KOMOKU.LIST
                If Not String.IsNullOrEmpty(tckomoku.Gkatsu) Then
                    lstGkatsu.Add(tckomoku.Gkatsu)
                End If

                If Not String.IsNullOrEmpty(tckomoku.Jkatsu) Then
                    lstJkatsu.Add(tckomoku.Jkatsu)
                End If

                If Not String.IsNullOrEmpty(tckomoku.Ckatsu) Then
                    lstCkatsu.Add(tckomoku.Ckatsu)
                End If

                If Not String.IsNullOrEmpty(tckomoku.Gyoji) Then
                    lstGyoji.Add(tckomoku.Gyoji)
                End If
            Next

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 5)

            'プレビュー用
            .OutputJido(CL, hi, blnMask)
            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                Dim data As JD_INFO = CL.L_JD_INFO.FindData(prmGaki, jd.JidoId)

                ' The pairs are Gkatsu/GkatsuM at 4–5, Jkatsu/JkatsuM at 6–7, Ckatsu/CkatsuM at
                ' 8–9 and Gyoji/GyojiM at 10–11, with TSyoken at 12.
                .SetValue(iRow, 4, data.Gkatsu)
                .SetValue(iRow, 5, data.GkatsuM)
                .SetValue(iRow, 6, data.Jkatsu)
                .SetValue(iRow, 7, data.JkatsuM)
                .SetValue(iRow, 8, data.Ckatsu)
                .SetValue(iRow, 9, data.CkatsuM)
                .SetValue(iRow, 10, data.Gyoji)
                .SetValue(iRow, 11, data.GyojiM)
                .SetValue(iRow, 12, data.TSyoken)
                .WrapText(iRow, 12) = True

                ' Item columns 4, 6, 8 and 10 get a choice list. The evaluation column next to
                ' each gets the 特別活動評価 rule. Column 12 is free text with no rule.
                If jd.TenFlg <> 1 Then
                    ' Each list is joined with commas. Example: entries 学級委員 and 図書委員 give
                    ' "学級委員,図書委員". An empty list gives an empty string.
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動項目, iRow, 4, String.Join(",", lstGkatsu.ToArray)))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動項目, iRow, 6, String.Join(",", lstJkatsu.ToArray)))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動項目, iRow, 8, String.Join(",", lstCkatsu.ToArray)))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動項目, iRow, 10, String.Join(",", lstGyoji.ToArray)))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動評価, iRow, 5, String.Empty))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動評価, iRow, 7, String.Empty))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動評価, iRow, 9, String.Empty))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動評価, iRow, 11, String.Empty))

                    .Locked(iRow, 4) = False
                    .Locked(iRow, 5) = False
                    .Locked(iRow, 6) = False
                    .Locked(iRow, 7) = False
                    .Locked(iRow, 8) = False
                    .Locked(iRow, 9) = False
                    .Locked(iRow, 10) = False
                    .Locked(iRow, 11) = False
                    .Locked(iRow, 12) = False
                End If
                iRow += 1
            Next

            ' Style02 lines follow each item column and Style01 lines follow each evaluation
            ' column, so each pair reads as one unit.
            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            .Right(hi.JidoRow, 4, hi.LastRow, 4, BorderStyle.Style02)
            .Right(hi.JidoRow, 5, hi.LastRow, 5, BorderStyle.Style01)
            .Right(hi.JidoRow, 6, hi.LastRow, 6, BorderStyle.Style02)
            .Right(hi.JidoRow, 7, hi.LastRow, 7, BorderStyle.Style01)
            .Right(hi.JidoRow, 8, hi.LastRow, 8, BorderStyle.Style02)
            .Right(hi.JidoRow, 9, hi.LastRow, 9, BorderStyle.Style01)
            .Right(hi.JidoRow, 10, hi.LastRow, 10, BorderStyle.Style02)
            .Right(hi.JidoRow, 11, hi.LastRow, 11, BorderStyle.Style01)
            .Right(hi.JidoRow, 12, hi.LastRow, 12, BorderStyle.Style01)
            .OutputPrintDate(hi, 6, HorizontalAlignment.Right)
            ' The header colouring covers rows 3–4.
            .SetHeaderBackColor(hi, 3, 4)
        End With

    End Sub

    ''' <summary>
    ''' 指導要録の出力を行います。
    ''' </summary>
    Public Shared Function 指導要録出力(f As Form, TCN As TCN, CL As CL, prmGaki As Integer, blnMask As Boolean, _
                               blnHyoteiAuto As Boolean, bln1Waku As Boolean) As Boolean

        Dim strFile As String = String.Empty
        ' Term 9 names the file 【年間】 instead of looking up a term name.
        If prmGaki = 9 Then
            ' Example: Nen 6, Kumi 1 and prmGaki 9 give "6年1組_指導要録【年間】.xlsx".
            strFile = CL.D_CL_INFO.Nen & "年" & CL.D_CL_INFO.Kumi & "組_指導要録【年間】.xlsx"
        Else
            strFile = CL.D_CL_INFO.Nen & "年" & CL.D_CL_INFO.Kumi & "組_指導要録【" & _
                DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, prmGaki).NmGaki & "】.xlsx"
        End If
        ' The path chosen here is used for writing and then for the validation pass.
        Dim strFileName As String = clsUtil.ExcelSaveFileDialog(f, "RW指導要録.xlsx", strFile)

        If String.IsNullOrEmpty(strFileName) Then Return False

        f.Owner.Cursor = Cursors.WaitCursor

        ' The 指導要録 writer type selects the overloads with 指導要録持出Excel, not the 通知表 ones with the
        ' same names.
        Dim xls As New 指導要録持出Excel
        Dim dv As ValidationDic
        With xls
            .OpenBook(strFileName, String.Empty)

            '入力規則を設定する辞書
            dv = New ValidationDic

            評価評定(xls, TCN, CL, prmGaki, blnMask, blnHyoteiAuto, 0, dv)

            ' Same rule as in 通知表出力: only teachers of type 通常 keep sheets 1–7. For other types
            ' only 評価評定 is left.
            If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(clsCst.先生区分.通常) Then
                総合的な学習の時間の記録(xls, CL, prmGaki, blnMask, 1)
                外国語活動の記録(xls, CL, prmGaki, blnMask, 2)
                道徳(xls, CL, prmGaki, blnMask, 3)
                行動の記録(xls, CL, prmGaki, blnMask, 4, dv)
                総合所見(xls, CL, prmGaki, blnMask, 5)

                ' The single-box layout is written into sheet 6 and the eight-column layout into
                ' sheet 7.
                If bln1Waku Then
                    教科別所見(xls, CL, blnMask, bln1Waku, 6)
                Else
                    教科別所見(xls, CL, blnMask, bln1Waku, 7)
                End If

                ' Sheets 6 and 7 both hold a 教科別所見 layout. The one just filled is kept and the
                ' other is deleted. With bln1Waku, sheet 7 goes. Otherwise sheet 6 goes and the
                ' filled sheet moves down to 6. Either way the sheet that was at 8 ends at index
                ' 7, which is the index passed to 特別活動の記録 next and the index 指導要録読込 reads as
                ' 特別活動の記録.
                If bln1Waku Then
                    .DeleteSheet(7, 1)
                Else
                    .DeleteSheet(6, 1)
                End If

                特別活動の記録(xls, TCN, CL, prmGaki, blnMask, 7, dv)

            Else
                ' For other teacher types everything after sheet 0 is removed, leaving only 評価評定.
                .DeleteSheet(1, .SheetCount - 1)
            End If

            .CloseBook(True)
        End With

        '入力規則
        Dim val As New 入力規則Excel
        val.Open(strFileName)
        val.SetValidation(dv)
        val.Locked(ExcelPassword)
        val.Protect(ExcelPassword, True, False)
        val.Save(strFileName)
        val.Close()

        clsMsg.ShowMessage(f, clsMsg.メッセージID.M0070)

        Return True

    End Function

    ''' <summary>
    ''' Fills the 評価評定 sheet. MakeupHyokaHyotei supplies the columns. The sheet gets heading rows
    ''' 3–4, students from row 5, three sum rows under them, borders, and a 3×3 merge at the bottom
    ''' right. Input rules go into dic through OutputHyokaHyotei.
    ''' </summary>
    Private Shared Sub 評価評定(xls As 指導要録持出Excel, TCN As TCN, CL As CL, prmGaki As Integer, blnMask As Boolean, blnHyoteiAuto As Boolean, _
                               intSheetNo As Integer, dic As ValidationDic)

        Dim hi As New HyokaHyoteiHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4


            hi.JidoRow = 5
            ' Example: 30 students give LastRow 34.
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            '項目リストの取得
            Dim lst As List(Of GaksyuInfo) = MakeupHyokaHyotei(hi, TCN, CL.D_CL_INFO.Nen, prmGaki, blnHyoteiAuto)

            ' WriteHeader runs after MakeupHyokaHyotei has set LastKanten and LastCol.
            xls.WriteHeader(hi.GetHeaderInfo())

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 7)

            '観点と評定
            hi.LastSumRow = hi.LastRow + 3

            ' Row 3 holds viewpoint names and row 4 the level labels. The borders and colouring
            ' below use the same two rows.
            Dim rowKanten As Integer = 3
            Dim rowDankai As Integer = 4
            .OutputHyokaHyoteiKanten(hi, lst, rowKanten, rowDankai)

            'プレビュー用
            .OutputJido(CL, hi, blnMask)

            ' The evaluation cells register their validation under intSheetNo.
            .OutputHyokaHyotei(hi, CL, lst, prmGaki, intSheetNo, dic)

            '合計行
            .OutputHyokaHyoteiSumRow(hi, lst)

            ' The print date is written at column 26.
            .OutputPrintDate(hi, 26, HorizontalAlignment.Right)

            .Over(rowKanten, hi.DataCol, rowKanten, hi.LastCol, BorderStyle.Style01)
            .Over(rowDankai, hi.DataCol, rowDankai, hi.LastCol, BorderStyle.Style01)
            .Under(rowDankai, hi.DataCol, rowDankai, hi.LastCol, BorderStyle.Style01)

            '左枠
            .Left(hi.JidoRow, 2, hi.LastSumRow, 2, BorderStyle.Style01)
            '右枠
            .Right(hi.JidoRow, 3, hi.LastSumRow, 2, BorderStyle.Style01)

            ' After the colouring, the 3×3 merge starts one row below the last student and one
            ' column after LastKanten, matching the three sum rows and the three totals A, B and
            ' C.
            .SetHeaderBackColor(hi, rowKanten, rowDankai)

            'マージ中は、setvalueは使用できません
            .CellMergeEx(hi.LastRow + 1, hi.LastKanten + 1, 3, 3)
        End With

    End Sub

    ''' <summary>
    ''' Covers all test subjects of the grade, each with its viewpoints from GetKantenList and,
    ''' unless blnHyoteiAuto, a 評定 column. Three total columns A, B, C always follow. Example: 2
    ''' subjects with 3 viewpoints each and manual grading use columns 4–11, with totals at 12–14.
    ''' </summary>
    Private Shared Function MakeupHyokaHyotei(header As HyokaHyoteiHeaderInfo, TCN As TCN, prmNen As Integer, prmGaki As Integer, blnHyoteiAuto As Boolean) As List(Of GaksyuInfo)

        Dim lst As New List(Of GaksyuInfo)
        Dim lstKanten As List(Of SY_KANTEN)
        Dim colIndex As Integer = header.DataCol

        ' The grade's test subjects come in the order GetTestSubject returns them, and that order
        ' becomes the column order.
        For Each subj As SY_SUBJECT In DBGlobal.G_SY.L_SY_SUBJECT.GetTestSubject(False, prmNen)
            ' The same 一般 filter as in MakeupGakusyu: subjects without a TeacherId in L_TC_SENKA
            ' for G_Nen are left out.
            If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(clsCst.先生区分.一般) Then
                If String.IsNullOrEmpty(DBGlobal.G_TC.L_TC_SENKA.FindData(G_Nen, subj.SubjectCd).TeacherId) Then
                    Continue For
                End If
            End If

            ' GetKantenList with three True flags gives the viewpoint list for the subject.
            lstKanten = DBGlobal.G_SY.L_SY_KANTEN.GetKantenList(subj.SubjectCd, True, True, True)

            For ii As Integer = 0 To lstKanten.Count - 1
                Dim kan As SY_KANTEN = lstKanten(ii)
                Dim gkinfo As New GaksyuInfo
                gkinfo.ColType = GaksyuInfo.Enum学習のようす.観点
                gkinfo.ColIndex = colIndex
                ' ColSpan counts the subject's viewpoints, plus one when a manual 評定 column
                ' follows.
                gkinfo.ColSpan = lstKanten.Count
                If Not blnHyoteiAuto Then
                    gkinfo.ColSpan += 1
                End If
                gkinfo.SubjectCd = subj.SubjectCd
                gkinfo.SubjectNm = subj.SubjectNm
                gkinfo.KantenCd = kan.KantenCd
                gkinfo.KantenNm = kan.KantenNm
                gkinfo.LastCol = False
                If ii = 0 Then
                    ' colIndex starts at DataCol, so StartCol is True on every subject's first
                    ' column.
                    gkinfo.StartCol = (colIndex <> 0)
                End If
                ' With automatic grading, the last viewpoint column is marked LastCol.
                If ii = lstKanten.Count - 1 AndAlso blnHyoteiAuto = True Then
                    gkinfo.LastCol = True
                End If
                lst.Add(gkinfo)
                colIndex += 1
            Next

            ' The 評定 column follows the viewpoints directly and has the same ColSpan as they do.
            If Not blnHyoteiAuto Then
                Dim gkinfo As New GaksyuInfo
                gkinfo.SubjectCd = subj.SubjectCd
                gkinfo.ColType = GaksyuInfo.Enum学習のようす.評定
                gkinfo.ColIndex = colIndex
                gkinfo.ColSpan = lstKanten.Count + 1
                lst.Add(gkinfo)
                colIndex += 1
            End If
        Next

        '合計のカラムを作成
        header.LastKanten = colIndex - 1
        For n As Integer = 1 To 3
            Dim gkinfo As New GaksyuInfo
            gkinfo.ColType = GaksyuInfo.Enum学習のようす.合計
            gkinfo.ColIndex = colIndex
            ' The three totals are labelled A, B and C by position, and only the third is marked
            ' LastCol.
            gkinfo.KantenNm = "ABC".Substring(n - 1, 1)
            If n = 3 Then
                gkinfo.LastCol = True
            End If
            lst.Add(gkinfo)
            colIndex += 1
        Next

        header.LastCol = colIndex - 1

        Return lst

    End Function

    ''' <summary>
    ''' Writes three wrapped text columns (4–6) from JD_INFO for hi.Gaki: SGnaiyo, SKanten and
    ''' SHyouka, unlocked under the TenFlg rule.
    ''' </summary>
    Private Shared Sub 総合的な学習の時間の記録(xls As 指導要録持出Excel, _
                                  CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer)

        Dim hi As New HyokaHyoteiHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 4
            ' Columns are fixed at 4–6, with one heading row.
            hi.LastCol = 6
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            Dim prmRowKokyo As Integer = 3

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 5)


            'プレビュー用
            .OutputJido(CL, hi, blnMask)
            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                ' The 指導要録 sheets read JD_INFO for hi.Gaki, while the 通知表 sheets with the same
                ' names read JD_AYUMI_JIDO.
                Dim tc As JD_INFO = CL.L_JD_INFO.FindData(hi.Gaki, jd.JidoId)
                ' Column 4 takes SGnaiyo here, where the 通知表 sheet writes Sougou.
                .SetValue(iRow, 4, tc.SGnaiyo)
                .SetValue(iRow, 5, tc.SKanten)
                .SetValue(iRow, 6, tc.SHyouka)
                .WrapText(iRow, 4) = True
                .WrapText(iRow, 5) = True
                .WrapText(iRow, 6) = True

                If jd.TenFlg <> 1 Then
                    .Locked(iRow, 4) = False
                    .Locked(iRow, 5) = False
                    .Locked(iRow, 6) = False
                End If
                iRow += 1
            Next

            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            .Right(hi.JidoRow, 4, hi.LastRow, 4, BorderStyle.Style02)
            .Right(hi.JidoRow, 5, hi.LastRow, 5, BorderStyle.Style02)
            .Right(hi.JidoRow, 6, hi.LastRow, 6, BorderStyle.Style01)

            .OutputPrintDate(hi, 6, HorizontalAlignment.Right)

            .SetHeaderBackColor(hi, prmRowKokyo, prmRowKokyo)
        End With

    End Sub

    ''' <summary>
    ''' Writes four fixed columns (4–7) from JD_INFO. Headings for the first three come from master
    ''' viewpoint names, and the fourth holds GSyoken.
    ''' </summary>
    Private Shared Sub 外国語活動の記録(xls As 指導要録持出Excel, _
                              CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer)

        Dim hi As New HyokaHyoteiHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 4
            ' LastCol is 7: three viewpoint columns and one comment column.
            hi.LastCol = 7
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            Dim prmRowKokyo As Integer = 3

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 5)

            ' The headings are the KantenSeiNm of the 外国語活動 viewpoints whose codes GetKanten
            ' builds.
            .SetValue(prmRowKokyo, 4, DBGlobal.G_SY.L_SY_KANTEN.FindData(CInt(ComShare.CS.InputCharTypeExtend.ToID(clsCst.教科コード.外国語活動)), clsUtil.GetKanten(11, 0)).KantenSeiNm)
            .SetValue(prmRowKokyo, 5, DBGlobal.G_SY.L_SY_KANTEN.FindData(CInt(ComShare.CS.InputCharTypeExtend.ToID(clsCst.教科コード.外国語活動)), clsUtil.GetKanten(12, 0)).KantenSeiNm)
            .SetValue(prmRowKokyo, 6, DBGlobal.G_SY.L_SY_KANTEN.FindData(CInt(ComShare.CS.InputCharTypeExtend.ToID(clsCst.教科コード.外国語活動)), clsUtil.GetKanten(13, 0)).KantenSeiNm)

            ' These borders run from the heading row 3 down to the last student, so the heading
            ' cells are framed too.
            .Right(prmRowKokyo, 4, hi.LastRow, 4, BorderStyle.Style02)
            .Right(prmRowKokyo, 5, hi.LastRow, 5, BorderStyle.Style02)
            .Right(prmRowKokyo, 6, hi.LastRow, 6, BorderStyle.Style01)
            .Right(prmRowKokyo, 7, hi.LastRow, 7, BorderStyle.Style01)

            'プレビュー用
            .OutputJido(CL, hi, blnMask)

            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                Dim tc As JD_INFO = CL.L_JD_INFO.FindData(hi.Gaki, jd.JidoId)
                ' GKatsudo, GKanten, GHyouka and GSyoken fill columns 4 to 7 in that order.
                .SetValue(iRow, 4, tc.GKatsudo)
                .SetValue(iRow, 5, tc.GKanten)
                .SetValue(iRow, 6, tc.GHyouka)
                .SetValue(iRow, 7, tc.GSyoken)

                .WrapText(iRow, 4) = True
                .WrapText(iRow, 5) = True
                .WrapText(iRow, 6) = True
                .WrapText(iRow, 7) = True

                If jd.TenFlg <> 1 Then
                    .Locked(iRow, 4) = False
                    .Locked(iRow, 5) = False
                    .Locked(iRow, 6) = False
                    .Locked(iRow, 7) = False
                End If
                iRow += 1
            Next

            .OutputPrintDate(hi, 7, HorizontalAlignment.Right)

            .SetHeaderBackColor(hi, prmRowKokyo, prmRowKokyo)
        End With

    End Sub

    ''' <summary>
    ''' The 指導要録 version of 道徳 reads DotokuSyoken from JD_INFO instead of JD_AYUMI_JIDO.
    ''' </summary>
    Private Shared Sub 道徳(xls As 指導要録持出Excel, _
                              CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer)

        Dim hi As New HyokaHyoteiHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 4
            hi.LastCol = 4
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            Dim prmRowKokyo As Integer = 3

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0


            .OutputTitleEx("　　　　　　{C}　{G}", Nothing, CL, prmGaki, String.Empty)

            'プレビュー用
            .OutputJido(CL, hi, blnMask)

            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                ' The record is looked up by hi.Gaki and student.
                Dim tc As JD_INFO = CL.L_JD_INFO.FindData(hi.Gaki, jd.JidoId)
                .SetValue(iRow, 4, tc.DotokuSyoken)
                .WrapText(iRow, 4) = True
                If jd.TenFlg <> 1 Then
                    .Locked(iRow, 4) = False
                End If
                iRow += 1
            Next

            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            .Right(hi.JidoRow, hi.LastCol, hi.LastRow, hi.LastCol, BorderStyle.Style01)

            .OutputPrintDate(hi, 5, HorizontalAlignment.Right)

            .SetHeaderBackColor(hi, prmRowKokyo, prmRowKokyo)
        End With

    End Sub

    ''' <summary>
    ''' Writes ten items per student in columns 4–13 and a per-student count of ○ in column 14. A
    ''' summary row under the students counts ○ per column with COUNTIF formulas. Every item cell of
    ''' a student without TenFlg 1 is unlocked and gets a validation rule.
    ''' </summary>
    Private Shared Sub 行動の記録(xls As 指導要録持出Excel, _
                              CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer, dic As ValidationDic)

        Dim hi As New HyokaHyoteiHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 5
            hi.LastCol = 14
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1
            ' Example: 30 students and JidoRow 5 give LastRow 34 and LastSumRow 35.
            hi.LastSumRow = hi.LastRow + 1

            xls.WriteHeader(hi.GetHeaderInfo())

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 5)


            'プレビュー用
            .OutputJido(CL, hi, blnMask)
            ' The row after the last student holds the totals, with its label in column 2.
            .CellMergeEx(hi.LastSumRow, 2, 1, 2)
            ' The 合計 label is merged across columns 2 and 3 of the summary row.
            .SetValue(hi.LastSumRow, 2, "合計")

            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                ' The record is looked up by hi.Gaki and student.
                Dim tc As JD_INFO = CL.L_JD_INFO.FindData(hi.Gaki, jd.JidoId)

                ' Ten items fill columns 4–13 from Kodo(1) to Kodo(10). Column 14 counts the ○
                ' marks in the student's row.
                For iCol As Integer = hi.DataCol To hi.DataCol + 9
                    ' Example: column 4 reads Kodo(1) and column 13 reads Kodo(10).
                    .SetValue(iRow, iCol, tc.Kodo(iCol - hi.DataCol + 1))
                    .HorizontalAlignment(iRow, iCol) = HorizontalAlignment.Center
                    .VerticalAlignment(iRow, iCol) = VerticalAlignment.Center

                    If jd.TenFlg <> 1 Then
                        ' Each item cell uses the 特別活動評価 rule, as do the evaluation columns on the
                        ' 特別活動の記録 sheet.
                        dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動評価, iRow, iCol, String.Empty))
                        .Locked(iRow, iCol) = False
                    End If
                    ' The column total in the summary row counts ○ from JidoRow to LastRow. It is
                    ' written inside the student loop, so with no students the summary row gets
                    ' only its label.
                    Dim rng As String = clsUtil.ExlR1C1ToA1(hi.JidoRow, iCol, hi.LastRow, iCol)
                    ' Example: JidoRow 5, LastRow 34 and column 4 give a COUNTIF over rows 5–34 of
                    ' column 4, placed in row 35. The same formula is written again on every
                    ' student pass.
                    .SetValue(hi.LastSumRow, iCol, ComLib.StringBuilderEx.Format("=COUNTIF({V0},""=○"")", rng))
                    .HorizontalAlignment(hi.LastSumRow, iCol) = HorizontalAlignment.Center
                    .VerticalAlignment(hi.LastSumRow, iCol) = VerticalAlignment.Center
                Next

                ' Example: for row 5 the range covers columns 4 to 13 of that row, and the count
                ' goes to column 14.
                Dim rng1 As String = clsUtil.ExlR1C1ToA1(iRow, hi.DataCol, iRow, hi.DataCol + 9)
                .SetValue(iRow, hi.DataCol + 10, ComLib.StringBuilderEx.Format("=COUNTIF({V0},""=○"")", rng1))
                .HorizontalAlignment(iRow, hi.DataCol + 10) = HorizontalAlignment.Center
                .VerticalAlignment(iRow, hi.DataCol + 10) = VerticalAlignment.Center

                iRow += 1
            Next

            ' The right edge of column 3 runs down through the summary row.
            .Right(hi.JidoRow, 3, hi.LastSumRow, 3, BorderStyle.Style01)
            ' Columns 4–12 get Style02 lines; the 10th item (13) and the count column (14) get
            ' Style01.
            For ii As Integer = hi.DataCol To hi.DataCol + 10
                If ii <= hi.DataCol + 8 Then
                    .Right(hi.JidoRow, ii, hi.LastSumRow, ii, BorderStyle.Style02)
                Else
                    .Right(hi.JidoRow, ii, hi.LastSumRow, ii, BorderStyle.Style01)
                End If
            Next

            ' A Style01 line under the summary row runs from column 2 to column 14.
            .Under(hi.LastSumRow, 2, hi.LastSumRow, hi.LastCol, BorderStyle.Style01)

            .OutputPrintDate(hi, 6, HorizontalAlignment.Right)

            .SetHeaderBackColor(hi, 3, 4)
        End With

    End Sub


    ''' <summary>
    ''' The 指導要録 version of 総合所見 reads Syoken from JD_INFO.
    ''' </summary>
    Private Shared Sub 総合所見(xls As 指導要録持出Excel, _
                              CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer)

        Dim hi As New HyokaHyoteiHeaderInfo(CL, prmGaki)

        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 4
            hi.LastCol = 4
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            Dim prmRowKokyo As Integer = 3

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitleEx("　　　　　　　　　　{C}　{G}", Nothing, CL, prmGaki, String.Empty)

            'プレビュー用
            .OutputJido(CL, hi, blnMask)

            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                Dim tc As JD_INFO = CL.L_JD_INFO.FindData(hi.Gaki, jd.JidoId)
                ' Each student's Syoken goes into column 4, wrapped, and is unlocked under the
                ' TenFlg rule.
                .SetValue(iRow, 4, tc.Syoken)
                .WrapText(iRow, 4) = True
                If jd.TenFlg <> 1 Then
                    .Locked(iRow, 4) = False
                End If
                iRow += 1
            Next


            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            .Right(hi.JidoRow, hi.LastCol, hi.LastRow, hi.LastCol, BorderStyle.Style01)

            .OutputPrintDate(hi, 5, HorizontalAlignment.Right)

            .SetHeaderBackColor(hi, prmRowKokyo, prmRowKokyo)

        End With

    End Sub

    ''' <summary>
    ''' Fills either the single-box or the eight-column 教科別所見 layout on sheet intSheetNo, from each
    ''' student's L_JD_SIDO_TOKUGAKU record. The caller deletes whichever sheet was not filled.
    ''' </summary>
    Private Shared Sub 教科別所見(xls As 指導要録持出Excel, _
                              CL As CL, blnMask As Boolean, bln1Waku As Boolean, intSheetNo As Integer)

        ' Built with term 0, because the data comes from L_JD_SIDO_TOKUGAKU per student with no
        ' term.
        Dim hi As New HyokaHyoteiHeaderInfo(CL, 0)
        With xls
            .SheetNo = intSheetNo
            ' The sheet is renamed here, since either of the two layouts may be the one kept.
            .SheetName = "教科別所見"

            ' Data starts at column 4 in both layouts.
            hi.DataCol = 4

            hi.JidoRow = 5
            ' The single-box layout has one header row, so students start at row 4 and column 4 is
            ' the only data column. The eight-column layout uses rows 3–4 as header, puts students
            ' from row 5 and uses columns 4–11.
            If bln1Waku Then
                hi.JidoRow = 4
            End If

            ' LastCol 11 gives eight columns (4–11), and the single box overrides it to 4.
            hi.LastCol = 11
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1
            If bln1Waku Then
                hi.LastCol = 4
            End If

            xls.WriteHeader(hi.GetHeaderInfo())


            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            If bln1Waku = True Then
                .OutputTitleEx("　　　　　　　　　{C}", Nothing, CL, 0, String.Empty)
                ' The single box widens column 4 to 120.
                .Width(1, 4) = 120
            Else
                ' Both title calls pass term 0, and the patterns carry only {C}.
                .OutputTitle("{C}", Nothing, CL, 0, String.Empty, 5)
            End If

            ' Row 1 keys: 0 marks the single-box layout, and 1–8 mark the eight item columns.
            If bln1Waku Then
                .SetValue(1, hi.DataCol, 0)
            Else
                ' Example: column 4 gets key 1 and column 11 gets key 8.
                For iCol As Integer = 1 To 8
                    Dim colName As Integer = hi.DataCol + iCol - 1
                    .SetValue(1, colName, iCol)
                Next
            End If

            'プレビュー用
            .OutputJido(CL, hi, blnMask)
            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                ' The record is looked up by student only.
                Dim tc As JD_SIDO_TOKUGAKU = CL.L_JD_SIDO_TOKUGAKU.FindData(jd.JidoId)

                If bln1Waku Then
                    .SetValue(iRow, hi.DataCol, tc.Hyoka)
                    .WrapText(iRow, hi.DataCol) = True
                    If jd.TenFlg <> 1 Then
                        .Locked(iRow, hi.DataCol) = False
                    End If
                Else

                    For iCol As Integer = 1 To 8
                        Dim colName As Integer = hi.DataCol + iCol - 1
                        ' HyokaValue(1) to HyokaValue(8) go to columns 4 to 11.
                        .SetValue(iRow, hi.DataCol + iCol - 1, tc.HyokaValue(iCol))
                        .WrapText(iRow, hi.DataCol + iCol - 1) = True
                        If jd.TenFlg <> 1 Then
                            .Locked(iRow, colName) = False
                        End If
                        ' The column lines are drawn inside the student loop. Column 11 gets
                        ' Style01 and the others Style02, and with no students no column lines are
                        ' drawn.
                        If iCol = 8 Then
                            .Right(hi.JidoRow, colName, hi.LastRow, colName, BorderStyle.Style01)
                        Else
                            .Right(hi.JidoRow, colName, hi.LastRow, colName, BorderStyle.Style02)
                        End If
                    Next
                End If

                iRow += 1
            Next

            ' The right edge of column 3 runs over the student rows in both layouts.
            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            If bln1Waku Then
                .Right(hi.JidoRow, hi.DataCol, hi.LastRow, hi.DataCol, BorderStyle.Style01)
            End If

            If bln1Waku Then
                ' The print date goes to column 5 for the single box and to column 6 otherwise.
                .OutputPrintDate(hi, 5, HorizontalAlignment.Right)
            Else
                .OutputPrintDate(hi, 6, HorizontalAlignment.Right)
            End If

            If bln1Waku Then
                ' The colouring covers row 3 only for the single box, whose students start at row
                ' 4, and rows 3–4 otherwise.
                .SetHeaderBackColor(hi, 3, 3)
            Else
                .SetHeaderBackColor(hi, 3, 4)
            End If

        End With

    End Sub

    ''' <summary>
    ''' The 指導要録 version of 特別活動の記録 has the same four pairs at 4–11 as the 通知表 sheet but no comment
    ''' column.
    ''' </summary>
    Private Shared Sub 特別活動の記録(xls As 指導要録持出Excel, _
                               TCN As TCN, CL As CL, prmGaki As Integer, blnMask As Boolean, intSheetNo As Integer, dic As ValidationDic)

        Dim hi As New HyokaHyoteiHeaderInfo(CL, prmGaki)
        With xls
            .SheetNo = intSheetNo

            hi.DataCol = 4

            hi.JidoRow = 5
            ' LastCol is 11 because there is no TSyoken column here.
            hi.LastCol = 11
            hi.LastRow = CL.L_JD_BASE.LIST.Count + hi.JidoRow - 1

            xls.WriteHeader(hi.GetHeaderInfo())

            ' The four choice lists are built from L_TC_KOMOKU exactly as on the 通知表 sheet.
            Dim lstGkatsu As New List(Of String)
            Dim lstJkatsu As New List(Of String)
            Dim lstCkatsu As New List(Of String)
            Dim lstGyoji As New List(Of String)

            For Each tckomoku As TC_KOMOKU In TCN.TC.L_TC_KOMOKU.LIST
                If Not String.IsNullOrEmpty(tckomoku.Gkatsu) Then
                    lstGkatsu.Add(tckomoku.Gkatsu)
                End If

                If Not String.IsNullOrEmpty(tckomoku.Jkatsu) Then
                    lstJkatsu.Add(tckomoku.Jkatsu)
                End If

                If Not String.IsNullOrEmpty(tckomoku.Ckatsu) Then
                    lstCkatsu.Add(tckomoku.Ckatsu)
                End If

                If Not String.IsNullOrEmpty(tckomoku.Gyoji) Then
                    lstGyoji.Add(tckomoku.Gyoji)
                End If
            Next

            'A,Bを非表示
            .Height(1, 1) = 0
            .Width(1, 1) = 0

            .OutputTitle("{C}　{G}", Nothing, CL, prmGaki, String.Empty, 5)


            'プレビュー用
            .OutputJido(CL, hi, blnMask)
            Dim iRow As Integer = hi.JidoRow
            For Each jd As JD_BASE In CL.L_JD_BASE.LIST
                ' Values come from JD_INFO for prmGaki, the same record type the 通知表 sheet uses.
                Dim data As JD_INFO = CL.L_JD_INFO.FindData(prmGaki, jd.JidoId)

                .SetValue(iRow, 4, data.Gkatsu)
                .SetValue(iRow, 5, data.GkatsuM)
                .SetValue(iRow, 6, data.Jkatsu)
                .SetValue(iRow, 7, data.JkatsuM)
                .SetValue(iRow, 8, data.Ckatsu)
                .SetValue(iRow, 9, data.CkatsuM)
                .SetValue(iRow, 10, data.Gyoji)
                .SetValue(iRow, 11, data.GyojiM)

                If jd.TenFlg <> 1 Then
                    ' Same layout as the 通知表 sheet without the comment column: item columns 4, 6,
                    ' 8 and 10 get choice lists, and 5, 7, 9 and 11 get the evaluation rule.
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動項目, iRow, 4, String.Join(",", lstGkatsu.ToArray)))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動項目, iRow, 6, String.Join(",", lstJkatsu.ToArray)))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動項目, iRow, 8, String.Join(",", lstCkatsu.ToArray)))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動項目, iRow, 10, String.Join(",", lstGyoji.ToArray)))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動評価, iRow, 5, String.Empty))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動評価, iRow, 7, String.Empty))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動評価, iRow, 9, String.Empty))
                    dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.特別活動評価, iRow, 11, String.Empty))

                    .Locked(iRow, 4) = False
                    .Locked(iRow, 5) = False
                    .Locked(iRow, 6) = False
                    .Locked(iRow, 7) = False
                    .Locked(iRow, 8) = False
                    .Locked(iRow, 9) = False
                    .Locked(iRow, 10) = False
                    .Locked(iRow, 11) = False
                End If
                iRow += 1
            Next

            .Right(hi.JidoRow, 3, hi.LastRow, 3, BorderStyle.Style01)
            .Right(hi.JidoRow, 4, hi.LastRow, 4, BorderStyle.Style02)
            .Right(hi.JidoRow, 5, hi.LastRow, 5, BorderStyle.Style01)
            .Right(hi.JidoRow, 6, hi.LastRow, 6, BorderStyle.Style02)
            .Right(hi.JidoRow, 7, hi.LastRow, 7, BorderStyle.Style01)
            .Right(hi.JidoRow, 8, hi.LastRow, 8, BorderStyle.Style02)
            .Right(hi.JidoRow, 9, hi.LastRow, 9, BorderStyle.Style01)
            .Right(hi.JidoRow, 10, hi.LastRow, 10, BorderStyle.Style02)
            .Right(hi.JidoRow, 11, hi.LastRow, 11, BorderStyle.Style01)
            ' The print date is written at column 11.
            .OutputPrintDate(hi, 11, HorizontalAlignment.Right)
            .SetHeaderBackColor(hi, 3, 4)
        End With

    End Sub

#Region "■個表EXCELモジュール"

    ''' <summary>
    ''' Returns the chosen path only when CheckDataHeader accepts the file for the selected kind
    ''' (D01–D04). Returns an empty string on cancel or on a mismatch.
    ''' </summary>
    Public Shared Function SelectExcelFile(f As Form, prmMode As F_ReadWriteSelect.Enumデータ区分, CL As CL, prmGaki As Integer) As String

        Using ofd As New OpenFileDialog
        ' The dialog opens on the desktop and shows only .xlsx files.
        ofd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        ofd.Filter = "すべてのExcelファイル(*.xlsx)|*.xlsx"
        ofd.FilterIndex = 1
        ' CheckFileExists limits the choice to files that already exist.
        ofd.CheckFileExists = True
        ofd.RestoreDirectory = True
        ofd.Title = "持ち出したEXCELの選択"

        ' Cancel returns an empty string without opening any book.
        If ofd.ShowDialog(f) = DialogResult.Cancel Then Return String.Empty

        Dim xls As New ComExcelEx
        ' The book is opened here only for the header check.
        xls.OpenBook(ofd.FileName, String.Empty)

        Select Case prmMode

            Case F_ReadWriteSelect.Enumデータ区分.テスト得点入力集計表
                ' Each kind passes its own code and name to CheckDataHeader. On rejection the book
                ' is closed without saving and an empty path is returned.
                If Not HeaderBaseInfo.CheckDataHeader(f, xls, CL, prmGaki, "D01", "得点入力集計表") Then xls.CloseBook(False) : Return String.Empty

            Case F_ReadWriteSelect.Enumデータ区分.補助簿の入力
                If Not HeaderBaseInfo.CheckDataHeader(f, xls, CL, prmGaki, "D02", "補助簿") Then xls.CloseBook(False) : Return String.Empty

            Case F_ReadWriteSelect.Enumデータ区分.通知表の入力
                If Not HeaderBaseInfo.CheckDataHeader(f, xls, CL, prmGaki, "D03", "通知表") Then xls.CloseBook(False) : Return String.Empty

            Case F_ReadWriteSelect.Enumデータ区分.指導要録の入力
                If Not HeaderBaseInfo.CheckDataHeader(f, xls, CL, prmGaki, "D04", "指導要録") Then xls.CloseBook(False) : Return String.Empty

        End Select

        ' The book is closed without saving, and each reader opens it again.
        xls.CloseBook(False)

        ' A prmMode outside the four cases returns the path without a header check.
        Return ofd.FileName
        End Using

    End Function

    ''' <summary>
    ''' 得点入力集計表を読み込みます
    ''' </summary>
    Public Shared Function 得点入力集計表読込(f As Form, strFileName As String, _
                                   TCN As TCN, CL As CL, prmGaki As Integer, lstSheetNo As List(Of Integer), _
                                   lstError As List(Of Object())) As Boolean

        ' Reads the selected score sheets into a TokutenTangenDic. When no error was collected it
        ' applies the scores to CL, then writes unit settings, scores and hojobo scores in one
        ' transaction and reloads them.
        Dim xls As New 得点入力読込Excel

        ' blnGengo turns True as soon as any 国語 unit is read with Gengo 後. It chooses between the
        ' two 漢字・言葉 steps at commit.
        Dim blnGengo As Boolean = False
        ' intGakki takes the term from each sheet's header as it is read, so the last sheet read
        ' decides it.
        Dim intGakki As Integer = 0

        With xls
            .OpenBook(strFileName, String.Empty)

            '学期チェック
            If Not HeaderBaseInfo.CheckGaki(f, xls, prmGaki) Then .CloseBook(False) : Return False

            'テストコードの整合性チェック
            If Not .CheckTestCode(f, TCN, lstSheetNo) Then .CloseBook(False) : Return False

            'テスト単元のデータを追加する辞書
            Dim d As New TokutenTangenDic
            ' Only the sheet indexes in lstSheetNo are read, in the order given.
            For Each sheetNo As Integer In lstSheetNo
                '該当シートに移動
                .SheetNo = sheetNo

                'ヘッダー情報を取得
                Dim hi As New TokutenHeaderInfo
                ' Each sheet has its own header, read into a new TokutenHeaderInfo.
                hi.ReadHeader(xls)

                '学期は最後に設定
                intGakki = hi.Gaki

                '児童情報を取得
                Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

                ' A sheet with no matched students stops the whole import.
                If lst.Count = 0 Then .CloseBook(False) : Return False

                ' Every column from DataCol to LastCol is tried, and columns for which data.Read
                ' returns False are skipped.
                For col As Integer = hi.DataCol To hi.LastCol
                    Dim data As New TokutenDataInfo
                    If Not data.Read(xls, col) Then Continue For
                    ' Each column records the name of the sheet it came from.
                    data.SheetName = .SheetName

                    'テスト単元情報を更新/登録
                    Dim tan As TC_TANGEN = TCN.L_TC_TANGEN.FindData(hi.Gaki, hi.SubjectCd, data.TangenCd)
                    ' Units without a TeacherId, or marked 無効, are skipped without an entry in
                    ' lstError.
                    If String.IsNullOrEmpty(tan.TeacherId) Then Continue For
                    If tan.Status = clsCst.単元有効区分.無効 Then Continue For

                    '現在の教科=国語の場合のみ
                    Select Case hi.SubjectCd.ToString
                        ' Subject codes are compared as strings, as in the export.
                        Case ComShare.CS.InputCharTypeExtend.ToID(clsCst.教科コード.国語)
                            ' This applies only to 国語 and only to columns that are not hojobo: the
                            ' file's Gengo replaces the unit's. A ペア区分.後 value on any unit turns
                            ' on the 漢字・言葉 conversion at commit.
                            If Not data.Hojobo Then
                                tan.Gengo = data.Gengo
                                If tan.Gengo = clsCst.ペア区分.後 Then
                                    '国語 言語があった場合
                                    blnGengo = True
                                End If
                            End If
                    End Select

                    ' AddData gathers the column's student values into d and appends any problems
                    ' to lstError.
                    d.AddData(xls, data, tan, lst, lstError)
                Next
            Next

            ' Check欠席 and 得点設定 run only on a clean read, so CL is not changed when any error was
            ' collected.
            If lstError.Count = 0 Then
                '再チェック
                d.Check欠席()

                '得点設定
                d.得点設定(CL)
            End If
            ' The file is closed without saving, so reading never changes it.
            .CloseBook(False)
        End With

        ' Any collected error stops the import before the database is touched.
        If lstError.Count > 0 Then Return False

        'DB処理開始
        DBGlobal.G_DB.Connect()
        ' Unit settings, scores and hojobo scores are committed together or rolled back together.
        ' The exception is rethrown after RollBack, and DisConnect runs either way.
        Try
            DBGlobal.G_DB.BeginTransaction()

            ' Unit settings are written first, including the Gengo values taken from the file.
            TCN.L_TC_TANGEN.updateM_TANGEN()

            '得点設定が必要
            If blnGengo Then
                ' Both branches take intGakki and 0. KanjiKotobaToChigi runs when any 後 unit was
                ' read, and DeleteKanjiKotoba runs otherwise.
                CL.KanjiKotobaToChigi(TCN, intGakki, 0)
            Else
                CL.DeleteKanjiKotoba(TCN, intGakki, 0)
            End If
            ' Scores are written after the 漢字・言葉 step that may have changed them.
            CL.L_JD_TEST.updateD_TOKUTEN()
            CL.L_JD_TOKUTEN_HOJO.updateD_TOKUTEN_HOJO()

            'DB処理確定
            DBGlobal.G_DB.Commit()

            ' After the commit, the settings and the class's score lists are rebuilt from the
            ' database.
            TCN.ProcNew(clsCst.メニューNO.テスト得点入力集計表, DBGlobal.G_DB, DBGlobal.G_SY, DBGlobal.G_TC, G_TeacherId, G_Nen, False, False)

            ' Both score lists are replaced with new ones loaded from the database after the
            ' commit.
            CL.L_JD_TEST = New LIST_JD_TEST(DBGlobal.G_DB, CL, CL.D_CL_INFO.ClassId)
            CL.L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(DBGlobal.G_DB, CL, CL.D_CL_INFO.ClassId)

        Catch ex As Exception
            'エラー処理
            '登録中にエラーが発生しました
            DBGlobal.G_DB.RollBack()
            ' The exception is rethrown after RollBack, and the completion message is not shown.
            Throw
        Finally
            ' DisConnect(True) runs on success and on failure.
            DBGlobal.G_DB.DisConnect(True)
        End Try

        ' M0163 is shown only after a successful commit.
        clsMsg.ShowMessage(f, clsMsg.メッセージID.M0163)

        Return True
    End Function

    ''' <summary>
    ''' 補助簿の読込を行います
    ''' </summary>
    Public Shared Function 補助簿読込(f As Form, strFileName As String, _
                                   TCN As TCN, CL As CL, prmGaki As Integer, lstSheetNo As List(Of Integer), _
                                   lstError As List(Of Object())) As Boolean

        ' Reads the selected hojobo sheets into a HojoboTangenDic. When no error was collected it
        ' applies the values to CL, then writes hojobo scores and memos in one transaction and
        ' reloads them.
        Dim xls As New 補助簿読込Excel

        With xls
            .OpenBook(strFileName, String.Empty)

            '学期チェック
            If Not HeaderBaseInfo.CheckGaki(f, xls, prmGaki) Then .CloseBook(False) : Return False

            'テストコードの整合性チェック
            If Not .CheckTestCode(f, TCN, lstSheetNo) Then .CloseBook(False) : Return False

            'テスト単元のデータを追加する辞書
            Dim d As New HojoboTangenDic
            ' Only the sheets in lstSheetNo are read.
            For Each sheetNo As Integer In lstSheetNo
                '該当シートに移動
                .SheetNo = sheetNo

                'ヘッダー情報を取得
                Dim hi As New HojoboHeaderInfo
                ' Each sheet's header gives its subject, term and column range.
                hi.ReadHeader(xls)

                '児童情報を取得
                Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

                ' A sheet with no matched students stops the whole import and closes the book
                ' unsaved.
                If lst.Count = 0 Then .CloseBook(False) : Return False

                ' Columns for which data.Read returns False are skipped.
                For col As Integer = hi.DataCol To hi.LastCol
                    Dim data As New HojoboDataInfo
                    If Not data.Read(xls, col) Then Continue For
                    data.SheetName = .SheetName

                    'テスト単元情報を更新/登録
                    Dim tan As TC_TANGEN = TCN.L_TC_TANGEN.FindData(hi.Gaki, hi.SubjectCd, data.TangenCd)
                    ' Only the TeacherId check applies here, so units marked 無効 are read too.
                    If String.IsNullOrEmpty(tan.TeacherId) Then Continue For

                    ' AddData gathers the column's values and appends problems to lstError.
                    d.AddData(xls, data, tan, lst, lstError)
                Next
            Next

            ' 得点設定 takes TCN as well as CL here and runs only on a clean read.
            If lstError.Count = 0 Then
                '得点設定
                d.得点設定(TCN, CL)
            End If

            ' The book is closed without saving.
            .CloseBook(False)
        End With

        If lstError.Count > 0 Then Return False

        'DB処理開始
        DBGlobal.G_DB.Connect()
        ' The hojobo scores and memos are committed together or rolled back together.
        Try
            DBGlobal.G_DB.BeginTransaction()

            ' Hojobo scores and memos are the only tables written by this import.
            CL.L_JD_TOKUTEN_HOJO.updateD_TOKUTEN_HOJO()
            CL.L_JD_HOJO_MEMO.updateD_HOJO_MEMO()

            'DB処理確定
            DBGlobal.G_DB.Commit()

            ' Both lists are reloaded from the database after the commit.
            CL.L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(DBGlobal.G_DB, CL, CL.D_CL_INFO.ClassId)
            CL.L_JD_HOJO_MEMO = New LIST_JD_HOJO_MEMO(DBGlobal.G_DB, CL.D_CL_INFO.ClassId)

        Catch ex As Exception
            'エラー処理
            '登録中にエラーが発生しました
            DBGlobal.G_DB.RollBack()
            ' The exception is rethrown after RollBack, and DisConnect still runs.
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

        clsMsg.ShowMessage(f, clsMsg.メッセージID.M0163)

        Return True
    End Function

    ''' <summary>
    ''' Reads the selected 通知表 sheets by position into TutiInfo entries and stops as soon as a sheet
    ''' reader returns False. 評価 and 評定 entries are applied first, then the optional automatic
    ''' grading, then everything else. Only the tables of the sheets actually read are saved, in one
    ''' transaction.
    ''' </summary>
    Public Shared Function 通知表読込(f As Form, strFileName As String, _
                                   TCN As TCN, CL As CL, prmGaki As Integer, blnHyoteiAuto As Boolean, _
                                   lstSheetNo As List(Of Integer), _
                                   lstError As List(Of Object())) As Boolean

        Dim xls As New 通知表読込Excel

        ' Each flag records that a sheet of its group was read, so only those tables are written.
        ' blnHanudan covers sheets 3–6 and 8–11.
        Dim blnMoji As Boolean = False
        Dim blnSeikatsu As Boolean = False
        Dim blnHanudan As Boolean = False
        Dim blnTokugaku As Boolean = False
        Dim blnTokubetsu As Boolean = False

        ' lstData collects entries from every sheet, and nothing is applied to CL until all sheets
        ' have been read without error.
        Dim lstData As New List(Of TutiInfo)
        ' hi is declared outside the loop so that sheet 0's header is still available after the
        ' With block.
        Dim hi As New GakusyuHeaderInfo
        With xls

            .OpenBook(strFileName, String.Empty)

            '学期チェック
            If Not HeaderBaseInfo.CheckGaki(f, xls, prmGaki) Then .CloseBook(False) : Return False

            ' Sheets are identified only by position. The Case numbers must match the sheet
            ' numbers passed in 通知表出力: 0 学習のようす, 1 生活, 2 特別活動, 3 総合, 4 外国語, 5 道徳, 6 総合所見, 7 教科別所見,
            ' 8 交流, 9 予備小, 10 予備記, 11 学習所見.
            For sheetNo As Integer = 0 To .SheetCount - 1
                ' SheetNo is set before the selection check, so the current sheet moves even for
                ' sheets that are skipped.
                .SheetNo = sheetNo

                If Not lstSheetNo.Contains(sheetNo) Then Continue For

                Select Case sheetNo
                    Case 0
                        ' The header of sheet 0 is kept in hi for the automatic grading step
                        ' further down. It is read only when sheet 0 is among the selected sheets.
                        hi.ReadHeader(xls)
                        If Not 学習のようす(f, xls, TCN, CL, lstData, lstError) Then .CloseBook(False) : Return False
                        blnMoji = True

                    Case 1
                        ' The sheet readers take lstError only where their TutiInfo constructor
                        ' collects errors. The free-text sheets pass Nothing.
                        If Not 生活のようす(f, xls, CL, lstData, lstError) Then .CloseBook(False) : Return False
                        blnSeikatsu = True

                    Case 2
                        If Not 特別活動の記録(f, xls, CL, lstData, lstError) Then .CloseBook(False) : Return False
                        blnTokubetsu = True

                    Case 3
                        If Not 総合的な学習の時間の記録(f, xls, CL, lstData) Then .CloseBook(False) : Return False
                        blnHanudan = True

                    Case 4
                        If Not 外国語活動の記録(f, xls, CL, lstData) Then .CloseBook(False) : Return False
                        blnHanudan = True

                    Case 5
                        If Not 道徳(f, xls, CL, lstData) Then .CloseBook(False) : Return False
                        blnHanudan = True

                    Case 6
                        If Not 総合所見(f, xls, CL, lstData) Then .CloseBook(False) : Return False
                        blnHanudan = True

                    Case 7
                        If Not 教科別所見(f, xls, CL, lstData) Then .CloseBook(False) : Return False
                        blnTokugaku = True

                    Case 8
                        If Not 交流学級担任からの所見(f, xls, CL, lstData) Then .CloseBook(False) : Return False
                        blnHanudan = True

                    Case 9
                        If Not 予備項目小(f, xls, CL, lstData, lstError) Then .CloseBook(False) : Return False
                        blnHanudan = True

                    Case 10
                        If Not 予備項目記(f, xls, CL, lstData, lstError) Then .CloseBook(False) : Return False
                        blnHanudan = True

                    Case 11
                        If Not 学習所見(f, xls, CL, lstData) Then .CloseBook(False) : Return False
                        blnHanudan = True

                End Select
            Next

            ' The book is closed without saving.
            .CloseBook(False)
        End With

        ' Any collected error stops the import before CL or the database changes.
        If lstError.Count > 0 Then Return False

        ' These lists collect each subject and student seen in 評価 and 評定 entries, without repeats,
        ' for the automatic grading step.
        Dim lstSubject As New List(Of Integer)
        Dim lstJido As New List(Of String)

        ' 評価 and 評定 entries are applied first, so they are already in CL when SetHyoteiAutoValue
        ' runs. All other entries are applied in the second loop below.
        For Each info As TutiInfo In lstData
            ' Only 評価 and 評定 entries are applied in this first loop.
            If info.DataType <> TutiInfo.Enumデータ種別.評価 AndAlso info.DataType <> TutiInfo.Enumデータ種別.評定 Then Continue For

            If Not lstSubject.Contains(info.SubjectCd) Then
                lstSubject.Add(info.SubjectCd)
            End If
            If Not lstJido.Contains(info.Jido.DAT.JidoId) Then
                lstJido.Add(info.Jido.DAT.JidoId)
            End If

            '得点設定
            info.データ設定(CL)
        Next

        '予想外の方法で評定自動の先生がいたため、追加
        If blnHyoteiAuto Then
            ' The term for automatic grading comes from sheet 0's header, and a yearly report uses
            ' term 1.
            Dim intGakki As Integer = hi.Gaki
            If hi.Nenkan = 1 Then intGakki = 1

            For Each jidoID As String In lstJido
                For Each intSubjectCd As Integer In lstSubject
                    ' Example: 30 students and 8 subjects give 240 calls. When sheet 0 was not
                    ' read both lists are empty and no call is made.
                    CL.L_JD_AYUMI_HYOKA.SetHyoteiAutoValue(TCN, CL, jidoID, intGakki, prmGaki, intSubjectCd, hi.HyoteiDankai)
                Next
            Next
        End If

        ' Every entry other than 評価 and 評定 is applied after the automatic grading.
        For Each info As TutiInfo In lstData
            If info.DataType <> TutiInfo.Enumデータ種別.評価 AndAlso info.DataType <> TutiInfo.Enumデータ種別.評定 Then
                '得点設定
                info.データ設定(CL)
            End If
        Next

        'DB処理開始
        DBGlobal.G_DB.Connect()
        ' The tables below are written together or rolled back together.
        Try
            DBGlobal.G_DB.BeginTransaction()

            '読み込んだシートの表だけ更新
            If blnMoji Then
                ' 評価 and 評定 are written as a pair whenever sheet 0 was read.
                CL.L_JD_AYUMI_HYOKA.updateD_AYUMI_HYOKA()
                CL.L_JD_AYUMI_HYOTEI.updateD_AYUMI_HYOTEI()
            End If
            If blnSeikatsu Then CL.L_JD_AYUMI_SEIKATSU.updateD_AYUMI_SEIKATSU()
            ' The 特別活動 sheet writes JD_INFO, while the other free-text sheets write JD_AYUMI_JIDO.
            If blnTokubetsu Then CL.L_JD_INFO.updateD_JIDO_INFO()
            If blnHanudan Then CL.L_JD_AYUMI_JIDO.updateD_AYUMI_JIDO()
            ' 教科別所見 has its own table.
            If blnTokugaku Then CL.L_JD_AYUMI_TOKUGAKU.updateD_AYUMI_TOKUGAKU()

            'DB処理確定
            DBGlobal.G_DB.Commit()

        Catch ex As Exception
            'エラー処理
            '登録中にエラーが発生しました
            DBGlobal.G_DB.RollBack()
            ' The exception is rethrown after RollBack, and DisConnect still runs.
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

        clsMsg.ShowMessage(f, clsMsg.メッセージID.M0163)


        Return True

    End Function

    ''' <summary>
    ''' Reads one 学習のようす sheet into TutiInfo entries, one per student and readable column. The sheet
    ''' is rejected when its header's teacher name differs from the current teacher's.
    ''' </summary>
    Private Shared Function 学習のようす(f As Form, xls As 通知表読込Excel, TCN As TCN, CL As CL, DataList As List(Of TutiInfo), _
                            lstError As List(Of Object())) As Boolean

        ' The header is read again here into a separate object from the caller's hi.
        Dim hi As New GakusyuHeaderInfo
        hi.ReadHeader(xls)

        '先生氏名
        If Not hi.SyosikiMei = DBGlobal.G_TC.L_TC_SYOSIKI.FindData(clsGlobal.G_TeacherId).SyoshikiMei Then
            ' ShowMessageEx reports the name mismatch, and False stops the whole import.
            clsMsg.ShowMessageEx(f, clsMsg.メッセージID.M0642)
            Return False
        End If
        With xls
            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            ' No matched student means False, and the caller closes the book.
            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst

                ' Each student's row is read across every column from DataCol to LastCol.
                For intCol As Integer = hi.DataCol To hi.LastCol
                    Dim hyokainfo As New HyokaHyoteiInfo
                    ' Columns for which Read returns False hold no evaluation and are skipped.
                    If Not hyokainfo.Read(xls, intCol) Then Continue For
                    hyokainfo.SheetName = .SheetName
                    ' The cell is taken as text with CStr.
                    Dim data As String = CStr(.CellEx(jd.Row, intCol))
                    ' The constructor receives the student, header, column info and cell text, and
                    ' appends any problem to lstError.
                    DataList.Add(New TutiInfo(jd, hi, hyokainfo, data, lstError))
                Next
            Next
        End With

        Return True
    End Function

    ''' <summary>
    ''' Reads one 生活のようす sheet, one entry per student and item column. It checks the teacher name
    ''' first, as the 学習のようす reader does.
    ''' </summary>
    Private Shared Function 生活のようす(f As Form, xls As 通知表読込Excel, CL As CL, DataList As List(Of TutiInfo), _
                            lstError As List(Of Object())) As Boolean

        Dim hi As New SeikatuHeaderInfo
        ' The header gives DataCol and LastCol for the item range.
        hi.ReadHeader(xls)

        '先生氏名
        If Not hi.SyosikiMei = DBGlobal.G_TC.L_TC_SYOSIKI.FindData(clsGlobal.G_TeacherId).SyoshikiMei Then
            clsMsg.ShowMessageEx(f, clsMsg.メッセージID.M0642)
            Return False
        End If

        With xls
            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            ' No matched student returns False, and the caller stops the import.
            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst

                ' Stops three columns short of LastCol. The export (MakeupSeikatu) adds three
                ' total columns after the items, and those hold no student input. Row 1 of each
                ' item column is read as the item number.
                For intCol As Integer = hi.DataCol To hi.LastCol - 3
                    Dim intSeikatsu As Integer = CInt(.CellEx(1, intCol))
                    Dim data As String = CStr(.CellEx(jd.Row, intCol))
                    ' Each entry carries the sheet name, item number, column and cell text, and
                    ' problems go to lstError.
                    DataList.Add(New TutiInfo(jd, hi, .SheetName, intSeikatsu, intCol, data, lstError))
                Next
            Next
        End With

        Return True
    End Function

    ''' <summary>
    ''' Reads a 総合的な学習の時間の記録 sheet. The TutiInfo constructor reads each matched student's row from
    ''' xls itself, and Nothing is passed for the error list.
    ''' </summary>
    Public Shared Function 総合的な学習の時間の記録(f As Form, xls As 通知表読込Excel, CL As CL, DataList As List(Of TutiInfo)) As Boolean
        With xls
            Dim hi As New GaikokugoHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            ' No matched student returns False.
            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                ' One entry is added per student, typed 総合的な学習の時間の記録.
                DataList.Add(New TutiInfo(xls, TutiInfo.Enumデータ種別.総合的な学習の時間の記録, hi, jd, Nothing))
            Next
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads the 外国語活動 sheet with the same per-student pattern, typed 外国語活動の記録.
    ''' </summary>
    Public Shared Function 外国語活動の記録(f As Form, xls As 通知表読込Excel, CL As CL, DataList As List(Of TutiInfo)) As Boolean
        With xls
            Dim hi As New GaikokugoHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                ' No error list is passed.
                DataList.Add(New TutiInfo(xls, TutiInfo.Enumデータ種別.外国語活動の記録, hi, jd, Nothing))
            Next
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads the 道徳 sheet with the per-student pattern.
    ''' </summary>
    Public Shared Function 道徳(f As Form, xls As 通知表読込Excel, CL As CL, DataList As List(Of TutiInfo)) As Boolean
        With xls
            Dim hi As New GaikokugoHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                ' One 道徳 entry is added per matched student.
                DataList.Add(New TutiInfo(xls, TutiInfo.Enumデータ種別.道徳, hi, jd, Nothing))
            Next
        End With

        Return True

    End Function


    ''' <summary>
    ''' Reads the 総合所見 sheet with the per-student pattern.
    ''' </summary>
    Public Shared Function 総合所見(f As Form, xls As 通知表読込Excel, CL As CL, DataList As List(Of TutiInfo)) As Boolean
        With xls
            Dim hi As New GaikokugoHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                ' One 総合所見 entry is added per matched student.
                DataList.Add(New TutiInfo(xls, TutiInfo.Enumデータ種別.総合所見, hi, jd, Nothing))
            Next
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads the 教科別所見 sheet. It checks the teacher name and adds one entry per student and subject
    ''' pair.
    ''' </summary>
    Public Shared Function 教科別所見(f As Form, xls As 通知表読込Excel, CL As CL, _
                                      DataList As List(Of TutiInfo)) As Boolean
        With xls
            Dim hi As New TokugakuHeaderInfo
            ' TokugakuHeaderInfo gives the teacher name and the column range.
            hi.ReadHeader(xls)
            '先生氏名
            If Not hi.SyosikiMei = DBGlobal.G_TC.L_TC_SYOSIKI.FindData(clsGlobal.G_TeacherId).SyoshikiMei Then
                clsMsg.ShowMessageEx(f, clsMsg.メッセージID.M0642)
                Return False
            End If
            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            ' No matched student returns False.
            If lst.Count = 0 Then Return False
            '教科ごと
            For Each jd As JidoInfo In lst
                ' Step 2 because the export gives each subject two columns, item then content,
                ' starting at DataCol. Example: 3 subjects use columns 4–9 and are read at 4, 6
                ' and 8.
                For intCol As Integer = hi.DataCol To hi.LastCol Step 2
                    ' The constructor takes the subject's first column and reads the pair from
                    ' there.
                    DataList.Add(New TutiInfo(xls, jd, hi, intCol))
                Next
            Next
        End With
        Return True
    End Function

    ''' <summary>
    ''' Reads the 交流学級担任からの所見 sheet with the per-student pattern.
    ''' </summary>
    Public Shared Function 交流学級担任からの所見(f As Form, xls As 通知表読込Excel, CL As CL, DataList As List(Of TutiInfo)) As Boolean
        With xls
            Dim hi As New GaikokugoHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                ' No error list is passed.
                DataList.Add(New TutiInfo(xls, TutiInfo.Enumデータ種別.交流学級担任からの所見, hi, jd, Nothing))
            Next
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads the 予備項目小 sheet. Unlike the free-text sheets, it passes lstError to the constructor.
    ''' </summary>
    Public Shared Function 予備項目小(f As Form, xls As 通知表読込Excel, CL As CL, DataList As List(Of TutiInfo), _
     lstError As List(Of Object())) As Boolean
        With xls
            Dim hi As New GaikokugoHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                ' One entry is added per matched student. The constructor reads that student's
                ' item columns.
                DataList.Add(New TutiInfo(xls, TutiInfo.Enumデータ種別.予備項目小, hi, jd, lstError))
            Next
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads the 予備項目記 sheet and passes lstError to the constructor.
    ''' </summary>
    Public Shared Function 予備項目記(f As Form, xls As 通知表読込Excel, CL As CL, DataList As List(Of TutiInfo), _
                                      lstError As List(Of Object())) As Boolean
        With xls
            Dim hi As New GaikokugoHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst

                ' One entry is added per matched student.
                DataList.Add(New TutiInfo(xls, TutiInfo.Enumデータ種別.予備項目記, hi, jd, lstError))

            Next
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads the 学習所見 sheet with the per-student pattern and no error list.
    ''' </summary>
    Public Shared Function 学習所見(f As Form, xls As 通知表読込Excel, CL As CL, DataList As List(Of TutiInfo)) As Boolean
        With xls
            Dim hi As New GaikokugoHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst

                ' One entry is added per matched student.
                DataList.Add(New TutiInfo(xls, TutiInfo.Enumデータ種別.学習所見, hi, jd, Nothing))

            Next
        End With

        Return True

    End Function
    ''' <summary>
    ''' Reads the 特別活動の記録 sheet and passes lstError to the constructor.
    ''' </summary>
    Public Shared Function 特別活動の記録(f As Form, xls As 通知表読込Excel, CL As CL, DataList As List(Of TutiInfo), _
                                      lstError As List(Of Object())) As Boolean
        With xls
            Dim hi As New GaikokugoHeaderInfo
            hi.ReadHeader(xls)
            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                ' One entry is added per matched student.
                DataList.Add(New TutiInfo(xls, TutiInfo.Enumデータ種別.特別活動の記録, hi, jd, lstError))
            Next
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads the selected 指導要録 sheets by position into SidoInfo entries. 評価 and 評定 are applied
    ''' first, then the optional automatic grading, then the rest. Only the tables of the sheets
    ''' read are saved in one transaction, and CL is reloaded afterwards.
    ''' </summary>
    Public Shared Function 指導要録読込(f As Form, strFileName As String, _
                                   TCN As TCN, CL As CL, prmGaki As Integer, blnHyoteiAuto As Boolean, _
                                   lstSheetNo As List(Of Integer), _
                                   lstError As List(Of Object())) As Boolean

        ' The 指導要録 reader type selects the 指導要録読込Excel overloads of the sheet readers.
        Dim xls As New 指導要録読込Excel

        ' blnHanudan covers sheets 1–5 and 7, all of which write JD_INFO.
        Dim blnHyoka As Boolean = False
        Dim blnTokugaku As Boolean = False
        Dim blnHanudan As Boolean = False

        ' lstData collects entries from every sheet, and nothing is applied until all sheets have
        ' been read.
        Dim lstData As New List(Of SidoInfo)
        With xls
            .OpenBook(strFileName, String.Empty)

            '指導要録の9（年間)のみファイルの場合年間の妨害が入力されていなければならない
            If lstSheetNo.Count > 0 Then
                ' The term check is skipped when the selection is exactly sheet 6, the term-free
                ' 教科別所見, and also when the selection is empty.
                If Not ((lstSheetNo.Count = 1 AndAlso lstSheetNo(0) = 6) OrElse HeaderBaseInfo.CheckGaki(f, xls, prmGaki)) Then
                    .CloseBook(False)
                    Return False
                End If
            End If

            ' SheetNo is set before the selection check, as in 通知表読込.
            For sheetNo As Integer = 0 To .SheetCount - 1
                .SheetNo = sheetNo

                If Not lstSheetNo.Contains(sheetNo) Then Continue For

                ' The Case numbers match the indexes the export leaves in the book: 0 評価評定, 1 総合,
                ' 2 外国語, 3 道徳, 4 行動, 5 総合所見, 6 教科別所見, 7 特別活動.
                Select Case sheetNo
                    Case 0
                        If Not 評価評定(f, xls, CL, lstData, lstError) Then .CloseBook(False) : Return False
                        blnHyoka = True

                    Case 1
                        If Not 総合的な学習の時間の記録(f, xls, CL, lstData) Then .CloseBook(False) : Return False
                        blnHanudan = True
                    Case 2
                        If Not 外国語活動の記録(f, xls, CL, lstData) Then .CloseBook(False) : Return False
                        blnHanudan = True
                    Case 3
                        If Not 道徳(f, xls, CL, lstData) Then .CloseBook(False) : Return False
                        blnHanudan = True
                    Case 4
                        If Not 行動の記録(f, xls, CL, lstData, lstError) Then .CloseBook(False) : Return False
                        blnHanudan = True
                    Case 5
                        If Not 総合所見(f, xls, CL, lstData) Then .CloseBook(False) : Return False
                        blnHanudan = True
                    Case 6
                        If Not 教科別所見(f, xls, CL, lstData) Then .CloseBook(False) : Return False
                        blnTokugaku = True

                    Case 7
                        If Not 特別活動の記録(f, xls, CL, lstData, lstError) Then .CloseBook(False) : Return False
                        blnHanudan = True
                End Select
            Next

            ' The book is closed without saving.
            .CloseBook(False)
        End With

        ' Any collected error stops the import before CL or the database changes.
        If lstError.Count > 0 Then Return False

        Dim lstSubject As New List(Of Integer)
        Dim lstJido As New List(Of String)

        ' Only 評価 and 評定 entries are applied here, and their subjects and students are collected
        ' without repeats.
        For Each info As SidoInfo In lstData
            If info.DataType <> SidoInfo.Enumデータ種別.評価 AndAlso info.DataType <> SidoInfo.Enumデータ種別.評定 Then Continue For

            If Not lstSubject.Contains(info.SubjectCd) Then
                lstSubject.Add(info.SubjectCd)
            End If
            If Not lstJido.Contains(info.Jido.DAT.JidoId) Then
                lstJido.Add(info.Jido.DAT.JidoId)
            End If

            '得点設定
            info.データ設定(CL)
        Next

        ' Unlike 通知表読込, the automatic grading here passes prmGaki with no yearly adjustment.
        If blnHyoteiAuto Then
            For Each jidoID As String In lstJido
                For Each intSubjectCd As Integer In lstSubject
                    ' Each student and subject pair gets one call.
                    CL.L_JD_SIDO_HYOKA.SetHyoteiAutoValue(TCN, CL, jidoID, prmGaki, intSubjectCd)
                Next
            Next
        End If

        ' All other entries are applied after the automatic grading.
        For Each info As SidoInfo In lstData
            If info.DataType <> SidoInfo.Enumデータ種別.評価 AndAlso info.DataType <> SidoInfo.Enumデータ種別.評定 Then
                '得点設定
                info.データ設定(CL)
            End If
        Next

        'DB処理開始
        DBGlobal.G_DB.Connect()
        Try
            DBGlobal.G_DB.BeginTransaction()

            '保存
            If blnHyoka Then
                ' 評価 and 評定 are written together whenever sheet 0 was read.
                CL.L_JD_SIDO_HYOKA.updateD_SIDO_HYOKA()
                CL.L_JD_SIDO_HYOTEI.updateD_SIDO_HYOTEI()
            End If
            If blnHanudan Then
                ' One JD_INFO write covers all sheets of that group.
                CL.L_JD_INFO.updateD_JIDO_INFO()
            End If
            If blnTokugaku Then
                ' 教科別所見 goes to its own table.
                CL.L_JD_SIDO_TOKUGAKU.updateD_SIDO_TOKUGAKU()
            End If

            'DB処理確定
            DBGlobal.G_DB.Commit()
            ' The class is reloaded from the database after the commit.
            CL.LoadData(clsGlobal.G_TeacherId, CL.D_CL_INFO.ClassId, clsCst.メニューNO.指導要録)

        Catch ex As Exception
            'エラー処理
            '登録中にエラーが発生しました
            DBGlobal.G_DB.RollBack()
            Throw
        Finally
            ' DisConnect(True) runs whether the commit succeeded or not.
            DBGlobal.G_DB.DisConnect(True)
        End Try

        clsMsg.ShowMessage(f, clsMsg.メッセージID.M0163)

        Return True

    End Function

    ''' <summary>
    ''' Reads the 評価評定 sheet into SidoInfo entries, one per student and readable column. No
    ''' teacher-name check is made here.
    ''' </summary>
    Private Shared Function 評価評定(f As Form, xls As 指導要録読込Excel, CL As CL, DataList As List(Of SidoInfo), _
                            lstError As List(Of Object())) As Boolean

        Dim hi As New HyokaHyoteiHeaderInfo
        ' The header gives the column range and term for the entries.
        hi.ReadHeader(xls)

        With xls
            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            ' No matched student returns False.
            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst

                ' Every column from DataCol to LastCol is tried for each student.
                For intCol As Integer = hi.DataCol To hi.LastCol
                    Dim hyokainfo As New HyokaHyoteiInfo
                    If Not hyokainfo.Read(xls, intCol) Then Continue For
                    hyokainfo.SheetName = .SheetName
                    Dim data As String = CStr(.CellEx(jd.Row, intCol))
                    ' The constructor gets the cell text and appends problems to lstError.
                    DataList.Add(New SidoInfo(jd, hi, hyokainfo, data, lstError))
                Next
            Next
        End With

        Return True
    End Function

    ''' <summary>
    ''' Reads the 総合的な学習の時間の記録 sheet with one SidoInfo per matched student and no error list.
    ''' </summary>
    Public Shared Function 総合的な学習の時間の記録(f As Form, xls As 指導要録読込Excel, CL As CL, DataList As List(Of SidoInfo)) As Boolean
        With xls
            Dim hi As New HyokaHyoteiHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                ' The SidoInfo constructor reads the student's row from xls.
                DataList.Add(New SidoInfo(xls, SidoInfo.Enumデータ種別.総合的な学習の時間の記録, hi, jd, Nothing))
            Next
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads the 外国語活動 sheet with one SidoInfo per matched student.
    ''' </summary>
    Public Shared Function 外国語活動の記録(f As Form, xls As 指導要録読込Excel, CL As CL, DataList As List(Of SidoInfo)) As Boolean
        With xls
            Dim hi As New HyokaHyoteiHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                DataList.Add(New SidoInfo(xls, SidoInfo.Enumデータ種別.外国語活動の記録, hi, jd, Nothing))
            Next
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads the 道徳 sheet with one SidoInfo per matched student.
    ''' </summary>
    Public Shared Function 道徳(f As Form, xls As 指導要録読込Excel, CL As CL, DataList As List(Of SidoInfo)) As Boolean
        With xls
            Dim hi As New HyokaHyoteiHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                DataList.Add(New SidoInfo(xls, SidoInfo.Enumデータ種別.道徳, hi, jd, Nothing))
            Next
        End With

        Return True

    End Function


    ''' <summary>
    ''' Reads the 行動の記録 sheet and passes lstError to the constructor.
    ''' </summary>
    Public Shared Function 行動の記録(f As Form, xls As 指導要録読込Excel, CL As CL, DataList As List(Of SidoInfo), _
                                   lstError As List(Of Object())) As Boolean
        With xls
            Dim hi As New HyokaHyoteiHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                ' One entry is added per matched student, and the constructor reads that student's
                ' ten item cells.
                DataList.Add(New SidoInfo(xls, SidoInfo.Enumデータ種別.行動の記録, hi, jd, lstError))
            Next
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads the 総合所見 sheet with one SidoInfo per matched student.
    ''' </summary>
    Public Shared Function 総合所見(f As Form, xls As 指導要録読込Excel, CL As CL, DataList As List(Of SidoInfo)) As Boolean
        With xls
            Dim hi As New HyokaHyoteiHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                DataList.Add(New SidoInfo(xls, SidoInfo.Enumデータ種別.総合所見, hi, jd, Nothing))
            Next
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads whichever 教科別所見 layout was kept, with one SidoInfo per matched student.
    ''' </summary>
    Public Shared Function 教科別所見(f As Form, xls As 指導要録読込Excel, CL As CL, DataList As List(Of SidoInfo)) As Boolean
        With xls
            Dim hi As New HyokaHyoteiHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                ' The constructor receives the header, which carries the layout information.
                DataList.Add(New SidoInfo(xls, SidoInfo.Enumデータ種別.教科別所見, hi, jd, Nothing))
            Next
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads the 特別活動の記録 sheet and passes lstError to the constructor.
    ''' </summary>
    Public Shared Function 特別活動の記録(f As Form, xls As 指導要録読込Excel, CL As CL, DataList As List(Of SidoInfo), _
                                           lstError As List(Of Object())) As Boolean
        With xls
            Dim hi As New HyokaHyoteiHeaderInfo
            hi.ReadHeader(xls)

            'プレビュー用
            Dim lst As List(Of JidoInfo) = .ReadJido(f, xls, CL, hi)

            If lst.Count = 0 Then Return False

            '教科ごと
            For Each jd As JidoInfo In lst
                ' One entry is added per matched student.
                DataList.Add(New SidoInfo(xls, SidoInfo.Enumデータ種別.特別活動の記録, hi, jd, lstError))
            Next
        End With

        Return True

    End Function


#End Region

End Class
