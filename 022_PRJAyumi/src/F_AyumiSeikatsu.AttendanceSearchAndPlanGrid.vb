' Fills two grids on this form: one with a student's attendance counts and one with that student's
' special-learning plan rows. SyuSearch resets and lays out the attendance grid, then branches on
' the attendance SyukeiType to write either per-term or per-month counts, plus a totals column.
' KouSearch runs reset, header setup and detail setup in that order before filling, because the
' detail step sets the row count and cell types that the fill loop writes into. When KobetsuOption
' is on and the student has no records yet, KouSearch first creates them from the saved templates,
' then locks or unlocks the editable columns through ControlTokugakuHyoka and ControlCell. All of
' these methods read shared form state: G_Page(G_Nen), G_Gaki, _JidoId, _TenFlg, and the C_CL and
' C_TCN lists.
Imports ComShare.GL.clsGlobal
Imports PRJ_TsutiSakusei.mdlGlobals

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

#Region "変数宣言"


    'スプレッド（修了見込）

    'スプレッド（個別の計画）

    '修了見込（月別ver）

    '個別の計画

    '背景色

    '************************************************************************************************
    'メソッド名:  SyuSearch（メソッド）
    '処理説明:   修了見込み検索
    '引数:       
    '戻り値:     
    '注意事項:   
    '************************************************************************************************
    Private Sub SyuSearch()

        'Spreadの初期化
        ResetSpreadSyu()

        'ヘッダー情報の設定
        HeaderCellSetInfoSyu()

        '詳細設定
        DetailCellSetInfoSyu()

        ' Only the term and monthly values are handled; any other SyukeiType leaves the grid reset
        ' and laid out but empty of counts.
        Select Case G_Page(G_Nen).SEIKATSU.Syukketsu.SyukeiType

            ' Term version: writes to FpSpreadSyuG, one column per term plus one totals column.
            Case PRJ_TsutiSakusei.mdlDefine.EnumSyukeiType.Gakibetsu
                '修了見込（学期別ver）
                Dim intJnichiKei As Integer = 0
                ' Each of these eight accumulators matches one count row in the grid and starts at
                ' zero on every search.
                Dim intTeiKibKei As Integer = 0
                Dim intYouSyusekiKei As Integer = 0
                Dim intByoukiKei As Integer = 0
                Dim intJikoKei As Integer = 0
                Dim intSyusekiKei As Integer = 0
                Dim intChikokuKei As Integer = 0
                Dim intSoutaiKei As Integer = 0

                ' Walks the terms of the school's term system (D_TC_INFO.Gakisei); each term
                ' number also picks that term's grid column.
                For Each SY_GAKI As TaldeLix.SY_GAKI In ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei)

                    ' The record is looked up by term and student, and its fields are read with no
                    ' check for a missing record.
                    Dim JD_INFO As ComClass.JD_INFO = Me.C_CL.L_JD_INFO.FindData(SY_GAKI.Gaki, _JidoId)

                    ' Running totals across terms; for example, Jnichi values of 70, 68 and 55
                    ' give 193 in the totals column.
                    intJnichiKei = intJnichiKei + JD_INFO.Jnichi
                    intTeiKibKei = intTeiKibKei + JD_INFO.TeiKib
                    intYouSyusekiKei = intYouSyusekiKei + JD_INFO.YouSyuseki
                    intByoukiKei = intByoukiKei + JD_INFO.Byouki
                    intJikoKei = intJikoKei + JD_INFO.Jiko
                    intSyusekiKei = intSyusekiKei + JD_INFO.Syuseki
                    intChikokuKei = intChikokuKei + JD_INFO.Chikoku
                    intSoutaiKei = intSoutaiKei + JD_INFO.Soutai

                    ' Rows ROW_SYU_TITLE+1 to +8 each hold one count, in the same order as the
                    ' accumulators. The column is COL_SYU_TITLE2 plus the term number, so term 1
                    ' goes in the first column to the right of COL_SYU_TITLE2. Every value passes
                    ' through gfncEmptyCnvInt before display.
                    Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 1, Me.COL_SYU_TITLE2 + SY_GAKI.Gaki).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO.Jnichi)
                    Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 2, Me.COL_SYU_TITLE2 + SY_GAKI.Gaki).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO.TeiKib)
                    Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 3, Me.COL_SYU_TITLE2 + SY_GAKI.Gaki).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO.YouSyuseki)
                    Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 4, Me.COL_SYU_TITLE2 + SY_GAKI.Gaki).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO.Byouki)
                    Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 5, Me.COL_SYU_TITLE2 + SY_GAKI.Gaki).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO.Jiko)
                    Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 6, Me.COL_SYU_TITLE2 + SY_GAKI.Gaki).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO.Syuseki)
                    Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 7, Me.COL_SYU_TITLE2 + SY_GAKI.Gaki).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO.Chikoku)
                    Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 8, Me.COL_SYU_TITLE2 + SY_GAKI.Gaki).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO.Soutai)

                Next

                ' Totals are written at the fixed offset 4, one column past term 3. In a two-term
                ' system, the offset-3 column gets no value from the loop above.
                Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 1, Me.COL_SYU_TITLE2 + 4).Value = ComShare.clsUtil.gfncEmptyCnvInt(intJnichiKei)
                Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 2, Me.COL_SYU_TITLE2 + 4).Value = ComShare.clsUtil.gfncEmptyCnvInt(intTeiKibKei)
                Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 3, Me.COL_SYU_TITLE2 + 4).Value = ComShare.clsUtil.gfncEmptyCnvInt(intYouSyusekiKei)
                Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 4, Me.COL_SYU_TITLE2 + 4).Value = ComShare.clsUtil.gfncEmptyCnvInt(intByoukiKei)
                Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 5, Me.COL_SYU_TITLE2 + 4).Value = ComShare.clsUtil.gfncEmptyCnvInt(intJikoKei)
                Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 6, Me.COL_SYU_TITLE2 + 4).Value = ComShare.clsUtil.gfncEmptyCnvInt(intSyusekiKei)
                Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 7, Me.COL_SYU_TITLE2 + 4).Value = ComShare.clsUtil.gfncEmptyCnvInt(intChikokuKei)
                Me.FpSpreadSyuG.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 8, Me.COL_SYU_TITLE2 + 4).Value = ComShare.clsUtil.gfncEmptyCnvInt(intSoutaiKei)

                '初期背景色を保持
                Me.FpSpreadSyuG.CustomSaveBackColorAll()

                '先頭セル位置を設定
                Me.FpSpreadSyuG.CustomSetLeftTopCell(True)

            ' Monthly version: writes to the separate grid FpSpreadSyuM, with twelve month columns
            ' and a totals column.
            Case PRJ_TsutiSakusei.mdlDefine.EnumSyukeiType.Tukibetsu
                '修了見込（月別ver）
                Dim intJnichiKei As Integer = 0
                ' These accumulators are separate from the term branch's and likewise start at
                ' zero.
                Dim intTeiKibKei As Integer = 0
                Dim intYouSyusekiKei As Integer = 0
                Dim intByoukiKei As Integer = 0
                Dim intJikoKei As Integer = 0
                Dim intSyusekiKei As Integer = 0
                Dim intChikokuKei As Integer = 0
                Dim intSoutaiKei As Integer = 0

                ' The loop index serves both as the FindData key and as the column offset, so the
                ' first record in the list lands in the first column after COL_SYU_TITLE2.
                For intLoop As Integer = 1 To 12

                    ' As in the term branch, the monthly record's fields are read directly without
                    ' a missing-record check.
                    Dim JD_INFO_M As ComClass.JD_INFO_M = Me.C_CL.L_JD_INFO_M.FindData(intLoop, _JidoId)

                    intJnichiKei = intJnichiKei + JD_INFO_M.Jnichi
                    intTeiKibKei = intTeiKibKei + JD_INFO_M.TeiKib
                    intYouSyusekiKei = intYouSyusekiKei + JD_INFO_M.YouSyuseki
                    intByoukiKei = intByoukiKei + JD_INFO_M.Byouki
                    intJikoKei = intJikoKei + JD_INFO_M.Jiko
                    intSyusekiKei = intSyusekiKei + JD_INFO_M.Syuseki
                    intChikokuKei = intChikokuKei + JD_INFO_M.Chikoku
                    intSoutaiKei = intSoutaiKei + JD_INFO_M.Soutai

                    ' Offsets 1 to 12 hold the months; each of rows +1 to +8 is one count.
                    Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 1, Me.COL_SYU_TITLE2 + intLoop).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO_M.Jnichi)
                    Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 2, Me.COL_SYU_TITLE2 + intLoop).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO_M.TeiKib)
                    Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 3, Me.COL_SYU_TITLE2 + intLoop).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO_M.YouSyuseki)
                    Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 4, Me.COL_SYU_TITLE2 + intLoop).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO_M.Byouki)
                    Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 5, Me.COL_SYU_TITLE2 + intLoop).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO_M.Jiko)
                    Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 6, Me.COL_SYU_TITLE2 + intLoop).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO_M.Syuseki)
                    Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 7, Me.COL_SYU_TITLE2 + intLoop).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO_M.Chikoku)
                    Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 8, Me.COL_SYU_TITLE2 + intLoop).Value = ComShare.clsUtil.gfncEmptyCnvInt(JD_INFO_M.Soutai)

                Next

                ' The totals column is offset 13, just past the twelfth month, and holds the sum
                ' of all twelve month values for each row.
                Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 1, Me.COL_SYU_TITLE2 + 13).Value = ComShare.clsUtil.gfncEmptyCnvInt(intJnichiKei)
                Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 2, Me.COL_SYU_TITLE2 + 13).Value = ComShare.clsUtil.gfncEmptyCnvInt(intTeiKibKei)
                Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 3, Me.COL_SYU_TITLE2 + 13).Value = ComShare.clsUtil.gfncEmptyCnvInt(intYouSyusekiKei)
                Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 4, Me.COL_SYU_TITLE2 + 13).Value = ComShare.clsUtil.gfncEmptyCnvInt(intByoukiKei)
                Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 5, Me.COL_SYU_TITLE2 + 13).Value = ComShare.clsUtil.gfncEmptyCnvInt(intJikoKei)
                Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 6, Me.COL_SYU_TITLE2 + 13).Value = ComShare.clsUtil.gfncEmptyCnvInt(intSyusekiKei)
                Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 7, Me.COL_SYU_TITLE2 + 13).Value = ComShare.clsUtil.gfncEmptyCnvInt(intChikokuKei)
                Me.FpSpreadSyuM.ActiveSheet.Cells(Me.ROW_SYU_TITLE + 8, Me.COL_SYU_TITLE2 + 13).Value = ComShare.clsUtil.gfncEmptyCnvInt(intSoutaiKei)

                '初期背景色を保持
                Me.FpSpreadSyuM.CustomSaveBackColorAll()

                '先頭セル位置を設定
                Me.FpSpreadSyuM.CustomSetLeftTopCell(True)

        End Select

    End Sub
