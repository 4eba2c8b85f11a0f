' Builds a per-pupil diagnosis view for one subject and term, with a grid of units and viewpoints,
' a bar graph per unit and summary labels. ModuleInitialize restores saved display options, loads
' master lists and collects the label controls. ProcSearch then rebuilds the sheet and calls
' JidoDataSet. JidoDataSet has GetJidoInfo fill the parallel per-viewpoint lists on every
' TangenInfo in L_TangenInfo, writes one row per viewpoint, then fills the rating and comment
' labels from GetKantenHyokaInfo and GetKantenSindanbunInfo. Those label lists must exist before
' any search, and GetJidoInfo must run before rows are written.
Imports System.Math
Imports ComClass
Imports ComChart
Imports TaldeLix
Imports ComTangen
Imports ComLib.DB.clsDB
Imports ComControl
Imports ComTeacher
Imports ComShare
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComShare.clsUtil
Imports ComDB.DBGlobal

Partial Public Class F_SINDAN
    Inherits ComControl.ComHimaFormC

#Region "コントロール宣言"
#End Region

#Region "Constant定義"
    'UPGRADE_NOTE: COL_HYOKA は、アップグレード時に ReadOnly ステートメントに更新されました。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"' をクリックしてください。

#End Region

#Region "画面宣言"

#End Region

#Region "変数宣言"

#End Region

#Region "フォームの初期処理（変更禁止）"

    '-------------------------------------------------------------
    '　機能：フォーム固有のモジュールを初期化する
    '　引数：無し
    '　戻値：無し
    '-------------------------------------------------------------
    Protected Overrides Sub ModuleInitialize()

        C_CL.MiniTestHanei()

        ' The designer width is read before the panel is moved, so the later resize keeps that
        ' same width while the panel's left edge shifts to x = -1.
        Panel_Width = Me.pnlYousu.Size.Width

        '-------------------------------------------------
        'UPGRADE_WARNING: オブジェクト cmbAvgType.Items の既定メンバーを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
        cmbAvgType.Items.Clear()
        ' The item order is relied on elsewhere: index 1 (学年) makes ProcSearch load grade
        ' averages, and index 2 (全国) lets GetJidoInfo mark missing averages with a dash.
        cmbAvgType.Items.Add("学級")
        cmbAvgType.Items.Add("学年")
        cmbAvgType.Items.Add("全国")


        ' Class average is the default each time the form opens; it is not restored from the saved
        ' print settings.
        cmbAvgType.SelectedIndex = 0

        ' Saved print defaults for this form: S01 picks the viewpoint radio button and S02 the
        ' average check box. A stored "2" is honoured only for 国語 or 外国語; for any other subject,
        ' or any unknown value, rdbKanten1 is used. An S02 other than "1" or "0" leaves the check
        ' box as designed.
        With G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
            Select Case .S01
                Case "1"
                    rdbKanten1.Checked = True
                Case "2"
                    If G_SubjectCd.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語) OrElse G_SubjectCd.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.外国語) Then
                        rdbKanten2.Checked = True
                    Else
                        rdbKanten1.Checked = True
                    End If
                Case "3"
                    rdbKanten3.Checked = True
                Case Else
                    rdbKanten1.Checked = True
            End Select

            Select Case .S02
                Case "1"
                    chkDisp2.Checked = True
                Case "0"
                    chkDisp2.Checked = False
            End Select
        End With
        ' Keeps the average-type combo usable only while averages are shown.
        cmbAvgType.Enabled = chkDisp2.Checked

        ' A separate saved setting, keyed by the fixed name "F_DisplayKanitai", drives chkKanitai;
        ' values other than "1" or "0" leave it unchanged.
        With G_TC.L_TC_PRINT_DEFAULT.FindData("F_DisplayKanitai")
            Select Case .S01
                Case "1"
                    chkKanitai.Checked = True
                Case "0"
                    chkKanitai.Checked = False
            End Select
        End With

        ' Panel placement is set in code, and the four comment labels get a fixed width of 600
        ' pixels.
        pnlYousu.Location = New Point(-1, pnlYousu.Location.Y)
        pnlYousu.Size = New Size(Panel_Width, pnlYousu.Size.Height)
        lblYousu1.Size = New Size(600, lblYousu1.Height)
        lblYousu2.Size = New Size(600, lblYousu2.Height)
        lblYousu3.Size = New Size(600, lblYousu3.Height)
        lblYousu4.Size = New Size(600, lblYousu4.Height)

        'マスタ読み込み
        GetTangenMaster()

        ' JidoDataSet reads the selected pupil from this list, so it must be filled before the
        ' first search.
        lstJido.SetListJido(C_CL.L_JD_BASE)

        ' JidoDataSet fills these lists by position. lblKanNm1-8 and lblHyoka1-8 give eight rating
        ' slots, and lblTitle1-4 and lblYousu1-4 give four comment slots. Controls.Find searches
        ' nested containers, and indexing (0) throws if a named label is absent.
        L_Kanten = New List(Of Label)
        L_Hyoka = New List(Of Label)
        L_Title = New List(Of Label)
        L_Yousu = New List(Of Label)

        For col As Integer = 1 To 8
            L_Kanten.Add(CType(Controls.Find("lblKanNm" & col.ToString, True)(0), Label))
            L_Hyoka.Add(CType(Controls.Find("lblHyoka" & col.ToString, True)(0), Label))
        Next

        For col As Integer = 1 To 4
            L_Title.Add(CType(Controls.Find("lblTitle" & col.ToString, True)(0), Label))
            L_Yousu.Add(CType(Controls.Find("lblYousu" & col.ToString, True)(0), Label))
        Next

        'フォーカス行インジケータを設定します。
        FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(1)
    End Sub

