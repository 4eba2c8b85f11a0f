' Handles the main menu form's buttons and labels. The second-term handler reloads the teacher's
' settings after a data dialog closes. Function buttons pass a class check before MenuExecute
' launches a form. Other handlers switch between the two display panels and step their dates, and
' the close handler writes back, backs up and removes a local database copy. Most handlers read
' the G_TC object and the L_ lists that ProcInit creates, and each database read sits between
' G_DB.Connect and a DisConnect in a Finally block, so the connection is released even when a load
' throws.
Imports System.IO

Imports System.Runtime.InteropServices

Imports ComDB.DBGlobal

Imports ComShare.clsUtil
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.CS.InputCharTypeExtend
Imports ComShare.MS
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComShare.GL.Path
Imports ComShare.DB

Imports ComTeacher
Imports ComClass

Partial Public Class F_Menu
    Inherits ComControl.ComHimaForm

    '*********************************************************
    '第2学期開始処理
    '*********************************************************
    Private Sub btnSubMenu6_Click(sender As Object, e As EventArgs) Handles btnSubMenu6.Click

        '情報を保存する
        SaveNowInfo()

        '待機
        G_Waiting.Show(Me)
        ' Refresh makes the waiting form paint now, before the modal dialog below takes over the
        ' UI thread.
        G_Waiting.Refresh()

        '第2学期開始処理フォームを開く
        Using F_DataKanri As PRJ_DataKanri.F_DataKanri = New PRJ_DataKanri.F_DataKanri
            ' An Abort result from the data dialog makes this form also report Abort and close at
            ' once, skipping every reload step below; the Using block still disposes the dialog on
            ' Exit Sub.
            If F_DataKanri.ShowDialog() = DialogResult.Abort Then
                Me.DialogResult = DialogResult.Abort
                Me.Close()
                Exit Sub
            End If
        End Using

        '待機
        G_Waiting.Show(Me)
        ' The waiting form is shown again for the reload, and it stays up until every refresh step
        ' below has finished.
        G_Waiting.Refresh()

        '再読み込みを行う
        ReloadSenseiClass(True)

        'チェックボックス（先科にておいて）のチェック状態を設定
        If G_TeacherKbn.ToString = ToID(先生区分.学年担任) Then
            ' For grade homeroom teachers, the per-teacher, per-year record drives chkSenka: a
            ' SenkaMode of 2 checks it, and any other value unchecks it.
            Dim rec As TC_FNC = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)
            Me.chkSenka.Checked = If(rec.SenkaMode = 2, True, False)

            'スタート画面上の初期クラス（表示クラス）が存在しない場合、表示クラス変更
            If String.IsNullOrEmpty(G_ClassId) = False Then
                ' G_ClassId is kept consistent with the mode. When SenkaMode is 1, a 基礎系 class is
                ' cleared. For any other mode, a class that is not 基礎系 is cleared. The empty
                ' string is what later code receives as the display class.
                Dim rec_class As TC_CLASS = G_TC.L_TC_CLASS.FindData(G_TeacherId, G_ClassId)
                If rec.SenkaMode = 1 Then
                    '先科OFFの場合、基礎系クラスなら表示クラス変更
                    If rec_class.ClassKbn.ToString = ToID(クラス区分.基礎系) Then
                        G_ClassId = String.Empty
                    End If
                Else
                    '先科ONの場合、基礎系以外のクラスなら表示クラス変更
                    If rec_class.ClassKbn.ToString <> ToID(クラス区分.基礎系) Then
                        G_ClassId = String.Empty
                    End If
                End If
            End If

        End If

        'デフォルト初期表示指定を取得
        Dim rec_default As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(FormName)
        '前回が週案でない場合、「昨日と明日」
        If rec_default.S01 <> "2" Then
            ' The stored default for this form picks the panel. Any S01 other than "2", empty
            ' included, shows pnlHaikei2 through ShowSyuan, and "2" shows pnlHaikei1 through
            ' ShowGyojiYotei. Both buttons' Checked states are set here, so the result does not
            ' depend on their state before the dialog.
            btnSyuan.Checked = True
            btnYotei.Checked = False
            pnlHaikei1.Visible = False
            pnlHaikei2.Visible = True
            ShowSyuan()
        Else
            btnSyuan.Checked = False
            btnYotei.Checked = True
            pnlHaikei1.Visible = True
            pnlHaikei2.Visible = False
            ShowGyojiYotei()
        End If

        'タイトル設定
        SetTitleText()

        'パワーアップ中止
        If rec_default.S03 <> "1" Then
            ' Only an S03 of exactly "1" clears _PowerupPrintCheck, and any other value sets it.
            ' CheckPowerupPrint then reads that flag.
            Me._PowerupPrintCheck = True
        Else
            Me._PowerupPrintCheck = False
        End If
        CheckPowerupPrint(False)

        '機能メニューのOnOff
        MenuOnOff()

        '機能メニューや学校行事のテキスト読み込み
        SetTalkingComment()

        '機能メニューの残り件数表示（データ取込まれたので件数表示）
        CheckDispCount()

        ' The waiting form is hidden only after menus, comments and counts are rebuilt, and then
        ' this form is shown again.
        G_Waiting.Hide()

        Me.Show()
    End Sub

    '*********************************************************
    'メニュー＞機能フォームを起動
    '*********************************************************
    Private Sub MenuButton_Click(sender As Object, e As EventArgs) Handles btnKomoku1.Click, btnKomoku2.Click, btnKomoku3.Click, btnKomoku4.Click, btnKomoku5.Click, btnKomoku6.Click, btnKomoku7.Click, btnKomoku8.Click, btnKomoku9.Click

        Dim id As clsCst.メニューNO

        ' Each of the nine item buttons carries its メニューNO in Tag, which lets one handler serve
        ' all of them.
        id = CType(sender.Tag, clsCst.メニューNO)

        ' A ClassCheck result of 0 means the function needs no class check. Any other value goes
        ' to CheckClassJido, and a False result cancels the launch. The other launch handlers
        ' below repeat this gate.
        If ClassCheck(id) <> 0 Then
            If CheckClassJido(ClassCheck(id)) = False Then
                Exit Sub
            End If
        End If

        MenuExecute(ToID(id))

    End Sub

    '*********************************************************
    '全校週案
    '*********************************************************
    Private Sub btnYoteiSakusei_Click(sender As Object, e As EventArgs) Handles btnYoteiSakusei.Click
        ' The same class gate applies to the school-wide event input. After the launched form
        ' returns, ShowGyojiYotei redraws the event panel so it reflects any entries made there.
        If ClassCheck(clsCst.メニューNO.全校行事入力) <> 0 Then
            If CheckClassJido(ClassCheck(clsCst.メニューNO.全校行事入力)) = False Then
                Exit Sub
            End If
        End If
        MenuExecute(ToID(clsCst.メニューNO.全校行事入力))
        ShowGyojiYotei()
    End Sub

    '*********************************************************
    '週案作成
    '*********************************************************
    Private Sub btnSyuanSakusei_Click(sender As Object, e As EventArgs) Handles btnSyuanSakusei.Click
        If ClassCheck(clsCst.メニューNO.週案作成) <> 0 Then
            If CheckClassJido(ClassCheck(clsCst.メニューNO.週案作成)) = False Then
                Exit Sub
            End If
        End If
        ' After the 週案作成 form returns, the combos and every plan-related list are rebuilt from the
        ' database, so the menu shows what that form saved.
        MenuExecute(ToID(clsCst.メニューNO.週案作成))
        Try
            ' One connection covers all the reloads below, and the Finally block disconnects even
            ' if a constructor or Reload throws.
            G_DB.Connect()
            'クラス、自動化クラス対応
            Me.cmbClass.SelectedClass = G_ClassId
            Me.cmbClass.SelectedJido = G_JidoId
            Me.cmbYotei.SelectedClass = G_ClassId

            ' A 教科担任 teacher loads plans for G_JidoId when it is non-empty, and otherwise for
            ' G_ClassId. The subject lists follow G_Nen and G_ClassId. Every other teacher kind
            ' loads grade-wide lists with an empty class ID, and the year argument is -1 for
            ' LIST_JD_MSUBJECT and 0 for the master list.
            If G_TeacherKbn.ToString = ToID(先生区分.教科担任) Then
                '教科担任の場合
                L_JD_SYUAN = If(String.IsNullOrEmpty(G_JidoId), New LIST_JD_SYUUAN(G_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス指定, G_ClassId),
                                                                New LIST_JD_SYUUAN(G_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.自動化指定, G_JidoId))
                L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.クラス指定, G_Nen, G_ClassId)
                L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(G_DB, G_TeacherId, G_Nen, G_ClassId)
                L_TC_KYOKASHO_TANGEN.Reload(G_DB, G_TeacherId, G_ClassId)
            Else
                '学年担任の場合
                L_JD_SYUAN = New LIST_JD_SYUUAN(G_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.学年指定, "")
                L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.学年指定, -1, String.Empty)
                L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(G_DB, G_TeacherId, 0, String.Empty)
                L_TC_KYOKASHO_TANGEN.Reload(G_DB, G_TeacherId, String.Empty)
            End If
            ' The schedule list is reloaded for every teacher kind, not just in one branch.
            G_TC.L_TC_YOTEI.Reload(G_DB, G_TeacherId)
        Finally
            G_DB.DisConnect(True)
        End Try

        ' ShowSyuan runs after the connection is closed, using the lists just rebuilt.
        ShowSyuan()
    End Sub

    '*********************************************************
    '成績処理
    '*********************************************************
    Private Sub btnSubMenu5_Click(sender As Object, e As EventArgs) Handles btnSubMenu5.Click
        ' This handler adds a rule on top of the shared gate. The ElseIf is reached only when
        ' CheckClassJido returned True. If the current class is 基礎系 and ClassCheck gives 2, the
        ' class-selection error is shown and the launch is cancelled.
        If ClassCheck(clsCst.メニューNO.補助簿入力) <> 0 Then
            If CheckClassJido(ClassCheck(clsCst.メニューNO.補助簿入力)) = False Then
                Exit Sub
            ElseIf G_ClassKbn.ToString = ToID(クラス区分.基礎系) AndAlso ClassCheck(clsCst.メニューNO.補助簿入力) = 2 Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.クラス選択エラー)
                Exit Sub
            End If
        End If
        MenuExecute(ToID(clsCst.メニューNO.補助簿入力))
    End Sub

    '*********************************************************
    '終了ボタン＞終了処理
    '*********************************************************
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        'データ保存
        Dim ret As Boolean = SaveNowInfo()
        ' If saving the current state fails, closing is abandoned and the form stays open.
        If ret = False Then
            Exit Sub
        End If

        '科目保持変数初期化
        G_SubjectCd = -1

        '学校からデータコピーを戻す
        If P_TC_INFO.TeacherKbn.ToString <> ToID(先生区分.校長) AndAlso
           P_LanDBFlg AndAlso G_LocalCopyMode Then

            '学校のデータベースをコピーしている場合にデータベースを上書き
            '進捗ダイアログを表示
            Using F_Progress As PRJ_DataKanri.F_Progress = New PRJ_DataKanri.F_Progress
                ' The write-back runs only for a user who is not a principal, and only when
                ' P_LanDBFlg and G_LocalCopyMode are both set. With P_Backup False, the progress
                ' dialog performs the save rather than a backup.
                F_Progress.P_Backup = False
                F_Progress.SetTitle("データを保存中です。しばらくお待ちください。")

                F_Progress.ShowDialog()
            End Using
        End If

        'フルバックアップモード
        If G_BackupFlag = 1 OrElse G_FullBackupFlag = 1 Then
            'バックアップフォルダが無ければエラー
            If System.IO.Directory.Exists(P_BackupPass) = False Then
                ' Each backup pre-check shows its message and closes the form straight away. That
                ' exit also skips the local database deletion and the P_CURRENTDB reset further
                ' down.
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.バックアップフォルダなし, P_BackupPass)
                Me.Close()
                Exit Sub
            End If
            'バックアップフォルダに書込権限がない場合はエラー
            If CheckWriteAccess(P_BackupPass) = False Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.バックアップフォルダ書込不可, P_BackupPass)
                Me.Close()
                Exit Sub
            End If
            'バックアップファイルの読込権限がない場合はエラー
            If PRJ_DataKanri.DataReadWrite.CheckAccessBackupFile(G_TC) = False Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.バックアップファイル読込不可)
                Me.Close()
                Exit Sub
            End If

            'フルバックアップ
            Using F_Progress As PRJ_DataKanri.F_Progress = New PRJ_DataKanri.F_Progress
                ' C_TC hands the current teacher data object to the progress dialog for the full
                ' backup. This runs when either G_BackupFlag or G_FullBackupFlag equals 1.
                F_Progress.C_TC = G_TC
                F_Progress.ShowDialog()
            End Using
        End If

        'ローカルDBを削除
        If P_TC_INFO.TeacherKbn.ToString <> ToID(先生区分.校長) AndAlso
           P_LanDBFlg AndAlso G_LocalCopyMode Then
            ' The local copy is deleted under the same condition as the write-back, and only after
            ' the write-back and backup steps that run while the file still exists.
            System.IO.File.Delete(P_LOCALDB)
        End If

        'パス設定
        P_CURRENTDB = P_ORIGINALDB

        Me.Close()
    End Sub

    '*********************************************************
    '表示切替
    '*********************************************************
    Private Sub btnYotei_Click(sender As Object, e As EventArgs) Handles btnYotei.Click, btnSyuan.Click
        ' Both toggle buttons share this handler, and sender decides which panel to show. Only the
        ' other button is unchecked here; the clicked button's own Checked state is left to the
        ' control.
        If sender Is btnYotei Then
            btnSyuan.Checked = False
            pnlHaikei2.Visible = False
            pnlHaikei1.Visible = True
            ShowGyojiYotei()
        Else
            btnYotei.Checked = False
            pnlHaikei1.Visible = False
            pnlHaikei2.Visible = True
            ShowSyuan()
        End If
    End Sub

    '*********************************************************
    Private Sub btnPrev1_Click(sender As Object, e As EventArgs) Handles btnPrev1.Click
        '【前週】（前週ボタン）
        _YoteiDate = DateAdd("d", -7, _YoteiDate)
        ' The event panel moves a whole week at a time. Starting from the Monday set in ProcInit,
        ' minus seven days lands on the previous Monday, so the week alignment is kept.
        ShowGyojiYotei()
    End Sub

    Private Sub btnNow1_Click(sender As Object, e As EventArgs) Handles btnNow1.Click
        '【今週】（今週ボタン）
        _YoteiDate = _Monday
        ' Today's week returns to _Monday, which ProcInit computed once, rather than being worked
        ' out again from the current date.
        ShowGyojiYotei()
    End Sub

    Private Sub btnNext1_Click(sender As Object, e As EventArgs) Handles btnNext1.Click
        '【翌週】（翌週ボタン）
        _YoteiDate = DateAdd("d", 7, _YoteiDate)
        ShowGyojiYotei()
    End Sub

    '*********************************************************
    Private Sub btnPrev2_Click(sender As Object, e As EventArgs) Handles btnPrev2.Click
        '【前日】
        _SyuanDate = _SyuanDate.AddDays(-1)
        ' The plan panel moves one calendar day at a time, with no skipping of weekends.
        ShowSyuan()
    End Sub

    Private Sub btnNow2_Click(sender As Object, e As EventArgs) Handles btnNow2.Click

        '【今日】
        If String.IsNullOrEmpty(G_SyuuanNow) = False Then
            ' A non-empty G_SyuuanNow, parsed as yyyyMMdd, overrides the system clock as today;
            ' otherwise Now is used. ProcInit applies the same rule.
            _SyuanDate = StringToDate(G_SyuuanNow, "yyyyMMdd")
        Else
            _SyuanDate = Now
        End If
        ShowSyuan()
    End Sub

    Private Sub btnNext2_Click(sender As Object, e As EventArgs) Handles btnNext2.Click

        '【翌日】
        _SyuanDate = _SyuanDate.AddDays(1)
        ShowSyuan()
    End Sub

    '*********************************************************
    ' 先生・職員切り替え（先生ボタン）
    '*********************************************************
    Private Sub btnSensei_Click(sender As Object, e As EventArgs) Handles btnSensei.Click
        Using F_SenseiMenu As New F_SenseiMenu
            ' Aborting the teacher dialog clears G_TeacherId and closes this menu.
            If F_SenseiMenu.ShowDialog() = DialogResult.Abort Then
                G_TeacherId = String.Empty
                Me.Close()
                Exit Sub
            End If

            '先生の名前は、ボタンキャプチャに登録
            P_TC_INFO.TeacherNm = G_TC.D_TC_INFO.TeacherNm
            btnSensei.Caption = G_TC.D_TC_INFO.TeacherNm
            'タイトル設定
            SetTitleText()

        End Using

        '機能メニューや学校行事のテキスト読み込み
        SetTalkingComment()

    End Sub

    '*********************************************************
    '全校時程
    '*********************************************************
    Private Sub btnPrevTejun_Click(sender As Object, e As EventArgs) Handles btnPrevTejun.Click

        '前の週の全校時程を表示(DB,描画処理)
        Me._ZenkoTejunList.PreviousContents()

        '前の週、次の週の全校時程を表示することができるかどうか、ボタンの表示判定
        Me.btnPrevTejun.Visible = Me._ZenkoTejunList.CheckPrevButton()
        ' Both buttons are re-evaluated after each move, because moving in one direction can
        ' change whether the other direction is still available.
        Me.btnNextTejun.Visible = Me._ZenkoTejunList.CheckNextButton()

        '全校時程の再描画
        Me.pnlZenkoHaikei.OverrapPicture()

    End Sub

    Private Sub btnNextTejun_Click(sender As Object, e As EventArgs) Handles btnNextTejun.Click

        ' Mirrors the previous-week handler, but moves forward.
        Me._ZenkoTejunList.NextContents()

        '前の週、次の週の全校時程を表示することができるかどうか、ボタンの表示判定
        Me.btnPrevTejun.Visible = Me._ZenkoTejunList.CheckPrevButton()
        Me.btnNextTejun.Visible = Me._ZenkoTejunList.CheckNextButton()

        '全校時程の再描画
        Me.pnlZenkoHaikei.OverrapPicture()

    End Sub

    '*********************************************************
    '機能メニュー表示設定
    '*********************************************************
    Private Sub btnOnOff_Click(sender As Object, e As EventArgs) Handles btnOnOff.Click
        Using F_MenuOption As New F_MenuOption
            ' The option dialog receives the current menu category and all nine item buttons.
            ' MenuOnOff reapplies visibility only when the dialog returns OK.
            F_MenuOption.P_MenuNo = _MenuBunrui
            F_MenuOption.P_Buttons = New ComControl.ComHimaButton() {btnKomoku1, btnKomoku2, btnKomoku3, btnKomoku4, btnKomoku5, btnKomoku6, btnKomoku7, btnKomoku8, btnKomoku9}
            If F_MenuOption.ShowDialog = DialogResult.OK Then
                MenuOnOff()
            End If
        End Using
    End Sub

    '*********************************************************
    ' 問い合わせボタン
    '*********************************************************
    Private Sub btnToiawase_Click(sender As Object, e As EventArgs) Handles btnToiawase.Click

        Using F_Toiawase As F_Toiawase = New F_Toiawase()

            F_Toiawase.ShowDialog()

        End Using

    End Sub

    '*********************************************************
    '週案　シートを押下
    '*********************************************************
    Private Sub lblSyuuan_Click(sender As Object, e As EventArgs) Handles _
                                                                    lblSyuan1.Click,
                                                                    lblSyuan2.Click,
                                                                    lblSyuan3.Click,
                                                                    lblSyuan4.Click,
                                                                    lblSyuan5.Click,
                                                                    lblSyuan6.Click,
                                                                    lblSyuan7.Click


        Using F_Syuan As F_Syuan = New F_Syuan
            ' The dialog's JikanChanged event is wired to this form's row highlighting, so
            ' selection changes inside the dialog show on the menu's labels.
            AddHandler F_Syuan.JikanChanged, AddressOf JikanChanged

            ' The clicked label fixes the period from 1 to 7, and that row is highlighted before
            ' the dialog opens.
            If sender Is lblSyuan1 Then
                F_Syuan.P_Time = 1
            ElseIf sender Is lblSyuan2 Then
                F_Syuan.P_Time = 2
            ElseIf sender Is lblSyuan3 Then
                F_Syuan.P_Time = 3
            ElseIf sender Is lblSyuan4 Then
                F_Syuan.P_Time = 4
            ElseIf sender Is lblSyuan5 Then
                F_Syuan.P_Time = 5
            ElseIf sender Is lblSyuan6 Then
                F_Syuan.P_Time = 6
            ElseIf sender Is lblSyuan7 Then
                F_Syuan.P_Time = 7
            End If
            JikanChanged(F_Syuan.P_Time)

            ' The dialog receives the current date and the same list objects this form holds.
            F_Syuan.P_Date = _SyuanDate
            F_Syuan.P_DateString = GetDateString(_SyuanDate)
            F_Syuan.L_JD_SYUUAN = L_JD_SYUAN
            F_Syuan.L_JD_MSUBJECT = L_JD_MSUBJECT
            F_Syuan.L_JD_MSUBJECT_MASTER = L_JD_MSUBJECT_MASTER
            F_Syuan.L_TC_KYOKASHO_TANEGEN = L_TC_KYOKASHO_TANGEN

            F_Syuan.ShowDialog()

            ' The handler is detached before disposal, and JikanChanged(0) clears every highlight,
            ' since no label is numbered 0.
            RemoveHandler F_Syuan.JikanChanged, AddressOf JikanChanged
            JikanChanged(0)

        End Using
    End Sub

    '*********************************************************
    ' 選択行の背景を変更するイベント
    '*********************************************************
    Private Sub JikanChanged(ByVal Jikan As Integer)

        ' Labels are found by name through all nested controls. Renaming any lblSyuan1 to
        ' lblSyuan7 leaves Find with an empty array, and the (0) index then throws. Only the row
        ' equal to Jikan gets the highlight color; every other row goes transparent.
        For i As Integer = 1 To 7
            Dim lbl As Label = CType(Me.Controls.Find("lblSyuan" & i.ToString, True)(0), Label)
            If i = Jikan Then
                lbl.BackColor = Color.FromArgb(255, 235, 135)
            Else
                lbl.BackColor = System.Drawing.Color.Transparent
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds G_TC and the L_JD_MIMAMORI list, sets up the year and class state, and then prepares
    ''' either the teacher view or the principal view inside one connection.
    ''' </summary>
    Private Function ProcInit() As Boolean

        Try
            G_DB.Connect()

            'メニューインスタンス作成
            G_TC = New TC(G_DB, G_SY, P_TC_INFO)
            L_JD_MIMAMORI = New LIST_JD_MIMAMORI(G_DB)

            G_TeacherKbn = P_TC_INFO.TeacherKbn

            '単元バージョンUPアナウンス
            G_TC.L_TC_PRINT_DEFAULT.単元バージョンアップアナウンス()

            'コンボボックスの設定
            SetNenCombo()
            ' Teachers see the year combo, which starts at G_Nen. If G_Nen is not in the list,
            ' SelectedIndex is -1 and the first row is chosen instead. G_Nen is then read back, so
            ' the global always matches the combo.
            If G_TeacherKbn.ToString <> ToID(先生区分.校長) Then
                '教師の場合
                cmbNen.Visible = True
                '年度の初期値設定
                cmbNen.SelectedValue = G_Nen
                ' 年度の一覧がない情報の場合は
                If cmbNen.SelectedIndex < 0 Then
                    ' 0行をセット
                    cmbNen.SelectedIndex = 0
                End If
                G_Nen = cmbNen.SelectedValue
            Else
                '校長の場合
                cmbNen.Visible = False
            End If

            btnSensei.Caption = P_TC_INFO.TeacherNm

            'クラス区分設定
            SetClassKbn()

            '表示クラスが妥当でない時のデフォルト
            If String.IsNullOrEmpty(G_ClassId) Then
                ' An empty G_ClassId is replaced by the default class for G_ClassKbn, so
                ' SetClassKbn must run before this line.
                G_ClassId = G_TC.L_TC_CLASS.GetClassID(G_ClassKbn)
            End If


            G_TC.L_TC_YOTEI = New LIST_TC_YOTEI(G_DB, G_TeacherId)

            If G_TeacherKbn.ToString <> ToID(先生区分.校長) Then
                '教師の場合
                '当日に設定
                If String.IsNullOrEmpty(G_SyuuanNow) = False Then
                    ' Today comes from G_SyuuanNow when it is set, and otherwise from the clock.
                    _SyuanDate = StringToDate(G_SyuuanNow, "yyyyMMdd")
                Else
                    _SyuanDate = Now
                End If

                '月曜
                _Monday = _SyuanDate
                ' Subtracts days back to the Monday on or before the date. Thursday minus 3 is
                ' Monday, Sunday minus 6 is the preceding Monday, and a Monday matches no case and
                ' stays. The event week therefore runs Monday to Sunday and starts at _Monday.
                Select Case _SyuanDate.DayOfWeek
                    Case DayOfWeek.Tuesday : _Monday = DateAdd("d", -1, _Monday)
                    Case DayOfWeek.Wednesday : _Monday = DateAdd("d", -2, _Monday)
                    Case DayOfWeek.Thursday : _Monday = DateAdd("d", -3, _Monday)
                    Case DayOfWeek.Friday : _Monday = DateAdd("d", -4, _Monday)
                    Case DayOfWeek.Saturday : _Monday = DateAdd("d", -5, _Monday)
                    Case DayOfWeek.Sunday : _Monday = DateAdd("d", -6, _Monday)
                End Select
                _YoteiDate = _Monday

                SetClassCombo()

                lblDate.日付 = _SyuanDate

                ' The split here matches btnSyuanSakusei, but this code creates a new
                ' LIST_TC_KYOUKASHO_TANGEN instead of reloading one. It also ignores G_JidoId, and
                ' the grade branch passes 0 where the reload passes -1.
                If G_TeacherKbn.ToString = ToID(先生区分.教科担任) Then
                    L_JD_SYUAN = New LIST_JD_SYUUAN(G_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス指定, G_ClassId)
                    L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.クラス指定, G_Nen, G_ClassId)
                    L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(G_DB, G_TeacherId, G_Nen, G_ClassId)
                    L_TC_KYOKASHO_TANGEN = New LIST_TC_KYOUKASHO_TANGEN(G_DB, G_TeacherId, G_ClassId)
                Else
                    L_JD_SYUAN = New LIST_JD_SYUUAN(G_DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.学年指定, "")
                    L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.学年指定, 0, String.Empty)
                    L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(G_DB, G_TeacherId, 0, String.Empty)
                    L_TC_KYOKASHO_TANGEN = New LIST_TC_KYOUKASHO_TANGEN(G_DB, G_TeacherId, String.Empty)
                End If

                'デフォルト初期表示指定を取得
                Dim rec As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(FormName)
                '前回が週案でない場合、「昨日と明日」
                If rec.S01 <> "2" Then
                    ' The same S01 rule as the second-term handler picks the opening panel. Here
                    ' only the chosen button is set to Checked.
                    btnSyuan.Checked = True
                    pnlHaikei1.Visible = False
                    pnlHaikei2.Visible = True
                    ShowSyuan()
                Else
                    btnYotei.Checked = True
                    pnlHaikei1.Visible = True
                    pnlHaikei2.Visible = False
                    ShowGyojiYotei()
                End If

                ' S02 of the stored default becomes _MimamoriNo, and an empty value falls back to
                ' a fixed string of fifteen zeros.
                _MimamoriNo = rec.S02
                If String.IsNullOrEmpty(_MimamoriNo) Then
                    _MimamoriNo = "000000000000000"
                End If
                'パワーアップ中止
                If rec.S03 <> "1" Then
                    Me._PowerupPrintCheck = True
                Else
                    Me._PowerupPrintCheck = False
                End If

                '全校データ操作
                pnlZenkoSetumei.Visible = False '説明の表示
                pnlSetumei.Visible = False '機能メニュー説明の表示

                ' The teacher view starts with the school-wide picture and panels hidden.
                ' CheckZenkoDatabase then decides what to load and show.
                picZenko.Visible = False

                pnlZenkoSeiseki.Visible = False
                pnlZenkoYotei.Visible = False
                CheckZenkoDatabase() 'データ有無を確認。有りなら全校行事、時程、成績を読み込む

            Else

                Dim iSa As Integer
                Dim ptLoc As Point = pnlZenkoSetumei.Location
                iSa = ptLoc.Y - picBoard.Location.Y

                ' In the principal branch, the school-wide panel is redrawn and the menu-option
                ' button, schedule panel and helper pictures are hidden. Only the first sub-menu
                ' button remains, pointed at a different image.
                pnlZenkoHaikei.OverrapPicture()
                btnOnOff.Visible = False

                'データ有無を確認。有れば、全校行事、時程、成績を読み込む
                CheckZenkoDatabase()

                pnlYotei.Visible = False

                picHimawari.Visible = False
                picTooltip.Visible = False

                ' 全校センター
                btnSubMenu1.Visible = True
                btnSubMenu1.ImageName = "I_学級編成サポート"

                btnSubMenu2.Visible = False
                btnSubMenu3.Visible = False
                btnSubMenu4.Visible = False
                btnSubMenu5.Visible = False
                btnSubMenu6.Visible = False

                ' 機能メニュー
                btnMenu1.ImageName = "全校管理データ作成"
                ' The six category buttons are given school-wide images, and their Tag takes the
                ' ToID value of the matching メニュー分類.
                btnMenu1.Tag = ToID(メニュー分類.全校管理データ作成)
                btnMenu2.ImageName = "個別成績"
                btnMenu2.Tag = ToID(メニュー分類.個別成績)
                btnMenu3.ImageName = "クラス別成績"
                btnMenu3.Tag = ToID(メニュー分類.クラス別成績)
                btnMenu4.ImageName = "学年別成績"
                btnMenu4.Tag = ToID(メニュー分類.学年別成績)
                btnMenu5.ImageName = "年間指導計画_全校管理"
                btnMenu5.Tag = ToID(メニュー分類.年間指導計画_全校管理)
                btnMenu6.ImageName = "週案_全校管理"
                btnMenu6.Tag = ToID(メニュー分類.週案_全校管理)

                ' _ZenkoFlag is read after CheckZenkoDatabase has run. With データなし, the grades
                ' panel changes image and the three grade-report buttons are disabled.
                If _ZenkoFlag = 全校管理フラグ.データなし Then
                    pnlZenkoSeiseki.ImageName = "成績管理_2"
                    btnMenu2.Enabled = False
                    btnMenu3.Enabled = False
                    btnMenu4.Enabled = False
                End If

            End If
        Finally
            ' Disconnects whether initialization succeeded or threw.
            G_DB.DisConnect(True)
        End Try

        ' CheckPowerupPrint runs after the connection closes, and only for teachers, using the
        ' _PowerupPrintCheck value set from S03 above.
        If G_TeacherKbn.ToString <> ToID(先生区分.校長) Then
            CheckPowerupPrint(False)
        End If


    End Function

End Class
