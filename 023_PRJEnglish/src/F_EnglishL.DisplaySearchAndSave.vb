' Builds and fills a FarPoint Spread grid with one row per pupil, highlights the row of the
' focused cell, and writes edited data back in a database transaction. ProcSearch resets the sheet
' and calls SetSpread. When C_CL.L_JD_BASE.LIST has entries it then calls SetSpreadAppearancce and
' SetJidoInfo. SetJidoInfo copies row 1's formatting, which SetSpreadStyle builds as a template,
' onto every pupil row through GetSpreadCellStyle. _KidoModeKbn picks the data source and the save
' target: AYUMI mode reads and writes JD_AYUMI_JIDO records, and other modes use JD_INFO records.
' Row 0 is the header, pupil rows start at 1, and column 9 carries each pupil's JidoId.
Imports ComLib.clsUtil
Imports ComLib.clsLog
Imports ComDB.DBGlobal
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports TaldeLix
Imports ComTeacher
Imports PRJ_TsutiSakusei.mdlGlobals
Imports GrapeCity.ActiveReports.Interfaces.Document
Imports ComClass

Partial Public Class F_EnglishL
    Inherits ComControl.ComHimaFormC

#Region " 表示ロジック "

    ''' <summary>
    ''' Formats header row 0 and, only when pupils exist, builds row 1 as the style template that
    ''' SetJidoInfo copies to every pupil row. Rows below 1 get no formatting here, so changing a
    ''' pupil column's look means changing row 1.
    ''' </summary>
    Private Sub SetSpreadStyle()

        Dim intcol, introw As Integer

        sprBody_Sheet1.RowHeader.Visible = False
        sprBody_Sheet1.ColumnHeader.Visible = False

        introw = 0
        intcol = 0

        ' Column 0 is formatted on its own and is the only header cell whose first border flag is
        ' True. Column 1 is not touched in the header row.
        sprBody.CustomCellSetText(introw, intcol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
        sprBody_Sheet1.Cells(introw, intcol).BackColor = CS.clsCst.Color_強調タイトルベース
        sprBody.CustomCellSetLineOnly(introw, intcol, Color.Black, 1, True, True, True, True)

        ' Columns 2–3, 4–5 and 6–7 are formatted as two-cell ranges so that each pair reads as one
        ' heading block. SetSpreadHeaderText spans them with ColumnSpan 2 in AYUMI mode below
        ' G_Nen 5.
        intcol = 2
        sprBody.CustomCellSetText(introw, intcol, introw, intcol + 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
        sprBody_Sheet1.Cells(introw, intcol, introw, intcol + 1).BackColor = CS.clsCst.Color_強調タイトルベース
        sprBody.CustomCellSetLineOnly(introw, intcol, introw, intcol + 1, Color.Black, 1, False, True, True, True)

        intcol = 4
        sprBody.CustomCellSetText(introw, intcol, introw, intcol + 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
        sprBody_Sheet1.Cells(introw, intcol, introw, intcol + 1).BackColor = CS.clsCst.Color_強調タイトルベース
        sprBody.CustomCellSetLineOnly(introw, intcol, introw, intcol + 1, Color.Black, 1, False, True, True, True)

        intcol = 6
        sprBody.CustomCellSetText(introw, intcol, introw, intcol + 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
        sprBody_Sheet1.Cells(introw, intcol, introw, intcol + 1).BackColor = CS.clsCst.Color_強調タイトルベース
        sprBody.CustomCellSetLineOnly(introw, intcol, introw, intcol + 1, Color.Black, 1, False, True, True, True)

        intcol = 8
        sprBody.CustomCellSetText(introw, intcol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
        sprBody_Sheet1.Cells(introw, intcol).BackColor = CS.clsCst.Color_強調タイトルベース
        sprBody.CustomCellSetLineOnly(introw, intcol, Color.Black, 1, False, True, True, True)

        ' The template row is built only when there is data, because ProcSearch skips SetJidoInfo
        ' for an empty list and no row would copy it.
        If C_CL.L_JD_BASE.LIST.Count > 0 Then
            'データがある場合

            'テキストセルタイプを設定
            TextCellTypeGKatsudo.WordWrap = True
            ' The same wrap, multiline, vertical-scroll and cursor-at-end settings are repeated
            ' for each of the four text cell types placed in columns 3, 5, 7 and 8.
            TextCellTypeGKatsudo.Multiline = True
            TextCellTypeGKatsudo.ScrollBars = ScrollBars.Vertical
            TextCellTypeGKatsudo.FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.[End]
            ' 32767 is the largest value a signed 16-bit length can hold, and it is set on all
            ' four editors.
            TextCellTypeGKatsudo.MaxLength = 32767

            TextCellTypeGKanten.WordWrap = True
            TextCellTypeGKanten.Multiline = True
            TextCellTypeGKanten.ScrollBars = ScrollBars.Vertical
            TextCellTypeGKanten.FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.[End]
            TextCellTypeGKanten.MaxLength = 32767

            TextCellTypeGHyouka.WordWrap = True
            TextCellTypeGHyouka.Multiline = True
            TextCellTypeGHyouka.ScrollBars = ScrollBars.Vertical
            TextCellTypeGHyouka.FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.[End]
            TextCellTypeGHyouka.MaxLength = 32767

            TextCellTypeGSyoken.WordWrap = True
            TextCellTypeGSyoken.Multiline = True
            TextCellTypeGSyoken.ScrollBars = ScrollBars.Vertical
            TextCellTypeGSyoken.FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.[End]
            TextCellTypeGSyoken.MaxLength = 32767

            ' Row 1 gets the template formatting. Columns 0 and 1 have the IME disabled and are
            ' centred vertically. The remaining columns use Hiragana input, are top-aligned, and
            ' use the opposite values for the last two flags on the text columns 3, 5, 7 and 8.
            introw = 1
            intcol = 0

            sprBody.CustomCellSetText(introw, intcol, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

            intcol = 1
            sprBody.CustomCellSetText(introw, intcol, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)

            intcol = 2
            ' Columns 2, 4 and 6 are horizontally centred and have no text cell type of their own.
            ' In AYUMI mode below G_Nen 5, SetJidoInfo formats these cells again per row.
            sprBody.CustomCellSetText(introw, intcol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, True, False)

            intcol = 3
            sprBody.CustomCellSetText(introw, intcol, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, True)
            ' The cell type object is attached to row 1 here, and GetSpreadCellStyle later reads
            ' it back from this cell into the copied style.
            sprBody_Sheet1.Cells(introw, intcol).CellType = TextCellTypeGKatsudo

            intcol = 4
            sprBody.CustomCellSetText(introw, intcol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, True, False)

            intcol = 5
            sprBody.CustomCellSetText(introw, intcol, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, True)
            sprBody_Sheet1.Cells(introw, intcol).CellType = TextCellTypeGKanten

            intcol = 6
            sprBody.CustomCellSetText(introw, intcol, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, True, False)

            intcol = 7
            sprBody.CustomCellSetText(introw, intcol, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, True)
            sprBody_Sheet1.Cells(introw, intcol).CellType = TextCellTypeGHyouka

            intcol = 8
            sprBody.CustomCellSetText(introw, intcol, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, True)
            sprBody_Sheet1.Cells(introw, intcol).CellType = TextCellTypeGSyoken

        End If

    End Sub

    ''' <summary>
    ''' スプレッド1行分のスタイルを取得する
    ''' </summary>
    ''' <param name="prmRowIndex">行インデックス</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSpreadCellStyle(ByVal prmRowIndex As Integer, ByVal prmColIndex As Integer, Optional ByVal prmIsBorderCopy As Boolean = True) As FarPoint.Win.Spread.StyleInfo
        ' Copies colours, alignment, cell type, font, IME mode, lock and tab-stop from one cell
        ' into a fresh StyleInfo. The border is copied only when prmIsBorderCopy is True.
        ' SetJidoInfo passes False because it draws borders per row with CustomCellSetLineOnly,
        ' and copying row 1's borders would put template borders on every row.
        Dim sty As New FarPoint.Win.Spread.StyleInfo
        With sprBody_Sheet1.Cells(prmRowIndex, prmColIndex)
            sty.BackColor = .BackColor
            sty.ForeColor = .ForeColor
            sty.HorizontalAlignment = .HorizontalAlignment
            sty.VerticalAlignment = .VerticalAlignment
            sty.CellType = .CellType
            sty.Font = .Font
            sty.ImeMode = .ImeMode
            sty.Locked = .Locked
            sty.TabStop = .TabStop
            sty.CellType = .CellType
            If prmIsBorderCopy Then sty.Border = .Border
        End With
        Return sty
    End Function

    ''' <summary>
    ''' Writes header texts into row 0. Which columns get titles depends on the mode and on G_Nen.
    ''' </summary>
    Private Sub SetSpreadHeaderText()
        With sprBody_Sheet1

            .Cells(0, 0).Value = "名前"

            ' In AYUMI mode the titles come from G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail entries 0
            ' to 2. Below G_Nen 5 they sit at columns 2, 4 and 6, each spanning two columns, so
            ' the title covers both the score column and the text column. From G_Nen 5 upward they
            ' sit at columns 3, 5 and 7 only.
            If _KidoModeKbn = KidoMode.AYUMI Then
                If G_Nen < 5 Then
                    .Cells(0, 2).Value = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(0).Title
                    .Cells(0, 2).ColumnSpan = 2
                    .Cells(0, 4).Value = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(1).Title
                    .Cells(0, 4).ColumnSpan = 2
                    .Cells(0, 6).Value = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(2).Title
                    .Cells(0, 6).ColumnSpan = 2
                Else
                    .Cells(0, 3).Value = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(0).Title
                    .Cells(0, 5).Value = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(1).Title
                    .Cells(0, 7).Value = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(2).Title
                End If
            Else
                ' Outside AYUMI mode the three titles are the KantenSeiNm of SY_KANTEN records
                ' found by the subject code for 生活_外国語 and by the kanten ids from
                ' clsUtil.GetKanten(11, 0), (12, 0) and (13, 0). SetJidoInfo uses the same ids 11
                ' to 13 for the score lookups.
                Dim sk1 As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(CInt(CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.生活_外国語)), clsUtil.GetKanten(11, 0))
                Dim sk2 As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(CInt(CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.生活_外国語)), clsUtil.GetKanten(12, 0))
                Dim sk3 As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(CInt(CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.生活_外国語)), clsUtil.GetKanten(13, 0))

                .Cells(0, 3).Value = sk1.KantenSeiNm
                .Cells(0, 5).Value = sk2.KantenSeiNm
                .Cells(0, 7).Value = sk3.KantenSeiNm
                ' Column 8 is given a header only in this mode, matching SetJidoInfo, which styles
                ' and fills column 8 only outside AYUMI mode.
                .Cells(0, 8).Value = "評価"
            End If

        End With
    End Sub

    ''' <summary>
    ''' スプレッド外見設定
    ''' </summary>
    ''' <remarks>
    ''' データ表示前に実行
    ''' </remarks>
    Private Sub SetSpreadAppearancce()

        ' The New model is replaced at once by the sheet's own style model, so the settings below
        ' change the live sheet.
        Dim model As New FarPoint.Win.Spread.Model.DefaultSheetStyleModel
        With sprBody_Sheet1
            ' Alternate-row info sets the background that cells show when they have no direct
            ' BackColor of their own. ResetCellBackColor relies on this when it clears the direct
            ' colours.
            model = .Models.Style

            '1スタンプ分のセル数
            model.AltRowCount = 2

            Dim sty As FarPoint.Win.Spread.StyleInfo
            sty = New FarPoint.Win.Spread.StyleInfo
            sty.BackColor = CS.clsCst.Color_通常ベース_2
            ' With AltRowCount 2 the style cycle has two entries. Entry 0 gets Color_通常ベース_2, so
            ' rows alternate between that colour and the default, one row each.
            model.SetDirectAltRowInfo(0, sty)

        End With
    End Sub

    ' フォーカスありセルの背景色をリセット
    ' なしセルの背景色をリセット
    Private Sub ResetCellBackColor(ByVal prmRowIndex As Integer, _
                                   ByVal prmColIndex As Integer)

        ' Drops the direct colour on the cell, its row's number, name and score cells and its
        ' column header, so they fall back to the sheet style; below G_Nen 5 in AYUMI mode the
        ' score cells 2, 4 and 6 get back their non-editable colour. Acts only on cells that can
        ' take focus.
        With sprBody.ActiveSheet
            If .Cells(prmRowIndex, prmColIndex).CanFocus Then
                .Cells(prmRowIndex, prmColIndex).ResetBackColor()
                .Cells(prmRowIndex, 0).ResetBackColor()
                .Cells(prmRowIndex, 1).ResetBackColor()
                .Cells(prmRowIndex, 2).ResetBackColor()
                .Cells(prmRowIndex, 4).ResetBackColor()
                .Cells(prmRowIndex, 6).ResetBackColor()
                ' ResetBackColor has just cleared the grey that SetJidoInfo put on the score
                ' cells. These lines put it back; without them a read-only score cell would lose
                ' its marking after the highlight moves away.
                If _KidoModeKbn = KidoMode.AYUMI AndAlso G_Nen < 5 Then
                    .Cells(prmRowIndex, 2).BackColor = CS.clsCst.Color_編集不可
                    .Cells(prmRowIndex, 4).BackColor = CS.clsCst.Color_編集不可
                    .Cells(prmRowIndex, 6).BackColor = CS.clsCst.Color_編集不可
                End If
                ' The header cell of the focused column is reset as well, undoing the header
                ' highlight from SetCellBackColor.
                .Cells(0, prmColIndex).ResetBackColor()

            End If
        End With
    End Sub

    ' White→Yellow
    Private Sub SetCellBackColor(ByVal prmRowIndex As Integer, _
                                 ByVal prmColIndex As Integer)
        ' Paints the focused cell, its row's cells 0, 1, 2, 4 and 6, and the header cell of its
        ' column in the colour FF FF 80. ResetCellBackColor must clear the same set of cells, or
        ' yellow would stay behind when focus moves.
        With sprBody.ActiveSheet
            If .Cells(prmRowIndex, prmColIndex).CanFocus Then
                ' The check uses CanFocus, as ResetCellBackColor does, so both methods act on the
                ' same cells and every highlight can be undone.
                .Cells(prmRowIndex, prmColIndex).BackColor = Color.FromArgb(&HFF, &HFF, &H80)
                .Cells(prmRowIndex, 0).BackColor = Color.FromArgb(&HFF, &HFF, &H80)
                .Cells(prmRowIndex, 1).BackColor = Color.FromArgb(&HFF, &HFF, &H80)
                .Cells(prmRowIndex, 2).BackColor = Color.FromArgb(&HFF, &HFF, &H80)
                .Cells(prmRowIndex, 4).BackColor = Color.FromArgb(&HFF, &HFF, &H80)
                .Cells(prmRowIndex, 6).BackColor = Color.FromArgb(&HFF, &HFF, &H80)
                .Cells(0, prmColIndex).BackColor = Color.FromArgb(&HFF, &HFF, &H80)

            End If
        End With
    End Sub