#End Region

#Region "スプレッド初期化"

#Region "メソッド：個別の計画"
    ''' <summary>
    ''' 初期化スプレッド：個別の計画
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetSpreadKou()

        ' Rebuilds the focus indicator with argument 0 before the other display settings are
        ' applied.
        Me.FpSpreadKou.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        Me.FpSpreadKou.InterfaceRenderer = Nothing  '把握できていないが２行目以降が黒くなってしまう対応

        ' Collapsed borders make adjacent cells share one border line, so the grid lines drawn
        ' later by CustomCellSetLineOnly are not doubled.
        Me.FpSpreadKou.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse

        ' Split boxes are turned off in both directions, so the user cannot split the grid into
        ' panes.
        Me.FpSpreadKou.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadKou.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never

        ' Keeps the active cell in edit mode, so typing in the plan columns starts editing at
        ' once.
        Me.FpSpreadKou.EditModePermanent = True

        ' Leaves only the title rows; DetailCellSetInfoKou later adds one row per saved item.
        Me.FpSpreadKou.ActiveSheet.RowCount = Me.ROW_KOU_TITLE + 1

    End Sub
#End Region

#End Region

#Region "メソッド：ヘッダーセル設定"

#Region "メソッド：個別の計画"
    ''' <summary>
    ''' ヘッダーのセル設定：個別の計画
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub HeaderCellSetInfoKou()

        '----------
        '列単位
        '----------

        For intRow As Integer = Me.ROW_KOU_TITLE To Me.ROW_KOU_TITLE

            ' Applies the same centered, read-only-style header formatting to every column of the
            ' single title row.
            For intCol As Integer = 0 To Me.FpSpreadKou.ActiveSheet.ColumnCount - 1

                ' In this file, the last two flags are True, False for display-only cells and
                ' False, True for cells the user types into (which also get Hiragana IME).
                Me.FpSpreadKou.CustomCellSetText(intRow, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                                                 FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                                 FarPoint.Win.TextOrientation.TextHorizontal, _
                                                 True, _
                                                 True, _
                                                 "ＭＳ ゴシック", _
                                                 9.75, _
                                                 FontStyle.Regular, _
                                                 ImeMode.Disable, _
                                                 True, _
                                                 False)

            Next

        Next

    End Sub
