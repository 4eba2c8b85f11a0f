' Saves the form's data and drives its list box and tabs. ProcExecute gathers input through
' SetSaveData, then writes every loaded list to the database inside one transaction. SetListJido
' fills the list box from C_CL.L_JD_BASE and stores the selection in _JidoId. ControlTab and
' ControlFocus both branch on TabControl1.SelectedTab, which shows the matching right-hand panel
' and moves focus to that tab's input control.
Imports ComDB.Oracle
Imports ComDB
Imports ComDB.DBGlobal
Imports ComTeacher
Imports ComClass
Imports ComShare.GL.clsGlobal
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' SetSaveData runs before the connection opens, so the form values are collected outside the
    ''' transaction. The function returns True only after Commit succeeds and never returns False.
    ''' </summary>
    Private Function ProcExecute() As Boolean
        'テーブルへのUpdate処理を記述してください。

        '登録前処理
        SetSaveData()

        Try
            'トランザクションを開始
            G_DB.Connect()
            ' The inner Try starts only after Connect has succeeded, so RollBack is never tried on
            ' a connection that failed to open.
            Try
                G_DB.BeginTransaction()

                '【TC_pg:17】（先生管理機能）
                If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.担任) Then
                    G_TC.L_TC_FNC.updateM_SENSEI_FNC()
                    G_TC.L_TC_KOMOKU.updateM_KOMOKU()
                    C_TCN.L_TC_AYUMI_YOBI.updateM_AYUMI_YOBI()
                    C_CL.L_JD_BASE.updateD_JIDO(G_TC.D_TC_INFO)
                    C_CL.L_JD_INFO.updateD_JIDO_INFO()
                    C_CL.L_JD_AYUMI_SEIKATSU.updateD_AYUMI_SEIKATSU()
                    C_CL.L_JD_AYUMI_TOKUGAKU.updateD_AYUMI_TOKUGAKU()
                    C_CL.L_JD_AYUMI_JIDO.updateD_AYUMI_JIDO()
                    C_CL.L_JD_SYUSSEKI_S.updateD_SYUSSEKI_S()
                    C_CL.L_JD_SYUSSEKI_M.updateD_SYUSSEKI_M()
                    C_CL.L_JD_SYUSSEKI_D.updateD_SYUSSEKI_D()
                End If
                G_TC.D_TC_INFO.updateM_SENSEI(G_DB)
                C_TCN.L_TC_AYUMI_HYOTEI.updateM_AYUMI_HYOTEI()
                C_CL.L_CL_INFO.updateM_CLASS(G_TC.D_TC_INFO)
                C_CL.L_JD_AYUMI_HYOKA.updateD_AYUMI_HYOKA()
                C_CL.L_JD_AYUMI_HYOTEI.updateD_AYUMI_HYOTEI()
                G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                G_DB.Commit()
                Return True
            Catch ex As Exception
                ' Throw rethrows the original exception after the rollback, so the caller gets the
                ' error instead of a False result.
                G_DB.RollBack()
                Throw
            End Try
        Finally
            ' This runs on every path, including after Return True and after the rethrow.
            G_DB.DisConnect(True)
        End Try

    End Function


    ''' <summary>
    ''' コンボボックスデータの生成
    ''' </summary>
    Private Sub CreateComboBox()
    End Sub

    ''' <summary>
    ''' リストボックスにリストを表示します.
    ''' </summary>
    Private Sub SetListJido()

        lstJido.SetListJido(C_CL.L_JD_BASE)
        ' If the list is empty, _JidoId keeps its previous value.
        If C_CL.L_JD_BASE.LIST.Count > 0 Then
            For Each Data As JD_BASE In C_CL.L_JD_BASE.LIST
                ' This selects the first entry whose TenFlg is not 1. With flags 1, 0, 0, the
                ' second entry is selected. If every entry has TenFlg 1, nothing is selected here,
                ' and _JidoId takes whatever value the list box already holds.
                If Data.TenFlg <> 1 Then
                    lstJido.SelectedValue = Data.JidoId
                    Exit For
                End If
            Next
            _JidoId = lstJido.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' タブ制御用メソッド
    ''' </summary>
    Private Sub ControlTab()

        ' Each panel is shown only when its own tab page is the selected one, so at most one of
        ' these eleven panels is visible.
        pnlRightGak.Visible = (TabControl1.SelectedTab Is tpgGak)
        pnlRightSei.Visible = (TabControl1.SelectedTab Is tpgSei)
        pnlRightTok.Visible = (TabControl1.SelectedTab Is tpgTok)
        pnlRightSyu.Visible = (TabControl1.SelectedTab Is tpgSyu)
        pnlRightSou.Visible = (TabControl1.SelectedTab Is tpgSou)
        pnlRightGai.Visible = (TabControl1.SelectedTab Is tpgGai)
        pnlRightSkn.Visible = (TabControl1.SelectedTab Is tpgSkn)
        pnlRightKou.Visible = (TabControl1.SelectedTab Is tpgKou)
        pnlRightYob.Visible = (TabControl1.SelectedTab Is tpgYob)
        pnlRightOth.Visible = (TabControl1.SelectedTab Is tpgOth)
        pnlRightDtk.Visible = (TabControl1.SelectedTab Is tpgDtk)

        'テンキーを使用する場合はtrue
        テンキー使用 = (TabControl1.SelectedTab Is tpgGak)

        '指導者ボタンで不要なタブであれば無効にする
        If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.担任) Then
            所見一覧出力ボタン = _
                (TabControl1.SelectedTab Is tpgGak) OrElse _
                (TabControl1.SelectedTab Is tpgSei) OrElse _
                (TabControl1.SelectedTab Is tpgTok) OrElse _
                (TabControl1.SelectedTab Is tpgSou) OrElse _
                (TabControl1.SelectedTab Is tpgGai) OrElse _
                (TabControl1.SelectedTab Is tpgSkn) OrElse _
                (TabControl1.SelectedTab Is tpgDtk)
        Else
            所見一覧出力ボタン = False
        End If

        ' This is called last, after the panel visibility, テンキー使用 and 所見一覧出力ボタン have been set for
        ' the current tab. For 担任, the button is on only for the seven listed tabs. For other
        ' categories it is always off.
        ArrangeExcelPrintButton()

    End Sub

    'タブのフォーカスセット
    Private Sub ControlFocus()

        If TabControl1.SelectedTab Is tpgGak Then
            FpSpreadGak.Focus()
        ElseIf TabControl1.SelectedTab Is tpgSei Then
            FpSpreadSei.Focus()
        ElseIf TabControl1.SelectedTab Is tpgTok Then
            ' Controls.Find searches nested controls for the name plus G_Gaki. For example, a
            ' G_Gaki of 2 looks for "cmbGkatsu2". Indexing with (0) requires that a control with
            ' that name exists.
            Me.Controls.Find("cmbGkatsu" & G_Gaki.ToString, True)(0).Focus()
        ElseIf TabControl1.SelectedTab Is tpgSyu Then
            btnSyuseki.Focus()
        ElseIf TabControl1.SelectedTab Is tpgSou Then
            Me.Controls.Find("txtSougou" & G_Gaki.ToString, True)(0).Focus()
        ElseIf TabControl1.SelectedTab Is tpgGai Then
            ' Select Case True focuses the control for whichever radio button is checked. If
            ' neither is checked, focus does not change.
            Select Case True
                Case rdbGaiInput1.Checked
                    Me.Controls.Find("txtLanguage" & G_Gaki.ToString, True)(0).Focus()
                Case rdbGaiInput2.Checked
                    Me.Controls.Find("txtLSyoken" & G_Gaki.ToString, True)(0).Focus()
            End Select
        ElseIf TabControl1.SelectedTab Is tpgSkn Then
            Me.Controls.Find("txtSyoken" & G_Gaki.ToString, True)(0).Focus()
        ElseIf TabControl1.SelectedTab Is tpgDtk Then
            Me.Controls.Find("txtDotoku" & G_Gaki.ToString, True)(0).Focus()
        ElseIf TabControl1.SelectedTab Is tpgKou Then
            FpSpreadKou.Focus()
        ElseIf TabControl1.SelectedTab Is tpgYob Then
            chkYobi1.Focus()
        ElseIf TabControl1.SelectedTab Is tpgOth Then
            txtGSyoken.Focus()
        End If
    End Sub

End Class
