Imports ComClass
Imports ComTeacher

''' <summary>
''' 通知表に出すデータ（児童ごと・欄ごとの値）
''' </summary>
''' <remarks>通知表の画面が C_CL に入れた値（保存したもの、プレビューでは入力中のもの）を読む。</remarks>
Public Module TsutiData

#Region "欄の名前（プレビューの図形名と同じ）"
    ''' <summary>
    ''' These names are the first element of each row from GetJidoValues; subject rows under 学習のようす
    ''' carry the subject name after a full-width colon, and GetRanValues matches on this form.
    ''' </summary>
    Public Const C_欄_学習 As String = "学習のようす"
    Public Const C_欄_評定 As String = "評定"
    Public Const C_欄_生活 As String = "生活のようす"
    Public Const C_欄_特別活動 As String = "特別活動の記録"
    Public Const C_欄_活動 As String = "活動のようす"
    Public Const C_欄_出欠 As String = "出欠の記録"
    Public Const C_欄_出欠備考 As String = "出欠備考"
    Public Const C_欄_総合 As String = "総合的な学習の時間"
    Public Const C_欄_外国語 As String = "外国語活動の記録"
    Public Const C_欄_外国語所見 As String = "外国語活動の所見"
    Public Const C_欄_道徳 As String = "道徳"
    Public Const C_欄_総合所見 As String = "総合所見"
    Public Const C_欄_学習所見 As String = "学習所見"
    Public Const C_欄_教科所見 As String = "学習のようす所見評価"
    Public Const C_欄_交流 As String = "交流級所見"
    Public Const C_欄_予備 As String = "予備項目"
    Public Const C_欄_読書 As String = "読書の記録"
