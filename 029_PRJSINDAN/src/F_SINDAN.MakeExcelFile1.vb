' Builds the diagnosis workbook from a prepared DataTable by copying pattern rows from a template
' sheet. MakeExcelFile1 opens the file through the form's XlsCreator1 object. Sheet 0 of that file
' holds template rows 0 to 16, and every output sheet is a copy of it. Each output line is made by
' copying a template row to the position held in intGyo and then writing values with ExlPos or
' ExlSetHyoka. The table's rows must arrive grouped by strName. The chkKanitai check box and the
' F_WHERESIN options decide which columns are merged, filled or crossed out, and at the end the
' template rows and template sheet are removed before the book is saved.
Imports ComShare.CS
Imports TaldeLix
Imports ComDB

Partial Public Class F_SINDAN
    Inherits ComControl.ComHimaFormC

#Region "入力確認・DB登録"

#Region "Excel出力処理"

    ''' <summary>
    ''' Excel出力処理
    ''' </summary>
    ''' <param name="strExcelName"></param>
    ''' <param name="objFrm"></param>
    ''' <param name="dt"></param>
    ''' <remarks></remarks>
    Private Sub MakeExcelFile1(ByVal strExcelName As String, ByVal objFrm As F_WHERESIN, ByVal dt As DataTable)
        ' Starts True and is set True again after each row whose strTangenCd is 9999999999. The
        ' two-row header block is therefore written before the next detail row and then suppressed
        ' until that block closes.
        Dim hflg As Boolean
        Dim xlsBook As ComControl.ComExcel

        ' The workbook opened here must have a template sheet at index 0 whose rows 0 to 16 are
        ' the patterns that RowCopy uses below.
        xlsBook = XlsCreator1
        xlsBook.OpenBook(strExcelName, String.Empty)

        ' Current output row as given to ExlPos. RowCopy targets use intGyo - 1 for the same row,
        ' so a pattern copied to index 17 is written to at ExlPos row 18, just below the template
        ' rows.
        Dim intGyo As Integer = 18
        Dim strName As String = ""

        Dim dr As DataRow
        hflg = True
        For Each dr In dt.Rows
            ' A new sheet starts whenever strName differs from the previous row's value. All rows
            ' for one name must therefore be adjacent, or a name that reappears later gets another
            ' sheet.
            If dr("strName") <> strName Then
                'シート複製を行う
                Dim strSheet As String = dr("strSheet").Replace("?", "・").Replace("？", "・")

                ' Appends a copy of template sheet 0 as the last sheet and makes it current. Excel
                ' sheet names cannot contain a question mark, which is why both widths of ? were
                ' replaced with ・ first.
                xlsBook.CopySheet(0, xlsBook.SheetCount, strSheet)
                xlsBook.SheetNo = xlsBook.SheetCount - 1

                intGyo = 18

                ' With intGyo at 18, template rows 0 and 1 land at ExlPos rows 18 and 19. The
                ' title and name go on row 18, and intGyo then becomes 20.
                xlsBook.RowCopy(0, intGyo - 1)    'タイトル行1つ目
                xlsBook.RowCopy(1, intGyo)        'タイトル行2つ目

                xlsBook.Cell(ExlPos(intGyo, "B", -1, "")).Value = dr("strTitle")
                xlsBook.Cell(ExlPos(intGyo, "BC", -1, "")).Value = dr("strName")

                strName = dr("strName")
                intGyo += 2
            End If

            If hflg = True Then
                xlsBook.RowCopy(2, intGyo - 1)  '全教科見出し行1つ目
                xlsBook.RowCopy(3, intGyo)      '全教科見出し行2つ目


                ' Each heading is merged down across both header rows. The diagnosis heading
                ' starts at AK normally and at AM when chkKanitai is checked, because the checked
                ' layout adds a strKantenKan slot that pushes the evaluation columns right by two.
                xlsBook.Cell(ExlPos(intGyo, "B", intGyo + 1, "P")).Attr.MergeCells = True
                xlsBook.Cell(ExlPos(intGyo, "Q", intGyo + 1, "T")).Attr.MergeCells = True
                If chkKanitai.Checked = False Then
                    xlsBook.Cell(ExlPos(intGyo, "AK", intGyo + 1, "BC")).Attr.MergeCells = True
                Else
                    xlsBook.Cell(ExlPos(intGyo, "AM", intGyo + 1, "BC")).Attr.MergeCells = True
                End If

                ' AllSubject sheets label each block with the subject name; every other sheet type
                ' uses the term name in strGakki.
                If objFrm.SheetType = F_WHERESIN.PrintSheetType.AllSubject Then
                    xlsBook.Cell(ExlPos(intGyo, "B", -1, "")).Value = dr("strSubject")
                Else
                    xlsBook.Cell(ExlPos(intGyo, "B", -1, "")).Value = dr("strGakki")
                End If

                xlsBook.Cell(ExlPos(intGyo + 1, "U", -1, "")).Value = dr("strKanten1")
                xlsBook.Cell(ExlPos(intGyo + 1, "W", -1, "")).Value = dr("strKanten2")
                xlsBook.Cell(ExlPos(intGyo + 1, "Y", -1, "")).Value = dr("strKanten3")

                ' Only the subject whose code matches 算数 has a fourth viewpoint. For other
                ' subjects, the range from AA to EXL_COL_GRAPHE gets a right-up diagonal line
                ' instead of a heading. The same rule repeats for the evaluation headers, the
                ' detail row and the evaluation cells below.
                If dr("strSubjectCd") = clsCst.教科コード.算数.ToID() Then
                    xlsBook.Cell(ExlPos(intGyo + 1, "AA", -1, "")).Value = dr("strKanten4")
                Else
                    xlsBook.Cell(ExlPos(intGyo + 1, "AA", intGyo + 1, EXL_COL_GRAPHE)).Attr.LineRightUp(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(&H70000008, AdvanceSoftware.ExcelCreator.xlColor))
                End If

                '非表示判定
                If chkKanitai.Checked = False Then
                    ' Unchecked layout: viewpoints 1 to 3 go in EXL_COL_EXGRAPHE, AE and AG. The
                    ' fourth goes in AI, and AI:AJ is crossed out otherwise.
                    If objFrm.HyokaPrint = True Then
                        xlsBook.Cell(ExlPos(intGyo + 1, EXL_COL_EXGRAPHE, -1, "")).Value = dr("strKanten1")
                        xlsBook.Cell(ExlPos(intGyo + 1, "AE", -1, "")).Value = dr("strKanten2")
                        xlsBook.Cell(ExlPos(intGyo + 1, "AG", -1, "")).Value = dr("strKanten3")
                        If dr("strSubjectCd") = clsCst.教科コード.算数.ToID() Then
                            xlsBook.Cell(ExlPos(intGyo + 1, "AI", -1, "")).Value = dr("strKanten4").ToString
                        Else
                            xlsBook.Cell(ExlPos(intGyo + 1, "AI", intGyo + 1, "AJ")).Attr.LineRightUp(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(&H70000008, AdvanceSoftware.ExcelCreator.xlColor))
                        End If
                    Else
                        ' With evaluation printing off, the copied header's EXL_COL_EXGRAPHE cell
                        ' on the first header row is overwritten with an empty value.
                        xlsBook.Cell(ExlPos(intGyo, EXL_COL_EXGRAPHE, -1, "")).Value = String.Empty
                    End If



                Else
                    ' The checked layout puts strKantenKan first, so viewpoints 1 to 4 move one
                    ' slot right to AE, AG, AI and AK.
                    If objFrm.HyokaPrint = True Then
                        xlsBook.Cell(ExlPos(intGyo + 1, EXL_COL_EXGRAPHE, -1, "")).Value = dr("strKantenKan")
                        xlsBook.Cell(ExlPos(intGyo + 1, "AE", -1, "")).Value = dr("strKanten1")
                        xlsBook.Cell(ExlPos(intGyo + 1, "AG", -1, "")).Value = dr("strKanten2")
                        xlsBook.Cell(ExlPos(intGyo + 1, "AI", -1, "")).Value = dr("strKanten3")
                        If dr("strSubjectCd") = clsCst.教科コード.算数.ToID() Then
                            xlsBook.Cell(ExlPos(intGyo + 1, "AK", -1, "")).Value = dr("strKanten4").ToString
                        Else
                            xlsBook.Cell(ExlPos(intGyo + 1, "AK", intGyo + 1, "AL")).Attr.LineRightUp(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(&H70000008, AdvanceSoftware.ExcelCreator.xlColor))
                        End If
                    Else
                        xlsBook.Cell(ExlPos(intGyo, EXL_COL_EXGRAPHE, -1, "")).Value = String.Empty
                    End If
                End If

                ' intGyo now points past both header rows, at the first detail line of the block.
                hflg = False
                intGyo += 2
            End If

            ' Every table row produces exactly one detail line from template row 4, whatever else
            ' is added around it.
            xlsBook.RowCopy(4, intGyo - 1)      '明細行
            xlsBook.Cell(ExlPos(intGyo, "B", -1, "")).Value = dr("strTangenNm")
            xlsBook.Cell(ExlPos(intGyo, "Q", -1, "")).Value = dr("bytTotatsu")
            xlsBook.Cell(ExlPos(intGyo, "U", -1, "")).Value = dr("strKanTotastu1")
            xlsBook.Cell(ExlPos(intGyo, "W", -1, "")).Value = dr("strKanTotastu2")
            xlsBook.Cell(ExlPos(intGyo, "Y", -1, "")).Value = dr("strKanTotastu3")
            If dr("strSubjectCd") = clsCst.教科コード.算数.ToID() Then
                ' A DBNull value gives an empty string through ToString, so a missing fourth
                ' result prints as an empty cell rather than failing.
                If Not String.IsNullOrEmpty(dr("strKanTotastu4").ToString) Then
                    xlsBook.Cell(ExlPos(intGyo, "AA", -1, "")).Value = dr("strKanTotastu4")
                Else
                    xlsBook.Cell(ExlPos(intGyo, "AA", -1, "")).Value = String.Empty
                End If
            Else
                xlsBook.Cell(ExlPos(intGyo, "AA", intGyo, EXL_COL_GRAPHE)).Attr.LineRightUp(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(&H70000008, AdvanceSoftware.ExcelCreator.xlColor))
            End If

            '評価部分の出力
            If objFrm.HyokaPrint Then
                '非表示判定
                If chkKanitai.Checked = False Then
                    ' These evaluation cells sit under the header columns chosen above, so both
                    ' places must keep the same layout for each chkKanitai state.
                    ExlSetHyoka(intGyo, EXL_COL_EXGRAPHE, dr("strKanHyoka1").ToString)
                    ExlSetHyoka(intGyo, "AE", dr("strKanHyoka2").ToString)
                    ExlSetHyoka(intGyo, "AG", dr("strKanHyoka3").ToString)
                    If dr("strSubjectCd") = clsCst.教科コード.算数.ToID() Then
                        ExlSetHyoka(intGyo, "AI", dr("strKanHyoka4").ToString)
                    Else
                        xlsBook.Cell(ExlPos(intGyo, "AI", intGyo, "AJ")).Attr.LineRightUp(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(&H70000008, AdvanceSoftware.ExcelCreator.xlColor))
                    End If
                Else
                    ' In the checked layout, the first evaluation slot shows "-" on ordinary unit
                    ' rows. It holds strKanHyokaK only on the 9999999999 row.
                    If dr("strTangenCd").ToString <> "9999999999" Then
                        ExlSetHyoka(intGyo, EXL_COL_EXGRAPHE, "-")
                    Else
                        ExlSetHyoka(intGyo, EXL_COL_EXGRAPHE, dr("strKanHyokaK").ToString)
                    End If
                    ExlSetHyoka(intGyo, "AE", dr("strKanHyoka1").ToString)
                    ExlSetHyoka(intGyo, "AG", dr("strKanHyoka2").ToString)
                    ExlSetHyoka(intGyo, "AI", dr("strKanHyoka3").ToString)
                    If dr("strSubjectCd") = clsCst.教科コード.算数.ToID() Then
                        ExlSetHyoka(intGyo, "AK", dr("strKanHyoka4").ToString)
                    Else
                        xlsBook.Cell(ExlPos(intGyo, "AK", intGyo, "AL")).Attr.LineRightUp(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(&H70000008, AdvanceSoftware.ExcelCreator.xlColor))
                    End If
                End If
            End If


            ' The diagnosis text goes in the column where the merged heading starts, AK or AM. On
            ' a 9999999999 row, that whole range up to BC is crossed out instead.
            If chkKanitai.Checked = False Then
                If dr("strTangenCd") = "9999999999" Then
                    xlsBook.Cell(ExlPos(intGyo, "AK", intGyo, "BC")).Attr.LineRightUp(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(&H70000008, AdvanceSoftware.ExcelCreator.xlColor))
                Else
                    xlsBook.Cell(ExlPos(intGyo, "AK", -1, "")).Value = dr("strSindanbun")
                End If
            Else
                If dr("strTangenCd") = "9999999999" Then
                    xlsBook.Cell(ExlPos(intGyo, "AM", intGyo, "BC")).Attr.LineRightUp(CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle), CType(&H70000008, AdvanceSoftware.ExcelCreator.xlColor))
                Else
                    xlsBook.Cell(ExlPos(intGyo, "AM", -1, "")).Value = dr("strSindanbun")
                End If
            End If

            ' Moves past the detail line before any closing or term-table rows are added.
            intGyo += 1
            ' A unit code of 9999999999 closes the block. Template rows 6 to 13 are copied to
            ' eight rows, and label/value pairs are written into columns B and E.
            If dr("strTangenCd") = "9999999999" Then
                xlsBook.RowCopy(6, intGyo - 1)       '欠席または未受験行1つ目
                xlsBook.RowCopy(7, intGyo)           '欠席または未受験行2つ目
                xlsBook.RowCopy(8, intGyo + 1)       '欠席または未受験行3つ目
                xlsBook.RowCopy(9, intGyo + 2)       '欠席または未受験行4つ目
                xlsBook.RowCopy(10, intGyo + 3)      '欠席または未受験行5つ目
                xlsBook.RowCopy(11, intGyo + 4)      '欠席または未受験行6つ目
                xlsBook.RowCopy(12, intGyo + 5)      '欠席または未受験行7つ目
                xlsBook.RowCopy(13, intGyo + 6)      '欠席または未受験行8つ目
                ' The checked layout fills seven of the eight rows, with the
                ' strYousuTitleKan/strYousuKan pair second. The unchecked layout fills six, so the
                ' remaining copied rows keep only template content.
                If chkKanitai.Checked = True Then
                    xlsBook.Cell(ExlPos(intGyo, "B", -1, "")).Value = dr("strYousuTitle0")
                    xlsBook.Cell(ExlPos(intGyo, "E", -1, "")).Value = dr("strYousu0")

                    xlsBook.Cell(ExlPos(intGyo + 1, "B", -1, "")).Value = dr("strYousuTitleKan")
                    xlsBook.Cell(ExlPos(intGyo + 1, "E", -1, "")).Value = dr("strYousuKan")
                    xlsBook.Cell(ExlPos(intGyo + 2, "B", -1, "")).Value = dr("strYousuTitle1")
                    xlsBook.Cell(ExlPos(intGyo + 2, "E", -1, "")).Value = dr("strYousu1")
                    xlsBook.Cell(ExlPos(intGyo + 3, "B", -1, "")).Value = dr("strYousuTitle2")
                    xlsBook.Cell(ExlPos(intGyo + 3, "E", -1, "")).Value = dr("strYousu2")
                    xlsBook.Cell(ExlPos(intGyo + 4, "B", -1, "")).Value = dr("strYousuTitle3")
                    xlsBook.Cell(ExlPos(intGyo + 4, "E", -1, "")).Value = dr("strYousu3")
                    xlsBook.Cell(ExlPos(intGyo + 5, "B", -1, "")).Value = dr("strYousuTitle4")
                    xlsBook.Cell(ExlPos(intGyo + 5, "E", -1, "")).Value = dr("strYousu4")
                    xlsBook.Cell(ExlPos(intGyo + 6, "B", -1, "")).Value = dr("strYousuTitle5")
                    xlsBook.Cell(ExlPos(intGyo + 6, "E", -1, "")).Value = dr("strYousu5")
                Else
                    xlsBook.Cell(ExlPos(intGyo, "B", -1, "")).Value = dr("strYousuTitle0")
                    xlsBook.Cell(ExlPos(intGyo, "E", -1, "")).Value = dr("strYousu0")
                    xlsBook.Cell(ExlPos(intGyo + 1, "B", -1, "")).Value = dr("strYousuTitle1")
                    xlsBook.Cell(ExlPos(intGyo + 1, "E", -1, "")).Value = dr("strYousu1")
                    xlsBook.Cell(ExlPos(intGyo + 2, "B", -1, "")).Value = dr("strYousuTitle2")
                    xlsBook.Cell(ExlPos(intGyo + 2, "E", -1, "")).Value = dr("strYousu2")
                    xlsBook.Cell(ExlPos(intGyo + 3, "B", -1, "")).Value = dr("strYousuTitle3")
                    xlsBook.Cell(ExlPos(intGyo + 3, "E", -1, "")).Value = dr("strYousu3")
                    xlsBook.Cell(ExlPos(intGyo + 4, "B", -1, "")).Value = dr("strYousuTitle4")
                    xlsBook.Cell(ExlPos(intGyo + 4, "E", -1, "")).Value = dr("strYousu4")
                    xlsBook.Cell(ExlPos(intGyo + 5, "B", -1, "")).Value = dr("strYousuTitle5")
                    xlsBook.Cell(ExlPos(intGyo + 5, "E", -1, "")).Value = dr("strYousu5")
                End If

                ' Re-arms the header for the next data row and skips all eight copied rows.
                hflg = True
                intGyo += 8
            End If

            ' On yearly (Nenkan) sheets, the row whose strLastGaki is "1" is followed by a
            ' per-term evaluation table.
            If dr("strLastGaki").ToString() = "1" And objFrm.SheetType = F_WHERESIN.PrintSheetType.Nenkan Then

                xlsBook.RowCopy(14, intGyo - 1)       '評価欄1つ目
                xlsBook.RowCopy(15, intGyo)           '評価欄2つ目
                ' Template rows 14 and 15 land at ExlPos rows intGyo and intGyo + 1. After this
                ' increment, the term names are written on the second of them.
                intGyo += 1


                ' Term names start at column 8 and step by 5. The first three terms therefore land
                ' at columns 8, 13 and 18, which are H, M and R, the same columns the Select Case
                ' blocks below use for Gaki 1, 2 and 3.
                Dim intColCnt As Integer = 8

                ' The same FindList(Gakisei) call feeds every term loop here, so headings and
                ' results follow the same term list.
                For Each dtGakki As SY_GAKI In DBGlobal.G_SY.L_SY_GAKI.FindList(DBGlobal.G_TC.D_TC_INFO.Gakisei)
                    xlsBook.Cell(ComShare.clsUtil.ExlR1C1ToA1(intGyo, intColCnt)).Value = dtGakki.NmGaki

                    intColCnt += 5
                Next
                intGyo += 1

                If chkKanitai.Checked = True Then
                    xlsBook.RowCopy(16, intGyo - 1)       '評価結果
                    xlsBook.Cell(ExlPos(intGyo, "B", -1, "")).Value = dr("strKantenKan").ToString

                    For Each dtGakki As SY_GAKI In DBGlobal.G_SY.L_SY_GAKI.FindList(DBGlobal.G_TC.D_TC_INFO.Gakisei)
                        ' A Gaki value other than 1, 2 or 3 gets no result cell, even though its
                        ' name was written in the heading row.
                        Select Case dtGakki.Gaki
                            Case 1
                                Call ExlSetHyoka(intGyo, "H", dr("strHyokaKan" & dtGakki.Gaki.ToString).ToString)
                            Case 2
                                Call ExlSetHyoka(intGyo, "M", dr("strHyokaKan" & dtGakki.Gaki.ToString).ToString)
                            Case 3
                                Call ExlSetHyoka(intGyo, "R", dr("strHyokaKan" & dtGakki.Gaki.ToString).ToString)
                        End Select
                    Next

                    ' Column W takes the year-level result and EXL_COL_GRAPHE the overall one for
                    ' the combined viewpoint.
                    Call ExlSetHyoka(intGyo, "W", dr("strHyokaKanNen").ToString)
                    Call ExlSetHyoka(intGyo, EXL_COL_GRAPHE, dr("strHyokaKan").ToString)

                    intGyo += 1
                End If

                ' Up to five viewpoint rows are added. A viewpoint whose strKanten{n}Nen label is
                ' empty or DBNull gets no row, so the next one moves up. For example, iCount 2
                ' with Gaki 3 reads column strHyoka23 into R.
                For iCount As Integer = 1 To 5
                    If Not String.IsNullOrEmpty(dr("strKanten" & iCount.ToString & "Nen").ToString) Then
                        xlsBook.RowCopy(16, intGyo - 1)       '評価結果
                        xlsBook.Cell(ExlPos(intGyo, "B", -1, "")).Value = dr("strKanten" & iCount.ToString & "Nen").ToString

                        For Each dtGakki As SY_GAKI In DBGlobal.G_SY.L_SY_GAKI.FindList(DBGlobal.G_TC.D_TC_INFO.Gakisei)
                            Select Case dtGakki.Gaki
                                Case 1
                                    Call ExlSetHyoka(intGyo, "H", dr("strHyoka" & iCount.ToString & dtGakki.Gaki.ToString).ToString)
                                Case 2
                                    Call ExlSetHyoka(intGyo, "M", dr("strHyoka" & iCount.ToString & dtGakki.Gaki.ToString).ToString)
                                Case 3
                                    Call ExlSetHyoka(intGyo, "R", dr("strHyoka" & iCount.ToString & dtGakki.Gaki.ToString).ToString)
                            End Select
                        Next

                        Call ExlSetHyoka(intGyo, "W", dr("strHyoka" & iCount.ToString & "Nen").ToString)
                        Call ExlSetHyoka(intGyo, EXL_COL_GRAPHE, dr("strHyoka" & iCount.ToString).ToString)

                        intGyo += 1
                    End If
                Next iCount

            End If
        Next dr

        '各シートのテンプレート行を削除する
        Dim i As Integer
        ' Starts at 1 because sheet 0 is still the template. With an empty table no sheet was
        ' copied and this loop does not run.
        For i = 1 To xlsBook.SheetCount - 1
            xlsBook.SheetNo = i

            ' Removes the template rows that sit above index 17, where each sheet's first title
            ' row was copied. The output then begins at the top of the sheet.
            xlsBook.RowDelete(0, 17)
        Next

        ' The template sheet is deleted only after the row loop, so the generated sheets keep
        ' indexes 1 onward while it runs. Afterwards the first generated sheet becomes index 0.
        xlsBook.DeleteSheet(0, 1)

        '先頭シートをアクティブシートにする
        xlsBook.SheetNo = 0

        'ブックを保存して閉じる
        xlsBook.CloseBook(True)

        xlsBook = Nothing
    End Sub
#End Region

#End Region

End Class
