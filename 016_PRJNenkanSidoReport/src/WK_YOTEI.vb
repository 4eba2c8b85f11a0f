' Collects the WK_YOTEI_ITEM entries for one month and renders them as one text block, either into
' an ActiveReports section or into Excel cells. Yotei joins the item texts with CRLF, and
' GetHolidayPosition repeats that same join to find the character range of each item whose
' KyujitsuFlg is 1, so the two must stay in step. For the report, SetFontSize1 has to run before
' Print, since Print takes its font and box height from the PrintFont and PrintNeeds that
' SetFontSize1 stores. The Excel paths write the joined text into a cell and add each holiday
' range, tagged with row and column, to the caller's pos list.
Imports GrapeCity.ActiveReports.SectionReportModel

Public Class WK_YOTEI
    Inherits List(Of WK_YOTEI_ITEM)
    Public Property MONTH As Integer = 0
    Public Property Box As System.Drawing.Rectangle
    Public Property YoteiList As List(Of Object())
    Public Property StringHeight As Integer = 0
    Public Property StartPos As Integer = 0
    Public Property Lines As Integer = 0
    Public Property PrintFont As Font
    Public Property PrintNeeds As Single

    ''' <summary>
    ''' Sums Lines over all items; an empty list gives 0.
    ''' </summary>
    Private Function TotalLines() As Integer
        TotalLines = 0
        For Each item As WK_YOTEI_ITEM In Me
            TotalLines = TotalLines + item.Lines
        Next
    End Function

    Public Function TotalPrintLines() As Integer
        TotalPrintLines = 0
        For Each item As WK_YOTEI_ITEM In Me
            TotalPrintLines = TotalPrintLines + item.PrintLines
        Next
    End Function

    Private Function TotalHeight() As Integer
        TotalHeight = 0
        For Each item As WK_YOTEI_ITEM In Me
            TotalHeight = TotalHeight + item.Height
        Next
    End Function


    ''' <summary>
    ''' A CRLF goes in only once the joined text is non-empty, so items with empty text at the start
    ''' add no break; texts "A" and "BC" give "A", CRLF, "BC".
    ''' </summary>
    Public Function Yotei() As String
        Yotei = String.Empty
        For Each item As WK_YOTEI_ITEM In Me
            If String.IsNullOrEmpty(Yotei) = False Then
                Yotei = Yotei & vbCrLf
            End If
            Yotei = Yotei & item.Yotei
        Next
    End Function

    ''' <summary>
    ''' Returns {start, length} for each holiday item within the joined text. The print path starts
    ''' at 0 and counts a break as 1 character; the Excel path starts at 1 and counts CR and LF as
    ''' 2. With "A" and holiday "BC", print gives {2,2} and Excel gives {4,2}.
    ''' </summary>
    Public Function GetHolidayPosition(blnPrint As Boolean) As List(Of Integer())
        Dim aryPos As New List(Of Integer())
        Dim str As String = String.Empty
        Dim pos As Integer = 0
        If blnPrint = False Then
            pos = 1
        End If
        For Each item As WK_YOTEI_ITEM In Me
            If String.IsNullOrEmpty(str) = False Then
                str &= vbCrLf
                If blnPrint = True Then
                    pos = pos + 1
                Else
                    pos = pos + 2
                End If
            End If
            str = str & item.Yotei
            If item.KyujitsuFlg = 1 Then
                aryPos.Add({pos, item.Yotei.Length})
            End If
            ' Advances past this item's text whether or not it is a holiday, so later ranges stay
            ' aligned.
            pos = pos + item.Yotei.Length
        Next
        GetHolidayPosition = aryPos
    End Function


    ''' <summary>
    ''' Skips months with zero DAYS. Otherwise it draws a separator at the month column's right edge
    ''' (not for month 3) and places one RichTextBox, colouring each holiday range red.
    ''' </summary>
    Public Sub Print(ct As ControlCollection, prnMonth As DIC_REP_MONTH, intMonth As Integer, sngY As Single, sngH As Single)
        Dim monthY As REP_MONTH = prnMonth(intMonth)
        If monthY.DAYS = 0 Then Exit Sub
        '区切り線作成
        If intMonth <> 3 Then
            '区切り線作成
            Call ReportUnility.CreateLine(ct, monthY.Tx.Left + monthY.Tx.Width, sngY, monthY.Tx.Left + monthY.Tx.Width, sngY + sngH, LineStyle.Solid)
        End If
        Dim rtb As New RichTextBox()
        rtb.Left = monthY.Tx.Left
        rtb.Top = sngY
        rtb.Width = monthY.Tx.Width
        rtb.Height = Me.PrintNeeds
        rtb.Font = Me.PrintFont
        ' The box keeps the PrintNeeds height computed by SetFontSize1 instead of growing with its
        ' text.
        rtb.CanGrow = False
        Dim aryPos As List(Of Integer()) = GetHolidayPosition(True)
        rtb.Text = Me.Yotei
        ' Selecting the whole text first sets one font for all of it, before the red ranges are
        ' applied.
        rtb.SelectionStart = 0
        rtb.SelectionLength = rtb.Text.Length
        rtb.SelectionFont = rtb.Font
        For i As Integer = 0 To aryPos.Count - 1
            rtb.SelectionStart = aryPos(i)(0)
            rtb.SelectionLength = aryPos(i)(1)
            rtb.SelectionColor = Color.Red
        Next
        ct.Add(rtb)
    End Sub

    ''' <summary>
    ''' Asks GetReportSize for a font and height that fit the joined text into the month column's
    ''' width. Element 0 is stored as PrintFont and element 1 as PrintNeeds.
    ''' </summary>
    Public Sub SetFontSize1(prnMonth As DIC_REP_MONTH, intMonth As Integer)
        Dim monthY As REP_MONTH = prnMonth(intMonth)
        If monthY.DAYS = 0 Then Exit Sub

        Dim varReportSize As Object = Nothing
        '文字の位置とサイズを取得
        varReportSize = ReportUnility.GetReportSize(Yotei, P_パネル形式フォント, monthY.Tx.Width, P_パネル科目高さ, 6.0F)
        PrintFont = varReportSize(0)
        PrintNeeds = varReportSize(1)

        ' The height is never allowed below P_パネル科目高さ, so a month with little text still fills a
        ' full row.
        If PrintNeeds < P_パネル科目高さ Then
            PrintNeeds = P_パネル科目高さ
        End If

    End Sub

    ''' <summary>
    ''' Merges columns C1 through C2 on intRow, puts a border on them and writes the joined text
    ''' top-left. Each holiday range goes into pos as {row, C1, start, length}, using the 1-based
    ''' Excel offsets.
    ''' </summary>
    Public Sub OutputExcel(xls As ExcelUtility, strFontName As String, sngFontSize As Single, prnMonth As DIC_REP_MONTH, intMonth As Integer, intRow As Integer, pos As List(Of Integer()))
        Dim monthY As REP_MONTH = prnMonth(intMonth)
        If monthY.DAYS = 0 Then Exit Sub
        Dim intCol1 As Integer = monthY.C1
        Dim intCol2 As Integer = monthY.C2
        With xls
            .CellMerge(intRow, intCol1, intRow, intCol2)
            .Box(intRow, intCol1, intRow, intCol2, 16777216)
            .SetValue(intRow, intCol1, False, False, Yotei)
            .FontName(intRow, intCol1) = strFontName
            .FontSize(intRow, intCol1) = sngFontSize
            .HorizontalAlignment(intRow, intCol1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
            .VerticalAlignment(intRow, intCol1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Top
        End With
        Dim aryPos As List(Of Integer()) = GetHolidayPosition(False)
        For i As Integer = 0 To aryPos.Count - 1
            pos.Add({intRow, monthY.C1, aryPos(i)(0), aryPos(i)(1)})
        Next
    End Sub

    ''' <summary>
    ''' Writes each item on its own row, merged across intCol to intCol+2, red when it is a holiday.
    ''' intRow is passed by value, so the caller's row does not move.
    ''' </summary>
    Public Sub OutputExcel1(xls As ExcelUtility, blnDotoku As Boolean, intRow As Integer, intEndRow As Integer, intCol As Integer)
        For Each item As WK_YOTEI_ITEM In Me
            With xls
                .CellMerge(intRow, intCol, intRow, intCol + 2)
                .SetValue(intRow, intCol, intRow, intCol, True, False, item.Yotei)
                .HorizontalAlignment(intRow, intCol) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
                .VerticalAlignment(intRow, intCol) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Top
                If item.KyujitsuFlg = 1 Then
                    .ForeColor(intRow, intCol) = Color.Red
                End If
            End With
            intRow = intRow + 1
        Next
    End Sub

    ''' <summary>
    ''' Same as OutputExcel1, but each item fills a single column with no merge.
    ''' </summary>
    Public Sub OutputExcel2(xls As ExcelUtility, blnDotoku As Boolean, intRow As Integer, intEndRow As Integer, intCol As Integer)
        For Each item As WK_YOTEI_ITEM In Me
            With xls
                .SetValue(intRow, intCol, intRow, intCol, True, False, item.Yotei)
                .HorizontalAlignment(intRow, intCol) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
                .VerticalAlignment(intRow, intCol) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Top
                If item.KyujitsuFlg = 1 Then
                    .ForeColor(intRow, intCol) = Color.Red
                End If
            End With
            intRow = intRow + 1
        Next
    End Sub

    ''' <summary>
    ''' Writes with the E_道徳時系列 font settings, with no merge or border. When C_授業日数ゼロ月 is True,
    ''' months with zero DAYS are written too.
    ''' </summary>
    Public Sub OutputExcel(xls As ExcelUtility, prnMonth As DIC_REP_MONTH, intMonth As Integer, intRow As Integer, pos As List(Of Integer()))
        Dim monthY As REP_MONTH = prnMonth(intMonth)
        If C_授業日数ゼロ月 = False AndAlso monthY.DAYS = 0 Then Exit Sub
        Dim intCol1 As Integer = monthY.C1
        Dim intCol2 As Integer = monthY.C2
        With xls
            .SetValue(intRow, intCol1, False, False, Yotei)
            .FontName(intRow, intCol1) = E_道徳時系列フォント名
            .FontSize(intRow, intCol1) = E_道徳時系列単元フォントサイズ
            .HorizontalAlignment(intRow, intCol1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
            .VerticalAlignment(intRow, intCol1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Top
        End With
        Dim aryPos As List(Of Integer()) = GetHolidayPosition(False)
        For i As Integer = 0 To aryPos.Count - 1
            pos.Add({intRow, monthY.C1, aryPos(i)(0), aryPos(i)(1)})
        Next
    End Sub

    ''' <summary>
    ''' Sums PrintHeight over all items; an empty list gives 0.
    ''' </summary>
    Public Function GetHeight() As Single
        GetHeight = 0
        For Each item As WK_YOTEI_ITEM In Me
            GetHeight = GetHeight + item.PrintHeight
        Next
    End Function


End Class