#End Region

#End Region

#Region "メソッド：詳細セル設定"
#Region "メソッド：個別の計画"
    ''' <summary>
    ''' 詳細のセル設定：個別の計画
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DetailCellSetInfoKou()

        ' Declared outside the loop so the For Each below reuses this variable.
        Dim TC_TOKUGAKU_YOSU_SAVE As ComTeacher.TC_TOKUGAKU_YOSU_SAVE   '学校用：特別の学習

        ' Number of saved items for the chosen term; this decides how many detail rows the grid
        ' gets.
        Dim intYosuCnt As Integer = 0                                   'Count：要素数

        ' This is a term number. It is 1 when the learning page is monthly, and
        ' the current term otherwise.
        Dim intGaki As Integer
        ' KouSearch computes the same term value for its fill loop, so the rows created here match
        ' the rows it fills.
        intGaki = GetSyoshikiGaki(PRJ_TsutiSakusei.mdlDefine.EnumPage.Mokuhyou)

        ' Only counts the items; the values are written later by KouSearch.
        For Each TC_TOKUGAKU_YOSU_SAVE In Me.C_TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindList(intGaki)

            intYosuCnt = intYosuCnt + 1

        Next

        '行数の設定
        Me.FpSpreadKou.ActiveSheet.RowCount = Me.ROW_KOU_TITLE + 1 + intYosuCnt

        '----------
        '列単位
        '----------

        For intRow As Integer = Me.ROW_KOU_TITLE + 1 To (Me.FpSpreadKou.ActiveSheet.RowCount - 1)

            ' Each column gets its own style; columns not named in the Select keep whatever style
            ' the grid already had.
            For intCol As Integer = 0 To Me.FpSpreadKou.ActiveSheet.ColumnCount - 1

                Select Case intCol

                    ' The subject name column is always display-only, with the CLR_Usucha
                    ' background.
                    Case Me.COL_KOU_SubjectNm

                        Me.FpSpreadKou.CustomCellSetText(intRow, intCol, _
                                                        FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                                                        FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                                        FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", _
                                                        9.75, _
                                                        FontStyle.Regular, _
                                                        ImeMode.Disable, True, False)

                        ' This background is captured later by CustomSaveBackColorAll in
                        ' KouSearch.
                        Me.FpSpreadKou.ActiveSheet.Cells(intRow, intCol).BackColor = Me.CLR_Usucha

                    ' Whether the item column is editable depends on KobetsuOption, the same
                    ' switch that makes KouSearch write per-student item text.
                    Case Me.COL_KOU_Komoku
                        ' When on, the item column is editable with Hiragana input; when off, it
                        ' is display-only with the CLR_Usucha background.
                        If G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption = True Then
                            Me.FpSpreadKou.CustomCellSetText(intRow, intCol, _
                                                            FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                                                            FarPoint.Win.Spread.CellVerticalAlignment.Top, _
                                                            FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", _
                                                            9.75, _
                                                            FontStyle.Regular, _
                                                            ImeMode.Hiragana, False, True)

                            ' The cast relies on CustomCellSetText having put a TextCellType on
                            ' the cell. It puts the caret at the end of the existing text when
                            ' editing starts.
                            CType(Me.FpSpreadKou.ActiveSheet.Cells(intRow, intCol).CellType, FarPoint.Win.Spread.CellType.TextCellType).FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.End
                        Else
                            ' Display-only variant of the item column, used when items come only
                            ' from the shared template.
                            Me.FpSpreadKou.CustomCellSetText(intRow, intCol, _
                                                            FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                                                            FarPoint.Win.Spread.CellVerticalAlignment.Top, _
                                                            FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", _
                                                            9.75, _
                                                            FontStyle.Regular, _
                                                            ImeMode.Disable, True, False)

                            Me.FpSpreadKou.ActiveSheet.Cells(intRow, intCol).BackColor = Me.CLR_Usucha
                        End If
                    ' The evaluation column is always set up for input, whatever the KobetsuOption
                    ' value.
                    Case Me.COL_KOU_Hyoka
                        Me.FpSpreadKou.CustomCellSetText(intRow, intCol, _
                                                        FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                                                        FarPoint.Win.Spread.CellVerticalAlignment.Top, _
                                                        FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", _
                                                        9.75, FontStyle.Regular, _
                                                        ImeMode.Hiragana, False, True)

                        ' Same end-of-text caret behavior as the editable item column.
                        CType(Me.FpSpreadKou.ActiveSheet.Cells(intRow, intCol).CellType, FarPoint.Win.Spread.CellType.TextCellType).FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.End

                End Select

            Next

            ' Every detail row is given height 80, tall enough for several lines of wrapped text.
            Me.FpSpreadKou.ActiveSheet.Rows(intRow).Height = 80


        Next

    End Sub
