' Drives the main menu form's startup and the controls that choose grade, class and menu. On load
' it picks the database for the session, copying the server database into a local one when a
' non-principal works in LAN and local-copy mode. It then runs initialisation, may take a homeroom
' or specialist teacher through class selection and an authorisation step, and settles the
' specialist mode and current class; OnShown then picks the opening menu, hides the wait form and
' runs any new-feature check flagged during load. The combos write the chosen grade, class or
' pupil into clsGlobal and rebuild the plan lists from G_DB inside a connect/disconnect pair
' before redrawing. The sub-menu handlers open modal child forms and refresh the talk comment and
' display count afterwards.
Option Strict Off
Option Explicit On

Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.UT
Imports ComShare.MS
Imports ComTeacher
Imports ComClass
Imports ComLib.DB
Imports ComLib.FS
Imports ComControl
Imports ComDB.DBGlobal

Partial Public Class F_Menu
    Inherits ComHimaForm


    '*****************************************************************************
    '*
    '*　機能      :初期処理
    '*　処理概要  :
    '*    
    '******************************************************************************
    Private Sub F_Menu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'ウェイトフォーム表示中なら消さないようにしておく
        If clsGlobal.G_Waiting IsNot Nothing AndAlso clsGlobal.G_Waiting.Visible Then
            ' Refresh rather than hide: the wait form stays on screen through the load and is
            ' hidden at the end of OnShown or on the data-deleted path below.
            clsGlobal.G_Waiting.Refresh()
        End If

        ' Clearing the pupil id starts the session at class level; cmbClass_SelectedIndexChanged
        ' later sets it from SelectedJido.
        clsGlobal.G_JidoId = String.Empty
        Try
            ' Only when all three conditions hold does the session run on a local copy; a
            ' principal, or a session without the LAN DB flag or local-copy mode, works on
            ' P_ORIGINALDB.
            If P_TC_INFO.TeacherKbn.ToString() <> InputCharTypeExtend.ToID(clsCst.先生区分.校長) AndAlso Path.P_LanDBFlg AndAlso clsGlobal.G_LocalCopyMode Then
                Dim oDBServer As New clsDB
                Dim oDBLocal As New clsDB
                ' The local database is created first so that the Connect below has a target; the
                ' server side is opened from P_LanDBPass.
                clsDB.CreateDataBase(Path.P_LOCALDB)
                oDBServer.Connect(Path.P_LanDBPass, False)
                oDBLocal.Connect(Path.P_LOCALDB, False)
                Try
                    ' The copy runs in one transaction on the local side, so a failure inside
                    ' CopyTable skips Commit while the Finally still closes both connections.
                    oDBLocal.BeginTransaction()
                    clsDB.CopyTable(oDBServer, oDBLocal, True)
                    oDBLocal.Commit()
                Finally
                    oDBServer.DisConnect(True)
                    oDBLocal.DisConnect(True)
                End Try
                ' Set only after a successful copy; if anything above throws, P_CURRENTDB keeps
                ' its earlier value and the outer Finally still clears _LoadFlg.
                Path.P_CURRENTDB = Path.P_LOCALDB
            Else
                Path.P_CURRENTDB = Path.P_ORIGINALDB
            End If

            ' _LoadFlg stays True until the outer Finally, so cmbNen_SelectedIndexChanged ignores
            ' grade-combo events raised during this load.
            _LoadFlg = True

            picElvebex.Visible = (clsGlobal.G_Elvebex = 1)

            '初期処理
            ProcInit()

            ' The class-selection flow runs only when _SenseiInsFlg is set, and within it only for
            ' homeroom or specialist teachers.
            If _SenseiInsFlg Then
                '2015/11/09 教科書今週単元挿入
                '担任、専科なら、学級選択画面を表示する
                If clsGlobal.G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分.担任) _
                OrElse clsGlobal.G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
                    '2017/04/07 クラス処理を直接開く事に変更
                    Dim bResult As Boolean = False
                    ' The class/pupil dialog is modal; its Result is read before the Using block
                    ' disposes it.
                    Using f_class_jido As New PRJ_ClassJido.F_CLASS_JIDO
                        f_class_jido.ShowDialog(Me)
                        bResult = f_class_jido.Result
                    End Using
                    ' The teacher's class data is reloaded whatever the dialog returned, so the
                    ' checks below see the selection just made.
                    ReloadSenseiClass(True)

                    ' Authorisation and the settings form follow only when the dialog succeeded
                    ' and CheckGaikokugoOnly reports False for the teacher's classes.
                    If bResult AndAlso G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) = False Then

                        '権限チェック 2018/01/24
                        'クラス選択後に権限チェックする、管理職のみ 2018/02/29
                        Call clsUtil.CheckAuthentication(Me, clsCst.認証区分.管理職, True, True)
                        ' When the test passes, the settings form is shown and _NewFeatureCheck is
                        ' raised, so OnShown runs CheckNewFeature once the menu is visible.
                        If G_TC.CheckAuthenticationTest() Then
                            clsGlobal.G_Waiting.Show()
                            Using setteiyo_henkou As New PRJ_Setteikyo.F_Setteikyo
                                setteiyo_henkou.ShowDialog(Me)
                            End Using
                            _NewFeatureCheck = True
                        End If

                    End If

                    ' The teacher kind is re-read from the reloaded teacher record, so it decides
                    ' the title here and the branch below.
                    clsGlobal.G_TeacherKbn = G_TC.D_TC_INFO.TeacherKbn
                    If clsGlobal.G_TeacherKbn.ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
                        Me.タイトル = ComHimaForm.タイトル種類.専科
                    End If
                    Me.CreateBackgroundImage()
                End If
            End If

            Dim intENT_FNC As TC_FNC
            Dim intENT_CLASS As TC_CLASS

            If clsGlobal.G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
                _TitleKind = ComHimaForm.タイトル種類.専科
                ' The inquiry button moves 118 pixels left in the same case that makes chkSenka
                ' visible.
                btnToiawase.Location = New Point(btnToiawase.Location.X - 118, btnToiawase.Location.Y)
                chkSenka.Visible = True

                ' TangenVerUp runs only when G_AnnounceTangen is 0, G_VerUpTangen is 1 and the
                ' class-selection flow above did not run; the same test repeats in the other
                ' branch.
                If clsGlobal.G_AnnounceTangen = 0 AndAlso clsGlobal.G_VerUpTangen = 1 AndAlso _SenseiInsFlg = False Then
                    TangenVerUp()
                End If

                ' SenkaMode 2 checks chkSenka and every other value unchecks it; a change of
                ' Checked raises CheckedChanged, whose handler calls SetClassKbn.
                intENT_FNC = G_TC.L_TC_FNC.FindData(clsGlobal.G_TeacherId, clsGlobal.G_Nen)

                '単複式モードをセット 2017/08/16
                If intENT_FNC.SenkaMode <> 2 Then
                    chkSenka.Checked = False
                Else
                    chkSenka.Checked = True
                End If

                'クラス区分をセット
                If Not String.IsNullOrEmpty(clsGlobal.G_ClassId) Then
                    intENT_CLASS = G_TC.L_TC_CLASS.FindData(clsGlobal.G_TeacherId, clsGlobal.G_ClassId)
                    ' The stored class is kept only if it fits the mode: in mode 1 a specialist
                    ' class is dropped, in any other mode a non-specialist class is dropped,
                    ' leaving G_ClassId empty.
                    If intENT_FNC.SenkaMode = 1 Then
                        '単式
                        If intENT_CLASS.ClassKbn.ToString() = InputCharTypeExtend.ToID(clsCst.クラス区分.専科クラス) Then
                            clsGlobal.G_ClassId = String.Empty
                        End If
                    Else
                        '単複式
                        If intENT_CLASS.ClassKbn.ToString() <> InputCharTypeExtend.ToID(clsCst.クラス区分.専科クラス) Then
                            clsGlobal.G_ClassId = String.Empty
                        End If
                    End If
                End If
            Else
                chkSenka.Visible = False

                If clsGlobal.G_AnnounceTangen = 0 AndAlso clsGlobal.G_VerUpTangen = 1 AndAlso _SenseiInsFlg = False Then
                    TangenVerUp()
                End If

            End If
            '2013.02.26 クラス区分を設定
            SetClassKbn()

            _Random = New Random
        Finally
            ' Clearing _LoadFlg in Finally means a failure during load still lets later
            ' grade-combo changes through.
            _LoadFlg = False
        End Try

        ' G_Belvovik = 1 overrides the local-mode name label.
        If clsGlobal.G_Belvovik = 1 Then
            lblSpecial.Text = "サンプル市版"
        Else
            'ローカルモードなら文字を表示
            If clsGlobal.G_LocalFlag Then
                lblSpecial.Text = clsGlobal.G_LocalName
            Else
                lblSpecial.Text = String.Empty
            End If
            ' For a specialist teacher the label is narrowed to 60 pixels and ShrinkFit(9) is
            ' applied, whichever text was set above.
            If clsGlobal.G_TeacherKbn.ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
                lblSpecial.Width = 60
                lblSpecial.ShrinkFit(9)
            End If
        End If


        ' データ削除済みフラグが立っていればログオフへ進む 
        If G_TC.D_TC_INFO.DataDel = 1 Then

            ' The wait form and its owner are hidden first so they are not left on screen behind
            ' the message.
            If clsGlobal.G_Waiting IsNot Nothing AndAlso clsGlobal.G_Waiting.Visible Then
                clsGlobal.G_Waiting.Owner.Hide()
                clsGlobal.G_Waiting.Hide()
            End If


            ' After the message the sub-menu 6 click handler is called directly, with this form as
            ' sender and no real click.
            ComShare.MS.clsMsg.ShowMessage(Me, clsMsg.メッセージID.ログオフ)
            'ログオフ処理を呼ぶ
            btnSubMenu6_Click(Me, EventArgs.Empty)
            ' ログイン画面以外の子フォームカーソル表示を標準カーソルへ
            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Runs after Load when the form first appears: it selects the opening menu, hides the wait
    ''' form, clears _LoadFlag so the class and schedule combos start responding, and runs the
    ''' deferred new-feature check.
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        ' Layout is suspended while buttons and labels change and resumed with a forced layout
        ' pass further down.
        Me.SuspendLayout()
        If clsGlobal.G_TeacherKbn.ToString() <> InputCharTypeExtend.ToID(clsCst.先生区分.校長) Then
            btnMenu1.Checked = True
            lblTalk1.Visible = True
            lblTalk2.Visible = True

            ControlMenuButton(InputCharTypeExtend.ToID(clsCst.メニュー分類.一般))
        Else
            ' For a principal the school-wide procedure list is bound to its picture and labels
            ' before any menu click, because btnMenu1_Click calls ShowZenkoTejun for principals.
            _ZenkoTejunList.P_TejunPicture = ComHimaPicture2
            _ZenkoTejunList.P_TitleLabel = lblTejun1
            _ZenkoTejunList.P_HeaderLabel = lblTejun2
            _ZenkoTejunList.P_TejunLabel = lblTejun3
            _ZenkoTejunList.P_ContentsLabel = lblTejun4
            _ZenkoTejunList.P_PageLabel = lblPage

            lblTalk1.Visible = False
            lblTalk2.Visible = False

            ' 全校生徒発表の場合はテカされずに表示する 2017/07/14
            If clsGlobal.G_機能制限 = "000000" Then
                btnMenu5.Checked = True
                btnMenu1.Enabled = False
                btnMenu6.Enabled = False
                btnMenu1_Click(btnMenu5, EventArgs.Empty)
            Else
                btnMenu1.Checked = True
                btnMenu1_Click(btnMenu1, EventArgs.Empty)
            End If
            ' Refresh paints the form before ShowZenkoTejun runs again here, after its call inside
            ' the click handler.
            Refresh()
            ShowZenkoTejun()
        End If

        SetTalkingComment()
        CheckDispCount()

        Me.ResumeLayout(True)

        If clsGlobal.G_Waiting IsNot Nothing AndAlso clsGlobal.G_Waiting.Visible Then
            clsGlobal.G_Waiting.Owner.Hide()
            clsGlobal.G_Waiting.Hide()
        End If
        ' _LoadFlag is cleared only here, so cmbClass and cmbYotei changes made during Load and
        ' the menu selection above are ignored.
        _LoadFlag = False
        SetTitleText()
        ' ログイン画面以外の子フォームカーソル表示を標準カーソルへ
        Me.Cursor = Cursors.Default

        ' 2018/02/14 ------------------- START
        If _NewFeatureCheck Then

            ' The flag is reset before the call so the check runs once per time it is raised.
            _NewFeatureCheck = False

            clsUtil.CheckNewFeature(Me)
        End If
        ' 2018/02/14 ------------------- END

    End Sub

    '*****************************************************************************
    '*
    '*　機能      :学年コンボ変更時処理
    '*　処理概要  :
    '*    
    '******************************************************************************
    Private Sub cmbNen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNen.SelectedIndexChanged
        ' This handler relies on _LoadFlg, which is True only inside F_Menu_Load, not on the
        ' _LoadFlag used by the other combos.
        If _LoadFlg Then
            Exit Sub
        End If

        ' The record for the grade being left is created if missing; its SenkaMode is then set
        ' from the class kind: 2 for a specialist teacher on a specialist class, otherwise 1.
        Dim intENT_FNC As TC_FNC = G_TC.L_TC_FNC.FindData(clsGlobal.G_TeacherId, clsGlobal.G_Nen)
        If String.IsNullOrEmpty(intENT_FNC.TeacherId) Then
            intENT_FNC.TeacherId = clsGlobal.G_TeacherId
            intENT_FNC.Nen = clsGlobal.G_Nen
            G_TC.L_TC_FNC.SetData(intENT_FNC)
        End If
        If clsGlobal.G_TeacherKbn.ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
            If clsGlobal.G_ClassKbn.ToString() = InputCharTypeExtend.ToID(clsCst.クラス区分.専科クラス) Then
                intENT_FNC.SenkaMode = 2
            Else
                intENT_FNC.SenkaMode = 1
            End If
        Else
            intENT_FNC.SenkaMode = 1
        End If

        ' G_Nen changes only after the old grade's record is handled, so the lookup below reads
        ' the new grade.
        clsGlobal.G_Nen = cmbNen.SelectedValue

        If clsGlobal.G_TeacherKbn.ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
            intENT_FNC = G_TC.L_TC_FNC.FindData(clsGlobal.G_TeacherId, clsGlobal.G_Nen)
            If String.IsNullOrEmpty(intENT_FNC.TeacherId) Then
                intENT_FNC.TeacherId = clsGlobal.G_TeacherId
                intENT_FNC.Nen = clsGlobal.G_Nen
                G_TC.L_TC_FNC.SetData(intENT_FNC)
            End If
            ' chkSenka follows the new grade's mode; SetClassKbn then runs in any case.
            If intENT_FNC.SenkaMode <> 2 Then
                chkSenka.Checked = False
            Else
                chkSenka.Checked = True
            End If
        End If

        SetClassKbn()

        ' The lists are rebuilt on one connection that Finally always closes; a homeroom teacher
        ' loads class plans for G_ClassId and G_Nen, every other kind loads personal plans with
        ' grade 0 and an empty class.
        Try
            G_DB.Connect()
            SetClassCombo()
            If clsGlobal.G_TeacherKbn.ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.担任) Then
                L_JD_SYUAN = New LIST_JD_SYUUAN(G_DB, clsGlobal.G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス, clsGlobal.G_ClassId)
                L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, clsGlobal.G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.クラス, clsGlobal.G_Nen, clsGlobal.G_ClassId)
                L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(G_DB, clsGlobal.G_TeacherId, clsGlobal.G_Nen, clsGlobal.G_ClassId)
                L_TC_KYOKASHO_TANGEN = New LIST_TC_KYOUKASHO_TANGEN(G_DB, clsGlobal.G_TeacherId, clsGlobal.G_ClassId)
            Else
                L_JD_SYUAN = New LIST_JD_SYUUAN(G_DB, clsGlobal.G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.個人, "")
                L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, clsGlobal.G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.個人, 0, String.Empty)
                L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(G_DB, clsGlobal.G_TeacherId, 0, String.Empty)
                L_TC_KYOKASHO_TANGEN = New LIST_TC_KYOUKASHO_TANGEN(G_DB, clsGlobal.G_TeacherId, String.Empty)
            End If
            ' G_TC is reloaded last on the same connection, so the redraw below reads the new
            ' grade's data.
            G_TC.Reload(G_DB, clsGlobal.G_TeacherId)
        Finally
            G_DB.DisConnect(True)
        End Try

        ' Only the panel matching btnYotei is redrawn, and CheckPowerupPrint(False) runs after it.
        If btnYotei.Checked Then
            ShowGyojiYotei()
        Else
            ShowSyuan()
        End If
        CheckPowerupPrint(False)
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :クラスコンボ変更時処理
    '*　処理概要  :
    '*    
    '******************************************************************************
    Private Sub cmbClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbClass.SelectedIndexChanged
        ' Ignored until OnShown clears _LoadFlag.
        If _LoadFlag Then
            Exit Sub
        End If

        clsGlobal.G_ClassId = cmbClass.SelectedClass
        clsGlobal.G_JidoId = cmbClass.SelectedJido
        Try
            G_DB.Connect()
            ' An empty pupil id loads class plans; otherwise pupil plans are loaded while subjects
            ' stay at class level and the master list uses grade 0 and an empty class.
            If String.IsNullOrEmpty(clsGlobal.G_JidoId) Then
                L_JD_SYUAN = New LIST_JD_SYUUAN(G_DB, clsGlobal.G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス, clsGlobal.G_ClassId)
                L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, clsGlobal.G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.クラス, clsGlobal.G_Nen, clsGlobal.G_ClassId)
                L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(G_DB, clsGlobal.G_TeacherId, clsGlobal.G_Nen, clsGlobal.G_ClassId)
            Else
                L_JD_SYUAN = New LIST_JD_SYUUAN(G_DB, clsGlobal.G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.児童, clsGlobal.G_JidoId)
                L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, clsGlobal.G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.クラス, clsGlobal.G_Nen, clsGlobal.G_ClassId)
                L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(G_DB, clsGlobal.G_TeacherId, 0, String.Empty)
            End If
            ' The schedule list is reloaded in both cases before the connection closes.
            G_TC.L_TC_YOTEI = New LIST_TC_YOTEI(G_DB, clsGlobal.G_TeacherId)
        Finally
            G_DB.DisConnect(True)
        End Try

        ShowSyuan()
        ' For a homeroom teacher the schedule combo is set to the same class and the schedule
        ' redrawn, keeping both combos on one class.
        If clsGlobal.G_TeacherKbn.ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.担任) Then
            cmbYotei.SelectedClass = clsGlobal.G_ClassId
            ShowGyojiYotei()
        End If
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :予定クラスコンボ変更時処理
    '*　処理概要  :
    '*    
    '******************************************************************************
    Private Sub cmbYotei_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbYotei.SelectedIndexChanged
        If _LoadFlag Then
            Exit Sub
        End If

        ' Choosing a schedule class always loads class-level plans, and for a homeroom teacher it
        ' also clears the pupil selection in cmbClass.
        clsGlobal.G_ClassId = cmbYotei.SelectedClass
        Try
            G_DB.Connect()
            G_TC.L_TC_YOTEI = New LIST_TC_YOTEI(G_DB, clsGlobal.G_TeacherId)
            L_JD_SYUAN = New LIST_JD_SYUUAN(G_DB, clsGlobal.G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス, clsGlobal.G_ClassId)
            L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, clsGlobal.G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.クラス, clsGlobal.G_Nen, clsGlobal.G_ClassId)
            L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(G_DB, clsGlobal.G_TeacherId, clsGlobal.G_Nen, clsGlobal.G_ClassId)
        Finally
            G_DB.DisConnect(True)
        End Try

        ShowGyojiYotei()
        If clsGlobal.G_TeacherKbn.ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.担任) Then
            cmbClass.SelectedClass = clsGlobal.G_ClassId
            cmbClass.SelectedJido = String.Empty
            ShowSyuan()
        End If
    End Sub

    '*****************************************************************************
    '*
    '*　機能      :ラジオボタン(単式、単複式)クリック時処理
    '*　処理概要  :
    '*    
    '******************************************************************************
    Private Sub rdbSenka_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles chkSenka.CheckedChanged
        ' Any change of chkSenka, whether from the user or from code setting Checked during load
        ' or a grade change, recomputes the class kind.
        SetClassKbn()
    End Sub


    '*****************************************************************************
    '*
    '*　機能      :メニュー１ クリックイベント処理
    '*　処理概要  :今週の予定に応じて押されているボタンの状態を反転する 
    '*    
    '******************************************************************************
    Private Sub btnMenu1_Click(eventSender As Object, _
                                         eventArgs As EventArgs) _
    Handles btnMenu1.Click, btnMenu2.Click, btnMenu3.Click, btnMenu4.Click, btnMenu5.Click, btnMenu6.Click

        'メニュー切り替え

        If eventSender IsNot btnMenu1 Then btnMenu1.Checked = False
        ' Every button other than the sender is unchecked, so at most one menu stays selected; the
        ' sender's own Checked state is left as it is.
        If eventSender IsNot btnMenu2 Then btnMenu2.Checked = False
        If eventSender IsNot btnMenu3 Then btnMenu3.Checked = False
        If eventSender IsNot btnMenu4 Then btnMenu4.Checked = False
        If eventSender IsNot btnMenu5 Then btnMenu5.Checked = False
        If eventSender IsNot btnMenu6 Then btnMenu6.Checked = False


        If clsGlobal.G_TeacherKbn.ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.校長) Then
            ShowZenkoTejun()
        End If

        ' The sender's Tag gives the menu category passed to ControlMenuButton.
        Dim sMenuKubun As String = eventSender.Tag.ToString()
        ControlMenuButton(sMenuKubun)

    End Sub

    '*****************************************************************************
    '*
    '*　機能      :サブメニュー1(係分担表/見守りノート/学級編成)  クリックイベント処理
    '*　処理概要  :クラスロード中は処理を行わない。（freeze中なら、処理の前後でfreeze）
    '*    
    '******************************************************************************
    Private Sub btnSubMenu1_Click(eventSender As Object, _
                                             eventArgs As EventArgs) _
    Handles btnSubMenu1.Click

        '2015/11/19 校長の場合は学級編成画面へ
        If G_TC.D_TC_INFO.TeacherKbn.ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.校長) Then

            'クラスが無い場合、エラーメッセージを出して終了
            'Modify 2017/07/20 クラスの数を確認
            Dim bClasResult As Boolean = False
            ' Grades 1 to 6 are checked on P_ORIGINALDB, stopping at the first grade with any
            ' class; an exception is rethrown after Finally closes the connection.
            Try
                G_DB.Connect(Path.P_ORIGINALDB, False)
                For intGrade As Integer = 1 To 6
                    Dim oClass As New LIST_TC_CLASS(G_DB, intGrade)
                    If oClass.LIST.Count > 0 Then
                        bClasResult = True
                        Exit For
                    End If
                Next intGrade
            Catch ex As Exception
                Throw
            Finally
                G_DB.DisConnect(True)
            End Try

            ' With no class in any grade the form is not opened.
            If bClasResult = False Then
                ComShare.MS.clsMsg.ShowMessage(Me, clsMsg.メッセージID.クラスデータが存在しません)
                Exit Sub
            End If

            'ウェイトフォームを最前面に
            clsGlobal.G_Waiting.Show(Me)
            clsGlobal.G_Waiting.Refresh()
            ' Principals open F_ClassHensei; every other teacher opens F_MimamoriNote.
            Using f_class_hensei As New PRJ_ClassHensei.F_ClassHensei
                f_class_hensei.ShowDialog(Me)
            End Using
        Else
            'ウェイトフォームを最前面に
            clsGlobal.G_Waiting.Show(Me)
            clsGlobal.G_Waiting.Refresh()

            Using f_MimamoriNote As New PRJ_MimamoriNote.F_MimamoriNote
                f_MimamoriNote.P_TC_INFO = G_TC.D_TC_INFO
                ' _MimamoriNo is passed in and read back after the dialog closes, so the next
                ' opening starts from the last number it reported.
                f_MimamoriNote.P_LAST_NO = _MimamoriNo
                f_MimamoriNote.ShowDialog()
                _MimamoriNo = f_MimamoriNote.P_LAST_NO
            End Using
        End If


        ' After each child form the talk comment and display count are refreshed and the menu
        ' shown again.
        SetTalkingComment()
        CheckDispCount()


        Me.Show()

    End Sub

    '*****************************************************************************
    '*
    '*　機能      :サブメニュー2(学力の伸び取り組み票)  クリックイベント処理
    '*　処理概要  :クラスロード中は処理を行わない。（freeze中なら、処理の前後でfreeze）
    '*    
    '******************************************************************************
    Private Sub btnSubMenu2_Click(eventSender As Object, _
                                            eventArgs As EventArgs) _
    Handles btnSubMenu2.Click

        ' CheckClassJido(2) gates the sub-menu; a False result ends the handler.
        If Not CheckClassJido(2) Then
            Exit Sub
        End If

        '2015/12/11 異動論　同じ学級で外国語活動のみの場合抜ける 
        If G_TC.L_TC_SENKA.CheckGaikokugoOnlyEx(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) Then
            ComShare.MS.clsMsg.ShowMessage(Me, clsMsg.メッセージID.単元未登録)
            Exit Sub
        End If

        '2017/06/29 データがない場合は終了 Start==============================================================
        If CheckSubjectAndClass(clsCst.教科コード.国語, clsCst.教科コード.算数, clsCst.教科コード.数学, clsCst.教科コード.外国語活動) = False Then
            Exit Sub
        End If
        Dim bResult As Boolean = False
        ' The adoption list for the teacher and grade must hold at least one of the four subject
        ' codes also passed to CheckSubjectAndClass; otherwise a message is shown and no form
        ' opens.
        Try
            G_DB.Connect()
            Dim Saiyo As New LIST_TC_SAIYO(G_DB, clsGlobal.G_TeacherId, clsGlobal.G_Nen)

            'パワーアッププリントの使用教科は、国語、算数、数学、外国語活動のみ
            For Each intENT As TC_SAIYO In Saiyo.LIST
                If intENT.SubjectCd.ToString() = InputCharTypeExtend.ToID(clsCst.教科コード.国語) OrElse _
                intENT.SubjectCd.ToString() = InputCharTypeExtend.ToID(clsCst.教科コード.算数) OrElse _
                intENT.SubjectCd.ToString() = InputCharTypeExtend.ToID(clsCst.教科コード.数学) OrElse _
                intENT.SubjectCd.ToString() = InputCharTypeExtend.ToID(clsCst.教科コード.外国語活動) Then
                    bResult = True
                    Exit For
                End If
            Next
        Finally
            G_DB.DisConnect(True)
        End Try
        If bResult = False Then
            ComShare.MS.clsMsg.ShowMessage(Me, clsMsg.メッセージID.PPリスト使用教科)
            Exit Sub
        End If
        '2017/06/29 データがない場合は終了 End================================================================


        'このボタンはパワーアッププリントと生活アンケート共通に使われている
        'パワーアッププリントの場合

        Using f_pp As New PRJ_PowerupPrint.F_PowerupPrint

            ' When btnSubMenu2.Tag is "0", InstallPrint must succeed first; a False return leaves
            ' the Using block and disposes the form without showing it.
            If btnSubMenu2.Tag = "0" Then
                If Not f_pp.InstallPrint(G_SY) Then
                    Exit Sub
                End If
            End If

            clsGlobal.G_Waiting.Show(Me)
            clsGlobal.G_Waiting.Refresh()
            f_pp.ShowDialog()
        End Using
        ' CheckPowerupPrint(False) runs after the dialog, as it does after a grade change.
        CheckPowerupPrint(False)

        SetTalkingComment()
        CheckDispCount()

        Me.Show()

    End Sub

    '*****************************************************************************
    '*
    '*　機能      :サブメニュー3(児童指導要録)  クリックイベント処理
    '*　処理概要  :処理概要  :クラスロード中は処理を行わない。（freeze中なら、処理の前後でfreeze）
    '*    
    '******************************************************************************
    Private Sub btnSubMenu3_Click(eventSender As Object, _
                                        eventArgs As EventArgs) _
    Handles btnSubMenu3.Click

        If Not CheckClassJido(2) Then
            Exit Sub
        End If

        clsGlobal.G_Waiting.Show(Me)
        clsGlobal.G_Waiting.Refresh()
        ' This sub-menu hides the menu while F_KoumuMenu is open; Me.Show below brings it back.
        Me.Hide()
        Using f_koumu As New PRJ_KoumuRenkei.F_KoumuMenu

            f_koumu.ShowDialog()
        End Using
        SetTalkingComment()
        CheckDispCount()

        Me.Show()
    End Sub


    Private Sub btnSeal_Click(eventSender As Object, _
                                        eventArgs As EventArgs) _
    Handles btnSubMenu4.Click

        If Not CheckClassJido(2) Then
            Exit Sub
        End If
        clsGlobal.G_Waiting.Show(Me)
        clsGlobal.G_Waiting.Refresh()

        Using F_Label As New PRJ_Label.F_Label
            ' The label form is told through MenuNo which menu opened it.
            F_Label.MenuNo = CS.clsCst.メニューNO.ラベル
            F_Label.ShowDialog()
        End Using

        SetTalkingComment()
        CheckDispCount()

        Me.Show()

    End Sub


End Class
