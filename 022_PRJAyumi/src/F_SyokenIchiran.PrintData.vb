' Builds the DataTable that the form's print output reads: one row per child of the current class,
' holding header text, term labels and the comment or evaluation text chosen by _ExecMode.
' GetPrintData first lays out fixed columns plus one Kanten/Hojo column pair per item from the
' L_SY_KANTEN query. It then walks the children from L_JD_BASE, filling shared header cells,
' mode-specific titles, per-term values and the Kenin cells taken from the passed TC_PRINT_KENIN.
' It reads form state set elsewhere (_ExecMode, _KYOUKACD, _KEISIKI, _YOBINO, cmbKyouka, G_Nen,
' G_Gaki, clsGlobal.G_Gaki) and assigns none of it, so that state must be in place before the
' call.
Imports ComDB
Imports ComShare
Imports ComShare.GL
Imports PRJ_TsutiSakusei
Imports C_CL
Imports C_TCN

Partial Public Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC

#Region "印刷用コンボボックスデータ"


    ''' <summary>
    ''' Returns a table with one row per child returned by L_JD_BASE.FindList for
    ''' clsGlobal.G_ClassId, in that order. TC_PRINT_KENIN is used only for the five Kenin columns
    ''' at the end of each row. Every column is String except blnTen. Cells that a mode never
    ''' assigns stay DBNull rather than empty.
    ''' </summary>
    Private Function GetPrintData(ByVal TC_PRINT_KENIN As ComTeacher.TC_PRINT_DEFAULT) As DataTable
        Dim dt As New DataTable

        dt.Columns.Add("Title", Type.GetType("System.String"))
        dt.Columns.Add("ClassName", Type.GetType("System.String"))
        dt.Columns.Add("OutputDate", Type.GetType("System.String"))
        dt.Columns.Add("GakkiName1", Type.GetType("System.String"))
        dt.Columns.Add("GakkiName2", Type.GetType("System.String"))
        dt.Columns.Add("GakkiName3", Type.GetType("System.String"))
        dt.Columns.Add("GakkiName", Type.GetType("System.String"))
        dt.Columns.Add("MeiboNo", Type.GetType("System.String"))
        dt.Columns.Add("JidoNm", Type.GetType("System.String"))
        dt.Columns.Add("HYOKA1", Type.GetType("System.String"))
        dt.Columns.Add("HYOKA2", Type.GetType("System.String"))
        dt.Columns.Add("HYOKA3", Type.GetType("System.String"))
        dt.Columns.Add("HYOKA", Type.GetType("System.String"))
        dt.Columns.Add("Kenin1", Type.GetType("System.String"))
        dt.Columns.Add("Kenin2", Type.GetType("System.String"))
        dt.Columns.Add("Kenin3", Type.GetType("System.String"))
        dt.Columns.Add("Kenin4", Type.GetType("System.String"))
        dt.Columns.Add("Kenin5", Type.GetType("System.String"))
        dt.Columns.Add("HYOKAKOMOKU", Type.GetType("System.String"))
        ' i numbers the Kanten/Hojo pairs. The same GetKantenRyoiki call is repeated further down
        ' with i reset to 0, so the column names only line up if that call returns the same items
        ' in the same order each time.
        Dim i As Integer = 0
        For Each cls As TaldeLix.SY_KANTEN In DBGlobal.G_SY.L_SY_KANTEN.GetKantenRyoiki(CInt(CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.外国語活動)), False)
            dt.Columns.Add("Kanten" & i.ToString, Type.GetType("System.String"))
            dt.Columns.Add("Hojo" & i.ToString, Type.GetType("System.String"))
            i += 1
        Next
        ' blnTen and Gakki come after the variable Kanten/Hojo columns, so code should address
        ' them by name, not by position.
        dt.Columns.Add("blnTen", Type.GetType("System.Boolean"))
        dt.Columns.Add("Gakki", Type.GetType("System.String"))

        For Each id As ComClass.JD_BASE In C_CL.L_JD_BASE.FindList(clsGlobal.G_ClassId)
            Dim r As DataRow = dt.NewRow
            ' ClassName is identical in every row. It is built from Nen (passed through
            ' gfncEmptyCnvInt) and Kumi of the class loaded in C_CL.D_CL_INFO.
            r("ClassName") = String.Format("{0} 年 {1} 組", ComShare.clsUtil.gfncEmptyCnvInt(C_CL.D_CL_INFO.Nen), C_CL.D_CL_INFO.Kumi)
            ' Month and day are left-padded to two digits, so the third day of the fifth month
            ' prints as 05/03 after the year.
            r("OutputDate") = "出力日:" & String.Format("{0}/{1}/{2}", Now.Year, Now.Month.ToString.PadLeft(2, CChar("0")), Now.Day.ToString.PadLeft(2, CChar("0")))
            ' Only a TenFlg of exactly 1 gives True. Zero or any other value gives False.
            If id.TenFlg = 1 Then
                r("blnTen") = True
            Else
                r("blnTen") = False
            End If

            ' A G_Gaki of 9, or the 指導要録特別支援 mode, prints the fixed whole-year label. Any other
            ' value is looked up as a term name under the teacher's Gakisei, so G_Gaki must exist
            ' in that term table.
            If clsGlobal.G_Gaki = 9 OrElse _ExecMode = 起動モード.指導要録特別支援 Then
                r("Gakki") = "年　間"
            Else
                r("Gakki") = DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, clsGlobal.G_Gaki).NmGaki
            End If

            ' Each case fills Title and the four GakkiName cells. GakkiName1 to GakkiName3 label
            ' terms 1 to 3 by wrapping each term's NmGaki in 【】, and GakkiName is the
            ' single-column heading. The 特別支援 case is empty here because its titles are written
            ' after this Select.
            Select Case _ExecMode
                Case 起動モード.学習所見
