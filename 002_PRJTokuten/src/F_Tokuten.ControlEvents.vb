' Event handlers for the score-entry form: unit selection, column checkboxes, the word-omission
' toggle, Enter-key direction, student order, the tenkey window, clearing, sub-question setup,
' printing, Excel output, closing and an extra dialog. Handlers that change the unit, the order or
' the word-omission setting follow the same sequence. First they save the current scores with
' SetJD_TEST while _ExecFlg is raised, and clear the flag in a Finally. Then they reload the grid
' through ProcSearch while _LoadFlag is True, so that handlers raised by the code's own changes to
' controls return at once. Last, they clear undo/redo history. _TangenCd and _TC_TANGEN hold the
' unit on screen, and most actions refuse to run while _TangenCd is empty.
Imports ComClass
Imports ComDialog
Imports ComTangen
Imports ComTeacher
Imports ComShare
Imports ComShare.GL
Imports ComShare.MS
Imports ComShare.CS
Imports ComControl
Imports PRJ_SetteiSyo


Partial Public Class F_Tokuten
    Inherits ComHimaFormC

    '処理実行中フラグ

    '小設問名マスタ

    '列(態度、児童ID)


#Region "単元選択"

    ''' <summary>
    ''' 単元コード変更イベント
    ''' </summary>
    Private Sub cmbTangenCd_CustomSelectedIndexChangedd(sender As Object, e As EventArgs) Handles cmbTangenCd.CustomSelectedIndexChanged

        ' Every programmatic change to the combo below (the revert and the reselect after
        ' refilling) happens while _LoadFlag is True, so those changes do not re-enter this
        ' handler.
        If _LoadFlag = True Then Exit Sub

        Try
            ' _ExecFlg is raised only around the save, and the Finally resets it even if the save
            ' throws.
            _ExecFlg = True

            '変更前の単元の得点をJD_TESTに保存
            If String.IsNullOrEmpty(_TangenCd) = False Then
                ' The save runs before _TangenCd is overwritten, so the previous unit's scores are
                ' stored under its own code. It is skipped on the first selection, when no unit
                ' was shown yet.
                SetJD_TEST()
            End If

        Finally
            _ExecFlg = False
        End Try

        '選択している単元コードの有効性チェック
        If C_TCN.TangenYukoCheck(G_Gaki, G_SubjectCd, cmbTangenCd.SelectedValue) = False Then
            ' When the chosen unit fails the validity check, the combo returns to the old code.
            ' _TangenCd and _TC_TANGEN are never updated, so the screen keeps showing the previous
            ' unit, whose scores were already saved above.
            Try
                _LoadFlag = True

                '変更前の単元コードに戻す
                ShowMessage(Me, メッセージID.単元コード削除済み)
                cmbTangenCd.SelectedValue = _TangenCd

            Finally
                _LoadFlag = False
            End Try

            Exit Sub
        End If

        '単元コードを格納
        _TangenCd = gfncNothingCnvStr(cmbTangenCd.SelectedValue)

        '選択された単元マスタのデータをセット
        _TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(G_Gaki, G_SubjectCd, _TangenCd)

        '作問区分が記述のみ、自作区分が「記」の場合
        If _TC_TANGEN.TangenKbn = 単元区分.記述のみ.ToID() _
                OrElse _TC_TANGEN.TangenKbn = 単元区分.考えを記述する _
                OrElse _TC_TANGEN.JisakuFlg = 作問区分.記 Then

            ' The reading and extra-dialog buttons are hidden for description-type units or the 記
            ' creation flag, whatever the subject. Otherwise they are shown only for the seven
            ' listed subjects. For example, a non-description unit in 算数 shows both buttons.
            btnReadClicp.Visible = False
            btnDeziPoke.Visible = False

        Else

            If G_SubjectCd.ToString = 教科コード.国語.ToID() _
                        OrElse G_SubjectCd.ToString = 教科コード.算数.ToID() _
                        OrElse G_SubjectCd.ToString = 教科コード.理科.ToID() _
                        OrElse G_SubjectCd.ToString = 教科コード.社会.ToID() _
                        OrElse G_SubjectCd.ToString = 教科コード.英語.ToID() _
                        OrElse G_SubjectCd.ToString = 教科コード.外国語活動.ToID() _
                        OrElse G_SubjectCd.ToString = 教科コード.外国語.ToID() Then

                btnReadClicp.Visible = True
                btnDeziPoke.Visible = True
            Else
                btnReadClicp.Visible = False
                btnDeziPoke.Visible = False
            End If

        End If


        ' Unlike the button rule above, JisakuFlg plays no part here. Only the two
        ' description-type unit kinds disable sub-question setup.
        If _TC_TANGEN.TangenKbn = 単元区分.記述のみ.ToID() _
                    OrElse _TC_TANGEN.TangenKbn = 単元区分.考えを記述する Then
            '単元区分が記述のみもしくは考えを記述するの場合

            btnSyosetsu.Enabled = False

        Else

            btnSyosetsu.Enabled = True

        End If

        Try
            _LoadFlag = True

            '単元コンボの再セット
            Dim BaseTangen As String = _TangenCd

            ' Rebuilding the combo can drop the current selection, so the code is kept in
            ' BaseTangen and reselected. _TangenCd is then read back from the combo so that it
            ' matches what the new list actually holds.
            SetTangenCombo()

            cmbTangenCd.SelectedValue = BaseTangen
            _TangenCd = gfncNothingCnvStr(cmbTangenCd.SelectedValue)

            '単元マスタを取得
            _TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(G_Gaki, G_SubjectCd, _TangenCd)

            'データの再表示
            ProcSearch(画面表示理由.初期表示, Nothing)

        Finally
            _LoadFlag = False
        End Try

    End Sub

#End Region

#Region "チェックボックスオンオフ"

    ''' <summary>
    ''' Each checkbox maps to one grid column: boxes 1 to 5 pass their number and chkInputT passes
    ''' COL_Taido. ControlSpread is called with False for that column only, and then the state of
    ''' all six boxes decides where the grid's selection goes.
    ''' </summary>
    Private Sub chkInput_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkInput1.CheckedChanged _
                                                                                            , chkInput2.CheckedChanged _
                                                                                            , chkInput3.CheckedChanged _
                                                                                            , chkInput4.CheckedChanged _
                                                                                            , chkInput5.CheckedChanged _
                                                                                            , chkInputT.CheckedChanged

        If _LoadFlag = True Then Exit Sub

        'チェックボックス制御
        Select Case CType(sender, CheckBox).Name
            Case chkInput1.Name
                Call ControlSpread(1, False)
            Case chkInput2.Name
                Call ControlSpread(2, False)
            Case chkInput3.Name
                Call ControlSpread(3, False)
            Case chkInput4.Name
                Call ControlSpread(4, False)
            Case chkInput5.Name
                Call ControlSpread(5, False)
            Case chkInputT.Name
                Call ControlSpread(COL_Taido, False)
        End Select


        'ラベル、チェックボックスのチェック状況
        Dim SetTrueFlg As Boolean = False
        Dim chkCheckBox As CheckBox

        For i As Integer = 1 To 5
            ' The search includes child containers and takes the first match. Controls named
            ' chkInput1 to chkInput5 must exist, or indexing the empty result fails.
            chkCheckBox = CType(Controls.Find("chkInput" + i.ToString, True)(0), CheckBox)

            If chkCheckBox.Checked = True Then
                SetTrueFlg = True
                Exit For
            End If
        Next

        If chkInputT.Checked = True Then
            SetTrueFlg = True
        End If


        If SetTrueFlg = True Then

            ' If at least one box is still checked, the grid moves to its top-left cell. Otherwise
            ' the header highlight is removed and both active indexes are set to -1, which leaves
            ' no active cell.
            FpSpread1.CustomSetLeftTopCell(True)

        Else

            'ヘッダーのハイライト消す
            FpSpread1.DehilightHeader()

            FpSpread1_Sheet1.ActiveRowIndex = -1
            FpSpread1_Sheet1.ActiveColumnIndex = -1

        End If

        'フォーカスをアクティブシートに移す
        FpSpread1.ActiveSpread.Focus()

        '元に戻す、やり直す情報クリア(SPREAD内部で行い元情報が取得できなくなるため)
        ClearUndoRedo()

    End Sub

