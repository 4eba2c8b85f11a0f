Imports System.Environment
Imports ComDB
Imports ComLib.DB
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports TaldeLix
Imports ComTeacher
Imports MSO = Microsoft.Office.Interop
Imports MsgID = ComShare.MS.clsMsg.メッセージID

Public Class F_Login

#Region "変数"

    ''' <summary>
    ''' Set to True only while F_Login_Load runs; the Finally block in the handler resets it even
    ''' when the handler exits early or throws.
    ''' </summary>
    Private _LoadFlg As Boolean = False
    '表示後の処理は一度だけ（Mono では OnShown の中の Me.Show で OnShown がもう一度呼ばれる）
    Private _ShownFlg As Boolean = False
    ''' <summary>
    ''' Teacher list loaded from the original database in ProcInit and rebuilt after the menu closes
    ''' in ProcExecute. Every lookup of a teacher by the id stored in btnTeacher.Tag or
    ''' clsGlobal.G_TeacherId goes through FindData on this list.
    ''' </summary>
    Private L_TC_INFO As LIST_TC_INFO

#End Region

#Region "コンストラクタ"

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region

#Region "ロード"

    ''' <summary>
    ''' Runs the startup checks in a fixed order: start authentication, Excel version probe,
    ''' database file existence, database state check, first-time update notice, and then ProcInit.
    ''' Any check that fails shows a message and closes the form before the later steps run.
    ''' </summary>
    Private Sub F_Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'ウェイト
        clsGlobal.G_Waiting = New F_Waiting
        ' The waiting form is created here, before any database work. ProcExecute later shows it
        ' over this form and recreates it only if its handle was never created.
        clsGlobal.G_Waiting.TopMost = True

        Try

            ' Raised first inside the Try so that the Finally block clears it on every exit path,
            ' including the early Exit Sub calls below.
            _LoadFlg = True

            '文教起動認証
            If (Not String.IsNullOrEmpty(clsGlobal.G_KidoPassword)) Then
                Using frm As New F_StartAuth
                    ' Cancelling the start authentication dialog ends the application before Excel
                    ' or the database is touched.
                    If (frm.ShowDialog = DialogResult.Cancel) Then
                        Me.Close()
                        Exit Sub
                    End If
                End Using
            End If

            Dim ExcelApp As MSO.Excel.Application
            Dim ExcelVer As New System.Guid("00024500-0000-0000-C000-000000000046")

                ' Any failure to create Excel is swallowed, so a machine without Excel still
                ' starts. In that case G_ExcelVersion keeps whatever value it already had.
                Try

                    'Excelバージョン取得
                    ExcelApp = New MSO.Excel.Application
                    Try

                        ' The version string is parsed as a decimal and stored globally, then
                        ' Excel is quit at once. The instance is created only to read this value.
                        clsGlobal.G_ExcelVersion = CDec(ExcelApp.Version.ToString)
                        ExcelApp.Quit()

                    Catch ex As Exception
                        'バージョン情報が取得出来なかった時は親モジュール版Excelで処理
                    Finally
                        ' Releasing the COM object in Finally frees the interop reference whether
                        ' or not Quit succeeded.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(ExcelApp)
                    End Try

                Catch ex As Exception
                End Try


            ' DBクラスのインスタンスを作成する
            DBGlobal.G_DB = New clsDB

            ' Holds the result of CheckDB, which decides below whether startup continues, stops,
            ' or offers a restore.
            Dim chk As clsDB.チェック結果

            '作業用ファイルを作成するフォルダの存在をチェック
            Do

                'DB存在チェック
                If Path.P_LanDBFlg Then

                    ' The loop leaves only when the database file exists. In LAN mode a missing
                    ' file offers a switch through F_Lan and then loops to check the new path
                    ' again. In local mode a missing file or folder always closes the form.
                    If System.IO.File.Exists(Path.P_LanDBPass) = True Then
                        Exit Do
                    Else
                        'スプラッシュを閉じる
                        _StartSplash.Hide()

                        ' Answering No to switching settings ends the application. Otherwise F_Lan
                        ' is shown with P_INITIALCHECK off, and its result changes the path
                        ' checked on the next pass of the loop.
                        If ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0362, System.IO.Path.GetDirectoryName(Path.P_LanDBPass)) = Windows.Forms.DialogResult.No Then
                            ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0342, "ひまわり先生" & clsGlobal.G_Nendo.ToString)
                            Me.Close()
                            Exit Sub

                            'Lan版に切り替える
                        Else
                            Using lan As New F_Lan
                                lan.P_INITIALCHECK = False
                                ' Cancelling F_Lan ends the application, so the loop runs again
                                ' only after the LAN settings dialog was confirmed.
                                If lan.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                                    ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0342, "ひまわり先生" & clsGlobal.G_Nendo.ToString)
                                    Me.Close()
                                    Exit Sub
                                End If
                            End Using
                        End If
                    End If

                Else
                    If System.IO.File.Exists(Path.P_DBPass) = True Then
                        Exit Do
                    Else
                        'スプラッシュを閉じる
                        _StartSplash.Hide()

                        ' A missing folder and a missing file in an existing folder show different
                        ' messages, but both cases close the form.
                        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Path.P_DBPass)) = False Then
                            'ファイル保存先が不正です
                            ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0376, System.IO.Path.GetDirectoryName(Path.P_DBPass))
                            Me.Close()
                            Exit Sub

                        Else
                            ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0405, System.IO.Path.GetDirectoryName(Path.P_DBPass), clsGlobal.G_Nendo.ToString, clsGlobal.G_Nendo.ToString)
                            Me.Close()
                            Exit Sub
                        End If
                    End If
                End If
            Loop

            'チェック
            chk = DBGlobal.G_DB.CheckDB(Path.P_CURRENTDB)

            ' A database of the 二次用 kind is rejected outright with the database path in the
            ' message.
            If chk = clsDB.チェック結果.二次用 Then
                ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0372, Path.P_CURRENTDB)
                Me.Close()
                Exit Sub

            ElseIf chk = clsDB.チェック結果.不正 Then
                'DBが不正である場合
                ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0400)
                Me.Close()
                Exit Sub

            ElseIf chk = clsDB.チェック結果.旧り Then
                'DBが古いので作り直す

                'スプラッシュを閉じる
                _StartSplash.Hide()

                ' An old database can only be used after a restore. Declining the prompt, or
                ' cancelling the restore dialog, closes the form.
                If ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0341) = Windows.Forms.DialogResult.No Then
                    ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0342, "ひまわり先生" & clsGlobal.G_Nendo.ToString)
                    Me.Close()
                    Exit Sub

                Else
                    Using frm As New PRJ_DataKanri.F_Restore
                        If frm.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                            ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0343, "ひまわり先生" & clsGlobal.G_Nendo.ToString)
                            Me.Close()
                            Exit Sub
                        End If
                    End Using
                End If
            End If

            'アップデートのお知らせ（初回）を表示
            If clsGlobal.G_FirstAnnounce = 0 Then

                'スプラッシュを閉じる
                _StartSplash.Hide()

                ' Shown only while G_FirstAnnounce is 0. The splash is hidden around the modal
                ' dialog so that the dialog is not hidden behind it.
                Using xFrm As New F_VersionUp
                    xFrm.P_初回確認 = True
                    xFrm.ShowDialog()
                End Using

                'もう一度スプラッシュを開く
                _StartSplash.Show()

            End If

            '初期化
            ProcInit()

            ' Labels are filled only after ProcInit has loaded the system data.
            lblVersion.Text = "Ver" & clsGlobal.G_Version
            ' When G_Belvovik is 1, a fixed caption is shown. Otherwise the local name is shown
            ' only when G_LocalFlag is set, and the label is left blank in every other case.
            If clsGlobal.G_Belvovik = 1 Then
                lblSpecial.Text = "糸島市版"
            Else
                If clsGlobal.G_LocalFlag Then
                    lblSpecial.Text = clsGlobal.G_LocalName
                    lblSpecial.ShrinkFit(9.0F)
                Else
                    lblSpecial.Text = String.Empty
                End If
            End If

        Finally
            _LoadFlg = False
        End Try

    End Sub

    ''' <summary>
    ''' Runs the post-display checks once: the new-version announcement, the feature-restriction
    ''' prompts, and then either teacher registration or the database size check. The form becomes
    ''' fully opaque at the end.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)

        MyBase.OnShown(e)
        ' The Me.Show called later by ProcExecute can raise OnShown again. This guard keeps the
        ' checks below from running a second time.
        If _ShownFlg Then Exit Sub
        _ShownFlg = True

        ' The version check runs at most once per day. Both dates are compared as fixed-width
        ' yyyyMMdd strings, so string order matches date order; for example, "20240401" is less
        ' than "20240402".
        If clsGlobal.G_Announce = 1 Then
            'アナウンス（バージョンアップ）
            If clsGlobal.G_NewVersionCheckedDate < Now.ToString("yyyyMMdd") Then
                Dim strNewVersion As String = String.Empty
                Dim CheckResult = CheckVersionNo(strNewVersion)

                ' The checked date is saved only when a newer version was found, so a failed or
                ' empty check is retried the next time the form starts.
                If (CheckResult = バージョン確認.取得成功_最新あり) Then
                    '確認日の更新
                    clsGlobal.G_NewVersionCheckedDate = Now.ToString("yyyyMMdd")
                    clsUtil.SaveSystemInfo("NewVersionCheckedDate", clsGlobal.G_NewVersionCheckedDate)
                    'スプラッシュを閉じる
                    _StartSplash.Hide()
                    Me.Opacity = 1

                    Using frm As New F_Announce
                        frm.P_NewVersion = strNewVersion
                        frm.ShowDialog()
                    End Using
                End If
            End If
        End If

        'スプラッシュを閉じる
        _StartSplash.Hide()

        Dim tesNow As DateTime = Now
        ' When G_ちょこざい is set, the comparisons below use the date parsed from G_SyuuanNow instead
        ' of the clock, so the date-based prompts can be tried with any chosen date.
        If clsGlobal.G_ちょこざい Then tesNow = clsUtil.StringToDate(clsGlobal.G_SyuuanNow, "yyyyMMdd")

        ' The restriction prompts are skipped once G_機能制限 equals the stored release code. Only the
        ' two listed codes lead to a prompt.
        If clsGlobal.G_機能制限 <> DBGlobal.G_SY.SY_AUTHENTICATION.KaijoCode Then
            Select Case clsGlobal.G_機能制限
                Case "000000"
                    If clsGlobal.G_AnnounceNenkanSido <> "1" Then
                        ' For code "000000", the alert is shown from a fixed cutoff date onward,
                        ' unless G_AnnounceNenkanSido is "1".
                        If (tesNow >= #3/1/2024#) Then
                            Using f As New F_NenkanSidoAlert
                                f.ShowDialog()
                            End Using
                        End If
                    End If
                Case "111111"
                    ' For code "111111", the authentication dialog is shown from a fixed cutoff
                    ' date onward. Cancelling it closes the form only from a later cutoff date, so
                    ' before that date the user can still continue.
                    If (tesNow >= #4/1/2024#) Then
                        Using frm As New F_Authentication
                            If (frm.ShowDialog() = DialogResult.Cancel) Then
                                If tesNow >= #5/1/2024# Then
                                    Me.Close()
                                    Exit Sub
                                End If
                            End If
                        End Using
                    End If
            End Select
        End If

        'ここから初期処理
        If (DBGlobal.G_SY.L_SY_LOGIN.LIST_ALL.Count + DBGlobal.G_SY.L_SY_LOGIN.LIST_TAN.Count _
                + DBGlobal.G_SY.L_SY_LOGIN.LIST_SENKA.Count) = 0 Then
            '先生登録
            btnSensei_Click(Me, EventArgs.Empty)
        Else
            'ＤＢファイルのサイズが大きすぎないかチェック
            Dim fiDB As System.IO.FileInfo
            ' The same database file that F_Login_Load checked for existence is measured here, so
            ' the file is known to exist.
            If Path.P_LanDBFlg Then
                fiDB = New System.IO.FileInfo(Path.P_LanDBPass)
            Else
                fiDB = New System.IO.FileInfo(Path.P_DBPass)
            End If

            ' A database at or above G_MaximumFileSize triggers a warning and then opens the
            ' settings menu. Startup continues after that menu closes.
            If fiDB.Length >= clsGlobal.G_MaximumFileSize Then
                ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0416, clsGlobal.G_Nendo.ToString)
                btnSetup_Click(btnSetup, EventArgs.Empty)
            End If
        End If

        Me.Opacity = 1
        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "ログインボタン"

    ''' <summary>
    ''' Also raised by pressing Enter in the password box. Login continues only after the typed
    ''' password satisfies the rules for the selected teacher.
    ''' </summary>
    Private Sub LoginButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogin.Click, txtPassword.PressEnterKey

        ' The Tag holds the id of the selected teacher. Without a selected teacher there is
        ' nothing to check.
        If btnTeacher.Tag Is Nothing Then Exit Sub

        Dim TCInfo As ComTeacher.TC_INFO
        TCInfo = L_TC_INFO.FindData(btnTeacher.Tag.ToString)

        ' A teacher with a stored password needs a typed password of 4 to 10 characters that
        ' matches exactly. For example, a 3-character entry is rejected before it is compared.
        If String.IsNullOrEmpty(TCInfo.Password) = False Then
            'パスワードの入力必須時
            'パスワードが入力されていない場合
            If String.IsNullOrEmpty(txtPassword.TextValue) Then
                ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0177, "パスワード")
                txtPassword.Focus()
                Exit Sub
            End If

            If txtPassword.TextValue.Length < 4 OrElse txtPassword.TextValue.Length > 10 Then
                ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0121)
                txtPassword.Focus()
                Exit Sub
            End If

            ' On a mismatch the user may open the secret-question dialog. The typed password is
            ' cleared afterward either way, and login does not go ahead.
            If txtPassword.TextValue <> TCInfo.Password Then
                'パスワードが一致しない場合、秘密の質問を起動する
                ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0174)

                If ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0187) = Windows.Forms.DialogResult.No Then
                    'キャンセル指示された場合、パスワードに戻す
                    txtPassword.Focus()
                    Exit Sub
                End If

                Using frm As New F_Secret
                    frm.P_TC_INFO = L_TC_INFO.FindData(btnTeacher.Tag.ToString)
                    frm.ShowDialog()
                End Using
                txtPassword.TextValue = String.Empty
                txtPassword.Focus()
                Exit Sub
            End If
        Else
            ' A teacher without a stored password must leave the box empty. Any typed text is
            ' treated as a wrong password.
            If String.IsNullOrEmpty(txtPassword.TextValue) = False Then
                'パスワードが一致しない場合
                ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0174)
                txtPassword.Focus()
                Exit Sub
            End If
        End If

        'ログインId
        clsGlobal.G_TeacherId = btnTeacher.Tag.ToString()

        ' The global teacher id must be set before ProcExecute, which reads it to load the
        ' teacher's class and year.
        ProcExecute(False)

        ' Turning the checkbox off after returning from the menu restores masking through its
        ' CheckedChanged handler.
        ComHimaCheckBox1_ShowPassword.Checked = False

    End Sub

