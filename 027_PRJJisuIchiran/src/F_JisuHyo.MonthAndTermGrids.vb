' Builds and fills the month and term panels of F_JisuHyo. When the term changes, the two month
' combos are refilled from the selected class row's period dates, and each valid combo change
' starts a redisplay. subSetMonthSpr and subSetGakkiSpr walk the same subject list in the same
' order and fill numbered label rows in panGlaff1 and panGlaff2. Their data comes from a
' LIST_JD_SYUUAN_PRINT built for the chosen month range or for the whole term, and SetJisuu
' formats each value. The shared _LoadFlg stops combo events raised by code from re-entering, and
' three scrollbars keep the three panels at one scroll position so their rows line up.
Imports ComDB
Imports ComClass
Imports ComControl
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports GrapeCity.ActiveReports

Partial Public Class F_JisuHyo
    Inherits ComControl.ComHimaFormB

#Region "月コンボの値が変わった時の処理"
    ''' <summary>
    ''' 月コンボの値が変わった時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            cmbToMonth.SelectedIndexChanged, cmbFromMonth.SelectedIndexChanged

        ' Code below sets SelectedIndex, which raises this event again. While _LoadFlg is set,
        ' those nested calls return at once, so only the user's change is handled and ProcSearch
        ' runs once.
        If _LoadFlg Then Exit Sub
        Try
            _LoadFlg = True
            ' setmonthcmb fills both combos with the same number of rows in the same month order,
            ' so comparing indexes compares months. For example, From 6月 (index 2) with To 5月
            ' (index 1) is rejected.
            If cmbFromMonth.SelectedIndex > cmbToMonth.SelectedIndex Then
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.警告e0007, "月の範囲")

                ' コンボでスクロールさせて画面が切り替わった場合の処理
                Dim CmbName = sender.name
                Select Case CmbName
                    Case "cmbFromMonth"
                        ' Reverting raises this event again, and the still-set flag ignores it.
                        ' Exit Sub inside the Try still runs Finally, which clears _LoadFlg, but
                        ' it skips the ProcSearch call at the end, so an undone selection causes
                        ' no redisplay.
                        cmbFromMonth.SelectedIndex = intBeforeMFSelect
                        Exit Sub
                    Case "cmbToMonth"
                        cmbToMonth.SelectedIndex = intBeforeMTSelect
                        Exit Sub
                End Select
            End If

            ' Only an accepted range gets this far, and it becomes the point to roll back to if
            ' the next change is rejected.
            Select Case sender.name
                Case "cmbFromMonth"
                    intBeforeMFSelect = cmbFromMonth.SelectedIndex
                Case "cmbToMonth"
                    intBeforeMTSelect = cmbToMonth.SelectedIndex
            End Select

            Select Case sender.name
                Case "cmbFromMonth"
                    If cmbFromMonth.SelectedIndex > cmbToMonth.SelectedIndex Then
                        cmbToMonth.SelectedIndex = cmbFromMonth.SelectedIndex
                    End If
                Case "cmbToMonth"
                    If cmbFromMonth.SelectedIndex > cmbToMonth.SelectedIndex Then
                        cmbFromMonth.SelectedIndex = cmbToMonth.SelectedIndex
                    End If
            End Select
        Catch ex As Exception
            Throw
        Finally
            _LoadFlg = False
        End Try
        ' This call sits after Finally has cleared the flag and outside the Try, so every accepted
        ' change triggers one redisplay.
        Call ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示)
    End Sub
#End Region

