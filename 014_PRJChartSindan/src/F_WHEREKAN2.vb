' Runs the output-settings dialog for the annual per-viewpoint grade diagnosis sheet, where the
' user picks a sheet name, five subject check boxes, a display radio button and the
' txtSyusekiF/txtSyusekiT range. ModuleInitialize checks every subject, then hides subjects the
' current grade does not use and disables those a specialist teacher cannot print. It then
' restores the choices saved in the TC_PRINT_DEFAULT record keyed by the form Name.
' SetTC_PRINT_DEFAULT writes the current state back into the same S01–S09 fields. OnOkButton and
' the sheet-name Validating handler block confirmation on bad input, and SubjectPrint lets callers
' ask by subject code whether a subject was chosen.
Imports ComShare
Imports ComShare.CS
Imports ComShare.MS
Imports ComShare.GL
Imports ComDB

''' <summary>
''' 設定（学力到達度）
''' </summary>
''' <remarks></remarks>
Public Class F_WHEREKAN2

#Region " 定数定義 "

    Const DEFAULT_SHEET_NAME As String = "成績診断シート【観点別・年間】"

#End Region

#Region " プロパティ "

    Public Property Gaki() As Integer = -1          '学期

    Public Property GakusyuMode() As Boolean = False  'True:学習診断出力用

    ''' <summary>
    ''' レポート出力名
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ReportName() As String
        Get
            ' Returns whatever the box holds; the Validating handler keeps it non-empty and free
            ' of the rejected characters once focus has left the box.
            Return Me.txtSheetName.Text
        End Get
    End Property

    ''' <summary>
    '''     印刷する教科か？
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Default Public ReadOnly Property SubjectPrint(ByVal intSubject As Integer) As Boolean
        Get
            Dim Ret As Boolean = False
            ' The integer code is turned into a string so it can be matched against the ToID
            ' results, which are compared as strings throughout this class.
            Select Case intSubject.ToString
                Case ToID(clsCst.教科コード.国語)   '国語
                    If chkSubject1.Checked Then Ret = True
                Case ToID(clsCst.教科コード.社会)   '社会
                    If chkSubject2.Checked Then Ret = True
                Case ToID(clsCst.教科コード.算数)   '算数
                    If chkSubject3.Checked Then Ret = True
                Case ToID(clsCst.教科コード.理科)   '理科
                    If chkSubject4.Checked Then Ret = True
                Case ToID(clsCst.教科コード.総合)   '総合
                    If chkSubject5.Checked Then Ret = True
                ' An unknown subject code falls through here and the property returns False;
                ' hidden or disabled subjects also return False, because ModuleInitialize unchecks
                ' them and they cannot be rechecked.
                Case Else
            End Select
            Return Ret
        End Get
    End Property

#End Region

