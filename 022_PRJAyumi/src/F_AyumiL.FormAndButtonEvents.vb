' Handles the form, option-control, button and grid events of the class-wide evaluation list,
' which runs in either report-card mode (通知表) or guidance-record mode (指導要録), as set in _ExecMode.
' Many handlers first call SetJD_AYUMI_HYOKA_HYOTEI or SetJD_SIDO_HYOKA_HYOTEI for the current
' mode. They then work on the shared class data in C_CL and C_TCN and on the globals G_SY, G_TC
' and G_Gaki, and finish by redrawing through ProcSearch with the 再表示 reason. Handlers that change
' the layout or bulk-edit data call AllClearUndoRedo before the grid is rebuilt. _LoadFlag stops
' several handlers while the form loads, and _ComTenkey holds the single keypad window tied to
' FpSpreadGak.
Imports ComClass
Imports TaldeLix
Imports ComShare.CS
Imports ComShare.MS
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal
Imports PRJ_TsutiSakusei.mdlGlobals
Imports PRJ_TsutiSakusei.mdlDefine

Imports PRJ_Ayumi.F_AyumiL

Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

#Region "起動パラメータ"

    '補助簿の評価情報をかき込んだかどうか
    '評定を一括入力したかどうか

#End Region

    '現在値

#Region "イベント(Form)"

#Region "FormClosing"
    ''' <summary>
    ''' Closes the keypad window together with this form; the keypad's FormClosed handler below then
    ''' disposes it.
    ''' </summary>
    Private Sub F_AyumiL_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _ComTenkey IsNot Nothing Then
            _ComTenkey.Close()
        End If
    End Sub
#End Region

#Region "FormClosed"
    ''' <summary>
    ''' Runs whenever the keypad closes, whether this form or the user closes it. It resets
    ''' _ComTenkey to Nothing so that OnTenkeyButton creates a fresh keypad next time instead of
    ''' exiting early.
    ''' </summary>
    Private Sub ComTenkey_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _ComTenkey.FormClosed
        If _ComTenkey IsNot Nothing Then
            _ComTenkey.Dispose()
            _ComTenkey = Nothing
        End If
    End Sub
#End Region

#End Region

#Region "前処理・後処理"

#Region "前処理:クラスデータの再読み込み"
    ''' <summary>
    ''' Hands ProcExecute's result back to the base class unchanged, exactly as OnCloseButton does.
    ''' </summary>
    Protected Overrides Function OnPreClassDataReload() As Boolean

        Return ProcExecute()

    End Function
#End Region

#Region "後処理:クラスデータの再読み込み"
    Protected Overrides Sub OnPostClassDataReload()

        ' Skipped during form load. After a reload, a helper bound to the freshly loaded globals
        ' and class data runs CalcHyoteiAutoFlg.
        If _LoadFlag = True Then
            Exit Sub
        End If

        Dim clsHyotei As New clsGakusyuYosu
        clsHyotei.C_DB = G_DB
        clsHyotei.C_SY = G_SY
        clsHyotei.C_TC = G_TC
        clsHyotei.C_TCN = C_TCN
        clsHyotei.C_CL = C_CL

        ' PasteExecMode is chosen from _ExecMode; any other mode leaves it at its default.
        Select Case _ExecMode
            Case F_AyumiL.起動モード.通知表
                clsHyotei.PasteExecMode = F_AyumiPaste1.起動モード.通知表一覧表
            Case F_AyumiL.起動モード.指導要録
                clsHyotei.PasteExecMode = F_AyumiPaste1.起動モード.指導要録一覧表
        End Select
        clsHyotei.CalcHyoteiAutoFlg()
    End Sub
#End Region

#End Region

#Region "前処理・後処理(Gaki)"

#Region "前処理"
    ''' <summary>
    ''' Calls the mode's SetJD_ routine while the grid still shows the old term. It always returns
    ''' True, so this step never stops the term change.
    ''' </summary>
    Protected Overrides Function OnPreGakiChanged() As Boolean
        Select Case _ExecMode
            Case F_AyumiL.起動モード.通知表
                '2014-2015 Change Start
                SetJD_AYUMI_HYOKA_HYOTEI()

            Case F_AyumiL.起動モード.指導要録
                SetJD_SIDO_HYOKA_HYOTEI()

                '2014-2015 Change End
        End Select
        Return True
    End Function
