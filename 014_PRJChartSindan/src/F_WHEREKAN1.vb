' Dialog for a per-term, per-viewpoint grade diagnosis sheet: the user picks subjects, a sheet
' name, a target range and print items, and the choices are checked and saved as per-teacher
' defaults. ModuleInitialize narrows the subject checkboxes in passes (hide, disable, then apply
' saved defaults), and SetTC_PRINT_DEFAULT writes the same fields back under the same key.
' OnOkButton refuses confirmation unless a visible subject is checked. GakusyuMode has to be set
' before ModuleInitialize is called, because both the wording and the defaults key depend on it.
' Callers read the results through ReportName, the default indexer SubjectPrint, PrintHyoka and
' PrintMemo.
Imports ComShare
Imports ComShare.MS
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComDB
Imports ComDB.DBGlobal

Public Class F_WHEREKAN1
#Region " プロパティ "
    Public Property Gaki As Integer = -1
    ''' <summary>
    ''' Switches the labels, hides the memo checkbox, and picks the "A" or "B" suffix of the
    ''' defaults key used both when loading and when saving.
    ''' </summary>
    Public Property GakusyuMode As Boolean = False
    Private Const DEFAULT_SHEET_NAME As String = "成績診断シート【観点別・学期】"
#End Region

#Region " パブリックプロパティ "
    ''' <summary>
    ''' Returns the text exactly as entered; txtSheetName_Validating is what rejects an empty name
    ''' or one with forbidden characters.
    ''' </summary>
    Public ReadOnly Property ReportName As String
        Get
            Return txtSheetName.Text
        End Get
    End Property

    ''' <summary>
    ''' Compares the code's string form with each subject ID; any other code returns False. For
    ''' example, passing the 算数 code returns chkSubject3.Checked. Visibility is not checked here,
    ''' but ModuleInitialize unchecks every box it hides.
    ''' </summary>
    Default Public ReadOnly Property SubjectPrint(ByVal intSubject As Integer) As Boolean
        Get
            Dim blnRtn As Boolean = False

            '教科別にチェックボックスの設定を読み取り
            Select Case intSubject.ToString
                '国語
                Case ToID(ComShare.CS.clsCst.教科コード.国語)
                    If chkSubject1.Checked Then blnRtn = True
                    '社会
                Case ToID(ComShare.CS.clsCst.教科コード.社会)
                    If chkSubject2.Checked Then blnRtn = True
                    '算数
                Case ToID(ComShare.CS.clsCst.教科コード.算数)
                    If chkSubject3.Checked Then blnRtn = True
                    '理科
                Case ToID(ComShare.CS.clsCst.教科コード.理科)
                    If chkSubject4.Checked Then blnRtn = True
                    '総合
                Case ToID(ComShare.CS.clsCst.教科コード.総合)
                    If chkSubject5.Checked Then blnRtn = True
            End Select

            Return blnRtn
        End Get
    End Property
    ''' <summary>
    ''' 評価の印刷チェック
    ''' </summary>
    Public ReadOnly Property PrintHyoka() As Boolean
        Get
            ' In GakusyuMode this checkbox is relabelled 評価.
            Return chkKoumoku.Checked
        End Get
    End Property
    ''' <summary>
    ''' メモの印刷チェック
    ''' </summary>
    Public ReadOnly Property PrintMemo() As Boolean
        Get
            ' In GakusyuMode the checkbox is hidden, but its state still comes from saved field
            ' S11, so this can return True while the box is invisible.
            Return chkMemo.Checked
        End Get
    End Property

#End Region

#Region " シート作成時 独自の処理 "
    ''' <summary>
    ''' 独自のチェック処理
    ''' （教科を1つ以上選択している）
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        '教科指定が正しくない場合にエラーにする
        Dim chkFlg As Boolean = False
        ' Only visible boxes count, so a subject hidden for this grade can never satisfy the
        ' check.
        For Each chkSubject As ComControl.ComCheckBox In {chkSubject1, chkSubject2, chkSubject3, chkSubject4, chkSubject5}
            If chkSubject.Visible AndAlso chkSubject.Checked Then
                chkFlg = True
                Exit For
            End If
        Next
        If chkFlg = False Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.未選択エラー, "教科")

            ' Moves focus to the first visible subject so the user lands on the group that needs
            ' fixing.
            For Each chkSubject As ComControl.ComCheckBox In {chkSubject1, chkSubject2, chkSubject3, chkSubject4, chkSubject5}
                If chkSubject.Visible Then
                    chkSubject.Focus()
                    Exit For
                End If
            Next

            Return False
        End If

        ' The base class's own checks run only after the subject check passes.
        Return MyBase.OnOkButton
    End Function

