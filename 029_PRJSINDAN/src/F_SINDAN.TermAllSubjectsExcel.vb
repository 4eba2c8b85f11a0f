' Builds a workbook with one sheet per entry of JiList from a template, through XlsCreator1.
' MakeExcelFile2 copies template sheet 0 for each entry. For every subject from GetSubjectList
' that has TangenInfo entries, it writes a two-row header, then the Tangen rows via
' WriteTangenInfo, then the Kanten text via WriteKantenInfo. All layout is pasted with RowCopy
' from template rows starting at 0-based row 500, which are deleted once a sheet is done. Row
' numbers are kept 1-based for ExlPos, while RowCopy and Pos take 0-based indices, hence the
' recurring minus one.
Option Strict Off

Imports ComDB
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal

Partial Public Class F_SINDAN
    Inherits ComControl.ComHimaFormC

#Region "初期設定"

    '定数定義

#End Region

#Region "Function(エクセル出力 | その他)"

    'エクセル出力の内部処理関数
    Private Sub MakeExcelFile2(ByVal strExcelName As String, ByVal TC_FNC As ComTeacher.TC_FNC _
                               , ByVal objFrm As F_WHERESIN, ByVal dt As DataTable)

        Dim BlnAllJido As Boolean
        If cmbGaki.SelectedValue = 0 Then BlnAllJido = True

        '学級・児童情報の取得
        Dim GI As ComClass.CL_INFO = C_CL.L_CL_INFO.FindData(cmbClass.SelectedValue)
        Dim JD As ComClass.JD_BASE
        Dim SB As TaldeLix.SY_SUBJECT
        Dim ThisTangen As TangenInfo

        Dim JiList As List(Of ComClass.JD_BASE) = GetJidoList(objFrm)
        Dim SbList As List(Of TaldeLix.SY_SUBJECT) = GetSubjectList(objFrm)
        Dim GkList As List(Of TaldeLix.SY_GAKI) = GetGakiList(objFrm)

        Dim blnFirst As Boolean = True

        'エクセル開く
        With XlsCreator1
            .AppParams = New Object() {New List(Of Integer()), TC_FNC}
            .OpenBook(strExcelName, String.Empty)

            ' Template rows start at 0-based row 500 and offsets 0 to 14 are pasted from there.
            ' RowDelete at the end of each sheet removes the 16 rows from this point.
            Dim intCopySource As Integer = 500

            Dim intRow As Integer = 0
            Dim strSheet As String = ""

            For Each JD In JiList

                ' Example: Nen 3, Kumi 2 and SyusekiNo 15 give "3 年 2 組 15 番 " followed by the
                ' name.
                Dim strTitle As String = String.Format("{0} 年 {1} 組 {2} 番 {3}", GI.Nen.ToString(), GI.Kumi.ToString(), JD.SyusekiNo, JD.Name)
                Dim strMeiboNo As String = JD.MeiboNo & JD.Name
                ' Excel rejects '?' in sheet names, so half-width and full-width question marks in
                ' MeiboNo followed by Name are both replaced.
                Dim sheetname As String = strMeiboNo.Replace("?", "・").Replace("？", "・")
                '新規シートを作成
                .CopySheet(0, .SheetCount, sheetname)
                ' CopySheet appends a copy of sheet 0 at the end, so the new sheet is index
                ' SheetCount - 1 and carries its own copy of the template rows.
                .SheetNo = .SheetCount - 1

                intRow = 1
                ' RowCopy takes a 0-based destination, so intRow - 1 puts template row 500 on
                ' sheet row 1, with the report title in B and the class line right-aligned in AO.
                .RowCopy(intCopySource, intRow - 1)
                .Cell(ExlPos(intRow, "B", -1, "")).Value = GetReportTitle(objFrm)
                .Cell(ExlPos(intRow, "AO", -1, "")).Value = strTitle
                .Cell(ExlPos(intRow, "AO", -1, "")).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.right
                intRow += 1

                For Each SB In SbList
                    '単元情報の取得
                    Dim TangenInfoList As List(Of TangenInfo) = GetTangenInfo(G_Gaki, SB.SubjectCd)

                    ' A subject with no TangenInfo entries is skipped entirely: nothing is written
                    ' and intRow does not move.
                    If TangenInfoList.Count = 0 Then Continue For

                    '単元行の出力
                    .RowCopy(intCopySource + 1, intRow - 1)
                    ' The subject header occupies rows intRow and intRow + 1, from template
                    ' offsets 1 and 2; every merge below spans this pair.
                    .RowCopy(intCopySource + 2, intRow)
                    .Cell(ExlPos(intRow, "B", -1, "")).Value = SB.SubjectNm    '教科名
                    ' cmbAvgType index 0, 1 or 2 picks the class, grade or national average label,
                    ' split over two lines; any other index leaves the template text.
                    Select Case cmbAvgType.SelectedIndex
                        Case 0 : .Cell(ExlPos(intRow, "P", -1, "")).Value = "学級" & ControlChars.NewLine & "平均"
                        Case 1 : .Cell(ExlPos(intRow, "P", -1, "")).Value = "学年" & ControlChars.NewLine & "平均"
                        Case 2 : .Cell(ExlPos(intRow, "P", -1, "")).Value = "全国" & ControlChars.NewLine & "平均"
                    End Select

                    ' With chkDisp2 cleared, the S cell of the second header row is emptied;
                    ' columns P and Q are hidden once the sheet is finished.
                    If chkDisp2.Checked = False Then
                        .Cell(ExlPos(intRow + 1, "S", -1, "")).Value = String.Empty
                    End If

                    ' With HyokaPrint off, the L header is blanked and columns L and M get zero
                    ' width, so the pair is hidden but all column letters stay where the template
                    ' puts them.
                    If objFrm.HyokaPrint = True Then
                        .Cell(ExlPos(intRow, "L", -1, "")).Value = "評価"       '評価
                    Else
                        .Cell(ExlPos(intRow, "L", -1, "")).Value = ""           '評価
                        .Cell(ExlPos(intRow, "L", -1, "")).ColWidth = 0
                    End If
                    .Cell(ExlPos(intRow, "N", -1, "")).Value = "到達率"     '到達率
                    If rdbKanten3.Checked = True Then
                        .Cell(ExlPos(intRow, "B", intRow + 1, "K")).Attr.MergeCells = True
                    Else
                        .Cell(ExlPos(intRow, "B", intRow + 1, "H")).Attr.MergeCells = True
                        .Cell(ExlPos(intRow, "I", intRow + 1, "K")).Attr.MergeCells = True
                    End If
                    If objFrm.HyokaPrint = True Then
                        .Cell(ExlPos(intRow, "L", intRow + 1, "M")).Attr.MergeCells = True          '評価
                    Else
                        .Cell(ExlPos(intRow, "M", -1, "")).ColWidth = 0
                    End If
                    .Cell(ExlPos(intRow, "N", intRow + 1, "O")).Attr.MergeCells = True          '到達率
                    .Cell(ExlPos(intRow, "P", intRow + 1, "Q")).Attr.MergeCells = True          '平均

                    'グラフ欄の結合
                    .Cell(ExlPos(intRow, "S", intRow, EXL_COL_GRAPHE)).Attr.MergeCells = True
                    .Cell(ExlPos(intRow + 1, "S", intRow + 1, EXL_COL_GRAPHE)).Attr.MergeCells = True


                    ' The area from EXL_COL_SINDANS to AO is merged over both header rows,
                    ' matching the text column of each Tangen block.
                    .Cell(ExlPos(intRow, EXL_COL_SINDANS, intRow + 1, "AO")).Attr.MergeCells = True
                    intRow += 2

                    ' GetJidoInfo gets the same list that WriteTangenInfo reads next, together
                    ' with this entry's JidoId, G_Gaki and subject code.
                    GetJidoInfo(TangenInfoList, JD.JidoId, G_Gaki, SB.SubjectCd)

                    For Each ThisTangen In TangenInfoList
                        ' WriteTangenInfo takes intRow ByRef and moves it on by three rows per
                        ' Kanten of each TangenInfo.
                        Call WriteTangenInfo(intCopySource, ThisTangen, SB.SubjectCd, intRow)
                    Next

                    '評価観点の出力
                    Call WriteKantenInfo(intCopySource, JD.JidoId, G_Gaki, SB.SubjectCd, intRow)

                    ' WriteKantenInfo takes intRow ByVal, so the caller itself skips the eight
                    ' template rows it pasted (offsets 7 to 14).
                    intRow = intRow + 8

                    '区切り行の出力
                    .Cell(ExlPos(intRow, "A", -1, "")).RowHeight = 5
                    ' The row just before this step is a height-5 separator between subject
                    ' blocks.
                    intRow += 1
                Next
                If chkDisp2.Checked = False Then
                    ' P1 and Q1 only address the columns; zero width hides P and Q on the whole
                    ' sheet.
                    .Cell("P1").ColWidth = 0
                    .Cell("Q1").ColWidth = 0
                End If
                ' The template rows were only a paste source, so this sheet's copy of them is
                ' removed once all blocks are written.
                .RowDelete(intCopySource, 16)
            Next
            ' Each entry now has its own sheet, so the template at index 0 is deleted and the
            ' first remaining sheet is selected before saving.
            .DeleteSheet(0, 1)
            .SheetNo = 0
            .CloseBook(True)
        End With

    End Sub

    '単元の出力
    Private Sub WriteTangenInfo(ByVal intCopySource As Integer, ByVal info As TangenInfo, ByVal intSubject As Integer, ByRef intRow As Integer)
        ' Writes one TangenInfo block: three rows per Kanten, then the Tangen name, chart and text
        ' spanning the whole block. intRow is ByRef. Example: starting at 10 with two Kanten, rows
        ' 10-12 and 13-15 are filled, intRow ends at 16 and the name is merged from B10 down to
        ' row 15.
        Dim intRowstart As Integer = intRow

        With XlsCreator1
            Dim LS_KANTEN_CD As New List(Of Integer)
            Dim LS_TOTATSU As New List(Of Integer)
            Dim LS_AVERAGE As New List(Of Integer)

            '単元行の出力 最大３つ分
            For I As Integer = 0 To info.LS_KANTEN.Count - 1

                'テンプレートシートからCopy読み
                .RowCopy(intCopySource + 3, intRow - 1)
                ' Template offsets 3 to 5 form one Kanten's three rows; the first lands at 0-based
                ' intRow - 1, which is sheet row intRow.
                .RowCopy(intCopySource + 4, intRow)
                .RowCopy(intCopySource + 5, intRow + 1)

                If rdbKanten3.Checked = False Then
                    .Cell(ExlPos(intRow, "I", -1, "")).Value = DBGlobal.G_SY.L_SY_KANTEN.FindData(intSubject, info.LS_KANTEN(I).KantenCd).KantenNm '観点名
                    .Cell(ExlPos(intRow, "I", intRow + 2, "K")).Attr.MergeCells = True
                End If

                ' The codes are collected in LS_KANTEN order and passed to the chart with the rate
                ' and average lists for the same indices.
                LS_KANTEN_CD.Add(info.LS_KANTEN(I).KantenCd)
                ExlSetHyoka(intRow, "L", info.LS_HYOKA(I))        '評価
                .Cell(ExlPos(intRow, "L", -1, "")).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.center
                .Cell(ExlPos(intRow, "L", intRow + 2, "M")).Attr.MergeCells = True       '評価

                '到達率
                If info.LS_KETU(I) = True Then
                    ' A true LS_KETU takes precedence and writes TEXT_KESSEKI right-aligned;
                    ' otherwise an LS_TOTATSU of -1 means no value and leaves the cell empty.
                    .Cell(ExlPos(intRow, "N", -1, "")).Value = TEXT_KESSEKI
                    .Cell(ExlPos(intRow, "N", -1, "")).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.right
                ElseIf info.LS_TOTATSU(I) <> -1 Then
                    .Cell(ExlPos(intRow, "N", -1, "")).Value = info.LS_TOTATSU(I)
                End If
                .Cell(ExlPos(intRow, "N", intRow + 2, "O")).Attr.MergeCells = True

                '学級平均
                If info.LS_HAIHUN(I) = True Then
                    ' A true LS_HAIHUN writes a centred "-"; otherwise an LS_AVERAGE of -1 leaves
                    ' the cell empty.
                    .Cell(ExlPos(intRow, "P", -1, "")).Value = "-"
                    .Cell(ExlPos(intRow, "P", -1, "")).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.center
                ElseIf info.LS_AVERAGE(I) <> -1 Then
                    .Cell(ExlPos(intRow, "P", -1, "")).Value = info.LS_AVERAGE(I)
                End If
                .Cell(ExlPos(intRow, "P", intRow + 2, "Q")).Attr.MergeCells = True

                intRow += 3
            Next

            '単元名の出力
            .Cell(ExlPos(intRowstart, "B", -1, "")).Value = info.TC_TANGEN.TangenNm '単元名
            If rdbKanten3.Checked = True Then
                .Cell(ExlPos(intRowstart, "B", intRow - 1, "K")).Attr.MergeCells = True
            Else
                .Cell(ExlPos(intRowstart, "B", intRow - 1, "H")).Attr.MergeCells = True
            End If

            ' With only one Kanten the middle row is doubled in height. The chart then uses a
            ' fixed height of 108, the same as a two-Kanten block (2 * 28 * 2 - 4).
            If info.LS_KANTEN.Count = 1 Then
                .Cell(ExlPos(intRowstart + 1, "A", -1, "")).RowHeight = .Cell(ExlPos(intRowstart + 1, "A", -1, "")).RowHeight * 2
            End If

            'グラフの出力
            If info.LS_KANTEN.Count > 0 Then
                Dim imgView As New ComChart.BarGraph()

                ' The chart spans from the block's second row to its second-to-last row, in S to
                ' EXL_COL_GRAPHE; the thin border around R to EXL_COL_EXGRAPHE is drawn in white.
                .Cell(ExlPos(intRowstart + 1, "S", intRow - 2, EXL_COL_GRAPHE)).Attr.MergeCells = True
                .Cell(ExlPos(intRowstart + 1, "R", intRow - 2, EXL_COL_EXGRAPHE)).Attr.Box(AdvanceSoftware.ExcelCreator.BoxType.around, AdvanceSoftware.ExcelCreator.BorderStyle.thin, AdvanceSoftware.ExcelCreator.xlColor.White)

                If info.LS_KANTEN.Count = 1 Then
                    imgView.Size = New Size(374, 108)
                Else
                    ' The height grows by 56 per Kanten, minus 4: three Kanten give 3 * 28 * 2 - 4
                    ' = 164.
                    imgView.Size = New Size(374, info.LS_KANTEN.Count * 28 * 2 - 4)
                End If

                imgView.BarHeight = 26
                imgView.ReportMode = True
                imgView.FrameColor = Color.Black
                imgView.ShowAverage = chkDisp2.Checked
                imgView.FrameColor = Color.Black
                Dim img As New AdvanceSoftware.ExcelCreator.Xls.Drawing(XlsCreator1)
                ' ExlAToC1 turns the column letters into numbers. Pos needs 0-based columns and
                ' rows, so one is subtracted from each, and the image fills rows intRowstart + 1
                ' to intRow - 2.
                Dim intC1 As Integer = CInt(ComShare.clsUtil.ExlAToC1("S"))
                Dim intC2 As Integer = CInt(ComShare.clsUtil.ExlAToC1(EXL_COL_GRAPHE))
                .Pos(intC1 - 1, intRowstart + 1 - 1, intC2 - 1, intRow - 2 - 1)
                If info.LS_KANTEN.Count = 1 Then
                    img.AddImage(imgView.CreateImageEx(ComDB.DBGlobal.G_SY, intSubject, LS_KANTEN_CD, info.LS_TOTATSU, info.LS_AVERAGE, info.TAIDO, info.TAIDOHYOKA, 104, 4))
                Else
                    img.AddImage(imgView.CreateImageEx(ComDB.DBGlobal.G_SY, intSubject, LS_KANTEN_CD, info.LS_TOTATSU, info.LS_AVERAGE, info.TAIDO, info.TAIDOHYOKA, 52, 4))
                End If
            End If

            '診断文
            .Cell(ExlPos(intRowstart, EXL_COL_SINDANS, -1, "")).Value = info.SINDANBUN
            ' The text is merged from EXL_COL_SINDANS to AO across every row of the block.
            .Cell(ExlPos(intRowstart, EXL_COL_SINDANS, intRow - 1, "AO")).Attr.MergeCells = True

        End With

    End Sub


    '評価観点の出力
    Private Sub WriteKantenInfo(ByVal intCopySource As Integer, ByVal prmJidoId As String, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal intRow As Integer)

        ' Fetches the Kanten texts for this JidoId, Gaki and subject, pastes an eight-row template
        ' block and writes each entry as two rows: name in B, text in D merged through AO. Eight
        ' rows hold four entries; the local intRow copy advances by two per entry without
        ' affecting the caller.
        Dim LS_Kanten As List(Of KantenInfo) = GetKantenSindanbunInfo(prmJidoId, prmGaki, prmSubjectCd)
        Dim ThisKanten As KantenInfo

        With XlsCreator1

            .RowCopy(intCopySource + 7, intRow - 1)
            .RowCopy(intCopySource + 8, intRow)
            .RowCopy(intCopySource + 9, intRow + 1)
            .RowCopy(intCopySource + 10, intRow + 2)
            .RowCopy(intCopySource + 11, intRow + 3)
            .RowCopy(intCopySource + 12, intRow + 4)
            .RowCopy(intCopySource + 13, intRow + 5)
            .RowCopy(intCopySource + 14, intRow + 6)

            For Each ThisKanten In LS_Kanten
                .Cell(ExlPos(intRow, "B", -1, "")).Value = ThisKanten.KantenNm
                .Cell(ExlPos(intRow, "D", -1, "")).Value = ThisKanten.Sindanbun
                .Cell(ExlPos(intRow, "D", intRow + 1, "AO")).Attr.MergeCells = True
                intRow += 2
            Next

        End With

    End Sub

    'レポートのタイトル取得
    Private Function GetReportTitle(ByVal objFrm As F_WHERESIN) As String
        ' cmbGaki value 0 gives ReportName alone. A Nenkan sheet appends the G_SubjectCd subject
        ' name and the yearly marker in brackets. Any other case appends NmGaki of G_Gaki under
        ' the Gakisei in D_TC_INFO.
        Dim strTitle As String = String.Empty
        '学期指定無し
        If cmbGaki.SelectedValue = 0 Then
            strTitle = objFrm.ReportName
        ElseIf objFrm.SheetType = F_WHERESIN.PrintSheetType.Nenkan Then
            '年間表の場合
            Dim Subject As TaldeLix.SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT.FindData(G_SubjectCd)
            strTitle = objFrm.ReportName + "(" + Subject.SubjectNm + "/年間)"
        Else
            '学期指定
            Dim Gaki As TaldeLix.SY_GAKI = DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, G_Gaki)
            strTitle = objFrm.ReportName + "(" + Gaki.NmGaki + ")"
        End If
        Return strTitle
    End Function

    'エクセル出力・画面表示に出力する児童を取得
    Private Function GetJidoList(ByVal objFrm As F_WHERESIN) As List(Of ComClass.JD_BASE)

        '名簿順で児童情報を取得(転入・除籍者を除く)
        Dim LsJiDid As New List(Of ComClass.JD_BASE)
        ' Keeps the order of C_CL.L_JD_BASE.LIST. SelectedJidoOnly keeps only the JidoId equal to
        ' lstJido.SelectedValue. Otherwise MeiboNo must lie in the inclusive MinMeiboNo to
        ' MaxMeiboNo range, so 3 to 5 keeps 3, 4 and 5. Entries with TenFlg 1 are dropped in both
        ' cases.
        For Each jd As ComClass.JD_BASE In C_CL.L_JD_BASE.LIST
            '開始・終了対象のチェック
            If objFrm.SelectedJidoOnly = True Then
                If jd.JidoId <> lstJido.SelectedValue Then
                    Continue For
                End If
            ElseIf jd.MeiboNo < objFrm.MinMeiboNo OrElse jd.MeiboNo > objFrm.MaxMeiboNo Then
                Continue For
            End If
            '転入者防止
            If jd.TenFlg <> 1 Then
                LsJiDid.Add(jd)
            End If
        Next
        Return LsJiDid
    End Function

    '発育簿出力対象の教科を取得
    Private Function GetSubjectList(ByVal objFrm As F_WHERESIN) As List(Of TaldeLix.SY_SUBJECT)
        ' The candidates are five fixed subject codes, kept in array order. AllSubject sheets keep
        ' those whose SubjectPrint is set; any other sheet type keeps only G_SubjectCd, so the
        ' list then has at most one subject.
        Dim LsSB As New List(Of TaldeLix.SY_SUBJECT)

        '対象教科コードのループ
        For Each intSubjectCd As Integer In New Integer() {
            CS.clsCst.教科コード.国語.ToID(),
            CS.clsCst.教科コード.算数.ToID(),
            CS.clsCst.教科コード.生活.ToID(),
            CS.clsCst.教科コード.音楽.ToID(),
            CS.clsCst.教科コード.総合.ToID()
        }
            '指定された教科のみ診断する場合
            If objFrm.SheetType = F_WHERESIN.PrintSheetType.AllSubject Then
                If objFrm.SubjectPrint(intSubjectCd) = False Then Continue For
            ElseIf intSubjectCd <> G_SubjectCd Then
                Continue For
            End If
            '教科の取得
            Dim SB As TaldeLix.SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT.FindData(intSubjectCd)

            LsSB.Add(SB)
        Next
        Return LsSB
    End Function

    '対象学期を取得
    Private Function GetGakiList(ByVal objFrm As F_WHERESIN) As List(Of TaldeLix.SY_GAKI)

        ' Nenkan sheets get every SY_GAKI of the Gakisei, with an extra Gaki 9 entry placed first.
        ' G_Gaki 0 gives a single new entry with Gaki 0. Otherwise FindList is filtered by G_Gaki.
        Dim LsGak As New List(Of TaldeLix.SY_GAKI)

        '年間表出力の場合
        If objFrm.SheetType = F_WHERESIN.PrintSheetType.Nenkan Then
            '年間表の場合
            LsGak = DBGlobal.G_SY.L_SY_GAKI.FindList(DBGlobal.G_TC.D_TC_INFO.Gakisei)
            Dim G0 As New TaldeLix.SY_GAKI
            G0.Gaki = 9
            LsGak.Insert(0, G0)
            '学期指定無しの場合
        ElseIf G_Gaki = 0 Then
            Dim G0 As New TaldeLix.SY_GAKI
            G0.Gaki = 0
            LsGak = New List(Of TaldeLix.SY_GAKI)
            LsGak.Add(G0)
        Else
            LsGak = DBGlobal.G_SY.L_SY_GAKI.FindList(DBGlobal.G_TC.D_TC_INFO.Gakisei, G_Gaki)
        End If

        Return LsGak
    End Function

#End Region

End Class
