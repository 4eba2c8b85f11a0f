' Copies evaluation results into each child's records for the class in G_ClassId and the term in
' G_Gaki, after a paste dialog has gathered the caller's choices. The caller assigns the component
' properties and the write-only mode, child and flag settings, then calls ProcPasteHyoka,
' ProcPasteNenkanHyoka or ProcPasteAyumiHyoka. Each of these shows its dialog and returns at once
' unless the result is OK; otherwise it loops over children, subjects and viewpoints, reading
' source values and storing them with SetData. CalcHyoteiAutoFlg reapplies automatic grades term
' by term without a dialog. The private helpers derive lookup terms and grade-step counts from the
' shared G_Page settings, and roll child viewpoint marks up to a parent viewpoint for
' ProcPasteAyumiHyoka.
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal
Imports PRJ_TsutiSakusei
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlInterface
Imports PRJ_TsutiSakusei.mdlGlobals

Public Class clsGakusyuYosu
    Public Property C_DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' C_SY, C_TC, C_TCN and C_CL start as Nothing and are dereferenced without checks throughout,
    ''' so all four must be assigned before any public method runs; C_TCN is also handed to each
    ''' paste dialog.
    ''' </summary>
    Public Property C_SY As TaldeLix.SY = Nothing
    Public Property C_TC As ComTeacher.TC = Nothing
    Public Property C_TCN As ComTeacher.TCN = Nothing
    Public Property C_CL As ComClass.CL = Nothing

    ''' <summary>
    ''' Chooses the branch taken by ProcPasteHyoka and CalcHyoteiAutoFlg; it defaults to 通知表, so
    ''' callers that never set PasteExecMode get that branch.
    ''' </summary>
    Private _PasteExecMode As F_AyumiPaste1.起動モード = F_AyumiPaste1.起動モード.通知表
    ''' <summary>
    ''' _NenkanPasteExecMode and _AyumiPasteExecMode are passed to their dialogs as ExecMode; only
    ''' the first of them also selects a branch here, in ProcPasteNenkanHyoka.
    ''' </summary>
    Private _NenkanPasteExecMode As F_AyumiPasteNenkan.起動モード = F_AyumiPasteNenkan.起動モード.学習
    Private _AyumiPasteExecMode As F_AyumiPaste3.起動モード = F_AyumiPaste3.起動モード.指導要録
    ''' <summary>
    ''' Id of the child to process when a dialog returns a child option other than 全児童; every other
    ''' child in the class is skipped in that case.
    ''' </summary>
    Private _JidoId As String = String.Empty
    ''' <summary>
    ''' When True, the 補助簿 paths read GetTestHojoboHyoka instead of GetHyokaValue; ProcPasteHyoka
    ''' also passes it to its dialog.
    ''' </summary>
    Private _HojoHyokaFlg As Boolean = False
    ''' <summary>
    ''' When True, the subject-based paste branches follow each subject with a call to the matching
    ''' SetHyoteiAutoValue routine; in ProcPasteAyumiHyoka this happens only if the dialog's Hyotei
    ''' option is off.
    ''' </summary>
    Private _HyoteiAutoFlg As Boolean = False

    ''' <summary>
    ''' The six write-only properties below only store their value; nothing reads them until a paste
    ''' method runs, so they must be set first, and they stay in effect for later calls on the same
    ''' instance.
    ''' </summary>
    Public WriteOnly Property PasteExecMode As F_AyumiPaste1.起動モード
        Set(value As F_AyumiPaste1.起動モード)
            _PasteExecMode = value
        End Set
    End Property

    Public WriteOnly Property NenkanPasteExecMode As F_AyumiPasteNenkan.起動モード
        Set(value As F_AyumiPasteNenkan.起動モード)
            _NenkanPasteExecMode = value
        End Set
    End Property

    Public WriteOnly Property AyumiPasteExecMode As F_AyumiPaste3.起動モード
        Set(value As F_AyumiPaste3.起動モード)
            _AyumiPasteExecMode = value
        End Set
    End Property

    Public WriteOnly Property JidoId As String
        Set(value As String)
            _JidoId = value
        End Set
    End Property

    Public WriteOnly Property HojoHyokaFlg As Boolean
        Set(value As Boolean)
            _HojoHyokaFlg = value
        End Set
    End Property

    Public WriteOnly Property HyoteiAutoFlg As Boolean
        Set(value As Boolean)
            _HyoteiAutoFlg = value
        End Set
    End Property

#Region "学習・生活（通知表評価をパスト）"
    ''' <summary>
    ''' Shows F_AyumiPaste1 and, on OK, copies test or 補助簿 evaluations into the G_Gaki records of
    ''' each selected child, subject and viewpoint, using the branch picked by _PasteExecMode.
    ''' Records already confirmed are left alone. Returns the dialog result, so the caller can tell
    ''' a cancelled paste from a completed one.
    ''' </summary>
    Public Function ProcPasteHyoka(Owner As Form) As DialogResult
        Dim ret As DialogResult = DialogResult.Cancel
        Dim Hyoka As F_AyumiPaste1.評価 = F_AyumiPaste1.評価.テスト
        Dim Jido As F_AyumiPaste1.児童 = F_AyumiPaste1.児童.選択中
        Dim SubjectCd As String = String.Empty
        Dim KantenCd As List(Of String) = Nothing

        ' The dialog's selections are copied out before Using disposes the form; KantenCd is a
        ' list of viewpoint codes, where an empty list means every viewpoint.
        Using frm As New F_AyumiPaste1
            frm.C_TCN = Me.C_TCN
            frm.ExecMode = _PasteExecMode
            frm.HojoHyokaFlg = _HojoHyokaFlg

            ret = frm.ShowDialog(Owner)
            Hyoka = frm.Hyoka
            Jido = frm.Jido
            SubjectCd = frm.SubjectCd
            KantenCd = frm.KantenCd
        End Using
        ' Any result but OK ends here with no record touched.
        If ret <> DialogResult.OK Then Return ret

        ' Gaki is the term used when reading source evaluations in the 通知表 and 校務 branches; it
        ' starts as G_Gaki and may be replaced by 9 below, while records are still written under
        ' G_Gaki.
        Dim Gaki As Integer
        Gaki = G_Gaki '１：前期なら１、２：後期なら２が入っている

        ' The Select compares Gakisei with ids from InputCharTypeExtend.ToID; a term system
        ' matching neither case leaves Gaki equal to G_Gaki.
        Select Case C_TC.D_TC_INFO.Gakisei '学期制 87:2 88:3 89:4
            Case InputCharTypeExtend.ToID(clsCst.学期制._2学期制)
                If G_Gaki = 3 Then
                    '2学期制で３学期の場合
                    If Me.C_CL.L_CL_INFO.FindData(G_ClassId).NenkanHyojiFlg = 1 Then
                        '１年間を見通した評価表示をするなら
                        '現時点では１年間を見通した評価を学習・生活の学期として使用する
                        Gaki = 9
                    End If
                End If
            Case InputCharTypeExtend.ToID(clsCst.学期制._3学期制), InputCharTypeExtend.ToID(clsCst.学期制._4学期制)
                ' For three- and four-term schools the switch to term 9 happens at term 2 rather
                ' than term 3; for example a 3学期制 class at G_Gaki 2 with NenkanHyojiFlg 1 reads
                ' from term 9, while any other term or flag value keeps Gaki at G_Gaki.
                If G_Gaki = 2 Then
                    If Me.C_CL.L_CL_INFO.FindData(G_ClassId).NenkanHyojiFlg = 1 Then
                        Gaki = 9
                    End If
                End If
        End Select

        '４．指定通知表にコピー
        For Each JD_BASE As ComClass.JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)
            ' Unless the dialog chose 全児童, only the child whose id matches _JidoId is processed.
            If Jido <> F_AyumiPaste1.児童.全児童 AndAlso JD_BASE.JidoId <> _JidoId Then Continue For
            ' Every branch of this Select skips children whose TenFlg is 1.
            Select Case _PasteExecMode
                Case F_AyumiPaste1.起動モード.通知表, F_AyumiPaste1.起動モード.通知表一覧表
                    ' mayGaki is 1 when the 学習 page uses the NORMAL report and G_Gaki otherwise,
                    ' and keys the TC_GAKUSYU_YOSU_SAVE settings. In the subject loop below, a
                    ' subject is kept when the selected SubjectCd is _AL_SUBJECT, when it is
                    ' _AL_SUBJECT_4 and the subject is one of 国語, 社会, 算数, 理科 and 生活, when it is
                    ' _AL_SUBJECT_2 and the subject is 国語 or 算数, or when it equals the subject's
                    ' own code.
                    Dim mayGaki As Integer = GetSyoshikiGaki(EnumPage.GAKUSYU)
                    '★児童・クラス、教科・観点でループ
                    '指定の転学児童ではない場合
                    If JD_BASE.TenFlg <> 1 Then
                        'コピー先の帳票　見込みの学習・生活評定平均学年
                        For Each SY_SUBJECT As TaldeLix.SY_SUBJECT In C_SY.L_SY_SUBJECT.LIST
                            '選択された教科のみ処理
                            If SubjectCd <> _AL_SUBJECT AndAlso _
                                (SubjectCd <> _AL_SUBJECT_4 OrElse _
                                (SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._1_国語) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._2_社会) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._3_算数) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._4_理科) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._5_生活))) AndAlso _
                                (SubjectCd <> _AL_SUBJECT_2 OrElse _
                                (SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._1_国語) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._3_算数))) AndAlso _
                                SubjectCd <> SY_SUBJECT.SubjectCd Then Continue For

                            ' For a 副担任 teacher, subjects with no TeacherId in L_TC_SENKA for
                            ' grade G_Nen are skipped; other teacher kinds see every subject.
                            If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分._副担任) Then
                                If String.IsNullOrEmpty(Me.C_TC.L_TC_SENKA.FindData(G_Nen, SY_SUBJECT.SubjectCd).TeacherId) Then
                                    Continue For
                                End If
                            End If
                            '観点
                            For Each SY_KANTEN As TaldeLix.SY_KANTEN In C_SY.L_SY_KANTEN.GetKantenRyoikiEx(SY_SUBJECT.SubjectCd, True)
                                ' An empty KantenCd list lets every viewpoint through; otherwise
                                ' only the codes chosen in the dialog pass.
                                If KantenCd.Count = 0 OrElse KantenCd.IndexOf(SY_KANTEN.KantenCd) >= 0 Then
                                    ' Only viewpoints whose saved setting for mayGaki and this
                                    ' subject has a TeacherId and HyojiFlg 1 are written.
                                    Dim TC_GAKUSYU_YOSU_SAVEC As ComTeacher.TC_GAKUSYU_YOSU_SAVE = Me.C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindData(mayGaki, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd)
                                    If Not String.IsNullOrEmpty(TC_GAKUSYU_YOSU_SAVEC.TeacherId) AndAlso TC_GAKUSYU_YOSU_SAVEC.HyojiFlg = 1 Then
                                        ' The record returned by FindData is filled in and written
                                        ' back, so its key fields are set explicitly before
                                        ' SetData; a record with KakuteiFlg 1 is never
                                        ' overwritten.
                                        Dim data As ComClass.JD_AYUMI_HYOKA = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd)
                                        '確定していない場合
                                        If data.KakuteiFlg <> 1 Then
                                            data.JidoId = JD_BASE.JidoId
                                            data.Gaki = G_Gaki
                                            data.SubjectCd = SY_SUBJECT.SubjectCd
                                            data.KantenCd = SY_KANTEN.KantenCd

                                            ' Each source below replaces Hyoka only when it
                                            ' returns a non-empty value; an empty result keeps the
                                            ' existing Hyoka, but the record is still written with
                                            ' KakuteiFlg 0.
                                            Select Case Hyoka
                                                Case F_AyumiPaste1.評価.テスト
                                                    ' Viewpoints flagged Is態度 take their value from
                                                    ' GetHyokaValue on L_JD_TOKUTEN_HOJO; every other
                                                    ' viewpoint goes through PickupKanten on
                                                    ' L_JD_TANGEN_KANTEN, both reading term Gaki.
                                                    If SY_KANTEN.Is態度 Then  '単元評価の観点
                                                        Dim res2 As ComClass.JD_RESULT
                                                        res2 = Me.C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd) 'res2.Hyoka = 評価
                                                        If Not String.IsNullOrEmpty(res2.Hyoka) Then
                                                            data.Hyoka = res2.Hyoka
                                                        End If
                                                    Else
                                                        Dim res3 As ComClass.JD_RESULT
                                                        res3 = Me.C_CL.L_JD_TANGEN_KANTEN.PickupKanten(Me.C_CL, JD_BASE.JidoId, Gaki, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd, False)
                                                        If Not String.IsNullOrEmpty(res3.Hyoka) Then
                                                            data.Hyoka = res3.Hyoka
                                                        End If
                                                    End If
                                                Case F_AyumiPaste1.評価.補助簿
                                                    ' For 補助簿, _HojoHyokaFlg alone chooses between
                                                    ' GetTestHojoboHyoka and GetHyokaValue; the
                                                    ' viewpoint kind plays no part here.
                                                    If _HojoHyokaFlg = True Then
                                                        Dim Str As String
                                                        Str = Me.C_CL.L_JD_TOKUTEN_HOJO.GetTestHojoboHyoka(Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd)
                                                        If Not String.IsNullOrEmpty(Str) Then
                                                            data.Hyoka = Str
                                                        End If
                                                    Else
                                                        Dim res As ComClass.JD_RESULT
                                                        res = Me.C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd) 'res.Hyoka = 評価
                                                        If Not String.IsNullOrEmpty(res.Hyoka) Then
                                                            data.Hyoka = res.Hyoka
                                                        End If
                                                    End If
                                            End Select

                                            ' Reached only when KakuteiFlg was not 1, so the
                                            ' written record is marked unconfirmed even when no
                                            ' new Hyoka was found.
                                            data.KakuteiFlg = 0

                                            '設定
                                            Me.C_CL.L_JD_AYUMI_HYOKA.SetData(data)
                                        End If
                                    End If
                                End If
                            Next

                            ' A second pass over the saved settings handles viewpoints accepted by
                            ' clsUtil.Is単元評価観点: their value is built from the units that
                            ' PickupTangen returns for term G_Gaki rather than read for a single
                            ' viewpoint. If a viewpoint is covered by both passes, it is written
                            ' again here, so this pass's non-empty value replaces the first.
                            For Each TC_GAKUSYU_YOSU_SAVEC As ComTeacher.TC_GAKUSYU_YOSU_SAVE In Me.C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(mayGaki, SY_SUBJECT.SubjectCd)
                                If TC_GAKUSYU_YOSU_SAVEC.HyojiFlg <> 1 Then Continue For
                                If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分._副担任) Then
                                    If String.IsNullOrEmpty(Me.C_TC.L_TC_SENKA.FindData(G_Nen, TC_GAKUSYU_YOSU_SAVEC.SubjectCd).TeacherId) Then
                                        Continue For
                                    End If
                                End If
                                ' Settings for viewpoints that clsUtil.Is単元評価観点 rejects are left
                                ' to the first pass.
                                If clsUtil.Is単元評価観点(TC_GAKUSYU_YOSU_SAVEC.KantenCd) = False Then Continue For
                                If KantenCd.Count = 0 OrElse KantenCd.IndexOf(TC_GAKUSYU_YOSU_SAVEC.KantenCd) >= 0 Then
                                    '単元評価の観点を単元評価に飛ばす
                                    Dim TangenOme As List(Of ComTeacher.TC_TANGEN) = Me.C_TCN.L_TC_TANGEN_HYOKA.PickupTangen(Me.C_TCN, G_Gaki, SY_SUBJECT.SubjectCd, TC_GAKUSYU_YOSU_SAVEC.KantenCd)
                                    ' PickupTangen gives the units behind this viewpoint for term
                                    ' G_Gaki; both sources below take that list instead of a
                                    ' single viewpoint code.
                                    Select Case Hyoka
                                        Case F_AyumiPaste1.評価.テスト
                                            Dim jd_ayumi_hyokaC As ComClass.JD_AYUMI_HYOKA = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, TC_GAKUSYU_YOSU_SAVEC.KantenCd)
                                            ' Continue For moves to the next setting, so a
                                            ' confirmed record is neither changed nor rewritten.
                                            If jd_ayumi_hyokaC.KakuteiFlg = 1 Then Continue For
                                            jd_ayumi_hyokaC.JidoId = JD_BASE.JidoId
                                            jd_ayumi_hyokaC.Gaki = G_Gaki
                                            jd_ayumi_hyokaC.SubjectCd = SY_SUBJECT.SubjectCd
                                            jd_ayumi_hyokaC.KantenCd = TC_GAKUSYU_YOSU_SAVEC.KantenCd
                                            ' TotalSubject combines the listed units for this
                                            ' child and subject in term G_Gaki; KakuteiFlg is not
                                            ' set in this pass, and it is already known not to be
                                            ' 1.
                                            Dim res3 As ComClass.JD_RESULT = Me.C_CL.L_JD_TANGEN_KANTEN.TotalSubject(Me.C_CL, JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, TangenOme)
                                            If Not String.IsNullOrEmpty(res3.Hyoka) Then
                                                jd_ayumi_hyokaC.Hyoka = res3.Hyoka
                                            End If
                                            Me.C_CL.L_JD_AYUMI_HYOKA.SetData(jd_ayumi_hyokaC)
                                        Case F_AyumiPaste1.評価.補助簿
                                            Dim jd_ayumi_hyokaC As ComClass.JD_AYUMI_HYOKA = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, TC_GAKUSYU_YOSU_SAVEC.KantenCd)
                                            If jd_ayumi_hyokaC.KakuteiFlg = 1 Then Continue For
                                            jd_ayumi_hyokaC.JidoId = JD_BASE.JidoId
                                            jd_ayumi_hyokaC.Gaki = G_Gaki
                                            jd_ayumi_hyokaC.SubjectCd = SY_SUBJECT.SubjectCd
                                            jd_ayumi_hyokaC.KantenCd = TC_GAKUSYU_YOSU_SAVEC.KantenCd
                                            If _HojoHyokaFlg = True Then
                                                Dim Str As String
                                                ' GetTestHojoboHyoka reads term G_Gaki while
                                                ' GetHyokaValue below reads Gaki; the two differ
                                                ' only when Gaki was switched to 9.
                                                Str = Me.C_CL.L_JD_TOKUTEN_HOJO.GetTestHojoboHyoka(G_Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, TangenOme)
                                                If Not String.IsNullOrEmpty(Str) Then
                                                    jd_ayumi_hyokaC.Hyoka = Str
                                                End If
                                            Else
                                                Dim res4 As String = Me.C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, TangenOme).Hyoka
                                                If Not String.IsNullOrEmpty(res4) Then
                                                    jd_ayumi_hyokaC.Hyoka = res4
                                                End If
                                            End If
                                            Me.C_CL.L_JD_AYUMI_HYOKA.SetData(jd_ayumi_hyokaC)
                                    End Select
                                End If
                            Next

                            ' Runs once per kept subject after both passes, passing mayGaki for
                            ' the settings, G_Gaki for the records and the 学習 page header's
                            ' HyoteiDankai.
                            If _HyoteiAutoFlg Then
                                Me.C_CL.L_JD_AYUMI_HYOKA.SetHyoteiAutoValue(Me.C_TCN, Me.C_CL, JD_BASE.JidoId, mayGaki, G_Gaki, SY_SUBJECT.SubjectCd, G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai)
                            End If
                        Next
                    End If

                ' This branch follows the 通知表 one but reads L_TC_GAKUSYU_YOSU_KOUMU keyed by
                ' G_Gaki, walks L_SY_KANTEN.FindList for the subject, and sets automatic grades
                ' with SetHyoteiAutoValueKoumu.
                Case F_AyumiPaste1.起動モード.校務連携一覧表
                    '★児童・クラス、教科・観点でループ
                    '指定の転学児童ではない場合
                    If JD_BASE.TenFlg <> 1 Then
                        '学期、教科
                        For Each SY_SUBJECT As TaldeLix.SY_SUBJECT In C_SY.L_SY_SUBJECT.LIST
                            '選択された教科のみ処理
                            If SubjectCd <> _AL_SUBJECT AndAlso _
                                (SubjectCd <> _AL_SUBJECT_4 OrElse _
                                (SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._1_国語) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._2_社会) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._3_算数) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._4_理科) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._5_生活))) AndAlso _
                                (SubjectCd <> _AL_SUBJECT_2 OrElse _
                                (SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._1_国語) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._3_算数))) AndAlso _
                                SubjectCd <> SY_SUBJECT.SubjectCd Then Continue For

                            ' Same subject selection and 副担任 rule as the 通知表 branch.
                            If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分._副担任) Then
                                If String.IsNullOrEmpty(Me.C_TC.L_TC_SENKA.FindData(G_Nen, SY_SUBJECT.SubjectCd).TeacherId) Then
                                    Continue For
                                End If
                            End If
                            For Each SY_KANTEN As TaldeLix.SY_KANTEN In C_SY.L_SY_KANTEN.FindList(SY_SUBJECT.SubjectCd)
                                If KantenCd.Count = 0 OrElse KantenCd.IndexOf(SY_KANTEN.KantenCd) >= 0 Then
                                    ' The KOUMU settings are keyed by G_Gaki directly, not by the
                                    ' NORMAL-report term from GetSyoshikiGaki.
                                    Dim TC_GAKUSYU_YOSU_KOUMUC As ComTeacher.TC_GAKUSYU_YOSU_SAVE = Me.C_TCN.L_TC_GAKUSYU_YOSU_KOUMU.FindData(G_Gaki, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd)
                                    If Not String.IsNullOrEmpty(TC_GAKUSYU_YOSU_KOUMUC.TeacherId) AndAlso TC_GAKUSYU_YOSU_KOUMUC.HyojiFlg = 1 Then
                                        Dim data As ComClass.JD_AYUMI_HYOKA = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd)
                                        '確定していない場合
                                        If data.KakuteiFlg <> 1 Then
                                            data.JidoId = JD_BASE.JidoId
                                            data.Gaki = G_Gaki
                                            data.SubjectCd = SY_SUBJECT.SubjectCd
                                            data.KantenCd = SY_KANTEN.KantenCd

                                            Select Case Hyoka
                                                Case F_AyumiPaste1.評価.テスト
                                                    ' In this branch the GetHyokaValue path is chosen
                                                    ' when the viewpoint code is 0; any other code goes
                                                    ' through PickupKanten.
                                                    If SY_KANTEN.KantenCd = 0 Then  '単元評価の観点
                                                        Dim res2 As ComClass.JD_RESULT
                                                        res2 = Me.C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd) 'res2.Hyoka = 評価
                                                        If Not String.IsNullOrEmpty(res2.Hyoka) Then
                                                            data.Hyoka = res2.Hyoka
                                                        End If
                                                    Else
                                                        Dim res3 As ComClass.JD_RESULT
                                                        res3 = Me.C_CL.L_JD_TANGEN_KANTEN.PickupKanten(Me.C_CL, JD_BASE.JidoId, Gaki, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd, False)
                                                        If Not String.IsNullOrEmpty(res3.Hyoka) Then
                                                            data.Hyoka = res3.Hyoka
                                                        End If
                                                    End If
                                                Case F_AyumiPaste1.評価.補助簿
                                                    If _HojoHyokaFlg = True Then
                                                        Dim Str As String
                                                        Str = Me.C_CL.L_JD_TOKUTEN_HOJO.GetTestHojoboHyoka(Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd)
                                                        If Not String.IsNullOrEmpty(Str) Then
                                                            data.Hyoka = Str
                                                        End If
                                                    Else
                                                        Dim res As ComClass.JD_RESULT
                                                        res = Me.C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd) 'res.Hyoka = 評価
                                                        If Not String.IsNullOrEmpty(res.Hyoka) Then
                                                            data.Hyoka = res.Hyoka
                                                        End If
                                                    End If
                                            End Select

                                            data.KakuteiFlg = 0

                                            '設定
                                            Me.C_CL.L_JD_AYUMI_HYOKA.SetData(data)
                                        End If
                                    End If
                                End If
                            Next

                            ' Second pass as in the 通知表 branch, driven by the KOUMU settings for
                            ' G_Gaki.
                            For Each TC_GAKUSYU_YOSU_KOUMUEX As ComTeacher.TC_GAKUSYU_YOSU_SAVE In Me.C_TCN.L_TC_GAKUSYU_YOSU_KOUMU.FindList(G_Gaki, SY_SUBJECT.SubjectCd)
                                If TC_GAKUSYU_YOSU_KOUMUEX.HyojiFlg <> 1 Then Continue For
                                If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分._副担任) Then
                                    If String.IsNullOrEmpty(Me.C_TC.L_TC_SENKA.FindData(G_Nen, TC_GAKUSYU_YOSU_KOUMUEX.SubjectCd).TeacherId) Then
                                        Continue For
                                    End If
                                End If
                                If clsUtil.Is単元評価観点(TC_GAKUSYU_YOSU_KOUMUEX.KantenCd) = False Then Continue For
                                If KantenCd.Count = 0 OrElse KantenCd.IndexOf(TC_GAKUSYU_YOSU_KOUMUEX.KantenCd) >= 0 Then
                                    '単元評価の観点を単元評価に飛ばす
                                    Dim TangenOme As List(Of ComTeacher.TC_TANGEN) = Me.C_TCN.L_TC_TANGEN_HYOKA.PickupTangen(Me.C_TCN, G_Gaki, SY_SUBJECT.SubjectCd, TC_GAKUSYU_YOSU_KOUMUEX.KantenCd)
                                    Select Case Hyoka
                                        Case F_AyumiPaste1.評価.テスト
                                            Dim jd_ayumi_hyokaKOUMUEX As ComClass.JD_AYUMI_HYOKA = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, TC_GAKUSYU_YOSU_KOUMUEX.KantenCd)
                                            If jd_ayumi_hyokaKOUMUEX.KakuteiFlg = 1 Then Continue For
                                            jd_ayumi_hyokaKOUMUEX.JidoId = JD_BASE.JidoId
                                            jd_ayumi_hyokaKOUMUEX.Gaki = G_Gaki
                                            jd_ayumi_hyokaKOUMUEX.SubjectCd = SY_SUBJECT.SubjectCd
                                            jd_ayumi_hyokaKOUMUEX.KantenCd = TC_GAKUSYU_YOSU_KOUMUEX.KantenCd
                                            Dim res3 As ComClass.JD_RESULT = Me.C_CL.L_JD_TANGEN_KANTEN.TotalSubject(Me.C_CL, JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, TangenOme)
                                            If Not String.IsNullOrEmpty(res3.Hyoka) Then
                                                jd_ayumi_hyokaKOUMUEX.Hyoka = res3.Hyoka
                                            End If
                                            Me.C_CL.L_JD_AYUMI_HYOKA.SetData(jd_ayumi_hyokaKOUMUEX)
                                        Case F_AyumiPaste1.評価.補助簿
                                            Dim jd_ayumi_hyokaKOUMUEX As ComClass.JD_AYUMI_HYOKA = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, TC_GAKUSYU_YOSU_KOUMUEX.KantenCd)
                                            If jd_ayumi_hyokaKOUMUEX.KakuteiFlg = 1 Then Continue For
                                            jd_ayumi_hyokaKOUMUEX.JidoId = JD_BASE.JidoId
                                            jd_ayumi_hyokaKOUMUEX.Gaki = G_Gaki
                                            jd_ayumi_hyokaKOUMUEX.SubjectCd = SY_SUBJECT.SubjectCd
                                            jd_ayumi_hyokaKOUMUEX.KantenCd = TC_GAKUSYU_YOSU_KOUMUEX.KantenCd
                                            If _HojoHyokaFlg = True Then
                                                Dim Str As String
                                                Str = Me.C_CL.L_JD_TOKUTEN_HOJO.GetTestHojoboHyoka(G_Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, TangenOme)
                                                If Not String.IsNullOrEmpty(Str) Then
                                                    jd_ayumi_hyokaKOUMUEX.Hyoka = Str
                                                End If
                                            Else
                                                Dim res4 As String = Me.C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, TangenOme).Hyoka
                                                If Not String.IsNullOrEmpty(res4) Then
                                                    jd_ayumi_hyokaKOUMUEX.Hyoka = res4
                                                End If
                                            End If
                                            Me.C_CL.L_JD_AYUMI_HYOKA.SetData(jd_ayumi_hyokaKOUMUEX)
                                    End Select
                                End If
                            Next

                            If _HyoteiAutoFlg Then
                                ' GetHyoteiDankai reads the step count from the F_KantenSettei
                                ' print setting for G_Nen and G_Gaki, falling back to 3, instead
                                ' of the page header used in the 通知表 branch.
                                Me.C_CL.L_JD_AYUMI_HYOKA.SetHyoteiAutoValueKoumu(Me.C_TCN, Me.C_CL, JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, GetHyoteiDankai)
                            End If
                        Next
                    End If

                ' This branch writes L_JD_SIDO_HYOKA records keyed by the parent code PKantenCd;
                ' it has no confirmation test and reads every source at G_Gaki, so the term 9
                ' switch above has no effect here.
                Case F_AyumiPaste1.起動モード.指導要録, F_AyumiPaste1.起動モード.指導要録一覧表
                    '★児童、教科でループ
                    '指定の転学児童ではない場合
                    If JD_BASE.TenFlg <> 1 Then
                        For Each SY_SUBJECT As TaldeLix.SY_SUBJECT In C_SY.L_SY_SUBJECT.LIST
                            '選択された教科のみ処理
                            If SubjectCd <> _AL_SUBJECT AndAlso _
                                (SubjectCd <> _AL_SUBJECT_4 OrElse _
                                (SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._1_国語) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._2_社会) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._3_算数) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._4_理科) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._5_生活))) AndAlso _
                                (SubjectCd <> _AL_SUBJECT_2 OrElse _
                                (SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._1_国語) AndAlso SY_SUBJECT.SubjectCd <> InputCharTypeExtend.ToID(clsCst.教科コード._3_算数))) AndAlso _
                                SubjectCd <> SY_SUBJECT.SubjectCd Then Continue For

                            ' Besides the selection filter, subjects that clsUtil.CheckUseSubject
                            ' rejects for grade G_Nen are skipped.
                            If clsUtil.CheckUseSubject(G_Nen, SY_SUBJECT.SubjectCd) = False Then Continue For
                            If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分._副担任) Then
                                If String.IsNullOrEmpty(Me.C_TC.L_TC_SENKA.FindData(G_Nen, SY_SUBJECT.SubjectCd).TeacherId) Then
                                    Continue For
                                End If
                            End If

                            ' The viewpoints come from GetKantenRyoiki with False; no saved
                            ' display setting is consulted, so each listed viewpoint that passes
                            ' the KantenCd filter is written.
                            For Each SY_KANTEN As TaldeLix.SY_KANTEN In C_SY.L_SY_KANTEN.GetKantenRyoiki(SY_SUBJECT.SubjectCd, False)
                                'なければ初期設定
                                If KantenCd.Count = 0 OrElse KantenCd.IndexOf(SY_KANTEN.KantenCd) >= 0 Then
                                    ' The record is looked up and written under PKantenCd, while
                                    ' the sources below are read with KantenCd.
                                    Dim data As ComClass.JD_SIDO_HYOKA = Me.C_CL.L_JD_SIDO_HYOKA.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, SY_KANTEN.PKantenCd)
                                    data.JidoId = JD_BASE.JidoId
                                    data.Gaki = G_Gaki
                                    data.SubjectCd = SY_SUBJECT.SubjectCd
                                    data.KantenCd = SY_KANTEN.PKantenCd

                                    Select Case Hyoka
                                        Case F_AyumiPaste1.評価.テスト
                                            If SY_KANTEN.Is態度 Then  '単元評価の観点
                                                Dim res2 As ComClass.JD_RESULT
                                                res2 = Me.C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd) 'res2.Hyoka = 評価
                                                If Not String.IsNullOrEmpty(res2.Hyoka) Then
                                                    data.Hyoka = res2.Hyoka
                                                End If
                                            Else
                                                Dim res3 As ComClass.JD_RESULT
                                                res3 = Me.C_CL.L_JD_TANGEN_KANTEN.PickupKanten(Me.C_CL, JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd, False)
                                                If Not String.IsNullOrEmpty(res3.Hyoka) Then
                                                    data.Hyoka = res3.Hyoka
                                                End If
                                            End If
                                        Case F_AyumiPaste1.評価.補助簿
                                            If _HojoHyokaFlg = True Then
                                                Dim Str As String
                                                Str = Me.C_CL.L_JD_TOKUTEN_HOJO.GetTestHojoboHyoka(G_Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd)
                                                If Not String.IsNullOrEmpty(Str) Then
                                                    data.Hyoka = Str
                                                End If
                                            Else
                                                Dim res As ComClass.JD_RESULT
                                                res = Me.C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd) 'res.Hyoka = 評価
                                                If Not String.IsNullOrEmpty(res.Hyoka) Then
                                                    data.Hyoka = res.Hyoka
                                                End If
                                            End If
                                    End Select
                                    '設定
                                    Me.C_CL.L_JD_SIDO_HYOKA.SetData(data)
                                End If
                            Next
                            ' Automatic grades here need only the child, term and subject.
                            If _HyoteiAutoFlg Then
                                Me.C_CL.L_JD_SIDO_HYOKA.SetHyoteiAutoValue(Me.C_TCN, Me.C_CL, JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd)
                            End If
                        Next
                    End If
            End Select
        Next
        Return ret
    End Function
#End Region

#Region "年間（生活）"
    ''' <summary>
    ''' Shows F_AyumiPasteNenkan and, on OK, fills the child's G_Gaki records with the Hyoka9 value
    ''' that L_TC_AYUMI_HYOKANEN gives for the child's term 1, 2 and 3 values, in the area selected
    ''' by _NenkanPasteExecMode. Returns the dialog result.
    ''' </summary>
    Public Function ProcPasteNenkanHyoka(Owner As Form) As DialogResult
        Dim ret As DialogResult = DialogResult.Cancel
        Dim Jido As F_AyumiPaste1.児童 = F_AyumiPaste1.児童.選択中

        Using frm As New F_AyumiPasteNenkan
            frm.C_TCN = Me.C_TCN
            frm.ExecMode = _NenkanPasteExecMode

            ret = frm.ShowDialog(Owner)
            Jido = frm.Jido
        End Using
        If ret <> DialogResult.OK Then Return ret

        ' The child filter uses F_AyumiPaste1.児童 and _JidoId as in ProcPasteHyoka.
        For Each JD_BASE As ComClass.JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)
            If Jido <> F_AyumiPaste1.児童.全児童 AndAlso JD_BASE.JidoId <> _JidoId Then Continue For
            Select Case _NenkanPasteExecMode
                ' Settings rows come from L_TC_GAKUSYU_YOSU_SAVE for mayGaki, and only rows with a
                ' TeacherId and HyojiFlg 1 whose target record is not confirmed are touched.
                Case F_AyumiPasteNenkan.起動モード.学習
                    '年間の学習評価からコピーする処理に、先生区分が考慮されていないバグに対応
                    If JD_BASE.TenFlg <> 1 Then
                        '転学児童でない場合のみコピー
                        Dim mayGaki As Integer = GetSyoshikiGaki(EnumPage.GAKUSYU)
                        For Each SY_SUBJECT As TaldeLix.SY_SUBJECT In C_SY.L_SY_SUBJECT.LIST
                            If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分._副担任) Then
                                If String.IsNullOrEmpty(Me.C_TC.L_TC_SENKA.FindData(G_Nen, SY_SUBJECT.SubjectCd).TeacherId) Then
                                    Continue For
                                End If
                            End If
                            ' Each saved setting row for the subject supplies the viewpoint code,
                            ' so viewpoints without a row are never written.
                            For Each tcAyumiYosu As ComTeacher.TC_GAKUSYU_YOSU_SAVE In Me.C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(mayGaki, SY_SUBJECT.SubjectCd)
                                If Not String.IsNullOrEmpty(tcAyumiYosu.TeacherId) AndAlso tcAyumiYosu.HyojiFlg = 1 Then
                                    Dim data As ComClass.JD_AYUMI_HYOKA = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, tcAyumiYosu.KantenCd)
                                    '確定していない場合
                                    If data.KakuteiFlg <> 1 Then
                                        data.JidoId = JD_BASE.JidoId
                                        data.Gaki = G_Gaki
                                        data.SubjectCd = SY_SUBJECT.SubjectCd
                                        data.KantenCd = tcAyumiYosu.KantenCd

                                        ' The source values are read from terms 1, 2 and 3 of the
                                        ' same child, subject and viewpoint whatever G_Gaki is;
                                        ' the result goes into the G_Gaki record.
                                        Dim strHyoka1 As String = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, 1, SY_SUBJECT.SubjectCd, tcAyumiYosu.KantenCd).Hyoka
                                        Dim strHyoka2 As String = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, 2, SY_SUBJECT.SubjectCd, tcAyumiYosu.KantenCd).Hyoka
                                        Dim strHyoka3 As String = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, 3, SY_SUBJECT.SubjectCd, tcAyumiYosu.KantenCd).Hyoka
                                        Select Case C_TC.D_TC_INFO.Gakisei
                                            Case InputCharTypeExtend.ToID(clsCst.学期制._2学期制)
                                                ' In a two-term school all three term values must be
                                                ' present: Continue For skips the row when term 2 or
                                                ' 3 is empty, and an empty term 1 falls through with
                                                ' nothing written. For example values A, B and B are
                                                ' passed to FindDataGaki3, and its Hyoka9 is stored
                                                ' only when non-empty.
                                                If Not String.IsNullOrEmpty(strHyoka1) Then
                                                    If String.IsNullOrEmpty(strHyoka2) Then Continue For
                                                    If String.IsNullOrEmpty(strHyoka3) Then Continue For
                                                    Dim TC_AYUMI_HYOKA3 As ComTeacher.TC_AYUMI_HYOKANEN = Me.C_TCN.L_TC_AYUMI_HYOKANEN.FindDataGaki3(1, C_TC.D_TC_INFO.Gakisei, strHyoka1, strHyoka2, strHyoka3)
                                                    If String.IsNullOrEmpty(TC_AYUMI_HYOKA3.Hyoka9) Then Continue For
                                                    data.Hyoka = TC_AYUMI_HYOKA3.Hyoka9
                                                    Me.C_CL.L_JD_AYUMI_HYOKA.SetData(data)
                                                End If
                                            ' Three- and four-term schools pass only terms 1 and 2
                                            ' to FindDataGaki2; term 3's value is read but not
                                            ' used on this path.
                                            Case InputCharTypeExtend.ToID(clsCst.学期制._3学期制), InputCharTypeExtend.ToID(clsCst.学期制._4学期制)
                                                If Not String.IsNullOrEmpty(strHyoka1) Then
                                                    If String.IsNullOrEmpty(strHyoka2) Then Continue For
                                                    Dim TC_AYUMI_HYOKA3 As ComTeacher.TC_AYUMI_HYOKANEN = Me.C_TCN.L_TC_AYUMI_HYOKANEN.FindDataGaki2(1, C_TC.D_TC_INFO.Gakisei, strHyoka1, strHyoka2)
                                                    If String.IsNullOrEmpty(TC_AYUMI_HYOKA3.Hyoka9) Then Continue For
                                                    data.Hyoka = TC_AYUMI_HYOKA3.Hyoka9
                                                    Me.C_CL.L_JD_AYUMI_HYOKA.SetData(data)
                                                End If
                                        End Select
                                    End If
                                End If
                            Next
                            If _HyoteiAutoFlg Then
                                Me.C_CL.L_JD_AYUMI_HYOKA.SetHyoteiAutoValue(Me.C_TCN, Me.C_CL, JD_BASE.JidoId, mayGaki, G_Gaki, SY_SUBJECT.SubjectCd, G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai)
                            End If
                        Next
                    End If

                ' Same steps as 学習, but the settings come from L_TC_GAKUSYU_YOSU_KOUMU for G_Gaki
                ' and automatic grades use SetHyoteiAutoValueKoumu with GetHyoteiDankai.
                Case F_AyumiPasteNenkan.起動モード.校務連携一覧表
                    '年間の学習評価からコピーする処理に、先生区分が考慮されていないバグに対応
                    If JD_BASE.TenFlg <> 1 Then
                        '転学児童でない場合のみコピー
                        For Each SY_SUBJECT As TaldeLix.SY_SUBJECT In C_SY.L_SY_SUBJECT.LIST
                            If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分._副担任) Then
                                If String.IsNullOrEmpty(Me.C_TC.L_TC_SENKA.FindData(G_Nen, SY_SUBJECT.SubjectCd).TeacherId) Then
                                    Continue For
                                End If
                            End If
                            For Each tcAyumiYosu As ComTeacher.TC_GAKUSYU_YOSU_SAVE In Me.C_TCN.L_TC_GAKUSYU_YOSU_KOUMU.FindList(G_Gaki, SY_SUBJECT.SubjectCd)
                                If Not String.IsNullOrEmpty(tcAyumiYosu.TeacherId) AndAlso tcAyumiYosu.HyojiFlg = 1 Then
                                    Dim data As ComClass.JD_AYUMI_HYOKA = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, tcAyumiYosu.KantenCd)
                                    '確定していない場合
                                    If data.KakuteiFlg <> 1 Then
                                        data.JidoId = JD_BASE.JidoId
                                        data.Gaki = G_Gaki
                                        data.SubjectCd = SY_SUBJECT.SubjectCd
                                        data.KantenCd = tcAyumiYosu.KantenCd

                                        Dim strHyoka1 As String = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, 1, SY_SUBJECT.SubjectCd, tcAyumiYosu.KantenCd).Hyoka
                                        Dim strHyoka2 As String = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, 2, SY_SUBJECT.SubjectCd, tcAyumiYosu.KantenCd).Hyoka
                                        Dim strHyoka3 As String = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, 3, SY_SUBJECT.SubjectCd, tcAyumiYosu.KantenCd).Hyoka
                                        Select Case C_TC.D_TC_INFO.Gakisei
                                            Case InputCharTypeExtend.ToID(clsCst.学期制._2学期制)
                                                If Not String.IsNullOrEmpty(strHyoka1) Then
                                                    If String.IsNullOrEmpty(strHyoka2) Then Continue For
                                                    If String.IsNullOrEmpty(strHyoka3) Then Continue For
                                                    Dim TC_AYUMI_HYOKA3 As ComTeacher.TC_AYUMI_HYOKANEN = Me.C_TCN.L_TC_AYUMI_HYOKANEN.FindDataGaki3(1, C_TC.D_TC_INFO.Gakisei, strHyoka1, strHyoka2, strHyoka3)
                                                    If String.IsNullOrEmpty(TC_AYUMI_HYOKA3.Hyoka9) Then Continue For
                                                    data.Hyoka = TC_AYUMI_HYOKA3.Hyoka9
                                                    Me.C_CL.L_JD_AYUMI_HYOKA.SetData(data)
                                                End If
                                            Case InputCharTypeExtend.ToID(clsCst.学期制._3学期制), InputCharTypeExtend.ToID(clsCst.学期制._4学期制)
                                                If Not String.IsNullOrEmpty(strHyoka1) Then
                                                    If String.IsNullOrEmpty(strHyoka2) Then Continue For
                                                    Dim TC_AYUMI_HYOKA3 As ComTeacher.TC_AYUMI_HYOKANEN = Me.C_TCN.L_TC_AYUMI_HYOKANEN.FindDataGaki2(1, C_TC.D_TC_INFO.Gakisei, strHyoka1, strHyoka2)
                                                    If String.IsNullOrEmpty(TC_AYUMI_HYOKA3.Hyoka9) Then Continue For
                                                    data.Hyoka = TC_AYUMI_HYOKA3.Hyoka9
                                                    Me.C_CL.L_JD_AYUMI_HYOKA.SetData(data)
                                                End If
                                        End Select
                                    End If
                                End If
                            Next
                            If _HyoteiAutoFlg Then
                                Me.C_CL.L_JD_AYUMI_HYOKA.SetHyoteiAutoValueKoumu(Me.C_TCN, Me.C_CL, JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, GetHyoteiDankai)
                            End If
                        Next
                    End If

                ' Rows here are keyed by RenNo instead of subject and viewpoint, and there is
                ' neither a confirmation test nor automatic grading.
                Case F_AyumiPasteNenkan.起動モード.生活
                    '年間の生活からコピーする処理に、先生区分が考慮されていないバグに対応
                    '転学児童ではない場合のみコピー
                    If JD_BASE.TenFlg <> 1 Then
                        Dim mayGaki As Integer = Me.GetSyoshikiGaki(EnumPage.SEIKATSU)
                        ' Settings rows come from L_TC_SEIKATSU_YOSU_SAVE for the 生活 page's
                        ' mayGaki, and only HyojiFlg 1 rows are copied.
                        For Each tcAyumiYosu As ComTeacher.TC_SEIKATSU_YOSU_SAVE In Me.C_TCN.L_TC_SEIKATSU_YOSU_SAVE.FindList(mayGaki)
                            If tcAyumiYosu.HyojiFlg = 1 Then
                                Dim data As ComClass.JD_AYUMI_SEIKATSU = Me.C_CL.L_JD_AYUMI_SEIKATSU.FindData(JD_BASE.JidoId, G_Gaki, tcAyumiYosu.RenNo)
                                data.JidoId = JD_BASE.JidoId
                                data.Gaki = G_Gaki
                                data.RenNo = tcAyumiYosu.RenNo

                                Dim strHyoka1 As String = Me.C_CL.L_JD_AYUMI_SEIKATSU.FindData(JD_BASE.JidoId, 1, tcAyumiYosu.RenNo).Hyoka
                                Dim strHyoka2 As String = Me.C_CL.L_JD_AYUMI_SEIKATSU.FindData(JD_BASE.JidoId, 2, tcAyumiYosu.RenNo).Hyoka
                                Dim strHyoka3 As String = Me.C_CL.L_JD_AYUMI_SEIKATSU.FindData(JD_BASE.JidoId, 3, tcAyumiYosu.RenNo).Hyoka
                                ' An empty term value is replaced by GetSeikatsuHyoka for that
                                ' term, which may itself return an empty string; so, unlike the
                                ' other branches, a missing term value can still lead to a write.
                                If String.IsNullOrEmpty(strHyoka1) Then strHyoka1 = Me.GetSeikatsuHyoka(1)
                                If String.IsNullOrEmpty(strHyoka2) Then strHyoka2 = Me.GetSeikatsuHyoka(2)
                                If String.IsNullOrEmpty(strHyoka3) Then strHyoka3 = Me.GetSeikatsuHyoka(3)
                                Select Case C_TC.D_TC_INFO.Gakisei
                                    Case InputCharTypeExtend.ToID(clsCst.学期制._2学期制)
                                        If Not String.IsNullOrEmpty(strHyoka1) Then
                                            If String.IsNullOrEmpty(strHyoka2) Then Continue For
                                            If String.IsNullOrEmpty(strHyoka3) Then Continue For
                                            ' The first argument to FindDataGaki3 and
                                            ' FindDataGaki2 is 2 in this branch, against 1 in the
                                            ' 学習 and 校務 branches and 3 in the 指導要録 branch.
                                            Dim TC_AYUMI_HYOKA3 As ComTeacher.TC_AYUMI_HYOKANEN = Me.C_TCN.L_TC_AYUMI_HYOKANEN.FindDataGaki3(2, C_TC.D_TC_INFO.Gakisei, strHyoka1, strHyoka2, strHyoka3)
                                            If String.IsNullOrEmpty(TC_AYUMI_HYOKA3.Hyoka9) Then Continue For
                                            data.Hyoka = TC_AYUMI_HYOKA3.Hyoka9
                                            Me.C_CL.L_JD_AYUMI_SEIKATSU.SetData(data)
                                        End If
                                    Case InputCharTypeExtend.ToID(clsCst.学期制._3学期制), InputCharTypeExtend.ToID(clsCst.学期制._4学期制)
                                        If Not String.IsNullOrEmpty(strHyoka1) Then
                                            If String.IsNullOrEmpty(strHyoka2) Then Continue For
                                            Dim TC_AYUMI_HYOKA2 As ComTeacher.TC_AYUMI_HYOKANEN = Me.C_TCN.L_TC_AYUMI_HYOKANEN.FindDataGaki2(2, C_TC.D_TC_INFO.Gakisei, strHyoka1, strHyoka2)
                                            If String.IsNullOrEmpty(TC_AYUMI_HYOKA2.Hyoka9) Then Continue For
                                            data.Hyoka = TC_AYUMI_HYOKA2.Hyoka9
                                            Me.C_CL.L_JD_AYUMI_SEIKATSU.SetData(data)
                                        End If
                                End Select
                            End If
                        Next
                    End If

                ' No TenFlg test is made in this branch, so every child that passes the child
                ' filter is processed; subjects are filtered by CheckUseSubject and the 副担任 rule
                ' only.
                Case F_AyumiPasteNenkan.起動モード.指導要録, F_AyumiPasteNenkan.起動モード.指導要録一覧表
                    For Each SY_SUBJECT As TaldeLix.SY_SUBJECT In C_SY.L_SY_SUBJECT.LIST
                        If clsUtil.CheckUseSubject(G_Nen, SY_SUBJECT.SubjectCd) = False Then Continue For
                        If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分._副担任) Then
                            If String.IsNullOrEmpty(Me.C_TC.L_TC_SENKA.FindData(G_Nen, SY_SUBJECT.SubjectCd).TeacherId) Then
                                Continue For
                            End If
                        End If
                        For Each SY_KANTEN As TaldeLix.SY_KANTEN In C_SY.L_SY_KANTEN.GetKantenRyoiki(SY_SUBJECT.SubjectCd, False)
                            ' Keyed by PKantenCd like the other L_JD_SIDO_HYOKA paths; the values
                            ' for terms 1 to 3 come from the same list.
                            Dim data As ComClass.JD_SIDO_HYOKA = Me.C_CL.L_JD_SIDO_HYOKA.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, SY_KANTEN.PKantenCd)
                            data.JidoId = JD_BASE.JidoId
                            data.Gaki = G_Gaki
                            data.SubjectCd = SY_SUBJECT.SubjectCd
                            data.KantenCd = SY_KANTEN.PKantenCd

                            Dim strHyoka1 As String = Me.C_CL.L_JD_SIDO_HYOKA.FindData(JD_BASE.JidoId, 1, SY_SUBJECT.SubjectCd, SY_KANTEN.PKantenCd).Hyoka
                            Dim strHyoka2 As String = Me.C_CL.L_JD_SIDO_HYOKA.FindData(JD_BASE.JidoId, 2, SY_SUBJECT.SubjectCd, SY_KANTEN.PKantenCd).Hyoka
                            Dim strHyoka3 As String = Me.C_CL.L_JD_SIDO_HYOKA.FindData(JD_BASE.JidoId, 3, SY_SUBJECT.SubjectCd, SY_KANTEN.PKantenCd).Hyoka
                            Select Case C_TC.D_TC_INFO.Gakisei
                                Case InputCharTypeExtend.ToID(clsCst.学期制._2学期制)
                                    If Not String.IsNullOrEmpty(strHyoka1) Then
                                        If String.IsNullOrEmpty(strHyoka2) Then Continue For
                                        If String.IsNullOrEmpty(strHyoka3) Then Continue For
                                        Dim TC_AYUMI_HYOKA3 As ComTeacher.TC_AYUMI_HYOKANEN = Me.C_TCN.L_TC_AYUMI_HYOKANEN.FindDataGaki3(3, C_TC.D_TC_INFO.Gakisei, strHyoka1, strHyoka2, strHyoka3)
                                        If String.IsNullOrEmpty(TC_AYUMI_HYOKA3.Hyoka9) Then Continue For
                                        data.Hyoka = TC_AYUMI_HYOKA3.Hyoka9
                                        Me.C_CL.L_JD_SIDO_HYOKA.SetData(data)
                                    End If
                                Case InputCharTypeExtend.ToID(clsCst.学期制._3学期制), InputCharTypeExtend.ToID(clsCst.学期制._4学期制)
                                    If Not String.IsNullOrEmpty(strHyoka1) Then
                                        If String.IsNullOrEmpty(strHyoka2) Then Continue For
                                        Dim TC_AYUMI_HYOKA3 As ComTeacher.TC_AYUMI_HYOKANEN = Me.C_TCN.L_TC_AYUMI_HYOKANEN.FindDataGaki2(3, C_TC.D_TC_INFO.Gakisei, strHyoka1, strHyoka2)
                                        If String.IsNullOrEmpty(TC_AYUMI_HYOKA3.Hyoka9) Then Continue For
                                        data.Hyoka = TC_AYUMI_HYOKA3.Hyoka9
                                        Me.C_CL.L_JD_SIDO_HYOKA.SetData(data)
                                    End If
                            End Select
                        Next
                        ' Runs for every used subject, whether or not any viewpoint was written.
                        If _HyoteiAutoFlg Then
                            Me.C_CL.L_JD_SIDO_HYOKA.SetHyoteiAutoValue(Me.C_TCN, Me.C_CL, JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd)
                        End If
                    Next

            End Select
        Next

        Return ret
    End Function