#End Region
#Region "後処理"
    Protected Overrides Sub OnPostGakiChanged()
        If _LoadFlag = True Then
            Exit Sub
        End If

        'データ退避処理
        If _ExecMode <> F_AyumiL.起動モード.指導要録 Then
            ' Guidance-record mode skips ChangeGaki entirely. Term 9 is not passed through: under
            ' the two-term system (二学期制) it becomes 3, otherwise 2. Any other term is passed as
            ' is, e.g. G_Gaki 1 calls ChangeGaki(1, C_TCN).
            If G_Gaki = 9 Then
                'このパターンは学期制で９を選択した場合？
                If G_TC.D_TC_INFO.Gakisei.ToString = InputCharTypeExtend.ToID(clsCst.学期制.二学期制) Then
                    PRJ_TsutiSakusei.ChangeGaki(3, C_TCN)
                Else
                    PRJ_TsutiSakusei.ChangeGaki(2, C_TCN)
                End If
            Else
                PRJ_TsutiSakusei.ChangeGaki(G_Gaki, C_TCN)
            End If
        End If

        If _ExecMode = F_AyumiL.起動モード.通知表 Then
            If _ComTenkey IsNot Nothing Then
                ' Only an open keypad in report-card mode is updated. The four/five-stage layout
                ' is used when either the term's stage count or the header's HyoteiDankai is 4 or
                ' more. For example, a 3-stage term with a header of 5 still gets 四五段階, while 3
                ' and 3 gives 三段階.
                If GetGakDankai(G_Gaki) >= 4 OrElse G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 4 Then
                    _ComTenkey.DankaiMode = F_TenkeyGak.段階モード.四五段階
                Else
                    _ComTenkey.DankaiMode = F_TenkeyGak.段階モード.三段階
                End If
                ' Dankai always follows the term, even when the mode was chosen from the header
                ' value; ReDisp then redraws the keypad with both settings.
                _ComTenkey.Dankai = GetGakDankai(G_Gaki)
                _ComTenkey.ReDisp()
            End If

        End If

    End Sub
#End Region

#End Region

#Region "イベント(Disp Checked)"

    ''' <summary>
    ''' Ignored while loading. Rebuilds the footer cell info, then recomputes the footer for the
    ''' layout in _Disp, passing -1, -1 instead of a specific cell.
    ''' </summary>
    Private Sub chkDisp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisp.CheckedChanged

        If _LoadFlag = True Then
            Exit Sub
        End If

        '日付設定行以下を実データ取得
        '現在設定されている日付でSQL読込
        Select Case _Disp
            Case F_AyumiL.観点の位置.左側
                FooterCellSetInfoGak()
                SetFooterInfoL(-1, -1)
            Case F_AyumiL.観点の位置.上側
                FooterCellSetInfoGak()
                SetFooterInfoU(-1, -1)
        End Select

    End Sub


#End Region

#Region "イベント(Disp)"