#Region "Title"
                    r("Title") = "学習所見"
                    r("GakkiName1") = "学習所見【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 1).NmGaki & "】"
                    r("GakkiName2") = "学習所見【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 2).NmGaki & "】"
                    r("GakkiName3") = "学習所見【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 3).NmGaki & "】"
                    r("GakkiName") = "学習所見"
#End Region
                Case 起動モード.総合所見
#Region "Title"
                    r("Title") = "総合所見"
                    r("GakkiName1") = "総合所見【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 1).NmGaki & "】"
                    r("GakkiName2") = "総合所見【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 2).NmGaki & "】"
                    r("GakkiName3") = "総合所見【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 3).NmGaki & "】"
                    r("GakkiName") = "総合所見"
#End Region
                Case 起動モード.外国語活動
#Region "Title"
                    r("Title") = "外国語活動の記録"
                    ' The 外国語活動 headings take their text from Detail(3) of the page settings for
                    ' the year G_Nen instead of a fixed literal.
                    r("GakkiName1") = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(3).Title & "【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 1).NmGaki & "】"
                    r("GakkiName2") = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(3).Title & "【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 2).NmGaki & "】"
                    r("GakkiName3") = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(3).Title & "【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 3).NmGaki & "】"
                    r("GakkiName") = G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(3).Title
#End Region
                Case 起動モード.交流級所見
#Region "Title"
                    r("Title") = "交流学級担任からの所見"
                    r("GakkiName1") = "交流学級担任からの所見【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 1).NmGaki & "】"
                    r("GakkiName2") = "交流学級担任からの所見【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 2).NmGaki & "】"
                    r("GakkiName3") = "交流学級担任からの所見【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 3).NmGaki & "】"
                    r("GakkiName") = "交流学級担任からの所見"
#End Region
                Case 起動モード.予備項目