#End Region

#Region "検索処理"

    '-------------------------------------------------------------
    '　機能：データ検索処理
    '　引数：(I)Reason：画面表示理由
    '　戻値：無し
    '-------------------------------------------------------------
    Protected Overrides Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray params() As Object)

        '学年平均追加処理
        If cmbAvgType.SelectedIndex = 1 AndAlso GakunenAverage = False Then
            ' Grade averages are loaded at most once per form instance, the first time 学年 is
            ' chosen. The GakunenAverage flag stops later searches from reloading them. The
            ' connection is closed in Finally even when construction throws, and the exception is
            ' re-thrown unchanged.
            Try
                G_DB.Connect()
                C_CL.L_CL_AVERAGE = New LIST_CL_AVERAGE(G_DB, C_TCN, C_CL)
            Catch
                Throw
            Finally
                G_DB.DisConnect(True)
            End Try
            'UPGRADE_WARNING: True/False が Object に変換されました。カスタムの 'True'/'False' メソッドが呼び出されるようにするには、Option Strict Off を指定してください。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="EC8CFF0E-9B5B-4BC1-BE15-F42C9D19C2BE"' をクリックしてください。
            GakunenAverage = True
        End If

        ' The scroll position is captured before the sheet is rebuilt. It is restored only for a
        ' filter refresh whose params(0) is False; a filter call must pass a Boolean there, or
        ' DirectCast throws.
        Dim lngTopRowNo As Integer = FpSpread1.GetViewportTopRow(0)
        Dim blnScroll As Boolean = True
        If Reason = 画面表示理由.フィルタ Then
            blnScroll = DirectCast(params(0), Boolean)
        End If

        SpreadInitailize()
        VisibleColumn()

        JidoDataSet()
        ' Except on a filter refresh, the active cell jumps back to the first data row
        ' (FIXED_ROWS, column 0).
        If Reason <> 画面表示理由.フィルタ Then
            FpSpread1.CustomSetActiveCell(FIXED_ROWS, 0)
        End If
        If blnScroll = False Then
            FpSpread1.SetViewportTopRow(0, lngTopRowNo)
        End If

        ' The second radio button's caption follows the subject combo text. 国語 gets a longer
        ' caption at 9 points, 外国語 copies rdbKanten1's font, and every other subject hides the
        ' button.
        Select Case cmbSubject.Text
            Case "国語"
                rdbKanten2.Text = "「知技(漢/言)/話聞/書/読」表示"
                rdbKanten2.Font = New Font(rdbKanten2.Font.FontFamily, 9)
                rdbKanten2.Visible = True
            Case "外国語"
                rdbKanten2.Text = "「聞/話/読/書」表示"
                rdbKanten2.Font = rdbKanten1.Font
                rdbKanten2.Visible = True
            Case Else
                rdbKanten2.Text = ""
                rdbKanten2.Visible = False
        End Select

        lstJido.Focus()
    End Sub

