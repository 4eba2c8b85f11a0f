' Handles the clear, print, Excel and close buttons and the events of the grade grid FpSpreadGak,
' which scrolls together with FpSpreadR vertically and FpSpreadD horizontally. Each editable grid
' cell beyond ROW_Title3 and COL_Title3 keeps the shown symbol in Value and a grade letter "A",
' "B" or "C" in Tag. Key shortcuts, click cycling, validation and paste all keep Value and Tag in
' step and then call SetHyoka, and the footer is rebuilt with SetFooterInfoL or SetFooterInfoU
' depending on _Disp. The key-down handler sets the shared flags _KeyPressSkip and _RightClick,
' and the key-press handler reads them. For printing, the header callback sets _KeninX, and the
' page-background handler later uses it to draw the stamp boxes.
Imports System.ComponentModel

Imports ComFunc.CF_Set
Imports ComFunc.CF_Set.SkbSinriStatus

Imports ComSpread
Imports FarPoint.Win.Spread

Imports GrapeCity.Win.Input

Imports ComDB.DBCommon
Imports ComDB.DBGlobal

Imports ComShare.ExecPrg
Imports ComShare.GL.clsGlobal
Imports ComShare.CF.FC
Imports ComShare.MS.clsMsg


Partial Public Class F_AyumiSeikatsuL
    Inherits ComControl.ComHimaFormC





    '************************************************************************************************
    '* Method名    : btnClear_Click
    '* Content      : [クリア]押下処理
    '************************************************************************************************
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click

        ' Nothing is cleared if the user answers No.
        If ShowMessage(Me, メッセージID.クリア確認) = MsgBoxResult.No Then Exit Sub

        AllClearUndoRedo()

        '生活科の評価をクリア
        For Row = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 4
            ' Rows ROW_Title3+1 to RowCount-4 and columns COL_Title3+1 to ColumnCount-4 are
            ' scanned, so the last four rows and columns are left alone. Within that area only
            ' unlocked cells are emptied.
            For Col = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 4
                With FpSpreadGak.ActiveSheet.Cells(Row, Col)
                    If .Locked = False Then
                        .Value = String.Empty
                        .Tag = String.Empty
                        ' SetHyoka is called with False for each cell, and the footer is then
                        ' rebuilt once after the loops, not per cell.
                        SetHyoka(Row, Col, False)
                    End If
                End With
            Next
        Next

        ' Passing -1, -1 rebuilds the footer for the whole sheet. A _Disp value other than 左側 or
        ' 上側 leaves the footer unchanged.
        Select Case _Disp
            Case 観点の位置.左側
                SetFooterInfoL(-1, -1)
            Case 観点の位置.上側
                SetFooterInfoU(-1, -1)
        End Select

        ' All three linked spreads scroll back to their top-left corner, so their viewports stay
        ' aligned.
        FpSpreadGak.CustomSetLeftTopCell(True)
        FpSpreadD.CustomSetLeftTopCell(True)
        FpSpreadR.CustomSetLeftTopCell(True)

        FpSpreadGak.Focus()

    End Sub

    Protected Overrides Sub OnPrintButton()

        ' SetJD_AYUMI_SEIKATSU runs before ProcPrint, so the print works from the grid's current
        ' contents.
        SetJD_AYUMI_SEIKATSU()

        ProcPrint()

    End Sub

    Protected Overrides Sub OnExcelButton()

        ' The same preparation step as printing runs before ProcExcel.
        SetJD_AYUMI_SEIKATSU()

        ProcExcel()

    End Sub

    Protected Overrides Function OnCloseButton() As Boolean

        ' The Boolean returned by ProcExecute is passed back unchanged as the close result.
        Return ProcExecute()

    End Function

    Private Sub FpSpreadGak_LeaveCell(ByVal sender As Object, ByVal e As LeaveCellEventArgs) Handles FpSpreadGak.LeaveCell

        ' The row and column come from the sheet's active cell, not from the event arguments, and
        ' only cells inside the grade area are rescored.
        Dim Row As Int32 = FpSpreadGak.ActiveSheet.ActiveRowIndex
        Dim Col As Int32 = FpSpreadGak.ActiveSheet.ActiveColumnIndex

        If Row >= ROW_Title3 + 1 AndAlso Col >= COL_Title3 + 1 Then
            SetHyoka(Row, Col, True)
        End If

    End Sub

    ''' <summary>
    ''' Maps the cell text back to a grade letter. Symbol 1 gives "C", symbol 2 gives "B" and symbol
    ''' 3 gives "A", each from GetSeikatsuHyokaKigo for the current G_Gaki. Text that matches none
    ''' of them keeps its Value but gets an empty Tag, and SetHyoka then runs with the result.
    ''' </summary>
    Private Sub FpSpreadGak_Validating(sender As Object, e As CancelEventArgs) Handles FpSpreadGak.Validating

        Dim Row As Int32 = FpSpreadGak.ActiveSheet.ActiveRowIndex
        Dim Col As Int32 = FpSpreadGak.ActiveSheet.ActiveColumnIndex

        If Row >= ROW_Title3 + 1 AndAlso Col >= COL_Title3 + 1 Then
            If String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(Row, Col).Text) = False Then
                Select Case FpSpreadGak.ActiveSheet.Cells(Row, Col).Text
                    Case GetSeikatsuHyokaKigo(G_Gaki, 1)
                        FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = "C"
                    Case GetSeikatsuHyokaKigo(G_Gaki, 2)
                        FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = "B"
                    Case GetSeikatsuHyokaKigo(G_Gaki, 3)
                        FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = "A"
                    Case Else
                        FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = String.Empty
                End Select
            Else
                FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = String.Empty
            End If
            SetHyoka(Row, Col, True)
        End If

    End Sub

    ''' <summary>
    ''' Applies the same text-to-letter mapping as the Validating handler, but takes no event
    ''' arguments, so it can be called directly.
    ''' </summary>
    Private Sub FpSpreadGak_Validating()

        Dim Row As Int32 = FpSpreadGak.ActiveSheet.ActiveRowIndex
        Dim Col As Int32 = FpSpreadGak.ActiveSheet.ActiveColumnIndex

        If Row >= ROW_Title3 + 1 AndAlso Col >= COL_Title3 + 1 Then
            If String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(Row, Col).Text) = False Then
                Select Case FpSpreadGak.ActiveSheet.Cells(Row, Col).Text
                    Case GetSeikatsuHyokaKigo(G_Gaki, 1)
                        FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = "C"
                    Case GetSeikatsuHyokaKigo(G_Gaki, 2)
                        FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = "B"
                    Case GetSeikatsuHyokaKigo(G_Gaki, 3)
                        FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = "A"
                    Case Else
                        FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = String.Empty
                End Select
            Else
                FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = String.Empty
            End If
            SetHyoka(Row, Col, True)
        End If

    End Sub

    ''' <summary>
    ''' Turns Z, X and C without modifiers into grades A, B and C. Other keys are sorted into
    ''' pass-through keys, clipboard shortcuts, or keys that are swallowed.
    ''' </summary>
    Private Sub FpSpreadGak_CustomEditingControlKeyDown(sender As Object, e As KeyEventArgs) Handles FpSpreadGak.CustomEditingControlKeyDown

        Dim Row As Int32 = FpSpreadGak.ActiveSheet.ActiveRowIndex
        Dim Col As Int32 = FpSpreadGak.ActiveSheet.ActiveColumnIndex

        If Row >= ROW_Title3 + 1 AndAlso Col >= COL_Title3 + 1 Then
            ' Both flags are reset on each key so the KeyPress handler sees only this key's
            ' decision.
            _KeyPressSkip = False
            _RightClick = False

            If (e.KeyCode = Keys.Z Or e.KeyCode = Keys.X Or e.KeyCode = Keys.C) And e.Modifiers = Keys.None Then

                Dim Hyoka As String = String.Empty
                Select Case e.KeyCode
                    Case Keys.Z
                        Hyoka = "A"
                    Case Keys.X
                        Hyoka = "B"
                    Case Keys.C
                        Hyoka = "C"
                End Select

                ' If the current term has no display text for the chosen grade, the key is dropped
                ' here. SuppressKeyPress is then never set, but KeyPress still marks the character
                ' handled because both flags are False.
                If String.IsNullOrEmpty(GetSeikatsuHyokaDisp(G_Gaki, Hyoka)) = True Then
                    Exit Sub
                End If

                If String.IsNullOrEmpty(Hyoka) = False Then
                    FpSpreadGak.ActiveSheet.Cells(Row, Col).Value = GetSeikatsuHyokaDisp(G_Gaki, Hyoka)
                    ' Tag is set only when the displayed value is non-empty. After a grade is
                    ' entered, the cursor moves right or down depending on which cursor radio
                    ' button is checked, and stays put if neither is.
                    If String.IsNullOrEmpty(CStr(FpSpreadGak_Sheet1.Cells(Row, Col).Value)) Then
                        FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = String.Empty
                    Else
                        FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = Hyoka

                        Select Case True
                            Case rdbCursor1.Checked
                                FpSpreadGak.CustomSetNextCell(ComSpread.ComSpread.移動方向.右, Row, Col, False, True)
                            Case rdbCursor2.Checked
                                FpSpreadGak.CustomSetNextCell(ComSpread.ComSpread.移動方向.下, Row, Col, False, True)
                        End Select
                    End If
                End If

            ElseIf (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) Then

                ' Backspace empties both Value and Tag. Left, Right, Delete and Backspace all set
                ' _KeyPressSkip, so the key reaches the editor unblocked.
                If e.KeyCode = Keys.Back Then
                    FpSpreadGak.ActiveSheet.Cells(Row, Col).Value = String.Empty
                    FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = String.Empty
                End If

                _KeyPressSkip = True
                Exit Sub

            ElseIf (e.KeyCode = Keys.C And e.Modifiers = Keys.Control) Or (e.KeyCode = Keys.V And e.Modifiers = Keys.Control) Or (e.KeyCode = Keys.X And e.Modifiers = Keys.Control) Then

                ' For Ctrl+C, Ctrl+V and Ctrl+X, validation runs first so Tag matches the text.
                ' _RightClick then lets the KeyPress through so the clipboard action works.
                FpSpreadGak.DoValidatingEvent()
                _RightClick = True
                Exit Sub

            End If

            ' Every other key inside the grade area is suppressed, so free typing is not possible
            ' there.
            e.SuppressKeyPress = True

        End If

    End Sub

    ''' <summary>
    ''' Blocks character input in the grade area unless the preceding KeyDown set one of the
    ''' pass-through flags.
    ''' </summary>
    Private Sub FpSpreadGak_CustomEditingControlKeyPress(sender As Object, e As KeyPressEventArgs) Handles FpSpreadGak.CustomEditingControlKeyPress
        Dim Row As Int32 = FpSpreadGak.ActiveSheet.ActiveRowIndex
        Dim Col As Int32 = FpSpreadGak.ActiveSheet.ActiveColumnIndex
        If Row >= ROW_Title3 + 1 AndAlso Col >= COL_Title3 + 1 Then
            If (_KeyPressSkip = False) AndAlso (_RightClick = False) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only left clicks on unlocked cells act. The first click enters edit mode and records the
    ''' cell, and a second click on the same cell steps the grade.
    ''' </summary>
    Private Sub FpSpreadGak_EditingControlClick(ByVal sender As Object, ByVal e As EventArgs) Handles FpSpreadGak.CustomEditingControlClick
        If TypeOf e Is MouseEventArgs Then
            Dim Row As Int32 = FpSpreadGak.ActiveSheet.ActiveRowIndex
            Dim Col As Int32 = FpSpreadGak.ActiveSheet.ActiveColumnIndex
            Dim NowCellCheck As MouseEventArgs = DirectCast(e, MouseEventArgs)
            If NowCellCheck.Button = MouseButtons.Left AndAlso FpSpreadGak.ActiveSheet.Cells(Row, Col).Locked = False Then
                If FpSpreadGak.EditCell Is Nothing Then
                    FpSpreadGak.EditCell = FpSpreadGak.ActiveSheet.ActiveCell
                    _ClickRow = FpSpreadGak.ActiveSheet.ActiveRowIndex
                    _ClickCol = FpSpreadGak.ActiveSheet.ActiveColumnIndex
                Else
                    ' A click on a different cell only records its position, so stepping needs two
                    ' clicks on the same cell.
                    If _ClickRow <> FpSpreadGak.ActiveSheet.ActiveRowIndex OrElse _ClickCol <> FpSpreadGak.ActiveSheet.ActiveColumnIndex Then
                        _ClickRow = FpSpreadGak.ActiveSheet.ActiveRowIndex
                        _ClickCol = FpSpreadGak.ActiveSheet.ActiveColumnIndex
                    Else
                        If Row >= ROW_Title3 + 1 AndAlso Col >= COL_Title3 + 1 Then

                            Dim NewTag As String = String.Empty

                            ' The steps are empty → A → B → C → empty, skipping any grade whose
                            ' symbol is empty for G_Gaki. For example, if symbol 2 is empty, A
                            ' goes to C. From B, if symbol 1 is empty, NewTag stays empty and the
                            ' cell clears.
                            If String.IsNullOrEmpty(FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag.ToString) = True Then
                                If String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 3)) = False Then
                                    NewTag = "A"
                                ElseIf String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 2)) = False Then
                                    NewTag = "B"
                                ElseIf String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 1)) = False Then
                                    NewTag = "C"
                                End If
                            Else
                                Select Case FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag.ToString
                                    Case "A"
                                        If String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 2)) = False Then
                                            NewTag = "B"
                                        ElseIf String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 1)) = False Then
                                            NewTag = "C"
                                        End If
                                    Case "B"
                                        If String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 1)) = False Then
                                            NewTag = "C"
                                        End If
                                    Case "C"
                                        NewTag = String.Empty
                                End Select
                            End If
                            FpSpreadGak.ActiveSheet.Cells(Row, Col).Tag = NewTag
                            ' Value is derived from the new Tag, so the text and the letter always
                            ' change together.
                            FpSpreadGak.ActiveSheet.Cells(Row, Col).Value = GetSeikatsuHyokaDisp(G_Gaki, NewTag)

                            SetHyoka(Row, Col, True)

                        End If
                        ' Edit mode is turned on again, so the next click on the same cell keeps
                        ' stepping.
                        FpSpreadGak.EditMode = True
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub FpSpread_TopChange(sender As Object, e As TopChangeEventArgs) Handles FpSpreadGak.TopChange, FpSpreadR.TopChange

        ' Scrolling vertically in either FpSpreadGak or FpSpreadR moves the other to the same top
        ' row of viewport 0.
        Select Case CType(sender, ComSpread.ComSpread).Name
            Case FpSpreadGak.Name
                FpSpreadR.SetViewportTopRow(0, e.NewTop)
            Case FpSpreadR.Name
                FpSpreadGak.SetViewportTopRow(0, e.NewTop)
        End Select
    End Sub

    Private Sub FpSpread_LeftChange(sender As Object, e As LeftChangeEventArgs) Handles FpSpreadGak.LeftChange, FpSpreadD.LeftChange

        ' Scrolling horizontally in either FpSpreadGak or FpSpreadD moves the other to the same
        ' left column of viewport 0.
        Select Case CType(sender, ComSpread.ComSpread).Name
            Case FpSpreadGak.Name
                FpSpreadD.SetViewportLeftColumn(0, e.NewLeft)
            Case FpSpreadD.Name
                FpSpreadGak.SetViewportLeftColumn(0, e.NewLeft)
        End Select
    End Sub

    Private Sub FpSpreadGak_PasteItemCheck2(sender As Object, e As PasteItemCheckEventArgs) Handles FpSpreadGak.PasteItemCheck2
        ' A pasted value is accepted only if it equals one of the three symbols, and its Tag is
        ' set the same way as in Validating. Any other non-empty text is blanked and the paste is
        ' cancelled, while an empty paste passes through without touching Tag.
        If String.IsNullOrEmpty(e.PasteValue) = False Then
            Select Case e.PasteValue
                Case GetSeikatsuHyokaKigo(G_Gaki, 1)
                    FpSpreadGak.ActiveSheet.Cells(e.PasteRow, e.PasteCol).Tag = "C"
                Case GetSeikatsuHyokaKigo(G_Gaki, 2)
                    FpSpreadGak.ActiveSheet.Cells(e.PasteRow, e.PasteCol).Tag = "B"
                Case GetSeikatsuHyokaKigo(G_Gaki, 3)
                    FpSpreadGak.ActiveSheet.Cells(e.PasteRow, e.PasteCol).Tag = "A"
                Case Else
                    e.PasteValue = String.Empty
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub FpSpreadGak_PasteItemExec(sender As Object, e As PasteItemExecEventArgs) Handles FpSpreadGak.PasteItemExec
        ' Each pasted cell is rescored with False; the footer is rebuilt once in PasteItemAfter.
        SetHyoka(e.PasteRow, e.PasteCol, False)
    End Sub

    Private Sub FpSpreadGak_PasteItemAfter(sender As Object, e As PasteItemAfterEventArgs) Handles FpSpreadGak.PasteItemAfter
        ' After the whole paste, the footer is rebuilt for all cells and the grid goes back into
        ' edit mode.
        Select Case _Disp
            Case 観点の位置.左側
                SetFooterInfoL(-1, -1)
            Case 観点の位置.上側
                SetFooterInfoU(-1, -1)
        End Select
        FpSpreadGak.EditMode = True
    End Sub

    Private Sub FpSpreadGak_PrintBackground(sender As Object, e As PrintBackgroundEventArgs) Handles FpSpreadGak.PrintBackground

        ' S01 of the "Kenin" print default gives the number of stamp boxes, and they are drawn
        ' only on page 1 when that number is above zero.
        Dim TC_PrintDefault As ComTeacher.TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
        If CInt(TC_PrintDefault.S01) > 0 Then
            If e.PageNumber = 1 Then
                Dim KeninX As Int32 = _KeninX
                Using Font As New Font("ＭＳ ゴシック", 7.75F, FontStyle.Regular, GraphicsUnit.Point), Sf As New StringFormat
                Sf.Alignment = StringAlignment.Center
                Sf.LineAlignment = StringAlignment.Center
                ' Boxes are drawn from the highest index down, moving left by KENIN_WIDTH each
                ' time, so index 1 ends up leftmost. For example, with S01 = 3, box 3 is at
                ' _KeninX, box 2 at _KeninX-KENIN_WIDTH and box 1 at _KeninX-2×KENIN_WIDTH.
                For Index As Int32 = CInt(TC_PrintDefault.S01) To 1 Step -1
                    Dim Rect As New Rectangle(KeninX, KENIN_Y, KENIN_WIDTH, KENIN_HEIGHT)
                    Dim RectF As New RectangleF(KeninX, KENIN_Y, KENIN_WIDTH, KENIN_T_HEIGHT)
                    e.Graphics.DrawRectangle(Pens.Black, Rect)
                    ' The line at KENIN_Y+KENIN_T_HEIGHT separates the title strip, where the
                    ' label is centred, from the rest of the box.
                    e.Graphics.DrawLine(Pens.Black, KeninX, KENIN_Y + KENIN_T_HEIGHT, KeninX + KENIN_WIDTH, KENIN_Y + KENIN_T_HEIGHT)
                    Dim Item As String = String.Empty
                    ' Labels come from S02 to S06 for indexes 1 to 5. A higher index gets an empty
                    ' label.
                    Select Case Index
                        Case 1
                            Item = TC_PrintDefault.S02
                        Case 2
                            Item = TC_PrintDefault.S03
                        Case 3
                            Item = TC_PrintDefault.S04
                        Case 4
                            Item = TC_PrintDefault.S05
                        Case 5
                            Item = TC_PrintDefault.S06
                    End Select
                    e.Graphics.DrawString(Item, Font, Brushes.Black, RectF, Sf)
                    KeninX -= KENIN_WIDTH
                Next
                End Using
            End If
        End If
    End Sub

    Private Sub F_PrintSetteiAyumi_RequestHeaderFooterString(ByVal sender As Object, ByVal e As EventArgs)

        ' Supplies the header, the footer and the stamp layout for the print settings form. It
        ' must run before PrintBackground, because it sets _KeninX.
        SetFooterGakDisp(True)

        ' In the 上側 layout, the ROW_Title2 fonts are rescaled to 8pt × S03/100. For example, S03 =
        ' 80 gives 6.4pt. The other font properties are copied from the first grade column.
        Dim ZoomRate As Int32 = CInt(_TC_PRINT_DEFAULT.S03)

        Select Case _Disp
            Case 観点の位置.上側
                If COL_Title3 + 1 <= FpSpreadGak.ActiveSheet.ColumnCount - 4 Then
                    Dim BaseFont As Font = FpSpreadGak.ActiveSheet.Cells(ROW_Title2, COL_Title3 + 1).Font
                    For Col As Int32 = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 4
                        FpSpreadGak.ActiveSheet.Cells(ROW_Title2, Col).Font = New Font(BaseFont.Name, CType(8.0 * ZoomRate / 100.0, Single), BaseFont.Style, BaseFont.Unit, CType(BaseFont.GdiCharSet, Byte), BaseFont.GdiVerticalFont)
                    Next
                End If
        End Select

        Dim TC_PrintDefault As ComTeacher.TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")

        Dim Ci As F_PrintSetteiAyumi = DirectCast(sender, F_PrintSetteiAyumi)

        Dim Hs As New System.Text.StringBuilder

        Dim Kokoro As String() = {"", "", "", ""}
        ' The layout and paper size choose _KeninX and the runs of full-width spaces used to push
        ' header and footer text to the right. A paper kind not listed here leaves _KeninX
        ' unchanged and the padding empty.
        Select Case _Disp
            Case 観点の位置.左側
                Select Case Ci.PaperKind
                    Case Printing.PaperKind.A3
                        _KeninX = KENIN_X_A3_L
                        Kokoro(0) = "".PadLeft(8, "　"c)
                        Kokoro(1) = "".PadLeft(8, "　"c)
                        Kokoro(2) = "".PadLeft(30, "　"c)
                        Kokoro(3) = "".PadLeft(134, "　"c)
                    Case Printing.PaperKind.A4
                        _KeninX = KENIN_X_A4_L
                        Kokoro(0) = "".PadLeft(8, "　"c)
                        Kokoro(1) = "".PadLeft(8, "　"c)
                        Kokoro(2) = "".PadLeft(10, "　"c)
                        Kokoro(3) = "".PadLeft(85, "　"c)
                    Case Printing.PaperKind.B4
                        _KeninX = KENIN_X_B4_L
                        Kokoro(0) = "".PadLeft(14, "　"c)
                        Kokoro(1) = "".PadLeft(14, "　"c)
                        Kokoro(2) = "".PadLeft(25, "　"c)
                        Kokoro(3) = "".PadLeft(111, "　"c)
                    Case Printing.PaperKind.B5
                        _KeninX = KENIN_X_B5_L
                        Kokoro(0) = "".PadLeft(6, "　"c)
                        Kokoro(1) = "".PadLeft(6, "　"c)
                        Kokoro(2) = "".PadLeft(10, "　"c)
                        Kokoro(3) = "".PadLeft(69, "　"c)
                End Select
            Case 観点の位置.上側
                Select Case Ci.PaperKind
                    Case Printing.PaperKind.A3
                        _KeninX = KENIN_X_A3_U
                        Kokoro(0) = "".PadLeft(14, "　"c)
                        Kokoro(1) = "".PadLeft(14, "　"c)
                        Kokoro(2) = "".PadLeft(70, "　"c)
                        Kokoro(3) = "".PadLeft(198, "　"c)
                    Case Printing.PaperKind.A4
                        _KeninX = KENIN_X_A4_U
                        Kokoro(0) = "".PadLeft(8, "　"c)
                        Kokoro(1) = "".PadLeft(8, "　"c)
                        Kokoro(2) = "".PadLeft(30, "　"c)
                        Kokoro(3) = "".PadLeft(131, "　"c)
                    Case Printing.PaperKind.B4
                        _KeninX = KENIN_X_B4_U
                        Kokoro(0) = "".PadLeft(14, "　"c)
                        Kokoro(1) = "".PadLeft(14, "　"c)
                        Kokoro(2) = "".PadLeft(45, "　"c)
                        Kokoro(3) = "".PadLeft(167, "　"c)
                    Case Printing.PaperKind.B5
                        _KeninX = KENIN_X_B5_U
                        Kokoro(0) = "".PadLeft(6, "　"c)
                        Kokoro(1) = "".PadLeft(6, "　"c)
                        Kokoro(2) = "".PadLeft(10, "　"c)
                        Kokoro(3) = "".PadLeft(107, "　"c)
                End Select
        End Select

        '　"ＭＳ ゴシック"において、全角と半角の幅が2倍
        Hs.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
        Hs.Append(" 学校生活のようす")
        Hs.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
        ' The Spread header codes set font, size, colour and bold, underline and italic. /p and
        ' /pc print the page number and the page count.
        Hs.Append(Kokoro(0) + "(/p///pc)")
        Hs.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb1/fu0/fi0")
        ' {0} and {1} are filled by String.Format below with the class text and the term name.
        Hs.Append("　　　　　" + Kokoro(1) + "{0}  {1}")

        ' G_Gaki 9 prints a fixed whole-year label. Any other value looks up the term name from
        ' L_SY_GAKI using the teacher's Gakisei.
        If G_Gaki = 9 Then
            Ci.HeaderString = String.Format(Hs.ToString, C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組", "年　間")
        Else
            Ci.HeaderString = String.Format(Hs.ToString, C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組", G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki)
        End If

        Dim Fs As New System.Text.StringBuilder
        Fs.Append("/fn""ＭＳ ゴシック""/fz""10""/cl""0""/fb0/fu0/fi0")
        ' /ds prints the output date, pushed right by the Kokoro(3) padding.
        Fs.Append(" " + Kokoro(3) + "出力日：/ds")
        Ci.FooterString = Fs.ToString
        ' When stamp boxes are requested, the top margin becomes KENIN_MARGIN in both layouts to
        ' leave room for them above the grid.
        If CInt(TC_PrintDefault.S01) > 0 Then
            Select Case _Disp
                Case 観点の位置.左側
                    Ci.PrintTopMargin = KENIN_MARGIN
                Case 観点の位置.上側
                    Ci.PrintTopMargin = KENIN_MARGIN
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sets the term combo type before the base class initialises its data.
    ''' </summary>
    Protected Overrides Sub PreInitialDataClass()

        学期コンボ種類 = ComControl.ComHimaFormB.学期種類.前後期ある

    End Sub

End Class
