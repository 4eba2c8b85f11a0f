' Builds and fills the FarPoint Spread grids of this form: a subject rating grid (FpSpreadHyo), a
' daily-life evaluation grid (FpSpreadSei) with one row per displayed item and one column per
' term, and two grids (FpSpreadSyuG, FpSpreadSyuM) headed by term names and month numbers.
' HyoSearch and SeiSearch each run in a fixed order: reset the sheet, format the header, format
' the detail cells, write the data, save background colours, then move focus to the top-left cell.
' Cell Tags carry state between methods. The subject row holds the subject code and the
' confirm-flag row holds "1" or "0" for whether a subject is rated. The item column holds RenNo,
' and each term cell holds the stored A/B/C value while its Value shows the display symbol.
' Editability is worked out from those Tags together with the form flags _HyoteiAutoFlg and
' _TenFlg.
Imports ComClass
Imports ComClass.CLS_Ayumi
Imports ComTeacher
Imports ComShare.GL.clsGlobal
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlInterface
Imports PRJ_TsutiSakusei.mdlGlobals
Imports ComDB.DBGlobal
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.CS.InputCharTypeExtend


Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

#Region "定数・変数"

    ''評定行数
    '評定列数

    ''生活
    '生活行数
    '生活列数 

    ''習得
    '習得行数
    '習得列数

#End Region

