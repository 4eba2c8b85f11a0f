' Builds and fills the student grid on this form: row 0 is a title row, and each following row
' holds one student from C_CL.L_JD_BASE.LIST, with the number in column 0, the name in column 1,
' text fields in columns 2–4, per-term values in columns 5–7 and the JidoId in column 8.
' ProcSearch is the entry point. It resets the sheet, calls SetSpread, then applies the
' alternating row colour and SetJidoInfo, and finally places focus and sets which paste buttons
' are visible. SetJidoInfo copies row 1's cell styles onto every student row, so row 1's cell
' types must already be in place when it runs. SetCellBackColor and ResetCellBackColor work as a
' pair through _SavedBackColor, which ProcSearch empties on each rebuild.
Imports ComDB.DBGlobal
Imports ComClass
Imports ComClass.JD_INFO
Imports ComClass.JD_BASE
Imports PRJ_TsutiSakusei
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports TaldeLix.SY_GAKI
Imports System.ComponentModel

Partial Public Class F_SougouL
    Inherits ComControl.ComHimaFormC

#Region " 部品定義 "
    '-- 総合版インターフェース --
#End Region

#Region " プロパティ定義 "
#End Region

#Region " スプレッド設定之処理 "

    ''' <summary>
    ''' スプレッド設定之処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSpreadStyle()

        '-- 行・列ヘッダの非表示 --
        sprBody_Sheet1.RowHeader.Visible = False
        ' The built-in headers are hidden because row 0 serves as the header row; its titles are
        ' written by SetSpreadHeaderText and styled below.
        sprBody_Sheet1.ColumnHeader.Visible = False

        '******************************
        'スプレッドのレイアウト 
        '******************************
        '項目名
        sprBody.CustomCellSetText(0, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.Horizontal, True, True, "ＭＳ ゴシック", 11.25!, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
        ' Row 0 title cells use the emphasised title colour and black one-pixel borders; cell
        ' (0,0) gets all four border flags, while the later title cells pass False for the first
        ' flag.
        sprBody_Sheet1.Cells(0, 0).BackColor = clsCst.Color_強調タイトルベース
        sprBody.CustomCellSetLineOnly(0, 0, Color.Black, 1, True, True, True, True)
        sprBody.CustomCellSetText(0, 2, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.Horizontal, True, True, "ＭＳ ゴシック", 11.25!, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
        sprBody_Sheet1.Cells(0, 2).BackColor = clsCst.Color_強調タイトルベース
        sprBody.CustomCellSetLineOnly(0, 2, Color.Black, 1, False, True, True, True)
        sprBody.CustomCellSetText(0, 3, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.Horizontal, True, True, "ＭＳ ゴシック", 11.25!, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
        sprBody_Sheet1.Cells(0, 3).BackColor = clsCst.Color_強調タイトルベース
        sprBody.CustomCellSetLineOnly(0, 3, Color.Black, 1, False, True, True, True)
        ' This range overload styles columns 4 through 7 of row 0 in one call, so the three
        ' per-term columns share the evaluation header's look.
        sprBody.CustomCellSetText(0, 4, 0, 7, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.Horizontal, True, True, "ＭＳ ゴシック", 11.25!, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
        sprBody_Sheet1.Cells(0, 4, 0, 7).BackColor = clsCst.Color_強調タイトルベース
        sprBody.CustomCellSetLineOnly(0, 4, 0, 7, Color.Black, 1, False, True, True, True)

        'インターフェースの設定
        If C_CL.L_JD_BASE.LIST.Count > 0 Then
            '総合
            With TextCellTypeSGnaiyo
                ' The three text cell type fields share the same setup: wrapped multi-line text
                ' with a vertical scrollbar and a 32767-character limit, which is Int16.MaxValue.
                .WordWrap = True
                .Multiline = True
                .ScrollBars = ScrollBars.Vertical
                .FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.Bottom
                .MaxLength = 32767
            End With
            '観点
            With TextCellTypeSKanten
                .WordWrap = True
                .Multiline = True
                .ScrollBars = ScrollBars.Vertical
                .FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.Bottom
                .MaxLength = 32767
            End With
            '評価
            With TextCellTypeSHyouka
                .WordWrap = True
                .Multiline = True
                .ScrollBars = ScrollBars.Vertical
                .FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.Bottom
                .MaxLength = 32767
            End With
            ' Column 0 of row 1 is right-aligned with IME disabled for the number, while the text
            ' columns set below use Hiragana IME for Japanese entry.
            sprBody.CustomCellSetText(1, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.Horizontal, True, True, "ＭＳ ゴシック", 11.25!, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
            '名前
            sprBody.CustomCellSetText(1, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.Horizontal, True, True, "ＭＳ ゴシック", 11.25!, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
            '総合
            sprBody.CustomCellSetText(1, 2, sprBody.ActiveSheet.RowCount - 1, 2, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.Horizontal, True, True, "ＭＳ ゴシック", 11.25!, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, False, True)
            ' Each cell's CellType is cast with DirectCast, so this relies on the preceding
            ' CustomCellSetText having given every cell in rows 1..RowCount-1 a
            ' CustomTextCellType; any other type would throw InvalidCastException. With RowCount 1
            ' the loop does not run.
            For i As Integer = 1 To sprBody_Sheet1.RowCount - 1
                Dim ct As ComSpread.CustomTextCellType = DirectCast(sprBody_Sheet1.Cells(i, 2).CellType, ComSpread.CustomTextCellType)
                ct.FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.Top
            Next
            '観点
            sprBody.CustomCellSetText(1, 3, sprBody.ActiveSheet.RowCount - 1, 3, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.Horizontal, True, True, "ＭＳ ゴシック", 11.25!, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, False, True)
            ' Same caret adjustment as for column 2, applied to column 3.
            For i As Integer = 1 To sprBody_Sheet1.RowCount - 1
                Dim ct As ComSpread.CustomTextCellType = DirectCast(sprBody_Sheet1.Cells(i, 3).CellType, ComSpread.CustomTextCellType)
                ct.FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.Top
            Next
            '評価
            sprBody.CustomCellSetText(1, 4, sprBody.ActiveSheet.RowCount - 1, 7, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.Horizontal, True, True, "ＭＳ ゴシック", 11.25!, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, False, True)
            ' The evaluation block spans columns 4–7, so the inner loop visits all four columns of
            ' every body row.
            For i As Integer = 1 To sprBody_Sheet1.RowCount - 1
                For j As Integer = 4 To 7
                    Dim ct As ComSpread.CustomTextCellType = DirectCast(sprBody_Sheet1.Cells(i, j).CellType, ComSpread.CustomTextCellType)
                    ct.FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.Top
                Next
            Next
        End If

    End Sub

#End Region

#Region " セルスタイルの取得・設定 "

    ''' <summary>
    ''' セルスタイルを外観のコピーを取得
    ''' </summary>
    ''' <param name="prmRowIndex">コピー元の行インデックス</param>
    ''' <param name="prmColIndex">コピー元の列インデックス</param>
    ''' <param name="prmIsBorderCopy">罫線をコピーするかを指定</param>
    ''' <returns>設定した外観を保持したStyleInfoオブジェクト</returns>
    ''' <remarks></remarks>
    Private Function GetSpreadCellStyle(ByVal prmRowIndex As Integer,
                                        ByVal prmColIndex As Integer,
                                        Optional ByVal prmIsBorderCopy As Boolean = True) As FarPoint.Win.Spread.StyleInfo

        ' The StyleInfo is built from the cell's individual properties. When prmIsBorderCopy is
        ' False the border is left unset, so a caller can apply the look without carrying over the
        ' source cell's lines.
        Dim MyStyleInfo As New FarPoint.Win.Spread.StyleInfo
        With sprBody_Sheet1.Cells(prmRowIndex, prmColIndex)
            MyStyleInfo.BackColor = .BackColor
            MyStyleInfo.ForeColor = .ForeColor
            MyStyleInfo.HorizontalAlignment = .HorizontalAlignment
            MyStyleInfo.VerticalAlignment = .VerticalAlignment
            MyStyleInfo.CellType = .CellType
            MyStyleInfo.Font = .Font
            MyStyleInfo.ImeMode = .ImeMode
            MyStyleInfo.Locked = .Locked
            MyStyleInfo.TabStop = .TabStop
            MyStyleInfo.CellType = .CellType
            If prmIsBorderCopy Then
                MyStyleInfo.Border = .Border
            End If
        End With
        Return MyStyleInfo

    End Function

#End Region

#Region " ヘッダーテキスト設定 "
    ''' <summary>
    ''' ヘッダーテキスト設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSpreadHeaderText()

        ' Row 0 column 0 always reads 名前; the remaining titles depend on the start-up mode.
        sprBody_Sheet1.Cells(0, 0).Value = "名前"
        ' In AYUMI mode, columns 2–4 take their titles from the three Detail entries of the
        ' current year's page. Columns 5–7 repeat Detail(2)'s title with the term name in 【】, for
        ' example a title 評価 and term name 1学期 give 評価【1学期】. Gaki values other than 1–3 are
        ' ignored, and a term absent from the list leaves its header blank.
        If _KidoModeKbn = KidoMode.AYUMI Then
            sprBody_Sheet1.Cells(0, 2).Value = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(0).Title
            sprBody_Sheet1.Cells(0, 3).Value = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(1).Title
            sprBody_Sheet1.Cells(0, 4).Value = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(2).Title
            For Each dr As TaldeLix.SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                Select Case dr.Gaki
                    Case 1
                        sprBody_Sheet1.Cells(0, 5).Value = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(2).Title & "【" & dr.NmGaki & "】"
                    Case 2
                        sprBody_Sheet1.Cells(0, 6).Value = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(2).Title & "【" & dr.NmGaki & "】"
                    Case 3
                        sprBody_Sheet1.Cells(0, 7).Value = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(2).Title & "【" & dr.NmGaki & "】"
                End Select
            Next
        Else
            ' Outside AYUMI mode only fixed titles for columns 2–4 are written; the headers of
            ' columns 5–7 are not set here.
            sprBody_Sheet1.Cells(0, 2).Value = "学習活動"
            sprBody_Sheet1.Cells(0, 3).Value = "観点"
            sprBody_Sheet1.Cells(0, 4).Value = "評価"
        End If

    End Sub
#End Region

#Region "スプレッドの外観設定"
    ''' <summary>
    ''' AltRowCount 2 makes the sheet alternate in a two-row cycle, and alt row info 0 gives the
    ''' first row of each cycle the Color_通常ベース_2 background; cells with their own BackColor, such
    ''' as the title row, keep theirs.
    ''' </summary>
    Private Sub SetSpreadAppearancce()
        'セルスタイルの変更
        Dim MyStyle As New FarPoint.Win.Spread.Model.DefaultSheetStyleModel
        MyStyle = DirectCast(sprBody_Sheet1.Models.Style, FarPoint.Win.Spread.Model.DefaultSheetStyleModel)

        MyStyle.AltRowCount = 2
        Dim MyStyleInfo As New FarPoint.Win.Spread.StyleInfo
        MyStyleInfo.BackColor = clsCst.Color_通常ベース_2
        MyStyle.SetDirectAltRowInfo(0, MyStyleInfo) '//2行

    End Sub
#End Region

#Region " セル背景色設定之処理 "
    ' The colours that SetCellBackColor covered, keyed by (column, row), so that
    ' ResetCellBackColor puts back the title and greyed colours instead of the default.
    Private _SavedBackColor As New Dictionary(Of Point, Color)

    ''' <summary>
    ''' Saves a colour only the first time a cell is covered, so highlighting the same cell again
    ''' cannot replace its real colour with the highlight colour. The key is Point(column, row),
    ''' with X as the column and Y as the row.
    ''' </summary>
    Private Sub SaveBackColor(ByVal prmRowIndex As Integer, ByVal prmColIndex As Integer)
        Dim key As New Point(prmColIndex, prmRowIndex)
        If Not _SavedBackColor.ContainsKey(key) Then
            _SavedBackColor.Add(key, sprBody.ActiveSheet.Cells(prmRowIndex, prmColIndex).BackColor)
        End If
    End Sub

    ''' <summary>
    ''' Puts back the saved colour and drops the entry so the next highlight saves afresh; a cell
    ''' with no saved entry has its BackColor reset to the sheet default instead.
    ''' </summary>
    Private Sub RestoreBackColor(ByVal prmRowIndex As Integer, ByVal prmColIndex As Integer)
        Dim key As New Point(prmColIndex, prmRowIndex)
        If _SavedBackColor.ContainsKey(key) Then
            sprBody.ActiveSheet.Cells(prmRowIndex, prmColIndex).BackColor = _SavedBackColor(key)
            _SavedBackColor.Remove(key)
        Else
            sprBody.ActiveSheet.Cells(prmRowIndex, prmColIndex).ResetBackColor()
        End If
    End Sub

    ''' <summary>
    ''' Undoes SetCellBackColor for the same four cells: the cell itself, the number and name cells
    ''' of its row, and the title cell of its column. Nothing happens when the cell cannot take
    ''' focus, which matches the guard in SetCellBackColor.
    ''' </summary>
    Private Sub ResetCellBackColor(ByVal prmRowIndex As Integer, ByVal prmColIndex As Integer)
        Dim MySheet As FarPoint.Win.Spread.SheetView = sprBody.ActiveSheet
        If MySheet.Cells(prmRowIndex, prmColIndex).CanFocus Then
            RestoreBackColor(prmRowIndex, prmColIndex)
            RestoreBackColor(prmRowIndex, 0)
            RestoreBackColor(prmRowIndex, 1)

            RestoreBackColor(0, prmColIndex)
        End If
    End Sub

    ''' <summary>
    ''' Highlights the focused cell together with its row's number and name cells and its column's
    ''' title cell. The four SaveBackColor calls must come before the colour assignments, otherwise
    ''' the highlight colour itself would be stored as the colour to restore.
    ''' </summary>
    Private Sub SetCellBackColor(ByVal prmRowIndex As Integer, ByVal prmColIndex As Integer)
        Dim MySheet As FarPoint.Win.Spread.SheetView = sprBody.ActiveSheet
        If MySheet.Cells(prmRowIndex, prmColIndex).CanFocus Then
            SaveBackColor(prmRowIndex, prmColIndex)
            SaveBackColor(prmRowIndex, 0)
            SaveBackColor(prmRowIndex, 1)
            SaveBackColor(0, prmColIndex)
            MySheet.Cells(prmRowIndex, prmColIndex).BackColor = Color.FromArgb(255, 255, 128)
            MySheet.Cells(prmRowIndex, 0).BackColor = Color.FromArgb(255, 255, 128)
            MySheet.Cells(prmRowIndex, 1).BackColor = Color.FromArgb(255, 255, 128)

            MySheet.Cells(0, prmColIndex).BackColor = Color.FromArgb(255, 255, 128)
        End If
    End Sub


    ''' <summary>
    ''' すべてのフィールドのテキストを削除する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CrearAllText()
        ' Writes empty strings through the data model into columns 2 and 3 of rows 1..Count, one
        ' row per student; columns 4–7 are left as they are.
        Dim mySpd As FarPoint.Win.Spread.Model.DefaultSheetDataModel = sprBody_Sheet1.Models.Data
        For i As Short = 1 To C_CL.L_JD_BASE.LIST.Count
            mySpd.SetValue(i, 2, String.Empty)
            mySpd.SetValue(i, 3, String.Empty)
        Next
    End Sub

#End Region

#Region " データの表示 "
    ''' <summary>
    ''' スプレッド設定
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray [params]() As Object)

        ' Layout stays suspended for the whole rebuild and resumes at the end with a forced
        ' layout, so the many cell changes are drawn once.
        sprBody.SuspendLayout()
        sprBody_Sheet1.Reset()
        ' The saved colours refer to cells of the sheet just reset; clearing them stops
        ' RestoreBackColor from painting stale colours onto the rebuilt grid.
        _SavedBackColor.Clear()
        '//フォーカス矩形を表示しない
        sprBody.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        'フォーカス入らないようにする()
        sprBody.TabStop = False


        ' SetSpread runs before the appearance and data steps, which read RowCount and row 1's
        ' cell styles.
        SetSpread()

        ' With no students, the alternating colour and data load are skipped, and the focus step
        ' below is skipped as well.
        If C_CL.L_JD_BASE.LIST.Count > 0 Then
            '外観設定
            SetSpreadAppearancce()
            '自動作成データ反映
            SetJidoInfo()
        End If

        If _KidoModeKbn = KidoMode.AYUMI Then
            'フォントコントロール
            ControlCheckImagePreview(Me)
            ControlCheckFontControl(Me.chkFontControl)
        End If

        ' The focus move comes after ResumeLayout so the active cell is set on a laid-out sheet.
        sprBody.ResumeLayout(True)

        '初期フォーカス移動
        If C_CL.L_JD_BASE.LIST.Count > 0 Then
            ' With all terms shown, focus goes to row 1 in the current term's column, for example
            ' G_Gaki 2 gives column 6. Any other G_Gaki value, such as 9, leaves the active cell
            ' unchanged; otherwise focus goes to the top-left cell.
            If rdbGakiAll.Checked Then
                Select Case G_Gaki    '学期によって処理
                    Case 1
                        sprBody.CustomSetActiveCell(1, 5, True)
                    Case 2
                        sprBody.CustomSetActiveCell(1, 6, True)
                    Case 3
                        sprBody.CustomSetActiveCell(1, 7, True)
                End Select
            Else
                sprBody.CustomSetLeftTopCell(True)
            End If
            sprBody.Focus()
        End If

        ' AYUMI mode hides both paste buttons. The MENU, SIDO and OTHER modes show exactly one:
        ' btnGakiPaste when G_Gaki is 9, btnTsuuchihyoPaste otherwise. Any other mode leaves
        ' visibility as it was.
        Select Case _KidoModeKbn
            Case KidoMode.AYUMI
                btnGakiPaste.Visible = False
                btnTsuuchihyoPaste.Visible = False
            Case KidoMode.MENU, KidoMode.SIDO, KidoMode.OTHER
                btnGakiPaste.Visible = (G_Gaki = 9)
                btnTsuuchihyoPaste.Visible = Not (G_Gaki = 9)
        End Select

    End Sub

    '*********************************************
    'データ読込関数（TC自動作成データ反映）
    '*********************************************
    Private Sub SetJidoInfo()
        If C_CL.L_JD_BASE.LIST Is Nothing Then Exit Sub

        Dim MyStyle As New FarPoint.Win.Spread.Model.DefaultSheetStyleModel
        MyStyle = DirectCast(sprBody_Sheet1.Models.Style, FarPoint.Win.Spread.Model.DefaultSheetStyleModel)

        Dim MySpd As FarPoint.Win.Spread.Model.DefaultSheetDataModel = sprBody_Sheet1.Models.Data

        ' Row 1's styles, without borders, act as templates for every student row, so row 1 itself
        ' must already be fully styled. Borders are drawn per row further down.
        Dim MyStyleInfo_IDX As FarPoint.Win.Spread.StyleInfo = GetSpreadCellStyle(1, 0, False)
        Dim MyStyleInfo_MEI As FarPoint.Win.Spread.StyleInfo = GetSpreadCellStyle(1, 1, False)
        Dim MyStyleInfo_SOU As FarPoint.Win.Spread.StyleInfo = GetSpreadCellStyle(1, 2, False)
        Dim MyStyleInfo_KAN As FarPoint.Win.Spread.StyleInfo = GetSpreadCellStyle(1, 3, False)
        Dim MyStyleInfo_HYO As FarPoint.Win.Spread.StyleInfo = GetSpreadCellStyle(1, 4, False)

        If _KidoModeKbn = KidoMode.AYUMI Then
            '各学期ごと
            Dim RowCount As Integer = 0

            ' RowCount starts at 1 because row 0 is the title row, so the n-th student lands on
            ' row n.
            For Each dr As JD_BASE In C_CL.L_JD_BASE.LIST
                Dim MyData As JD_BASE = CType(dr, JD_BASE)
                RowCount = RowCount + 1
                'テーブル
                MyStyle.SetDirectInfo(RowCount, 0, MyStyleInfo_IDX)
                MySpd.SetValue(RowCount, 0, MyData.MeiboNo)

                MyStyle.SetDirectInfo(RowCount, 1, MyStyleInfo_MEI)
                MySpd.SetValue(RowCount, 1, MyData.Name)
                MySpd.SetValue(RowCount, 8, MyData.JidoId)

                MyStyle.SetDirectInfo(RowCount, 2, MyStyleInfo_SOU)
                MyStyle.SetDirectInfo(RowCount, 3, MyStyleInfo_KAN)
                MyStyle.SetDirectInfo(RowCount, 4, MyStyleInfo_HYO)


                ' The condition reduces to RowCount = Count, which is the last student row; with
                ' 30 students it is row 30, and it gets an extra border flag across columns 0–7 to
                ' close the table.
                If RowCount = 1 + C_CL.L_JD_BASE.LIST.Count - 1 Then
                    sprBody.CustomCellSetLineOnly(RowCount, 0, RowCount, 0, Color.Black, 1, True, False, False, True)
                    sprBody.CustomCellSetLineOnly(RowCount, 0, RowCount, 7, Color.Black, 1, False, False, False, True)
                Else
                    sprBody.CustomCellSetLineOnly(RowCount, 0, RowCount, 0, Color.Black, 1, True, False, False, False)
                End If

                sprBody.CustomCellSetLineOnly(RowCount, 1, RowCount, 7, Color.Black, 1, False, False, True, False)


                ' Columns 2–4 come from the current term's record. The loop below fills columns
                ' 5–7 with each listed term's SHyouka, so column 4 and the current term's column
                ' show the same value.
                Dim MyjdAjkData As JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(MyData.JidoId, G_Gaki)
                MySpd.SetValue(RowCount, 2, MyjdAjkData.Sougou)
                MySpd.SetValue(RowCount, 3, MyjdAjkData.SKanten)
                MySpd.SetValue(RowCount, 4, MyjdAjkData.SHyouka)

                For Each drGaki As TaldeLix.SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                    MyjdAjkData = C_CL.L_JD_AYUMI_JIDO.FindData(MyData.JidoId, drGaki.Gaki)
                    Select Case drGaki.Gaki
                        Case 1
                            MySpd.SetValue(RowCount, 5, MyjdAjkData.SHyouka)

                        Case 2
                            MySpd.SetValue(RowCount, 6, MyjdAjkData.SHyouka)

                        Case 3
                            MySpd.SetValue(RowCount, 7, MyjdAjkData.SHyouka)
                    End Select
                Next

                ' The two term columns other than the current one are made read-only and given the
                ' non-editable colour, both on the cell type and on the cell. For example, G_Gaki
                ' 2 locks columns 5 and 7; any other G_Gaki value locks none.
                Select Case G_Gaki    '学期によって処理
                    Case 1
                        CType(Me.sprBody.ActiveSheet.Cells(RowCount, 6).CellType, ComSpread.CustomTextCellType).ReadOnly = True
                        CType(Me.sprBody.ActiveSheet.Cells(RowCount, 6).CellType, ComSpread.CustomTextCellType).DefaultBackColor = clsCst.Color_編集不可
                        CType(Me.sprBody.ActiveSheet.Cells(RowCount, 7).CellType, ComSpread.CustomTextCellType).ReadOnly = True
                        CType(Me.sprBody.ActiveSheet.Cells(RowCount, 7).CellType, ComSpread.CustomTextCellType).DefaultBackColor = clsCst.Color_編集不可

                        Me.sprBody.ActiveSheet.Cells(RowCount, 6).BackColor = clsCst.Color_編集不可
                        Me.sprBody.ActiveSheet.Cells(RowCount, 7).BackColor = clsCst.Color_編集不可
                    Case 2
                        CType(Me.sprBody.ActiveSheet.Cells(RowCount, 5).CellType, ComSpread.CustomTextCellType).ReadOnly = True
                        CType(Me.sprBody.ActiveSheet.Cells(RowCount, 5).CellType, ComSpread.CustomTextCellType).DefaultBackColor = clsCst.Color_編集不可
                        CType(Me.sprBody.ActiveSheet.Cells(RowCount, 7).CellType, ComSpread.CustomTextCellType).ReadOnly = True
                        CType(Me.sprBody.ActiveSheet.Cells(RowCount, 7).CellType, ComSpread.CustomTextCellType).DefaultBackColor = clsCst.Color_編集不可

                        Me.sprBody.ActiveSheet.Cells(RowCount, 5).BackColor = clsCst.Color_編集不可
                        Me.sprBody.ActiveSheet.Cells(RowCount, 7).BackColor = clsCst.Color_編集不可
                    Case 3
                        CType(Me.sprBody.ActiveSheet.Cells(RowCount, 5).CellType, ComSpread.CustomTextCellType).ReadOnly = True
                        CType(Me.sprBody.ActiveSheet.Cells(RowCount, 5).CellType, ComSpread.CustomTextCellType).DefaultBackColor = clsCst.Color_編集不可
                        CType(Me.sprBody.ActiveSheet.Cells(RowCount, 6).CellType, ComSpread.CustomTextCellType).ReadOnly = True
                        CType(Me.sprBody.ActiveSheet.Cells(RowCount, 6).CellType, ComSpread.CustomTextCellType).DefaultBackColor = clsCst.Color_編集不可

                        Me.sprBody.ActiveSheet.Cells(RowCount, 5).BackColor = clsCst.Color_編集不可
                        Me.sprBody.ActiveSheet.Cells(RowCount, 6).BackColor = clsCst.Color_編集不可
                End Select

                ' A student with TenFlg 1 has columns 2–7 locked and removed from the tab order,
                ' and the whole row 0–7 turns grey. This grey is applied after the term-column
                ' colour, so it replaces it.
                If dr.TenFlg = 1 Then
                    Me.sprBody.ActiveSheet.Cells(RowCount, 2).Locked = True
                    Me.sprBody.ActiveSheet.Cells(RowCount, 2).TabStop = False
                    Me.sprBody.ActiveSheet.Cells(RowCount, 3).Locked = True
                    Me.sprBody.ActiveSheet.Cells(RowCount, 3).TabStop = False
                    Me.sprBody.ActiveSheet.Cells(RowCount, 4).Locked = True
                    Me.sprBody.ActiveSheet.Cells(RowCount, 4).TabStop = False
                    Me.sprBody.ActiveSheet.Cells(RowCount, 5).Locked = True
                    Me.sprBody.ActiveSheet.Cells(RowCount, 5).TabStop = False
                    Me.sprBody.ActiveSheet.Cells(RowCount, 6).Locked = True
                    Me.sprBody.ActiveSheet.Cells(RowCount, 6).TabStop = False
                    Me.sprBody.ActiveSheet.Cells(RowCount, 7).Locked = True
                    Me.sprBody.ActiveSheet.Cells(RowCount, 7).TabStop = False
                    Me.sprBody.ActiveSheet.Cells(RowCount, 0, RowCount, 7).BackColor = Color.FromArgb(225, 225, 225)
                End If

            Next

        Else
            ' The term's JD_INFO list is fetched once before the loop and then filtered per
            ' student by JidoId.
            Dim jdinfo_lst As List(Of JD_INFO) = C_CL.L_JD_INFO.FindList(G_Gaki)
            Dim RowCount As Integer = 0

            For Each dr As JD_BASE In C_CL.L_JD_BASE.LIST
                Dim MyData As JD_BASE = CType(dr, JD_BASE)
                RowCount = RowCount + 1
                'テーブル
                MyStyle.SetDirectInfo(RowCount, 0, MyStyleInfo_IDX)
                MySpd.SetValue(RowCount, 0, MyData.MeiboNo)

                MyStyle.SetDirectInfo(RowCount, 1, MyStyleInfo_MEI)
                MySpd.SetValue(RowCount, 1, MyData.Name)
                MySpd.SetValue(RowCount, 8, MyData.JidoId)

                MyStyle.SetDirectInfo(RowCount, 2, MyStyleInfo_SOU)
                MyStyle.SetDirectInfo(RowCount, 3, MyStyleInfo_KAN)
                MyStyle.SetDirectInfo(RowCount, 4, MyStyleInfo_HYO)

                ' Same last-row test as in AYUMI mode; here the border flags are set cell by cell
                ' for columns 0–4.
                If RowCount = 1 + C_CL.L_JD_BASE.LIST.Count - 1 Then
                    sprBody.CustomCellSetLineOnly(RowCount, 0, Color.Black, 1, True, False, False, True)
                    sprBody.CustomCellSetLineOnly(RowCount, 1, Color.Black, 1, False, False, True, True)
                    sprBody.CustomCellSetLineOnly(RowCount, 2, Color.Black, 1, False, False, True, True)
                    sprBody.CustomCellSetLineOnly(RowCount, 3, Color.Black, 1, False, False, True, True)
                    sprBody.CustomCellSetLineOnly(RowCount, 4, Color.Black, 1, False, False, True, True)
                Else
                    sprBody.CustomCellSetLineOnly(RowCount, 0, Color.Black, 1, True, False, False, False)
                    sprBody.CustomCellSetLineOnly(RowCount, 1, Color.Black, 1, False, False, True, False)
                    sprBody.CustomCellSetLineOnly(RowCount, 2, Color.Black, 1, False, False, True, False)
                    sprBody.CustomCellSetLineOnly(RowCount, 3, Color.Black, 1, False, False, True, False)
                    sprBody.CustomCellSetLineOnly(RowCount, 4, RowCount, 7, Color.Black, 1, False, False, True, False)
                End If

                '自動作成データ反映
                Dim dr_info As List(Of JD_INFO) = (From n In jdinfo_lst Where n.JidoId = MyData.JidoId).Select(Function(value) value).ToList
                ' Only the first matching record is used; a student with no record keeps the empty
                ' cells left by the sheet reset, and columns 5–7 are not filled in this mode.
                If dr_info.Count > 0 Then
                    MySpd.SetValue(RowCount, 2, dr_info(0).SGnaiyo)
                    MySpd.SetValue(RowCount, 3, dr_info(0).SKanten)
                    MySpd.SetValue(RowCount, 4, dr_info(0).SHyouka)
                End If

            Next
        End If

    End Sub

#End Region

End Class