#Region "Title"
                    r("Title") = "予備項目一覧 記述式用"
                    ' Each term heading uses that term's Komoku for item _YOBINO. GakkiName uses
                    ' the current term G_Gaki, so G_Yobi(G_Nen) needs entries for terms 1 to 3 and
                    ' for G_Gaki.
                    r("GakkiName1") = G_Yobi(G_Nen).Gakki(1).YobiDetail(_YOBINO).Komoku & "【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 1).NmGaki & "】"
                    r("GakkiName2") = G_Yobi(G_Nen).Gakki(2).YobiDetail(_YOBINO).Komoku & "【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 2).NmGaki & "】"
                    r("GakkiName3") = G_Yobi(G_Nen).Gakki(3).YobiDetail(_YOBINO).Komoku & "【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 3).NmGaki & "】"
                    r("GakkiName") = G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(_YOBINO).Komoku
#End Region
                ' A VB Case does not fall through, so this empty case assigns nothing. The 指導要録
                ' titles below apply only to 指導要録 itself.
                Case 起動モード.特別支援
                Case 起動モード.指導要録
#Region "Title"
                    r("Title") = "総合所見"
                    r("GakkiName1") = String.Empty
                    r("GakkiName2") = String.Empty
                    r("GakkiName3") = String.Empty
                    r("GakkiName") = "総合所見"
#End Region
                Case 起動モード.指導要録特別支援
#Region "Title"
                    ' With _KEISIKI 0 the title is generic. Otherwise it appends the text of the
                    ' selected cmbKyouka item, which needs an item to be selected, because
                    ' SelectedIndex -1 cannot index Items.
                    If _KEISIKI = 0 Then
                        r("Title") = "教科別所見"
                    Else
                        r("Title") = "教科別所見(" & cmbKyouka.Items(cmbKyouka.SelectedIndex).ToString() & ")"
                    End If
                    r("GakkiName1") = String.Empty
                    r("GakkiName2") = String.Empty
                    r("GakkiName3") = String.Empty
                    r("GakkiName") = "教科別所見"
#End Region
                Case 起動モード.道徳
#Region "Title"
                    r("Title") = "特別の教科　道徳"
                    r("GakkiName1") = "道徳【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 1).NmGaki & "】"
                    r("GakkiName2") = "道徳【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 2).NmGaki & "】"
                    r("GakkiName3") = "道徳【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 3).NmGaki & "】"
                    r("GakkiName") = "学習状況及び道徳性に係る成長の様子"
#End Region
                Case 起動モード.指導要録道徳
#Region "Title"
                    r("Title") = "特別の教科　道徳"
                    r("GakkiName1") = String.Empty
                    r("GakkiName2") = String.Empty
                    r("GakkiName3") = String.Empty
                    r("GakkiName") = "学習状況及び道徳性に係る成長の様子"
#End Region
                ' Only GakkiName1 and GakkiName2 are set for this mode, matching the two values,
                ' FName and Hogo, that fill HYOKA1 and HYOKA2 further down.
                Case 起動モード.家庭情報
#Region "Title"
                    r("Title") = "児童ふりがなと保護者名"
                    r("GakkiName1") = "児童ふりがな"
                    r("GakkiName2") = "保護者名"
#End Region
            End Select
#Region "MeiboNo"
            ' MeiboNo goes through gfncEmptyCnvInt before being stored in the String column.
            r("MeiboNo") = ComShare.clsUtil.gfncEmptyCnvInt(id.MeiboNo)
#End Region

#Region "JidoNm"
            r("JidoNm") = id.Name
#End Region
            ' Runs after the Select, so for 特別支援 these assignments supply all of Title,
            ' HYOKAKOMOKU and the GakkiName cells.
            If _ExecMode = 起動モード.特別支援 Then
#Region "特別支援教育"
                Dim nSeikaku As Integer
                ' The saved record is looked up by the GetSyoshikiGaki result for the Tokubetu
                ' page plus _KYOUKACD. Its Komoku is the default HYOKAKOMOKU, which the term loop
                ' may overwrite per child.
                nSeikaku = GetSyoshikiGaki(mdlDefine.EnumPage.Tokubetu)

                Dim data As ComTeacher.TC_TOKUGAKU_YOSU_SAVE = C_TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindData(nSeikaku, _KYOUKACD)
                r("HYOKAKOMOKU") = data.Komoku
                r("Title") = "教科別所見" & "(" & data.SubjectNm2 & ")"

                r("GakkiName1") = " 評価内容【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 1).NmGaki & "】"
                r("GakkiName2") = " 評価内容【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 2).NmGaki & "】"
                r("GakkiName3") = " 評価内容【" & DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 3).NmGaki & "】"
                r("GakkiName") = " 評価内容"