#End Region

#Region "先生選択"

    ''' <summary>
    ''' Opens the teacher picker with the shared teacher list. When the user confirms, the button is
    ''' filled with the chosen teacher's class, name and icon.
    ''' </summary>
    Private Sub btnTeacher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTeacher.Click

        '先生選択
        Dim str As String

        ' The previous id is kept so that the password is cleared only when a different teacher is
        ' chosen.
        If btnTeacher.Tag Is Nothing Then
            str = String.Empty
        Else
            str = btnTeacher.Tag.ToString
        End If

        Using Frm As New F_SelectSensei

            Frm.L_TC_INFO = Me.L_TC_INFO

            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim TcInfo As ComTeacher.TC_INFO = L_TC_INFO.FindData(Frm.P_LOGIN.TeacherId)

                ' The class caption is set before the button's other properties change. This
                ' handler passes True as the last argument, where ProcInit and ProcExecute pass
                ' False.
                SetClassName(DBGlobal.G_DB, TcInfo, DBGlobal.G_SY, btnTeacher, True)

                btnTeacher.MaximumCaptionSize = 260
                btnTeacher.Tag = Frm.P_LOGIN.TeacherId
                btnTeacher.ImageName = "ログイン先生選択B"
                btnTeacher.Caption = TcInfo.TeacherNm
                btnTeacher.ForeColor = Color.White
                btnTeacher.ShowClass = True
                btnLogin.Enabled = True
                SetSenseiIcon(Frm.P_LOGIN.TeacherId)

                '他の先生が指定された場合、クリア
                If str <> Frm.P_LOGIN.TeacherId Then
                    txtPassword.TextValue = String.Empty
                End If
            End If
        End Using
    End Sub