#End Region

    ''' <summary>
    ''' 通知表のデータ（列：JidoId, Title, Ran, Komoku, Value）
    ''' </summary>
    ''' <param name="prmNen">学年</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmCL_INFO">クラス</param>
    ''' <param name="prmJidoList">児童（名簿順）</param>
    Public Function GetTsutiTable(ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmCL_INFO As CL_INFO, _
                                  ByVal prmJidoList As IEnumerable(Of JD_BASE)) As DataTable
        ' Every row carries the child's id and title so the report's JidoId group header can break
        ' pages and print the title.
        Dim dt As New DataTable("TSUTI")
        dt.Columns.Add("JidoId", GetType(String))
        dt.Columns.Add("Title", GetType(String))
        dt.Columns.Add("Ran", GetType(String))
        dt.Columns.Add("Komoku", GetType(String))
        dt.Columns.Add("Value", GetType(String))

        ' Children are added in the given order, with all of one child's rows together, which the
        ' report's JidoId grouping depends on.
        For Each jd As JD_BASE In prmJidoList
            ' The title is built once per child and repeated on each of that child's rows.
            Dim strTitle As String = GetTitle(prmNen, prmGaki, prmCL_INFO, jd)
            For Each item As String() In GetJidoValues(prmNen, prmGaki, jd.JidoId)
                dt.Rows.Add(jd.JidoId, strTitle, item(0), item(1), item(2))
            Next
        Next
        Return dt
    End Function

    ''' <summary>
    ''' ページの見出し（例：「1学期　3年1組　2番　山田　太郎」）
    ''' </summary>
    Public Function GetTitle(ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmCL_INFO As CL_INFO, ByVal prmJido As JD_BASE) As String
        Dim strGaki As String = String.Empty
        ' The term name is looked up only when both system and teacher data are loaded; otherwise
        ' the title starts with an empty term followed by a full-width space.
        If G_Manager.P_SY IsNot Nothing AndAlso G_Manager.P_TC IsNot Nothing Then
            strGaki = G_Manager.P_SY.L_SY_GAKI.FindData(G_Manager.P_TC.D_TC_INFO.Gakisei, prmGaki).NmGaki
        End If
        ' The class passed in wins; the child's own Kumi is used only when prmCL_INFO is Nothing.
        Dim strKumi As String = If(prmCL_INFO Is Nothing, prmJido.Kumi, prmCL_INFO.Kumi)
        Return strGaki & "　" & prmNen.ToString & "年" & strKumi & "組　" & prmJido.MeiboNo.ToString & "番　" & prmJido.Name
    End Function

    ''' <summary>
    ''' 児童の通知表の値（欄, 項目, 値）を通知表の順に返す
    ''' </summary>
    Public Function GetJidoValues(ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmJidoId As String) As List(Of String())
        Dim ret As New List(Of String())
        Dim CL As CL = G_Manager.P_CL
        Dim TCN As TCN = G_Manager.P_TCN
        Dim page As TsutiPage = G_Page(prmNen)
        ' With a yearly (年間) learning format the items come from term 1 settings, e.g. term 2
        ' still calls FindList(1), while each child's evaluation is still looked up with prmGaki.
        Dim SyoshikiGaki As Integer = If(page.GAKUSYU.Report = EnumReport.年間, 1, prmGaki)

        '学習のようす（観点の評価と評定）・生活のようす（書式の要素があるとき）
        If TCN IsNot Nothing Then
            ' Only items whose HyojiFlg is 使用 produce rows, in the order FindList returns them.
            For Each ys As TC_GAKUSYU_YOSU_SAVE In TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(SyoshikiGaki)
                If ys.HyojiFlg <> ComShare.CS.SHIYO_FLG.使用 Then Continue For
                ' Ran becomes 学習のようす, a full-width colon and the subject name, so a preview asking
                ' for 学習のようす collects every subject.
                ret.Add({C_欄_学習 & "：" & ys.SubjectNm, ys.KantenNm, CL.L_JD_AYUMI_HYOKA.FindData(prmJidoId, prmGaki, ys.SubjectCd, ys.KantenCd).Hyoka})
            Next
            ' Grade rows appear only when the format's HyoteiDankai is above 0, and each subject
            ' needs both its display flag and its grade flag set to 使用.
            If page.GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai > 0 Then
                For Each hy As TC_GAKUSYU_HYOTEI In TCN.L_TC_GAKUSYU_HYOTEI.FindList(SyoshikiGaki)
                    If hy.HyojiFlg <> ComShare.CS.SHIYO_FLG.使用 OrElse hy.HyouteiFlg <> ComShare.CS.SHIYO_FLG.使用 Then Continue For
                    ' NumText turns a negative grade into an empty cell.
                    ret.Add({C_欄_評定, hy.SubjectNm, NumText(CL.L_JD_AYUMI_HYOTEI.FindData(prmJidoId, prmGaki, hy.SubjectCd).Hyotei)})
                Next
            End If

            ' 生活 has its own report setting, so it can be yearly while learning is per term, or
            ' the other way round.
            Dim SeiGaki As Integer = If(page.SEIKATSU.Report = EnumReport.年間, 1, prmGaki)
            For Each sy As TC_SEIKATSU_YOSU_SAVE In TCN.L_TC_SEIKATSU_YOSU_SAVE.FindList(SeiGaki)
                If sy.HyojiFlg <> ComShare.CS.SHIYO_FLG.使用 Then Continue For
                ' The rating is found by RenNo, and its A, B or C is converted to the format's
                ' symbol.
                ret.Add({C_欄_生活, sy.Komoku, GetSeikatsuKigo(prmNen, prmGaki, CL.L_JD_AYUMI_SEIKATSU.FindData(prmJidoId, prmGaki, sy.RenNo).Hyoka)})
            Next
        End If

        ' The two-argument If uses G_Manager.P_JD_INFO when it is not Nothing and falls back to
        ' the class list CL.L_JD_INFO otherwise.
        Dim info As JD_INFO = If(G_Manager.P_JD_INFO, CL.L_JD_INFO).FindData(prmGaki, prmJidoId)
        Dim ayumi As JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(prmJidoId, prmGaki)

        '特別活動
        With page.SEIKATSU.Tokkatsu
            ' Each activity joins its value and memo through JoinText; titles 0 to 3 go under
            ' 特別活動, and Detail(4) goes under the separate 活動のようす.
            ret.Add({C_欄_特別活動, .Detail(0).Title, JoinText(info.Gkatsu, info.GkatsuM)})
            ret.Add({C_欄_特別活動, .Detail(1).Title, JoinText(info.Jkatsu, info.JkatsuM)})
            ret.Add({C_欄_特別活動, .Detail(2).Title, JoinText(info.Ckatsu, info.CkatsuM)})
            ret.Add({C_欄_特別活動, .Detail(3).Title, JoinText(info.Gyoji, info.GyojiM)})
            ret.Add({C_欄_活動, .Detail(4).Title, info.TSyoken})
        End With

        '出欠の記録
        ret.Add({C_欄_出欠, "授業日数", NumText(info.Jnichi)})
        ' The eight attendance counts are always added in this fixed order, and a negative count
        ' prints blank.
        ret.Add({C_欄_出欠, "出席停止・忌引等の日数", NumText(info.TeiKib)})
        ret.Add({C_欄_出欠, "出席しなければならない日数", NumText(info.YouSyuseki)})
        ret.Add({C_欄_出欠, "病気欠席日数", NumText(info.Byouki)})
        ret.Add({C_欄_出欠, "事故欠席日数", NumText(info.Jiko)})
        ret.Add({C_欄_出欠, "出席日数", NumText(info.Syuseki)})
        ret.Add({C_欄_出欠, "遅刻", NumText(info.Chikoku)})
        ret.Add({C_欄_出欠, "早退", NumText(info.Soutai)})
        ' The remark's title comes from the page format, and its text comes from JD_INFO.
        ret.Add({C_欄_出欠備考, page.SEIKATSU.Syukketsu.BikoTitle, info.Biko})

        '総合的な学習の時間
        With page.SEIKATSU.SogoGakusyu
            ' All three 総合 rows are always added, even when their text is empty.
            ret.Add({C_欄_総合, .Detail(0).Title, ayumi.Sougou})
            ret.Add({C_欄_総合, .Detail(1).Title, ayumi.SKanten})
            ret.Add({C_欄_総合, .Detail(2).Title, ayumi.SHyouka})
        End With

        '外国語活動
        With page.SEIKATSU.Gaikokugo
            ret.Add({C_欄_外国語, .Detail(0).Title, ayumi.Language})
            ret.Add({C_欄_外国語, .Detail(1).Title, ayumi.LKanten})
            ret.Add({C_欄_外国語, .Detail(2).Title, ayumi.LHyouka})
            ret.Add({C_欄_外国語所見, .Detail(3).Title, ayumi.LSyoken})
        End With

        '所見
        ret.Add({C_欄_学習所見, page.GAKUSYU.GakusyuSyoken.TitleGak, ayumi.GSyoken})
        ret.Add({C_欄_道徳, page.SEIKATSU.Dotoku.Title, ayumi.DotokuSyoken})
        ret.Add({C_欄_交流, page.SEIKATSU.KoryuSyoken.Title, ayumi.KoryuSyoken})
        ' The reading count is the only number in this block, so it goes through NumText.
        ret.Add({C_欄_読書, page.SEIKATSU.DokusyoSatsusu.Title, NumText(ayumi.Dokusho)})
        ret.Add({C_欄_総合所見, page.SEIKATSU.SogoSyoken.Title, ayumi.Syoken})

        '予備項目（文章の 11～20。書いたものだけ）
        For i As Integer = 11 To 20
            ' Only filled slots 11 to 20 add rows, so the number of 予備項目 rows differs from child
            ' to child.
            If String.IsNullOrEmpty(ayumi.YobiValue(i)) Then Continue For
            ' The term index is capped at 3, so a term above 3 uses the term-3 item labels.
            ret.Add({C_欄_予備, G_Yobi(prmNen).Gakki(Math.Min(prmGaki, 3)).YobiDetail(i).Komoku, ayumi.YobiValue(i)})
        Next

        Return ret
    End Function

    ''' <summary>
    ''' 欄の値（プレビュー用。欄の名前が同じものをまとめる）
    ''' </summary>
    ''' <param name="prmRan">欄の名前（図形名）</param>
    Public Function GetRanValues(ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmRan As String) As List(Of String())
        ' This matches the exact name or the name followed by the full-width colon; the whole list
        ' is rebuilt on each call and then filtered.
        Return GetJidoValues(prmNen, prmGaki, prmJidoId).FindAll(Function(x) x(0) = prmRan OrElse x(0).StartsWith(prmRan & "："))
    End Function

    ''' <summary>
    ''' 生活のようすの評価（A・B・C）を書式の記号にする
    ''' </summary>
    Private Function GetSeikatsuKigo(ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmHyoka As String) As String
        ' The term is capped at 3 here too; A uses index 3 of the symbol array, B index 2 and C
        ' index 1, and index 0 is never read.
        Dim Kigo As String() = G_Page(prmNen).SEIKATSU.SeikatsuYosu.DetailGakki(Math.Min(prmGaki, 3)).HyokaKigo
        Select Case prmHyoka
            Case "A" : Return Kigo(3)
            Case "B" : Return Kigo(2)
            Case "C" : Return Kigo(1)
        End Select
        ' Any other rating, including an empty one, gives an empty cell.
        Return String.Empty
    End Function

    Private Function JoinText(ByVal prmValue As String, ByVal prmMemo As String) As String
        If String.IsNullOrEmpty(prmMemo) Then Return prmValue
        If String.IsNullOrEmpty(prmValue) Then Return prmMemo
        Return prmValue & "　" & prmMemo
    End Function

    Private Function NumText(ByVal prmValue As Integer) As String
        ' Negative numbers give an empty string, while 0 prints as 0.
        If prmValue < 0 Then Return String.Empty
        Return prmValue.ToString
    End Function

End Module