#Region "評定関連"

    ''' <summary>
    ''' 評定基本データの行・列セット
    ''' </summary>
    Private Sub HeaderCellSetInfoHyo()

        ' The outer loop runs once, so only the title column is styled, down every row of the
        ' sheet.
        For i As Integer = COL_HYO_TITLE To COL_HYO_TITLE
            For intRow As Integer = 0 To FpSpreadHyo.ActiveSheet.RowCount - 1

                ' Title cells use the same 9.75pt text style as the subject-name and confirm-flag
                ' rows set in DetailCellSetInfoHyo.
                Me.FpSpreadHyo.CustomCellSetText(
                                intRow, i,
                                FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                FarPoint.Win.TextOrientation.TextHorizontal,
                                True, False, "ＭＳ ゴシック", 9.75, FontStyle.Regular,
                                ImeMode.Disable, True, False)

            Next
        Next

    End Sub

    ''' <summary>
    ''' 評定基本データの行・列セット
    ''' </summary>
    Private Sub DetailCellSetInfoHyo()

        ' Every column right of the title column is a subject column, filled left to right by
        ' HyoSearch.
        For i As Integer = COL_HYO_TITLE + 1 To FpSpreadHyo.ActiveSheet.ColumnCount - 1
            'List型の数分だけ行数繰り返す
            For intRow As Integer = 0 To FpSpreadHyo.ActiveSheet.RowCount - 1

                ' Only the confirm-flag, subject-name and rating rows are styled; any other row
                ' keeps its existing cell type.
                Select Case intRow
                    ' The empty Tag is the "no subject" marker. Columns that HyoSearch never fills
                    ' keep it, so the Tag = "1" and non-empty checks in HyoSearch, ControlHyotei
                    ' and HyoReSearch skip them.
                    Case ROW_HYO_KakuteiFlg, ROW_HYO_SubjectNm
                        Me.FpSpreadHyo.CustomCellSetText(intRow, i,
                                        FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                        FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                        FarPoint.Win.TextOrientation.TextHorizontal,
                                        True, False, "ＭＳ ゴシック", 9.75, FontStyle.Regular,
                                        System.Windows.Forms.ImeMode.Disable, True, False)
                        '初期値をセット
                        FpSpreadHyo.ActiveSheet.Cells(intRow, i).Tag = String.Empty

                    ' The rating row is set up differently from the label rows: a larger 14.25pt
                    ' font and different flag arguments, with an extra trailing argument of 1.
                    Case ROW_HYO_Hyotei
                        Me.FpSpreadHyo.CustomCellSetText(intRow, i,
                                        FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                        FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                        FarPoint.Win.TextOrientation.TextHorizontal,
                                        False, False, "ＭＳ ゴシック", 14.25, FontStyle.Regular,
                                        System.Windows.Forms.ImeMode.Disable, False, True, 1)
                End Select

            Next
        Next

    End Sub


    ''' <summary>
    ''' データの検索・取得・表示
    ''' </summary>
    Private Sub HyoSearch()

        'DBデータ取得
        Dim intSyoshikiGaki As Integer = GetSyoshikiGaki(EnumPage.GROUP_ID)

        'スプレッドリセット
        Call ResetSpreadHyo()
        'ヘッダーセット
        Call HeaderCellSetInfoHyo()

        '詳細セル設定
        Call DetailCellSetInfoHyo()

        ' Column cursor: the first list item goes to COL_HYO_TITLE + 1, the second to
        ' COL_HYO_TITLE + 2, and so on, one subject per column.
        Dim intCnt As Integer = COL_HYO_TITLE + 1
        ' Becomes True as soon as one subject passes IsHyoteiEnabled. It decides whether the
        ' rating grid is shown and whether the rating button can appear.
        Dim blnHyouteiFlg As Boolean = False
        ' The subject list is keyed by the term returned from GetSyoshikiGaki for the group page,
        ' not by G_Gaki directly.
        For Each item As TC_GAKUSYU_HYOTEI In C_TCN.L_TC_GAKUSYU_HYOTEI.FindList(intSyoshikiGaki)
            'データセット
            '教科名
            FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_SubjectNm, intCnt).Value = EditSubjectNm(item.SubjectNm)
            ' The subject code is kept in the Tag and read back later as the key for looking up
            ' stored ratings and teacher assignments.
            Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_SubjectNm, intCnt).Tag = clsUtil.gfncEmptyCnvInt(item.SubjectCd)

            ' Rated subjects get a checkbox in the confirm-flag row; all other subjects get a
            ' plain text cell there instead.
            If IsHyoteiEnabled(G_TC, C_TCN, G_TeacherKbn, G_Nen, G_Gaki, item.SubjectCd, False) Then
                '評定確定フラグ
                Me.FpSpreadHyo.CustomCellSetCheck(ROW_HYO_KakuteiFlg, intCnt,
                                            FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                            FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                            False, False)
                ' Tag "1" marks the column as rated. Later code tests this Tag, not the checkbox
                ' value, to decide whether a rating exists for the column.
                FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, intCnt).Tag = "1"

                '編集不可でも背景色は変更せず
                CType(FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, intCnt).CellType,
                      ComSpread.CustomCheckBoxCellType).ChangeBackColor = False

                ' Once set, this stays True for the rest of the loop, even if later subjects are
                ' not rated.
                blnHyouteiFlg = True
            Else
                ' Non-rated subjects get a text cell with Tag "0", so the stored-rating load below
                ' is skipped for them.
                Me.FpSpreadHyo.CustomCellSetText(ROW_HYO_KakuteiFlg, intCnt,
                             FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                             FarPoint.Win.Spread.CellVerticalAlignment.Center,
                             FarPoint.Win.TextOrientation.TextHorizontal,
                             True, True, "ＭＳ ゴシック", 9.75, FontStyle.Regular,
                             System.Windows.Forms.ImeMode.Disable, True, False)
                FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, intCnt).Tag = "0"

            End If

            ' A stored rating is loaded only when the column is rated and has a subject code;
            ' otherwise both data cells are blanked.
            If FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, intCnt).Tag = "1" AndAlso
               Not String.IsNullOrEmpty(Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_SubjectNm, intCnt).Tag.ToString) Then

                Dim SubjectCd As Integer = Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_SubjectNm, intCnt).Tag.ToString()
                Dim itemHyo As JD_AYUMI_HYOTEI
                ' The stored rating is looked up by student (_JidoId), current term (G_Gaki) and
                ' subject code.
                itemHyo = C_CL.L_JD_AYUMI_HYOTEI.FindData(_JidoId, G_Gaki, SubjectCd)

                ' The checkbox is ticked only when the stored flag equals 1; any other value
                ' leaves it unticked.
                Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, intCnt).Value = (itemHyo.KakuteiFlg = 1)
                Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_Hyotei, intCnt).Value = gfncEmptyCnvInt(itemHyo.Hyotei)

                ' The stored confirm flag is copied into the item of the C_TCN list, so code that
                ' reads that list later sees the student's flag.
                item.KakuteiFlg = itemHyo.KakuteiFlg


            Else
                '教科名がなければ、確定フラグを初期化
                Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, intCnt).Value = Nothing
                ' The rating cell is cleared to an empty string, while the checkbox cell is set to
                ' Nothing.
                Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_Hyotei, intCnt).Value = String.Empty
            End If
            ' Advances one column per list item, whether or not the subject is rated.
            intCnt = intCnt + 1
        Next

        ' With no rated subject the rating grid is hidden and FpSpreadGak is given the taller
        ' height. The result is also stored in _HyoteiEnabled for other code to read.
        If Not blnHyouteiFlg Then
            FpSpreadHyo.Visible = False
            FpSpreadGak.Height = 441
            _HyoteiEnabled = False
        Else
            FpSpreadHyo.Visible = True
            FpSpreadGak.Height = 360
            _HyoteiEnabled = True
        End If
        '評定ボタンの表示を設定する
        If Not blnHyouteiFlg OrElse GetGakDankai(G_Gaki) > 3 OrElse G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai < 3 Then
            ' The rating button is hidden in three cases: when no subject is rated, when
            ' GetGakDankai(G_Gaki) is above 3, or when HyoteiDankai is below 3. For example,
            ' HyoteiDankai = 2 hides it even when subjects are rated.
            btnFncHyotei.Visible = False
        Else
            btnFncHyotei.Visible = True
        End If

        '背景色保存
        Me.FpSpreadHyo.CustomSaveBackColorAll()

        '入力可能\不可能に設定する
        Call ControlHyotei(-1)

        '先頭セルへ
        Me.FpSpreadHyo.CustomSetLeftTopCell(True, False)
        ''フォーカスセルの背景色設定
        Me.FpSpreadHyo.CustomResetBackColor(FpSpreadHyo.ActiveSheet.ActiveCell)

    End Sub

    ''' <summary>
    ''' Sets which confirm-flag and rating cells can be edited. Passing -1 covers every subject
    ''' column; any other value handles just that one column, so ControlHyotei(5) touches only
    ''' column 5.
    ''' </summary>
    Private Sub ControlHyotei(intPos As Integer)
        Dim intStartPos As Integer = COL_HYO_TITLE + 1
        Dim intEndPos As Integer = FpSpreadHyo.ActiveSheet.ColumnCount - 1

        If intPos <> -1 Then
            intStartPos = intPos
            intEndPos = intPos
        End If
        Dim blnKakuteiFlg As Boolean
        Dim blnKakutei As Boolean
        Dim blnEnabled As Boolean
        Dim strSubjectCd As String
        For i As Integer = intStartPos To intEndPos
            '確定フラグによる評定セルの入力可能\不可能の設定
            blnKakuteiFlg = CBool(Me.FpSpreadHyo.ActiveSheet.Cells(Me.ROW_HYO_KakuteiFlg, i).Value)
            ' This is whether the column is rated (Tag "1"), which is separate from whether its
            ' checkbox is ticked.
            blnKakutei = Me.FpSpreadHyo.ActiveSheet.Cells(Me.ROW_HYO_KakuteiFlg, i).Tag.ToString() = "1"
            blnEnabled = True
            ' For the 副担任 role a column is editable only when L_TC_SENKA holds a TeacherId for
            ' G_Nen and that subject. Columns with an empty subject tag are skipped here, because
            ' CInt of an empty string throws.
            If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分.副担任) AndAlso
               Not String.IsNullOrEmpty(Me.FpSpreadHyo.ActiveSheet.Cells(Me.ROW_HYO_SubjectNm, i).Tag.ToString()) Then
                strSubjectCd = CInt(Me.FpSpreadHyo.ActiveSheet.Cells(Me.ROW_HYO_SubjectNm, i).Tag.ToString())
                blnEnabled = Not String.IsNullOrEmpty(G_TC.L_TC_SENKA.FindData(G_Nen, strSubjectCd).TeacherId)
            End If
            ' The checkbox can be edited only when the column is rated, automatic rating is off,
            ' the teacher may edit this subject, and _TenFlg is off.
            Call ControlCell(Me.FpSpreadHyo, ROW_HYO_KakuteiFlg, i, Me.FpSpreadHyo.ActiveSheet.Cells(Me.ROW_HYO_KakuteiFlg, i).Tag = "1" AndAlso
                                                            Not Me._HyoteiAutoFlg AndAlso blnEnabled AndAlso Not Me._TenFlg, False, False)
            ' The rating cell can be edited only when the column is rated, its checkbox is
            ' unticked, automatic rating is off, the teacher may edit the subject, and _TenFlg is
            ' off. A ticked checkbox therefore locks the rating.
            Call ControlCell(Me.FpSpreadHyo, ROW_HYO_Hyotei, i, Not (blnKakuteiFlg OrElse Not blnKakutei OrElse Me._HyoteiAutoFlg OrElse Not blnEnabled OrElse Me._TenFlg), True, True)
        Next

    End Sub

    ''' <summary>
    ''' 評定確定変更時の再表示
    ''' </summary>
    ''' <param name="prmSubjectCd"></param>
    Private Sub HyoReSearch(prmSubjectCd As Integer)

        ' Only rated columns with a subject code are refreshed. The checkbox values are left as
        ' they are.
        For i As Integer = COL_HYO_TITLE + 1 To FpSpreadHyo.ActiveSheet.ColumnCount - 1
            If Me.FpSpreadHyo.ActiveSheet.Cells(Me.ROW_HYO_KakuteiFlg, i).Tag = "1" AndAlso
               Not String.IsNullOrEmpty(Me.FpSpreadHyo.ActiveSheet.Cells(Me.ROW_HYO_SubjectNm, i).Tag.ToString) Then

                Dim SubjectCd As Integer = Me.FpSpreadHyo.ActiveSheet.Cells(Me.ROW_HYO_SubjectNm, i).Tag.ToString()
                ' Passing -1 reloads every rated subject; any other code reloads just the matching
                ' column.
                If prmSubjectCd = -1 OrElse prmSubjectCd = SubjectCd Then
                    Dim itemHyo As JD_AYUMI_HYOTEI
                    itemHyo = C_CL.L_JD_AYUMI_HYOTEI.FindData(_JidoId, G_Gaki, SubjectCd)

                    ' The rating is read again from the C_CL store for the current term, replacing
                    ' whatever the cell showed.
                    Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_Hyotei, i).Value = gfncEmptyCnvInt(itemHyo.Hyotei)
                End If
            End If
        Next
    End Sub

