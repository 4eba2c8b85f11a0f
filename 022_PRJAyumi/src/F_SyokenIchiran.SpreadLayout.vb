' Sets up the grid of the remark list form (FpSpread1_Sheet1) and resets the character-count
' label, with every choice driven by the launch mode _ExecMode. SetSpread is the entry point. It
' works out the row and column totals, then calls the row-count, column-count, cell-size and
' header-span helpers, then a mode-specific style routine and the header text, in that order.
' Finally it decides the frozen columns and which term columns are visible. These decisions read
' shared state: the year G_Nen, the term G_Gaki, the term system in G_TC and the _DISP2 switch
' between per-term columns and one combined column.
Imports PRJ_TsutiSakusei
Imports PRJ_TsutiSakusei.mdlGlobals

Imports ComShare.GL.clsGlobal
Imports ComShare.CS
Imports ComDB.DBGlobal

Partial Public Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC

#Region "総合所見　クリアメソッド"

    ''' <summary>
    ''' 総合所見文字数のクリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setMeyasuClear()
        ' In the three 指導要録 modes the label shows only a zero count with no limit, so the per-mode
        ' lookup below is skipped.
        If _ExecMode = 起動モード.指導要録 _
        OrElse _ExecMode = 起動モード.指導要録特別支援 _
        OrElse _ExecMode = 起動モード.指導要録道徳 Then
            lblMeyasu.Text = "0文字"
            Exit Sub
        End If
        Dim set_Moji As String = ""

        ' The limit comes from the global page data for the current year G_Nen. A mode not listed
        ' here (for example 家庭情報) leaves set_Moji empty, so the label becomes just "0／ ".
        Select Case (_ExecMode)

            Case 起動モード.総合所見
                set_Moji = CStr(G_Page(G_Nen).SEIKATSU.SogoSyoken.MojiSu) + "文字"

            Case 起動モード.学習所見
                set_Moji = CStr(G_Page(G_Nen).GAKUSYU.GakusyuSyoken.MojiSu) + "文字"

            Case 起動モード.外国語活動
                set_Moji = CStr(G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(3).MojiSu) + "文字"

            Case 起動モード.交流級所見
                set_Moji = CStr(G_Page(G_Nen).SEIKATSU.KoryuSyoken.MojiSu) + "文字"

            Case 起動モード.予備項目
                ' Reserve items keep their limit per year, per term (G_Gaki) and per item number
                ' _YOBINO, unlike the other modes, which read only per year.
                set_Moji = CStr(G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(_YOBINO).MojiSu) + "文字"

            Case 起動モード.特別支援
                set_Moji = CStr(G_Page(G_Nen).GAKUSYU.TokuGakuYosu.DetailKihon.HyokaMojisu) + "文字"

            Case 起動モード.道徳
                set_Moji = CStr(G_Page(G_Nen).SEIKATSU.Dotoku.MojiSu) + "文字"

        End Select

        ' Example: with a limit of 200 the label reads "0／ 200文字", where 0 is the reset current
        ' count.
        lblMeyasu.Text = "0／ " + set_Moji
    End Sub

#End Region