#Region "期が切り替わった時の処理"
    ''' <summary>
    ''' 期が切り替わった時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPostGakiChanged()
        ' Filling the combos sets their SelectedIndex, which would fire
        ' cmbMonth_SelectedIndexChanged and redisplay partway through the fill. The flag
        ' suppresses that until Finally runs.
        Try
            _LoadFlg = True

            ' The period start and end columns are read from the row of lstNenClass's DataTable at
            ' the selected index. A term value other than 1, 2 or 3 leaves the combos unchanged.
            Select Case G_Gaki
                Case 1
                    setmonthcmb(CStr(CType(lstNenClass.DataSource, DataTable).Rows(lstNenClass.SelectedIndex).Item("Period1F")), _
                                CStr(CType(lstNenClass.DataSource, DataTable).Rows(lstNenClass.SelectedIndex).Item("Period1T")))
                Case 2
                    setmonthcmb(CStr(CType(lstNenClass.DataSource, DataTable).Rows(lstNenClass.SelectedIndex).Item("Period2F")), _
                                CStr(CType(lstNenClass.DataSource, DataTable).Rows(lstNenClass.SelectedIndex).Item("Period2T")))
                Case 3
                    setmonthcmb(CStr(CType(lstNenClass.DataSource, DataTable).Rows(lstNenClass.SelectedIndex).Item("Period3F")), _
                               CStr(CType(lstNenClass.DataSource, DataTable).Rows(lstNenClass.SelectedIndex).Item("Period3T")))
            End Select

        Catch ex As Exception
            Throw
        Finally
            _LoadFlg = False
        End Try
    End Sub
#End Region

#Region "月コンボボックスのセットをする"
    ''' <summary>
    ''' 月コンボボックスのセットをする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setmonthcmb(ByVal sYMDFrom As String, ByVal sYMDTo As String)
        Dim datFrom As Date
        Dim datTo As Date
        Dim datStart As Date
        Dim datEnd As Date

        Dim dtt1 As DataTable
        Dim dtt2 As DataTable

        ' Both arguments are parsed as yyyyMMdd. The range is then widened to whole months, from
        ' the 1st of the start month to the last day of the end month.
        datFrom = clsUtil.StringToDate(sYMDFrom, "yyyyMMdd")
        datTo = clsUtil.StringToDate(sYMDTo, "yyyyMMdd")

        datStart = New Date(datFrom.Year, datFrom.Month, 1)
        datEnd = New Date(datTo.Year, datTo.Month, Date.DaysInMonth(datTo.Year, datTo.Month))

        dtt1 = New DataTable
        dtt1.Columns.Add("YMD", Type.GetType("System.String"))
        dtt1.Columns.Add("Nm", Type.GetType("System.String"))

        dtt2 = New DataTable
        dtt2.Columns.Add("YMD", Type.GetType("System.String"))
        dtt2.Columns.Add("Nm", Type.GetType("System.String"))

        Dim dttDay As DateTime = datStart

        ' This builds the From list with one row per month holding that month's first day. For
        ' example, 20240401 to 20240731 gives 20240401, 20240501, 20240601 and 20240701; Aug 1 is
        ' not before datEnd, so it is not added.
        Do While dttDay < datEnd
            Dim wk As DataRow = dtt1.NewRow()
            wk("YMD") = dttDay.ToString("yyyyMMdd")
            wk("Nm") = CStr(dttDay.Month) & "月"
            dtt1.Rows.Add(wk)

            dttDay = dttDay.AddMonths(1)
        Loop

        ' The To list starts at the last day of the first month. AddMonths on a month end can
        ' drift, for example Apr 30 becomes May 30, so each row recomputes its own month's last
        ' day. The example gives 20240430, 20240531, 20240630 and 20240731, the same count as the
        ' From list, which keeps the indexes paired.
        dttDay = New Date(datFrom.Year, datFrom.Month, DateTime.DaysInMonth(datFrom.Year, datFrom.Month))

        Do While dttDay <= datEnd
            Dim wk2 As DataRow = dtt2.NewRow()
            Dim datThisMonDay As DateTime = New DateTime(dttDay.Year, dttDay.Month, DateTime.DaysInMonth(dttDay.Year, dttDay.Month))
            wk2("YMD") = datThisMonDay.ToString("yyyyMMdd")
            wk2("Nm") = CStr(datThisMonDay.Month) & "月"
            dtt2.Rows.Add(wk2)

            dttDay = dttDay.AddMonths(1)
        Loop

        ' By default From takes the first month and To the last month, which covers the whole
        ' term. Both indexes are stored as the rollback points used by
        ' cmbMonth_SelectedIndexChanged.
        cmbFromMonth.CreateList(dtt1)
        cmbFromMonth.ValueMember = "YMD"
        cmbFromMonth.DisplayMember = "Nm"
        cmbFromMonth.SelectedIndex = 0
        intBeforeMFSelect = cmbFromMonth.SelectedIndex

        cmbToMonth.CreateList(dtt2)
        cmbToMonth.ValueMember = "YMD"
        cmbToMonth.DisplayMember = "Nm"

        cmbToMonth.SelectedIndex = dtt2.Rows.Count - 1

        intBeforeMTSelect = cmbToMonth.SelectedIndex

    End Sub