#End Region

#End Region


#Region "メソッド：検索"

#Region "メソッド：個別の計画"
    ''' <summary>
    ''' 検索設定：個別の計画
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub KouSearch()
        ' Row cursor for the fill loop; it starts just below the title rows.
        Dim intLoop As Integer
        Dim intSyoshikiGaki As Integer
        ' Same term value DetailCellSetInfoKou uses, so filling stays inside the rows it created.
        intSyoshikiGaki = GetSyoshikiGaki(PRJ_TsutiSakusei.mdlDefine.EnumPage.Mokuhyou)


        'Spreadの初期化
        ResetSpreadKou()

        'ヘッダー情報の設定
        HeaderCellSetInfoKou()

        '詳細設定
        DetailCellSetInfoKou()

        ' First detail row, directly under ROW_KOU_TITLE.
        intLoop = Me.ROW_KOU_TITLE + 1

        '個別対応の場合（児童単位の場合）
        If G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption = True Then
            ' The student's existing special-learning records. Records are created only when this
            ' list is empty, so once they are added they are reused on later searches.
            Dim L_JD_AYUMI_TOKUGAKU As List(Of ComClass.JD_AYUMI_TOKUGAKU) = Me.C_CL.L_JD_AYUMI_TOKUGAKU.FindList(_JidoId)
            ' Seeding happens only for a student with no records at all; a partly filled list is
            ' left as it is.
            If L_JD_AYUMI_TOKUGAKU.Count = 0 Then
                '学習（特別の学習）のデータ、かつ未入力である場合
                If G_Page(G_Nen).GAKUSYU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.Tukinami Then
                    '3学期分作成
                    For Each TC_TOKUGAKU_YOSU_SAVE In Me.C_TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindList(1)
                        ' Monthly report: each template item from term 1 is copied into terms 1, 2
                        ' and 3. For example, 4 items become 12 records.
                        For intGaki As Integer = 1 To 3
                            Dim JD_AYUMI_TOKUGAKU As New ComClass.JD_AYUMI_TOKUGAKU
                            JD_AYUMI_TOKUGAKU.JidoId = _JidoId
                            JD_AYUMI_TOKUGAKU.Gaki = intGaki
                            JD_AYUMI_TOKUGAKU.SubjectCd = TC_TOKUGAKU_YOSU_SAVE.SubjectCd
                            JD_AYUMI_TOKUGAKU.Komoku = TC_TOKUGAKU_YOSU_SAVE.Komoku
                            ' Each new record gets UpdFlg 1, and so does each record created in
                            ' the other branch.
                            JD_AYUMI_TOKUGAKU.UpdFlg = 1
                            ' The records go straight into the in-memory list, so the FindData
                            ' calls below can already find them.
                            Me.C_CL.L_JD_AYUMI_TOKUGAKU.LIST.Add(JD_AYUMI_TOKUGAKU)
                        Next
                    Next
                Else
                    ' Non-monthly report: every saved item in every term is copied, keeping its
                    ' own term number, so the records match the template term by term.
                    For Each TC_TOKUGAKU_YOSU_SAVE In Me.C_TCN.L_TC_TOKUGAKU_YOSU_SAVE.LIST
                        Dim JD_AYUMI_TOKUGAKU As New ComClass.JD_AYUMI_TOKUGAKU
                        JD_AYUMI_TOKUGAKU.JidoId = _JidoId
                        JD_AYUMI_TOKUGAKU.Gaki = TC_TOKUGAKU_YOSU_SAVE.Gaki
                        JD_AYUMI_TOKUGAKU.SubjectCd = TC_TOKUGAKU_YOSU_SAVE.SubjectCd
                        JD_AYUMI_TOKUGAKU.Komoku = TC_TOKUGAKU_YOSU_SAVE.Komoku
                        JD_AYUMI_TOKUGAKU.UpdFlg = 1
                        Me.C_CL.L_JD_AYUMI_TOKUGAKU.LIST.Add(JD_AYUMI_TOKUGAKU)
                    Next
                End If
            End If
        End If


        ' The same term filter as DetailCellSetInfoKou, so intLoop never goes past the last row
        ' created there.
        For Each TC_TOKUGAKU_YOSU_SAVE In Me.C_TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindList(intSyoshikiGaki)

            '科目
            Me.FpSpreadKou.ActiveSheet.Cells(intLoop, Me.COL_KOU_SubjectNm).Value = TC_TOKUGAKU_YOSU_SAVE.SubjectNm2
            ' The subject code is stored in the cell Tag, and read back below as the lookup key.
            Me.FpSpreadKou.ActiveSheet.Cells(intLoop, Me.COL_KOU_SubjectNm).Tag = ComShare.clsUtil.gfncEmptyCnvInt(TC_TOKUGAKU_YOSU_SAVE.SubjectCd)

            '項目
            Me.FpSpreadKou.ActiveSheet.Cells(intLoop, Me.COL_KOU_Komoku).Value = TC_TOKUGAKU_YOSU_SAVE.Komoku

            ' The student's record is looked up only when the row has a subject code.
            If String.IsNullOrEmpty(Me.FpSpreadKou.ActiveSheet.Cells(intLoop, Me.COL_KOU_SubjectNm).Tag.ToString) = False Then
                Dim intSubjectCd As Integer = CType(Me.FpSpreadKou.ActiveSheet.Cells(intLoop, Me.COL_KOU_SubjectNm).Tag.ToString, Integer)
                '評価
                Dim JD_AYUMI_TOKUGAKU = Me.C_CL.L_JD_AYUMI_TOKUGAKU.FindData(_JidoId, G_Gaki, intSubjectCd)
                ' The result is used without a null check, so a matching record is expected for
                ' each subject.
                Me.FpSpreadKou.ActiveSheet.Cells(intLoop, Me.COL_KOU_Hyoka).Value = JD_AYUMI_TOKUGAKU.Hyoka
                ' In per-student mode, the student's own item text replaces the template text
                ' written above.
                If G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption = True Then
                    Dim JD_AYUMI_TOKUGAKU2 = Me.C_CL.L_JD_AYUMI_TOKUGAKU.FindData(_JidoId, G_Gaki, intSubjectCd)
                    '項目
                    Me.FpSpreadKou.ActiveSheet.Cells(intLoop, Me.COL_KOU_Komoku).Value = JD_AYUMI_TOKUGAKU2.Komoku
                End If
            End If

            ' Moves to the next row, in step with the template order.
            intLoop = intLoop + 1

        Next

        '罫線表示
        Me.FpSpreadKou.CustomCellSetLineOnly(Me.ROW_KOU_TITLE + 1, _
                                        0, _
                                        Me.FpSpreadKou.ActiveSheet.RowCount - 1, _
                                        Me.FpSpreadKou.ActiveSheet.ColumnCount - 1, _
                                        System.Drawing.Color.Black, _
                                        1, _
                                        True, _
                                        True, _
                                        True, _
                                        True)

        '初期背景色を保持
        Me.FpSpreadKou.CustomSaveBackColorAll()

        '【特別の学習】****************************************
        '全て転入生で無ければ設定
        Me.ControlTokugakuHyoka(-1)
        '【特別の学習ここまで】********************************

        '先頭セル位置を設定
        Me.FpSpreadKou.CustomSetLeftTopCell(True, False)

        '起動時のフォーカス
        Me.FpSpreadKou.CustomResetBackColor(Me.FpSpreadKou.ActiveSheet.ActiveCell)

    End Sub
