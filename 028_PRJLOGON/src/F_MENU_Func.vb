' Menu actions for the main form. Each private routine opens one modal dialog or feature,
' sometimes after guards: a foreign-language-only check, a subject/class check, authentication, or
' a cross-PC lock on the weekly and annual plan features. Most routines show the shared waiting
' window first. After a dialog that can change teacher or class data, the routine reconnects G_DB,
' reloads G_TC from the teacher ID in clsGlobal, refills the class combo and rebuilds cached
' lists, then disconnects in a Finally. Whole-school routines read ZN_CLASS rows from the
' management database at P_ManagementPass and update _ZenkoFlag and the menu buttons from what
' they find; routines returning Boolean report False when a guard stops them.
Option Strict Off
Option Explicit On
Imports System.IO
Imports ComShare
Imports ComClass
Imports ComTeacher
Imports ComTangen
Imports ComZenkou
Imports ComDB.DBGlobal
Imports 電文 = ComShare.MS.clsMsg.メッセージID

Partial Public Class F_Menu
    Inherits ComControl.ComHimaForm

#Region "<< 週案処理 >>"

#Region "<< Declaration >>"
#End Region


#End Region

#Region "評価基準の設定"

    ''' <summary>
    ''' Opens the evaluation-standard dialog for the current teacher, but stops with MSG537 when
    ''' CheckGaikokugoOnly reports True for the teacher's info and class list.
    ''' </summary>
    Private Sub 評価基準の設定()

        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) = True Then
            'クラスを保有していますか
            Call ComShare.MS.clsMsg.ShowMessage(Me, 電文.MSG537)
            Exit Sub
        End If

        ' The waiting window is shown and repainted before the dialog is built, so it is visible
        ' while the dialog loads; the same pair comes before nearly every dialog in this file.
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()
        '評価基準
        Using FORM1 As New ComDialog.ComSetteiritsu
            Call FORM1.ShowDialog(Me)
        End Using

    End Sub

#End Region

#Region "小設問の設定"

    ''' <summary>
    ''' 小設問の設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Function 小設問の設定() As Boolean

        ' Only a subject teacher (教科担任) goes through the subject check; other teacher kinds skip
        ' to the foreign-language test. The grade picks the list: G_Nen 4 checks six subjects,
        ' while G_Nen 5 adds 家庭 for seven. A False from CheckSubjectAndClass ends the routine with
        ' False.
        If GL.clsGlobal.G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.教科担任) Then
            If GL.clsGlobal.G_Nen < 5 Then
                If CheckSubjectAndClass(New CS.clsCst.教科コード() _
                  {CS.clsCst.教科コード.国語, CS.clsCst.教科コード.社会, _
                   CS.clsCst.教科コード.算数, CS.clsCst.教科コード.理科, _
                   CS.clsCst.教科コード.音楽, CS.clsCst.教科コード.体育}) = False Then

                    Return False
                End If
            Else
                If CheckSubjectAndClass(New CS.clsCst.教科コード() _
                  {CS.clsCst.教科コード.国語, CS.clsCst.教科コード.社会, _
                   CS.clsCst.教科コード.算数, CS.clsCst.教科コード.理科, _
                   CS.clsCst.教科コード.音楽, CS.clsCst.教科コード.体育, CS.clsCst.教科コード.家庭}) = False Then

                    Return False
                End If
            End If

        End If
        ' The foreign-language-only test runs for every teacher kind, after the subject check, and
        ' also ends with False.
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) = True Then
            'クラスを保有していますか
            Call ComShare.MS.clsMsg.ShowMessage(Me, 電文.MSG537)
            Return False

        End If

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        '例文テーブルの取得
        Dim L_FX_REIBUN As LIST_FX_SYOSETSUMON
        ' The fixed-data database at P_FixPass is opened only long enough to build
        ' LIST_FX_SYOSETSUMON. The list is kept in a variable after DisConnect and handed to the
        ' dialog, so the dialog gets its example sentences without this connection.
        Dim cDB As New ComLib.DB.clsDB
        cDB.Connect(ComShare.GL.Path.P_FixPass, False)
        L_FX_REIBUN = New ComTangen.LIST_FX_SYOSETSUMON(cDB)
        cDB.DisConnect(True)

        '小設問設定
        Using FORM1 As New PRJ_SetteiSyo.F_SETTEISYO
            FORM1.P_FX_SYOSETSUMON = L_FX_REIBUN '例文テーブルの構築開始
            Call FORM1.ShowDialog(Me)

        End Using

        ' True only means the dialog was shown; it says nothing about what the user did inside it.
        Return True

    End Function

