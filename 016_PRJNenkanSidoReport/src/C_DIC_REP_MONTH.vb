' Builds one entry per school month (April to March), counts each month's class days from the
' weekly periods and the school calendar, and lays the months out as header columns. The layout
' targets are ActiveReports sections (panel, by-month unit allocation and moral-education timeline
' forms) and Excel sheets. Each form has its own pair of calls: a SetPrintPosition overload fixes
' the X positions, and the matching drawing method then reads PrintX1 to PrintX4 and each month's
' PrintX and PrintW. In the same way, the Excel overloads record C0, C1 and C2 for
' OutputTangenHeader to use later. Months with zero class days are skipped everywhere unless
' C_授業日数ゼロ月 is set.
Imports ComShare
Imports ComShare.clsUtil
Imports ComDB.DBGlobal
Imports System.Drawing.Printing
Imports GrapeCity
Imports AdvanceSoftware.ExcelCreator
Imports ComTeacher
Imports PRJ_Syuuan
Imports TaldeLix

''' <summary>
''' 月情報
''' </summary>
''' <remarks></remarks>
Public Class DIC_REP_MONTH
    Inherits Dictionary(Of Integer, REP_MONTH) 'キー：月（1～12）

    ''' <summary>
    ''' Set by パネル形式 to the first entry of the month list it was given.
    ''' </summary>
    Public StartMonth As Integer = 0
    ''' <summary>
    ''' PrintX1 is the left edge of the month area. PrintX2 is its right edge. PrintX3 and PrintX4
    ''' are the right edges of the two total columns that follow, and only the two-argument
    ''' SetPrintPosition sets them.
    ''' </summary>
    Public PrintX1 As Single = 0
    Public PrintX2 As Single = 0
    Public PrintX3 As Single = 0
    Public PrintX4 As Single = 0

    ''' <summary>
    ''' Excel column indexes recorded by the OutputExcel overloads. Their meaning depends on which
    ''' overload ran last: in the three-column form they are the header cell and the two total
    ''' columns, while in the one-column form C1 and C2 are the first and last month columns.
    ''' </summary>
    Public C0 As Integer = 0  '出力Excel開始列
    Public C1 As Integer = 0  '出力Excel開始列
    Public C2 As Integer = 0  '出力Excel開始列

    ''' <summary>
    ''' Must run once on an empty instance, because Add throws on a key that already exists. DAYS
    ''' accumulates across every day covered by the weeks in TCN.L_TC_PERIOD_WEEK.
    ''' </summary>
    Public Sub SetMonthInfo(ByVal TCN As TCN)

        Dim k As Integer
        ' Months are added from April through December and then January through March. LastMonth
        ' and TotalDays walk Me.Keys and rely on this insertion order.
        For k = 4 To 12
            Me.Add(k, New REP_MONTH)
        Next
        For k = 1 To 3
            Me.Add(k, New REP_MONTH)
        Next

        For Each intMonth As Integer In Me.Keys
            Dim objMonth As REP_MONTH = Me(intMonth)
            objMonth.MONTH = intMonth
        Next

        For Each PERIOD_WEEK As TC_PERIOD_WEEK In TCN.L_TC_PERIOD_WEEK.LIST

            Dim dtmWeekS As Date = StringToDate(PERIOD_WEEK.WeekF, "yyyyMMdd")
            Dim dtmWeekE As Date = StringToDate(PERIOD_WEEK.WeekT, "yyyyMMdd")

            Dim conDate As Date = dtmWeekS
            ' Walks each day from WeekF to WeekT inclusive, so a week that crosses a month
            ' boundary splits its days between the two months by conDate.Month.
            Do While conDate <= dtmWeekE

                Dim objTC_YOTEI As TC_YOTEI = G_TC.L_TC_YOTEI.FindData(conDate.ToString("yyyyMMdd"))

                Dim int授業日数 As Integer = 0
                ' A calendar entry, when present, decides the day: it counts unless KyujitsuFlg is
                ' 1. Without an entry, only Monday to Friday count, so an unscheduled Monday to
                ' Sunday week adds 5.
                If objTC_YOTEI.datDate <> "" Then
                    If objTC_YOTEI.KyujitsuFlg <> 1 Then
                        int授業日数 += 1
                    End If
                Else
                    If conDate.DayOfWeek <> DayOfWeek.Saturday AndAlso conDate.DayOfWeek <> DayOfWeek.Sunday Then
                        int授業日数 += 1
                    End If
                End If

                ' The flag is 0 or 1 for the current day only, so each counted day adds exactly
                ' one to its month.
                If int授業日数 = 1 AndAlso Me.ContainsKey(conDate.Month) Then
                    Dim objMonth As REP_MONTH = Me(conDate.Month)

                    objMonth.DAYS += 1
                End If

                conDate = conDate.AddDays(1)
            Loop
        Next

    End Sub

    '最終月を返す
    Public Function LastMonth() As Integer
        ' With zero-day months included, March is the last month of the April-to-March order.
        If C_授業日数ゼロ月 = True Then
            Return 3
        Else
            Dim objMonth As REP_MONTH = Nothing
            ' The month that remains is the last one in key order with DAYS above zero.
            For Each intMonth As Integer In Me.Keys
                Dim objMonthTemp As REP_MONTH = Me(intMonth)
                If objMonthTemp.DAYS <> 0 Then
                    objMonth = objMonthTemp
                End If
            Next
            Return objMonth.MONTH
        End If
    End Function
    '最終月を返す
    Public Function LastMonth(ByVal lstMonth As List(Of Integer)) As REP_MONTH
        ' Returns Nothing when no month in lstMonth qualifies. Otherwise it returns the qualifying
        ' month that comes last in the order of lstMonth.
        Dim objMonth As REP_MONTH = Nothing
        For Each intMonth As Integer In lstMonth
            Dim objMonthTemp As REP_MONTH = Me(intMonth)
            If C_授業日数ゼロ月 = True OrElse objMonthTemp.DAYS <> 0 Then
                objMonth = objMonthTemp
            End If
        Next
        Return objMonth
    End Function
    '印刷領域左上部点からの幅数字を、mm単位でセットしてから実行する
    Public Function パネル形式(ByVal l As ActiveReports.SectionReportModel.ControlCollection, ByVal lstMonth As List(Of Integer), ByVal sngY As Single) As Integer
        ' Available width in hundredths of a millimetre, which is the unit used for lngLeft and
        ' intD1.
        Dim lngパネル幅 As Integer = (420 - P_左余白 - P_右余白 - P_パネル科目幅mm) * 100
        Dim intDays As Integer = Me.TotalDays(lstMonth)
        ' Width of one day column. TotalDays counts months with fewer than 5 days as 5, which
        ' matches the minimum advance below. For example, months of 20, 3 and 22 days give 47
        ' slots.
        Dim intD1 As Integer = CInt(Math.Floor(lngパネル幅 / intDays))
        Dim lngLeft As Integer = P_パネル科目幅mm * 100
        ' StartMonth takes the first list entry even when that month has no class days.
        StartMonth = lstMonth(0)
        For Each intMonth As Integer In lstMonth
            Dim objMonth As REP_MONTH = Me(intMonth)
            If objMonth.DAYS <> 0 Then
                objMonth.Print(l, intD1, lngLeft, sngY)
                PrintX2 = objMonth.Tx.Left + objMonth.Tx.Width
                ' A short month still takes 5 day widths, so its label has room. For example, 3
                ' days advances lngLeft by 5 × intD1.
                If objMonth.DAYS < 5 Then
                    lngLeft += 5 * intD1
                Else
                    lngLeft += objMonth.DAYS * intD1

                End If
            End If

        Next
        Dim tx As ActiveReports.SectionReportModel.TextBox
        ' Blank header cell over the subject column, followed by the four border lines that frame
        ' the header row out to PrintX2.
        tx = CreateTextBox(l, P_パネル形式フォント, 0, sngY, P_パネル科目幅, P_パネル月高さ)
        tx.BackColor = P_月など背景色
        PrintX1 = P_パネル科目幅
        CreateLine(l, 0, sngY, 0, sngY + P_パネル月高さ, ActiveReports.SectionReportModel.LineStyle.Solid)
        CreateLine(l, PrintX2, sngY, PrintX2, sngY + P_パネル月高さ, ActiveReports.SectionReportModel.LineStyle.Solid)
        CreateLine(l, 0, sngY, PrintX2, sngY, ActiveReports.SectionReportModel.LineStyle.Solid)
        CreateLine(l, 0, sngY + P_パネル月高さ, PrintX2, sngY + P_パネル月高さ, ActiveReports.SectionReportModel.LineStyle.Solid)
        Return intD1

    End Function

    '領域は未来まで考慮した状態
    Public Sub SetPrintPosition(ByVal lstMonth As List(Of Integer), ByVal blnDotoku As Boolean)
        ' Every shown month gets the same width, and skipped months take no space, so PrintX2
        ' depends on how many months qualify.
        Dim sngD1 As Single = CalculateColWidth(Me, lstMonth, blnDotoku)
        Dim sngLeft As Single
        sngLeft = P_月横科目幅
        PrintX1 = sngLeft
        For Each intMonth As Integer In lstMonth
            Dim objD1 As REP_MONTH = Me(intMonth)
            If C_授業日数ゼロ月 = True OrElse objD1.DAYS <> 0 Then
                objD1.PrintX = sngLeft
                objD1.PrintW = sngD1
                sngLeft += sngD1
            End If
        Next
        ' Two total columns of P_月別単元配当表合計幅 follow the months. 月別単元配当表_月横 draws one box twice that
        ' width starting at PrintX2 and rules lines out to PrintX4.
        PrintX2 = sngLeft
        PrintX3 = PrintX2 + P_月別単元配当表合計幅
        PrintX4 = PrintX3 + P_月別単元配当表合計幅
    End Sub

    '将来は考慮しない(未来もの分は実施1だけ作成)
    Public Sub 月別単元配当表_月横(ByVal l As ActiveReports.SectionReportModel.ControlCollection, ByVal lstMonth As List(Of Integer), ByVal blnDotoku As Boolean, ByVal sngY As Single)
        For Each intMonth As Integer In lstMonth
            If Not lstMonth.Contains(intMonth) Then Continue For
            Dim objMonth As REP_MONTH = Me(intMonth)
            If C_授業日数ゼロ月 = True OrElse objMonth.DAYS <> 0 Then
                objMonth.Print(l, blnDotoku, sngY, P_月横月高さ)
            End If
        Next
        Dim tx As ActiveReports.SectionReportModel.TextBox
        tx = CreateTextBox(l, P_月別単元配当表フォント, 0, sngY, P_月横科目幅, P_月横月高さ)
        tx.BackColor = P_月など背景色
        tx = CreateTextBox(l, P_月別単元配当表フォント, PrintX2, sngY, P_月別単元配当表合計幅 * 2, P_月横月高さ)
        tx.BackColor = P_月など背景色
        CreateLine(l, 0, sngY, PrintX4, sngY, ActiveReports.SectionReportModel.LineStyle.Solid)
        CreateLine(l, 0, sngY + P_月横月高さ, PrintX4, sngY + P_月横月高さ, ActiveReports.SectionReportModel.LineStyle.Solid)
    End Sub

    '領域は未来まで考慮した状態
    Public Sub SetPrintPosition(ByVal lstMonth As List(Of Integer))
        ' Writes the shared P_道徳時系列月幅, so the month width used by other timeline code changes with
        ' each call.
        P_道徳時系列月幅 = CalculateColWidth(lstMonth)
        PrintX1 = P_道徳時系列科目幅 + P_道徳時系列準拠幅
        Dim sngCurrentLeft As Single = PrintX1
        For Each intMonth As Integer In lstMonth
            Dim objMonth As REP_MONTH = Me(intMonth)

            If C_授業日数ゼロ月 = True OrElse objMonth.DAYS <> 0 Then
                objMonth.PrintX = sngCurrentLeft
                objMonth.PrintW = P_道徳時系列月幅
                sngCurrentLeft += P_道徳時系列月幅
            End If

        Next
        PrintX2 = sngCurrentLeft
    End Sub


    Public Sub 道徳時系列(ByVal l As ActiveReports.SectionReportModel.ControlCollection, ByVal lstMonth As List(Of Integer), ByVal sngY As Single)
        '月
        For Each intMonth As Integer In lstMonth
            Dim objMonth As REP_MONTH = Me(intMonth)
            If C_授業日数ゼロ月 = True OrElse objMonth.DAYS <> 0 Then
                objMonth.Print(l, sngY)
            End If

        Next

        CreateLine(l, 0, sngY, PrintX2, sngY, ActiveReports.SectionReportModel.LineStyle.Solid)
        CreateLine(l, 0, sngY + P_道徳時系列月高さ, PrintX2, sngY + P_道徳時系列月高さ, ActiveReports.SectionReportModel.LineStyle.Solid)
    End Sub


    '年-2:新たにタイトルを出力
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal intWidth As Integer, ByVal prnMonth As DIC_REP_MONTH, ByVal lstMonth As List(Of Integer), ByVal intRow As Integer)
        ' Column 1 is the header cell and the months start at column 2. prnMonth is read instead
        ' of Me.
        Dim intBaseCol As Integer = 2
        xls.BackColor(intRow, intBaseCol - 1) = P_月など背景色
        xls.Box(intRow, intBaseCol - 1, CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle))
        For Each intMonth As Integer In lstMonth
            Dim objMonth As REP_MONTH = prnMonth(intMonth)
            If C_授業日数ゼロ月 = True OrElse objMonth.DAYS <> 0 Then
                ' Each month's OutputExcel returns the last column it filled, and the next month
                ' starts in the column after that.
                intBaseCol = objMonth.OutputExcel(xls, intWidth, intRow, intBaseCol) + 1
            End If
        Next

    End Sub

    '将来は考慮しない(未来もの分は実施1だけ作成)
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal lstMonth As List(Of Integer), ByVal blnDotoku As Boolean, ByVal sngWidth1 As Single, ByVal sngWidth2 As Single, ByVal sngWidth3 As Single, ByVal sngWidth4 As Single, ByVal intRow As Integer)
        Dim intBaseCol As Integer = 2
        xls.BackColor(intRow, intBaseCol - 1) = P_月など背景色
        xls.Box(intRow, intBaseCol - 1, CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle))
        ' In this layout each month takes three columns with the given widths, and two total
        ' columns of sngWidth4 follow them, merged in this row.
        C0 = intBaseCol - 1
        '授業日数ゼロ月の場合も考慮
        For Each intMonth As Integer In lstMonth
            Dim objMonth As REP_MONTH = Me(intMonth)
            If C_授業日数ゼロ月 = True OrElse objMonth.DAYS <> 0 Then
                xls.ColWidth(intBaseCol + 0) = sngWidth1
                xls.ColWidth(intBaseCol + 1) = sngWidth2
                xls.ColWidth(intBaseCol + 2) = sngWidth3
                objMonth.OutputExcel(xls, blnDotoku, intRow, intBaseCol)
                intBaseCol += 3
            End If
        Next
        ' C1 and C2 are the total columns right after the last month. OutputTangenHeader needs
        ' this overload to have run first so it can label them.
        C1 = intBaseCol
        C2 = intBaseCol + 1
        With xls
            .CellMerge(intRow, C1, intRow, C2)
            .BackColor(intRow, C1) = P_月など背景色
            .Box(intRow, C1, intRow, C2, CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle))
        End With
        xls.ColWidth(C1) = sngWidth4
        xls.ColWidth(C2) = sngWidth4
    End Sub

    Public Sub OutputTangenHeader(ByVal xls As ExcelUtility, ByVal lstMonth As List(Of Integer), ByVal blnDotoku As Boolean, ByVal intRow As Integer)
        ' Writes the row below the month titles into the columns fixed by the three-column
        ' OutputExcel: the header cell, each month's own header and the two total labels.
        xls.BackColor(intRow, C0) = P_月など背景色
        xls.Box(intRow, C0, CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle))
        '授業日数ゼロ月の場合も考慮
        For Each intMonth As Integer In lstMonth
            Dim objMonth As REP_MONTH = Me(intMonth)
            If C_授業日数ゼロ月 = True OrElse objMonth.DAYS <> 0 Then
                objMonth.OutputTangenHeader(xls, blnDotoku, intRow)
            End If
        Next
        With xls
            .SetValue(intRow, C1, False, True, "時数")
            .HorizontalAlignment(intRow, C1) = 5 + 16
            .VerticalAlignment(intRow, C1) = 2
            .BackColor(intRow, C1) = P_月など背景色
            .Box(intRow, C1, CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle))
            .SetValue(intRow, C2, False, True, "標準時数")
            .HorizontalAlignment(intRow, C2) = 5 + 16
            .VerticalAlignment(intRow, C2) = 2
            .BackColor(intRow, C2) = P_月など背景色
            .Box(intRow, C2, CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle))
        End With
    End Sub

    '年-3:新たに月の缶詰を出力
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal lstMonth As List(Of Integer), ByVal intRow As Integer)
        ' One column per month, starting at column 3. Each month's C1 and C2 are both set to that
        ' single column.
        Dim intBaseCol As Integer = 3

        C1 = intBaseCol
        '授業日数ゼロ月の場合も考慮
        For Each intMonth As Integer In lstMonth
            Dim objMonth As REP_MONTH = Me(intMonth)
            If C_授業日数ゼロ月 = True OrElse objMonth.DAYS <> 0 Then
                objMonth.C1 = intBaseCol
                objMonth.C2 = intBaseCol
                With xls
                    ' The month number is converted to full-width digits, so 4 becomes ４月.
                    .SetValue(intRow, intBaseCol, False, False, StrConv(intMonth.ToString, VbStrConv.Wide) & "月")
                    .HorizontalAlignment(intRow, intBaseCol) = 5 + 16
                    .VerticalAlignment(intRow, intBaseCol) = 2
                    .BackColor(intRow, intBaseCol) = P_月など背景色
                    .Right(intRow, intBaseCol, CType(117440512, AdvanceSoftware.ExcelCreator.BorderStyle))
                End With
                intBaseCol += 1
            End If

        Next
        ' C2 is the last month column written, and the border box spans from column 3 to it.
        C2 = intBaseCol - 1
        xls.Box(intRow, 3, intRow, C2, CType(16777216, AdvanceSoftware.ExcelCreator.BorderStyle))
    End Sub

    ''' <summary>
    ''' Sums day slots over all months. Zero-day months add nothing and months with 1 to 4 days add
    ''' 5. For example, 18, 2 and 0 days give 23.
    ''' </summary>
    Public Function TotalDays() As Integer
        Dim intRet As Integer = 0
        For Each intMonth As Integer In Me.Keys
            If Me(intMonth).DAYS <> 0 Then
                If Me(intMonth).DAYS < 5 Then
                    intRet += 5
                Else
                    intRet += Me(intMonth).DAYS
                End If
            End If

        Next
        Return intRet
    End Function

    ''' <summary>
    ''' Same sum, limited to months in lstMonth. It walks Me.Keys, so the order of lstMonth does not
    ''' matter.
    ''' </summary>
    Public Function TotalDays(ByVal lstMonth As List(Of Integer)) As Integer
        Dim intRet As Integer = 0
        For Each intMonth As Integer In Me.Keys
            If Not lstMonth.Contains(intMonth) Then Continue For
            If Me(intMonth).DAYS <> 0 Then
                If Me(intMonth).DAYS < 5 Then
                    intRet += 5
                Else
                    intRet += Me(intMonth).DAYS
                End If
            End If

        Next
        Return intRet
    End Function
    ''' <summary>
    ''' ＬＥＴコマの時系列印刷用
    ''' </summary>
    ''' <param name="intMonth"></param>
    ''' <returns></returns>
    Public Function GetRectangle(ByVal intMonth As Integer) As System.Drawing.Rectangle
        Dim objMonth As REP_MONTH = Me(intMonth)
        ' Width is DAYS × C_１日の幅, with no 5-day minimum. An unknown month throws
        ' KeyNotFoundException from the dictionary lookup.
        Dim rc As New Rectangle(objMonth.X, 0, objMonth.DAYS * C_１日の幅, C_月高さ)
        Return rc
    End Function
End Class

''' <summary>
''' List of moral-education content items for one grade, filled when it is constructed.
''' </summary>
Public Class LIST_DOTOKU
    Inherits List(Of WK_DOTOKU)

    ''' <summary>
    ''' Copies ID, NERAI and NAME from each item that G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup returns
    ''' for intNen, keeping the order in which Pickup returns them.
    ''' </summary>
    Public Sub New(ByVal intNen As Integer)
        For Each P As SY_DOTOKU_NAIYO_KOMOKU In G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(intNen)
            Dim W As New WK_DOTOKU
            W.ID = P.ID
            W.NERAI = P.NERAI
            W.NAME = P.NAME
            Add(W)
        Next
    End Sub

End Class
