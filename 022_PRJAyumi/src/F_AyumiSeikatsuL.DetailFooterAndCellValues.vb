' Lays out and fills the FpSpreadGak grid with its two tally panes: FpSpreadD, which holds three
' tally rows, and FpSpreadR, which holds three tally columns. It also saves each edited cell's
' Hyoka value. FooterCellSetInfoGak puts symbols in the tally headings and stores the letters "A",
' "B" and "C" in their Tags. SetFooterInfoL and SetFooterInfoU then count the grid cells whose Tag
' equals a heading's Tag and write each count twice: once to its pane and once to FpSpreadGak's
' own last three rows or columns. _Disp decides whether RenNo headers run down the rows and JidoID
' headers across the columns (左側) or the other way round (上側), and the Get helpers read those keys
' back from the matching header Tags.
Imports ComShare
Imports ComShare.GL
Imports PRJ_TsutiSakusei

Partial Public Class F_AyumiSeikatsuL
    Inherits ComControl.ComHimaFormC

#Region "定数"
    '== タイトル・列ヘッダー行・列番号 ==
    '== データ部 行・列番号 ==
    '== 色 ==
#End Region

#Region "集計スプレッド"
    '''=========================================================================
    ''' <summary>詳細セルの設定を行う</summary>
    ''' <remarks></remarks>
    Private Sub DetailCellSetInfoGak()
        '評価欄の詳細セット
        For ii = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 4
            ' The evaluation area starts after ROW_Title3/COL_Title3 and stops four before the
            ' end, because FpSpreadGak keeps its last three rows and columns for mirrored tallies;
            ' with 30 columns the loop runs to column 26, and columns 27 to 29 are tally columns.
            For jj = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 4
                FpSpreadGak.CustomCellSetText(ii, jj, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, False, True, 1)
            Next
        Next
        '集計行の詳細セット
        For ii = ROW_D_1 To ROW_D_3
            ' FpSpreadD's tally cells share column indexes with FpSpreadGak, so each one is
            ' formatted together with its mirror in FpSpreadGak's tally rows, found through
            ' GetFooterGakRow.
            For kk = COL_Title3 + 1 To FpSpreadD.ActiveSheet.ColumnCount - 1
                FpSpreadD.CustomCellSetText(ii, kk, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpreadGak.CustomCellSetText(GetFooterGakRow(ii), kk, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                ' Only the 上側 layout tints the mirrored tally rows with CLR_Cha; the 左側 case does
                ' nothing here, and the column loop below tints only in 左側.
                Select Case _Disp
                    Case 観点の位置.左側
                    Case 観点の位置.上側
                        FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(ii), kk).BackColor = CLR_Cha
                End Select
            Next
        Next
        '集計列の詳細セット
        For kk = ROW_Title3 + 1 To FpSpreadR.ActiveSheet.RowCount - 1
            ' Here kk walks rows and ii walks the COL_R_1 to COL_R_3 tally columns, the reverse of
            ' the loop above; the same kk indexes both FpSpreadR and FpSpreadGak, so their rows
            ' are taken to line up.
            For ii = COL_R_1 To COL_R_3
                FpSpreadR.CustomCellSetText(kk, ii, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpreadGak.CustomCellSetText(kk, GetFooterGakCol(ii), FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                Select Case _Disp
                    Case 観点の位置.左側
                        FpSpreadGak.ActiveSheet.Cells(kk, GetFooterGakCol(ii)).BackColor = CLR_Cha
                    Case 観点の位置.上側
                End Select
            Next
        Next
    End Sub

    '''=========================================================================
    ''' <summary>フッター部の評価記号をセットする</summary>
    ''' <remarks></remarks>
    Private Sub FooterCellSetInfoGak()
        ' The three symbols for the current term G_Gaki are fetched once: index 3 pairs with "A",
        ' 2 with "B" and 1 with "C", the same pairing GetSeikatsuHyokaDisp uses.
        Dim DispD1 As String = GetSeikatsuHyokaKigo(GL.clsGlobal.G_Gaki, 3)
        Dim DispD2 As String = GetSeikatsuHyokaKigo(GL.clsGlobal.G_Gaki, 2)
        Dim DispD3 As String = GetSeikatsuHyokaKigo(GL.clsGlobal.G_Gaki, 1)
        '集計行の評価記号
        For ii = ROW_D_1 To ROW_D_3
            ' Each tally row heading gets the symbol as Value and the letter as Tag.
            ' SetFooterInfoL/U read only the Tag and skip headings whose Tag is empty, so the
            ' letter decides what is counted. The FpSpreadGak mirror receives only the symbol.
            Select Case ii
                Case ROW_D_1
                    FpSpreadD.ActiveSheet.Cells(ii, COL_Title1).Value = DispD1
                    FpSpreadD.ActiveSheet.Cells(ii, COL_Title1).Tag = "A"
                    FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(ii), COL_Title1).Value = DispD1
                Case ROW_D_2
                    FpSpreadD.ActiveSheet.Cells(ii, COL_Title1).Value = DispD2
                    FpSpreadD.ActiveSheet.Cells(ii, COL_Title1).Tag = "B"
                    FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(ii), COL_Title1).Value = DispD2
                Case ROW_D_3
                    FpSpreadD.ActiveSheet.Cells(ii, COL_Title1).Value = DispD3
                    FpSpreadD.ActiveSheet.Cells(ii, COL_Title1).Tag = "C"
                    FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(ii), COL_Title1).Value = DispD3
            End Select
        Next
        '集計列の評価記号
        For ii = COL_R_1 To COL_R_3
            ' Same pairing for FpSpreadR's tally columns, whose headings sit in ROW_Title1.
            Select Case ii
                Case COL_R_1
                    FpSpreadR.ActiveSheet.Cells(ROW_Title1, ii).Value = DispD1
                    FpSpreadR.ActiveSheet.Cells(ROW_Title1, ii).Tag = "A"
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(ii)).Value = DispD1
                Case COL_R_2
                    FpSpreadR.ActiveSheet.Cells(ROW_Title1, ii).Value = DispD2
                    FpSpreadR.ActiveSheet.Cells(ROW_Title1, ii).Tag = "B"
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(ii)).Value = DispD2
                Case COL_R_3
                    FpSpreadR.ActiveSheet.Cells(ROW_Title1, ii).Value = DispD3
                    FpSpreadR.ActiveSheet.Cells(ROW_Title1, ii).Tag = "C"
                    FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(ii)).Value = DispD3
            End Select
        Next
    End Sub

    '''=========================================================================
    ''' <summary>見出しのセット</summary>
    ''' <remarks></remarks>
    Private Sub SetRenNoKomokuL(ByVal intRow As Integer, ByVal RenNo As Integer, ByVal Komoku As String, ByVal Yosu As String)
        ' Builds a row header for the 左側 layout. COL_Title1 gets vertical text, COL_Title2 holds
        ' RenNo in its Tag and Yosu as shown text, and COL_Title3 holds Komoku in its Tag.
        ' GetRenNo later reads this row's COL_Title2 Tag back through CInt.
        FpSpreadGak.CustomCellSetText(intRow, COL_Title1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextVerticalLeft, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title2).Tag = clsUtil.gfncEmptyCnvInt(RenNo)
        FpSpreadGak.CustomCellSetText(intRow, COL_Title3, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title3).Tag = Komoku
        FpSpreadGak.CustomCellSetText(intRow, COL_Title2, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title2).Value = Yosu
        ' Tints the header cells and this row's FpSpreadR tally cells, then draws a line along the
        ' whole row in both spreads; the four trailing flags differ from SetRenNoKomokuU, which
        ' draws along a column.
        FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title1, intRow, COL_Title3).BackColor = CLR_Cha
        FpSpreadR.ActiveSheet.Cells(intRow, COL_R_1, intRow, COL_R_3).BackColor = CLR_Cha
        FpSpreadGak.CustomCellSetLineOnly(intRow, COL_Title3 + 1, intRow, FpSpreadGak.ActiveSheet.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        FpSpreadR.CustomCellSetLineOnly(intRow, COL_R_1, intRow, COL_R_3, Color.Black, 1, False, False, False, True)
        ' Spanning COL_Title2 over two columns lets Yosu cover the COL_Title3 cell, whose Komoku
        ' lives only in its Tag.
        FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title2).ColumnSpan = 2
    End Sub

    '''=========================================================================
    ''' <summary>見出しのセット</summary>
    ''' <remarks></remarks>
    Private Sub SetRenNoKomokuU(ByVal intCol As Integer, ByVal RenNo As Integer, ByVal Komoku As String, ByVal Yosu As String)
        ' Column counterpart of SetRenNoKomokuL for the 上側 layout: ROW_Title2 holds RenNo in its
        ' Tag, which GetRenNo reads, and Yosu as shown text; ROW_Title3 holds Komoku in its Tag.
        FpSpreadGak.CustomCellSetText(ROW_Title1, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpreadGak.ActiveSheet.Cells(ROW_Title2, intCol).Tag = clsUtil.gfncEmptyCnvInt(RenNo)
        FpSpreadGak.CustomCellSetText(ROW_Title3, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextVerticalLeft, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpreadGak.ActiveSheet.Cells(ROW_Title3, intCol).Tag = Komoku
        '項目のスプレッドレンダラー
        Dim cl As New ComSpread.ComSpread.SpreadCustomRenderer
        cl.WordWrap = True
        FpSpreadGak.CustomCellSetText(ROW_Title2, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextVerticalLeft, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpreadGak.ActiveSheet.Cells(ROW_Title2, intCol).Renderer = cl
        FpSpreadGak.ActiveSheet.Cells(ROW_Title2, intCol).Value = Yosu
        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, intCol, ROW_Title3, intCol).BackColor = CLR_Cha
        FpSpreadD.ActiveSheet.Cells(ROW_D_1, intCol, ROW_D_3, intCol).BackColor = CLR_Cha
        FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, intCol, FpSpreadGak.ActiveSheet.RowCount - 1, intCol, Color.Black, 1, False, False, True, False)
        FpSpreadD.CustomCellSetLineOnly(ROW_D_1, intCol, ROW_D_3, intCol, Color.Black, 1, False, False, True, False)
        ' RowSpan 2 makes the Yosu cell cover ROW_Title3 too, as ColumnSpan does for row headers.
        FpSpreadGak.ActiveSheet.Cells(ROW_Title2, intCol).RowSpan = 2
    End Sub

    '''=========================================================================
    ''' <summary>評価値のセット</summary>
    ''' <param name="FooterCountFlg">フッター部の集計を行うか</param>
    ''' <remarks></remarks>
    Private Sub SetHyoka(ByVal intRow As Integer, ByVal intCol As Integer, ByVal FooterCountFlg As Boolean)
        '児童情報取得
        Dim JidoID As String = GetJidoId(intRow, intCol)
        ' JidoID, Gaki and RenNo come from header Tags whose position depends on _Disp; for any
        ' layout other than 左側 or 上側 the helpers return an empty string and -1.
        Dim Gaki As Integer = GetGaki(intRow, intCol)
        Dim RenNo As Integer = GetRenNo(intRow, intCol)
        ' The record found by the three keys is updated and written back with the keys rewritten.
        ' Hyoka is taken from the edited cell's Tag, so the letter stored there is what gets
        ' saved, not the shown symbol.
        Dim era As ComClass.JD_AYUMI_SEIKATSU = C_CL.L_JD_AYUMI_SEIKATSU.FindData(JidoID, Gaki, RenNo)
        era.JidoId = JidoID
        era.Gaki = Gaki
        era.RenNo = RenNo
        era.Hyoka = FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Tag.ToString
        '書き込み
        C_CL.L_JD_AYUMI_SEIKATSU.SetData(era)
        'フッター部集計
        If FooterCountFlg = True Then
            Select Case _Disp
                Case 観点の位置.左側
                    SetFooterInfoL(intRow, intCol)
                Case 観点の位置.上側
                    SetFooterInfoU(intRow, intCol)
            End Select
        End If

    End Sub

    '''=========================================================================
    ''' <summary>フッター部のセット</summary>
    ''' <remarks></remarks>
    Private Sub SetFooterInfoL(ByVal Row As Integer, ByVal Col As Integer)
        Dim Value As String
        Dim rCount As Integer
        Dim dCount As Integer
        Dim Value2 As String
        '評価欄
        For ii = COL_R_1 To COL_R_3
            Value = FpSpreadR.ActiveSheet.Cells(ROW_Title1, ii).Tag.ToString
            If Not String.IsNullOrEmpty(Value) Then
                For jj = ROW_Title3 + 1 To FpSpreadR.ActiveSheet.RowCount - 1
                    rCount = 0 : dCount = 0
                    For kk = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 4
                        Value2 = FpSpreadGak.ActiveSheet.Cells(jj, kk).Tag.ToString
                        If Value2 = Value Then
                            rCount = rCount + 1
                        End If
                    Next kk
                    '集計欄
                    If Row = -1 OrElse jj = Row Then
                        FpSpreadR.ActiveSheet.Cells(jj, ii).Value = rCount
                        FpSpreadGak.ActiveSheet.Cells(jj, GetFooterGakCol(ii)).Value = rCount
                    End If
                Next jj
            End If
        Next ii
        '詳細欄
        For jj = ROW_D_1 To ROW_D_3
            ' Bottom tallies: for each tally row with a Tag, count matching cells down each grid
            ' column. The rows up to RowCount - 4 are scanned, leaving FpSpreadGak's own tally
            ' rows out.
            Value = FpSpreadD.ActiveSheet.Cells(jj, COL_Title1).Tag.ToString
            If Not String.IsNullOrEmpty(Value) Then
                For kk = COL_Title3 + 1 To FpSpreadD.ActiveSheet.ColumnCount - 1
                    ' Only column Col is counted and written, or every column when Col is -1.
                    If Col = -1 OrElse kk = Col Then
                        dCount = 0
                        For ii = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 4
                            Value2 = FpSpreadGak.ActiveSheet.Cells(ii, kk).Tag.ToString
                            If Value2 = Value Then
                                dCount = dCount + 1
                            End If
                        Next ii
                        '集計欄
                        FpSpreadD.ActiveSheet.Cells(jj, kk).Value = dCount
                        FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(jj), kk).Value = dCount
                    End If
                Next kk
            End If
        Next jj
    End Sub

    '''=========================================================================
    ''' <summary>フッター部のセット</summary>
    ''' <remarks></remarks>
    Private Sub SetFooterInfoU(ByVal Row As Integer, ByVal Col As Integer)
        Dim Value As String
        Dim rCount As Integer
        Dim dCount As Integer
        Dim Value2 As String
        '詳細欄
        For jj = ROW_D_1 To ROW_D_3
            ' Same counts as SetFooterInfoL with the halves swapped: here the bottom tallies count
            ' every column but write only Col, and the right-hand tallies below count only row
            ' Row. Both methods write the same cells.
            Value = FpSpreadD.ActiveSheet.Cells(jj, COL_Title1).Tag.ToString
            If Not String.IsNullOrEmpty(Value) Then
                For kk = COL_Title3 + 1 To FpSpreadD.ActiveSheet.ColumnCount - 1
                    rCount = 0 : dCount = 0
                    For ii = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 4
                        Value2 = FpSpreadGak.ActiveSheet.Cells(ii, kk).Tag.ToString
                        If Value2 = Value Then
                            rCount = rCount + 1
                        End If
                    Next ii
                    '集計欄
                    If Col = -1 OrElse kk = Col Then
                        FpSpreadD.ActiveSheet.Cells(jj, kk).Value = rCount
                        FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(jj), kk).Value = rCount
                    End If
                Next kk
            End If
        Next jj
        '評価欄
        For ii = COL_R_1 To COL_R_3
            Value = FpSpreadR.ActiveSheet.Cells(ROW_Title1, ii).Tag.ToString
            If Not String.IsNullOrEmpty(Value) Then
                For jj = ROW_Title3 + 1 To FpSpreadR.ActiveSheet.RowCount - 1
                    ' For the right-hand tallies, only row Row is counted and written, or every
                    ' row when Row is -1.
                    If Row = -1 OrElse jj = Row Then
                        dCount = 0
                        For kk = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 4
                            Value2 = FpSpreadGak.ActiveSheet.Cells(jj, kk).Tag.ToString
                            If Value2 = Value Then
                                dCount = dCount + 1
                            End If
                        Next kk
                        '集計欄
                        FpSpreadR.ActiveSheet.Cells(jj, ii).Value = dCount
                        FpSpreadGak.ActiveSheet.Cells(jj, GetFooterGakCol(ii)).Value = dCount
                    End If
                Next jj
            End If
        Next ii
    End Sub

    '''=========================================================================
    ''' <summary>行の位置を返す</summary>
    ''' <returns>行番号</returns>
    ''' <remarks></remarks>
    Private Function GetFooterGakRow(ByVal intRow As Integer) As Integer
        ' Maps a tally row index to FpSpreadGak's last three rows: with 20 rows, index 0 gives 17
        ' and index 2 gives 19. Only indexes 0 to 2 land inside the sheet.
        Return FpSpreadGak.ActiveSheet.RowCount - 3 + intRow
    End Function

    '''=========================================================================
    ''' <summary>列の位置を返す</summary>
    ''' <returns>列番号</returns>
    ''' <remarks></remarks>
    Private Function GetFooterGakCol(ByVal intCol As Integer) As Integer
        ' Same mapping for columns: with 30 columns, index 1 gives 28.
        Return FpSpreadGak.ActiveSheet.ColumnCount - 3 + intCol
    End Function

    '''=========================================================================
    ''' <summary>フッター部の集計行の非表示・表示</summary>
    ''' <remarks></remarks>
    Private Sub SetFooterGakDisp(ByVal Visible As Boolean)
        '評定数による集計欄の表示
        Select Case _Disp
            Case 観点の位置.左側
                For jj As Integer = ROW_D_1 To ROW_D_3
                    ' Hiding applies to all three tally rows. Showing applies only where index + 1
                    ' is at most _FooterHyoteiCount; the others keep their current state. With
                    ' _FooterHyoteiCount = 2, indexes 0 and 1 are shown and index 2 stays hidden
                    ' if it was hidden before.
                    If Not Visible OrElse (jj + 1) <= _FooterHyoteiCount Then
                        FpSpreadGak.ActiveSheet.Rows(GetFooterGakRow(jj)).Visible = Visible
                    End If
                Next
                For ii As Integer = COL_R_1 To COL_R_3
                    If Not Visible OrElse (ii + 1) <= _FooterHyoteiCount Then
                        FpSpreadGak.ActiveSheet.Columns(GetFooterGakCol(ii)).Visible = Visible
                    End If
                Next
            ' The 上側 branch runs exactly the same steps as 左側.
            Case 観点の位置.上側
                For jj As Integer = ROW_D_1 To ROW_D_3
                    If Not Visible OrElse (jj + 1) <= _FooterHyoteiCount Then
                        FpSpreadGak.ActiveSheet.Rows(GetFooterGakRow(jj)).Visible = Visible
                    End If
                Next
                For ii As Integer = COL_R_1 To COL_R_3
                    If Not Visible OrElse (ii + 1) <= _FooterHyoteiCount Then
                        FpSpreadGak.ActiveSheet.Columns(GetFooterGakCol(ii)).Visible = Visible
                    End If
                Next
        End Select
    End Sub

    '''=========================================================================
    ''' <summary>表示対象の生活科の要素数を返す（表示フラグが１のもの）</summary>
    ''' <returns>要素数</returns>
    ''' <remarks></remarks>
    Private Function GetKomokuCount() As Integer
        ' Counts the entries listed for the 生活 page's format term whose HyojiFlg is 1; an empty
        ' list gives 0.
        Dim syokiGaki As Integer = GetSyoshikiGaki(mdlDefine.EnumPage.生活)
        Dim Count As Integer = 0
        For Each flwParts In C_TCN.L_TC_SEIKATSU_YOSU_SAVE.FindList(syokiGaki)
            If flwParts.HyojiFlg = 1 Then
                Count += 1
            End If
        Next
        Return Count
    End Function

    '''=========================================================================
    ''' <summary>児童情報の児童ＩＤを返す</summary>
    ''' <returns>児童ＩＤ</returns>
    ''' <remarks></remarks>
    Private Function GetJidoId(ByVal intRow As Integer, ByVal intCol As Integer) As String
        Dim stJidoID As String = String.Empty
        Select Case _Disp
            Case 観点の位置.左側
                ' In 左側 the JidoID sits in the column header's ROW_Title2 Tag, and in 上側 in the
                ' row header's COL_Title2 Tag; any other _Disp returns an empty string.
                stJidoID = FpSpreadGak.ActiveSheet.Cells(ROW_Title2, intCol).Tag.ToString
            Case 観点の位置.上側
                stJidoID = FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title2).Tag.ToString
        End Select
        Return stJidoID
    End Function

    '''=========================================================================
    ''' <summary>児童情報に設定する連ＮＯを返す</summary>
    ''' <returns>連ＮＯ</returns>
    ''' <remarks></remarks>
    Private Function GetRenNo(ByVal intRow As Integer, ByVal intCol As Integer) As Integer
        Dim intRenNo As Integer = -1
        Select Case _Disp
            Case 観点の位置.左側
                ' CInt throws if the Tag text is not numeric, for example an empty Tag; any other
                ' _Disp returns -1.
                intRenNo = CInt(FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title2).Tag.ToString)
            Case 観点の位置.上側
                intRenNo = CInt(FpSpreadGak.ActiveSheet.Cells(ROW_Title2, intCol).Tag.ToString)
        End Select
        Return intRenNo
    End Function

    '''=========================================================================
    ''' <summary>その行・列の見出しのタグが「1」なら真を返す</summary>
    ''' <returns>真／偽</returns>
    ''' <remarks></remarks>
    Private Function GetTenFlg(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean
        Dim retFlg As Boolean = False
        Select Case _Disp
            Case 観点の位置.左側
                ' True only when the Title1 header Tag is exactly the text "1"; other layouts
                ' return False.
                retFlg = FpSpreadGak.ActiveSheet.Cells(ROW_Title1, intCol).Tag.ToString = "1"
            Case 観点の位置.上側
                retFlg = FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title1).Tag.ToString = "1"
        End Select
        Return retFlg
    End Function

    '''=========================================================================
    ''' <summary>児童情報に設定する学期を返す</summary>
    ''' <returns>学期</returns>
    ''' <remarks></remarks>
    Private Function GetGaki(ByVal intRow As Integer, ByVal intCol As Integer) As Integer
        Dim intGaki As Integer = -1
        Select Case _Disp
            Case 観点の位置.左側
                ' Gaki comes from the same header as JidoID, the ROW_Title3 Tag of the column in
                ' 左側 or the COL_Title3 Tag of the row in 上側, which is the opposite header from
                ' RenNo; other layouts return -1.
                intGaki = CInt(FpSpreadGak.ActiveSheet.Cells(ROW_Title3, intCol).Tag.ToString)
            Case 観点の位置.上側
                intGaki = CInt(FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title3).Tag.ToString)
        End Select
        Return intGaki
    End Function

    '''=========================================================================
    ''' <summary>評価値に対応する表示記号を返す</summary>
    ''' <returns>表示記号</returns>
    ''' <param name="Gaki">学期</param>
    ''' <param name="Value">評価値</param>
    ''' <remarks></remarks>
    Private Function GetSeikatsuHyokaDisp(ByVal Gaki As Integer, ByVal Value As String) As String
        Dim Disp As String = String.Empty
        ' "A" maps to symbol index 3, "B" to 2 and "C" to 1 for the given Gaki; any other value,
        ' including an empty one, gives an empty string.
        Select Case Value
            Case "A"
                Disp = GetSeikatsuHyokaKigo(Gaki, 3)
            Case "B"
                Disp = GetSeikatsuHyokaKigo(Gaki, 2)
            Case "C"
                Disp = GetSeikatsuHyokaKigo(Gaki, 1)
        End Select
        Return Disp
    End Function

    '''=========================================================================
    ''' <summary>表示記号に対応する評価値を返す</summary>
    ''' <returns>評価値</returns>
    ''' <param name="Disp">表示記号</param>
    ''' <remarks></remarks>
    Private Function GetSeikatsuHyokaValue(ByVal Disp As String) As String
        Dim Value As String = String.Empty
        ' Reverse of GetSeikatsuHyokaDisp, but always for the current term G_Gaki. A symbol must
        ' be non-empty to match, so an empty Disp never matches an unset symbol. Checks run A, B,
        ' C, so a symbol shared by two indexes gives the earlier letter. No match returns an empty
        ' string.
        If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(GL.clsGlobal.G_Gaki, 3)) AndAlso Disp = GetSeikatsuHyokaKigo(GL.clsGlobal.G_Gaki, 3) Then
            Value = "A"
        ElseIf Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(GL.clsGlobal.G_Gaki, 2)) AndAlso Disp = GetSeikatsuHyokaKigo(GL.clsGlobal.G_Gaki, 2) Then
            Value = "B"
        ElseIf Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(GL.clsGlobal.G_Gaki, 1)) AndAlso Disp = GetSeikatsuHyokaKigo(GL.clsGlobal.G_Gaki, 1) Then
            Value = "C"
        End If
        Return Value
    End Function


    '''=========================================================================
    ''' <summary>通知表に設定された評価記号を返す</summary>
    ''' <returns>表示記号</returns>
    ''' <param name="Gaki">対象学期</param>
    ''' <param name="Index">記号位置（1～３）</param>
    ''' <remarks></remarks>
    Private Function GetSeikatsuHyokaKigo(ByVal Gaki As Integer, ByVal Index As Integer) As String
        Dim kigo As String = String.Empty
        ' When SeikatsuRetsuSu for the term is 1, the symbols come from that term's HyokaKigo
        ' settings; any other value uses the letters C, B and A for index 1, 2 and 3.
        If G_Page(GL.clsGlobal.G_Nen).SEIKATSU.SeikatsuRetsuSu(Gaki) = 1 Then
            With G_Page(GL.clsGlobal.G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(Gaki)
                '記号をいずれかでも持っているか？
                If String.IsNullOrEmpty(.HyokaKigo(1)) AndAlso _
                   String.IsNullOrEmpty(.HyokaKigo(2)) AndAlso _
                   String.IsNullOrEmpty(.HyokaKigo(3)) Then
                    ' If none of the three symbols is set, the fallbacks are △, ○ and ◎ for index
                    ' 1, 2 and 3.
                    Select Case Index
                        Case 1
                            kigo = "△"
                        Case 2
                            kigo = "○"
                        Case 3
                            kigo = "◎"
                    End Select
                Else
                    ' If at least one symbol is set, the configured one is returned as it is, so
                    ' an unset index yields an empty string, which GetSeikatsuHyokaValue refuses
                    ' to match.
                    kigo = .HyokaKigo(Index)
                End If
            End With
        Else
            ' An Index outside 1 to 3 gives an empty string here and in the fallback symbols
            ' above.
            Select Case Index
                Case 1
                    kigo = "C"
                Case 2
                    kigo = "B"
                Case 3
                    kigo = "A"
            End Select
        End If
        Return kigo
    End Function

#End Region

End Class