#End Region
#End Region

#Region "メソッド：特別の学習に設定が無い場合に評価制御"
#Region "メソッド：個別の計画"
    ''' <summary>
    ''' 特別の学習に設定が無い場合に評価制御：個別の計画
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlTokugakuHyoka(ByVal intPos As Integer)

        ' By default every detail row is processed, from the first row under the title to the last
        ' row.
        Dim intStartPos As Integer = Me.ROW_KOU_TITLE + 1
        Dim intEndPos As Integer = Me.FpSpreadKou.ActiveSheet.RowCount - 1

        ' -1 means all rows; any other value limits the work to that one row index.
        If intPos <> -1 Then
            intStartPos = intPos
            intEndPos = intPos
        End If

        ' In each row, the editable columns are locked or unlocked to match _TenFlg.
        For intRow As Integer = intStartPos To intEndPos
            '個別対応の場合（児童単位の場合）
            If G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption = True Then
                ' When _TenFlg is True the cell is locked, removed from the tab order and shown in
                ' CLR_Disabled. The item column is handled only in per-student mode, where
                ' DetailCellSetInfoKou made it editable.
                ControlCell(Me.FpSpreadKou, intRow, Me.COL_KOU_Komoku, Not Me._TenFlg, True, True)
            End If

            ' The evaluation column is always handled. Because KouSearch calls this after
            ' CustomSaveBackColorAll, the saved colors do not include these changes.
            ControlCell(Me.FpSpreadKou, intRow, Me.COL_KOU_Hyoka, Not Me._TenFlg, True, True)
        Next

    End Sub