#End Region

#Region "生活関連"

    ''' <summary>
    ''' スプレッドリセット
    ''' </summary>
    Private Sub ResetSpreadSei()

        ' The grid is set to a zero-width focus indicator, no interface renderer, simple borders
        ' and no split boxes.
        FpSpreadSei.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpreadSei.InterfaceRenderer = Nothing
        FpSpreadSei.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Simple
        FpSpreadSei.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpreadSei.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        ' Cells stay in edit mode permanently.
        FpSpreadSei.EditModePermanent = True
        '行数クリア
        Me.FpSpreadSei.ActiveSheet.RowCount = ROW_SEI_TITLE + 1

    End Sub

    ''' <summary>
    ''' 生活データの行・列セット
    ''' </summary>
    Private Sub HeaderCellSetInfoSei()

        ' The outer loop runs once, over the single title row.
        For i As Integer = ROW_SEI_TITLE To ROW_SEI_TITLE
            For intCol As Integer = 0 To FpSpreadSei.ActiveSheet.ColumnCount - 1
                Me.FpSpreadSei.CustomCellSetText(
                                        i, intCol,
                                        FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                        FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                        FarPoint.Win.TextOrientation.TextHorizontal,
                                        True, True, "ＭＳ ゴシック", 9.75, FontStyle.Regular,
                                        System.Windows.Forms.ImeMode.Disable, True, False)

            Next
            '学期名セット
            For ic As Integer = 1 To 3
                ' Columns COL_SEI_Yosu + 1 to + 3 get the short names of terms 1 to 3 for the
                ' school's term system (Gakisei).
                FpSpreadSei.ActiveSheet.Cells(i, COL_SEI_Yosu + ic).Value =
                     G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, ic).NmGakiOmit1
            Next


        Next

    End Sub

    ''' <summary>
    ''' 生活データの行・列セット
    ''' </summary>
    Private Sub DetailCellSetInfoSei()
        'List型を取り出す
        Dim intSyoshikiGaki As Integer = GetSyoshikiGaki(EnumPage.SEIKATSU_ID)

        ' Counts the items that will be shown. For example, 5 items with 3 flagged HyojiFlg = 1
        ' give RowCount = ROW_SEI_TITLE + 4.
        Dim intCnt As Integer

        intCnt = 0
        For Each item As TC_SEIKATSU_YOSU_SAVE In C_TCN.L_TC_SEIKATSU_YOSU_SAVE.FindList(intSyoshikiGaki)
            If item.HyojiFlg = 1 Then
                intCnt += 1
            End If
        Next


        '行数一旦リセット
        FpSpreadSei.ActiveSheet.RowCount = ROW_SEI_TITLE + 1 + intCnt
        'List型の数分だけ行数繰り返す
        For intRow As Integer = ROW_SEI_TITLE + 1 To FpSpreadSei.ActiveSheet.RowCount - 1

            ' Each data row gets the item-name column, the element-text column (top-aligned) and
            ' the three term columns styled. Other columns are left as they are.
            For intCol As Integer = 0 To FpSpreadSei.ActiveSheet.ColumnCount - 1

                Select Case intCol
                    Case COL_SEI_Komoku
                        Me.FpSpreadSei.CustomCellSetText(
                                        intRow, intCol,
                                        FarPoint.Win.Spread.CellHorizontalAlignment.Left,
                                        FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                        FarPoint.Win.TextOrientation.TextHorizontal,
                                        True, True, "ＭＳ ゴシック", 9.75, FontStyle.Regular,
                                        System.Windows.Forms.ImeMode.Disable, True, False)

                    Case COL_SEI_Yosu
                        Me.FpSpreadSei.CustomCellSetText(
                                        intRow, intCol,
                                        FarPoint.Win.Spread.CellHorizontalAlignment.Left,
                                        FarPoint.Win.Spread.CellVerticalAlignment.Top,
                                        FarPoint.Win.TextOrientation.TextHorizontal,
                                        True, True, "ＭＳ ゴシック", 9.75, FontStyle.Regular,
                                        System.Windows.Forms.ImeMode.Disable, True, False)

                    ' The three term columns use different flags from the label columns and
                    ' ImeMode.Off, matching the editable rating cell in the subject grid.
                    Case COL_SEI_Yosu + 1 To COL_SEI_Yosu + 3
                        Me.FpSpreadSei.CustomCellSetText(
                                        intRow, intCol,
                                        FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                        FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                        FarPoint.Win.TextOrientation.TextHorizontal,
                                        False, False, "ＭＳ ゴシック", 9.75, FontStyle.Regular,
                                        System.Windows.Forms.ImeMode.Off, False, True, 1)

                End Select

            Next
            ' Every data row is given a fixed height of 30.
            Me.FpSpreadSei.ActiveSheet.Rows(intRow).Height = 30

        Next

    End Sub

    ''' <summary>
    ''' データの検索・取得・表示
    ''' </summary>
    Private Sub SeiSearch()

        'DBデータ取得
        Dim intSyoshikiGaki As Integer = GetSyoshikiGaki(EnumPage.SEIKATSU_ID)
        'スプレッドリセット
        Call ResetSpreadSei()
        'ヘッダーセット
        Call HeaderCellSetInfoSei()

        '詳細セル設定
        Call DetailCellSetInfoSei()

        ' The row cursor advances only for items with HyojiFlg = 1. This must use the same list
        ' and filter as DetailCellSetInfoSei, or rows and data would fall out of step.
        Dim intCnt1 As Integer = ROW_SEI_TITLE + 1
        For Each item As TC_SEIKATSU_YOSU_SAVE In C_TCN.L_TC_SEIKATSU_YOSU_SAVE.FindList(intSyoshikiGaki)
            ''表示の場合のみデータセット
            If item.HyojiFlg = 1 Then
                'データセット本体

                '項目名
                FpSpreadSei.ActiveSheet.Cells(intCnt1, COL_SEI_Komoku).Value = item.Komoku
                ' RenNo is kept in the Tag as the key for loading each term's evaluation.
                FpSpreadSei.ActiveSheet.Cells(intCnt1, COL_SEI_Komoku).Tag = gfncEmptyCnvInt(item.RenNo)
                '要素内容
                FpSpreadSei.ActiveSheet.Cells(intCnt1, COL_SEI_Yosu).Value = item.Yosu

                '　要素評価
                For intGaki As Integer = 1 To 3
                    '連番取得
                    If Not String.IsNullOrEmpty(Me.FpSpreadSei.ActiveSheet.Cells(intCnt1, COL_SEI_Komoku).Tag.ToString) Then
                        ' This holds the item's RenNo read back from the tag; the term
                        ' is intGaki.
                        Dim intRenNo As Integer = Me.FpSpreadSei.ActiveSheet.Cells(intCnt1, COL_SEI_Komoku).Tag.ToString()
                        '登録値から表示文字を取得
                        Dim itemSeikatsu As JD_AYUMI_SEIKATSU = C_CL.L_JD_AYUMI_SEIKATSU.FindData(_JidoId, intGaki, intRenNo)
                        ' The raw stored value (A, B or C) goes into the Tag, and the cell Value
                        ' shows the symbol for that term. Only the current term's cell is
                        ' editable, and only while _TenFlg is off.
                        FpSpreadSei.ActiveSheet.Cells(intCnt1, COL_SEI_Yosu + intGaki).Tag = itemSeikatsu.Hyoka
                        FpSpreadSei.ActiveSheet.Cells(intCnt1, COL_SEI_Yosu + intGaki).Value = GetSeikatsuHyokaDisp(intGaki, itemSeikatsu.Hyoka)
                    End If


                    '入力可能\不可能に設定する
                    Call ControlCell(FpSpreadSei, intCnt1, COL_SEI_Yosu + intGaki, Not (intGaki <> G_Gaki OrElse _TenFlg), True, True)

                Next
                ' Moves to the next grid row only after a displayed item has been written.
                intCnt1 += 1
            End If

        Next

        '罫線セット
        Me.FpSpreadSei.CustomCellSetLineOnly(ROW_SEI_TITLE + 1, 0,
                                    FpSpreadSei.ActiveSheet.RowCount - 1,
                                    FpSpreadSei.ActiveSheet.ColumnCount - 1,
                                    Color.Black, 1, True, True, True, True)
        '背景色保存
        Me.FpSpreadSei.CustomSaveBackColorAll()
        '先頭セルへ
        Me.FpSpreadSei.CustomSetLeftTopCell(True, False)
        '　フォーカスセルの背景色設定
        Me.FpSpreadSei.CustomResetBackColor(FpSpreadSei.ActiveSheet.ActiveCell)

    End Sub

    ''' <summary>
    ''' 確定値から表示文字を取得する
    ''' </summary>
    ''' <param name="Value">評価確定値</param>
    ''' <returns>表示文字</returns>
    ''' <remarks></remarks>
    Private Function GetSeikatsuHyokaDisp(Gaki As Integer, Value As String) As String

        ' Any value other than A, B or C, including an empty one, gives an empty display string.
        Dim rtn As String = String.Empty

        '確定値A,B,Cを表示文字に変換する
        Select Case Value
            ' The letters map to index 3, 2 and 1. For example, "B" in term 2 becomes
            ' GetSeikatsuHyokaKigo(2, 2).
            Case "A"
                rtn = GetSeikatsuHyokaKigo(Gaki, 3)
            Case "B"
                rtn = GetSeikatsuHyokaKigo(Gaki, 2)
            Case "C"
                rtn = GetSeikatsuHyokaKigo(Gaki, 1)
        End Select

        ' The function returns the symbol for the given term, which can differ from term to term.
        Return rtn

    End Function

    ''' <summary>
    ''' 表示文字から確定値を取得する
    ''' </summary>
    ''' <param name="Disp">表示文字</param>
    ''' <returns>確定値</returns>
    ''' <remarks></remarks>
    Private Function GetSeikatsuHyokaValue(Disp As String) As String

        ' Reverses GetSeikatsuHyokaDisp, but always uses the current term G_Gaki rather than a
        ' term passed in.
        Dim rtn As String = String.Empty
        ' Empty symbols are skipped so that an empty Disp does not match an unset symbol. Checks
        ' run in the order A, B, C, so if two symbols are the same, the first match wins.
        If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 3)) AndAlso Disp = GetSeikatsuHyokaKigo(G_Gaki, 3) Then
            rtn = "A"
        ElseIf Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 2)) AndAlso Disp = GetSeikatsuHyokaKigo(G_Gaki, 2) Then
            rtn = "B"
        ElseIf Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 1)) AndAlso Disp = GetSeikatsuHyokaKigo(G_Gaki, 1) Then
            rtn = "C"
        End If

        ' Input that matches no symbol returns an empty string.
        Return rtn
    End Function

    ''' <summary>
    ''' 要素評価の記号を取得する
    ''' </summary>
    ''' <param name="Gaki">学期</param>
    ''' <param name="Index">ABC</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSeikatsuHyokaKigo(Gaki As Integer, Index As Integer) As String

        ' When SeikatsuRetsuSu for the term is 1, the symbol comes from that term's HyokaKigo
        ' settings; otherwise the plain letters are used.
        Dim rtn As String = String.Empty
        ' For example, if SeikatsuRetsuSu(2) is not 1, index 3 in term 2 gives "A".
        If G_Page(G_Nen).SEIKATSU.SeikatsuRetsuSu(Gaki) = 1 Then
            rtn = G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(Gaki).HyokaKigo(Index)
        Else
            ' In this branch an Index outside 1 to 3 returns an empty string.
            Select Case Index
                Case 1
                    rtn = "C"
                Case 2
                    rtn = "B"
                Case 3
                    rtn = "A"
            End Select
        End If

        ' The returned symbol is what GetSeikatsuHyokaDisp shows and what GetSeikatsuHyokaValue
        ' compares against.
        Return rtn
    End Function

#End Region

#Region "習得関連"

    ''' <summary>
    ''' スプレッドリセット
    ''' </summary>
    Private Sub ResetSpreadSyu()

        ' Pass 1 handles the term grid FpSpreadSyuG and pass 2 the month grid FpSpreadSyuM.
        For i As Integer = 1 To 2
            Dim objFpSpread As ComSpread.ComSpread = Nothing
            Select Case i
                Case 1
                    objFpSpread = Me.FpSpreadSyuG
                Case 2
                    objFpSpread = Me.FpSpreadSyuM
            End Select

            ' Both grids get the same renderer, border and split-box settings as FpSpreadSei, but
            ' their row counts are not changed here.
            objFpSpread.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
            objFpSpread.InterfaceRenderer = Nothing
            objFpSpread.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Simple
            objFpSpread.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
            objFpSpread.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never

        Next

    End Sub

    ''' <summary>
    ''' 実習データの行・列セット
    ''' </summary>
    Private Sub HeaderCellSetInfoSyu()

        ' The same two passes as ResetSpreadSyu pick the term grid and then the month grid.
        For j As Integer = 1 To 2
            Dim objFpSpread As ComSpread.ComSpread = Nothing
            Select Case j
                Case 1
                    objFpSpread = Me.FpSpreadSyuG
                Case 2
                    objFpSpread = Me.FpSpreadSyuM
            End Select

            ' The loop runs once, over the title row.
            For i As Integer = ROW_SYU_TITLE To ROW_SYU_TITLE
                For intCol As Integer = 0 To objFpSpread.ActiveSheet.ColumnCount - 1

                    ' Every title cell in the grid, across all its columns, is given the centred
                    ' 9.75pt style.
                    objFpSpread.CustomCellSetText(
                                            i, intCol,
                                            FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                            FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                            FarPoint.Win.TextOrientation.TextHorizontal,
                                            True, True, "ＭＳ ゴシック", 9.75, FontStyle.Regular,
                                            System.Windows.Forms.ImeMode.Disable, True, False)


                Next


                ' The headers differ by grid: the term grid shows term names, and the month grid
                ' shows month numbers.
                Select Case j
                    Case 1
                        ' Each term's name goes into column COL_SYU_TITLE2 + Gaki. For example,
                        ' term 1 goes to COL_SYU_TITLE2 + 1.
                        For Each item As TaldeLix.SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                            objFpSpread.ActiveSheet.Cells(i, COL_SYU_TITLE2 + item.Gaki).Value = item.NmGaki
                        Next

                    Case 2
                        ' Positions 1 to 9 show 4 to 12 and positions 10 to 12 show 1 to 3. So
                        ' COL_SYU_TITLE2 + 1 reads "4" and COL_SYU_TITLE2 + 10 reads "1".
                        For Mcnt As Integer = 1 To 12
                            Select Case Mcnt
                                Case 1, 2, 3, 4, 5, 6, 7, 8, 9
                                    objFpSpread.ActiveSheet.Cells(i, COL_SYU_TITLE2 + Mcnt).Value = (Mcnt + 3).ToString
                                Case 10, 11, 12
                                    objFpSpread.ActiveSheet.Cells(i, COL_SYU_TITLE2 + Mcnt).Value = (Mcnt - 9).ToString
                            End Select
                        Next
                End Select
            Next

        Next

    End Sub

    ''' <summary>
    ''' 習得データの行・列セット
    ''' </summary>
    Private Sub DetailCellSetInfoSyu()
        ' Styles the data cells of both grids. It uses whatever row count each sheet already has,
        ' since ResetSpreadSyu does not change it.
        For cc As Integer = 1 To 2
            Dim objFpSpread As ComSpread.ComSpread = Nothing
            Select Case cc
                Case 1
                    objFpSpread = Me.FpSpreadSyuG
                Case 2
                    objFpSpread = Me.FpSpreadSyuM
            End Select

            '行数分繰り返す
            For intRow As Integer = ROW_SYU_TITLE + 1 To objFpSpread.ActiveSheet.RowCount - 1

                ' Every column of each data row gets the same centred text style, with no special
                ' case for any column.
                For intCol As Integer = 0 To objFpSpread.ActiveSheet.ColumnCount - 1
                    objFpSpread.CustomCellSetText(
                                            intRow, intCol,
                                            FarPoint.Win.Spread.CellHorizontalAlignment.Center,
                                            FarPoint.Win.Spread.CellVerticalAlignment.Center,
                                            FarPoint.Win.TextOrientation.TextHorizontal,
                                            True, True, "ＭＳ ゴシック", 9.75, FontStyle.Regular,
                                            System.Windows.Forms.ImeMode.Disable, True, False)
                Next

            Next
        Next
    End Sub

#End Region

End Class
