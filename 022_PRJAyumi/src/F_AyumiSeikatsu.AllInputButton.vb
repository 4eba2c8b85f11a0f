' Handles the click of every "all input" button on this form, where each button opens a different
' class-wide input or list form. The order of steps is fixed. The YobS button is checked first.
' Then the open sub-windows are closed, ProcExecute is run, and the form hides. The clicked
' button's Name selects a child form, which is created with C_TCN and C_CL and shown modally. Most
' child forms also take the image-preview flag, move setting and position, and hand them back when
' they close. After the child closes, the combos are set again from the globals under _LoadFlag,
' data is searched again, and the form is shown again.
Imports System.Runtime.InteropServices
Imports PRJ_DotokuInput
Imports PRJ_TsutiSakusei.mdlPrint
Imports PRJ_TsutiSakusei.mdlInterface
Imports PRJ_TsutiSakusei.mdlGlobals
Imports PRJ_JidouKatsudo.FUNC.clsMainBusiness
Imports PRJ_JidouKatsudo.FUNC
Imports ComControl.clsMsgComment_vb
Imports ComControl.clsComboBoxCommentInfo
Imports ComDB.Utility
Imports PRJ_TsutiSakusei.mdlClassInfo
Imports PRJ_TcCommon.mdlGlobal
Imports ComShare.GL.clsGlobal
Imports ComTeacher.clsFind_Renrakuki

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

    '印刷：全種類の場合
    Private Sub btnAllInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        btnAllInputSou.Click, btnAllInputSbk.Click, btnAllInputSyu.Click, btnAllInputGak.Click, btnAllInputSei.Click, _
        btnAllInputSkn.Click, btnAllInputSin.Click, btnAllInputGks.Click, btnAllInputYobL.Click, btnAllInputYobS.Click, _
        btnAllInputTok.Click, btnAllInputGai.Click, btnAllInputKou.Click, btnAllInputTks.Click, btnAllInputDtk.Click, _
        btnAllInputFur.Click

        ' Only the YobS button has this precondition: at least one of chkYobi1 to chkYobi10 must
        ' be checked. Otherwise a message is shown and the handler returns before anything is
        ' closed, saved or hidden.
        If CType(sender, ComControl.ComHimaButton).Name = btnAllInputYobS.Name Then
            If chkYobi1.Checked = False AndAlso chkYobi2.Checked = False AndAlso chkYobi3.Checked = False AndAlso _
                chkYobi4.Checked = False AndAlso chkYobi5.Checked = False AndAlso chkYobi6.Checked = False AndAlso _
                chkYobi7.Checked = False AndAlso chkYobi8.Checked = False AndAlso chkYobi9.Checked = False AndAlso chkYobi10.Checked = False Then
                Call ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.全て印刷画面の出力対象に該当がいません_メッセージ)
                Exit Sub
            End If
        End If
        'サブ画面を全部閉じる
        If _ComTenkey IsNot Nothing Then
            ' Sub-windows are closed before the save and the modal child, so none of them stays
            ' open behind the hidden form.
            _ComTenkey.Close()
        End If
        If _JidoBunrei IsNot Nothing Then
            'フォームが表示中かをチェックするとエラーとなる為、他フォームから閉じる事ができない
            _JidoBunrei.Close()
            ' The field is cleared after Close, so on the next click this If finds no sub-window
            ' and skips the Close.
            _JidoBunrei = Nothing
        End If
        If _DotokuAyumi IsNot Nothing Then
            ' The moral-education sub-window is handled like the one above: it is closed and its
            ' reference is dropped.
            _DotokuAyumi.Close()
            _DotokuAyumi = Nothing
        End If

        '再表示処理
        If Me.ProcExecute() = True Then
            ' This code runs only when ProcExecute returns True. If it returns False, no child
            ' opens and the form stays visible and unchanged.
            Me.AllClearUndoRedo()
            ' The form stays hidden while the child dialog runs. Me.Show near the end makes it
            ' visible again after the reload.
            Me.Hide()
            ' The case is chosen by comparing the sender's Name with the Name of each button
            ' field. Only one branch runs, and the reload after End Select runs for all of them.
            Select Case CType(sender, ComControl.ComHimaButton).Name
                Case btnAllInputGak.Name
                    ' Using disposes the child form as soon as ShowDialog returns, so each click
                    ' gets a new instance.
                    Using frm As New F_AyumiL
                        frm.C_TCN = C_TCN      'TCNのセット
                        frm.C_CL = C_CL        'CLのセット
                        frm.ExecMode = F_AyumiL.起動モード.通知表
                        ' ShowDialog blocks here until the child closes. GetWindow() is passed as
                        ' its owner.
                        frm.ShowDialog(GetWindow())
                    End Using
                    If G_Gaki = 9 Then
                        '５・６学期は１（前期）に戻して再表示
                        G_Gaki = 1
                        Try
                            ' _LoadFlag is raised while the combo is set from code. The Finally
                            ' clears it even if setting SelectedValue throws.
                            _LoadFlag = True
                            Me.cmbGaki.SelectedValue = G_Gaki
                        Finally
                            _LoadFlag = False
                        End Try
                    End If
                Case btnAllInputSei.Name
                    ' This branch does the same as the branch above but with the seikatsu list
                    ' form, and it does not set ExecMode.
                    Using frm As New F_AyumiSeikatsuL
                        frm.C_TCN = C_TCN      'TCNのセット
                        frm.C_CL = C_CL        'CLのセット
                        frm.ShowDialog(GetWindow())
                    End Using
                    ' The same term rule applies here: a G_Gaki of 9 becomes 1 before the combo is
                    ' updated.
                    If G_Gaki = 9 Then
                        '５・６学期は１（前期）に戻して再表示
                        G_Gaki = 1
                        Try
                            _LoadFlag = True
                            Me.cmbGaki.SelectedValue = G_Gaki
                        Finally
                            _LoadFlag = False
                        End Try
                    End If
                ' Branches from here on (except Sin, Fur and the daily, monthly and per-category
                ' attendance cases) pass the preview state to the child and read it back, so the
                ' preview keeps its place across dialogs.
                Case btnAllInputTok.Name
                    'イメージプレビューのサイズとかを参照 
                    Using frm As New PRJ_JidouKatsudo.F_AYUMI_SOUGOU
                        frm.ExecMode = PRJ_JidouKatsudo.F_AYUMI_SOUGOU.起動モード.特記すべき
                        frm.C_TCN = C_TCN       'TCNのセット
                        frm.C_CL = C_CL         'CLのセット

                        ' The current preview flag, move setting and screen position go in before
                        ' ShowDialog. The child may change any of them.
                        frm.Preview = _Preview
                        frm.PreviewMove = _ImagePreview.PreviewMove
                        frm.PreviewX = _ImagePreview.Location.X
                        frm.PreviewY = _ImagePreview.Location.Y

                        frm.ShowDialog(GetWindow())

                        ' The values are read back after ShowDialog but before Using disposes the
                        ' form, so the child's final settings are kept.
                        _Preview = frm.Preview
                        _ImagePreview.PreviewMove = frm.PreviewMove
                        ' Point needs Integer coordinates, so the child's PreviewX and PreviewY
                        ' are converted with Convert.ToInt32.
                        _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))

                    End Using
                Case btnAllInputSyu.Name
                    ' _Syuseki picks one of four attendance forms: 0 daily, 1 monthly, 2 days per
                    ' attendance kind, 3 absence days. Any other value opens nothing, but the
                    ' reload below still runs.
                    Select Case _Syuseki
                        Case 0 '日単位
                            ' The daily, monthly and per-category attendance forms take only the
                            ' mode, C_TCN and C_CL. They get no preview state.
                            Using frm As New PRJ_JidouKatsudo.F_SYUKETSU_S
                                frm.ExecMode = PRJ_JidouKatsudo.F_SYUKETSU_S.起動モード.通知表
                                frm.C_TCN = C_TCN       'TCNのセット
                                frm.C_CL = C_CL         'CLのセット
                                frm.ShowDialog(GetWindow())
                            End Using
                        Case 1 '月単位
                            Using frm As New PRJ_JidouKatsudo.F_SYUKETSU_M
                                frm.ExecMode = PRJ_JidouKatsudo.F_SYUKETSU_M.起動モード.通知表
                                frm.C_TCN = C_TCN       'TCNのセット
                                frm.C_CL = C_CL         'CLのセット
                                frm.ShowDialog(GetWindow())
                            End Using
                        Case 2 '出欠別日数
                            Using frm As New PRJ_JidouKatsudo.F_SYUKETSU_D
                                frm.ExecMode = PRJ_JidouKatsudo.F_SYUKETSU_D.起動モード.通知表
                                frm.C_TCN = C_TCN       'TCNのセット
                                frm.C_CL = C_CL         'CLのセット
                                frm.ShowDialog(GetWindow())
                            End Using
                        Case 3 '欠席日数
                            ' Only this attendance case exchanges preview state and checks
                            ' ClassReload after the dialog.
                            Using frm As New PRJ_JidouKatsudo.F_SYUKETSU_BO
                                frm.ExecMode = PRJ_JidouKatsudo.F_SYUKETSU_BO.起動モード.通知表
                                frm.C_TCN = C_TCN       'TCNのセット
                                frm.C_CL = C_CL         'CLのセット

                                frm.Preview = _Preview
                                frm.PreviewMove = _ImagePreview.PreviewMove
                                frm.PreviewX = _ImagePreview.Location.X
                                frm.PreviewY = _ImagePreview.Location.Y
                                'フォームに行くときのサイズを参照してサイズを変更 

                                frm.ShowDialog(GetWindow())

                                _Preview = frm.Preview
                                _ImagePreview.PreviewMove = frm.PreviewMove
                                _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))

                                ' When the child sets ClassReload, G_Manager's info list and its
                                ' three attendance lists (M, S, D) are replaced with the ones held
                                ' by C_CL, so both refer to the same data.
                                If frm.ClassReload Then
                                    G_Manager.P_JD_INFO = C_CL.L_JD_INFO
                                    G_Manager.P_JD_SYUSSEKI_M = C_CL.L_JD_SYUSSEKI_M
                                    G_Manager.P_JD_SYUSSEKI_S = C_CL.L_JD_SYUSSEKI_S
                                    G_Manager.P_JD_SYUSSEKI_D = C_CL.L_JD_SYUSSEKI_D
                                End If
                            End Using
                    End Select
                ' The attendance remarks form gets the same preview round trip as the Tok branch.
                Case btnAllInputSbk.Name
                    Using frm As New PRJ_JidouKatsudo.F_SYUKETSU_BIKO
                        frm.ExecMode = PRJ_JidouKatsudo.F_SYUKETSU_BIKO.起動モード.通知表
                        frm.C_TCN = C_TCN       'TCNのセット
                        frm.C_CL = C_CL         'CLのセット

                        frm.Preview = _Preview
                        frm.PreviewMove = _ImagePreview.PreviewMove
                        frm.PreviewX = _ImagePreview.Location.X
                        frm.PreviewY = _ImagePreview.Location.Y
                        'フォームに行くときのサイズを参照してサイズを変更 

                        frm.ShowDialog(GetWindow())

                        _Preview = frm.Preview
                        _ImagePreview.PreviewMove = frm.PreviewMove
                        _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))
                    End Using
                Case btnAllInputSou.Name
                    ' The general-study list form uses KidoModeKbn instead of ExecMode to select
                    ' the report-card mode.
                    Using frm As New PRJ_Sougou.F_SougouL
                        '印刷する画面が通知表の場合起動モード変更
                        frm.KidoModeKbn = PRJ_Sougou.F_SougouL.KidoMode.通知表
                        frm.C_TCN = C_TCN       'TCNのセット
                        frm.C_CL = C_CL         'CLのセット
                        frm.Preview = _Preview
                        frm.PreviewMove = _ImagePreview.PreviewMove
                        frm.PreviewX = _ImagePreview.Location.X
                        frm.PreviewY = _ImagePreview.Location.Y
                        'フォームに行くときのサイズを参照してサイズを変更 

                        frm.ShowDialog(GetWindow())
                        _Preview = frm.Preview
                        _ImagePreview.PreviewMove = frm.PreviewMove
                        _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))
                    End Using
                Case btnAllInputGai.Name
                    ' Select Case True runs the first radio button that is checked. If neither
                    ' rdbGaiInput1 nor rdbGaiInput2 is checked, no form opens.
                    Select Case True
                        Case rdbGaiInput1.Checked       '一覧表
                            Using frm As New PRJ_English.F_EnglishL
                                '印刷する画面が通知表の場合起動モード変更
                                frm.KidoModeKbn = PRJ_English.F_EnglishL.KidoMode.通知表
                                frm.C_TCN = C_TCN       'TCNのセット
                                frm.C_CL = C_CL         'CLのセット
                                frm.Preview = _Preview
                                frm.PreviewMove = _ImagePreview.PreviewMove
                                frm.PreviewX = _ImagePreview.Location.X
                                frm.PreviewY = _ImagePreview.Location.Y
                                'フォームに行くときのサイズを参照してサイズを変更 

                                frm.ShowDialog(GetWindow())
                                _Preview = frm.Preview
                                _ImagePreview.PreviewMove = frm.PreviewMove
                                _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))
                            End Using
                        Case rdbGaiInput2.Checked       '所見一覧
                            ' F_SyokenIchiran is reused for several buttons. Only its ExecMode
                            ' differs: here foreign-language activity, and below the general,
                            ' moral, special-support, exchange-class, spare-item, learning and
                            ' family modes.
                            Using frm As New F_SyokenIchiran
                                frm.ExecMode = F_SyokenIchiran.起動モード.外国語活動
                                frm.C_TCN = C_TCN       'TCNのセット
                                frm.C_CL = C_CL         'CLのセット
                                frm.Preview = _Preview
                                frm.PreviewMove = _ImagePreview.PreviewMove
                                frm.PreviewX = _ImagePreview.Location.X
                                frm.PreviewY = _ImagePreview.Location.Y
                                'フォームに行くときのサイズを参照してサイズを変更 

                                frm.ShowDialog(GetWindow())
                                _Preview = frm.Preview
                                _ImagePreview.PreviewMove = frm.PreviewMove
                                _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))
                            End Using
                    End Select
                Case btnAllInputSkn.Name
                    Using frm As New F_SyokenIchiran
                        ' This is the general-remarks mode of the shared list form, with the full
                        ' preview round trip.
                        frm.ExecMode = F_SyokenIchiran.起動モード.総合所見
                        frm.C_TCN = C_TCN       'TCNのセット
                        frm.C_CL = C_CL         'CLのセット
                        frm.Preview = _Preview
                        frm.PreviewMove = _ImagePreview.PreviewMove
                        frm.PreviewX = _ImagePreview.Location.X
                        frm.PreviewY = _ImagePreview.Location.Y

                        frm.ShowDialog(GetWindow())
                        _Preview = frm.Preview
                        _ImagePreview.PreviewMove = frm.PreviewMove
                        _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))
                    End Using
                Case btnAllInputDtk.Name
                    Using frm As New F_SyokenIchiran
                        ' This is the moral-education mode of the same list form.
                        frm.ExecMode = F_SyokenIchiran.起動モード.道徳
                        frm.C_TCN = C_TCN       'TCNのセット
                        frm.C_CL = C_CL         'CLのセット
                        frm.Preview = _Preview
                        frm.PreviewMove = _ImagePreview.PreviewMove
                        frm.PreviewX = _ImagePreview.Location.X
                        frm.PreviewY = _ImagePreview.Location.Y

                        frm.ShowDialog(GetWindow())
                        _Preview = frm.Preview
                        _ImagePreview.PreviewMove = frm.PreviewMove
                        _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))
                    End Using
                Case btnAllInputTks.Name
                    Using frm As New F_SyokenIchiran
                        ' This is the special-support mode of the list form.
                        frm.ExecMode = F_SyokenIchiran.起動モード.特別支援
                        frm.C_TCN = C_TCN       'TCNのセット
                        frm.C_CL = C_CL         'CLのセット
                        frm.Preview = _Preview
                        frm.PreviewMove = _ImagePreview.PreviewMove
                        frm.PreviewX = _ImagePreview.Location.X
                        frm.PreviewY = _ImagePreview.Location.Y

                        frm.ShowDialog(GetWindow())
                        _Preview = frm.Preview
                        _ImagePreview.PreviewMove = frm.PreviewMove
                        _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))
                    End Using
                Case btnAllInputKou.Name
                    Using frm As New F_SyokenIchiran
                        ' This is the exchange-class remarks mode of the list form.
                        frm.ExecMode = F_SyokenIchiran.起動モード.交流級所見
                        frm.C_TCN = C_TCN       'TCNのセット
                        frm.C_CL = C_CL         'CLのセット
                        frm.Preview = _Preview
                        frm.PreviewMove = _ImagePreview.PreviewMove
                        frm.PreviewX = _ImagePreview.Location.X
                        frm.PreviewY = _ImagePreview.Location.Y

                        frm.ShowDialog(GetWindow())
                        _Preview = frm.Preview
                        _ImagePreview.PreviewMove = frm.PreviewMove
                        _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))
                    End Using
                Case btnAllInputYobS.Name
                    ' F_YobiS gets its preview state before C_TCN and C_CL, and returns it the
                    ' same way as the other branches.
                    Using frm As New F_YobiS
                        frm.Preview = _Preview
                        frm.PreviewMove = _ImagePreview.PreviewMove
                        'フォームに行くときのサイズを参照してサイズを変更 
                        frm.PreviewX = _ImagePreview.Location.X
                        frm.PreviewY = _ImagePreview.Location.Y

                        frm.C_TCN = C_TCN       'TCNのセット
                        frm.C_CL = C_CL         'CLのセット

                        frm.ShowDialog(GetWindow())

                        _Preview = frm.Preview
                        _ImagePreview.PreviewMove = frm.PreviewMove
                        'フォームに行くときのサイズを参照してサイズを変更 
                        _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))
                    End Using
                Case btnAllInputYobL.Name
                    Using frm As New F_SyokenIchiran
                        ' The spare-item mode also needs YOBINO, which is set from the radio
                        ' buttons below.
                        frm.ExecMode = F_SyokenIchiran.起動モード.予備項目
                        ' rdbYobi11 to rdbYobi20 are searched through all nested containers.
                        ' Find(...)(0) throws if a name is not found. Every checked button
                        ' overwrites YOBINO, so the highest checked number wins. For example, with
                        ' rdbYobi13 checked, YOBINO becomes 13. If none is checked, YOBINO is not
                        ' set.
                        For YOBINO As Integer = 11 To 20
                            Dim rdb As ComControl.ComRadioButton
                            rdb = Controls.Find("rdbYobi" & YOBINO.ToString, True)(0)
                            If rdb.Checked Then
                                frm.YOBINO = YOBINO
                            End If
                        Next

                        frm.C_TCN = C_TCN       'TCNのセット
                        frm.C_CL = C_CL         'CLのセット

                        frm.Preview = _Preview
                        frm.PreviewMove = _ImagePreview.PreviewMove
                        'フォームに行くときのサイズを参照してサイズを変更 
                        frm.PreviewX = _ImagePreview.Location.X
                        frm.PreviewY = _ImagePreview.Location.Y

                        frm.ShowDialog(GetWindow())

                        _Preview = frm.Preview
                        _ImagePreview.PreviewMove = frm.PreviewMove
                        'フォームに行くときのサイズを参照してサイズを変更 
                        _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))
                    End Using
                Case btnAllInputGks.Name
                    Using frm As New F_SyokenIchiran
                        ' This is the learning-remarks mode of the list form.
                        frm.ExecMode = F_SyokenIchiran.起動モード.学習所見
                        frm.C_TCN = C_TCN       'TCNのセット
                        frm.C_CL = C_CL         'CLのセット
                        frm.Preview = _Preview
                        frm.PreviewMove = _ImagePreview.PreviewMove
                        frm.PreviewX = _ImagePreview.Location.X
                        frm.PreviewY = _ImagePreview.Location.Y

                        frm.ShowDialog(GetWindow())
                        _Preview = frm.Preview
                        _ImagePreview.PreviewMove = frm.PreviewMove
                        _ImagePreview.Location = New Point(Convert.ToInt32(frm.PreviewX), Convert.ToInt32(frm.PreviewY))
                    End Using
                Case btnAllInputSin.Name
                    ' The body or health bulk form takes only the mode, C_TCN and C_CL, with no
                    ' preview state.
                    Using frm As New PRJ_JidouBody.F_Ikkatsu
                        frm.ExecMode = PRJ_JidouBody.F_Ikkatsu.起動モード.通知表
                        frm.C_TCN = C_TCN       'TCNのセット
                        frm.C_CL = C_CL         'CLのセット
                        frm.ShowDialog(GetWindow())
                    End Using
                Case btnAllInputFur.Name
                    Using frm As New F_SyokenIchiran
                        frm.ExecMode = F_SyokenIchiran.起動モード.家庭情報
                        frm.C_TCN = C_TCN       'TCNのセット
                        frm.C_CL = C_CL         'CLのセット
                        ' The family-information list opens with the preview off, and nothing is
                        ' read back. _Preview and the preview position stay as they were.
                        frm.Preview = False
                        frm.ShowDialog(GetWindow)
                    End Using
            End Select
            ' Undo/redo is cleared again after the child, because the reload below replaces what
            ' the form shows.
            Me.AllClearUndoRedo()
            Try
                '各種の起動後に再表示する
                _LoadFlag = True
                ' The current class is saved before cmbClass is moved to G_ClassId. The comparison
                ' below can then tell whether the child changed the global class.
                Dim OldClass As String = Me.cmbClass.SelectedValue
                Me.cmbClass.SelectedValue = G_ClassId
                Me.cmbGaki.SelectedValue = G_Gaki
                ' ChangeGaki is run for the term that was just placed in cmbGaki, together with
                ' C_TCN.
                ChangeGaki(G_Gaki, C_TCN)
                ' The EXCEL button is allowed only for a homeroom (担任) teacher, and only if
                ' CheckExcelExist finds a file for _SyoshikiMei with the current grade and term.
                ' For any other teacher kind it is False.
                If G_TeacherKbn = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.担任) Then
                    EXCELボタン = CheckExcelExist(_SyoshikiMei, G_Nen, G_Gaki)
                Else
                    EXCELボタン = False
                End If
                SetTitle()
                ' The pupil list, auto-grade flags and class info are rebuilt only when the class
                ' changed. For example, with OldClass "A" and G_ClassId "B", all three run. With
                ' the same value, they are skipped.
                If Me.cmbClass.SelectedValue <> OldClass Then
                    SetListJido()
                    ' clsGakusyuYosu gets the shared DB, system and table objects from
                    ' ComDB.DBGlobal, plus C_TCN and C_CL and the report-card paste mode, before
                    ' CalcHyoteiAutoFlg runs.
                    Dim GakusyuYosu As New clsGakusyuYosu
                    GakusyuYosu.C_DB = ComDB.DBGlobal.G_DB               'データベースクラス
                    GakusyuYosu.C_SY = ComDB.DBGlobal.G_SY               'システムクラス
                    GakusyuYosu.C_TC = ComDB.DBGlobal.G_TC               'テーブルクラス(変換用)
                    GakusyuYosu.C_TCN = C_TCN      'TCNのセット
                    GakusyuYosu.C_CL = C_CL        'CLのセット
                    GakusyuYosu.PasteExecMode = F_AyumiPaste1.起動モード.通知表
                    GakusyuYosu.CalcHyoteiAutoFlg()
                    SetClassInfo(C_CL)
                End If
                ' ProcSearch runs on every path with the F5 reason, whether or not the class
                ' changed.
                Call ProcSearch(ComControl.ComHimaFormB.画面表示理由.F5処理, Nothing) 'DBは絶対更新されている為リロード処理
            Finally
                ' Clearing _LoadFlag in Finally keeps it from staying raised when the reload
                ' throws.
                _LoadFlag = False
            End Try
            ' The form becomes visible again only after the reload. Then the Excel print buttons
            ' are arranged and the special-support settings are applied, in that order.
            Me.Show()

            Me.ArrangeExcelPrintButton()

            '特別支援用
            SetTokubetuSien()
        End If
    End Sub

End Class
