' Handles the form's text-box, combo-box and note-paste events. A pasted note comment is merged
' into the record for the selected tab and shown again when it belongs to the child on screen.
' Entry and edit events keep the character count and the image preview in step with the focused
' field. The handlers share form state: _LoadFlag silences change events while data loads,
' _ImagePreview is refreshed on change only after an Enter handler has shown it, and
' _ActiveControl holds the language field for the example list. Mark, eyesight and hearing fields
' use toggles or filtered keys, and the hearing KeyDown handler passes _RightClick to the KeyPress
' that follows.
Imports ComClass.CS_DBIO
Imports com = ComClass
Imports ComBase
Imports ComConst.CS_ComConst
Imports ComConst.ClsCst
Imports ComConst.CS_ComConst.Def_ClassCD_Jidou
Imports ComShare.clsShareFunc
Imports ComShare.CS.clsUtil
Imports ComShare.CS.InputCharTypeExtend
Imports ComShare.JD
Imports ComShare.GL
Imports System.Drawing.Imaging

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

#Region "看護師常駐モード用関連"

    '----------------------------------------------------------------------
    '   見守りノート貼付イベント
    '----------------------------------------------------------------------
    Private Sub MimamoriNote_PasteMimamoriNote(Contents As ComClass.JD_MIMAMORI) Handles _MimamoriNote.PasteMimamoriNote

        ' Writes the pasted comment into the record for the selected tab and saves it with
        ' SetData. Each record is keyed by the note's child ID and the current term G_Gaki. The
        ' visible field is refreshed only when that child is the one on screen (_JidoId). A
        ' missing payload does nothing.
        If Contents Is Nothing = True Then Exit Sub

        ' While _TenFlg is True the paste is ignored, and _MimamoriPasteFlg at the end is not set
        ' either.
        If _TenFlg = True Then Exit Sub

        ' *** タブごとに見守りノートを反映するテーブルが異なる ***
        If TabControl1.SelectedTab Is tpgDtk Then
            ' 獲得しました	

            Dim jidou As com.JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(Contents.JidoId, ComShare.GL.clsGlobal.G_Gaki)
            ' この時点でレコードがなくても良しとする
            jidou.JidoId = Contents.JidoId
            ' FindData's result is used with no Nothing check, so it must return an instance even
            ' when no row exists. The key fields are then filled in so SetData stores the record
            ' under this child and term.
            jidou.Gaki = ComShare.GL.clsGlobal.G_Gaki
            ' PasteJidoInfo takes the current text and the pasted comment, and its return value
            ' replaces the stored text, so the merge rule is decided there and is the same for
            ' every tab.
            jidou.DotokuSyoken = PasteJidoInfo(jidou.DotokuSyoken, Contents.Comment, String.Empty, String.Empty)
            ' SetData runs before the screen refresh, so the record already holds the merged text.
            ' It is saved even when the note is for a child other than the one shown.
            C_CL.L_JD_AYUMI_JIDO.SetData(jidou)

            ' 当タブにて貼付けたとき
            If _JidoId = Contents.JidoId Then
                ' The field name is built from the term number, so G_Gaki 2 gives txtDotoku2. Find
                ' must return at least one match, because indexing an empty result array throws.
                Dim objText As String = String.Format("txtDotoku{0}", ComShare.GL.clsGlobal.G_Gaki.ToString)
                With CType(Me.Controls.Find(objText, True)(0), ComControl.ComEdit)
                    .SetValue(jidou.DotokuSyoken)
                End With
            End If

        ElseIf TabControl1.SelectedTab Is tpgSkn Then
            ' 身につけました 
            Dim jidou As com.JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(Contents.JidoId, ComShare.GL.clsGlobal.G_Gaki)
            ' この時点でレコードがなくても良しとする
            jidou.JidoId = Contents.JidoId
            jidou.Gaki = ComShare.GL.clsGlobal.G_Gaki
            ' Same sequence as the moral-education branch, merging into the Syoken text and
            ' refreshing the txtSyoken field for the term.
            jidou.Syoken = PasteJidoInfo(jidou.Syoken, Contents.Comment, String.Empty, String.Empty)
            C_CL.L_JD_AYUMI_JIDO.SetData(jidou)

            ' 当タブにて貼付けたとき
            If _JidoId = Contents.JidoId Then
                Dim objText As String = String.Format("txtSyoken{0}", ComShare.GL.clsGlobal.G_Gaki.ToString)
                With CType(Me.Controls.Find(objText, True)(0), ComControl.ComEdit)
                    .SetValue(jidou.Syoken)
                End With
            End If

        ElseIf TabControl1.SelectedTab Is tpgSou Then

            Dim jidou As com.JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(Contents.JidoId, ComShare.GL.clsGlobal.G_Gaki)
            ' この時点でレコードがなくても良しとする
            jidou.JidoId = Contents.JidoId
            jidou.Gaki = ComShare.GL.clsGlobal.G_Gaki
            ' Same sequence again for the SHyouka text, refreshing txtSHyouka plus the term number
            ' when the child is on screen.
            jidou.SHyouka = PasteJidoInfo(jidou.SHyouka, Contents.Comment, String.Empty, String.Empty)
            C_CL.L_JD_AYUMI_JIDO.SetData(jidou)

            ' 当タブにて貼付けたとき
            If _JidoId = Contents.JidoId Then
                Dim objText As String = String.Format("txtSHyouka{0}", ComShare.GL.clsGlobal.G_Gaki.ToString)
                With CType(Me.Controls.Find(objText, True)(0), ComControl.ComEdit)
                    .SetValue(jidou.SHyouka)
                End With
            End If

        ElseIf TabControl1.SelectedTab Is tpgGai Then
            ' 語学
            Dim jidou As com.JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(Contents.JidoId, ComShare.GL.clsGlobal.G_Gaki)
            ' この時点でレコードがなくても良しとする
            jidou.JidoId = Contents.JidoId
            jidou.Gaki = ComShare.GL.clsGlobal.G_Gaki
            ' The first radio button decides which of the two language texts gets the paste. The
            ' refresh block below tests the same radio button, so the field updated on screen
            ' matches the one saved.
            If Me.rdbGaiInput1.Checked = True Then
                jidou.LHyouka = PasteJidoInfo(jidou.LHyouka, Contents.Comment, String.Empty, String.Empty)
            Else
                jidou.LSyoken = PasteJidoInfo(jidou.LSyoken, Contents.Comment, String.Empty, String.Empty)
            End If
            C_CL.L_JD_AYUMI_JIDO.SetData(jidou)

            ' 当タブにて貼付けたとき
            If _JidoId = Contents.JidoId Then
                If Me.rdbGaiInput1.Checked = True Then
                    Dim objText As String = String.Format("txtLHyouka{0}", ComShare.GL.clsGlobal.G_Gaki.ToString)
                    With CType(Me.Controls.Find(objText, True)(0), ComControl.ComEdit)
                        .SetValue(jidou.LHyouka)
                    End With
                Else
                    ' With the second radio button selected, the LSyoken field for the term is
                    ' refreshed with the merged text.
                    Dim objText As String = String.Format("txtLSyoken{0}", ComShare.GL.clsGlobal.G_Gaki.ToString)
                    Me.Controls.Find(objText, True)(0).Text = jidou.LSyoken
                End If
            End If

        ElseIf TabControl1.SelectedTab Is tpgKou Then
            '項目
            ' 該当セルの項目を取得する
            Dim col As Integer = FpSpreadKou.ActiveSheet.Cells(FpSpreadKou_Sheet1.ActiveRowIndex, COL_KOU_SubjectNm).Tag.ToString
            ' The subject code comes from the Tag of the subject-name cell in FpSpreadKou's active
            ' row, converted to Integer. The paste therefore goes to the subject of the row the
            ' cursor is on.
            Dim subjectCd As Integer = col

            ' Subject records are keyed by child, term and subject code, so all three are set on
            ' the returned object before it is saved.
            Dim tokugaku As com.JD_AYUMI_TOKUGAKU = C_CL.L_JD_AYUMI_TOKUGAKU.FindData(Contents.JidoId, _
                                                                                     ComShare.GL.clsGlobal.G_Gaki, subjectCd)
            ' この時点でレコードがなくても良しとする
            tokugaku.JidoId = Contents.JidoId
            tokugaku.Gaki = ComShare.GL.clsGlobal.G_Gaki
            tokugaku.SubjectCd = subjectCd
            tokugaku.Hyoka = PasteJidoInfo(tokugaku.Hyoka, Contents.Comment, String.Empty, String.Empty)

            C_CL.L_JD_AYUMI_TOKUGAKU.SetData(tokugaku)

            ' 当タブにて貼付けたとき
            If _JidoId = Contents.JidoId Then
                ' On this tab the merged text goes back into the Hyoka cell of the active grid row
                ' instead of a text box.
                FpSpreadKou.SetValue(FpSpreadKou_Sheet1.ActiveRowIndex, COL_KOU_Hyoka, tokugaku.Hyoka)
            End If

        ElseIf TabControl1.SelectedTab Is tpgTok Then
            ' 特に配慮がいること 
            Dim TokuInfo As com.JD_INFO = C_CL.L_JD_INFO.FindData(ComShare.GL.clsGlobal.G_Gaki, Contents.JidoId)
            ' この時点でレコードがなくても良しとする
            TokuInfo.JidoId = Contents.JidoId
            ' JD_INFO's FindData takes the term first and the child ID second, the reverse of the
            ' other lookups in this method.
            TokuInfo.Gaki = ComShare.GL.clsGlobal.G_Gaki
            TokuInfo.TSyoken = PasteJidoInfo(TokuInfo.TSyoken, Contents.Comment, String.Empty, String.Empty)
            C_CL.L_JD_INFO.SetData(TokuInfo)

            ' 当タブにて貼付けたとき
            If _JidoId = Contents.JidoId Then
                Dim objText As String = String.Format("txtTSyoken{0}", ComShare.GL.clsGlobal.G_Gaki.ToString)
                With CType(Me.Controls.Find(objText, True)(0), ComControl.ComEdit)
                    .SetValue(TokuInfo.TSyoken)
                End With
            End If

        End If

        ' This flag is set after any branch, including when the selected tab matches none of them
        ' and nothing was written.
        _MimamoriPasteFlg = True
    End Sub