#Region "Checked"
    ''' <summary>
    ''' Wired to both layout buttons, so one toggle raises this twice: once for the button being
    ''' unchecked and once for the one being checked. Undo history is cleared on both calls, but the
    ''' remaining work runs only for the checked button.
    ''' </summary>
    Private Sub rdbDisp_CheckedChanged(sender As Object, e As EventArgs) Handles rdbDisp1.CheckedChanged, rdbDisp2.CheckedChanged

        If _LoadFlag = True Then
            Exit Sub
        End If

        '2015.01.15 Add Start 
        AllClearUndoRedo()
        '2015.01.15 Add End

        Dim r As RadioButton = DirectCast(sender, RadioButton)

        If r.Checked = False Then
            Exit Sub
        End If

        '2014-2015 Change Start 
        Select Case _ExecMode
            Case F_AyumiL.起動モード.通知表
                SetJD_AYUMI_HYOKA_HYOTEI()
            Case F_AyumiL.起動モード.指導要録
                SetJD_SIDO_HYOKA_HYOTEI()
        End Select
        '２０１３修正済み
        '2013.12.5 Change Start
        Select Case True
            ' _Disp is switched only after the SetJD_ call above, so that call still runs under
            ' the previous layout; ProcSearch then rebuilds the grid in the new one.
            Case rdbDisp1.Checked
                _Disp = F_AyumiL.観点の位置.左側
            Case rdbDisp2.Checked
                _Disp = F_AyumiL.観点の位置.上側
            Case Else

        End Select
        '2013.12.5 Change End
        '2014-2015 Change End 

        '画面表示
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)

    End Sub
#End Region

#End Region

#Region "イベント(Cursor移動)"
    ''' <summary>
    ''' Not guarded by _LoadFlag, and it runs for both radio buttons on each toggle. ControlCursor
    ''' applies the chosen direction, and focus is handed back to the grid.
    ''' </summary>
    Private Sub rdbCursor_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbCursor1.CheckedChanged, rdbCursor2.CheckedChanged

        '★カーソル移動方向の変更
        ControlCursor()

        FpSpreadGak.Focus()
    End Sub


#End Region

#Region "イベント(Nenkan)"

#Region "Checked"
    ''' <summary>
    ''' Same pattern as the layout buttons: undo history is cleared on every call, but the SetJD_
    ''' call and the redraw run only for the button that became checked.
    ''' </summary>
    Private Sub rdbNenkan_CheckedChanged(sender As Object, e As EventArgs) Handles rdbNenkan1.CheckedChanged, rdbNenkan2.CheckedChanged

        If _LoadFlag = True Then
            Exit Sub
        End If

        '2015.01.15 Add Start 
        AllClearUndoRedo()
        '2015.01.15 Add End

        Dim r As RadioButton = DirectCast(sender, RadioButton)

        If r.Checked = False Then
            Exit Sub
        End If

        '2014-2015 Change Start 
        Select Case _ExecMode
            Case F_AyumiL.起動モード.通知表
                SetJD_AYUMI_HYOKA_HYOTEI()
            Case F_AyumiL.起動モード.指導要録
                SetJD_SIDO_HYOKA_HYOTEI()
        End Select

        '画面表示
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)
        '2014-2015 Change End 

    End Sub
#End Region

#End Region

#Region "イベント(Gaki)"

#Region "Checked"
    ''' <summary>
    ''' Handles only rdbGakiNow and, unlike the other option handlers, has no Checked test. Both
    ''' checking and unchecking it therefore run the SetJD_ call and redraw the grid.
    ''' </summary>
    Private Sub rdbGakiNow_CheckedChanged(sender As Object, e As EventArgs) Handles rdbGakiNow.CheckedChanged
        If _LoadFlag = True Then
            Exit Sub
        End If

        '2015.01.15 Add Start 
        AllClearUndoRedo()
        '2015.01.15 Add End


        '2014-2015 Change Start 
        Select Case _ExecMode
            Case F_AyumiL.起動モード.通知表
                SetJD_AYUMI_HYOKA_HYOTEI()
            Case F_AyumiL.起動モード.指導要録
                SetJD_SIDO_HYOKA_HYOTEI()

        End Select

        '画面表示
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)
    End Sub


#End Region

#End Region

#Region "イベント(Tenkey)"
#Region "Tenkey追加"
    Protected Overrides Sub OnTenkeyButton()

        ' Only one keypad exists at a time, and a second press while it is open does nothing.
        ' _ComTenkey becomes Nothing again only in ComTenkey_FormClosed.
        If _ComTenkey IsNot Nothing Then
            Exit Sub
        End If
        _ComTenkey = New F_TenkeyGak
        _ComTenkey.SetStartPosition(Me)

        '起動モード設定
        Select Case _ExecMode
            Case F_AyumiL.起動モード.通知表
                _ComTenkey.ExecMode = F_TenkeyGak.起動モード.通知表一覧表
                '2014-2015 Change Start
                If GetGakDankai(G_Gaki) >= 4 OrElse G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 4 Then
                    _ComTenkey.DankaiMode = F_TenkeyGak.段階モード.四五段階
                Else
                    _ComTenkey.DankaiMode = F_TenkeyGak.段階モード.三段階
                End If
                '2014-2015 Change End
                _ComTenkey.Dankai = GetGakDankai(G_Gaki)
                ' RetsuSu follows the header's HyoteiDankai while Dankai follows the current term,
                ' so the two can differ.
                _ComTenkey.RetsuSu = G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
            Case F_AyumiL.起動モード.指導要録
                _ComTenkey.ExecMode = F_TenkeyGak.起動モード.指導要録一覧表
                ' Guidance-record mode always uses a three-stage keypad with Dankai 3 and three
                ' columns, whatever the term or header hold.
                _ComTenkey.DankaiMode = F_TenkeyGak.段階モード.三段階
                _ComTenkey.Dankai = 3
                _ComTenkey.RetsuSu = 3
        End Select

        ' The keypad is bound to this list form and its FpSpreadGak grid; the other parent slots
        ' are set to Nothing.
        _ComTenkey.OyaForm = Nothing
        _ComTenkey.OyaFormL = Me
        _ComTenkey.OyaFpSpreadGak = FpSpreadGak
        _ComTenkey.OyaFpSpreadHyo = Nothing

        _ComTenkey.Show()

        ' Focus is handed back to the grid only when it was the last active control;
        ' _ActiveControl is kept up to date by the Enter and Leave handlers below.
        If _ActiveControl IsNot Nothing Then
            If TypeOf _ActiveControl Is ComSpread.ComSpread Then
                _ActiveControl.Focus()
            End If
        End If

    End Sub

#End Region
#End Region

#Region "イベント(ボタン)"

#Region "クリアボタン"
    ''' <summary>
    ''' Asks for confirmation first, naming all children's evaluations and ratings; answering No
    ''' leaves everything untouched.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If clsMsg.ShowMessage(Me, clsMsg.メッセージID.MSG020_FORMCLEAR, "全児童の評価・評定") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        '2015.01.15 Add Start 
        AllClearUndoRedo()
        '2015.01.15 Add End


        Dim row As Integer
        Dim col As Integer

        ' Walks only the data area, starting after the third title row and column and stopping six
        ' before the sheet's end, so the last five rows and columns are skipped. For example, with
        ' 40 rows, rows up to index 34 are cleared and rows 35 to 39 are left alone.
        For row = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6
            For col = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                ' Locked cells keep their values. Each unlocked cell is blanked and passed to
                ' SetHyoka or SetHyotei with False, unlike the True used when leaving a cell; the
                ' footer is rebuilt once after the loop.
                If FpSpreadGak.ActiveSheet.Cells(row, col).Locked = False Then
                    Dim kbn As Integer = GetHyokaHyotei(row, col)

                    ' An unlocked cell that GetHyokaHyotei classes as neither evaluation nor
                    ' rating is left as it is.
                    If kbn = Me.HYOKA_KBN Then
                        FpSpreadGak.ActiveSheet.Cells(row, col).Value = String.Empty
                        SetHyoka(row, col, False)
                    ElseIf kbn = Me.HYOTEI_KBN Then
                        FpSpreadGak.ActiveSheet.Cells(row, col).Value = String.Empty
                        SetHyotei(row, col, False)
                    End If

                    If GetHyokaHyotei(row, col) = Me.HYOKA_KBN Then
                    End If
                End If
            Next
        Next

        'フッダーデータセット
        Select Case _Disp
            Case F_AyumiL.観点の位置.左側
                SetFooterInfoL(-1, -1)
            Case F_AyumiL.観点の位置.上側
                SetFooterInfoU(-1, -1)
        End Select

        FpSpreadGak.CustomSetLeftTopCell(True)
        FpSpreadGak.Focus()

    End Sub
