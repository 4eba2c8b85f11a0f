' Builds the header, title and footer layout of the grid FpSpreadGak and its two companion grids,
' FpSpreadR and FpSpreadD, before any data is filled in. It first decides which term numbers to
' show. Then, depending on _Disp, it lays items along rows and students along columns (左側), or the
' reverse (上側). It sizes all three grids from the item count, the class roster and the term list.
' Each student gets one column or row per shown term, with merged number and name cells whose tags
' carry TenFlg, JidoId and the term number. FpSpreadGak keeps three extra trailing rows and
' columns that mirror the FpSpreadD footer rows and the FpSpreadR percentage columns through
' GetFooterGakRow and GetFooterGakCol, so each companion grid is three short of FpSpreadGak in
' that direction.
Imports ComTeacher
Imports ComClass
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlGlobals
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal
Imports FarPoint.Win
Imports FarPoint.Win.Spread

Partial Public Class F_AyumiSeikatsuL
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' ヘッダー部の観点セット　学期ごと全体
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub HeaderCellSetInfoGak()
        ' Key passed to L_TC_SEIKATSU_YOSU_SAVE.FindList to choose the saved item records that
        ' become the item rows or columns.
        Dim nSeikatsuSyoshiki As Integer
        Dim nKomokuCount As Integer

        'g_Pageより書式回数を求める
        nSeikatsuSyoshiki = GetSyoshikiGaki(EnumPage.SEIKATSU)
        ' Used only for sizing the grids; the item loops below place only records whose HyojiFlg
        ' is 1.
        nKomokuCount = GetKomokuCount()

        'タイトル部ヘッダー
        For r As Integer = ROW_Title1 To ROW_Title3
            ' Formats every cell of the fixed top-left title block, rows ROW_Title1 to ROW_Title3
            ' by columns COL_Title1 to COL_Title3, before either layout adds its content.
            For c As Integer = COL_Title1 To COL_Title3
                FpSpreadGak.CustomCellSetText(r, c, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, _
                    TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
            Next
        Next

        ' Term numbers to show, in slot order, where 9 is labelled 年 below. Example: G_Gaki = 9
        ' with rdbNenkan2 on a three-term system gives 1, 2, 3, 9, so each student gets four
        ' slots. If a list is built from Gakisei and the value matches neither case, the list
        ' stays empty and no student slots are built.
        Dim lstGakis As List(Of Integer) = New List(Of Integer)
        If G_Gaki = 9 Then
            If rdbNenkan2.Checked Then
                Select Case G_TC.D_TC_INFO.Gakisei
                    Case ToID(ComShare.CS.clsCst.学期制.三)
                        lstGakis.Add(1)
                        lstGakis.Add(2)
                        lstGakis.Add(3)
                        lstGakis.Add(9)
                    Case ToID(ComShare.CS.clsCst.学期制.二), ToID(ComShare.CS.clsCst.学期制.単位制)
                        lstGakis.Add(1)
                        lstGakis.Add(2)
                        lstGakis.Add(9)
                End Select
            Else
                ' Year view without rdbNenkan2 shows the single year slot 9.
                lstGakis.Add(G_Gaki)
            End If

        Else
            ' Outside the year view, 9 is never added: the list holds either the current term
            ' alone or every regular term of the term system.
            If rdbGakiNow.Checked Then
                '現在の学期のみ
                lstGakis.Add(G_Gaki)
            Else
                '学期制日数　最大9期は除く
                Select Case G_TC.D_TC_INFO.Gakisei
                    Case ToID(ComShare.CS.clsCst.学期制.三)
                        lstGakis.Add(1)
                        lstGakis.Add(2)
                        lstGakis.Add(3)
                    Case ToID(ComShare.CS.clsCst.学期制.二), ToID(ComShare.CS.clsCst.学期制.単位制)
                        lstGakis.Add(1)
                        lstGakis.Add(2)
                End Select
            End If
        End If

        ' _Disp chooses the orientation; both branches write the same kinds of cells with rows and
        ' columns swapped.
        Select Case _Disp
            Case 観点の位置.左側
                ' Rows are the title rows, one row per item and three trailing footer rows;
                ' FpSpreadR gets the same count without the footer. Example: with ROW_Title3 = 2
                ' and nKomokuCount = 10, FpSpreadGak gets 16 rows and FpSpreadR 13.
                FpSpreadGak.ActiveSheet.RowCount = ROW_Title3 + 1 + nKomokuCount + 3
                FpSpreadR.ActiveSheet.RowCount = ROW_Title3 + 1 + nKomokuCount

                ' One column per student per shown term, plus three trailing columns. Example: 30
                ' students and terms 1, 2, 3, 9 add 120 data columns, so FpSpreadGak gets
                ' COL_Title3 + 124 columns and FpSpreadD gets COL_Title3 + 121.
                FpSpreadGak.ActiveSheet.ColumnCount = COL_Title3 + 1 + C_CL.L_JD_BASE.FindList(G_ClassId).Count * lstGakis.Count + 3
                FpSpreadD.ActiveSheet.ColumnCount = COL_Title3 + 1 + C_CL.L_JD_BASE.FindList(G_ClassId).Count * lstGakis.Count

                'タイトル部の罫線設定
                FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, COL_Title1, FpSpreadGak.ActiveSheet.RowCount - 1, COL_Title3, _
                       Color.Black, 1, True, True, True, True)
                ' In the year view with rdbNenkan2, the line over the student columns covers
                ' ROW_Title3 only; in every other case it covers ROW_Title2 through ROW_Title3.
                If G_Gaki = 9 AndAlso rdbNenkan2.Checked Then
                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title3, COL_Title3 + 1, ROW_Title3, FpSpreadGak.ActiveSheet.ColumnCount - 1, _
                    Color.Black, 1, False, False, False, True)
                Else
                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title2, COL_Title3 + 1, ROW_Title3, FpSpreadGak.ActiveSheet.ColumnCount - 1, _
                    Color.Black, 1, False, False, False, True)
                End If

                'レンNoごとのタイトル名セット
                Dim nRow As Integer = ROW_Title3 + 1
                Dim nLastHyotei As Integer = -1
                For Each SEIKATSU_YOSU_SAVE As TC_SEIKATSU_YOSU_SAVE In C_TCN.L_TC_SEIKATSU_YOSU_SAVE.FindList(nSeikatsuSyoshiki)
                    '表示されている生活のみ
                    If SEIKATSU_YOSU_SAVE.HyojiFlg = 1 Then
                        ' Each visible item takes the next body row in both FpSpreadGak and
                        ' FpSpreadR, at the same height in both. SetRenNoKomokuL fills that row
                        ' from the saved record.
                        FpSpreadGak.ActiveSheet.Rows(nRow).Height = 55
                        FpSpreadR.ActiveSheet.Rows(nRow).Height = 55
                        SetRenNoKomokuL(nRow, SEIKATSU_YOSU_SAVE.RenNo, SEIKATSU_YOSU_SAVE.Komoku, SEIKATSU_YOSU_SAVE.Yosu)
                        nRow += 1
                    End If
                Next

                ' Runs only when at least one item was visible. nRow now points one past the last
                ' item row, so the section title cell spans exactly the visible item rows.
                If nRow > ROW_Title3 + 1 Then
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title3 + 1, COL_Title1).Value = EditTitle(G_Page(G_Nen).SEIKATSU.SeikatsuYosu.HeaderKihon.Title)
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title3 + 1, COL_Title1).RowSpan = nRow - (ROW_Title3 + 1)
                End If

                '性別・基準時数・クラス対象の児童の番号名
                Dim n As Integer = 1
                ' n counts students from 1 and drives both the even-student shading and the line
                ' after every fifth student. nCol advances once per shown term, so each student
                ' owns lstGakis.Count adjacent columns.
                Dim nCol As Integer = COL_Title3 + 1
                For Each JD As JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)
                    'ヘッダー
                    For i As Integer = 0 To lstGakis.Count - 1
                        FpSpreadGak.ActiveSheet.Columns(nCol).Width = 20
                        FpSpreadD.ActiveSheet.Columns(nCol).Width = 20
                        'タイトル部ヘッダー
                        FpSpreadGak.CustomCellSetText(ROW_Title1, nCol, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, _
                            TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                        ' Each term column gets the roster number (with TenFlg in its Tag), the
                        ' name (with JidoId in its Tag) and a term label (with the term number as
                        ' a string Tag). The number and name written on later term columns fall
                        ' under the span set at i = 0.
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, nCol).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD.MeiboNo)
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, nCol).Tag = ComShare.clsUtil.gfncEmptyCnvInt(JD.TenFlg)

                        FpSpreadGak.CustomCellSetVertical(ROW_Title2, nCol, CellHorizontalAlignment.Center, _
                            True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title2, nCol).Value = JD.Name
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title2, nCol).Tag = JD.JidoId

                        FpSpreadGak.CustomCellSetText(ROW_Title3, nCol, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, _
                            TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                        If lstGakis(i) = 9 Then
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title3, nCol).Value = "年"
                        Else
                            ' The label is the first character of the term name found by term
                            ' system and term number; the year slot 9 gets 年 instead.
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title3, nCol).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, lstGakis(i)).NmGaki.Substring(0, 1)
                        End If
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title3, nCol).Tag = lstGakis(i).ToString

                        ' A TenFlg student column goes through ControlCell from the top title row
                        ' to the last FpSpreadGak row, and over FpSpreadD rows ROW_D_1 to ROW_D_3.
                        ' Otherwise every even-numbered student gets CLR_AlternatingRows over the
                        ' same ranges.
                        If JD.TenFlg = 1 Then
                            '点なら背景色設定
                            For r As Integer = ROW_Title1 To FpSpreadGak.ActiveSheet.RowCount - 1
                                ControlCell(FpSpreadGak, r, nCol, False, True, True)
                            Next
                            For r As Integer = ROW_D_1 To ROW_D_3
                                ControlCell(FpSpreadD, r, nCol, False, True, True)
                            Next
                        ElseIf n Mod 2 = 0 Then
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, nCol, FpSpreadGak.ActiveSheet.RowCount - 1, nCol).BackColor = CLR_AlternatingRows
                            FpSpreadD.ActiveSheet.Cells(ROW_D_1, nCol, ROW_D_3, nCol).BackColor = CLR_AlternatingRows
                        End If
                        ' Columns for a term other than G_Gaki also send their cells from below
                        ' the titles to the last row through ControlCell, with the same flags.
                        If lstGakis(i) <> G_Gaki Then
                            For r As Integer = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 1
                                ControlCell(FpSpreadGak, r, nCol, False, True, True)
                            Next
                        End If
                        ' On a student's last term column, every fifth student gets a full-height
                        ' separator in both FpSpreadGak and FpSpreadD. Example: with terms 1, 2,
                        ' 3, 9 and n = 5, the line goes on the fifth student's fourth column.
                        If i = lstGakis.Count - 1 Then
                            If n Mod 5 = 0 Then
                                FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, nCol, FpSpreadGak.ActiveSheet.RowCount - 1, nCol, _
                                        Color.Black, 1, False, False, True, False)
                                FpSpreadD.CustomCellSetLineOnly(ROW_D_1, nCol, ROW_D_3, nCol, _
                                        Color.Black, 1, False, False, True, False)
                            End If
                        ElseIf n Mod 5 = 0 OrElse n = C_CL.L_JD_BASE.FindList(G_ClassId).Count Then
                            ' On earlier term columns of a fifth or final student, the separator
                            ' covers only ROW_Title1 to ROW_Title2, the rows merged across that
                            ' student's columns.
                            FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, nCol, ROW_Title2, nCol, _
                                      Color.Black, 1, False, False, True, False)
                        End If
                        If i = 0 Then
                            If G_Gaki = 9 Then
                                FpSpreadGak.ActiveSheet.Cells(ROW_Title2, nCol).RowSpan = 1
                            Else
                                FpSpreadGak.ActiveSheet.Cells(ROW_Title2, nCol).RowSpan = 2
                            End If

                            ' In the two multi-term modes (year view with rdbNenkan2, or a term
                            ' view with rdbGakiAll), the name cell spans one row and leaves
                            ' ROW_Title3 for the term labels. Otherwise it spans two rows and
                            ' covers the single label.
                            If (G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse (G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                                FpSpreadGak.ActiveSheet.Cells(ROW_Title2, nCol).RowSpan = 1
                            Else
                                FpSpreadGak.ActiveSheet.Cells(ROW_Title2, nCol).RowSpan = 2
                            End If
                            ' The number and name cells merge across all of this student's term
                            ' columns.
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, nCol).ColumnSpan = lstGakis.Count
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title2, nCol).ColumnSpan = lstGakis.Count
                        End If
                        nCol += 1
                    Next
                    n += 1

                Next
                ' When any student column exists, the last one gets a closing line in both grids,
                ' whatever the every-fifth rule gave.
                If nCol > COL_Title3 + 1 Then

                    'タイトル部最後の罫線
                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, nCol - 1, FpSpreadGak.ActiveSheet.RowCount - 1, nCol - 1, _
                                   Color.Black, 1, False, False, True, False)
                    FpSpreadD.CustomCellSetLineOnly(ROW_D_1, nCol - 1, ROW_D_3, nCol - 1, _
                                     Color.Black, 1, False, False, True, False)
                End If

                ' The column count for Excel output leaves out the three trailing columns and the
                ' frozen columns.
                FpSpreadGak.ColumnsFromExcel = FpSpreadGak.ActiveSheet.ColumnCount - 3 - FpSpreadGak.ActiveSheet.FrozenColumnCount

            ' Transposed layout: items become columns 55 wide and each student's term slots become
            ' rows 20 high. FpSpreadD follows the item columns and FpSpreadR follows the student
            ' rows, each three short of FpSpreadGak.
            Case 観点の位置.上側

                FpSpreadGak.ActiveSheet.ColumnCount = COL_Title3 + 1 + nKomokuCount + 3
                FpSpreadD.ActiveSheet.ColumnCount = COL_Title3 + 1 + nKomokuCount

                ' Example: 30 students and terms 1, 2 give 60 body rows, so FpSpreadGak has
                ' ROW_Title3 + 64 rows and FpSpreadR has ROW_Title3 + 61.
                FpSpreadGak.ActiveSheet.RowCount = ROW_Title3 + 1 + C_CL.L_JD_BASE.FindList(G_ClassId).Count * lstGakis.Count + 3
                FpSpreadR.ActiveSheet.RowCount = ROW_Title3 + 1 + C_CL.L_JD_BASE.FindList(G_ClassId).Count * lstGakis.Count

                'タイトル部の罫線設定
                FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, COL_Title3 + 1, ROW_Title3, FpSpreadGak.ActiveSheet.ColumnCount - 1, _
                          Color.Black, 1, True, True, True, True)

                ' Mirrors the left layout: in the year view with rdbNenkan2 the vertical line is
                ' drawn on COL_Title3 only; otherwise it covers COL_Title2 through COL_Title3.
                If G_Gaki = 9 AndAlso rdbNenkan2.Checked Then
                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, COL_Title3, FpSpreadGak.ActiveSheet.RowCount - 1, COL_Title3, _
                Color.Black, 1, False, False, True, False)
                Else
                    FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, COL_Title2, FpSpreadGak.ActiveSheet.RowCount - 1, COL_Title3, _
                          Color.Black, 1, False, False, True, False)
                End If

                'レンNoごとのタイトル名セット
                Dim nCol As Integer = COL_Title3 + 1
                Dim nLastHyotei As Integer = -1
                For Each SEIKATSU_YOSU_SAVE As TC_SEIKATSU_YOSU_SAVE In C_TCN.L_TC_SEIKATSU_YOSU_SAVE.FindList(nSeikatsuSyoshiki)
                    '表示されている生活のみ
                    If SEIKATSU_YOSU_SAVE.HyojiFlg = 1 Then
                        FpSpreadGak.ActiveSheet.Columns(nCol).Width = 55
                        FpSpreadD.ActiveSheet.Columns(nCol).Width = 55
                        ' Each visible item takes the next column in both FpSpreadGak and
                        ' FpSpreadD, and SetRenNoKomokuU fills it from the saved record.
                        SetRenNoKomokuU(nCol, SEIKATSU_YOSU_SAVE.RenNo, SEIKATSU_YOSU_SAVE.Komoku, SEIKATSU_YOSU_SAVE.Yosu)
                        nCol += 1
                    End If
                Next

                ' The section title goes into ROW_Title1 above the first item column and spans
                ' only the visible item columns.
                If nCol > COL_Title3 + 1 Then
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, COL_Title3 + 1).Value = EditTitle(G_Page(G_Nen).SEIKATSU.SeikatsuYosu.HeaderKihon.Title)
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, COL_Title3 + 1).ColumnSpan = nCol - (COL_Title3 + 1)
                End If

                '性別・基準時数・クラス対象の児童の番号名
                Dim n As Integer = 1
                ' Same student counting as the left layout, with nRow advancing once per shown
                ' term.
                Dim nRow As Integer = ROW_Title3 + 1
                For Each JD As JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)
                    'ヘッダー

                    For i As Integer = 0 To lstGakis.Count - 1
                        FpSpreadGak.ActiveSheet.Rows(nRow).Height = 20
                        FpSpreadR.ActiveSheet.Rows(nRow).Height = 20

                        'タイトル部ヘッダー
                        FpSpreadGak.CustomCellSetText(nRow, COL_Title1, CellHorizontalAlignment.Right, CellVerticalAlignment.Center, _
                            TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)

                        ' The tags are the same as in the left layout; here the number is
                        ' right-aligned and the name left-aligned.
                        FpSpreadGak.ActiveSheet.Cells(nRow, COL_Title1).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD.MeiboNo)
                        FpSpreadGak.ActiveSheet.Cells(nRow, COL_Title1).Tag = ComShare.clsUtil.gfncEmptyCnvInt(JD.TenFlg)

                        FpSpreadGak.CustomCellSetText(nRow, COL_Title2, CellHorizontalAlignment.Left, CellVerticalAlignment.Center, _
                            TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                        FpSpreadGak.ActiveSheet.Cells(nRow, COL_Title2).Value = JD.Name
                        FpSpreadGak.ActiveSheet.Cells(nRow, COL_Title2).Tag = JD.JidoId

                        FpSpreadGak.CustomCellSetText(nRow, COL_Title3, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, _
                            TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                        ' The label is 年 for the year slot, otherwise the first character of the
                        ' term name.
                        If lstGakis(i) = 9 Then
                            FpSpreadGak.ActiveSheet.Cells(nRow, COL_Title3).Value = "年"
                        Else
                            FpSpreadGak.ActiveSheet.Cells(nRow, COL_Title3).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, lstGakis(i)).NmGaki.Substring(0, 1)
                        End If
                        FpSpreadGak.ActiveSheet.Cells(nRow, COL_Title3).Tag = lstGakis(i).ToString

                        ' Row shading mirrors the column case: TenFlg rows go through ControlCell
                        ' across every FpSpreadGak column and FpSpreadR columns COL_R_1 to
                        ' COL_R_3. Otherwise even-numbered students get CLR_AlternatingRows.
                        If JD.TenFlg = 1 Then
                            '点なら背景色設定
                            For c As Integer = COL_Title1 To FpSpreadGak.ActiveSheet.ColumnCount - 1
                                ControlCell(FpSpreadGak, nRow, c, False, True, True)
                            Next
                            For c As Integer = COL_R_1 To COL_R_3
                                ControlCell(FpSpreadR, nRow, c, False, True, True)
                            Next
                        ElseIf n Mod 2 = 0 Then
                            FpSpreadGak.ActiveSheet.Cells(nRow, COL_Title1, nRow, FpSpreadGak.ActiveSheet.ColumnCount - 1).BackColor = CLR_AlternatingRows
                            FpSpreadR.ActiveSheet.Cells(nRow, COL_R_1, nRow, COL_R_3).BackColor = CLR_AlternatingRows
                        End If
                        ' Rows of a term other than G_Gaki send their item cells and the trailing
                        ' columns through ControlCell.
                        If lstGakis(i) <> G_Gaki Then
                            For c As Integer = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 1
                                ControlCell(FpSpreadGak, nRow, c, False, True, True)
                            Next
                        End If
                        ' A separator goes under every fifth student's last term row across
                        ' FpSpreadGak and FpSpreadR. On earlier term rows of a fifth or final
                        ' student, only the number and name columns get it.
                        If i = lstGakis.Count - 1 Then
                            If n Mod 5 = 0 Then
                                FpSpreadGak.CustomCellSetLineOnly(nRow, COL_Title1, nRow, FpSpreadGak.ActiveSheet.ColumnCount - 1, _
                                     Color.Black, 1, False, False, False, True)
                                FpSpreadR.CustomCellSetLineOnly(nRow, COL_R_1, nRow, COL_R_3, _
                                     Color.Black, 1, False, False, False, True)
                            End If
                        ElseIf n Mod 5 = 0 OrElse n = C_CL.L_JD_BASE.FindList(G_ClassId).Count Then
                            FpSpreadGak.CustomCellSetLineOnly(nRow, COL_Title1, nRow, COL_Title2, _
                             Color.Black, 1, False, False, False, True)
                        End If
                        If i = 0 Then
                            ' In the multi-term modes the name cell spans one column and leaves
                            ' COL_Title3 for the labels; otherwise it spans two. The number and
                            ' name cells then merge down across all of the student's term rows.
                            If (G_Gaki = 9 AndAlso rdbNenkan2.Checked) OrElse (G_Gaki <> 9 AndAlso rdbGakiAll.Checked) Then
                                FpSpreadGak.ActiveSheet.Cells(nRow, COL_Title2).ColumnSpan = 1
                            Else
                                FpSpreadGak.ActiveSheet.Cells(nRow, COL_Title2).ColumnSpan = 2
                            End If

                            FpSpreadGak.ActiveSheet.Cells(nRow, COL_Title1).RowSpan = lstGakis.Count
                            FpSpreadGak.ActiveSheet.Cells(nRow, COL_Title2).RowSpan = lstGakis.Count
                        End If
                        nRow += 1
                    Next
                    n += 1


                Next
                ' Draws a closing line under the last student row in both grids when any row was
                ' added.
                If nRow > ROW_Title3 + 1 Then
                    'タイトル部最後の罫線
                    FpSpreadGak.CustomCellSetLineOnly(nRow - 1, COL_Title1, nRow - 1, FpSpreadGak.ActiveSheet.ColumnCount - 1, _
                                   Color.Black, 1, False, False, False, True)
                    FpSpreadR.CustomCellSetLineOnly(nRow - 1, COL_R_1, nRow - 1, COL_R_3, _
                                     Color.Black, 1, False, False, False, True)
                End If
                FpSpreadGak.ColumnsFromExcel = FpSpreadGak.ActiveSheet.ColumnCount - 3 - FpSpreadGak.ActiveSheet.FrozenColumnCount
        End Select

        'フッダータイトル
        For c As Integer = COL_Title1 To COL_Title3
            ' Footer title block: each FpSpreadD title cell is mirrored to its FpSpreadGak row
            ' through GetFooterGakRow, at height 20. COL_Title1 is merged across three columns and
            ' the background is CLR_Cha.
            For r As Integer = ROW_D_1 To ROW_D_3
                FpSpreadD.CustomCellSetText(r, c, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, _
                    TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpreadGak.CustomCellSetText(GetFooterGakRow(r), c, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, _
                    TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpreadGak.ActiveSheet.Rows(GetFooterGakRow(r)).Height = 20
                If c = COL_Title1 Then FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(r), c).ColumnSpan = 3
                FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(r), c).BackColor = CLR_Cha

                ' r + 1 = _FooterCount holds for the row at position _FooterCount - 1. That row
                ' gets a line across FpSpreadD's data columns; the check repeats for each title
                ' column.
                If r + 1 = _FooterCount Then
                    FpSpreadD.CustomCellSetLineOnly(r, COL_Title3 + 1, r, FpSpreadD.ActiveSheet.ColumnCount - 1, _
                                                Color.Black, 1, False, False, False, True)
                End If

                'フッダー部　観点　学期　通知票
                Select Case _Disp
                    Case 観点の位置.左側

                        ' Draws a line under the FpSpreadGak footer row at position
                        ' _FooterHyoteiCount - 1. It ends at FpSpreadD's last column, which is
                        ' three before FpSpreadGak's last, so the trailing columns are left out.
                        If r + 1 = _FooterHyoteiCount Then
                            FpSpreadGak.CustomCellSetLineOnly(GetFooterGakRow(r), COL_Title3 + 1, GetFooterGakRow(r),
                                                           FpSpreadD.ActiveSheet.ColumnCount - 1, _
                                Color.Black, 1, False, False, False, True)
                        End If
                    Case 観点の位置.上側
                        ' The top layout draws exactly the same line as the left one.
                        If r + 1 = _FooterHyoteiCount Then
                            FpSpreadGak.CustomCellSetLineOnly(GetFooterGakRow(r), COL_Title3 + 1, GetFooterGakRow(r),
                                                           FpSpreadD.ActiveSheet.ColumnCount - 1, _
                                Color.Black, 1, False, False, False, True)
                        End If
                End Select
            Next
        Next
        ' Draws a box around the whole mirrored footer title block in FpSpreadGak.
        FpSpreadGak.CustomCellSetLineOnly(GetFooterGakRow(ROW_D_1), COL_Title1, GetFooterGakRow(ROW_D_3), COL_Title3, _
                  Color.Black, 1, True, True, True, True)

        'フッダーパーセントタイトル
        For r As Integer = ROW_Title1 To ROW_Title3
            ' Percentage title block: FpSpreadR title cells are mirrored into the trailing
            ' FpSpreadGak columns through GetFooterGakCol. Each column is 20 wide, merged down the
            ' three title rows and coloured CLR_Cha.
            For c As Integer = COL_R_1 To COL_R_3
                FpSpreadR.CustomCellSetText(r, c, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, _
                    TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpreadGak.CustomCellSetText(r, GetFooterGakCol(c), CellHorizontalAlignment.Center, CellVerticalAlignment.Center, _
                    TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpreadGak.ActiveSheet.Columns(GetFooterGakCol(c)).Width = 20
                If r = ROW_Title1 Then FpSpreadGak.ActiveSheet.Cells(r, GetFooterGakCol(c)).RowSpan = 3
                FpSpreadGak.ActiveSheet.Cells(r, GetFooterGakCol(c)).BackColor = CLR_Cha

                ' This holds on the title row at position _FooterCount - 1. It then draws a line
                ' down the body rows of FpSpreadR column c, for each c.
                If r + 1 = _FooterCount Then
                    FpSpreadR.CustomCellSetLineOnly(ROW_Title3 + 1, c, FpSpreadR.ActiveSheet.RowCount - 1, c, _
                                                      Color.Black, 1, False, False, True, False)
                End If

                'フッダー部　観点　学期　通知票
                Select Case _Disp
                    Case 観点の位置.左側
                        ' For the column at position _FooterHyoteiCount - 1, FpSpreadGak gets a
                        ' matching vertical line. Ending at FpSpreadR's last row stops it three
                        ' rows before FpSpreadGak's end, above the footer rows.
                        If c + 1 = _FooterHyoteiCount Then
                            FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, GetFooterGakCol(c), FpSpreadR.ActiveSheet.RowCount - 1, GetFooterGakCol(c), _
                                              Color.Black, 1, False, False, True, False)
                        End If
                    Case 観点の位置.上側
                        If c + 1 = _FooterHyoteiCount Then
                            FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, GetFooterGakCol(c), FpSpreadR.ActiveSheet.RowCount - 1, GetFooterGakCol(c), _
                                              Color.Black, 1, False, False, True, False)
                        End If
                End Select

            Next
        Next
        ' Draws a box around the mirrored percentage title block.
        FpSpreadGak.CustomCellSetLineOnly(ROW_Title1, GetFooterGakCol(COL_R_1), ROW_Title3, GetFooterGakCol(COL_R_3), _
               Color.Black, 1, True, True, True, True)

        '総合（通知表所見書）
        For r As Integer = ROW_D_1 To ROW_D_3
            ' Corner where the footer rows meet the trailing columns: each footer row's first
            ' trailing cell is formatted and spans _FooterHyoteiCount columns.
            FpSpreadGak.CustomCellSetText(GetFooterGakRow(r), GetFooterGakCol(COL_R_1), CellHorizontalAlignment.Center, CellVerticalAlignment.Center, _
            TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(r), GetFooterGakCol(COL_R_1)).ColumnSpan = _FooterHyoteiCount
            ' Draws a line on the vertical edge of each corner cell. The row at position
            ' _FooterHyoteiCount - 1 also gets a horizontal line, which closes the block.
            FpSpreadGak.CustomCellSetLineOnly(GetFooterGakRow(r), GetFooterGakCol(COL_R_1), GetFooterGakRow(r), GetFooterGakCol(COL_R_1), _
                 Color.Black, 1, False, False, True, False)
            If r + 1 = _FooterHyoteiCount Then
                FpSpreadGak.CustomCellSetLineOnly(GetFooterGakRow(r), GetFooterGakCol(COL_R_1), GetFooterGakRow(r), GetFooterGakCol(COL_R_1), _
                                   Color.Black, 1, False, False, False, True)
            End If

        Next

    End Sub

End Class
