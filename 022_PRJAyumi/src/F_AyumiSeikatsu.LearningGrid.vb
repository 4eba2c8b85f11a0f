' Builds and refills the learning-evaluation grid FpSpreadGak, and also prepares the FpSpreadHyo
' grid and syncs some option checkboxes. GakSearch runs the build in a fixed order: ResetSpreadGak
' cuts the grid back to its title rows, HeaderCellSetInfoGak fills the title row,
' DetailCellSetInfoGak sizes and formats two rows per shown learning element, and the data loop
' fills them. Computed test and supplementary values come from SetTestHojoHyoka and are stored in
' the evaluation cell's Tag. GetHyokaColor compares that Tag with the typed evaluation to pick the
' text colour. SetHyoka saves an edit, and GakReSearch recomputes only the derived columns.
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlGlobals
Imports ComDB.DBGlobal
Imports ComShare.GL.clsGlobal
Imports ComShare.CS.clsCst
Imports ComShare.clsUtil
Imports ComClass
Imports TaldeLix
Imports ComTeacher

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Recursion depth of ControlCheckImagePreview, so that only the outermost call resets
    ''' _LoadFlag.
    ''' </summary>
    Private _CheckPreviewDepth As Integer = 0

    ''' <summary>
    ''' Walks the whole control tree from Ctl and sets every checkbox whose name starts with
    ''' chkImagePreview to match _Preview. _LoadFlag stays True for the whole walk. The DirectCast
    ''' throws if a matching control is not a ComCheckBox.
    ''' </summary>
    Private Sub ControlCheckImagePreview(ByVal Ctl As Control)

        Try
            ' Counted before the flag is set, so the Finally block always has a matching
            ' decrement.
            _CheckPreviewDepth += 1
            _LoadFlag = True

            For Each obj As Control In Ctl.Controls

                If obj.Name Like "chkImagePreview*" Then
                    If _Preview Then
                        DirectCast(obj, ComControl.ComCheckBox).Checked = True
                    Else
                        DirectCast(obj, ComControl.ComCheckBox).Checked = False
                    End If
                End If

                ' Recurses into every child, including the checkboxes themselves, so nested panels
                ' are reached at any depth.
                Call ControlCheckImagePreview(obj)
            Next obj
        Finally
            ' The outermost call clears the flag even when the loop throws, so handlers that check
            ' _LoadFlag do not stay suppressed.
            _CheckPreviewDepth -= 1
            If _CheckPreviewDepth = 0 Then
                _LoadFlag = False
            End If
        End Try

    End Sub

    ''' <summary>
    ''' For the spare-item font checkbox, copies the number of the first checked rdbYobi11–20 radio
    ''' into lblYobiKomoku. If none is checked, the label keeps its old text.
    ''' </summary>
    Private Sub ControlCheckFontControl(ByVal chkObj As ComControl.ComCheckBox)

        If chkObj.Name = chkFontControlYob.Name Then
            ' Select Case True takes the first case that is True. Cases are checked in order, so
            ' if two radios were somehow checked, the lower number would win.
            Select Case True
                Case rdbYobi11.Checked
                    lblYobiKomoku.Text = "予備項目１１"
                Case rdbYobi12.Checked
                    lblYobiKomoku.Text = "予備項目１２"
                Case rdbYobi13.Checked
                    lblYobiKomoku.Text = "予備項目１３"
                Case rdbYobi14.Checked
                    lblYobiKomoku.Text = "予備項目１４"
                Case rdbYobi15.Checked
                    lblYobiKomoku.Text = "予備項目１５"
                Case rdbYobi16.Checked
                    lblYobiKomoku.Text = "予備項目１６"
                Case rdbYobi17.Checked
                    lblYobiKomoku.Text = "予備項目１７"
                Case rdbYobi18.Checked
                    lblYobiKomoku.Text = "予備項目１８"
                Case rdbYobi19.Checked
                    lblYobiKomoku.Text = "予備項目１９"
                Case rdbYobi20.Checked
                    lblYobiKomoku.Text = "予備項目２０"
            End Select
        Else
            ' Only the checked state changes the text. Unchecking leaves "ＯＮ" in place.
            If chkObj.Checked Then
                chkObj.Text = "ＯＮ"
            End If
        End If

    End Sub

#Region "確定表原本所見・学力"

    ''' <summary>
    ''' Gets FpSpreadGak ready for a rebuild. It drops every detail row so DetailCellSetInfoGak can
    ''' resize the sheet from the title row.
    ''' </summary>
    Private Sub ResetSpreadGak()

        '罫線を外し、背景色を塗る
        FpSpreadGak.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpreadGak.InterfaceRenderer = Nothing

        FpSpreadGak.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse

        FpSpreadGak.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpreadGak.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        ' Keeps cells in edit mode, so the evaluation cell takes input without a separate click to
        ' start editing.
        FpSpreadGak.EditModePermanent = True
        FpSpreadGak.ContextMenuStrip = Nothing

        ' Leaves rows 0 through ROW_GAK_TITLE. Any earlier detail rows and their spans are removed
        ' here.
        FpSpreadGak.ActiveSheet.RowCount = ROW_GAK_TITLE + 1

    End Sub

    '確定表原本見出し項目
    Private Sub HeaderCellSetInfoGak()

        Dim intRow As Integer
        Dim intCol As Integer

        'タイトル背景色
        For intRow = ROW_GAK_TITLE To ROW_GAK_TITLE
            ' The outer loop runs exactly once, for ROW_GAK_TITLE. Every title cell first gets the
            ' same centred, multi-line text format before its caption is set.
            For intCol = 0 To FpSpreadGak.ActiveSheet.ColumnCount - 1
                FpSpreadGak.CustomCellSetText(intRow, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Disable, True, False)
            Next intCol
            '確定フラグ
            FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_KakuteiFlg).Value = "ロ" & vbCrLf & _
                                                                              "ッ" & vbCrLf & _
                                                                              "ク"
            '観点
            FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_KantenNm).Value = G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.Kanten
            '要素
            FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_Komoku).Value = G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.Komoku
            'テストの評価
            FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_TestHyoka).Value = "テスト" & vbCrLf & _
                                                                             "の評価"
            '補助簿
            If _HojoHyokaFlg Then
                ' The caption follows _HojoHyokaFlg, the same flag that SetTestHojoHyoka uses to
                ' fill this column with test plus supplementary, or supplementary only.
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_HojoHyoka).Value = "テスト" & vbCrLf & _
                                                                                 "＋" & vbCrLf & _
                                                                                 "補助簿"
            Else
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_HojoHyoka).Value = "補助簿"
            End If
            '評価
            FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_Hyoka).Value = "通知表" & vbCrLf & _
                                                                         "の評価"
        Next intRow

    End Sub

    '確定表原本明細項目
    Private Sub DetailCellSetInfoGak()

        '表示されている学習要素数
        Dim intHyojiFlgCount As Integer = 0

        ' Counts the learning elements that GakSearch will show. This filter must stay the same as
        ' the one in GakSearch, or rows will be missing or left empty.
        Dim list As List(Of ComTeacher.TC_GAKUSYU_YOSU_SAVE) = _
                C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(GetSyoshikiGaki(EnumPage.p学習))
        For Each Data As ComTeacher.TC_GAKUSYU_YOSU_SAVE In list

            If Data.HyojiFlg = 1 Then
                ' For a subject-teacher login, elements of a subject with no teacher id for grade
                ' G_Nen are left out of the count.
                If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.科任_科任) Then
                    '科任の時に、現在の学年に科任がはの合ったテストの学習要素のみにする。
                    If String.IsNullOrEmpty(G_TC.L_TC_SENKA.FindData(G_Nen, Data.SubjectCd).TeacherId) Then
                        Continue For
                    End If
                End If
                intHyojiFlgCount += 1
            End If
        Next

        ' Two rows per element. For example, 3 shown elements give ROW_GAK_TITLE + 7 rows.
        FpSpreadGak.ActiveSheet.RowCount = ROW_GAK_TITLE + 1 + intHyojiFlgCount * 2

        For intRow As Integer = ROW_GAK_TITLE + 1 To FpSpreadGak.ActiveSheet.RowCount - 1
            For intCol As Integer = 0 To FpSpreadGak.ActiveSheet.ColumnCount - 1
                ' The first row of each pair is taken to be odd. This layout works only while
                ' ROW_GAK_TITLE + 1 is odd; for example, with ROW_GAK_TITLE = 0, the pairs are
                ' rows 1–2, 3–4 and so on.
                If intRow Mod 2 = 1 Then

                    '奇数の行
                    Select Case intCol

                        Case COL_GAK_KakuteiFlg '確定フラグ
                            FpSpreadGak.CustomCellSetCheck(intRow, intCol, _
                                                           FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                                           False, False)
                            FpSpreadGak.ActiveSheet.Cells(intRow, intCol).BackColor = CLR_Usucha       '淡い灰色
                            ' Stops the checkbox cell type from replacing the grey background set
                            ' on the line before.
                            DirectCast(FpSpreadGak.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomCheckBoxCellType).ChangeBackColor = False

                        Case COL_GAK_SubjectNm, COL_GAK_TestHyoka '教科名、手数テスト
                            FpSpreadGak.CustomCellSetText(intRow, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                                          FarPoint.Win.TextOrientation.TextHorizontal, True, False, "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Disable, True, False)
                            FpSpreadGak.ActiveSheet.Cells(intRow, intCol).BackColor = CLR_Usucha       '淡い灰色

                        Case COL_GAK_KantenNm, COL_GAK_Komoku  ' 観点名
                            FpSpreadGak.CustomCellSetText(intRow, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, _
                                                                                   FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Disable, True, False)
                            FpSpreadGak.ActiveSheet.Cells(intRow, intCol).BackColor = CLR_Usucha       '淡い灰色

                        Case COL_GAK_HojoHyoka '補助簿評価（＋テスト）の評価
                            FpSpreadGak.CustomCellSetText(intRow, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                                                                   FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 14.25, FontStyle.Regular, ImeMode.Disable, True, False)
                            FpSpreadGak.ActiveSheet.Cells(intRow, intCol).BackColor = CLR_Usucha       '淡い灰色

                        Case COL_GAK_Hyoka '評価
                            FpSpreadGak.CustomCellSetText(intRow, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                                                                   FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 14.25, FontStyle.Regular, ImeMode.Disable, False, True, 1)
                    End Select

                    If intCol = COL_GAK_KakuteiFlg OrElse _
                       intCol = COL_GAK_SubjectNm OrElse _
                       intCol = COL_GAK_KantenNm OrElse _
                       intCol = COL_GAK_Komoku OrElse _
                       intCol = COL_GAK_HojoHyoka OrElse _
                       intCol = COL_GAK_Hyoka Then
                        ' These columns span both rows of the pair. The test column is not
                        ' spanned, so its upper and lower cells can hold two different values.
                        FpSpreadGak.ActiveSheet.Cells(intRow, intCol).RowSpan = 2
                    End If
                Else
                    '偶数の行
                    Select Case intCol
                        ' The lower test cell gets its own format because it holds the test
                        ' evaluation, while the upper one holds the achievement rate.
                        Case COL_GAK_TestHyoka '手数テストの評価
                            FpSpreadGak.CustomCellSetText(intRow, intCol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                                                                                   FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Disable, True, False)
                            FpSpreadGak.ActiveSheet.Cells(intRow, intCol).BackColor = CLR_Usucha       '淡い灰色
                    End Select
                End If
            Next intCol
            ' Every detail row is set to 20, so each two-row pair is 40 high.
            FpSpreadGak.ActiveSheet.Rows(intRow).Height = 20
        Next intRow

    End Sub


    ''' <summary>
    ''' Rebuilds the grid in full and fills it from stored data. The three layout calls must run
    ''' first, because the fill writes to rows that DetailCellSetInfoGak created.
    ''' </summary>
    Private Sub GakSearch()

        Dim intGaki As Integer

        '評定ヘッダー項目
        Dim intPage As Integer = GetSyoshikiGaki(EnumPage.p学習)

        '各シートを初期化
        Call ResetSpreadGak()
        '見出し項目
        Call HeaderCellSetInfoGak()
        '明細項目
        Call DetailCellSetInfoGak()

        '明細を出力
        Dim intRow As Integer = ROW_GAK_TITLE + 1
        ' Uses the same HyojiFlg and subject-teacher filter as DetailCellSetInfoGak, so each kept
        ' element lands on the next pair of rows.
        For Each Data As ComTeacher.TC_GAKUSYU_YOSU_SAVE In C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(intPage)

            If Data.HyojiFlg = 1 Then

                If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.科任_科任) Then
                    '科任の時に、現在の学年に科任がはの合ったテストの学習要素のみにする。
                    If String.IsNullOrEmpty(G_TC.L_TC_SENKA.FindData(G_Nen, Data.SubjectCd).TeacherId) Then
                        Continue For
                    End If
                End If

                '教科
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_SubjectNm).Value = EditSubjectNm(Data.SubjectNm)
                ' The codes are kept in the cells' Tags. SetHyoka, GakReSearch and the check below
                ' read them back instead of reading the display text.
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_SubjectNm).Tag = ComShare.clsUtil.gfncEmptyCnvInt(Data.SubjectCd)
                '観点
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_KantenNm).Value = Data.KantenNm
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_KantenNm).Tag = ComShare.clsUtil.gfncEmptyCnvInt(Data.KantenCd)
                '要素
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_Komoku).Value = Data.Komoku

                ' A pair whose subject or viewpoint code converts to an empty string gets only its
                ' names. No computed values, flag or evaluation are filled in.
                If (Not String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_SubjectNm).Tag.ToString)) AndAlso _
                   (Not String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_KantenNm).Tag.ToString)) Then

                    intGaki = G_Gaki
                    ' The year-round setting changes the period only for the computed test and
                    ' supplementary columns. The stored evaluation and lock flag below are always
                    ' read for G_Gaki.
                    If chkNenkanHyoka.Checked Then
                        intGaki = 9 '１年間の評価
                    End If
                    ' The Tag strings are converted to Integer here by VB's implicit conversion.
                    Dim intSubjectCd As Integer = FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_SubjectNm).Tag.ToString
                    Dim intKantenCd As Integer = FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_KantenNm).Tag.ToString

                    'テストの評価と補助簿評価を表示
                    Call SetTestHojoHyoka(intRow, intGaki, intSubjectCd, intKantenCd)

                    'データベースより取得
                    Dim Data2 As JD_AYUMI_HYOKA = C_CL.L_JD_AYUMI_HYOKA.FindData(_JidoId, G_Gaki, intSubjectCd, intKantenCd)
                    '確定フラグ
                    FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_KakuteiFlg).Value = (Data2.KakuteiFlg = 1)
                    '評価
                    FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_Hyoka).Value = Data2.Hyoka
                    FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_Hyoka).ForeColor = GetHyokaColor(intRow, COL_GAK_Hyoka)

                    ' Copies the stored flag back onto the list item, so the in-memory element
                    ' matches what the grid shows.
                    Data.KakuteiFlg = Data2.KakuteiFlg
                End If

                '２行カウント
                intRow = intRow + 2

            End If
        Next

        '確定表　下部罫線表示
        FpSpreadGak.CustomCellSetLineOnly(ROW_KOU_TITLE + 1, 0, _
                                          FpSpreadGak.ActiveSheet.RowCount - 1, FpSpreadGak.ActiveSheet.ColumnCount - 1, Color.Black, 1, True, True, True, True)
        '背景色を保持
        FpSpreadGak.CustomSaveBackColorAll()
        '評価項目制御
        Call ControlHyoka(-1)
        FpSpreadGak.CustomSetLeftTopCell(True, False)
        FpSpreadGak.CustomResetBackColor(FpSpreadGak.ActiveSheet.ActiveCell)

    End Sub

    ''' <summary>
    ''' Sets whether cells can be edited. With intPos = -1 it covers all detail rows; any other
    ''' value covers only that row. The lock checkbox depends only on _TenFlg, and the evaluation
    ''' cell also depends on the row's lock.
    ''' </summary>
    Private Sub ControlHyoka(ByVal intPos As Integer)

        Dim intRowStart As Integer = ROW_GAK_TITLE + 1
        Dim intRowEnd As Integer = FpSpreadGak.ActiveSheet.RowCount - 1

        'エンターキーで実行した場合、その行の項目を更新する。
        If intPos <> -1 Then
            intRowStart = intPos
            intRowEnd = intPos
        End If

        For intRow As Integer = intRowStart To intRowEnd

            ' CBool turns the lock cell's value into a Boolean. For example, a locked row with
            ' _TenFlg False passes True for the checkbox but False for the evaluation cell.
            Dim flg As Boolean = CBool(FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_KakuteiFlg).Value)
            '確定フラグ
            Call ControlCell(FpSpreadGak, intRow, COL_GAK_KakuteiFlg, Not _TenFlg, False, False)
            '評価
            Call ControlCell(FpSpreadGak, intRow, COL_GAK_Hyoka, Not (flg OrElse _TenFlg), True, True)

        Next intRow

    End Sub


    ''' <summary>
    ''' Fills the test and supplementary columns for one pair and stores the computed evaluation in
    ''' the evaluation cell's Tag. A SubjectCd of -1 from FindData means no viewpoint row was found,
    ''' so the code tries unit-based viewpoints next.
    ''' </summary>
    Private Sub SetTestHojoHyoka(ByVal intRow As Integer, ByVal Gaki As Integer, ByVal SubjectCd As Integer, ByVal KantenCd As Integer)

        Dim Data As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(SubjectCd, KantenCd)

        If Data.SubjectCd <> -1 Then

            ' For attitude viewpoints there is no achievement rate. The upper test cell is
            ' cleared, and the supplementary-book evaluation goes in the lower cell and the Tag.
            If Data.Is態度 Then
                Dim HyokaDataTmp As JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(Gaki, _JidoId, SubjectCd, KantenCd)
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_TestHyoka).Value = String.Empty
                FpSpreadGak.ActiveSheet.Cells(intRow + 1, COL_GAK_TestHyoka).Value = HyokaDataTmp.Hyoka
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_Hyoka).Tag = HyokaDataTmp.Hyoka
            ElseIf Not String.IsNullOrEmpty(gfncEmptyCnvInt(G_SY.L_SY_KANTEN.FindData(SubjectCd, KantenCd).KantenCd)) Then
                ' Other viewpoints with a code get an achievement rate in the upper cell and the
                ' evaluation in the lower cell.
                Dim HyokaDataTmp As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, _JidoId, Gaki, SubjectCd, KantenCd, False)
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_TestHyoka).Value = gfncEmptyCnvInt(HyokaDataTmp.TotatuRitu)
                FpSpreadGak.ActiveSheet.Cells(intRow + 1, COL_GAK_TestHyoka).Value = HyokaDataTmp.Hyoka
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_Hyoka).Tag = HyokaDataTmp.Hyoka
            End If

            ' The supplementary column follows the caption set in HeaderCellSetInfoGak: test plus
            ' supplementary when _HojoHyokaFlg is on, supplementary only when it is off.
            If _HojoHyokaFlg Then
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_HojoHyoka).Value = C_CL.L_JD_TOKUTEN_HOJO.GetTestHojoboHyoka(Gaki, _JidoId, SubjectCd, KantenCd)
            Else
                Dim HyokaDataTmp As JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(Gaki, _JidoId, SubjectCd, KantenCd)
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_HojoHyoka).Value = HyokaDataTmp.Hyoka
            End If
        ElseIf Is単元評価観点(KantenCd) Then

            ' Unit-based viewpoints first gather the units for this period, subject and viewpoint.
            ' Both the test totals and the supplementary value are then worked out over that unit
            ' list.
            Dim listTangen As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN_HYOKA.PickupTangen(C_TCN, Gaki, SubjectCd, KantenCd)
            Dim HyokaDataTmp As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.TotalSubject(C_CL, _JidoId, Gaki, SubjectCd, listTangen)

            FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_TestHyoka).Value = gfncEmptyCnvInt(HyokaDataTmp.TotatuRitu)
            FpSpreadGak.ActiveSheet.Cells(intRow + 1, COL_GAK_TestHyoka).Value = HyokaDataTmp.Hyoka
            FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_Hyoka).Tag = HyokaDataTmp.Hyoka
            If _HojoHyokaFlg Then
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_HojoHyoka).Value = C_CL.L_JD_TOKUTEN_HOJO.GetTestHojoboHyoka(Gaki, _JidoId, SubjectCd, listTangen)
            Else
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_HojoHyoka).Value = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(Gaki, _JidoId, SubjectCd, listTangen)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves the evaluation typed in one pair, always for G_Gaki, whatever the year-round checkbox
    ''' says. intRow must be the first row of a pair, where the code Tags are.
    ''' </summary>
    Private Sub SetHyoka(ByVal intRow As Integer)

        '学習要素の評価テーブル
        Dim SubjectCd As Integer = CInt(FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_SubjectNm).Tag.ToString)
        Dim KantenCd As Integer = CInt(FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_KantenNm).Tag.ToString)
        ' The key fields are set again after FindData, so the record saved always carries this
        ' child, period, subject and viewpoint.
        Dim Data As JD_AYUMI_HYOKA = C_CL.L_JD_AYUMI_HYOKA.FindData(_JidoId, G_Gaki, SubjectCd, KantenCd)

        Data.JidoId = _JidoId
        Data.Gaki = G_Gaki
        Data.SubjectCd = SubjectCd
        Data.KantenCd = KantenCd
        Data.Hyoka = FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_Hyoka).Text

        C_CL.L_JD_AYUMI_HYOKA.SetData(Data)
        ' Recolours against the Tag that SetTestHojoHyoka stored, so the colour shows at once how
        ' the new value compares.
        FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_Hyoka).ForeColor = GetHyokaColor(intRow, COL_GAK_Hyoka)

        If _HyoteiAutoFlg Then
            '評定自動更新の設定がされていた場合、評定も自動更新
            C_CL.L_JD_AYUMI_HYOKA.SetHyoteiAutoValue(C_TCN, C_CL, _JidoId, GetSyoshikiGaki(EnumPage.p学習), G_Gaki, SubjectCd, G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai)
            ' Refreshes the FpSpreadHyo values for this subject after the automatic rating update.
            HyoReSearch(SubjectCd)
        End If

    End Sub


    ''' <summary>
    ''' Recomputes only the derived test and supplementary columns and the colours. Stored
    ''' evaluations and lock flags are not reloaded. Step 2 visits only the first row of each pair,
    ''' where the codes are.
    ''' </summary>
    Private Sub GakReSearch()

        For intRow As Integer = ROW_GAK_TITLE + 1 To FpSpreadGak.ActiveSheet.RowCount - 1 Step 2

            If (Not String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_SubjectNm).Tag.ToString)) AndAlso _
               (Not String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_KantenNm).Tag.ToString)) Then
                Dim GakAddNum As Integer = G_Gaki
                If chkNenkanHyoka.Checked Then
                    GakAddNum = 9 '１年間の評価
                End If

                Dim intSubjectCd As Integer = FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_SubjectNm).Tag.ToString
                Dim intKantenCd As Integer = FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_KantenNm).Tag.ToString

                'テストの評価と補助簿評価を表示
                Call SetTestHojoHyoka(intRow, GakAddNum, intSubjectCd, intKantenCd)
                FpSpreadGak.ActiveSheet.Cells(intRow, COL_GAK_Hyoka).ForeColor = GetHyokaColor(intRow, COL_GAK_Hyoka)

            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns Red when the cell text sorts before its Tag, Blue when it sorts after, and Black
    ''' when they are equal or either one is empty. For example, text "A" with Tag "B" gives Red.
    ''' </summary>
    Private Function GetHyokaColor(ByVal intRow As Integer, ByVal intCol As Integer) As Color

        Dim strHyoka As String = FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Text
        Dim strTag As String = String.Empty
        If FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Tag IsNot Nothing Then
            strTag = FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Tag.ToString
        End If

        If Not String.IsNullOrEmpty(strHyoka) AndAlso Not String.IsNullOrEmpty(strTag) Then
            ' These are string comparisons under the file's Option Compare setting, not numeric
            ' ones.
            If strHyoka < strTag Then
                Return Color.Red
            ElseIf strHyoka > strTag Then
                Return Color.Blue
            Else
                Return Color.Black
            End If
        Else
            Return Color.Black
        End If

    End Function

#End Region

#Region "所見・評価"

    '確定表原本所見・評価のスプレッドシート初期化
    Private Sub ResetSpreadHyo()

        '罫線を外し、背景色を塗る
        FpSpreadHyo.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpreadHyo.InterfaceRenderer = Nothing

        FpSpreadHyo.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse

        FpSpreadHyo.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpreadHyo.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpreadHyo.EditModePermanent = True
        FpSpreadHyo.ContextMenuStrip = Nothing

        ' Only the rating row, in the columns after the title column, gets the enabled background
        ' colour.
        For intCol As Integer = COL_HYO_TITLE + 1 To FpSpreadHyo.ActiveSheet.ColumnCount - 1
            '評定
            FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_Hyotei, intCol).BackColor = CLR_Enabled  '背景色
        Next intCol

    End Sub

#End Region

End Class
