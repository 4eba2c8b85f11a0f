' Layout helpers for ActiveReports section reports: each one adds text boxes, lines or pictures to
' a ControlCollection, or measures text with GDI+ or an ActiveReports Page to choose widths and
' font sizes. The 一覧フォーマット row map drives the grid built by 道徳内容項目一覧Ex, while 道徳内容項目一覧 lays its
' items out in balanced columns. The CalculateColWidth overloads that take blnDotoku split one
' column width into the shared P_DotokuWidth, P_TangenWidth and P_JisuuWidth, and the three-box
' CreateTextBox overload reads those values, so one of those overloads must run before it. Most
' positions are in inches, with millimetre figures divided by 25.4.
Imports ComDB.DBGlobal
Imports PRJ_Syuuan

Public Class ReportUnility

    Public Shared 月別単元配当表余白 As GrapeCity.ActiveReports.PaddingEx
    Public Shared 時系列余白 As GrapeCity.ActiveReports.PaddingEx
    Public Shared 内容項目別余白 As GrapeCity.ActiveReports.PaddingEx

    ''' <summary>
    ''' Row map for the six-column table: element 0 is the left group code, 1 the left item number,
    ''' 2 the right group code and 3 the right item number. One list entry is one table row.
    ''' </summary>
    Public Class 一覧フォーマット
        Inherits System.Collections.Generic.List(Of System.Object())

        Public Sub New(intNen As Integer)
            ' Values 1–2, 3–4 and 5–6 share a layout, and any other intNen leaves the list empty.
            ' For intNen 3 the left half shows A items 1–5 and 0, then B items 6–10, while the
            ' right half shows C items 11–17, then D items 18–20 and 0.
            Select Case intNen
                Case 1, 2
                    MyBase.Add({"A", 1, "C", 10})
                    MyBase.Add({"A", 2, "C", 11})
                    MyBase.Add({"A", 3, "C", 12})
                    MyBase.Add({"A", 4, "C", 13})
                    MyBase.Add({"A", 5, "C", 14})
                    MyBase.Add({"A", 0, "C", 15})
                    MyBase.Add({"B", 6, "C", 16})
                    MyBase.Add({"B", 7, "D", 17})
                    MyBase.Add({"B", 8, "D", 18})
                    MyBase.Add({"B", 9, "D", 19})
                Case 3, 4
                    MyBase.Add({"A", 1, "C", 11})
                    MyBase.Add({"A", 2, "C", 12})
                    MyBase.Add({"A", 3, "C", 13})
                    MyBase.Add({"A", 4, "C", 14})
                    MyBase.Add({"A", 5, "C", 15})
                    MyBase.Add({"A", 0, "C", 16})
                    MyBase.Add({"B", 6, "C", 17})
                    MyBase.Add({"B", 7, "D", 18})
                    MyBase.Add({"B", 8, "D", 19})
                    MyBase.Add({"B", 9, "D", 20})
                    MyBase.Add({"B", 10, "D", 0})
                Case 5, 6
                    MyBase.Add({"A", 1, "C", 12})
                    MyBase.Add({"A", 2, "C", 13})
                    MyBase.Add({"A", 3, "C", 14})
                    MyBase.Add({"A", 4, "C", 15})
                    MyBase.Add({"A", 5, "C", 16})
                    MyBase.Add({"A", 6, "C", 17})
                    MyBase.Add({"B", 7, "C", 18})
                    MyBase.Add({"B", 8, "D", 19})
                    MyBase.Add({"B", 9, "D", 20})
                    MyBase.Add({"B", 10, "D", 21})
                    MyBase.Add({"B", 11, "D", 22})
            End Select
        End Sub

        ''' <summary>
        ''' Returns the index of the first row whose left or right group equals strCode, or -1 when
        ''' no row matches. For intNen 1, Row("A") is 0, Row("B") is 6, Row("C") is 0 and Row("D")
        ''' is 7.
        ''' </summary>
        Public Function Row(strCode As String) As Integer
            With Me
                Dim intRow As Integer = 0
                For Each rowData In Me
                    If rowData(0) = strCode OrElse rowData(2) = strCode Then
                        Return intRow
                    End If
                    intRow += 1
                Next
            End With
            Return -1
        End Function

        ''' <summary>
        ''' Counts the rows holding strCode in either group column, which becomes the cell's row
        ''' span. For intNen 1 the counts are A=6, B=4, C=7 and D=3.
        ''' </summary>
        Public Function RowCount(strCode As String) As Integer
            With Me
                Dim intRow As Integer = 0
                For Each rowData In Me
                    If rowData(0) = strCode OrElse rowData(2) = strCode Then
                        intRow += 1
                    End If
                Next
                Return intRow
            End With
        End Function

    End Class

    ''' <summary>
    ''' Draws a one-row colour key starting at sngLeftWidth: each category gets a box with its name
    ''' and its colour, with vertical dividers between boxes and a top and bottom rule across the
    ''' full width. Returns False without drawing anything when lstBunrui is empty.
    ''' </summary>
    Public Shared Function 色凡例(TCN As ComTeacher.TCN, l As GrapeCity.ActiveReports.SectionReportModel.ControlCollection,
                               intNen As Integer, sngLeftWidth As Single, sngY As Single, lstBunrui As List(Of Integer)) As Boolean
        If lstBunrui.Count = 0 Then
            Return False
        End If

        ' Available width is 420 less both margins, converted from mm to inches, minus the left
        ' offset, and it is then shared equally among the categories.
        Dim sngWidth As Single = (420 - P_左余白 - P_右余白) / 25.4 - sngLeftWidth
        Dim sngX As Single = sngLeftWidth
        sngWidth /= lstBunrui.Count
        ' Caps each box at 50 mm (1.9685 in). For example, 3 categories sharing 9 in would get 3
        ' in each, so they are capped and the key ends about 5.9 in past sngLeftWidth.
        If sngWidth > 1.968503937007874 Then
            sngWidth = 1.968504
        End If

        ' Left border of the first box. Every box then adds its own right-hand divider.
        Dim line As New GrapeCity.ActiveReports.SectionReportModel.Line
        line.LineColor = Color.Black
        line.LineWeight = 1
        line.X1 = sngX
        line.X2 = sngX
        line.Y1 = sngY
        line.Y2 = sngY + P_色凡例高さ
        l.Add(line)

        Dim sec As TaldeLix.SY_BUNRUI_KOMOKU
        For Each intBunrui As Integer In lstBunrui
            ' Takes the fill colour from the G_SY category record (A, R, G, B) and the label from
            ' the TCN record for year intNen and the same category number.
            sec = G_SY.L_SY_BUNRUI_KOMOKU.Pickup(intBunrui)
            Dim sub_ As ComTeacher.TC_BUNRUI_KOMOKU = TCN.L_TC_BUNRUI_KOMOKU.Pickup(intNen, intBunrui)

            Dim tbx As New GrapeCity.ActiveReports.SectionReportModel.TextBox
            tbx.Left = sngX
            tbx.Top = sngY
            tbx.Width = sngWidth
            tbx.Height = P_色凡例高さ
            tbx.Font = P_色凡例フォント
            tbx.Text = sub_.NAME
            tbx.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
            tbx.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle
            tbx.ShrinkToFit = True
            tbx.BackColor = Color.FromArgb(sec.A, sec.R, sec.G, sec.B)
            l.Add(tbx)

            ' sngX ends at the right edge of the last box, which bounds the two horizontal rules
            ' below.
            sngX += sngWidth

            line = New GrapeCity.ActiveReports.SectionReportModel.Line
            line.LineColor = Color.Black
            line.LineWeight = 1
            line.X1 = sngX
            line.X2 = sngX
            line.Y1 = sngY
            line.Y2 = sngY + P_色凡例高さ
            l.Add(line)
        Next

        line = New GrapeCity.ActiveReports.SectionReportModel.Line
        line.LineColor = Color.Black
        line.LineWeight = 1
        line.X1 = sngLeftWidth
        line.X2 = sngX
        line.Y1 = sngY
        line.Y2 = sngY
        line.BringToFront()
        l.Add(line)

        line = New GrapeCity.ActiveReports.SectionReportModel.Line
        line.LineColor = Color.Black
        line.LineWeight = 1
        line.X1 = sngLeftWidth
        line.X2 = sngX
        line.Y1 = sngY + P_色凡例高さ
        line.Y2 = sngY + P_色凡例高さ
        l.Add(line)

        Return True
    End Function


    ''' <summary>
    ''' Builds the 道徳内容項目 grid with ReportHyo and right-aligns it on sngR. Each half is 28 + 10 + 50
    ''' mm wide, so the whole grid is 176 mm. Returns the grid height plus one default row, which
    ''' holds the heading placed at sngY.
    ''' </summary>
    Public Shared Function 道徳内容項目一覧Ex(SY As TaldeLix.SY, l As GrapeCity.ActiveReports.SectionReportModel.ControlCollection, intNen As Integer, sngR As Single, sngY As Single, intCols As Integer) As Single
        Dim frmt As New 一覧フォーマット(intNen)
        Dim hyo As New PRJ_Syuuan.ReportHyo
        With hyo
            .DefaultWidth = 10 / 25.4
            .DefaultHeight = 3.5 / 25.4
            .DefaultFont = P_道徳内容項目フォント
            .DefaultHorizontanAlignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Left
            .DefaultVerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle
            ' One grid row per format row and six columns: group text, number and name for the
            ' left half, then the same three for the right half.
            .Initialize(frmt.Count, 6)
            .CreateControl(l)

            Dim sngColWidth1 As Single = 28 / 25.4
            Dim sngColWidth2 As Single = 10 / 25.4
            Dim sngColWidth3 As Single = 50 / 25.4
            Dim sngColWidth4 As Single = 28 / 25.4
            Dim sngColWidth5 As Single = 10 / 25.4
            Dim sngColWidth6 As Single = 50 / 25.4
            .Cols(0).Width = sngColWidth1
            .Cols(1).Width = sngColWidth2
            .Cols(2).Width = sngColWidth3
            .Cols(3).Width = sngColWidth4
            .Cols(4).Width = sngColWidth5
            .Cols(5).Width = sngColWidth6
            .Left = sngR - sngColWidth1 - sngColWidth2 - sngColWidth3 - sngColWidth4 - sngColWidth5 - sngColWidth6
            ' The grid starts one default row height (3.5 mm) below sngY, leaving that strip for
            ' the heading text box.
            .Top = sngY + .DefaultHeight

            ' Group cells span their rows. For intNen 1, A at row 0 spans 6 rows and B at row 6
            ' spans 4 in column 0, while C at row 0 spans 7 and D at row 7 spans 3 in column 3.
            ' Row returns -1 if a code is absent, so every year layout includes all four codes.
            .Cells(frmt.Row("A"), 0).RowSpan = frmt.RowCount("A")
            .Cells(frmt.Row("B"), 0).RowSpan = frmt.RowCount("B")
            .Cells(frmt.Row("C"), 3).RowSpan = frmt.RowCount("C")
            .Cells(frmt.Row("D"), 3).RowSpan = frmt.RowCount("D")

            ' Entries 0 to 3 of L_SY_DOTOKU_NERAI label groups A to D in that order, so the list
            ' needs at least four entries.
            .Cells(frmt.Row("A"), 0).Text = SY.L_SY_DOTOKU_NERAI(0).CODE & " " & SY.L_SY_DOTOKU_NERAI(0).NERAI
            .Cells(frmt.Row("B"), 0).Text = SY.L_SY_DOTOKU_NERAI(1).CODE & " " & SY.L_SY_DOTOKU_NERAI(1).NERAI
            .Cells(frmt.Row("C"), 3).Text = SY.L_SY_DOTOKU_NERAI(2).CODE & " " & SY.L_SY_DOTOKU_NERAI(2).NERAI
            .Cells(frmt.Row("D"), 3).Text = SY.L_SY_DOTOKU_NERAI(3).CODE & " " & SY.L_SY_DOTOKU_NERAI(3).NERAI

            Dim j As Integer = 0
            For Each row In frmt
                ' Looks up the item for this year by the left and right numbers of the row. When
                ' Pickup returns Nothing, both cells of that half show a dash.
                Dim dtk As TaldeLix.SY_DOTOKU_NAIYO_KOMOKU = SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(intNen, row(1))
                Dim dtk2 As TaldeLix.SY_DOTOKU_NAIYO_KOMOKU = SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(intNen, row(3))
                If Not dtk Is Nothing Then
                    .Cells(j, 1).Text = row(1).ToString
                    .Cells(j, 2).Text = dtk.NAME
                Else
                    .Cells(j, 1).Text = "―"
                    .Cells(j, 2).Text = "―"
                End If
                If Not dtk2 Is Nothing Then
                    .Cells(j, 4).Text = row(3).ToString
                    .Cells(j, 5).Text = dtk2.NAME
                Else
                    .Cells(j, 4).Text = "―"
                    .Cells(j, 5).Text = "―"
                End If
                .Cells(j, 1).HorizontanAlignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
                .Cells(j, 4).HorizontanAlignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
                j += 1
            Next
            .Draw()
            .PushAll(1, Nothing, Nothing)

            ' The heading box is created at the grid's top and then moved up to sngY, into the
            ' strip kept free above the grid. Its width covers the left half.
            Dim tbx As GrapeCity.ActiveReports.SectionReportModel.TextBox = CreateTextBox(l, P_道徳内容項目フォント, .Left, .Top, sngColWidth1 + sngColWidth2 + sngColWidth3, .DefaultHeight)
            tbx.Text = "◆ 道徳内容項目"
            tbx.Left = .Left
            tbx.Top = sngY
            tbx.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Left
            tbx.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle

        End With
        Return hyo.TotalHeight + hyo.DefaultHeight
    End Function


    ''' <summary>
    ''' Lays the items for year intNen out in columns filled top to bottom, with column 1 leftmost
    ''' and the last column ending at sngR, then frames them with four lines. Returns the frame's
    ''' bottom Y. The item list must be non-empty and intCols above zero.
    ''' </summary>
    Public Shared Function 道徳内容項目一覧(SY As TaldeLix.SY, l As GrapeCity.ActiveReports.SectionReportModel.ControlCollection, intNen As Integer, sngR As Single, sngY As Single, intCols As Integer) As Single
        Dim intLines As Integer = 0
        Dim lst As List(Of TaldeLix.SY_DOTOKU_NAIYO_KOMOKU) = SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(intNen)
        ' Rows needed are the ceiling of count / intCols. The column count is then recomputed from
        ' the rows so no column is left empty. For example, 9 items in 4 columns gives 3 rows, and
        ' intCols becomes 3.
        If lst.Count Mod intCols = 0 Then
            intLines = Math.Floor(lst.Count / intCols)
        Else
            intLines = Math.Floor(lst.Count / intCols) + 1
        End If
        If lst.Count Mod intLines = 0 Then
            intCols = Math.Floor(lst.Count / intLines)
        Else
            intCols = Math.Floor(lst.Count / intLines) + 1
        End If

        Dim dic As New Dictionary(Of Integer, List(Of GrapeCity.ActiveReports.SectionReportModel.TextBox))
        Dim intI As Integer = 1
        Dim intJ As Integer = 1
        ' A 1×1 bitmap supplies a Graphics set to inches, so that MeasureString returns box sizes
        ' in the report's units. Each text is measured within a 3×3 inch limit.
        Using b As New Bitmap(1, 1)
            Using g As Graphics = Graphics.FromImage(b)
                g.PageUnit = GraphicsUnit.Inch
                For Each dot In lst
                    Dim tbx As GrapeCity.ActiveReports.SectionReportModel.TextBox = CreateTextBox(l, P_道徳内容項目フォント, 0, 0, 0, 0)
                    ' IDs are padded to two characters so one-digit and two-digit numbers take the
                    ' same leading width.
                    Dim sz As SizeF = g.MeasureString(dot.ID.ToString.PadLeft(2, " "c) & " " & dot.NAME, P_道徳内容項目フォント, New SizeF(3, 3))
                    tbx.Width = sz.Width
                    tbx.Height = sz.Height
                    tbx.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Left
                    tbx.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle
                    tbx.Value = dot.ID.ToString.PadLeft(2, " "c) & " " & dot.NAME

                    If dic.ContainsKey(intJ) = False Then
                        Dim lstTbx As New List(Of GrapeCity.ActiveReports.SectionReportModel.TextBox)
                        lstTbx.Add(tbx)
                        dic.Add(intJ, lstTbx)
                    Else
                        Dim lstTbx As List(Of GrapeCity.ActiveReports.SectionReportModel.TextBox) = dic(intJ)
                        lstTbx.Add(tbx)
                    End If

                    ' After intLines items, filling moves on to the next column key in dic, so
                    ' every column but the last is full.
                    intI += 1
                    If intI > intLines Then
                        intJ += 1
                        intI = 1
                    End If
                Next
            End Using
        End Using

        Dim sngGap As Single = 1 / 25.4
        Dim sngX As Single = sngR
        ' Columns are placed right to left. Each column is as wide as its widest box, its boxes
        ' are left-aligned at that column's left edge, and a 1 mm gap separates both boxes and
        ' columns.
        For idx As Integer = intCols To 1 Step -1
            Dim lstTbx As List(Of GrapeCity.ActiveReports.SectionReportModel.TextBox) = dic(idx)
            Dim sngW As Single = 0
            For Each tbx In lstTbx
                If tbx.Width > sngW Then
                    sngW = tbx.Width
                End If
            Next
            Dim sngY2 As Single = sngY + sngGap
            For Each tbx In lstTbx
                tbx.Left = sngX - sngW
                tbx.Top = sngY2
                sngY2 += (tbx.Height + sngGap)
            Next
            sngX -= sngW + sngGap
        Next

        ' The frame runs from column 1's left edge to the right edge of the last column's first
        ' box. The bottom comes from column 1's last box, which is always full.
        Dim sngLX1 As Single = dic(1)(0).Left
        Dim sngLX2 As Single = dic(intCols)(0).Left + dic(intCols)(0).Width
        Dim sngRY1 As Single = sngY
        Dim sngRY2 As Single = dic(1)(intLines - 1).Top + dic(1)(intLines - 1).Height

        CreateLine(l, sngLX1, sngRY1, sngLX2, sngRY1, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid)
        CreateLine(l, sngLX2, sngRY1, sngLX2, sngRY2, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid)
        CreateLine(l, sngLX1, sngRY2, sngLX2, sngRY2, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid)
        CreateLine(l, sngLX1, sngRY1, sngLX1, sngRY2, GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid)

        Return sngRY2
    End Function

    ''' <summary>
    ''' Counts months whose DAYS is non-zero and divides the free width (printable width minus the
    ''' subject column and twice the total width) among them, capped by P_月横最大月幅 when that is
    ''' non-zero. The result is then split into the three sub-widths.
    ''' </summary>
    Public Shared Function CalculateColWidth(prnMonth As DIC_REP_MONTH, lstMonth As List(Of Integer), blnDotoku As Boolean) As Single
        Dim intCols As Integer = 0
        For Each intTuki As Integer In lstMonth
            Dim rep As REP_MONTH = prnMonth.Item(intTuki)
            If rep.DAYS <> 0 Then
                intCols += 1
            End If
        Next

        Dim W As Single = (P_印刷可能幅 - P_月横科目幅 - P_月別単元配当表合計幅 * 2) / intCols
        If P_月横最大月幅 <> 0 AndAlso W > P_月横最大月幅 Then
            W = P_月横最大月幅
        End If
        ' The 道徳 width is clamped between its minimum and maximum, and the 時数 width is capped at
        ' its maximum. The unit width takes the remainder, so raising the 道徳 width to its minimum
        ' narrows P_TangenWidth.
        If blnDotoku = True Then
            P_DotokuWidth = W * P_道徳幅割合
            P_JisuuWidth = W * P_時数幅割合

            If P_DotokuWidth < P_道徳幅最小 Then
                P_DotokuWidth = P_道徳幅最小
            End If

            If P_DotokuWidth > P_道徳幅最大 Then
                P_DotokuWidth = P_道徳幅最大
            End If

            If P_JisuuWidth > P_時数幅最大 Then
                P_JisuuWidth = P_時数幅最大
            End If
            P_TangenWidth = W - P_DotokuWidth - P_JisuuWidth
        Else
            P_DotokuWidth = 0
            P_JisuuWidth = W * P_時数幅割合
            If P_JisuuWidth > P_時数幅最大 Then
                P_JisuuWidth = P_時数幅最大
            End If
            P_TangenWidth = W - P_JisuuWidth
        End If

        Return W
    End Function

    ''' <summary>
    ''' Same split as the month version, but the free width excludes the month column and is shared
    ''' equally among every subject in lstKamoku.
    ''' </summary>
    Public Shared Function CalculateColWidth(lstKamoku As List(Of REP_KAMOKU), blnDotoku As Boolean) As Single
        Dim W As Single = (P_印刷可能幅 - P_月縦月幅 - P_月別単元配当表合計幅 * 2) / lstKamoku.Count
        If P_月縦最大科目幅 <> 0 AndAlso W > P_月縦最大科目幅 Then
            W = P_月縦最大科目幅
        End If
        If blnDotoku = True Then
            P_DotokuWidth = W * P_道徳幅割合
            P_JisuuWidth = W * P_時数幅割合

            If P_DotokuWidth < P_道徳幅最小 Then
                P_DotokuWidth = P_道徳幅最小
            End If

            If P_DotokuWidth > P_道徳幅最大 Then
                P_DotokuWidth = P_道徳幅最大
            End If

            If P_JisuuWidth > P_時数幅最大 Then
                P_JisuuWidth = P_時数幅最大
            End If
            P_TangenWidth = W - P_DotokuWidth - P_JisuuWidth
        Else
            P_DotokuWidth = 0
            P_JisuuWidth = W * P_時数幅割合
            If P_JisuuWidth > P_時数幅最大 Then
                P_JisuuWidth = P_時数幅最大
            End If
            P_TangenWidth = W - P_JisuuWidth
        End If
        Return W
    End Function

    Public Shared Function CalculateColWidth(lstMonth As List(Of Integer)) As Single
        Dim intCols As Integer = 0

        Return 0
    End Function

    ''' <summary>
    ''' Shares the printable width, less the 道徳内容項目別 item column, among all subjects. When any
    ''' subject has the code C_道徳教科, one double-rule gap is also reserved, and only one gap however
    ''' many match.
    ''' </summary>
    Public Shared Function CalculateColWidth(lstKamoku As List(Of REP_KAMOKU)) As Single
        Dim intCols As Integer = 0
        Dim sngWrapWidth As Single = 0
        For Each rk As REP_KAMOKU In lstKamoku
            If rk.SubjectCd = ComShare.CS.clsCst.C_道徳教科 Then
                sngWrapWidth += NenkanSidoConst.P_２重線間隔
                Exit For
            End If
        Next
        For Each rk As REP_KAMOKU In lstKamoku
            intCols += 1
        Next

        Return (NenkanSidoConst.P_印刷可能幅 - NenkanSidoGlobals.P_道徳内容項目別項目幅 - sngWrapWidth) / intCols
    End Function

    ''' <summary>
    ''' Creates the text box, adds it to l and returns it so callers can set text and alignment.
    ''' </summary>
    Public Shared Function CreateTextBox(l As GrapeCity.ActiveReports.SectionReportModel.ControlCollection, f As Font, x As Single, y As Single, w As Single, h As Single) As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Dim tbx As New GrapeCity.ActiveReports.SectionReportModel.TextBox
        tbx.Left = x
        tbx.Top = y
        tbx.Width = w
        tbx.Height = h
        tbx.Font = f
        l.Add(tbx)
        Return tbx
    End Function

    ''' <summary>
    ''' Places up to three boxes side by side from x, using the widths set by CalculateColWidth: 道徳
    ''' (only when blnDotoku is set), then 単元, then 時数. Element 0 of the returned array is Nothing
    ''' when blnDotoku is False.
    ''' </summary>
    Public Shared Function CreateTextBox(l As GrapeCity.ActiveReports.SectionReportModel.ControlCollection, f As Font, blnDotoku As Boolean, x As Single, y As Single, h As Single) As GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Dim tbxDtk As GrapeCity.ActiveReports.SectionReportModel.TextBox = Nothing
        If blnDotoku = True Then
            tbxDtk = CreateTextBox(l, f, x, y, P_DotokuWidth, h)
            tbxDtk.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Left
            tbxDtk.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Top
            tbxDtk.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 2, 0, 0)
            tbxDtk.BackColor = P_道徳背景
            tbxDtk.CanGrow = False
            x += P_DotokuWidth
        End If

        Dim tbxTngn As GrapeCity.ActiveReports.SectionReportModel.TextBox = CreateTextBox(l, f, x, y, P_TangenWidth, h)
        tbxTngn.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Left
        tbxTngn.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Top
        tbxTngn.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 2, 0, 0)
        tbxTngn.BackColor = Color.Transparent
        tbxTngn.CanGrow = False
        x += P_TangenWidth

        Dim tbxJsu As GrapeCity.ActiveReports.SectionReportModel.TextBox = CreateTextBox(l, f, x, y, P_JisuuWidth, h)
        ' The 時数 box uses its own font, does not wrap, and shrinks its text to fit the narrow
        ' column.
        tbxJsu.Font = P_月別単元配当表時数フォント
        tbxJsu.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        tbxJsu.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Top
        tbxJsu.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 2, 0, 0)
        tbxJsu.BackColor = P_時数背景
        tbxJsu.WrapMode = GrapeCity.ActiveReports.Document.Section.WrapMode.NoWrap
        tbxJsu.ShrinkToFit = True
        tbxJsu.CanGrow = False
        Return {tbxDtk, tbxTngn, tbxJsu}
    End Function

    ''' <summary>
    ''' Its width is always P_道徳内容項目別科目幅, and a Nothing font falls back to P_道徳内容項目別単元フォント.
    ''' </summary>
    Public Shared Function 内容項目別Tbx(l As GrapeCity.ActiveReports.SectionReportModel.ControlCollection,
                                      f As Font, x As Single, y As Single, h As Single) As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Dim tbx As New GrapeCity.ActiveReports.SectionReportModel.TextBox
        tbx.Left = x
        tbx.Top = y
        tbx.Width = P_道徳内容項目別科目幅
        tbx.Height = h
        If f Is Nothing Then
            tbx.Font = P_道徳内容項目別単元フォント
        Else
            tbx.Font = f
        End If
        l.Add(tbx)
        Return tbx
    End Function

    ''' <summary>
    ''' Adds a black, 1-weight line from (x1, y1) to (x2, y2) and returns it. The style is solid
    ''' unless given.
    ''' </summary>
    Public Shared Function CreateLine(l As GrapeCity.ActiveReports.SectionReportModel.ControlCollection,
                                      x1 As Single, y1 As Single, x2 As Single, y2 As Single,
                                      Optional prmStyle As GrapeCity.ActiveReports.SectionReportModel.LineStyle = GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid) As GrapeCity.ActiveReports.SectionReportModel.Line
        Dim lin As New GrapeCity.ActiveReports.SectionReportModel.Line
        lin.X1 = x1
        lin.Y1 = y1
        lin.X2 = x2
        lin.Y2 = y2
        lin.LineColor = Color.Black
        lin.LineWeight = 1
        lin.LineStyle = prmStyle
        l.Add(lin)
        Return lin
    End Function

    ''' <summary>
    ''' The font shrinks in 0.5-point steps until the measured height fits within h or another
    ''' step would go below sngMinSize. The returned font can still overflow at the minimum size. The layout
    ''' height is h * 4 so that overflow past h can be measured.
    ''' </summary>
    Public Shared Function GetFontSize(u As GraphicsUnit, strText As String, f As Font, w As Single, h As Single, Optional sngMinSize As Single = 6) As Font
        ' The bitmap exists only to supply a Graphics. Setting PageUnit to u means w, h and the
        ' measured size are all in that unit. For example, starting at 9 pt with the minimum at 6
        ' pt, the sizes tried are 9, 8.5 and so on down to 6.
        Using b As New Bitmap(1, 1)
            Using g As Graphics = Graphics.FromImage(b)
                g.PageUnit = u
                Dim sz As New SizeF(0, 0)
                Do
                    sz = g.MeasureString(strText, f, New SizeF(w, h * 4))
                    If sz.Height <= h Then
                        Exit Do
                    End If
                    If f.Size - 0.5 < sngMinSize Then
                        Exit Do
                    End If
                    ' The Font(FontFamily, Single) constructor gives a regular-style font in
                    ' points, whatever the style of f.
                    f = New Font(f.FontFamily, f.Size - 0.5)
                Loop
            End Using
        End Using
        Return f
    End Function

    ''' <summary>
    ''' Measures the text wrapped at width w and returns the smallest count from 1 to 20 whose
    ''' multiple of P_LineHeight holds the height. If the text needs more than 20 lines it returns
    ''' 1. For example, a height of 0.35 with a line height of 0.15 gives 3.
    ''' </summary>
    Public Shared Function GetLines(strText As String, f As Font, w As Single, h As Single) As Integer
        Using b As New Bitmap(200, 200)
            Using g As Graphics = Graphics.FromImage(b)
                g.PageUnit = GraphicsUnit.Inch
                Dim sz As SizeF = g.MeasureString(strText, f, New SizeF(w, h * 20))
                For idx As Integer = 1 To 20
                    If sz.Height <= P_LineHeight * idx Then
                        Return idx
                    End If
                Next
                Return 1
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Single-line size of the text as measured by the ActiveReports page, with wrapping turned
    ''' off.
    ''' </summary>
    Public Shared Function GetReportSize(strText As String, f As Font) As SizeF
        Dim p As New GrapeCity.ActiveReports.Document.Section.Page
        p.WrapMode = GrapeCity.ActiveReports.Document.Section.WrapMode.NoWrap
        p.Font = f
        Return p.MeasureText(strText)
    End Function

    ''' <summary>
    ''' Like the GDI+ version, but measures with the ActiveReports page at word wrap and requires
    ''' both width and height to fit before it stops shrinking. The result can still overflow at
    ''' sngMinSize.
    ''' </summary>
    Public Shared Function GetFontSize(strText As String, f As Font, w As Single, h As Single, Optional sngMinSize As Single = 6) As Font
        Dim p As New GrapeCity.ActiveReports.Document.Section.Page
        p.WrapMode = GrapeCity.ActiveReports.Document.Section.WrapMode.WordWrap
        p.Width = w
        p.Height = h * 4
        Do
            p.Font = f
            Dim sz As SizeF = p.MeasureParagraphHeight(strText, w)
            If sz.Width <= w AndAlso sz.Height <= h Then
                Exit Do
            End If
            If f.Size - 0.5 < sngMinSize Then
                Exit Do
            End If
            f = New Font(f.FontFamily, f.Size - 0.5)
        Loop
        Return f
    End Function

    ''' <summary>
    ''' Same shrinking loop, but it returns an Object array: element 0 is the chosen Font and
    ''' element 1 is the last measured height plus 0.02. Callers must cast both elements.
    ''' </summary>
    Public Shared Function GetReportSize(strText As String, f As Font, w As Single, h As Single, Optional sngMinSize As Single = 6) As Object()
        Dim p As New GrapeCity.ActiveReports.Document.Section.Page
        p.WrapMode = GrapeCity.ActiveReports.Document.Section.WrapMode.WordWrap
        p.Width = w
        p.Height = h * 4
        Dim sz As SizeF
        Do
            p.Font = f
            sz = p.MeasureParagraphHeight(strText, w)
            If sz.Width <= w AndAlso sz.Height <= h Then
                Exit Do
            End If
            If f.Size - 0.5 < sngMinSize Then
                Exit Do
            End If
            f = New Font(f.FontFamily, f.Size - 0.5)
        Loop
        Return {f, sz.Height + 0.02}
    End Function

    ''' <summary>
    ''' Gathers the lines first and reorders them after the enumeration ends, which puts every line
    ''' above the other controls, in their original order.
    ''' </summary>
    Public Shared Sub LineBringToFront(l As GrapeCity.ActiveReports.SectionReportModel.ControlCollection)
        Dim lst As New List(Of GrapeCity.ActiveReports.SectionReportModel.ARControl)
        For Each ctl As GrapeCity.ActiveReports.SectionReportModel.ARControl In l
            If TypeOf ctl Is GrapeCity.ActiveReports.SectionReportModel.Line Then
                lst.Add(ctl)
            End If
        Next
        For Each ctl In lst
            ctl.BringToFront()
        Next
    End Sub

    ''' <summary>
    ''' Same pattern as LineBringToFront, pushing every picture behind the other controls.
    ''' </summary>
    Public Shared Sub PictureSendToBack(l As GrapeCity.ActiveReports.SectionReportModel.ControlCollection)
        Dim lst As New Generic.List(Of GrapeCity.ActiveReports.SectionReportModel.ARControl)
        For Each ctl As GrapeCity.ActiveReports.SectionReportModel.ARControl In l
            If TypeOf ctl Is GrapeCity.ActiveReports.SectionReportModel.Picture Then
                lst.Add(ctl)
            End If
        Next
        For Each ctl In lst
            ctl.SendToBack()
        Next
    End Sub

    ''' <summary>
    ''' Text written downwards: one character to a line, for the narrow subject column.
    ''' </summary>
    Public Shared Function TateString(strText As String) As String
        ' For example, "ABC" becomes "A", "B" and "C" separated by CR-LF, and an empty string
        ' stays empty.
        Return String.Join(vbCrLf, strText.Select(Function(c) c.ToString()))
    End Function

    ''' <summary>
    ''' An intWidth x intHeight picture of the colours from left to right: blended into each other when
    ''' blnGradation is set, else in equal bands. One colour fills the whole picture.
    ''' </summary>
    Public Shared Function PrintColorImage(intWidth As Integer, intHeight As Integer, blnGradation As Boolean, cols As List(Of Color)) As Image
        ' Sizes below 1 are raised to 1 pixel, because Bitmap does not accept a zero dimension.
        ' The caller owns the returned bitmap.
        Dim bmp As New Bitmap(Math.Max(intWidth, 1), Math.Max(intHeight, 1))
        Using g As Graphics = Graphics.FromImage(bmp)
            Dim rc As New Rectangle(0, 0, bmp.Width, bmp.Height)
            ' A gradient needs at least two colours. A single colour takes the band branch and
            ' fills the whole picture, and an empty list leaves the bitmap unpainted.
            If blnGradation AndAlso cols.Count > 1 Then
                Using br As New Drawing2D.LinearGradientBrush(rc, cols(0), cols(cols.Count - 1), Drawing2D.LinearGradientMode.Horizontal)
                    Dim blend As New Drawing2D.ColorBlend(cols.Count)
                    blend.Colors = cols.ToArray()
                    ' Spreads the stop positions evenly from 0 to 1: three colours give 0, 0.5 and
                    ' 1.
                    blend.Positions = Enumerable.Range(0, cols.Count).Select(Function(i) CSng(i / (cols.Count - 1))).ToArray()
                    br.InterpolationColors = blend
                    g.FillRectangle(br, rc)
                End Using
            Else
                For i As Integer = 0 To cols.Count - 1
                    ' Integer division sends the leftover pixels to later bands. For example, a
                    ' width of 10 with 3 colours gives bands 0–3, 3–6 and 6–10.
                    Dim x1 As Integer = rc.Width * i \ cols.Count
                    Dim x2 As Integer = rc.Width * (i + 1) \ cols.Count
                    Using br As New SolidBrush(cols(i))
                        g.FillRectangle(br, x1, 0, x2 - x1, rc.Height)
                    End Using
                Next
            End If
        End Using
        Return bmp
    End Function

End Class
