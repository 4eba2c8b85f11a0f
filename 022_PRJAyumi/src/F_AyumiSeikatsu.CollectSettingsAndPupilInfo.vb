' Copies the form's current settings and pupil entries into shared in-memory records: teacher info
' and font settings in G_TC, class info and pupil base and term records in C_CL, and evaluation
' and spare-item records in C_TCN. Most Set methods follow one pattern: look up the existing
' record by key with FindData, stamp the key fields, overwrite values from the controls, and hand
' the record back with SetData. Every method except SetCL_INFO and SetTC_AYUMI_HYOTEI returns at
' once when G_TeacherKbn is the TI category, so for that category only those two change anything.
' Values also come from form fields such as _Syuseki, _JidoId and the attendance counts, which
' must be set before these methods run.
Imports ComBase
Imports ComDB
Imports ComDB.DBGlobal
Imports ComFunc
Imports ComClass
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComTeacher
Imports PRJ_TsutiSakusei
Imports PRJ_Ayumi.clsAyumi
Imports PRJ_Sougou
Imports PRJ_JidouBody

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Normalises the F and T bounds of each term in the teacher info for the term system in use. A
    ''' blank bound gets a fixed default, and any other value is rewritten through gfncEmptyCnvInt.
    ''' Term systems other than S3, S2 and S2_2 leave the values untouched.
    ''' </summary>
    Private Sub SetTC_INFO()

        If (G_TeacherKbn = clsCst.先生区分.TI.ToID()) Then
            Exit Sub
        End If

        ' Gakisei is compared here as a string against the ToID values, while SetCL_INFO compares
        ' it as an Integer through CInt.
        Select Case G_TC.D_TC_INFO.Gakisei.ToString()
            '３学期制
            Case clsCst.学期制.S3.ToID()
                ' A bound counts as blank when gfncEmptyCnvInt returns null or empty. Example:
                ' under S3 with F1 and T1 both blank, they become "1" and "4", and the later terms
                ' default to 6–9 and 10–12.
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.F1)) Then
                    G_TC.D_TC_INFO.F1 = "1"
                Else
                    G_TC.D_TC_INFO.F1 = clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.F1)
                End If
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.T1)) Then
                    G_TC.D_TC_INFO.T1 = "4"
                Else
                    G_TC.D_TC_INFO.T1 = clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.T1)
                End If
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.F2)) Then
                    G_TC.D_TC_INFO.F2 = "6"
                Else
                    G_TC.D_TC_INFO.F2 = clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.F2)
                End If
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.T2)) Then
                    G_TC.D_TC_INFO.T2 = "9"
                Else
                    G_TC.D_TC_INFO.T2 = clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.T2)
                End If
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.F3)) Then
                    G_TC.D_TC_INFO.F3 = "10"
                Else
                    G_TC.D_TC_INFO.F3 = clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.F3)
                End If
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.T3)) Then
                    G_TC.D_TC_INFO.T3 = "12"
                Else
                    G_TC.D_TC_INFO.T3 = clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.T3)
                End If

                '２学期制
            Case clsCst.学期制.S2.ToID(), clsCst.学期制.S2_2.ToID()

                ' Both two-term variants share the defaults 1–6 and 7–12. F3 and T3 are not
                ' touched here.
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.F1)) Then
                    G_TC.D_TC_INFO.F1 = "1"
                Else
                    G_TC.D_TC_INFO.F1 = clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.F1)
                End If
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.T1)) Then
                    G_TC.D_TC_INFO.T1 = "6"
                Else
                    G_TC.D_TC_INFO.T1 = clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.T1)
                End If
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.F2)) Then
                    G_TC.D_TC_INFO.F2 = "7"
                Else
                    G_TC.D_TC_INFO.F2 = clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.F2)
                End If
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.T2)) Then
                    G_TC.D_TC_INFO.T2 = "12"
                Else
                    G_TC.D_TC_INFO.T2 = clsUtil.gfncEmptyCnvInt(G_TC.D_TC_INFO.T2)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Reads the attendance number and the ten font-decoration checkboxes. Each checkbox value is
    ''' converted with GetCheckBoxValue and stored on the teacher's font record for the current
    ''' year.
    ''' </summary>
    Private Sub SetTC_FNC()

        Dim tc As ComTeacher.TC_FNC

        If (G_TeacherKbn = clsCst.先生区分.TI.ToID()) Then
            Exit Sub
        End If

        tc = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)
        ' The keys are reassigned after the lookup so that the record passed to SetData carries
        ' the current teacher and year, whatever FindData returned.
        tc.TeacherId = G_TeacherId
        tc.Nen = G_Nen
        tc.Syuseki = _Syuseki '出席番号
        '各項目へのフォント装飾反映有無
        tc.TokFontControl = clsUtil.GetCheckBoxValue(chkFontControlTok.Checked)
        tc.SouFontControl = clsUtil.GetCheckBoxValue(chkFontControlSou.Checked)
        tc.GaiFontControl = clsUtil.GetCheckBoxValue(chkFontControlGai.Checked)
        tc.SknFontControl = clsUtil.GetCheckBoxValue(chkFontControlSkn.Checked)
        tc.TksFontControl = clsUtil.GetCheckBoxValue(chkFontControlTks.Checked)
        tc.KouFontControl = clsUtil.GetCheckBoxValue(chkFontControlKou.Checked)
        tc.GksFontControl = clsUtil.GetCheckBoxValue(chkFontControlGks.Checked)
        tc.SyuFontControl = clsUtil.GetCheckBoxValue(chkFontControlSyu.Checked)
        tc.DtkFontControl = clsUtil.GetCheckBoxValue(chkFontControlDtk.Checked)
        tc.TkhFontControl = clsUtil.GetCheckBoxValue(chkFontControlTkh.Checked)

        G_TC.L_TC_FNC.SetData(tc)

    End Sub

    ''' <summary>
    ''' Saves the single spare-item font checkbox into one of YobFontControl11–20, chosen by the
    ''' spare-length radio button that is checked.
    ''' </summary>
    Private Sub SetYobFontControl()

        Dim tc As ComTeacher.TC_FNC

        If (G_TeacherKbn = clsCst.先生区分.TI.ToID()) Then
            Exit Sub
        End If

        tc = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)
        tc.TeacherId = G_TeacherId
        tc.Nen = G_Nen

        ' Select Case True takes the first checked radio button. If none is checked, no font field
        ' changes, but the record is still written back with its keys stamped.
        Select Case True
            Case rdbYobi11.Checked
                tc.YobFontControl11 = clsUtil.GetCheckBoxValue(chkFontControlYob.Checked)
            Case rdbYobi12.Checked
                tc.YobFontControl12 = clsUtil.GetCheckBoxValue(chkFontControlYob.Checked)
            Case rdbYobi13.Checked
                tc.YobFontControl13 = clsUtil.GetCheckBoxValue(chkFontControlYob.Checked)
            Case rdbYobi14.Checked
                tc.YobFontControl14 = clsUtil.GetCheckBoxValue(chkFontControlYob.Checked)
            Case rdbYobi15.Checked
                tc.YobFontControl15 = clsUtil.GetCheckBoxValue(chkFontControlYob.Checked)
            Case rdbYobi16.Checked
                tc.YobFontControl16 = clsUtil.GetCheckBoxValue(chkFontControlYob.Checked)
            Case rdbYobi17.Checked
                tc.YobFontControl17 = clsUtil.GetCheckBoxValue(chkFontControlYob.Checked)
            Case rdbYobi18.Checked
                tc.YobFontControl18 = clsUtil.GetCheckBoxValue(chkFontControlYob.Checked)
            Case rdbYobi19.Checked
                tc.YobFontControl19 = clsUtil.GetCheckBoxValue(chkFontControlYob.Checked)
            Case rdbYobi20.Checked
                tc.YobFontControl20 = clsUtil.GetCheckBoxValue(chkFontControlYob.Checked)
        End Select
        G_TC.L_TC_FNC.SetData(tc)

    End Sub

    ''' <summary>
    ''' Sets the class's year-evaluation display flag, and does so only in the last term of the
    ''' year: term 3 under S3, or term 2 under either two-term system.
    ''' </summary>
    Private Sub SetCL_INFO()
        '年間評価非表示フラグ

        Dim checkData As Boolean
        Dim cl As CL_INFO

        checkData = False
        Select Case G_TC.D_TC_INFO.Gakisei
            Case CInt(clsCst.学期制.S3.ToID())
                If G_Gaki = 3 Then
                    checkData = True
                End If
            Case CInt(clsCst.学期制.S2_2.ToID()), CInt(clsCst.学期制.S2.ToID())
                If G_Gaki = 2 Then
                    checkData = True
                End If
        End Select
        ' Example: under S3 with G_Gaki = 2, checkData stays False and the class record is not
        ' written at all.
        If Not checkData Then
            Exit Sub
        End If
        cl = C_CL.L_CL_INFO.FindData(G_ClassId)
        cl.ClassId = G_ClassId
        ' The flag is forced to 0 when _HojoHyokaFlg is set, or when the report is hokoku and
        ' NenkanHyokaFlg is True. Only in the remaining cases does it follow chkNenkanHyoka.
        If _HojoHyokaFlg = False Then
            If (G_Page(G_Nen).GAKUSYU.Report <> EnumReport.hokoku OrElse G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.NenkanHyokaFlg = False) Then
                If (chkNenkanHyoka.Checked) Then
                    cl.NenkanHyojiFlg = 1
                Else
                    cl.NenkanHyojiFlg = 0
                End If
            Else
                cl.NenkanHyojiFlg = 0
            End If
        Else
            cl.NenkanHyojiFlg = 0
        End If
        C_CL.L_CL_INFO.SetData(cl)
    End Sub

    ''' <summary>
    ''' Clears AutoFlg on the current term's evaluation records when the report type is hokoku or
    ''' zyugyo. Unlike the other methods, it changes LIST items directly and no SetData call
    ''' follows.
    ''' </summary>
    Private Sub SetTC_AYUMI_HYOTEI()

        Dim hy As TC_AYUMI_HYOTEI
        ' The empty Then branch leaves every record unchanged when the stage is 3 or less and
        ' HyoteiDankai is at least 3. Example: a stage of 2 with HyoteiDankai 3 does nothing,
        ' while HyoteiDankai 2 runs the loop.
        If GetGakDankai(G_Gaki) <= 3 AndAlso G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai >= 3 Then
        Else
            For Each hy In C_TCN.L_TC_AYUMI_HYOTEI.LIST
                If (G_Page(G_Nen).GAKUSYU.Report = EnumReport.hokoku OrElse G_Page(G_Nen).GAKUSYU.Report = EnumReport.zyugyo) AndAlso hy.Gaki = G_Gaki Then
                    hy.AutoFlg = 0
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Stores the ten spare-item checkboxes as 0/1 flags and records the chosen spare length, 11 to
    ''' 20, on the teacher's spare-item record.
    ''' </summary>
    Private Sub SetTC_AYUMI_YOBI()
        If (G_TeacherKbn = clsCst.先生区分.TI.ToID()) Then
            Exit Sub
        End If
        Dim y As TC_AYUMI_YOBI

        ' FindData takes no key here, so TeacherId and Nen are stamped right after the lookup.
        y = C_TCN.L_TC_AYUMI_YOBI.FindData()
        y.TeacherId = G_TeacherId '先生ID
        y.Nen = G_Nen '基本学校年度

        If chkYobi1.Checked Then
            y.Yobi1Flg = 1
        Else
            y.Yobi1Flg = 0
        End If
        If chkYobi2.Checked Then
            y.Yobi2Flg = 1
        Else
            y.Yobi2Flg = 0
        End If
        If chkYobi3.Checked Then
            y.Yobi3Flg = 1
        Else
            y.Yobi3Flg = 0
        End If
        If chkYobi4.Checked Then
            y.Yobi4Flg = 1
        Else
            y.Yobi4Flg = 0
        End If
        If chkYobi5.Checked Then
            y.Yobi5Flg = 1
        Else
            y.Yobi5Flg = 0
        End If
        If chkYobi6.Checked Then
            y.Yobi6Flg = 1
        Else
            y.Yobi6Flg = 0
        End If
        If chkYobi7.Checked Then
            y.Yobi7Flg = 1
        Else
            y.Yobi7Flg = 0
        End If
        If chkYobi8.Checked Then
            y.Yobi8Flg = 1
        Else
            y.Yobi8Flg = 0
        End If
        If chkYobi9.Checked Then
            y.Yobi9Flg = 1
        Else
            y.Yobi9Flg = 0
        End If
        If chkYobi10.Checked Then
            y.Yobi10Flg = 1
        Else
            y.Yobi10Flg = 0
        End If

        ' If no length radio button is checked, YobiLong keeps whatever value the record already
        ' had.
        Select Case True
            Case rdbYobi11.Checked
                y.YobiLong = 11
            Case rdbYobi12.Checked
                y.YobiLong = 12
            Case rdbYobi13.Checked
                y.YobiLong = 13
            Case rdbYobi14.Checked
                y.YobiLong = 14
            Case rdbYobi15.Checked
                y.YobiLong = 15
            Case rdbYobi16.Checked
                y.YobiLong = 16
            Case rdbYobi17.Checked
                y.YobiLong = 17
            Case rdbYobi18.Checked
                y.YobiLong = 18
            Case rdbYobi19.Checked
                y.YobiLong = 19
            Case rdbYobi20.Checked
                y.YobiLong = 20
        End Select
        C_TCN.L_TC_AYUMI_YOBI.SetData(y)

    End Sub

    ''' <summary>
    ''' Writes the birth year, month and day from the text boxes, each converted by gfncNullDefInt,
    ''' into the pupil's base record.
    ''' </summary>
    Private Sub SetJD_BASE()

        Dim jd As JD_BASE

        If (G_TeacherKbn = clsCst.先生区分.TI.ToID()) Then
            Exit Sub
        End If

        jd = C_CL.L_JD_BASE.FindData(_JidoId)
        jd.JidoId = _JidoId '児童ID


        jd.Seinen = clsUtil.gfncNullDefInt(txtSeinen.Text) '生年
        jd.Seituki = clsUtil.gfncNullDefInt(txtSeituki.Text) '生月
        jd.Seihi = clsUtil.gfncNullDefInt(txtSeihi.Text) '生日

        C_CL.L_JD_BASE.SetData(jd)

    End Sub

    ''' <summary>
    ''' Saves the current term's activity codes and texts, remarks, attendance counts, age and body
    ''' measurements into the pupil's term record. It then saves the furigana and guardian name into
    ''' the pupil's base record.
    ''' </summary>
    Private Sub SetJD_INFO()

        If (G_TeacherKbn = clsCst.先生区分.TI.ToID()) Then
            Exit Sub
        End If

        Dim jd As JD_BASE
        Dim jdi As JD_INFO = C_CL.L_JD_INFO.FindData(G_Gaki, _JidoId)

        ' The base record is fetched here but written only after the term record has been saved.
        jd = C_CL.L_JD_BASE.FindData(_JidoId)
        jdi.JidoId = _JidoId '児童ID
        jdi.Gaki = G_Gaki '学期

        ' Controls are found by name plus the term number; for example, G_Gaki = 2 reads
        ' cmbGkatsu2. A control with that name must exist, because indexing the empty array that
        ' Find returns otherwise throws.
        jdi.Gkatsu = Me.Controls.Find("cmbGkatsu" & G_Gaki.ToString(), True)(0).Text '学級での主な活動(文字コード)
        jdi.Jkatsu = Me.Controls.Find("cmbJkatsu" & G_Gaki.ToString(), True)(0).Text '自由な時間(文字コード)
        jdi.Ckatsu = Me.Controls.Find("cmbCkatsu" & G_Gaki.ToString(), True)(0).Text 'クラブ活動(文字コード)
        jdi.Gyoji = Me.Controls.Find("cmbGyoji" & G_Gaki.ToString(), True)(0).Text '学校行事(文字コード)

        jdi.GkatsuM = Me.Controls.Find("txtGkatsuM" & G_Gaki.ToString(), True)(0).Text '学級での主な活動(文字列)
        jdi.JkatsuM = Me.Controls.Find("txtJkatsuM" & G_Gaki.ToString(), True)(0).Text '自由な時間(文字列)
        jdi.CkatsuM = Me.Controls.Find("txtCkatsuM" & G_Gaki.ToString(), True)(0).Text 'クラブ活動(文字列)
        jdi.GyojiM = Me.Controls.Find("txtGyojiM" & G_Gaki.ToString(), True)(0).Text '学校行事(文字列)
        jdi.TSyoken = Me.Controls.Find("txtTSyoken" & G_Gaki.ToString(), True)(0).Text '主な教育活動に対する所見

        ' Attendance counts pass through gfncNullZeroInt, while the age fields below use
        ' gfncNullDefInt, so the two groups may treat blanks differently.
        jdi.Jnichi = clsUtil.gfncNullZeroInt(_Jnichi) '授業日数
        jdi.Teishi = clsUtil.gfncNullZeroInt(_Teishi) '停止
        jdi.Kibiki = clsUtil.gfncNullZeroInt(_Kibiki) '忌引
        jdi.Byouki = clsUtil.gfncNullZeroInt(_Byouki) '病気
        jdi.Jiko = clsUtil.gfncNullZeroInt(_Jiko) '事故
        jdi.Biko = Me.Controls.Find("txtBiko" & G_Gaki.ToString(), True)(0).Text '備考

        jdi.Sinnen = clsUtil.gfncNullDefInt(txtSinnen.Text) '現在歳(年)
        jdi.Sintuki = clsUtil.gfncNullDefInt(txtSintuki.Text) '現在歳(月)
        jdi.Sinhi = clsUtil.gfncNullDefInt(txtSinhi.Text) '現在歳(日)

        ' Non-blank height, weight and sitting height are parsed with CDec and kept as text with
        ' one decimal: "132" becomes "132.0" and "98.76" becomes "98.8". Non-numeric text makes
        ' CDec throw, and blank text is stored as it is.
        If Not String.IsNullOrEmpty(txtHight.Text) Then
            jdi.Hight = Format(CDec(txtHight.Text), "##0.0") '身長
        Else
            jdi.Hight = txtHight.Text
        End If
        If Not String.IsNullOrEmpty(txtWeight.Text) Then
            jdi.Weight = Format(CDec(txtWeight.Text), "##0.0") '体重
        Else
            jdi.Weight = txtWeight.Text
        End If
        If Not String.IsNullOrEmpty(txtZako.Text) Then
            jdi.Zako = Format(CDec(txtZako.Text), "##0.0") '座高
        Else
            jdi.Zako = txtZako.Text
        End If

        ' Eyesight and hearing are stored as the raw text, with no conversion.
        jdi.EyeR = txtEyeR.Text '視力 右
        jdi.EyeL = txtEyeL.Text '視力 左
        jdi.EyeB = txtEyeB.Text '視力 両
        jdi.EarR = txtEarR.Text '聴力 右
        jdi.EarL = txtEarL.Text '聴力 左
        jdi.EarB = txtEarB.Text '聴力 両

        C_CL.L_JD_INFO.SetData(jdi)

        ' These base-record fields are set on the record fetched before the term-record save, then
        ' written with SetData.
        jd.FName = txtFurigana.Text 'ふりがな
        jd.Hogo = txtHogosya.Text '保護者

        C_CL.L_JD_BASE.SetData(jd)

    End Sub
End Class