#End Region

#Region "指導要録の評定以外の評価○×をコピー処理"
    ''' <summary>
    ''' Shows F_AyumiPaste3 and, on OK, copies viewpoint marks and optionally grades into
    ''' L_JD_SIDO_HYOKA and L_JD_SIDO_HYOTEI for the chosen subjects and children at G_Gaki. When
    ''' marks are copied, parent viewpoints needing a rollup are listed first and shown in
    ''' F_SisoKansan, where Cancel stops the paste before anything is written.
    ''' </summary>
    Public Function ProcPasteAyumiHyoka(Owner As Form) As DialogResult
        Dim ret As DialogResult = DialogResult.Cancel
        Dim Jido As F_AyumiPaste3.児童 = F_AyumiPaste3.児童.選択中
        Dim Hyoka As Boolean = False
        Dim Hyotei As Boolean = False
        Dim SubjectCd As List(Of String) = Nothing

        Using frm As New F_AyumiPaste3
            frm.C_TCN = Me.C_TCN
            frm.ExecMode = _AyumiPasteExecMode

            ret = frm.ShowDialog(Owner)
            Jido = frm.Jido
            Hyoka = frm.Hyoka
            Hyotei = frm.Hyotei
            SubjectCd = frm.SubjectCd
        End Using
        If ret <> DialogResult.OK Then Return ret

        ' The subject list is built once and reused for every child: an empty SubjectCd list means
        ' all subjects, while CheckUseSubject and the 副担任 rule still apply.
        Dim List_SY_SUBJECT As List(Of TaldeLix.SY_SUBJECT) = New List(Of TaldeLix.SY_SUBJECT)()
        For Each SY_SUBJECT As TaldeLix.SY_SUBJECT In C_SY.L_SY_SUBJECT.LIST
            If SubjectCd.Count = 0 OrElse SubjectCd.IndexOf(SY_SUBJECT.SubjectCd) >= 0 Then
                If clsUtil.CheckUseSubject(G_Nen, SY_SUBJECT.SubjectCd) = False Then Continue For
                If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分._副担任) Then
                    If String.IsNullOrEmpty(Me.C_TC.L_TC_SENKA.FindData(G_Nen, SY_SUBJECT.SubjectCd).TeacherId) Then
                        Continue For
                    End If
                End If
                List_SY_SUBJECT.Add(SY_SUBJECT)
            End If
        Next

        '★活動性質（領域評価）と態度の入力チェック（必須か）
        Dim lst_HyokaError As List(Of 評価領域評価) = New List(Of 評価領域評価)()
        ' The check runs only when marks are copied; a non-empty result is shown in F_SisoKansan
        ' and is used again below by Is領域評価 and 領域評価to観点評価.
        If Hyoka Then
            lst_HyokaError = Me.評価領域評価チェック(List_SY_SUBJECT)
            If lst_HyokaError.Count > 0 Then
                Using frm As New F_SisoKansan
                    frm.P_DATA = lst_HyokaError
                    If frm.ShowDialog(Owner) = DialogResult.Cancel Then
                        Return DialogResult.Cancel
                    End If
                End Using
            End If
        End If

        '４．指定指導要録にコピー
        For Each JD_BASE As ComClass.JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)
            ' Unless the dialog chose 全児童, only the child matching _JidoId is processed.
            If Jido <> F_AyumiPaste3.児童.全児童 AndAlso JD_BASE.JidoId <> _JidoId Then Continue For

            For Each SY_SUBJECT As TaldeLix.SY_SUBJECT In List_SY_SUBJECT
                If Hyoka Then
                    ' Each viewpoint's record is keyed by PKantenCd, as in the other
                    ' L_JD_SIDO_HYOKA paths.
                    For Each SY_KANTEN As TaldeLix.SY_KANTEN In C_SY.L_SY_KANTEN.GetKantenRyoiki(SY_SUBJECT.SubjectCd, False)
                        Dim data As ComClass.JD_SIDO_HYOKA = Me.C_CL.L_JD_SIDO_HYOKA.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, SY_KANTEN.PKantenCd)
                        data.JidoId = JD_BASE.JidoId
                        data.Gaki = G_Gaki
                        data.SubjectCd = SY_SUBJECT.SubjectCd
                        data.KantenCd = SY_KANTEN.PKantenCd

                        '領域評価で取得した場合
                        If Is領域評価(lst_HyokaError, SY_SUBJECT.SubjectCd, SY_KANTEN.PKantenCd) Then
                            ' For a PKantenCd listed by the check, the mark is computed from its
                            ' child viewpoints; only A, B or C is stored, so an empty result
                            ' leaves the record unwritten.
                            Dim strHyoka As String = 領域評価to観点評価(lst_HyokaError, JD_BASE.JidoId, SY_SUBJECT.SubjectCd, SY_KANTEN.PKantenCd)
                            Select Case strHyoka
                                Case "A", "B", "C"
                                    data.Hyoka = strHyoka
                                    '設定
                                    Me.C_CL.L_JD_SIDO_HYOKA.SetData(data)
                            End Select
                            '集計方法が集計の場合
                        Else
                            ' Otherwise the mark is copied from L_JD_AYUMI_HYOKA for the same
                            ' term, subject and KantenCd, and again only an A, B or C value is
                            ' written.
                            Dim data1 As ComClass.JD_AYUMI_HYOKA = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd, SY_KANTEN.KantenCd)
                            Select Case data1.Hyoka
                                Case "A", "B", "C"
                                    data.Hyoka = data1.Hyoka
                                    '設定
                                    Me.C_CL.L_JD_SIDO_HYOKA.SetData(data)
                            End Select
                        End If
                    Next
                End If

                '評定をコピーする必要があるか
                'オートの値を使用するか
                If _HyoteiAutoFlg AndAlso Hyotei = False Then
                    ' With automatic grading on and the Hyotei option off, the grade is computed
                    ' rather than copied; with Hyotei on, the automatic setting is not used.
                    Me.C_CL.L_JD_SIDO_HYOKA.SetHyoteiAutoValue(Me.C_TCN, Me.C_CL, JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd)
                Else
                    If Hyotei Then
                        ' The grade is copied from L_JD_AYUMI_HYOTEI only when it is 1, 2 or 3;
                        ' any other value leaves the L_JD_SIDO_HYOTEI record unwritten.
                        Dim NCKEY As ComClass.JD_SIDO_HYOTEI = Me.C_CL.L_JD_SIDO_HYOTEI.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd)
                        NCKEY.JidoId = JD_BASE.JidoId
                        NCKEY.Gaki = G_Gaki
                        NCKEY.SubjectCd = SY_SUBJECT.SubjectCd
                        Dim data As ComClass.JD_AYUMI_HYOTEI = Me.C_CL.L_JD_AYUMI_HYOTEI.FindData(JD_BASE.JidoId, G_Gaki, SY_SUBJECT.SubjectCd)
                        If data.Hyotei = 1 OrElse data.Hyotei = 2 OrElse data.Hyotei = 3 Then
                            '入力されている場合は設定
                            NCKEY.Hyotei = data.Hyotei
                            Me.C_CL.L_JD_SIDO_HYOTEI.SetData(NCKEY)
                        End If
                    End If
                End If
            Next
        Next

        Return ret
    End Function
