Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC

#Region "プレビュー・文字の縮小のチェックボックス"
    ''' <summary>
    ''' プレビューのチェックボックスをプレビューの状態に合わせる（入れ子のコントロールも）
    ''' </summary>
    Private Sub ControlCheckImagePreview(ByVal Ctl As Control)

        ' The caller's _LoadFlag is saved here and restored in Finally, so the recursive calls and
        ' any exception leave it as it was. It stays True while the Checked values are set.
        Dim prevLoadFlag As Boolean = _LoadFlag
        Try
            _LoadFlag = True

            For Each obj As Control In Ctl.Controls
                ' Any control whose name starts with chkImagePreview must be a ComCheckBox,
                ' because the cast is direct.
                If obj.Name Like "chkImagePreview*" Then
                    DirectCast(obj, ComControl.ComCheckBox).Checked = _Preview
                End If
                ' The search is depth-first and visits every child, so check boxes in nested
                ' panels are reached too.
                Call ControlCheckImagePreview(obj)
            Next obj
        Finally
            _LoadFlag = prevLoadFlag
        End Try

    End Sub

    ''' <summary>
    ''' 文字の縮小のチェックボックスの表示
    ''' </summary>
    Private Sub ControlCheckFontControl(ByVal chkObj As ComControl.ComCheckBox)

        ' Only the checked state sets the text. An unchecked box keeps whatever text it already
        ' had.
        If chkObj.Checked Then
            chkObj.Text = "ＯＮ"
        End If

    End Sub
#End Region

#Region "スプレッドの見出し"
    ''' <summary>
    ''' 外国語活動のスタイル（共通のスタイルに、所見の列（学期ごとの３列と学期表示の列）を加える）
    ''' </summary>
    Private Sub SetSpreadStyle3()

        ' The common style is applied first, and the loop below then restyles the term columns.
        Call SetSpreadStyle()

        '学期ごとの列は表示中の学期だけ、学期表示の列はいつも入力できる（共通のスタイルの２～５列と同じ）
        Dim intNowCol As Integer = If(G_Gaki = 1, _Col_EHyoka1, If(G_Gaki = 2, _Col_EHyoka2, _Col_EHyoka3))
        ' Each column from _Col_EHyoka1 to _Col_EHyoka gets a header cell in row 0 and text cells
        ' below it.
        For intCol As Integer = _Col_EHyoka1 To _Col_EHyoka
            FpSpread1.CustomCellSetText(0, intCol, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, TextOrientation.TextHorizontal, True, True, _
                                        "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
            FpSpread1_Sheet1.Cells(0, intCol).BackColor = Me.CLR_HeaderB
            FpSpread1_Sheet1.Cells(0, intCol).ForeColor = Me.CLR_HeaderF
            FpSpread1.CustomCellSetLineOnly(0, intCol, Color.Black, 1, False, True, True, True)
            ' With G_Gaki 2, only _Col_EHyoka2 and _Col_EHyoka stay editable. Any G_Gaki other
            ' than 1 or 2 selects _Col_EHyoka3 as the current column.
            Dim blnReadOnly As Boolean = intCol <> intNowCol AndAlso intCol <> _Col_EHyoka
            For ii As Integer = 1 To FpSpread1_Sheet1.RowCount - 1
                FpSpread1.CustomCellSetText(ii, intCol, CellHorizontalAlignment.Left, CellVerticalAlignment.Top, TextOrientation.TextHorizontal, True, True, _
                                            "ＭＳ ゴシック", 11.25F, FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, False, Not blnReadOnly)
                ' Both casts need the cell type to be TextCellType.
                DirectCast(FpSpread1_Sheet1.Cells(ii, intCol).CellType, TextCellType).FocusPosition = EditorFocusCursorPosition.UpperLeft
                DirectCast(FpSpread1_Sheet1.Cells(ii, intCol).CellType, TextCellType).ReadOnly = blnReadOnly
                ' Only the last row gets a bottom line, which closes the grid.
                FpSpread1.CustomCellSetLineOnly(ii, intCol, Color.Black, 1, False, False, True, ii = FpSpread1_Sheet1.RowCount - 1)
            Next
        Next

    End Sub

    ''' <summary>
    ''' 見出しの文字（番号・児童名、学期の列は学期名）
    ''' </summary>
    Private Sub SetSpreadHeaderText()

        FpSpread1_Sheet1.Cells(0, 0).Value = "番号"
        FpSpread1_Sheet1.Cells(0, 1).Value = "児童名"
        '家庭情報の列は学期でない
        If _ExecMode = 起動モード.家庭情報 Then Exit Sub
        '学期の列（特別支援は評価項目の列の次から、外国語活動は観点の列の次から）
        Dim intCol As Integer = If(_ExecMode = 起動モード.特別支援, SpreadCol2.HYOUKA1, If(_ExecMode = 起動モード.外国語活動, _Col_EHyoka1, SpreadCol.HYOUKA1))
        ' Term names come in the order FindList returns for the term system, one per column from
        ' intCol onward.
        For Each sg As TaldeLix.SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
            ' The loop stops when the columns run out, so extra terms are dropped.
            If intCol >= FpSpread1_Sheet1.ColumnCount Then Exit For
            ' A header that already has text is kept.
            If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(0, intCol).Text) Then
                FpSpread1_Sheet1.Cells(0, intCol).Value = sg.NmGaki
            End If
            intCol += 1
        Next
        '学期表示の列は表示中の学期
        Dim colNow As Integer = If(_ExecMode = 起動モード.特別支援, SpreadCol2.HYOUKA, If(_ExecMode = 起動モード.外国語活動, _Col_EHyoka, SpreadCol.HYOUKA))
        If colNow < FpSpread1_Sheet1.ColumnCount AndAlso String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(0, colNow).Text) Then
            ' The lookup uses the term system and G_Gaki, so that pair must exist in L_SY_GAKI.
            FpSpread1_Sheet1.Cells(0, colNow).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki
        End If

    End Sub
#End Region

End Class