#End Region

#Region "終了ボタン"

    ''' <summary>
    ''' Ends the application. The form is hidden, an end splash is shown, the current teacher is
    ''' stored in this machine's record, and the form closes after at least one second.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        'まずは非表示にして、背景なし現象をごまかす
        Me.Hide()

        'ウェイト終了
        If clsGlobal.G_Waiting IsNot Nothing Then
            clsGlobal.G_Waiting.Dispose()
        End If

        'スプラッシュを作成
        _EndSplash = New F_EndSplash()
        _EndSplash.Show()

        Dim sT As DateTime = Now

        ' The machine record stores the last teacher who logged in, which ProcInit reads on the
        ' next start to preselect that teacher. Nothing is written when no teacher was chosen.
        If String.IsNullOrEmpty(clsGlobal.G_TeacherId) = False Then

            Try

                DBGlobal.G_DB.Connect(Path.P_ORIGINALDB, False)
                Try

                    DBGlobal.G_DB.BeginTransaction()

                    Dim sy_mac As TaldeLix.SY_MACHINE = DBGlobal.G_SY.L_SY_MACHINE.FindData(Environment.MachineName)

                    ' The key and teacher are set on the found record before the update, so the
                    ' write targets the current machine name.
                    sy_mac.MachineId = Environment.MachineName
                    sy_mac.TeacherId = clsGlobal.G_TeacherId
                    sy_mac.updateM_MACHINE(DBGlobal.G_DB)

                    DBGlobal.G_DB.Commit()

                Catch ex As Exception
                    ' A failed update is rolled back and rethrown. The Finally block still
                    ' disconnects before the exception leaves this handler.
                    DBGlobal.G_DB.RollBack()
                    Throw
                End Try

            Finally
                DBGlobal.G_DB.DisConnect(True)

            End Try

        End If

        Dim ss As TimeSpan = (Now - sT)
        ' Polls every 100 ms until a full second has passed since the splash appeared, so the end
        ' splash is never shown for less than that. When the save already took longer, no wait
        ' happens.
        While (ss.TotalMilliseconds < 1000)
            System.Threading.Thread.Sleep(100)
            ss = (Now - sT)
        End While

        Me.Close()

    End Sub

#End Region

#Region "先生登録ボタン"

    ''' <summary>
    ''' Opens teacher registration. On OK, the new teacher becomes the logged-in teacher and goes
    ''' straight into the menu through ProcExecute.
    ''' </summary>
    Private Sub btnSensei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSensei.Click

        Using Frm As New PRJ_ClassSensei.F_SENSEI

            If Frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                'ログインId
                clsGlobal.G_TeacherId = Frm.P_TC_INFO.TeacherId

                clsGlobal.G_ClassId = Frm.ClassId

                ' The new teacher is added to the in-memory list so that the FindData call in
                ' ProcExecute can find this teacher before the list is reloaded from the database.
                L_TC_INFO.SetData(Frm.P_TC_INFO)

                'ログインクラス
                Dim LoginInfo As New SY_LOGIN
                LoginInfo.TeacherId = Frm.P_TC_INFO.TeacherId

                ' The teacher kind decides which of the three login lists receives the entry. A
                ' kind matching none of the three cases adds the teacher to no list.
                Select Case Frm.P_TC_INFO.TeacherKbn.ToString()
                    Case InputCharTypeExtend.ToID(clsCst.先生区分._0)
                        DBGlobal.G_SY.L_SY_LOGIN.LIST_TAN.Add(LoginInfo)
                    Case InputCharTypeExtend.ToID(clsCst.先生区分._1)
                        DBGlobal.G_SY.L_SY_LOGIN.LIST_SENKA.Add(LoginInfo)
                    Case InputCharTypeExtend.ToID(clsCst.先生区分._2)
                        DBGlobal.G_SY.L_SY_LOGIN.LIST_ALL.Add(LoginInfo)
                End Select

                ' Passing True tells F_Menu that this login follows a fresh registration.
                ProcExecute(True)

            End If
        End Using

    End Sub

#End Region

#Region "ひまわり先生の設定"

    ''' <summary>
    ''' Also called from OnShown when the database is too large. When the menu reports that the
    ''' application must exit, the form closes right after the message.
    ''' </summary>
    Private Sub btnSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetup.Click

        Using frm As New F_HimawariMenu
            frm.Icon = Me.Icon
            frm.ShowDialog(Me)

            'Lan版とローコスト版の変換時　終了メッセージ
            'LANサーバから別のPCにシステム移行する場合も含む
            If frm.ExitApplication Then
                ComShare.MS.clsMsg.ShowMessage(Me, MsgID._0244)
                Me.Close()
                Exit Sub
            End If

        End Using
    End Sub

#End Region

#Region "いいとこみつけ"

    ''' <summary>
    ''' The login form is hidden while the note form is open and shown again after that form closes.
    ''' </summary>
    Private Sub btnMimamori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMimamori.Click

        Me.Hide()

        Using frm As New PRJ_MimamoriNote.F_MimamoriNote
            frm.ShowDialog()
        End Using

        Me.Show()

    End Sub

