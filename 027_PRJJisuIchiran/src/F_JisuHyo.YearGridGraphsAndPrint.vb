' Fills the yearly column of the class progress screen and provides the clearing, coloring,
' bar-drawing and number-formatting helpers that its three panels share, plus the print flow.
' subSetNenSpr first clears panel 3 with lblAllClear and lblGlaffDel. It then builds the yearly
' figures for the selected class and writes one row per subject, total, sub-subject and group
' total, adding a blue bar for each row through subSetGlaff. Row labels are found by name, as a
' prefix plus the row index. Bar labels are named from strInitialName, so lblGlaffDel can find and
' dispose them before the next fill adds labels with the same names. ProcPrint takes a class range
' from F_WHERE, loads the print data and shows R_JisuIchiran in a modal viewer.
Imports ComClass

Partial Public Class F_JisuHyo
    Inherits ComControl.ComHimaFormB

#Region "Gridからでてくるやつ"

    ''' <summary>
    ''' Writes standard, cumulative, remaining and achievement values for every display row of panel
    ''' 3, drawing a bar per row; intWorkLineCount is the shared row index that each branch advances
    ''' by one per row written.
    ''' </summary>
    Private Sub subSetNenSpr()
        Try
            Dim intWorkLineCount As Integer            '行カウント
            Dim LstKamokuData As ComClass.JD_MSUBJECT
            Dim KamokuSEQ As Integer
            Dim NenKansubData As ComClass.JD_SYUUAN_PRINT
            Dim lngKei As ComClass.JD_SYUUAN_PRINT
            Dim subKamoku As ComClass.JD_MSUBJECT
            Dim KamokuSubId As Integer
            Dim SubNenkanData As ComClass.JD_SYUUAN_PRINT

            ' With no class selected the panel is left untouched, not even cleared.
            If lstNenClass.SelectedIndex < 0 Then
                Exit Sub
            End If

            ' Old bars must be removed before new ones are added, because subSetGlaff reuses the
            ' same label names for each row.
            Call lblAllClear(3)
            Call lblGlaffDel(3)
            '-------終了学期表示対応--------
            Dim p1, p2 As String '開始月・終了月(yyyyMM)
            ' A Gakisei of 1 makes the year run from the start of term 1 to the end of term 3; any
            ' other value ends it at term 2.
            If D_TC_PERIOD.Gakisei = 1 Then
                p1 = D_TC_PERIOD.Period1F
                p2 = D_TC_PERIOD.Period3T
            Else
                p1 = D_TC_PERIOD.Period1F
                p2 = D_TC_PERIOD.Period2T
            End If
            Dim NenkanPrint As New ComClass.LIST_JD_SYUUAN_PRINT(C_CL, 1, p1, p2, D_TC_PERIOD, ComShare.GL.clsGlobal.G_Gaki)
            '----------------------
            intWorkLineCount = 0

            For Each LstKamokuData In C_CL.L_JD_MSUBJECT.LIST
                If LstKamokuData.GetSubKamokuCount() = 0 Then
                    If LstKamokuData.KeiHyojiFlg <> 1 Then
                        '科目SEQを取得-----------------------
                        KamokuSEQ = 0
                        ' When WorkNen is nonzero the lookup key comes from 科目連番変換 on code,
                        ' sequence number and base flag; otherwise the stored SubjectSeqNo is used
                        ' directly.
                        If WorkNen <> 0 Then '20060305修正
                            KamokuSEQ = ComShare.clsUtil.科目連番変換(LstKamokuData.SubjectCd, LstKamokuData.SubjectSeqNo, LstKamokuData.BaseFlg)
                        Else
                            KamokuSEQ = LstKamokuData.SubjectSeqNo
                        End If

                        '------------------------------------

                        NenKansubData = NenkanPrint.FindData(KamokuSEQ)
                        '通年の出力
                        With panGlaff3
                            With .Controls
                                SetJisuu(.Item(strlblNen(0) & intWorkLineCount), NenKansubData.NHyojun)
                                SetJisuu(.Item(strlblNen(1) & intWorkLineCount), NenKansubData.NRuikei)
                                SetJisuu(.Item(strlblNen(2) & intWorkLineCount), NenKansubData.NZansu)
                                ' The achievement column shows NTassei as text, while the bar
                                ' length is taken from the numeric NTasseiValue.
                                .Item(strlblNen(3) & intWorkLineCount).Text = NenKansubData.NTassei
                                Call subSetGlaff(3, NenKansubData.NTasseiValue, intWorkLineCount, False)
                            End With
                        End With
                    Else
                        '計の出力
                        Call subPaintRed(intWorkLineCount)
                        ' A total row is painted red before it is filled; its figures come from
                        ' FindSyukei, keyed by the unconverted SubjectSeqNo.
                        lngKei = NenkanPrint.FindSyukei(LstKamokuData.SubjectSeqNo)
                        '通年の出力
                        With panGlaff3
                            With .Controls
                                SetJisuu(.Item(strlblNen(0) & intWorkLineCount), lngKei.NHyojun)
                                SetJisuu(.Item(strlblNen(1) & intWorkLineCount), lngKei.NRuikei)
                                SetJisuu(.Item(strlblNen(2) & intWorkLineCount), lngKei.NZansu)

                                .Item(strlblNen(3) & intWorkLineCount).Text = lngKei.NTassei
                                Call subSetGlaff(3, lngKei.NTasseiValue, intWorkLineCount, False)
                            End With
                        End With
                    End If
                    intWorkLineCount = intWorkLineCount + 1
                Else
                    '科目小計
                    For Each subKamoku In LstKamokuData.SubKamoku


                        '科目SEQを取得-------------------------
                        KamokuSubId = 0
                        If WorkNen <> 0 Then '20060305修正
                            ' Sub-subjects get their keys by the same WorkNen rule as plain
                            ' subjects.
                            KamokuSubId = ComShare.clsUtil.科目連番変換(subKamoku.SubjectCd, subKamoku.SubjectSeqNo, subKamoku.BaseFlg)
                        Else
                            KamokuSubId = subKamoku.SubjectSeqNo
                        End If

                        '---------------------------------------


                        SubNenkanData = NenkanPrint.FindData(KamokuSubId)
                        '通年の出力
                        With panGlaff3
                            With .Controls
                                SetJisuu(.Item(strlblNen(0) & intWorkLineCount), SubNenkanData.NHyojun)
                                SetJisuu(.Item(strlblNen(1) & intWorkLineCount), SubNenkanData.NRuikei)
                                SetJisuu(.Item(strlblNen(2) & intWorkLineCount), SubNenkanData.NZansu)

                                .Item(strlblNen(3) & intWorkLineCount).Text = SubNenkanData.NTassei
                                Call subSetGlaff(3, SubNenkanData.NTasseiValue, intWorkLineCount, False)
                            End With
                        End With
                        ' Each sub-subject takes its own row, and the group total from
                        ' FindKyokaGokei goes on the row after the last one.
                        intWorkLineCount = intWorkLineCount + 1
                    Next
                    '教科合計の出力
                    lngKei = NenkanPrint.FindKyokaGokei(LstKamokuData.SubjectSeqNo)
                    '通年の出力
                    With panGlaff3
                        With .Controls
                            SetJisuu(.Item(strlblNen(0) & intWorkLineCount), lngKei.NHyojun)
                            SetJisuu(.Item(strlblNen(1) & intWorkLineCount), lngKei.NRuikei)
                            SetJisuu(.Item(strlblNen(2) & intWorkLineCount), lngKei.NZansu)
                            .Item(strlblNen(3) & intWorkLineCount).Text = lngKei.NTassei
                            Call subSetGlaff(3, lngKei.NTasseiValue, intWorkLineCount, False)
                        End With
                    End With
                    intWorkLineCount = intWorkLineCount + 1
                End If
            Next
            '総合計の出力
            lngKei = NenkanPrint.FindAllTotal

            ' The grand total goes to fixed labels outside the row grid and gets no achievement
            ' text or bar.
            SetJisuu(NlblSou0, lngKei.NHyojun)
            SetJisuu(NlblSou1, lngKei.NRuikei)
            SetJisuu(NlblSou2, lngKei.NZansu)
        Catch ex As Exception
            ' Errors are rethrown unchanged to the caller.
            Throw
        End Try
    End Sub

#End Region

#Region "割合で出るやつ"

    '対象月　データ算出用2003/10/02
    Private Function JisuuMonth(ByVal PERIOD As ComTeacher.TC_PERIOD, ByVal CL As ComClass.CL) As ComClass.LIST_JD_SYUUAN_PRINT

        Dim StartMonsh As String         'データ取得用開始月
        Dim EndMonsh As String             'データ取得用終了月

        ' The month range comes from the two month combo boxes' SelectedValue, not from PERIOD.
        StartMonsh = cmbFromMonth.SelectedValue
        EndMonsh = cmbToMonth.SelectedValue
        Dim JisuuData As New ComClass.LIST_JD_SYUUAN_PRINT(CL, 1, StartMonsh, EndMonsh, PERIOD, ComShare.GL.clsGlobal.G_Gaki)
        Return JisuuData
    End Function

    '対象期Data算出用2003/10/02
    Private Function JisuuGaki(ByVal PERIOD As ComTeacher.TC_PERIOD, ByVal CL As ComClass.CL) As ComClass.LIST_JD_SYUUAN_PRINT

        Dim StartMonsh As String         'データ取得用開始月
        Dim EndMonsh As String             'データ取得用終了月

        '-------終了学期表示対応-----

        Select Case ComShare.GL.clsGlobal.G_Gaki
            ' G_Gaki picks the term; any value other than 1 or 2 is treated as term 3.
            Case 1
                StartMonsh = PERIOD.Period1F
                EndMonsh = PERIOD.Period1T
            Case 2
                StartMonsh = PERIOD.Period2F
                EndMonsh = PERIOD.Period2T
            Case Else
                StartMonsh = PERIOD.Period3F
                EndMonsh = PERIOD.Period3T
        End Select

        '----------------------

        Dim JisuuData As New ComClass.LIST_JD_SYUUAN_PRINT(CL, 1, StartMonsh, EndMonsh, PERIOD, ComShare.GL.clsGlobal.G_Gaki)
        Return JisuuData
    End Function

    '通年データ算出用2003/10/09
    Private Function JisuuNenkan(ByVal PERIOD As ComTeacher.TC_PERIOD, ByVal CL As ComClass.CL) As ComClass.LIST_JD_SYUUAN_PRINT

        Dim StartMonsh As String         'データ取得用開始月
        Dim EndMonsh As String             'データ取得用終了月

        '-------終了学期表示対応-----
        If D_TC_PERIOD.Gakisei = 1 Then
            ' The choice follows the form's D_TC_PERIOD.Gakisei, while the month bounds come from
            ' the PERIOD argument; this is the same range rule as subSetNenSpr.
            StartMonsh = PERIOD.Period1F
            EndMonsh = PERIOD.Period3T
        Else
            StartMonsh = PERIOD.Period1F
            EndMonsh = PERIOD.Period2T
        End If
        '----------------------

        Dim JisuuData As New ComClass.LIST_JD_SYUUAN_PRINT(CL, 1, StartMonsh, EndMonsh, PERIOD, ComShare.GL.clsGlobal.G_Gaki)
        Return JisuuData
    End Function

#End Region

#Region "ラベルリセット"

    ''' <summary>
    ''' Resets the 40 subject rows to empty black text, turns the first four month, term and year
    ''' labels of each row black, and removes the subject labels created at run time.
    ''' </summary>
    Private Sub lblsbjClear()

        Try
            '教科の初期化
            For i As Integer = 0 To 39
                With panGlaff1.Controls("lblsbj" & i)
                    .Text = ""
                    .ForeColor = Color.Black
                End With

                '月・期・年の初期化
                For j As Integer = 0 To 3
                    ' Only the color is reset here; the values in these labels are left as they
                    ' were.
                    panGlaff1.Controls(strlblMonth(j) & i).ForeColor = Color.Black
                    panGlaff2.Controls(strlblGakki(j) & i).ForeColor = Color.Black
                    panGlaff3.Controls(strlblNen(j) & i).ForeColor = Color.Black
                Next
            Next

            '科目の削除
            For i As Integer = 0 To lstKamoku.Count - 1
                ' Each dynamic label is detached from the panel before disposal, and the list is
                ' cleared so the next fill starts empty.
                panGlaff1.Controls.Remove(lstKamoku(i))
                lstKamoku(i).Dispose()
            Next
            lstKamoku.Clear()
        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region "Paint色変更"

    ''' <summary>
    ''' Marks a total row by turning its subject label and its four value labels in all three panels
    ''' red; paintRow is read but never changed.
    ''' </summary>
    Private Sub subPaintRed(ByRef paintRow As Integer)
        Try
            '指定行の文字色を赤色に変更
            panGlaff1.Controls("lblsbj" & paintRow).ForeColor = Color.Red
            '年度
            For i As Integer = 0 To 3
                panGlaff1.Controls(strlblMonth(i) & paintRow).ForeColor = Color.Red
                panGlaff2.Controls(strlblGakki(i) & paintRow).ForeColor = Color.Red
                panGlaff3.Controls(strlblNen(i) & paintRow).ForeColor = Color.Red
            Next

        Catch
            Throw
        End Try
    End Sub

#End Region

#Region "輪っかをつける"

    ''' <summary>
    ''' Adds one bar label to the chosen panel at the given row, sized by the achievement ratio;
    ''' blnDouble shifts it down and stretches the row's scale label over two rows.
    ''' </summary>
    Private Sub subSetGlaff(ByVal intlblNumber As Integer, ByVal decValue As Decimal, ByVal intHeight As Integer, ByVal blnDouble As Boolean)

        Try
            Dim intGenten As Integer            '0点ラベルX値
            Dim strLblName As String            '10点満点ラベル名
            Dim panGlaffC As Panel

            Dim width As Integer
            Dim lblGlaff As New Label

            ' Bar width is the ratio times 117 pixels, floored and capped; for example, 0.5 gives
            ' 58.
            width = SintyokuWaru(decValue, False)

            Select Case intlblNumber
                Case 1
                    panGlaffC = panGlaff1
                    ' Only panel 1 shifts its bars right by 79; in the other panels intGenten
                    ' stays 0, so bars start at x 123.
                    intGenten = 79
                    strLblName = strlblMonth(4)
                Case 2
                    panGlaffC = panGlaff2
                    strLblName = strlblGakki(4)
                Case 3
                    panGlaffC = panGlaff3
                    strLblName = strlblNen(4)
            End Select

            With lblGlaff
                ' This name is the one lblGlaffDel searches for, so both must keep the same prefix
                ' and row rule.
                .Name = strInitialName(intlblNumber - 1) & "lblglf" & intHeight
                .Size = New Size(width, 18)
                If width <> 0 Then
                    .Visible = True
                    ' Rows are 23 pixels apart; row 3 gives y = 2 + 69 = 71, and a double bar
                    ' moves to 83.
                    .Location = New Point(123 + intGenten, 2 + 23 * intHeight)
                    If blnDouble = True Then
                        .Location = New Point(.Location.X, .Location.Y + 12)
                    End If
                    .BackColor = Color.DodgerBlue
                Else
                    ' A zero-width bar is still added, but hidden, so lblGlaffDel still removes it
                    ' on the next clear.
                    .Visible = False
                End If
            End With

            With panGlaffC
                .Controls.Add(lblGlaff)
                ' The row's scale label is sent to the back so the new bar is drawn in front of
                ' it.
                .Controls(strLblName & intHeight).SendToBack()

                If blnDouble = True Then    'ブルードットが2行分か
                    ' A height of 47 spans two 23-pixel row steps, so the next row's scale label
                    ' is hidden to avoid overlap.
                    .Controls(strLblName & intHeight).Height = 47 'ダブルラベルの時には拡張する
                    .Controls(strLblName & (intHeight + 1)).Visible = False
                End If
            End With

        Catch
            Throw
        End Try

    End Sub

#End Region

#Region "ラベルAllClear"

    ''' <summary>
    ''' Empties and blackens the four value labels in each of the 40 rows of one panel; panel
    ''' numbers other than 1 to 3 do nothing.
    ''' </summary>
    Private Sub lblAllClear(ByVal intlblNumber As Integer)

        Try
            Dim ftmpArray As New ArrayList
            Dim ftmpPanel As Panel

            Select Case intlblNumber
                Case 1
                    For j As Integer = 0 To 4
                        ftmpArray.Add(strlblMonth(j))
                    Next
                    ftmpPanel = panGlaff1
                Case 2
                    For j As Integer = 0 To 4
                        ftmpArray.Add(strlblGakki(j))
                    Next
                    ftmpPanel = panGlaff2
                Case 3
                    For j As Integer = 0 To 4
                        ftmpArray.Add(strlblNen(j))
                    Next
                    ftmpPanel = panGlaff3
                Case Else
                    Exit Sub
            End Select

            For i As Integer = 0 To 39

                With ftmpPanel
                    ' The fifth prefix is the scale label behind the bars, so it is skipped here.
                    For j As Integer = 0 To ftmpArray.Count - 2  '最後の一つを省く
                        .Controls(ftmpArray.Item(j).ToString & i).Text = ""
                        .Controls(ftmpArray.Item(j).ToString & i).ForeColor = Color.Black
                    Next
                End With

            Next
        Catch
            Throw
        End Try

    End Sub

    Private Sub lblGlaffDel(ByVal intlblNumber As Integer)
        Try
            Dim ftmpPanel As Panel
            Select Case intlblNumber
                Case 1
                    ftmpPanel = panGlaff1
                Case 2
                    ftmpPanel = panGlaff2
                Case 3
                    ftmpPanel = panGlaff3
            End Select

            For i As Integer = 0 To 39
                ' The name is searched recursively across the whole form, but removal happens only
                ' from the panel chosen by intlblNumber.
                Dim ftmpctem As Control() = Me.Controls.Find(strInitialName(intlblNumber - 1) & "lblglf" & i, True)
                If ftmpctem.Length > 0 Then
                    Dim ftmpLbl As Control = ftmpPanel.Controls(strInitialName(intlblNumber - 1) & "lblglf" & i)
                    ftmpPanel.Controls.Remove(ftmpLbl)
                    If ftmpLbl IsNot Nothing Then ftmpLbl.Dispose()
                End If
            Next
        Catch
            Throw
        End Try
    End Sub

#End Region

#Region "判定・特定関数"

    ''' <summary>
    ''' Clamps negative numbers to 0 and returns others unchanged.
    ''' </summary>
    Private Function NotMainasu(ByVal intResult As Double) As Double
        If intResult < 0 Then
            Return 0
        Else
            Return intResult
        End If
    End Function

    '短縮計算
    Private Function SintyokuWaru(ByVal decTassei As Decimal, ByVal blnPrint As Boolean) As Integer
        ' Turns a ratio into a bar width: 117 pixels on screen, 100 for print; 0.5 gives 58 or 50,
        ' and any value above 1 gives the full width.
        Dim intResult As Integer = 0
        Dim intPrint As Integer = 117
        If blnPrint = True Then intPrint = 100
        If decTassei = 0 Then
            intResult = 0
        ElseIf decTassei > 1 Then
            intResult = intPrint
        Else
            intResult = Math.Floor(decTassei * intPrint)
        End If

        Return intResult
    End Function

    'Bunsuu変換
    Private Function subBunsu(ByVal intZissi As Double) As String  '実績数Double
        ' Rounding to three places first makes 2.9999 come out as the whole number "3".
        intZissi = Math.Round(intZissi, 3)
        Try
            Dim Syousu As Double = 0.00
            Dim Sintensuu As Double = 0.00
            Dim fArray As New ArrayList
            Dim ftmpResult As Integer

            '小数点
            Dim flgShousubuK As Double = Math.Floor(intZissi)
            If (intZissi - flgShousubuK) = 0 Then
                Return CStr(intZissi) & ""
            End If

            Sintensuu = Math.Floor(intZissi)
            ftmpResult = Sintensuu
            ' The integer part is padded so fractions line up: 5 gets three spaces, 12 two and 123
            ' one, and a zero integer part is dropped.
            If ftmpResult = 0 Then
                subBunsu = ""
            ElseIf ftmpResult < 10 Then
                subBunsu = ftmpResult & "   "
            ElseIf ftmpResult < 100 Then
                subBunsu = ftmpResult & "  "
            Else
                subBunsu = ftmpResult & " "
            End If

            '小数部の計算
            Syousu = intZissi - Math.Floor(intZissi)

            ' For example, 12.5 becomes "12  1/2" and 0.333 becomes "1/3"; a fraction with no
            ' match leaves only the padded integer part.
            subBunsu = subBunsu & Me.subSetBunsu(Syousu)

        Catch
            Throw
        End Try

    End Function

    Private Function subSetBunsu(ByVal Syousu As Double) As String

        ' Matches the fraction to the nearest sixth within inclusive bands; values in the gaps,
        ' such as 0.25 or 0.9, give an empty string.
        Select Case Syousu
            Case 0.15 To 0.2
                Return "1/6"
            Case 0.29 To 0.35
                Return "1/3"
            Case 0.45 To 0.55
                Return "1/2"
            Case 0.64 To 0.7
                Return "2/3"
            Case 0.8 To 0.85
                Return "5/6"
            Case Else
                Return ""
        End Select

    End Function

