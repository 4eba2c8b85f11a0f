' Maintains each child's text for the foreign-language activity section, entered per Gaki value 1,
' 2, 3 and 9 either as three columns (txtLearning, txtKanten, txtHyoka) or as one wide column when
' rdbGaiInput2 is checked. ProcSearch lays out the columns and SetEnglishInfo fills them from the
' selected child's C_CL.L_JD_INFO records, while the Validated handlers copy edited text back into
' those records in memory. UpdateJidoInfo writes every JD_INFO record and the chosen layout (print
' default S01, "0" for one column and "1" for three) to the database in one transaction. Closing,
' changing class, changing child and pasting all call it first. A non-modal phrase window held in
' _JidoBunrei is refreshed on field focus, fed back through PasteBunreiText and closed before
' modal work, and _LoadFlag silences the radio and list handlers while the code itself changes
' them.
Option Strict On

Imports ComClass
Imports ComDB
Imports ComDB.Pub
Imports ComDialog
Imports TaldeLix
Imports ComTeacher
Imports ComControl
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare
Imports PRJ_TsutiSakusei


''' <summary>
''' Form for one child at a time; the child list, class data (C_CL) and teacher data (C_TCN) come
''' from the ComHimaFormC base and are passed on to the list-view and phrase forms it opens.
''' </summary>
Public Class F_English
    Inherits ComHimaFormC

#Region "定数・変数定義 ＆ プロパティー"

    '起動モード
    Public Enum KidoMode
        ''' <summary>
        ''' MENU hides the font/count panel and returns to the menu; OTHER shows it, keeps a live
        ''' character count in lblMeyasu and preselects the child given through JidoId.
        ''' </summary>
        MENU = 0     'メニューから直接起動
        OTHER = 9     '他のモジュールより起動
    End Enum

    '起動モード情報
    Private _KidoModeKbn As KidoMode = KidoMode.MENU
    ''' <summary>
    ''' Write-only; set it before the form loads, because ModuleInitialize reads _KidoModeKbn to
    ''' choose icons, buttons and which child to preselect. The constructor resets it to MENU.
    ''' </summary>
    Public WriteOnly Property KidoModeKbn() As KidoMode
        Set(ByVal value As KidoMode)
            _KidoModeKbn = value
        End Set
    End Property

    Private _JidoId As String = String.Empty
    ''' <summary>
    ''' In OTHER mode the caller sets this to choose the child shown first; afterwards it tracks the
    ''' list selection and is refreshed whenever the selected child changes.
    ''' </summary>
    Public Property JidoId() As String
        Get
            Return _JidoId
        End Get
        Set(ByVal value As String)
            _JidoId = value
        End Set
    End Property

    ''' <summary>
    ''' Non-modal phrase window, or Nothing when closed; JidoBunrei_Closed disposes it and clears
    ''' the field, so every other user checks for Nothing before touching it.
    ''' </summary>
    Private WithEvents _JidoBunrei As ComJidoBunrei = Nothing

    Private StyleModel As Object

#End Region

#Region "フォームの処理"
    '-------------------------------------------------------------------------------
    ' フォーム初期処理
    '-------------------------------------------------------------------------------
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _KidoModeKbn = KidoMode.MENU

    End Sub

    '-------------------------------------------------------------------------------
    ' フォームが閉じられようとする時に発生するイベント
    '-------------------------------------------------------------------------------
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' Closes the phrase window before the base closing logic runs so it does not outlive its
        ' owner form.
        If _JidoBunrei IsNot Nothing Then
            _JidoBunrei.Close()
        End If

        MyBase.OnFormClosing(e)
    End Sub

