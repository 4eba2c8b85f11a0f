''' <summary>
''' Collects the settings for printing or outputting a diagnosis sheet: a sheet title, a per-term or
''' year choice, five subject check boxes, display and range options, and a 評価 flag.
''' ModuleInitialize labels the controls from the subject and term tables. It narrows which subjects
''' can be chosen by G_Nen, teacher category and selected units, then restores the last saved
''' choices from L_TC_PRINT_DEFAULT. SetTC_PRINT_DEFAULT writes the current choices back into that
''' same record, keyed by the form Name plus "A" or "B". Callers read the outcome through
''' ReportName, SheetType, the default SubjectPrint indexer and HyokaPrint. Gaki and GakusyuMode are
''' read by ModuleInitialize, so their values at that time decide labels, panels and the settings
''' key.
''' </summary>
Public Class F_WHERESIN


    ''' <summary>
    ''' 設定した印刷タイトルを返します
    ''' </summary>
    Public ReadOnly Property ReportName() As String
        Get
            ' The text is returned as typed; txtSheetName_Validating rejects empty text and the
            ' characters : \ / ? * < > | before focus can leave the box.
            Return txtSheetName.Text
        End Get
    End Property

    ''' <summary>
    ''' 選択されたタイプを返します
    ''' </summary>
    Public ReadOnly Property SheetType As PrintSheetType
        Get
            ' Any state other than rdbSelect1 being checked maps to Nenkan, including the case
            ' where neither radio button is checked.
            If rdbSelect1.Checked = True Then
                Return PrintSheetType.AllSubject
            Else
                Return PrintSheetType.Nenkan
            End If
        End Get
    End Property

    Public Enum PrintSheetType
        ''' <summary>
        ''' 学期別全教科
        ''' </summary>
        AllSubject
        ''' <summary>
        ''' 年間指定教科のみ
        ''' </summary>
        Nenkan
    End Enum

    ''' <summary>
    ''' 指定された教科の印刷を行うかどうかを返します
    ''' </summary>
    Default Public ReadOnly Property SubjectPrint(ByVal intSubject As Integer) As Boolean
        Get
            ' As the Default property, callers can write form(code); intSubject is compared as
            ' text against each subject's ID, so a code matching none of the five cases falls
            ' through and returns False.
            Dim blnRet As Boolean = False
            Select Case intSubject.ToString
                Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)
                    If chkSubject1.Checked = True Then
                        blnRet = True
                    End If
                Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会)
                    If chkSubject2.Checked = True Then
                        blnRet = True
                    End If
                Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数)
                    If chkSubject3.Checked = True Then
                        blnRet = True
                    End If
                Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科)
                    If chkSubject4.Checked Then
                        blnRet = True
                    End If
                Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.人間科学_化学)
                    If chkSubject5.Checked Then
                        blnRet = True
                    End If

            End Select
            Return blnRet
        End Get
    End Property

    ''' <summary>
    ''' 評価印刷をするかどうかを表すプロパティ
    ''' </summary>
    Public ReadOnly Property HyokaPrint As Boolean
        Get
            ' This reflects the check box even while it is hidden in GakusyuMode, where the saved
            ' S10 value can still have checked it.
            Return chkHyoka.Checked
        End Get
    End Property

    ''' <summary>
    ''' The subject check applies only to the per-term choice; on failure it shows the message,
    ''' focuses the first subject box and returns False without calling the base.
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        If Me.rdbSelect1.Checked = True Then
            ' Below G_Nen 5, ModuleInitialize hides and unchecks chkSubject5, so only the first
            ' four boxes count; from grade 5 all five count, so a lone checked chkSubject5 passes.
            If ComShare.GL.clsGlobal.G_Nen < 5 Then
                If chkSubject1.Checked = False AndAlso chkSubject2.Checked = False _
                    AndAlso chkSubject3.Checked = False AndAlso chkSubject4.Checked = False Then
                    ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.コントロールに値がセットされていません, "教科")
                    chkSubject1.Focus()
                    Return False
                End If
            Else
                If chkSubject1.Checked = False AndAlso chkSubject2.Checked = False _
                                    AndAlso chkSubject3.Checked = False AndAlso chkSubject4.Checked = False _
                                    AndAlso chkSubject5.Checked = False Then
                    ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.コントロールに値がセットされていません, "教科")
                    chkSubject1.Focus()
                    Return False
                End If
            End If

        End If
        ' Once the subject check passes, the base implementation decides the final result.
        Return MyBase.OnOkButton()
    End Function

    ''' <summary>
    ''' Setting e.Cancel keeps focus in the text box until the name is valid.
    ''' </summary>
    Private Sub txtSheetName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSheetName.Validating
        If String.IsNullOrEmpty(txtSheetName.Text) Then

            '必須入力の場合(空白でないかの判定)
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.必須入力です, "シート名")
            ' The empty check runs first, so blank text shows the required-input message rather
            ' than the bad-character one.
            e.Cancel = True
            Exit Sub
        End If

        '印刷タイトルに使用できない文字が含まれているかどうか
        If txtSheetName.Text.IndexOf(":") <> -1 OrElse txtSheetName.Text.IndexOf("\") <> -1 OrElse _
         txtSheetName.Text.IndexOf("/") <> -1 OrElse txtSheetName.Text.IndexOf("?") <> -1 OrElse _
         txtSheetName.Text.IndexOf("*") <> -1 OrElse txtSheetName.Text.IndexOf("<") <> -1 OrElse _
         txtSheetName.Text.IndexOf(">") <> -1 OrElse txtSheetName.Text.IndexOf("|") <> -1 Then
            ' Any one of the eight listed characters fails the name, e.g. "a/b" fails on "/".
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.印刷シート名にシートに使えない文字が含まれています)
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Assignments to rdbSelect1.Checked in ModuleInitialize raise this handler whenever they
    ''' change the state, so the subject panel follows the restored choice.
    ''' </summary>
    Private Sub rdbSelect1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdbSelect1.CheckedChanged
        If rdbSelect1.Checked Then
            pnlSubject.Visible = True
        Else
            pnlSubject.Visible = False
        End If
    End Sub

    Protected Overrides Sub ModuleInitialize()
        ' The record for G_SubjectCd supplies the subject name shown on the year option.
        Dim subjectdata As TaldeLix.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.GL.clsGlobal.G_SubjectCd)

        ' With Gaki 0 the per-term label has no term name; otherwise the term name is looked up by
        ' Gakisei and Gaki, including the default Gaki of -1.
        If Me.Gaki = 0 Then
            Me.rdbSelect1.Text = "学期別　　　　　【４教科】"
            Me.rdbSelect3.Text = "年　間　　　　　【" + subjectdata.SubjectNm + "】"
        Else
            Dim sygaki As TaldeLix.SY_GAKI = ComDB.DBGlobal.G_SY.L_SY_GAKI.FindData(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei, Me.Gaki)


            Me.rdbSelect1.Text = "学期別(" + sygaki.NmGaki + ")【４教科】"
            Me.rdbSelect3.Text = "年　間　　　　【" + subjectdata.SubjectNm + "】"
        End If

        ' GakusyuMode hides pnlKomoku and chkHyoka and changes lblTekiyo's wording.
        If GakusyuMode = True Then
            lblTekiyo.Text = "(学習の様子を表示する)"
            Me.pnlKomoku.Visible = False
            chkHyoka.Visible = False
        Else
            lblTekiyo.Text = "(到達率の詳細を表示する)"
            Me.pnlKomoku.Visible = True
            chkHyoka.Visible = True
        End If
        ' Defaults start with per-term and all five subjects checked; the steps below can only
        ' uncheck and disable them before saved values are applied.
        rdbSelect1.Checked = True
        rdbSelect3.Checked = False
        chkSubject1.Checked = True
        chkSubject2.Checked = True
        chkSubject3.Checked = True
        chkSubject4.Checked = True
        chkSubject5.Checked = True
        ' Labels come from the subject table, in the order 国語, 社会, 算数, 理科, 人間科学_化学 for boxes one
        ' to five, matching the cases in SubjectPrint.
        chkSubject1.Text = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)).SubjectNm
        chkSubject2.Text = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会)).SubjectNm
        chkSubject3.Text = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数)).SubjectNm
        chkSubject4.Text = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科)).SubjectNm
        chkSubject5.Text = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.人間科学_化学)).SubjectNm
        ' For grade 5 and above the per-term label switches its full-width ４ to ５, e.g. "【４教科】"
        ' becomes "【５教科】".
        If ComShare.GL.clsGlobal.G_Nen < 5 Then
            chkSubject5.Checked = False
            chkSubject5.Visible = False
        Else
            chkSubject5.Checked = True
            rdbSelect1.Text = rdbSelect1.Text.Replace("４", "５")
        End If
        '先生の権限チェック
        If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.専科)) Then
            If ComShare.GL.clsGlobal.G_ClassKbn.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.全クラス) Then
                If ComDB.DBGlobal.G_TC.CheckSenkaSubject(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)) = False Then
                    chkSubject1.Checked = False
                    chkSubject1.Enabled = False
                End If
                If ComDB.DBGlobal.G_TC.CheckSenkaSubject(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会)) = False Then
                    chkSubject2.Checked = False
                    chkSubject2.Enabled = False
                End If
                If ComDB.DBGlobal.G_TC.CheckSenkaSubject(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数)) = False Then
                    chkSubject3.Checked = False
                    chkSubject3.Enabled = False
                End If
                If ComDB.DBGlobal.G_TC.CheckSenkaSubject(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科)) = False Then
                    chkSubject4.Checked = False
                    chkSubject4.Enabled = False
                End If
                If ComDB.DBGlobal.G_TC.CheckSenkaSubject(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.人間科学_化学)) = False Then
                    chkSubject5.Checked = False
                    chkSubject5.Enabled = False
                End If
            Else
                ' G_SubjectCd is compared as text with each subject ID, so at most one box stays
                ' enabled in this branch.
                If ComShare.GL.clsGlobal.G_SubjectCd.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語) Then
                    chkSubject1.Checked = False
                    chkSubject1.Enabled = False
                End If
                If ComShare.GL.clsGlobal.G_SubjectCd.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会) Then
                    chkSubject2.Checked = False
                    chkSubject2.Enabled = False
                End If
                If ComShare.GL.clsGlobal.G_SubjectCd.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数) Then
                    chkSubject3.Checked = False
                    chkSubject3.Enabled = False
                End If
                If ComShare.GL.clsGlobal.G_SubjectCd.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科) Then
                    chkSubject4.Checked = False
                    chkSubject4.Enabled = False
                End If
                If ComShare.GL.clsGlobal.G_SubjectCd.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.人間科学_化学) Then
                    chkSubject5.Checked = False
                    chkSubject5.Enabled = False
                End If
            End If
        End If
        ' The constant name applies unless a non-empty saved S01 replaces it further down.
        txtSheetName.Text = DEFAULT_SHEET_NAME

        '追記前期の時は単元選択画面と連動させる
        If Me.Gaki = 0 Then
            ' When Gaki is 0, a subject with no selected unit is also unchecked and disabled;
            ' nothing re-enables a box, so this and the teacher restriction combine.
            If C_TCN.L_TC_SENTAKU_TANGEN.ExistSentakuTangen(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)) = False Then
                chkSubject1.Checked = False
                chkSubject1.Enabled = False
            End If
            If C_TCN.L_TC_SENTAKU_TANGEN.ExistSentakuTangen(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会)) = False Then
                chkSubject2.Checked = False
                chkSubject2.Enabled = False
            End If
            If C_TCN.L_TC_SENTAKU_TANGEN.ExistSentakuTangen(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数)) = False Then
                chkSubject3.Checked = False
                chkSubject3.Enabled = False
            End If
            If C_TCN.L_TC_SENTAKU_TANGEN.ExistSentakuTangen(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科)) = False Then
                chkSubject4.Checked = False
                chkSubject4.Enabled = False
            End If
            If C_TCN.L_TC_SENTAKU_TANGEN.ExistSentakuTangen(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.人間科学_化学)) = False Then
                chkSubject5.Checked = False
                chkSubject5.Enabled = False
            End If

        End If

        ' The key is built exactly as in SetTC_PRINT_DEFAULT so saved settings are read back, e.g.
        ' a Name of F_WHERESIN gives F_WHERESINB when GakusyuMode is False.
        Dim strTitle As String = Me.Name
        If GakusyuMode = True Then
            strTitle += "A"
        Else
            strTitle += "B"
        End If
        Dim PrintDefault As ComTeacher.TC_PRINT_DEFAULT
        PrintDefault = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(strTitle)


        ' An empty S01 keeps the default sheet name set above.
        If String.IsNullOrEmpty(PrintDefault.S01) = False Then
            txtSheetName.Text = PrintDefault.S01
        End If
        ' S02 holds "1" for per-term and "2" for year; any other value leaves the earlier
        ' selection.
        Select Case PrintDefault.S02
            Case "1"
                rdbSelect1.Checked = True
            Case "2"
                rdbSelect3.Checked = True
        End Select
        ' The Enabled guard stops a saved "1" from re-checking a subject that the steps above
        ' disabled; the boxes map to S03, S04, S05, S06 and S11 in order.
        If chkSubject1.Enabled = True Then
            Select Case PrintDefault.S03
                Case "1"
                    chkSubject1.Checked = True
                Case "0"
                    chkSubject1.Checked = False
            End Select
        End If
        If chkSubject2.Enabled = True Then
            Select Case PrintDefault.S04
                Case "1"
                    chkSubject2.Checked = True
                Case "0"
                    chkSubject2.Checked = False
            End Select
        End If
        If chkSubject3.Enabled = True Then
            Select Case PrintDefault.S05
                Case "1"
                    chkSubject3.Checked = True
                Case "0"
                    chkSubject3.Checked = False
            End Select
        End If
        If chkSubject4.Enabled = True Then
            Select Case PrintDefault.S06
                Case "1"
                    chkSubject4.Checked = True
                Case "0"
                    chkSubject4.Checked = False
            End Select
        End If
        If chkSubject5.Enabled = True Then
            Select Case PrintDefault.S11
                Case "1"
                    chkSubject5.Checked = True
                Case "0"
                    chkSubject5.Checked = False
            End Select
        End If
        ' S07 holds "1" or "2" for the display radio buttons; other values leave them unchanged.
        Select Case PrintDefault.S07
            Case "1"
                rdbDisp1.Checked = True
            Case "2"
                rdbDisp2.Checked = True
        End Select
        ' Empty S08 and S09 values leave the range boxes at their current values.
        If String.IsNullOrEmpty(PrintDefault.S08) = False Then
            txtSyusekiF.Value = PrintDefault.S08
        End If
        If String.IsNullOrEmpty(PrintDefault.S09) = False Then
            txtSyusekiT.Value = PrintDefault.S09
        End If
        ' S10 holds "1" or "0" for chkHyoka; other values leave it unchanged.
        Select Case PrintDefault.S10
            Case "1"
                chkHyoka.Checked = True
            Case "0"
                chkHyoka.Checked = False
        End Select
        ' When PrintMode is False, the form and panel titles are replaced with 出力 wording.
        If PrintMode = False Then
            Me.TitleString = "出力の設定"
            Me.pnlJido.Title = "出力範囲の指定"
            Me.pnlKomoku.Title = "出力項目の指定"
        End If

        ' Running last, this forces the per-term choice and disables the year option when Gaki is
        ' 0, overriding any restored S02.
        If Me.Gaki = 0 Then
            rdbSelect1.Enabled = True
            rdbSelect1.Checked = True
            rdbSelect3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' デフォルトTCテーブル情報をセットする
    ''' </summary>
    Protected Overrides Function SetTC_PRINT_DEFAULT() As ComTeacher.TC_PRINT_DEFAULT
        'メインキー文字列
        Dim strTitle As String = Me.Name
        ' This suffix must match the one in ModuleInitialize, or saved settings are written under
        ' a key that is never read.
        If GakusyuMode = True Then
            strTitle += "A"
        Else
            strTitle += "B"
        End If

        Dim PrintDefault As ComTeacher.TC_PRINT_DEFAULT
        ' The fetched record is filled in place and returned, so fields not set below keep their
        ' stored values.
        PrintDefault = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(strTitle)

        With PrintDefault
            .TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            .Title = strTitle

            .S01 = txtSheetName.Text
            ' Select Case True takes the first checked radio; if neither is checked, S02 keeps its
            ' previous value.
            Select Case True
                Case rdbSelect1.Checked
                    .S02 = "1"
                Case rdbSelect3.Checked
                    .S02 = "2"
            End Select
            If chkSubject1.Checked Then
                .S03 = "1"
            Else
                .S03 = "0"
            End If
            If chkSubject2.Checked Then
                .S04 = "1"
            Else
                .S04 = "0"
            End If
            If chkSubject3.Checked Then
                .S05 = "1"
            Else
                .S05 = "0"
            End If
            If chkSubject4.Checked Then
                .S06 = "1"
            Else
                .S06 = "0"
            End If
            ' S11 is written only for grade 5 and above; for lower grades the stored S11 stays as
            ' it was.
            If ComShare.GL.clsGlobal.G_Nen >= 5 Then
                If chkSubject5.Checked Then
                    .S11 = "1"
                Else
                    .S11 = "0"
                End If
            End If
            Select Case True
                Case rdbDisp1.Checked
                    .S07 = "1"
                Case rdbDisp2.Checked
                    .S07 = "2"
            End Select
            ' Range values are stored as they are, even when empty; on restore, empty values are
            ' skipped.
            .S08 = txtSyusekiF.Value
            .S09 = txtSyusekiT.Value
            ' S10 is stored from the check box even when it is hidden in GakusyuMode.
            If chkHyoka.Checked Then
                .S10 = "1"
            Else
                .S10 = "0"
            End If
        End With

        Return PrintDefault
    End Function

    ''' <summary>
    ''' This is the sheet title applied when no saved S01 exists.
    ''' </summary>
    Private Const DEFAULT_SHEET_NAME As String = "成績診断シート"

    ''' <summary>
    ''' Gaki 0 selects the term-less labels, the selected-unit restriction and the forced per-term
    ''' choice; any other value, including the default -1, takes the term lookup path.
    ''' </summary>
    Public Property Gaki As Integer = -1
    ''' <summary>
    ''' GakusyuMode chooses the "A" or "B" settings key and whether pnlKomoku and chkHyoka are
    ''' shown.
    ''' </summary>
    Public Property GakusyuMode As Boolean = False
End Class
