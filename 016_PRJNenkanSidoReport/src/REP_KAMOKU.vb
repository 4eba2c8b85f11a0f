' Holds one subject's data for an annual teaching-plan report and writes that subject's block into
' an Excel sheet through ExcelUtility. It stores the subject's units (TANGEN), per-month plan
' entries (YOTEI) and slot list (JISU). It has lookup and summing helpers over these, and several
' OutputExcel overloads for different sheet layouts. SeqNo1 picks the mode throughout: when it is
' zero, each month's cells come from the matching WK_YOTEI; otherwise they come from the units
' that TangenInMonth returns for that month. GetDataCount sizes the block before the main overload
' writes it, and that overload stores the rows used in R1/R2. The two-row header overload stores
' columns in C1/C2, which the three-row label overload then reads.
Option Strict On
Option Explicit On

Imports ComClass
Imports ComControl
Imports ComDB
Imports TaldeLix
Imports ComShare
Imports ComShare.GL
Imports ComShare.CS
Imports AC = AdvanceSoftware.ExcelCreator

''' <summary>
''' One subject row-group of the report, with the units, plans and cell positions needed to print
''' it.
''' </summary>
Public Class REP_KAMOKU
    '教科データ
    Public Property KMK As JD_MSUBJECT

    '科目名
    Public Property KamokuNm As String = String.Empty

    ''' <summary>
    ''' Used together with KMK.Nen as the key when the OutputExcel overloads pick up the
    ''' JD_SYUUAN_JUNKYO record.
    ''' </summary>
    Public Property SubjectCd As Integer = 0

    '教科一連番号1
    Public Property SeqNo1 As Integer = 0

    '教科一連番号2
    Public Property SeqNo2 As Integer = 0

    '準拠教科書
    Public Property Junkyo As String = String.Empty

    '制名
    Public Property SeiNm As String = String.Empty

    Public Property BaseFlg As Integer = 0

    '単元情報
    Public Property TANGEN As New List(Of REP_TANGEN)

    '予定
    Public Property YOTEI As New Dictionary(Of Integer, WK_YOTEI)

    '授業数
    Public Property HyojunJisuu As Decimal = 0

    '授業数
    Public Property TotalJisuu As Integer = 0

    Public Property ForeColor As Color = Color.Black

    Public Property BackColor As Color = Color.White

    Public Property Box As Rectangle

    ''' <summary>
    ''' Slots indexed by REP_TANGEN.StartIndex and EndIndex; each slot carries a MONTH, an optional
    ''' TAN and an OverFlow flag.
    ''' </summary>
    Public Property JISU As New List(Of WK_JISUU)

    ''' <summary>
    ''' 実際に出力する時数（月の範囲指定の為）
    ''' </summary>
    Public Property OutputJisuu As New List(Of WK_JISUU)

    Public Property PrintY As Single = 0
    Public Property PrintH As Single = 0
    Public Property PrintX As Single = 0
    Public Property PrintW As Single = 0

    Public Property PrintFont As Dictionary(Of Integer, System.Drawing.Font)
    Public Property PrintHeight As Dictionary(Of Integer, Single)
    Public Property PrintTbx As Dictionary(Of Integer, GrapeCity.ActiveReports.SectionReportModel.TextBox)
    Public Property PrintRtx As Dictionary(Of Integer, GrapeCity.ActiveReports.SectionReportModel.RichTextBox)

    ''' <summary>
    ''' R1/R2 are the first and last sheet rows written by the main OutputExcel; C1/C2 are the
    ''' columns set by the header overload and read by the three-row label overload.
    ''' </summary>
    Public Property R1 As Integer = 0
    Public Property R2 As Integer = 0
    Public Property C1 As Integer = 0
    Public Property C2 As Integer = 0

    ''' <summary>
    ''' 単元を検索
    ''' </summary>
    Public Function Find(ByVal strTangenCd As String, intBunkatuNo As Integer) As REP_TANGEN
        ' Returns the first unit whose textbook unit code and split number both match, skipping
        ' units without KYO; Nothing when none match.
        For Each tan In TANGEN
            If tan.KYO IsNot Nothing AndAlso tan.KYO.KyoukashoTangenCd = strTangenCd AndAlso tan.KYO.BunkatuNo = intBunkatuNo Then
                Return tan
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Looks for another unit (TAN itself is skipped by reference) with the same textbook unit code
    ''' whose BunkatuFlag is False, that is, the unsplit source of TAN; Nothing if there is none.
    ''' </summary>
    Public Function Find(ByVal TAN As REP_TANGEN) As REP_TANGEN
        For Each tanItem In TANGEN
            If Object.ReferenceEquals(tanItem, TAN) Then Continue For
            If tanItem.KYO Is Nothing Then Continue For

            If tanItem.KYO.KyoukashoTangenCd = TAN.KYO.KyoukashoTangenCd Then
                '分割元であれば返す
                If tanItem.BunkatuFlag = False Then
                    Return tanItem
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 単元を検索
    ''' </summary>
    Public Function Find(ByVal strTangenNm As String) As REP_TANGEN
        ' Exact string comparison on the unit name; the first match wins, so duplicate names
        ' return the earliest unit in TANGEN.
        For Each tan In TANGEN
            If tan.TangenNm = strTangenNm Then
                Return tan
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 単元を検索（分割元）
    ''' </summary>
    Public Function BunkatuMoto(ByVal strTangenCd As String) As REP_TANGEN
        ' First unit with BunkatuFlag False and the given textbook unit code.
        For Each tan In TANGEN
            If tan.BunkatuFlag = False Then
                If tan.KYO.KyoukashoTangenCd = strTangenCd Then
                    Return tan
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 月毎の単元数
    ''' </summary>
    Public Function TukiTangenJisuu(ByVal intMonth As Integer) As Integer
        ' Counts JISU slots in the month that carry a unit, so a unit occupying two slots in that
        ' month is counted twice.
        Dim j As Integer = 0

        For Each jsu In JISU
            If jsu.MONTH = intMonth Then
                If jsu.TAN IsNot Nothing Then '単元があれば 「2013.12.25」
                    j += 1
                End If
            End If
        Next

        Return j
    End Function

    ''' <summary>
    ''' Returns the units with a nonzero hour entry for the month, in TANGEN order. As a side effect
    ''' it sets each returned unit's PrintJisuu to that month's hours, so PrintJisuu reflects
    ''' whichever month was queried last.
    ''' </summary>
    Public Overridable Function TangenInMonth(ByVal intMonth As Integer) As List(Of REP_TANGEN)
        Dim lst As New List(Of REP_TANGEN)

        For Each tan In TANGEN
            If tan.MonthJisuu.ContainsKey(intMonth) = False Then
                Continue For
            End If

            If tan.MonthJisuu(intMonth) = 0 Then
                Continue For
            End If

            tan.PrintJisuu = tan.MonthJisuu(intMonth)
            lst.Add(tan)
        Next

        Return lst
    End Function

    ''' <summary>
    ''' The running total is converted back to Integer after every addition; if Jisuu carries
    ''' fractions, Convert.ToInt32 rounds at each step, with .5 going to the nearest even number.
    ''' </summary>
    Public Function TangenTotalJisuu() As Integer
        Dim dec As Integer = 0

        For Each tan In TANGEN
            dec = System.Convert.ToInt32(dec + tan.Jisuu)
        Next

        Return dec
    End Function

    ''' <summary>
    ''' 該当の単元は分割元かどうかを返す
    ''' </summary>
    Public Function Is分割元(ByVal TAN As REP_TANGEN) As Boolean
        ' TAN counts as a split source when any other unit's BunkatuMoto refers to that same
        ' object.
        For Each T In TANGEN
            If Object.ReferenceEquals(T, TAN) Then Continue For

            If Object.ReferenceEquals(T.BunkatuMoto, TAN) Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' 関連付け項目に道徳時系列資料の単元があるかを調べる
    ''' </summary>
    Public Function HaveDotoku() As Boolean
        For Each tan In TANGEN
            If tan.Dotoku.Count > 0 Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' 単元時数
    ''' </summary>
    Public Overloads Function TangenJisuu(ByVal lstMonth As List(Of Integer)) As Decimal
        ' Sums the single-month overload over the list. For example, months 4 and 5 with unit
        ' hours 2+1 and 3 give 6; a month listed twice is added twice.
        Dim dec As Decimal = 0

        For Each Month As Integer In lstMonth
            dec += TangenJisuu(Month)
        Next

        Return dec
    End Function

    ''' <summary>
    ''' TangenInMonth already drops units with zero hours, so only units active in the month are
    ''' summed; this call also overwrites their PrintJisuu.
    ''' </summary>
    Public Overloads Function TangenJisuu(ByVal intMonth As Integer) As Decimal
        Dim dec As Decimal = 0

        For Each tan In TangenInMonth(intMonth)
            dec += tan.MonthJisuu(intMonth)
        Next

        Return dec
    End Function

    ''' <summary>
    ''' Builds multi-line text for one month: a "●unit name" line for each active unit that has
    ''' moral-education items, followed by one "NERAI NAME" line per item found for the year. Items
    ''' the lookup cannot find are left out. A newline goes before every line except the first, so
    ''' an empty result means nothing matched.
    ''' </summary>
    Public Function TangenDotokuText(ByVal intNen As Integer, ByVal intMonth As Integer) As String
        Dim str As String = String.Empty

        For Each tan In TangenInMonth(intMonth)
            If tan.Dotoku.Count = 0 Then Continue For

            If String.IsNullOrEmpty(str) = False Then str += vbNewLine
            str += "●" + tan.TangenNm

            For Each dotoku In tan.Dotoku
                Dim CL As SY_DOTOKU_NAIYO_KOMOKU = DBGlobal.G_SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(intNen, dotoku)
                If CL Is Nothing Then Continue For

                If String.IsNullOrEmpty(str) = False Then str += vbNewLine
                str += CL.NERAI + " " + CL.NAME
            Next
        Next

        Return str
    End Function

    ''' <summary>
    ''' Lists each unit linked to intId as "●name/4月", or "●name/4月～6月" when its first and last JISU
    ''' slots fall in different months. A unit without a slot (StartIndex -1), or whose first slot
    ''' overflowed, is shown with prmMonth.LastMonth instead.
    ''' </summary>
    Public Function TangenText(ByVal prmMonth As DIC_REP_MONTH, ByVal intId As Integer) As String
        Dim intm As Integer = prmMonth.LastMonth
        Dim str As String = String.Empty

        For Each tan In TANGEN
            If tan.Dotoku.Contains(intId) = False Then Continue For

            If String.IsNullOrEmpty(str) = False Then str += vbNewLine
            If tan.StartIndex <> -1 Then
                Dim StartJisuu As WK_JISUU = JISU(tan.StartIndex)
                Dim EndJisuu As WK_JISUU = JISU(tan.EndIndex)

                If StartJisuu.OverFlow = False Then
                    str += "●" + tan.TangenNm + "/" + StartJisuu.MONTH.ToString + "月"

                    If StartJisuu.MONTH <> EndJisuu.MONTH Then
                        str += "～" + EndJisuu.MONTH.ToString + "月"
                    End If
                Else
                    str += "●" + tan.TangenNm + "/" + intm.ToString + "月"
                End If
            Else
                str += "●" + tan.TangenNm + "/" + intm.ToString + "月"
            End If
        Next

        Return str
    End Function

    ''' <summary>
    ''' True when any unit has no slot or its first slot overflowed, which are the same cases where
    ''' TangenText falls back to the last month.
    ''' </summary>
    Public Function HaveOverFlow() As Boolean
        For Each tan In TANGEN
            If tan.StartIndex = -1 Then Return True

            If JISU(tan.StartIndex).OverFlow = True Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' 標準時数を求める
    ''' </summary>
    Public Function 標準時数(ByVal CL As ComClass.CL, ByVal lstMonth As List(Of Integer)) As Decimal
        標準時数 = 0

        ' Both sides are compared as strings. The homeroom-teacher class reads hours with SeqNo1
        ' and every other class with SeqNo2; the value is returned through the function name.
        If clsGlobal.G_TeacherKbn.ToString() = CS.clsCst.先生区分.担任.ToID() Then
            標準時数 = CL.L_JD_JISUU.GetTukiJisuu(KMK.Nen, SeqNo1, lstMonth)
        Else
            標準時数 = CL.L_JD_JISUU.GetTukiJisuu(KMK.Nen, SeqNo2, lstMonth)
        End If
    End Function

    ''' <summary>
    ''' Largest per-month row count over the months, 0 when nothing matches; unlike GetDataCount
    ''' there is no three-row minimum, and the result is a boxed Integer.
    ''' </summary>
    Public Function GetMaxLines(ByVal lstMonth As List(Of Integer)) As Object
        '月毎の単元数を調べる
        Dim k As Integer = 0
        For Each m In lstMonth
            If SeqNo1 = 0 Then
                If YOTEI.ContainsKey(m) Then
                    Dim s As WK_YOTEI = YOTEI(m)
                    If s.Count > k Then
                        k = s.Count
                    End If
                End If
            Else
                Dim s As List(Of REP_TANGEN) = TangenInMonth(m)
                If s.Count > k Then
                    k = s.Count
                End If
            End If
        Next
        Return k
    End Function

    ''' <summary>
    ''' Excelに出力
    ''' </summary>
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal prnMonth As DIC_REP_MONTH, ByVal lstMonth As List(Of Integer), ByVal sngHeight As Single, ByVal blnDotoku As Boolean, ByVal intRow As Integer)
        ' The block height is GetDataCount, so it is never less than three rows. For example,
        ' intRow 10 with at most 5 units in any month gives R1 10 and R2 14.
        R1 = intRow
        R2 = intRow + GetDataCount(lstMonth) - 1

        xls.SetKamokuName(R1, R2, 1, KamokuNm)

        ' Every row of the block gets the same height through ExcelUtility's default indexed
        ' property.
        For row = R1 To R2
            xls(row) = sngHeight
        Next

        With xls
            ' Plan mode: months with no WK_YOTEI are skipped. Months with zero class days are also
            ' skipped unless C_授業日数ゼロ月 is set, so those month columns get no outer box.
            If Me.SeqNo1 = 0 Then
                For Each m In lstMonth
                    If YOTEI.ContainsKey(m) = False Then
                        Continue For
                    End If

                    ' prnMonth must contain every month in lstMonth that has a plan entry.
                    Dim re As REP_MONTH = prnMonth(m)
                    If C_授業日数ゼロ月 = False AndAlso re.DAYS = 0 Then
                        Continue For
                    End If
                    xls.Box(R1, re.C1, R2, re.C2, CType(16777216, AC.BorderStyle))

                    Dim yoteiData As WK_YOTEI = Me.YOTEI(m)
                    yoteiData.OutputExcel1(xls, blnDotoku, R1, R2, re.C1)
                Next
            Else
                Dim prevR1 As Integer
                For Each m In lstMonth
                    Dim M1 As REP_MONTH = prnMonth(m)
                    If C_授業日数ゼロ月 = False AndAlso M1.DAYS = 0 Then
                        Continue For
                    End If

                    Dim tans As List(Of REP_TANGEN) = TangenInMonth(m)

                    xls.Box(R1, M1.C1, R2, M1.C2, CType(16777216, AC.BorderStyle))

                    ' Units go one per row from R1 downward; R2 was sized from the largest month
                    ' count, so every month's units fit inside the box.
                    prevR1 = R1
                    For Each tan In tans
                        tan.OutputExcel(xls, blnDotoku, prevR1, M1.C1)
                        prevR1 += 1
                    Next

                    ' Vertical dividers inside the month's columns: after the moral-education
                    ' column only when blnDotoku is set, and always after C1+1. Horizontal lines
                    ' are drawn under every row except the last, whose bottom edge comes from the
                    ' box.
                    If blnDotoku Then
                        xls.Right(R1, M1.C1, R2, M1.C1, CType(117440512, AC.BorderStyle))
                    End If
                    xls.Right(R1, M1.C1 + 1, R2, M1.C1 + 1, CType(117440512, AC.BorderStyle))

                    For row = R1 To R2 - 1
                        xls.Under(row, M1.C1, row, M1.C2, CType(117440512, AC.BorderStyle))
                    Next
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes the two-row heading for this subject starting at intRow and records Me.C1/C2. The
    ''' local R1/R2 hide the properties, so the block rows stored by the main overload are left
    ''' unchanged.
    ''' </summary>
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal blnDotoku As Boolean, ByVal intRow As Integer, ByVal intStartCol As Integer)
        Dim R1 As Integer = intRow
        Dim R2 As Integer = intRow + 1
        Dim iDotokuCol As Integer = 0, iTanCol As Integer = 0

        Dim intEndCol As Integer = intStartCol + 2

        ' Plan mode uses a single column, with the subject name merged across both heading rows.
        If SeqNo1 = 0 Then
            Me.C1 = intStartCol
            Me.C2 = intStartCol

            With xls
                .CellMerge(R1, Me.C1, R2, Me.C1)
                .SetValue(R1, C1, False, False, KamokuNm)
                .HorizontalAlignment(R1, C1) = CType(22, AC.HorizontalAlignment)
                .VerticalAlignment(R1, C1) = CType(2, AC.VerticalAlignment)
                .BackColor(R1, C1) = P_月など背景色
                xls.Box(R1, Me.C1, R2, Me.C1, CType(16777216, AC.BorderStyle))
            End With
        Else
            ' Unit mode uses three columns: the name is merged across the first row, and the
            ' second row holds "◆" (only with blnDotoku), "単元" and "時" at C1+2.
            Me.C1 = intStartCol
            Me.C2 = intEndCol

            If blnDotoku Then
                iDotokuCol = Me.C1
                iTanCol = Me.C1 + 1
            Else
                iDotokuCol = 0
                iTanCol = Me.C1
            End If

            With xls
                .CellMerge(R1, Me.C1, R1, Me.C2)
                .Box(R1, Me.C1, R1, Me.C2, CType(16777216, AC.BorderStyle))
                .SetValue(intRow, C1, False, False, KamokuNm)
                .HorizontalAlignment(R1, C1) = CType(22, AC.HorizontalAlignment)
                .VerticalAlignment(R1, C1) = CType(2, AC.VerticalAlignment)
                .BackColor(R1, C1) = P_月など背景色

                ' Without the moral-education column, "単元" sits in C1 and is merged with C1+1, so
                ' the heading still spans three columns.
                If blnDotoku = False Then
                    .Cell(clsUtil.ExlR1C1ToA1(R2, Me.C1, R2, Me.C1 + 1)).Attr.MergeCells = True
                End If

                If blnDotoku Then
                    .SetValue(R2, iDotokuCol, False, False, "◆")
                    .HorizontalAlignment(R2, iDotokuCol) = CType(22, AC.HorizontalAlignment)
                    .VerticalAlignment(R2, iDotokuCol) = CType(2, AC.VerticalAlignment)
                    .BackColor(R2, iDotokuCol) = P_月など背景色
                    .Right(R2, iDotokuCol, CType(117440512, AC.BorderStyle))
                End If

                .SetValue(R2, iTanCol, False, False, "単元")
                .HorizontalAlignment(R2, iTanCol) = CType(22, AC.HorizontalAlignment)
                .VerticalAlignment(R2, iTanCol) = CType(2, AC.VerticalAlignment)
                .BackColor(R2, iTanCol) = P_月など背景色
                ' The divider after C1+1 is drawn in both cases, since "時" is always in the third
                ' column.
                .Right(R2, Me.C1 + 1, CType(117440512, AC.BorderStyle))

                .SetValue(R2, intEndCol, False, False, "時")
                .HorizontalAlignment(R2, intEndCol) = CType(22, AC.HorizontalAlignment)
                .VerticalAlignment(R2, intEndCol) = CType(2, AC.VerticalAlignment)
                .BackColor(R2, intEndCol) = P_月など背景色

                xls.Box(R2, Me.C1, R2, Me.C2, CType(16777216, AC.BorderStyle))
            End With
        End If
    End Sub

    ''' <summary>
    ''' Writes one month's cells between the caller's rows and start column, with the same layout as
    ''' the main overload. It does not check for zero class days.
    ''' </summary>
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal intMonth As Integer, ByVal blnDotoku As Boolean, ByVal intRow1 As Integer, ByVal intRow2 As Integer, ByVal intStartCol As Integer)
        If SeqNo1 = 0 Then
            If YOTEI.ContainsKey(intMonth) = False Then
                Return
            End If

            Dim yoteiData As WK_YOTEI = Me.YOTEI(intMonth)
            yoteiData.OutputExcel2(xls, blnDotoku, intRow1, intRow2, intStartCol)
        Else
            Dim tans As List(Of REP_TANGEN) = TangenInMonth(intMonth)

            Dim row As Integer = intRow1
            For Each tan In tans
                tan.OutputExcel(xls, blnDotoku, row, intStartCol)
                row += 1
            Next

            If blnDotoku Then
                xls.Right(intRow1, intStartCol, intRow2, intStartCol, CType(117440512, AC.BorderStyle))
            End If
            xls.Right(intRow1, intStartCol + 1, intRow2, intStartCol + 1, CType(117440512, AC.BorderStyle))

            ' Horizontal lines run across the three columns under every row except intRow2.
            For row1 = intRow1 To intRow2 - 1
                xls.Under(row1, intStartCol, row1, intStartCol + 2, CType(117440512, AC.BorderStyle))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Single-row layout: the subject name (and SeiNm) in columns 1-2, then one cell per month.
    ''' Plan mode hands each month to WK_YOTEI with the pos list; unit mode writes the
    ''' moral-education text of that month's units.
    ''' </summary>
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal CL As ComClass.CL, ByVal intNen As Integer, ByVal prnMonth As DIC_REP_MONTH, ByVal lstMonth As List(Of Integer), ByVal intRow As Integer, ByVal pos As List(Of Integer()))
        Dim CL3 As ComClass.JD_SYUUAN_JUNKYO = CL.L_JD_SYUUAN_JUNKYO.Pickup(intNen, SubjectCd)

        With xls
            ' An empty Junkyo or "99" puts the name across merged columns 1-2; otherwise the name
            ' goes in column 1 and SeiNm in column 2, separated by a border.
            If String.IsNullOrEmpty(Junkyo) OrElse Junkyo = "99" Then
                .CellMerge(intRow, 1, intRow, 2)
                .SetValue(intRow, 1, False, False, KamokuNm)

                .HorizontalAlignment(intRow, 1) = CType(21, AC.HorizontalAlignment)
                .VerticalAlignment(intRow, 1) = CType(2, AC.VerticalAlignment)
                .BackColor(intRow, 1) = P_月など背景色
            Else
                .Right(intRow, 1, CType(117440512, AC.BorderStyle))
                .SetValue(intRow, 1, False, False, KamokuNm)
                .HorizontalAlignment(intRow, 1) = CType(21, AC.HorizontalAlignment)
                .VerticalAlignment(intRow, 1) = CType(2, AC.VerticalAlignment)
                .BackColor(intRow, 1) = P_月など背景色

                .SetValue(intRow, 2, False, False, SeiNm)
                .HorizontalAlignment(intRow, 2) = CType(21, AC.HorizontalAlignment)
                .VerticalAlignment(intRow, 2) = CType(2, AC.VerticalAlignment)
                .BackColor(intRow, 2) = P_月など背景色
            End If
        End With

        If SeqNo1 = 0 Then
            For Each m In lstMonth
                Dim YOTEI As WK_YOTEI = Me.YOTEI(m)
                YOTEI.OutputExcel(xls, prnMonth, m, intRow, pos)
            Next
        Else
            For Each m In lstMonth
                Dim M1 As REP_MONTH = prnMonth(m)
                If C_授業日数ゼロ月 = False AndAlso M1.DAYS = 0 Then
                    Continue For
                End If

                With xls
                    ' The text is built for KMK.Nen, so the month's units and their items are
                    ' looked up by the subject's own year.
                    .SetValue(intRow, M1.C1, False, False, TangenDotokuText(KMK.Nen, m))
                    .FontSize(intRow, M1.C1) = E_道徳時系列単元フォントサイズ
                    .HorizontalAlignment(intRow, M1.C1) = CType(21, AC.HorizontalAlignment)
                    .VerticalAlignment(intRow, M1.C1) = CType(1, AC.VerticalAlignment)
                End With
            Next
        End If
    End Sub

    ''' <summary>
    ''' Vertical label over rows intRow to intRow+2 in column C1, so the header overload must
    ''' already have set C1.
    ''' </summary>
    Public Sub OutputExcel(ByVal xls As ExcelUtility, ByVal CL As ComClass.CL, ByVal intRow As Integer)
        Dim CL3 As ComClass.JD_SYUUAN_JUNKYO = CL.L_JD_SYUUAN_JUNKYO.Pickup(KMK.Nen, SubjectCd)

        With xls
            ' An empty Junkyo or "99" merges all three rows for the name; otherwise the name takes
            ' the first row and SeiNm the merged second and third rows, with a line between them.
            If String.IsNullOrEmpty(Junkyo) OrElse Junkyo = "99" Then
                .CellMerge(intRow, C1, intRow + 2, C1)
                .SetValue(intRow, C1, False, False, KamokuNm)

                .HorizontalAlignment(intRow, C1) = CType(22, AC.HorizontalAlignment)
                .VerticalAlignment(intRow, C1) = CType(2, AC.VerticalAlignment)
                .BackColor(intRow, C1) = P_月など背景色
            Else
                .CellMerge(intRow + 1, C1, intRow + 2, C1)
                .Under(intRow, C1, CType(117440512, AC.BorderStyle))

                .SetValue(intRow, C1, False, False, KamokuNm)
                .HorizontalAlignment(intRow, C1) = CType(22, AC.HorizontalAlignment)
                .VerticalAlignment(intRow, C1) = CType(2, AC.VerticalAlignment)
                .BackColor(intRow, C1) = P_月など背景色

                .SetValue(intRow + 1, C1, False, False, SeiNm)
                .HorizontalAlignment(intRow + 1, C1) = CType(22, AC.HorizontalAlignment)
                .VerticalAlignment(intRow + 1, C1) = CType(2, AC.VerticalAlignment)
                .BackColor(intRow + 1, C1) = P_月など背景色
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rows needed for the block: the largest per-month count, but at least 3. For example, counts
    ''' 2, 5 and 1 give 5, while counts all at or below 3 give 3. In plan mode, months without a
    ''' WK_YOTEI do not count.
    ''' </summary>
    Public Function GetDataCount(ByVal lstMonth As List(Of Integer)) As Integer
        Dim n As Integer = 3
        For Each m In lstMonth
            Dim tans As Integer = 0

            If SeqNo1 = 0 Then
                If YOTEI.ContainsKey(m) Then
                    Dim s As WK_YOTEI = YOTEI(m)
                    tans = s.Count
                Else
                    Continue For
                End If
            Else
                Dim s As List(Of REP_TANGEN) = TangenInMonth(m)
                For Each T In s
                    tans += 1
                Next
            End If
            If tans > n Then
                n = tans
            End If
        Next
        Return n
    End Function

    ''' <summary>
    ''' Units with no monthly hours at all are ignored, so a category linked only to such units
    ''' gives False.
    ''' </summary>
    Public Function HaveBunrui(ByVal intId As Integer) As Boolean
        For Each tan In TANGEN
            If tan.MonthJisuu.Count = 0 Then Continue For

            If tan.Bunrii.Contains(intId) Then
                Return True
            End If
        Next

        Return False
    End Function
End Class