#End Region

#Region "クラス情報の変更"

    ''' <summary>
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub クラス情報の変更()

        ' Opens the pupil roster dialog in update mode, then calls ReloadSenseiClass(True) and
        ' rebuilds the window title. This way the title matches whatever class the reload leaves
        ' selected.
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()
        '学生児童登録
        Using FORM1 As New PRJ_ClassJido.F_CLASS_JIDO
            FORM1.TitleName = "児童名簿・学期制の変更"
            FORM1.UpdMode = True
            Call FORM1.ShowDialog(Me)

            Call ReloadSenseiClass(True)

            ' Title example: with class name "3-1", the text is the fixed prefix, the school year,
            ' a space, "3-1", a dash, the teacher name and 先生. With an empty or Nothing class
            ' name, the class part and the dash are left out.
            Dim ClsName As String = GetClassName(G_DB, G_TC.D_TC_INFO, G_SY, True)

            If (Not String.IsNullOrEmpty(ClsName)) Then
                Me.Text = "ひまわり先生" & GL.clsGlobal.G_Nendo.ToString & " " & ClsName & "-" & P_TC_INFO.TeacherNm & "先生"
            Else
                Me.Text = "ひまわり先生" & GL.clsGlobal.G_Nendo.ToString & " " & P_TC_INFO.TeacherNm & "先生"
            End If

        End Using

    End Sub

#End Region

#Region "学年情報の変更"

    ''' <summary>
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 学年情報の変更()

        ' Same roster dialog and reload as クラス情報の変更, but the title is rebuilt by SetTitleText
        ' instead of inline.
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()
        '学生児童登録
        Using FORM1 As New PRJ_ClassJido.F_CLASS_JIDO
            FORM1.TitleName = "児童名簿・学期制の変更"
            FORM1.UpdMode = True
            Call FORM1.ShowDialog(Me)

            Call ReloadSenseiClass(True)

            Call SetTitleText()

        End Using

    End Sub

#End Region

#Region "少人数クラスの設定"
    Private Sub 少人数クラスの設定()

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using FORM1 As New PRJ_SetteiXyz.F_SETTEIXYZ
            Call FORM1.ShowDialog(Me)

            ' ReloadSenseiClass gets False here, unlike the roster routines, which pass True.
            Call ReloadSenseiClass(False)

        End Using

    End Sub
#End Region