#Region "ボタンイベント"

    '-------------------------------------------------------------------------------
    ' 一覧表ボタン処理
    '-------------------------------------------------------------------------------
    Private Sub btnIchiranhyo_Click(sender As System.Object, e As System.EventArgs) Handles btnIchiranhyo.Click

        'モーダルでない文例集が開いていたら閉じる
        If _JidoBunrei IsNot Nothing Then
            _JidoBunrei.Close()
        End If

        ' Opens the list view (F_EnglishL) modally after storing the current layout choice in
        ' memory, then resynchronises class, child and layout when it returns, since the list view
        ' may have changed them.
        Try
            Dim td1 As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.外国語活動形式()
            ' rdbGaiInput2 maps to S01 "0" and anything else to "1", the same mapping
            ' UpdateJidoInfo and ModuleInitialize use.
            If rdbGaiInput2.Checked Then
                td1.S01 = "0"
            Else
                td1.S01 = "1"
            End If
            DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(td1)

        Finally

        End Try

        ' This form is hidden while the list view runs and shown again at the end; the list view
        ' receives the same class and teacher data and the start mode cast into its own enum.
        Me.Hide()
        Using frm As New F_EnglishL
            frm.C_TCN = C_TCN

            frm.C_CL = C_CL

            '起動モード情報の設定
            frm.KidoModeKbn = CType(Me._KidoModeKbn, F_EnglishL.KidoMode)

            '情報の設定
            frm.ShowDialog(Me)


            'Undo/Redo情報の削除
            Me.AllClearUndoRedo()

            ' G_ClassId may have been changed inside the list view; the combo is moved to it, and
            ' only when the value differs is the child list rebuilt.
            Dim beforeClassId As String = cmbClass.SelectedValue
            cmbClass.SelectedValue = G_ClassId

            If cmbClass.SelectedValue <> beforeClassId Then

                '児童リストを設定
                lstJido.SetListJido(C_CL.L_JD_BASE)

                '発行対象を取り直す
                If C_CL.L_JD_BASE.LIST.Count > 0 Then
                    For Each jddata As ComClass.JD_BASE In C_CL.L_JD_BASE.LIST
                        ' Selects the first child whose TenFlg is not 1; if every child has TenFlg
                        ' 1 the list selection is left as SetListJido set it, and _JidoId still
                        ' copies whatever is selected.
                        If jddata.TenFlg <> 1 Then
                            lstJido.SelectedValue = jddata.JidoId
                            Exit For
                        End If
                    Next

                    _JidoId = lstJido.SelectedValue

                End If

            End If

            ' The list view may have changed S01, so the radio buttons are reset from it;
            ' _LoadFlag stops rdbInput_CheckedChanged from redisplaying halfway, and ProcSearch
            ' below redisplays once at the end.
            _LoadFlag = True

            Dim td2 As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.外国語活動形式()
            If td2.S01 = "0" Then
                rdbGaiInput2.Checked = True
            Else
                rdbGaiInput1.Checked = True
            End If

            _LoadFlag = False

            'データの再表示

            Call ProcSearch(ComHimaFormB.画面表示理由.児童選択, New Object() {})

        End Using

        ' Focus goes to the first learning field so editing can resume at once.
        Me.Show()
        txtLearning1.Focus()
    End Sub

    '-------------------------------------------------------------------------------
    ' 通知表評価の貼付けボタン処理
    '-------------------------------------------------------------------------------
    Private Sub btnTsuuchihyoPaste_Click(sender As System.Object, e As System.EventArgs) Handles btnTsuuchihyoPaste.Click

        'モーダルでない文例集が開いていたら閉じる
        If _JidoBunrei IsNot Nothing Then
            _JidoBunrei.Close()
        End If

        ' Saves pending edits first so the print-default S01 read below matches the radio choice,
        ' then copies text from JD_AYUMI_JIDO records into JD_INFO records for the chosen children
        ' and Gaki values.
        If UpdateJidoInfo() = False Then
            Return
        End If

        Dim DlgRet As System.Windows.Forms.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Dim GaiInput As F_Paste1.外国語活動入力形式
        Dim Jido As F_Paste1.児童
        Dim Gaki As List(Of Integer)

        ' Defaults used if the dialog leaves them unchanged: selected child only, no Gaki list,
        ' three-column source.
        Jido = F_Paste1.児童.選択中
        Gaki = Nothing
        GaiInput = F_Paste1.外国語活動入力形式.三観点形式

        Using frm As New F_Paste1
            DlgRet = frm.ShowDialog(Me)

            Jido = frm.Jido
            Gaki = frm.Gaki
            GaiInput = frm.GaiInput
        End Using
        ' Only an OK result changes data; on cancel the screen is still redisplayed by the
        ' ProcSearch call at the end.
        If DlgRet = System.Windows.Forms.DialogResult.OK Then

            'Undo/Redo情報の削除
            Me.AllClearUndoRedo()
            ' td holds the layout UpdateJidoInfo has just stored, so "0" means the single GSyoken
            ' target and other values the three GKatsudo, GKanten and GHyouka targets.
            Dim td As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.外国語活動形式()
            For Each rows As JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)

                ' Unless the dialog chose all children, every child except the one selected in
                ' lstJido is skipped.
                If Jido <> F_Paste1.児童.全児童 _
                    AndAlso rows.JidoId <> Me.lstJido.SelectedValue Then
                    Continue For
                End If

                For gakiNo As Integer = 1 To 3 '学年
                    ' Gaki values 1 to 3 are processed only if they are in the dialog's list;
                    ' value 9 is handled separately below from all three sources combined.
                    If Not Gaki.Contains(gakiNo) Then
                        Continue For
                    End If
                    Dim ayumicomment As JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(rows.JidoId, gakiNo)
                    ' An empty JidoId on the returned record means no source exists for this child
                    ' and Gaki, so nothing is written and the target keeps its text.
                    If String.IsNullOrEmpty(ayumicomment.JidoId) Then
                        Continue For
                    End If

                    Dim infodata As JD_INFO = C_CL.L_JD_INFO.FindData(gakiNo, rows.JidoId)
                    infodata.JidoId = rows.JidoId
                    infodata.Gaki = gakiNo

                    ' Source text is appended, never replacing what is there. For example, in
                    ' three-column source with single-column layout, GSyoken "x" plus Language
                    ' "a", LKanten "" and LHyouka "c" becomes "x", "a", "c" joined by line breaks.
                    Select Case GaiInput
                        Case F_Paste1.外国語活動入力形式.三観点形式
                            If td.S01 = "0" Then
                                infodata.GSyoken = PasteAyumiInfo(infodata.GSyoken, _
                                                   ayumicomment.Language, _
                                                   ayumicomment.LKanten, _
                                                   ayumicomment.LHyouka)
                            Else
                                infodata.GKatsudo = PasteAyumiInfo(infodata.GKatsudo, ayumicomment.Language, String.Empty, String.Empty)
                                infodata.GKanten = PasteAyumiInfo(infodata.GKanten, ayumicomment.LKanten, String.Empty, String.Empty)
                                infodata.GHyouka = PasteAyumiInfo(infodata.GHyouka, ayumicomment.LHyouka, String.Empty, String.Empty)
                            End If

                        Case F_Paste1.外国語活動入力形式.所見形式
                            If td.S01 = "0" Then
                                infodata.GSyoken = PasteAyumiInfo(infodata.GSyoken, ayumicomment.LSyoken, String.Empty, String.Empty)
                            Else
                                infodata.GHyouka = PasteAyumiInfo(infodata.GHyouka, ayumicomment.LSyoken, String.Empty, String.Empty)
                            End If
                    End Select
                    C_CL.L_JD_INFO.SetData(infodata)
                Next
                ' Gaki 9 collects the sources of Gaki 1 and 2, plus 3 only under the system whose
                ' ID matches 三学期制, and appends them in that order to the child's Gaki 9 record.
                If Gaki.Contains(9) Then
                    '総合
                    Dim sou_ayumicomment As JD_AYUMI_JIDO
                    Dim soudata As JD_INFO
                    Dim soulanguage As String = String.Empty
                    Dim soulkanten As String = String.Empty
                    Dim souhyouka As String = String.Empty
                    Dim sousyoken As String = String.Empty

                    '1学期
                    sou_ayumicomment = C_CL.L_JD_AYUMI_JIDO.FindData(rows.JidoId, 1)
                    If Not String.IsNullOrEmpty(sou_ayumicomment.JidoId) Then
                        soulanguage = sou_ayumicomment.Language
                        soulkanten = sou_ayumicomment.LKanten
                        souhyouka = sou_ayumicomment.LHyouka
                        sousyoken = sou_ayumicomment.LSyoken
                    End If

                    '2学期
                    Dim soulanguage2 As String = String.Empty
                    Dim soulkanten2 As String = String.Empty
                    Dim souhyouka2 As String = String.Empty
                    Dim sousyoken2 As String = String.Empty
                    sou_ayumicomment = C_CL.L_JD_AYUMI_JIDO.FindData(rows.JidoId, 2)
                    If Not String.IsNullOrEmpty(sou_ayumicomment.JidoId) Then
                        soulanguage2 = sou_ayumicomment.Language
                        soulkanten2 = sou_ayumicomment.LKanten
                        souhyouka2 = sou_ayumicomment.LHyouka
                        sousyoken2 = sou_ayumicomment.LSyoken
                    End If

                    '3学期
                    Dim soulanguage3 As String = String.Empty
                    Dim soulkanten3 As String = String.Empty
                    Dim souhyouka3 As String = String.Empty
                    Dim sousyoken3 As String = String.Empty
                    ' Gakisei is compared as a Double, so the enum's string ID is converted with
                    ' CDbl before the comparison.
                    If DBGlobal.G_TC.D_TC_INFO.Gakisei = CDbl(InputCharTypeExtend.ToID(clsCst.学期制.三学期制)) Then
                        sou_ayumicomment = C_CL.L_JD_AYUMI_JIDO.FindData(rows.JidoId, 3)
                        If Not String.IsNullOrEmpty(sou_ayumicomment.JidoId) Then
                            soulanguage3 = sou_ayumicomment.Language
                            soulkanten3 = sou_ayumicomment.LKanten
                            souhyouka3 = sou_ayumicomment.LHyouka
                            sousyoken3 = sou_ayumicomment.LSyoken
                        End If
                    End If

                    soudata = C_CL.L_JD_INFO.FindData(9, rows.JidoId)
                    soudata.JidoId = rows.JidoId
                    soudata.Gaki = 9

                    Select Case GaiInput
                        Case F_Paste1.外国語活動入力形式.三観点形式
                            If td.S01 = "0" Then
                                ' Each of the three PasteAyumiInfo results is joined with a CrLf,
                                ' so an empty group still leaves its separator, for example "a" +
                                ' CrLf + "" + CrLf + "c".
                                soudata.GSyoken = _
                                    PasteAyumiInfo(soudata.GSyoken, soulanguage, soulanguage2, soulanguage3) & ControlChars.CrLf & _
                                    PasteAyumiInfo(String.Empty, soulkanten, soulkanten2, soulkanten3) & ControlChars.CrLf & _
                                    PasteAyumiInfo(String.Empty, souhyouka, souhyouka2, souhyouka3)
                            Else
                                soudata.GKatsudo = PasteAyumiInfo(soudata.GKatsudo, soulanguage, soulanguage2, soulanguage3)
                                soudata.GKanten = PasteAyumiInfo(soudata.GKanten, soulkanten, soulkanten2, soulkanten3)
                                soudata.GHyouka = PasteAyumiInfo(soudata.GHyouka, souhyouka, souhyouka2, souhyouka3)
                            End If
                        Case F_Paste1.外国語活動入力形式.所見形式
                            If td.S01 = "0" Then
                                soudata.GSyoken = PasteAyumiInfo(soudata.GSyoken, sousyoken, sousyoken2, sousyoken3)
                            Else
                                soudata.GHyouka = PasteAyumiInfo(soudata.GHyouka, sousyoken, sousyoken2, sousyoken3)
                            End If
                    End Select
                    C_CL.L_JD_INFO.SetData(soudata)
                End If
            Next
        End If

        ' Redisplays from the in-memory records so pasted text appears without another save.
        Call ProcSearch(ComHimaFormB.画面表示理由.児童選択, Nothing)
    End Sub

    '-------------------------------------------------------------------------------
    ' 文例集を開くボタン処理
    '-------------------------------------------------------------------------------
    Private Sub btnBunreiSettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBunreiSettei.Click
        '入力中のテキストを抜き出す
        If Not TypeOf Me.ActiveControl Is ComEdit Then
            ' Only acts while a ComEdit has focus, since the phrase category is chosen from that
            ' field's name.
            Return
        End If

        Dim activeTextBox As ComEdit = CType(Me.ActiveControl, ComEdit)
        Dim ActiveBunrei As Integer = -1
        Dim ActiveSubject As Integer = -1

        If rdbGaiInput1.Checked = True Then
            ' Dropping the last character turns a field name into its column name, for example
            ' "txtKanten2" into "txtKanten"; fields not in the three columns return without
            ' opening anything.
            Dim strText As String = activeTextBox.Name.Substring(0, activeTextBox.Name.Length - 1)
            If strText = "txtLearning" Then
                If rdbGaiInput1.Checked = True Then
                    '3観点形式
                    ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動).Substring(0, 2))
                    ActiveBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動).Substring(2, 2))
                Else
                    '所見形式形式
                    ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めたことインタビューしてまとめ発表).Substring(0, 2))
                    ActiveBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めたことインタビューしてまとめ発表).Substring(2, 2))
                End If
            ElseIf strText = "txtKanten" Then
                ' The ID string carries two numbers: the first two characters become the subject
                ' code and the next two the phrase category, so an ID of "1203" would give 12 and
                ' 3.
                ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動関点).Substring(0, 2))
                ActiveBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動関点).Substring(2, 2))
            ElseIf strText = "txtHyoka" Then
                ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動評価).Substring(0, 2))
                ActiveBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動評価).Substring(2, 2))
            Else
                Return
            End If
        Else
            '所見形式形式
            ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めたことインタビューしてまとめ発表).Substring(0, 2))
            ActiveBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めたことインタビューしてまとめ発表).Substring(2, 2))
        End If

        ' At most one phrase window exists; while one is open the button does nothing, and
        ' txtMeisai_Enter keeps its list in step with the focused field instead.
        If _JidoBunrei Is Nothing Then
            _JidoBunrei = New ComJidoBunrei

            ' Placed against the right edge of the primary screen's working area, 10 pixels below
            ' the bottom of btnClose.
            Dim pointSt As Point = Me.btnClose.PointToScreen(Point.Empty)
            _JidoBunrei.StartPosition = FormStartPosition.Manual
            _JidoBunrei.Left = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - _JidoBunrei.Width
            _JidoBunrei.Top = pointSt.Y + Me.btnClose.Height + 10

            ' Shown non-modally with this form as owner, starting on the category of the field
            ' that had focus.
            _JidoBunrei.PasteEvent = True
            _JidoBunrei.C_TCN = Me.C_TCN
            _JidoBunrei.SubjectCd = ActiveSubject
            _JidoBunrei.BunreiKbn = ActiveBunrei

            _JidoBunrei.Show(Me)

        End If
    End Sub

    '-------------------------------------------------------------------------------
    ' 文例集が閉じられるときに発生するイベント()
    '-------------------------------------------------------------------------------
    Private Sub JidoBunrei_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _JidoBunrei.FormClosed
        ' Releasing and clearing the reference lets the next button press create a fresh window
        ' and makes the Nothing checks elsewhere correct.
        Me._JidoBunrei.Dispose()
        Me._JidoBunrei = Nothing
    End Sub

    Private Sub JidoBunrei_PasteBunreiText(ByVal strPasteText As String) Handles _JidoBunrei.PasteBunreiText
        ' Phrase text chosen in the phrase window is appended to the end of the focused field
        ' through SetValue; if the focus is not on a ComEdit the text is dropped.
        If Me.ActiveControl IsNot Nothing Then
            If TypeOf Me.ActiveControl Is ComEdit Then

                Dim activeTextBox As ComEdit = CType(Me.ActiveControl, ComEdit)

                activeTextBox.SetValue(activeTextBox.Text & strPasteText)

            End If
        End If
    End Sub

    '-------------------------------------------------------------------------------
    ' 全文文例集登録ボタン処理
    '-------------------------------------------------------------------------------
    Private Sub btnBunreiAllSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnBunreiAllSave.Click, btnBunreiSave.Click

        '入力中のテキストを抜き出す
        If Not TypeOf Me.ActiveControl Is ComEdit Then
            ' Shared by two buttons: btnBunreiAllSave registers the whole text of the focused
            ' field, btnBunreiSave only its selection.
            Return
        End If

        Dim activeTextBox As ComEdit = CType(Me.ActiveControl, ComEdit)
        Dim StrParen As String = String.Empty

        If CType(sender, ComControl.ComHimaButton).Name = "btnBunreiAllSave" Then
            StrParen = activeTextBox.Text
        Else
            StrParen = activeTextBox.SelectedText
        End If

        ' Nothing is registered for an empty field or an empty selection.
        If StrParen.Length = 0 Then
            Return
        End If

        '児童コメントを追加するときに、モーダルでない文例集が開いていたら閉じる
        If Not _JidoBunrei Is Nothing Then
            ' The phrase window is closed before registering, so a new window opened later lists
            ' the newly added phrase.
            _JidoBunrei.Close()
        End If

        Dim ActiveSubject As Integer = -1
        Dim ActiveBunrei As Short = -1

        If rdbGaiInput1.Checked = True Then
            Dim strText As String = activeTextBox.Name.Substring(0, activeTextBox.Name.Length - 1)
            If strText = "txtLearning" Then
                ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動).Substring(0, 2))
                ActiveBunrei = CType(CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動).Substring(2, 2)), Short)
            ElseIf strText = "txtKanten" Then
                ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動関点).Substring(0, 2))
                ActiveBunrei = CType(CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動関点).Substring(2, 2)), Short)
            ElseIf strText = "txtHyoka" Then
                ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動評価).Substring(0, 2))
                ActiveBunrei = CType(CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動評価).Substring(2, 2)), Short)
            Else
                Return
            End If
        Else
            '所見形式形式
            ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めたことインタビューしてまとめ発表).Substring(0, 2))
            ActiveBunrei = CType(CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めたことインタビューしてまとめ発表).Substring(2, 2)), Short)
        End If

        ' Category is derived as in btnBunreiSettei_Click but narrowed to Short for AddNewBunrei;
        ' focus returns to the source field afterwards.
        Using BunreiAdd As New ComBunreiAdd
            Call BunreiAdd.AddNewBunrei(Me, ActiveSubject, ActiveBunrei, StrParen)
        End Using

        activeTextBox.Focus()

    End Sub