#End Region

#Region "メソッド"

    ''' <summary>
    ''' Connects to the original database, loads the system data and teacher list, applies the
    ''' authentication settings, and preselects the teacher saved in this machine's record. The
    ''' Finally block always disconnects. No return value is set.
    ''' </summary>
    Private Function ProcInit() As Boolean

        Try
            DBGlobal.G_DB.Connect(Path.P_ORIGINALDB, False)

            DBGlobal.G_SY = New SY(DBGlobal.G_DB)

            L_TC_INFO = New LIST_TC_INFO(DBGlobal.G_DB)

            clsUtil.SetAuthentication(DBGlobal.G_DB)

            Dim sy_mac As TaldeLix.SY_MACHINE
            ' A machine record counts only when it has both a machine id and a teacher id.
            ' Otherwise the button keeps its designer defaults.
            sy_mac = DBGlobal.G_SY.L_SY_MACHINE.FindData(System.Environment.MachineName)

            'マシーンレコードが設定されており、先生Idが含まれていればログインとする
            If String.IsNullOrEmpty(sy_mac.MachineId) = False AndAlso
               String.IsNullOrEmpty(sy_mac.TeacherId) = False Then

                Dim TCInfo As ComTeacher.TC_INFO
                TCInfo = L_TC_INFO.FindData(sy_mac.TeacherId)

                ' A saved teacher id with no matching teacher hides the class line and collapses
                ' the caption size instead of showing a stale name.
                If String.IsNullOrEmpty(TCInfo.TeacherId) = False Then
                    SetClassName(DBGlobal.G_DB, TCInfo, DBGlobal.G_SY, btnTeacher, False)

                    btnTeacher.MaximumCaptionSize = 260
                    btnTeacher.Tag = TCInfo.TeacherId
                    btnTeacher.ImageName = "ログイン先生選択B"
                    btnTeacher.ShowClass = True
                    btnTeacher.Caption = TCInfo.TeacherNm
                    btnTeacher.ForeColor = Color.White
                    btnLogin.Enabled = True
                    SetSenseiIcon(TCInfo.TeacherId)

                Else
                    btnTeacher.MaximumCaptionSize = 0
                    btnTeacher.ShowClass = False
                End If
            End If

        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

    End Function

    ''' <summary>
    ''' Runs the three primary-key migrations on one connection. Each migration checks its own table
    ''' first, so running this again after the keys have changed does nothing.
    ''' </summary>
    Private Sub Proc2024_1()
        DBGlobal.G_DB.Connect()
        Try
            D_KYOUKASHO_TANGEN()
            D_KYOKASHO_BUNRUI_KOMOKU()
            D_KYOKASHO_DOTOKU_NAIYO_KOMOKU()
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the table so that SubjectSeqNo becomes part of the primary key. SQLite-style ALTER
    ''' TABLE cannot change a key in place, so the table is renamed, recreated, copied and dropped
    ''' inside one transaction.
    ''' </summary>
    Private Sub D_KYOUKASHO_TANGEN()        '共有キーの見直し

        '共有キーチェック
        If DBGlobal.G_DB.GetPrimaryKey("D_KYOUKASHO_TANGEN").Contains("SubjectSeqNo") Then Exit Sub

        Try

            'トランザクション開始
            DBGlobal.G_DB.BeginTransaction()
            ' Renaming first keeps the old rows available for the copy below. A failure at any
            ' later step rolls back to the original table.
            DBGlobal.G_DB.Execute("ALTER TABLE D_KYOUKASHO_TANGEN RENAME TO D_KYOUKASHO_TANGEN_BCK", False)

            Dim Create_table As New ComLib.StringBuilderEx

            With Create_table
                .AppendLine("CREATE TABLE [D_KYOUKASHO_TANGEN] (")
                .AppendLine("[TeacherId] VARCHAR(16),")
                .AppendLine("[Nendo] INTEGER,")
                .AppendLine("[KyoukashoTangenCd] TEXT,")
                .AppendLine("[TangenNm] VARCHAR(50) NOT NULL,")
                .AppendLine("[Nen] INTEGER NOT NULL,")
                .AppendLine("[ClassId] TEXT,")
                .AppendLine("[SubjectSeqNo] INTEGER NOT NULL,")
                .AppendLine("[SubjectCd] INTEGER NOT NULL,")
                .AppendLine("[SubjectNm] TEXT,")
                .AppendLine("[JunkyoCd] VARCHAR(2),")
                .AppendLine("[Gaki] INTEGER NOT NULL,")
                .AppendLine("[Sort] INTEGER,")
                .AppendLine("[Jisuu] REAL,")
                .AppendLine("[JisakuFlg] INTEGER,")
                .AppendLine("[SakujoFlg] INTEGER,")
                .AppendLine("[RenNo] INTEGER,")
                .AppendLine("[Meate] TEXT,")
                .AppendLine("[Comment] TEXT,")
                .AppendLine("[BunkatuNo] INTEGER,")
                .AppendLine("[BunkatuMoto] TEXT,")
                .AppendLine("PRIMARY KEY([TeacherId], [Nendo], [KyoukashoTangenCd], [ClassId],[SubjectSeqNo],[RenNo], [BunkatuNo]))")
            End With

            DBGlobal.G_DB.Execute(Create_table.ToString(), False)

            ' SELECT * copies columns by position, so the new column list must stay in the same
            ' order as the old table's columns.
            DBGlobal.G_DB.Execute("INSERT INTO D_KYOUKASHO_TANGEN SELECT * FROM D_KYOUKASHO_TANGEN_BCK", False)
            DBGlobal.G_DB.Execute("DROP TABLE D_KYOUKASHO_TANGEN_BCK", False)

            'コミット
            DBGlobal.G_DB.Commit()

        Catch ex As Exception
            'ロールバック
            DBGlobal.G_DB.RollBack()
            ' 例外をスロー
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same rename, recreate, copy and drop migration, adding SubjectSeqNo to this table's key. It
    ''' is skipped when the key already contains that column.
    ''' </summary>
    Private Sub D_KYOKASHO_BUNRUI_KOMOKU()     '共有キーの見直し

        '共有キーチェック
        If DBGlobal.G_DB.GetPrimaryKey("D_KYOKASHO_BUNRUI_KOMOKU").Contains("SubjectSeqNo") Then Exit Sub

        Try

            'トランザクション開始
            DBGlobal.G_DB.BeginTransaction()
            DBGlobal.G_DB.Execute("ALTER TABLE D_KYOKASHO_BUNRUI_KOMOKU RENAME TO D_KYOKASHO_BUNRUI_KOMOKU_BCK", False)

            Dim Create_table As New ComLib.StringBuilderEx

            With Create_table
                .AppendLine("CREATE TABLE [D_KYOKASHO_BUNRUI_KOMOKU] (")
                .AppendLine("[TeacherId] VARCHAR(16),")
                .AppendLine("[Nendo] INTEGER,")
                .AppendLine("[Nen] INTEGER NOT NULL,")
                .AppendLine("[ClassId] TEXT,")
                .AppendLine("[SubjectSeqNo] INTEGER NOT NULL,")
                .AppendLine("[KyoukashoTangenCd] TEXT,")
                .AppendLine("[BunkatuNo] INTEGER,")
                .AppendLine("[BunruiId] INTEGER,")
                .AppendLine("PRIMARY KEY([TeacherId], [Nendo], [Nen], [ClassId], [KyoukashoTangenCd], [SubjectSeqNo], [BunkatuNo], [BunruiId]))")
            End With

            DBGlobal.G_DB.Execute(Create_table.ToString(), False)

            ' The positional copy depends on the new column order matching the old table's order.
            DBGlobal.G_DB.Execute("INSERT INTO D_KYOKASHO_BUNRUI_KOMOKU SELECT * FROM D_KYOKASHO_BUNRUI_KOMOKU_BCK", False)
            DBGlobal.G_DB.Execute("DROP TABLE D_KYOKASHO_BUNRUI_KOMOKU_BCK", False)

            'コミット
            DBGlobal.G_DB.Commit()

        Catch ex As Exception
            'ロールバック
            DBGlobal.G_DB.RollBack()
            ' 例外をスロー
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same key migration for this table, with DotokuId ending the key in place of BunruiId.
    ''' </summary>
    Private Sub D_KYOKASHO_DOTOKU_NAIYO_KOMOKU()     '共有キーの見直し

        '共有キーチェック
        If DBGlobal.G_DB.GetPrimaryKey("D_KYOKASHO_DOTOKU_NAIYO_KOMOKU").Contains("SubjectSeqNo") Then Exit Sub

        Try

            'トランザクション開始
            DBGlobal.G_DB.BeginTransaction()
            DBGlobal.G_DB.Execute("ALTER TABLE D_KYOKASHO_DOTOKU_NAIYO_KOMOKU RENAME TO D_KYOKASHO_DOTOKU_NAIYO_KOMOKU_BCK", False)

            Dim Create_table As New ComLib.StringBuilderEx

            With Create_table
                .AppendLine("CREATE TABLE [D_KYOKASHO_DOTOKU_NAIYO_KOMOKU] (")
                .AppendLine("[TeacherId] VARCHAR(16),")
                .AppendLine("[Nendo] INTEGER,")
                .AppendLine("[Nen] INTEGER NOT NULL,")
                .AppendLine("[ClassId] TEXT,")
                .AppendLine("[SubjectSeqNo] INTEGER NOT NULL,")
                .AppendLine("[KyoukashoTangenCd] TEXT,")
                .AppendLine("[BunkatuNo] INTEGER,")
                .AppendLine("[DotokuId] INTEGER,")
                .AppendLine("PRIMARY KEY([TeacherId], [Nendo], [Nen], [ClassId], [KyoukashoTangenCd], [SubjectSeqNo], [BunkatuNo], [DotokuId]))")
            End With

            DBGlobal.G_DB.Execute(Create_table.ToString(), False)

            ' As in the other migrations, the rows are copied by column position, so the column
            ' order must match the old table.
            DBGlobal.G_DB.Execute("INSERT INTO D_KYOKASHO_DOTOKU_NAIYO_KOMOKU SELECT * FROM D_KYOKASHO_DOTOKU_NAIYO_KOMOKU_BCK", False)
            DBGlobal.G_DB.Execute("DROP TABLE D_KYOKASHO_DOTOKU_NAIYO_KOMOKU_BCK", False)

            'コミット
            DBGlobal.G_DB.Commit()

        Catch ex As Exception
            'ロールバック
            DBGlobal.G_DB.RollBack()
            ' 例外をスロー
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Adds OptionFlg to both save tables in one transaction. The check looks only at the first
    ''' table, so the two tables are expected to gain the column together.
    ''' </summary>
    Private Sub Proc2024_2()
        DBGlobal.G_DB.Connect()
        Try
            If DBGlobal.G_DB.IsExistColumn("M_SYUUAN_SAVE", "OptionFlg") = True Then Exit Sub

            DBGlobal.G_DB.BeginTransaction()
            DBGlobal.G_DB.Execute("ALTER TABLE M_SYUUAN_SAVE      ADD COLUMN OptionFlg INTEGER", False)
            DBGlobal.G_DB.Execute("ALTER TABLE M_SYUUAN_SAVE_JIDO ADD COLUMN OptionFlg INTEGER", False)
            DBGlobal.G_DB.Commit()
        Catch ex As Exception
            DBGlobal.G_DB.RollBack()
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

    End Sub

    ''' <summary>
    ''' Sets a fixed name on one row. Running it again gives the same result, so it runs on every
    ''' login without a guard.
    ''' </summary>
    Private Sub Proc2024_3()
        DBGlobal.G_DB.Connect()
        Try
            DBGlobal.G_DB.BeginTransaction()
            DBGlobal.G_DB.Execute("UPDATE S_JUNKYO SET JunkyoNm = '大修' WHERE JunkyoCd = '18'", False)
            DBGlobal.G_DB.Commit()
        Catch ex As Exception
            DBGlobal.G_DB.RollBack()
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites unit names for fixed codes. Each update is repeatable, and a code with no
    ''' matching row changes nothing.
    ''' </summary>
    Private Sub Proc2024_4()
        DBGlobal.G_DB.Connect()
        Try
            DBGlobal.G_DB.BeginTransaction()
            DBGlobal.G_DB.Execute("UPDATE D_KYOUKASHO_TANGEN SET TangenNm = '⽉や星' WHERE KyoukashoTangenCd = '244040309'", False)
            DBGlobal.G_DB.Execute("UPDATE D_KYOUKASHO_TANGEN SET TangenNm = 'こころが　あたたかく　なる　手がみ' WHERE KyoukashoTangenCd = '241010551'", False)
            DBGlobal.G_DB.Execute("UPDATE D_KYOUKASHO_TANGEN SET TangenNm = 'きれいに さいてね わたしの はな' WHERE KyoukashoTangenCd = '241050503'", False)
            DBGlobal.G_DB.Execute("UPDATE D_KYOUKASHO_TANGEN SET TangenNm = '単位量あたりの大きさ(1)' WHERE KyoukashoTangenCd = '245030807'", False)
            DBGlobal.G_DB.Execute("UPDATE D_KYOUKASHO_TANGEN SET TangenNm = '水産業のさかんな地域' WHERE KyoukashoTangenCd = '245020507'", False)
            DBGlobal.G_DB.Execute("UPDATE D_KYOUKASHO_TANGEN SET TangenNm = '熟語の意味' WHERE KyoukashoTangenCd = '244010142'", False)
            DBGlobal.G_DB.Commit()
        Catch ex As Exception
            DBGlobal.G_DB.RollBack()
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the waiting form, applies the schema and data updates, and opens the main menu for
    ''' clsGlobal.G_TeacherId. After the menu closes, it reloads the teacher list and resets the
    ''' teacher button. Abort from the menu closes the application.
    ''' </summary>
    Private Sub ProcExecute(ByVal SenseiInsFlg As Boolean)

        '背景を黒ベタのままウェイトを立ち上げると色付きに黒ベタを貼られているようになるので、先に立ち上げる
        If Not clsGlobal.G_Waiting.IsHandleCreated Then clsGlobal.G_Waiting = New F_Waiting
        clsGlobal.G_Waiting.Show(Me)
        '再描画
        clsGlobal.G_Waiting.Refresh()

        ' The updates run before the menu opens on every login, so the menu always sees the
        ' updated schema.
        Call Proc2024_1()
        Call Proc2024_2()
        Call Proc2024_3()
        Call Proc2024_4()

        Using frm As New F_Menu

            Dim TcInfo As ComTeacher.TC_INFO
            TcInfo = L_TC_INFO.FindData(clsGlobal.G_TeacherId)

            ' The global year, class and grade are taken from the teacher record only when the
            ' teacher was found. Otherwise the previous values stay.
            If String.IsNullOrEmpty(TcInfo.TeacherId) = False Then
                clsGlobal.G_Gaki = TcInfo.NGaki
                clsGlobal.G_ClassId = TcInfo.NowClassId
                clsGlobal.G_Nen = TcInfo.NowNen
            End If

            frm.SenseiInsFlg = SenseiInsFlg

            frm.P_TC_INFO = TcInfo

            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Abort Then
                Me.Close()
                Return
            End If

            Try
                DBGlobal.G_DB.Connect(Path.P_ORIGINALDB, False)
                ' The list is rebuilt from the database because teacher data may have changed
                ' while the menu was open.
                L_TC_INFO = New LIST_TC_INFO(DBGlobal.G_DB)

                If String.IsNullOrEmpty(clsGlobal.G_TeacherId) = False Then
                    SetClassName(DBGlobal.G_DB, TcInfo, DBGlobal.G_SY, btnTeacher, False)
                End If

            Finally
                DBGlobal.G_DB.DisConnect(True)
            End Try

            ' An empty teacher id after the menu returns the button to its unselected state and
            ' disables login.
            If String.IsNullOrEmpty(clsGlobal.G_TeacherId) = False Then
                btnTeacher.ShowClass = True
                btnTeacher.MaximumCaptionSize = 260
                btnTeacher.Tag = clsGlobal.G_TeacherId
                btnTeacher.ImageName = "ログイン先生選択B"
                btnTeacher.Caption = TcInfo.TeacherNm
                btnTeacher.ForeColor = Color.White
                btnLogin.Enabled = True
            Else
                btnTeacher.MaximumCaptionSize = 0
                btnTeacher.ShowClass = False

                btnTeacher.Tag = Nothing
                btnTeacher.ImageName = "ログイン先生選択A"
                btnTeacher.Caption = "先生の名前を選択してください"
                btnTeacher.ForeColor = Color.DarkGray
                btnLogin.Enabled = False
            End If

            txtPassword.TextValue = String.Empty
            SetSenseiIcon(clsGlobal.G_TeacherId)

            ' Showing the form again can raise OnShown, which its guard turns into a no-op.
            Me.Show()

        End Using


    End Sub

