' Shows a grid of the tangen for one subject, each with a checkbox, and saves which ones are
' selected for the teacher in C_TCN. Form_Load fills the subject combo, and OnShown builds the
' grid from C_TCN.L_TC_TANGEN. Each tick in the grid is taken from C_TCN.L_TC_SENTAKU_TANGEN. When
' the subject changes, the grid's ticks are written back into that list before the grid is
' rebuilt, so edits to several subjects build up in memory. OK writes the grid back, checks the
' per-subject count and saves in one transaction, and Close resets the list.
Imports FarPoint.Win.Spread
Imports ComShare.MS

Public Class ComSentakuTangen

#Region "定数"

    ''' <summary>
    ''' Subject code whose tangen are shown. It is -1 until SetSubjectCombo sets it.
    ''' SpreadInitailize, SetTangen and ReflectSentakuTangen all use it as the lookup key.
    ''' </summary>
    Private SelectedSubject As Integer = -1
    Private ReadOnly COL_CHECKBOX As Integer = 0
    Private ReadOnly COL_GAKI As Integer = 1
    Private ReadOnly COL_TANGEN As Integer = 2
    ''' <summary>
    ''' Hidden column (its width is set to 0) that holds TangenCd, so ReflectSentakuTangen can match
    ''' each row to its record.
    ''' </summary>
    Private ReadOnly COL_KEY As Integer = 3
    ''' <summary>
    ''' Row 0 holds the header text, and data rows start at this index, so every row loop begins
    ''' here.
    ''' </summary>
    Private ReadOnly FIXED_ROWS As Integer = 1
    Private ReadOnly CLR_HED As System.Drawing.Color = Color.LightGoldenrodYellow
    ''' <summary>
    ''' Row background by Gaki value 1, 2 and 3. Any other Gaki keeps the default colour.
    ''' </summary>
    Private ReadOnly CLR_GAKI1 As System.Drawing.Color = Color.LightCyan
    Private ReadOnly CLR_GAKI2 As System.Drawing.Color = Color.Pink
    Private ReadOnly CLR_GAKI3 As System.Drawing.Color = Color.LemonChiffon

#End Region

#Region "メンバー"

    ''' <summary>
    ''' Must be assigned before the form loads, because every grid and save step reads its lists.
    ''' </summary>
    Property C_TCN As ComTeacher.TCN = Nothing
    ''' <summary>
    ''' When True, the combo opens on its first item. When False, it opens on the global subject
    ''' code.
    ''' </summary>
    Property 国語固定 As Boolean = True
    ''' <summary>
    ''' True while ProcInit fills the combo, so that the SelectedIndexChanged raised by setting the
    ''' selection does not reflect or rebuild a grid that does not exist yet.
    ''' </summary>
    Dim _LoadFlag As Boolean = True
#End Region

#Region "初期処理"

    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        _LoadFlag = True

        ProcInit()

        _LoadFlag = False
    End Sub

    ''' <summary>
    ''' The grid is built here, after Form_Load has set SelectedSubject from the combo.
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        ProcSearch()
    End Sub

#End Region

#Region "イベント"

    'チェックON/OFF
    Private Sub btnOnOff_Click(sender As Object, e As System.EventArgs) Handles btnAllCheck.Click, btnAllOff.Click
        ' Starts below the header so that only data-row checkboxes change.
        For i As Integer = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1
            If sender Is btnAllCheck Then
                FpSpread1_Sheet1.Cells(i, COL_CHECKBOX).Value = True
            Else
                FpSpread1_Sheet1.Cells(i, COL_CHECKBOX).Value = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' The order matters: the grid is copied into the list first so that the count check also sees
    ''' unsaved ticks on the shown subject. The method returns False when the count is too high. A
    ''' database failure in SaveSentakuTangen is rethrown rather than returned as False.
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        ' スプレッドの入力内容を反映
        ReflectSentakuTangen()

        If Not CheckSentakuCount() Then Return False

        If Not SaveSentakuTangen() Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Edits from every subject visited in this dialog live in the same list, so this single Reset
    ''' discards all of them.
    ''' </summary>
    Protected Overrides Function OnCloseButton() As Boolean
        'データの復元
        C_TCN.L_TC_SENTAKU_TANGEN.Reset()

        Return True
    End Function

    Private Sub cmbSubject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSubject.SelectedIndexChanged
        If _LoadFlag Then
            Exit Sub
        End If
        ' スプレッドの入力内容を反映
        ReflectSentakuTangen()

        ' ReflectSentakuTangen must run before this assignment, because it stores the ticks under
        ' SelectedSubject. Swapping the two steps would file the old grid's ticks under the new
        ' subject.
        SelectedSubject = CInt(cmbSubject.SelectedValue)

        ProcSearch()

    End Sub

    Private Sub FpSpread1_CustomCellCheckedChanged(sender As Object, e As EventArgs) Handles FpSpread1.CustomCellCheckedChanged
        ' After a checkbox toggles, this re-sets the active cell to the row and column the sheet
        ' reports and returns focus to the grid.
        FpSpread1.CustomSetActiveCell(FpSpread1_Sheet1.ActiveRowIndex, FpSpread1_Sheet1.ActiveColumnIndex)
        FpSpread1.Focus()
    End Sub