#End Region

#Region " フォームイベント等 "

    ''' <summary>
    ''' シート名が使用できない文字が含まれていないか
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtSheetName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSheetName.Validating
        ' Setting e.Cancel keeps focus in the text box until a name is entered.
        If String.IsNullOrEmpty(txtSheetName.Text) = True Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.未入力エラー, "シート名")
            e.Cancel = True
            Exit Sub
        End If
        ' Any one of these eight characters anywhere in the name cancels validation with a single
        ' message.
        If txtSheetName.Text.IndexOf(":") <> -1 OrElse _
           txtSheetName.Text.IndexOf("\") <> -1 OrElse _
           txtSheetName.Text.IndexOf("/") <> -1 OrElse _
           txtSheetName.Text.IndexOf("?") <> -1 OrElse _
           txtSheetName.Text.IndexOf("*") <> -1 OrElse _
           txtSheetName.Text.IndexOf("<") <> -1 OrElse _
           txtSheetName.Text.IndexOf(">") <> -1 OrElse _
           txtSheetName.Text.IndexOf("|") <> -1 Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.シート名使用不可文字)
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Protected Overrides Sub ModuleInitialize()
        If GakusyuMode = True Then
            lblTekiyo.Text = "(学習の様子を表示する)"
            chkKoumoku.Text = "評価"
            chkMemo.Visible = False
        Else
            lblTekiyo.Text = "(学習の様子を表示しない)"
        End If

        '教科選択ボタンの初期設定
        chkSubject1.Checked = True
        chkSubject2.Checked = True
        chkSubject3.Checked = True
        chkSubject4.Checked = True
        chkSubject5.Checked = True
        ' The captions come from the subject master rather than being fixed text.
        chkSubject1.Text = G_SY.L_SY_SUBJECT.FindData(CInt(ToID(clsCst.教科コード.国語))).SubjectNm
        chkSubject2.Text = G_SY.L_SY_SUBJECT.FindData(CInt(ToID(clsCst.教科コード.社会))).SubjectNm
        chkSubject3.Text = G_SY.L_SY_SUBJECT.FindData(CInt(ToID(clsCst.教科コード.算数))).SubjectNm
        chkSubject4.Text = G_SY.L_SY_SUBJECT.FindData(CInt(ToID(clsCst.教科コード.理科))).SubjectNm
        chkSubject5.Text = G_SY.L_SY_SUBJECT.FindData(CInt(ToID(clsCst.教科コード.総合))).SubjectNm

        'マスタに存在しない教科のコントロールを非表示に
        If clsUtil.CheckUseSubject(G_Nen, CStr(CInt(ToID(clsCst.教科コード.国語)))) = False Then
            chkSubject1.Visible = False
            chkSubject1.Checked = False
        End If
        If clsUtil.CheckUseSubject(G_Nen, CStr(CInt(ToID(clsCst.教科コード.社会)))) = False Then
            chkSubject2.Visible = False
            chkSubject2.Checked = False
        End If
        If clsUtil.CheckUseSubject(G_Nen, CStr(CInt(ToID(clsCst.教科コード.算数)))) = False Then
            chkSubject3.Visible = False
            chkSubject3.Checked = False
        End If
        If clsUtil.CheckUseSubject(G_Nen, CStr(CInt(ToID(clsCst.教科コード.理科)))) = False Then
            chkSubject4.Visible = False
            chkSubject4.Checked = False
        End If
        '総合
        If G_Nen < 5 Then
            chkSubject5.Visible = False
            chkSubject5.Checked = False
        End If

        '成績処理不可の教科を非表示に
        If DBGlobal.G_TC.D_TC_INFO.TeacherKbn = CInt(ToID(clsCst.先生区分.学年会計)) Then
            ' If the class is not the HR class type, CheckSenkaSubject decides each subject.
            ' Otherwise only the subject recorded on the current class stays enabled.
            If G_ClassKbn.ToString <> ToID(clsCst.クラス区分.ＨＲクラス) Then
                If DBGlobal.G_TC.CheckSenkaSubject(CInt(ToID(clsCst.教科コード.国語))) = False Then
                    chkSubject1.Checked = False
                    chkSubject1.Enabled = False
                End If
                If DBGlobal.G_TC.CheckSenkaSubject(CInt(ToID(clsCst.教科コード.社会))) = False Then
                    chkSubject2.Checked = False
                    chkSubject2.Enabled = False
                End If
                If DBGlobal.G_TC.CheckSenkaSubject(CInt(ToID(clsCst.教科コード.算数))) = False Then
                    chkSubject3.Checked = False
                    chkSubject3.Enabled = False
                End If
                If DBGlobal.G_TC.CheckSenkaSubject(CInt(ToID(clsCst.教科コード.理科))) = False Then
                    chkSubject4.Checked = False
                    chkSubject4.Enabled = False
                End If
                If DBGlobal.G_TC.CheckSenkaSubject(CInt(ToID(clsCst.教科コード.総合))) = False Then
                    chkSubject5.Checked = False
                    chkSubject5.Enabled = False
                End If
            Else
                ' For example, if the class record's SubjectCd equals the 社会 code, only
                ' chkSubject2 remains enabled and the other four are unchecked and disabled.
                Dim ci As ComClass.CL_INFO = C_CL.L_CL_INFO.FindData(G_ClassId)
                If ci.SubjectCd.ToString <> ToID(clsCst.教科コード.国語) Then
                    chkSubject1.Checked = False
                    chkSubject1.Enabled = False
                End If
                If ci.SubjectCd.ToString <> ToID(clsCst.教科コード.社会) Then
                    chkSubject2.Checked = False
                    chkSubject2.Enabled = False
                End If
                If ci.SubjectCd.ToString <> ToID(clsCst.教科コード.算数) Then
                    chkSubject3.Checked = False
                    chkSubject3.Enabled = False
                End If
                If ci.SubjectCd.ToString <> ToID(clsCst.教科コード.理科) Then
                    chkSubject4.Checked = False
                    chkSubject4.Enabled = False
                End If
                If ci.SubjectCd.ToString <> ToID(clsCst.教科コード.総合) Then
                    chkSubject5.Checked = False
                    chkSubject5.Enabled = False
                End If
            End If
        End If

        'デフォルト値のオーバーライド
        Dim title As String = Name
        If GakusyuMode Then
            title &= "A"
        Else
            title &= "B"
        End If
        Dim defInfo As ComTeacher.TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(title)
        ' An empty saved name leaves the text box's initial text in place.
        If Not String.IsNullOrEmpty(defInfo.S01) Then txtSheetName.Text = defInfo.S01
        '国語
        If chkSubject1.Visible AndAlso chkSubject1.Enabled = True Then
            Select Case defInfo.S02
                Case "1"
                    chkSubject1.Checked = True
                Case "0"
                    chkSubject1.Checked = False
            End Select
        End If
        '社会
        If chkSubject2.Visible AndAlso chkSubject2.Enabled = True Then
            Select Case defInfo.S03
                Case "1"
                    chkSubject2.Checked = True
                Case "0"
                    chkSubject2.Checked = False
            End Select
        End If
        '算数
        If chkSubject3.Visible AndAlso chkSubject3.Enabled = True Then
            Select Case defInfo.S04
                Case "1"
                    chkSubject3.Checked = True
                Case "0"
                    chkSubject3.Checked = False
            End Select
        End If
        '理科
        If chkSubject4.Visible AndAlso chkSubject4.Enabled = True Then
            Select Case defInfo.S05
                Case "1"
                    chkSubject4.Checked = True
                Case "0"
                    chkSubject4.Checked = False
            End Select
        End If
        '総合
        If chkSubject5.Visible AndAlso chkSubject5.Enabled = True Then
            Select Case defInfo.S10
                Case "1"
                    chkSubject5.Checked = True
                Case "0"
                    chkSubject5.Checked = False
            End Select
        End If
        ' S06 selects the target radio button; any other value leaves the radio buttons as they
        ' were.
        Select Case defInfo.S06
            Case "1"
                rdbDisp1.Checked = True
            Case "2"
                rdbDisp2.Checked = True
        End Select
        ' Range values are applied only when saved, so empty fields keep the controls' initial
        ' values.
        If Not String.IsNullOrEmpty(defInfo.S07) Then txtSyusekiF.Value = defInfo.S07
        If Not String.IsNullOrEmpty(defInfo.S08) Then txtSyusekiT.Value = defInfo.S08
        '印刷項目の指定
        Select Case defInfo.S09
            Case "1"
                chkKoumoku.Checked = True
            Case "0"
                chkKoumoku.Checked = False
        End Select

        'メモの印刷 or 非印刷（メモは、評価入力で使用されなくなった）
        Select Case defInfo.S11
            Case "0"
                chkMemo.Checked = False
            Case Else
                chkMemo.Checked = True
        End Select

        '印刷指定
        If Not PrintMode Then
            TitleString = "出力の設定"
            pnlJido.Title = "出力範囲の指定"
            pnlKomoku.Title = "出力項目の指定"
        End If


    End Sub

    ''' <summary>
    ''' Starts from the record already stored under the key, so any field not assigned below keeps
    ''' its loaded value. The flags of hidden or disabled subjects are not assigned and so stay as
    ''' they were.
    ''' </summary>
    Protected Overrides Function SetTC_PRINT_DEFAULT() As ComTeacher.TC_PRINT_DEFAULT

        Dim title As String = Name
        If GakusyuMode Then
            title &= "A"
        Else
            title &= "B"
        End If
        Dim defInfo As ComTeacher.TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(title)
        ' Stamps the record with the current teacher and the same key that ModuleInitialize reads.
        defInfo.TeacherId = G_TeacherId
        defInfo.Title = title
        'シート名
        defInfo.S01 = txtSheetName.Text
        '教科選択ボタンの設定(成績処分対象外の教科を保存時は『0』とする)
        '国語
        If chkSubject1.Visible AndAlso chkSubject1.Enabled Then
            If chkSubject1.Checked Then
                defInfo.S02 = "1"
            Else
                defInfo.S02 = "0"
            End If
        End If
        '社会
        If chkSubject2.Visible AndAlso chkSubject2.Enabled Then
            If chkSubject2.Checked Then
                defInfo.S03 = "1"
            Else
                defInfo.S03 = "0"
            End If
        End If
        '算数
        If chkSubject3.Visible AndAlso chkSubject3.Enabled Then
            If chkSubject3.Checked Then
                defInfo.S04 = "1"
            Else
                defInfo.S04 = "0"
            End If
        End If
        '理科
        If chkSubject4.Visible AndAlso chkSubject4.Enabled Then
            If chkSubject4.Checked Then
                defInfo.S05 = "1"
            Else
                defInfo.S05 = "0"
            End If
        End If
        '総合
        If chkSubject5.Visible AndAlso chkSubject5.Enabled Then
            If chkSubject5.Checked Then
                defInfo.S10 = "1"
            Else
                defInfo.S10 = "0"
            End If
        End If

        '印刷対象者
        Select Case True
            Case rdbDisp1.Checked
                defInfo.S06 = "1"
            Case rdbDisp2.Checked
                defInfo.S06 = "2"
        End Select
        '集計範囲
        defInfo.S07 = txtSyusekiF.Value
        defInfo.S08 = txtSyusekiT.Value
        '印刷項目の指定
        If chkKoumoku.Checked Then
            defInfo.S09 = "1"
        Else
            defInfo.S09 = "0"
        End If

        'メモの印刷 or 非印刷（メモは、評価入力で使用されなくなった）
        If chkMemo.Checked Then
            defInfo.S11 = "1"
        Else
            defInfo.S11 = "0"
        End If

        Return defInfo
    End Function

#End Region
End Class