#End Region

#Region "学年の評価のペーストボタン"
    ''' <summary>
    ''' Term 9 takes the year-round paste path through ProcPasteNenkanHyoka, and every other term
    ''' uses ProcPasteHyoka. Both receive the current flags. Only an OK result clears undo history
    ''' and redraws, so a cancelled dialog leaves the grid as it was.
    ''' </summary>
    Private Sub btnPasteHyoka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPasteHyoka.Click
        '2014-2015 Change Start Insert
        Select Case _ExecMode
            Case F_AyumiL.起動モード.通知表
                SetJD_AYUMI_HYOKA_HYOTEI()
            Case F_AyumiL.起動モード.指導要録
                SetJD_SIDO_HYOKA_HYOTEI()
        End Select
        '2014-2015 Change End
        If G_Gaki = 9 Then
            '通年評価一括入力
            Dim clsHyotei As New clsGakusyuYosu
            clsHyotei.C_DB = G_DB
            clsHyotei.C_SY = G_SY
            clsHyotei.C_TC = G_TC
            clsHyotei.C_TCN = C_TCN
            clsHyotei.C_CL = C_CL

            Select Case _ExecMode
                Case F_AyumiL.起動モード.通知表
                    clsHyotei.NenkanPasteExecMode = F_AyumiPasteNenkan.起動モード.学習
                Case F_AyumiL.起動モード.指導要録
                    clsHyotei.NenkanPasteExecMode = F_AyumiPasteNenkan.起動モード.指導要録一覧表
            End Select
            clsHyotei.HojoHyokaFlg = _HojoHyokaFlg
            clsHyotei.HyoteiAutoFlg = _HyoteiAutoFlg
            If clsHyotei.ProcPasteNenkanHyoka(GetWindow) = Windows.Forms.DialogResult.OK Then
                'クリア
                AllClearUndoRedo()
                'Searchして画面を表示させます
                ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)
            End If
        Else
            Dim clsHyotei As New clsGakusyuYosu
            clsHyotei.C_DB = G_DB
            clsHyotei.C_SY = G_SY
            clsHyotei.C_TC = G_TC
            clsHyotei.C_TCN = C_TCN
            clsHyotei.C_CL = C_CL

            Select Case _ExecMode
                Case F_AyumiL.起動モード.通知表
                    clsHyotei.PasteExecMode = F_AyumiPaste1.起動モード.通知表一覧表
                Case F_AyumiL.起動モード.指導要録
                    clsHyotei.PasteExecMode = F_AyumiPaste1.起動モード.指導要録一覧表
            End Select
            clsHyotei.HojoHyokaFlg = _HojoHyokaFlg
            clsHyotei.HyoteiAutoFlg = _HyoteiAutoFlg

            If clsHyotei.ProcPasteHyoka(GetWindow) = Windows.Forms.DialogResult.OK Then
                'クリア
                AllClearUndoRedo()
                'Searchして画面を表示させます
                ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)
            End If

        End If
    End Sub

#End Region

#Region "評価の一括入力ボタン"
    Private Sub btnAllInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAllInput.Click

        '2014-2015 Change Strt 
        Select Case _ExecMode
            Case F_AyumiL.起動モード.通知表
                SetJD_AYUMI_HYOKA_HYOTEI()
            Case F_AyumiL.起動モード.指導要録
                SetJD_SIDO_HYOKA_HYOTEI()
        End Select

        Dim rtn As DialogResult = Windows.Forms.DialogResult.Cancel
        Dim sbjCd As String = String.Empty
        Dim hyokaCd As String = String.Empty
        Dim syoshikiGaki As Integer

        Select Case _ExecMode
            Case F_AyumiL.起動モード.通知表
                ' This layout term is used only to look up the saved viewpoint settings and for
                ' the automatic rating; the evaluations themselves are written under G_Gaki.
                syoshikiGaki = GetSyoshikiGaki(EnumPage.特活成績)
                sbjCd = String.Empty
                hyokaCd = String.Empty
                Using f As New F_AyumiInputAll
                    f.ExecMode = F_AyumiInputAll.起動モード.通知表
                    rtn = f.ShowDialog(GetWindow)
                    ' SubjectCd and Hyoka are read inside the Using block, after the dialog closes
                    ' but before it is disposed.
                    sbjCd = f.SubjectCd
                    hyokaCd = f.Hyoka
                End Using

                ' Nothing is written unless the dialog returned OK, and undo history is cleared
                ' before any record changes.
                If rtn = Windows.Forms.DialogResult.OK Then

                    AllClearUndoRedo()

                    For Each JD As JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)
                        ' Children with TenFlg 1 are skipped; every other child of G_ClassId is
                        ' processed.
                        If JD.TenFlg <> 1 Then
                            For Each SY_SUBJECT As SY_SUBJECT In G_SY.L_SY_SUBJECT.LIST
                                ' _AL_SUBJECT takes every subject, _AL_SUBJECT_4 takes 国語, 算数, 理科,
                                ' 生活 and 外国語活動, and _AL_SUBJECT_2 takes 国語 and 理科. Any other code
                                ' must equal the subject's code. AndAlso binds tighter than
                                ' OrElse, so each subject group pairs with its own selector, and a
                                ' subject matching none moves on to the next one.
                                If sbjCd = _AL_SUBJECT OrElse _
                                   sbjCd = _AL_SUBJECT_4 AndAlso _
                                           (SY_SUBJECT.SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.国語) OrElse _
                                            SY_SUBJECT.SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.算数) OrElse _
                                            SY_SUBJECT.SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.理科) OrElse _
                                            SY_SUBJECT.SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.生活) OrElse _
                                            SY_SUBJECT.SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.外国語活動)) OrElse _
                                   sbjCd = _AL_SUBJECT_2 AndAlso _
                                           (SY_SUBJECT.SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.国語) OrElse _
                                            SY_SUBJECT.SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.理科)) OrElse _
                                   sbjCd = SY_SUBJECT.SubjectCd Then
                                Else
                                    Continue For
                                End If

                                '2014-2015 Change Start
                                If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
                                    ' A specialist (専科) teacher only touches subjects that have a
                                    ' specialist teacher id registered for grade G_Nen; all other
                                    ' subjects are skipped.
                                    If String.IsNullOrEmpty(G_TC.L_TC_SENKA.FindData(G_Nen, SY_SUBJECT.SubjectCd).TeacherId) Then
                                        Continue For
                                    End If
                                End If
                                '2014-2015 Change End

                                For Each TC_GAKUSYU_YOSU_SAVE As ComTeacher.TC_GAKUSYU_YOSU_SAVE In C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(syoshikiGaki, SY_SUBJECT.SubjectCd)
                                    ' Only viewpoints with a teacher id and HyojiFlg set to 使用
                                    ' receive the value. After this loop, if _HyoteiAutoFlg is on,
                                    ' SetHyoteiAutoValue computes the subject's rating for the
                                    ' child using the header's HyoteiDankai.
                                    If String.IsNullOrEmpty(TC_GAKUSYU_YOSU_SAVE.TeacherId) = False AndAlso _
                                       TC_GAKUSYU_YOSU_SAVE.HyojiFlg = SHIYO_FLG.使用 Then
                                        Dim JD_AYUMI_HYOKA As ComClass.JD_AYUMI_HYOKA = C_CL.L_JD_AYUMI_HYOKA.FindData(JD.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, TC_GAKUSYU_YOSU_SAVE.KantenCd)
                                        ' Records with KakuteiFlg 1 are left alone. Any other
                                        ' record gets every key field, the chosen evaluation and
                                        ' KakuteiFlg 0, and is stored back with SetData.
                                        If Not JD_AYUMI_HYOKA.KakuteiFlg = 1 Then
                                            JD_AYUMI_HYOKA.JidoId = JD.JidoId
                                            JD_AYUMI_HYOKA.Gaki = G_Gaki
                                            JD_AYUMI_HYOKA.SubjectCd = SY_SUBJECT.SubjectCd
                                            JD_AYUMI_HYOKA.KantenCd = TC_GAKUSYU_YOSU_SAVE.KantenCd
                                            JD_AYUMI_HYOKA.Hyoka = hyokaCd
                                            JD_AYUMI_HYOKA.KakuteiFlg = 0
                                            C_CL.L_JD_AYUMI_HYOKA.SetData(JD_AYUMI_HYOKA)
                                        End If
                                    End If
                                Next

                                '2014-2015 Change Start

                                If _HyoteiAutoFlg = True Then
                                    '評定の一括入力チェックフラグがオンなら入力する
                                    '評定の自動入力
                                    Me.C_CL.L_JD_AYUMI_HYOKA.SetHyoteiAutoValue(Me.C_TCN, Me.C_CL, JD.JidoId, syoshikiGaki, ComShare.GL.clsGlobal.G_Gaki, SY_SUBJECT.SubjectCd, G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai)
                                End If

                                '2014-2015 Change End

                            Next
                        End If
                    Next


                    ' The redraw happens once, after all children and subjects have been
                    ' processed.
                    ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)

                End If

            ' Guidance-record mode does no in-place bulk input here. The work goes to
            ' ProcPasteAyumiHyoka, and only an OK result clears undo history and redraws.
            Case F_AyumiL.起動モード.指導要録
                '手入力４観点のペーストボタン
                Dim clsHyotei As New clsGakusyuYosu
                clsHyotei.C_DB = G_DB
                clsHyotei.C_SY = G_SY
                clsHyotei.C_TC = G_TC
                clsHyotei.C_TCN = C_TCN
                clsHyotei.C_CL = C_CL

                clsHyotei.AyumiPasteExecMode = F_AyumiPaste3.起動モード.指導要録一覧表
                clsHyotei.HojoHyokaFlg = _HojoHyokaFlg
                clsHyotei.HyoteiAutoFlg = _HyoteiAutoFlg

                If clsHyotei.ProcPasteAyumiHyoka(GetWindow) = Windows.Forms.DialogResult.OK Then
                    'クリア
                    AllClearUndoRedo()
                    'Searchして画面を表示させます
                    ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)
                End If

        End Select

    End Sub


#End Region

#Region "評定の操作ボタン"
    Private Sub btnFncHyotei_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFncHyotei.Click

        '2014-2015 Change Start
        Select Case _ExecMode
            Case F_AyumiL.起動モード.通知表
                SetJD_AYUMI_HYOKA_HYOTEI()

            Case F_AyumiL.起動モード.指導要録
                SetJD_SIDO_HYOKA_HYOTEI()
                '2014-2015 Change EndS
        End Select

        Dim rtn As DialogResult = Windows.Forms.DialogResult.Cancel

        Using f As New F_AyumiHyotei
            f.C_TCN = C_TCN
            f.C_CL = C_CL
            Select Case _ExecMode
                Case F_AyumiL.起動モード.通知表
                    f.ExecMode = F_AyumiHyotei.起動モード.通知表
                    ' The dialog's stage count follows the header's HyoteiDankai in report-card
                    ' mode and is fixed at 3 in guidance-record mode.
                    f.Dankai = G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai
                Case F_AyumiL.起動モード.指導要録
                    f.ExecMode = F_AyumiHyotei.起動モード.指導要録
                    f.Dankai = 3
            End Select
            rtn = f.ShowDialog(GetWindow)
        End Using

        If rtn = Windows.Forms.DialogResult.OK Then

            AllClearUndoRedo()

            ' The automatic-rating flag is reread from GetHyoteiAutoFlg after the dialog, so later
            ' bulk inputs and pastes on this form use the new value. The grid is redrawn after OK
            ' whether or not the flag is on.
            _HyoteiAutoFlg = GetHyoteiAutoFlg()

            If _HyoteiAutoFlg = True Then
                '評定の一括入力チェックフラグがオンなら入力する
                For Each JD As JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)
                    ' Runs for every child in the class, with no TenFlg filter here, and for every
                    ' subject. Report-card data uses the layout term and the header's stage count;
                    ' guidance-record data passes only the child, term and subject.
                    For Each SY_SUBJECT As SY_SUBJECT In G_SY.L_SY_SUBJECT.LIST
                        '評定の自動入力
                        Select Case _ExecMode
                            Case F_AyumiL.起動モード.通知表
                                '2014-2015 Change Start 
                                C_CL.L_JD_AYUMI_HYOKA.SetHyoteiAutoValue(Me.C_TCN, Me.C_CL, JD.JidoId, GetSyoshikiGaki(EnumPage.特活成績), G_Gaki, SY_SUBJECT.SubjectCd, G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai)
                                '2014-2015 Change End 
                            Case F_AyumiL.起動モード.指導要録
                                '2014-2015 Change Start insert
                                C_CL.L_JD_SIDO_HYOKA.SetHyoteiAutoValue(Me.C_TCN, Me.C_CL, JD.JidoId, G_Gaki, SY_SUBJECT.SubjectCd)
                                '2014-2015 Change End 

                        End Select

                    Next
                Next
            End If

            'Searchして画面を表示させます
            ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)

        End If

    End Sub

#End Region


#End Region

#Region "イベント(Print)"

#Region "プリントボタン"
    ''' <summary>
    ''' Calls the mode's SetJD_ routine before ProcPrint, just as OnExcelButton does before
    ''' ProcExcel.
    ''' </summary>
    Protected Overrides Sub OnPrintButton()
        '2014-2015 Change Start
        Select Case _ExecMode
            Case F_AyumiL.起動モード.通知表
                SetJD_AYUMI_HYOKA_HYOTEI()
            Case F_AyumiL.起動モード.指導要録
                SetJD_SIDO_HYOKA_HYOTEI()
        End Select
        '2014-2015 Change End
        ProcPrint()
    End Sub

#End Region

#Region "EXCELボタン"
    Protected Overrides Sub OnExcelButton()
        '2014-2015 Change Start
        Select Case _ExecMode
            Case F_AyumiL.起動モード.通知表
                SetJD_AYUMI_HYOKA_HYOTEI()

            Case F_AyumiL.起動モード.指導要録
                SetJD_SIDO_HYOKA_HYOTEI()

        End Select
        '2014-2015 Change End
        ProcExcel()
    End Sub
#End Region

#End Region

#Region "イベント(Close)"

#Region "閉じるボタン"
    ''' <summary>
    ''' Closing goes through ProcExecute, the same call as the pre-reload step, and returns its
    ''' result to the base class.
    ''' </summary>
    Protected Overrides Function OnCloseButton() As Boolean
        Return ProcExecute()
    End Function

#End Region

#End Region

#Region "アクティブコントロールのフォーカス処理"

#Region "共通フォーカス設定処理: Enter"

    ''' <summary>
    ''' Records the grid as the control that OnTenkeyButton refocuses after opening the keypad.
    ''' </summary>
    Private Sub FpSpreadGak_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpreadGak.Enter
        _ActiveControl = FpSpreadGak
    End Sub

    '2014-2015 Add Start