#End Region

#Region "言葉中抜き、文型有無変更"

    ''' <summary>
    ''' _TC_TANGEN.Gengo still holds the stored setting, not the new check state. It chooses the
    ''' confirmation text, and Status picks the direct-input or non-direct variant of that text.
    ''' </summary>
    Private Sub chkGengo_CheckedChanged(sender As Object, e As EventArgs) Handles chkGengo.CheckedChanged

        If _LoadFlag = True Then Exit Sub

        Try
            _ExecFlg = True

            '変更前の単元の得点をJD_TESTに保存
            If String.IsNullOrEmpty(_TangenCd) = False Then

                If _TC_TANGEN.Gengo = clsCst.ペア区分.後 Then

                    'メッセージID
                    Dim MsgID As メッセージID

                    If _TC_TANGEN.Status = 単元ステータス.直接入力 Then

                        '言葉中抜き
                        MsgID = メッセージID.言葉中抜きセット済

                    Else

                        '言葉中抜き
                        MsgID = メッセージID.言葉中抜きセット済2

                    End If

                    '確認メッセージを表示
                    Dim Ret As DialogResult = ShowMessage(Me, MsgID)

                    If Ret = System.Windows.Forms.DialogResult.No Then
                        Try
                            _LoadFlag = True

                            '「いいえ」が選択された場合、チェック状態を元に戻す
                            chkGengo.Checked = (_TC_TANGEN.Gengo = clsCst.ペア区分.後)

                        Finally
                            _LoadFlag = False
                        End Try

                        'フォーカスをアクティブシートに移す
                        FpSpread1.ActiveSpread.Focus()

                        Exit Sub

                    End If

                Else

                    'メッセージID
                    Dim MsgID As メッセージID

                    If _TC_TANGEN.Status = 単元ステータス.直接入力 Then

                        '言葉中抜き
                        MsgID = メッセージID.言葉中抜き解除

                    Else

                        '言葉中抜き
                        MsgID = メッセージID.言葉中抜き解除2

                    End If

                    '確認メッセージを表示
                    Dim Ret As DialogResult = ShowMessage(Me, MsgID)


                    If Ret = System.Windows.Forms.DialogResult.No Then
                        Try
                            _LoadFlag = True

                            '「いいえ」が選択された場合、チェック状態を元に戻す
                            chkGengo.Checked = (_TC_TANGEN.Gengo = clsCst.ペア区分.後)

                        Finally
                            _LoadFlag = False
                        End Try

                        'フォーカスをアクティブシートに移す
                        FpSpread1.ActiveSpread.Focus()

                        Exit Sub

                    End If

                End If

                ' Scores are saved before SetTC_TANGEN writes the unit record. The kanji/word
                ' delete below is checked only after both have run.
                SetJD_TEST()

                'TC_TANGENをセット
                SetTC_TANGEN()

                '言葉中抜きなしかつExcel連携の場合、漢字・言葉のデータを削除する
                If _TC_TANGEN.Gengo = 0 AndAlso _TC_TANGEN.Status = 単元ステータス.Excel連携 Then
                    ' The delete runs only when Gengo is 0 and the unit uses Excel linkage.
                    ' Direct-input units keep their data.
                    C_CL.L_JD_TEST.DeleteKanjiKotoba(G_Gaki, G_SubjectCd, _TangenCd, _TC_TANGEN.Status)
                End If

            End If

        Finally
            _ExecFlg = False
        End Try

        Try
            _LoadFlag = True

            ' The reload runs even when no unit is selected, because only the save block depends
            ' on _TangenCd.
            ProcSearch(画面表示理由.初期表示, Nothing)

        Finally
            _LoadFlag = False
        End Try

        '元に戻す、やり直す情報クリア(SPREAD内部で行い元情報が取得できなくなるため)
        ClearUndoRedo()

    End Sub