#End Region

    Private Sub ProcPrint()

        ' The dialog gets a copy of the class list, which the Finally block disposes even when the
        ' dialog is cancelled.
        Dim dtWork As DataTable = DirectCast(lstNenClass.DataSource, DataTable).Copy
        Dim Gakisei As Integer = dtWork.Rows(lstNenClass.SelectedIndex).Item("Gakisei")
        Dim fromID As Integer
        Dim toID As Integer
        Dim pKbn As Integer

        Try
            Using F_WHERE As New F_WHERE
                F_WHERE.dt1 = dtWork
                F_WHERE.PrintMode = True
                If F_WHERE.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                fromID = F_WHERE.FromID
                toID = F_WHERE.ToID
                pKbn = CInt(F_WHERE.SelectRptKbn)
            End Using
        Catch ex As Exception
            Throw
        Finally
            dtWork.Dispose()
        End Try

        Dim R As New R_JisuIchiran
        Try
            '選択されているクラス指定
            If pKbn = 0 Then
                ' Report kind 0 prints only the class selected in the list, whatever range the
                ' dialog returned.
                fromID = lstNenClass.SelectedIndex
                toID = lstNenClass.SelectedIndex
            End If

            Using dtMain As DataTable = GetPrintData(pKbn, fromID, toID)
                ' With no rows nothing is shown, and the Finally block still disposes the report.
                If dtMain.Rows.Count = 0 Then Exit Sub
                R.DataSource = dtMain
                ' Gakisei is read from the selected class row; 0 takes the term name for the
                ' teacher's term system, 1 takes the year-system name, and any other value leaves
                ' SetGakki unset.
                Select Case Gakisei
                    Case 0 '前期制
                        If ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei = CDbl(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.後期制)) Then
                            R.SetGakki = ComDB.DBGlobal.G_SY.L_SY_GAKI.FindData(CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.後期制)), ComShare.GL.clsGlobal.G_Gaki).NmGaki
                        Else
                            R.SetGakki = ComDB.DBGlobal.G_SY.L_SY_GAKI.FindData(CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.前期制)), ComShare.GL.clsGlobal.G_Gaki).NmGaki
                        End If
                    Case 1 '通年制
                        R.SetGakki = ComDB.DBGlobal.G_SY.L_SY_GAKI.FindData(CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.年次制)), ComShare.GL.clsGlobal.G_Gaki).NmGaki
                End Select

                R.SetFromMonth = cmbFromMonth.Text
                R.SetToMonth = cmbToMonth.Text
                R.SetNendo = ComShare.GL.clsGlobal.G_Nendo
                ' The viewer is modal, so the report is disposed only after it closes.
                Using V As New ComReport.ComViewer
                    V.Title = Me.Title & Me.SubTitle
                    V.Report = R
                    V.ShowDialog()
                End Using
            End Using
        Finally
            If R IsNot Nothing Then
                R.Dispose()
                R = Nothing
            End If
        End Try
    End Sub

    'EXCEL

    Private Sub SetJisuu(ByVal dtRow As DataRow, ByVal strName As String, ByVal decValue As Decimal)

        ' Writes a decimal into a DataRow column in fractional form using the two-part text from
        ' JISUU_STRING.
        Dim j As New ComClass.JISUU_STRING(decValue, ComClass.JISUU_STRING.Enum算出単位.分数)
        Try
            ' When both parts are present they are joined with one space; otherwise only the
            ' non-empty part is written.
            If String.IsNullOrEmpty(j.TwoLineU) = False AndAlso String.IsNullOrEmpty(j.TwoLineD) = False Then
                dtRow.Item(strName) = j.TwoLineU & " " & j.TwoLineD
            Else
                dtRow.Item(strName) = j.TwoLineU & j.TwoLineD
            End If
        Catch
            Throw
        End Try
    End Sub

End Class