#End Region

#Region "その他"
    '--------------------------------------------------------------------------
    '   Enter時のイベント(コントロール名からプレビュー位置を設定します)
    '--------------------------------------------------------------------------
    Private Sub txtPreviewOn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtGyojiM1.Enter, txtCkatsuM1.Enter, txtJkatsuM1.Enter, txtGkatsuM1.Enter, _
                txtGyojiM2.Enter, txtCkatsuM2.Enter, txtJkatsuM2.Enter, txtGkatsuM2.Enter, _
                txtGyojiM3.Enter, txtCkatsuM3.Enter, txtJkatsuM3.Enter, txtGkatsuM3.Enter, _
                txtTSyoken1.Enter, txtTSyoken2.Enter, txtTSyoken3.Enter, _
                txtBiko1.Enter, txtBiko2.Enter, txtBiko3.Enter, _
                txtSyoken1.Enter, txtSyoken2.Enter, txtSyoken3.Enter, _
                txtSHyouka1.Enter, txtSHyouka2.Enter, txtSHyouka3.Enter, _
                txtSKanten1.Enter, txtSKanten2.Enter, txtSKanten3.Enter, _
                txtSougou1.Enter, txtSougou2.Enter, txtSougou3.Enter, _
                txtLHyouka1.Enter, txtLHyouka2.Enter, txtLHyouka3.Enter, _
                txtLkanten1.Enter, txtLkanten2.Enter, txtLkanten3.Enter, _
                txtLanguage1.Enter, txtLanguage2.Enter, txtLanguage3.Enter, _
                txtLSyoken1.Enter, txtLSyoken2.Enter, txtLSyoken3.Enter, _
                txtYobi1.Enter, txtYobi2.Enter, txtYobi3.Enter, txtYobi4.Enter, txtYobi5.Enter, _
                txtYobi6.Enter, txtYobi7.Enter, txtYobi8.Enter, txtYobi9.Enter, txtYobi10.Enter, _
                txtYobi11.Enter, txtYobi12.Enter, txtYobi13.Enter, txtYobi14.Enter, txtYobi15.Enter, _
                txtYobi16.Enter, txtYobi17.Enter, txtYobi18.Enter, txtYobi19.Enter, txtYobi20.Enter, _
                txtDotoku1.Enter, txtDotoku2.Enter, txtDotoku3.Enter, _
                txtKoryuSyoken.Enter, txtGSyoken.Enter

        ' ControlMojiSu runs with the entered field here and again on each text change, before any
        ' preview decision is made.
        ControlMojiSu(CType(sender, ComControl.ComEdit))

        Select Case CType(sender, ComControl.ComEdit).Name

            Case txtLanguage1.Name, txtLanguage2.Name, txtLanguage3.Name, _
                 txtLkanten1.Name, txtLkanten2.Name, txtLkanten3.Name, _
                 txtLHyouka1.Name, txtLHyouka2.Name, txtLHyouka3.Name, _
                 txtLSyoken1.Name, txtLSyoken2.Name, txtLSyoken3.Name

                ' Only the language fields record themselves as _ActiveControl. txtLanguage_Leave
                ' clears it again unless focus moves to one of the three example-sentence buttons.
                _ActiveControl = CType(sender, Control)

                ' --------------------------------------------------
                ' 文例一覧の検索実行 
                ' ※メモ:コントロールが作成直後はNothingになっている
                '       Enter前にリストの項目が選択された場合LEAVEには入らないため
                '       前回選択された文例がリストより消されることを回避するため
                '       初期表示時は、処理をバイパスする
                If Not _JidoBunrei Is Nothing Then
                    Dim varName As String       ' コントロール名称
                    Dim varBunType As Integer   ' 文例区分
                    Dim varHyoSyoType As Integer ' 評語称揚区分
                    ' Both codes start at -1 and are overwritten by whichever name case below
                    ' matches.
                    varBunType = -1
                    varHyoSyoType = -1

                    With CType(sender, ComControl.ComEdit)
                        varName = .Name
                    End With
                    Select Case varName
                        Case txtLanguage1.Name, txtLanguage2.Name, txtLanguage3.Name
                            ' 語学/言語の場合
                            varBunType = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.文例区分.語学_言語).Substring(0, 2)
                            ' ToID returns a string split into two parts: the first two characters
                            ' become varBunType and the next two varHyoSyoType, each converted to
                            ' Integer. For an illustrative ID such as 0102, the values would be 1
                            ' and 2.
                            varHyoSyoType = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.文例区分.語学_言語).Substring(2, 2)

                        Case txtLkanten1.Name, txtLkanten2.Name, txtLkanten3.Name
                            ' 語学/着眼点の場合
                            varBunType = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.文例区分.語学_着眼点).Substring(0, 2)
                            ' Same two-part split for the observation-point category.
                            varHyoSyoType = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.文例区分.語学_着眼点).Substring(2, 2)

                        Case txtLHyouka1.Name, txtLHyouka2.Name, txtLHyouka3.Name
                            ' 語学/評価の場合
                            varBunType = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.文例区分.語学_評価).Substring(0, 2)
                            ' Same split for the rating category of the language fields.
                            varHyoSyoType = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.文例区分.語学_評価).Substring(2, 2)

                        Case txtLSyoken1.Name, txtLSyoken2.Name, txtLSyoken3.Name
                            ' 語学/指導所見の場合
                            varBunType = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.文例区分.語学_指導所見).Substring(0, 2)
                            ' Same split for the guidance-remark category.
                            varHyoSyoType = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.文例区分.語学_指導所見).Substring(2, 2)

                    End Select

                    ' ※メモ
                    ' 先ほど設定した、プロパティ(DisplayMember)が優先されて設定される
                    _JidoBunrei.RefreshList(varBunType, varHyoSyoType)

                End If

            ' Fields other than the language ones leave _ActiveControl and the example list
            ' untouched.
            Case Else

        End Select

        ' Entering one of the Yobi11 to Yobi20 boxes checks the radio button with the same number,
        ' so typing in a box also selects its option. Boxes 11 to 15 sit under the appropriate
        ' heading and 16 to 20 under the inappropriate one.
        Select Case CType(sender, Control).Name

            '適 切
            Case txtYobi11.Name
                Me.rdbYobi11.Checked = True
            Case txtYobi12.Name
                Me.rdbYobi12.Checked = True
            Case txtYobi13.Name
                Me.rdbYobi13.Checked = True
            Case txtYobi14.Name
                Me.rdbYobi14.Checked = True
            Case txtYobi15.Name
                Me.rdbYobi15.Checked = True

                '不適切
            Case txtYobi16.Name
                Me.rdbYobi16.Checked = True
            Case txtYobi17.Name
                Me.rdbYobi17.Checked = True
            Case txtYobi18.Name
                Me.rdbYobi18.Checked = True
            Case txtYobi19.Name
                Me.rdbYobi19.Checked = True
            Case txtYobi20.Name
                Me.rdbYobi20.Checked = True
        End Select

        ' A read-only field hides the preview instead of showing it. Otherwise RealPreview is
        ' called with True, while the change handlers below pass False.
        If CType(sender, ComControl.ComEdit).ReadOnly = True Then
            _ImagePreview.Hide()
            Exit Sub
        End If
        RealPreview(CType(sender, ComControl.ComEdit), True)

    End Sub

    '--------------------------------------------------------------------------
    '   Enter時のイベント(コントロール名からプレビュー位置を設定します)
    '--------------------------------------------------------------------------
    Private Sub txtPreviewOff_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtSinnen.Enter, txtSintuki.Enter, txtSinhi.Enter, _
                txtSeinen.Enter, txtSeituki.Enter, txtSeihi.Enter, _
                txtHight.Enter, txtWeight.Enter, txtZako.Enter, _
                txtDokusho.Enter, _
                txtFurigana.Enter, txtHogosya.Enter, _
                txtEyeR.Enter, txtEyeL.Enter, txtEyeB.Enter, _
                txtEarR.Enter, txtEarL.Enter, txtEarB.Enter

        ' Date, measurement, name, eyesight and hearing fields have no preview, so entering any of
        ' them hides it.
        _ImagePreview.Hide()

    End Sub

    '----------------------------------------------------------------------
    '   Leaveイベント
    '----------------------------------------------------------------------
    Private Sub txtLanguage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLanguage1.Leave, _
            txtLkanten1.Leave, txtLHyouka1.Leave, _
            txtLanguage2.Leave, txtLkanten2.Leave, txtLHyouka2.Leave, _
            txtLanguage3.Leave, txtLkanten3.Leave, txtLHyouka3.Leave, _
            txtLSyoken1.Leave, txtLSyoken2.Leave, txtLSyoken3.Leave

        ' 文例画面ボタンを押していない場合
        If Me.ActiveControl IsNot btnBunreiGai AndAlso Me.ActiveControl IsNot btnBunreiGaiAll AndAlso _
            Me.ActiveControl IsNot btnBunreiGaiSel Then
            ' txtLSyoken fields are also in this Handles list, so leaving them clears _ActiveControl
            ' too.
            _ActiveControl = Nothing
        End If

    End Sub

    '----------------------------------------------------------------------
    '   テキストボックスの文字長計算
    '----------------------------------------------------------------------
    Private Sub txtObj_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txtTSyoken1.TextChanged, txtTSyoken2.TextChanged, txtTSyoken3.TextChanged, _
            txtBiko1.TextChanged, txtBiko2.TextChanged, txtBiko3.TextChanged, _
            txtSyoken1.TextChanged, txtSyoken2.TextChanged, txtSyoken3.TextChanged, _
            txtSHyouka1.TextChanged, txtSHyouka2.TextChanged, txtSHyouka3.TextChanged, _
            txtSKanten1.TextChanged, txtSKanten2.TextChanged, txtSKanten3.TextChanged, _
            txtSougou1.TextChanged, txtSougou2.TextChanged, txtSougou3.TextChanged, _
            txtLHyouka1.TextChanged, txtLkanten1.TextChanged, txtLanguage1.TextChanged, _
            txtLHyouka2.TextChanged, txtLkanten2.TextChanged, txtLanguage2.TextChanged, _
            txtLHyouka3.TextChanged, txtLkanten3.TextChanged, txtLanguage3.TextChanged, _
            txtLSyoken1.TextChanged, txtLSyoken2.TextChanged, txtLSyoken3.TextChanged, _
            txtYobi1.TextChanged, txtYobi2.TextChanged, txtYobi3.TextChanged, txtYobi4.TextChanged, txtYobi5.TextChanged, _
            txtYobi6.TextChanged, txtYobi7.TextChanged, txtYobi8.TextChanged, txtYobi9.TextChanged, txtYobi10.TextChanged, _
            txtYobi11.TextChanged, txtYobi12.TextChanged, txtYobi13.TextChanged, txtYobi14.TextChanged, txtYobi15.TextChanged, _
            txtYobi16.TextChanged, txtYobi17.TextChanged, txtYobi18.TextChanged, txtYobi19.TextChanged, txtYobi20.TextChanged, _
            txtGkatsuM1.TextChanged, txtJkatsuM1.TextChanged, txtCkatsuM1.TextChanged, txtGyojiM1.TextChanged, _
            txtGkatsuM2.TextChanged, txtJkatsuM2.TextChanged, txtCkatsuM2.TextChanged, txtGyojiM2.TextChanged, _
            txtGkatsuM3.TextChanged, txtJkatsuM3.TextChanged, txtCkatsuM3.TextChanged, txtGyojiM3.TextChanged, _
            txtKoryuSyoken.TextChanged, txtGSyoken.TextChanged, _
            txtDotoku1.TextChanged, txtDotoku2.TextChanged, txtDotoku3.TextChanged
        ' Text set while a record is loading must not recount characters or move the preview, so
        ' the handler returns at once while _LoadFlag is True.
        If _LoadFlag = True Then
            Exit Sub
        End If

        ControlMojiSu(CType(sender, ComControl.ComEdit))

        ' Same rule as on Enter: text changing in a read-only field hides the preview.
        If CType(sender, ComControl.ComEdit).ReadOnly = True Then
            _ImagePreview.Hide()
            Exit Sub
        End If

        ' Typing refreshes only a preview already opened by an Enter handler. This handler does
        ' not open a hidden one.
        If _ImagePreview.Visible = True Then
            RealPreview(CType(sender, ComControl.ComEdit), False)
        End If

    End Sub

    '--------------------------------------------------------------------------
    '   KeyDown時のイベント
    '--------------------------------------------------------------------------
    Private Sub txtHyoka_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
    txtGkatsuM1.KeyDown, txtJkatsuM1.KeyDown, txtCkatsuM1.KeyDown, txtGyojiM1.KeyDown, _
    txtGkatsuM2.KeyDown, txtJkatsuM2.KeyDown, txtCkatsuM2.KeyDown, txtGyojiM2.KeyDown, _
    txtGkatsuM3.KeyDown, txtJkatsuM3.KeyDown, txtCkatsuM3.KeyDown, txtGyojiM3.KeyDown

        ' The Finally block suppresses the key press for every key, including when the field is
        ' read-only and for keys other than Space. No typed character reaches these mark fields.
        Try


            With CType(sender, ComControl.ComEdit)

                'DBから読み込んだ場合は ReadOnly が True なので入力不可となる
                If .ReadOnly = True Then
                    Exit Sub
                End If

                Select Case e.KeyCode

                    ' Space toggles between the mark ○ and empty. Any other existing text is left
                    ' as it is, so a field holding other text cannot be toggled by key.
                    Case Keys.Space

                        ' SpaceがHitした場合、"○"の表示を、toggle方式にて行う
                        If "○".Equals(.Text) Then
                            .Text = String.Empty
                        ElseIf "".Equals(.Text) Then
                            .Text = "○"
                        End If

                    Case Else
                        '処理なし

                End Select
            End With

        Finally
            ' Spaceをbackgroundの挙動として取り込むのを抑制する
            e.SuppressKeyPress = True
        End Try
    End Sub

    '--------------------------------------------------------------------------
    '   KeyPress時のイベント
    '--------------------------------------------------------------------------
    Private Sub txtHyoka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    txtGkatsuM1.KeyPress, txtJkatsuM1.KeyPress, txtCkatsuM1.KeyPress, txtGyojiM1.KeyPress, _
    txtGkatsuM2.KeyPress, txtJkatsuM2.KeyPress, txtCkatsuM2.KeyPress, txtGyojiM2.KeyPress, _
    txtGkatsuM3.KeyPress, txtJkatsuM3.KeyPress, txtCkatsuM3.KeyPress, txtGyojiM3.KeyPress

        ' Every character is discarded, backing up the suppression done in KeyDown.
        e.Handled = True

    End Sub

    '--------------------------------------------------------------------------
    '   マウスボタンイベント
    '--------------------------------------------------------------------------
    Private Sub txtHyoka_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _
     txtGkatsuM1.MouseDown, txtJkatsuM1.MouseDown, txtCkatsuM1.MouseDown, txtGyojiM1.MouseDown, _
     txtGkatsuM2.MouseDown, txtJkatsuM2.MouseDown, txtCkatsuM2.MouseDown, txtGyojiM2.MouseDown, _
     txtGkatsuM3.MouseDown, txtJkatsuM3.MouseDown, txtCkatsuM3.MouseDown, txtGyojiM3.MouseDown

        ' Each mouse press toggles the same way Space does. It skips read-only fields and leaves
        ' any text other than the mark or empty unchanged.
        With CType(sender, ComControl.ComEdit)

            'DBから読み込んだ場合は ReadOnly が True なので入力不可となる
            If .ReadOnly = True Then
                Exit Sub
            End If

            ' 1クリックにて、"○"の表示を、toggle方式にて行う
            If "○".Equals(.Text) Then
                .Text = String.Empty
            ElseIf "".Equals(.Text) Then
                .Text = "○"
            End If
        End With
    End Sub