#End Region

#End Region

#Region "メソッド：コントロールセルの設定"

#Region "メソッド：個別の計画"
    ''' <summary>
    ''' コントロールセルの設定：個別の計画
    ''' </summary>
    ''' <param name="FpSpread"></param>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <param name="Enabled"></param>
    ''' <param name="TabStopSetFlg"></param>
    ''' <param name="ColorSetFlg"></param>
    ''' <remarks></remarks>
    Private Sub ControlCell(ByVal FpSpread As ComSpread.ComSpread, _
                            ByVal intRow As Integer, _
                            ByVal intCol As Integer, _
                            ByVal Enabled As Boolean, _
                            ByVal TabStopSetFlg As Boolean, _
                            ByVal ColorSetFlg As Boolean)

        ' Locked is always the opposite of Enabled.
        FpSpread.ActiveSheet.Cells(intRow, intCol).Locked = Not Enabled

        ' When TabStopSetFlg is False, the tab order set earlier is left as it is.
        If TabStopSetFlg = True Then
            FpSpread.ActiveSheet.Cells(intRow, intCol).TabStop = Enabled
        End If

        ' When ColorSetFlg is False, the background is left unchanged, so only the lock state
        ' changes.
        If ColorSetFlg = True Then

            If Enabled = True Then

                ' Replaces any earlier background on this cell, such as one set during detail
                ' setup.
                FpSpread.ActiveSheet.Cells(intRow, intCol).BackColor = Me.CLR_Enabled

            Else

                ' Disabled cells always get CLR_Disabled, regardless of which column they are in.
                FpSpread.ActiveSheet.Cells(intRow, intCol).BackColor = Me.CLR_Disabled

            End If

        End If

    End Sub
#End Region

#End Region

#Region "機能：汎用"

#Region "機能：編集：科目名を編集"
    ''' <summary>
    ''' 科目名編集
    ''' 番号を含む場合、名称と番号を改行する
    ''' </summary>
    ''' <param name="Value">科目名</param>
    ''' <returns>編集後の科目名</returns>
    ''' <remarks></remarks>
    Private Function EditSubjectNm(ByVal Value As String) As String

        ' The input is returned unchanged unless it is exactly four characters long.
        Dim strRet As String

        '初期設定
        strRet = Value

        '科目名称の後ろに番号が付く場合があるので、改行コードを挟む
        If strRet.Length = 4 Then
            ' Splits a four-character name into two lines of two characters; for example, "ABCD"
            ' becomes "AB", a CRLF, then "CD".
            strRet = strRet.Substring(0, 2) & vbCrLf & strRet.Substring(2, 2)
        End If

        Return strRet
    End Function