#Region "週案作成"
    ''' <summary>
    ''' 週案作成呼出
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 週案作成()

        ' Launches week-plan creation through CLS_Syuuan with the date held in _SyuanDate. It then
        ' reloads the cached teacher and week-plan lists the feature may have changed, and finally
        ' redisplays the week plan with ShowSyuan.
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        ' 週案作成
        Dim CLS As New PRJ_Syuuan.CLS_Syuuan
        '20210310追加------------------------------------start------------------------------------
        CLS.ExecDate = Me._SyuanDate    'クラスに値を渡す
        '20210310追加-------------------------------------end-------------------------------------
        CLS.MenuExecute(Me, CS.clsCst.メニューNO.週案作成_小学校2021_新)

        ' Connect, Reload and the list constructors all use G_DB. The Finally disconnects it even
        ' when a constructor throws, and the exception still propagates.
        Try
            '先生をリロードする 　授業時数入力から戻った時や、他のメニューから戻った時に効きます。
            G_DB.Connect()
            G_TC.Reload(G_DB, GL.clsGlobal.G_TeacherId)

            ' A homeroom teacher (担任) gets data for G_ClassId. When a pupil is set in G_JidoId,
            ' the week plans are that pupil's own; otherwise they are the class's. The subject
            ' list uses the 個人週案 kind in both branches.
            If GL.clsGlobal.G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.担任) Then

                Me.cmbClass.SelectedClass = GL.clsGlobal.G_ClassId

                If Not String.IsNullOrEmpty(GL.clsGlobal.G_JidoId) Then
                    Me.cmbClass.SelectedJido = GL.clsGlobal.G_JidoId
                    L_JD_SYUAN = New LIST_JD_SYUUAN(G_DB, GL.clsGlobal.G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.個人週案, GL.clsGlobal.G_JidoId)
                    L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, GL.clsGlobal.G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.個人週案, GL.clsGlobal.G_Nen, GL.clsGlobal.G_ClassId)
                Else
                    L_JD_SYUAN = New LIST_JD_SYUUAN(G_DB, GL.clsGlobal.G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス週案, GL.clsGlobal.G_ClassId)
                    L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, GL.clsGlobal.G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.個人週案, GL.clsGlobal.G_Nen, GL.clsGlobal.G_ClassId)
                End If

                L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(G_DB, GL.clsGlobal.G_TeacherId, GL.clsGlobal.G_Nen, GL.clsGlobal.G_ClassId)

                ' _LoadFlag is True only while SetClassCombo refills the class combo.
                _LoadFlag = True
                Call SetClassCombo()
                _LoadFlag = False

                L_TC_KYOKASHO_TANGEN = New LIST_TC_KYOUKASHO_TANGEN(G_DB, GL.clsGlobal.G_TeacherId, GL.clsGlobal.G_ClassId)
            Else
                ' Any other teacher kind loads whole-school data, passing grade 0 and an empty
                ' class ID in place of a real grade and class.
                L_JD_SYUAN = New LIST_JD_SYUUAN(G_DB, GL.clsGlobal.G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.全校週案, "")
                L_JD_MSUBJECT = New LIST_JD_MSUBJECT(G_DB, GL.clsGlobal.G_TeacherId, LIST_JD_MSUBJECT.Enum週案種別.全校週案, 0, String.Empty)
                L_JD_MSUBJECT_MASTER = New LIST_JD_MSUBJECT_MASTER(G_DB, GL.clsGlobal.G_TeacherId, 0, String.Empty)
                L_TC_KYOKASHO_TANGEN = New LIST_TC_KYOUKASHO_TANGEN(G_DB, GL.clsGlobal.G_TeacherId, String.Empty)

            End If
        Finally
            G_DB.DisConnect(True)
        End Try
        ' 起動したフォームを再表示
        Call ShowSyuan()

    End Sub

#End Region

#Region "行事予定表"
    ''' <summary>
    ''' 行事予定表
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 行事予定表()

        ' Only a grade head (学年主任) takes the week-plan lock. Lock returns an empty string on
        ' success and a message otherwise; the message is shown through MSG560 and the routine
        ' stops without opening the calendar.
        If GL.clsGlobal.G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.学年主任) Then
            '週案作成中は他のPCで起動している週案と年間を業務選択できないように問い合わせない。
            Dim Msg As String
            Msg = ComClass.M_SYUUAN_LOCK.Lock(ComShare.GL.clsGlobal.G_TeacherId)
            If String.IsNullOrEmpty(Msg) = False Then
                Call ComShare.MS.clsMsg.ShowMessage(Me, 電文.MSG560, Msg)
                Exit Sub
            End If
        End If

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using FORM1 As New PRJ_Gyoujiyotei.F_Gyoujiyotei
            Dim TEMP As String = ComShare.GL.clsGlobal.G_ClassId


            ' The event calendar opens in UPDATE mode, with its start position taken from
            ' G_SyuuanNow.
            FORM1.execMode = PRJ_Gyoujiyotei.F_Gyoujiyotei.ExecMode.UPDATE
            '年間選択でアクティブセルの年を渡す
            FORM1.P_NOW = GL.clsGlobal.G_SyuuanNow
            Call FORM1.ShowDialog(Me)

            ' After the dialog closes, the teacher is reloaded and the class combo refilled, still
            ' inside the Using block. The Catch only rethrows, so the Finally disconnect is what
            ' keeps G_DB closed on failure.
            Try
                '先生をリロードする 　授業時数入力から戻った時や、他のメニューから戻った時に効きます。
                G_DB.Connect()
                G_TC.Reload(G_DB, GL.clsGlobal.G_TeacherId)
                _LoadFlag = True
                Call SetClassCombo()
                _LoadFlag = False
            Catch ex As Exception
                Throw
            Finally
                G_DB.DisConnect(True)
            End Try


            Call ShowGyojiYotei()
        End Using
        ' The unlock repeats the teacher-kind test used for the lock, so a lock is released only
        ' for a grade head who got past it.
        If GL.clsGlobal.G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.学年主任) Then
            '週案作成中は他のPCで起動している週案と年間を業務選択できないように問い合わせない。
            ComClass.M_SYUUAN_LOCK.Unlock()
        End If

    End Sub