#End Region

#Region "画面制御処理"

    '-------------------------------------------------------------
    '　機能：単元情報を取得する
    '　引数：(I)intGaki ：学期
    '　　　：(I)intSubjectCd ：教科番号
    '　戻値：単元情報リスト
    '-------------------------------------------------------------
    Private Function GetTangenInfo(ByVal intGaki As Integer, ByVal intSubjectCd As Integer) As List(Of TangenInfo)

        ' Returns one TangenInfo per unit from PickupTangen, in that list's order, each built with
        ' an aggregation mode chosen by the radio buttons.
        Dim L_TangenInfo As New List(Of TangenInfo)
        Dim l_Tangen As List(Of TC_TANGEN)
        ' Term 0 uses the PickupTangen overload that takes no term, so units are not limited to
        ' one term; it gives only the units chosen in 選択単元.
        If intGaki = 0 Then
            l_Tangen = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, intSubjectCd)
        Else
            l_Tangen = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, intGaki, intSubjectCd)
        End If

        ' The mode is 0 for rdbKanten1, 2 for rdbKanten2 and 3 for rdbKanten3.
        Dim KantenSyukei As CS.clsCst.Enum集計単位 = 0
        If rdbKanten1.Checked Then
            KantenSyukei = 0
        ElseIf rdbKanten2.Checked Then
            KantenSyukei = 2
        Else
            KantenSyukei = 3
        End If

        For Each tn As TC_TANGEN In l_Tangen
            ' For 国語 with rdbKanten2 the mode is set per unit. It starts at 2 in this branch, so
            ' each unit whose Gengo is 後 gets 5 and every other unit gets 4; for example, units
            ' with Gengo [other, 後] get 4 then 5.
            If intSubjectCd = CS.InputCharTypeExtend.ToNo(CS.clsCst.教科コード.国語) AndAlso rdbKanten2.Checked Then
                If tn.Gengo = CS.clsCst.ペア区分.後 AndAlso KantenSyukei <> 3 Then
                    KantenSyukei = 5
                Else
                    KantenSyukei = 4
                End If
            End If
            Dim info As New TangenInfo(C_TCN, tn, KantenSyukei)
            L_TangenInfo.Add(info)
        Next

        Return L_TangenInfo
    End Function

    '-------------------------------------------------------------
    '　機能：観点別データを取得する
    '　引数：(i)基本エリアの児童id、学期、教科コードを受け取る。
    '　戻値：観点別情報リスト
    '-------------------------------------------------------------
    Public Function GetKantenHyokaInfo(ByVal prmJidoId As String, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of KantenInfo)

        '画面表示用の辞書作成
        Dim info As KantenInfo
        ' Returns one name/rating pair per viewpoint shown in the rating labels, in master-list
        ' order. Term 0 sets Kaki_Flg so PickupKanten is asked for a whole-year value.
        Dim l_Kanten_Info As New List(Of KantenInfo)

        Dim Hyouka As ComClass.JD_RESULT = Nothing
        Dim Kaki_Flg As Boolean = False

        If prmGaki = 0 Then
            Kaki_Flg = True
        End If


        'SY_KANTEN
        Dim l_SY_Kanten As List(Of TaldeLix.SY_KANTEN)

        ' With rdbKanten2 the master list is requested with its second argument False, otherwise
        ' True. The list uses G_SubjectCd while the unit lookups below use prmSubjectCd.
        If rdbKanten2.Checked Then
            l_SY_Kanten = G_SY.L_SY_KANTEN.GetKantenList(G_SubjectCd, False, True, chkKanitai.Checked)
        Else
            l_SY_Kanten = G_SY.L_SY_KANTEN.GetKantenList(G_SubjectCd, True, True, chkKanitai.Checked)
        End If

        'TC_TANGENを取得
        Dim l_TC_Tangen As List(Of TC_TANGEN)

        If prmGaki = 0 Then
            l_TC_Tangen = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, prmSubjectCd)
        Else
            l_TC_Tangen = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, prmGaki, prmSubjectCd)
        End If

        ' Walks backwards so RemoveAt does not shift the entries still to be visited. Attitude
        ' viewpoints are never removed here.
        For I_Kanten As Integer = l_SY_Kanten.Count - 1 To 0 Step -1
            'TC_TANGENのあるKantenだけを抽出
            'UPGRADE_WARNING: SY_KANTEN プロパティ l_SY_Kanten().KantenCd には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
            If l_SY_Kanten(I_Kanten).Is態度 = False Then
                If G_SubjectCd.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語) AndAlso rdbKanten2.Checked Then
                    ' For 国語 in rdbKanten2 mode, the two flags from テスト入力方法チェック decide removals.
                    ' If only the first is set, CKantenCd 14 and 15 are dropped; if only the
                    ' second is set, 11 is dropped; if both or neither are set, nothing is
                    ' dropped.
                    Dim chk() As Boolean = TCN.テスト入力方法チェック(l_TC_Tangen)
                    If chk(0) AndAlso chk(1) = False Then
                        'UPGRADE_WARNING: SY_KANTEN プロパティ l_SY_Kanten().KantenCd には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
                        If l_SY_Kanten(I_Kanten).CKantenCd = 14 OrElse l_SY_Kanten(I_Kanten).CKantenCd = 15 Then
                            l_SY_Kanten.RemoveAt(I_Kanten)
                            Continue For
                        End If
                    ElseIf chk(0) = False AndAlso chk(1) Then
                        'UPGRADE_WARNING: SY_KANTEN プロパティ l_SY_Kanten().KantenCd には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
                        If l_SY_Kanten(I_Kanten).CKantenCd = 11 Then
                            l_SY_Kanten.RemoveAt(I_Kanten)
                            Continue For
                        End If
                    End If
                End If

                Dim blnJidou As Boolean = False '児童がTC_TANGENを履修しているか
                ' A viewpoint survives only if at least one selected unit has a TC_KANTEN row for
                ' it (same term, subject, unit and viewpoint code). With no units, every
                ' non-attitude viewpoint is removed.
                For Each tangen As TC_TANGEN In l_TC_Tangen
                    'UPGRADE_WARNING: SY_KANTEN プロパティ l_SY_Kanten().KantenCd には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
                    Dim l_TC_Kanten As List(Of TC_KANTEN) = C_TCN.L_TC_KANTEN.FindList(tangen.Gaki, prmSubjectCd, tangen.TangenCd, l_SY_Kanten(I_Kanten).KantenCd)
                    If 0 < l_TC_Kanten.Count Then
                        blnJidou = True
                        Exit For
                    End If
                Next
                If blnJidou = False Then
                    l_SY_Kanten.RemoveAt(I_Kanten)
                End If
            End If
        Next

        For I_Kanten As Integer = 0 To l_SY_Kanten.Count - 1
            'UPGRADE_WARNING: SY_KANTEN プロパティ l_SY_Kanten().Is態度 には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
            If l_SY_Kanten(I_Kanten).Is態度 Then
                '■観点コード「13-0」を入力。
                If G_Gaki = 0 Then
                    ' Attitude ratings are looked up with the global term G_Gaki rather than
                    ' prmGaki. Term 0 uses the Ex variant with -1 and the unit list, so the rating
                    ' spans the selected units.
                    Hyouka = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValueEx(-1, prmJidoId, prmSubjectCd, l_TC_Tangen, GetKanten(CS.clsCst.C_態度, 0))
                Else
                    Hyouka = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, prmJidoId, prmSubjectCd, GetKanten(CS.clsCst.C_態度, 0))
                End If
            Else
                'UPGRADE_WARNING: SY_KANTEN プロパティ l_SY_Kanten().KantenCd には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
                Hyouka = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, prmJidoId, prmGaki, prmSubjectCd, l_SY_Kanten(I_Kanten).KantenCd, Kaki_Flg)
            End If

            ' Only the short name and the rating letter are kept; JidoDataSet colours the label
            ' from that letter.
            info = New KantenInfo
            'UPGRADE_WARNING: SY_KANTEN プロパティ l_SY_Kanten().KantenRkNm には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
            info.KantenNm = l_SY_Kanten(I_Kanten).KantenRkNm
            info.Hyoka = Hyouka.Hyoka
            l_Kanten_Info.Add(info)

        Next I_Kanten

        Return l_Kanten_Info

    End Function

    ''' <summary>
    ''' Returns one bracketed title with its comment sentence per viewpoint, for the four comment
    ''' labels. The comment comes from the viewpoint's rating via GetSindan.
    ''' </summary>
    Private Function GetKantenSindanbunInfo(ByVal prmJidoId As String, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of KantenInfo)
        '画面表示用の辞書作成
        Dim info As KantenInfo
        Dim l_Kanten_Info As New List(Of KantenInfo)

        Dim Hyouka As ComClass.JD_RESULT = Nothing
        Dim Kaki_Flg As Boolean = False

        If prmGaki = 0 Then
            Kaki_Flg = True
        End If

        'SY_KANTEN
        Dim l_SY_Kanten As List(Of TaldeLix.SY_KANTEN)
        ' Unlike GetKantenHyokaInfo, the list here always uses True and prmSubjectCd, whatever
        ' radio button is chosen, and nothing is filtered out.
        l_SY_Kanten = G_SY.L_SY_KANTEN.GetKantenList(prmSubjectCd, True, True, chkKanitai.Checked)

        ' In every term except 9, a synthetic 総評 entry with code 99 is put first. For example, a
        ' list of three viewpoints yields four entries in term 1 but three in term 9, matching the
        ' four comment label pairs.
        If prmGaki <> 9 Then
            Dim sohyoKanten As New SY_KANTEN
            sohyoKanten.KantenCd = 99
            sohyoKanten.KantenRkNm = "総評"
            l_SY_Kanten.Insert(0, sohyoKanten)
        End If
        For I_Kanten As Integer = 0 To l_SY_Kanten.Count - 1
            'UPGRADE_WARNING: SY_KANTEN プロパティ l_SY_Kanten().Is態度 には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
            If l_SY_Kanten(I_Kanten).Is態度 Then
                '■観点コード「13-0」を入力。
                Hyouka = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(prmGaki, prmJidoId, prmSubjectCd, GetKanten(CS.clsCst.C_態度, 0))
            Else
                'UPGRADE_WARNING: SY_KANTEN プロパティ l_SY_Kanten().KantenCd には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
                Hyouka = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, prmJidoId, prmGaki, prmSubjectCd, l_SY_Kanten(I_Kanten).KantenCd, Kaki_Flg)
            End If

            'TC_SYndan取得
            'UPGRADE_WARNING: SY_KANTEN プロパティ l_SY_Kanten().KantenCd には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
            Dim sindan As TC_SINDAN_KAN = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, prmGaki, prmSubjectCd, l_SY_Kanten(I_Kanten).KantenCd, Hyouka.Hyoka)

            info = New KantenInfo
            'UPGRADE_WARNING: SY_KANTEN プロパティ l_SY_Kanten().KantenRkNm には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
            info.KantenNm = "【" & l_SY_Kanten(I_Kanten).KantenRkNm & "】"
            ' The rating found above selects the comment, so each viewpoint's text follows the
            ' pupil's A/B/C result for that term.
            info.Sindanbun = sindan.Sindanbun
            l_Kanten_Info.Add(info)

        Next I_Kanten

        Return l_Kanten_Info

    End Function


    '-------------------------------------------------------------
    '　機能：基本エリアの児童のデータを取得
    '　引数：(i)基本エリアの児童id、学期、教科コードを受け取る。
    '　戻値：なし
    '-------------------------------------------------------------
    Private Sub GetJidoInfo(ByVal lstInfo As List(Of TangenInfo), ByVal prmJidoId As String, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer)
        ' Fills five lists on each TangenInfo in parallel with LS_KANTEN: rating, achievement
        ' rate, average, absence flag and dash flag. Position i in every list belongs to
        ' LS_KANTEN(i). The lists are recreated on each call, so a new search never appends to the
        ' previous pupil's values.
        Dim jdResult As ComClass.JD_RESULT = Nothing
        For Each info As TangenInfo In lstInfo
            info.LS_HYOKA = New List(Of String)
            info.LS_TOTATSU = New List(Of Integer)
            info.LS_AVERAGE = New List(Of Integer)
            info.LS_KETU = New List(Of Boolean)
            info.LS_HAIHUN = New List(Of Boolean)
            For col As Integer = 0 To info.LS_KANTEN.Count - 1
                '観点の情報を取得
                jdResult = C_CL.L_JD_TANGEN_KANTEN.GetKantenInfo(C_CL, prmJidoId, info.TC_TANGEN.Gaki, prmSubjectCd, info.TC_TANGEN.TangenCd, info.LS_KANTEN(col).KantenCd)
                ' Only a Ketsu of exactly 1 counts as absent; JidoDataSet then shows the absence
                ' text instead of the rate.
                If jdResult.Ketsu <> 1 Then
                    info.LS_KETU.Add(False)
                Else
                    info.LS_KETU.Add(True)
                End If
                info.LS_TOTATSU.Add(jdResult.TotatuRitu)
                info.LS_HYOKA.Add(jdResult.Hyoka)
                Dim ave As Integer = GetAverage(info, prmSubjectCd, info.LS_KANTEN(col).KantenCd)
                info.LS_AVERAGE.Add(ave)
                '平均欄の背景色を設定
                If cmbAvgType.SelectedIndex = 2 AndAlso ave = -1 Then
                    'UPGRADE_WARNING: TC_TANGEN プロパティ info.TC_TANGEN.TangenKbn には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
                    If info.TC_TANGEN.TangenKbn.ToString <> CS.InputCharTypeExtend.ToID(CS.clsCst.単元区分.大単元) Then
                        info.LS_HAIHUN.Add(True)
                    Else
                        info.LS_HAIHUN.Add(False)
                    End If
                Else
                    info.LS_HAIHUN.Add(False)
                End If
            Next

            '体育科目用機能（ＴＣ修正項目）　create 2010/09/14 ------------->>>>>
            jdResult = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(info.TC_TANGEN.Gaki, prmJidoId, prmSubjectCd, info.TC_TANGEN.TangenCd, GetKanten(CS.clsCst.C_態度, 0))
            ' The attitude rate reaches the graph only when chkKanitai is checked; otherwise -1 is
            ' passed. The attitude rating is always kept.
            If chkKanitai.Checked Then
                info.TAIDO = jdResult.BaseTotatuRitu
            Else
                info.TAIDO = -1
            End If
            info.TAIDOHYOKA = jdResult.Hyoka
            '<<<<<---------------------------------------------------------------------

            info.SINDANBUN = C_CL.L_JD_TANGEN_KANTEN.GetTangenSindanbun(C_CL, prmJidoId, info.TC_TANGEN.Gaki, prmSubjectCd, info.TC_TANGEN, L_FX_SINDAN_ID, L_FX_SINDAN_CO, False)
        Next

    End Sub

    '-------------------------------------------------------------
    '　機能：単元数を返す
    '　引数：(I)なし
    '　戻値：単元数
    '-------------------------------------------------------------
    Private Function GetTangenCount() As Integer
        ' Sums the viewpoints over all units, which equals the number of grid rows JidoDataSet
        ' writes; units with 3 and 2 viewpoints give 5.
        Dim cnt As Integer = 0
        For Each info As TangenInfo In L_TangenInfo
            cnt += info.LS_KANTEN.Count
        Next
        Return cnt
    End Function


    '-------------------------------------------------------------
    '　機能：列の表示・非表示
    '　引数：(I)なし
    '　戻値：無し
    '-------------------------------------------------------------
    Private Sub VisibleColumn()
        ' This only hides the average column when display is off; it never makes it visible here.
        If chkDisp2.Checked = False Then
            FpSpread1_Sheet1.Columns(COL_AVERAGE).Visible = False
        End If
    End Sub

    '-------------------------------------------------------------
    '　機能：単元マスタ読み込み
    '　引数：(I)なし
    '　戻値：無し
    '-------------------------------------------------------------
    Private Sub GetTangenMaster()
        Dim test_list As List(Of String) = New List(Of String)
        For Each saiyo As TC_SAIYO In C_TCN.L_TC_SAIYO.FindList(-1)
            If String.IsNullOrEmpty(saiyo.TestCd) = False Then
                ' Test codes are collected only for 国語, 社会, 理科, 英語 and 外国語 entries that have a
                ' test code.
                If saiyo.SubjectCd.ToString <> CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語) AndAlso saiyo.SubjectCd.ToString <> CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.社会) AndAlso saiyo.SubjectCd.ToString <> CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.理科) AndAlso saiyo.SubjectCd.ToString <> CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.英語) AndAlso saiyo.SubjectCd.ToString <> CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.外国語) Then
                    Continue For
                End If
                test_list.Add(saiyo.TestCd)
            End If
        Next


        test_list.Clear()
        ' The comment and ID lists below are loaded with the teacher id as their only key.
        test_list.Add(G_TeacherId)

        ' A separate connection to the fixed-path database loads the viewpoint master for G_Nen
        ' and the unit comment lists used by GetJidoInfo. Finally closes it even when a load
        ' fails.
        Dim db As New ComLib.DB.clsDB
        Try
            db.Connect(Path.P_FixPass, False)
            L_FX_KANTEN = New LIST_FX_KANTEN(db, G_Nen)
            If test_list.Count > 0 Then
                L_FX_SINDAN_CO = New LIST_FX_SINDAN_TAN_COMENT(db, test_list.ToArray)
                L_FX_SINDAN_ID = New LIST_FX_SINDAN_TAN_ID(db, test_list.ToArray)
            Else
                L_FX_SINDAN_CO = New LIST_FX_SINDAN_TAN_COMENT
                L_FX_SINDAN_ID = New LIST_FX_SINDAN_TAN_ID
            End If
        Finally
            db.DisConnect(True)
        End Try

    End Sub

    '-------------------------------------------------------------
    '　機能：選択児童のデータを画面に設定する
    '　引数：(I)なし
    '　戻値：無し
    '-------------------------------------------------------------
    Private Sub JidoDataSet()

        Dim Kaki_Flg As Boolean = False
        'UPGRADE_WARNING: me.cmbGaki の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
        If Me.cmbGaki.SelectedValue = 0 Then
            Kaki_Flg = True
        End If

        'UPGRADE_WARNING: lstJido の既定プロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"' をクリックしてください。
        GetJidoInfo(L_TangenInfo, lstJido.SelectedValue, G_Gaki, G_SubjectCd)

        ' Rows start after the fixed header rows. Each unit takes LS_KANTEN.Count consecutive
        ' rows, and rowTop marks the unit's first row, where its comment and graph go.
        Dim row As Integer = FIXED_ROWS

        Dim jdResult As ComClass.JD_RESULT = Nothing

        For Each info As TangenInfo In L_TangenInfo
            Dim rowTop As Integer = row
            'グラフ用の情報
            Dim lstCode As List(Of Integer) = New List(Of Integer)
            For ro As Integer = 0 To info.LS_KANTEN.Count - 1
                jdResult = C_CL.L_JD_TANGEN_KANTEN.GetKantenInfo(C_CL, lstJido.SelectedValue, G_Gaki, G_SubjectCd, info.TC_TANGEN.TangenCd, info.LS_KANTEN(ro).KantenCd)

                ' Reads the lists GetJidoInfo just filled, by the same index ro, so both must
                ' iterate LS_KANTEN in the same order.
                If info.LS_KETU(ro) = False Then
                    SetCellValue(row, COL_TOTATSU, info.LS_TOTATSU(ro))
                Else
                    SetCellValue(row, COL_TOTATSU, TEXT_KESSEKI)
                End If
                If info.LS_HAIHUN(ro) = True Then
                    SetCellValue(row, COL_AVERAGE, "-")
                    FpSpread1_Sheet1.Cells(row, COL_AVERAGE).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                Else
                    SetCellValue(row, COL_AVERAGE, info.LS_AVERAGE(ro))
                End If
                'UPGRADE_WARNING: SY_KANTEN プロパティ info.LS_KANTEN().KantenRkNm には既定値があります。詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
                SetCellValue(row, COL_HYOKA, info.LS_HYOKA(ro))

                ' Viewpoint codes are gathered in row order so the graph can pair them with
                ' LS_TOTATSU and LS_AVERAGE position by position.
                lstCode.Add(info.LS_KANTEN(ro).KantenCd)
                row += 1
            Next
            ' A unit without viewpoints gets no rows, comment or graph.
            If info.LS_KANTEN.Count <> 0 Then
                FpSpread1_Sheet1.Cells(rowTop, COL_GAKUSYU).Value = info.SINDANBUN
                Dim bar As New BarGraph
                bar.BarHeight = 15
                bar.MarkSize = 2
                ' Multiplication binds first, so the height is first-row height times viewpoint
                ' count, minus one pixel; three 20-pixel rows give 59. All of a unit's rows are
                ' assumed to share the first row's height.
                bar.Size = New Size(CInt(FpSpread1_Sheet1.Columns(COL_GRAPH).Width), CInt(FpSpread1_Sheet1.Rows(rowTop).Height * info.LS_KANTEN.Count - 1))
                bar.FrameColor = Color.Black
                ' Average marks are drawn only when averages are displayed.
                bar.ShowAverage = chkDisp2.Checked
                '■Graph
                FpSpread1_Sheet1.Cells(rowTop, COL_GRAPH).Value = bar.CreateImageEx(G_SY, G_SubjectCd, lstCode, info.LS_TOTATSU, info.LS_AVERAGE, info.TAIDO, info.TAIDOHYOKA, CInt(FpSpread1_Sheet1.Rows(rowTop).Height), 0)

            End If
        Next

        'すべて非表示
        For Each lbl As Label In L_Kanten
            ' Every label is hidden first so a pupil with fewer viewpoints does not leave the
            ' previous pupil's text on screen.
            lbl.Visible = False
        Next
        For Each lbl As Label In L_Hyoka
            lbl.Visible = False
        Next
        For Each lbl As Label In L_Title
            lbl.Visible = False
        Next
        For Each lbl As Label In L_Yousu
            lbl.Visible = False
        Next

        Dim vKantenInfo As List(Of KantenInfo)

        '観点別所見3項目
        vKantenInfo = GetKantenHyokaInfo(lstJido.SelectedValue, G_Gaki, G_SubjectCd)


        ' Entry idx goes to label pair idx, so at most eight viewpoints fit. Only A, B and C set a
        ' colour; any other rating leaves the label's current colour.
        For idx As Integer = 0 To vKantenInfo.Count - 1
            L_Kanten(idx).Text = vKantenInfo(idx).KantenNm
            L_Kanten(idx).Visible = True
            L_Hyoka(idx).Text = vKantenInfo(idx).Hyoka
            L_Hyoka(idx).Visible = True

            Select Case vKantenInfo(idx).Hyoka

                Case "A"
                    L_Hyoka(idx).ForeColor = CLR_A

                Case "B"
                    L_Hyoka(idx).ForeColor = CLR_B

                Case "C"
                    L_Hyoka(idx).ForeColor = CLR_C

            End Select

        Next

        '総評所見3項目
        vKantenInfo = GetKantenSindanbunInfo(lstJido.SelectedValue, G_Gaki, G_SubjectCd)

        ' Entry idx fills title/comment pair idx, so at most four entries fit, 総評 first when
        ' present.
        For idx As Integer = 0 To vKantenInfo.Count - 1
            L_Title(idx).Text = vKantenInfo(idx).KantenNm
            L_Title(idx).Visible = True
            L_Yousu(idx).Text = vKantenInfo(idx).Sindanbun
            L_Yousu(idx).Visible = True
        Next

    End Sub

#End Region

End Class