#End Region

#Region "カーソル移動"

    Private Sub rdbCursor_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdbCursor1.CheckedChanged _
                                                                                               , rdbCursor2.CheckedChanged
        Try

            ' Validation is suppressed on both grids for the whole handler. The Finally restores
            ' it, including on the early exit during load.
            FpSpread1.NotValidateFlg = True
            FpSpread2.NotValidateFlg = True

            ' The handler fires for both radios of the pair. It acts only when the sender's value
            ' differs from _Cursor, and it reads rdbCursor1.Checked rather than the sender, so
            ' either event sets the same direction on both grids.
            If _Cursor <> GetCursor(CType(sender, ComRadioButton).Name) Then

                If rdbCursor1.Checked = True Then
                    FpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.右
                    FpSpread2.EnterKeyAction = ComSpread.ComSpread.移動方向.右
                Else
                    FpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.下
                    FpSpread2.EnterKeyAction = ComSpread.ComSpread.移動方向.下
                End If

                ' During load the grids still get the new Enter direction, but _Cursor is not
                ' updated and focus is left alone.
                If _LoadFlag = True Then Exit Sub

                _Cursor = GetCursor()

                'フォーカスをアクティブシートに移す
                FpSpread1.ActiveSpread.Focus()

            End If
        Finally
            FpSpread1.NotValidateFlg = False
            FpSpread2.NotValidateFlg = False
        End Try

    End Sub