#Region ""

    ''' <summary>
    ''' Returns True at once when no start password is configured. Otherwise it round-trips a fixed
    ''' string through the same interleave and Base64 scheme as fncPassEncode and fncPassDecode,
    ''' writes each stage to the console, and returns False.
    ''' </summary>
    Private Function chkSysPass() As Boolean
        Dim Ret As Boolean = False
        Dim bytStr() As Byte
        Dim base64str As String
        Dim encStr As String
        Dim chkStr As String
        Dim Psw As String
        Dim cnt As Integer
        Dim ichk As String

        Try
            '起動認証なし
            If String.IsNullOrEmpty(clsGlobal.G_KidoPassword) = True Then     '文教起動認証
                Ret = True
                Return Ret
            End If

            Psw = "<PASSWORD>"
            chkStr = ""
            encStr = ""
            cnt = Psw.Length
            chkStr = ""
            For i As Integer = 1 To cnt
                chkStr = chkStr & getRandom().ToString & Psw.Substring(i - 1, 1)
            Next
            chkStr = chkStr & getRandom().ToString


            '暗号化
            bytStr = System.Text.Encoding.UTF8.GetBytes(chkStr)
            encStr = ""
            For i As Integer = 1 To UBound(bytStr)
                encStr = encStr & " " & bytStr(i).ToString
            Next
            base64str = Convert.ToBase64String(bytStr)
            Console.WriteLine(Psw)
            Console.WriteLine(chkStr)
            Console.WriteLine(Trim(encStr))
            Console.WriteLine(base64str)
            '復号
            ichk = ""
            bytStr.Initialize()
            chkStr = ""
            bytStr = Convert.FromBase64String(base64str)
            encStr = ""
            For i As Integer = 1 To UBound(bytStr)
                encStr = encStr & " " & bytStr(i).ToString
            Next
            chkStr = System.Text.Encoding.UTF8.GetString(bytStr)
            cnt = chkStr.Length
            For i As Integer = 1 To cnt
                If i Mod 2 = 0 Then
                    ichk = ichk & chkStr.Substring(i - 1, 1)
                End If
            Next

            Console.WriteLine(base64str)
            Console.WriteLine(Trim(encStr))
            Console.WriteLine(chkStr)
            Console.WriteLine(ichk)

            Return Ret

        Catch ex As Exception
            Return Ret
        End Try

    End Function

    ''' <summary>
    ''' Returns a random digit from 0 to 9. Taking Mod 10 first keeps the value between -9 and 9, so
    ''' Abs cannot overflow even when the four random bytes form the lowest Int32 value.
    ''' </summary>
    Private Function getRandom() As Integer
        Dim i As Integer = 0
        Dim bytes As Byte() = New Byte(3) {}

        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using

        Dim r As Int32 = BitConverter.ToInt32(bytes, 0)

        i = System.Math.Abs(r Mod 10)

        Return i
    End Function

    ''' <summary>
    ''' Puts a random digit before each character and one more at the end, then Base64-encodes the
    ''' UTF-8 bytes. For example, "ab" might become "3a7b1". Any exception, such as a Nothing input,
    ''' returns Nothing.
    ''' </summary>
    Private Function fncPassEncode(ByVal prmPassString As String) As String

        Dim strPass As String = Nothing

        Dim byt() As Byte
        Dim base64 As String
        Dim enc As String = ""
        Dim lenpass As Integer = 0

        Try

            strPass = prmPassString
            lenpass = strPass.Length

            base64 = ""
            For i As Integer = 1 To lenpass
                base64 = base64 & getRandom().ToString & strPass.Substring(i - 1, 1)
            Next
            base64 = base64 & getRandom().ToString

            byt = System.Text.Encoding.UTF8.GetBytes(base64)

            enc = ""
            For i As Integer = 1 To UBound(byt)
                enc = enc & " " & byt(i).ToString
            Next

            Return Convert.ToBase64String(byt)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reverses fncPassEncode: it decodes the Base64, reads the text as UTF-8 and keeps the
    ''' characters at even positions. For "3a7b1", positions 2 and 4 give "ab". Invalid Base64
    ''' returns Nothing, and input without even positions returns Nothing because tmppass starts as
    ''' Nothing.
    ''' </summary>
    Friend Shared Function fncPassDecode(ByVal prmPassString As String) As String
        Dim byt() As Byte
        Dim base64 As String = ""
        Dim enc As String = ""
        Dim lenpass As Integer = 0
        Dim strPass As String = Nothing
        Dim tmppass As String = Nothing

        Try

            strPass = prmPassString

            byt = Convert.FromBase64String(strPass)

            enc = ""
            For i As Integer = 1 To UBound(byt)
                enc = enc & " " & byt(i).ToString
            Next
            base64 = System.Text.Encoding.UTF8.GetString(byt)

            lenpass = base64.Length

            For i As Integer = 1 To lenpass
                If i Mod 2 = 0 Then
                    tmppass = tmppass & base64.Substring(i - 1, 1)
                End If
            Next

            Return tmppass
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Uses the teacher's icon file from P_IconPass when one is set and the file exists. An empty
    ''' id, an empty icon name or a missing file all fall back to the default avatar.
    ''' </summary>
    Private Sub SetSenseiIcon(ByVal prmTeacherId As String)
        If String.IsNullOrEmpty(prmTeacherId) = False Then
            'ログインId
            Dim TcInfo As ComTeacher.TC_INFO
            TcInfo = L_TC_INFO.FindData(prmTeacherId)
            If String.IsNullOrEmpty(TcInfo.Icon) = False Then
                If System.IO.File.Exists(System.IO.Path.Combine(Path.P_IconPass, TcInfo.Icon)) = False Then
                    picIcon.ImageName = "I_アバターデフォルト"
                Else
                    picIcon.ImageFile = System.IO.Path.Combine(Path.P_IconPass, TcInfo.Icon)
                End If
            Else
                picIcon.ImageName = "I_アバターデフォルト"
            End If
        Else
            picIcon.ImageName = "I_アバターデフォルト"
        End If


        OverrapPicture()
    End Sub

#End Region


    ''' <summary>
    ''' NullChar shows the text in plain form, and "●" masks it again. Focus returns to the box only
    ''' when it already holds text.
    ''' </summary>
    Private Sub ComHimaCheckBox1_ShowPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComHimaCheckBox1_ShowPassword.CheckedChanged
        If ComHimaCheckBox1_ShowPassword.Checked = True Then
            txtPassword.PasswordChar = ControlChars.NullChar
        Else
            txtPassword.PasswordChar = "●"c
        End If
        If Len(txtPassword.TextValue) <> 0 Then
            txtPassword.Focus()
        End If
    End Sub

End Class
