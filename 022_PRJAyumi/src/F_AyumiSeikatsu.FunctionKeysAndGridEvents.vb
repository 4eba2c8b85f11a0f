' Handles the form's function-key actions (print, Excel output, close, the 諸見本 dialog) and the
' events of its tabs and FarPoint grids. Print, Excel output, the 諸見本 dialog and the attendance
' screen all hide the image preview and need ProcExecute to return True before they go on. The
' external data button calls SetSaveData instead. When a dialog reports new data, undo/redo
' history is cleared and the screen is reloaded through ProcSearch. The 学力 grid takes letter
' grades in its Hyoka column and the 評定 grid takes digit ratings in its Hyotei row, each through a
' KeyDown filter, a KeyPress handler that swallows the typed character, and a click handler that
' cycles values, with _KeyPressSkip carrying state from each KeyDown to the KeyPress after it.
Option Strict On
Option Explicit On

Imports PRJ_TsutiSakusei.mdlGlobals
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlInterface
Imports ComShare.GL.clsGlobal
Imports FarPoint.Win.Spread


Partial Public Class F_AyumiSeikatsu
	Inherits ComControl.ComHimaFormC

    '入力制御

    '列のインデックス

    '行のインデックス

    '共通クラスオブジェクト

    ''' <summary>
    ''' 出力ボタン処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPrintButton()
        ' Hiding the preview and calling Refresh makes the form repaint without the preview before
        ' the checks and print work below start.
        Me._ImagePreview.Hide()
        Me.Refresh()

        '印刷処理
        If Not checkPrint() Then Exit Sub
        ' Printing happens only when checkPrint passes and ProcExecute then returns True; if
        ' either fails, the method returns with nothing printed.
        If ProcExecute() Then
            ' SetAutoFontControl is called only after a successful ProcExecute and always directly
            ' before PrintTsutiHyo; OnExcelButton keeps the same order.
            SetAutoFontControl()    '文字縮小処理
            ' The final False is the only difference from OnExcelButton, which passes True with
            ' the same other arguments.
            PrintTsutiHyo(GetWindow(), G_Nen, G_Gaki, C_CL.D_CL_INFO, C_CL.L_JD_BASE, _JidoId, False)
        End If

    End Sub

    ''' <summary>
    ''' エクセル出力ボタン処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnExcelButton()
        ' Same sequence as OnPrintButton: hide and repaint, then checkPrint, then ProcExecute,
        ' then font shrinking and output.
        Me._ImagePreview.Hide()
        Me.Refresh()

        '印刷処理
        If Not checkPrint() Then Exit Sub
        If ProcExecute() Then
            SetAutoFontControl()    '文字縮小処理
            PrintTsutiHyo(GetWindow(), G_Nen, G_Gaki, C_CL.D_CL_INFO, C_CL.L_JD_BASE, _JidoId, True)
        End If

    End Sub

    ''' <summary>
    ''' 「やめる」ボタンクリック処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnCloseButton() As Boolean
        ' Closing also hides the preview and repaints first, so the preview is gone whatever the
        ' close outcome.
        Me._ImagePreview.Hide()
        Me.Refresh()
        ' ProcExecute's Boolean is handed back to the base form unchanged; no other check runs
        ' here.
        Return ProcExecute()
    End Function

    ''' <summary>
    ''' 諸見本ボタンクリック処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnSyokenButton()
        '入力画面を閉じる
        Me._ImagePreview.Hide()
        ' Both child input windows are closed and their fields set to Nothing before ProcExecute
        ' runs and the modal dialog opens, so neither stays open behind the dialog.
        If Not Me._JidoBunrei Is Nothing Then
            Me._JidoBunrei.Close()
            Me._JidoBunrei = Nothing
        End If
        If Not Me._DotokuAyumi Is Nothing Then
            Me._DotokuAyumi.Close()
            Me._DotokuAyumi = Nothing
        End If

        If ProcExecute() Then
            ' Using disposes the dialog once ShowDialog returns; it is shown modally with this
            ' form as owner and receives this form's C_TCN and C_CL.
            Using frm As New F_SyokenExcel
                frm.起動モード = F_SyokenExcel.Enum起動モード.通知表
                ' The radio button is read at the moment the dialog opens and is passed as 外国語活动
                ' format flag 外国語活動３観点形式.
                frm.外国語活動３観点形式 = Me.rdbGaiInput1.Checked
                frm.C_TCN = Me.C_TCN
                frm.C_CL = Me.C_CL
                frm.ShowDialog(Me)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' 外部データ読込・書出
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnExcelRW_Click() Handles btnExcelRWGai.Click, btnExcelRWGak.Click, btnExcelRWSyu.Click, btnExcelRWKou.Click, btnExcelRWYob.Click, btnExcelRWDtk.Click, btnExcelRWSou.Click, btnExcelRWTok.Click, btnExcelRWSei.Click, btnExcelRWSkn.Click, btnExcelRWOth.Click
        ' Eleven buttons share this handler, so every tab's external data button opens the same
        ' dialog. SetSaveData runs first in place of ProcExecute, and nothing is returned to
        ' check, so the dialog always opens.
        Me.SetSaveData()
        Using frm As New PRJ_ExcelReadWrite.F_ReadWriteSelect
            frm.P_Kubun = PRJ_ExcelReadWrite.F_ReadWriteSelect.Enumデータ区分.通知表
            frm.P_TCN = Me.C_TCN
            frm.P_CL = Me.C_CL
            frm.P_Gaki = G_Gaki
            frm.P_HyoteiAuto = _HyoteiAutoFlg
            ' The screen is reloaded only when the dialog closes with OK and also reports P_Result
            ' True; Cancel or a False result leaves the grids as they were.
            If frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                If frm.P_Result Then
                    ' Undo/redo history is cleared before the reload, so undo cannot reach back to
                    ' values from before the external data was read in.
                    Me.AllClearUndoRedo()
                    ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' 出席入力画面の起動
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnKomuSyu_Click() Handles btnKomuSyu.Click
        ' Same preparation as OnSyokenButton: hide the preview, close both child input windows,
        ' then require ProcExecute.
        Me._ImagePreview.Hide()
        '入力画面を閉じる
        If Not Me._JidoBunrei Is Nothing Then
            Me._JidoBunrei.Close()
            Me._JidoBunrei = Nothing
        End If
        If Not Me._DotokuAyumi Is Nothing Then
            Me._DotokuAyumi.Close()
            Me._DotokuAyumi = Nothing
        End If
        If ProcExecute() Then
            Using frm As New F_C4Syuketu
                frm.C_TCN = Me.C_TCN
                frm.C_CL = Me.C_CL
                ' ShowDialog is called here without an owner, and its DialogResult is ignored;
                ' only P_Read decides whether history is cleared and the screen reloaded.
                frm.ShowDialog()
                If frm.P_Read Then
                    Me.AllClearUndoRedo()
                    '再表示
                    ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' タブ移動時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' All three child windows are closed on every tab switch, so none of them stays open over
        ' the newly selected tab.
        If Not Me._ComTenkey Is Nothing Then Me._ComTenkey.Close()
        If Not Me._JidoBunrei Is Nothing Then Me._JidoBunrei.Close()
        If Not Me._DotokuAyumi Is Nothing Then Me._DotokuAyumi.Close()

        ' ControlTab runs after the child windows are closed and before the preview is hidden.
        ControlTab()
        Me._ImagePreview.Hide()                                         'プレビューを閉じる
    End Sub

    ''' <summary>
    ''' タブの文字表示位置の調整
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        ' Owner-drawn tab headers: the selected tab gets a pale fill and the others Gainsboro, and
        ' each label is centred in its bounds.
        Dim tbc As TabControl = CType(sender, TabControl)

        Dim tabBrsh As Brush
        Dim txtBrsh As Brush

        '選択中のタブかどうかで色を決定する
        If CBool(e.State And DrawItemState.Selected) Then
            txtBrsh = System.Drawing.Brushes.Black
            ' A new SolidBrush is built only for the selected tab; RGB 250,250,240 gives a light
            ' off-white fill.
            tabBrsh = New SolidBrush(Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer)))
        Else
            txtBrsh = System.Drawing.Brushes.Black
            tabBrsh = System.Drawing.Brushes.Gainsboro
        End If

        'タブコントロールのヘッダー部分をオーナードローする
        Dim rct As System.Drawing.Rectangle = e.Bounds
        ' Centring on both axes places the tab text in the middle of e.Bounds horizontally and
        ' vertically.
        Dim strFmt As New System.Drawing.StringFormat()
        strFmt.Alignment = System.Drawing.StringAlignment.Center     '文字をセンタリング
        strFmt.LineAlignment = System.Drawing.StringAlignment.Center '行をセンタリング

        'タブを塗りつぶす
        e.Graphics.FillRectangle(tabBrsh, rct)

        'タブ名を描画する
        Dim tabName As String = tbc.TabPages(e.Index).Text
        e.Graphics.DrawString(tabName, e.Font, txtBrsh, rct, strFmt)
        strFmt.Dispose()
        ' Only the brush created for the selected tab is disposed; Brushes.Gainsboro and
        ' Brushes.Black are shared system brushes and are not disposed.
        If tabBrsh IsNot System.Drawing.Brushes.Gainsboro Then
            tabBrsh.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' 画面移動時のプレビューの終了
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub sprPreviewOff_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpreadGak.Enter, FpSpreadHyo.Enter, FpSpreadSei.Enter, FpSpreadSyuM.Enter, FpSpreadSyuG.Enter
        ' One handler serves five grids. FpSpreadGak and FpSpreadHyo also have their own Enter
        ' handlers, so entering either of them both hides the preview and records _ActiveControl.
        Me._ImagePreview.Hide()
    End Sub