#End Region

    ''' <summary>
    ''' Averages the child viewpoints listed under intPKantenCd in the first entry of lstResult with
    ''' a matching subject, scoring A as 3, B as 2 and C as 1 and ignoring other marks. The average
    ''' is compared with S01 for A and S02 for B from the TC_PRINT_DEFAULT record for G_Gaki,
    ''' subject and parent viewpoint. For example A, B and B give 7 / 3 = 2.33; with S01 at 2.5 and
    ''' S02 at 1.5 the result is B.
    ''' </summary>
    Private Function 領域評価to観点評価(ByVal lstResult As List(Of 評価領域評価), ByVal strJidoId As String, ByVal intSubjectCd As Integer, ByVal intPKantenCd As Integer) As String
        For Each e As 評価領域評価 In lstResult
            If e.SY_SUBJECT.SubjectCd = intSubjectCd Then
                ' Item throws if intPKantenCd is not a key; ProcPasteAyumiHyoka calls this only
                ' after Is領域評価 has found that key for the same subject.
                Dim sl As SortedList(Of Integer, Integer) = e.lstKANTEN.Item(intPKantenCd)
                ' The thresholds are read through ComDB.DBGlobal.G_TC rather than C_TC.
                Dim TC_PRINT_DEFAULT_SAVE As ComTeacher.TC_PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(G_Gaki, intSubjectCd, intPKantenCd)
                Dim i_A As Decimal
                Dim i_B As Decimal
                Dim i_ABC As Integer = 0
                Dim intHyokaCnt As Integer = 0
                For Each intKantenCd As Integer In sl.Keys
                    Dim ts As String
                    ' Each key of sl is a child viewpoint code, passed through
                    ' clsUtil.GetKanten(0, ...) to form the code for the L_JD_AYUMI_HYOKA lookup.
                    ts = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(strJidoId, G_Gaki, intSubjectCd, clsUtil.GetKanten(0, intKantenCd)).Hyoka
                    Select Case ts
                        Case "A"
                            i_ABC = i_ABC + 3
                            intHyokaCnt = intHyokaCnt + 1
                        Case "B"
                            i_ABC = i_ABC + 2
                            intHyokaCnt = intHyokaCnt + 1
                        Case "C"
                            i_ABC = i_ABC + 1
                            intHyokaCnt = intHyokaCnt + 1
                    End Select
                Next
                ' When none of the child viewpoints holds A, B or C the result is empty, and the
                ' caller then writes nothing.
                If intHyokaCnt = 0 Then
                    '全てABC未入力
                    Return String.Empty
                Else
                    i_A = CType(TC_PRINT_DEFAULT_SAVE.S01, Decimal)
                    i_B = CType(TC_PRINT_DEFAULT_SAVE.S02, Decimal)
                    ' The division is floating-point in VB, so a sum of 7 over 3 marks compares as
                    ' 2.33 rather than 2; intHyokaCnt is at least 1 on this path.
                    If i_ABC / intHyokaCnt >= i_A Then
                        Return "A"
                    ElseIf i_ABC / intHyokaCnt >= i_B Then
                        Return "B"
                    Else
                        Return "C"
                    End If
                End If
            End If
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' Tests only the first entry whose subject matches; its lstKANTEN keys are the parent
    ''' viewpoints that need a rollup.
    ''' </summary>
    Private Function Is領域評価(ByVal lstResult As List(Of 評価領域評価), ByVal intSubjectCd As Integer, ByVal intPKantenCd As Integer) As Boolean
        For Each e As 評価領域評価 In lstResult
            If e.SY_SUBJECT.SubjectCd = intSubjectCd Then
                Return e.lstKANTEN.ContainsKey(intPKantenCd)
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Finds, for each given subject, parent viewpoints whose child viewpoints are shown in the
    ''' saved 学習 settings while the parent itself is not, and returns one 評価領域評価 per such subject
    ''' holding those parents, their child codes and a row total. Returns an empty list when the
    ''' teacher has no SyoshikiMei.
    ''' </summary>
    Private Function 評価領域評価チェック(ByVal prmSUBJECT As List(Of TaldeLix.SY_SUBJECT)) As List(Of 評価領域評価)

        Dim lstResults As List(Of 評価領域評価) = New List(Of 評価領域評価)()

        '年間の生活作成しているか?
        Dim Syosiki As String
        ' The form name comes from the L_TC_SYOSIKI record for G_TeacherId.
        Syosiki = Me.C_TC.L_TC_SYOSIKI.FindData(G_TeacherId).SyoshikiMei
        If String.IsNullOrEmpty(Syosiki) Then
            'なかった場合リターン
            Return lstResults
        End If
        Dim intMayGaki As Integer
        intMayGaki = G_Gaki
        ' Term 9 is mapped to 1 before the form name is resolved.
        If intMayGaki = 9 Then
            intMayGaki = 1
        End If

        '帳票はグループ帳票か?
        Dim blnGroupFlg As Boolean = False
        ' GetSyosikiNmInGroup may return another form name; blnGroupFlg is tested afterwards, and
        ' when it is True the settings are read for term 1.
        Syosiki = GetSyosikiNmInGroup(Syosiki, intMayGaki, G_Nen, blnGroupFlg)
        Dim l_TC_GAKUSYU_YOSU_SAVE As New ComTeacher.LIST_TC_GAKUSYU_YOSU_SAVE()
        ' The settings are loaded fresh from G_DB for the form name and grade rather than taken
        ' from C_TCN; DisConnect runs in Finally, so the connection is closed whether or not
        ' SelectListEx throws, and the exception is rethrown to the caller.
        G_DB.Connect()
        Try
            Call l_TC_GAKUSYU_YOSU_SAVE.SelectListEx(G_DB, Syosiki, G_Nen)
        Catch ex As Exception
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try
        If blnGroupFlg = True Then
            intMayGaki = 1
        End If
        Dim lstGakusyu_YOSU_SAVE As List(Of ComTeacher.TC_GAKUSYU_YOSU_SAVE)
        For Each prmCD As TaldeLix.SY_SUBJECT In prmSUBJECT
            '呼ばれた科目に設定されている観点を取得
            Dim sortList_All As New SortedList(Of Integer, Integer)
            Dim tmpSortListLv4 As SortedList(Of Integer, Integer)
            Dim sortList_Lv4 As New SortedList(Of Integer, SortedList(Of Integer, Integer))
            ' sortList_All collects shown parent viewpoints, and sortList_Lv4 maps each parent
            ' code found by GetPKanten to the set of its shown child codes. Both use the code as
            ' key and value, and the ContainsKey guards avoid duplicate-key exceptions when a code
            ' recurs.
            lstGakusyu_YOSU_SAVE = l_TC_GAKUSYU_YOSU_SAVE.FindList(intMayGaki, prmCD.SubjectCd)

            For Each TC_GAKUSYU_YOSU_SAVEC As ComTeacher.TC_GAKUSYU_YOSU_SAVE In lstGakusyu_YOSU_SAVE
                ' Rows with HyojiFlg other than 1 take no part, neither as parents nor as
                ' children.
                If TC_GAKUSYU_YOSU_SAVEC.HyojiFlg <> 1 Then Continue For

                ' The viewpoint is looked up by KantenCd to learn whether it is a parent; its
                ' PKantenCd and CKantenCd supply the codes used below.
                Dim SY_KANTEN As TaldeLix.SY_KANTEN = Me.C_SY.L_SY_KANTEN.FindData(prmCD.SubjectCd, TC_GAKUSYU_YOSU_SAVEC.KantenCd)
                '観点が第１レベルであれば
                If SY_KANTEN.Is親観点 = True Then
                    '観点を追加
                    If sortList_All.ContainsKey(SY_KANTEN.PKantenCd) = False Then
                        sortList_All.Add(SY_KANTEN.PKantenCd, SY_KANTEN.PKantenCd)
                    End If
                Else
                    'Lv4ならば
                    Dim intLv3 As Integer
                    intLv3 = Me.C_SY.L_SY_KANTEN.GetPKanten(prmCD.SubjectCd, SY_KANTEN.CKantenCd)

                    ' A return of -1 from GetPKanten means no parent was found, and the child is
                    ' dropped.
                    If intLv3 <> -1 Then
                        If prmCD.SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード._5_生活) Then
                            ' For 生活, children whose parent code is 11 or 12 are not grouped; for
                            ' every other subject each child with a parent is grouped.
                            If intLv3 <> 11 AndAlso intLv3 <> 12 Then
                                'Lv3があった場合 Pkantencd  key:Lv3,docode
                                If sortList_Lv4.ContainsKey(intLv3) = False Then
                                    tmpSortListLv4 = New SortedList(Of Integer, Integer)
                                    'Lv4を追加
                                    tmpSortListLv4.Add(SY_KANTEN.CKantenCd, SY_KANTEN.CKantenCd)
                                    sortList_Lv4.Add(intLv3, tmpSortListLv4)
                                Else
                                    '既にキーがある場合は追加
                                    tmpSortListLv4 = sortList_Lv4.Item(intLv3)
                                    If tmpSortListLv4.ContainsKey(SY_KANTEN.CKantenCd) = False Then
                                        tmpSortListLv4.Add(SY_KANTEN.CKantenCd, SY_KANTEN.CKantenCd)
                                    End If
                                End If
                            End If
                        Else
                            'Lv3があった場合 Pkantencd  key:Lv3,docode
                            If sortList_Lv4.ContainsKey(intLv3) = False Then
                                tmpSortListLv4 = New SortedList(Of Integer, Integer)
                                'Lv4を追加
                                tmpSortListLv4.Add(SY_KANTEN.CKantenCd, SY_KANTEN.CKantenCd)
                                sortList_Lv4.Add(intLv3, tmpSortListLv4)
                            Else
                                '既にキーがある場合は追加
                                tmpSortListLv4 = sortList_Lv4.Item(intLv3)
                                If tmpSortListLv4.ContainsKey(SY_KANTEN.CKantenCd) = False Then
                                    tmpSortListLv4.Add(SY_KANTEN.CKantenCd, SY_KANTEN.CKantenCd)
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            '入力したTC_GAKUSYU_YOSU_SAVE作成必要観点を作成し終わった時点で 登録されたLv3単位に処理をする
            If sortList_Lv4.Count > 0 Then
                '保存されているLv3とLv4を全部持っていた場合
                Dim Kantan As Boolean = True
                Dim intLV3 As Integer
                ' If every grouped parent is also in sortList_All, the subject needs no rollup and
                ' nothing is added for it.
                For Each intLV3 In sortList_Lv4.Keys
                    If sortList_All.ContainsKey(intLV3) = False Then
                        Kantan = False
                        Exit For
                    End If
                Next
                If Kantan = True Then
                Else
                    ' Only the missing parents are stored. For example, with parent 10 shown,
                    ' children 101 and 102 under 10, and child 201 under an unshown parent 20, the
                    ' result holds lstKANTEN = {20: {201}} and Rows = 1.
                    Dim rsTan As 評価領域評価 = New 評価領域評価()
                    Dim sortListLv3 As SortedList(Of Integer, Integer)
                    rsTan.SY_SUBJECT = prmCD
                    rsTan.Rows = 0

                    Dim intLV4 As Integer
                    For Each intLV4 In sortList_Lv4.Keys
                        If sortList_All.ContainsKey(intLV4) = False Then
                            'INTLV3の値を追加している
                            sortListLv3 = sortList_Lv4.Item(intLV4)
                            rsTan.lstKANTEN.Add(intLV4, sortListLv3)
                            ' Rows counts child codes across all stored parents.
                            rsTan.Rows = rsTan.Rows + sortListLv3.Count
                        End If
                    Next

                    ' At most one entry is added per subject, which is why the lookups above stop
                    ' at the first matching subject.
                    lstResults.Add(rsTan)
                End If
            End If

        Next

        Return lstResults
    End Function

    ''' <summary>評定自動を設定</summary>
    ''' <remarks>
    '''集計集計方法であっても評定の自動は条件と比較したあとに値を集計結果を取得する
    ''' </remarks>
    Public Sub CalcHyoteiAutoFlg()

        '期数(1,2)
        'テストの場合:4、 通知表の場合:3
        Select Case _PasteExecMode
            ' For each term of the school's term system, grades are set only when the term's first
            ' TC_AYUMI_HYOTEI row has AutoFlg 1: a first row without it ends the inner loop at
            ' once, and the Exit For after a pass stops after the first row in any case. Every
            ' child in the class is processed, including those with TenFlg 1.
            Case F_AyumiPaste1.起動モード.通知表, F_AyumiPaste1.起動モード.通知表一覧表
                Dim mayGaki As Integer = Me.GetSyoshikiGaki(EnumPage.GAKUSYU)
                For Each SY_GAKI As TaldeLix.SY_GAKI In Me.C_SY.L_SY_GAKI.FindList(C_TC.D_TC_INFO.Gakisei)
                    ' Terms with more than 3 grade steps are skipped, as is every term when the 学習
                    ' page header's HyoteiDankai is not 3.
                    If Me.GetGakDankai(SY_GAKI.Gaki) > 3 Then Continue For
                    If G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai <> 3 Then Continue For
                    For Each obj As ComTeacher.TC_AYUMI_HYOTEI In Me.C_TCN.L_TC_AYUMI_HYOTEI.FindList(SY_GAKI.Gaki)
                        If obj.AutoFlg <> 1 Then Exit For       '設定なし
                        For Each JD_BASE As ComClass.JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)
                            For Each SY_SUBJECT As TaldeLix.SY_SUBJECT In C_SY.L_SY_SUBJECT.LIST
                                Dim bln As Boolean = True   '担任は無条件で設定
                                If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分._副担任) Then bln = Not String.IsNullOrEmpty(Me.C_TC.L_TC_SENKA.FindData(G_Nen, SY_SUBJECT.SubjectCd).TeacherId)
                                ' A subject is set only when its TC_GAKUSYU_HYOTEI row for the
                                ' term has HyojiFlg and HyouteiFlg both at 1 and, for a 副担任, a
                                ' TeacherId exists in L_TC_SENKA.
                                Dim TC_GAKUSYU_HYOTEI As ComTeacher.TC_GAKUSYU_HYOTEI = Me.C_TCN.L_TC_GAKUSYU_HYOTEI.FindData(SY_GAKI.Gaki, SY_SUBJECT.SubjectCd)
                                If TC_GAKUSYU_HYOTEI.HyojiFlg <> 1 Then Continue For
                                If TC_GAKUSYU_HYOTEI.HyouteiFlg <> 1 Then Continue For
                                If bln = False Then Continue For
                                Me.C_CL.L_JD_AYUMI_HYOKA.SetHyoteiAutoValue(Me.C_TCN, Me.C_CL, JD_BASE.JidoId, mayGaki, SY_GAKI.Gaki, SY_SUBJECT.SubjectCd, G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai)
                            Next
                        Next
                        Exit For
                    Next
                Next

            Case F_AyumiPaste1.起動モード.校務連携一覧表
                ' Same pattern with the KOUMU settings; GetGakDankai() and GetHyoteiDankai take no
                ' term and read the F_KantenSettei setting for G_Nen and G_Gaki, so the two tests
                ' give the same answer for every term in the loop.
                For Each SY_GAKI As TaldeLix.SY_GAKI In Me.C_SY.L_SY_GAKI.FindList(C_TC.D_TC_INFO.Gakisei)
                    If Me.GetGakDankai > 3 Then Continue For
                    If Me.GetHyoteiDankai <> 3 Then Continue For
                    For Each obj As ComTeacher.TC_AYUMI_HYOTEI In Me.C_TCN.L_TC_AYUMI_HYOTEI.FindList(SY_GAKI.Gaki)
                        If obj.AutoFlg <> 1 Then Exit For       '設定なし
                        For Each JD_BASE As ComClass.JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)
                            For Each SY_SUBJECT As TaldeLix.SY_SUBJECT In C_SY.L_SY_SUBJECT.LIST
                                Dim bln As Boolean = True   '担任は無条件で設定
                                If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分._副担任) Then bln = Not String.IsNullOrEmpty(Me.C_TC.L_TC_SENKA.FindData(G_Nen, SY_SUBJECT.SubjectCd).TeacherId)
                                Dim TC_GAKUSYU_HYOTEI As ComTeacher.TC_GAKUSYU_HYOTEI = Me.C_TCN.L_TC_GAKUSYU_HYOTEI_KOUMU.FindData(SY_GAKI.Gaki, SY_SUBJECT.SubjectCd)
                                If TC_GAKUSYU_HYOTEI.HyojiFlg <> 1 Then Continue For
                                If TC_GAKUSYU_HYOTEI.HyouteiFlg <> 1 Then Continue For
                                If bln = False Then Continue For
                                Me.C_CL.L_JD_AYUMI_HYOKA.SetHyoteiAutoValueKoumu(Me.C_TCN, Me.C_CL, JD_BASE.JidoId, SY_GAKI.Gaki, SY_SUBJECT.SubjectCd, Me.GetHyoteiDankai)
                            Next
                        Next
                        Exit For
                    Next
                Next

            ' Here the first TC_SIDO_HYOTEI row of each term decides; there are no step-count or
            ' display-flag tests, only the 副担任 rule.
            Case F_AyumiPaste1.起動モード.指導要録, F_AyumiPaste1.起動モード.指導要録一覧表
                For Each SY_GAKI As TaldeLix.SY_GAKI In Me.C_SY.L_SY_GAKI.FindList(C_TC.D_TC_INFO.Gakisei)
                    For Each obj As ComTeacher.TC_SIDO_HYOTEI In Me.C_TCN.L_TC_SIDO_HYOTEI.FindList(SY_GAKI.Gaki)
                        If obj.AutoFlg <> 1 Then Exit For       '設定なし
                        For Each JD_BASE As ComClass.JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)
                            For Each SY_SUBJECT As TaldeLix.SY_SUBJECT In C_SY.L_SY_SUBJECT.LIST
                                Dim bln As Boolean = True   '担任は無条件で設定
                                If G_TeacherKbn = InputCharTypeExtend.ToID(clsCst.先生区分._副担任) Then bln = Not String.IsNullOrEmpty(Me.C_TC.L_TC_SENKA.FindData(G_Nen, SY_SUBJECT.SubjectCd).TeacherId)
                                If bln = False Then Continue For
                                Me.C_CL.L_JD_SIDO_HYOKA.SetHyoteiAutoValue(Me.C_TCN, Me.C_CL, JD_BASE.JidoId, SY_GAKI.Gaki, SY_SUBJECT.SubjectCd)
                            Next
                        Next
                        Exit For
                    Next
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Returns 1 when the page's report is EnumReport.NORMAL and G_Gaki otherwise; a page not
    ''' listed keeps G_Gaki. For example, with G_Gaki 2 and a NORMAL 学習 report the settings term
    ''' becomes 1.
    ''' </summary>
    Private Function GetSyoshikiGaki(Page As EnumPage) As Integer
        Dim val As Integer
        val = G_Gaki
        Select Case Page
            Case EnumPage.HYOUSI '表紙
                If G_Page(G_Nen).HYOSHI.Report = EnumReport.NORMAL Then
                    val = 1
                End If
            Case EnumPage.GAKUSYU '学習
                If G_Page(G_Nen).GAKUSYU.Report = EnumReport.NORMAL Then
                    val = 1
                End If
            Case EnumPage.SEIKATSU '生活
                If G_Page(G_Nen).SEIKATSU.Report = EnumReport.NORMAL Then
                    val = 1
                End If

            Case EnumPage.SYURYOSYO '修了証
                If G_Page(G_Nen).SYURYOSYO.Report = EnumReport.NORMAL Then
                    val = 1
                End If

            Case Else
        End Select
        Return val
    End Function

    Private Function GetGakDankai() As Integer
        ' The key joins F_KantenSettei with the grade and term, so G_Nen 4 and G_Gaki 2 give
        ' F_KantenSettei42. A found record, one with a non-empty TeacherId, supplies S01 through
        ' CInt; otherwise the step count is 3.
        Dim KantenSettei As ComTeacher.TC_PRINT_DEFAULT = Me.C_TC.L_TC_PRINT_DEFAULT.FindData("F_KantenSettei" & G_Nen.ToString() & G_Gaki.ToString())
        If Not String.IsNullOrEmpty(KantenSettei.TeacherId) Then
            Return CInt(KantenSettei.S01)
        End If
        Return 3
    End Function

    ''' <summary>
    ''' Same lookup as GetGakDankai, returning S02 instead of S01, with 3 when there is no record.
    ''' </summary>
    Private Function GetHyoteiDankai() As Integer
        Dim KantenSettei As ComTeacher.TC_PRINT_DEFAULT = Me.C_TC.L_TC_PRINT_DEFAULT.FindData("F_KantenSettei" & G_Nen.ToString() & G_Gaki.ToString())
        If Not String.IsNullOrEmpty(KantenSettei.TeacherId) Then
            Return CInt(KantenSettei.S02)
        End If
        Return 3
    End Function

    ''' <summary>
    ''' When GakusyuRetsuSu(1) is 1 the term's DetailGakki Dankai is returned, otherwise
    ''' GakusyuRetsuSuSave for the term; the test always reads index 1, whatever Gaki is passed.
    ''' </summary>
    Private Function GetGakDankai(ByVal Gaki As Integer) As Integer
        If G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(1) = 1 Then
            Return G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(Gaki).Dankai
        End If
        Return G_Page(G_Nen).GAKUSYU.GakusyuRetsuSuSave(Gaki)
    End Function

    ''' <summary>
    ''' When the term's SeikatsuRetsuSu is 1, returns A if HyokaKigo(3) is empty, else B if
    ''' HyokaKigo(2) is empty, else C if HyokaKigo(1) is empty, checked in that order; every other
    ''' case returns an empty string.
    ''' </summary>
    Private Function GetSeikatsuHyoka(ByVal Gaki As Integer) As String
        If G_Page(G_Nen).SEIKATSU.SeikatsuRetsuSu(Gaki) = 1 Then
            If String.IsNullOrEmpty(G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(Gaki).HyokaKigo(3)) Then
                Return "A"
            End If
            If String.IsNullOrEmpty(G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(Gaki).HyokaKigo(2)) Then
                Return "B"
            End If
            If String.IsNullOrEmpty(G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(Gaki).HyokaKigo(1)) Then
                Return "C"
            End If
        End If
        Return String.Empty
    End Function

