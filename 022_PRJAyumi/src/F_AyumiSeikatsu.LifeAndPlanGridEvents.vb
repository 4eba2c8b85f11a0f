' Handles input events for two spreadsheet grids on the form and checks a print precondition. In
' the life-evaluation grid, the three columns right after COL_SEI_Yosu accept only grade symbols.
' Z/X/C keys, left clicks, pastes and validation all keep each cell's Tag holding a grade letter
' A–C, while its Value or Text holds the matching symbol from GetSeikatsuHyokaDisp or
' GetSeikatsuHyokaKigo for the current G_Gaki. The key-down handler sets _KeyPressSkip and
' _RightClick, and the key-press handler reads them to decide whether typed characters reach the
' cell. The item grid's entry and edit events show, refresh or hide _ImagePreview, and do nothing
' while _LoadFlag is set.
Imports ComSpread.ComSpread
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg
Imports ComDB.DBGlobal
Imports PRJ_TsutiSakusei.mdlGlobals
Imports ComShare.CS.mdlCommon

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

#Region "メンバー宣言"

    ''画像イメージのプレビューフォーム

#End Region

#Region "生活スプレッド入力用のイベント"

    ''' <summary>
    ''' スプレッドキーダウンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadSei_CustomEditingControlKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FpSpreadSei.CustomEditingControlKeyDown

        Dim Row As Integer = Me.FpSpreadSei.ActiveSheet.ActiveRowIndex
        Dim Col As Integer = Me.FpSpreadSei.ActiveSheet.ActiveColumnIndex

        Select Case Col
            ' Only the three columns right after COL_SEI_Yosu get custom key handling; keys in any
            ' other column pass through untouched.
            Case COL_SEI_Yosu + 1 To COL_SEI_Yosu + 3

                ' Both flags are cleared at the start of each key-down here, and the branches
                ' below set one of them only when the following KeyPress should be let through.
                _KeyPressSkip = False
                _RightClick = False

                '' Z,X,Cキーで評価Ａ～Ｃを入力
                If (e.KeyCode = Keys.Z Or e.KeyCode = Keys.X Or e.KeyCode = Keys.C) And e.Modifiers = Keys.None Then
                    Dim Val As String = String.Empty
                    Select Case e.KeyCode
                        Case Keys.Z
                            Val = "A"
                        Case Keys.X
                            Val = "B"
                        Case Keys.C
                            Val = "C"
                    End Select
                    ' If the current G_Gaki has no display text for the chosen grade, the handler
                    ' exits before SuppressKeyPress, but KeyPress still discards the character
                    ' because both flags are False, so an unused grade cannot be typed.
                    If String.IsNullOrEmpty(GetSeikatsuHyokaDisp(G_Gaki, Val)) = True Then
                        Exit Sub
                    End If
                    If String.IsNullOrEmpty(Val) = False Then
                        Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Value = GetSeikatsuHyokaDisp(G_Gaki, Val)

                        If String.IsNullOrEmpty(CStr(Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Value)) = False Then
                            ' Tag keeps the grade letter behind the display text; validating then
                            ' commits the cell and the active cell moves down, e.g. pressing X in
                            ' row 3 stores B and continues in row 4.
                            Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = Val
                            Me.FpSpreadSei.DoValidatingEvent()

                            Me.FpSpreadSei.CustomSetNextCell(ComSpread.ComSpread.移動方向.下, Row, Col, False, True)

                        Else
                            ' Clearing Tag when the display comes back empty keeps a blank cell
                            ' from carrying a stale letter.
                            Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = String.Empty
                        End If
                    End If

                    ''  矢印キー＆削除キーで移動
                ElseIf (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or
                       e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) Then

                    ''  BackSpace
                    If e.KeyCode = Keys.Back Then
                        ' Backspace clears both the shown symbol and the stored letter, while
                        ' Delete and the arrow keys are left to the control.
                        Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Value = String.Empty
                        Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = String.Empty
                    End If

                    ' _KeyPressSkip lets the matching KeyPress through, and Return skips the
                    ' SuppressKeyPress line below.
                    _KeyPressSkip = True

                    Return

                    ''  ショートカットキーのチェックはスキップ
                ElseIf (e.KeyCode = Keys.C And e.Modifiers = Keys.Control) Or
                       (e.KeyCode = Keys.V And e.Modifiers = Keys.Control) Or
                       (e.KeyCode = Keys.X And e.Modifiers = Keys.Control) Then

                    ' Clipboard shortcuts commit the current edit first, and _RightClick then
                    ' keeps KeyPress from swallowing the keystroke.
                    Me.FpSpreadSei.DoValidatingEvent()

                    _RightClick = True

                    Return
                End If

                ' Every other key is suppressed, so free text cannot be typed into a grade column.
                e.SuppressKeyPress = True

        End Select

    End Sub

    ''' <summary>
    ''' キープレスイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadSei_CustomEditingControlKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FpSpreadSei.CustomEditingControlKeyPress

        Dim Row As Integer = Me.FpSpreadSei.ActiveSheet.ActiveRowIndex
        Dim Col As Integer = Me.FpSpreadSei.ActiveSheet.ActiveColumnIndex

        Select Case Col
            Case COL_SEI_Yosu + 1 To COL_SEI_Yosu + 3
                ' A character passes only when the preceding KeyDown set one of the flags;
                ' otherwise Handled = True drops it.
                If _KeyPressSkip = True Or _RightClick = True Then
                Else
                    e.Handled = True
                End If

        End Select

    End Sub

    ''' <summary>
    ''' 貼付前イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadSei_ClipboardPasting(sender As Object, e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles FpSpreadSei.ClipboardPasting

        ' Non-text clipboard contents are never pasted into this grid.
        If Clipboard.ContainsText = False Then
            e.Handled = True
            Exit Sub
        End If

        Dim str As String = Clipboard.GetText
        ' The pasted text must equal one of the three grade symbols exactly, so text with a
        ' trailing newline or two symbols together cancels the paste; this check applies to every
        ' column of the grid, not only the grade columns.
        If str = GetSeikatsuHyokaKigo(G_Gaki, 1) OrElse str = GetSeikatsuHyokaKigo(G_Gaki, 2) OrElse str = GetSeikatsuHyokaKigo(G_Gaki, 3) Then
        Else
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' エディット後のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadSei_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles FpSpreadSei.Validating

        Dim Row As Integer = Me.FpSpreadSei.ActiveSheet.ActiveRowIndex
        Dim Col As Integer = Me.FpSpreadSei.ActiveSheet.ActiveColumnIndex

        Select Case Col
            ' Only the column at offset G_Gaki from COL_SEI_Yosu is handled; symbol 1 maps to C, 2
            ' to B and 3 to A, the reverse of index order, matching what keyboard and click input
            ' store.
            Case COL_SEI_Yosu + G_Gaki
                If String.IsNullOrEmpty(Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Text) = False Then
                    Dim val As String = Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Text
                    If val = GetSeikatsuHyokaKigo(G_Gaki, 1) Then
                        Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = "C"
                    ElseIf val = GetSeikatsuHyokaKigo(G_Gaki, 2) Then
                        Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = "B"
                    ElseIf val = GetSeikatsuHyokaKigo(G_Gaki, 3) Then
                        Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = "A"
                    Else
                        ' Text matching none of the three symbols leaves an empty Tag, so Tag
                        ' never names a grade the cell does not show.
                        Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = String.Empty
                    End If
                Else
                    Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = String.Empty
                End If

        End Select

    End Sub

    ''' <summary>
    ''' 右クリック処理後のイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FpSpreadSei_CostomContextMenuClicked() Handles FpSpreadSei.CostomContextMenuClicked

        Dim Row As Integer = Me.FpSpreadSei.ActiveSheet.ActiveRowIndex
        Dim Col As Integer = Me.FpSpreadSei.ActiveSheet.ActiveColumnIndex

        Select Case Col
            ' Repeats the Validating mapping after a context-menu action, so text changed through
            ' the menu gets its Tag rebuilt the same way.
            Case COL_SEI_Yosu + G_Gaki
                If String.IsNullOrEmpty(Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Text) = False Then
                    Dim val As String = Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Text
                    If val = GetSeikatsuHyokaKigo(G_Gaki, 1) Then
                        Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = "C"
                    ElseIf val = GetSeikatsuHyokaKigo(G_Gaki, 2) Then
                        Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = "B"
                    ElseIf val = GetSeikatsuHyokaKigo(G_Gaki, 3) Then
                        Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = "A"
                    Else
                        Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = String.Empty
                    End If
                Else
                    Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = String.Empty
                End If

        End Select

    End Sub

    ''' <summary>
    ''' セルクリック時のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadSei_EditingControlClick(sender As Object, e As System.EventArgs) Handles FpSpreadSei.CustomEditingControlClick

        ' Only mouse clicks are handled here; other click sources fall through with no effect.
        If TypeOf e Is System.Windows.Forms.MouseEventArgs Then

            Dim Row As Integer = Me.FpSpreadSei.ActiveSheet.ActiveRowIndex
            Dim Col As Integer = Me.FpSpreadSei.ActiveSheet.ActiveColumnIndex
            Dim me1 As MouseEventArgs = CType(e, MouseEventArgs)
            If me1.Button = MouseButtons.Left Then

                ' Locked cells are never cycled or opened for editing.
                If Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Locked = True Then Exit Sub

                ' The first click only opens the cell for editing; grades change from the next
                ' click on, once EditCell is set.
                If Me.FpSpreadSei.EditCell Is Nothing Then

                    Me.FpSpreadSei.EditCell = Me.FpSpreadSei.ActiveSheet.ActiveCell
                Else
                    Select Case Col
                        Case COL_SEI_Yosu + 1 To COL_SEI_Yosu + 3
                            Dim val As String = String.Empty
                            ' The cycle traced through: with all three symbols defined, clicks go
                            ' blank, A, B, C, blank; if symbol 2 is empty, A goes straight to C;
                            ' when no later grade has a symbol, val stays empty and the cell is
                            ' cleared.
                            If String.IsNullOrEmpty(Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag.ToString) Then
                                If String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 3)) = False Then
                                    val = "A"
                                ElseIf String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 2)) = False Then
                                    val = "B"
                                ElseIf String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 1)) = False Then
                                    val = "C"
                                End If
                            Else
                                Select Case Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag.ToString
                                    Case "A"
                                        If String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 2)) = False Then
                                            val = "B"
                                        ElseIf String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 1)) = False Then
                                            val = "C"
                                        End If
                                    Case "B"
                                        If String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 1)) = False Then
                                            val = "C"
                                        End If
                                    Case "C"
                                        val = String.Empty
                                End Select
                            End If
                            ' Tag and the displayed value are written together so later validation
                            ' and key handling see the same grade.
                            Me.FpSpreadSei.ActiveSheet.Cells(Row, Col).Tag = val
                            Me.FpSpreadSei.SetValue(Row, Col, GetSeikatsuHyokaDisp(G_Gaki, val))
                    End Select
                    Me.FpSpreadSei.EditMode = True
                End If

            End If

        End If

    End Sub