#End Region

#Region "検索処理＆データ設定処理"


    ''' <summary>
    ''' 検索処理
    ''' </summary>
    ''' <param name="Reason"></param>
    ''' <param name="params"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray params() As Object)

        ' Reset clears values, styles, spans and borders, so each search rebuilds the grid from
        ' scratch rather than layering on the previous result.
        sprBody_Sheet1.Reset()

        ' The default focus indicator is replaced with one constructed with 0.
        sprBody.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)

        ' SetSpread runs whether or not there are pupils. Alternating colours and row data are
        ' added only when the list is non-empty.
        SetSpread()

        If C_CL.L_JD_BASE.LIST.Count > 0 Then
            'データがある場合

            SetSpreadAppearancce()
            ' SetJidoInfo must run after SetSpreadAppearancce and after the template row exists,
            ' because it copies row 1's styles.
            SetJidoInfo()

            ' Scrolling to the top-left and focusing the grid happen only once rows exist to show.
            sprBody.CustomSetLeftTopCell(True)

            sprBody.Focus()

        End If

        ' The text zoom and font-size controls are initialised only in AYUMI mode.
        If _KidoModeKbn = KidoMode.AYUMI Then
            '文字拡大縮小表示制御
            ControlCheckImagePreview(Me)
            'フォント制御初期化
            Call ControlCheckFontControl(chkFontControl)
        End If

        ' AYUMI mode hides both paste buttons. MENU and OTHER show exactly one: with G_Gaki = 9
        ' btnGakiPaste is visible and btnTsuuchihyoPaste hidden, and with G_Gaki = 1 it is the
        ' other way round. Any other mode leaves both buttons as they were.
        Select Case _KidoModeKbn
            Case KidoMode.AYUMI
                btnGakiPaste.Visible = False
                btnTsuuchihyoPaste.Visible = False

            Case KidoMode.MENU, KidoMode.OTHER
                btnGakiPaste.Visible = (G_Gaki = 9)
                btnTsuuchihyoPaste.Visible = Not (G_Gaki = 9)

        End Select

    End Sub

    ''' <summary>
    ''' 児童基本情報データをセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJidoInfo()
        ' The guard covers a list that is Nothing. An empty list simply runs no loop iterations.
        If C_CL.L_JD_BASE.LIST Is Nothing Then Exit Sub

        Dim styModel As New FarPoint.Win.Spread.Model.DefaultSheetStyleModel
        styModel = sprBody_Sheet1.Models.Style
        ' Both models belong to sprBody_Sheet1. SetDirectInfo and SetValue write into them cell by
        ' cell, going around the Cells indexer for the bulk of the rows.
        Dim dataModel As FarPoint.Win.Spread.Model.DefaultSheetDataModel
        dataModel = sprBody_Sheet1.Models.Data

        'スタイル作成 
        Dim styleNo As FarPoint.Win.Spread.StyleInfo = GetSpreadCellStyle(1, 0, False)
        ' The templates are read from row 1 before the loop, because the loop then redraws row 1's
        ' borders. Passing False keeps borders out of the copies either way.
        Dim styleName As FarPoint.Win.Spread.StyleInfo = GetSpreadCellStyle(1, 1, False)
        Dim styleGKatsudo As FarPoint.Win.Spread.StyleInfo = GetSpreadCellStyle(1, 3, False)
        Dim styleGKanten As FarPoint.Win.Spread.StyleInfo = GetSpreadCellStyle(1, 5, False)
        Dim styleGHyouka As FarPoint.Win.Spread.StyleInfo = GetSpreadCellStyle(1, 7, False)
        Dim styleGSyoken As FarPoint.Win.Spread.StyleInfo = GetSpreadCellStyle(1, 8, False)


        ' AYUMI branch: the rows are filled from the JD_AYUMI_JIDO record matching each pupil and
        ' the current G_Gaki.
        If _KidoModeKbn = KidoMode.AYUMI Then
            Dim r As Integer = 0
            For Each J As JD_BASE In C_CL.L_JD_BASE.LIST

                Dim IRow As JD_BASE = J

                ' r is incremented before use, so the k-th pupil (counting from 0) lands on row k
                ' + 1, below header row 0.
                r += 1
                styModel.SetDirectInfo(r, 0, styleNo)
                dataModel.SetValue(r, 0, IRow.MeiboNo)
                styModel.SetDirectInfo(r, 1, styleName)
                dataModel.SetValue(r, 1, IRow.Name)
                ' Column 9 stores JidoId next to the visible columns, keeping each row tied to its
                ' pupil.
                dataModel.SetValue(r, 9, IRow.JidoId)
                styModel.SetDirectInfo(r, 3, styleGKatsudo)
                styModel.SetDirectInfo(r, 5, styleGKanten)
                styModel.SetDirectInfo(r, 7, styleGHyouka)

                ' Below G_Nen 5 the score columns 2, 4 and 6 are formatted on every row, because
                ' the row 1 template does not cover these columns for copying.
                If G_Nen < 5 Then
                    sprBody.CustomCellSetText(r, 2, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, True, False)
                    sprBody.CustomCellSetText(r, 4, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, True, False)
                    sprBody.CustomCellSetText(r, 6, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, True, False)
                End If

                ' 1 + Count - 1 equals Count, which is the row of the last pupil. With 30 pupils,
                ' row 30 gets True as its last border flag and rows 1 to 29 get False.
                If r = 1 + C_CL.L_JD_BASE.LIST.Count - 1 Then
                    'データの行数が最終行の場合
                    sprBody.CustomCellSetLineOnly(r, 0, Color.Black, 1, True, False, False, True)
                    sprBody.CustomCellSetLineOnly(r, 1, Color.Black, 1, False, False, True, True)
                    sprBody.CustomCellSetLineOnly(r, 3, Color.Black, 1, False, False, True, True)
                    sprBody.CustomCellSetLineOnly(r, 5, Color.Black, 1, False, False, True, True)
                    sprBody.CustomCellSetLineOnly(r, 7, Color.Black, 1, False, False, True, True)
                    If G_Nen < 5 Then
                        sprBody.CustomCellSetLineOnly(r, 2, Color.Black, 1, False, False, False, True)
                        sprBody.CustomCellSetLineOnly(r, 4, Color.Black, 1, False, False, False, True)
                        sprBody.CustomCellSetLineOnly(r, 6, Color.Black, 1, False, False, False, True)
                    End If
                Else
                    sprBody.CustomCellSetLineOnly(r, 0, Color.Black, 1, True, False, False, False)
                    sprBody.CustomCellSetLineOnly(r, 1, Color.Black, 1, False, False, True, False)
                    sprBody.CustomCellSetLineOnly(r, 3, Color.Black, 1, False, False, True, False)
                    sprBody.CustomCellSetLineOnly(r, 5, Color.Black, 1, False, False, True, False)
                    sprBody.CustomCellSetLineOnly(r, 7, Color.Black, 1, False, False, True, False)
                End If


                ' The record is looked up by JidoId and G_Gaki, and its Language, LKanten and
                ' LHyouka values fill columns 3, 5 and 7 below.
                Dim JIDO_AYUMI As JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(IRow.JidoId, G_Gaki)

                If G_Nen < 5 Then
                    ' The scores come from L_JD_TOKUTEN_HOJO.GetHyokaValue with G_Gaki, the pupil,
                    ' 14, and the same kanten ids 11 to 13 used for the headers. Their Hyoka
                    ' values go into columns 2, 4 and 6.
                    Dim HYOKA_AYUMI1 As JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, IRow.JidoId, 14, clsUtil.GetKanten(11, 0))
                    Dim HYOKA_AYUMI2 As JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, IRow.JidoId, 14, clsUtil.GetKanten(12, 0))
                    Dim HYOKA_AYUMI3 As JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, IRow.JidoId, 14, clsUtil.GetKanten(13, 0))

                    sprBody.ActiveSheet.Cells(r, 2).Value = HYOKA_AYUMI1.Hyoka
                    sprBody.ActiveSheet.Cells(r, 4).Value = HYOKA_AYUMI2.Hyoka
                    sprBody.ActiveSheet.Cells(r, 6).Value = HYOKA_AYUMI3.Hyoka
                    ' These score cells get Color_編集不可, the same colour ResetCellBackColor
                    ' reapplies after the row highlight is removed.
                    sprBody.ActiveSheet.Cells(r, 2).BackColor = CS.clsCst.Color_編集不可
                    sprBody.ActiveSheet.Cells(r, 4).BackColor = CS.clsCst.Color_編集不可
                    sprBody.ActiveSheet.Cells(r, 6).BackColor = CS.clsCst.Color_編集不可

                End If

                dataModel.SetValue(r, 3, JIDO_AYUMI.Language)

                dataModel.SetValue(r, 5, JIDO_AYUMI.LKanten)

                dataModel.SetValue(r, 7, JIDO_AYUMI.LHyouka)

                ' When TenFlg is 1, columns 3 to 7 are locked and removed from tab order, and
                ' columns 0 to 7 are shaded E1 E1 E1. This also covers score columns 4 and 6 and
                ' overrides the colour set on columns 2, 4 and 6 just above.
                If J.TenFlg = 1 Then

                    sprBody.ActiveSheet.Cells(r, 3, r, 7).Locked = True
                    sprBody.ActiveSheet.Cells(r, 3, r, 7).TabStop = False
                    sprBody.ActiveSheet.Cells(r, 0, r, 7).BackColor = Color.FromArgb(&HE1, &HE1, &HE1)

                End If

            Next

        Else

            ' Non-AYUMI branch: the JD_INFO records for G_Gaki are fetched once before the loop
            ' and then filtered per pupil, instead of being queried once per row.
            Dim iR As Integer = 0
            Dim IJD_INFO As List(Of JD_INFO) = C_CL.L_JD_INFO.FindList(G_Gaki)
            For Each J As JD_BASE In C_CL.L_JD_BASE.LIST

                Dim IRow As JD_BASE = J

                iR += 1
                styModel.SetDirectInfo(iR, 0, styleNo)
                dataModel.SetValue(iR, 0, IRow.MeiboNo)
                styModel.SetDirectInfo(iR, 1, styleName)
                dataModel.SetValue(iR, 1, IRow.Name)
                dataModel.SetValue(iR, 9, IRow.JidoId)

                styModel.SetDirectInfo(iR, 3, styleGKatsudo)
                styModel.SetDirectInfo(iR, 5, styleGKanten)
                styModel.SetDirectInfo(iR, 7, styleGHyouka)
                ' Column 8 is styled only in this branch, matching the header that
                ' SetSpreadHeaderText writes only in this mode.
                styModel.SetDirectInfo(iR, 8, styleGSyoken)

                ' Same last-row test as in the AYUMI branch, but column 8 is included in the
                ' border drawing.
                If iR = 1 + C_CL.L_JD_BASE.LIST.Count - 1 Then
                    'データの行数が最終行の場合
                    sprBody.CustomCellSetLineOnly(iR, 0, Color.Black, 1, True, False, False, True)
                    sprBody.CustomCellSetLineOnly(iR, 1, Color.Black, 1, False, False, True, True)
                    sprBody.CustomCellSetLineOnly(iR, 3, Color.Black, 1, False, False, True, True)
                    sprBody.CustomCellSetLineOnly(iR, 5, Color.Black, 1, False, False, True, True)
                    sprBody.CustomCellSetLineOnly(iR, 7, Color.Black, 1, False, False, True, True)
                    sprBody.CustomCellSetLineOnly(iR, 8, Color.Black, 1, False, False, True, True)
                Else
                    sprBody.CustomCellSetLineOnly(iR, 0, Color.Black, 1, True, False, False, False)
                    sprBody.CustomCellSetLineOnly(iR, 1, Color.Black, 1, False, False, True, False)
                    sprBody.CustomCellSetLineOnly(iR, 3, Color.Black, 1, False, False, True, False)
                    sprBody.CustomCellSetLineOnly(iR, 5, Color.Black, 1, False, False, True, False)
                    sprBody.CustomCellSetLineOnly(iR, 7, Color.Black, 1, False, False, True, False)
                    sprBody.CustomCellSetLineOnly(iR, 8, Color.Black, 1, False, False, True, False)
                End If

                ' Only the first record matching the pupil's JidoId is used. A pupil with no
                ' records keeps blank text cells.
                Dim JID_INFO As List(Of JD_INFO) = (From item In IJD_INFO Where item.JidoId = IRow.JidoId Select item).ToList

                ' rdbGaiInput2 chooses the input form. When it is checked, only column 8 receives
                ' GSyoken. Otherwise columns 3, 5 and 7 receive GKatsudo, GKanten and GHyouka, and
                ' column 8 stays blank.
                If JID_INFO.Count > 0 Then
                    'データがある場合
                    If rdbGaiInput2.Checked Then
                        dataModel.SetValue(iR, 8, JID_INFO(0).GSyoken)
                    Else
                        dataModel.SetValue(iR, 3, JID_INFO(0).GKatsudo)
                        dataModel.SetValue(iR, 5, JID_INFO(0).GKanten)
                        dataModel.SetValue(iR, 7, JID_INFO(0).GHyouka)
                    End If
                End If
            Next
        End If
    End Sub

#End Region

#Region "登録処理"
    ''' <summary>
    ''' Returns True only after Commit. On any failure the transaction is rolled back and the
    ''' exception is rethrown, so the caller sees an exception rather than False.
    ''' </summary>
    Private Function SaveJD_INFO() As Boolean

        ' The outer Try exists only for its Finally, so the disconnect runs even when Connect or
        ' BeginTransaction fails.
        Try

            G_DB.Connect()

            Try

                ' All the writes below share this one transaction, so a failure in any of them
                ' undoes the others.
                G_DB.BeginTransaction()

                ' SetTC_FNC (AYUMI mode only) and SetJD_INFO run before any of the update calls in
                ' the same transaction.
                If _KidoModeKbn = KidoMode.AYUMI Then SetTC_FNC()       'TC_FNCデータセット

                SetJD_INFO()        'JD_INFOデータセット

                If _KidoModeKbn = KidoMode.AYUMI Then
                    G_TC.L_TC_FNC.updateM_SENSEI_FNC()
                Else

                    ' Outside AYUMI mode, S01 of the 外国語活動形式 print default records the chosen
                    ' input form: "0" when rdbGaiInput2 is checked and "1" otherwise. It is saved
                    ' through G_DB, so it belongs to the same transaction.
                    Dim PRINTC_DEFAULT As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.外国語活動形式()
                    If rdbGaiInput2.Checked Then
                        PRINTC_DEFAULT.S01 = "0"
                    Else
                        PRINTC_DEFAULT.S01 = "1"
                    End If
                    PRINTC_DEFAULT.updateM_PRINT_DEFAULT(G_DB)

                End If


                ' The detail list written back matches the source that SetJidoInfo read in the
                ' same mode: L_JD_AYUMI_JIDO for AYUMI, L_JD_INFO otherwise.
                If _KidoModeKbn = KidoMode.AYUMI Then
                    C_CL.L_JD_AYUMI_JIDO.updateD_AYUMI_JIDO()
                Else
                    C_CL.L_JD_INFO.updateD_JIDO_INFO()
                End If

                G_DB.Commit()

                SaveJD_INFO = True

            Catch ex As Exception
                ' Rollback happens inside the inner Try, while the connection is still open. The
                ' Finally then disconnects.
                G_DB.RollBack()
                'エラー時の処理
                Throw
            End Try

        Finally
            ' Runs after either Commit or RollBack, and also when Connect itself throws.
            G_DB.DisConnect(True)
        End Try

    End Function

#End Region

End Class