#End Region

#Region "児童並び順"

    ''' <summary>
    ''' 児童並び順の変更イベント
    ''' </summary>
    Private Sub rdbOrder_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdbOrder1.CheckedChanged, rdbOrder2.CheckedChanged

        If _LoadFlag = True Then Exit Sub

        '次の並び順区分と今回の並び順区分が同じ場合終了（チェックの外れた時点では発動させない）
        If _NextOrder = GetOrder(CType(sender, ComRadioButton).Name) Then
            ' Resetting _NextOrder to -1 makes it skip just one matching event. Later changes are
            ' then processed normally.
            _NextOrder = -1
            Exit Sub
        End If

        Try
            _ExecFlg = True

            '変更前の並び順の得点をJD_TESTに保存
            If String.IsNullOrEmpty(_TangenCd) = False Then
                SetJD_TEST()
            End If

        Finally
            _ExecFlg = False
        End Try

        '並び順区分を再設定
        _Order = GetOrder()

        Try
            _LoadFlag = True

            If Not _ComTenkey Is Nothing Then
                ' Order 1 maps to ascending and 2 to descending. Any other value also falls back
                ' to ascending. The tenkey window is refreshed only if it is open.
                Select Case _Order
                    Case 1
                        _ComTenkey.RefreshEx(CL.児童並び順.昇順)
                    Case 2
                        _ComTenkey.RefreshEx(CL.児童並び順.降順)
                    Case Else
                        _ComTenkey.RefreshEx(CL.児童並び順.昇順)
                End Select
            End If

            '入力情報の再取得
            ProcSearch(画面表示理由.初期表示, False)

        Finally
            _LoadFlag = False
        End Try

        '元に戻す、やり直す情報クリア(SPREAD内部で行い元情報が取得できなくなるため)
        AllClearUndoRedo()

    End Sub

#End Region

#Region "テンキーボタン押下時のイベント"

    ''' <summary>
    ''' テンキーボタン押下時の処理
    ''' </summary>
    Protected Overrides Sub OnTenkeyButton()

        'テンキー表示中の処理
        If _ComTenkey Is Nothing AndAlso String.IsNullOrEmpty(_TangenCd) Then
            ' An open tenkey window needs no unit check, because the body below runs only when the
            ' window does not exist yet. Pressing the button again while it is open does nothing.
            ShowMessage(Me, メッセージID.単元選択, "単元")
            Exit Sub
        End If

        If _ComTenkey Is Nothing Then

            _ComTenkey = New ComDialog.ComTenkey()

            ' All settings, including grids, student-ID column, status, order and viewpoint info,
            ' are given before Show(Me), so the window is complete when it appears and is owned by
            ' this form.
            _ComTenkey.SetStartPosition(Me)

            _ComTenkey.P_CL = C_CL
            _ComTenkey.P_TC_TANGEN = _TC_TANGEN

            _ComTenkey.OyaFpSpread1 = FpSpread1
            _ComTenkey.OyaFpSpread2 = FpSpread2

            _ComTenkey.JidoIdCol = COL_JidoId             '児童ID

            '全得点見せたい
            _ComTenkey.AllMaxFlg = True

            'テンキーの入力桁数の必要分を渡す
            _ComTenkey.P_Status = _TC_TANGEN.Status

            '並び順設定
            If rdbOrder1.Checked = True Then
                ' The initial order follows rdbOrder1. rdbOrder_CheckedChanged later keeps it in
                ' step through RefreshEx.
                _ComTenkey.JidoOrder = CL.児童並び順.昇順
            Else
                _ComTenkey.JidoOrder = CL.児童並び順.降順
            End If

            '観点情報設定
            SetTenkeyKantenInfo()

            'テンキー表示
            _ComTenkey.Show(Me)

            'フォーカスをアクティブシートに移す
            FpSpread1.ActiveSpread.Focus()

        End If

    End Sub