#End Region

#Region "個別フォーカス設定処理: Leave"

    ''' <summary>
    ''' When focus moves to the keypad button, _ActiveControl stays set, so OnTenkeyButton can
    ''' return focus to the grid; any other destination clears it.
    ''' </summary>
    Private Sub FpSpreadGak_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpreadGak.Leave
        If Me.ActiveControl IsNot btnTenkey Then
            _ActiveControl = Nothing
        End If
    End Sub
#End Region


#End Region

    '2014-2015 Change Start
    Private Sub FpSpreadGak_LeaveCell(sender As Object, e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles FpSpreadGak.LeaveCell
        '編集終了時
        Dim r As Integer = FpSpreadGak.ActiveSheet.ActiveRowIndex
        ' Reads the active cell from the sheet rather than from the event arguments. Cells in the
        ' title rows and columns are ignored, and there is no upper bound, so GetHyokaHyotei alone
        ' decides whether SetHyoka or SetHyotei runs with True.
        Dim c As Integer = FpSpreadGak.ActiveSheet.ActiveColumnIndex

        If r >= ROW_Title3 + 1 AndAlso _
           c >= COL_Title3 + 1 Then
            Dim kbn As Integer = GetHyokaHyotei(r, c)
            If kbn = HYOKA_KBN Then
                '左側評価のフッダーセット
                SetHyoka(r, c, True)
            ElseIf kbn = HYOTEI_KBN Then
                '左側評定のフッダーセット
                SetHyotei(r, c, True)
            End If
        End If

    End Sub

#Region "フォーカス取得時"
    ''' <summary>
    ''' Repeats the LeaveCell update when the grid validates on losing focus. This covers an edit
    ''' whose focus leaves the grid without moving to another cell.
    ''' </summary>
    Private Sub FpSpreadGak_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles FpSpreadGak.Validating
        Dim r As Integer = FpSpreadGak.ActiveSheet.ActiveRowIndex
        Dim c As Integer = FpSpreadGak.ActiveSheet.ActiveColumnIndex

        If r >= ROW_Title3 + 1 AndAlso _
           c >= COL_Title3 + 1 Then
            Dim kbn As Integer = GetHyokaHyotei(r, c)
            If kbn = HYOKA_KBN Then
                '左側評価のフッダーセット
                SetHyoka(r, c, True)
            ElseIf kbn = HYOTEI_KBN Then
                '左側評定のフッダーセット

                SetHyotei(r, c, True)
            End If
        End If
    End Sub
#End Region

End Class