#Region "画面のセット"
    ' ************************************************************************************************
    ' 機能      : 画面のセット
    ' 返り値    : 
    ' 機能説明  : 定型画面をセットする
    ' 日付      : 
    ' 作成      : 
    '*************************************************************************************************
    Private Sub SetSpread()

        ' These are Short because the totals are passed to SetSpreadRowCount and
        ' SetSpreadColCount, which take Short parameters.
        Dim TotalRowCount As Short
        Dim TotalColCount As Short
        Dim RowCnt As Integer
        Dim NstJ_Start As System.Drawing.Font '9月開始の対応 2009/1/28 START
        Dim NstJ_End As System.Drawing.Font '9月開始の対応 2009/1/28 START
        Dim NstJ_Start2_1 As System.Drawing.Font '9月開始の対応 2009/1/28 START

        ' One frozen header row (row 0) plus one row per entry in C_CL.L_JD_BASE.LIST. An empty
        ' list gives a header-only grid of 1 row.
        TotalRowCount = CShort(1 + C_CL.L_JD_BASE.LIST.Count)

        ' 特別支援 needs one extra column because the layout below addresses up to column 6. 外国語活動
        ' adds six, because it lays out columns 2–4 and the _Col_EHyoka columns.
        If _ExecMode = 起動モード.特別支援 Then
            TotalColCount = CShort(COL_Count + 1)
        ElseIf _ExecMode = 起動モード.外国語活動 Then
            TotalColCount = CShort(COL_Count + 3 + 3)
        Else
            TotalColCount = CShort(COL_Count)
        End If

        ' Counts must be set first, because the size and span steps index into Columns and Rows.
        ' The frozen column count set in SetSpreadColCount is only provisional; most paths below
        ' overwrite it.
        Call SetSpreadRowCount(TotalRowCount)
        Call SetSpreadColCount(TotalColCount)
        Call SetSpreadCellSize(TotalColCount)
        Call MergeSpreadRowHeader()


        If _ExecMode = 起動モード.特別支援 Then
            Call SetSpreadStyle2()

        ElseIf _ExecMode = 起動モード.外国語活動 Then
            Call SetSpreadStyle3()

        Else
            Call SetSpreadStyle()

        End If


        ' Only in 指導要録 mode are data rows doubled in height. The loop starts at FrozenRowCount
        ' (1), so header row 0 keeps the 20 set in SetSpreadCellSize.
        If _ExecMode = 起動モード.指導要録 Then

            For RowCnt = FpSpread1_Sheet1.FrozenRowCount To FpSpread1_Sheet1.RowCount - 1
                FpSpread1_Sheet1.Rows(RowCnt).Height = FpSpread1_Sheet1.Rows(RowCnt).Height * 2
            Next

        End If

        Call SetSpreadHeaderText()

        ' Every path from here on sets ColumnsFromExcel to 1. The paths differ only in frozen
        ' count, column visibility and header font size.
        If _ExecMode = 起動モード.特別支援 Then

            ' _DISP2 True shows per-term columns. False hides them and shows only the last, wide
            ' column.
            If _DISP2 = True Then

                ' All three terms freeze two columns here. A G_Gaki outside 1–3 keeps the 3 set by
                ' SetSpreadColCount.
                Select Case G_Gaki
                    Case 1
                        FpSpread1_Sheet1.FrozenColumnCount = 2     '固定列数
                    Case 2
                        FpSpread1_Sheet1.FrozenColumnCount = 2     '固定列数
                    Case 3
                        FpSpread1_Sheet1.FrozenColumnCount = 2     '固定列数
                End Select

                ' Under 前期制 three term columns (3–5, each 150 wide) are shown; otherwise two (3–4,
                ' each 225 wide). Either way the visible width is 450, the same as column 6, which
                ' is shown alone when _DISP2 is False.
                If G_TC.D_TC_INFO.Gakisei = InputCharTypeExtend.ToID(clsCst.学期制.前期制) Then
                    FpSpread1_Sheet1.Columns(3).Visible = True '前期制で表示する列番号 列の表示
                    FpSpread1_Sheet1.Columns(4).Visible = True '前期制で表示する列番号 列の表示
                    FpSpread1_Sheet1.Columns(5).Visible = True '前期制で表示する列番号 列の表示
                    FpSpread1_Sheet1.Columns(6).Visible = False '前期制で表示する列番号 列の表示
                    FpSpread1.ColumnsFromExcel = 1 'タイトル固定
                Else

                    FpSpread1_Sheet1.Columns(3).Visible = True '後期制で表示する列番号 列の表示
                    FpSpread1_Sheet1.Columns(4).Visible = True '後期制で表示する列番号 列の表示
                    FpSpread1_Sheet1.Columns(5).Visible = False '後期制で表示する列番号 列の表示
                    FpSpread1_Sheet1.Columns(6).Visible = False '後期制で表示する列番号 列の表示
                    FpSpread1.ColumnsFromExcel = 1 'タイトル固定
                End If

                '9月開始の対応 2009/1/28 START
                NstJ_Start = FpSpread1_Sheet1.Cells(0, 3).Font
                NstJ_End = FpSpread1_Sheet1.Cells(0, 4).Font
                NstJ_Start2_1 = FpSpread1_Sheet1.Cells(0, 5).Font


                ' Font objects cannot be resized, so each term header cell gets a new 9-point font
                ' rebuilt from its current name, style, unit, charset and vertical flag.
                FpSpread1_Sheet1.Cells(0, 3).Font = New Font(NstJ_Start.Name, 9, NstJ_Start.Style, NstJ_Start.Unit, NstJ_Start.GdiCharSet, NstJ_Start.GdiVerticalFont)
                FpSpread1_Sheet1.Cells(0, 4).Font = New Font(NstJ_End.Name, 9, NstJ_End.Style, NstJ_End.Unit, NstJ_End.GdiCharSet, NstJ_End.GdiVerticalFont)
                FpSpread1_Sheet1.Cells(0, 5).Font = New Font(NstJ_Start2_1.Name, 9, NstJ_Start2_1.Style, NstJ_Start2_1.Unit, NstJ_Start2_1.GdiCharSet, NstJ_Start2_1.GdiVerticalFont)

                '9月開始の対応 2009/1/28 END

            Else
                FpSpread1_Sheet1.FrozenColumnCount = 2     '固定列数
                FpSpread1_Sheet1.Columns(3).Visible = False '前期制で表示する列番号 列の表示
                FpSpread1_Sheet1.Columns(4).Visible = False '前期制で表示する列番号 列の表示
                FpSpread1_Sheet1.Columns(5).Visible = False '前期制で表示する列番号 列の表示
                FpSpread1_Sheet1.Columns(6).Visible = True '前期制で表示する列番号 列の表示
                FpSpread1.ColumnsFromExcel = 1                                           'タイトル固定
            End If
        Else
            ' 外国語活動 uses the _Col_EHyoka column indexes instead of fixed numbers, because six
            ' extra columns shift the term columns to the right.
            If _ExecMode = 起動モード.外国語活動 Then

                If _DISP2 = True Then

                    ' FrozenColumnCount = n freezes columns 0 to n-1, so every column left of the
                    ' current term's column stays in view while scrolling.
                    Select Case G_Gaki
                        Case 1
                            FpSpread1_Sheet1.FrozenColumnCount = _Col_EHyoka1     '固定列数
                        Case 2
                            FpSpread1_Sheet1.FrozenColumnCount = _Col_EHyoka2     '固定列数
                        Case 3
                            FpSpread1_Sheet1.FrozenColumnCount = _Col_EHyoka3     '固定列数
                    End Select

                    ' In the per-term view the three narrow 60-wide columns (2–4) are hidden.
                    For RowCnt = 0 To 2
                        FpSpread1_Sheet1.Columns(2 + RowCnt).Visible = False
                    Next

                    ' Same rule as the other modes: three term columns of 228 under 前期制, otherwise
                    ' two of 342, giving about 684 visible either way.
                    If G_TC.D_TC_INFO.Gakisei = InputCharTypeExtend.ToID(clsCst.学期制.前期制) Then

                        FpSpread1_Sheet1.Columns(_Col_EHyoka1).Visible = True
                        FpSpread1_Sheet1.Columns(_Col_EHyoka2).Visible = True
                        FpSpread1_Sheet1.Columns(_Col_EHyoka3).Visible = True
                        FpSpread1_Sheet1.Columns(_Col_EHyoka).Visible = False

                        FpSpread1.ColumnsFromExcel = 1 'タイトル固定
                    Else

                        FpSpread1_Sheet1.Columns(_Col_EHyoka1).Visible = True
                        FpSpread1_Sheet1.Columns(_Col_EHyoka2).Visible = True
                        FpSpread1_Sheet1.Columns(_Col_EHyoka3).Visible = False
                        FpSpread1_Sheet1.Columns(_Col_EHyoka).Visible = False

                    End If

                    FpSpread1.ColumnsFromExcel = 1 'タイトル固定

                    '9月開始の対応 2009/1/28 START
                    NstJ_Start = FpSpread1_Sheet1.Cells(0, _Col_EHyoka1).Font
                    NstJ_End = FpSpread1_Sheet1.Cells(0, _Col_EHyoka2).Font
                    NstJ_Start2_1 = FpSpread1_Sheet1.Cells(0, _Col_EHyoka3).Font

                    If _ExecMode = 起動モード.交流級所見 Then

                        FpSpread1_Sheet1.Cells(0, _Col_EHyoka1).Font = New Font(NstJ_Start.Name, 9, NstJ_Start.Style, NstJ_Start.Unit, NstJ_Start.GdiCharSet, NstJ_Start.GdiVerticalFont)
                        FpSpread1_Sheet1.Cells(0, _Col_EHyoka2).Font = New Font(NstJ_End.Name, 9, NstJ_End.Style, NstJ_End.Unit, NstJ_End.GdiCharSet, NstJ_End.GdiVerticalFont)
                        FpSpread1_Sheet1.Cells(0, _Col_EHyoka3).Font = New Font(NstJ_Start2_1.Name, 9, NstJ_Start2_1.Style, NstJ_Start2_1.Unit, NstJ_Start2_1.GdiCharSet, NstJ_Start2_1.GdiVerticalFont)
                    Else

                        FpSpread1_Sheet1.Cells(0, _Col_EHyoka1).Font = New Font(NstJ_Start.Name, 11.25, NstJ_Start.Style, NstJ_Start.Unit, NstJ_Start.GdiCharSet, NstJ_Start.GdiVerticalFont)
                        FpSpread1_Sheet1.Cells(0, _Col_EHyoka2).Font = New Font(NstJ_End.Name, 11.25, NstJ_End.Style, NstJ_End.Unit, NstJ_End.GdiCharSet, NstJ_End.GdiVerticalFont)
                        FpSpread1_Sheet1.Cells(0, _Col_EHyoka3).Font = New Font(NstJ_Start2_1.Name, 11.25, NstJ_Start2_1.Style, NstJ_Start2_1.Unit, NstJ_Start2_1.GdiCharSet, NstJ_Start2_1.GdiVerticalFont)

                    End If

                    '9月開始の対応 2009/1/28 END

                Else

                    ' Combined view: everything up to and including _Col_EHyoka3 is frozen, though
                    ' those term columns are hidden just below.
                    FpSpread1_Sheet1.FrozenColumnCount = _Col_EHyoka3 + 1     '固定列数
                    ' Below year 5 the three 60-wide columns are shown. 3×60 + 505 (the width
                    ' SetSpreadCellSize gives _Col_EHyoka in that case) = 685, the same width
                    ' _Col_EHyoka alone has from year 5 up.
                    If G_Nen < 5 Then

                        For RowCnt = 0 To 2
                            FpSpread1_Sheet1.Columns(2 + RowCnt).Visible = True
                        Next

                    Else

                        For RowCnt = 0 To 2
                            FpSpread1_Sheet1.Columns(2 + RowCnt).Visible = False
                        Next

                    End If

                    FpSpread1_Sheet1.Columns(_Col_EHyoka1).Visible = False '前期制で表示する列番号 列の表示
                    FpSpread1_Sheet1.Columns(_Col_EHyoka2).Visible = False '前期制で表示する列番号 列の表示
                    FpSpread1_Sheet1.Columns(_Col_EHyoka3).Visible = False '前期制で表示する列番号 列の表示
                    FpSpread1_Sheet1.Columns(_Col_EHyoka).Visible = True

                    FpSpread1.ColumnsFromExcel = 1 'タイトル固定

                End If

            Else

                ' 家庭情報 ignores _DISP2 and the term: it always shows columns 2 and 3 (342.5 each,
                ' 685 in total) and overrides the provisional frozen count of 4 with 2.
                If _ExecMode = 起動モード.家庭情報 Then
                    FpSpread1_Sheet1.FrozenColumnCount = 2     '固定列数
                    FpSpread1_Sheet1.Columns(2).Visible = True '前期制で表示する列番号 列の表示
                    FpSpread1_Sheet1.Columns(3).Visible = True '後期制で表示する列番号 列の表示

                    FpSpread1_Sheet1.Columns(4).Visible = False '後期制で表示する列番号 列の表示
                    FpSpread1_Sheet1.Columns(5).Visible = False '後期制で表示する列番号 列の表示

                    FpSpread1.ColumnsFromExcel = 1 'タイトル固定

                Else

                    If _DISP2 = True Then

                        ' Each later term freezes one more column. Term 1 freezes only the two
                        ' title columns, term 2 also column 2, and term 3 also column 3.
                        Select Case G_Gaki
                            Case 1
                                FpSpread1_Sheet1.FrozenColumnCount = 2     '固定列数
                            Case 2
                                FpSpread1_Sheet1.FrozenColumnCount = 3     '固定列数
                            Case 3
                                FpSpread1_Sheet1.FrozenColumnCount = 4     '固定列数
                        End Select


                        ' 前期制 shows columns 2–4 at 228 each (684); the other system shows 2–3 at
                        ' 342 each (684), so the visible area stays about the same width as column
                        ' 5 (685).
                        If G_TC.D_TC_INFO.Gakisei = InputCharTypeExtend.ToID(clsCst.学期制.前期制) Then
                            FpSpread1_Sheet1.Columns(2).Visible = True '前期制で表示する列番号 列の表示
                            FpSpread1_Sheet1.Columns(3).Visible = True '前期制で表示する列番号 列の表示
                            FpSpread1_Sheet1.Columns(4).Visible = True '前期制で表示する列番号 列の表示
                            FpSpread1_Sheet1.Columns(5).Visible = False '前期制で表示する列番号 列の表示
                            FpSpread1.ColumnsFromExcel = 1 'タイトル固定
                        Else

                            FpSpread1_Sheet1.Columns(2).Visible = True '後期制で表示する列番号 列の表示
                            FpSpread1_Sheet1.Columns(3).Visible = True '後期制で表示する列番号 列の表示
                            FpSpread1_Sheet1.Columns(4).Visible = False '後期制で表示する列番号 列の表示
                            FpSpread1_Sheet1.Columns(5).Visible = False '後期制で表示する列番号 列の表示
                            FpSpread1.ColumnsFromExcel = 1 'タイトル固定

                        End If

                        '9月開始の対応 2009/1/28 START
                        NstJ_Start = FpSpread1_Sheet1.Cells(0, 2).Font
                        NstJ_End = FpSpread1_Sheet1.Cells(0, 3).Font
                        NstJ_Start2_1 = FpSpread1_Sheet1.Cells(0, 4).Font

                        If _ExecMode = 起動モード.交流級所見 Then

                            FpSpread1_Sheet1.Cells(0, 2).Font = New Font(NstJ_Start.Name, 9, NstJ_Start.Style, NstJ_Start.Unit, NstJ_Start.GdiCharSet, NstJ_Start.GdiVerticalFont)
                            FpSpread1_Sheet1.Cells(0, 3).Font = New Font(NstJ_End.Name, 9, NstJ_End.Style, NstJ_End.Unit, NstJ_End.GdiCharSet, NstJ_End.GdiVerticalFont)
                            FpSpread1_Sheet1.Cells(0, 4).Font = New Font(NstJ_Start2_1.Name, 9, NstJ_Start2_1.Style, NstJ_Start2_1.Unit, NstJ_Start2_1.GdiCharSet, NstJ_Start2_1.GdiVerticalFont)
                        Else

                            FpSpread1_Sheet1.Cells(0, 2).Font = New Font(NstJ_Start.Name, 11.25, NstJ_Start.Style, NstJ_Start.Unit, NstJ_Start.GdiCharSet, NstJ_Start.GdiVerticalFont)
                            FpSpread1_Sheet1.Cells(0, 3).Font = New Font(NstJ_End.Name, 11.25, NstJ_End.Style, NstJ_End.Unit, NstJ_End.GdiCharSet, NstJ_End.GdiVerticalFont)
                            FpSpread1_Sheet1.Cells(0, 4).Font = New Font(NstJ_Start2_1.Name, 11.25, NstJ_Start2_1.Style, NstJ_Start2_1.Unit, NstJ_Start2_1.GdiCharSet, NstJ_Start2_1.GdiVerticalFont)
                        End If

                        '9月開始の対応 2009/1/28 END

                    Else
                        ' Combined view: only column 5 of columns 2–5 is visible. The hidden term
                        ' columns still count toward the freeze of 5.
                        FpSpread1_Sheet1.FrozenColumnCount = 5     '固定列数
                        FpSpread1_Sheet1.Columns(2).Visible = False '前期制で表示する列番号 列の表示
                        FpSpread1_Sheet1.Columns(3).Visible = False '前期制で表示する列番号 列の表示
                        FpSpread1_Sheet1.Columns(4).Visible = False '前期制で表示する列番号 列の表示
                        FpSpread1_Sheet1.Columns(5).Visible = True '前期制で表示する列番号 列の表示
                        FpSpread1.ColumnsFromExcel = 1 'タイトル固定
                    End If
                End If
            End If
        End If
    End Sub