#End Region

#Region "関数"

    Private Sub ProcInit()
        '------------------------------------------
        '教科コンボボックス
        '------------------------------------------
        SetSubjectCombo()

        FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(1)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. The Reset inside SpreadInitailize clears old cell values, so
    ''' a row stays unticked unless SetTangen ticks it.
    ''' </summary>
    Private Sub ProcSearch()
        '------------------------------------------
        'スプレッドの初期化
        '------------------------------------------
        SpreadInitailize()

        '------------------------------------------
        '単元の設定
        '------------------------------------------
        SetTangen()

        ' セル位置設定
        FpSpread1_Sheet1.SetActiveCell(FIXED_ROWS, COL_CHECKBOX)

        FpSpread1.Focus()
    End Sub

    Private Sub SetSubjectCombo()
        ComDB.DBGlobal.G_TC.Set4SubjectCombo(cmbSubject)

        If 国語固定 Then
            cmbSubject.SelectedIndex = 0
        Else
            cmbSubject.SelectedValue = ComShare.GL.clsGlobal.G_SubjectCd
        End If

        ' CInt here needs a selected item, both after SelectedIndex = 0 and after SelectedValue is
        ' set to the global code.
        SelectedSubject = CInt(cmbSubject.SelectedValue)

    End Sub

    Private Sub SetTangen()

        Dim sy_subject As TaldeLix.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(SelectedSubject)
        ' This is the same PickupTangen call SpreadInitailize used to size the rows, so row r
        ' lines up with the r-th tangen in the list.
        Dim l_tangen As List(Of ComTeacher.TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, -1, sy_subject.SubjectCd)


        Dim r As Integer = FIXED_ROWS
        For Each tangen As ComTeacher.TC_TANGEN In l_tangen

            '---------------------------------------------
            '選択状態
            '---------------------------------------------
            Dim TC_SENTAKU_TANGEN As ComTeacher.TC_SENTAKU_TANGEN = C_TCN.L_TC_SENTAKU_TANGEN.FindData(sy_subject.SubjectCd, tangen.TangenCd)
            ' A SubjectCd of -1 marks a record that FindData did not find. Such a row, like one
            ' with SelectFlg 0, keeps the cleared cell.
            If TC_SENTAKU_TANGEN.SubjectCd <> -1 Then
                If TC_SENTAKU_TANGEN.SelectFlg = 1 Then
                    FpSpread1_Sheet1.Cells(r, COL_CHECKBOX).Value = True
                End If
            End If


            '---------------------------------------------
            '学期
            '---------------------------------------------
            Dim sy_gaki As TaldeLix.SY_GAKI = ComDB.DBGlobal.G_SY.L_SY_GAKI.FindData(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei, tangen.Gaki)

            ' Only the first character of the gaki name is shown. An empty NmGaki would make
            ' Substring throw.
            FpSpread1_Sheet1.Cells(r, COL_GAKI).Value = sy_gaki.NmGaki.Substring(0, 1)


            '---------------------------------------------
            '単元名
            '---------------------------------------------
            FpSpread1_Sheet1.Cells(r, COL_TANGEN).Value = tangen.TangenNm

            '---------------------------------------------
            '単元コード
            '---------------------------------------------
            FpSpread1_Sheet1.Cells(r, COL_KEY).Value = tangen.TangenCd

            '---------------------------------------------
            '行色
            '---------------------------------------------
            Select Case tangen.Gaki
                Case 1
                    FpSpread1_Sheet1.Rows(r).BackColor = CLR_GAKI1
                Case 2
                    FpSpread1_Sheet1.Rows(r).BackColor = CLR_GAKI2
                Case 3
                    FpSpread1_Sheet1.Rows(r).BackColor = CLR_GAKI3
            End Select

            r += 1
        Next

    End Sub
    ''' <summary>
    ''' Checks every subject in the combo, not just the one shown, counting records with SelectFlg =
    ''' 1 among FindList results. A subject with 89 or more fails: 88 passes, and 89 shows the
    ''' over-limit message with the subject name and returns False.
    ''' </summary>
    Private Function CheckSentakuCount() As Boolean
        ' Items are read as DataRowView with a SubjectCd column, the shape Set4SubjectCombo is
        ' expected to bind.
        For Each row As DataRowView In cmbSubject.Items
            Dim sy_subject As TaldeLix.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(CInt(row("SubjectCd")))
            Dim l_tangen As List(Of ComTeacher.TC_TANGEN) = C_TCN.L_TC_TANGEN.FindList(-1, sy_subject.SubjectCd)

            Dim SelectedTangenCount As Integer = 0
            For Each tangen As ComTeacher.TC_TANGEN In l_tangen

                '---------------------------------------------
                '選択状態
                '---------------------------------------------
                Dim TC_SENTAKU_TANGEN As ComTeacher.TC_SENTAKU_TANGEN = C_TCN.L_TC_SENTAKU_TANGEN.FindData(sy_subject.SubjectCd, tangen.TangenCd)
                If TC_SENTAKU_TANGEN.SubjectCd <> -1 Then
                    If TC_SENTAKU_TANGEN.SelectFlg = 1 Then
                        SelectedTangenCount += 1
                    End If
                End If
            Next
            If SelectedTangenCount >= 89 Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.選択単元数Over, sy_subject.SubjectNm)
                Return False
            End If
        Next

        Return True

    End Function
    ''' <summary>
    ''' Lays out an empty grid sized to the shown subject's tangen, with a header row, styled
    ''' columns and the key bindings.
    ''' </summary>
    Private Sub SpreadInitailize()
        '------------------------------------------
        'スプレッドの初期設定
        '------------------------------------------
        FpSpread1_Sheet1.Reset()

        '' ヘッダー非表示
        FpSpread1_Sheet1.RowHeaderVisible = False
        FpSpread1_Sheet1.ColumnHeaderVisible = False

        Dim inputMap As FarPoint.Win.Spread.InputMap
        ' Ctrl+X is mapped to no action, and the four arrow keys move one row or column while the
        ' grid has focus.
        inputMap = FpSpread1.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        inputMap.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), _
            FarPoint.Win.Spread.SpreadActions.None)
        inputMap.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), _
            FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        inputMap.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), _
            FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow)
        inputMap.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Right, System.Windows.Forms.Keys.None), _
            FarPoint.Win.Spread.SpreadActions.MoveToNextColumn)
        inputMap.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.None), _
            FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn)

        '------------------------------------------
        '単元数の取得
        '------------------------------------------
        Dim sy_subject As TaldeLix.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(SelectedSubject)
        Dim l_tangen As List(Of ComTeacher.TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, -1, sy_subject.SubjectCd)
        '------------------------------------------
        '行列数の指定
        '------------------------------------------
        FpSpread1_Sheet1.RowCount = FIXED_ROWS + l_tangen.Count                 '単元数＋固定行数
        FpSpread1_Sheet1.ColumnCount = 4                                        '４カラム(チェックボックス，学期，単元名，単元コード)
        ' Freezing the header row keeps the column titles visible while the list scrolls.
        FpSpread1_Sheet1.FrozenRowCount = FIXED_ROWS                            '見出し行固定
        '------------------------------------------
        '行高さ
        '------------------------------------------
        For j As Integer = 0 To FpSpread1_Sheet1.RowCount - 1
            FpSpread1_Sheet1.Rows(j).Height = 25
        Next

        '------------------------------------------
        '1カラム目
        '------------------------------------------
        '幅
        FpSpread1_Sheet1.Columns(COL_CHECKBOX).Width = 40
        '内容（見出し）
        FpSpread1_Sheet1.Cells(0, COL_CHECKBOX).Value = "選択"
        '------------------------------------------
        '2カラム目
        '------------------------------------------
        '幅
        FpSpread1_Sheet1.Columns(COL_GAKI).Width = 40
        '内容（見出し）
        FpSpread1_Sheet1.Cells(0, COL_GAKI).Value = "学期"
        '------------------------------------------
        '3カラム目
        '------------------------------------------
        '幅
        FpSpread1_Sheet1.Columns(COL_TANGEN).Width = 326
        '内容（見出し）
        FpSpread1_Sheet1.Cells(0, COL_TANGEN).Value = "単元名"
        '------------------------------------------
        '4カラム目(非表示)
        '------------------------------------------
        '幅
        FpSpread1_Sheet1.Columns(COL_KEY).Width = 0

        ' Styles the header cells in rows 0 to FIXED_ROWS - 1 and in the first three columns, then
        ' makes the whole header unfocusable so navigation stays on data rows.
        FpSpread1.CustomCellSetText(0, COL_CHECKBOX, FIXED_ROWS - 1, COL_TANGEN, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.75, Nothing, ImeMode.Disable, True, False)
        FpSpread1_Sheet1.Cells(0, 0, FIXED_ROWS - 1, FpSpread1_Sheet1.ColumnCount - 1).CanFocus = False

        '------------------------------------------
        'フレックスモード
        '------------------------------------------
        FpSpread1.CustomCellSetCheck(FIXED_ROWS, COL_CHECKBOX, FpSpread1_Sheet1.RowCount - 1, COL_CHECKBOX, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, False, True)
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_GAKI, FpSpread1_Sheet1.RowCount - 1, COL_GAKI, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.75, Nothing, ImeMode.Disable, True, False)
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_TANGEN, FpSpread1_Sheet1.RowCount - 1, COL_TANGEN, CellHorizontalAlignment.Left, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9.75, Nothing, ImeMode.Disable, True, False)

        '------------------------------------------
        '見出し色設定
        '------------------------------------------
        For j As Integer = 0 To FIXED_ROWS - 1
            FpSpread1_Sheet1.Rows(j).BackColor = ComShare.CS.clsCst.Color_強調タイトルベース
        Next
    End Sub

    ''' <summary>
    ''' Writes the grid's ticks into C_TCN.L_TC_SENTAKU_TANGEN under SelectedSubject. A tangen with
    ''' no record gets a new one, filled with the global teacher id, year, subject and code, and
    ''' added with SetData. Its SelectFlg is then set to 1 or 0 from the checkbox.
    ''' </summary>
    Private Sub ReflectSentakuTangen()

        For i As Integer = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1

            ' The hidden key cell's text becomes the TangenCd lookup value.
            Dim TanSu As String = FpSpread1_Sheet1.Cells(i, COL_KEY).Text

            Dim TC_SENTAKU_TANGEN As ComTeacher.TC_SENTAKU_TANGEN = C_TCN.L_TC_SENTAKU_TANGEN.FindData(SelectedSubject, TanSu)
            If TC_SENTAKU_TANGEN.SubjectCd = -1 Then
                TC_SENTAKU_TANGEN.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                TC_SENTAKU_TANGEN.Nen = ComShare.GL.clsGlobal.G_Nen
                TC_SENTAKU_TANGEN.SubjectCd = SelectedSubject
                TC_SENTAKU_TANGEN.TangenCd = TanSu

                C_TCN.L_TC_SENTAKU_TANGEN.SetData(TC_SENTAKU_TANGEN)
            End If
            ' A cell that was never ticked holds Nothing, and CBool(Nothing) is False, so such
            ' rows get SelectFlg 0.
            If CBool(FpSpread1_Sheet1.Cells(i, COL_CHECKBOX).Value) Then
                TC_SENTAKU_TANGEN.SelectFlg = 1
            Else
                TC_SENTAKU_TANGEN.SelectFlg = 0
            End If


        Next


    End Sub

    ''' <summary>
    ''' Connects, runs updateM_SENTAKU_TANGEN inside a transaction and commits. Any exception rolls
    ''' back and is rethrown, and the Finally block disconnects in every case. The result is True
    ''' only after a commit.
    ''' </summary>
    Private Function SaveSentakuTangen() As Boolean
        Dim rtn As Boolean = False

        Try
            ComDB.DBGlobal.G_DB.Connect()

            Try
                ComDB.DBGlobal.G_DB.BeginTransaction()
                C_TCN.L_TC_SENTAKU_TANGEN.updateM_SENTAKU_TANGEN()
                ComDB.DBGlobal.G_DB.Commit()

                rtn = True

            Catch ex As Exception
                ComDB.DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

        Return rtn
    End Function
#End Region

End Class