#Region "視力入力"
    '--------------------------------------------------------------------------
    '   KeyPress時のイベント
    '--------------------------------------------------------------------------
    Private Sub txtEye_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    txtEyeR.KeyPress, txtEyeL.KeyPress, txtEyeB.KeyPress
        ' These six characters are rejected before any other check, whatever the box already
        ' holds.
        If e.KeyChar = Chr(43) _
          Or e.KeyChar = Chr(45) _
          Or e.KeyChar = Chr(92) _
          Or e.KeyChar = Chr(36) _
          Or e.KeyChar = Chr(37) _
          Or e.KeyChar = Chr(44) Then

            e.Handled = True
            Exit Sub

        End If

        ' ■貼付けは[Ctrl-V]を対象とする
        ' 貼付け時の項目内に文字数チェックはshareFucに存在しないため
        ' ローカルにてチェック
        If e.KeyChar = Chr(22) Then
            ' 貼付け時は[Ctrl-V]と判断(22は[Ctrl-V]のキーコード)
            Dim Dato As System.Windows.Forms.IDataObject
            ' Ctrl+V arrives as character 22. The text the box would hold after the paste is built
            ' in advance, and the keystroke is cancelled if that text breaks the eyesight format.
            ' If it passes, e.Handled stays False and the paste goes ahead.
            Dim strDato As String

            ' With no selection, the clipboard text is inserted at SelectionStart in a local copy.
            ' Setting SelectionStart only puts the caret back; the box text itself is not changed
            ' here.
            If CType(sender, ComControl.ComEdit).SelectionLength = 0 Then
                ' Not 選択あり

                ' クリップボード内を取得
                Dato = Clipboard.GetDataObject()
                ' クリップボード内からデータ取得（無ければNothing）
                strDato = CType(Dato.GetData(DataFormats.Text), String)

                ' No text on the clipboard cancels the paste.
                If strDato Is Nothing Then
                    ' 貼付データなし
                    e.Handled = True
                    Exit Sub
                Else
                    ' 貼付データあり
                    '入力した値をテキストボックスに格納
                    Dim txtVal As String
                    With CType(sender, ComControl.ComEdit)
                        txtVal = .Text
                        Dim curIndex As Integer = .SelectionStart
                        txtVal = txtVal.Insert(curIndex, strDato)
                        .SelectionStart = curIndex
                    End With

                    Dim tmp As String()
                    Dim cnt As Integer

                    ' Splitting on the period gives one more piece than there are periods, so cnt
                    ' - 1 is the period count. More than one period is refused.
                    tmp = txtVal.Split(CChar("."))
                    cnt = 0
                    For Each s As String In tmp
                        cnt += 1
                    Next

                    If (cnt - 1) > 1 Then
                        e.Handled = True
                        Exit Sub
                    End If

                    Dim intilen As Integer = 0
                    intilen = CInt(tmp(0).Length)

                    ' The part before the period may hold up to 8 characters.
                    If intilen > 8 Then
                        e.Handled = True
                        Exit Sub
                    End If

                    ' With exactly one period, only one character may follow it. For example, 1.0
                    ' is allowed and 1.05 is refused.
                    If (cnt - 1) <> 0 Then
                        Dim intdlen As Integer = CInt(tmp(1).Length)
                        If intdlen > 1 Then
                            e.Handled = True
                            Exit Sub
                        End If
                    End If

                End If

            Else
                ' 選択あり

                ' クリップボード内を取得
                Dato = Clipboard.GetDataObject()
                ' クリップボード内からデータ取得（無ければNothing）
                strDato = CType(Dato.GetData(DataFormats.Text), String)

                Dim txtVal As String
                Dim tmp As String()
                Dim cnt As Integer

                'テキストボックス内の値を取得
                With CType(sender, ComControl.ComEdit)
                    txtVal = .Text
                End With
                ' 貼付け文字列を適用
                txtVal = txtVal.Remove(CType(sender, ComControl.ComEdit).SelectionStart, CType(sender, ComControl.ComEdit).SelectionLength).Insert(CType(sender, ComControl.ComEdit).SelectionStart, If(strDato, String.Empty))

                ' With a selection, the selected text has been replaced by the clipboard text, or
                ' by nothing if the clipboard has none. The same three checks then run on the
                ' result.
                tmp = txtVal.Split(CChar("."))
                cnt = 0
                For Each s As String In tmp
                    cnt += 1
                Next

                If (cnt - 1) > 1 Then
                    e.Handled = True
                    Exit Sub
                End If

                Dim intilen As Integer = 0
                intilen = CInt(tmp(0).Length)

                If intilen > 8 Then
                    e.Handled = True
                    Exit Sub
                End If

                If (cnt - 1) <> 0 Then
                    Dim intdlen As Integer = CInt(tmp(1).Length)
                    If intdlen > 1 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If

            End If

        End If

        ' Digits and the period are checked by building the text as it would look after the key.
        ' With 1.0 in the box and the caret at the end, typing 5 gives 1.05, whose second piece
        ' has 2 characters, so the key is cancelled. Typing a period gives 1.0., with two periods,
        ' also cancelled. Other characters are not blocked by this handler.
        If IsNumeric(e.KeyChar) = True Or e.KeyChar = "." Then

            If CType(sender, ComControl.ComEdit).SelectionLength = 0 Then

                Dim txtVal As String
                ' Not 選択あり
                'テキストボックス内の値を取得
                With CType(sender, ComControl.ComEdit)
                    txtVal = .Text
                End With

                With CType(sender, ComControl.ComEdit)
                    Dim curIndex As Integer = .SelectionStart

                    '入力した値をテキストボックスに格納
                    txtVal = txtVal.Insert(curIndex, e.KeyChar)

                    .SelectionStart = curIndex
                End With

                Dim tmp As String()
                Dim cnt As Integer

                ' Same period count, integer-length and decimal-length checks as in the paste
                ' path, applied to the text with the typed key inserted at the caret.
                tmp = txtVal.Split(CChar("."))
                cnt = 0
                For Each s As String In tmp
                    cnt += 1
                Next

                If (cnt - 1) > 1 Then
                    e.Handled = True
                    Exit Sub
                End If

                Dim intilen As Integer = 0
                'ピリオドから前のデータ数を取得
                intilen = CInt(tmp(0).Length)

                If intilen > 8 Then
                    e.Handled = True
                    Exit Sub
                End If

                'ピリオドから後のデータ数を取得
                If (cnt - 1) <> 0 Then
                    Dim intdlen As Integer = 0
                    intdlen = CInt(tmp(1).Length)
                    '視力入力なので２桁以上の入力は途中で制限を掛ける
                    If intdlen > 1 Then
                        e.Handled = True
                        Exit Sub
                    End If

                End If

            Else
                ' 選択あり
                Dim txtVal As String
                Dim tmp As String()
                Dim cnt As Integer

                'テキストボックス内の値を取得
                With CType(sender, ComControl.ComEdit)
                    txtVal = .Text
                End With
                ' 入力した文字列を適用
                txtVal = txtVal.Remove(CType(sender, ComControl.ComEdit).SelectionStart, CType(sender, ComControl.ComEdit).SelectionLength).Insert(CType(sender, ComControl.ComEdit).SelectionStart, CType(e.KeyChar, String))

                ' With a selection, the typed character replaces the selected text before the same
                ' checks.
                tmp = txtVal.Split(CChar("."))
                cnt = 0
                For Each s As String In tmp
                    cnt += 1
                Next

                If (cnt - 1) > 1 Then
                    e.Handled = True
                    Exit Sub
                End If

                Dim intilen As Integer = 0
                'ピリオドから前のデータ数を取得
                intilen = CInt(tmp(0).Length)

                If intilen > 8 Then
                    e.Handled = True
                    Exit Sub
                End If

                'ピリオドから後のデータ数を取得
                If (cnt - 1) <> 0 Then
                    Dim intdlen As Integer = 0
                    intdlen = CInt(tmp(1).Length)
                    '視力入力なので２桁以上の入力は途中で制限を掛ける
                    If intdlen > 1 Then
                        e.Handled = True
                        Exit Sub
                    End If

                End If
            End If

        End If

    End Sub

    '----------------------------------------------------------------------
    '   Leaveイベント
    '----------------------------------------------------------------------
    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    txtEyeR.Leave, txtEyeL.Leave, txtEyeB.Leave

        ' On leaving an eyesight field, text that passes IsDigit is replaced by strDotoSerch's
        ' result. If that result is numeric, it is passed through ToHalfAdjust with 1 digit. An
        ' empty result is left empty.
        Dim txtVal As String
        Select Case CType(sender, Control).Name

            Case txtEyeR.Name, txtEyeL.Name, txtEyeB.Name
                'テキストボックス内の値を取得
                With CType(sender, ComControl.ComEdit)

                    If IsDigit(.Text) = True Then
                        txtVal = strDotoSerch(.Text)

                        .Text = txtVal
                        ' 数ならば、小数の場合、端数処理を行う
                        If String.IsNullOrEmpty(.Text) Then
                            ' 処理終了
                        Else
                            If IsNumeric(.Text) Then
                                ' The 0.0 format always shows one decimal place, so a value of 1
                                ' is displayed as 1.0.
                                .Text = String.Format("{0:0.0}", ComShare.clsUtil.ToHalfAdjust(Convert.ToDouble(CDec(.Text)), 1))
                            End If
                        End If
                    End If
                End With
        End Select


    End Sub