#End Region

#Region "消去ボタン押下"

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        If String.IsNullOrEmpty(_TangenCd) = False Then

            '表示中の単元の得点を全て消去
            If _TC_TANGEN.Status = 単元ステータス.直接入力 Then

                ' The unit name is passed wrapped in 【】 as the message argument. Status picks the
                ' direct-input or non-direct wording, and No cancels with focus back on the grid.
                If ShowMessage(Me, メッセージID.点消去確認, "【" & _TC_TANGEN.TangenNm & "】") = Windows.Forms.DialogResult.No Then
                    FpSpread1.ActiveSpread.Focus()
                    Exit Sub
                End If

            Else

                If ShowMessage(Me, メッセージID.点消去確認2, "【" & _TC_TANGEN.TangenNm & "】") = Windows.Forms.DialogResult.No Then
                    FpSpread1.ActiveSpread.Focus()
                    Exit Sub
                End If

            End If

            ' With no unit selected nothing is cleared, but the undo/redo history below is still
            ' reset.
            Call SetAllTokuten(全得点.クリア)

        End If

        '元に戻す、やり直す情報クリア((CommonFunctionでやっているが全得点クリアでは行っていないため))
        ClearUndoRedo()

    End Sub

#End Region

#Region "小設問名設定ボタン押下"

    Private Sub btnSyosetsu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyosetsu.Click

        If String.IsNullOrEmpty(_TangenCd) Then
            ShowMessage(Me, メッセージID.単元選択, "単元")
            FpSpread1.ActiveSpread.Focus()
            Exit Sub
        End If

        ' ProcExecute must succeed before the form can be left. OnCloseButton uses the same gate.
        If ProcExecute() = False Then
            Exit Sub
        End If

        Dim DB As New ComLib.DB.clsDB
        Try
            ' The sub-question list for the unit is loaded from the fixed-path database each time
            ' the button is pressed. The Finally disconnects even if loading throws.
            DB.Connect(Path.P_FixPass, False)

            _L_FX_SYOSETSUMON = New LIST_FX_SYOSETSUMON(DB, _TangenCd)

        Finally
            DB.DisConnect(True)
        End Try

        ' Only units with JisakuFlg 1 whose setup check fails go to the settings dialog. A unit
        ' with flag 1 that passes the check falls through to the score-entry dialog instead.
        If _TC_TANGEN.JisakuFlg = 1 AndAlso C_TCN.SyosetsuSetCheck(G_Gaki, G_SubjectCd, _TangenCd, _TC_TANGEN.JisakuFlg, _L_FX_SYOSETSUMON) = False Then

            If ShowMessage(Me, メッセージID.設定不備) = Windows.Forms.DialogResult.No Then
                FpSpread1.ActiveSpread.Focus()
                Exit Sub
            End If

            '小問設定画面に遷移
            '電子黒板表示中なら終了
            Call CloseTenkey()
            ' The form stays hidden while the modal settings dialog is open. Afterwards the data
            ' classes and module are reinitialised and the grid is reloaded before the form is
            ' shown again.
            Hide()

            Using frm As New PRJ_SetteiSyo.F_SETTEISYO
                frm.P_FX_SYOSETSUMON = _L_FX_SYOSETSUMON
                frm.UpdMode = True
                frm.ShowDialog(Me)
            End Using

            Try
                _LoadFlag = True

                '初期化
                InitialDataClass()
                ModuleInitialize()

                ProcSearch(画面表示理由.初期表示, False)

            Finally
                _LoadFlag = False
            End Try

            Show()
            cmbTangenCd.Focus()

        Else

            If _TC_TANGEN.JisakuFlg <> 1 Then
                ' For units other than flag 1, an empty list for the current year and unit opens
                ' F_VersionUp and returns. That exit happens before the form is hidden and skips
                ' the combo refresh at the end.
                Dim L_FX_SYOSETSUMON As List(Of FX_SYOSETSUMON) = _L_FX_SYOSETSUMON.FindList(G_Nendo, _TC_TANGEN.TangenCd)

                If L_FX_SYOSETSUMON.Count = 0 Then
                    Using VF As New F_VersionUp
                        VF.P_小設問 = True
                        VF.ShowDialog(Me)
                    End Using

                    Exit Sub
                End If
            End If

            Dim ReadFlg = False

            '小設問得点入力設定画面
            '電子黒板表示中なら終了
            Call CloseTenkey()
            Hide()

            Using Dia As New ComTokutenSyo
                Dia.L_FX_SYOSETSUMON = _L_FX_SYOSETSUMON

                Dia.C_TCN = C_TCN                               '単元クラス
                Dia.C_CL = C_CL

                Dia.TangenCd = _TangenCd                        '選択単元コード

                Dia.ShowDialog(Me)

                '新規追加できたか
                ReadFlg = (Dia.DialogResult = Windows.Forms.DialogResult.OK)

            End Using

            If ReadFlg Then

                Try
                    _LoadFlag = True

                    '選択された単元マスタのデータをセット
                    _TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(G_Gaki, G_SubjectCd, _TangenCd)

                    'データの再表示
                    If _TC_TANGEN.Status = 単元ステータス.直接入力 Then
                        ClearUndoRedo()
                    End If

                    ProcSearch(画面表示理由.初期表示, Nothing)

                Finally
                    _LoadFlag = False
                End Try

            End If

            Show()
            FpSpread1.ActiveSpread.Focus()

        End If

        _LoadFlag = True
        ' Whichever dialog ran, the unit combo is refilled and the current unit reselected under
        ' _LoadFlag, so cmbTangenCd_CustomSelectedIndexChangedd does not fire.
        C_CL.SetTangenCombo(cmbTangenCd, G_Gaki, G_SubjectCd, CL.単元コンボ区分.単元)
        cmbTangenCd.SelectedValue = _TangenCd
        _LoadFlag = False

    End Sub