#End Region

#Region "項目スプレッドのプレビュー"

    ''' <summary>
    ''' スプレッド項目のEnterイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadKou_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpreadKou.Enter

        ''  ロード時はスルー
        If _LoadFlag = True Then Exit Sub

        Dim Row As Integer = Me.FpSpreadKou.ActiveSheet.ActiveRowIndex
        Dim Col As Integer = Me.FpSpreadKou.ActiveSheet.ActiveColumnIndex

        ' ControlMojiSu is called before the row check, so it runs for title rows too.
        ControlMojiSu(Me.FpSpreadKou, Row, Col)

        ' Rows up to ROW_KOU_TITLE hide the preview; only the Komoku and Hyoka columns below them
        ' show it.
        If Row >= ROW_KOU_TITLE + 1 Then

            Select Case Col
                Case COL_KOU_Komoku, COL_KOU_Hyoka
                    ' Entry passes True to RealPreview, while EditChange passes False.
                    Call RealPreview(DirectCast(sender, ComSpread.ComSpread), True)
                Case Else
                    Me._ImagePreview.Hide()
            End Select
        Else
            Me._ImagePreview.Hide()
        End If

    End Sub

    ''' <summary>
    ''' スプレッド項目のEnterCellイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadKou_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles FpSpreadKou.EnterCell

        ''  ロード時はスルー
        If _LoadFlag = True Then Exit Sub

        Dim Row As Integer = Me.FpSpreadKou.ActiveSheet.ActiveRowIndex
        Dim Col As Integer = Me.FpSpreadKou.ActiveSheet.ActiveColumnIndex

        ' Same logic as the Enter handler, run when the active cell changes inside the grid rather
        ' than when focus enters it.
        ControlMojiSu(Me.FpSpreadKou, Row, Col)

        If Row >= ROW_KOU_TITLE + 1 Then

            Select Case Col
                Case COL_KOU_Komoku, COL_KOU_Hyoka
                    Call RealPreview(DirectCast(sender, ComSpread.ComSpread), True)
                Case Else
                    Me._ImagePreview.Hide()
            End Select
        Else
            Me._ImagePreview.Hide()
        End If

    End Sub

    ''' <summary>
    ''' セルエディット後のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadKou_EditChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FpSpreadKou.EditChange

        ''  ロード時はスルー
        If _LoadFlag = True Then Exit Sub

        Dim Row As Integer = Me.FpSpreadKou.ActiveSheet.ActiveRowIndex
        Dim Col As Integer = Me.FpSpreadKou.ActiveSheet.ActiveColumnIndex

        ' ControlMojiSu runs on each edit change, before any preview decision.
        ControlMojiSu(Me.FpSpreadKou, Row, Col)

        If Row >= ROW_KOU_TITLE + 1 Then

            Select Case Col
                Case COL_KOU_Komoku, COL_KOU_Hyoka
                    ' While typing, the preview is only refreshed if it is already showing, so
                    ' editing never opens it.
                    If Me._ImagePreview.Visible = True Then
                        Call RealPreview(Me.FpSpreadKou, False)
                    End If
                Case Else
                    ' Leaving the Komoku and Hyoka columns during an edit still hides the preview.
                    Me._ImagePreview.Hide()
            End Select
        Else
            Me._ImagePreview.Hide()
        End If

    End Sub

#End Region

#Region "印刷条件のチェック"
    ''' <summary>
    ''' 印刷条件のチェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function checkPrint() As Boolean

        ' Printing is refused when the Gakisei in G_System differs from the one in G_TC.D_TC_INFO;
        ' the user sees message Comm_M8908 and the caller gets False.
        If G_System.SYSTEM.Gakisei <> G_TC.D_TC_INFO.Gakisei Then
            ShowMessage(Me, メッセージID.Comm_M8908)
            Return False
        End If

        Return True

    End Function
#End Region

End Class