#Region " 画面イベント "
    Protected Overrides Function OnOkButton() As Boolean
        Dim bSub As Boolean = False
        ' Only visible boxes count toward having a selection. A hidden box is always unchecked
        ' anyway, so this also catches the case where every usable subject was cleared.
        Dim ary_chkSubject As ComControl.ComCheckBox() = New ComControl.ComCheckBox() {Me.chkSubject1, Me.chkSubject2, _
                                                                                           Me.chkSubject3, Me.chkSubject4, _
                                                                                           Me.chkSubject5}
        For Each chkSubj As ComControl.ComCheckBox In ary_chkSubject
            If chkSubj.Visible Then
                If chkSubj.Checked Then
                    bSub = True
                    Exit For
                End If
            End If
        Next

        If bSub = False Then
            Call clsMsg.ShowMessage(Me, clsMsg.メッセージID.選択してください, "教科")
            ary_chkSubject = New ComControl.ComCheckBox() {Me.chkSubject1, Me.chkSubject2, _
                                                              Me.chkSubject3, Me.chkSubject4, _
                                                              Me.chkSubject5}
            ' Focus goes to the first visible box, which may be a disabled one for a specialist
            ' teacher, so the focus call may have no visible effect.
            For Each chkSubj As ComControl.ComCheckBox In ary_chkSubject
                If chkSubj.Visible Then
                    chkSubj.Focus()
                    Exit For
                End If
            Next
            ' Returning False keeps the dialog open and skips the base OK handling.
            Return False
        End If

        ' The base class result is returned only after at least one subject is selected.
        Return MyBase.OnOkButton()
    End Function

    ''' <summary>
    ''' シート名の検証
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtSheetName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSheetName.Validating
        ' Cancelling the event keeps focus in the text box until a name is entered.
        If String.IsNullOrEmpty(txtSheetName.Text) Then
            Call clsMsg.ShowMessage(Me, clsMsg.メッセージID.入力してください, "シート名")
            e.Cancel = True
            Exit Sub
        End If

        ' Any one of these eight characters rejects the name, for example "Sheet/1" fails and
        ' "Sheet-1" passes. Length is not checked here.
        If txtSheetName.Text.IndexOf(":") <> (-1) OrElse txtSheetName.Text.IndexOf("\") <> (-1) _
            OrElse txtSheetName.Text.IndexOf("/") <> (-1) _
            OrElse txtSheetName.Text.IndexOf("?") <> (-1) OrElse txtSheetName.Text.IndexOf("*") <> (-1) _
            OrElse txtSheetName.Text.IndexOf("<") <> (-1) OrElse txtSheetName.Text.IndexOf(">") <> (-1) _
            OrElse txtSheetName.Text.IndexOf("|") <> (-1) Then
            Call clsMsg.ShowMessage(Me, clsMsg.メッセージID.入力誤り)
            e.Cancel = True
            Exit Sub
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Order matters here. Defaults first, then labels, hiding by grade, then teacher restrictions,
    ''' and saved settings last. Saved settings are applied only to boxes that are still visible and
    ''' enabled, so a stored "1" cannot re-check a subject hidden or disabled by the earlier steps.
    ''' </summary>
    Protected Overrides Sub ModuleInitialize()

        'デフォルトプロパティをセット
        Me.chkSubject1.Checked = True
        Me.chkSubject2.Checked = True
        Me.chkSubject3.Checked = True
        Me.chkSubject4.Checked = True
        Me.chkSubject5.Checked = True

        ' Box captions come from the subject master lookup for each subject code rather than from
        ' the designer.
        Me.chkSubject1.Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(ToID(clsCst.教科コード.国語)).SubjectNm
        Me.chkSubject2.Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(ToID(clsCst.教科コード.社会)).SubjectNm
        Me.chkSubject3.Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(ToID(clsCst.教科コード.算数)).SubjectNm
        Me.chkSubject4.Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(ToID(clsCst.教科コード.理科)).SubjectNm
        Me.chkSubject5.Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(ToID(clsCst.教科コード.総合)).SubjectNm

        ' CheckUseSubject decides per grade (G_Nen) whether a subject is shown. Unchecking the
        ' hidden box keeps it out of OnOkButton and SubjectPrint.
        If clsUtil.CheckUseSubject(clsGlobal.G_Nen, CType(ToID(clsCst.教科コード.国語), Integer)) = False Then
            Me.chkSubject1.Visible = False
            Me.chkSubject1.Checked = False '非表示の場合はチェックを外しておく
        End If
        If clsUtil.CheckUseSubject(clsGlobal.G_Nen, CType(ToID(clsCst.教科コード.社会), Integer)) = False Then
            Me.chkSubject2.Visible = False
            Me.chkSubject2.Checked = False '非表示の場合はチェックを外しておく
        End If
        If clsUtil.CheckUseSubject(clsGlobal.G_Nen, CType(ToID(clsCst.教科コード.算数), Integer)) = False Then
            Me.chkSubject3.Visible = False
            Me.chkSubject3.Checked = False '非表示の場合はチェックを外しておく
        End If
        If clsUtil.CheckUseSubject(clsGlobal.G_Nen, CType(ToID(clsCst.教科コード.理科), Integer)) = False Then
            Me.chkSubject4.Visible = False
            Me.chkSubject4.Checked = False '非表示の場合はチェックを外しておく
        End If
        '総合
        If clsGlobal.G_Nen < 5 Then
            ' Unlike the other four, this box is hidden by a fixed grade test instead of
            ' CheckUseSubject: G_Nen 4 hides it and 5 shows it.
            Me.chkSubject5.Visible = False
            Me.chkSubject5.Checked = False '非表示の場合はチェックを外しておく
        End If

        '先生の場合、全教科の担当をもっていないことがある。
        If DBGlobal.G_TC.D_TC_INFO.TeacherKbn = CInt(ToID(clsCst.先生区分.専科)) Then

            ' For a specialist teacher outside a selection class, each subject stays enabled only
            ' if CheckSenkaSubject accepts it. Failing subjects are unchecked and locked.
            If clsGlobal.G_ClassKbn.ToString <> ToID(clsCst.クラス区分.選択クラス) Then

                If DBGlobal.G_TC.CheckSenkaSubject(ToID(clsCst.教科コード.国語)) = False Then
                    Me.chkSubject1.Checked = False
                    Me.chkSubject1.Enabled = False
                End If

                If DBGlobal.G_TC.CheckSenkaSubject(ToID(clsCst.教科コード.社会)) = False Then
                    Me.chkSubject2.Checked = False
                    Me.chkSubject2.Enabled = False
                End If

                If DBGlobal.G_TC.CheckSenkaSubject(ToID(clsCst.教科コード.算数)) = False Then
                    Me.chkSubject3.Checked = False
                    Me.chkSubject3.Enabled = False
                End If

                If DBGlobal.G_TC.CheckSenkaSubject(ToID(clsCst.教科コード.理科)) = False Then
                    Me.chkSubject4.Checked = False
                    Me.chkSubject4.Enabled = False
                End If

                If DBGlobal.G_TC.CheckSenkaSubject(ToID(clsCst.教科コード.総合)) = False Then
                    Me.chkSubject5.Checked = False
                    Me.chkSubject5.Enabled = False
                End If

            Else '選択クラスの場合は、選択している教科の設定を入れる
                ' Each Select below leaves the class's own subject untouched through an empty Case
                ' and unchecks and disables every other one. For example, if SubjectCd is the
                ' arithmetic code, only chkSubject3 keeps its state.
                Dim alData As ComClass.CL_INFO = C_CL.L_CL_INFO.FindData(clsGlobal.G_ClassId)
                Select Case alData.SubjectCd.ToString
                    Case ToID(clsCst.教科コード.国語)
                    Case Else
                        Me.chkSubject1.Checked = False
                        Me.chkSubject1.Enabled = False
                End Select

                Select Case alData.SubjectCd.ToString
                    Case ToID(clsCst.教科コード.社会)
                    Case Else
                        Me.chkSubject2.Checked = False
                        Me.chkSubject2.Enabled = False
                End Select

                Select Case alData.SubjectCd.ToString
                    Case ToID(clsCst.教科コード.算数)
                    Case Else
                        Me.chkSubject3.Checked = False
                        Me.chkSubject3.Enabled = False
                End Select

                Select Case alData.SubjectCd.ToString
                    Case ToID(clsCst.教科コード.理科)
                    Case Else
                        Me.chkSubject4.Checked = False
                        Me.chkSubject4.Enabled = False
                End Select

                Select Case alData.SubjectCd.ToString
                    Case ToID(clsCst.教科コード.総合)
                    Case Else
                        Me.chkSubject5.Checked = False
                        Me.chkSubject5.Enabled = False
                End Select
            End If

        End If

        '前回の出力設定を反映
        Dim al As ComTeacher.TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)

        ' An empty saved sheet name leaves the designer's text in place.
        If Not String.IsNullOrEmpty(al.S01) Then Me.txtSheetName.Text = al.S01

        ' Saved flags map S02–S05 to subjects 1–4 and S09 to subject 5. "1" checks and "0"
        ' unchecks, and any other value, such as an empty field on first use, keeps the default
        ' set above.
        If Me.chkSubject1.Visible AndAlso Me.chkSubject1.Enabled Then
            Select Case al.S02
                Case "1" : Me.chkSubject1.Checked = True
                Case "0" : Me.chkSubject1.Checked = False
                Case Else
            End Select
        End If
        If Me.chkSubject2.Visible AndAlso Me.chkSubject2.Enabled Then
            Select Case al.S03
                Case "1" : Me.chkSubject2.Checked = True
                Case "0" : Me.chkSubject2.Checked = False
                Case Else
            End Select
        End If
        If Me.chkSubject3.Visible AndAlso Me.chkSubject3.Enabled Then
            Select Case al.S04
                Case "1" : Me.chkSubject3.Checked = True
                Case "0" : Me.chkSubject3.Checked = False
                Case Else
            End Select
        End If
        If Me.chkSubject4.Visible AndAlso Me.chkSubject4.Enabled Then
            Select Case al.S05
                Case "1" : Me.chkSubject4.Checked = True
                Case "0" : Me.chkSubject4.Checked = False
                Case Else
            End Select
        End If
        If Me.chkSubject5.Visible AndAlso Me.chkSubject5.Enabled Then
            Select Case al.S09
                Case "1" : Me.chkSubject5.Checked = True
                Case "0" : Me.chkSubject5.Checked = False
                Case Else
            End Select
        End If

        ' Only "1" or "2" selects a radio button. Any other stored value leaves the designer's
        ' default.
        Select Case al.S06
            Case "1" : Me.rdbDisp1.Checked = True
            Case "2" : Me.rdbDisp2.Checked = True
        End Select

        ' Range values are restored only when something was saved.
        If Not String.IsNullOrEmpty(al.S07) Then Me.txtSyusekiF.Value = al.S07
        If Not String.IsNullOrEmpty(al.S08) Then Me.txtSyusekiT.Value = al.S08

        '印刷モードでない場合のみ

        If Not PrintMode Then
            ' Titles are replaced only outside PrintMode.
            Me.TitleString = "出力の設定"
            Me.pnlJido.Title = "出力範囲の指定"
        End If

    End Sub

    ''' <summary>
    ''' Fetches the same record ModuleInitialize read, so fields not written below keep their
    ''' previously stored values. It then fills the owner, title and settings using the same field
    ''' mapping and returns the record.
    ''' </summary>
    Protected Overrides Function SetTC_PRINT_DEFAULT() As ComTeacher.TC_PRINT_DEFAULT
        Dim al As ComTeacher.TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        al.TeacherId = clsGlobal.G_TeacherId
        al.Title = Me.Name
        al.S01 = Me.txtSheetName.Text

        ' Hidden or disabled subjects are skipped. Their stored flag therefore survives a session
        ' in which the subject was unavailable to this teacher or grade.
        If Me.chkSubject1.Visible AndAlso Me.chkSubject1.Enabled Then
            If Me.chkSubject1.Checked Then
                al.S02 = "1"
            Else
                al.S02 = "0"
            End If
        End If
        If Me.chkSubject2.Visible AndAlso Me.chkSubject2.Enabled Then
            If Me.chkSubject2.Checked Then
                al.S03 = "1"
            Else
                al.S03 = "0"
            End If
        End If
        If Me.chkSubject3.Visible AndAlso Me.chkSubject3.Enabled Then
            If Me.chkSubject3.Checked Then
                al.S04 = "1"
            Else
                al.S04 = "0"
            End If
        End If
        If Me.chkSubject4.Visible AndAlso Me.chkSubject4.Enabled Then
            If Me.chkSubject4.Checked Then
                al.S05 = "1"
            Else
                al.S05 = "0"
            End If
        End If
        If Me.chkSubject5.Visible AndAlso Me.chkSubject5.Enabled Then
            If Me.chkSubject5.Checked Then
                al.S09 = "1"
            Else
                al.S09 = "0"
            End If
        End If

        ' The first checked radio button wins. If neither is checked, S06 keeps its fetched value.
        Select Case True
            Case Me.rdbDisp1.Checked : al.S06 = "1"
            Case Me.rdbDisp2.Checked : al.S06 = "2"
        End Select

        ' The range fields are always overwritten, even when empty. On the next load
        ' ModuleInitialize treats empty as "keep the default".
        al.S07 = Me.txtSyusekiF.Value
        al.S08 = Me.txtSyusekiT.Value

        Return al

    End Function
    
End Class
