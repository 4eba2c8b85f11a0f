' Runs a dialog where the user picks what to paste: the evaluation source (test, or supplementary
' record), the target children, a subject, and which viewpoint (観点) items to include. The caller
' sets C_TCN, ExecMode and HojoHyokaFlg before the form loads. Form_Load calls ProcInit, which
' fills the subject combo and sets the captions for the mode. ProcInit then calls
' ControlSubjectCd, which rebuilds the eleven checkboxes chkKantenCd0 to chkKantenCd10 and
' chkTangenCd for the selected subject, and does so again on every later combo change. On OK,
' ProcExecute validates the input and copies the choices into _Hyoka, _Jido, _SubjectCd and
' _KantenCd, which the caller reads through the read-only properties. Subject codes -1, -4 and -2
' are combo entries covering several subjects, and they skip per-viewpoint selection.
Imports ComTeacher
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlGlobals
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal

Public Class F_AyumiPaste1
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>起動モード列挙体</summary>
    Public Enum 起動モード
        ''' <summary>通知表</summary>
        通知表
        ''' <summary>通知表一覧</summary>
        通知表一覧表
        ''' <summary>指導要録</summary>
        指導要録
        ''' <summary>指導要録一覧表</summary>
        指導要録一覧表
        ''' <summary>校務連携</summary>
        校務連携一覧表
    End Enum
    ''' <summary>評価列挙体</summary>
    Public Enum 評価
        ''' <summary>テストの評価</summary>
        テスト
        ''' <summary>テストと補助簿の評価</summary>
        補助簿
    End Enum
    ''' <summary>児童選択列挙体</summary>
    Public Enum 児童
        ''' <summary>現在選択中の児童</summary>
        選択中
        ''' <summary>全児童</summary>
        全児童
    End Enum

    ''' <summary>利用可能な DB セット</summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property C_TCN As ComTeacher.TCN = Nothing
    ''' <summary>起動モードプロパティ</summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property ExecMode As 起動モード
        Set(ByVal Value As 起動モード)
            ' Must be set before the form loads, because ProcInit and ControlSubjectCd branch on
            ' _ExecMode. If it is never set, the form behaves as 通知表.
            _ExecMode = Value
        End Set
    End Property
    Private _ExecMode As 起動モード = 起動モード.通知表
    ''' <summary>補助簿在り無しフラグプロパティ</summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property HojoHyokaFlg As Boolean
        Set(ByVal Value As Boolean)
            ' Only decides the caption ProcInit gives rdbHyoka2. It has no effect on the value
            ' stored in _Hyoka.
            _HojoHyokaFlg = Value
        End Set
    End Property
    Private _HojoHyokaFlg As Boolean = False
    ''' <summary>評価プロパティ</summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property Hyoka As 評価
        Get
            ' Meaningful only after ProcExecute has run. Until then it returns the default テスト.
            Hyoka = _Hyoka
        End Get
    End Property
    Private _Hyoka As 評価 = 評価.テスト
    ''' <summary>児童選択プロパティ</summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property Jido As 児童
        Get
            ' Meaningful only after ProcExecute has run. Until then it returns the default 選択中.
            Jido = _Jido
        End Get
    End Property
    Private _Jido As 児童 = 児童.選択中
    ''' <summary>教科コードプロパティ</summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property SubjectCd As String
        Get
            ' Filled by ProcExecute with CStr of the selected subject code, so the multi-subject
            ' entries come back as "-1", "-4" or "-2".
            SubjectCd = _SubjectCd
        End Get
    End Property
    Private _SubjectCd As String = String.Empty
    ''' <summary>観点コードリストプロパティ</summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property KantenCd As List(Of String)
        Get
            ' Returns the _KantenCd list object itself. It holds the Tag codes of the checked
            ' viewpoint boxes, followed by the _TangenHyoka codes when chkTangenCd is checked.
            ' Nothing is added for the multi-subject entries.
            KantenCd = _KantenCd
        End Get
    End Property
    Private _KantenCd As New List(Of String)

    ''' <summary>
    ''' True only while Form_Load runs. This stops the SelectedIndexChanged raised by
    ''' SetSubjectCombo from calling ControlSubjectCd before ProcInit has set the mode captions;
    ''' ProcInit calls it explicitly at its end instead.
    ''' </summary>
    Private _LoadFlg As Boolean = False
    ''' <summary>
    ''' Viewpoint codes of unit-evaluation items that are displayed (HyojiFlg = 1) and not confirmed
    ''' (KakuteiFlg &lt;&gt; 1). ControlSubjectCd replaces the list on each subject change, and
    ''' ProcExecute appends it to _KantenCd when chkTangenCd is checked.
    ''' </summary>
    Private _TangenHyoka As New List(Of String)

    ''' <summary>
    ''' Pseudo subject codes for the combo entries "all subjects" (-1), "4/5 subjects" (-4) and "2
    ''' subjects" (-2). Each method tests all three together to decide whether per-viewpoint
    ''' handling applies.
    ''' </summary>
    Private ReadOnly _AL_SUBJECT As Integer = -1
    Private ReadOnly _AL_SUBJECT_4 As Integer = -4
    Private ReadOnly _AL_SUBJECT_2 As Integer = -2

    ''' <summary>
    ''' フォームが読み込まれた時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The flag is raised inside Try and cleared in Finally, so it drops even if ProcInit
            ' throws.
            _LoadFlg = True
            '初期処理
            ProcInit()
        Finally
            _LoadFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' 教科選択変更時の処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub cmbSubjectCd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSubjectCd.SelectedIndexChanged
        ' Ignores the change raised while the combo is being filled during load.
        If _LoadFlg Then Return
        ControlSubjectCd()
    End Sub
    ''' <summary>
    ''' 機能ボタンのOKボタンが押されたときの処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean
        '実行処理
        Return ProcExecute()
    End Function

    ''' <summary>
    ''' 入力チェック(実行時)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkInputExecute() As Boolean
        ' Only a single subject needs at least one viewpoint or the unit checkbox ticked; the
        ' multi-subject entries pass straight through.
        Dim cSs As TaldeLix.SY_SUBJECT = CType(cmbSubjectCd.SelectedItem, TaldeLix.SY_SUBJECT)
        If cSs.SubjectCd <> _AL_SUBJECT AndAlso cSs.SubjectCd <> _AL_SUBJECT_4 AndAlso cSs.SubjectCd <> _AL_SUBJECT_2 Then
            Dim flg As Boolean = False

            Dim chk As ComControl.ComCheckBox
            For i As Integer = 0 To 10
                ' Controls.Find with searchAllChildren True also finds boxes nested in panels.
                ' Indexing (0) requires each of the eleven named checkboxes to exist on the form.
                chk = CType(Controls.Find("chkKantenCd" & i.ToString, True)(0), ComControl.ComCheckBox)
                If chk.Checked Then
                    flg = True
                    Exit For
                End If
            Next
            ' The unit-evaluation checkbox on its own also counts as a selection.
            If chkTangenCd.Checked Then flg = True

            If Not flg Then
                ' After the message, focus goes to the first enabled box among chkKantenCd0 to 6.
                ' chkTangenCd is checked afterwards, so it takes focus if enabled. OnOkButton then
                ' receives False.
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.入力項目がありません, "貼り付けする項目")
                For i As Integer = 0 To 6
                    chk = CType(Controls.Find("chkKantenCd" & i.ToString, True)(0), ComControl.ComCheckBox)
                    If chk.Enabled Then
                        chk.Focus()
                        flg = True
                        Exit For
                    End If
                Next
                If chkTangenCd.Enabled Then
                    chkTangenCd.Focus()
                    flg = True
                End If
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcInit()

        ' The combo must be filled first, because ControlSubjectCd at the end of this method reads
        ' cmbSubjectCd.SelectedItem.
        CreateComboBox()

        rdbHyoka1.Checked = True
        ' The list modes (一覧表) force "all children" and disable the single-child radio. The
        ' single-screen modes default to the current child.
        Select Case _ExecMode
            Case 起動モード.通知表
                pnlFnc.Title = "選択した評価を「通知表の評価」に貼り付けます。"
                lblMsg1.Visible = True
                lblMsg2.Text = "(注意)すでに通知表の評価を編集している場合は上書きされます。"
                rdbJido1.Checked = True
            Case 起動モード.通知表一覧表
                pnlFnc.Title = "選択した評価を「通知表の評価」に貼り付けます。"
                lblMsg2.Text = "(注意)すでに通知表の評価を編集している場合は上書きされます。"
                lblMsg1.Visible = True
                rdbJido2.Checked = True
                rdbJido1.Enabled = False
            Case 起動モード.校務連携一覧表
                pnlFnc.Title = "選択した評価を貼り付けます。"
                lblMsg1.Text = "(チェックボックスにチェックが入っている教科・観点には貼り付きません。)"
                lblMsg2.Text = "(注意)すでに評価を編集している場合は上書きされます。"
                lblMsg1.Visible = True
                rdbJido2.Checked = True
                rdbJido1.Enabled = False

                ' Only this mode replaces lblMsg1's text, and it also moves the label 10 pixels
                ' left.
                lblMsg1.Left = lblMsg1.Left - 10

            Case 起動モード.指導要録
                Me.TitleString = "テスト・補助簿の評価の貼り付け"
                pnlFnc.Title = "選択した評価を「指導要録の評価」に貼り付けます。"
                lblMsg2.Text = "(注意)すでに指導要録の評価を編集している場合は上書きされます。"
                lblMsg1.Visible = False
                rdbJido1.Checked = True
            Case 起動モード.指導要録一覧表
                Me.TitleString = "テスト・補助簿の評価の貼り付け"
                pnlFnc.Title = "選択した評価を「指導要録の評価」に貼り付けます。"
                lblMsg2.Text = "(注意)すでに指導要録の評価を編集している場合は上書きされます。"
                lblMsg1.Visible = False
                rdbJido2.Checked = True
                rdbJido1.Enabled = False

        End Select

        ' The second evaluation option is captioned differently depending on HojoHyokaFlg.
        If _HojoHyokaFlg Then
            rdbHyoka2.Text = "テスト＋補助簿の評価"
        Else
            rdbHyoka2.Text = "補助簿の評価"
        End If

        ' Builds the checkboxes for the combo's first entry, which SetSubjectCombo selected.
        ControlSubjectCd()
    End Sub

    ''' <summary>
    ''' 実行処理(更新処理)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ProcExecute() As Boolean

        ' Nothing is stored when validation fails, so the properties keep their earlier values.
        If Not checkInputExecute() Then
            Return False
        End If

        Dim cSs As TaldeLix.SY_SUBJECT = CType(cmbSubjectCd.SelectedItem, TaldeLix.SY_SUBJECT)

        ' Select Case True takes the first radio that is checked. If neither is checked, _Hyoka
        ' keeps its previous value.
        Select Case True
            Case rdbHyoka1.Checked : _Hyoka = 評価.テスト
            Case rdbHyoka2.Checked : _Hyoka = 評価.補助簿
        End Select
        Select Case True
            Case rdbJido1.Checked : _Jido = 児童.選択中
            Case rdbJido2.Checked : _Jido = 児童.全児童
        End Select

        _SubjectCd = CStr(cSs.SubjectCd)
        ' Viewpoint codes are collected only for a single subject.
        If cSs.SubjectCd <> _AL_SUBJECT AndAlso cSs.SubjectCd <> _AL_SUBJECT_4 AndAlso cSs.SubjectCd <> _AL_SUBJECT_2 Then
            Dim chk As ComControl.ComCheckBox
            For i As Integer = 0 To 10
                chk = CType(Controls.Find("chkKantenCd" & i.ToString, True)(0), ComControl.ComCheckBox)
                If chk.Checked Then
                    ' Tag holds the viewpoint code that ControlSubjectCd assigned. Boxes that
                    ' stayed hidden are unchecked and are skipped.
                    _KantenCd.Add(chk.Tag.ToString)
                End If
            Next

            If chkTangenCd.Checked Then
                For Each c As String In _TangenHyoka
                    _KantenCd.Add(c)
                Next
            End If

        End If

        Return True
    End Function

    ''' <summary>
    ''' コンボボックスの作成、初期値設定。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateComboBox()
        SetSubjectCombo(cmbSubjectCd)
    End Sub

    ''' <summary>
    ''' 教科コンボボックスの設定。
    ''' </summary>
    ''' <param name="cmbObj"></param>
    ''' <remarks></remarks>
    Private Sub SetSubjectCombo(ByVal cmbObj As ComControl.ComClassicComboBox)

        ' The teacher category is compared as strings. Non-homeroom teachers get "全教科" plus, where
        ' the grade uses the subjects, the 4/5-subject and 2-subject entries. Homeroom teachers
        ' get only "担当全教科", also coded -1.
        If G_TeacherKbn.ToString <> ToID(先生区分.級担任) Then
            Dim cSs As New TaldeLix.SY_SUBJECT
            '全科目
            cSs.SubjectCd = _AL_SUBJECT
            cSs.SubjectNm = "全教科"
            cmbSubjectCd.Items.Add(cSs)
            '４教科・５教科選択項目の追加
            If clsUtil.CheckUseSubject(G_Nen, _
                                       ToID(ComShare.CS.clsCst.教科コード.国語)) OrElse
               clsUtil.CheckUseSubject(G_Nen, _
                                       ToID(ComShare.CS.clsCst.教科コード.社会)) OrElse
               clsUtil.CheckUseSubject(G_Nen, _
                                       ToID(ComShare.CS.clsCst.教科コード.算数)) OrElse
               clsUtil.CheckUseSubject(G_Nen, _
                                       ToID(ComShare.CS.clsCst.教科コード.理科)) Then
                Dim cSs4l As New TaldeLix.SY_SUBJECT
                ' Example: with G_Nen 5 or 6 the entry reads "5教科", and with G_Nen 3 it reads
                ' "4教科". Both carry code -4, so the label is the only difference.
                If G_Nen >= 5 Then
                    cSs4l.SubjectCd = _AL_SUBJECT_4
                    cSs4l.SubjectNm = "5教科(国社算理外)"
                Else
                    cSs4l.SubjectCd = _AL_SUBJECT_4
                    cSs4l.SubjectNm = "4教科(国社算理)"
                End If
                cmbSubjectCd.Items.Add(cSs4l)
            End If
            ' The 2-subject entry appears when the grade uses Japanese or arithmetic.
            If clsUtil.CheckUseSubject(G_Nen, _
                                       ToID(ComShare.CS.clsCst.教科コード.国語)) OrElse
               clsUtil.CheckUseSubject(G_Nen, _
                                       ToID(ComShare.CS.clsCst.教科コード.算数)) Then
                '２教科選択項目の追加
                Dim cSs2l As New TaldeLix.SY_SUBJECT
                cSs2l.SubjectCd = _AL_SUBJECT_2
                cSs2l.SubjectNm = "2教科(国算)"
                cmbSubjectCd.Items.Add(cSs2l)
            End If
        Else
            Dim cSsAll As New TaldeLix.SY_SUBJECT
            '担任全科目
            cSsAll.SubjectCd = _AL_SUBJECT
            cSsAll.SubjectNm = "担当全教科"
            cmbSubjectCd.Items.Add(cSsAll)

        End If

        ' Real subjects follow the aggregate entries. For a homeroom teacher, subjects for which
        ' CheckSenkaSubject returns False for the grade are left out.
        For Each cSs As TaldeLix.SY_SUBJECT In G_SY.L_SY_SUBJECT.GetTestSubject(False, G_Nen)
            ' 担任時、選択不能科目
            If G_TeacherKbn.ToString = ToID(先生区分.級担任) AndAlso Not G_TC.CheckSenkaSubject(G_Nen, cSs.SubjectCd) Then Continue For
            cmbSubjectCd.Items.Add(cSs)
        Next
        ' Index 0 is always an aggregate entry, since both branches add one before the real
        ' subjects. During load, the change event this raises is ignored.
        cmbSubjectCd.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' 教科コード切り替え時の画面の状態制御処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlSubjectCd()
        Dim chk As ComControl.ComCheckBox

        ' Every box is reset, with empty text and Tag, so nothing from the previously selected
        ' subject survives the switch.
        lblAllKanten.Visible = False

        For i As Integer = 0 To 10
            chk = CType(Controls.Find("chkKantenCd" & i.ToString, True)(0), ComControl.ComCheckBox)
            chk.Text = String.Empty
            chk.Visible = False
            chk.Checked = False
            chk.Enabled = False
            chk.Tag = String.Empty
        Next
        chkTangenCd.Checked = False
        chkTangenCd.Visible = False
        chkTangenCd.Enabled = False
        chkTangenCd.Tag = String.Empty
        ' A fresh list is assigned, so unit codes from the previous subject are dropped.
        _TangenHyoka = New List(Of String)

        'ComboBoxで選んでいる教科コードを取得
        Dim cSs As TaldeLix.SY_SUBJECT = CType(cmbSubjectCd.SelectedItem, TaldeLix.SY_SUBJECT)

        ' For the multi-subject entries, only lblAllKanten is shown and every checkbox stays
        ' hidden. The unit loops below run through FindList without a subject code, so they cover
        ' every subject of the period.
        If cSs.SubjectCd = _AL_SUBJECT OrElse
                cSs.SubjectCd = _AL_SUBJECT_4 OrElse
                cSs.SubjectCd = _AL_SUBJECT_2 Then
            lblAllKanten.Visible = True

            Dim tangenIkouHyouka As Boolean = False
            Dim tangenSenkiFlg As Boolean = False
            Dim GakuNen As Integer = -1
            If _ExecMode = 起動モード.通知表 OrElse
                _ExecMode = 起動モード.通知表一覧表 Then
                ' Notification modes look up records by GetSyoshikiGaki, while the 校務連携 mode uses
                ' G_Gaki directly.
                GakuNen = GetSyoshikiGaki(EnumPage.ECO)
            End If
            Select Case _ExecMode
                Case 起動モード.通知表, 起動モード.通知表一覧表
                    Dim tcnGy As TC_GAKUSYU_YOSU_SAVE
                    For Each tcnGy In C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(GakuNen)
                        If clsUtil.Is単元評価観点(tcnGy.KantenCd) Then
                            If tcnGy.HyojiFlg = 1 Then
                                tangenIkouHyouka = True
                                If tcnGy.KakuteiFlg <> 1 Then
                                    _TangenHyoka.Add(CStr(tcnGy.KantenCd))
                                    tangenSenkiFlg = True
                                End If
                            End If
                        End If
                    Next
                Case 起動モード.校務連携一覧表
                    Dim KoumuTangenHyouka As TC_GAKUSYU_YOSU_SAVE
                    For Each KoumuTangenHyouka In C_TCN.L_TC_GAKUSYU_YOSU_KOUMU.FindList(G_Gaki)
                        If clsUtil.Is単元評価観点(KoumuTangenHyouka.KantenCd) Then
                            If KoumuTangenHyouka.HyojiFlg = 1 Then
                                tangenIkouHyouka = True
                                If KoumuTangenHyouka.KakuteiFlg <> 1 Then
                                    _TangenHyoka.Add(CStr(KoumuTangenHyouka.KantenCd))
                                    tangenSenkiFlg = True
                                End If
                            End If
                        End If
                    Next
                Case 起動モード.指導要録, 起動モード.指導要録一覧表
            End Select

            ' Leaves before the per-viewpoint setup that only a single subject needs.
            Exit Sub
        End If

        Select Case _ExecMode
            Case 起動モード.通知表, 起動モード.通知表一覧表, 起動モード.校務連携一覧表
                'ComboBoxで選んでいる教科コードに同一教科の観点コードを回す
                'checkboxの教科コード,観点コードに設定し表示可にする
                Dim GakuNen As Integer = -1
                If _ExecMode = 起動モード.通知表 OrElse
                    _ExecMode = 起動モード.通知表一覧表 Then
                    GakuNen = GetSyoshikiGaki(EnumPage.ECO)
                End If
                Dim j As Integer = 0
                ' j maps the nth viewpoint to chkKantenCd j, so this relies on the subject having
                ' at most eleven viewpoints.
                For Each syscc As TaldeLix.SY_KANTEN In G_SY.L_SY_KANTEN.GetKantenRyoikiEx(cSs.SubjectCd, True)
                    chk = CType(Controls.Find("chkKantenCd" & j.ToString, True)(0), ComControl.ComCheckBox)

                    Dim tcnKanten As TC_GAKUSYU_YOSU_SAVE = Nothing
                    Select Case _ExecMode
                        Case 起動モード.通知表, 起動モード.通知表一覧表
                            tcnKanten = C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindData(GakuNen, cSs.SubjectCd, syscc.KantenCd)
                        Case 起動モード.校務連携一覧表
                            tcnKanten = C_TCN.L_TC_GAKUSYU_YOSU_KOUMU.FindData(G_Gaki, cSs.SubjectCd, syscc.KantenCd)
                    End Select

                    ' A saved record that has a teacher id supplies its own viewpoint name.
                    ' Otherwise the master name from G_SY is shown.
                    If Not String.IsNullOrEmpty(tcnKanten.TeacherId) Then
                        chk.Text = tcnKanten.KantenNm
                    Else
                        chk.Text = syscc.KantenNm
                    End If
                    chk.Visible = True
                    ' A box starts checked and usable only when the saved record has a teacher id,
                    ' is displayed (HyojiFlg = 1) and is not confirmed. Example: displayed but
                    ' KakuteiFlg = 1 gives a visible, unchecked, disabled box.
                    If Not String.IsNullOrEmpty(tcnKanten.TeacherId) AndAlso
                            tcnKanten.HyojiFlg = 1 AndAlso
                            tcnKanten.KakuteiFlg <> 1 Then
                        chk.Checked = True
                        chk.Enabled = True
                    Else
                        chk.Checked = False
                        chk.Enabled = False
                    End If
                    ' ProcExecute reads this Tag as the viewpoint code to paste.
                    chk.Tag = syscc.KantenCd.ToString
                    j += 1
                Next

                '単元以降評価観点存在確認
                Dim tangenIkouHyouka As Boolean = False
                Dim tangenSenkiFlg As Boolean = False
                Select Case _ExecMode
                    Case 起動モード.通知表, 起動モード.通知表一覧表
                        Dim tcnGy As TC_GAKUSYU_YOSU_SAVE
                        For Each tcnGy In C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(GakuNen, cSs.SubjectCd)
                            If clsUtil.Is単元評価観点(tcnGy.KantenCd) Then
                                If tcnGy.HyojiFlg = 1 Then
                                    tangenIkouHyouka = True
                                    If tcnGy.KakuteiFlg <> 1 Then
                                        _TangenHyoka.Add(CStr(tcnGy.KantenCd))
                                        tangenSenkiFlg = True
                                    End If
                                End If
                            End If
                        Next
                    Case 起動モード.校務連携一覧表
                        Dim KoumuTangenHyouka As TC_GAKUSYU_YOSU_SAVE
                        For Each KoumuTangenHyouka In C_TCN.L_TC_GAKUSYU_YOSU_KOUMU.FindList(G_Gaki, cSs.SubjectCd)
                            If clsUtil.Is単元評価観点(KoumuTangenHyouka.KantenCd) Then
                                If KoumuTangenHyouka.HyojiFlg = 1 Then
                                    tangenIkouHyouka = True
                                    If KoumuTangenHyouka.KakuteiFlg <> 1 Then
                                        _TangenHyoka.Add(CStr(KoumuTangenHyouka.KantenCd))
                                        tangenSenkiFlg = True
                                    End If
                                End If
                            End If
                        Next
                End Select

                ' The unit checkbox appears when any unit item is displayed. It is pre-checked and
                ' enabled only if at least one of those items is unconfirmed. Example: two
                ' displayed unit items, both confirmed, give a visible, unchecked, disabled box
                ' and an empty _TangenHyoka.
                If tangenIkouHyouka Then
                    chkTangenCd.Visible = True
                    chkTangenCd.Checked = tangenSenkiFlg
                    chkTangenCd.Enabled = tangenSenkiFlg
                End If


            Case 起動モード.指導要録, 起動モード.指導要録一覧表
                'ComboBoxで選んでいる教科コードに同一教科の観点コードを回す
                'checkboxの教科コード,観点コードに設定し表示可にする
                Dim j As Integer = 0
                ' For the 指導要録 modes, every viewpoint from GetKantenRyoiki is shown checked and
                ' enabled with no saved-record lookup, and the unit checkbox stays hidden.
                For Each syscc As TaldeLix.SY_KANTEN In G_SY.L_SY_KANTEN.GetKantenRyoiki(cSs.SubjectCd, False)
                    chk = CType(Controls.Find("chkKantenCd" & j.ToString, True)(0), ComControl.ComCheckBox)
                    chk.Text = syscc.KantenNm
                    chk.Visible = True
                    chk.Checked = True
                    chk.Enabled = True
                    chk.Tag = syscc.KantenCd.ToString
                    j += 1
                Next
        End Select

    End Sub

    ''' <summary>
    ''' 適用学年取得
    ''' </summary>
    ''' <param name="Page"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSyoshikiGaki(ByVal Page As EnumPage) As Integer

        ' Starts from G_Gaki and returns 1 when the given page's Report for grade G_Nen is
        ' EnumReport.指導. Example: the ECO page with Report 指導 returns 1; any other report keeps
        ' G_Gaki. This form calls it only with ECO.
        GetSyoshikiGaki = G_Gaki

        Select Case Page
            Case EnumPage.HYOSHI
                'G_Page(G_Nen).HYOSHI.Report が EnumReport.指導で０の時は１年生にする
                If G_Page(G_Nen).HYOSHI.Report = EnumReport.指導 Then
                    GetSyoshikiGaki = 1
                End If
            Case EnumPage.ECO
                'G_Page(G_Nen).GAKUSYU.Report が EnumReport.指導で０の時は１年生にする
                If G_Page(G_Nen).GAKUSYU.Report = EnumReport.指導 Then
                    GetSyoshikiGaki = 1
                End If
            Case EnumPage.SEIKATSU
                'G_Page(G_Nen).SEIKATSU.Report が EnumReport.指導で０の時は１年生にする
                If G_Page(G_Nen).SEIKATSU.Report = EnumReport.指導 Then
                    GetSyoshikiGaki = 1
                End If
            Case EnumPage.SYURYOSYO
                'G_Page(G_Nen).SYURYOSYO.Report が EnumReport.指導で０の時は１年生にする
                If G_Page(G_Nen).SYURYOSYO.Report = EnumReport.指導 Then
                    GetSyoshikiGaki = 1
                End If
        End Select
    End Function

End Class