#Region "「学力」タブで使用するスプレッドイベント"

    ''' <summary>
    ''' フォーカスを得た時にアクティブコントロールを設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpreadGak.Enter
        ' _ActiveControl names this grid from the moment it takes focus until the Leave handler
        ' below clears it.
        Me._ActiveControl = Me.FpSpreadGak
    End Sub

    ''' <summary>
    ''' フォーカスを失った時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpreadGak.Leave
        '点検入力ボタンにフォーカスが移動した時は処理を行わない
        If Not Me.ActiveControl Is Me.btnTenkey Then
            ' _ActiveControl is kept when focus moved to btnTenkey and cleared for any other
            ' destination, so it still names this grid while the tenkey button has focus.
            Me._ActiveControl = Nothing
        End If
    End Sub

    ''' <summary>
    ''' セル移動時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_LeaveCell(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles FpSpreadGak.LeaveCell
        Dim row, col As Integer

        ' Row and column come from the sheet's active cell, not from the event arguments. SetHyoka
        ' runs when a Hyoka cell is left and again in Validating, so the row is recomputed on both
        ' paths.
        row = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex
        col = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex

        Select Case col
            Case COL_GAK_Hyoka
                '評価
                SetHyoka(row)
        End Select
    End Sub

    ''' <summary>
    ''' 入力後の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FpSpreadGak.Validating
        Dim row, col As Integer

        row = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex
        col = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex

        ' Validating is raised when focus leaves the grid; only the Hyoka column triggers
        ' SetHyoka, and other columns pass through untouched.
        Select Case col
            Case COL_GAK_Hyoka
                '評価
                SetHyoka(row)
        End Select
    End Sub

    ''' <summary>
    ''' KeyDownイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_CustomEditingControlKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles FpSpreadGak.CustomEditingControlKeyDown
        ' Key filter for the Hyoka column only. An accepted key writes a letter straight into the
        ' cell, calls DoValidatingEvent and moves one cell to the right. Left, Right, Delete and
        ' Backspace are passed on to the editor, and every other key is suppressed. Other columns
        ' are not filtered.
        Dim row, col As Integer

        row = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex
        col = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex

        Select Case col
            Case COL_GAK_Hyoka
                '評価
                Me._KeyPressSkip = False
                ' _KeyPressSkip has just been reset, so by default the following KeyPress is
                ' swallowed. Numpad 1–5 are accepted with any modifier, while top-row 1–5 and A–E
                ' need no modifier, which keeps Shift or Ctrl combinations out.
                If (e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.NumPad3 Or e.KeyCode = Keys.NumPad4 Or e.KeyCode = Keys.NumPad5) Or _
                   ((e.KeyCode = Keys.D1 Or e.KeyCode = Keys.D2 Or e.KeyCode = Keys.D3 Or e.KeyCode = Keys.D4 Or e.KeyCode = Keys.D5) And e.Modifiers = Keys.None) Or _
                   ((e.KeyCode = Keys.A Or e.KeyCode = Keys.B Or e.KeyCode = Keys.C Or e.KeyCode = Keys.D Or e.KeyCode = Keys.E) And e.Modifiers = Keys.None) Then
                    '1～5、A～E は入力を認める
                    Dim strSel As String = String.Empty

                    'A～Eは直接入力
                    If e.KeyCode = Keys.A Then
                        strSel = "A"
                    ElseIf e.KeyCode = Keys.B Then
                        strSel = "B"
                    ElseIf e.KeyCode = Keys.C Then
                        strSel = "C"
                    ElseIf e.KeyCode = Keys.D Then
                        ' D and E are accepted only when GetGakDankai reports at least 4 or 5
                        ' levels; otherwise the key is suppressed and the cell is left unchanged.
                        ' Example: with 3 levels, pressing E does nothing.
                        If GetGakDankai(G_Gaki) >= 4 Then
                            strSel = "D"
                        Else
                            e.SuppressKeyPress = True
                            Exit Sub
                        End If
                    ElseIf e.KeyCode = Keys.E Then
                        If GetGakDankai(G_Gaki) >= 5 Then
                            strSel = "E"
                        Else
                            e.SuppressKeyPress = True
                            Exit Sub
                        End If
                    Else
                        ' Digits count up from the lowest letter the level count allows, so the
                        ' highest allowed digit gives A. Example: with 5 levels 1→E, 3→C, 5→A;
                        ' with 4 levels 2→C, 4→A and 5 is refused; with any other count 1→C, 3→A
                        ' and 4 and 5 are refused.
                        Select Case e.KeyCode
                            Case Keys.D1, Keys.NumPad1
                                Select Case GetGakDankai(G_Gaki)
                                    Case 5
                                        strSel = "E"
                                    Case 4
                                        strSel = "D"
                                    Case Else
                                        strSel = "C"
                                End Select

                            Case Keys.D2, Keys.NumPad2
                                Select Case GetGakDankai(G_Gaki)
                                    Case 5
                                        strSel = "D"
                                    Case 4
                                        strSel = "C"
                                    Case Else
                                        strSel = "B"
                                End Select

                            Case Keys.D3, Keys.NumPad3
                                Select Case GetGakDankai(G_Gaki)
                                    Case 5
                                        strSel = "C"
                                    Case 4
                                        strSel = "B"
                                    Case Else
                                        strSel = "A"
                                End Select

                            Case Keys.D4, Keys.NumPad4
                                Select Case GetGakDankai(G_Gaki)
                                    Case 5
                                        strSel = "B"
                                    Case 4
                                        strSel = "A"
                                    Case Else
                                        e.SuppressKeyPress = True
                                        Exit Sub
                                End Select

                            Case Keys.D5, Keys.NumPad5
                                Select Case GetGakDankai(G_Gaki)
                                    Case 5
                                        strSel = "A"
                                    Case 4
                                        e.SuppressKeyPress = True
                                        Exit Sub
                                    Case Else
                                        e.SuppressKeyPress = True
                                        Exit Sub
                                End Select

                        End Select
                    End If

                    '選択された値をセルに書き込む
                    Me.FpSpreadGak.ActiveSheet.Cells(row, col).Value = strSel

                    '再描画
                    Me.FpSpreadGak.DoValidatingEvent()

                    '次の項目にフォーカスを移す
                    Me.FpSpreadGak.CustomSetNextCell(ComSpread.ComSpread.移動方向.右, row, col, False, True)
                ElseIf (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) Then
                    ' Nothing is written in this branch except by Backspace, which clears the cell
                    ' before the key reaches the editor.
                    If e.KeyCode = Keys.Back Then
                        '選択内容を消去(BackSPace)
                        Me.FpSpreadGak.ActiveSheet.Cells(row, col).Value = String.Empty
                    End If

                    ' Setting _KeyPressSkip lets the KeyPress handler pass these keys through, and
                    ' exiting here skips the SuppressKeyPress below.
                    Me._KeyPressSkip = True
                    Exit Sub
                End If

                '上記以外のキーは入力を行わない
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' KeyPressイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_CustomEditingControlKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles FpSpreadGak.CustomEditingControlKeyPress
        ' For Hyoka cells the typed character is discarded unless KeyDown set _KeyPressSkip. An
        ' accepted key such as 1 therefore cannot insert "1" into the editor after KeyDown stored
        ' the mapped letter. Keys suppressed in KeyDown never get here, because SuppressKeyPress
        ' stops the KeyPress event.
        Dim row, col As Integer

        row = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex
        col = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex

        Select Case col
            Case COL_GAK_Hyoka
                '評価
                If Me._KeyPressSkip = False Then e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' 貼り付け時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_ClipboardPasting(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles FpSpreadGak.ClipboardPasting
        ' Pasting is cancelled for this whole grid, so clipboard text cannot bypass the key and
        ' click filters that hold the Hyoka column to allowed grades.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' クリックイベントの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_EditingControlClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpreadGak.CustomEditingControlClick
        ' Only left clicks on unlocked cells count. The first click puts the active cell into edit
        ' mode, and later clicks made while the cell is already being edited step the Hyoka value
        ' through a cycle.
        Dim me_e As MouseEventArgs = Nothing
        Dim row, col As Integer

        ' Events that are not MouseEventArgs are ignored, since the button check needs mouse data.
        If TypeOf e Is MouseEventArgs Then
            me_e = DirectCast(e, MouseEventArgs)
            row = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex
            col = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex

            If me_e.Button = Windows.Forms.MouseButtons.Left AndAlso Not Me.FpSpreadGak.ActiveSheet.Cells(row, col).Locked Then
                ' TenkeySet forces the first-click path even when a cell is already being edited;
                ' it is reset here so the next click cycles normally.
                If Me.FpSpreadGak.EditCell Is Nothing OrElse Me.TenkeySet Then
                    Me.TenkeySet = False    '点検クリアフラグ初期化
                    Me.FpSpreadGak.EditCell = Me.FpSpreadGak.ActiveSheet.ActiveCell
                Else
                    Select Case col
                        Case COL_GAK_Hyoka
                            Dim strSel As String = String.Empty
                            ' Cycle order is blank or any unknown text → A → B → C → D → E →
                            ' blank, cut short by the level count. Example: with 4 levels C goes
                            ' to D and D goes to blank; with 3 levels C goes straight to blank.
                            Select Case Me.FpSpreadGak.ActiveSheet.Cells(row, col).Text
                                Case "A"
                                    strSel = "B"
                                Case "B"
                                    strSel = "C"
                                Case "C"
                                    If GetGakDankai(G_Gaki) >= 4 Then
                                        strSel = "D"
                                    Else
                                        strSel = String.Empty
                                    End If
                                Case "D"
                                    If GetGakDankai(G_Gaki) >= 5 Then
                                        strSel = "E"
                                    Else
                                        strSel = String.Empty
                                    End If
                                Case "E"
                                    strSel = String.Empty
                                Case Else
                                    strSel = "A"
                            End Select
                            '選択された値をセルに書き込む
                            Me.FpSpreadGak.SetValue(row, col, strSel)
                            ' The click path stays on the same cell instead of moving on, so
                            ' SetHyoka is called here directly after the value is written.
                            SetHyoka(row)
                    End Select

                    ' Edit mode is set after writing, so the cell remains in edit mode for the
                    ' next click.
                    Me.FpSpreadGak.EditMode = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 確定チェックボックスクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_CustomCellCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpreadGak.CustomCellCheckedChanged
        ' The Kakutei checkbox is matched by column and ControlHyoka gets the row, because each
        ' entry is a row in this grid; the 評定 grid does the reverse.
        Dim row, col As Integer

        row = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex
        col = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex

        Select Case col
            Case COL_GAK_KakuteiFlg
                '確定チェックの切り替え
                ControlHyoka(row)
        End Select

    End Sub

    ''' <summary>
    ''' スクロール同期
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_TopChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TopChangeEventArgs) Handles FpSpreadGak.TopChange
        ' Keeps the first scrollable row at an even offset from the frozen rows, so rows scroll
        ' two at a time. Example: with 2 frozen rows, scrolling down to top row 5 gives offset 3,
        ' which is odd, so the top moves to 6; scrolling up to 5 moves it to 4.
        Dim ps As Integer = e.NewTop - FpSpreadGak_Sheet1.FrozenRowCount

        If ps Mod 2 = 1 Then
            If e.NewTop > e.OldTop Then
                ' If setting the top row raises TopChange again, the new offset is even and the
                ' handler makes no further change.
                Me.FpSpreadGak.SetViewportTopRow(e.RowViewportIndex, e.NewTop + 1)
            Else
                Me.FpSpreadGak.SetViewportTopRow(e.RowViewportIndex, e.NewTop - 1)
            End If
        End If
    End Sub

