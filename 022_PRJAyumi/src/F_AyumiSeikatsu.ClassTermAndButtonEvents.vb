' Handles the class, term and pupil change hooks and the button, check box and radio events of
' F_AyumiSeikatsu. Most handlers return early while _LoadFlag is set, so filling lists and
' controls from code does not trigger saving or reloading. SetSaveData writes the screen back
' before a pupil or term changes or a modal dialog opens. After a dialog returns OK, the undo/redo
' history is usually cleared and ProcSearch(0) or a narrower search redraws from C_CL. Any open
' _JidoBunrei window is closed first, and _ComTenkey and _DotokuAyumi are kept in step with the
' current class, pupil and term.
Imports ComControl.PublicConst
Imports ComClass.CL_AYUMI_JIDO
Imports ComClass.CL_JIDO_BASE
Imports ComClass.CL_INFO
Imports PRJ_Preview
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports ComDB.DBGlobal
Imports ComShare.CS.clsCst
Imports ComShare.CS.InputCharTypeExtend
Imports ComShare.GL.clsGlobal
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlGlobals

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

#Region "変数定義"

    '2013/06/07 ADD 開始 ---------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------

    '2013/12/06 ADD S----------------------------------------------------------------------
    '2013/12/06 ADD E----------------------------------------------------------------------

    '2014/08/07 ADD 開始 ---------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------

#End Region

#Region "コントロール"

#End Region

#Region "共通イベント"

    ''' <summary>
    ''' クラスデータが変更されたときに呼ばれる
    ''' </summary>
    Protected Overrides Sub OnPostClassDataReload()
        ' Nothing runs while _LoadFlag is set, so a reload that starts during a fill cannot
        ' re-enter this hook.
        If _LoadFlag Then Exit Sub

        '2014/08/07 ADD 開始 -----------------------------------------------------------------
        If _DotokuAyumi IsNot Nothing Then _DotokuAyumi.ChangedClass()
        '------------------------------------------------------------------------------------------

        _LoadFlag = True
        ' _LoadFlag is raised around refilling lstJido so that lstJido_SelectedIndexChanged, which
        ' checks the flag, neither saves nor searches while items are replaced. Whatever ends up
        ' selected then becomes _JidoId.
        SetListJido()
        _JidoId = lstJido.SelectedValue

        '2014/08/07 ADD 開始 -----------------------------------------------------------------
        If _DotokuAyumi IsNot Nothing Then _DotokuAyumi.ChangedJido(_JidoId)
        '------------------------------------------------------------------------------------------

        _LoadFlag = False

        '評定自動反映フラグ
        Dim gak As New clsGakusyuYosu
        ' A new clsGakusyuYosu gets the global G_DB, G_SY and G_TC plus this form's C_TCN and
        ' C_CL, as in btnPasteHyoka_Click. It then recomputes the automatic rating flag for the
        ' class just loaded.
        gak.C_DB = G_DB
        gak.C_SY = G_SY
        gak.C_TC = G_TC
        gak.C_TCN = C_TCN
        gak.C_CL = C_CL
        gak.PasteExecMode = F_AyumiPaste1.起動モード.通知表
        gak.CalcHyoteiAutoFlg()

        ' The mdlInterface module is given the class last, after the pupil list and the rating
        ' flag are ready.
        PRJ_TsutiSakusei.mdlInterface.SetClassInfo(C_CL)
    End Sub


    ''' <summary>
    ''' クラスに入ったときのイベント
    ''' </summary>
    Protected Overrides Sub OnEnterClass()
        ' Entering the class hides the floating image preview; the Enter handlers below do the
        ' same for single controls.
        _ImagePreview.Hide()
    End Sub

    ''' <summary>
    ''' データセット前のイベント
    ''' </summary>
    ''' <returns>True:移動を許可/False:移動を中止</returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnPreGakiChanged() As Boolean
        ' During a load nothing is saved; otherwise the current term's screen is written back
        ' before the switch. The function always returns True, so this hook never cancels a term
        ' change.
        If _LoadFlag Then Return True
        SetSaveData()
        Return True
    End Function

    ''' <summary>
    ''' 学期が変わったとき
    ''' </summary>
    Protected Overrides Sub OnPostGakiChanged()
        ' This uses the same _LoadFlag guard as the pre-change hook. The mdlInterface module
        ' learns the new term before any button or tab state is recomputed from it.
        If _LoadFlag Then Exit Sub

        PRJ_TsutiSakusei.mdlInterface.ChangeGaki(G_Gaki, C_TCN)

        '所見のないシートはExcel作成できない
        If G_TeacherKbn = 先生区分.担任.ToID Then
            ' The Excel button can be enabled only for a class teacher (担任), and then only if a
            ' sheet exists for this format, grade and term.
            Me.EXCELボタン = PRJ_TsutiSakusei.mdlInterface.CheckExcelExist(_SyoshikiMei, G_Nen, G_Gaki)
        Else
            ' Any teacher kind other than 担任 never gets the Excel button, whatever sheets exist.
            Me.EXCELボタン = False
        End If

        ' The button layout is arranged only after EXCELボタン has been decided for the new term.
        ArrangeExcelPrintButton()

        ' SetTitle, SetTokubetuSien and ControlTab then redraw the term-dependent parts of the
        ' form.
        SetTitle()
        SetTokubetuSien()
        ControlTab()

        '2014/08/07 ADD 開始 -----------------------------------------------------------------
        If _DotokuAyumi IsNot Nothing Then _DotokuAyumi.ChangedGaki()
        '------------------------------------------------------------------------------------------

        '2013/12/06 ADD S----------------------------------------------------------------------
        If _ComTenkey IsNot Nothing Then
            '学期段階にあった表示に変更
            If GetGakDankai(G_Gaki) >= 4 OrElse G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 4 Then    '該当年度で４・５段階 or 4・5段階時の文言
                ' The four/five-level layout is chosen when either the term's level count or
                ' HyoteiDankai for G_Nen is 4 or more. For example, a term level of 3 with
                ' HyoteiDankai 5 still gives 四五段階; only 3 with 3 gives 三段階.
                _ComTenkey.DankaiMode = F_TenkeyGak.段階モード.四五段階
            Else                                    '該当年度で３段階 or 3段階時の文言
                _ComTenkey.DankaiMode = F_TenkeyGak.段階モード.三段階
            End If
            ' Dankai comes from the term alone, and ReDisp redraws the pad that is already open,
            ' repeating the setup OnTenkeyButton does at creation.
            _ComTenkey.Dankai = GetGakDankai(G_Gaki)
            _ComTenkey.ReDisp()
        End If
        '2013/12/06 ADD E----------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' 画面最前面のイベント
    ''' </summary>
    Protected Overrides Sub OnEnterGaki()
        ' As in OnEnterClass, bringing the form forward hides the image preview.
        _ImagePreview.Hide()

    End Sub