#End Region

#Region "印刷ボタンイベント"

    Protected Overrides Sub OnPrintButton()

        '単元コードチェック
        If String.IsNullOrEmpty(_TangenCd) Then
            ShowMessage(Me, メッセージID.単元選択, "単元")
            Exit Sub
        End If

        Try
            ' The save must finish, with _ExecFlg cleared again, before ProcPrint starts.
            ' OnExcelButton does the same before ProcExcel.
            _ExecFlg = True

            If String.IsNullOrEmpty(_TangenCd) = False Then
                'メニューの印刷を押した時データが入っていない場合がある
                SetJD_TEST()
            End If

        Finally
            _ExecFlg = False
        End Try

        Call ProcPrint()

    End Sub

#End Region

#Region "EXCEL出力ボタンイベント"

    Protected Overrides Sub OnExcelButton()

        '単元コードチェック
        If String.IsNullOrEmpty(_TangenCd) Then
            ShowMessage(Me, メッセージID.単元選択, "単元")
            Exit Sub
        End If

        Try
            _ExecFlg = True

            If String.IsNullOrEmpty(_TangenCd) = False Then
                'メニューのエクセル出力を押した時データが入っていない場合がある
                SetJD_TEST()
            End If

        Finally
            _ExecFlg = False
        End Try

        Call ProcExcel()

    End Sub

#End Region

#Region "終了ボタン押下"
    ''' <summary>
    ''' 終了ボタン押下（ADMIN.dll追加化対応）
    ''' </summary>
    Protected Overrides Function OnCloseButton() As Boolean
        ' The result of ProcExecute is returned unchanged to the base form's close handling.
        Return ProcExecute()
    End Function

#End Region

#Region "電子黒板ボタン押下"

    Private Sub btnDeziPoke_Click(sender As Object, e As EventArgs) Handles btnDeziPoke.Click

        'フォームのインスタンスを生成
        Using Frm As New PRJ_ClassJido.F_WhatEDOLOG()
            ' The dialog is modal and owned by this form, and Using disposes it when it closes.
            ' Whether this button is visible is set in the unit-change handler.
            Call Frm.ShowDialog(Me)
        End Using

    End Sub
#End Region

End Class
