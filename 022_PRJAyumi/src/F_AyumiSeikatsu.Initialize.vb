' Prepares the notice form for the signed-in teacher when the base form calls ModuleInitialize. It
' first checks the teacher's layout against the term system and loads the notice data; if either
' step fails it closes the form and stops. If both succeed, it fills the header labels from the
' page definition G_Page(G_Nen) for the current grade and lays out the foreign-language columns.
' It then shows or hides panels, spreads and tabs according to the teacher kind and grade. Last,
' it reads the preview default. All inputs come from shared globals such as G_TC, G_SY, G_Page and
' G_TeacherKbn.
Option Explicit On

Imports PRJ_TsutiSakusei.mdlGlobals
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlInterface
Imports ComDB.DBGlobal
Imports ComTeacher
Imports TaldeLix

Imports ComDB
Imports PRJ_TsutiSakusei
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.DA.clsDao
Imports ComShare.MS.clsMsg
Imports ComShare.GL.clsGlobal
Imports ComShare
Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

#Region "変数宣言"
#End Region
    ''' <summary>
    ''' (オーバーライド)モジュール初期化処理
    ''' </summary>
    ''' <remarks>各コントロールに対する初期設定処理を記述</remarks>
    Protected Overrides Sub ModuleInitialize()

#Region "←[デバッグ用処理追加]"
        Call C_CL.MiniTestHanei()
