' Two dictionaries of LIST_PR_DATA draw one report row as a grid of ActiveReports Line controls:
' DIC_PR_月横 makes one column per month and prints one REP_KAMOKU per call, while DIC_PR_月縦 makes
' one column per REP_KAMOKU (keyed by SeqNo2) and prints one month per call. Each constructor
' builds its lines once at fixed X positions with zero height. Each Print call then fills the cell
' data, stretches the lines down to the row's PrintH and returns the height the caller should give
' the row. ClearData releases everything, so it must come last.
Imports GrapeCity.ActiveReports.SectionReportModel

Public Class DIC_PR_月横
    Inherits Dictionary(Of Integer, LIST_PR_DATA)

    Private ReadOnly _LineV As New List(Of Line)
    Private _LineH As Line
    Private ReadOnly _LineK As New List(Of Line)
    Private ReadOnly _LineT As New List(Of Line)

    Public Sub New(l As ControlCollection, prnMonth As DIC_REP_MONTH, lstKamoku As LIST_REP_KAMOKU, lstMonth As List(Of Integer), blnDotoku As Boolean, blnCOlor As Boolean)
        ' Tracks the largest line count (GetMaxLines + 1) over all months, which sets how many
        ' dotted total lines _LineT gets.
        Dim max As Integer = 0

        For Each intMonth In lstMonth
            Dim intLines As Integer = lstKamoku.GetMaxLines(intMonth) + 1
            If intLines > max Then max = intLines
            Dim rep As REP_MONTH = prnMonth.Item(intMonth)
            Dim dat As LIST_PR_DATA = New LIST_PR_DATA(l, blnDotoku, blnCOlor, intLines, rep.PrintX)
            ' Every month gets a data list, even one whose column is left out of lstPos below.
            Add(intMonth, dat)
        Next
        ' At least three total lines are always created.
        If max < 3 Then max = 3

        ' Column X positions: 0, one per shown month, then PrintX2, PrintX3 and PrintX4. With
        ' three shown months at x1, x2 and x3, the list is [0, x1, x2, x3, X2, X3, X4], seven
        ' entries.
        Dim lstPos As New List(Of Single)
        lstPos.Add(0)
        For Each intMonth In lstMonth
            Dim rep As REP_MONTH = prnMonth.Item(intMonth)
            If C_授業日数ゼロ月 OrElse rep.DAYS <> 0 Then
                lstPos.Add(rep.PrintX)
            End If
        Next
        lstPos.Add(prnMonth.PrintX2)
        lstPos.Add(prnMonth.PrintX3)
        lstPos.Add(prnMonth.PrintX4)

        'VL
        For i As Integer = 0 To lstPos.Count - 1
            Dim l1 As Line = CreateLine(l, lstPos(i), 0, lstPos(i), 0, LineStyle.Solid)
            _LineV.Add(l1)
        Next

        ' Skips the first entry and the last three, so with the seven entries above, i runs 1 to 3
        ' and each month column gets two dotted lines, one at P_DotokuWidth and one at
        ' P_DotokuWidth + P_TangenWidth from its left edge.
        For i As Integer = 1 To lstPos.Count - 4
            Dim l1 As Line = CreateLine(l, lstPos(i) + P_DotokuWidth, 0, lstPos(i) + P_DotokuWidth, 0, LineStyle.Dot)
            Dim l2 As Line = CreateLine(l, lstPos(i) + P_DotokuWidth + P_TangenWidth, 0, lstPos(i) + P_DotokuWidth + P_TangenWidth, 0, LineStyle.Dot)
            _LineK.Add(l1)
            _LineK.Add(l2)
        Next

        ' Total lines run from PrintX1 to PrintX2 and stay hidden until Print shows the ones a row
        ' needs.
        For i As Integer = 1 To max
            Dim l1 As Line = CreateLine(l, prnMonth.PrintX1, 0, prnMonth.PrintX2, 0, LineStyle.Dot)
            l1.Visible = False
            _LineT.Add(l1)
        Next

        'HL
        _LineH = CreateLine(l, 0, 0, prnMonth.PrintX4, 0, LineStyle.Solid)

    End Sub

    'プリバイ用
    Public Sub ClearData()
        ' After this, _LineH is Nothing and the line lists are empty, so Print must not be called
        ' again.
        _LineH = Nothing
        _LineK.Clear()
        _LineT.Clear()
        _LineV.Clear()

        For Each intMonth In Keys
            Dim lstData As LIST_PR_DATA = Item(intMonth)
            For Each dt As PR_DATA In lstData
                dt.TangenNm = Nothing
                dt.Dotoku = Nothing
                dt.Jisuu = Nothing
                dt.Bunrui = Nothing
            Next
            lstData.Clear()
        Next
        Clear()
    End Sub

    ''' <summary>
    ''' 合計欄の非表示、父ラインは表示する
    ''' </summary>
    Public Sub Unvisible(intMonth As Integer)
        ' Resets one month's cells and hides every total line. Print then shows again only the
        ' lines the current row needs.
        Dim lst As LIST_PR_DATA = Item(intMonth)
        lst.Unvisible()
        For Each l As Line In _LineT
            l.Visible = False
        Next
    End Sub

    Public Function Print(DAT As REP_KAMOKU, prnMonth As DIC_REP_MONTH, lstMonth As List(Of Integer), hd As TextBox) As Single
        hd.Text = TateString(DAT.KamokuNm)
        '　計算したMAX行数(計+1)
        Dim max As Integer = DAT.GetMaxLines(lstMonth)
        ' The same minimum of three as the constructor. Print shows max - 1 total lines, so the
        ' constructor must have created at least that many.
        If max < 3 Then max = 3

        For Each intMonth In lstMonth
            '月
            Dim rep As REP_MONTH = prnMonth.Item(intMonth)
            If C_授業日数ゼロ月 OrElse rep.DAYS <> 0 Then
                Unvisible(intMonth)
                Dim lst As LIST_PR_DATA = Item(intMonth)
                If DAT.SeqNo1 = 0 Then
                    ' When SeqNo1 is 0, a month missing from YOTEI stays blank, because Unvisible
                    ' has already cleared it.
                    If Not DAT.YOTEI.ContainsKey(intMonth) Then Continue For
                    Dim yot As WK_YOTEI = DAT.YOTEI.Item(intMonth)
                    lst.Print(yot, DAT.PrintH)
                Else
                    lst.Print(DAT, intMonth)
                End If
            End If
        Next
        '一括に対応
        For Each ln As Line In _LineV
            ln.Y2 = DAT.PrintH
        Next
        ' Count - 2 is the vertical line at PrintX3. It is hidden for SeqNo1 = 0 rows, and for
        ' those rows the dotted _LineK lines keep their previous Y2.
        If DAT.SeqNo1 = 0 Then
            _LineV(_LineV.Count - 2).Visible = False
        Else
            _LineV(_LineV.Count - 2).Visible = True
            For Each lnK As Line In _LineK
                lnK.Y2 = DAT.PrintH
            Next
        End If

        If DAT.SeqNo1 <> 0 Then
            ' Total lines are placed at P_LineHeight, 2×P_LineHeight and so on. With max 4, three
            ' lines are shown, at one, two and three line heights.
            Dim Y As Single = P_LineHeight
            For i As Integer = 0 To max - 2
                _LineT(i).Visible = True
                _LineT(i).Y1 = Y
                _LineT(i).Y2 = Y
                Y += P_LineHeight
            Next
        End If

        _LineH.Y1 = DAT.PrintH
        _LineH.Y2 = DAT.PrintH
        ' The returned height is slightly more than PrintH.
        Return DAT.PrintH + 0.004
    End Function


End Class

Public Class DIC_PR_月縦
    Inherits Dictionary(Of Integer, LIST_PR_DATA)

    Private ReadOnly _LineV As New List(Of Line)
    Private _LineH As Line
    Private ReadOnly _LineK As New List(Of Line)
    Private ReadOnly _LineT As New List(Of Line)

    Public Sub New(l As ControlCollection, lstKamoku As LIST_REP_KAMOKU, lstMonth As List(Of Integer), blnDotoku As Boolean, blnCOlor As Boolean)
        Dim max As Integer = 0

        For Each DAT As REP_KAMOKU In lstKamoku
            ' The row count is the largest over all subjects; each subject's list is keyed by
            ' SeqNo2, the key that Unvisible and Print use.
            Dim intMax As Integer = DAT.GetMaxLines(lstMonth) + 1
            If intMax > max Then max = intMax
            Dim dat2 As LIST_PR_DATA = New LIST_PR_DATA(l, DAT.SeqNo2, blnDotoku, blnCOlor, intMax, DAT.PrintX)
            Add(DAT.SeqNo2, dat2)
        Next
        If max < 3 Then max = 3

        Dim lstPos As New List(Of Single)
        ' Positions are 0, each subject's PrintX, then the list's PrintX2, PrintX3 and PrintX4, so
        ' the last three entries are never subject columns.
        lstPos.Add(0)
        For Each dat In lstKamoku
            lstPos.Add(dat.PrintX)
        Next
        lstPos.Add(lstKamoku.PrintX2)
        lstPos.Add(lstKamoku.PrintX3)
        lstPos.Add(lstKamoku.PrintX4)

        'VL
        For i As Integer = 0 To lstPos.Count - 1
            Dim l1 As Line = CreateLine(l, lstPos(i), 0, lstPos(i), 0, LineStyle.Solid)
            _LineV.Add(l1)
        Next

        Dim In1 As Integer = 1
        ' If the first subject has SeqNo1 = 0, its column gets no dotted lines, and the total
        ' lines start at the second subject's column instead.
        If lstKamoku(0).SeqNo1 = 0 Then In1 = 2
        For i As Integer = In1 To lstPos.Count - 4
            Dim l1 As Line = CreateLine(l, lstPos(i) + P_DotokuWidth, 0, lstPos(i) + P_DotokuWidth, 0, LineStyle.Dot)
            Dim l2 As Line = CreateLine(l, lstPos(i) + P_DotokuWidth + P_TangenWidth, 0, lstPos(i) + P_DotokuWidth + P_TangenWidth, 0, LineStyle.Dot)
            _LineK.Add(l1)
            _LineK.Add(l2)
        Next

        For i As Integer = 1 To max
            Dim l1 As Line = CreateLine(l, lstPos(In1), 0, lstKamoku.PrintX2, 0, LineStyle.Dot)
            l1.Visible = False
            _LineT.Add(l1)
        Next

        'HL
        _LineH = CreateLine(l, 0, 0, lstKamoku.PrintX4, 0, LineStyle.Solid)

    End Sub

    'プリバイ用
    Public Sub ClearData()
        _LineH = Nothing
        _LineK.Clear()
        _LineT.Clear()
        _LineV.Clear()

        For Each intMonth In Keys
            Dim lst As LIST_PR_DATA = Item(intMonth)
            For Each dat In lst
                dat.TangenNm = Nothing
                dat.Dotoku = Nothing
                dat.Jisuu = Nothing
                dat.Bunrui = Nothing
            Next
            lst.Clear()
        Next
        Clear()
    End Sub

    ''' <summary>
    ''' 合計欄の非表示、父ラインは表示する
    ''' </summary>
    Public Sub Unvisible(intSeqNo As Integer)
        Dim lst As LIST_PR_DATA = Item(intSeqNo)
        lst.Unvisible()
        For Each l As Line In _LineT
            l.Visible = False
        Next
    End Sub

    Public Function Print(prnMonth As DIC_REP_MONTH, intMonth As Integer, lstKamoku As LIST_REP_KAMOKU, hd As TextBox) As Single
        ' Single-digit months are converted to full-width by StrConv before the line break and 月,
        ' so 3 prints as a full-width 3 above 月, while 11 stays as is.
        If intMonth >= 10 Then
            hd.Text = intMonth.ToString() & vbCrLf & "月"
        Else
            hd.Text = StrConv(intMonth.ToString(), vbWide) & vbCrLf & "月"
        End If
        '　計算したMAX行数(計+1)
        Dim max As Integer = lstKamoku.GetMaxLines(intMonth)
        If max < 3 Then max = 3

        '月
        Dim rep As REP_MONTH = prnMonth.Item(intMonth)

        ' Every subject column is cleared first. A SeqNo1 = 0 subject with no YOTEI entry for this
        ' month stays blank.
        For Each lst In lstKamoku
            Unvisible(lst.SeqNo2)
            Dim LS As LIST_PR_DATA = Item(lst.SeqNo2)
            If lst.SeqNo1 = 0 Then
                If lst.YOTEI.ContainsKey(intMonth) Then
                    Dim yot As WK_YOTEI = lst.YOTEI.Item(intMonth)
                    LS.Print(yot, rep.PrintH)
                End If
            Else
                LS.Print(lst, intMonth, rep.PrintH)
            End If
        Next
        '一括に対応
        For Each ln As Line In _LineV
            ln.Y2 = rep.PrintH
        Next
        For Each lnK As Line In _LineK
            lnK.Y2 = rep.PrintH
        Next

        ' Unlike the other class, total lines are shown for every month regardless of SeqNo1.
        Dim Y As Single = P_LineHeight
        For i As Integer = 0 To max - 2
            _LineT(i).Visible = True
            _LineT(i).Y1 = Y
            _LineT(i).Y2 = Y
            Y += P_LineHeight
        Next

        _LineH.Y1 = rep.PrintH
        _LineH.Y2 = rep.PrintH
        Return rep.PrintH + 0.004
    End Function


End Class
