' Builds the DataTables that feed chart-sheet printing for one class: the two GetGakkiPrintDataSet
' overloads cover a single term, and GetNenkanPrintDataSet covers the whole year. Each method
' declares string columns and looks up the class chosen in cmbClass. It then walks
' C_CL.L_JD_BASE.LIST twice with the same filter: first to count printable students for the Pagesu
' column, then to fill rows for each subject that the options form marks for printing. Values come
' from the shared lookups on C_CL, G_SY and C_TCN, from GetAverageValue, and from form state such
' as cmbGaki, lstJido, chkDisp3 and G_Gaki, so that state must be in place before any method is
' called. The dictionary overload splits each student into a header row in the returned table and
' per-subject detail rows returned through the caller's dictionary.
Option Strict On
Option Explicit On

Imports ComClass
Imports ComDB.DBGlobal
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports TaldeLix
Imports ComTeacher

Partial Public Class F_CHARTSINDAN
    Inherits ComControl.ComHimaFormC

#Region "コンポーネント定義・宣言部"

#Region " 変数宣言 "
#End Region
#End Region

#Region "[Function]全教科のチャートシート印刷用データセット作成"
    ''' <summary>
    ''' 全教科のチャートシート印刷用データセット作成
    ''' </summary>
    ''' <param name="objFrm"></param>
    ''' <remarks></remarks>
    Private Function GetGakkiPrintDataSet(ByVal objFrm As F_WHEREKAN1) As DataTable

        Dim bFlg As Boolean = False
        ' bFlg is True only when the term combo's selected value is 0. It is passed unchanged to
        ' every PickupKanten and GetAverageValue call below, so one combo choice switches how all
        ' grades and averages of this sheet are read.
        If cmbGaki.SelectedValue = 0 Then
            bFlg = True
        End If

        Dim dr As DataRow
        Dim dt As New DataTable

        Dim iRet As Integer

        Dim r_result As JD_RESULT

        Dim objInfo As JD_INFO
        Dim objGakki As SY_GAKI

        Dim p_class As CL_INFO

        Dim c_kan As TC_SINDAN_KAN

        '印字項目生成（固定項目）
        dt.Columns.Add("ReportName", Type.GetType("System.String"))
        ' Every column is typed String. Integer values assigned later, such as Pagesu, Syuseki,
        ' Totatsu and Average, are converted to text by the DataRow when stored. A column never
        ' assigned for a row stays DBNull.
        dt.Columns.Add("Pagesu", Type.GetType("System.String"))

        dt.Columns.Add("GakkiName", Type.GetType("System.String"))

        dt.Columns.Add("Gakunen", Type.GetType("System.String"))
        dt.Columns.Add("Kumi", Type.GetType("System.String"))
        dt.Columns.Add("Syuseki", Type.GetType("System.String"))
        dt.Columns.Add("SeitoName", Type.GetType("System.String"))
        dt.Columns.Add("SheetName", Type.GetType("System.String"))
        dt.Columns.Add("JidoId", Type.GetType("System.String"))
        dt.Columns.Add("SubjectCd", Type.GetType("System.String"))
        dt.Columns.Add("SubjectNm", Type.GetType("System.String"))

        '可変生成
        Dim k As Integer
        ' Creates five columns for each of four slots, for example Kanten1…Kanten4 and
        ' Hyoka1…Hyoka4. Slots 1 and 2 are filled in the viewpoint loop, slot 3 by the separate
        ' special-item step, and slot 4 by the summary step. k is reused afterwards as the subject
        ' index.
        For k = 1 To 4
            dt.Columns.Add("Kanten" & k.ToString, Type.GetType("System.String"))
            dt.Columns.Add("Hyoka" & k.ToString, Type.GetType("System.String"))
            dt.Columns.Add("Totatsu" & k.ToString, Type.GetType("System.String"))
            dt.Columns.Add("Average" & k.ToString, Type.GetType("System.String"))
            dt.Columns.Add("Gakusyu" & k.ToString, Type.GetType("System.String"))
        Next k

        'メモを追加する。
        dt.Columns.Add("Memo", Type.GetType("System.String"))

        ' The class record is fetched once and supplies Nen and Kumi for every row; all students
        ' read below come from C_CL.L_JD_BASE.LIST, not from this record.
        p_class = C_CL.L_CL_INFO.FindData(cmbClass.SelectedValue)

        '印刷総数を取得
        Dim PRTotalCount As Integer
        PRTotalCount = 0
        ' First pass: it only counts students, so Pagesu can hold the total before any row exists.
        ' Its filter must stay identical to the second loop's, or the printed page total will not
        ' match the students actually printed.
        For Each r_Base As JD_BASE In C_CL.L_JD_BASE.LIST

            ' With SelectedJidoOnly, only the student whose JidoId equals the list box selection
            ' passes. Otherwise MeiboNo must lie in the inclusive range MinMeiboNo..MaxMeiboNo;
            ' for example, a range of 3 to 7 admits MeiboNo 3 and 7.
            If objFrm.SelectedJidoOnly = True Then
                If r_Base.JidoId = lstJido.SelectedValue Then
                    'チェックされている自動ID
                Else
                    Continue For               '印刷対象メインページ以外は印刷しない。
                End If
            Else
                If r_Base.MeiboNo >= objFrm.MinMeiboNo AndAlso r_Base.MeiboNo <= objFrm.MaxMeiboNo Then
                Else
                    Continue For
                End If
            End If

            ' Students with TenFlg = 1 are excluded from the count, just as the second loop gives
            ' them no rows. For example, with MeiboNo 3 to 7 and only student 5 flagged, the total
            ' is 4.
            If r_Base.TenFlg <> 1 Then
                PRTotalCount = PRTotalCount + 1
            End If
        Next

        '印刷項目の値設定（教科単位）
        For Each r_Base As JD_BASE In C_CL.L_JD_BASE.LIST

            ' Same selection filter as the counting pass; see above.
            If objFrm.SelectedJidoOnly = True Then
                If r_Base.JidoId = lstJido.SelectedValue Then
                    'チェックされている自動ID
                Else
                    Continue For               '印刷対象メインページ以外は印刷しない。
                End If
            Else
                If r_Base.MeiboNo >= objFrm.MinMeiboNo AndAlso r_Base.MeiboNo <= objFrm.MaxMeiboNo Then
                Else
                    Continue For
                End If
            End If

            If r_Base.TenFlg <> 1 Then
                ' One row per selected subject per student. Rows come out student-major, in LIST
                ' order and then L_Subject order, so 3 students with 2 selected subjects give 6
                ' rows, each carrying Pagesu 3.
                For k = 0 To L_Subject.Count - 1
                    ' The options form's default indexer is read with the subject code; a False
                    ' value skips that subject for every student.
                    If objFrm(L_Subject.Item(k)) = False Then
                        Continue For                '印刷対象外教科なので、印刷しない
                    End If

                    dr = dt.NewRow()

                    'レポート名
                    dr("ReportName") = objFrm.ReportName

                    'メインページ総数
                    dr("Pagesu") = PRTotalCount

                    '学期名
                    objGakki = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki)
                    ' The term record is looked up from the term scheme in G_TC.D_TC_INFO and the
                    ' current G_Gaki. It is the same for every row, though it is fetched again for
                    ' each one.
                    dr("GakkiName") = objGakki.NmGaki

                    '学年
                    dr("Gakunen") = p_class.Nen
                    'クラス
                    dr("Kumi") = p_class.Kumi
                    '出席No
                    dr("Syuseki") = r_Base.SyusekiNo
                    '氏名
                    dr("SeitoName") = String.Format("{0} 年 {1} 組 {2} 番 {3}", p_class.Nen.ToString, _
                                                                               p_class.Kumi.ToString, _
                                                                               r_Base.SyusekiNo, _
                                                                               r_Base.Name)
                    '自動ID
                    dr("JidoId") = r_Base.JidoId
                    'シート名
                    dr("SheetName") = String.Concat(r_Base.MeiboNo.ToString, r_Base.Name.Replace("?", "・").Replace("？", "・"))
                    '教科コード
                    dr("SubjectCd") = L_Subject.Item(k)
                    '教科名
                    dr("SubjectNm") = G_SY.L_SY_SUBJECT.FindData(L_Subject.Item(k)).SubjectNm

                    'ここで、観点、評価、学習のセットを、観点数だけ作っていく。
                    '観点、評価値を取得する
                    dr("Kanten1") = G_SY.L_SY_KANTEN.FindData(L_Subject.Item(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0)).KantenSeiNm
                    ' Viewpoint names use KantenSeiNm. The first three slots are fixed to the
                    ' three viewpoint constants in this order, and slot 4 carries a fixed literal
                    ' label instead of a lookup.
                    dr("Kanten2") = G_SY.L_SY_KANTEN.FindData(L_Subject.Item(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0)).KantenSeiNm
                    dr("Kanten3") = G_SY.L_SY_KANTEN.FindData(L_Subject.Item(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0)).KantenSeiNm
                    dr("Kanten4") = "総評"

                    ' j tracks the column suffix for the viewpoint loop: 1 for the first
                    ' viewpoint, 2 for the second.
                    Dim j As Integer = 1

                    ' Only the first two viewpoints are read through PickupKanten here. The third
                    ' is filled from L_JD_TOKUTEN_HOJO after this loop, and the overall result
                    ' comes from a PickupKanten call with viewpoint -1.
                    For Each l_Kan As Integer In {clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0), clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0)}
                        '総括を取得する
                        r_result = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, _
                                                                        r_Base.JidoId, _
                                                                        G_Gaki, _
                                                                        L_Subject.Item(k), _
                                                                        l_Kan, bFlg)

                        ' PrintHyoka only hides the grade column. The hidden grade is still used
                        ' below to choose the learning text.
                        If objFrm.PrintHyoka Then
                            dr("Hyoka" & j.ToString) = r_result.Hyoka
                        Else
                            dr("Hyoka" & j.ToString) = String.Empty
                        End If


                        ' A TotatuRitu of -1 is treated as "no value" and printed blank rather
                        ' than as -1.
                        If r_result.TotatuRitu <> -1 Then
                            dr("Totatsu" & j.ToString) = r_result.TotatuRitu
                        Else
                            dr("Totatsu" & j.ToString) = String.Empty
                        End If

                        'クラス平均値を設定する
                        iRet = GetAverageValue(G_Gaki, L_Subject.Item(k), l_Kan, bFlg)
                        ' An average of -1 is treated as absent. A real average prints only when
                        ' chkDisp3 is checked; otherwise the cell is blank either way.
                        If iRet <> -1 Then
                            If chkDisp3.Checked = True Then
                                dr("Average" & j.ToString) = iRet
                            Else
                                dr("Average" & j.ToString) = String.Empty
                            End If
                        Else
                            dr("Average" & j.ToString) = String.Empty
                        End If


                        '学習を取得する
                        c_kan = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, G_Gaki, L_Subject.Item(k), l_Kan, r_result.Hyoka)
                        ' The learning text is picked by term, subject, viewpoint and the grade
                        ' just read, so the same grade always yields the same sentence for that
                        ' viewpoint.
                        dr("Gakusyu" & j.ToString) = c_kan.Sindanbun

                        ' Advances the suffix so the second viewpoint writes to the *2 columns.
                        j = j + 1
                    Next

                    '特殊項目は、最後の評価と、学習だけ取得すればよい。
                    r_result = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, r_Base.JidoId, L_Subject(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0))
                    ' The third viewpoint fills only Hyoka3 and Gakusyu3. Totatsu3 and Average3
                    ' are never set and stay DBNull.
                    If objFrm.PrintHyoka Then
                        dr("Hyoka3") = r_result.Hyoka
                    Else
                        dr("Hyoka3") = String.Empty
                    End If

                    ' The learning text for the third viewpoint is chosen from the grade returned
                    ' by GetHyokaValue, whether or not that grade is printed.
                    c_kan = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, G_Gaki, L_Subject(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0), r_result.Hyoka)
                    dr("Gakusyu3") = c_kan.Sindanbun

                    '総評点数を取得する。
                    r_result = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, _
                                                                    r_Base.JidoId, _
                                                                    G_Gaki, _
                                                                    L_Subject.Item(k), -1, bFlg)
                    ' The overall grade is written even when PrintHyoka is off, unlike the
                    ' per-viewpoint grades above.
                    dr("Hyoka4") = r_result.Hyoka
                    ' The summary rate follows the same -1 means blank rule.
                    If r_result.TotatuRitu <> -1 Then
                        dr("Totatsu4") = r_result.TotatuRitu
                    Else
                        dr("Totatsu4") = String.Empty
                    End If

                    'クラス平均値を設定する
                    iRet = GetAverageValue(G_Gaki, L_Subject.Item(k), 99, bFlg)
                    ' GetAverageValue is called with 99 where the per-viewpoint calls pass a
                    ' viewpoint code, and the result goes to the summary slot. The chkDisp3 rule
                    ' still applies.
                    If iRet <> -1 Then
                        If chkDisp3.Checked = True Then
                            dr("Average4") = iRet
                        Else
                            dr("Average4") = String.Empty
                        End If
                    Else
                        dr("Average4") = String.Empty
                    End If

                    ' The summary learning text also uses 99 in the viewpoint position, keyed by
                    ' the overall grade read above.
                    c_kan = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, G_Gaki, L_Subject.Item(k), 99, r_result.Hyoka)
                    dr("Gakusyu4") = c_kan.Sindanbun

                    '担任コメント(Memo)
                    objInfo = C_CL.L_JD_INFO.FindData(G_Gaki, r_Base.JidoId)
                    ' An empty or missing memo prints a fixed placeholder label, so the memo box
                    ' is never blank. The memo belongs to the student and term, so every subject
                    ' row of that student shows the same text.
                    If String.IsNullOrEmpty(objInfo.ChartMemo) = True Then
                        dr("Memo") = "【メモ】"
                    Else
                        dr("Memo") = objInfo.ChartMemo
                    End If

                    'データセットを追加（構造体の.NETのバージョンあげたら無くなるのか）
                    dt.Rows.Add(dr)
                Next k
            End If
        Next r_Base

        ' Returns one row per printed student and selected subject; an empty table if no student
        ' passes the filter or no subject is selected.
        Return dt
    End Function
#End Region

#Region "[Function]全教科のチャートシート印刷用データセット作成（指定値ハイライト用）"
    ''' <summary>
    ''' 全教科のチャートシート印刷用データセット作成
    ''' </summary>
    ''' <param name="objFrm"></param>
    ''' <remarks></remarks>
    Private Function GetGakkiPrintDataSet(ByVal objFrm As F_WHEREKAN1, _
                                          ByVal dicData As Dictionary(Of String, DataRow)) As DataTable

        Dim bFlg As Boolean = False
        ' Same term-combo flag as the other overload; it reaches every PickupKanten and
        ' GetAverageValue call here.
        If cmbGaki.SelectedValue = 0 Then
            bFlg = True
        End If

        Dim dr As DataRow
        Dim dt As New DataTable

        Dim iRet As Integer

        Dim r_result As JD_RESULT

        Dim objInfo As JD_INFO
        Dim objGakki As SY_GAKI

        Dim p_class As CL_INFO

        Dim c_kan As TC_SINDAN_KAN

        '印字項目生成（固定項目）
        dt.Columns.Add("ReportName", Type.GetType("System.String"))
        ' The schema is identical to the other overload, so detail rows made with dt.NewRow share
        ' the header table's columns.
        dt.Columns.Add("Pagesu", Type.GetType("System.String"))

        dt.Columns.Add("GakkiName", Type.GetType("System.String"))

        dt.Columns.Add("Gakunen", Type.GetType("System.String"))
        dt.Columns.Add("Kumi", Type.GetType("System.String"))
        dt.Columns.Add("Syuseki", Type.GetType("System.String"))
        dt.Columns.Add("SeitoName", Type.GetType("System.String"))
        dt.Columns.Add("SheetName", Type.GetType("System.String"))
        dt.Columns.Add("JidoId", Type.GetType("System.String"))
        dt.Columns.Add("SubjectCd", Type.GetType("System.String"))
        dt.Columns.Add("SubjectNm", Type.GetType("System.String"))

        '可変生成
        Dim k As Integer
        ' The slot columns exist in both header and detail rows, but in this overload only the
        ' detail rows fill them.
        For k = 1 To 4
            dt.Columns.Add("Kanten" & k.ToString, Type.GetType("System.String"))
            dt.Columns.Add("Hyoka" & k.ToString, Type.GetType("System.String"))
            dt.Columns.Add("Totatsu" & k.ToString, Type.GetType("System.String"))
            dt.Columns.Add("Average" & k.ToString, Type.GetType("System.String"))
            dt.Columns.Add("Gakusyu" & k.ToString, Type.GetType("System.String"))
        Next k

        'メモを追加する。
        dt.Columns.Add("Memo", Type.GetType("System.String"))

        ' The class record supplies Nen and Kumi for the header rows.
        p_class = C_CL.L_CL_INFO.FindData(cmbClass.SelectedValue)

        '印刷総数を取得
        Dim PRTotalCount As Integer
        PRTotalCount = 0
        ' Counts printable students with the same filter as the row loop, so Pagesu equals the
        ' number of header rows added below.
        For Each r_Base As JD_BASE In C_CL.L_JD_BASE.LIST

            ' Selection filter: the chosen list box student only, or the inclusive MeiboNo range.
            If objFrm.SelectedJidoOnly = True Then
                If r_Base.JidoId = lstJido.SelectedValue Then
                    'チェックされている自動ID
                Else
                    Continue For               '印刷対象メインページ以外は印刷しない。
                End If
            Else
                If r_Base.MeiboNo >= objFrm.MinMeiboNo AndAlso r_Base.MeiboNo <= objFrm.MaxMeiboNo Then
                Else
                    Continue For
                End If
            End If

            ' Students with TenFlg = 1 are neither counted nor given rows.
            If r_Base.TenFlg <> 1 Then
                PRTotalCount = PRTotalCount + 1
            End If
        Next

        '印字項目の値設定（教科単位）
        For Each r_Base As JD_BASE In C_CL.L_JD_BASE.LIST

            ' Same filter as the counting pass; the two must stay in step.
            If objFrm.SelectedJidoOnly = True Then
                If r_Base.JidoId = lstJido.SelectedValue Then
                    'チェックされている自動ID
                Else
                    Continue For               '印刷対象メインページ以外は印刷しない。
                End If
            Else
                If r_Base.MeiboNo >= objFrm.MinMeiboNo AndAlso r_Base.MeiboNo <= objFrm.MaxMeiboNo Then
                Else
                    Continue For
                End If
            End If

            ' One header row per student goes into the returned table, and one detail row per
            ' selected subject goes into dicData.
            If r_Base.TenFlg <> 1 Then
                ' Created once per student and refilled on every subject pass. If no subject is
                ' selected, the row is still added with all columns DBNull.
                dr = dt.NewRow()

                ' drList is created but nothing is added to it or read from it.
                Dim drList As List(Of DataRow) = New List(Of DataRow)

                For k = 0 To L_Subject.Count - 1
                    ' Unselected subjects get neither header fields nor a dictionary entry.
                    If objFrm(L_Subject.Item(k)) = False Then
                        Continue For                '印刷対象外教科なので、印刷しない
                    End If


                    '教科別明細（他レポート用）
                    Dim drSub As DataRow
                    ' The detail row comes from dt.NewRow but is never added to dt. It stays
                    ' detached and reaches the caller only through dicData.
                    drSub = dt.NewRow()




                    'レポート名
                    dr("ReportName") = objFrm.ReportName

                    'メインページ総数
                    dr("Pagesu") = PRTotalCount

                    '学期名
                    objGakki = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki)
                    ' The term name comes from the term scheme and G_Gaki, the same for every row.
                    dr("GakkiName") = objGakki.NmGaki

                    '学年
                    dr("Gakunen") = p_class.Nen
                    'クラス
                    dr("Kumi") = p_class.Kumi
                    '出席No
                    dr("Syuseki") = r_Base.SyusekiNo
                    '氏名
                    dr("SeitoName") = String.Format("{0} 年 {1} 組 {2} 番 {3}", p_class.Nen.ToString, _
                                                                               p_class.Kumi.ToString, _
                                                                               r_Base.SyusekiNo, _
                                                                               r_Base.Name)
                    '自動ID
                    dr("JidoId") = r_Base.JidoId
                    'シート名
                    dr("SheetName") = String.Concat(r_Base.MeiboNo.ToString, r_Base.Name.Replace("?", "・").Replace("？", "・"))

                    '自動ID
                    drSub("JidoId") = r_Base.JidoId
                    '教科コード
                    drSub("SubjectCd") = L_Subject.Item(k)
                    '教科名
                    drSub("SubjectNm") = G_SY.L_SY_SUBJECT.FindData(L_Subject.Item(k)).SubjectNm

                    'ここで、観点、評価、学習のセットを、観点数だけ作っていく。
                    '観点、評価値を取得する
                    drSub("Kanten1") = G_SY.L_SY_KANTEN.FindData(L_Subject.Item(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0)).KantenSeiNm
                    ' Same viewpoint-name layout as the other overload: three KantenSeiNm lookups
                    ' and a fixed slot-4 label.
                    drSub("Kanten2") = G_SY.L_SY_KANTEN.FindData(L_Subject.Item(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0)).KantenSeiNm
                    drSub("Kanten3") = G_SY.L_SY_KANTEN.FindData(L_Subject.Item(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0)).KantenSeiNm
                    drSub("Kanten4") = "総評"

                    ' Column suffix for the two-viewpoint loop, 1 then 2.
                    Dim j As Integer = 1

                    ' The first two viewpoints go through PickupKanten with bFlg; the third and
                    ' the summary are handled after this loop.
                    For Each l_Kan As Integer In {clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0), clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0)}
                        '総括を取得する
                        r_result = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, _
                                                                        r_Base.JidoId, _
                                                                        G_Gaki, _
                                                                        L_Subject.Item(k), _
                                                                        l_Kan, bFlg)

                        ' The grade is hidden when PrintHyoka is off but still drives the learning
                        ' text.
                        If objFrm.PrintHyoka Then
                            drSub("Hyoka" & j.ToString) = r_result.Hyoka
                        Else
                            drSub("Hyoka" & j.ToString) = String.Empty
                        End If


                        ' A rate of -1 is printed blank.
                        If r_result.TotatuRitu <> -1 Then
                            drSub("Totatsu" & j.ToString) = r_result.TotatuRitu
                        Else
                            drSub("Totatsu" & j.ToString) = String.Empty
                        End If

                        'クラス平均値を設定する
                        iRet = GetAverageValue(G_Gaki, L_Subject.Item(k), l_Kan, bFlg)
                        ' The average shows only when it is not -1 and chkDisp3 is checked.
                        If iRet <> -1 Then
                            If chkDisp3.Checked = True Then
                                drSub("Average" & j.ToString) = iRet
                            Else
                                drSub("Average" & j.ToString) = String.Empty
                            End If
                        Else
                            drSub("Average" & j.ToString) = String.Empty
                        End If


                        '学習を取得する
                        c_kan = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, G_Gaki, L_Subject.Item(k), l_Kan, r_result.Hyoka)
                        ' The learning sentence is chosen by the grade just read.
                        drSub("Gakusyu" & j.ToString) = c_kan.Sindanbun

                        ' Moves to the *2 columns for the second viewpoint.
                        j = j + 1
                    Next

                    '特殊項目は、最後の評価と、学習だけ取得すればよい。
                    r_result = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(G_Gaki, r_Base.JidoId, L_Subject(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0))
                    ' The third viewpoint sets only Hyoka3 and Gakusyu3; its rate and average stay
                    ' DBNull.
                    If objFrm.PrintHyoka Then
                        drSub("Hyoka3") = r_result.Hyoka
                    Else
                        drSub("Hyoka3") = String.Empty
                    End If

                    ' The third viewpoint's learning text is keyed by the GetHyokaValue grade.
                    c_kan = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, G_Gaki, L_Subject(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0), r_result.Hyoka)
                    drSub("Gakusyu3") = c_kan.Sindanbun

                    '総評点数を取得する。
                    r_result = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, _
                                                                    r_Base.JidoId, _
                                                                    G_Gaki, _
                                                                    L_Subject.Item(k), -1, bFlg)
                    ' The overall grade from viewpoint -1 is always written, regardless of
                    ' PrintHyoka.
                    drSub("Hyoka4") = r_result.Hyoka
                    ' The same -1 blank rule applies to the summary rate.
                    If r_result.TotatuRitu <> -1 Then
                        drSub("Totatsu4") = r_result.TotatuRitu
                    Else
                        drSub("Totatsu4") = String.Empty
                    End If

                    'クラス平均値を設定する
                    iRet = GetAverageValue(G_Gaki, L_Subject.Item(k), 99, bFlg)
                    ' As in the other overload, 99 is passed in the viewpoint position for the
                    ' summary average, subject to the chkDisp3 switch.
                    If iRet <> -1 Then
                        If chkDisp3.Checked = True Then
                            drSub("Average4") = iRet
                        Else
                            drSub("Average4") = String.Empty
                        End If
                    Else
                        drSub("Average4") = String.Empty
                    End If

                    ' The summary learning text uses 99 with the overall grade.
                    c_kan = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, G_Gaki, L_Subject.Item(k), 99, r_result.Hyoka)
                    drSub("Gakusyu4") = c_kan.Sindanbun

                    '担任コメント(Memo)
                    objInfo = C_CL.L_JD_INFO.FindData(G_Gaki, r_Base.JidoId)
                    ' An empty memo becomes the fixed placeholder label.
                    If String.IsNullOrEmpty(objInfo.ChartMemo) = True Then
                        drSub("Memo") = "【メモ】"
                    Else
                        drSub("Memo") = objInfo.ChartMemo
                    End If

                    ' The key is JidoId, "@", and the subject's index in L_Subject, not its code;
                    ' the third subject (k = 2) of a student gives that JidoId followed by "@2".
                    ' Dictionary.Add throws on an existing key, so the caller must pass a
                    ' dictionary that holds none of these keys.
                    dicData.Add(r_Base.JidoId & "@" & k.ToString(), drSub)
                Next k

                'データセットを追加（構造体の.NETのバージョンあげたら無くなるのか）
                dt.Rows.Add(dr)
            End If
        Next r_Base

        ' Returns one header row per printed student; the matching detail rows are already in the
        ' caller's dictionary.
        Return dt
    End Function