#End Region

        ' With OwnerDrawFixed, every tab gets the same fixed size and its caption is shown only if
        ' the form paints it in a DrawItem handler.
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
        ' lblTab1 is raised above the tab strip for the 6年以上 kind and lblTab2 for a class
        ' teacher (担任). Other teacher types raise neither label.
        If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分._6年以上) Then
            Me.lblTab1.BringToFront()
        End If
        If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分.担任) Then
            Me.lblTab2.BringToFront()
        End If

        '初期設定
        '**************************************************
        '各コントロールの初期化
        '**************************************************

        '------------------------------------------------------------
        '共通処理
        '------------------------------------------------------------
        '年組・学期コンボボックスの生成
        CreateComboBox()

        '自動表示リストボックスの初期設定
        SetListJido()

        '応用処理START
        '-------------------------------
        '型の決定
        _SyoshikiMei = G_TC.L_TC_SYOSIKI.FindData(G_TeacherId).SyoshikiMei
        ' _SyoshikiMei is taken from the teacher's layout record. When CheckSyoshiki rejects it
        ' for the current term system, the form closes at once and none of the setup below runs.
        If Not CheckSyoshiki(Me, _SyoshikiMei, G_TC.D_TC_INFO.Gakisei) Then
            Me.Close()
            Exit Sub
        End If

        'データの取得
        If Not GetTsutiDatas(G_Nen, G_Gaki, G_SY, G_TC, C_TCN, C_CL) Then
            ' The data error message is shown before closing, and Exit Sub keeps the rest of
            ' initialization from running after a failed load.
            ShowMessage(Me, メッセージID.通知表データエラー)
            Me.Close()
            Exit Sub
        End If

        lblSyoshiki.Text = _SyoshikiMei
        'EXCELボタン
        If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分.担任) Then
            ' The Excel button depends on a workbook existing for this layout, grade and term, and
            ' only a class teacher (担任) gets it.
            Me.EXCELボタン = CheckExcelExist(_SyoshikiMei, G_Nen, G_Gaki)
        Else
            ' Every teacher kind other than 担任 loses the Excel button here, and the 6年以上 branch
            ' further down clears it again.
            Me.EXCELボタン = False
        End If

        'Excel用ボタン配置
        Me.ArrangeExcelPrintButton()

        ' Each title stays empty if its field name is missing from Detail(0) to Detail(3). With
        ' the 児童会活動 title missing, for example, lblTok1 reads "A・・C・D".
        Dim strTitleG As String = String.Empty
        Dim strTitleJ As String = String.Empty
        Dim strTitleC As String = String.Empty
        Dim strTitleGy As String = String.Empty

        'TcnCommonのdetailから特別活動各部の項目名を取得、設定
        For i As Integer = 0 To 3
            ' Entries are matched by field name, not by position, so these four may come in any
            ' order. If a field name repeats, the later entry wins, and any other name is ignored.
            Select Case G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(i).Field
                Case "学級活動"
                    strTitleG = G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(i).Title
                Case "児童会活動"
                    strTitleJ = G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(i).Title
                Case "クラブ活動"
                    strTitleC = G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(i).Title
                Case "学校行事"
                    strTitleGy = G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(i).Title
            End Select
        Next i

        ' Each header caption goes through EditTitle, and every page object is the one chosen by
        ' grade G_Nen.
        lblTitleGak.Text = EditTitle(G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.Title)                       '学習要録　ヘッダ見出し
        lblTitleSei.Text = EditTitle(G_Page(G_Nen).SEIKATSU.SeikatsuYosu.HeaderKihon.Title)                    '基本的な生活習慣　ヘッダ見出し
        lblTitleSyu.Text = EditTitle(G_Page(G_Nen).SEIKATSU.Syukketsu.Title)                                   '出欠席　ヘッダ見出し
        lblTitleSbk.Text = EditTitle(G_Page(G_Nen).SEIKATSU.Syukketsu.BikoTitle)                               '出欠席備考　ヘッダ見出し
        lblTitleSou.Text = EditTitle(G_Page(G_Nen).SEIKATSU.SogoGakusyu.Title)                                 '身に付いた力となる総合的な学習の時間　ヘッダ見出し
        lblTitleGai.Text = EditTitle(G_Page(G_Nen).SEIKATSU.Gaikokugo.Title)                                   '外国語　ヘッダ見出し
        lblTitleSkn.Text = EditTitle(G_Page(G_Nen).SEIKATSU.SogoSyoken.Title)                                  '総合所見　ヘッダ見出し
        lblTitleTks.Text = EditTitle(G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.Title)                     '特別の教科　ヘッダ見出し
        lblTitleKou.Text = EditTitle(G_Page(G_Nen).SEIKATSU.KoryuSyoken.Title)                                 '交流所見　ヘッダ見出し
        lblTitleGks.Text = EditTitle(G_Page(G_Nen).GAKUSYU.GakusyuSyoken.TitleGak)                             '学習所見　ヘッダ見出し
        lblTitleDks.Text = EditTitle(G_Page(G_Nen).SEIKATSU.DokusyoSatsusu.Title)                              '読書冊数　ヘッダ見出し
        lblTitleTok.Text = EditTitle(G_Page(G_Nen).SEIKATSU.Tokkatsu.Title)                                    '特別活動　ヘッダ見出し
        lblTitleDtk.Text = EditTitle(G_Page(G_Nen).SEIKATSU.Dotoku.Title)                                      '道徳の記録　ヘッダ見出し
        lblTok1.Text = strTitleG & "・" & strTitleJ & "・" & strTitleC & "・" & strTitleGy

        'タイトルをTcnCommonから設定
        lblTok2.Text = G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(4).Title

        ' These Detail entries are read by fixed position: 0 is the heading, 1 the viewpoint, 2
        ' the evaluation and, for the foreign language only, 3 the remarks.
        lblSougou.Text = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(0).Title   '身に付いた力となる総合的な学習の時間
        lblSKanten.Text = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(1).Title  '__ 観点
        lblSHyouka.Text = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(2).Title  '__ 評価
        lblLanguage.Text = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(0).Title   '外国語
        lblLKanten.Text = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(1).Title    '__ 観点
        lblLHyouka.Text = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(2).Title    '__ 評価
        lblLSyoken.Text = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(3).Title    '__ 所見

        ' Below grade 5, the remarks column starts after one viewpoint column per foreign-language
        ' viewpoint. Each step is Width - 1, so neighbouring columns share a one-pixel border.
        If G_Nen < 5 Then
            lblLSyoken.Left = lblLHojo0.Left + (lblLHojo0.Width - 1) * G_SY.L_SY_KANTEN.FindTaidoRyoikiCd(InputCharTypeExtend.ToID(教科コード.外国語)).Count
            ' The width subtracts the same offset from the 628-pixel band, so the column ends at
            ' the band's right edge. With a 60-pixel column and three viewpoints that gives
            ' 628 - 177 = 451.
            lblLSyoken.Width = 628 - (lblLSyoken.Left - lblLHojo0.Left)
            ' n numbers the labels lblLHojo0, lblLHojo1 and so on, in the order the viewpoints are
            ' returned. Find(..., True) also searches nested containers, and indexing (0) needs a
            ' label to exist for every returned viewpoint.
            Dim n As Integer = 0
            Dim sk As SY_KANTEN
            For Each sk In G_SY.L_SY_KANTEN.GetKantenRyoiki(InputCharTypeExtend.ToID(教科コード.外国語), False)
                Me.Controls.Find("lblLHojo" + n.ToString, True)(0).Text = sk.KantenRkNm
                n += 1
            Next
        Else
            ' From grade 5 up there are no viewpoint columns, so the remarks column fills the
            ' whole 628-pixel band.
            lblLSyoken.Left = lblLHojo0.Left
            lblLSyoken.Width = 628
        End If

        ' All three remarks text boxes copy the label's final position and width, so they stay
        ' aligned with it under either grade branch.
        txtLSyoken1.Left = lblLSyoken.Left
        txtLSyoken1.Width = lblLSyoken.Width
        txtLSyoken2.Left = lblLSyoken.Left
        txtLSyoken2.Width = lblLSyoken.Width
        txtLSyoken3.Left = lblLSyoken.Left
        txtLSyoken3.Width = lblLSyoken.Width

        If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分.担任) Then
            'タブ見出しの設定をTcnCommonから実施 応用処理END
            For Each sgk As SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                ' Label names are built from the term number plus a suffix; term 2, for example,
                ' gives "lblGaki2Tok". Each term in the teacher's term system therefore needs its
                ' own set of these labels on the form.
                Me.Controls.Find("lblGaki" & sgk.Gaki & "Tok", True)(0).Text = sgk.NmGaki           '学期見出し1-->6年未満
                Me.Controls.Find("lblGaki" & sgk.Gaki & "Sbk", True)(0).Text = sgk.NmGaki           '学期見出し2-->6年未満
                Me.Controls.Find("lblGaki" & sgk.Gaki & "Sou", True)(0).Text = sgk.NmGaki           '学期見出し3-->6年未満
                Me.Controls.Find("lblGaki" & sgk.Gaki & "Gai", True)(0).Text = sgk.NmGaki           '学期見出し4-->6年未満
                Me.Controls.Find("lblGaki" & sgk.Gaki & "Skn", True)(0).Text = sgk.NmGaki           '学期見出し5-->6年未満
                Me.Controls.Find("lblGaki" & sgk.Gaki & "Dtk", True)(0).Text = sgk.NmGaki           '学期見出し6-->6年未満
                ' The activity labels for each term reuse the four titles collected from the 特別活動
                ' details above.
                Me.Controls.Find("lblGkatsu" & sgk.Gaki, True)(0).Text = strTitleG         '学活の項目名の設定
                Me.Controls.Find("lblJkatsu" & sgk.Gaki, True)(0).Text = strTitleJ
                Me.Controls.Find("lblCkatsu" & sgk.Gaki, True)(0).Text = strTitleC
                Me.Controls.Find("lblGyoji" & sgk.Gaki, True)(0).Text = strTitleGy
            Next
        End If

        Call SetTC_INFO()

        Dim dtTC_FNC As ComTeacher.TC_FNC = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)
        ' The first = assigns and the second = compares, so _HojoHyokaFlg is True only when
        ' HojoHyokaFlg equals 1.
        _HojoHyokaFlg = dtTC_FNC.HojoHyokaFlg = 1
        ' The annual-evaluation panel is hidden when the flag is set. It is also hidden when
        ' Report is 0 and NenkanHyokaFlg is on, and it is shown in every other case.
        If Not _HojoHyokaFlg Then
            If G_Page(G_Nen).GAKUSYU.Report = 0 AndAlso _
                G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.NenkanHyokaFlg Then
                Me.pnlNenkanHyoka.Visible = False
            Else
                Me.pnlNenkanHyoka.Visible = True
            End If
        Else
            Me.pnlNenkanHyoka.Visible = False
        End If

        '出欠席
        If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分.担任) Then
            ' Only a 担任 gets a choice of attendance spread: 回で shows the per-occasion sheet and 月で
            ' the monthly one. Any other type leaves both spreads as designed.
            Select Case G_Page(G_Nen).SEIKATSU.Syukketsu.SyukeiType
                Case EnumSyukeiType.回で
                    Me.FpSpreadSyuG.Visible = True
                    Me.FpSpreadSyuM.Visible = False
                Case EnumSyukeiType.月で
                    Me.FpSpreadSyuG.Visible = False
                    Me.FpSpreadSyuM.Visible = True
                Case Else

            End Select
        End If

        ' For 6年以上, printing switches to per-tab mode and the Excel button is cleared again. Nine
        ' pages are also taken off the tab strip, leaving only the tabs not listed.
        If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分._6年以上) Then
            Me.印刷ボタン = 印刷種類.タブ
            Me.EXCELボタン = False
            TabControl1.TabPages.Remove(tpgSei)
            TabControl1.TabPages.Remove(tpgTok)
            TabControl1.TabPages.Remove(tpgSyu)
            TabControl1.TabPages.Remove(tpgSou)
            TabControl1.TabPages.Remove(tpgGai)
            TabControl1.TabPages.Remove(tpgSkn)
            TabControl1.TabPages.Remove(tpgKou)
            TabControl1.TabPages.Remove(tpgYob)
            TabControl1.TabPages.Remove(tpgOth)
        End If

        ' This local helper receives the same shared database, SY, TC, TCN and CL objects and the
        ' 通知表 paste mode before CalcHyoteiAutoFlg runs. It is not kept after this method ends.
        Dim clsyosu As New clsGakusyuYosu
        clsyosu.C_DB = G_DB
        clsyosu.C_SY = G_SY
        clsyosu.C_TC = G_TC
        clsyosu.C_TCN = C_TCN
        clsyosu.C_CL = C_CL
        clsyosu.PasteExecMode = F_AyumiPaste1.起動モード.通知表
        clsyosu.CalcHyoteiAutoFlg()

        If Not G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption Then
            ' Each control below moves by the distance from lblKyoka to lblHyoka, so lblKyoka
            ' lands where lblHyoka was. For example, lblKyoka at 40 and lblHyoka at 70 give 30,
            ' which moves lblKyoka to 70 and makes the panel 30 pixels taller.
            Dim hirituDown As Integer = lblHyoka.Location.Y - lblKyoka.Location.Y
            lblHyoka.Visible = False
            chkFontControlTkh.Visible = False
            lblKyoka.Top += hirituDown
            chkFontControlTks.Top += hirituDown
            lblKoryu.Top += hirituDown
            chkFontControlKou.Top += hirituDown
            pnlKouFontControl.Height += hirituDown
            pnlImagePreviewKou.Top += hirituDown
            btnMimamoriKou.Top += hirituDown
        End If

        ' Print defaults are looked up by this form's Name. An S01 of "0" turns preview off, and
        ' any other value turns it on.
        Dim PrintDefault As ComTeacher.TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        If PrintDefault.S01 = "0" Then
            _Preview = False
        Else
            _Preview = True
        End If

    End Sub

End Class