#End Region

#Region "lstNenClass描画イベント処理"
    ''' <summary>
    ''' lstNenClass描画イベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstNenClass_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lstNenClass.DrawItem
        ' 時間割陰影処理
        Try
            ' This is an owner-drawn list, and with no items there is nothing to paint.
            If lstNenClass.Items.Count = 0 Then
                Exit Sub
            End If
            ' Bound items arrive as DataRowView, and their text is taken from the HyoujiNM column.
            ' Any other item is drawn using its ToString.
            Dim DataView As DataRowView = TryCast(lstNenClass.Items(e.Index), DataRowView)
            Dim strItem As String
            If DataView IsNot Nothing Then
                strItem = DataView("HyoujiNM").ToString()
            Else
                strItem = lstNenClass.Items(e.Index).ToString()
            End If

            e.DrawBackground()

            ' Only unselected odd rows get the light stripe, so the selection highlight painted by
            ' DrawBackground stays visible, and even rows keep the default background.
            If (e.State And DrawItemState.Selected) <> DrawItemState.Selected Then
                If (e.Index Mod 2 = 1) Then
                    Using brStripe As New SolidBrush(Color.FromArgb(247, 247, 240))
                        e.Graphics.FillRectangle(brStripe, _
                                                 New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
                    End Using
                End If
            End If

            ' The text is drawn after the stripe so it sits on top. e.ForeColor already reflects
            ' whether the row is selected.
            Using brText As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString( _
                    strItem, _
                    e.Font, _
                    brText, _
                    New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, CType(e.Bounds.Height, Single)))
            End Using

            e.DrawFocusRectangle()

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' When the user moves any of the three scrollbars, its value is pushed to all three panels and
    ''' to the other two bars. Assigning a ScrollBar's Value raises ValueChanged rather than Scroll,
    ''' so these copies do not re-enter the Scroll handlers.
    ''' </summary>
    Private Sub panGlaff1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsbTime.Scroll
        Try
            panGlaff1.VerticalScroll.Value = vsbTime.Value
            panGlaff2.VerticalScroll.Value = vsbTime.Value
            panGlaff3.VerticalScroll.Value = vsbTime.Value
            vsbTime2.Value = vsbTime.Value
            vsbTime3.Value = vsbTime.Value
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The mouse wheel scrolls only the panel under the pointer. Its new position is copied to its
    ''' own bar, and then that bar's Scroll handler is reused to move the other panels and bars.
    ''' </summary>
    Private Sub panGlaff1_MouseWheel() Handles panGlaff1.MouseWheel
        vsbTime.Value = panGlaff1.VerticalScroll.Value
        panGlaff1_Scroll(vsbTime, System.EventArgs.Empty)
    End Sub
    Private Sub panGlaff2_MouseWheel() Handles panGlaff2.MouseWheel
        vsbTime2.Value = panGlaff2.VerticalScroll.Value
        panGlaff2_Scroll(vsbTime2, System.EventArgs.Empty)
    End Sub
    Private Sub panGlaff3_MouseWheel() Handles panGlaff3.MouseWheel
        vsbTime3.Value = panGlaff3.VerticalScroll.Value
        panGlaff3_Scroll(vsbTime3, System.EventArgs.Empty)
    End Sub
    Private Sub panGlaff2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsbTime2.Scroll
        Try
            panGlaff1.VerticalScroll.Value = vsbTime2.Value
            panGlaff2.VerticalScroll.Value = vsbTime2.Value
            panGlaff3.VerticalScroll.Value = vsbTime2.Value
            vsbTime.Value = vsbTime2.Value
            vsbTime3.Value = vsbTime2.Value
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub panGlaff3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsbTime3.Scroll
        Try
            panGlaff1.VerticalScroll.Value = vsbTime3.Value
            panGlaff2.VerticalScroll.Value = vsbTime3.Value
            panGlaff3.VerticalScroll.Value = vsbTime3.Value
            vsbTime.Value = vsbTime3.Value
            vsbTime2.Value = vsbTime3.Value
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Puts every panel and every bar back at the top so they start aligned.
    ''' </summary>
    Private Sub subResetScroll()
        panGlaff1.VerticalScroll.Value = 0
        panGlaff2.VerticalScroll.Value = 0
        panGlaff3.VerticalScroll.Value = 0

        vsbTime.Value = 0
        vsbTime2.Value = 0
        vsbTime3.Value = 0
    End Sub

    ''' <summary>
    ''' 月別のスプレッドを表示するルーチンです。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetMonthSpr()

        Try

            '//クラスが選択されていない場合
            If lstNenClass.SelectedIndex < 0 Then
                ' Exit Try leaves the block, and with it the method, without drawing anything.
                Exit Try
            End If

            ' SelectedValue is the yyyyMMdd string set by setmonthcmb. An empty combo leaves no
            ' range to query.
            If cmbFromMonth.SelectedValue = Nothing Or cmbToMonth.SelectedValue = Nothing Then
                Exit Sub
            End If

            ' The argument 1 selects the monthly panel; subSetGakkiSpr passes 2 for the term
            ' panel.
            Call lblAllClear(1)             '//画面クリア
            Call lblGlaffDel(1)             '//習熟度画面クリア

            ' The 40 name labels, lblsbj0 to lblsbj39, are returned to Left -1 and Width 80. The
            ' grouped-subject branch below shifts a row right by 23 and narrows it by 23, and
            ' without this reset those shifts would add up on every redisplay.
            For ii As Integer = 0 To 39
                With panGlaff1
                    .Controls("lblsbj" & CStr(ii)).Left = -1
                    .Controls("lblsbj" & CStr(ii)).Width = 80
                End With
            Next

            Dim DATA As New LIST_JD_SYUUAN_PRINT(C_CL, 1, _
                                                 cmbFromMonth.SelectedValue, _
                                                 cmbToMonth.SelectedValue, _
                                                 D_TC_PERIOD, G_Gaki)

            ' intj is the row number and the suffix of every label name in the row. Each plain
            ' subject, child subject and group total takes exactly one row.
            Dim intj As Integer = 0

            For Each c As JD_MSUBJECT In C_CL.L_JD_MSUBJECT.LIST
                If c.GetSubKamokuCount = 0 Then
                    panGlaff1.Controls("lblsbj" & CStr(intj)).Text = c.SubjectNm
                    ' Rows with KeiHyojiFlg 1 are painted red and read through FindSyukei using
                    ' the raw SubjectSeqNo. Every other row is read through FindData.
                    If c.KeiHyojiFlg <> 1 Then
                        Dim intSubjectSeqNo As Integer = 0
                        ' When WorkNen is set, the sequence number is converted with
                        ' clsUtil.科目連番変換 before the lookup; otherwise it is used as it stands.
                        If WorkNen Then
                            intSubjectSeqNo = clsUtil.科目連番変換(c.SubjectCd, c.SubjectSeqNo, c.BaseFlg)
                        Else
                            intSubjectSeqNo = c.SubjectSeqNo
                        End If
                        Dim SyuuDATA As JD_SYUUAN_PRINT = DATA.FindData(intSubjectSeqNo)

                        SetJisuu(CType(panGlaff1.Controls(strlblMonth(0) & CStr(intj)), ComHimaLabel), SyuuDATA.RHyojun)
                        SetJisuu(CType(panGlaff1.Controls(strlblMonth(1) & CStr(intj)), ComHimaLabel), SyuuDATA.RRuikei)
                        SetJisuu(CType(panGlaff1.Controls(strlblMonth(2) & CStr(intj)), ComHimaLabel), SyuuDATA.RZansu)
                        panGlaff1.Controls(strlblMonth(3) & CStr(intj)).Text = SyuuDATA.RTassei
                        subSetGlaff(1, SyuuDATA.RTasseiValue, intj, False)
                    Else
                        subPaintRed(intj)

                        Dim SyuuDATA As JD_SYUUAN_PRINT = DATA.FindSyukei(c.SubjectSeqNo)
                        SetJisuu(CType(panGlaff1.Controls(strlblMonth(0) & CStr(intj)), ComHimaLabel), SyuuDATA.RHyojun)
                        SetJisuu(CType(panGlaff1.Controls(strlblMonth(1) & CStr(intj)), ComHimaLabel), SyuuDATA.RRuikei)
                        SetJisuu(CType(panGlaff1.Controls(strlblMonth(2) & CStr(intj)), ComHimaLabel), SyuuDATA.RZansu)
                        panGlaff1.Controls(strlblMonth(3) & CStr(intj)).Text = SyuuDATA.RTassei
                        subSetGlaff(1, SyuuDATA.RTasseiValue, intj, False)
                    End If
                    intj += 1
                Else
                    Dim intSyutsuji As Integer = 0
                    Dim intRuikei As Integer = 0
                    Dim intZansu As Integer = 0
                    ' A subject with children gets one tall SkyBlue label at the left, spanning
                    ' its child rows plus the total row. For example, 3 children starting at intj
                    ' 5 give a top of -1+23*5=114 and a height of 24*4=96.
                    Dim Pan As New Label
                    With Pan
                        .Name = "lblKamoku" & intj.ToString
                        .Location = New System.Drawing.Point(-1, (-1 + (23 * intj)))
                        .Size = New System.Drawing.Size(24, (24 * (c.GetSubKamokuCount + 1)))
                        .BorderStyle = BorderStyle.FixedSingle
                        .BackColor = System.Drawing.Color.SkyBlue
                        .TextAlign = ContentAlignment.MiddleCenter
                        .Text = c.SubjectNm
                    End With
                    lstKamoku.Add(Pan)
                    panGlaff1.Controls.Add(Pan)

                    For Each item As JD_MSUBJECT In c.SubKamoku
                        With panGlaff1
                            .Controls("lblsbj" & CStr(intj)).Text = item.SubjectNm
                            ' Each child row moves right by 23 and loses 23 of width, leaving room
                            ' for the 24-wide group label at Left -1.
                            .Controls("lblsbj" & CStr(intj)).Left += 23
                            .Controls("lblsbj" & CStr(intj)).Width -= 23
                            Dim intSubjectSeqNo As Integer = 0
                            If WorkNen Then
                                intSubjectSeqNo = clsUtil.科目連番変換(item.SubjectCd, item.SubjectSeqNo, item.BaseFlg)
                            Else
                                intSubjectSeqNo = item.SubjectSeqNo
                            End If
                            Dim SyuuDATA As JD_SYUUAN_PRINT = DATA.FindData(intSubjectSeqNo)

                            SetJisuu(CType(.Controls(strlblMonth(0) & CStr(intj)), ComHimaLabel), SyuuDATA.RHyojun)
                            SetJisuu(CType(.Controls(strlblMonth(1) & CStr(intj)), ComHimaLabel), SyuuDATA.RRuikei)
                            SetJisuu(CType(.Controls(strlblMonth(2) & CStr(intj)), ComHimaLabel), SyuuDATA.RZansu)
                            .Controls(strlblMonth(3) & CStr(intj)).Text = SyuuDATA.RTassei
                            subSetGlaff(1, SyuuDATA.RTasseiValue, intj, False)
                        End With
                        intj += 1
                    Next
                    ' After the children, one more row labelled 合計 shows FindKyokaGokei for the
                    ' parent's SubjectSeqNo. In the example above the group uses rows 5 to 8, and
                    ' the next subject starts at row 9.
                    With panGlaff1
                        .Controls("lblsbj" & CStr(intj)).Text = "合計"
                        .Controls("lblsbj" & CStr(intj)).Left += 23
                        .Controls("lblsbj" & CStr(intj)).Width -= 23
                        Dim syu As JD_SYUUAN_PRINT = DATA.FindKyokaGokei(c.SubjectSeqNo)
                        SetJisuu(CType(.Controls(strlblMonth(0) & CStr(intj)), ComHimaLabel), syu.RHyojun)
                        SetJisuu(CType(.Controls(strlblMonth(1) & CStr(intj)), ComHimaLabel), syu.RRuikei)
                        SetJisuu(CType(.Controls(strlblMonth(2) & CStr(intj)), ComHimaLabel), syu.RZansu)
                        .Controls(strlblMonth(3) & CStr(intj)).Text = syu.RTassei
                        subSetGlaff(1, syu.RTasseiValue, intj, False)
                    End With
                    intj += 1
                End If

            Next

            ' The overall total fills only the three summary labels; it gets no achievement text
            ' and no graph bar.
            Dim syuudata_sougou As JD_SYUUAN_PRINT = DATA.FindAllTotal

            SetJisuu(MlblSou0, syuudata_sougou.RHyojun)
            SetJisuu(MlblSou1, syuudata_sougou.RRuikei)
            SetJisuu(MlblSou2, syuudata_sougou.RZansu)

        Catch ex As Exception
            Throw
        End Try
    End Sub