#End Region
            End If
            ' Kanten names are the same for every child and are filled only for years below 5. For
            ' year 5 and up the Kanten and Hojo cells stay DBNull.
            If _ExecMode = 起動モード.外国語活動 AndAlso G_Nen < 5 Then
                i = 0
                For Each cls As TaldeLix.SY_KANTEN In DBGlobal.G_SY.L_SY_KANTEN.GetKantenRyoiki(CInt(CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.外国語活動)), False)
                    r("Kanten" & i.ToString) = cls.KantenRkNm
                    i += 1
                Next
            End If
            ' 家庭情報 skips the term loop entirely and takes its two values straight from the base
            ' record.
            If _ExecMode <> 起動モード.家庭情報 Then
                ' The loop and the two tests below select the terms to visit. Terms 4 to 8 are
                ' always skipped. Term 9 is visited only in the three 指導要録 modes, so other modes
                ' read terms 1, 2 and 3.
                For gaki As Integer = 1 To 9
                    If gaki < 4 OrElse 8 < gaki Then
                        If _ExecMode = 起動モード.指導要録 OrElse _ExecMode = 起動モード.指導要録特別支援 OrElse _ExecMode = 起動モード.指導要録道徳 OrElse gaki <> 9 Then
                            If _ExecMode = 起動モード.特別支援 Then
                                Dim jd_ayumi As ComClass.JD_AYUMI_TOKUGAKU = C_CL.L_JD_AYUMI_TOKUGAKU.FindData(id.JidoId, gaki, _KYOUKACD)
                                ' When KobetsuOption is on, the current term's per-child Komoku
                                ' replaces the class-level HYOKAKOMOKU set before the loop.
                                If G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption AndAlso gaki = G_Gaki Then r("HYOKAKOMOKU") = jd_ayumi.Komoku
                                If gaki = 1 Then r("HYOKA1") = jd_ayumi.Hyoka
                                If gaki = 2 Then r("HYOKA2") = jd_ayumi.Hyoka
                                If gaki = 3 Then r("HYOKA3") = jd_ayumi.Hyoka
                                ' HYOKA mirrors the current term. With G_Gaki 2, for example,
                                ' HYOKA and HYOKA2 hold the same text.
                                If G_Gaki = gaki Then r("HYOKA") = jd_ayumi.Hyoka
                            ElseIf _ExecMode = 起動モード.指導要録特別支援 Then
                                ' The record is keyed by child only, so every visited term (1, 2,
                                ' 3 and 9) writes the same value again.
                                Dim jd_Toku As ComClass.JD_SIDO_TOKUGAKU = C_CL.L_JD_SIDO_TOKUGAKU.FindData(id.JidoId)
                                If _KEISIKI = 0 Then
                                    r("HYOKA") = jd_Toku.Hyoka
                                Else
                                    ' _KYOUKACD is zero-based while the fields are one-based: code
                                    ' 0 reads Hyoka1 and code 7 reads Hyoka8. Any other code
                                    ' leaves HYOKA unset.
                                    Select Case _KYOUKACD
                                        Case 0
                                            r("HYOKA") = jd_Toku.Hyoka1
                                        Case 1
                                            r("HYOKA") = jd_Toku.Hyoka2
                                        Case 2
                                            r("HYOKA") = jd_Toku.Hyoka3
                                        Case 3
                                            r("HYOKA") = jd_Toku.Hyoka4
                                        Case 4
                                            r("HYOKA") = jd_Toku.Hyoka5
                                        Case 5
                                            r("HYOKA") = jd_Toku.Hyoka6
                                        Case 6
                                            r("HYOKA") = jd_Toku.Hyoka7
                                        Case 7
                                            r("HYOKA") = jd_Toku.Hyoka8
                                    End Select
                                End If
                            ElseIf _ExecMode = 起動モード.家庭情報 Then
                                r("HYOKA1") = id.FName
                                r("HYOKA2") = id.Hogo
                            Else
                                ' Both records are fetched for the term being visited. jd_ayumi
                                ' feeds the per-term modes, and jd_info is read only by the 指導要録
                                ' and 指導要録道徳 cases.
                                Dim jd_ayumi As ComClass.JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(id.JidoId, gaki)
                                Dim jd_info As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(gaki, id.JidoId)

                                Select Case _ExecMode
                                    Case 起動モード.学習所見
                                        If gaki = 1 Then r("HYOKA1") = jd_ayumi.GSyoken
                                        If gaki = 2 Then r("HYOKA2") = jd_ayumi.GSyoken
                                        If gaki = 3 Then r("HYOKA3") = jd_ayumi.GSyoken
                                        ' Each of these cases follows the same pattern: term n
                                        ' fills HYOKAn, and the term equal to G_Gaki also fills
                                        ' HYOKA. For term 9 only the G_Gaki test can match.
                                        If G_Gaki = gaki Then r("HYOKA") = jd_ayumi.GSyoken
                                    Case 起動モード.総合所見
                                        If gaki = 1 Then r("HYOKA1") = jd_ayumi.Syoken
                                        If gaki = 2 Then r("HYOKA2") = jd_ayumi.Syoken
                                        If gaki = 3 Then r("HYOKA3") = jd_ayumi.Syoken
                                        If G_Gaki = gaki Then r("HYOKA") = jd_ayumi.Syoken
                                    Case 起動モード.外国語活動
                                        If gaki = 1 Then r("HYOKA1") = jd_ayumi.LSyoken
                                        If gaki = 2 Then r("HYOKA2") = jd_ayumi.LSyoken
                                        If gaki = 3 Then r("HYOKA3") = jd_ayumi.LSyoken
                                        If G_Gaki = gaki Then
                                            r("HYOKA") = jd_ayumi.LSyoken
                                            ' Hojo values are read only for the current term and
                                            ' only below year 5, using the same Kanten order as
                                            ' the column layout.
                                            If G_Nen < 5 Then
                                                i = 0
                                                For Each cls As TaldeLix.SY_KANTEN In DBGlobal.G_SY.L_SY_KANTEN.GetKantenRyoiki(CInt(CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.外国語活動)), False)
                                                    ' Each Kanten's value comes from GetHyokaValue for
                                                    ' this term and child, with the fixed argument 14
                                                    ' and that Kanten's KantenCd.
                                                    r("Hojo" & i.ToString) = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(gaki, id.JidoId, 14, cls.KantenCd).Hyoka
                                                    i += 1
                                                Next
                                            End If
                                        End If
                                    Case 起動モード.交流級所見
                                        If gaki = 1 Then r("HYOKA1") = jd_ayumi.KoryuSyoken
                                        If gaki = 2 Then r("HYOKA2") = jd_ayumi.KoryuSyoken
                                        If gaki = 3 Then r("HYOKA3") = jd_ayumi.KoryuSyoken
                                        If G_Gaki = gaki Then r("HYOKA") = jd_ayumi.KoryuSyoken
                                    Case 起動モード.道徳
                                        If gaki = 1 Then r("HYOKA1") = jd_ayumi.DotokuSyoken
                                        If gaki = 2 Then r("HYOKA2") = jd_ayumi.DotokuSyoken
                                        If gaki = 3 Then r("HYOKA3") = jd_ayumi.DotokuSyoken
                                        If G_Gaki = gaki Then r("HYOKA") = jd_ayumi.DotokuSyoken
                                    Case 起動モード.予備項目
                                        Dim sYobi As String = ""
                                        ' _YOBINO selects one of Yobi11 to Yobi20. Any other
                                        ' number leaves sYobi as "", so the cells are written as
                                        ' empty text.
                                        Select Case _YOBINO
                                            Case 11
                                                sYobi = jd_ayumi.Yobi11
                                            Case 12
                                                sYobi = jd_ayumi.Yobi12
                                            Case 13
                                                sYobi = jd_ayumi.Yobi13
                                            Case 14
                                                sYobi = jd_ayumi.Yobi14
                                            Case 15
                                                sYobi = jd_ayumi.Yobi15
                                            Case 16
                                                sYobi = jd_ayumi.Yobi16
                                            Case 17
                                                sYobi = jd_ayumi.Yobi17
                                            Case 18
                                                sYobi = jd_ayumi.Yobi18
                                            Case 19
                                                sYobi = jd_ayumi.Yobi19
                                            Case 20
                                                sYobi = jd_ayumi.Yobi20
                                        End Select
                                        If gaki = 1 Then r("HYOKA1") = sYobi
                                        If gaki = 2 Then r("HYOKA2") = sYobi
                                        If gaki = 3 Then r("HYOKA3") = sYobi
                                        If G_Gaki = gaki Then r("HYOKA") = sYobi
                                    ' These two modes fill only HYOKA, from jd_info for the term
                                    ' equal to G_Gaki, which may be 9 because term 9 is visited in
                                    ' these modes.
                                    Case 起動モード.指導要録
                                        If G_Gaki = gaki Then r("HYOKA") = jd_info.Syoken
                                    Case 起動モード.指導要録道徳
                                        If G_Gaki = gaki Then r("HYOKA") = jd_info.DotokuSyoken
                                End Select
                            End If
                        End If

                    End If

                Next
            Else
                ' HYOKA1 holds FName and HYOKA2 holds Hogo, under the GakkiName1 and GakkiName2
                ' headings set for this mode.
                r("HYOKA1") = id.FName
                r("HYOKA2") = id.Hogo
            End If
            ' S01 is the number of Kenin entries to print, from 0 to 5. They are placed
            ' newest-first: with S01 3, Kenin1 is S04, Kenin2 is S03 and Kenin3 is S02, and the
            ' rest are "". Any value outside 0 to 5 leaves all five cells DBNull.
            Select Case TC_PRINT_KENIN.S01
                Case 0
                    r("Kenin1") = ""
                    r("Kenin2") = ""
                    r("Kenin3") = ""
                    r("Kenin4") = ""
                    r("Kenin5") = ""

                Case 1
                    r("Kenin1") = TC_PRINT_KENIN.S02
                    r("Kenin2") = ""
                    r("Kenin3") = ""
                    r("Kenin4") = ""
                    r("Kenin5") = ""

                Case 2
                    r("Kenin1") = TC_PRINT_KENIN.S03
                    r("Kenin2") = TC_PRINT_KENIN.S02
                    r("Kenin3") = ""
                    r("Kenin4") = ""
                    r("Kenin5") = ""

                Case 3
                    r("Kenin1") = TC_PRINT_KENIN.S04
                    r("Kenin2") = TC_PRINT_KENIN.S03
                    r("Kenin3") = TC_PRINT_KENIN.S02
                    r("Kenin4") = ""
                    r("Kenin5") = ""

                Case 4
                    r("Kenin1") = TC_PRINT_KENIN.S05
                    r("Kenin2") = TC_PRINT_KENIN.S04
                    r("Kenin3") = TC_PRINT_KENIN.S03
                    r("Kenin4") = TC_PRINT_KENIN.S02
                    r("Kenin5") = ""

                Case 5
                    r("Kenin1") = TC_PRINT_KENIN.S06
                    r("Kenin2") = TC_PRINT_KENIN.S05
                    r("Kenin3") = TC_PRINT_KENIN.S04
                    r("Kenin4") = TC_PRINT_KENIN.S03
                    r("Kenin5") = TC_PRINT_KENIN.S02

            End Select
            ' The row is added only after every mode-specific value is set, so the table never
            ' holds a half-filled row.
            dt.Rows.Add(r)
        Next
        ' If FindList yields no children, the table comes back with all its columns but no rows.
        Return dt
    End Function

#End Region

End Class