#End Region

#Region "「評定」タブで使用するスプレッドイベント"

    ''' <summary>
    ''' フォーカスを得た時にアクティブコントロールを設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadHyo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpreadHyo.Enter
        ' Same role as FpSpreadGak_Enter: _ActiveControl names this grid until it loses focus.
        Me._ActiveControl = Me.FpSpreadHyo
    End Sub

    ''' <summary>
    ''' フォーカスを失った時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadHyo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpreadHyo.Leave
        '点検入力ボタンにフォーカスが移動した時は処理を行わない
        If Not Me.ActiveControl Is Me.btnTenkey Then
            ' Same rule as the 学力 grid: _ActiveControl is kept only while focus is on btnTenkey.
            Me._ActiveControl = Nothing
        End If
    End Sub

    ''' <summary>
    ''' 入力後の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadHyo_CustomEditingControlKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles FpSpreadHyo.CustomEditingControlKeyDown
        ' In this grid the Hyotei field is a row and each column is an entry, so the filter is
        ' chosen by row and keys on other rows are not filtered. An accepted key writes a digit,
        ' calls DoValidatingEvent and moves one cell to the right.
        Dim row, col, sheet As Integer

        row = Me.FpSpreadHyo.ActiveSheet.ActiveRowIndex
        col = Me.FpSpreadHyo.ActiveSheet.ActiveColumnIndex

        Select Case row
            Case ROW_HYO_Hyotei
                '評定
                Me._KeyPressSkip = False
                ' Same acceptance rule as the 学力 grid: numpad digits with any modifier, and
                ' top-row digits and A–E only with no modifier.
                If (e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.NumPad3 Or e.KeyCode = Keys.NumPad4 Or e.KeyCode = Keys.NumPad5) Or _
                   ((e.KeyCode = Keys.D1 Or e.KeyCode = Keys.D2 Or e.KeyCode = Keys.D3 Or e.KeyCode = Keys.D4 Or e.KeyCode = Keys.D5) And e.Modifiers = Keys.None) Or _
                   ((e.KeyCode = Keys.A Or e.KeyCode = Keys.B Or e.KeyCode = Keys.C Or e.KeyCode = Keys.D Or e.KeyCode = Keys.E) And e.Modifiers = Keys.None) Then
                    '1～5、A～E は入力を認める
                    sheet = Me.GetSyoshikiGaki(EnumPage.個表)
                    ' The allowed range comes from HyoteiDankai in G_Page(G_Nen), not from
                    ' GetGakDankai as in the 学力 grid.
                    Dim strSel As String = String.Empty

                    'A～Eは直接入力
                    If e.KeyCode = Keys.A Then
                        '1
                        Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                            ' Letters count down from the top rating, so A is the highest allowed
                            ' digit, B one lower, and so on. Example: with 4 levels A→4, B→3, C→2,
                            ' D→1 and E is refused; with 5 levels E→1; any count other than 3–5
                            ' gives A→2 and B→1 and refuses C–E.
                            Case 5
                                strSel = "5"
                            Case 4
                                strSel = "4"
                            Case 3
                                strSel = "3"
                            Case Else
                                strSel = "2"
                        End Select
                    ElseIf e.KeyCode = Keys.B Then
                        '2
                        Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                            Case 5
                                strSel = "4"
                            Case 4
                                strSel = "3"
                            Case 3
                                strSel = "2"
                            Case Else
                                strSel = "1"
                        End Select
                    ElseIf e.KeyCode = Keys.C Then
                        '"3"
                        Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                            Case 5
                                strSel = "3"
                            Case 4
                                strSel = "2"
                            Case 3
                                strSel = "1"
                            Case Else
                                e.SuppressKeyPress = True
                                Exit Sub
                        End Select
                    ElseIf e.KeyCode = Keys.D Then
                        '"4"
                        Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                            Case 5
                                strSel = "2"
                            Case 4
                                strSel = "1"
                            Case 3
                                e.SuppressKeyPress = True
                                Exit Sub
                            Case Else
                                e.SuppressKeyPress = True
                                Exit Sub
                        End Select
                    ElseIf e.KeyCode = Keys.E Then
                        '"5"
                        Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                            Case 5
                                strSel = "1"
                            Case 4
                                e.SuppressKeyPress = True
                                Exit Sub
                            Case 3
                                e.SuppressKeyPress = True
                                Exit Sub
                            Case Else
                                e.SuppressKeyPress = True
                                Exit Sub
                        End Select
                    Else
                        ' Digits are written as typed when the scale allows them: 1 and 2 always,
                        ' and 3, 4 and 5 only when HyoteiDankai is at least that digit. Example:
                        ' with 3 levels, 4 and 5 are suppressed.
                        Select Case e.KeyCode
                            Case Keys.D1, Keys.NumPad1
                                strSel = "1"
                            Case Keys.D2, Keys.NumPad2
                                strSel = "2"
                            Case Keys.D3, Keys.NumPad3
                                If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 3 Then
                                    strSel = "3"
                                Else
                                    e.SuppressKeyPress = True
                                    Exit Sub
                                End If
                            Case Keys.D4, Keys.NumPad4
                                If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 4 Then
                                    strSel = "4"
                                Else
                                    e.SuppressKeyPress = True
                                    Exit Sub
                                End If
                            Case Keys.D5, Keys.NumPad5
                                If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 5 Then
                                    strSel = "5"
                                Else
                                    e.SuppressKeyPress = True
                                    Exit Sub
                                End If

                        End Select
                    End If

                    '選択された値をセルに書き込む
                    Me.FpSpreadHyo.ActiveSheet.Cells(row, col).Value = strSel
                    '再描画
                    Me.FpSpreadHyo.DoValidatingEvent()

                    '次の項目にフォーカスを移す
                    Me.FpSpreadHyo.CustomSetNextCell(ComSpread.ComSpread.移動方向.右, row, col, False, True)
                ElseIf (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) Then
                    ' Only Backspace clears the cell. Left, Right and Delete go to the editor
                    ' unchanged because _KeyPressSkip is set and the method exits before the
                    ' SuppressKeyPress below.
                    If e.KeyCode = Keys.Back Then
                        '選択内容を消去(BackSPace)
                        Me.FpSpreadHyo.ActiveSheet.Cells(row, col).Value = String.Empty
                    End If

                    Me._KeyPressSkip = True
                    Exit Sub
                End If

                '上記以外のキーは入力を行わない
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' KeyPressイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadHyo_CustomEditingControlKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles FpSpreadHyo.CustomEditingControlKeyPress
        ' On the Hyotei row the typed character is swallowed unless KeyDown allowed the key, in
        ' the same way as the 学力 grid's KeyPress handler.
        Dim row, col As Integer

        row = Me.FpSpreadHyo.ActiveSheet.ActiveRowIndex
        col = Me.FpSpreadHyo.ActiveSheet.ActiveColumnIndex

        Select Case row
            Case ROW_HYO_Hyotei
                '評定
                If Me._KeyPressSkip = False Then e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' 貼付時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadHyo_ClipboardPasting(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles FpSpreadHyo.ClipboardPasting
        ' Pasting is cancelled here as in the 学力 grid, so clipboard text cannot bypass the rating
        ' filters.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' セル内クリックイベントの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadHyo_EditingControlClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpreadHyo.CustomEditingControlClick
        ' Same two-stage click as the 学力 grid, but only the Hyotei row cycles; a click on any
        ' other unlocked row just sets edit mode.
        Dim me_e As MouseEventArgs = Nothing
        Dim row, col As Integer

        If TypeOf e Is MouseEventArgs Then
            me_e = DirectCast(e, MouseEventArgs)
            row = Me.FpSpreadHyo.ActiveSheet.ActiveRowIndex
            col = Me.FpSpreadHyo.ActiveSheet.ActiveColumnIndex

            If me_e.Button = Windows.Forms.MouseButtons.Left AndAlso Not Me.FpSpreadHyo.ActiveSheet.Cells(row, col).Locked Then
                If Me.FpSpreadHyo.EditCell Is Nothing OrElse Me.TenkeySet Then
                    Me.TenkeySet = False    '点検クリアフラグ初期化
                    Me.FpSpreadHyo.EditCell = Me.FpSpreadHyo.ActiveSheet.ActiveCell
                Else
                    Dim strSel As String
                    Dim sheet As Integer

                    Select Case row
                        Case ROW_HYO_Hyotei
                            sheet = Me.GetSyoshikiGaki(EnumPage.個表)
                            strSel = String.Empty
                            ' The cycle runs downward: blank or unknown text → top rating → … → 1
                            ' → blank. Example: with 3 levels blank → 3 → 2 → 1 → blank; with 5
                            ' levels blank → 5 → 4 → 3 → 2 → 1 → blank.
                            Select Case Me.FpSpreadHyo.ActiveSheet.Cells(row, col).Text
                                ' A 5 or 4 that lies above the current scale drops to a value
                                ' inside it. Example: with 3 levels both 5 and 4 step to 3.
                                Case "5"
                                    If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 4 Then
                                        strSel = "4"
                                    Else
                                        strSel = "3"
                                    End If
                                Case "4"
                                    If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 3 Then
                                        strSel = "3"
                                    Else
                                        strSel = "2"
                                    End If
                                Case "3"
                                    strSel = "2"
                                Case "2"
                                    strSel = "1"
                                ' A 1 always steps to blank, whatever the level count.
                                Case "1"
                                    '5段階評定第4、第5段階の場合、空白をセット
                                    Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                        Case 5
                                            strSel = String.Empty
                                        Case 4
                                            strSel = String.Empty
                                        Case 3
                                            strSel = String.Empty
                                        Case Else
                                            strSel = String.Empty
                                    End Select
                                ' Blank or unknown text starts at the top of the scale: the
                                ' HyoteiDankai value itself, or 2 for any count other than 3–5.
                                Case Else
                                    Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                        Case 5
                                            strSel = "5"
                                        Case 4
                                            strSel = "4"
                                        Case 3
                                            strSel = "3"
                                        Case Else
                                            strSel = "2"
                                    End Select
                            End Select
                            '選択された値をセルに書き込む
                            Me.FpSpreadHyo.SetValue(row, col, strSel)
                    End Select

                    ' No recalculation call follows the click change in this grid; edit mode is
                    ' set so the cell remains in edit mode for the next click.
                    Me.FpSpreadHyo.EditMode = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 確定チェックボックスクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadHyo_CustomCellCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpreadHyo.CustomCellCheckedChanged
        Dim row, col As Integer

        row = Me.FpSpreadHyo.ActiveSheet.ActiveRowIndex
        col = Me.FpSpreadHyo.ActiveSheet.ActiveColumnIndex

        ' Kakutei is a row in this grid, so ControlHyotei receives the column of the clicked
        ' entry.
        Select Case row
            Case ROW_HYO_KakuteiFlg
                ControlHyotei(col)
        End Select

    End Sub

#End Region

End Class