#End Region

#Region "座席表"
    ''' <summary>
    ''' 座席表
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 座席表()

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        ' The seat chart gets its menu number before opening; that is the only input this routine
        ' gives it.
        Using F_TOBU As New PRJ_Seat.F_Seat
            F_TOBU.MenuNo = CS.clsCst.メニューNO.座席表呼出
            Call F_TOBU.ShowDialog(Me)
        End Using

    End Sub
#End Region

#Region "実力テスト"

    Private Function 実力テスト() As Boolean

        ' Guards run in this order: the foreign-language-only test, the subject check for 国語 and
        ' 算数, then authentication. Any failure returns False before a form opens.
        If G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) = True Then
            'クラスを保有していますか
            Call ComShare.MS.clsMsg.ShowMessage(Me, 電文.MSG537)
            Return False
        End If

        If Me.CheckSubjectAndClass(New CS.clsCst.教科コード() _
              {CS.clsCst.教科コード.国語, CS.clsCst.教科コード.算数}) = False Then

            Return False
        End If

        '認証フラグ
        clsUtil.CheckAuthentication(Me, CS.clsCst.認証区分.実力テスト, False, False)

        If GL.clsGlobal.G_Authentication(CS.clsCst.認証区分.実力テスト) = False Then
            Return False
        End If

        ' FindList returns the test entries for the current grade G_Nen. With an empty list,
        ' MSG088 is asked: No ends with False, otherwise the setting dialog opens before score
        ' entry. A non-empty list goes straight to score entry.
        Dim PreLoadClassList As List(Of ComTeacher.TC_TANGEN_MINI) = G_TC.L_TC_TANGEN_MINI.FindList(GL.clsGlobal.G_Nen)
        If PreLoadClassList.Count = 0 Then
            If ComShare.MS.clsMsg.ShowMessage(Me, 電文.MSG088) = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        If PreLoadClassList.Count = 0 Then

            GL.clsGlobal.G_Waiting.Show(Me)
            GL.clsGlobal.G_Waiting.Refresh()

            ' The score dialog is created and shown inside the setting dialog's Using block, so
            ' score entry opens only after the setting dialog closes. Both are disposed once it
            ' ends.
            Using FORM1 As New PRJ_TokutenMini1.F_SetteiMini1
                Call FORM1.ShowDialog()
                Using FORM As New PRJ_TokutenMini1.F_TokutenMini1
                    Call FORM.ShowDialog()
                End Using
            End Using

        Else

            GL.clsGlobal.G_Waiting.Show(Me)
            GL.clsGlobal.G_Waiting.Refresh()

            Using FORM As New PRJ_TokutenMini1.F_TokutenMini1
                Call FORM.ShowDialog()
            End Using
        End If

        Return True

    End Function


#End Region

