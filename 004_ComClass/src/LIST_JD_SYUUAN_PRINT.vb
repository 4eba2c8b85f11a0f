''' <summary>
''' Builds an ordered list of print rows, one per subject, with subtotal and grand-total rows mixed
''' in, from hour counts fetched through prmCL. Every constructor that takes parameters walks
''' prmCL.L_JD_MSUBJECT.LIST in order. A subject with sub-subjects emits one row per child through a
''' GetJisuu overload, then a 教科合計 row. A childless subject with KeiHyojiFlg = 1 emits a 集計行 row
''' summing the rows since the previous 集計行, and any other subject emits one GetJisuu row. The
''' overloads differ in the span they query (a day, weeks, months, a term or a year), and a 総合計 row
''' is appended last; the summing steps read from the tail of LIST, so this order must hold.
''' </summary>
Public Class LIST_JD_SYUUAN_PRINT
    Public Property LIST As List(Of JD_SYUUAN_PRINT)
    Dim _DB As ComLib.DB.clsDB = Nothing


    ''' <summary>
    ''' Leaves LIST empty with no 総合計 row, so FindAllTotal returns Nothing on an instance built this
    ''' way.
    ''' </summary>
    Public Sub New()
        Me.LIST = New List(Of JD_SYUUAN_PRINT)
    End Sub

    ''' <summary>
    ''' Weekly report: each subject row gets the week figures plus running totals and standards for
    ''' the month, the span, the term chosen by prmGaki and the year; prmYJ = 0 counts the current
    ''' week from budget figures, any other value from results.
    ''' </summary>
    Public Sub New(ByVal prmCL As CL, _
                   ByVal prmYJ As Integer, _
                   ByVal prmWeekF As String, _
                   ByVal prmWeekT As String, _
                   ByVal prmPERIOD As ComTeacher.TC_PERIOD, _
                   ByVal prmGaki As Integer)

        Me.LIST = New List(Of JD_SYUUAN_PRINT)

        For Each lp_dat In prmCL.L_JD_MSUBJECT.LIST
            ' A subject with no children becomes either a summary line or one ordinary row.
            If lp_dat.GetSubKamokuCount = 0 Then
                If lp_dat.KeiHyojiFlg = 1 Then
                    Me.AddSyukeiGyo(lp_dat)
                Else
                    Me.GetJisuu(prmCL, lp_dat, prmYJ, prmWeekF, prmWeekT, prmPERIOD, prmGaki)
                End If
            Else
                ' Children are added back to back so that AddKyokaGokei, which scans backwards
                ' from the end of LIST, meets all of them before any unrelated row.
                For Each lp_child In lp_dat.SubKamoku
                    Me.GetJisuu(prmCL, lp_child, prmYJ, prmWeekF, prmWeekT, prmPERIOD, prmGaki)
                Next
                Me.AddKyokaGokei(lp_dat.SubjectSeqNo)
            End If
        Next

        ' Must run last: it sums the plain rows already in LIST and skips both kinds of subtotal.
        Me.AddAllTotal()
    End Sub

    ''' <summary>
    ''' One-day report: each row gets only SResult, the result count for prmDate alone.
    ''' </summary>
    Public Sub New(ByVal prmCL As CL, _
                   ByVal prmDate As String)

        Me.LIST = New List(Of JD_SYUUAN_PRINT)

        For Each lp_dat In prmCL.L_JD_MSUBJECT.LIST
            If lp_dat.GetSubKamokuCount = 0 Then
                If lp_dat.KeiHyojiFlg = 1 Then
                    Me.AddSyukeiGyo(lp_dat)
                Else
                    Me.GetJisuu(prmCL, lp_dat, prmDate)
                End If
            Else
                For Each lp_child In lp_dat.SubKamoku
                    Me.GetJisuu(prmCL, lp_child, prmDate)
                Next
                Me.AddKyokaGokei(lp_dat.SubjectSeqNo)
            End If
        Next

        Me.AddAllTotal()
    End Sub

    ''' <summary>
    ''' One-month report; the calendar year of the month is derived from G_Nendo in the matching
    ''' GetJisuu.
    ''' </summary>
    Public Sub New(ByVal prmCL As CL, _
                   ByVal prmYJ As Integer, _
                   ByVal intMonth As Integer)

        Me.LIST = New List(Of JD_SYUUAN_PRINT)

        For Each lp_dat In prmCL.L_JD_MSUBJECT.LIST
            If lp_dat.GetSubKamokuCount = 0 Then
                If lp_dat.KeiHyojiFlg = 1 Then
                    Me.AddSyukeiGyo(lp_dat)
                Else
                    Me.GetJisuu(prmCL, lp_dat, intMonth)
                End If
            Else
                For Each lp_child In lp_dat.SubKamoku
                    Me.GetJisuu(prmCL, lp_child, intMonth)
                Next
                Me.AddKyokaGokei(lp_dat.SubjectSeqNo)
            End If
        Next

        Me.AddAllTotal()
    End Sub


    ''' <summary>
    ''' Month-range report from intMonth1 to intMonth2, in the April-to-March order used by the
    ''' matching GetJisuu.
    ''' </summary>
    Public Sub New(ByVal prmCL As CL, _
                   ByVal prmYJ As Integer, _
                   ByVal intMonth1 As Integer, _
                   ByVal intMonth2 As Integer)

        Me.LIST = New List(Of JD_SYUUAN_PRINT)

        For Each lp_dat In prmCL.L_JD_MSUBJECT.LIST
            If lp_dat.GetSubKamokuCount = 0 Then
                If lp_dat.KeiHyojiFlg = 1 Then
                    Me.AddSyukeiGyo(lp_dat)
                Else
                    Me.GetJisuu(prmCL, lp_dat, intMonth1, intMonth2)
                End If
            Else
                For Each lp_child In lp_dat.SubKamoku
                    Me.GetJisuu(prmCL, lp_child, intMonth1, intMonth2)
                Next
                Me.AddKyokaGokei(lp_dat.SubjectSeqNo)
            End If
        Next

        Me.AddAllTotal()
    End Sub

    ''' <summary>
    ''' Term report: term dates come from the first period record of prmTCN, and intGaki 9 spans the
    ''' whole year.
    ''' </summary>
    Public Sub New(ByVal prmTCN As ComTeacher.TCN, _
                   ByVal prmCL As CL, _
                   ByVal prmYJ As Integer, _
                   ByVal intGaki As Integer)

        Me.LIST = New List(Of JD_SYUUAN_PRINT)

        For Each lp_dat In prmCL.L_JD_MSUBJECT.LIST
            If lp_dat.GetSubKamokuCount = 0 Then
                If lp_dat.KeiHyojiFlg = 1 Then
                    Me.AddSyukeiGyo(lp_dat)
                Else
                    Me.GetJisuu(prmTCN, prmCL, lp_dat, intGaki)
                End If
            Else
                For Each lp_child In lp_dat.SubKamoku
                    Me.GetJisuu(prmTCN, prmCL, lp_child, intGaki)
                Next
                Me.AddKyokaGokei(lp_dat.SubjectSeqNo)
            End If
        Next

        Me.AddAllTotal()
    End Sub

    ''' <summary>
    ''' One-week report using the week's WeekF and WeekT as the range.
    ''' </summary>
    Public Sub New(ByVal prmCL As CL, _
               ByVal prmWeek As ComTeacher.TC_PERIOD_WEEK)

        Me.LIST = New List(Of JD_SYUUAN_PRINT)

        For Each lp_dat In prmCL.L_JD_MSUBJECT.LIST
            If lp_dat.GetSubKamokuCount = 0 Then
                If lp_dat.KeiHyojiFlg = 1 Then
                    Me.AddSyukeiGyo(lp_dat)
                Else
                    Me.GetJisuu(prmCL, lp_dat, prmWeek)
                End If
            Else
                For Each lp_child In lp_dat.SubKamoku
                    Me.GetJisuu(prmCL, lp_child, prmWeek)
                Next
                Me.AddKyokaGokei(lp_dat.SubjectSeqNo)
            End If
        Next

        Me.AddAllTotal()
    End Sub

    ''' <summary>
    ''' Multi-week report from the start of prmWeek1 to the end of prmWeek2, queried as one range.
    ''' </summary>
    Public Sub New(ByVal prmCL As CL, _
                   ByVal prmWeek1 As ComTeacher.TC_PERIOD_WEEK, _
                   ByVal prmWeek2 As ComTeacher.TC_PERIOD_WEEK)

        Me.LIST = New List(Of JD_SYUUAN_PRINT)

        For Each lp_dat In prmCL.L_JD_MSUBJECT.LIST
            If lp_dat.GetSubKamokuCount = 0 Then
                If lp_dat.KeiHyojiFlg = 1 Then
                    Me.AddSyukeiGyo(lp_dat)
                Else
                    Me.GetJisuu(prmCL, lp_dat, prmWeek1, prmWeek2)
                End If
            Else
                For Each lp_child In lp_dat.SubKamoku
                    Me.GetJisuu(prmCL, lp_child, prmWeek1, prmWeek2)
                Next
                Me.AddKyokaGokei(lp_dat.SubjectSeqNo)
            End If
        Next

        Me.AddAllTotal()
    End Sub

    ''' <summary>
    ''' Builds one fully populated row. Every query uses the number returned by 科目連番変換, and the
    ''' second argument of L_JD_SYUUAN.GetJisuu selects budget (0) or result (1) figures. Each
    ''' standard is scaled by 45, and each remaining value is standard minus running total, floored
    ''' at zero.
    ''' </summary>
    Private Sub GetJisuu(ByVal prmCL As CL, _
                         ByVal prmDAT As JD_MSUBJECT, _
                         ByVal prmYJ As Integer, _
                         ByVal prmWeekF As String, _
                         ByVal prmWeekT As String, _
                         ByVal prmPERIOD As ComTeacher.TC_PERIOD, _
                         ByVal prmGaki As Integer)

        Dim wk As New JD_SYUUAN_PRINT
        Dim wkVal As Integer
        wkVal = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        wk.SubjectSeqNo = wkVal
        wk.ParentSeqNo = prmDAT.ParentSeqNo
        wk.SubjectNm = prmDAT.PrintSubNm

        '累計
        wk.SBudget = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, wkVal, prmWeekF, prmWeekT)
        wk.SResult = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wkVal, prmWeekF, prmWeekT)

        Dim lastDate As String
        Dim StartDate As String
        Dim EndDate As String
        ' ParseExact throws unless prmWeekF is an eight-digit yyyyMMdd string, so callers must
        ' pass exactly that form.
        Dim time As DateTime = DateTime.ParseExact(prmWeekF, "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
        ' lastDate is the day before the week starts; the running totals count results up to it
        ' and then add the week itself.
        lastDate = time.AddDays(-1).ToString("yyyyMMdd")
        ' StartDate and EndDate bracket the calendar month of the week's first day as text; "31"
        ' is used for every month, so EndDate is an upper bound in yyyyMMdd form rather than a
        ' real date.
        StartDate = prmWeekF.Substring(0, 6) & "01"
        EndDate = prmWeekF.Substring(0, 6) & "31"

        ' Fixed-width yyyyMMdd strings compare in date order, so a week ending inside the month
        ' clips EndDate to the week end, while a week running into the next month keeps the month
        ' bound.
        If prmWeekT < EndDate Then
            EndDate = prmWeekT
        End If
        ' Month total = results from the 1st up to the day before the week, plus the week's part
        ' within this month, taken from budget when prmYJ is 0 and from results otherwise.
        wk.MRuikei = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wkVal, StartDate, lastDate)
        If prmYJ = 0 Then
            wk.MRuikei += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, wkVal, prmWeekF, EndDate)
        Else
            wk.MRuikei += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wkVal, prmWeekF, EndDate)
        End If

        ' The monthly standard uses the month digits of prmWeekF, so a week crossing a month
        ' boundary is measured against its first month only.
        wk.MHyojun = prmCL.L_JD_JISUU.GetTukiJisuu(prmDAT.Nen, wkVal, CInt(prmWeekF.Substring(4, 2))) * 45
        wk.MZansu = wk.MHyojun - wk.MRuikei
        If wk.MZansu < 0 Then
            wk.MZansu = 0
        End If


        ' The R fields cover the whole span prmWeekF to prmWeekT and always use results, whatever
        ' prmYJ is.
        wk.RRuikei = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wkVal, prmWeekF, prmWeekT)

        Dim d As Date = ComShare.clsUtil.StringToDate(prmWeekF, "yyyyMMdd")

        ' Adds one monthly standard per month step while d is before prmWeekT. Example: a span
        ' from the 28th of one month to the 4th of the next adds only the first month, because
        ' after one step d is the 28th of the second month, which is not before the 4th.
        Do While d < ComShare.clsUtil.StringToDate(prmWeekT, "yyyyMMdd")
            wk.RHyojun += prmCL.L_JD_JISUU.GetTukiJisuu(prmDAT.Nen, wkVal, d.Month) * 45
            d = d.AddMonths(1)
        Loop

        wk.RZansu = wk.RHyojun - wk.RRuikei
        If wk.RZansu < 0 Then
            wk.RZansu = 0
        End If

        '学期
        Select Case prmGaki
            ' prmGaki 1 and 2 pick their own term start; every other value falls back to the third
            ' term's start.
            Case 1 : StartDate = prmPERIOD.Period1F
            Case 2 : StartDate = prmPERIOD.Period2F
            Case Else : StartDate = prmPERIOD.Period3F
        End Select

        ' The term total mirrors the month total, but it reuses lastDate and adds the full week
        ' without clipping it at the month end.
        wk.GRuikei = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wkVal, StartDate, lastDate)
        If prmYJ = 0 Then
            wk.GRuikei += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, wkVal, prmWeekF, prmWeekT)
        Else
            wk.GRuikei += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wkVal, prmWeekF, prmWeekT)
        End If

        wk.GHyojun = prmCL.L_JD_JISUU.GetGakiJisuu(prmDAT.Nen, wkVal, prmGaki) * 45
        wk.GZansu = wk.GHyojun - wk.GRuikei
        If wk.GZansu < 0 Then
            wk.GZansu = 0
        End If


        '年間
        wk.NRuikei = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wkVal, prmPERIOD.Period1F, lastDate)
        ' The year total counts results from Period1F up to the day before the week, then adds the
        ' week by the same prmYJ rule.
        If prmYJ = 0 Then
            wk.NRuikei += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, wkVal, prmWeekF, prmWeekT)
        Else
            wk.NRuikei += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wkVal, prmWeekF, prmWeekT)
        End If

        ' The annual standard depends only on the subject's Nen and number, not on prmGaki or the
        ' week.
        wk.NHyojun = prmCL.L_JD_JISUU.GetNenkanJisuu(prmDAT.Nen, wkVal) * 45
        wk.NZansu = wk.NHyojun - wk.NRuikei
        If wk.NZansu < 0 Then
            wk.NZansu = 0
        End If

        ' The row is appended straight after its siblings so that the subtotal scans that follow
        ' can see it.
        Me.LIST.Add(wk)
    End Sub

    ''' <summary>
    ''' One-day row: only SResult is set, with prmDate as both ends of the range.
    ''' </summary>
    Private Sub GetJisuu(ByVal prmCL As CL, _
                         ByVal prmDAT As JD_MSUBJECT, _
                         ByVal prmDate As String)

        Dim wk As New JD_SYUUAN_PRINT
        wk.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        wk.ParentSeqNo = prmDAT.ParentSeqNo
        wk.SubjectNm = prmDAT.PrintSubNm

        '実績
        wk.SResult = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wk.SubjectSeqNo, prmDate, prmDate)

        Me.LIST.Add(wk)
    End Sub

    ''' <summary>
    ''' Single-month row. Months 1 to 3 take year G_Nendo + 1 and months 4 to 12 take G_Nendo, so
    ''' intMonth = 2 gives the range (G_Nendo + 1) &amp; "0201" to (G_Nendo + 1) &amp; "0231".
    ''' </summary>
    Private Sub GetJisuu(ByVal prmCL As CL, _
                         ByVal prmDAT As JD_MSUBJECT, _
                         ByVal intMonth As Integer)

        Dim wk As New JD_SYUUAN_PRINT
        wk.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        wk.ParentSeqNo = prmDAT.ParentSeqNo
        wk.SubjectNm = prmDAT.PrintSubNm

        Dim sDate As String = String.Empty
        Dim eDate As String = String.Empty
        If Not (intMonth > 3) Then
            sDate = (ComShare.GL.clsGlobal.G_Nendo + 1).ToString() + intMonth.ToString("00") + "01"
            eDate = (ComShare.GL.clsGlobal.G_Nendo + 1).ToString() + intMonth.ToString("00") + "31"
        Else
            sDate = ComShare.GL.clsGlobal.G_Nendo.ToString() + intMonth.ToString("00") + "01"
            eDate = ComShare.GL.clsGlobal.G_Nendo.ToString() + intMonth.ToString("00") + "31"
        End If

        '累計
        wk.SBudget = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, wk.SubjectSeqNo, sDate, eDate)
        wk.SResult = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wk.SubjectSeqNo, sDate, eDate)
        ' Only budget, result and the monthly standard are filled; running totals and remaining
        ' values are not computed for this report.
        wk.MHyojun = prmCL.L_JD_JISUU.GetTukiJisuu(prmDAT.Nen, wk.SubjectSeqNo, intMonth) * 45

        Me.LIST.Add(wk)
    End Sub

    ''' <summary>
    ''' Month-range row that adds budget, result and the standard month by month.
    ''' </summary>
    Private Sub GetJisuu(ByVal prmCL As CL, _
                         ByVal prmDAT As JD_MSUBJECT, _
                         ByVal intMonth1 As Integer, _
                         ByVal intMonth2 As Integer)
        ' Months in April-first order, so a range such as 1 to 3 comes after 12 rather than before
        ' 4.
        Dim monthAry As Integer() = {4, 5, 6, 7, 8, 9, 10, 11, 12, 1, 2, 3}
        Dim index1 As Integer = ComShare.clsUtil.IndexOf(intMonth1, monthAry)
        Dim index2 As Integer = ComShare.clsUtil.IndexOf(intMonth2, monthAry)

        Dim wk As New JD_SYUUAN_PRINT
        wk.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        wk.ParentSeqNo = prmDAT.ParentSeqNo
        wk.SubjectNm = prmDAT.PrintSubNm

        ' Example: intMonth1 = 6 and intMonth2 = 2 give indexes 2 to 10, nine months from June to
        ' February; if intMonth1 comes after intMonth2 in this order the loop does not run and
        ' only NHyojun is filled.
        For i As Integer = index1 To index2
            Dim sDate As String = String.Empty
            Dim eDate As String = String.Empty
            ' Same year rule as the single-month overload: months 1 to 3 belong to G_Nendo + 1.
            If Not (monthAry(i) > 3) Then
                sDate = (ComShare.GL.clsGlobal.G_Nendo + 1).ToString() + monthAry(i).ToString("00") + "01"
                eDate = (ComShare.GL.clsGlobal.G_Nendo + 1).ToString() + monthAry(i).ToString("00") + "31"
            Else
                sDate = ComShare.GL.clsGlobal.G_Nendo.ToString() + monthAry(i).ToString("00") + "01"
                eDate = ComShare.GL.clsGlobal.G_Nendo.ToString() + monthAry(i).ToString("00") + "31"
            End If

            '累計
            wk.SBudget += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, wk.SubjectSeqNo, sDate, eDate)
            wk.SResult += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wk.SubjectSeqNo, sDate, eDate)
            wk.MHyojun += prmCL.L_JD_JISUU.GetTukiJisuu(prmDAT.Nen, wk.SubjectSeqNo, monthAry(i)) * 45
        Next
        ' NHyojun is the full-year standard whatever months were chosen, so the partial sums can
        ' be compared with it.
        wk.NHyojun = prmCL.L_JD_JISUU.GetNenkanJisuu(prmDAT.Nen, wk.SubjectSeqNo) * 45
        Me.LIST.Add(wk)
    End Sub

    ''' <summary>
    ''' Term row; only the first record of prmTCN.L_TC_PERIOD is read, so that list must hold at
    ''' least one entry.
    ''' </summary>
    Private Sub GetJisuu(ByVal prmTCN As ComTeacher.TCN, _
                         ByVal prmCL As CL, _
                         ByVal prmDAT As JD_MSUBJECT, _
                         ByVal intGaki As Integer)

        Dim wk As New JD_SYUUAN_PRINT
        wk.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        wk.ParentSeqNo = prmDAT.ParentSeqNo
        wk.SubjectNm = prmDAT.PrintSubNm

        Dim sDate As String = String.Empty
        Dim eDate As String = String.Empty

        ' Cases 1, 2 and 3 use that term's own start and end; case 9 runs from the first term's
        ' start to the last term's end.
        Select Case intGaki
            Case 1
                sDate = prmTCN.L_TC_PERIOD.LIST(0).Period1F
                eDate = prmTCN.L_TC_PERIOD.LIST(0).Period1T
            Case 2
                sDate = prmTCN.L_TC_PERIOD.LIST(0).Period2F
                eDate = prmTCN.L_TC_PERIOD.LIST(0).Period2T
            Case 3
                sDate = prmTCN.L_TC_PERIOD.LIST(0).Period3F
                eDate = prmTCN.L_TC_PERIOD.LIST(0).Period3T
            Case 9
                ' Gakisei = 1 makes the year end at Period3T; any other value ends it at Period2T.
                If prmTCN.L_TC_PERIOD.LIST(0).Gakisei = 1 Then
                    sDate = prmTCN.L_TC_PERIOD.LIST(0).Period1F
                    eDate = prmTCN.L_TC_PERIOD.LIST(0).Period3T
                Else
                    sDate = prmTCN.L_TC_PERIOD.LIST(0).Period1F
                    eDate = prmTCN.L_TC_PERIOD.LIST(0).Period2T
                End If
        End Select

        '累計
        wk.SBudget += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, wk.SubjectSeqNo, sDate, eDate)
        wk.SResult += prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wk.SubjectSeqNo, sDate, eDate)
        ' GHyojun is looked up with intGaki itself, 9 included, so the term-standard lookup
        ' receives that value unchanged.
        wk.GHyojun += prmCL.L_JD_JISUU.GetGakiJisuu(prmDAT.Nen, wk.SubjectSeqNo, intGaki) * 45

        wk.NHyojun = prmCL.L_JD_JISUU.GetNenkanJisuu(prmDAT.Nen, wk.SubjectSeqNo) * 45
        Me.LIST.Add(wk)
    End Sub

    ''' <summary>
    ''' One-week row with budget and result for WeekF through WeekT.
    ''' </summary>
    Private Sub GetJisuu(ByVal prmCL As CL, _
                         ByVal prmDAT As JD_MSUBJECT, _
                         ByVal prmWeek As ComTeacher.TC_PERIOD_WEEK)

        Dim wk As New JD_SYUUAN_PRINT
        wk.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        wk.ParentSeqNo = prmDAT.ParentSeqNo
        wk.SubjectNm = prmDAT.PrintSubNm

        '実績
        wk.SBudget = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, wk.SubjectSeqNo, prmWeek.WeekF, prmWeek.WeekT)
        wk.SResult = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wk.SubjectSeqNo, prmWeek.WeekF, prmWeek.WeekT)

        Me.LIST.Add(wk)
    End Sub

    ''' <summary>
    ''' Combined-week row: one query per figure from prmWeek1.WeekF to prmWeek2.WeekT.
    ''' </summary>
    Private Sub GetJisuu(ByVal prmCL As CL, _
                         ByVal prmDAT As JD_MSUBJECT, _
                         ByVal prmWeek1 As ComTeacher.TC_PERIOD_WEEK, _
                         ByVal prmWeek2 As ComTeacher.TC_PERIOD_WEEK)

        Dim wk As New JD_SYUUAN_PRINT
        wk.SubjectSeqNo = ComShare.clsUtil.科目連番変換(prmDAT.SubjectCd, prmDAT.SubjectSeqNo, prmDAT.BaseFlg)
        wk.ParentSeqNo = prmDAT.ParentSeqNo
        wk.SubjectNm = prmDAT.PrintSubNm

        '実績
        wk.SBudget = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 0, wk.SubjectSeqNo, prmWeek1.WeekF, prmWeek2.WeekT)
        wk.SResult = prmCL.L_JD_SYUUAN.GetJisuu(prmCL, 1, wk.SubjectSeqNo, prmWeek1.WeekF, prmWeek2.WeekT)

        Me.LIST.Add(wk)
    End Sub

    ''' <summary>
    ''' Appends a 集計行 row holding the master's own unconverted SubjectSeqNo, summing every row back
    ''' to the previous 集計行.
    ''' </summary>
    Private Sub AddSyukeiGyo(ByVal prmDAT As JD_MSUBJECT)
        Dim wk As New JD_SYUUAN_PRINT
        wk.SubjectSeqNo = prmDAT.SubjectSeqNo
        wk.SubjectNm = prmDAT.PrintSubNm
        wk.行種別 = JD_SYUUAN_PRINT.Enum行種別.集計行

        ' Walks backwards so the scan stops at the nearest earlier 集計行; 教科合計 rows are skipped, but
        ' the child rows before them are counted, so each subject is counted once.
        For i As Integer = Me.LIST.Count - 1 To 0 Step -1
            With Me.LIST(i)
                If .行種別 = JD_SYUUAN_PRINT.Enum行種別.集計行 Then
                    Exit For
                ElseIf .行種別 = JD_SYUUAN_PRINT.Enum行種別.教科合計 Then
                Else
                    wk.SBudget += .SBudget
                    wk.SResult += .SResult
                    wk.MRuikei += .MRuikei
                    wk.MHyojun += .MHyojun
                    wk.MZansu += .MZansu
                    wk.GRuikei += .GRuikei
                    wk.GHyojun += .GHyojun
                    wk.GZansu += .GZansu
                    wk.NRuikei += .NRuikei
                    wk.NHyojun += .NHyojun
                    wk.NZansu += .NZansu
                    wk.RRuikei += .RRuikei
                    wk.RHyojun += .RHyojun
                    wk.RZansu += .RZansu
                End If
            End With
        Next

        Me.LIST.Add(wk)
    End Sub

    ''' <summary>
    ''' Appends a 教科合計 row whose SubjectSeqNo is the parent's number, summing the trailing run of
    ''' rows whose ParentSeqNo matches.
    ''' </summary>
    Private Sub AddKyokaGokei(ByVal prmParentSeqNo As Integer)
        Dim wk As New JD_SYUUAN_PRINT
        wk.SubjectSeqNo = prmParentSeqNo
        wk.SubjectNm = "合計"
        wk.行種別 = JD_SYUUAN_PRINT.Enum行種別.教科合計

        ' Stops at the first non-matching row from the end, so only the children just added are
        ' included; the new total row is not in LIST yet.
        For i As Integer = Me.LIST.Count - 1 To 0 Step -1
            With Me.LIST(i)
                If .ParentSeqNo = prmParentSeqNo Then
                    wk.SBudget += .SBudget
                    wk.SResult += .SResult
                    wk.MRuikei += .MRuikei
                    wk.MHyojun += .MHyojun
                    wk.MZansu += .MZansu
                    wk.GRuikei += .GRuikei
                    wk.GHyojun += .GHyojun
                    wk.GZansu += .GZansu
                    wk.NRuikei += .NRuikei
                    wk.NHyojun += .NHyojun
                    wk.NZansu += .NZansu
                    wk.RRuikei += .RRuikei
                    wk.RHyojun += .RHyojun
                    wk.RZansu += .RZansu
                Else
                    Exit For
                End If
            End With
        Next

        Me.LIST.Add(wk)
    End Sub

    ''' <summary>
    ''' Appends the 総合計 row, summing every row that is neither 集計行 nor 教科合計 so that no subtotal is
    ''' counted twice.
    ''' </summary>
    Private Sub AddAllTotal()
        Dim wk As New JD_SYUUAN_PRINT
        wk.行種別 = JD_SYUUAN_PRINT.Enum行種別.総合計

        For i As Integer = 0 To Me.LIST.Count - 1
            With Me.LIST(i)
                If .行種別 = JD_SYUUAN_PRINT.Enum行種別.集計行 OrElse .行種別 = JD_SYUUAN_PRINT.Enum行種別.教科合計 Then
                Else
                    wk.SBudget += .SBudget
                    wk.SResult += .SResult
                    wk.MRuikei += .MRuikei
                    wk.MHyojun += .MHyojun
                    wk.MZansu += .MZansu
                    wk.GRuikei += .GRuikei
                    wk.GHyojun += .GHyojun
                    wk.GZansu += .GZansu
                    wk.NRuikei += .NRuikei
                    wk.NHyojun += .NHyojun
                    wk.NZansu += .NZansu
                    wk.RRuikei += .RRuikei
                    wk.RHyojun += .RHyojun
                    wk.RZansu += .RZansu
                End If
            End With
        Next

        Me.LIST.Add(wk)
    End Sub

    ''' <summary>
    ''' Returns the first 総合計 row, or Nothing when none was added.
    ''' </summary>
    Public Function FindAllTotal() As JD_SYUUAN_PRINT
        For i As Integer = 0 To Me.LIST.Count - 1
            Dim wkDat As JD_SYUUAN_PRINT = Me.LIST(i)
            If wkDat.行種別 = JD_SYUUAN_PRINT.Enum行種別.総合計 Then
                Return wkDat
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Matches only rows whose 行種別 is 科目, comparing SubjectSeqNo; GetJisuu stores the number
    ''' converted by 科目連番変換 there, so that converted value is the one to pass.
    ''' </summary>
    Public Function FindData(ByVal prmSubjectSeqNo As Integer) As JD_SYUUAN_PRINT
        For Each lp_dat In Me.LIST
            If lp_dat.行種別 = JD_SYUUAN_PRINT.Enum行種別.科目 AndAlso lp_dat.SubjectSeqNo = prmSubjectSeqNo Then
                Return lp_dat
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' A 教科合計 row carries the parent subject's SubjectSeqNo as passed to AddKyokaGokei.
    ''' </summary>
    Public Function FindKyokaGokei(ByVal prmSubjectSeqNo As Integer) As JD_SYUUAN_PRINT
        For Each lp_dat In Me.LIST
            If lp_dat.行種別 = JD_SYUUAN_PRINT.Enum行種別.教科合計 AndAlso lp_dat.SubjectSeqNo = prmSubjectSeqNo Then
                Return lp_dat
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' A 集計行 row carries the master subject's raw SubjectSeqNo, not the converted number.
    ''' </summary>
    Public Function FindSyukei(ByVal prmSubjectSeqNo As Integer) As JD_SYUUAN_PRINT
        For Each lp_dat In Me.LIST
            If lp_dat.行種別 = JD_SYUUAN_PRINT.Enum行種別.集計行 AndAlso lp_dat.SubjectSeqNo = prmSubjectSeqNo Then
                Return lp_dat
            End If
        Next

        Return Nothing
    End Function

    Public Enum Enum週案種別
        クラス単位 = 0
        児童単位 = 1
        先生単位 = 2
    End Enum

End Class
