' Handles the events of the teacher-comment list form: pasting note or sentence-template text into
' the grid, reloading the subject combo box when the class or term changes, switching display
' mode, clearing all cells, and printing or Excel export through a ComKenin dialog. _ExecMode
' picks the branch almost everywhere, so each handler behaves differently per 起動モード. _LoadFlag is
' set while controls are filled by code, and handlers that check it exit at once, so no save or
' search runs during setup. Before any mode, subject, term or output change, SetJD_INFO is called
' so the grid's edits are moved into the class collection before ProcSearch redraws the grid or
' output reads it.
Imports ComClass
Imports ComLib
Imports ComSpread
Imports ComShare
Imports ComControl
Imports ComDialog
Imports PRJ_TsutiSakusei
Imports PRJ_DotokuInput
Imports FarPoint.Win.Spread

''' <summary>
''' F_SyokenIchiran
''' </summary>
''' <remarks></remarks>
Partial Public Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC

#Region "コントロール"
#End Region

#Region "メンバー定数宣言"

#End Region

#Region "メンバー変数"

#End Region

#Region "自動文例"
    '*******************************
    ' 自動文例設定                 *
    '*******************************
    ''' <summary>
    ''' 見守り「全体」貼り付け
    ''' </summary>
    ''' <param name="Contents"></param>
    ''' <remarks></remarks>
    Private Sub MimamoriNote_PasteMimamoriNote(ByVal Contents As ComClass.JD_MIMAMORI) Handles _MimamoriNote.PasteMimamoriNote
        ' A Nothing payload is ignored. For any other mode the record is still written back and
        ' the flag is still set, but no text changes.
        If Not Contents Is Nothing Then
            Dim CL As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(GL.clsGlobal.G_Gaki, Contents.JidoId)
            ' Stamps the child id and current term on the found record so SetData writes it back
            ' under the same keys.
            CL.JidoId = Contents.JidoId
            CL.Gaki = GL.clsGlobal.G_Gaki
            Select Case _ExecMode
                Case 起動モード.指導要録
                    ' The pasted comment goes through PasteJidoInfo with the record's current
                    ' text, and the result replaces that text. Only 指導要録 and 指導要録道徳 change a field
                    ' here.
                    CL.Syoken = PasteJidoInfo(CL.Syoken, Contents.Comment, String.Empty, String.Empty)
                Case 起動モード.指導要録道徳
                    CL.DotokuSyoken = PasteJidoInfo(CL.DotokuSyoken, Contents.Comment, String.Empty, String.Empty)
            End Select
            ' Saved to the collection before the grid is updated, so both hold the same text.
            C_CL.L_JD_INFO.SetData(CL)
            Select Case _ExecMode
                Case 起動モード.指導要録
                    ' The result is written to whichever cell is active. The cell is not looked up
                    ' from JidoId.
                    FpSpread1.SetValue(FpSpread1_Sheet1.ActiveRowIndex, FpSpread1_Sheet1.ActiveColumnIndex, CL.Syoken)
                Case 起動モード.指導要録道徳
                    FpSpread1.SetValue(FpSpread1_Sheet1.ActiveRowIndex, FpSpread1_Sheet1.ActiveColumnIndex, CL.DotokuSyoken)
            End Select
            _MimamoriPasteFlg = True
        End If
    End Sub
#End Region
#Region "ClassData_再読込"
    ''' <summary>
    ''' ClassData_再読込
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnPreClassDataReload() As Boolean
        ' Returns ProcExecute's result to the base class instead of always returning True.
        Return ProcExecute()
    End Function
    ''' <summary>
    ''' ClassData_再読込
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPostClassDataReload()
        If _LoadFlag Then Exit Sub

        Select Case _ExecMode
            Case 起動モード.特別支援
                Dim intGakki As Integer

                ' Raised before SetComboBox so cmbKyouka_SelectedIndexChanged, which exits while
                ' _LoadFlag is True, does not save and search while the list is rebuilt.
                _LoadFlag = True
                SetComboBox()
                intGakki = GetSyoshikiGaki(PRJ_TsutiSakusei.mdlDefine.EnumPage.Tokubetu)

                ' Restores the previous subject if the new term lists it with HyojiFlg = 1.
                ' Otherwise the combo keeps index 0 from SetComboBox. Example: _KYOUKACD = 3 and
                ' the list holds code 3 with HyojiFlg 1, so 3 stays selected; if not, the first
                ' row's code is taken at the next step.
                For Each ws As ComTeacher.TC_TOKUGAKU_YOSU_SAVE In C_TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindList(intGakki)
                    If ws.HyojiFlg = 1 AndAlso ws.SubjectCd = _KYOUKACD Then
                        _LoadFlag = True
                        cmbKyouka.SelectedValue = _KYOUKACD
                        _LoadFlag = False
                    End If
                Next
                ' Reads back whatever is selected now, so _KYOUKACD always matches the combo after
                ' a reload.
                _KYOUKACD = cmbKyouka.SelectedValue
                _LoadFlag = False
        End Select

        ' The three 指導要録 modes skip handing class info to mdlInterface. Every other mode passes
        ' C_CL.
        If _ExecMode <> 起動モード.指導要録 AndAlso _ExecMode <> 起動モード.指導要録特別支援 AndAlso _ExecMode <> 起動モード.指導要録道徳 Then
            PRJ_TsutiSakusei.mdlInterface.SetClassInfo(C_CL)
        End If

        ' The moral-education sub-view, when it exists, is told about the class change after the
        ' combo box is settled.
        If Not _DotokuAyumi Is Nothing Then
            _DotokuAyumi.ChangedClass()
        End If

    End Sub
    ''' <summary>
    ''' ClassChange_Enter
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnEnterClass()
        ' The image preview is hidden whenever a class change begins.
        _ImagePreview.Hide()
    End Sub
#End Region
#Region "comboBox"
    ''' <summary>
    ''' SetComboBox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetComboBox()
        'コンボボックスの設定
        Dim tblKyouka As DataTable
        Dim strDr As DataRow
        Dim intGakki As Integer

        ' Every mode except 指導要録特別支援 builds the list from the term's saved subject rows, with Id
        ' (Int16) as the value and Nm as the text. 指導要録特別支援 uses a fixed list with no value
        ' member.
        If _ExecMode <> 起動モード.指導要録特別支援 Then

            ' The term comes from GetSyoshikiGaki for the Tokubetu page, not directly from G_Gaki.
            intGakki = GetSyoshikiGaki(PRJ_TsutiSakusei.mdlDefine.EnumPage.Tokubetu)
            tblKyouka = New DataTable
            tblKyouka.Columns.Add("Id", Type.GetType("System.Int16"))
            tblKyouka.Columns.Add("Nm", Type.GetType("System.String"))
            For Each ws As ComTeacher.TC_TOKUGAKU_YOSU_SAVE In Me.C_TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindList(intGakki)
                strDr = tblKyouka.NewRow()
                strDr("Id") = ws.SubjectCd
                strDr("Nm") = ws.SubjectNm2
                tblKyouka.Rows.Add(strDr)
            Next

            Me.cmbKyouka.CreateList(tblKyouka)
            Me.cmbKyouka.ValueMember = "Id"
            Me.cmbKyouka.DisplayMember = "Nm"
            ' The first subject is preselected. Callers that want another subject set
            ' SelectedValue afterwards.
            Me.cmbKyouka.SelectedIndex = 0
        Else
            cmbKyouka.Items.Clear()

            ' With plain items there is no SelectedValue, so the selection handler uses the index
            ' as the subject code. For example, 算数 gives 2.
            Dim strKyouka() As String = {"生活", "国語", "算数", "音楽", "図画工作", "体育", "特別活動", "自立活動"}
            For Each str As String In strKyouka
                cmbKyouka.Items.Add(str)
            Next
            cmbKyouka.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' 教科コンボボックス
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbKyouka_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKyouka.CustomSelectedIndexChanged
        ' Skipped while the combo is being filled by code.
        If _LoadFlag Then Exit Sub
        Call SetJD_INFO()      ' 所見編集領域を自クラスコレクションに展開

        If _ExecMode <> 起動モード.指導要録特別支援 Then   'DBの教科コードと連番が異なっている
            _KYOUKACD = cmbKyouka.SelectedValue
        Else
            _KYOUKACD = cmbKyouka.SelectedIndex
        End If

        ' Redraws the grid for the new subject, using the ClassChange reason.
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.ClassChange)
    End Sub
    ''' <summary>
    ''' 学期変更前
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnPreGakiChanged() As Boolean
        ' Always allows the term change. It only saves the current edits first.
        Call SetJD_INFO()      ' 所見編集領域を自クラスコレクションに展開
        Return True
    End Function
    ''' <summary>
    ''' GakkiChange_Post
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPostGakiChanged()
        If _LoadFlag Then Exit Sub

        ' Same mode rule as the class reload: the three 指導要録 modes do not pass the new term to
        ' mdlInterface.
        If _ExecMode <> 起動モード.指導要録 AndAlso _ExecMode <> 起動モード.指導要録道徳 AndAlso _ExecMode <> 起動モード.指導要録特別支援 Then
            PRJ_TsutiSakusei.mdlInterface.ChangeGaki(GL.clsGlobal.G_Gaki, C_TCN)
        End If

        ' Only 特別支援 rebuilds the subject list on a term change, because its subjects come from
        ' per-term rows. The previous subject is restored with the same rule as in
        ' OnPostClassDataReload.
        If _ExecMode = 起動モード.特別支援 Then
            Call SetTokubetuSien()
            ' Kept True during the rebuild so the combo's selection events do nothing. It is reset
            ' to False after _KYOUKACD is read back.
            _LoadFlag = True
            Me.SetComboBox()

            Dim _intGakki As Integer
            _intGakki = GetSyoshikiGaki(PRJ_TsutiSakusei.mdlDefine.EnumPage.Tokubetu)

            For Each ws As ComTeacher.TC_TOKUGAKU_YOSU_SAVE In Me.C_TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindList(_intGakki)
                If ws.HyojiFlg = 1 AndAlso ws.SubjectCd = _KYOUKACD Then
                    _LoadFlag = True
                    cmbKyouka.SelectedValue = _KYOUKACD
                    _LoadFlag = False
                End If
            Next
            _KYOUKACD = cmbKyouka.SelectedValue
            _LoadFlag = False
        End If

        ' The sub-view is told about the term change last, after the subject has been settled.
        If Not _DotokuAyumi Is Nothing Then
            _DotokuAyumi.ChangedGaki()
        End If
    End Sub
    ''' <summary>
    ''' GakkiChange_Enter
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnEnterGaki()
        _ImagePreview.Hide()
    End Sub
#End Region

#Region "コントロールイベント"
    ''' <summary>
    ''' プレビューオフ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkPreviewOff_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImagePreview.Enter, chkFontControl.Enter, chkFontControl2.Enter
        ' Moving focus onto any of these check boxes hides the floating preview so it does not
        ' cover them.
        _ImagePreview.Hide()
    End Sub
    ''' <summary>
    ''' プレビュー画面変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkImagePreview_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkImagePreview.CheckedChanged
        If _LoadFlag Then Exit Sub
        ' Caches the new check state in _Preview before ControlCheckImagePreview acts on it.
        _Preview = CType(CType(sender, ComControl.ComCheckBox), System.Windows.Forms.CheckBox).Checked  'On/Off状態を取得
        ControlCheckImagePreview(Me)                                      'CheckBoxチェック、Preview表示／非表示処理
    End Sub
    Private Sub chkFontControl_CheckedChanged(sender As Object, e As EventArgs) Handles chkFontControl.CheckedChanged, chkFontControl2.CheckedChanged
        If _LoadFlag Then Exit Sub
        ' One handler serves both font check boxes, so the clicked box is passed on to tell them
        ' apart.
        ControlCheckFontControl(DirectCast(sender, ComControl.ComCheckBox))
    End Sub
    ''' <summary>
    ''' 表示１・２
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdbPreviewOff_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbDisp1.Enter, rdbDisp2.Enter
        _ImagePreview.Hide()
        ' Repaints at once so the area the preview covered is redrawn before the radio button
        ' takes input.
        Me.Refresh()
    End Sub
    Private Sub rdbDisp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbDisp1.CheckedChanged, rdbDisp2.CheckedChanged
        'アクティブラジオボタンが見つかりません。
        If Me.ActiveControl Is Nothing Then Exit Sub

        'アクティブラジオボタンとイベントセンダーを合わせる
        If Not Me.ActiveControl.Name = sender.name Then Exit Sub

        ' CheckedChanged fires on both radio buttons, one being unchecked and one checked. The
        ' checks above let only the focused button reach this point, so the reload runs once per
        ' user switch and not at all for changes made by code. Undo/redo history is cleared
        ' because the grid is about to be reloaded.
        Me.AllClearUndoRedo()

        ' 所見編集領域を自クラスコレクションに展開
        SetJD_INFO()      ' 所見編集領域を自クラスコレクションに展開

        ' Both flags are read after the change. _DISP1 later decides whether the sentence-template
        ' button checks the column and which Excel routine runs.
        _DISP1 = rdbDisp1.Checked
        _DISP2 = rdbDisp2.Checked

        ProcSearch(ComControl.ComHimaFormB.画面表示理由.CheckChange)

    End Sub

    ''' <summary>
    ''' _KEISIKI becomes 0 with the subject panel hidden when rdbKeisiki1 is checked, and 1 with the
    ''' panel shown otherwise. Edits are saved before the grid is redrawn.
    ''' </summary>
    Private Sub rdbKeisiki1_CheckedChanged()
        If _LoadFlag Then Exit Sub
        SetJD_INFO()      ' 所見編集領域を自クラスコレクションに展開

        If rdbKeisiki1.Checked Then
            pnlKyoukaSelect.Visible = False
            _KEISIKI = 0
        Else
            pnlKyoukaSelect.Visible = True
            _KEISIKI = 1
        End If

        ProcSearch(ComControl.ComHimaFormB.画面表示理由.CheckChange)
    End Sub

    ''' <summary>
    ''' 一括設定「設定」「全部書き込み」「フォーカス」
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPreviewOff_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBunreiSettei.Enter _
        , btnBunreiSave.Enter, btnBunreiAllSave.Enter
        ' Focusing any of the three bulk-setting buttons hides the preview and repaints.
        _ImagePreview.Hide()
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' 全クリア
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Answering No to the confirmation leaves every cell untouched.
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.一括クリア, "全児童の入力データ") = Windows.Forms.DialogResult.No Then Exit Sub
        Me.AllClearUndoRedo()

        ' Starts at row 1, so row 0 is never cleared. In display 2 only the current term's column
        ' (term + 1) is emptied: term 1 → column 2, term 3 → column 4. Any other term value clears
        ' nothing. Otherwise column 5 is cleared. Locked cells are skipped in both cases.
        For i As Integer = 1 To FpSpread1.ActiveSheet.RowCount - 1
            If rdbDisp2.Checked Then
                Select Case GL.clsGlobal.G_Gaki
                    Case 1
                        If FpSpread1_Sheet1.Cells(i, 2).Locked Then Continue For
                        FpSpread1.ActiveSheet.Cells(i, 2).Text = String.Empty
                    Case 2
                        If FpSpread1_Sheet1.Cells(i, 3).Locked Then Continue For
                        FpSpread1.ActiveSheet.Cells(i, 3).Text = String.Empty
                    Case 3
                        If FpSpread1_Sheet1.Cells(i, 4).Locked Then Continue For
                        FpSpread1.ActiveSheet.Cells(i, 4).Text = String.Empty
                End Select
            Else
                If Not FpSpread1_Sheet1.Cells(i, 5).Locked Then
                    FpSpread1.ActiveSheet.Cells(i, 5).Text = String.Empty
                End If
            End If
        Next

        ' After clearing, the grid's scroll position is reset through CustomSetLeftTopCell and
        ' focus goes back to the grid.
        FpSpread1.CustomSetLeftTopCell(True)

        FpSpread1.Focus()
    End Sub
#End Region
#Region "「印刷」処理(F9キー)"

    Protected Overrides Sub OnPrintButton()
        ' The preview is hidden and the form repainted before the modal dialog opens, so it does
        ' not stay over the dialog.
        _ImagePreview.Hide()
        Me.Refresh()

        Dim dlgResult As System.Windows.Forms.DialogResult =
            System.Windows.Forms.DialogResult.Cancel
        ' The dialog is disposed by Using once its result has been read. Any result other than OK
        ' cancels.
        Using frm As New ComDialog.ComKenin
            frm.ExecMode = ComDialog.ComKenin.起動モード.Print
            ' The three 指導要録 modes open the dialog in 指導要録 print mode. All other modes use 所見一覧.
            If _ExecMode = 起動モード.指導要録 OrElse _ExecMode = 起動モード.指導要録特別支援 OrElse _ExecMode = 起動モード.指導要録道徳 Then
                frm.PrintMode = ComDialog.ComKenin.印刷モード.指導要録
            Else
                frm.PrintMode = ComDialog.ComKenin.印刷モード.所見一覧
            End If
            dlgResult = frm.ShowDialog(Me)
        End Using

        If dlgResult = Windows.Forms.DialogResult.OK Then
            ' Grid edits are moved into the collection first, so the printout includes text that
            ' was typed but not yet saved.
            SetJD_INFO()            '所見編集領域を自クラスコレクションに展開
            ProcPrint()
        End If

    End Sub
#End Region
#Region "「Excel」処理(F10キー)"
    ''' <summary>
    ''' Excelイベント
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnExcelButton()
        _ImagePreview.Hide()
        Me.Refresh()

        Dim dlgResult As System.Windows.Forms.DialogResult =
            System.Windows.Forms.DialogResult.Cancel
        Using frm As New ComDialog.ComKenin
            frm.ExecMode = ComDialog.ComKenin.起動モード.Excel
            If _ExecMode = 起動モード.指導要録 OrElse _ExecMode = 起動モード.指導要録特別支援 OrElse _ExecMode = 起動モード.指導要録道徳 Then
                frm.PrintMode = ComDialog.ComKenin.印刷モード.指導要録
            Else
                frm.PrintMode = ComDialog.ComKenin.印刷モード.所見一覧
            End If

            dlgResult = frm.ShowDialog(Me)
        End Using

        If dlgResult = Windows.Forms.DialogResult.OK Then
            SetJD_INFO()                            '所見編集領域を自クラスコレクションに展開
            ' 特別支援 goes to ProcExcel2. 外国語活動 goes to ProcExcel3 only below grade 5 and in display
            ' 1; for example, grade 4 in display 1 uses ProcExcel3, while grade 5 or display 2
            ' uses ProcExcel. All other cases use ProcExcel.
            If _ExecMode = 起動モード.特別支援 Then
                ProcExcel2()
            ElseIf _ExecMode = 起動モード.外国語活動 AndAlso GL.clsGlobal.G_Nen < 5 AndAlso _DISP1 Then
                ProcExcel3()
            Else
                ProcExcel()
            End If
        End If
    End Sub
#End Region
#Region "「閉じる」(F12キー)"
    ''' <summary>
    ''' 閉じるボタン
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnCloseButton() As Boolean
        _ImagePreview.Hide()
        Me.Refresh()
        ' Closing goes through ProcExecute, and its result is returned to the base class as the
        ' answer to the close request.
        Return ProcExecute()
    End Function
#End Region

#Region "「設定」ボタン  自動文例設定表示"
    Private Sub btnBunreiSettei_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBunreiSettei.Click

        ' In display 2 the dialog opens only when the active column is the current term's input
        ' column. For 特別支援 that is term + 2 (term 1 → 3), for 外国語活動 the matching _Col_EHyoka
        ' column, and otherwise term + 1 (term 1 → 2). Display 1 has no column check, and a term
        ' outside 1 to 3 passes.
        If Not _DISP1 Then
            If _ExecMode = 起動モード.特別支援 Then
                Select Case GL.clsGlobal.G_Gaki
                    Case 1
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> 3 Then Exit Sub
                    Case 2
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> 4 Then Exit Sub
                    Case 3
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> 5 Then Exit Sub
                End Select
            ElseIf _ExecMode = 起動モード.外国語活動 Then
                Select Case GL.clsGlobal.G_Gaki
                    Case 1
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> _Col_EHyoka1 Then Exit Sub
                    Case 2
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> _Col_EHyoka2 Then Exit Sub
                    Case 3
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> _Col_EHyoka3 Then Exit Sub
                End Select
            Else
                Select Case GL.clsGlobal.G_Gaki
                    Case 1
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> 2 Then Exit Sub
                    Case 2
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> 3 Then Exit Sub
                    Case 3
                        If FpSpread1.ActiveSheet.ActiveColumnIndex <> 4 Then Exit Sub
                End Select
            End If
        End If

        Dim KbnC As Integer
        Dim KbnBunrei As Integer
        Dim KbnSyutoku As Integer
        ' -1 marks "not set". Each handled mode overwrites KbnC and KbnBunrei below, and every
        ' other mode exits.
        KbnC = -1 'MST文例分類コード(文例分類区分含)
        KbnBunrei = -1 '文例分類区分（先生：100)
        KbnSyutoku = -1 '取得区分

        Select Case _ExecMode
            Case 起動モード.学習所見
                ' ToID gives a string whose first two characters are parsed as KbnC and the next
                ' two as KbnBunrei. For example, "0312" would give 3 and 12. The string must be at
                ' least four characters long.
                KbnC = CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.学習所見).Substring(0, 2))
                KbnBunrei = CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.学習所見).Substring(2, 2))
            Case 起動モード.総合所見, 起動モード.指導要録
                KbnC = CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.総合所見).Substring(0, 2))
                KbnBunrei = CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.総合所見).Substring(2, 2))
            Case 起動モード.外国語活動
                KbnC = CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.外国語活動).Substring(0, 2))
                KbnBunrei = CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.外国語活動).Substring(2, 2))
            Case 起動モード.道徳, 起動モード.指導要録道徳
                KbnC = CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.道徳).Substring(0, 2))
                KbnBunrei = CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.道徳).Substring(2, 2))
            Case 起動モード.特別支援
                KbnC = CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.特別支援).Substring(0, 2))
                KbnBunrei = CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.特別支援).Substring(2, 2))
            Case 起動モード.交流級所見
                KbnC = CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.交流級所見).Substring(0, 2))
                KbnBunrei = CInt(ComShare.CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.交流級所見).Substring(2, 2))
            ' 予備項目, 指導要録特別支援 and any unlisted mode open no template dialog.
            Case 起動モード.予備項目, 起動モード.指導要録特別支援
                Exit Sub
            Case Else
                Exit Sub
        End Select
        ' Only one dialog exists at a time. While it is open, another click neither reopens it nor
        ' updates its subject codes.
        If _JidoBunrei Is Nothing Then
            _JidoBunrei = New ComDialog.ComJidoBunrei
            ' The dialog is placed manually: flush with the right edge of the primary screen's
            ' working area, 10 pixels below the bottom of btnClose.
            Dim pos As Point = btnClose.PointToScreen(Point.Empty)
            With _JidoBunrei
                .StartPosition = FormStartPosition.Manual
                .Left = Screen.PrimaryScreen.WorkingArea.Width - _JidoBunrei.Width
                .Top = pos.Y + btnClose.Height + 10

                .PasteEvent = True
                .C_TCN = C_TCN

                .SubjectCd = KbnC
                .BunreiKbn = KbnBunrei
                ' Shown modeless and owned by this form. Pasted text comes back through
                ' PasteBunreiText, handled in JidoBunrei_PasteBunreiText.
                .Show(Me)

            End With
        End If
    End Sub
    Private Sub JidoBunrei_Closed(sender As Object, e As System.EventArgs) Handles _JidoBunrei.FormClosed
        ' Disposing the dialog and clearing the field lets the next click on the settings button
        ' create a fresh dialog with the current mode's codes.
        _JidoBunrei.Dispose()
        _JidoBunrei = Nothing
    End Sub
    ''' <summary>
    ''' 自動文例「貼り付け」処理
    ''' </summary>
    ''' <param name="strPasteText"></param>
    ''' <remarks></remarks>
    Private Sub JidoBunrei_PasteBunreiText(ByVal strPasteText As String) Handles _JidoBunrei.PasteBunreiText
        Dim row As Integer = FpSpread1_Sheet1.ActiveRowIndex
        Dim col As Integer = FpSpread1_Sheet1.ActiveColumnIndex

        ' A read-only active cell gets nothing appended, and focus just returns to the grid.
        If DirectCast(FpSpread1_Sheet1.Cells(row, col).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly Then
            FpSpread1.Focus()
            Exit Sub
        End If


        ' The template text is appended to the cell's current text, not substituted: "AB" plus "C"
        ' gives "ABC".
        FpSpread1.SetValue(FpSpread1_Sheet1.ActiveRowIndex, FpSpread1_Sheet1.ActiveColumnIndex,
                           FpSpread1_Sheet1.ActiveCell.Text + strPasteText)

        'preview処理追加
        setMeyasu()

        ' Row 0 never shows a preview. Otherwise the preview is refreshed only for the mode's
        ' editable text columns (2 to 6 for 特別支援, the _Col_EHyoka columns for 外国語活動, 2 to 5 for
        ' the rest) and is hidden in the two 指導要録 modes and for read-only cells.
        If row >= 1 Then
            If _ExecMode = 起動モード.特別支援 Then
                Select Case col
                    Case 2, 3, 4, 5, 6
                        If DirectCast(FpSpread1_Sheet1.Cells(row, col).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly Then
                            _ImagePreview.Hide()
                        Else
                            RealPreview(FpSpread1, True)
                        End If
                    Case Else : _ImagePreview.Hide()
                End Select
            ElseIf _ExecMode = 起動モード.指導要録 OrElse _ExecMode = 起動モード.指導要録道徳 Then
                _ImagePreview.Hide()
            ElseIf _ExecMode = 起動モード.外国語活動 Then
                Select Case col
                    Case _Col_EHyoka1, _Col_EHyoka2, _Col_EHyoka3, _Col_EHyoka
                        If DirectCast(FpSpread1_Sheet1.Cells(row, col).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly Then
                            _ImagePreview.Hide()
                        Else
                            RealPreview(FpSpread1, True)
                        End If
                    Case Else
                        _ImagePreview.Hide()
                End Select
            Else
                Select Case col
                    Case 2, 3, 4, 5
                        If DirectCast(FpSpread1_Sheet1.Cells(row, col).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly Then
                            _ImagePreview.Hide()
                        Else
                            RealPreview(FpSpread1, True)
                        End If
                    Case Else : _ImagePreview.Hide()
                End Select
            End If
        Else
            _ImagePreview.Hide()
        End If

    End Sub
#End Region

End Class