#Region "前年度データ取り込み"

    ''' <summary>
    ''' Runs ZennendoTorikomi with the form and _ZenkoFlag. When it returns True and the flag is
    ''' still not 前年度あり, the management database is scanned again for ZN_CLASS rows from an earlier
    ''' year.
    ''' </summary>
    Private Sub 前年度データ取り込み()

        If ZennendoTorikomi(Me, _ZenkoFlag) = True Then

            If Me._ZenkoFlag <> 全校管理フラグ.前年度あり Then

                '管理データに、前年度のデータがあるのかもう一度調べる
                Dim cDB As New ComLib.DB.clsDB
                Dim SetteiZumi As Boolean = False

                Try
                    cDB.Connect(GL.Path.P_ManagementPass, False)

                    Dim zenkou_class As New LIST_ZN_CLASS(cDB)
                    If zenkou_class.LIST.Count > 0 Then

                        ' A row counts when its Nendo is below G_Nendo and its Nen is not 9. For
                        ' example, with G_Nendo 20, a row with Nendo 19 and Nen 4 counts, but one
                        ' with Nen 9 or Nendo 20 does not. The loop keeps going after a hit, which
                        ' changes nothing.
                        For Each DATA As ZN_CLASS In zenkou_class.LIST
                            If DATA.Nendo < GL.clsGlobal.G_Nendo Then
                                If DATA.Nen <> 9 Then
                                    SetteiZumi = True
                                End If
                            End If
                        Next
                    End If

                Finally
                    cDB.DisConnect(True)
                End Try

                ' When an earlier year is found, the flag becomes 前年度あり, the whole-school panel
                ' image changes, and btnMenu2 to btnMenu4 are enabled. _ZenenTorikomi is enabled
                ' too, but only if it exists.
                If SetteiZumi = True Then
                    Me._ZenkoFlag = 全校管理フラグ.前年度あり
                    Me.pnlZenkoSeiseki.ImageName = "成績管理_1"
                    Me.btnMenu2.Enabled = True
                    Me.btnMenu3.Enabled = True
                    Me.btnMenu4.Enabled = True
                    If Not _ZenenTorikomi Is Nothing Then

                        Me._ZenenTorikomi.Enabled = True
                        Me._ZenenTorikomi.Refresh()

                    End If
                End If
            End If

            '前年度の児童名簿書き出し
            Call 前年度児童名簿書き出し()

        End If

    End Sub

    ''' <summary>
    ''' Opens the previous-year roster export dialog without an owner. It runs after every
    ''' successful import, whatever the flag ended as.
    ''' </summary>
    Private Sub 前年度児童名簿書き出し()

        Using fm As New PRJ_ZennenJidoWrite.F_ListCreate
            Call fm.ShowDialog()
        End Using


    End Sub

#End Region

#Region "全校成績"

    ''' <summary>
    ''' Whole-school version of the evaluation-standard dialog. The management database file is
    ''' created first if missing, whole-school mode and the ぜんこう start mode are set, five subjects
    ''' are hidden, and the grade combo picks the grade.
    ''' </summary>
    Private Sub 評価基準設定()

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using fm As New ComDialog.ComSetteiritsu

            If IO.File.Exists(GL.Path.P_ManagementPass) = False Then
                Call mdlZennenTorikomi.CreateManagementData(GL.Path.P_ManagementPass)
            End If

            fm.全校管理 = True
            fm.図工表示 = False
            fm.家庭表示 = False
            fm.生活表示 = False
            fm.音楽表示 = False
            fm.体育表示 = False
            fm.全校学年コンボ使用 = True
            fm.MenuNo = CS.clsCst.メニューNO.全校評価基準
            fm.KidoMode = ComDialog.ComSetteiritsu.起動モード.ぜんこう

            Call fm.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' Runs the management-data creation dialog, creating the database file first if absent. Only
    ''' an OK result while the flag is still データなし leads to a rescan.
    ''' </summary>
    Private Sub 管理データの作成()
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using fm As New PRJ_DataCreate.F_DataCreate

            If IO.File.Exists(GL.Path.P_ManagementPass) = False Then
                Call mdlZennenTorikomi.CreateManagementData(GL.Path.P_ManagementPass)
            End If

            If fm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                If _ZenkoFlag = 全校管理フラグ.データなし Then

                    Dim cDB As New ComLib.DB.clsDB
                    Dim SetteiZumi As Boolean = False

                    Try
                        cDB.Connect(GL.Path.P_ManagementPass, False)

                        Dim zenkou_class As New LIST_ZN_CLASS(cDB)
                        If zenkou_class.LIST.Count > 0 Then

                            For Each DATA As ZN_CLASS In zenkou_class.LIST
                                ' Here a row counts when its Nendo equals G_Nendo and its Nen is
                                ' not 9. Data for the current year therefore sets the flag to
                                ' 前年度なし and enables btnMenu2 to btnMenu4; with no such row, the
                                ' flag and buttons stay unchanged.
                                If DATA.Nendo = GL.clsGlobal.G_Nendo Then
                                    If DATA.Nen <> 9 Then
                                        SetteiZumi = True
                                    End If
                                End If
                            Next
                        End If

                    Finally
                        cDB.DisConnect(True)
                    End Try


                    If SetteiZumi = True Then
                        Me._ZenkoFlag = 全校管理フラグ.前年度なし
                        Me.pnlZenkoSeiseki.ImageName = "成績管理_1"
                        Me.btnMenu2.Enabled = True
                        Me.btnMenu3.Enabled = True
                        Me.btnMenu4.Enabled = True
                    End If
                End If
            End If

        End Using

    End Sub
#End Region