#End Region


#End Region

#Region "ユーザーメソッド"

#Region "画面共通メソッド"
    '-------------------------------------------------------------------------------
    ' 前の児童に移行する前に発生するイベント
    '-------------------------------------------------------------------------------
    Protected Overrides Function OnCloseButton() As Boolean
        ' The save result goes back to the base form, which decides whether to close;
        ' UpdateJidoInfo either returns True or lets its exception propagate.
        Return UpdateJidoInfo()
    End Function

    '形式切替時にデータを再表示
    Private Sub rdbInput_CheckedChanged() Handles rdbGaiInput1.CheckedChanged
        ' Switching layouts rebuilds the columns and refills them from memory; text still sitting
        ' in an unvalidated field may not have been copied back before this runs.
        If _LoadFlag Then
            Return
        End If
        'Undo/Redo情報の削除
        Me.AllClearUndoRedo()
        Call ProcSearch(ComHimaFormB.画面表示理由.児童選択, New Object() {})
    End Sub

    '-------------------------------------------------------------------------------
    ' クラス変更時に発生するイベント
    '-------------------------------------------------------------------------------
    Protected Overrides Function OnPreClassDataReload() As Boolean
        ' Saves before the base reloads class data so edits to the current class are written
        ' first.
        Return UpdateJidoInfo()
    End Function

    Protected Overrides Sub OnPostClassDataReload()
        '児童リストを設定
        lstJido.SetListJido(C_CL.L_JD_BASE)

        '発行対象を取り直す
        If C_CL.L_JD_BASE.LIST.Count > 0 Then
            ' After a class reload, selects the first child whose TenFlg is not 1, as in
            ' btnIchiranhyo_Click.
            For Each jddata As ComClass.JD_BASE In C_CL.L_JD_BASE.LIST
                If jddata.TenFlg <> 1 Then
                    lstJido.SelectedValue = jddata.JidoId
                    Exit For
                End If
            Next
            _JidoId = lstJido.SelectedValue
        End If
    End Sub
    '-------------------------------------------------------------------------------
    ' 児童変更時に発生するイベント()
    '-------------------------------------------------------------------------------
    Private Sub lstJido_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstJido.SelectedIndexChanged
        ' Skipped while code is setting the list itself.
        If _LoadFlag Then
            Return
        End If

        ' The switch to the new child only completes after a successful save; then the fields are
        ' cleared and refilled from that child's records.
        If UpdateJidoInfo() Then
            _JidoId = lstJido.SelectedValue

            Call CrearText()
            Call SetEnglishInfo()

            'ボタンを押せるように
            lstJido.Focus()
        End If

        ' Resets the character count even when no field has focus yet.
        Call setMeyasuClear()

    End Sub

    '-------------------------------------------------------------------------------
    ' 明細部にフォーカスが移った時のイベント()
    '-------------------------------------------------------------------------------
    Private Sub txtMeisai_Enter(sender As System.Object, e As System.EventArgs) _
            Handles txtLearning1.Enter, txtLearning2.Enter, txtLearning3.Enter, txtLearning9.Enter, _
                    txtKanten1.Enter, txtKanten2.Enter, txtKanten3.Enter, txtKanten9.Enter, _
                    txtHyoka1.Enter, txtHyoka2.Enter, txtHyoka3.Enter, txtHyoka9.Enter

        ' Updates the character count for the field just entered (OTHER mode only), then retargets
        ' an open phrase window.
        Call setMeyasu(CType(sender, ComControl.ComEdit))

        If _JidoBunrei Is Nothing Then
            Return
        End If

        '文例集が開いていたら値を設定
        Dim ActiveSubject As Integer = -1
        Dim ActiveBunrei As Integer = -1

        'テキストフォーカス変更時の処理

        If rdbGaiInput1.Checked = True Then

            ' Learning fields map to the three-column learning category; under the single-column
            ' layout all fields share the one category in the outer Else.
            If sender Is txtLearning1 OrElse _
               sender Is txtLearning2 OrElse _
               sender Is txtLearning3 OrElse _
               sender Is txtLearning9 Then
                '学習ー＞文例区分
                ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動).Substring(0, 2))
                ActiveBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動).Substring(2, 2))

            ElseIf sender Is txtKanten1 OrElse _
               sender Is txtKanten2 OrElse _
               sender Is txtKanten3 OrElse _
               sender Is txtKanten9 Then

                ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動関点).Substring(0, 2))
                ActiveBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動関点).Substring(2, 2))
            Else

                ' Any remaining sender is a txtHyoka field, since only the twelve detail fields
                ' raise this event.
                ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動評価).Substring(0, 2))
                ActiveBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めた自分で話すように外国語活動評価).Substring(2, 2))

            End If
        Else
            ActiveSubject = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めたことインタビューしてまとめ発表).Substring(0, 2))
            ActiveBunrei = CInt(InputCharTypeExtend.ToID(clsCst.文例区分.学習し始めたことインタビューしてまとめ発表).Substring(2, 2))
        End If

        ' Refreshes the open window's list in place rather than reopening it.
        _JidoBunrei.RefreshList(ActiveSubject, ActiveBunrei)

    End Sub

    '-------------------------------------------------------------------------------
    ' 明細部のテキストが変更された時のイベント()
    '-------------------------------------------------------------------------------
    Private Sub txt_TextChanged(sender As System.Object, e As System.EventArgs) _
            Handles txtLearning1.TextChanged, txtLearning2.TextChanged, txtLearning3.TextChanged, txtLearning9.TextChanged, _
                    txtKanten1.TextChanged, txtKanten2.TextChanged, txtKanten3.TextChanged, txtKanten9.TextChanged, _
                    txtHyoka1.TextChanged, txtHyoka2.TextChanged, txtHyoka3.TextChanged, txtHyoka9.TextChanged

        ' Keeps the OTHER-mode character count live while typing.
        Call setMeyasu(CType(sender, ComControl.ComEdit))

    End Sub

    '-------------------------------------------------------------------------------
    ' 学習内容がフォーカスを失った時に発生するイベント
    '-------------------------------------------------------------------------------
    Private Sub txtSGnaiyo_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtLearning1.Validated, txtLearning2.Validated, txtLearning3.Validated, txtLearning9.Validated

        ' With no children listed there is no record to write into.
        If lstJido.Items.Count = 0 Then
            Return
        End If

        ' The last character of the field name picks the Gaki value: 1, 2, 3 or 9.
        Dim cname As String = CType(sender, ComControl.ComEdit).Name
        Dim gkind As Integer
        If cname = Me.txtLearning1.Name Then
            gkind = 1
        ElseIf cname = Me.txtLearning2.Name Then
            gkind = 2
        ElseIf cname = Me.txtLearning3.Name Then
            gkind = 3
        ElseIf cname = Me.txtLearning9.Name Then
            gkind = 9
        End If

        ' A record with an empty JidoId means the child has none for this Gaki yet, so its keys
        ' are filled in and it is registered with SetData before the text is assigned.
        Dim infodata As JD_INFO = C_CL.L_JD_INFO.FindData(gkind, lstJido.SelectedValue)

        If String.IsNullOrEmpty(infodata.JidoId) Then
            infodata.JidoId = lstJido.SelectedValue
            infodata.Gaki = gkind
            C_CL.L_JD_INFO.SetData(infodata)
        End If

        ' In the single-column layout the learning field holds GSyoken; in the three-column layout
        ' it holds GKatsudo.
        If rdbGaiInput2.Checked = True Then
            infodata.GSyoken = CType(sender, ComControl.ComEdit).Text
        Else
            infodata.GKatsudo = CType(sender, ComControl.ComEdit).Text
        End If

    End Sub

    '-------------------------------------------------------------------------------
    ' かんてんがフォーカスを失った時に発生するイベント
    '-------------------------------------------------------------------------------
    Private Sub txtSKanten_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtKanten1.Validated, txtKanten2.Validated, txtKanten3.Validated, txtKanten9.Validated

        If lstJido.Items.Count = 0 Then
            Return
        End If

        Dim cname As String = CType(sender, ComControl.ComEdit).Name
        Dim gkind As Integer
        If cname = Me.txtKanten1.Name Then
            gkind = 1
        ElseIf cname = Me.txtKanten2.Name Then
            gkind = 2
        ElseIf cname = Me.txtKanten3.Name Then
            gkind = 3
        ElseIf cname = Me.txtKanten9.Name Then
            gkind = 9
        End If

        Dim infodata As JD_INFO = C_CL.L_JD_INFO.FindData(gkind, lstJido.SelectedValue)

        If String.IsNullOrEmpty(infodata.JidoId) Then
            infodata.JidoId = lstJido.SelectedValue
            infodata.Gaki = gkind
            C_CL.L_JD_INFO.SetData(infodata)
        End If

        ' Kanten fields exist only in the three-column layout, so they always write GKanten.
        infodata.GKanten = CType(sender, ComControl.ComEdit).Text

    End Sub

    '-------------------------------------------------------------------------------
    ' 評価がフォーカスを失った時に発生するイベント
    '-------------------------------------------------------------------------------
    Private Sub txtSHyouka_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles txtHyoka1.Validated, txtHyoka2.Validated, txtHyoka3.Validated, txtHyoka9.Validated

        If lstJido.Items.Count = 0 Then
            Return
        End If

        Dim cname As String = CType(sender, ComControl.ComEdit).Name
        Dim gkind As Integer
        If cname = Me.txtHyoka1.Name Then
            gkind = 1
        ElseIf cname = Me.txtHyoka2.Name Then
            gkind = 2
        ElseIf cname = Me.txtHyoka3.Name Then
            gkind = 3
        ElseIf cname = Me.txtHyoka9.Name Then
            gkind = 9
        End If

        Dim infodata As JD_INFO = C_CL.L_JD_INFO.FindData(gkind, lstJido.SelectedValue)

        If String.IsNullOrEmpty(infodata.JidoId) Then
            infodata.JidoId = lstJido.SelectedValue
            infodata.Gaki = gkind
            C_CL.L_JD_INFO.SetData(infodata)
        End If

        ' Hyoka fields always write GHyouka; in the single-column layout they are hidden and never
        ' validated.
        infodata.GHyouka = CType(sender, ComControl.ComEdit).Text
    End Sub

    Protected Overrides Sub ModuleInitialize()
        ' Runs before display: sets icon, back-button kind and count panel by start mode, arranges
        ' the right-hand buttons, names the columns, enables Gaki fields, selects a child and
        ' restores the saved layout.
        Select Case _KidoModeKbn '起動モードに応じて
            Case KidoMode.MENU
                pnlFontControlMeya.Visible = False
                Me.IconImage = ComHimaForm.タイトルアイコン.Basic
                Me.戻るボタン = ComHimaFormB.クローズ種類.メニューに戻る
                Me.キャンセルボタン = True
                Me.キャンセルボタン種類 = ComHimaFormB.キャンセル種類.Close
            Case KidoMode.OTHER
                Me.IconImage = ComHimaForm.タイトルアイコン.PassThrough
                pnlFontControlMeya.Visible = True
                Me.戻るボタン = ComHimaFormB.クローズ種類.他の帳票に戻る
                Me.キャンセルボタン = True
                Me.キャンセルボタン種類 = ComHimaFormB.キャンセル種類.Close

                ' In OTHER mode the first message label is moved to x = 714, the next two are
                ' hidden and the fourth is retitled.
                lblMsg1.Left = 714
                lblMsg2.Visible = False
                lblMsg3.Visible = False
                lblMsg4.Text = "児童情報"
        End Select

        ' Buttons and panels are stacked in the right panel in the order listed, with 10 passed as
        ' the first argument.
        Call Me.pnlRight.ArrangeTopToBottom(10, _
                                           btnBunreiAllSave, _
                                           btnBunreiSave, _
                                           pnlKeisiki, _
                                           pnlFontControlMeya, _
                                           btnBunreiSettei, _
                                           btnTsuuchihyoPaste _
                                           )

        '観点名を設定
        Dim sykanten1 As SY_KANTEN = _
            DBGlobal.G_SY. _
                     L_SY_KANTEN.FindData(CInt(InputCharTypeExtend.ToID(clsCst.教科コード.外国語活動)), _
                                          clsUtil.GetKanten(11, 0))    '情意態度面
        Dim sykanten2 As SY_KANTEN = _
            DBGlobal.G_SY. _
                     L_SY_KANTEN.FindData(CInt(InputCharTypeExtend.ToID(clsCst.教科コード.外国語活動)), _
                                          clsUtil.GetKanten(12, 0))   '技能面
        Dim sykanten3 As SY_KANTEN = _
            DBGlobal.G_SY. _
                     L_SY_KANTEN.FindData(CInt(InputCharTypeExtend.ToID(clsCst.教科コード.外国語活動)), _
                                          clsUtil.GetKanten(13, 0))    '知識理解面

        ' The first column's name is also kept in Label6.Tag because ProcSearch overwrites
        ' Label6.Text with "評価" in the single-column layout and restores it from the Tag.
        Label6.Text = sykanten1.KantenSeiNm      '情意態度面
        Label6.Tag = sykanten1.KantenSeiNm      '情意態度面
        Label1.Text = sykanten2.KantenSeiNm  '技能面
        Label3.Text = sykanten3.KantenSeiNm  '知識理解面

        ' Must run before children are selected, since it sets which Gaki fields are enabled and
        ' where the Gaki 9 column sits.
        SetUpTextBox()

        '児童一覧の設定
        lstJido.SetListJido(C_CL.L_JD_BASE)
        If C_CL.L_JD_BASE.LIST.Count > 0 Then
            ' MENU picks the first child whose TenFlg is not 1; OTHER selects the child the caller
            ' put in JidoId, and _JidoId then takes whatever the list actually selected.
            If _KidoModeKbn = KidoMode.MENU Then
                For Each jddata As ComClass.JD_BASE In C_CL.L_JD_BASE.LIST
                    If jddata.TenFlg <> 1 Then
                        lstJido.SelectedValue = jddata.JidoId
                        Exit For
                    End If
                Next
            Else
                lstJido.SelectedValue = _JidoId
            End If
            _JidoId = lstJido.SelectedValue
        End If

        ' S01 "0" restores the single-column layout and any other value the three-column layout.
        Dim td As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.外国語活動形式()
        If td.S01 = "0" Then
            rdbGaiInput2.Checked = True
        Else
            rdbGaiInput1.Checked = True
        End If

    End Sub

    ' 入力欄の標題・位置の設定
    Private Sub SetUpTextBox()

        ' Gaki 1 to 3 fields start disabled and unlabelled; only Gaki values listed in SY_GAKI for
        ' the current Gakisei are enabled and labelled. Gaki 9 fields are never disabled here.
        Me.lblGaki1.Text = String.Empty
        Me.lblGaki2.Text = String.Empty
        Me.lblGaki3.Text = String.Empty
        Me.txtLearning1.Enabled = False
        Me.txtLearning2.Enabled = False
        Me.txtLearning3.Enabled = False
        Me.txtKanten1.Enabled = False
        Me.txtKanten2.Enabled = False
        Me.txtKanten3.Enabled = False
        Me.txtHyoka1.Enabled = False
        Me.txtHyoka2.Enabled = False
        Me.txtHyoka3.Enabled = False
        Dim gInfo As TaldeLix.SY_GAKI
        ' Gaki values outside 1 to 3 in the list match no Case and are ignored.
        For Each gInfo In C_CL.SY.L_SY_GAKI.FindList(C_CL.TC.D_TC_INFO.Gakisei)
            Select Case gInfo.Gaki
                Case 1
                    '1学期
                    Me.lblGaki1.Text = spaceplus(gInfo.NmGaki)
                    Me.txtLearning1.Enabled = True
                    Me.txtKanten1.Enabled = True
                    Me.txtHyoka1.Enabled = True
                Case 2
                    '2学期
                    Me.lblGaki2.Text = spaceplus(gInfo.NmGaki)
                    Me.txtLearning2.Enabled = True
                    Me.txtKanten2.Enabled = True
                    Me.txtHyoka2.Enabled = True
                Case 3
                    '3学期
                    Me.lblGaki3.Text = spaceplus(gInfo.NmGaki)
                    Me.txtLearning3.Enabled = True
                    Me.txtKanten3.Enabled = True
                    Me.txtHyoka3.Enabled = True
            End Select


        Next gInfo

        ' Without the 三学期制 system the Gaki 3 column is hidden and the Gaki 9 label and fields move
        ' into its place, closing the gap.
        If C_CL.TC.D_TC_INFO.Gakisei = CDbl(InputCharTypeExtend.ToID(clsCst.学期制.三学期制)) Then
            '3学期制
            lblGaki3.Visible = True
            txtLearning3.Visible = True
            txtKanten3.Visible = True
            Me.txtHyoka3.Visible = True
        Else
            '2学期制

            lblGaki3.Visible = False
            txtLearning3.Visible = False
            txtKanten3.Visible = False
            Me.txtHyoka3.Visible = False
            lblGaki9.Location = lblGaki3.Location
            txtLearning9.Location = txtLearning3.Location
            txtKanten9.Location = txtKanten3.Location
            Me.txtHyoka9.Location = Me.txtHyoka3.Location
        End If

    End Sub
    '一文字ずつ改行をつける
    Private Function spaceplus(ByVal sVal As String) As String
        Dim returnString As String
        Dim tmp As String
        sVal = sVal.Replace("　", "")
        returnString = ""
        tmp = ""

        Dim i As Integer
        For i = 1 To Len(sVal)
            tmp = Mid(sVal, i, 1)
            returnString = returnString & tmp & vbCrLf & "　" & vbCrLf
        Next

        Return returnString
    End Function

    Private Sub CrearText()
        ' Clears all twelve fields, visible or not, so no text from the previous child or layout
        ' remains.
        Me.txtLearning1.Text = String.Empty
        Me.txtLearning2.Text = String.Empty
        Me.txtLearning3.Text = String.Empty
        Me.txtLearning9.Text = String.Empty
        Me.txtKanten1.Text = String.Empty
        Me.txtKanten2.Text = String.Empty
        Me.txtKanten3.Text = String.Empty
        Me.txtKanten9.Text = String.Empty
        Me.txtHyoka1.Text = String.Empty
        Me.txtHyoka2.Text = String.Empty
        Me.txtHyoka3.Text = String.Empty
        Me.txtHyoka9.Text = String.Empty
    End Sub
    Private Sub setMeyasu(ByVal t As ComEdit)
        ' Counts characters without line breaks, for example "ab" + CrLf + "c" shows "3文字"; only
        ' OTHER mode shows the count.
        If _KidoModeKbn = KidoMode.OTHER Then
            Me.lblMeyasu.Text = t.Text.Replace(vbCrLf, "").Length.ToString & "文字"
        End If
    End Sub
    Private Sub setMeyasuClear()
        ' Used after a child change, before any field reports its own length.
        If _KidoModeKbn = KidoMode.OTHER Then
            Me.lblMeyasu.Text = "0文字"
        End If
    End Sub
    '-------------------------------------------------------------------------------
    ' ユーザー描画処理
    '-------------------------------------------------------------------------------
    Protected Overrides Sub ProcSearch(ByVal Reason As ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)
        ' Clears and rebuilds the columns for the current layout, then refills them; Reason and
        ' params are not used here.
        Call Me.CrearText()


        If rdbGaiInput2.Checked = True Then
            Me.Label6.Text = "評価"
            ' Single-column layout: the first header and the learning fields take the combined
            ' width of Label1 twice plus Label3, and the kanten and hyoka columns are hidden.
            Label6.Width = Me.Label1.Width + Me.Label1.Width + Me.Label3.Width
            Label1.Visible = False
            Label3.Visible = False

            txtLearning1.Width = Me.Label6.Width
            txtLearning2.Width = Me.Label6.Width
            txtLearning3.Width = Me.Label6.Width
            txtLearning9.Width = Me.Label6.Width

            txtKanten1.Visible = False
            txtKanten2.Visible = False
            txtKanten3.Visible = False
            txtKanten9.Visible = False

            txtHyoka1.Visible = False
            txtHyoka2.Visible = False
            txtHyoka3.Visible = False
            txtHyoka9.Visible = False
        Else
            ' Three-column layout: the header name comes back from Label6.Tag and every column
            ' takes Label1's width.
            Label6.Text = Label6.Tag.ToString
            Label6.Width = Me.Label1.Width
            Label1.Visible = True
            Label3.Visible = True

            txtLearning1.Width = Me.Label1.Width
            txtLearning2.Width = Me.Label1.Width
            txtLearning3.Width = Me.Label1.Width
            txtLearning9.Width = Me.Label1.Width

            txtKanten1.Visible = True
            txtKanten2.Visible = True
            txtKanten3.Visible = True
            txtKanten9.Visible = True

            txtHyoka1.Visible = True
            txtHyoka2.Visible = True
            txtHyoka3.Visible = True
            txtHyoka9.Visible = True
        End If

        ' The fields are filled after the layout is set, since SetEnglishInfo only writes the
        ' fields of the current layout.
        Call Me.SetEnglishInfo()

    End Sub
    '形成欄への情報表示処理
    Private Sub SetEnglishInfo()

        ' Uses only the in-memory records of the selected child; a child with no records leaves
        ' every field blank.
        Dim jidoInfoList As List(Of JD_INFO) = _
            (From row As JD_INFO In C_CL.L_JD_INFO.LIST Where row.JidoId = Me.lstJido.SelectedValue).ToList()

        If jidoInfoList.Count > 0 Then
            Dim Old_NewEdit As ComEdit
            Dim Old_NewEditGaki As ComEdit
            Dim Old_NewEdit_Gaki2 As ComEdit
            Old_NewEdit = Nothing
            Old_NewEditGaki = Nothing
            Old_NewEdit_Gaki2 = Nothing

            For Each jdData As JD_INFO In jidoInfoList

                ' Only Gaki 1, 2, 3 and 9 have fields; records with other Gaki values are skipped,
                ' which also keeps the name lookups below from finding nothing.
                If jdData.Gaki = 1 OrElse jdData.Gaki = 2 OrElse jdData.Gaki = 3 OrElse jdData.Gaki = 9 Then

                    If Me.rdbGaiInput2.Checked = True Then
                        ' Controls.Find with True searches nested containers, so fields inside
                        ' panels are found by name, for example "txtLearning9" for Gaki 9.
                        Old_NewEdit = CType(Me.Controls.Find("txtLearning" & jdData.Gaki.ToString(), True)(0), ComEdit)
                        Old_NewEdit.Text = jdData.GSyoken
                    Else
                        Old_NewEdit = CType(Me.Controls.Find("txtLearning" & jdData.Gaki.ToString(), True)(0), ComEdit)
                        Old_NewEditGaki = CType(Me.Controls.Find("txtKanten" & jdData.Gaki.ToString(), True)(0), ComEdit)
                        Old_NewEdit_Gaki2 = CType(Me.Controls.Find("txtHyoka" & jdData.Gaki.ToString(), True)(0), ComEdit)
                        Old_NewEdit.Text = jdData.GKatsudo
                        Old_NewEditGaki.Text = jdData.GKanten
                        Old_NewEdit_Gaki2.Text = jdData.GHyouka
                    End If

                End If

            Next

        End If
        ' Focus returns to the first learning field after every refill.
        txtLearning1.Focus()

    End Sub

    Private Function PasteAyumiInfo(ByVal JidoValue As String, ByVal AyumiValue1 As String, ByVal AyumiValue2 As String, ByVal AyumiValue3 As String) As String
        ' Appends each non-empty value to JidoValue, adding a CrLf only when text already exists.
        ' For example ("", "a", "", "c") gives "a" + CrLf + "c", and all-empty inputs return
        ' JidoValue unchanged.
        Dim returnTxt As String = JidoValue

        If (String.IsNullOrEmpty(AyumiValue1) = False) Then

            ' This check keeps a result that starts empty from beginning with a blank line.
            If (String.IsNullOrEmpty(returnTxt) = False) Then
                returnTxt += vbCrLf
            End If

            returnTxt += AyumiValue1

        End If

        If (String.IsNullOrEmpty(AyumiValue2) = False) Then

            If (String.IsNullOrEmpty(returnTxt) = False) Then
                returnTxt += vbCrLf
            End If

            returnTxt += AyumiValue2

        End If

        If (String.IsNullOrEmpty(AyumiValue3) = False) Then

            If (String.IsNullOrEmpty(returnTxt) = False) Then
                returnTxt += vbCrLf
            End If

            returnTxt += AyumiValue3

        End If

        Return returnTxt

    End Function

    '-------------------------------------------------------------------------------
    ' 児童所見の更新処理
    '-------------------------------------------------------------------------------
    Private Function UpdateJidoInfo() As Boolean
        ' Opens the connection, maps the radio choice to S01 and saves every JD_INFO record and
        ' the print default in one transaction. It returns True on commit; on any exception it
        ' rolls back and rethrows.
        Try

            DBGlobal.G_DB.Connect()

            Dim td1 As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.外国語活動形式()
            ' rdbGaiInput1 maps to "1" and anything else to "0", matching the reading in
            ' ModuleInitialize.
            If rdbGaiInput1.Checked Then
                td1.S01 = "1"
            Else
                td1.S01 = "0"
            End If
            Try
                ' Both writes share one transaction, so the child texts and the layout choice are
                ' committed or rolled back together; the in-memory print default is updated only
                ' before commit succeeds.
                DBGlobal.G_DB.BeginTransaction()
                C_CL.L_JD_INFO.updateD_JIDO_INFO()
                td1.updateM_PRINT_DEFAULT(DBGlobal.G_DB)
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(td1)
                DBGlobal.G_DB.Commit()
                Return True
            Catch ex As Exception
                ' Rollback comes first, then the same exception is rethrown to the caller
                ' unchanged.
                DBGlobal.G_DB.RollBack()
                Throw
            End Try

        Finally
            ' Runs on both the commit and the failure path, so the connection is released
            ' whichever way the save ends.
            DBGlobal.G_DB.DisConnect(True)
        End Try
    End Function

    ''-------------------------------------------------------------------------------
    '' 文章情報の取得
    ''-------------------------------------------------------------------------------
    Private Function GetBunrei(ByVal txtName As String) As Short

        ' Maps a column name such as "txtKanten" to its phrase category as a Short; any other name
        ' returns -1.
        Dim retBunrei As Short = -1

        Select Case txtName
            Case "txtLearning"
                retBunrei = CType(clsCst.文例区分.学習面, Short)
            Case "txtKanten"
                retBunrei = CType(clsCst.文例区分.到達目標観点別, Short)
            Case "txtHyoka"
                retBunrei = CType(clsCst.文例区分.具体的状況_到達の程度_教師の支援_, Short)
            Case Else
                Return retBunrei
        End Select

        Return retBunrei

    End Function
#End Region

#End Region

End Class
