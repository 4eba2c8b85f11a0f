' Intercepts the Spread clipboard paste so tab- and CRLF-separated text is spread across visible,
' unlocked cells. Each value is checked against the cell type, and the host form can veto or
' change values through check events. Afterwards the active cell moves and an after-paste event is
' raised. The right-click menu built here feeds into the same paste override. The "Excel" item
' sets _ExcelPaste first, and both the Finally block and OnClipboardPasted reset that flag. The
' active-cell helpers keep header highlighting and the yellow cell background in step with
' _PairSpread, and the form's UndoRedoManager property is reached by reflection to clear or record
' undo history.
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class ComSpread
    Inherits FarPoint.Win.Spread.FpSpread

#Region "イベント定義"

#End Region

#Region "変数等宣言"

#End Region

#Region "オーバーライド処理"

    'クリップボードコピー対応　Add

    Protected Overrides Sub OnClipboardPasting(e As ClipboardPastingEventArgs)

        ' The Finally block must run on every exit, including the many early Exit Sub calls below.
        ' It resets _ExcelPaste and, after an Excel paste, clears the undo history.
        Try

            'クリップボードコピー対応　Add begin
            If _SetContextMenu = True AndAlso _ClipboardPasteFlg = True Then
                ' Custom handling runs only when both _SetContextMenu and _ClipboardPasteFlg are
                ' True; otherwise control goes to the base paste at the Else. With no text on the
                ' clipboard, setting Handled makes the paste do nothing.
                If Not Clipboard.ContainsText Then
                    e.Handled = True
                    Exit Sub
                End If
                ' A single trailing CRLF is cut so the last row terminator does not add an empty
                ' row: "a\tb\r\n" (length 5) becomes "a\tb". Text of two characters or fewer is
                ' left as it is.
                Dim strClipboard As String = Clipboard.GetText()
                If strClipboard.Length > 2 Then
                    If strClipboard.Substring(strClipboard.Length - 2, 2) = vbCrLf Then
                        strClipboard = strClipboard.Substring(0, strClipboard.LastIndexOf(vbCrLf))
                    End If
                End If

                ' The loops below treat each list entry as one row and each string in it as one
                ' column value.
                Dim dtblDataSource As List(Of String()) = ComShare.clsUtil.PasteTextHenkanEx(strClipboard)

                'Excelからコピー時、一旦セルのテキストを変更して、貼り付る
                'クリップボードコピー対応　Add end
                '2014/8/15　Excelから貼り付け時のセル内改行対応　Modify begin
                If _ExcelPaste = False AndAlso TypeOf ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, _
                                           ActiveSheet.ActiveColumnIndex).CellType Is CustomTokutenCellType = False AndAlso TypeOf ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, _
                                           ActiveSheet.ActiveColumnIndex).CellType Is CustomHyokaCellType = False AndAlso TypeOf ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, _
                                           ActiveSheet.ActiveColumnIndex).CellType Is CustomHyoteiCellType = False AndAlso _PasteValidateFlg = False Then

                    ' This is a normal (non-Excel) paste into a cell that is none of the three
                    ' custom score types, with _PasteValidateFlg off. The clipboard text is only
                    ' reshaped here, and the base Spread paste writes it. For a single-line
                    ' TextCellType, "ab\r\ncd" is put back as "abcd".
                    If _ExcelPaste = False AndAlso _PasteValidateFlg = False AndAlso TypeOf ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, _
                                                                                              ActiveSheet.ActiveColumnIndex).CellType Is FarPoint.Win.Spread.CellType.TextCellType Then
                        '2014/8/15　Modify end
                        Dim objCell As FarPoint.Win.Spread.CellType.TextCellType = ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex).CellType
                        If objCell.Multiline = False Then
                            strClipboard = strClipboard.Replace(vbCrLf, "")
                            If Not String.IsNullOrEmpty(strClipboard) Then
                                ' Clipboard.SetText rejects an empty string, so an empty result
                                ' leaves the original clipboard text in place.
                                Clipboard.SetText(strClipboard)
                            End If
                        End If
                    Else
                        'クリップボードコピー対応　Add
                        Dim arrStr As String() = strClipboard.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        ' For other cell types only the first field of the first line is kept. For
                        ' example, "x\ty\r\nz" leaves "x" on the clipboard, so the base paste
                        ' fills just one cell.
                        If arrStr.Length > 0 Then
                            Dim arrStr2 As String() = arrStr(0).Split(vbTab.ToCharArray(), StringSplitOptions.None)
                            If arrStr2.Length > 0 Then
                                If Not String.IsNullOrEmpty(arrStr2(0)) Then
                                    Clipboard.SetText(arrStr2(0))
                                End If
                            End If
                        End If
                    End If
                    ' The base class performs the actual paste from the reshaped clipboard;
                    ' OnClipboardPasted then records the undo step.
                    MyBase.OnClipboardPasting(e)
                    Exit Sub
                End If

                ' Parsing gave no rows, so nothing is pasted.
                If dtblDataSource.Count = 0 Then
                    e.Handled = True
                    Exit Sub
                End If

                '貼付条件チェック（行数・最大列数）
                Dim PasteCheckPara As PasteCheckEventArgs = New PasteCheckEventArgs(dtblDataSource.Select(Function(drCols) String.Join(vbTab, drCols)).ToArray(), dtblDataSource.Max(Function(drCols) drCols.Length))
                OnPasteCheck(Me, PasteCheckPara)
                If PasteCheckPara.Cancel Then
                    e.Handled = True
                    Exit Sub
                End If

                ' The first row is kept only for its column count, which is tested when the value
                ' "欠" is met below.
                Dim dr As String() = dtblDataSource(0)

                ' Raised once with the starting active cell before any writes; its args are not
                ' read afterwards.
                Dim PasteItemBeforePara As PasteItemBeforeEventArgs = New PasteItemBeforeEventArgs(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex)
                OnPasteItemBefore(Me, PasteItemBeforePara)

                ' Cell reads, writes and the item-check calls go through objSpread. It starts as
                ' Me and may switch to _PasteNextSpread when rows run out.
                Dim objSpread As ComSpread = Me
                Dim intRow As Integer = ActiveSheet.ActiveRowIndex
                Dim intCol As Integer = ActiveSheet.ActiveColumnIndex
                ' Each data line restarts at intStartCol. intLastRow and intLastCol remember the
                ' last position pasted, and the final cursor move starts from there.
                Dim intStartCol As Integer = intCol
                Dim intLastRow As Integer = intRow
                Dim intLastCol As Integer = intCol

                Dim bolChangeToKesu As Boolean = False
                '貼付
                Dim blnHaveError As Boolean = False

                ' Each pass places one data line on the next usable row of objSpread.
                For qq As Integer = 0 To dtblDataSource.Count - 1
                    Dim drLine As String() = dtblDataSource(qq)
                    ' Skips hidden rows and rows that a PasteEnabledCheckRow handler cancels; that
                    ' handler gets column -1 and an empty value. The loop stops at the first
                    ' accepted row or once past the last row.
                    Do While True
                        If intRow > objSpread.ActiveSheet.RowCount - 1 Then Exit Do
                        '論理行番号から物理行番号へ
                        If objSpread.ActiveSheet.Rows(intRow).Visible = True Then
                            Dim PairPara As PasteItemCheckEventArgs = New PasteItemCheckEventArgs(intRow, -1, String.Empty)
                            RaiseEvent PasteEnabledCheckRow(Me, PairPara)
                            If Not PairPara.Cancel Then Exit Do
                        End If
                        intRow = intRow + 1
                    Loop

                    ' Running out of rows ends the whole paste, and the remaining data lines are
                    ' dropped.
                    If intRow > objSpread.ActiveSheet.RowCount - 1 Then GoTo REPASTEEND

                    ' A skipped column does not use up a data value. With a start column of 2,
                    ' column 3 hidden and the line "a","b", "a" goes to column 2 and "b" to column
                    ' 4.
                    For pp As Integer = 0 To drLine.Length - 1
                        ' Skips hidden columns and columns whose PasteEnabledCheck handler cancels
                        ' for this value.
                        Do While True
                            If intCol > objSpread.ActiveSheet.ColumnCount - 1 Then Exit Do
                            '論理列番号から物理列番号へ
                            If objSpread.ActiveSheet.Columns(intCol).Visible = True Then
                                Dim PairPara As PasteItemCheckEventArgs = New PasteItemCheckEventArgs(intRow, intCol, drLine(pp))
                                RaiseEvent PasteEnabledCheck(Me, PairPara)
                                If Not PairPara.Cancel Then Exit Do
                            End If
                            intCol = intCol + 1
                        Loop

                        ' Once past the last column, the rest of this line's values are dropped
                        ' and the next line begins.
                        If intCol > objSpread.ActiveSheet.ColumnCount - 1 Then Exit For

                        '貼付の文字の文字数不正は任意
                        If drLine(pp).Length <> 0 Then

                            ' Empty values are neither written nor recorded as the last position.
                            ' A locked cell is not written, yet it is still recorded as the last
                            ' pasted position.
                            If objSpread.ActiveSheet.Cells(intRow, intCol).Locked = False Then

                                '2007/08/24 Add Start
                                Dim PasteItemBeforeCheckPara As PasteItemCheckEventArgs = New PasteItemCheckEventArgs(intRow, intCol, drLine(pp))
                                ' A PasteItemBeforeCheck handler may replace PasteValue. The exec
                                ' args are built from the result, and both copies are kept in step
                                ' below.
                                RaiseEvent PasteItemBeforeCheck(Me, PasteItemBeforeCheckPara)
                                '2007/08/24 Add End

                                Dim PasteItemAfterPara As PasteItemExecEventArgs = New PasteItemExecEventArgs(intRow, intCol, PasteItemBeforeCheckPara.PasteValue)

                                ' In each custom-type branch a rejected value becomes empty and
                                ' the error flag is set, but pasting goes on. The empty string is
                                ' still written, which clears the cell.
                                If TypeOf objSpread.ActiveSheet.Cells(intRow, intCol).CellType Is CustomTokutenCellType Then
                                    Dim objTokutenCell As CustomTokutenCellType = objSpread.ActiveSheet.Cells(intRow, intCol).CellType
                                    If objTokutenCell.CheckPasteString(PasteItemBeforeCheckPara.PasteValue) = False Then
                                        PasteItemBeforeCheckPara.PasteValue = String.Empty
                                        PasteItemAfterPara.PasteValue = String.Empty
                                        blnHaveError = True
                                    End If
                                ElseIf TypeOf objSpread.ActiveSheet.Cells(intRow, intCol).CellType Is CustomHyokaCellType Then
                                    Dim objHyokaCell As CustomHyokaCellType = objSpread.ActiveSheet.Cells(intRow, intCol).CellType
                                    Dim strKekka As String = String.Empty
                                    ' CheckPasteString hands back strKekka, and that value is used
                                    ' whether the check passes or fails.
                                    If objHyokaCell.CheckPasteString(PasteItemBeforeCheckPara.PasteValue, strKekka) = False Then
                                        blnHaveError = True
                                    End If
                                    PasteItemBeforeCheckPara.PasteValue = strKekka
                                    PasteItemAfterPara.PasteValue = strKekka
                                ElseIf TypeOf objSpread.ActiveSheet.Cells(intRow, intCol).CellType Is CustomHyoteiCellType Then
                                    Dim objHyoteiCell As CustomHyoteiCellType = objSpread.ActiveSheet.Cells(intRow, intCol).CellType
                                    If objHyoteiCell.CheckPasteString(PasteItemBeforeCheckPara.PasteValue) = False Then
                                        PasteItemBeforeCheckPara.PasteValue = String.Empty
                                        PasteItemAfterPara.PasteValue = String.Empty
                                        blnHaveError = True
                                    End If
                                ElseIf TypeOf objSpread.ActiveSheet.Cells(intRow, intCol).CellType Is CustomNumberCellType Then
                                    Dim objNumberCell As CustomNumberCellType = objSpread.ActiveSheet.Cells(intRow, intCol).CellType
                                    If objNumberCell.CheckPasteString(PasteItemBeforeCheckPara.PasteValue) = False Then
                                        PasteItemBeforeCheckPara.PasteValue = String.Empty
                                        PasteItemAfterPara.PasteValue = String.Empty
                                        blnHaveError = True
                                    End If
                                ElseIf TypeOf objSpread.ActiveSheet.Cells(intRow, intCol).CellType Is CustomTextCellType Then

                                    '2014/8/15　Excelから貼り付け時のセル内改行対応　Add begin
                                    If String.IsNullOrEmpty(PasteItemBeforeCheckPara.PasteValue) = False Then
                                        '2014/8/15　Add end

                                        If TypeOf (ActiveSheet.Cells(intRow, intCol).CellType) Is CustomTextCellType Then
                                            ' With a nonzero MaxLength, a single-line cell first
                                            ' loses all CR and LF characters, and the length is
                                            ' checked after that. For example, with MaxLength 3,
                                            ' "ab\r\ncd" becomes "abcd" (4 characters), which is
                                            ' cleared and flagged. A MaxLength of 0 skips both the
                                            ' stripping and the length check.
                                            Dim intMaxLength As Integer
                                            Dim blnMultiline As Boolean = CType(ActiveSheet.Cells(intRow, intCol).CellType, CustomTextCellType).Multiline
                                            intMaxLength = CType(ActiveSheet.Cells(intRow, intCol).CellType, CustomTextCellType).MaxLength

                                            If intMaxLength <> 0 Then
                                                If blnMultiline = False Then
                                                    '2013/01/25　Excelコピー時、改行を削除　Add begin
                                                    PasteItemBeforeCheckPara.PasteValue = PasteItemBeforeCheckPara.PasteValue.Replace(vbCrLf, "")
                                                    PasteItemBeforeCheckPara.PasteValue = PasteItemBeforeCheckPara.PasteValue.Replace(vbCr, "")
                                                    PasteItemBeforeCheckPara.PasteValue = PasteItemBeforeCheckPara.PasteValue.Replace(vbLf, "")
                                                    PasteItemAfterPara.PasteValue = PasteItemAfterPara.PasteValue.Replace(vbCrLf, "")
                                                    PasteItemAfterPara.PasteValue = PasteItemAfterPara.PasteValue.Replace(vbCr, "")
                                                    PasteItemAfterPara.PasteValue = PasteItemAfterPara.PasteValue.Replace(vbLf, "")
                                                    '2013/01/25　Excelコピー時、改行を削除　Add end
                                                End If

                                                ' Too long: the whole value is dropped rather than
                                                ' truncated.
                                                If PasteItemBeforeCheckPara.PasteValue.Length > intMaxLength Then
                                                    PasteItemBeforeCheckPara.PasteValue = String.Empty
                                                    PasteItemAfterPara.PasteValue = String.Empty
                                                    blnHaveError = True
                                                End If
                                            End If

                                            ' In multiline cells every LF is rewritten as CRLF
                                            ' before the value is stored.
                                            If blnMultiline = True Then
                                                'Textは一つのセルに複数行の時、改行をする。
                                                PasteItemBeforeCheckPara.PasteValue = PasteItemBeforeCheckPara.PasteValue.Replace(vbLf, vbCrLf)
                                                PasteItemAfterPara.PasteValue = PasteItemAfterPara.PasteValue.Replace(vbLf, vbCrLf)
                                            End If

                                        End If
                                    End If
                                Else
                                    ' A plain TextCellType gets the same MaxLength and line-break
                                    ' handling as the custom text type. Any other cell type is
                                    ' written without validation.
                                    If TypeOf objSpread.ActiveSheet.Cells(intRow, intCol).CellType Is FarPoint.Win.Spread.CellType.TextCellType Then
                                        If String.IsNullOrEmpty(PasteItemBeforeCheckPara.PasteValue) = False Then

                                            If TypeOf (ActiveSheet.Cells(intRow, intCol).CellType) Is FarPoint.Win.Spread.CellType.TextCellType Then
                                                Dim intMaxLength As Integer
                                                Dim blnMultiline As Boolean = CType(ActiveSheet.Cells(intRow, intCol).CellType, FarPoint.Win.Spread.CellType.TextCellType).Multiline
                                                intMaxLength = CType(ActiveSheet.Cells(intRow, intCol).CellType, FarPoint.Win.Spread.CellType.TextCellType).MaxLength

                                                If intMaxLength <> 0 Then
                                                    If blnMultiline = False Then
                                                        PasteItemBeforeCheckPara.PasteValue = PasteItemBeforeCheckPara.PasteValue.Replace(vbCrLf, "")
                                                        PasteItemBeforeCheckPara.PasteValue = PasteItemBeforeCheckPara.PasteValue.Replace(vbCr, "")
                                                        PasteItemBeforeCheckPara.PasteValue = PasteItemBeforeCheckPara.PasteValue.Replace(vbLf, "")
                                                        PasteItemAfterPara.PasteValue = PasteItemAfterPara.PasteValue.Replace(vbCrLf, "")
                                                        PasteItemAfterPara.PasteValue = PasteItemAfterPara.PasteValue.Replace(vbCr, "")
                                                        PasteItemAfterPara.PasteValue = PasteItemAfterPara.PasteValue.Replace(vbLf, "")
                                                    End If

                                                    If PasteItemBeforeCheckPara.PasteValue.Length > intMaxLength Then
                                                        PasteItemBeforeCheckPara.PasteValue = String.Empty
                                                        PasteItemAfterPara.PasteValue = String.Empty
                                                        blnHaveError = True
                                                    End If
                                                End If

                                                If blnMultiline = True Then
                                                    'Textは一つのセルに複数行の時、改行をする。
                                                    PasteItemBeforeCheckPara.PasteValue = PasteItemBeforeCheckPara.PasteValue.Replace(vbLf, vbCrLf)
                                                    PasteItemAfterPara.PasteValue = PasteItemAfterPara.PasteValue.Replace(vbLf, vbCrLf)
                                                End If

                                            End If
                                        End If

                                    End If
                                End If

                                '2009/07/22 Mod Start
                                objSpread.OnPasteItemCheck(objSpread, PasteItemBeforeCheckPara)
                                ' A Cancel from OnPasteItemCheck stops the entire paste. The
                                ' rejected cell becomes active, and cells already written keep
                                ' their new values. The error message, final cursor move and after
                                ' event are all skipped.
                                If PasteItemBeforeCheckPara.Cancel Then
                                    '2012/01/17　Excelコピー時、ポップアップ後貼付エラー修正 - BEGIN
                                    '貼付できない場合のセル位置設定
                                    objSpread.CustomSetActiveCell(intRow, intCol, False)
                                    '2012/01/17　Excelコピー時、ポップアップ後貼付エラー修正 - END

                                    e.Handled = True
                                    Exit Sub
                                End If

                                ' A Cancel from OnPasteItemCheck2 is softer: this value is cleared
                                ' and flagged, and pasting continues.
                                objSpread.OnPasteItemCheck2(objSpread, PasteItemBeforeCheckPara)
                                If PasteItemBeforeCheckPara.Cancel Then
                                    PasteItemBeforeCheckPara.PasteValue = String.Empty
                                    PasteItemAfterPara.PasteValue = String.Empty
                                    blnHaveError = True
                                End If
                                '2009/07/22 Mod End

                                'Pasteする
                                If dr.Length = 1 AndAlso PasteItemBeforeCheckPara.PasteValue = "欠" Then
                                    bolChangeToKesu = True
                                End If

                                ' For Hyoka and Hyotei cells the value "欠" is written as empty,
                                ' while the exec args keep "欠".
                                If TypeOf objSpread.ActiveSheet.Cells(intRow, intCol).CellType Is CustomHyokaCellType OrElse _
                                    TypeOf objSpread.ActiveSheet.Cells(intRow, intCol).CellType Is CustomHyoteiCellType Then
                                    If PasteItemBeforeCheckPara.PasteValue = "欠" Then
                                        PasteItemBeforeCheckPara.PasteValue = String.Empty
                                    End If
                                End If

                                ' The exec args may differ from the written value, as with the "欠"
                                ' case just above.
                                objSpread.ActiveSheet.Cells(intRow, intCol).Value = PasteItemBeforeCheckPara.PasteValue
                                objSpread.OnPasteItemExec(objSpread, PasteItemAfterPara)
                            End If

                            '貼付後の行を退避
                            intLastRow = intRow
                            intLastCol = intCol
                        End If
                        ' The column advances once per data value, whether or not anything was
                        ' written.
                        intCol = intCol + 1
                    Next

                    ' The next data line starts one row down, back at the start column.
                    intRow = intRow + 1
                    intCol = intStartCol
                    '次行へ
                    If dtblDataSource.Count > 1 Then
                        ' Only multi-line pastes can continue into _PasteNextSpread, starting at
                        ' its first non-frozen row; without a next spread the paste ends.
                        ' intLastRow is set just above that row, so the final move works even if
                        ' nothing lands there.
                        If intRow > objSpread.ActiveSheet.RowCount - 1 Then
                            If _PasteNextSpread Is Nothing Then GoTo REPASTEEND
                            objSpread = _PasteNextSpread
                            '2012/03/09　次行へ貼付可能対応  - BEGIN
                            intLastRow = objSpread.ActiveSheet.FrozenRowCount - 1
                            '2012/03/09  - END
                            intRow = objSpread.ActiveSheet.FrozenRowCount
                        End If
                    End If

                Next