#Region "全校週案保守"

    ''' <summary>
    ''' Opens the week-plan form in whole-school mode, as a main dialog rather than a sub-dialog,
    ''' with Now as its run date.
    ''' </summary>
    Private Sub 全校週案()

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()


        Using CLS As New PRJ_Syuuan.F_Syuuan2021

            '先生IDを記録
            Dim teaid As String = GL.clsGlobal.G_TeacherId
            CLS.P_EXECDATE = Now()
            CLS.SyuuanMode = PRJ_Syuuan.F_Syuuan2021.Enum起動モード.全校
            CLS.IsSubDialog = False
            '週案
            Call CLS.ShowDialog(Me)

            ' The teacher ID captured before the dialog is used afterwards to build a fresh TC and
            ' reset G_TeacherId and G_TeacherKbn. Whatever the whole-school form left in these
            ' globals is replaced on return.
            Try
                '前に記録した先生IDをもとに先生インスタンスを復元
                G_DB.Connect()
                G_TC = New ComTeacher.TC(G_DB, G_SY, teaid)
                GL.clsGlobal.G_TeacherId = teaid
                GL.clsGlobal.G_TeacherKbn = G_TC.D_TC_INFO.TeacherKbn
            Finally
                G_DB.DisConnect(True)
            End Try

        End Using

    End Sub
#End Region

#Region "年間指導計画"
    ''' <summary>
    ''' Takes the week-plan lock with the current teacher ID before running the annual plan feature.
    ''' On refusal, MSG560 shows the returned message and nothing runs; Unlock follows once
    ''' MenuExecute returns.
    ''' </summary>
    Private Sub 年間指導計画()

        '星指導計画は、設定の同時実行変更で全校だけで増減する場合がある　全校300　、担任299とか。の可能性が高い
        '星同時実行変更で2人使える状態で○印業務選択したとき、週案業務を実行中の判定ができない

        '週案作成中は他のPCで起動している週案と年間を業務選択できないように問い合わせない。
        Dim Msg As String
        Msg = ComClass.M_SYUUAN_LOCK.Lock(ComShare.GL.clsGlobal.G_TeacherId)
        If String.IsNullOrEmpty(Msg) = False Then
            Call ComShare.MS.clsMsg.ShowMessage(Me, 電文.MSG560, Msg)
            Exit Sub
        End If


        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Dim CLS As New PRJ_NenkanSido.CLS_NenkanSido
        CLS.MenuExecute(Me, CS.clsCst.メニューNO.年間指導計画_小学校2019_新)

        '週案作成中(ここでは年間)は他のPCで起動している週案と年間を業務選択できないように問い合わせない。
        ComClass.M_SYUUAN_LOCK.Unlock()

    End Sub

#End Region

#Region "全校週案設定"
    ''' <summary>
    ''' Follows the same lock, run and unlock order as 年間指導計画, for the whole-school week-plan
    ''' settings, with _SyuanDate passed as the run date.
    ''' </summary>
    Private Sub 全校週案設定()

        '週案作成中は他のPCで起動している週案と年間を業務選択できないように問い合わせない。
        Dim Msg As String
        Msg = ComClass.M_SYUUAN_LOCK.Lock(ComShare.GL.clsGlobal.G_TeacherId)
        If String.IsNullOrEmpty(Msg) = False Then
            Call ComShare.MS.clsMsg.ShowMessage(Me, 電文.MSG560, Msg)
            Exit Sub
        End If
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Dim CLS As New PRJ_Syuuan.CLS_Syuuan
        '20210310追加------------------------------------start------------------------------------
        CLS.ExecDate = Me._SyuanDate    'クラスに値を渡す
        '20210310追加-------------------------------------end-------------------------------------
        CLS.MenuExecute(Me, CS.clsCst.メニューNO.全校週案_小学校2021_新)
        '週案作成中は他のPCで起動している週案と年間を業務選択できないように問い合わせない。
        ComClass.M_SYUUAN_LOCK.Unlock()

    End Sub
#End Region

#Region "全校週案設定"
    ''' <summary>
    ''' Export and import of the whole-school week-plan settings, under the same lock; Unlock runs
    ''' after the dialog is disposed.
    ''' </summary>
    Private Sub 全校週案の設定の書出読込()


        '週案作成中は他のPCで起動している週案と年間を業務選択できないように問い合わせない。
        Dim Msg As String
        Msg = ComClass.M_SYUUAN_LOCK.Lock(ComShare.GL.clsGlobal.G_TeacherId)
        If String.IsNullOrEmpty(Msg) = False Then
            Call ComShare.MS.clsMsg.ShowMessage(Me, 電文.MSG560, Msg)
            Exit Sub
        End If
        Using fm As New PRJ_Syuuan.F_ZenkoReadWrite
            Call fm.ShowDialog(Me)

        End Using
        '週案作成中は他のPCで起動している週案と年間を業務選択できないように問い合わせない。
        ComClass.M_SYUUAN_LOCK.Unlock()


    End Sub
#End Region

#Region "分析"

#Region "成績"


    ''' <summary>
    ''' 個人別成績一覧表
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 個人別成績一覧表()

        ' Each analysis routine follows one pattern: show the waiting window, set the form's
        ' MenuNo, show it modally with no owner, and dispose it on return.
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()
        '成績一覧表
        Using FORM1 As New PRJ_SeisekiIchiran.F_KKOJIN
            FORM1.MenuNo = CS.clsCst.メニューNO.個人別一覧表
            Call FORM1.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' 個人成績推移一覧表
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 個人成績推移一覧表()

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        '個人成績推移一覧表
        Using FORM1 As New PRJ_SeisekisuiiIchiran.F_KKOJINSUII
            FORM1.MenuNo = CS.clsCst.メニューNO.個人成績一推移覧表
            Call FORM1.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' 個人成績推移シート
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 個人成績推移シート_教科別()

        ' Same form and menu number as 成績推移シート個人別, but without the flag check.
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        '個人成績推移シート
        Using FORM1 As New PRJ_SeisekiSuiiSheet.F_SeisekiSuiiSheet
            FORM1.MenuNo = CS.clsCst.メニューNO.個人成績一推移シート
            Call FORM1.ShowDialog()
        End Using

    End Sub

    Private Function 成績推移シート個人別() As Boolean
        ' When _ZenkoFlag is not 前年度あり, MSG431 is shown, but the routine goes on to open the sheet
        ' anyway; the result is always True.
        If _ZenkoFlag <> 全校管理フラグ.前年度あり Then

            Call ComShare.MS.clsMsg.ShowMessage(Me, 電文.MSG431)

        End If

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        '個人成績推移シート
        Using FORM1 As New PRJ_SeisekiSuiiSheet.F_SeisekiSuiiSheet
            FORM1.MenuNo = CS.clsCst.メニューNO.個人成績一推移シート
            Call FORM1.ShowDialog()
        End Using

        Return True

    End Function

#Region "成長の記録（道徳）"

    ''' <summary>
    ''' No guard and no menu number are applied, so the result is always True.
    ''' </summary>
    Private Function 成長の記録道徳() As Boolean

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()
        '成長の記録道徳
        Using fm As New PRJ_DotokuInput.F_DotokuAyumi
            Call fm.ShowDialog()
        End Using

        Return True

    End Function

