Imports ComTeacher
Imports ComShare.CS

''' <summary>
''' 標準の書式
''' </summary>
''' <remarks>
''' 書式を作る画面（通知表の書式の取り込み・選択）はこのプログラムにないので、書式の中身は標準の書式にする。
''' 学年の教科と観点はシステムの教科・観点から作る。
''' </remarks>
Public Module TsutiSyoshiki

    ''' <summary>標準の書式の名前</summary>
    Public Const C_標準書式名 As String = "標準"

    ''' <summary>標準の生活のようすの項目</summary>
    Private ReadOnly 生活の項目 As String() = {"あいさつや返事がしっかりできる", "きまりを守って生活できる", "進んで仕事や係の活動ができる", _
                                              "友達と仲よく協力できる", "ものを大切にし、後片付けができる"}

    ''' <summary>
    ''' 学年のページの書式（評定は３年生から）
    ''' </summary>
    Public Function CreatePage(ByVal prmNen As Integer) As TsutiPage
        ' mdlGlobals calls this for grades 0 to 6. Grades 3 and up get a 3-level 評定. Lower grades
        ' keep 0, which IsHyoteiEnabled reads as having no 評定 column.
        Dim page As New TsutiPage
        If prmNen >= 3 Then
            page.GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai = 3
        End If
        Return page
    End Function

    ''' <summary>
    ''' 書式の学習・生活の要素がないとき、標準の要素を入れる
    ''' </summary>
    ''' <param name="prmSY">システムのデータ（教科・観点・学期）</param>
    ''' <param name="prmTC">先生のデータ</param>
    ''' <param name="prmTCN">先生の学年のデータ</param>
    ''' <param name="prmNen">学年</param>
    Public Sub SetYosuSave(ByVal prmSY As TaldeLix.SY, ByVal prmTC As TC, ByVal prmTCN As TCN, ByVal prmNen As Integer)
        ' Only the terms of the teacher's 学期制 are collected, so defaults are added just for terms
        ' that exist in that system.
        Dim Gakis As New List(Of Integer)
        For Each sg As TaldeLix.SY_GAKI In prmSY.L_SY_GAKI.FindList(prmTC.D_TC_INFO.Gakisei)
            Gakis.Add(sg.Gaki)
        Next

        ' Each term is checked on its own, so a term that already has items is left untouched
        ' while an empty term gets defaults.
        For Each Gaki As Integer In Gakis
            '学習の記録の要素（学年で使う教科の観点）
            If prmTCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(Gaki).Count = 0 Then
                ' The subjects come from GetKoumuSubject for the grade, so the default elements
                ' differ by grade.
                For Each SubjectCd As Integer In ComShare.clsUtil.GetKoumuSubject(prmNen)
                    ' The FindData result is used without a check, so each subject code must exist
                    ' in the system's subject list.
                    Dim subject As TaldeLix.SY_SUBJECT = prmSY.L_SY_SUBJECT.FindData(SubjectCd)
                    ' One 評定 row per subject and term. It is added under the same condition as the
                    ' elements, because only the elements list is checked above.
                    Dim hy As New TC_GAKUSYU_HYOTEI
                    hy.SyoshikiMei = C_標準書式名
                    hy.TeacherId = prmTC.D_TC_INFO.TeacherId
                    hy.Nen = prmNen
                    hy.Gaki = Gaki
                    hy.SubjectCd = SubjectCd
                    hy.SubjectNm = subject.SubjectNm
                    hy.HyojiFlg = SHIYO_FLG.使用
                    ' CInt is needed because both branches of If must have one type. For example,
                    ' grade 2 gives 0 and grade 4 gives the 使用 value. This matches CreatePage
                    ' giving 評定 from grade 3.
                    hy.HyouteiFlg = If(prmNen >= 3, CInt(SHIYO_FLG.使用), 0)
                    prmTCN.L_TC_GAKUSYU_HYOTEI.LIST.Add(hy)

                    ' Each 観点 of the subject becomes one element row. The row's Komoku takes
                    ' KantenSeiNm, while KantenNm keeps the plain name.
                    For Each kan As TaldeLix.SY_KANTEN In prmSY.L_SY_KANTEN.GetKantenList(SubjectCd, True, True)
                        Dim ys As New TC_GAKUSYU_YOSU_SAVE
                        ys.SyoshikiMei = C_標準書式名
                        ys.TeacherId = prmTC.D_TC_INFO.TeacherId
                        ys.Nen = prmNen
                        ys.Gaki = Gaki
                        ys.SubjectCd = SubjectCd
                        ys.SubjectNm = subject.SubjectNm
                        ys.KantenCd = kan.KantenCd
                        ys.KantenNm = kan.KantenNm
                        ys.Komoku = kan.KantenSeiNm
                        ys.HyojiFlg = SHIYO_FLG.使用
                        prmTCN.L_TC_GAKUSYU_YOSU_SAVE.LIST.Add(ys)
                    Next
                Next
            End If

            '生活の記録の項目
            If prmTCN.L_TC_SEIKATSU_YOSU_SAVE.FindList(Gaki).Count = 0 Then
                ' RenNo is 1-based: i = 0 gives RenNo 1 for the first of the five standard items.
                For i As Integer = 0 To 生活の項目.Length - 1
                    Dim sy As New TC_SEIKATSU_YOSU_SAVE
                    sy.SyoshikiMei = C_標準書式名
                    sy.TeacherId = prmTC.D_TC_INFO.TeacherId
                    sy.Nen = prmNen
                    sy.Gaki = Gaki
                    sy.RenNo = i + 1
                    sy.Komoku = 生活の項目(i)
                    ' The standard items use the same text for both the item name and its
                    ' description.
                    sy.Yosu = 生活の項目(i)
                    sy.HyojiFlg = SHIYO_FLG.使用
                    prmTCN.L_TC_SEIKATSU_YOSU_SAVE.LIST.Add(sy)
                Next
            End If
        Next
    End Sub

End Module
