' Fills the form's section title labels from the current year's page data and adjusts the
' special-support layout. SetTitle reads titles from G_Page(G_Nen) and passes most of them through
' EditTitle. It joins four special-activity field titles into one label and, for homeroom
' teachers, copies term names into per-term labels that it finds by name. SetTokubetuSien shows or
' hides the behaviour-remark row according to KobetsuOption and moves the rows below it to fixed
' coordinates. Both routines read G_Page and G_Nen, so those must be set before either is called.
Imports TaldeLix
Imports ComDB.DBGlobal
Imports PRJ_TsutiSakusei.mdlGlobals
Imports ComShare.GL.clsGlobal
Imports ComShare.CS
Imports ComShare.CS.clsCst

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

#Region "タイトル表示"
    Private Sub SetTitle()
        Dim Tokkatsu As String = String.Empty
        Dim Clubkatsu As String = String.Empty
        Dim Gakkyu As String = String.Empty
        Dim Gyouji As String = String.Empty

        ' Only Detail(0) to Detail(3) are matched by Field text. An unlisted field leaves its
        ' variable empty, and a repeated field keeps the title of the last match. Detail(4) is
        ' read separately for lblTok2.
        For i As Integer = 0 To 3
            Select Case G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(i).Field
                Case "学級活動"
                    Tokkatsu = G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(i).Title
                Case "児童会活動"
                    Clubkatsu = G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(i).Title
                Case "クラブ活動"
                    Gakkyu = G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(i).Title
                Case "学校行事"
                    Gyouji = G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(i).Title
            End Select
        Next
        lblTitleGak.Text = EditTitle(G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.Title)
        lblTitleSei.Text = EditTitle(G_Page(G_Nen).SEIKATSU.SeikatsuYosu.HeaderKihon.Title)
        lblTitleSyu.Text = EditTitle(G_Page(G_Nen).SEIKATSU.Syukketsu.Title)
        lblTitleSbk.Text = EditTitle(G_Page(G_Nen).SEIKATSU.Syukketsu.BikoTitle)
        lblTitleSou.Text = EditTitle(G_Page(G_Nen).SEIKATSU.SogoGakusyu.Title)
        lblTitleGai.Text = EditTitle(G_Page(G_Nen).SEIKATSU.Gaikokugo.Title)
        lblTitleSkn.Text = EditTitle(G_Page(G_Nen).SEIKATSU.SogoSyoken.Title)
        lblTitleTks.Text = EditTitle(G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.Title)
        lblTitleKou.Text = EditTitle(G_Page(G_Nen).SEIKATSU.KoryuSyoken.Title)
        lblTitleGks.Text = EditTitle(G_Page(G_Nen).GAKUSYU.GakusyuSyoken.TitleGak)
        lblTitleDks.Text = EditTitle(G_Page(G_Nen).SEIKATSU.DokusyoSatsusu.Title)
        lblTitleTok.Text = EditTitle(G_Page(G_Nen).SEIKATSU.Tokkatsu.Title)
        lblTitleDtk.Text = EditTitle(G_Page(G_Nen).SEIKATSU.Dotoku.Title)

        ' The four titles are joined in this fixed order whatever their Detail order. An empty
        ' title still keeps its separators, so a missing second title gives "A・・C・D".
        lblTok1.Text = Tokkatsu & "・" & Clubkatsu & "・" & Gakkyu & "・" & Gyouji
        lblTok2.Text = G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(4).Title

        lblSougou.Text = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(0).Title
        lblSKanten.Text = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(1).Title
        lblSHyouka.Text = G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(2).Title

        lblLanguage.Text = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(0).Title
        lblLKanten.Text = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(1).Title
        lblLHyouka.Text = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(2).Title
        lblLSyoken.Text = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(3).Title

        If G_TeacherKbn = InputCharTypeExtend.ToID(先生区分.担任) Then
            ' Each label name is built from the term number, so term 2 gives "lblGaki2Tok". Find
            ' with True searches nested containers. Indexing (0) throws when no control has that
            ' name, so every term returned here needs all ten labels.
            For Each sygaki As SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                Dim gakiNo As String = CStr(sygaki.Gaki)
                Me.Controls.Find("lblGaki" & gakiNo & "Tok", True)(0).Text = sygaki.NmGaki
                Me.Controls.Find("lblGaki" & gakiNo & "Sbk", True)(0).Text = sygaki.NmGaki
                Me.Controls.Find("lblGaki" & gakiNo & "Sou", True)(0).Text = sygaki.NmGaki
                Me.Controls.Find("lblGaki" & gakiNo & "Gai", True)(0).Text = sygaki.NmGaki
                Me.Controls.Find("lblGaki" & gakiNo & "Skn", True)(0).Text = sygaki.NmGaki
                Me.Controls.Find("lblGaki" & gakiNo & "Dtk", True)(0).Text = sygaki.NmGaki
                Me.Controls.Find("lblGkatsu" & gakiNo, True)(0).Text = Tokkatsu
                Me.Controls.Find("lblJkatsu" & gakiNo, True)(0).Text = Clubkatsu
                Me.Controls.Find("lblCkatsu" & gakiNo, True)(0).Text = Gakkyu
                Me.Controls.Find("lblGyoji" & gakiNo, True)(0).Text = Gyouji
            Next
        End If

    End Sub
#End Region

#Region "特別支援項目"
    Private Sub SetTokubetuSien()
        If G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption = False Then
            Dim Xidou As Integer = lblHyoka.Location.Y - lblKyoka.Location.Y
            '行動所見を[非表示]、その他を擁護欄の位置に上げる、[パネル]高さ上げる
            lblHyoka.Visible = False
            chkFontControlTkh.Visible = False
            ' Hiding the remark row shifts lblKyoka and its checkbox into that row's slot. The
            ' controls below are then placed exactly 51 pixels higher than in the Else branch: 139
            ' becomes 88 and 288 becomes 237.
            lblKyoka.Top = lblHyoka.Top
            chkFontControlTks.Top = chkFontControlTkh.Top
            lblKoryu.Top = 88
            chkFontControlKou.Top = 112
            pnlKouFontControl.Height = 152
            pnlImagePreviewKou.Top = 162
            btnMimamoriKou.Top = 237
        Else
            '[行動所見]その他の[表示]の位置をラベル元の位置に戻す、[パネル]高さ元に戻す
            lblHyoka.Visible = True
            chkFontControlTkh.Visible = True
            ' These absolute positions pair with the shifted ones above. A layout change must
            ' update both branches to keep the 51-pixel offset, or toggling KobetsuOption will
            ' misalign the panel.
            lblKyoka.Location = New Point(18, 88)
            chkFontControlTks.Location = New Point(34, 112)
            lblKoryu.Location = New Point(18, 139)
            chkFontControlKou.Location = New Point(34, 163)
            pnlKouFontControl.Height = 203
            pnlImagePreviewKou.Top = 213
            btnMimamoriKou.Top = 288
        End If
    End Sub
#End Region

End Class