#End Region

#Region "機能：編集：タイトルを編集"
    ''' <summary>
    ''' タイトル編集
    ''' タイトルに【】が含まれていると印刷エラーになる可能性があるので、処理。
    ''' ※印刷中に【】が不正文字と認識されエラーとなる模様
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Byの追加により制御条件を追加
    ''' </remarks>
    Private Function EditTitle(ByVal Value As String) As String
        ' A null or empty title returns an empty string.
        If String.IsNullOrEmpty(Value) = True Then
            Return String.Empty
        Else
            ' Removes every 【 and 】 and keeps the rest; for example, "【a】b" becomes "ab".
            Return Value.Replace("【", "").Replace("】", "")
        End If
    End Function
#End Region

    ''' <summary>
    ''' 記録や所見のコメントごとの記載月を記録を扱う帳票にあわせる
    ''' </summary>
    ''' <param name="Page">コメントの入力されているページ</param>
    ''' <returns>記録を扱う帳票が月別の時は１のみを、学期別の時は学期を返す</returns>
    Private Function GetSyoshikiGaki(ByVal Page As PRJ_TsutiSakusei.mdlDefine.EnumPage) As Integer
        ' Starts from the current term G_Gaki. Each page type checks its own section's Report
        ' setting, and only a monthly (Tukinami) setting changes the result to 1.
        Dim intReturn As Integer = G_Gaki

        ' Page types not listed here always get G_Gaki back unchanged.
        Select Case Page
            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.Syokenn
                If G_Page(G_Nen).HYOSHI.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.Tukinami Then
                    intReturn = 1
                End If
            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.Mokuhyou
                If G_Page(G_Nen).GAKUSYU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.Tukinami Then
                    intReturn = 1
                End If
            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.Seikastu
                If G_Page(G_Nen).SEIKATSU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.Tukinami Then
                    intReturn = 1
                End If
            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.Syuryo
                If G_Page(G_Nen).SYURYOSYO.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.Tukinami Then
                    intReturn = 1
                End If
        End Select

        Return intReturn
    End Function

    ''' <summary>
    ''' Same rules as the overload above, but the starting value comes from prmGaki. For example,
    ''' with prmGaki 2 and page Mokuhyou, the result is 1 if GAKUSYU is monthly and 2 otherwise.
    ''' </summary>
    Private Function GetSyoshikiGaki(ByVal Page As PRJ_TsutiSakusei.mdlDefine.EnumPage, ByVal prmGaki As Integer) As Integer
        Dim intReturn As Integer = prmGaki

        ' As in the other overload, each page type checks only its own section's Report value.
        Select Case Page
            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.Syokenn
                If G_Page(G_Nen).HYOSHI.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.Tukinami Then
                    intReturn = 1
                End If
            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.Mokuhyou
                If G_Page(G_Nen).GAKUSYU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.Tukinami Then
                    intReturn = 1
                End If
            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.Seikastu
                If G_Page(G_Nen).SEIKATSU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.Tukinami Then
                    intReturn = 1
                End If
            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.Syuryo
                If G_Page(G_Nen).SYURYOSYO.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.Tukinami Then
                    intReturn = 1
                End If
        End Select

        ' Returns either prmGaki or 1; no other value is possible.
        Return intReturn
    End Function

#End Region

End Class