#Region "スプレッドの行数設定"
    ' ************************************************************************************************
    ' 機能      : スプレッドの行数設定
    ' 返り値    : なし
    ' 機能説明  : スプレッドの行数を設定する
    ' 日付      : 
    ' 作成      : 
    '*************************************************************************************************
    Private Sub SetSpreadRowCount(ByVal prmTotalRowCount As Short)
        ' RowCount comes from SetSpread as header plus list entries.
        FpSpread1_Sheet1.RowCount = prmTotalRowCount           '行数設定
        ' Keeping row 0 frozen holds the header in place while scrolling. SetSpread's row-doubling
        ' loop also starts from this value.
        FpSpread1_Sheet1.FrozenRowCount = 1                     '固定行数
    End Sub
#End Region

#Region "スプレッドの列数設定"
    ' ************************************************************************************************
    ' 機能      : スプレッドの列数設定
    ' 返り値    : なし
    ' 機能説明  : スプレッドの列数を設定する
    ' 日付      : 
    ' 作成      : 
    '*************************************************************************************************
    Private Sub SetSpreadColCount(ByVal prmTotalColCount As Short)

        ' Must run before SetSpreadCellSize and MergeSpreadRowHeader, which address columns by
        ' index.
        FpSpread1_Sheet1.ColumnCount = prmTotalColCount   '列数設定

        ' These frozen counts are starting values. SetSpread replaces them afterwards on every
        ' mode path, except in the 特別支援 and _DISP2 term branches, where a G_Gaki outside 1–3 keeps
        ' them.
        If _ExecMode = 起動モード.特別支援 Then
            FpSpread1_Sheet1.FrozenColumnCount = 3            '固定列数
        ElseIf _ExecMode = 起動モード.外国語活動 Then
            FpSpread1_Sheet1.FrozenColumnCount = 5            '固定列数
        ElseIf _ExecMode = 起動モード.家庭情報 Then
            FpSpread1_Sheet1.FrozenColumnCount = 4            '固定列数
        Else
            FpSpread1_Sheet1.FrozenColumnCount = 2            '固定列数
        End If

    End Sub
