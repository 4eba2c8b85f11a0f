' Builds the subject columns of two reports: the monthly unit allocation table and the
' moral-content-item table. Each is laid out as ActiveReports text boxes or written as Excel
' cells. SetKamokuInfo fills the list from subject records, optionally preceded by a 行事予定 schedule
' column, and most methods treat a row whose SeqNo1 is 0 as that schedule column rather than a
' subject. SetTangenInfo loads textbook units, SetSyuuanTangen then adds minutes per month from
' the daily plans, and SetYoteiInfo collects events for the schedule column. A SetPrintPosition
' overload must run before the matching Print overload, because Print reads the X positions and
' widths it stores.
Imports ComTeacher
Imports ComClass
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal
Imports TaldeLix

''' <summary>
''' Rows keep the order they were added in, and that order is also the left-to-right column order in
''' every layout and Excel export below.
''' </summary>
Public Class LIST_REP_KAMOKU
    Inherits List(Of REP_KAMOKU)

    Public Property PrintX1 As Single = 0 '科目名タイトルの開始位置
    Public Property PrintX2 As Single = 0 '時数タイトルの開始位置
    Public Property PrintX3 As Single = 0 '標準時数タイトルの開始位置
    Public Property PrintX4 As Single = 0  '個別データの右端の位置

    ''' <summary>
    ''' Set by the OutputExcel overloads: the first stores the 時数 and 標準時数 columns, the second the
    ''' first and last subject columns.
    ''' </summary>
    Public Property C1 As Integer = 0
    Public Property C2 As Integer = 0

    ''' <summary>
    ''' Given to a unit whose name is empty in SetSyuuanTangen; a unit with this name is then moved
    ''' to the end of its subject's unit list.
    ''' </summary>
    Private Const C_単元未設定 As String = "単元未設定"

    ''' <summary>
    ''' Rebuilds the list from scratch. lstKamoku must hold at least one element, because index 0 is
    ''' read before the loop; a Nothing there adds the schedule column first, and Nothing entries
    ''' anywhere are skipped.
    ''' </summary>
    Public Sub SetKamokuInfo(ByVal TCN As TCN, ByVal CL As CL, ByVal lstKamoku As List(Of JD_MSUBJECT))
        Clear()

        If lstKamoku(0) Is Nothing Then
            Dim KMK As New REP_KAMOKU
            KMK.KamokuNm = "行事予定"
            Add(KMK)
        End If

        Dim s1 As Integer
        Dim s2 As Integer
        For Each Kamoku As JD_MSUBJECT In lstKamoku
            If Kamoku Is Nothing Then Continue For
            ' A subject whose latest 準拠 code is "SN" gets no column at all.
            Dim lastJunkyo As JD_SYUUAN_JUNKYO = CL.L_JD_SYUUAN_JUNKYO.Pickup(Kamoku.Nen, Kamoku.SubjectCd)
            If lastJunkyo IsNot Nothing AndAlso lastJunkyo.JunkyoCd = "SN" Then Continue For

            ' SeqNo1 is used to look up textbook units and standard hours, while SeqNo2 is what
            ' daily-plan modules are matched on through FindKamoku. Both hold the same converted
            ' number except for the 副任 teacher type, where SeqNo1 is converted with flag 1 instead
            ' of BaseFlg and SeqNo2 is the raw SubjectSeqNo.
            s1 = clsUtil.科目連番変換(Kamoku.SubjectCd, Kamoku.SubjectSeqNo, Kamoku.BaseFlg)
            s2 = s1
            If G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.副任) Then
                s1 = clsUtil.科目連番変換(Kamoku.SubjectCd, Kamoku.SubjectSeqNo, 1)
                s2 = Kamoku.SubjectSeqNo
            End If

            Dim RepKamoku As New REP_KAMOKU
            RepKamoku.KMK = Kamoku

            RepKamoku.KamokuNm = Kamoku.SubjectNm
            RepKamoku.SubjectCd = Kamoku.SubjectCd
            RepKamoku.SeqNo1 = s1
            RepKamoku.SeqNo2 = s2
            ' Read with month arguments 4 and 3, where TotalJisuu passes a single month.
            RepKamoku.HyojunJisuu = CL.L_JD_JISUU.GetTukiJisuu(Kamoku.Nen, s1, 4, 3)
            RepKamoku.BaseFlg = Kamoku.BaseFlg
            '準拠
            If lastJunkyo IsNot Nothing Then
                ' When the code is missing from the master, SeiNm stays unset but Junkyo is still
                ' stored, and the moral-content Print decides from Junkyo alone whether to draw
                ' the SeiNm band.
                Dim jun As SY_SYUUAN_JUNKYO = G_SY.L_SY_SYUUAN_JUNKYO.FindData(lastJunkyo.JunkyoCd)
                RepKamoku.Junkyo = lastJunkyo.JunkyoCd
                If jun IsNot Nothing Then
                    RepKamoku.SeiNm = jun.JunkyoSeiNm
                End If
            End If

            Add(RepKamoku)
        Next
    End Sub

    ''' <summary>
    ''' Visits every day of each requested month, skips plans flagged as holidays, and credits each
    ''' module's Minutes to a unit of the subject found by SeqNo2. Coded units are credited only if
    ''' they already exist, so SetTangenInfo must run first; units without a code are grouped by
    ''' name and created here on demand.
    ''' </summary>
    Public Sub SetSyuuanTangen(ByVal TCN As TCN, ByVal CL As CL, ByVal lstMonth As List(Of Integer))
        For Each wkMonth As Integer In lstMonth
            Dim year As Integer = G_Nendo
            ' Months 1 to 3 fall in the next calendar year: with G_Nendo N, month 2 resolves to
            ' February of N+1, and DaysInMonth gives 28 or 29 for that year.
            If wkMonth <= 3 Then
                year += 1
            End If

            Dim ed As Integer = DateTime.DaysInMonth(year, wkMonth)
            For intDay As Integer = 1 To ed
                Dim dt As New DateTime(year, wkMonth, intDay)

                For Each Syuuan As JD_SYUUAN In CL.L_JD_SYUUAN.FindList(1, dt.ToString("yyyyMMdd"))
                    If Syuuan.Holiday = 1 Then Continue For

                    For Each Modules As JD_MODULE In Syuuan.Modules
                        Dim KS As REP_KAMOKU = FindKamoku(Modules.SubjectSeqNo)
                        If KS Is Nothing Then Continue For
                        ' "MI" or an empty code marks a unit outside the textbook list, so it is
                        ' matched by name alone.
                        If Modules.TangenCd = "MI" OrElse String.IsNullOrEmpty(Modules.TangenCd) Then
                            Dim strTangenNm As String = Modules.TangenNm
                            '空の場合、規定の名称にする
                            If String.IsNullOrEmpty(strTangenNm) Then
                                strTangenNm = C_単元未設定
                            End If
                            Dim TN As REP_TANGEN = KS.Find(strTangenNm)
                            If TN Is Nothing Then
                                TN = New REP_TANGEN
                                TN.TangenNm = strTangenNm
                                KS.TANGEN.Add(TN)
                            End If
                            TN.SetMonthJisuu(wkMonth, Modules.Minutes)
                        Else
                            ' Matched by code plus BunkatuNo against units loaded by
                            ' SetTangenInfo; a module for an unknown unit is dropped without
                            ' error.
                            Dim TN As REP_TANGEN = KS.Find(Modules.TangenCd, Modules.BunkatuNo)
                            If TN Is Nothing Then Continue For
                            TN.SetMonthJisuu(wkMonth, Modules.Minutes)
                        End If
                    Next
                Next
            Next
        Next
        '単元未設定を最後に移動する
        For Each K As REP_KAMOKU In Me
            Dim Mitei As REP_TANGEN = Nothing
            ' Only the first unit named 単元未設定 is moved; removing while indexing works because the
            ' loop exits right after RemoveAt.
            For intTangenIndex As Integer = 0 To K.TANGEN.Count - 1
                Dim Tn As REP_TANGEN = K.TANGEN(intTangenIndex)
                If Tn.TangenNm = C_単元未設定 Then
                    Mitei = Tn
                    K.TANGEN.RemoveAt(intTangenIndex)
                    Exit For
                End If
            Next
            If Mitei IsNot Nothing Then
                K.TANGEN.Add(Mitei)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends, without clearing, the textbook units whose SubjectSeqNo equals each subject row's
    ''' SeqNo1, so a second call duplicates them. The second loop reads TN.KYO for every unit in the
    ''' list, and units created by SetSyuuanTangen get no KYO, so this must run before it.
    ''' </summary>
    Public Sub SetTangenInfo(ByVal TCN As TCN, ByVal CL As CL)
        For Each KMK As REP_KAMOKU In Me
            If KMK.SeqNo1 = 0 Then Continue For
            For Each Tangen As TC_KYOUKASHO_TANGEN In TCN.L_TC_KYOUKASHO_TANGEN
                If Tangen.SubjectSeqNo = KMK.SeqNo1 Then
                    Dim TN As New REP_TANGEN
                    TN.KMK = KMK
                    TN.KYO = Tangen
                    TN.TangenNm = Tangen.TangenNm
                    TN.Jisuu = Tangen.Jisuu
                    TN.Jisaku = Tangen.JisakuFlg
                    KMK.TANGEN.Add(TN)
                End If
            Next

            '分類・道徳に対応
            For Each TN As REP_TANGEN In KMK.TANGEN
                ' Classification and moral-content IDs are keyed on the unit's textbook code and
                ' BunkatuNo.
                Dim L1 As List(Of Integer) = TCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.GetBunruiId(TN.KYO.KyoukashoTangenCd, TN.KYO.BunkatuNo)
                Dim L2 As List(Of Integer) = TCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.GetDotokuiId(TN.KYO.KyoukashoTangenCd, TN.KYO.BunkatuNo)
                TN.Bunrii.AddRange(L1.ToArray)
                TN.Dotoku.AddRange(L2.ToArray)
            Next
        Next
    End Sub

    Public Function FindKamoku(ByVal prmSubjectSeqNo As Integer)
        For Each S As REP_KAMOKU In Me
            If S.SeqNo2 = prmSubjectSeqNo Then
                Return S
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Fills YOTEI only for the first row with SeqNo1 of 0, then leaves through Exit Sub; with no
    ''' such row nothing happens. Every month key gets a WK_YOTEI, even one with no events, and a
    ''' day adds one item when its FIndZenko entries hold events for intNen, combined by 連結.
    ''' </summary>
    Public Sub SetYoteiInfo(ByVal TCN As TCN, ByVal prnMonth As DIC_REP_MONTH, ByVal intNen As Integer)
        For Each Ks As REP_KAMOKU In Me
            If Ks.SeqNo1 <> 0 Then
                Continue For
            End If

            Ks.YOTEI = New Dictionary(Of Integer, WK_YOTEI)

            For Each it As Integer In prnMonth.Keys
                Dim year As Integer = G_Nendo
                If it <= 3 Then
                    year += 1
                End If

                Dim ed As Integer = DateTime.DaysInMonth(year, it)
                For Day As Integer = 1 To ed
                    Dim dt As New DateTime(year, it, Day)
                    Dim Zenkos As LIST_TC_ZENKO_YOTEI = TCN.TC.L_TC_YOTEI.FIndZenko(dt)
                    Dim wk As WK_YOTEI
                    If Ks.YOTEI.ContainsKey(it) = False Then
                        wk = New WK_YOTEI
                        wk.MONTH = it
                        Ks.YOTEI.Add(it, wk)
                    Else
                        wk = Ks.YOTEI(it)
                    End If

                    If Zenkos.Count > 0 Then
                        If Zenkos.HaveYotei(intNen) Then
                            Dim Yotei As TC_YOTEI = Zenkos.連結(intNen)
                            Dim itm As New WK_YOTEI_ITEM
                            itm.Date = Yotei.datDate
                            itm.Yotei = dt.Day.ToString.PadLeft(2, " "c) & "日　" & Yotei.Yotei
                            itm.KyujitsuFlg = Yotei.KyujitsuFlg
                            wk.Add(itm)
                        End If
                    End If
                Next
            Next
            Exit Sub
        Next
    End Sub

    ''' <summary>
    ''' Same shape as the overload above, but reads one entry per day through FindData and keeps it
    ''' only when it has a TeacherId and 有効 is true.
    ''' </summary>
    Public Sub SetYoteiInfo(ByVal TCN As TCN, ByVal prnMonth As DIC_REP_MONTH)
        For Each Ks As REP_KAMOKU In Me
            If Ks.SeqNo1 <> 0 Then
                Continue For
            End If

            Ks.YOTEI = New Dictionary(Of Integer, WK_YOTEI)

            For Each it As Integer In prnMonth.Keys
                Dim year As Integer = G_Nendo
                If it <= 3 Then
                    year += 1
                End If

                Dim ed As Integer = DateTime.DaysInMonth(year, it)
                For Day As Integer = 1 To ed
                    Dim dt As New DateTime(year, it, Day)
                    Dim Yotei As TC_YOTEI = TCN.TC.L_TC_YOTEI.FindData(dt.ToString("yyyyMMdd"))
                    If String.IsNullOrEmpty(Yotei.TeacherId) Then Continue For
                    If Not Yotei.有効 Then Continue For
                    Dim wk As WK_YOTEI
                    If Ks.YOTEI.ContainsKey(it) = False Then
                        wk = New WK_YOTEI
                        wk.MONTH = it
                        Ks.YOTEI.Add(it, wk)
                    Else : wk = Ks.YOTEI(it)
                    End If
                    Dim itm As New WK_YOTEI_ITEM
                    itm.Date = Yotei.datDate
                    itm.Yotei = dt.Day.ToString.PadLeft(2, " "c) & "日　" & Yotei.Yotei
                    itm.KyujitsuFlg = Yotei.KyujitsuFlg
                    wk.Add(itm)
                Next
            Next
            Exit Sub
        Next
    End Sub

    ''' <summary>
    ''' True as soon as any row reports the ID; an empty list gives False.
    ''' </summary>
    Public Function HaveBunrui(ByVal intId As Integer) As Boolean
        For Each Kamoku As REP_KAMOKU In Me
            If Kamoku.HaveBunrui(intId) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns {actual, standard} for one month. The standard hours are keyed on SeqNo1 for every
    ''' teacher type.
    ''' </summary>
    Public Function TotalJisuu(ByVal CL As CL, ByVal intMonth As Integer) As Decimal()
        Dim p1 As Decimal = 0
        Dim p2 As Decimal = 0

        For Each Kamoku As REP_KAMOKU In Me
            ' The schedule row is skipped, so KMK.Nen is read only from subject rows, the only
            ' rows SetKamokuInfo gives a KMK.
            If Kamoku.SeqNo1 = 0 Then Continue For

            p1 += Kamoku.TangenJisuu(intMonth)
            If G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.全員) Then
                p2 += CL.L_JD_JISUU.GetTukiJisuu(Kamoku.KMK.Nen, Kamoku.SeqNo1, intMonth)
            Else
                p2 += CL.L_JD_JISUU.GetTukiJisuu(Kamoku.KMK.Nen, Kamoku.SeqNo1, intMonth)
            End If
        Next
        Return {p1, p2}
    End Function

    ''' <summary>
    ''' Only subject rows are asked, and the first one that reports overflow ends the search.
    ''' </summary>
    Public Function HaveOverFlow() As Boolean
        For Each K As REP_KAMOKU In Me
            If K.SeqNo1 = 0 Then Continue For
            If K.HaveOverFlow Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' 月別単元配当表の位置セット
    ''' </summary>
    ''' <param name="blnDotoku"></param>
    ''' <remarks></remarks>
    Public Sub SetPrintPosition(ByVal blnDotoku As Boolean)
        'もろもろ幅計算
        Dim sngW As Single = CalculateColWidth(Me, blnDotoku)

        ' Every row gets the same width sngW, placed after the month column. With 月縦月幅 10, sngW 30
        ' and three rows, PrintX is 10, 40 and 70 and PrintX2 is 100; a total width of 15 makes
        ' PrintX3 115 and PrintX4 130.
        Dim sngX As Single = NenkanSidoGlobals.P_月縦月幅
        PrintX1 = sngX
        For Each K As REP_KAMOKU In Me
            If K.SeqNo1 = 0 Then
                K.PrintW = sngW
            Else
                K.PrintW = sngW
            End If
            K.PrintX = sngX
            sngX += K.PrintW
        Next
        PrintX2 = sngX
        PrintX3 = PrintX2 + NenkanSidoConst.P_月別単元配当表合計幅
        PrintX4 = PrintX3 + NenkanSidoConst.P_月別単元配当表合計幅
    End Sub

    ''' <summary>
    ''' 月別単元配当表印字
    ''' </summary>
    ''' <param name="objForm"></param>
    ''' <param name="blnDotoku">道徳種類の可否をセット</param>
    ''' <param name="sngY"></param>
    ''' <remarks></remarks>
    Public Sub Print(ByVal objForm As GrapeCity.ActiveReports.SectionReportModel.ControlCollection, ByVal blnDotoku As Boolean, ByVal sngY As Single)

        ' Draws a header two rows of 月縦科目高さ tall from sngY. The list must not be empty, since
        ' Me(0) is read, and SetPrintPosition(blnDotoku) must have set the X positions first.
        Dim ctl3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Dim ctl1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Dim ctl2 As GrapeCity.ActiveReports.SectionReportModel.TextBox

        'ヘッダー科目
        For Each K As REP_KAMOKU In Me
            Dim sngH As Single = 0
            Dim sngW As Single = 0
            ' The schedule box spans both header rows. A subject name uses only the top row and
            ' leaves the second row to its sub-headings. Either way the box width is the sum of
            ' the three fixed sub-column widths, not PrintW.
            If K.SeqNo1 = 0 Then
                sngH = P_月縦科目高さ * 2
                sngW = P_DotokuWidth + P_TangenWidth + P_JisuuWidth
            Else
                sngH = P_月縦科目高さ
                sngW = P_DotokuWidth + P_TangenWidth + P_JisuuWidth
            End If

            ctl2 = CreateTextBox(objForm, P_月別単元配当表フォント, K.PrintX, sngY, sngW, sngH)
            ctl2.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
            ctl2.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle
            ctl2.Value = K.KamokuNm
            ctl2.BackColor = P_月など背景色
            ctl2.ShrinkToFit = True
            If K.SeqNo1 <> 0 Then
                ' The returned three boxes are the 道徳 mark, 単元 and 時 sub-headings; the mark is
                ' filled, and the dotted rule after it drawn, only when blnDotoku.
                Dim Controls As GrapeCity.ActiveReports.SectionReportModel.TextBox() = CreateTextBox(objForm, P_月別単元配当表フォント, blnDotoku, K.PrintX, sngY + P_月縦科目高さ, P_月縦科目高さ)
                Dim sngX As Single = K.PrintX
                If blnDotoku Then
                    Controls(0).Text = "◆"
                    Controls(0).ShrinkToFit = True
                    Controls(0).Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
                    Controls(0).BackColor = P_月など背景色
                    sngX = sngX + P_DotokuWidth
                    CreateLine(objForm, sngX, sngY + P_月縦科目高さ, sngX, sngY + P_月縦科目高さ * 2, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Dot)
                End If
                Controls(1).Text = "単元"
                Controls(1).ShrinkToFit = True
                Controls(1).Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
                Controls(1).BackColor = P_月など背景色
                sngX = sngX + P_TangenWidth
                CreateLine(objForm, sngX, sngY + P_月縦科目高さ, sngX, sngY + P_月縦科目高さ * 2, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Dot)
                Controls(2).Text = "時"
                Controls(2).ShrinkToFit = True
                Controls(2).Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
                Controls(2).BackColor = P_月など背景色
            End If
        Next
        '時数標準時数
        ctl3 = CreateTextBox(objForm, P_月別単元配当表フォント, PrintX2, sngY, NenkanSidoConst.P_月別単元配当表合計幅 * 2, NenkanSidoGlobals.P_月縦科目高さ)
        ' Blank top cell spanning both totals columns, above the 時数 and 標準時数 labels of the second
        ' header row.
        ctl3.Font = P_月別単元配当表フォント
        ctl3.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        ctl3.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle
        ctl3.Value = String.Empty
        ctl3.BackColor = P_月など背景色

        '時数
        ctl1 = CreateTextBox(objForm, P_月別単元配当表フォント, PrintX2, sngY + P_月縦科目高さ, NenkanSidoConst.P_月別単元配当表合計幅, P_月縦科目高さ)
        ctl1.Font = P_月別単元配当表フォント
        ctl1.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        ctl1.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle
        ctl1.Value = "時数"
        ctl1.BackColor = P_月など背景色

        '標準時数
        ctl2 = CreateTextBox(objForm, P_月別単元配当表フォント, PrintX3, sngY + P_月縦科目高さ, NenkanSidoConst.P_月別単元配当表合計幅, P_月縦科目高さ)
        ctl2.Font = P_月別単元配当表フォント
        ctl2.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        ctl2.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle
        ctl2.Value = "標準時数"
        ctl2.BackColor = P_月など背景色

        ' 罫線
        CreateLine(objForm, 0, sngY, PrintX4, sngY, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid)
        ' The middle rule must not cross the schedule column's double-height box. It starts at the
        ' second row's X, or at PrintX2 when the schedule column is the only row, and at PrintX1
        ' when there is no schedule column.
        If Me(0).SeqNo1 = 0 Then
            If Count > 1 Then
                CreateLine(objForm, Me(1).PrintX, sngY + P_月縦科目高さ, PrintX4, sngY + P_月縦科目高さ, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid)
            Else
                CreateLine(objForm, PrintX2, sngY + P_月縦科目高さ, PrintX4, sngY + P_月縦科目高さ, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid)
            End If
        Else
            CreateLine(objForm, PrintX1, sngY + P_月縦科目高さ, PrintX4, sngY + P_月縦科目高さ, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid)
        End If
        CreateLine(objForm, 0, sngY + P_月縦科目高さ * 2, PrintX4, sngY + P_月縦科目高さ * 2, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid)
    End Sub

    ''' <summary>
    ''' 道徳内容項目別月別単元配当表の位置セット
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetPrintPosition()
        '左端位置
        PrintX1 = NenkanSidoGlobals.P_道徳内容項目別項目幅
        ' A double-line gap follows the 道徳教科 row. With item width 40, column width 20, gap 2 and
        ' only the second of three rows being 道徳教科, PrintX is 40, 60 and 82 and PrintX2 is 102, so
        ' PrintX3 is 124 and PrintX4 144.
        Dim sngX As Single = PrintX1
        For Each K As REP_KAMOKU In Me
            K.PrintX = sngX
            K.PrintW = NenkanSidoGlobals.P_道徳内容項目別科目幅
            sngX = sngX + NenkanSidoGlobals.P_道徳内容項目別科目幅
            If K.SubjectCd = clsCst.C_道徳教科 Then
                sngX += NenkanSidoConst.P_２重線間隔
            End If
        Next
        '右端位置
        PrintX2 = sngX
        ' Right of PrintX2 come two more columns of the same width, set apart by the same gap.
        PrintX3 = PrintX2 + NenkanSidoGlobals.P_道徳内容項目別科目幅 + NenkanSidoConst.P_２重線間隔
        PrintX4 = PrintX3 + NenkanSidoGlobals.P_道徳内容項目別科目幅
    End Sub


    ''' <summary>
    ''' 道徳内容項目別月別単元配当表印字
    ''' </summary>
    ''' <param name="objForm"></param>
    ''' <param name="CL"></param>
    ''' <param name="sngY"></param>
    ''' <remarks></remarks>
    Public Sub Print(ByVal objForm As GrapeCity.ActiveReports.SectionReportModel.ControlCollection, ByVal CL As CL, ByVal sngY As Single)
        ' sngY2 is the bottom of the name band and sngY3 the bottom of the 準拠 band. A row with no
        ' 準拠, or with "99", gets one name box covering both bands.
        Dim sngY1 As Single = sngY
        Dim sngY2 As Single = sngY + P_道徳内容項目別科目高さ
        Dim sngY3 As Single = sngY2 + P_道徳内容項目別準拠高さ * 2
        'ヘッダー科目
        For Each K As REP_KAMOKU In Me
            Dim sngH As Single = P_道徳内容項目別科目高さ
            If String.IsNullOrEmpty(K.Junkyo) OrElse K.Junkyo = "99" Then
                '行事予定、修事欄は高さ複数
                sngH += P_道徳内容項目別準拠高さ * 2
            End If
            Dim ctl1 As GrapeCity.ActiveReports.SectionReportModel.TextBox = CreateTextBox(objForm, P_道徳内容項目別フォント, K.PrintX, sngY1, K.PrintW, sngH)
            ctl1.Text = K.KamokuNm
            ctl1.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
            ctl1.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle
            ctl1.ShrinkToFit = True
            ctl1.BackColor = P_月など背景色
            If Not String.IsNullOrEmpty(K.Junkyo) AndAlso K.Junkyo <> "99" Then
                CreateLine(objForm, K.PrintX, sngY2, K.PrintX + K.PrintW, sngY2, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Dot)

                Dim ctl2 As GrapeCity.ActiveReports.SectionReportModel.TextBox = CreateTextBox(objForm, P_道徳内容項目別フォント, K.PrintX, sngY2, K.PrintW, P_道徳内容項目別準拠高さ * 2)
                ctl2.Text = K.SeiNm
                ctl2.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
                ctl2.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle
                ctl2.ShrinkToFit = True
                ctl2.BackColor = P_月など背景色
            End If
        Next

        ' 罫線
        CreateLine(objForm, 0, sngY1, PrintX2, sngY1, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid)
        ' Both rules stop at PrintX2, the right edge of the subject columns.
        CreateLine(objForm, 0, sngY3, PrintX2, sngY3, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid)
    End Sub

    ''' <summary>
    ''' Total height is the sum of each row's PrintH.
    ''' </summary>
    Public Function GetHeight(ByVal lstMonth As List(Of Integer)) As Single
        Dim sng As Single = 0
        For Each K As REP_KAMOKU In Me
            sng = sng + K.PrintH
        Next
        Return sng
    End Function

    '2017/10/25 インターフェース追加
    Public Function TangenTotalJisuu(ByVal CL As CL, ByVal intMonth As Integer) As Object()
        ' Unlike TotalJisuu's Decimal pair, the actual hours come back as a boxed Integer and the
        ' standard hours as a boxed Decimal, so callers must unbox each as its own type.
        Dim p1 As Integer = 0
        Dim p2 As Decimal = 0

        For Each Kamoku As REP_KAMOKU In Me
            If Kamoku.SeqNo1 = 0 Then Continue For

            p1 += Kamoku.TangenJisuu(intMonth)
            p2 += CL.L_JD_JISUU.GetTukiJisuu(Kamoku.KMK.Nen, Kamoku.SeqNo1, intMonth)
        Next
        Return {p1, p2}
    End Function

    '2017/10/25 インターフェース追加
    Public Function GetMaxLines(ByVal intMonth As Integer) As Integer
        ' The schedule row's YOTEI must already be set by SetYoteiInfo. Its lines are
        ' TotalPrintLines rounded up to even (5 becomes 6), while a subject counts the units
        ' TangenInMonth returns; the largest count wins, and 0 for an empty list.
        Dim max As Integer = 0
        For Each KMK As REP_KAMOKU In Me
            If KMK.SeqNo1 = 0 Then
                If KMK.YOTEI.ContainsKey(intMonth) Then
                    Dim y As WK_YOTEI = KMK.YOTEI(intMonth)
                    Dim intYoteiLine As Integer = y.TotalPrintLines
                    If intYoteiLine Mod 2 = 1 Then intYoteiLine += 1
                    If intYoteiLine > max Then
                        max = intYoteiLine
                    End If
                End If
            Else
                Dim lstTangen As List(Of REP_TANGEN) = KMK.TangenInMonth(intMonth)
                If lstTangen.Count > max Then
                    max = lstTangen.Count
                End If
            End If
        Next
        Return max
    End Function

    ''' <summary>
    ''' Columns start at 2: the schedule row takes one column and each subject three. For rows
    ''' schedule, A and B, that gives 2, 3 to 5 and 6 to 8, so C1 is 9 and C2 is 10.
    ''' </summary>
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal blnDotoku As Boolean, ByVal sngWidth1 As Single, ByVal sngWidth2 As Single, ByVal sngWidth3 As Single, ByVal sngWidth4 As Single, ByVal intRow As Integer)
        Dim x As Integer = 2

        For Each K As REP_KAMOKU In Me
            If K.SeqNo1 = 0 Then
                xls.ColWidth(x + 0) = sngWidth2
                K.OutputExcel(xls, blnDotoku, intRow, x)
                x = x + 1
            Else
                xls.ColWidth(x + 0) = sngWidth1
                xls.ColWidth(x + 1) = sngWidth2
                xls.ColWidth(x + 2) = sngWidth3
                K.OutputExcel(xls, blnDotoku, intRow, x)
                x = x + 3
            End If
        Next

        C1 = x
        C2 = x + 1

        With xls
            .ColWidth(C1) = sngWidth4
            .ColWidth(C2) = sngWidth4
            ' The top cell over both totals columns is merged and left blank; the labels go in the
            ' row below.
            .CellMerge(intRow, C1, intRow, C2)
            .Box(intRow, C1, intRow, C2, AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
            .BackColor(intRow, C1) = P_月など背景色
            .SetValue(intRow + 1, C1, False, True, "時数")
            .HorizontalAlignment(intRow + 1, C1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Centering
            .VerticalAlignment(intRow + 1, C1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Middle
            .Box(intRow + 1, C1, AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
            .BackColor(intRow + 1, C1) = P_月など背景色
            .SetValue(intRow + 1, C2, False, True, "標準時数")
            .HorizontalAlignment(intRow + 1, C2) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Centering
            .VerticalAlignment(intRow + 1, C2) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Middle
            .Box(intRow + 1, C2, AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
            .BackColor(intRow + 1, C2) = P_月など背景色
        End With

    End Sub


    ''' <summary>
    ''' One column per row from column 2, and each row stores its column in both its own C1 and C2.
    ''' </summary>
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal CL As CL, ByVal sngWidth As Single, ByVal intRow As Integer)
        Dim x As Integer = 2

        C1 = x
        With xls
            For Each K As REP_KAMOKU In Me
                .ColWidth(x) = sngWidth
                K.C1 = x
                K.C2 = x
                K.OutputExcel(xls, CL, intRow)
                x = x + 1
            Next

            ' C2 is the last column used; the top border on intRow and the bottom border on intRow
            ' + 2 frame a header three rows deep.
            C2 = x - 1
            .Over(intRow, C1, intRow, C2, AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
            .Under(intRow + 2, C1, intRow + 2, C2, AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
        End With
    End Sub

    ''' <summary>
    ''' Like GetMaxLines, but it counts schedule items directly without rounding, skips months with
    ''' no entry, and never returns less than 3.
    ''' </summary>
    Public Function GetDataCount(ByVal intMonth As Integer) As Integer
        Dim max As Integer = 3
        For Each KMK As REP_KAMOKU In Me
            If KMK.SeqNo1 = 0 Then
                If KMK.YOTEI.ContainsKey(intMonth) = False Then Continue For
                Dim y As WK_YOTEI = KMK.YOTEI(intMonth)
                If y.Count > max Then
                    max = y.Count
                End If
            Else
                Dim lstTangen As List(Of REP_TANGEN) = KMK.TangenInMonth(intMonth)
                If lstTangen.Count > max Then
                    max = lstTangen.Count
                End If
            End If
        Next
        Return max
    End Function

End Class