#End Region

#Region "聴力入力"
    '--------------------------------------------------------------------------
    '   KeyDown時のイベント
    '--------------------------------------------------------------------------
    Private Sub txtEar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _
        txtEarR.KeyDown, txtEarL.KeyDown, txtEarB.KeyDown

        ' X and Z set the two hearing marks, and Back, Delete or Space clears the field. Each of
        ' these then moves focus forward to the next control, nested and wrapping, so results can
        ' be keyed field by field. Their key presses, and every key not let through below, are
        ' suppressed at the end.
        With CType(sender, ComControl.ComEdit)

            'DBから読み込んだ場合は ReadOnly が True なので入力不可となる
            If .ReadOnly = True Then
                Exit Sub
            End If

            If e.KeyCode = Keys.X And e.Modifiers = Keys.None Then
                ' 聞こえない
                .Text = "△"
                Me.SelectNextControl(CType(sender, Control), True, False, True, True)
            ElseIf e.KeyCode = Keys.Z And e.Modifiers = Keys.None Then
                ' 聞こえる
                .Text = "○"
                Me.SelectNextControl(CType(sender, Control), True, False, True, True)
            ElseIf (e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space) And e.Modifiers = Keys.None Then
                ' 未入力
                .Text = String.Empty
                Me.SelectNextControl(CType(sender, Control), True, False, True, True)
            Else
                ' 左右キーだったら入力可能
                If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
                    ' Left and Right exit before the suppression, so the caret can still move.
                    Exit Sub
                ElseIf e.KeyCode = Keys.C And e.Modifiers = Keys.Control Or _
                    e.KeyCode = Keys.V And e.Modifiers = Keys.Control Or _
                    e.KeyCode = Keys.X And e.Modifiers = Keys.Control Then

                    ' [Ctrl-C][Ctrl-V]は_RightClickをtrueとする
                    _RightClick = True
                    ' Ctrl+C, V or X also skip the suppression and set _RightClick, so the
                    ' KeyPress handler that follows lets their character through.
                    Exit Sub
                End If
            End If
        End With

        ' Spaceをbackgroundの挙動として取り込むのを抑制する
        e.SuppressKeyPress = True
    End Sub

    '--------------------------------------------------------------------------
    '   KeyPress時のイベント
    '--------------------------------------------------------------------------
    Private Sub txtEar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles _
    txtEarR.KeyPress, txtEarL.KeyPress, txtEarB.KeyPress


        ' KeyPress lets a character through only when it is one of these two codes or when KeyDown
        ' has just set _RightClick; everything else is discarded. The flag is reset on every
        ' press, so it covers only the key that set it.
        If e.KeyChar = Chr(37) Or e.KeyChar = Chr(39) Or _RightClick = True Then
            ' button(Left,Right)と[Ctrl-V]
            ' 注意*) 
            ' Trueの場合は[Ctrl-V]に判定[Ctrl-C]については後処理で対応。
        Else
            e.Handled = True
        End If

        ' [Ctrl-C][Ctrl-V]の済
        _RightClick = False

    End Sub

    '--------------------------------------------------------------------------
    '   マウスボタンイベント
    '--------------------------------------------------------------------------
    Private Sub txtEar_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _
        txtEarR.MouseDown, txtEarL.MouseDown, txtEarB.MouseDown

        ' Each click cycles the field: ○ becomes △, △ becomes empty, and empty becomes ○. Other
        ' text is left as it is, and read-only fields are skipped.
        With CType(sender, ComControl.ComEdit)

            'DBから読み込んだ場合は ReadOnly が True なので入力不可となる
            If .ReadOnly = True Then
                Exit Sub
            End If

            ' 1クリックにて、"○"の表示を、toggle方式にて行う
            If "○".Equals(.Text) Then
                .Text = "△"
            ElseIf "△".Equals(.Text) Then
                .Text = String.Empty
            ElseIf "".Equals(.Text) Then
                .Text = "○"
            End If
        End With
    End Sub