#End Region

#Region "[Function]全教科の年間チャート印刷用データセット作成"
    ''' <summary>
    ''' 全教科の年間チャート印刷用データセット作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetNenkanPrintDataSet(ByVal objFrm As F_WHEREKAN2) As DataTable


        ' The class record supplies Nen and Kumi for every yearly row.
        Dim p_class As CL_INFO

        Dim dt As DataTable
        Dim drNew As DataRow

        ' Each value is passed as the term number to PickupKanten, GetHyokaValue, GetSindan and
        ' GetAverageValue, and also forms the second digit of the column names. Only the pass with
        ' 9 builds the Sindan text.
        Dim HyokaList() As Integer = {1, 2, 3, 9}

        Dim r_result As JD_RESULT

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim iRet As Integer

        Dim c_kan As TC_SINDAN_KAN

        dt = New DataTable


        '印字項目生成（固定項目）
        dt.Columns.Add("ReportName", Type.GetType("System.String"))      'レポート名

        ' All columns are String; integer values are converted when stored.
        dt.Columns.Add("Pagesu", Type.GetType("System.String"))

        ' Names for terms 1 to 3; the matching GakkiRNm columns hold only the first character of
        ' each name.
        dt.Columns.Add("GakkiName1", Type.GetType("System.String"))
        dt.Columns.Add("GakkiName2", Type.GetType("System.String"))
        dt.Columns.Add("GakkiName3", Type.GetType("System.String"))

        dt.Columns.Add("GakkiRNm1", Type.GetType("System.String"))
        dt.Columns.Add("GakkiRNm2", Type.GetType("System.String"))
        dt.Columns.Add("GakkiRNm3", Type.GetType("System.String"))

        dt.Columns.Add("Gakunen", Type.GetType("System.String"))
        dt.Columns.Add("Kumi", Type.GetType("System.String"))
        dt.Columns.Add("Syuseki", Type.GetType("System.String"))
        dt.Columns.Add("SeitoName", Type.GetType("System.String"))
        dt.Columns.Add("JidoId", Type.GetType("System.String"))
        dt.Columns.Add("SubjectCd", Type.GetType("System.String"))
        dt.Columns.Add("SubjectNm", Type.GetType("System.String"))
        dt.Columns.Add("SheetName", Type.GetType("System.String"))


        '可変生成
        For i = 1 To 3
            ' Column names join a viewpoint slot and a HyokaList value: viewpoint 2 for term 3 is
            ' Hyoka23, and viewpoint 3 for the pass with 9 is Hyoka39. That gives 3 × 4 × 3
            ' columns plus the three Kanten names.
            dt.Columns.Add("Kanten" & i.ToString, Type.GetType("System.String"))

            ' Uses the index j to read HyokaList. The same j is later reused as the element value
            ' of a For Each.
            For j = 0 To HyokaList.Length - 1
                dt.Columns.Add("Hyoka" & i.ToString & HyokaList(j).ToString, Type.GetType("System.String"))
                dt.Columns.Add("Totatsu" & i.ToString & HyokaList(j).ToString, Type.GetType("System.String"))
                dt.Columns.Add("Average" & i.ToString & HyokaList(j).ToString, Type.GetType("System.String"))
            Next j
        Next i

        '診断（後にセットを作る。）
        dt.Columns.Add("Sindan", Type.GetType("System.String"))

        '１クラス分処理する

        '学級情報取得
        p_class = C_CL.L_CL_INFO.FindData(cmbClass.SelectedValue)

        '印刷総数を取得
        Dim PRTotalCount As Integer
        ' Counts printable students with the same filter as the row loop, so Pagesu matches the
        ' students printed.
        PRTotalCount = 0
        For Each r_Base As JD_BASE In C_CL.L_JD_BASE.LIST

            ' Same selection rule as the term sheets: the list box student only, or the inclusive
            ' MeiboNo range.
            If objFrm.SelectedJidoOnly = True Then
                If r_Base.JidoId = lstJido.SelectedValue Then
                    'チェックされている自動ID
                Else
                    Continue For               '印刷対象メインページ以外は印刷しない。
                End If
            Else
                If r_Base.MeiboNo >= objFrm.MinMeiboNo AndAlso r_Base.MeiboNo <= objFrm.MaxMeiboNo Then
                Else
                    Continue For
                End If
            End If

            ' TenFlg = 1 excludes a student from both the count and the rows.
            If r_Base.TenFlg <> 1 Then
                PRTotalCount = PRTotalCount + 1
            End If
        Next

        ' r_result is reassigned by every lookup below before it is read.
        r_result = Nothing

        For Each r_Base As JD_BASE In C_CL.L_JD_BASE.LIST

            ' Must match the counting filter above.
            If objFrm.SelectedJidoOnly = True Then
                If r_Base.JidoId = lstJido.SelectedValue Then
                    'チェックされている自動ID
                Else
                    Continue For               '印刷対象メインページ以外は印刷しない。
                End If
            Else
                If r_Base.MeiboNo >= objFrm.MinMeiboNo AndAlso r_Base.MeiboNo <= objFrm.MaxMeiboNo Then
                Else
                    Continue For
                End If
            End If

            ' One row per selected subject per student, in LIST order and then L_Subject order.
            If r_Base.TenFlg <> 1 Then
                For k = 0 To L_Subject.Count - 1
                    ' An unselected subject produces no row for any student.
                    If objFrm(L_Subject.Item(k)) = False Then
                        Continue For                '印刷対象外教科なので、印刷しない
                    End If


                    'データ生成
                    drNew = dt.NewRow

                    'レポート名
                    drNew("ReportName") = objFrm.ReportName

                    'メインページ総数
                    drNew("Pagesu") = PRTotalCount

                    '印字項目設定
                    '学期名１，２，３
                    Dim Gakki1 As SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, 1)
                    ' Terms 1, 2 and 3 are looked up by fixed number within the current term
                    ' scheme, whatever term the combo shows.
                    Dim Gakki2 As SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, 2)
                    Dim Gakki3 As SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, 3)

                    ' The three term names are fetched again for each row but do not change
                    ' between rows.
                    drNew("GakkiName1") = Gakki1.NmGaki
                    drNew("GakkiName2") = Gakki2.NmGaki
                    drNew("GakkiName3") = Gakki3.NmGaki

                    ' An empty or missing term name leaves its GakkiRNm column DBNull; otherwise
                    ' only the first character is stored.
                    If Not String.IsNullOrEmpty(Gakki1.NmGaki) Then
                        drNew("GakkiRNm1") = Gakki1.NmGaki.Substring(0, 1)
                    End If
                    If Not String.IsNullOrEmpty(Gakki2.NmGaki) Then
                        drNew("GakkiRNm2") = Gakki2.NmGaki.Substring(0, 1)
                    End If
                    If Not String.IsNullOrEmpty(Gakki3.NmGaki) Then
                        drNew("GakkiRNm3") = Gakki3.NmGaki.Substring(0, 1)
                    End If

                    '学年
                    drNew("Gakunen") = p_class.Nen
                    'クラス
                    drNew("Kumi") = p_class.Kumi
                    '出席No
                    drNew("Syuseki") = r_Base.SyusekiNo
                    '氏名
                    drNew("SeitoName") = String.Format("{0} 年 {1} 組 {2} 番 {3}", p_class.Nen.ToString, _
                                                                               p_class.Kumi.ToString, _
                                                                               r_Base.SyusekiNo, _
                                                                               r_Base.Name)
                    '自動ID
                    drNew("JidoId") = r_Base.JidoId
                    'シート名
                    drNew("SheetName") = String.Concat(r_Base.MeiboNo.ToString, r_Base.Name.Replace("?", "・").Replace("？", "・"))

                    '教科名
                    drNew("SubjectNm") = G_SY.L_SY_SUBJECT.FindData(L_Subject.Item(k)).SubjectNm
                    '教科コード
                    drNew("SubjectCd") = L_Subject.Item(k)

                    '診断クリア
                    Dim strSindan As String = ""



                    'ここで、観点、評価、学習のセットを、観点数だけ作っていく。
                    For Each j In HyokaList

                        Dim iKan As Integer = 1

                        '総括値を取得する
                        For Each l_Kan As Integer In {clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0), clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0)}

                            '観点、評価値を取得する
                            If j = 1 Then
                                ' Names are written only on the pass with 1, since they do not
                                ' depend on the term. This sheet uses KantenNm, not the
                                ' KantenSeiNm used by the term sheets.
                                drNew("Kanten" & iKan.ToString) = G_SY.L_SY_KANTEN.FindData(L_Subject.Item(k), l_Kan).KantenNm
                            End If

                            ' This method passes False for the flag that the term sheets take from
                            ' the combo, and passes j as the term.
                            r_result = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, _
                                                                            r_Base.JidoId, _
                                                                            j, _
                                                                            L_Subject.Item(k), l_Kan, False)

                            ' Grades print unconditionally; this method has no PrintHyoka switch.
                            drNew("Hyoka" & iKan.ToString & j.ToString) = r_result.Hyoka

                            ' The same -1 means blank rule applies to each term's rate.
                            If r_result.TotatuRitu <> -1 Then
                                drNew("Totatsu" & iKan.ToString & j.ToString) = r_result.TotatuRitu
                            Else
                                drNew("Totatsu" & iKan.ToString & j.ToString) = String.Empty
                            End If

                            '学習を取得する
                            If j = 9 Then
                                c_kan = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, j, L_Subject.Item(k), l_Kan, r_result.Hyoka)

                                ' A CRLF separates entries, so the text reads viewpoint 1,
                                ' viewpoint 2, then viewpoint 3, each as the viewpoint name in
                                ' full-width angle brackets followed by its sentence.
                                If Not String.IsNullOrEmpty(strSindan) Then
                                    strSindan += vbCrLf
                                End If
                                strSindan = String.Concat(strSindan, "＜", G_SY.L_SY_KANTEN.FindData(L_Subject.Item(k), l_Kan).KantenNm, "＞", c_kan.Sindanbun)
                            End If

                            'クラス平均値を設定する
                            iRet = GetAverageValue(j, L_Subject.Item(k), l_Kan, False)
                            ' The average is printed whenever it is not -1; chkDisp3 is not
                            ' consulted here.
                            If iRet <> -1 Then
                                drNew("Average" & iKan.ToString & j.ToString) = iRet
                            Else
                                drNew("Average" & iKan.ToString & j.ToString) = String.Empty
                            End If

                            ' Moves from viewpoint slot 1 to slot 2 for the second code.
                            iKan = iKan + 1
                        Next

                        '特殊項目は、最後の評価、診断欄だけ設定を行う
                        If j = 1 Then
                            ' The third viewpoint's name is also set once, on the first pass.
                            drNew("Kanten3") = G_SY.L_SY_KANTEN.FindData(L_Subject.Item(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0)).KantenNm
                        End If
                        r_result = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(j, r_Base.JidoId, L_Subject(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0))
                        ' The third viewpoint gets only a grade per term. Its Totatsu3x and
                        ' Average3x columns are created but never filled, so they stay DBNull.
                        drNew("Hyoka3" & j.ToString) = r_result.Hyoka


                        '学習を取得する
                        If j = 9 Then
                            ' Appends the third viewpoint's sentence last, after the two from the
                            ' loop above.
                            c_kan = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, j, L_Subject.Item(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0), r_result.Hyoka)

                            If Not String.IsNullOrEmpty(strSindan) Then
                                strSindan += vbCrLf
                            End If

                            strSindan = String.Concat(strSindan, "＜", G_SY.L_SY_KANTEN.FindData(L_Subject.Item(k), clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0)).KantenNm, "＞", c_kan.Sindanbun)
                        End If


                    Next j

                    ' Holds up to three lines built during the pass with 9; it stays empty if that
                    ' pass adds nothing.
                    drNew("Sindan") = strSindan

                    'データセットを追加（構造体の.NETのバージョンあげたら無くなるのか）
                    dt.Rows.Add(drNew)
                Next k
            End If

        Next

        ' Returns one row per printed student and selected subject, or an empty table when nothing
        ' passes the filters.
        Return dt
    End Function
#End Region

End Class
