' Handles cell entry, paste checks, the right-click menu and a paste-to-all-rows action for the
' FpSpread1 grid, and sets up layout and combo type per _ExecMode. On entering a cell, the mode
' and column decide whether RealPreview runs or _ImagePreview is hidden; in some modes the row's
' key from column 1 is also passed to _DotokuAyumi. Read-only cells are treated the same way
' throughout: no preview, no paste, and only "コピー" left in the menu. Row 0 is never previewed or
' filled by the paste-to-all action.
Imports PRJ_Preview
Imports PRJ_DotokuInput
Imports FarPoint.Win.Spread
Imports ComShare.MS
Imports ComSpread
Imports ComControl.CMT001
Imports PRJ_TsutiSakusei

Partial Public Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC

    Private Sub FpSpread1_EnterCell(ByVal sender As Object, ByVal e As EnterCellEventArgs) Handles FpSpread1.EnterCell

        Dim iRow As Integer
        Dim iCol As Integer
        Dim DotokuAyumiKey As String

        iRow = FpSpread1_Sheet1.ActiveRowIndex
        iCol = FpSpread1_Sheet1.ActiveColumnIndex

        ' Row 0 always hides the preview; only rows from 1 on can show it.
        If iRow >= 1 Then

            '特別支援個別所見用
            If _ExecMode = 起動モード.特別支援 Then
                ' Only text columns 2 to 6 that are editable get a live preview; any other column
                ' hides it.
                Select Case iCol
                    Case 2, 3, 4, 5, 6
                        'リードオンリーの時は無視する
                        If CType(FpSpread1_Sheet1.Cells(iRow, iCol).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                            _ImagePreview.Hide()
                        Else
                            RealPreview(CType(sender, ComSpread.ComSpread), True)
                        End If

                    Case Else
                        _ImagePreview.Hide()
                End Select

                '道徳用
                '総所見・指導要録用
            ElseIf _ExecMode = 起動モード.指導要録 _
            OrElse _ExecMode = 起動モード.指導要録特別支援 _
            OrElse _ExecMode = 起動モード.指導要録道徳 Then

                ' The Tag of column 1 in the active row is used as the key for ChangedJido; in
                ' these modes the preview is always hidden afterwards.
                If Not _DotokuAyumi Is Nothing Then
                    DotokuAyumiKey = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString
                    'プレビュー関連処理
                    _DotokuAyumi.ChangedJido(DotokuAyumiKey)
                End If

                _ImagePreview.Hide()

                '外国語活動特有
            ElseIf _ExecMode = 起動モード.外国語活動 Then

                Select Case iCol
                    ' Here the previewed columns come from the _Col_EHyoka fields rather than
                    ' fixed indexes.
                    Case _Col_EHyoka1, _Col_EHyoka2, _Col_EHyoka3, _Col_EHyoka
                        'リードオンリーの時は無視する
                        If CType(FpSpread1_Sheet1.Cells(iRow, iCol).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                            _ImagePreview.Hide()
                        Else
                            RealPreview(CType(sender, ComSpread.ComSpread), True)
                        End If
                    Case Else
                        _ImagePreview.Hide()
                End Select


            Else
                ' Other modes do both: they notify _DotokuAyumi and also preview columns 2 to 5
                ' when editable.
                If Not _DotokuAyumi Is Nothing Then
                    DotokuAyumiKey = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString
                    _DotokuAyumi.ChangedJido(DotokuAyumiKey)
                End If

                Select Case iCol
                    Case 2, 3, 4, 5
                        'リードオンリーの時は無視する
                        If CType(FpSpread1_Sheet1.Cells(iRow, iCol).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                            _ImagePreview.Hide()
                        Else
                            RealPreview(CType(sender, ComSpread.ComSpread), True)
                        End If

                    Case Else
                        _ImagePreview.Hide()
                End Select

            End If
        Else
            _ImagePreview.Hide()
        End If

    End Sub

    Private Sub FpSpread1_PasteEnabledCheck(ByVal sender As Object, ByVal e As ComSpread.PasteItemCheckEventArgs) Handles FpSpread1.PasteEnabledCheck
        ' Only CustomTextCellType cells are checked; pasting into other cell types is never
        ' cancelled here.
        If TypeOf FpSpread1_Sheet1.Cells(e.PasteRow, e.PasteCol).CellType Is ComSpread.CustomTextCellType Then

            If CType(FpSpread1_Sheet1.Cells(e.PasteRow, e.PasteCol).CellType, ComSpread.CustomTextCellType).ReadOnly Then e.Cancel = True

        End If
    End Sub

    Private Sub FpSpread1_Sheet1_CellRightClickBefore(ByVal e As ComSpread.ContextMenuOpenEventArg) Handles FpSpread1.CustomContextMenuOpen
        ' misc is reused: after the search loop it holds the matching item or the newly added one,
        ' so Enabled is set on whichever applies.
        Dim misc As ToolStripItem = Nothing
        Dim insF As Boolean
        '全員に貼り付けを追加（HOYCが非表示なので追加の必要ない）
        If _ExecMode = 起動モード.予備項目 _
        OrElse _ExecMode = 起動モード.総合所見 _
        OrElse _ExecMode = 起動モード.指導要録 Then
            'Cell（関連ファイル動作_各文Cell）が設定してある場合の処理
            insF = False
            ' The search keeps the item from being added again when the same menu is opened a
            ' second time.
            For Each misc In e.ContextMenu.Items
                If misc.Text = "全員に貼り付け" Then
                    insF = True
                    Exit For
                End If
            Next
            If Not insF Then
                misc = e.ContextMenu.Items.Add("全員に貼り付け", Nothing, AddressOf Me.AllPaste)
            End If
            misc.Enabled = True
        End If

        '初期表示
        For Each misc In e.ContextMenu.Items
            misc.Visible = True
        Next

        With CType(Me.FpSpread1_Sheet1.Cells(e.RowIndex, e.ColumnIndex).CellType, FarPoint.Win.Spread.CellType.TextCellType)
            ' On a read-only cell only "コピー" stays visible, which also hides "全員に貼り付け".
            If .ReadOnly Then
                For Each misc In e.ContextMenu.Items
                    'コピーは今ONにしない
                    If misc.Text <> "コピー" Then
                        misc.Visible = False
                    End If
                Next
            End If
        End With

    End Sub

    Private Sub AllPaste(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Nothing happens unless the clipboard holds text and the user does not answer No to
        ' message 378.
        If Not Clipboard.ContainsText() Then Exit Sub
        '確認
        If clsMsg.ShowMessage(Me, 378) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Undo and redo history is cleared before the rows are overwritten.
        Me.AllClearUndoRedo()


        Dim str As String = Clipboard.GetText()

        '最終行に付加される行区切り文字を削除
        If str.Length > 2 AndAlso str.Substring(str.Length - 2, 2) = vbCrLf Then
            ' A single trailing CRLF is removed, e.g. "abc" + CRLF (length 5) becomes "abc"; text
            ' of two characters or fewer is left as is.
            str = str.Substring(0, str.LastIndexOf(vbCrLf))
        End If

        '他のシステムからコピーした場合は半角が全角になるので変換　2019.03.05
        str = ComShare.clsUtil.PasteTextHenkan(str)


        Dim RowCnt As Integer
        ' Every row from 1 to the last, except read-only cells, gets the same text in the active column.
        For RowCnt = 1 To FpSpread1_Sheet1.RowCount - 1
            ' Read-only CustomTextCellType cells are skipped; the loop starts at 1, so row 0 is
            ' never written.
            If TypeOf FpSpread1_Sheet1.Cells(RowCnt, FpSpread1_Sheet1.ActiveColumnIndex).CellType Is ComSpread.CustomTextCellType _
            AndAlso CType(FpSpread1_Sheet1.Cells(RowCnt, FpSpread1_Sheet1.ActiveColumnIndex).CellType, ComSpread.CustomTextCellType).ReadOnly Then Continue For
            FpSpread1_Sheet1.Cells(RowCnt, FpSpread1_Sheet1.ActiveColumnIndex).Value = str
        Next RowCnt

        ' After the bulk write, setMeyasu runs and the preview is refreshed from FpSpread1 with
        ' False as the second argument.
        setMeyasu()

        RealPreview(FpSpread1, False)

    End Sub


    Private Sub SetTokubetuSien()
        ' Only the 特別支援 mode changes this layout.
        If _ExecMode <> 起動モード.特別支援 Then Exit Sub
        ' Without KobetsuOption the second checkbox and its labels are hidden, and the font panel
        ' takes the image preview panel's height; with it, they are shown and the panel is fixed
        ' at 144.
        If G_Page.Item(ComShare.GL.clsGlobal.G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption = False Then
            chkFontControl.Location = New Point(20, 36)

            chkFontControl2.Checked = False
            chkFontControl2.Visible = False
            lblHyoka.Visible = False
            lblKyoka.Visible = False

            pnlFontControl.Height = pnlImagePreview.Height
        Else
            chkFontControl.Location = New Point(48, 110)

            chkFontControl2.Visible = True
            lblHyoka.Visible = True
            lblKyoka.Visible = True

            pnlFontControl.Height = 144

        End If
        ' ArrangeValue is set to 5 in both branches.
        pnlRight.ArrangeValue = 5
    End Sub

    Protected Overrides Sub PreInitialDataClass()

        ' Only these modes change 学期コンボ種類; any other mode leaves its current value unchanged.
        If _ExecMode = 起動モード.指導要録 OrElse _ExecMode = 起動モード.指導要録道徳 Then
            学期コンボ種類 = 学期種類.指導要録
        ElseIf _ExecMode = 起動モード.指導要録特別支援 Then
            学期コンボ種類 = 学期種類.なし
        End If

    End Sub

End Class