#Region "評価領域評価チェック用"
    ''' <summary>
    ''' Result of 評価領域評価チェック for one subject: lstKANTEN maps each parent viewpoint needing a rollup
    ''' to its child codes, and Rows is the total number of those child codes.
    ''' </summary>
    Public Class 評価領域評価
        Public Property SY_SUBJECT As TaldeLix.SY_SUBJECT
        Public Property Rows As Integer
        ''' <summary>
        ''' Starts as an empty list, so 評価領域評価チェック can Add entries without creating one.
        ''' </summary>
        Public Property lstKANTEN As SortedList(Of Integer, SortedList(Of Integer, Integer)) = New SortedList(Of Integer, SortedList(Of Integer, Integer))()
    End Class

#End Region

    ''' <summary>
    ''' Subject selection codes compared with the dialog's SubjectCd: _AL_SUBJECT keeps every
    ''' subject, _AL_SUBJECT_4 the five codes 国語 to 生活 tested in the filter, and _AL_SUBJECT_2 国語
    ''' and 算数. As ReadOnly instance fields they are set when the object is constructed, before any
    ''' method runs.
    ''' </summary>
    Private ReadOnly _AL_SUBJECT As Integer = -1
    Private ReadOnly _AL_SUBJECT_4 As Integer = -4
    Private ReadOnly _AL_SUBJECT_2 As Integer = -2

End Class