#End Region


    ''' <summary>
    ''' クラス別成績一覧表
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub クラス別成績一覧表()

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()
        'クラス別成績一覧
        Using FORM1 As New PRJ_ClassSeiseki.F_ClassSeiseki
            FORM1.MenuNo = CS.clsCst.メニューNO.クラス別一覧
            Call FORM1.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' クラス別学力シート
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub クラス別学力シート()

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()
        'クラス別学力一覧
        Using FORM1 As New PRJ_ClassGakuryoku.F_ClassGakuryoku
            FORM1.MenuNo = CS.clsCst.メニューNO.クラス別学力シート
            Call FORM1.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 学年別成績一覧表()

        ' The grade list, the grade sheet and the entry-year sheet differ only in the form class
        ' and the menu number passed.
        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using FORM1 As New PRJ_GakunenIchiran.F_GAKUNENICHIRAN
            FORM1.MenuNo = CS.clsCst.メニューNO.学年別一覧表
            Call FORM1.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 学年別成績シート()

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using FORM1 As New PRJ_GakunenSeiseki.F_GakunenSeiseki
            FORM1.MenuNo = CS.clsCst.メニューNO.学年別成績シート
            Call FORM1.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 入学年度別学年成績推移シート()

        GL.clsGlobal.G_Waiting.Show(Me)
        GL.clsGlobal.G_Waiting.Refresh()

        Using FORM1 As New PRJ_NyugakunenSeiseki.F_NyugakunenSeiseki
            FORM1.MenuNo = CS.clsCst.メニューNO.入学年度別成績推移シ
            Call FORM1.ShowDialog()
        End Using

    End Sub

#End Region

#End Region

End Class