#Region "指数値をラベルのテキストに表示"
    ''' <summary>
    ''' The decimal is split by JISUU_STRING into whole and fractional parts. A value with both
    ''' shows the whole part, then the fraction on a second line. A whole-only value shows just the
    ''' number, and an empty whole part shows just the fraction. ShrinkFit is then applied with
    ''' _FontSize so the new text fits the label.
    ''' </summary>
    Private Sub SetJisuu(ByVal lbl As ComControl.ComHimaLabel, ByVal decValue As Decimal)
        Dim strSeisu As JISUU_STRING = New JISUU_STRING(decValue, JISUU_STRING.Enum算出単位.分数)

        If Not String.IsNullOrEmpty(strSeisu.Seisu) Then
            If strSeisu.Bunsu Then
                lbl.Text = strSeisu.Seisu & vbCrLf & strSeisu.Bunsi & "/" & strSeisu.Bunbo
            Else
                lbl.Text = strSeisu.Seisu
            End If
        Else
            lbl.Text = strSeisu.Bunsi & "/" & strSeisu.Bunbo
        End If
        lbl.ShrinkFit(_FontSize)
    End Sub
#End Region



    ''' <summary>
    ''' 学期別のスプレッドを表示するルーチンです。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetGakkiSpr()

        Try

            '//クラスが選択されていない場合
            If lstNenClass.SelectedIndex < 0 Then
                Exit Try
            End If

            ' Clears only panel 2; the month panel is left as it is.
            Call lblAllClear(2)             '//画面クリア
            Call lblGlaffDel(2)             '//習熟度画面クリア

            Dim strPeriodFrom As String
            Dim strPeriodTo As String

            ' The period always spans the whole current term, taken from D_TC_PERIOD. Any term
            ' value other than 1 or 2 uses the third period. Unlike the month grid, this does not
            ' depend on the month combos.
            Select Case G_Gaki
                Case 1
                    strPeriodFrom = D_TC_PERIOD.Period1F
                    strPeriodTo = D_TC_PERIOD.Period1T
                Case 2
                    strPeriodFrom = D_TC_PERIOD.Period2F
                    strPeriodTo = D_TC_PERIOD.Period2T
                Case Else
                    strPeriodFrom = D_TC_PERIOD.Period3F
                    strPeriodTo = D_TC_PERIOD.Period3T
            End Select

            Dim DATA As New LIST_JD_SYUUAN_PRINT(C_CL, 1, strPeriodFrom, strPeriodTo, D_TC_PERIOD, G_Gaki)

            Dim intj As Integer = 0
            ' The walk follows the month grid exactly, with the same intj increments, so row intj
            ' here lines up with the subject name in panGlaff1. This panel writes no names and
            ' adds no group labels, and it uses the G values instead of the R values.
            For Each c As JD_MSUBJECT In C_CL.L_JD_MSUBJECT.LIST
                If c.GetSubKamokuCount = 0 Then
                    If c.KeiHyojiFlg <> 1 Then
                        Dim intSubjectSeqNo As Integer = 0
                        If WorkNen Then
                            intSubjectSeqNo = clsUtil.科目連番変換(c.SubjectCd, c.SubjectSeqNo, c.BaseFlg)
                        Else
                            intSubjectSeqNo = c.SubjectSeqNo
                        End If

                        Dim SyuuDATA As JD_SYUUAN_PRINT = DATA.FindData(intSubjectSeqNo)

                        With panGlaff2
                            SetJisuu(CType(.Controls(strlblGakki(0) & CStr(intj)), ComHimaLabel), SyuuDATA.GHyojun)
                            SetJisuu(CType(.Controls(strlblGakki(1) & CStr(intj)), ComHimaLabel), SyuuDATA.GRuikei)
                            SetJisuu(CType(.Controls(strlblGakki(2) & CStr(intj)), ComHimaLabel), SyuuDATA.GZansu)
                            .Controls(strlblGakki(3) & CStr(intj)).Text = SyuuDATA.GTassei
                            subSetGlaff(2, SyuuDATA.GTasseiValue, intj, False)
                        End With
                    Else

                        ' Rows with KeiHyojiFlg 1 again use FindSyukei with the unconverted
                        ' SubjectSeqNo and are painted red.
                        Dim syudata_g As JD_SYUUAN_PRINT = DATA.FindSyukei(c.SubjectSeqNo)
                        subPaintRed(intj)

                        With panGlaff2
                            SetJisuu(CType(.Controls(strlblGakki(0) & CStr(intj)), ComHimaLabel), syudata_g.GHyojun)
                            SetJisuu(CType(.Controls(strlblGakki(1) & CStr(intj)), ComHimaLabel), syudata_g.GRuikei)
                            SetJisuu(CType(.Controls(strlblGakki(2) & CStr(intj)), ComHimaLabel), syudata_g.GZansu)
                            .Controls(strlblGakki(3) & CStr(intj)).Text = syudata_g.GTassei
                            subSetGlaff(2, syudata_g.GTasseiValue, intj, False)
                        End With
                    End If

                    intj += 1

                Else
                    For Each item As JD_MSUBJECT In c.SubKamoku
                        Dim intSubjectSeqNo As Integer = 0
                        If WorkNen Then
                            intSubjectSeqNo = clsUtil.科目連番変換(item.SubjectCd, item.SubjectSeqNo, item.BaseFlg)
                        Else
                            intSubjectSeqNo = item.SubjectSeqNo
                        End If
                        Dim SyuuDATA As JD_SYUUAN_PRINT = DATA.FindData(intSubjectSeqNo)

                        With panGlaff2
                            SetJisuu(CType(.Controls(strlblGakki(0) & CStr(intj)), ComHimaLabel), SyuuDATA.GHyojun)
                            SetJisuu(CType(.Controls(strlblGakki(1) & CStr(intj)), ComHimaLabel), SyuuDATA.GRuikei)
                            SetJisuu(CType(.Controls(strlblGakki(2) & CStr(intj)), ComHimaLabel), SyuuDATA.GZansu)
                            .Controls(strlblGakki(3) & CStr(intj)).Text = SyuuDATA.GTassei
                            subSetGlaff(2, SyuuDATA.GTasseiValue, intj, False)
                        End With
                        intj += 1
                    Next
                    ' The group total row follows its children, just as in the month grid.
                    With panGlaff2
                        Dim syu As JD_SYUUAN_PRINT = DATA.FindKyokaGokei(c.SubjectSeqNo)
                        SetJisuu(CType(.Controls(strlblGakki(0) & CStr(intj)), ComHimaLabel), syu.GHyojun)
                        SetJisuu(CType(.Controls(strlblGakki(1) & CStr(intj)), ComHimaLabel), syu.GRuikei)
                        SetJisuu(CType(.Controls(strlblGakki(2) & CStr(intj)), ComHimaLabel), syu.GZansu)
                        .Controls(strlblGakki(3) & CStr(intj)).Text = syu.GTassei
                        subSetGlaff(2, syu.GTasseiValue, intj, False)
                    End With
                    intj += 1
                End If

            Next

            ' Fills the term panel's three summary labels from the overall total.
            Dim syudata_sougou As JD_SYUUAN_PRINT = DATA.FindAllTotal

            SetJisuu(GlblSou0, syudata_sougou.GHyojun)
            SetJisuu(GlblSou1, syudata_sougou.GRuikei)
            SetJisuu(GlblSou2, syudata_sougou.GZansu)
        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
