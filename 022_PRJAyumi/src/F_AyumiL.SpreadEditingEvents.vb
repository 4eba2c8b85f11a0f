' Restricts keyboard and mouse input in the grade cells of FpSpreadGak to grade letters or numeric
' ratings, and keeps the neighbouring spreads scrolled in step with it. KeyDown works out the
' value, writes it into the cell and moves the cursor. It also sets _KeyPressSkip, which the
' KeyPress handler for the same key reads to decide whether the typed character is discarded, so
' the pair depends on KeyDown firing first. Mouse clicks use _ClickRow, _ClickCol and TenkeySet as
' shared state: a first click on a cell only opens editing, and a repeated click on the same cell
' steps its value through the grades. The allowed grades come from GetGakDankai(G_Gaki) or
' HyoteiDankai in the 通知表 mode, and from a fixed three-level scale in the 指導要録 mode.
Imports ComClass.CL
Imports ComClass.DB
Imports ComDB.CD
Imports ComShare.GL
Imports ComTeacher.CT
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports PRJ_TsutiSakusei

Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

    'コントロールをクリックした行列
    'キー入力を通すかどうか

    '共通見出し行列

    ''' <summary>
    ''' スプレッド - カスタム編集コントロール キー押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e">キーイベント</param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_CustomEditingControlKeyDown(sender As Object, e As KeyEventArgs) _
    Handles FpSpreadGak.CustomEditingControlKeyDown

        Dim nRowIndex, nColIndex As Integer

        ' The target cell is taken from the sheet's active row and column, because KeyEventArgs
        ' carries no cell position.
        nRowIndex = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex
        nColIndex = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex

        'コンボボックスフォーカス時の入力制御
        If nRowIndex >= ROW_Title3 + 1 AndAlso nColIndex >= COL_Title3 + 1 Then

            ' Only cells strictly below ROW_Title3 and right of COL_Title3 are filtered. Title
            ' cells, and any _ExecMode other than the two cases below, let every key through
            ' unchanged.
            Select Case _ExecMode

                Case 起動モード.通知表
                    ' GetHyokaHyotei picks the letter branch (HYOKA_KBN) or the number branch
                    ' (HYOTEI_KBN) for this cell. Any other result leaves the key unfiltered and
                    ' _KeyPressSkip untouched.
                    Dim KBN As Integer = GetHyokaHyotei(nRowIndex, nColIndex)
                    If KBN = HYOKA_KBN Then
                        '--評価の場合--
                        _KeyPressSkip = False '2015.09.30

                        ' _KeyPressSkip is cleared just before this, so KeyPress swallows the
                        ' character unless one of the editing keys further down sets it again. In
                        ' this condition And binds tighter than Or. NumPad1-5 are therefore
                        ' accepted with any modifier held, while the top-row digits and the
                        ' letters A-E are accepted only with no modifier.
                        If e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.NumPad3 Or _
                          e.KeyCode = Keys.NumPad4 Or e.KeyCode = Keys.NumPad5 Or _
                          (e.KeyCode = Keys.D1 Or e.KeyCode = Keys.D2 Or e.KeyCode = Keys.D3 Or _
                          e.KeyCode = Keys.D4 Or e.KeyCode = Keys.D5) And _
                          e.Modifiers = Keys.None Or _
                          (e.KeyCode = Keys.A Or e.KeyCode = Keys.B Or _
                           e.KeyCode = Keys.C Or e.KeyCode = Keys.D Or e.KeyCode = Keys.E) And _
                          e.Modifiers = Keys.None Then

                            ' Every key accepted above either assigns Val or suppresses itself and
                            ' exits, so an empty Val is never written from this branch.
                            Dim Val As String = String.Empty
                            Select Case e.KeyCode
                                Case Keys.A
                                    Val = "A"
                                Case Keys.B
                                    Val = "B"
                                Case Keys.C
                                    Val = "C"
                                Case Keys.D
                                    ' D and E are accepted only when GetGakDankai(G_Gaki) reports
                                    ' at least four or five levels respectively. Otherwise the key
                                    ' is swallowed and the cell keeps its value.
                                    If GetGakDankai(G_Gaki) >= 4 Then
                                        Val = "D"
                                    Else
                                        e.SuppressKeyPress = True
                                        Exit Sub
                                    End If
                                Case Keys.E
                                    If GetGakDankai(G_Gaki) >= 5 Then
                                        Val = "E"
                                    Else
                                        e.SuppressKeyPress = True
                                        Exit Sub
                                    End If
                                ' Digits count up from the lowest letter, so the letter depends on
                                ' the level count. With five levels 1 gives E and 5 gives A; with
                                ' four levels 1 gives D and 4 gives A; with any other count 1
                                ' gives C and 3 gives A.
                                Case Keys.NumPad1, Keys.D1
                                    Select Case GetGakDankai(G_Gaki)
                                        Case 5
                                            Val = "E"
                                        Case 4
                                            Val = "D"
                                        Case Else
                                            Val = "C"
                                    End Select
                                Case Keys.NumPad2, Keys.D2
                                    Select Case GetGakDankai(G_Gaki)
                                        Case 5
                                            Val = "D"
                                        Case 4
                                            Val = "C"
                                        Case Else
                                            Val = "B"
                                    End Select
                                Case Keys.NumPad3, Keys.D3
                                    Select Case GetGakDankai(G_Gaki)
                                        Case 5
                                            Val = "C"
                                        Case 4
                                            Val = "B"
                                        Case Else
                                            Val = "A"
                                    End Select
                                Case Keys.NumPad4, Keys.D4
                                    Select Case GetGakDankai(G_Gaki)
                                        Case 5
                                            Val = "B"
                                        Case 4
                                            Val = "A"
                                        Case Else
                                            ' With fewer than four levels, 4 has no matching
                                            ' letter, so the key is dropped.
                                            e.SuppressKeyPress = True
                                            Exit Sub
                                    End Select
                                Case Keys.NumPad5, Keys.D5
                                    Select Case GetGakDankai(G_Gaki)
                                        Case 5
                                            Val = "A"
                                        Case 4
                                            ' 5 maps to a letter only with five levels. The
                                            ' four-level case and all other counts drop the key.
                                            e.SuppressKeyPress = True
                                            Exit Sub
                                        Case Else
                                            e.SuppressKeyPress = True
                                            Exit Sub
                                    End Select
                            End Select
                            ' The value is written straight into the cell and DoValidatingEvent is
                            ' called at once, before the cursor leaves the cell.
                            Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Value = Val
                            Me.FpSpreadGak.DoValidatingEvent()

                            'カーソル移動
                            Select Case True
                                ' The cursor moves down when rdbCursor1 is checked and right when
                                ' rdbCursor2 is checked. With neither checked it stays on the
                                ' edited cell.
                                Case Me.rdbCursor1.Checked
                                    Me.FpSpreadGak.CustomSetNextCell(ComSpread.ComSpread.移動方向.下, nRowIndex, nColIndex, False, True)
                                Case Me.rdbCursor2.Checked
                                    Me.FpSpreadGak.CustomSetNextCell(ComSpread.ComSpread.移動方向.右, nRowIndex, nColIndex, False, True)
                            End Select

                        ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Delete _
                                Or e.KeyCode = Keys.Back Then

                            ' Backspace clears the cell here. Left, Right and Delete are left for
                            ' the editing control to handle itself.
                            If e.KeyCode = Keys.Back Then   'バックスペース
                                Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Value = String.Empty
                            End If

                            ' Setting _KeyPressSkip lets the KeyPress handler pass this key's
                            ' character through.
                            _KeyPressSkip = True     '2015.09.30

                            ' Leaving before the suppress line below keeps these keys working
                            ' inside the editing control.
                            Exit Sub   '2015.08.31

                        End If
                        ' This line runs both after a value key has been applied and for every key
                        ' not listed above. In either case the raw keystroke never reaches the
                        ' editor.
                        e.SuppressKeyPress = True   ' キー入力を無効にする
                        Exit Sub

                    ElseIf KBN = HYOTEI_KBN Then
                        '--評定の場合--
                        _KeyPressSkip = False     '2015.09.30 

                        ' Same key filter as the letter branch. Here letters and digits become
                        ' numeric ratings, bounded by HyoteiDankai read from G_Page(G_Nen).
                        If e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.NumPad3 Or _
                          e.KeyCode = Keys.NumPad4 Or e.KeyCode = Keys.NumPad5 Or _
                          (e.KeyCode = Keys.D1 Or e.KeyCode = Keys.D2 Or e.KeyCode = Keys.D3 Or _
                          e.KeyCode = Keys.D4 Or e.KeyCode = Keys.D5) And _
                          e.Modifiers = Keys.None Or _
                          (e.KeyCode = Keys.A Or e.KeyCode = Keys.B Or _
                           e.KeyCode = Keys.C Or e.KeyCode = Keys.D Or e.KeyCode = Keys.E) And _
                          e.Modifiers = Keys.None Then

                            Dim Val As String = String.Empty
                            Select Case e.KeyCode


                                ' Letters count down from the top rating: A gives HyoteiDankai
                                ' itself, B one less, C two less, and so on down to 1. For
                                ' example, with four levels A gives 4, B 3, C 2, D 1, and E is
                                ' dropped. A level count other than 3, 4 or 5 acts like two
                                ' levels, so A gives 2 and B gives 1.
                                Case Keys.A
                                    Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                        Case 5
                                            Val = "5"
                                        Case 4
                                            Val = "4"
                                        Case 3
                                            Val = "3"
                                        Case Else
                                            Val = "2"
                                    End Select
                                Case Keys.B
                                    Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                        Case 5
                                            Val = "4"
                                        Case 4
                                            Val = "3"
                                        Case 3
                                            Val = "2"
                                        Case Else
                                            Val = "1"
                                    End Select
                                Case Keys.C
                                    Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                        Case 5
                                            Val = "3"
                                        Case 4
                                            Val = "2"
                                        Case 3
                                            Val = "1"
                                        Case Else
                                            ' A letter whose rating would fall below 1 is
                                            ' swallowed here and in the D and E cases, so the cell
                                            ' keeps its previous value.
                                            e.SuppressKeyPress = True
                                            Exit Sub
                                    End Select

                                Case Keys.D
                                    Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                        Case 5
                                            Val = "2"
                                        Case 4
                                            Val = "1"
                                        Case 3
                                            e.SuppressKeyPress = True
                                            Exit Sub
                                        Case Else
                                            e.SuppressKeyPress = True
                                            Exit Sub
                                    End Select
                                Case Keys.E
                                    Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                        Case 5
                                            Val = "1"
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

                                ' Digits are taken literally. 1 and 2 are always allowed; 3, 4 and
                                ' 5 only when HyoteiDankai is at least that number, e.g. 4 is
                                ' dropped when HyoteiDankai is 3.
                                Case Keys.NumPad1, Keys.D1
                                    Val = "1"
                                Case Keys.NumPad2, Keys.D2
                                    Val = "2"
                                Case Keys.NumPad3, Keys.D3
                                    If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 3 Then
                                        Val = "3"
                                    Else
                                        e.SuppressKeyPress = True
                                        Exit Sub
                                    End If
                                Case Keys.NumPad4, Keys.D4
                                    If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 4 Then
                                        Val = "4"
                                    Else
                                        e.SuppressKeyPress = True
                                        Exit Sub
                                    End If
                                Case Keys.NumPad5, Keys.D5
                                    If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 5 Then
                                        Val = "5"
                                    Else
                                        e.SuppressKeyPress = True
                                        Exit Sub
                                    End If
                            End Select
                            ' As in the letter branch, the rating is stored as a string and
                            ' validated, and then the cursor moves according to the radio buttons.
                            Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Value = Val
                            Me.FpSpreadGak.DoValidatingEvent()

                            'カーソル移動
                            Select Case True
                                Case Me.rdbCursor1.Checked
                                    Me.FpSpreadGak.CustomSetNextCell(ComSpread.ComSpread.移動方向.下, nRowIndex, nColIndex, False, True)
                                Case Me.rdbCursor2.Checked
                                    Me.FpSpreadGak.CustomSetNextCell(ComSpread.ComSpread.移動方向.右, nRowIndex, nColIndex, False, True)
                            End Select

                        ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Delete _
                                Or e.KeyCode = Keys.Back Then

                            If e.KeyCode = Keys.Back Then   'バックスペース
                                Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Value = String.Empty
                            End If

                            ' Only the four editing keys reach here, so only they let their
                            ' character through to KeyPress.
                            _KeyPressSkip = True     '2015.09.30

                            Exit Sub   '2015.08.31

                        End If
                        ' Reached after an applied rating as well as for unlisted keys, so neither
                        ' kind of keystroke reaches the editor.
                        e.SuppressKeyPress = True   ' キー入力を無効にする
                        Exit Sub
                    End If
                ' This mode uses a fixed three-level scale, so neither GetGakDankai nor
                ' HyoteiDankai is consulted.
                Case 起動モード.指導要録
                    'コンボボックスフォーカス時の入力制御
                    Dim KBN As Integer = GetHyokaHyotei(nRowIndex, nColIndex)
                    If KBN = HYOKA_KBN Then
                        '--評価の場合--
                        _KeyPressSkip = False '2015.09.30

                        ' Only the first three digits and A-C pass. NumPad1-3 again pass with
                        ' modifiers held, while 4, 5, D and E fall through to the suppress line.
                        If e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.NumPad3 Or _
                          (e.KeyCode = Keys.D1 Or e.KeyCode = Keys.D2 Or e.KeyCode = Keys.D3) And _
                          e.Modifiers = Keys.None Or _
                          (e.KeyCode = Keys.A Or e.KeyCode = Keys.B Or e.KeyCode = Keys.C) And _
                          e.Modifiers = Keys.None Then
                            Dim Val As String = String.Empty
                            Select Case e.KeyCode
                                Case Keys.A
                                    Val = "A"
                                Case Keys.B
                                    Val = "B"
                                Case Keys.C
                                    Val = "C"
                                ' Digits map from the bottom, so 1 is C and 3 is A. This is the
                                ' reverse of the rating branch, where a digit is stored as typed.
                                Case Keys.NumPad1, Keys.D1
                                    Val = "C"
                                Case Keys.NumPad2, Keys.D2
                                    Val = "B"
                                Case Keys.NumPad3, Keys.D3
                                    Val = "A"
                            End Select
                            Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Value = Val
                            Me.FpSpreadGak.DoValidatingEvent()
                            'カーソル移動
                            Select Case True
                                Case Me.rdbCursor1.Checked
                                    Me.FpSpreadGak.CustomSetNextCell(ComSpread.ComSpread.移動方向.下, nRowIndex, nColIndex, False, True)
                                Case Me.rdbCursor2.Checked
                                    Me.FpSpreadGak.CustomSetNextCell(ComSpread.ComSpread.移動方向.右, nRowIndex, nColIndex, False, True)
                            End Select

                        ElseIf ((e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right)) _
                                Or e.KeyCode = Keys.Delete _
                                Or e.KeyCode = Keys.Back Then

                            If e.KeyCode = Keys.Back Then
                                Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Value = String.Empty
                            End If

                            ' Marks the key as an editing key so KeyPress does not swallow its
                            ' character.
                            _KeyPressSkip = True     '2015.09.30

                            Exit Sub   '2015.08.31
                        End If
                        ' Value keys that were already applied, and all other keys, are blocked
                        ' here.
                        e.SuppressKeyPress = True   ' キー入力を無効にする
                        Exit Sub

                    ElseIf KBN = HYOTEI_KBN Then
                        '--評定の場合--
                        _KeyPressSkip = False     '2015.09.30

                        If e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.NumPad3 Or _
                          (e.KeyCode = Keys.D1 Or e.KeyCode = Keys.D2 Or e.KeyCode = Keys.D3) And _
                          e.Modifiers = Keys.None Or _
                          (e.KeyCode = Keys.A Or e.KeyCode = Keys.B Or e.KeyCode = Keys.C) And _
                          e.Modifiers = Keys.None Then

                            Dim Val As String = String.Empty
                            Select Case e.KeyCode
                                ' A maps to the highest rating 3 and C to the lowest, 1. Digits
                                ' are stored exactly as typed.
                                Case Keys.A
                                    Val = "3"
                                Case Keys.B
                                    Val = "2"
                                Case Keys.C
                                    Val = "1"
                                Case Keys.NumPad1, Keys.D1
                                    Val = "1"
                                Case Keys.NumPad2, Keys.D2
                                    Val = "2"
                                Case Keys.NumPad3, Keys.D3
                                    Val = "3"
                            End Select
                            Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Value = Val
                            Me.FpSpreadGak.DoValidatingEvent()
                            'カーソル移動
                            Select Case True
                                Case Me.rdbCursor1.Checked
                                    Me.FpSpreadGak.CustomSetNextCell(ComSpread.ComSpread.移動方向.下, nRowIndex, nColIndex, False, True)
                                Case Me.rdbCursor2.Checked
                                    Me.FpSpreadGak.CustomSetNextCell(ComSpread.ComSpread.移動方向.右, nRowIndex, nColIndex, False, True)
                            End Select

                        ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Delete _
                                Or e.KeyCode = Keys.Back Then

                            If e.KeyCode = Keys.Back Then
                                Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Value = String.Empty
                            End If

                            _KeyPressSkip = True     '2015.09.30

                            ' Leaving here skips the suppression, so Left, Right, Delete and Back
                            ' stay live in the editor.
                            Exit Sub   '2015.08.31

                        End If
                        ' Every other key in a rating cell of this mode is discarded.
                        e.SuppressKeyPress = True   ' キー入力を無効にする
                        Exit Sub
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' スプレッド - カスタム編集コントロール キー入力
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e">キーイベント</param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_CustomEditingControlKeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles FpSpreadGak.CustomEditingControlKeyPress

        Dim nRowIndex, nColIndex As Integer

        ' Windows Forms raises KeyPress after KeyDown for the same key. The _KeyPressSkip value
        ' set there therefore decides here whether the typed character is kept.
        nRowIndex = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex
        nColIndex = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex

        'コンボボックスフォーカス時の入力制御
        If nRowIndex >= ROW_Title3 + 1 AndAlso nColIndex >= COL_Title3 + 1 Then

            ' The rule is the same for both cell kinds and does not look at _ExecMode. Title
            ' cells, and cells of any other kind, let the character through.
            Dim KBN As Integer = GetHyokaHyotei(nRowIndex, nColIndex)
            If KBN = HYOKA_KBN Then

                ' Handling the event stops the character from being inserted, so a value just
                ' written by KeyDown is not followed by the letter or digit that was typed.
                If _KeyPressSkip = False Then
                    e.Handled = True
                End If


                Exit Sub
            ElseIf KBN = HYOTEI_KBN Then

                If _KeyPressSkip = False Then
                    e.Handled = True
                End If

                Exit Sub
            End If

        End If

    End Sub

    ''' <summary>
    ''' スプレッド - カスタム編集コントロール クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpreadGak_EditingControlClick(sender As Object, e As EventArgs) _
    Handles FpSpreadGak.CustomEditingControlClick

        ' Only mouse clicks are acted on; other event-argument types reaching this event do
        ' nothing.
        If TypeOf e Is System.Windows.Forms.MouseEventArgs Then
            Dim nRowIndex, nColIndex As Integer

            nRowIndex = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex
            nColIndex = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex

            Dim mo As Windows.Forms.MouseEventArgs = CType(e, Windows.Forms.MouseEventArgs)
            ' Only the left button cycles or records cells.
            If mo.Button = Windows.Forms.MouseButtons.Left Then

                'ロック時
                If Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Locked Then
                    ' Clicks on locked cells change nothing, neither the value, nor EditCell, nor
                    ' the recorded click position.
                    Exit Sub
                End If

                ' Clicks follow a two-stage rule. A click while nothing is being edited, or right
                ' after TenkeySet was raised, only opens editing and records the cell in _ClickRow
                ' and _ClickCol. A later click on that same recorded cell cycles its value.
                If Me.FpSpreadGak.EditCell Is Nothing OrElse TenkeySet Then
                    If Me.FpSpreadGak.EditCell Is Nothing Then
                        ' EditCell is assigned only when empty, so a click that arrives with
                        ' TenkeySet raised keeps the cell already being edited.
                        Me.FpSpreadGak.EditCell = Me.FpSpreadGak.ActiveSheet.ActiveCell
                    End If
                    ' Clearing TenkeySet means the next click on this cell takes the cycling path.
                    TenkeySet = False
                    '2度目のクリック　ロード時に入力用欄のスタイルを設定した場合の処理
                    _ClickRow = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex
                    _ClickCol = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex

                ElseIf Not _ClickRow = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex OrElse _
                   Not _ClickCol = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex Then
                    ' Clicking a different cell just moves the recorded position. Its value is not
                    ' changed until it is clicked again.
                    _ClickRow = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex
                    _ClickCol = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex

                Else

                    'コンボボックスフォーカス時の入力制御
                    If nRowIndex >= ROW_Title3 + 1 AndAlso nColIndex >= COL_Title3 + 1 Then

                        ' Reached on a repeated click on the recorded cell. The value steps down
                        ' one grade from the current text and wraps from the last grade through
                        ' empty back to the top.
                        Select Case _ExecMode

                            Case 起動モード.通知表
                                Dim KBN As Integer = GetHyokaHyotei(nRowIndex, nColIndex)
                                If KBN = HYOKA_KBN Then
                                    '評価の場合   2015.09.01 基本的に初期値は一番上(eg. A)
                                    Dim mValStr As String = String.Empty
                                    ' The cycle reads the cell's displayed Text, so empty or any
                                    ' text that is not an expected grade restarts at A.
                                    Dim CtlText As String = Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Text
                                    If CtlText = "A" Then      '上 から 下 へ順に
                                        mValStr = "B"
                                    ElseIf CtlText = "B" Then
                                        mValStr = "C"
                                    ElseIf CtlText = "C" Then
                                        ' Traced for three levels the cycle is empty, A, B, C,
                                        ' empty. With four levels D follows C before empty, and
                                        ' with five levels E follows D.
                                        If GetGakDankai(G_Gaki) >= 4 Then
                                            mValStr = "D"
                                        Else
                                            mValStr = String.Empty
                                        End If
                                    ElseIf CtlText = "D" Then
                                        If GetGakDankai(G_Gaki) >= 5 Then
                                            mValStr = "E"
                                        Else
                                            mValStr = String.Empty
                                        End If
                                    ElseIf CtlText = "E" Then '5段階評価の場合
                                        mValStr = String.Empty
                                    Else
                                        mValStr = "A"
                                    End If
                                    ' SetValue writes the new grade, and SetHyoka is then called
                                    ' for the same cell with True.
                                    Me.FpSpreadGak.SetValue(nRowIndex, nColIndex, mValStr)
                                    SetHyoka(nRowIndex, nColIndex, True)
                                ElseIf KBN = HYOTEI_KBN Then
                                    Dim mValStr As String = String.Empty
                                    Dim CtlText As String = Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Text
                                    ' Ratings step down from the top; with five levels the cycle
                                    ' is empty, 5, 4, 3, 2, 1, empty. The 5 and 4 branches skip a
                                    ' step the current HyoteiDankai does not allow, e.g. 5 goes to
                                    ' 3 when fewer than four levels are set.
                                    If CtlText = "5" Then      '上 から 下 へ順に
                                        If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 4 Then
                                            mValStr = "4"
                                        Else
                                            mValStr = "3"
                                        End If
                                    ElseIf CtlText = "4" Then
                                        If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 3 Then
                                            mValStr = "3"
                                        Else
                                            mValStr = "2"
                                        End If
                                    ElseIf CtlText = "3" Then
                                        mValStr = "2"

                                    ElseIf CtlText = "2" Then
                                        mValStr = "1"
                                    ElseIf CtlText = "1" Then
                                        ' Every level count leads from 1 to empty, so this Select
                                        ' yields one result whichever case matches.
                                        Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                            Case 5
                                                mValStr = String.Empty
                                            Case 4
                                                mValStr = String.Empty
                                            Case 3
                                                mValStr = String.Empty
                                            Case Else
                                                mValStr = String.Empty
                                        End Select
                                    Else
                                        ' Empty or unexpected text starts at the top rating,
                                        ' HyoteiDankai, or at 2 for any count other than 3, 4 or
                                        ' 5.
                                        Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                                            Case 5
                                                mValStr = "5"
                                            Case 4
                                                mValStr = "4"
                                            Case 3
                                                mValStr = "3"
                                            Case Else
                                                mValStr = "2"
                                        End Select

                                    End If
                                    ' The new rating is stored and SetHyotei is then called for
                                    ' the same cell with True.
                                    Me.FpSpreadGak.SetValue(nRowIndex, nColIndex, mValStr)
                                    SetHyotei(nRowIndex, nColIndex, True)
                                End If
                            ' The fixed three-level scale cycles empty, A, B, C, empty for
                            ' evaluations and empty, 3, 2, 1, empty for ratings.
                            Case 起動モード.指導要録
                                'コンボボックスフォーカス時の入力制御

                                Dim KBN As Integer = GetHyokaHyotei(nRowIndex, nColIndex)
                                If KBN = HYOKA_KBN Then
                                    Dim valstr As String = String.Empty
                                    Dim ctltext As String = Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Text
                                    If ctltext = "A" Then      '上 から 下 へ順に
                                        valstr = "B"
                                    ElseIf ctltext = "B" Then
                                        valstr = "C"
                                    ElseIf ctltext = "C" Then
                                        valstr = String.Empty
                                    Else
                                        valstr = "A"
                                    End If
                                    Me.FpSpreadGak.SetValue(nRowIndex, nColIndex, valstr)
                                    SetHyoka(nRowIndex, nColIndex, True)
                                ElseIf (KBN = HYOTEI_KBN) Then
                                    '評定の場合
                                    Dim valstr As String = String.Empty
                                    Dim ctltext As String = Me.FpSpreadGak.ActiveSheet.Cells(nRowIndex, nColIndex).Text
                                    ' Any text other than 3, 2 or 1, including empty, restarts the
                                    ' cycle at 3.
                                    If ctltext = "3" Then      '上 から 下 へ順に
                                        valstr = "2"
                                    ElseIf ctltext = "2" Then
                                        valstr = "1"
                                    ElseIf ctltext = "1" Then
                                        valstr = String.Empty
                                    Else
                                        valstr = "3"
                                    End If
                                    Me.FpSpreadGak.SetValue(nRowIndex, nColIndex, valstr)
                                    SetHyotei(nRowIndex, nColIndex, True)
                                End If
                        End Select
                    End If

                    ' Edit mode is switched on after every repeated click on the recorded cell.
                    ' This includes title cells and cell kinds that received no new value.
                    Me.FpSpreadGak.EditMode = True

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Reacts to a checked-state change by passing the active cell's position to one of two lock
    ''' routines.
    ''' </summary>
    Private Sub FpSpreadGak_CustomCellCheckedChanged(sender As Object, e As EventArgs) _
    Handles FpSpreadGak.CustomCellCheckedChanged

        Dim nRowIndex, nColIndex As Integer
        nRowIndex = Me.FpSpreadGak.ActiveSheet.ActiveRowIndex
        nColIndex = Me.FpSpreadGak.ActiveSheet.ActiveColumnIndex

        ' Title1 is tested before Title2, so a cell on ROW_Title1 or in COL_Title1 goes to
        ' ControlSubjectLock even if it also lies on a Title2 line. Cells on neither line are
        ' ignored.
        If nRowIndex = ROW_Title1 OrElse nColIndex = COL_Title1 Then
            ControlSubjectLock(nRowIndex, nColIndex)

        ElseIf nRowIndex = ROW_Title2 OrElse nColIndex = COL_Title2 Then
            ControlKantenLock(nRowIndex, nColIndex)
        End If

    End Sub

    ''' <summary>
    ''' Keeps the vertical scroll of FpSpreadGak and FpSpreadR in step: whichever one moved,
    ''' viewport 0 of the other is given the same top row.
    ''' </summary>
    Private Sub FpSpread_TopChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.TopChangeEventArgs) _
    Handles FpSpreadGak.TopChange, FpSpreadR.TopChange

        ' The sender is told apart by Name, which relies on the paired spreads having different
        ' names.
        Select Case CType(sender, ComSpread.ComSpread).Name
            Case Me.FpSpreadGak.Name
                Me.FpSpreadR.SetViewportTopRow(0, e.NewTop)

            Case Me.FpSpreadR.Name
                Me.FpSpreadGak.SetViewportTopRow(0, e.NewTop)

        End Select

    End Sub

    ''' <summary>
    ''' Horizontal scrolling is synchronised the same way, but FpSpreadGak is paired with FpSpreadD.
    ''' FpSpreadR follows only vertical moves and FpSpreadD only horizontal ones.
    ''' </summary>
    Private Sub FpSpread_LeftChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) _
    Handles FpSpreadGak.LeftChange, FpSpreadD.LeftChange

        Select Case CType(sender, ComSpread.ComSpread).Name
            Case Me.FpSpreadGak.Name
                ' The new left column is applied to viewport 0 of FpSpreadD, mirroring the top-row
                ' handling above.
                Me.FpSpreadD.SetViewportLeftColumn(0, e.NewLeft)

            Case Me.FpSpreadD.Name
                Me.FpSpreadGak.SetViewportLeftColumn(0, e.NewLeft)

        End Select

    End Sub

End Class