#End Region

    Private Sub MergeSpreadRowHeader()
        ' Spans row 0 across columns 0 and 1 (1 row, 2 columns), giving one title cell 25 + 135 =
        ' 160 wide. This relies on the column count already being at least 2.
        FpSpread1_Sheet1.AddSpanCell(0, 0, 1, 2)
    End Sub
#End Region

#Region "スプレッドのサイズ設定"
    ' ************************************************************************************************
    ' 機能      : スプレッドのサイズ設定
    ' 返り値    : なし
    ' 機能説明  : スプレッドの各セルのサイズを設定する
    ' 日付      : 
    ' 作成      : 
    '*************************************************************************************************
    Private Sub SetSpreadCellSize(ByVal prmTotalColCount As Integer)

        ' Widths here pair with the visibility rules in SetSpread. The columns that are shown
        ' together in each mode add up to roughly the same total width.
        If _ExecMode = 起動モード.特別支援 Then

            FpSpread1_Sheet1.Columns(0).Width = 25
            FpSpread1_Sheet1.Columns(1).Width = 135
            FpSpread1_Sheet1.Columns(2).Width = 235 '★追加

            ' 前期制 shows three term columns, so each gets 150; otherwise two are shown at 225. Both
            ' total 450, matching column 6.
            If G_TC.D_TC_INFO.Gakisei = InputCharTypeExtend.ToID(clsCst.学期制.前期制) Then
                FpSpread1_Sheet1.Columns(3).Width = 150
                FpSpread1_Sheet1.Columns(4).Width = 150
                FpSpread1_Sheet1.Columns(5).Width = 150
            Else
                FpSpread1_Sheet1.Columns(3).Width = 225
                FpSpread1_Sheet1.Columns(4).Width = 225
                FpSpread1_Sheet1.Columns(5).Width = 225
            End If

            FpSpread1_Sheet1.Columns(6).Width = 450
            FpSpread1_Sheet1.Rows(0).Height = 20

        ElseIf _ExecMode = 起動モード.家庭情報 Then

            ' The two visible columns 2 and 3 at 342.5 each total 685. Columns 4 and 5, which
            ' SetSpread hides, get no width here. Row 0 keeps its default height in this mode.
            FpSpread1_Sheet1.Columns(0).Width = 25
            FpSpread1_Sheet1.Columns(1).Width = 135
            FpSpread1_Sheet1.Columns(2).Width = 342.5
            FpSpread1_Sheet1.Columns(3).Width = 342.5

        ElseIf _ExecMode = 起動モード.外国語活動 Then

            Dim RowCnt As Integer

            FpSpread1_Sheet1.Columns(0).Width = 25
            FpSpread1_Sheet1.Columns(1).Width = 135


            ' RowCnt is used here as a column offset: it sets columns 2, 3 and 4 to 60 each.
            For RowCnt = 0 To 2
                FpSpread1_Sheet1.Columns(2 + RowCnt).Width = 60
            Next

            If G_TC.D_TC_INFO.Gakisei = InputCharTypeExtend.ToID(clsCst.学期制.前期制) Then

                FpSpread1_Sheet1.Columns(_Col_EHyoka1).Width = 228
                FpSpread1_Sheet1.Columns(_Col_EHyoka2).Width = 228
                FpSpread1_Sheet1.Columns(_Col_EHyoka3).Width = 228
            Else

                FpSpread1_Sheet1.Columns(_Col_EHyoka1).Width = 342
                FpSpread1_Sheet1.Columns(_Col_EHyoka2).Width = 342
                FpSpread1_Sheet1.Columns(_Col_EHyoka3).Width = 342
            End If

            ' Below year 5 the three 60-wide columns stay visible in the combined view, so
            ' _Col_EHyoka is narrowed by 180 (685 − 180 = 505).
            If G_Nen < 5 Then
                FpSpread1_Sheet1.Columns(_Col_EHyoka).Width = 505
            Else
                FpSpread1_Sheet1.Columns(_Col_EHyoka).Width = 685
            End If

            FpSpread1_Sheet1.Rows(0).Height = 20

        Else
            FpSpread1_Sheet1.Columns(0).Width = 25
            FpSpread1_Sheet1.Columns(1).Width = 135

            ' Example: under 前期制 three visible columns × 228 = 684; otherwise two × 342 = 684.
            ' Column 5 at 685 fills about the same space when shown alone.
            If G_TC.D_TC_INFO.Gakisei = InputCharTypeExtend.ToID(clsCst.学期制.前期制) Then
                FpSpread1_Sheet1.Columns(2).Width = 228
                FpSpread1_Sheet1.Columns(3).Width = 228
                FpSpread1_Sheet1.Columns(4).Width = 228
            Else
                FpSpread1_Sheet1.Columns(2).Width = 342
                FpSpread1_Sheet1.Columns(3).Width = 342
                FpSpread1_Sheet1.Columns(4).Width = 342
            End If
            ' This wide column is the only one of columns 2–5 shown when _DISP2 is False.
            FpSpread1_Sheet1.Columns(5).Width = 685

            FpSpread1_Sheet1.Rows(0).Height = 20
        End If

    End Sub
#End Region

End Class