#End Region

#Region "学習用イベント"

    ''' <summary>
    ''' 活動コンボボックスからフォーカスが離れた時の処理
    ''' </summary>
    Private Sub cmbGkatsu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGkatsu1.Leave
        ' On losing focus, the combo and its current text are passed back to the matching G_TC
        ' setter. Only the combos ending in 1 are wired to these handlers.
        Dim cmb As ComControl.ComClassicComboBox2 = CType(sender, ComControl.ComClassicComboBox2)
        G_TC.SetGkatsuCombo(cmb, cmb.Text)
    End Sub
    ''' <summary>
    ''' This follows the same pattern as cmbGkatsu_Leave, using SetJkatsuCombo.
    ''' </summary>
    Private Sub cmbJkatsu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbJkatsu1.Leave
        Dim cmb As ComControl.ComClassicComboBox2 = CType(sender, ComControl.ComClassicComboBox2)
        G_TC.SetJkatsuCombo(cmb, cmb.Text)
    End Sub
    ''' <summary>
    ''' This follows the same pattern, using SetCkatsuCombo.
    ''' </summary>
    Private Sub cmbCkatsu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCkatsu1.Leave
        Dim cmb As ComControl.ComClassicComboBox2 = CType(sender, ComControl.ComClassicComboBox2)
        G_TC.SetCkatsuCombo(cmb, cmb.Text)
    End Sub
    ''' <summary>
    ''' This follows the same pattern, using SetGyojiCombo.
    ''' </summary>
    Private Sub cmbGyoji_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGyoji1.Leave
        Dim cmb As ComControl.ComClassicComboBox2 = CType(sender, ComControl.ComClassicComboBox2)
        G_TC.SetGyojiCombo(cmb, cmb.Text)
    End Sub

    ''' <summary>
    ''' プレビューOFFチェック(チェックボックス)
    ''' </summary>
    Private Sub chkPreviewOff_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _
              chkImagePreviewTok.Enter, chkImagePreviewSyu.Enter, chkImagePreviewSou.Enter, chkImagePreviewSkn.Enter, chkImagePreviewGks.Enter, chkImagePreviewYob.Enter, chkImagePreviewGai.Enter, chkImagePreviewDtk.Enter, chkImagePreviewKou.Enter, chkNenkanHyoka.Enter, chkFontControlTkh.Enter,
              chkFontControlSyu.Enter, chkFontControlSou.Enter, chkFontControlSkn.Enter, chkFontControlGks.Enter, chkFontControlYob.Enter, chkFontControlGai.Enter, chkFontControlDtk.Enter, chkFontControlKou.Enter, chkFontControlTok.Enter, chkFontControlTks.Enter, chkYobi1.Enter, chkYobi2.Enter, chkYobi3.Enter, chkYobi4.Enter, chkYobi5.Enter, chkYobi6.Enter, chkYobi7.Enter, chkYobi8.Enter, chkYobi9.Enter, chkYobi10.Enter
        ' Entering any of the listed check boxes hides the image preview; the handler does nothing
        ' else.
        _ImagePreview.Hide()
    End Sub

    ''' <summary>
    ''' 年間評価チェックボックス クリック時の処理
    ''' </summary>
    Private Sub chkNenkanHyoka_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkNenkanHyoka.CheckedChanged
        ' Skipped while loading; otherwise CL_INFO is refreshed from the screen before GakReSearch
        ' runs again with the new setting.
        If _LoadFlag Then Exit Sub
        SetCL_INFO()
        GakReSearch()
    End Sub

    ''' <summary>
    ''' プレビューチェックボックス クリック時の処理
    ''' </summary>
    Private Sub chkImagePreview_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
              chkImagePreviewTok.CheckedChanged, chkImagePreviewGai.CheckedChanged, chkImagePreviewKou.CheckedChanged, chkImagePreviewDtk.CheckedChanged,
              chkImagePreviewSyu.CheckedChanged, chkImagePreviewSou.CheckedChanged, chkImagePreviewSkn.CheckedChanged, chkImagePreviewGks.CheckedChanged, chkImagePreviewYob.CheckedChanged
        If _LoadFlag Then Exit Sub
        ' The preview check boxes share one _Preview flag. The sender's Checked state becomes that
        ' flag, and ControlCheckImagePreview then applies it with the whole form passed in.
        _Preview = CType(sender, ComControl.ComCheckBox).Checked
        ControlCheckImagePreview(Me)
    End Sub

    ''' <summary>
    ''' 文字サイズチェックボックス クリック時の処理
    ''' </summary>
    Private Sub chkFontControl_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
              chkFontControlTok.CheckedChanged, chkFontControlGai.CheckedChanged, chkFontControlKou.CheckedChanged, chkFontControlDtk.CheckedChanged,
              chkFontControlTkh.CheckedChanged, chkFontControlSyu.CheckedChanged, chkFontControlSou.CheckedChanged, chkFontControlSkn.CheckedChanged, chkFontControlGks.CheckedChanged, chkFontControlYob.CheckedChanged, chkFontControlTks.CheckedChanged
        If _LoadFlag Then Exit Sub

        With CType(sender, ComControl.ComCheckBox)
            ' Boxes are compared by Name. Only chkFontControlYob needs SetYobFontControl first,
            ' and every box then goes through ControlCheckFontControl with itself as the argument.
            If .Name = chkFontControlYob.Name Then
                SetYobFontControl()
            End If
            ControlCheckFontControl(CType(sender, ComControl.ComCheckBox))
        End With

    End Sub

    ''' <summary>
    ''' プレビューOFFラジオ(ラジオボタン)
    ''' </summary>
    Private Sub rdbPreviewOff_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _
              rdbGaiInput1.Enter, rdbGaiInput2.Enter,
              rdbYobi11.Enter, rdbYobi12.Enter, rdbYobi13.Enter, rdbYobi14.Enter, rdbYobi15.Enter, rdbYobi16.Enter, rdbYobi17.Enter, rdbYobi18.Enter, rdbYobi19.Enter, rdbYobi20.Enter
        ' Entering any of the foreign-language input or rdbYobi radios hides the image preview.
        _ImagePreview.Hide()
    End Sub

    ''' <summary>
    ''' 外国語入力タイプ変更時の処理
    ''' </summary>
    Private Sub rdbGaiInput_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdbGaiInput1.CheckedChanged, rdbGaiInput2.CheckedChanged
        ' A radio switch raises CheckedChanged twice, once for the button going off and once for
        ' the one going on; only the call whose sender is now checked continues.
        If Not CType(sender, ComControl.ComRadioButton).Checked Then Exit Sub
        ' btnMimamoriGai is visible only while rdbGaiInput2 is the chosen input type.
        If rdbGaiInput1.Checked Then btnMimamoriGai.Visible = False Else btnMimamoriGai.Visible = True
        ' The undo/redo history is cleared, and the button visibility set, even during loading,
        ' because both come before the _LoadFlag check.
        AllClearUndoRedo()
        If _LoadFlag Then Exit Sub

        '2013/06/07 ADD 開始 ---------------------------------------------------------------------
        ControlGai()
        '----------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' 予備ラジオボタン変更時の処理
    ''' </summary>
    Private Sub rdbYobi_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
              rdbYobi11.CheckedChanged, rdbYobi12.CheckedChanged, rdbYobi13.CheckedChanged, rdbYobi14.CheckedChanged, rdbYobi15.CheckedChanged, _
              rdbYobi16.CheckedChanged, rdbYobi17.CheckedChanged, rdbYobi18.CheckedChanged, rdbYobi19.CheckedChanged, rdbYobi20.CheckedChanged
        ' Any rdbYobi change reapplies ControlYobiFont and then runs the font check against
        ' chkFontControlYob, the same path as toggling that box by hand.
        If _LoadFlag Then Exit Sub
        ControlYobiFont()
        ControlCheckFontControl(chkFontControlYob)
    End Sub

    Private Sub lstJido_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles lstJido.Enter
        _ImagePreview.Hide()
    End Sub

    ''' <summary>
    ''' 児童一覧選択時の処理
    ''' </summary>
    Private Sub lstJido_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstJido.SelectedIndexChanged
        ' SetSaveData runs while _JidoId still holds the previous pupil. Only then is the new
        ' selection read and ProcSearch(0) run to load it.
        If _LoadFlag Then Exit Sub
        SetSaveData()
        _JidoId = Me.lstJido.SelectedValue
        ProcSearch(0)

        '2014/08/07 ADD 開始 -----------------------------------------------------------------
        If _DotokuAyumi IsNot Nothing Then _DotokuAyumi.ChangedJido(_JidoId)
        '------------------------------------------------------------------------------------------

        '2014/07/07 ADD 開始 -----------------------------------------------------------------
        lstJido.Focus()
        '------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' プレビューOFF(ボタン)
    ''' </summary>
    Private Sub btnPreviewOff_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _
              btnAllInputSyu.Enter, btnAllInputSkn.Enter, btnAllInputKou.Enter, btnAllInputTok.Enter, btnAllInputTks.Enter,
              btnAllInputSou.Enter, btnAllInputGks.Enter, btnAllInputYobS.Enter, btnAllInputYobL.Enter, btnAllInputGai.Enter,
              btnAllInputSbk.Enter, btnAllInputFur.Enter, btnAllInputSin.Enter, btnKatsuEdit.Enter,
              btnBunrei.Enter, btnBunreiSel.Enter, btnBunreiAll.Enter, btnPastePreGaki.Enter, btnPasteNote.Enter, btnPasteJidoSou.Enter, btnPasteJidoSkn.Enter, btnPasteJidoGai.Enter

        ' Refresh forces a repaint straight away, so the area under the hidden preview is redrawn
        ' before the button's own handler continues.
        _ImagePreview.Hide()
        Refresh()

    End Sub

    ''' <summary>
    ''' テンキーボタンのクリックイベント
    ''' </summary>
    Protected Overrides Sub OnTenkeyButton()
        ' Only one pad exists at a time; while _ComTenkey is set, further clicks do nothing.
        If _ComTenkey IsNot Nothing Then
            Exit Sub
        End If

        ' The pad is positioned against this form and run in the same 通知表 mode that clsGakusyuYosu
        ' and F_AyumiHyotei use here.
        _ComTenkey = New F_TenkeyGak
        _ComTenkey.SetStartPosition(Me)
        _ComTenkey.ExecMode = F_TenkeyGak.起動モード.通知表
        '学期段階にあった表示に変更
        If GetGakDankai(G_Gaki) >= 4 OrElse G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 4 Then    '該当年度で４・５段階 or 4・5段階時の文言
            _ComTenkey.DankaiMode = F_TenkeyGak.段階モード.四五段階
        Else                                    '該当年度で３段階 or 3段階時の文言
            _ComTenkey.DankaiMode = F_TenkeyGak.段階モード.三段階
        End If
        ' Dankai follows the term's level count, while RetsuSu takes HyoteiDankai for G_Nen. The
        ' two can differ when, for example, the term has 3 levels and the year has 5.
        _ComTenkey.Dankai = GetGakDankai(G_Gaki)
        '段階
        _ComTenkey.RetsuSu = G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
        _ComTenkey.OyaForm = Me
        ' Only this form is set as the parent; OyaFormL is left empty, and both spreads are handed
        ' to the pad.
        _ComTenkey.OyaFormL = Nothing
        _ComTenkey.OyaFpSpreadGak = FpSpreadGak
        _ComTenkey.OyaFpSpreadHyo = FpSpreadHyo

        ' Show(Me) opens the pad modeless, owned by this form, so the form stays usable while the
        ' pad is open.
        _ComTenkey.Show(Me)

        'フォーカス制御
        If _ActiveControl IsNot Nothing AndAlso TypeOf _ActiveControl Is ComSpread.ComSpread Then
            ' Showing the pad takes focus, so focus goes back to the remembered _ActiveControl,
            ' but only when it is a ComSpread.
            _ActiveControl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' 評価の貼り付け
    ''' </summary>
    Private Sub btnPasteHyoka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasteHyoka.Click
        ' An open _JidoBunrei window is closed and released before saving; most dialog buttons in
        ' this file start with the same step.
        If _JidoBunrei IsNot Nothing Then _JidoBunrei.Close() : _JidoBunrei = Nothing
        SetSaveData()
        ' clsGakusyuYosu gets the same context as in OnPostClassDataReload, plus the current pupil
        ' and both flags. ProcPasteHyoka shows its dialog over GetWindow and returns the result.
        Dim f As New clsGakusyuYosu
        f.C_DB = G_DB
        f.C_SY = G_SY
        f.C_TC = G_TC
        f.C_TCN = C_TCN
        f.C_CL = C_CL
        f.PasteExecMode = F_AyumiPaste1.起動モード.通知表
        f.JidoId = _JidoId
        f.HojoHyokaFlg = _HojoHyokaFlg
        f.HyoteiAutoFlg = _HyoteiAutoFlg
        Dim ans As DialogResult = f.ProcPasteHyoka(GetWindow)
        ' Only on OK is the undo history dropped and the whole screen reloaded for the current
        ' pupil.
        If ans = Windows.Forms.DialogResult.OK Then
            AllClearUndoRedo()
            ProcSearch(0)
        End If
    End Sub

    ''' <summary>
    ''' 評定を付ける
    ''' </summary>
    Private Sub btnFncHyotei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFncHyotei.Click
        '評定画面を起動（F_AyumiHyotei）
        'ADD S --------------------------------------------------------------------------- 2013/06/07
        If _JidoBunrei IsNot Nothing Then _JidoBunrei.Close() : _JidoBunrei = Nothing
        'ADD E --------------------------------------------------------------------------- 2013/06/07
        SetSaveData()
        ' ans starts as Cancel and is read after the Using block has disposed the dialog, so the
        ' result must be copied out inside it.
        Dim ans As DialogResult = System.Windows.Forms.DialogResult.Cancel
        Using frm As New F_AyumiHyotei
            frm.C_TCN = C_TCN
            frm.C_CL = C_CL
            frm.ExecMode = F_AyumiHyotei.起動モード.通知表
            ' The rating dialog gets HyoteiDankai for the current G_Nen as its level count.
            frm.Dankai = G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
            ans = frm.ShowDialog(GetWindow)
        End Using
        If ans = Windows.Forms.DialogResult.OK Then
            AllClearUndoRedo()
            '評定自動反映フラグ取得。通知表は先生区分関係なく全教科を行う
            _HyoteiAutoFlg = GetHyoteiAutoFlg()

            '2013/07/04 UPD 開始 ---------------------------------------------------------------------
            If _HyoteiAutoFlg Then
                ' With automatic rating on, every pupil of G_ClassId is crossed with every subject
                ' in G_SY. For example, 30 pupils and 9 subjects give 270 checks.
                Dim boIns As Boolean = True
                Dim jd As ComClass.JD_BASE
                Dim sy As TaldeLix.SY_SUBJECT
                For Each jd In C_CL.L_JD_BASE.FindList(G_ClassId)
                    For Each sy In G_SY.L_SY_SUBJECT.LIST
                        boIns = True
                        '先生区分教務のときは必ず挿入。
                        '先生区分が先生の場合は担当の教科しかセットしない
                        If G_TeacherKbn = 先生区分.専科.ToID Then
                            ' For a subject teacher (専科), a subject is included when any
                            ' TeacherId is set for it in this grade. For other teacher kinds, every
                            ' subject is included. IIf returns Object, which is narrowed back to Boolean.
                            boIns = IIf(G_TC.L_TC_SENKA.FindData(G_Nen, sy.SubjectCd).TeacherId = String.Empty, False, True)
                        End If

                        Dim st As ComTeacher.TC_GAKUSYU_HYOTEI
                        ' A subject is written only when its per-term setting has HyojiFlg and
                        ' HyouteiFlg both equal to 1 and the 専科 filter above left boIns True.
                        st = C_TCN.L_TC_GAKUSYU_HYOTEI.FindData(G_Gaki, sy.SubjectCd)
                        If st.HyojiFlg = 1 AndAlso st.HyouteiFlg = 1 Then
                            If boIns = True Then
                                ' The automatic value is computed for this pupil, term and subject
                                ' from the 成長の記録 term index and HyoteiDankai for G_Nen.
                                C_CL.L_JD_AYUMI_HYOKA.SetHyoteiAutoValue(C_TCN, C_CL, jd.JidoId, GetSyoshikiGaki(EnumPage.成長の記録), G_Gaki, sy.SubjectCd, _
                                                                  G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai)
                            End If
                        End If

                    Next
                Next
                ' After the loop only HyoSearch runs, not ProcSearch, so just the rating data is
                ' reloaded.
                HyoSearch()
            End If
            ' ControlHyotei(-1) runs on every OK, whether or not automatic values were written.
            ControlHyotei(-1)
            '--------------------------------------------------------------------------------------------
        End If
    End Sub

    ''' <summary>
    ''' 単元評価
    ''' </summary>
    Private Sub btnTangenHyoka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTangenHyoka.Click
        '単元評価を起動
        'ADD S --------------------------------------------------------------------------- 2013/06/07
        If _JidoBunrei IsNot Nothing Then _JidoBunrei.Close() : _JidoBunrei = Nothing
        'ADD E --------------------------------------------------------------------------- 2013/06/07
        SetSaveData()
        ' The pad is closed because this form is hidden while the modal unit dialog is open.
        If _ComTenkey IsNot Nothing Then
            _ComTenkey.Close()
        End If

        Dim ans As DialogResult = System.Windows.Forms.DialogResult.Cancel
        ' The form hides while F_TangenHyoka is shown and comes back whatever the result; a full
        ' reload happens only on OK, and the cursor is reset afterwards.
        Me.Hide()
        Using frm As New F_TangenHyoka
            frm.C_TCN = C_TCN
            frm.ExecMode = F_TangenHyoka.起動モード.通知表
            ans = frm.ShowDialog(GetWindow)
        End Using
        If ans = Windows.Forms.DialogResult.OK Then
            ProcSearch(0)
        End If
        Me.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' 学期を通して活動貼り付け時の処理
    ''' </summary>
    Private Sub btnGakiPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPastePreGaki.Click
        'ADD S --------------------------------------------------------------------------- 2013/06/07
        If _JidoBunrei IsNot Nothing Then _JidoBunrei.Close() : _JidoBunrei = Nothing
        'ADD E --------------------------------------------------------------------------- 2013/06/07
        '--- 活動貼付ダイアログを起動 ---
        Dim KatuAns As DialogResult = DialogResult.Cancel
        ' These four flags record which activity kinds were ticked in F_KATSUDO_PASTE. They are
        ' copied out before the Using block disposes the dialog.
        Dim Gkatsu As Boolean = False
        Dim Jkatsu As Boolean = False
        Dim Ckatsu As Boolean = False
        Dim Gyoji As Boolean = False
        Using frm As New PRJ_JidouKatsudo.F_KATSUDO_PASTE
            KatuAns = frm.ShowDialog(GetWindow())
            Gkatsu = frm.Gkatsu
            Jkatsu = frm.Jkatsu
            Ckatsu = frm.Ckatsu
            Gyoji = frm.Gyoji
        End Using

        If KatuAns = DialogResult.OK Then
            ' When _TenFlg is True, nothing is pasted even though the dialog returned OK.
            If _TenFlg = True Then Exit Sub
            AllClearUndoRedo()

            ' The source is the current pupil's info record for the previous term. For example,
            ' pasting while in term 2 reads term 1.
            Dim jin As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(G_Gaki - 1, _JidoId)

            If Gkatsu = True Then
                ' Target controls are found by a name built from G_Gaki, so in term 2 they are
                ' cmbGkatsu2 and txtGkatsuM2. Find searches nested controls, and (0) takes the
                ' first match. The G_TC setter prepares the combo before its Text is assigned.
                G_TC.SetGkatsuCombo(CType(Controls.Find("cmbGkatsu" & G_Gaki.ToString, True)(0), ComControl.ComClassicComboBox2), jin.Gkatsu)
                Controls.Find("cmbGkatsu" & G_Gaki.ToString, True)(0).Text = jin.Gkatsu
                Controls.Find("txtGkatsuM" & G_Gaki.ToString, True)(0).Text = jin.GkatsuM
            End If
            ' The same steps copy Jkatsu, Ckatsu and Gyoji along with their M text into the
            ' matching controls for the current term.
            If Jkatsu = True Then
                G_TC.SetJkatsuCombo(CType(Controls.Find("cmbJkatsu" & G_Gaki.ToString, True)(0), ComControl.ComClassicComboBox2), jin.Jkatsu)
                Controls.Find("cmbJkatsu" & G_Gaki.ToString, True)(0).Text = jin.Jkatsu
                Controls.Find("txtJkatsuM" & G_Gaki.ToString, True)(0).Text = jin.JkatsuM
            End If
            If Ckatsu = True Then
                G_TC.SetCkatsuCombo(CType(Controls.Find("cmbCkatsu" & G_Gaki.ToString, True)(0), ComControl.ComClassicComboBox2), jin.Ckatsu)
                Controls.Find("cmbCkatsu" & G_Gaki.ToString, True)(0).Text = jin.Ckatsu
                Controls.Find("txtCkatsuM" & G_Gaki.ToString, True)(0).Text = jin.CkatsuM
            End If
            If Gyoji = True Then
                G_TC.SetGyojiCombo(CType(Controls.Find("cmbGyoji" & G_Gaki.ToString, True)(0), ComControl.ComClassicComboBox2), jin.Gyoji)
                Controls.Find("cmbGyoji" & G_Gaki.ToString, True)(0).Text = jin.Gyoji
                Controls.Find("txtGyojiM" & G_Gaki.ToString, True)(0).Text = jin.GyojiM
            End If

        End If
    End Sub

    ''' <summary>
    ''' 活動設定ボタン クリックイベント
    ''' </summary>
    Private Sub btnKatsuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKatsuEdit.Click
        'ADD S --------------------------------------------------------------------------- 2013/06/07
        If _JidoBunrei IsNot Nothing Then _JidoBunrei.Close() : _JidoBunrei = Nothing
        'ADD E --------------------------------------------------------------------------- 2013/06/07
        SetSaveData()
        '活動編集フォームの起動
        Dim ans As DialogResult = System.Windows.Forms.DialogResult.Cancel
        ' After F_AyumiCmbList closes with OK, the activity combos are rebuilt.
        Using frm As New PRJ_JidouKatsudo.F_AyumiCmbList
            ans = frm.ShowDialog(GetWindow)
        End Using
        If ans = Windows.Forms.DialogResult.OK Then
            Dim gak As Integer
            ' The combos for terms 1 to 3 are each refilled from that term's info record and given
            ' back the stored text. The M text boxes are left untouched.
            For gak = 1 To 3
                Dim jin As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(gak, _JidoId)
                G_TC.SetGkatsuCombo(CType(Me.Controls.Find("cmbGkatsu" & gak.ToString, True)(0), ComControl.ComClassicComboBox2), jin.Gkatsu)
                Me.Controls.Find("cmbGkatsu" & gak.ToString, True)(0).Text = jin.Gkatsu
                G_TC.SetJkatsuCombo(CType(Me.Controls.Find("cmbJkatsu" & gak.ToString, True)(0), ComControl.ComClassicComboBox2), jin.Jkatsu)
                Me.Controls.Find("cmbJkatsu" & gak.ToString, True)(0).Text = jin.Jkatsu
                G_TC.SetCkatsuCombo(CType(Me.Controls.Find("cmbCkatsu" & gak.ToString, True)(0), ComControl.ComClassicComboBox2), jin.Ckatsu)
                Me.Controls.Find("cmbCkatsu" & gak.ToString, True)(0).Text = jin.Ckatsu
                G_TC.SetGyojiCombo(CType(Me.Controls.Find("cmbGyoji" & gak.ToString, True)(0), ComControl.ComClassicComboBox2), jin.Gyoji)
                Me.Controls.Find("cmbGyoji" & gak.ToString, True)(0).Text = jin.Gyoji

            Next
        End If
    End Sub

    ''' <summary>
    ''' 出欠入力画面呼び出し時の処理
    ''' </summary>
    Private Sub btnSyuseki_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSyuseki.Click
        ' The preview is hidden and the form repainted before the current screen is saved.
        _ImagePreview.Hide()
        'ADD S --------------------------------------------------------------------------- 2013/06/07
        If _JidoBunrei IsNot Nothing Then _JidoBunrei.Close() : _JidoBunrei = Nothing
        'ADD E --------------------------------------------------------------------------- 2013/06/07
        Refresh()
        ' The attendance fields are held as strings, so CInt converts them for the dialog and CStr
        ' converts the results back. A field that cannot be converted raises InvalidCastException.
        SetSaveData()
        Using frm As New F_SyuketsuInput
            '情報をセット
            frm.C_TCN = C_TCN
            frm.C_CL = C_CL
            frm.JidoId = _JidoId
            frm.Syuseki = _Syuseki
            frm.Jnichi = CInt(_Jnichi)
            frm.Teishi = CInt(_Teishi)
            frm.Kibiki = CInt(_Kibiki)
            frm.Byouki = CInt(_Byouki)
            frm.Jiko = CInt(_Jiko)
            '画面表示
            Dim ans As DialogResult = frm.ShowDialog(GetWindow)
            If ans = Windows.Forms.DialogResult.OK Then
                '情報取得
                _Syuseki = frm.Syuseki
                ' The fields change only on OK, and SyuSearch then redraws just the attendance
                ' part.
                _Jnichi = CStr(frm.Jnichi)
                _Teishi = CStr(frm.Teishi)
                _Kibiki = CStr(frm.Kibiki)
                _Byouki = CStr(frm.Byouki)
                _Jiko = CStr(frm.Jiko)
                SyuSearch()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' 児童一覧連動型ボタン貼り付け時の処理
    ''' </summary>
    Private Sub btnPasteJido_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
              btnPasteJidoSou.Click, btnPasteJidoSkn.Click, btnPasteJidoGai.Click

        ' As in the other paste buttons, _JidoBunrei is closed and the screen saved before the
        ' dialog opens.
        If _JidoBunrei IsNot Nothing Then _JidoBunrei.Close() : _JidoBunrei = Nothing
        SetSaveData()

        Dim ans As DialogResult = System.Windows.Forms.DialogResult.Cancel
        ' jido starts as 選択中, so unless the dialog reports 全児童, only the selected pupil is pasted.
        Dim jido As F_AyumiPaste2.児童 = F_AyumiPaste2.児童.選択中

        '貼付ダイアログ表示
        Dim syou As Boolean = False

        ' The Gai button uses F_AyumiPaste4, which is told whether rdbGaiInput1 is checked and
        ' reports P_３観点形式 in syou. The other two buttons use F_AyumiPaste2, leaving syou False.
        If sender Is btnPasteJidoGai Then
            Using frm As New F_AyumiPaste4
                frm.P_通知表３観点 = rdbGaiInput1.Checked
                ans = frm.ShowDialog(GetWindow)
                jido = frm.Jido
                syou = frm.P_３観点形式

            End Using
        Else
            Using frm As New F_AyumiPaste2
                ans = frm.ShowDialog(GetWindow)
                jido = frm.Jido
            End Using
        End If

        '貼付実行
        If ans = System.Windows.Forms.DialogResult.OK Then
            AllClearUndoRedo()

            Dim jid As ComClass.JD_AYUMI_JIDO
            Dim jib As ComClass.JD_BASE
            Dim jin As ComClass.JD_INFO

            ' Every pupil of G_ClassId is visited, but a pupil is changed only when 全児童 was chosen
            ' or its JidoId equals _JidoId.
            For Each jib In C_CL.L_JD_BASE.FindList(G_ClassId)
                If jido = F_AyumiPaste2.児童.全児童 OrElse jib.JidoId = _JidoId Then
                    If jib.TenFlg = 1 Then Continue For     '転入児童はスキップ
                    '情報にレコードが存在しない場合スキップ
                    jin = C_CL.L_JD_INFO.FindData(G_Gaki, jib.JidoId)
                    If String.IsNullOrEmpty(jin.JidoId) Then Continue For
                    '対象児童の「学期」「児童ID」に一致する学級あゆみデータを取得する
                    jid = C_CL.L_JD_AYUMI_JIDO.FindData(jib.JidoId, G_Gaki)
                    ' JidoId and Gaki are assigned from the loop values before SetData, so the
                    ' stored record carries this pupil and the current term.
                    jid.JidoId = jib.JidoId
                    jid.Gaki = G_Gaki
                    '--- 3.1. 貼り付けるもの ---
                    Select Case CType(sender, ComControl.ComHimaButton).Name '各ボタン名
                        Case btnPasteJidoSou.Name
                            jid.Sougou = PasteJidoInfo(jid.Sougou, jin.SGnaiyo, String.Empty, String.Empty)
                            jid.SKanten = PasteJidoInfo(jid.SKanten, jin.SKanten, String.Empty, String.Empty)
                            jid.SHyouka = PasteJidoInfo(jid.SHyouka, jin.SHyouka, String.Empty, String.Empty)
                        Case btnPasteJidoGai.Name
                            Dim sw As Boolean = True
                            ' Select Case on True runs the first Case whose Checked value is True.
                            ' If neither rdbGaiInput radio is checked, nothing is pasted for the
                            ' Gai button.
                            Select Case sw ' ラジオ番号
                                Case rdbGaiInput1.Checked '「通知表から貼り付け」のラジオボタンがチェック
                                    ' In the three-point format, activity, viewpoint and
                                    ' evaluation go to three separate fields; otherwise the single
                                    ' GSyoken value goes to LHyouka.
                                    If syou = True Then
                                        jid.Language = PasteJidoInfo(jid.Language, jin.GKatsudo, String.Empty, String.Empty)
                                        jid.LKanten = PasteJidoInfo(jid.LKanten, jin.GKanten, String.Empty, String.Empty)
                                        jid.LHyouka = PasteJidoInfo(jid.LHyouka, jin.GHyouka, String.Empty, String.Empty)
                                    Else
                                        jid.LHyouka = PasteJidoInfo(jid.LHyouka, jin.GSyoken, String.Empty, String.Empty)
                                    End If
                                Case rdbGaiInput2.Checked '「総括評価から貼り付け」のラジオボタンがチェック
                                    If syou = True Then
                                        ' In this mode the three source values are passed together
                                        ' into one call that fills LSyoken alone.
                                        jid.LSyoken = PasteJidoInfo(jid.LSyoken, jin.GKatsudo, jin.GKanten, jin.GHyouka)
                                    Else
                                        jid.LSyoken = PasteJidoInfo(jid.LSyoken, jin.GSyoken, String.Empty, String.Empty)
                                    End If
                            End Select
                        Case btnPasteJidoSkn.Name
                            ' Study and Life are both passed to fill Syoken.
                            jid.Syoken = PasteJidoInfo(jid.Syoken, jin.Study, jin.Life, String.Empty)
                    End Select
                    '--- 3.4. 更新 学級あゆみ自動活動値を更新する ---
                    C_CL.L_JD_AYUMI_JIDO.SetData(jid)
                End If
            Next

            ' The screen is reloaded once, after all pupils are written, even when no pupil
            ' matched.
            ProcSearch(0)
        End If
    End Sub

#End Region


End Class
