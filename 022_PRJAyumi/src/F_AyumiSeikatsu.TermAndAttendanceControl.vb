' Sets the per-term controls of the F_AyumiSeikatsu form and loads one student's attendance
' counts. ControlGaki reads shared globals (teacher kind, G_Nen, G_Gaki, page settings, term
' system, class info) and sets enabling, visibility, legend labels and check state, then refreshes
' _HyoteiAutoFlg. ControlSyuseki recalculates the attendance data for the student in _JidoId, then
' copies the G_Gaki record's counts into form fields. Both rely on G_Nen, G_Gaki and the loaded
' G_TC, G_Page and C_CL data being set before they run.
Imports ComDB.DBGlobal
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports ComTeacher
Imports PRJ_TsutiSakusei
Imports PRJ_TsutiSakusei.mdlGlobals

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

#Region "コントロール"

#End Region

#Region "定数・変数"

    ' 児童ID

    ' 補助簿評価フラグ

#End Region

#Region "画面制御"

    ''' <summary>
    ''' コントロール制御
    ''' </summary>
    Private Sub ControlGaki()

        ' vGak holds what GetSyoshikiGaki returns for page No2; it keys the list scanned further
        ' down to decide whether btnTangenHyoka is shown.
        Dim vGak As Integer

        vGak = GetSyoshikiGaki(mdlDefine.EnumPage.No2)

        '担任の場合
        If (G_TeacherKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.担任)) Then

            ' Each field exists in three copies suffixed 1 to 3, and only the copy whose suffix
            ' equals G_Gaki is enabled, and none while _TenFlg is set; e.g. G_Gaki = 2 enables
            ' cmbGkatsu2 and disables cmbGkatsu1 and cmbGkatsu3. Controls.Find searches nested
            ' containers and (0) takes the first match, so every name built here must exist on the
            ' form or the index throws.
            For i As Integer = 1 To 3

                ControlEnabled(Me.Controls.Find("cmbGkatsu" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("cmbJkatsu" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("cmbCkatsu" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("cmbGyoji" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtGkatsuM" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtJkatsuM" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtCkatsuM" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtGyojiM" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtTSyoken" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtBiko" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtSougou" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtSKanten" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtSHyouka" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtLanguage" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtLKanten" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtLHyouka" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtLSyoken" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtSyoken" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))
                ControlEnabled(Me.Controls.Find("txtDotoku" & i.ToString, True)(0), (i = G_Gaki AndAlso Not _TenFlg))

            Next

        End If

        '学習項目フィールド２段表示処理


        pnlDankaiGak2.Visible = GetGakDankai(G_Gaki) = 2

        ' Retsu2Type decides the two-tier legend: Kigo maps entry 5 to Ａ and entry 4 to ＢとＣ,
        ' Syoken maps entry 5 to ＡとＢ and entry 4 to Ｃ. With one study column the entries come from
        ' HyokaKigo, otherwise from HyokaText; any other type leaves both labels as they were.
        Select Case G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(G_Gaki).Retsu2Type

            Case mdlDefine.Enum2RetsuType.None
                lblDankaiGak2A.Text = String.Empty
                lblDankaiGak2B.Text = String.Empty

            Case mdlDefine.Enum2RetsuType.Kigo
                If G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(G_Gaki) = 1 Then
                    lblDankaiGak2A.Text = G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(G_Gaki).HyokaKigo(5) & " = Ａ"
                    lblDankaiGak2B.Text = G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(G_Gaki).HyokaKigo(4) & " = ＢとＣ"
                Else
                    lblDankaiGak2A.Text = G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(G_Gaki).HyokaText(5) & " = Ａ"
                    lblDankaiGak2B.Text = G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(G_Gaki).HyokaText(4) & " = ＢとＣ"
                End If

            Case mdlDefine.Enum2RetsuType.Syoken
                If G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(G_Gaki) = 1 Then
                    lblDankaiGak2A.Text = G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(G_Gaki).HyokaKigo(5) & " = ＡとＢ"
                    lblDankaiGak2B.Text = G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(G_Gaki).HyokaKigo(4) & " = Ｃ"
                Else
                    lblDankaiGak2A.Text = G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(G_Gaki).HyokaText(5) & " = ＡとＢ"
                    lblDankaiGak2B.Text = G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(G_Gaki).HyokaText(4) & " = Ｃ"
                End If

        End Select


        '生活項目フィールド２段表示処理

        If G_Page(G_Nen).SEIKATSU.SeikatsuRetsuSu(G_Gaki) = 1 Then
            ' A single-column life section gets no two-tier legend, so the panel is hidden and
            ' both labels cleared.
            pnlDankaiSei2.Visible = False
            lblDankaiSei2A.Text = String.Empty
            lblDankaiSei2B.Text = String.Empty

        Else
            ' The panel shows only for exactly two columns; with three or more it stays hidden
            ' while the labels below are still filled.
            pnlDankaiSei2.Visible = G_Page(G_Nen).SEIKATSU.SeikatsuRetsuSu(G_Gaki) = 2

            ' Same Ａ/Ｂ/Ｃ mapping as the study legend, but always from HyokaText entries 3 and 2.
            Select Case G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(G_Gaki).Retsu2Type

                Case mdlDefine.Enum2RetsuType.None
                    lblDankaiSei2A.Text = String.Empty
                    lblDankaiSei2B.Text = String.Empty

                Case mdlDefine.Enum2RetsuType.Kigo
                    If G_Page(G_Nen).SEIKATSU.SeikatsuRetsuSu(G_Gaki) = 1 Then
                    Else
                        lblDankaiSei2A.Text = G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(G_Gaki).HyokaText(3) & " = Ａ"
                        lblDankaiSei2B.Text = G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(G_Gaki).HyokaText(2) & " = ＢとＣ"
                    End If

                Case mdlDefine.Enum2RetsuType.Syoken
                    If G_Page(G_Nen).SEIKATSU.SeikatsuRetsuSu(G_Gaki) = 1 Then
                    Else
                        lblDankaiSei2A.Text = G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(G_Gaki).HyokaText(3) & " = ＡとＢ"
                        lblDankaiSei2B.Text = G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(G_Gaki).HyokaText(2) & " = Ｃ"
                    End If

            End Select

        End If

        ' Both limits must hold; e.g. a dankai of 3 with HyoteiDankai 5 shows the button, a dankai
        ' of 4 hides it.
        btnFncHyotei.Visible = (GetGakDankai(G_Gaki) <= 3 AndAlso G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 3)

        ' Starts hidden so it becomes visible only when the scan below finds a match; Exit For
        ' stops at the first one.
        btnTangenHyoka.Visible = False
        Dim cTCGakusyu As TC_GAKUSYU_YOSU_SAVE

        For Each cTCGakusyu In C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(vGak)

            If cTCGakusyu.HyojiFlg = 1 Then

                ' For a subject teacher, a subject whose TC_SENKA entry for this grade has an
                ' empty TeacherId is skipped and cannot make the button visible.
                If G_TeacherKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.科目担任) Then
                    If String.IsNullOrEmpty(G_TC.L_TC_SENKA.FindData(G_Nen, cTCGakusyu.SubjectCd).TeacherId) Then
                        Continue For
                    End If
                End If

                If clsUtil.Is単元評価観点(cTCGakusyu.KantenCd) Then
                    btnTangenHyoka.Visible = True
                    Exit For
                End If
            End If
        Next

        '年間評価チェックの制御
        If Not _HojoHyokaFlg Then
            ' The yearly check is only offered when there is no auxiliary-record flag and either
            ' Report is not No or NenkanHyokaFlg is off; every other case disables and clears it.
            If G_Page(G_Nen).GAKUSYU.Report <> mdlDefine.EnumReport.No OrElse Not G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.NenkanHyokaFlg Then

                Select Case G_TC.D_TC_INFO.Gakisei

                    ' Under three terms the check is live only in term 3, and its state comes from
                    ' the class's NenkanHyojiFlg, where 1 means checked.
                    Case CS.InputCharTypeExtend.ToID(CS.clsCst.学期制.三学期)

                        If G_Gaki = 3 Then
                            chkNenkanHyoka.Enabled = True
                            chkNenkanHyoka.Checked = (C_CL.L_CL_INFO.FindData(G_ClassId).NenkanHyojiFlg = 1)
                        Else
                            chkNenkanHyoka.Enabled = False
                            chkNenkanHyoka.Checked = False
                        End If

                    ' Two-term and single-term systems both open the check only in term 2; a
                    ' Gakisei value matching neither case leaves the checkbox untouched.
                    Case CS.InputCharTypeExtend.ToID(CS.clsCst.学期制.二学期), CS.InputCharTypeExtend.ToID(CS.clsCst.学期制.単学期)

                        If G_Gaki = 2 Then
                            chkNenkanHyoka.Enabled = True
                            chkNenkanHyoka.Checked = (C_CL.L_CL_INFO.FindData(G_ClassId).NenkanHyojiFlg = 1)
                        Else
                            chkNenkanHyoka.Enabled = False
                            chkNenkanHyoka.Checked = False
                        End If

                End Select

            Else

                chkNenkanHyoka.Enabled = False
                chkNenkanHyoka.Checked = False

            End If

        Else

            chkNenkanHyoka.Enabled = False
            chkNenkanHyoka.Checked = False

        End If

        '評定自動処理フラグを設定
        _HyoteiAutoFlg = GetHyoteiAutoFlg()

        ' Hidden in term 1, shown from term 2 on.
        btnPastePreGaki.Visible = (G_Gaki >= 2)

        If (G_TeacherKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.担任)) Then

            ' Item captions come from the Yobi setup for this grade and term: details 1 to 10
            ' label the checkboxes and details 11 to 20 the radio buttons, sharing one index
            ' range.
            For i As Integer = 1 To 10
                Me.Controls.Find("chkYobi" & i.ToString, True)(0).Text = G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(i).Komoku
            Next

            For i As Integer = 11 To 20
                Me.Controls.Find("rdbYobi" & i.ToString, True)(0).Text = G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(i).Komoku
            Next

        End If

    End Sub

    ''' <summary>
    ''' 出欠情報の集計
    ''' </summary>
    Private Sub ControlSyuseki()

        Dim vJd_Info As ComClass.JD_INFO

        ' Recalculates the student's figures for every term listed for the school's Gakisei, not
        ' only the current one.
        For Each vSY As TaldeLix.SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
            C_CL.L_JD_INFO.CalcSyusekiVal(G_TC, C_CL, vSY.Gaki, _JidoId)
        Next

        ' The same recalculation runs for all twelve months in the monthly table L_JD_INFO_M.
        For i As Integer = 1 To 12
            C_CL.L_JD_INFO_M.CalcSyusekiVal(G_TC, C_CL, i, _JidoId)
        Next

        ' Read only after the recalculation, so the fields below take the freshly computed values
        ' for G_Gaki.
        vJd_Info = C_CL.L_JD_INFO.FindData(G_Gaki, _JidoId)

        ' Each count passes through clsUtil.gfncZeroCnvInt before it is stored in its form field.
        _Jnichi = clsUtil.gfncZeroCnvInt(vJd_Info.Jnichi)
        _Teishi = clsUtil.gfncZeroCnvInt(vJd_Info.Teishi)
        _Kibiki = clsUtil.gfncZeroCnvInt(vJd_Info.Kibiki)
        _Byouki = clsUtil.gfncZeroCnvInt(vJd_Info.Byouki)
        _Jiko = clsUtil.gfncZeroCnvInt(vJd_Info.Jiko)

    End Sub

#End Region

End Class