' Reached after the last data line, or by GoTo when no usable row remains.
REPASTEEND:
                '事後チェック
                '2011/08/15　Modify - BEGIN
                'Excelコピー　入力中の時、エラーメッセージを表示しない
                If blnHaveError = True AndAlso (_ExcelPaste = True OrElse _PasteValidateFlg = False) Then
                    '2011/08/15　Modify - END
                    ComShare.MS.clsMsg.ShowMessage(Me.FindForm, ComShare.MS.clsMsg.メッセージID.E75_値を解釈できません)
                    ' The message box takes focus, so focus is handed back to the grid.
                    Me.Focus()
                End If

                '2011/08/15　Modify - BEGIN
                'Excelコピー　入力中の時、エラーメッセージを表示しない
                If _ExcelPaste = True OrElse _PasteValidateFlg = False Then
                    '2011/08/15　Modify - END

                    If _PairSpread IsNot Nothing Then
                        ' With a paired spread, the cursor moves downward with wrap-around from
                        ' the last pasted row, at the start column.
                        objSpread.CustomSetNextCell(移動方向.循環あり_下, intLastRow, intStartCol, False, True)

                    ElseIf intLastRow < ActiveSheet.RowCount - 1 Then
                        ' If the last pasted row is not the bottom row, the same downward move
                        ' applies.
                        objSpread.CustomSetNextCell(移動方向.循環あり_下, intLastRow, intStartCol, False, True)
                    Else
                        ' Otherwise the cursor stays on the bottom row at the start column.
                        objSpread.CustomSetActiveCell(ActiveSheet.RowCount - 1, intStartCol, False)
                    End If

                End If

                ' The position reported is ActiveSpread's active cell after the cursor move.
                Dim PasteItemAfterParaEnd As PasteItemAfterEventArgs = New PasteItemAfterEventArgs(ActiveSpread.ActiveSheet.ActiveRowIndex, ActiveSpread.ActiveSheet.ActiveColumnIndex)
                objSpread.OnPasteItemAfter(Me, PasteItemAfterParaEnd)
                ' Handled stops the base class from pasting the same text a second time.
                e.Handled = True

            Else
                ' The default Spread paste runs when custom paste handling is switched off.
                MyBase.OnClipboardPasting(e)
            End If

        Finally
            'クリップボードコピー対応　Add begin
            Dim frmMain As Form = Me.FindForm
            ' Excel pastes write cells directly, so the form's undo history is cleared. The form's
            ' UndoRedoManager property is read by reflection. A missing form or property throws
            ' inside the Try and is ignored.
            If _ExcelPaste = True Then
                Try
                    Dim objTmp As ComUndoRedo.UndoRedoManager = frmMain.GetType.InvokeMember("UndoRedoManager", System.Reflection.BindingFlags.GetProperty, Nothing, frmMain, Nothing)
                    If objTmp IsNot Nothing Then
                        objTmp.AllClear()
                    End If
                Catch ex As Exception

                End Try
            End If

            ' Reset on every exit, so the next Ctrl+V takes the normal path.
            _ExcelPaste = False
            'クリップボードコピー対応　Add end
        End Try

    End Sub

    ''' <summary>
    ''' After a normal base paste, the change is recorded as one undo step from _CellValue to the
    ''' active cell's new value.
    ''' </summary>
    Protected Overrides Sub OnClipboardPasted(e As ClipboardPastedEventArgs)

        'クリップボードコピー対応　Add begin
        If _ExcelPaste = False Then
            Dim frmMain As Form = Me.FindForm
            Try
                Dim objTmp As ComUndoRedo.UndoRedoManager = frmMain.GetType.InvokeMember("UndoRedoManager", System.Reflection.BindingFlags.GetProperty, Nothing, frmMain, Nothing)
                If objTmp IsNot Nothing Then
                    objTmp.SetAfter(Me, _CellValue, Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value, Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex)
                    ' _CellValue is updated so the next undo step starts from this value.
                    _CellValue = Me.ActiveSheet.Cells(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex).Value
                End If
            Catch ex As Exception

            End Try
        End If
        ' Cleared here as well, because both paste paths can leave it set.
        _ExcelPaste = False
        'クリップボードコピー対応　Add end
        MyBase.OnClipboardPasted(e)
    End Sub

    ''' <summary>
    ''' Every sub-editor opening is cancelled.
    ''' </summary>
    Protected Overrides Sub OnSubEditorOpening(ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs)

        e.Cancel = True

    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Validation is skipped when there is no active cell, when the cell is locked or hidden,
        ' or when _NotValidateFlg is set. In those cases the base OnValidating does not run, so
        ' Validating handlers are not raised.
        If ActiveSheet.ActiveCell Is Nothing Then
            Exit Sub
        End If

        'ActiveCellは変わって送られるのでつねにActiveCellに対するチェック
        '編集可能項目のみチェックをする
        If ActiveSheet.ActiveCell.Locked OrElse ActiveSheet.Rows(ActiveSheet.ActiveRowIndex).Visible = False OrElse _
            ActiveSheet.Columns(ActiveSheet.ActiveColumnIndex).Visible = False Then
            Exit Sub
        End If

        '2012/12/17　Add begin　印刷時データバインドしたくない時用
        If _NotValidateFlg Then Exit Sub
        '2012/12/17　Add end

        MyBase.OnValidating(e)

        ' Focus stays here after a failed validation, so if the pair spread was marked active, its
        ' header highlight and active flag move back to this spread.
        If e.Cancel Then
            'バリデーションエラー時は編集状態を復帰
            If _PairSpread IsNot Nothing Then
                If _PairSpread.Activate Then
                    _PairSpread.DehilightHeader()
                    _PairSpread.Activate = False
                    _PairSpread.CustomResetBackColor(_PairSpread.ActiveSheet.ActiveCell)
                    Me.Activate = True
                    Me.HilightHeader(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex)
                End If
            End If
        End If

    End Sub

#End Region

#Region "イベント処理"

    '右クリック処理
    Private Sub CustomMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CustomMenu.Opening
        ' The cell checks apply only when _RightRow and _RightCol are set (not -1) and inside the
        ' sheet; otherwise the menu opens normally.
        If _RightRow <> -1 AndAlso _RightCol <> -1 AndAlso
            _RightRow <= Me.ActiveSheet.RowCount - 1 AndAlso _RightCol <= Me.ActiveSheet.ColumnCount - 1 Then

            ' Check-box cells never show the menu.
            If TypeOf ActiveSheet.Cells(_RightRow, _RightCol).CellType Is CheckBoxCellType Then
                'チェックボックスの時は何も表示しない。
                e.Cancel = True
                Exit Sub
            ElseIf TypeOf ActiveSheet.Cells(_RightRow, _RightCol).CellType Is CustomTextCellType Then
                '2011/05/31　キーで右クリックする時、もし次の値コピーの場合、メニューが表示されない　Add - BEGIN
                '2011/03/26　SPREAD　タッチバッチセルの近くにメニュが行かない Add - BEGIN
                Dim objCell As CustomTextCellType = ActiveSheet.Cells(_RightRow, _RightCol).CellType
                ' Custom text cells can suppress the menu through NoContextMenu.
                If objCell.NoContextMenu Then
                    e.Cancel = True
                    Exit Sub
                    '2011/03/26　SPREAD　タッチバッチセルの近くにメニュが行かない Add - END
                    '2011/05/31　キーで右クリックする時、もし次の値コピーの場合、メニューが表示されない　Add - END
                End If
            End If
        End If

        ' Handlers get the active cell, not the right-clicked cell, together with the menu so they
        ' can change items.
        Dim evt As ContextMenuOpenEventArg = New ContextMenuOpenEventArg(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex, CustomMenu)
        RaiseEvent CustomContextMenuOpen(evt)

    End Sub

    Private Sub ComboBoxCell_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxCell.KeyDown
        ' Set or cleared on every key, so it is True only right after Enter.
        _EnterKey = (e.KeyCode = Keys.Enter)
    End Sub

    Private Sub ComboBoxCell_DropDown(ByVal sender As System.Object, ByVal e As FarPoint.Win.DropDownEventArgs) Handles ComboBoxCell.DropDown
        ' A drop-down opened by Enter is cancelled and a Tab is sent instead, which moves on
        ' rather than opening the list.
        If _EnterKey Then
            e.Cancel = True
            SendKeys.Send("{Tab}")
        End If
        ' Cleared after each drop-down so only the one directly after Enter is affected.
        _EnterKey = False
    End Sub

    Private Sub CustomMouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        ' Wheel input while editing in a multiline GeneralEditor ends edit mode.
        If EditMode = True Then
            If TypeOf (EditingControl) Is GeneralEditor Then
                If CType(EditingControl, GeneralEditor).Multiline = True Then
                    EditMode = False
                End If
            End If
        End If
    End Sub

#Region "右クリックメニュー"

    Private Sub ContextMenuCut(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Cut, copy and paste are sent as keystrokes so the Spread's own keyboard handling does
        ' the work; SendWait returns after the keys are processed, and then the clicked event is
        ' raised.
        SendKeys.SendWait("^x")
        RaiseEvent CostomContextMenuClicked()
    End Sub

    Private Sub ContextMenuCopy(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeys.SendWait("^c")
        RaiseEvent CostomContextMenuClicked()
    End Sub

    Private Sub ContextMenuPaste(ByVal sender As Object, ByVal e As System.EventArgs)
        'クリップボードコピー対応　Add
        _ExcelPaste = False
        ' _ExcelPaste is cleared first so OnClipboardPasting takes the normal path and
        ' OnClipboardPasted records undo.
        SendKeys.SendWait("^v")
        RaiseEvent CostomContextMenuClicked()
    End Sub

    Private Sub ContextMenuClear(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Clearing only empties the text of a focused editor; outside edit mode nothing changes,
        ' but the event is still raised.
        If Not EditingControl Is Nothing AndAlso EditingControl.Focused Then
            EditingControl.Text = String.Empty
        End If

        RaiseEvent CostomContextMenuClicked()
    End Sub

    '2013/01/15　Excelコピーを追加　Add begin
    'クリップボードコピー対応　Add
    Protected Sub ContextMenuExcel(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The flag selects the cell-by-cell path, and OnClipboardPasting is called directly with
        ' fresh args; its Finally block then clears the flag and the undo history.
        _ExcelPaste = True
        Dim ev As New ClipboardPastingEventArgs
        OnClipboardPasting(ev)
    End Sub

    Protected Sub ContextMenuLastWeek(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent CostomContextMenuLastWeek()
    End Sub
    '2013/01/15　Excelコピーを追加　Add end

    Public Sub CreateContextMenu(ByVal prmType As Enmメニュー種類)
        ' Each call builds a new menu, replacing the previous one. An enum value with no matching
        ' Case leaves the menu empty.
        CustomMenu = New ContextMenuStrip()
        Select Case prmType
            Case Enmメニュー種類.通常
                CustomMenu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
                CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
                CustomMenu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
                CustomMenu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)
            ' The Excel variant is the normal menu plus a fifth item that routes to
            ' ContextMenuExcel.
            Case Enmメニュー種類.EXCELからの貼り付けあり
                CustomMenu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
                CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
                CustomMenu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
                CustomMenu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)
                '2013/01/15　Excelコピーを追加　Add begin
                'クリップボードコピー対応　Add
                CustomMenu.Items.Add("Excelから貼り付け", Nothing, AddressOf ContextMenuExcel)
                '2013/01/15　Excelコピーを追加　Add end
            Case Enmメニュー種類.コピーのみ
                ' A copy-only menu for read-only grids.
                CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
        End Select

    End Sub

#End Region


#End Region

#Region "公開処理"

    ''' <summary>
    ''' Removes every row and column from the active sheet.
    ''' </summary>
    Public Sub Reset()
        ActiveSheet.RowCount = 0
        ActiveSheet.ColumnCount = 0
    End Sub

    '2010/04/27 Add Start
    Public Sub CustomSetLeftTopCell(ByVal blnStartEdit As Boolean)
        ' By default the editable path through CustomSetActiveCell is used.
        CustomSetLeftTopCell(blnStartEdit, True)
    End Sub

    Public Sub CustomSetLeftTopCell(ByVal blnStartEdit As Boolean, ByVal blnEdit As Boolean)
        ' Requires at least one row and one column beyond the frozen area. The target is the first
        ' non-frozen cell.
        If ActiveSheet.RowCount > ActiveSheet.FrozenRowCount AndAlso ActiveSheet.ColumnCount > ActiveSheet.FrozenColumnCount Then
            If EditModePermanent Then
                ' When no editable column exists from the first non-frozen column, the request
                ' goes to the pair spread. That is skipped if there is no pair or _MainSpread is
                ' 0.
                If GetEditableLeftCol(ActiveSheet.FrozenColumnCount) = -1 Then
                    If _PairSpread Is Nothing Then Exit Sub
                    If _MainSpread = 0 Then Exit Sub
                    _PairSpread.CustomSetLeftTopCell(blnStartEdit, blnEdit)
                Else
                    ' blnEdit chooses between the full move (highlighting and optional editing)
                    ' and a bare SetActiveCell.
                    If blnEdit Then
                        CustomSetActiveCell(ActiveSheet.FrozenRowCount, ActiveSheet.FrozenColumnCount, blnStartEdit)
                    Else
                        ActiveSheet.SetActiveCell(ActiveSheet.FrozenRowCount, ActiveSheet.FrozenColumnCount)
                    End If
                End If
            Else
                ' Outside permanent edit mode only the active cell is set, with no highlighting.
                ActiveSheet.SetActiveCell(ActiveSheet.FrozenRowCount, ActiveSheet.FrozenColumnCount)
            End If
        End If
    End Sub
    '2010/04/27 Add End

    Public Overridable Sub CustomSetActiveCell(ByVal intRow As Integer, ByVal intCol As Integer, ByVal blnStartEdit As Boolean)

        '変更するセルが編集可能な時
        If ActiveSheet.Cells(intRow, intCol).Locked = False AndAlso ActiveSheet.Cells(intRow, intCol).TabStop = True Then
            '2010/04/27 Add Start
            If ActiveSheet.Rows(intRow).Visible = False OrElse ActiveSheet.Columns(intCol).Visible = False Then
                ' A hidden target row or column leaves everything unchanged, even though the cell
                ' is editable.
                Exit Sub
            End If
            '2010/04/27 Add End
            'アクティブセルの色を戻す
            If ActiveSheet.ActiveCell.Locked = False Then
                'ヘッダの色も戻す
                CustomResetBackColor(ActiveSheet.ActiveCell)
            End If

            'ヘッダーの色を戻す
            If (_PairSpread Is Nothing) = False Then
                ' The pair spread loses its highlight and active flag so only one of the pair
                ' appears active.
                _PairSpread.DehilightHeader()
                _PairSpread.Activate = False
            End If


            ' The header highlight is cleared here and redrawn for the new cell below.
            Me.DehilightHeader()

            ' A custom check box with ChangeBackColor False gets no header highlight.
            If TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is CustomCheckBoxCellType AndAlso CType(ActiveSheet.Cells(intRow, intCol).CellType, CustomCheckBoxCellType).ChangeBackColor = False Then
                '何もしない
            Else
                '新しいセルの背景を変える
                Me.HilightHeader(intRow, intCol)
            End If

            ' Marks this spread as the active one of the pair, matching the pair's flag cleared
            ' above.
            Me.Activate = True

            ' The active cell is set after the highlighting, and the background color below is
            ' applied to the new cell.
            ActiveSheet.SetActiveCell(intRow, intCol)

            '入力可の時色を変える
            If ActiveSheet.ActiveCell.Locked = False Then
                ' Every branch sets the same yellow, so any unlocked active cell ends up
                ' highlighted.
                If TypeOf ActiveSheet.ActiveCell.CellType Is CustomCheckBoxCellType AndAlso CType(ActiveSheet.ActiveCell.CellType, CustomCheckBoxCellType).ChangeBackColor = True Then
                    ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128)
                ElseIf TypeOf ActiveSheet.ActiveCell.CellType Is CustomTextCellType AndAlso CType(ActiveSheet.ActiveCell.CellType, CustomTextCellType).ReadOnly = False Then
                    ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128)
                ElseIf TypeOf ActiveSheet.ActiveCell.CellType Is CustomNumberCellType AndAlso CType(ActiveSheet.ActiveCell.CellType, CustomNumberCellType).ReadOnly = False Then
                    ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128)
                Else
                    ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128)
                End If
            End If

            '編集入力状態にする
            If blnStartEdit AndAlso ActiveSheet.ActiveCell.Locked = False Then
                ' Editing starts only when asked for and the cell is unlocked.
                StartCellEditing(EventArgs.Empty, False)
            End If

            ' Enter and ActiveCellChanged are raised explicitly with the target position.
            Dim ev As CustomCellEventArgs = New CustomCellEventArgs(intRow, intCol)
            OnEnter(EventArgs.Empty)
            OnActiveCellChanged(ev)
            Me.Focus()
            '変更後のセルが見えるところに無ければ移動する
            If Me.IsCellInView(0, 0, intRow, intCol) = False Then
                ' Scrolls the least distance needed to bring the new cell into view.
                Me.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
            End If
        Else
            ' A locked or non-tab-stop target makes the cursor try the next usable cell to the
            ' right, with wrap-around. If none is found, the target is made active anyway, without
            ' highlighting or editing.
            If CustomSetNextCell(移動方向.循環あり_右, intRow, intCol, blnStartEdit, True) = False Then
                Dim ev As CustomCellEventArgs = New CustomCellEventArgs(intRow, intCol)
                Me.ActiveSheet.SetActiveCell(intRow, intCol)
                OnEnter(EventArgs.Empty)
                OnActiveCellChanged(ev)
                '変更元のヘッダを元に戻す。
                If Not _PairSpread Is Nothing Then
                    _PairSpread.DehilightHeader()
                    _PairSpread.Activate = False
                End If

                Me.DehilightHeader()
                Me.Activate = True
                '変更後のセルが見えるところに無ければ移動する
                If Me.IsCellInView(0, 0, intRow, intCol) = False Then
                    Me.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
                End If
                Me.Focus()
            End If
        End If
    End Sub

    'Overloading
    Public Sub CustomSetActiveCell(ByVal intRow As Integer, ByVal intCol As Integer)

        ' No Active Sheet on start. causes not being using MultiSheet.
        If ActiveSheet.RowCount = 0 OrElse ActiveSheet.ColumnCount = 0 Then
            ' With no rows or columns there is no cell to activate.
            Exit Sub
        End If

        ' An index past the end wraps to 0; for example, with 10 rows, row 12 becomes row 0. The
        ' column is treated the same way.
        If intRow > Me.ActiveSheet.RowCount - 1 Then
            intRow = 0
        End If

        '先頭列を0とする
        If intCol > Me.ActiveSheet.ColumnCount - 1 Then
            intCol = 0
        End If

        ' Sets the indexes directly, with no highlighting or events.
        ActiveSheet.ActiveRowIndex = intRow
        ActiveSheet.ActiveColumnIndex = intCol
    End Sub

    '検索バーから呼ばれる　特定の列で値を探しフォーカスをセットする
    Public Function CustomSetActiveCell(ByVal intFindCol As Integer, ByVal strValue As String) As Boolean
        '上から値を探す
        If CustomFindActiveCell(intFindCol, strValue) Then
            ' This spread is searched first. Only on a miss is the pair searched, and a match
            ' there moves the pair's active cell.
            Return True
        End If
        '　ペアスプレッドも探す
        If Not _PairSpread Is Nothing Then
            Return _PairSpread.CustomFindActiveCell(intFindCol, strValue)
        End If

        Return False
    End Function

    'このスプレッド内だけで値を探しフォーカスをセットする
    Private Function CustomFindActiveCell(ByVal intFindCol As Integer, ByVal strValue As String) As Boolean
        ' The current column is kept, so the cursor jumps to the matching row without changing
        ' column.
        Dim intCol As Integer = ActiveSheet.ActiveColumnIndex
        For intRow As Integer = 0 To ActiveSheet.RowCount - 1
            ' Compares the displayed Text exactly, and the first match from the top wins.
            If ActiveSheet.Cells(intRow, intFindCol).Text = strValue Then
                ' Goes through CustomSetActiveCell without editing, so a locked match moves on to
                ' the next usable cell to the right.
                CustomSetActiveCell(intRow, intCol, False)
                Return True
            End If
        Next
        ' Reached only when no row matched; the active cell is left where it was.
        Return False
    End Function

#End Region

End Class