#End Region

#Region "COMBOBOXのDISPLAY"
    '--------------------------------------------------------------------------
    '   Enter時のイベント
    '--------------------------------------------------------------------------
    Private Sub cmbPreviewOn_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmbGyoji1.Enter, cmbCkatsu1.Enter, cmbJkatsu1.Enter, cmbGkatsu1.Enter, _
                cmbGyoji2.Enter, cmbCkatsu2.Enter, cmbJkatsu2.Enter, cmbGkatsu2.Enter, _
                cmbGyoji3.Enter, cmbCkatsu3.Enter, cmbJkatsu3.Enter, cmbGkatsu3.Enter

        ' A disabled combo box hides the preview. An enabled one calls RealPreview with True, like
        ' the text fields on Enter.
        If CType(sender, ComControl.ComClassicComboBox2).Enabled = False Then
            _ImagePreview.Hide()
            Exit Sub
        End If
        RealPreview(CType(sender, ComControl.ComClassicComboBox2), True)

    End Sub

    '----------------------------------------------------------------------
    '   コンボボックスTextChangedイベント
    '----------------------------------------------------------------------
    Private Sub cmbObj_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cmbGyoji1.TextChanged, cmbCkatsu1.TextChanged, cmbJkatsu1.TextChanged, cmbGkatsu1.TextChanged, _
        cmbGyoji2.TextChanged, cmbCkatsu2.TextChanged, cmbJkatsu2.TextChanged, cmbGkatsu2.TextChanged, _
        cmbGyoji3.TextChanged, cmbCkatsu3.TextChanged, cmbJkatsu3.TextChanged, cmbGkatsu3.TextChanged

        ' Same load guard and disabled rule as the text boxes. Typed changes refresh only a
        ' preview that is already visible.
        If _LoadFlag = True Then
            Exit Sub
        End If

        If CType(sender, ComControl.ComClassicComboBox2).Enabled = False Then
            _ImagePreview.Hide()
            Exit Sub
        End If
        If _ImagePreview.Visible = True Then
            RealPreview(CType(sender, ComControl.ComClassicComboBox2), False)
        End If

    End Sub

    ' ----------------------------------------------------------------------------------------------
    '　変更　
    ' 　@since 2009/05/18
    ' 2009/08/20
    ' 変更理由   空選択後のREAD時のみの問題
    '-----------------------------------------------------------------------------------------------
    Private Sub cmbObj_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cmbGyoji1.SelectedIndexChanged, cmbCkatsu1.SelectedIndexChanged, cmbJkatsu1.SelectedIndexChanged, cmbGkatsu1.SelectedIndexChanged, _
        cmbGyoji2.SelectedIndexChanged, cmbCkatsu2.SelectedIndexChanged, cmbJkatsu2.SelectedIndexChanged, cmbGkatsu2.SelectedIndexChanged, _
        cmbGyoji3.SelectedIndexChanged, cmbCkatsu3.SelectedIndexChanged, cmbJkatsu3.SelectedIndexChanged, cmbGkatsu3.SelectedIndexChanged

        ' List selections follow the same rules as typed changes: skipped while loading, hidden
        ' when disabled, refreshed only if the preview is already visible.
        If _LoadFlag = True Then
            Exit Sub
        End If

        If CType(sender, ComControl.ComClassicComboBox2).Enabled = False Then
            _ImagePreview.Hide()
            Exit Sub
        End If
        If _ImagePreview.Visible = True Then
            RealPreview(CType(sender, ComControl.ComClassicComboBox2), False)
        End If

    End Sub

#End Region

#End Region

#Region "子画面には表示せず"

    '----------------------------------------------------------------------
    '|overridesメソッド 
    '|別画面起動処理前に別回線に切り替え・・・についての調整
    '| 子画面を起動　=> 子画面起動 => 当画面をデータ更新する => 子画面閉じる => 当画面を再検索する。
    '|の処理を絶対に限定するため。
    '----------------------------------------------------------------------

    Protected Overrides Function OnPreClassDataReload() As Boolean

        ' While a record is loading, the reload check returns True without running ProcExecute.
        ' Otherwise the result of ProcExecute is returned to the base class.
        If _LoadFlag = True Then
            Return True
        End If
        ' 処理実行
        Return Me.ProcExecute

    End Function
#End Region

End Class
