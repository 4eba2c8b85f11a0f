' Lays out one month's label, the month number in full-width digits followed by 月, either as
' ActiveReports controls or as merged, boxed Excel cells, and records the columns and rows it
' covers. The Excel header overloads store the column span in C1/C2, and OutputTangenHeader reads
' it, so a header call must come first on the same instance. The multi-row OutputExcel sets row
' heights, stores R1/R2, boxes each subject using that subject's own C1/C2, and hands the rows to
' each subject's OutputExcel.
Option Explicit On

Imports GrapeCity.ActiveReports.SectionReportModel


''' <summary>
''' 月クラス
''' </summary>
Public Class REP_MONTH
	Public Property MONTH As Integer = 0
	Public Property DAYS As Integer = 0
	Public Property X As Integer = 0
	Public Property W As Integer = 0
	''' <summary>
	''' Left position used by the single-month and time-series Print overloads.
	''' </summary>
	Public Property PrintX As Single = 0
	Public Property PrintW As Single = 0
	Public Property PrintY As Single = 0
	Public Property PrintH As Single = 0
	''' <summary>
	''' Holds the box created by the panel Print, and keeps it when DAYS is 0.
	''' </summary>
	Public Property Tx As TextBox				'テキストボックス
	''' <summary>
	''' Excel column span of the month label, set by the header OutputExcel overloads and read by
	''' OutputTangenHeader.
	''' </summary>
	Public Property C1 As Integer = 0
	Public Property C2 As Integer = 0
	''' <summary>
	''' Excel row span, set by the multi-row OutputExcel.
	''' </summary>
	Public Property R1 As Integer = 0
	Public Property R2 As Integer = 0

	''' <summary>
	''' intX and intD are divided by 100 and then by 25.4 to become inches, the ActiveReports unit.
	''' With intD=500 and DAYS=30, the width is 30*500/100/25.4, about 5.9.
	''' </summary>
	Public Sub Print(ByVal l As ControlCollection, intD As Integer, intX As Integer, sngY As Single)
		' A month with no days adds no controls.
		If (DAYS = 0) Then
			Exit Sub
		End If
		Dim t As New TextBox
		t.Left = CSng(intX / 100 / 25.4)
		t.Top = sngY
		' Months shorter than 5 days still get 5 days of width, so the label has room.
		If (DAYS < 5) Then
			t.Width = CSng(5 * intD / 100 / 25.4)
		Else
			t.Width = CSng(DAYS * intD / 100 / 25.4)
		End If
		t.Height = P_パネル月高さ
		t.Font = P_パネル形式フォント
		t.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
		t.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Bottom
		t.Value = StrConv(MONTH.ToString, VbStrConv.Wide) & "月"
		t.BackColor = P_月など背景色
		l.Add(t)

		Me.Tx = t
		'罫線
		Dim ln As New Line
		ln.LineColor = Color.Black
		ln.LineWeight = 1
		ln.X1 = CSng(intX / 100 / 25.4)
		ln.X2 = CSng(intX / 100 / 25.4)
		ln.Y1 = sngY
		ln.Y2 = sngY + P_パネル月高さ
		l.Add(ln)

	End Sub

	''' <summary>
	''' 単月での出力
	''' </summary>
	Public Sub Print(ByVal l As ControlCollection, blnDotoku As Boolean, sngY As Single, sngH As Single)

		' The width covers the three unit columns, so the label sits above them.
		Dim t As TextBox = ReportUnility.CreateTextBox(l, P_月別単元配当表フォント, PrintX, sngY, P_DotokuWidth + P_TangenWidth + P_JisuuWidth, sngH)
		t.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
		t.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle
		t.Text = StrConv(MONTH.ToString, VbStrConv.Wide) & "月"
		t.BackColor = P_月など背景色

	End Sub

	''' <summary>
	''' 時系列出力
	''' </summary>
	Public Sub Print(ByVal l As ControlCollection, sngY As Single)

		' The width comes from PrintW, and the height is a fixed time-series row height.
		Dim t As TextBox = ReportUnility.CreateTextBox(l, P_道徳時系列フォント, PrintX, sngY, PrintW, P_道徳時系列月高さ)
		t.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
		t.VerticalAlignment = GrapeCity.ActiveReports.Document.Section.VerticalTextAlignment.Middle
		t.Value = StrConv(MONTH.ToString, VbStrConv.Wide) & "月"
		t.BackColor = P_月など背景色

	End Sub

	''' <summary>
	''' パネル日付出力
	''' </summary>
	Public Function OutputExcel(ByVal xls As ExcelUtility, intWidth As Integer, intRow As Integer, intStartCol As Integer) As Integer
		' The span is DAYS*intWidth columns, with a 5-day minimum. With start 10 and width 2, 31
		' days ends at column 71 and 3 days ends at 19. The end column is returned so the caller
		' can continue after it.
		Dim intEndCol As Integer = intStartCol + DAYS * intWidth - 1
		If (DAYS < 5) Then
			intEndCol = intStartCol + 5 * intWidth - 1
		End If

		C1 = intStartCol
		C2 = intEndCol

		With xls
			.CellMerge(intRow, intStartCol, intRow, intEndCol)
			.Box(intRow, intStartCol, intRow, intEndCol)
			.SetValue(intRow, intStartCol, False, False, StrConv(MONTH.ToString, VbStrConv.Wide) & "月")
			' Formatting is applied only to the top-left cell of the merged range.
			.BackColor(intRow, intStartCol) = P_月など背景色
			.FontName(intRow, intStartCol) = E_パネルフォント名
			.FontSize(intRow, intStartCol) = E_パネルデータフォントサイズ
			.HorizontalAlignment(intRow, intStartCol) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.centering
			.VerticalAlignment(intRow, intStartCol) = AdvanceSoftware.ExcelCreator.VerticalAlignment.center
		End With

		Return intEndCol
	End Function

	''' <summary>
	''' 単月での出力
	''' </summary>
	Public Sub OutputExcel(ByVal xls As ExcelUtility, blnDotoku As Boolean, intRow As Integer, intStartCol As Integer)

		C1 = intStartCol
		' Three columns, the same layout OutputTangenHeader expects.
		C2 = intStartCol + 2

		'2列結合
		With xls
			.CellMerge(intRow, Me.C1, intRow, Me.C2)
			.SetValue(intRow, Me.C1, False, False, StrConv(MONTH.ToString, VbStrConv.Wide) & "月")
			.HorizontalAlignment(intRow, Me.C1) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.centering
			.VerticalAlignment(intRow, Me.C1) = AdvanceSoftware.ExcelCreator.VerticalAlignment.center
			.BackColor(intRow, Me.C1) = P_月など背景色
			xls.Box(intRow, Me.C1, intRow, Me.C2)
		End With


	End Sub

	''' <summary>
	'''   3列でのヘッダ出力
	''' </summary>
	Public Sub OutputTangenHeader(ByVal xls As ExcelUtility, blnDotoku As Boolean, intRow As Integer)

		' Relies on C1/C2 already set, with C2 = C1+2.
		Dim intColDt As Integer = Me.C1
		Dim intColTg As Integer = Me.C1 + 1
		Dim intColJi As Integer = Me.C2
		' Without the ◆ column, 単元 moves to C1 and is merged across C1..C1+1.
		If (blnDotoku = False) Then
			intColTg = Me.C1
		End If

		'罫線
		'罫線
		With xls
			.Box(intRow, Me.C1, intRow.ToString, Me.C2)
			If (blnDotoku = False) Then
				xls.CellMerge(intRow, Me.C1, intRow, Me.C1 + 1)
			End If

			'道徳があるとき
			If (blnDotoku = True) Then
				.SetValue(intRow, intColDt, False, False, "◆")
				.HorizontalAlignment(intRow, intColDt) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.centering
				.VerticalAlignment(intRow, intColDt) = AdvanceSoftware.ExcelCreator.VerticalAlignment.center
				.BackColor(intRow, intColDt) = P_月など背景色
				.Right(intRow, intColDt, AdvanceSoftware.ExcelCreator.BorderStyle.BorderDash)
			End If

			.SetValue(intRow, intColTg, False, False, "単元")
			.HorizontalAlignment(intRow, intColTg) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.centering
			.VerticalAlignment(intRow, intColTg) = AdvanceSoftware.ExcelCreator.VerticalAlignment.center
			.BackColor(intRow, intColTg) = P_月など背景色
			' The dashed border at C1+1 separates 単元 from 時 in both layouts.
			.Right(intRow, Me.C1 + 1, AdvanceSoftware.ExcelCreator.BorderStyle.BorderDash)

			.SetValue(intRow, intColJi, False, False, "時")
			.HorizontalAlignment(intRow, intColJi) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.centering
			.VerticalAlignment(intRow, intColJi) = AdvanceSoftware.ExcelCreator.VerticalAlignment.center
			.BackColor(intRow, intColJi) = P_月など背景色

		End With

	End Sub

	''' <summary>
	''' 月からの科目等出力
	''' </summary>
	Public Sub OutputExcel(ByVal xls As ExcelUtility, lstKamoku As LIST_REP_KAMOKU, sngHeight As Single, blnDotoku As Boolean, intRow1 As Integer, intRow2 As Integer, intStartCol As Integer)


		xls.SetMonthText(intRow1, intRow2, 1, Me.MONTH)
		' Every row in the range gets the same height.
		For intRow As Integer = intRow1 To intRow2
			xls.RowHeight(intRow) = sngHeight
		Next

		'罫線
		Me.R1 = intRow1
		Me.R2 = intRow2

		With xls
			For Each xKamoku As REP_KAMOKU In lstKamoku
				.Box(intRow1, xKamoku.C1, intRow2, xKamoku.C2)
				'科目等
				xKamoku.OutputExcel(xls, Me.MONTH, blnDotoku, intRow1, intRow2, intStartCol)

				' A subject whose SeqNo1 is 0 takes one column, and any other takes three. From
				' column 4, subjects with SeqNo1 0 and then 5 start at 4 and 5, and the next one
				' starts at 8.
				If (xKamoku.SeqNo1 = 0) Then
					intStartCol += 1
				Else
					intStartCol += 3
				End If
			Next
		End With

	End Sub


	''' <summary>
	''' 日付件数の最大を調べる
	''' </summary>
	Public Function GetDataCount(ByVal lstKamoku As LIST_REP_KAMOKU) As Integer
		Dim intCount As Integer
		For Each xKamoku As REP_KAMOKU In lstKamoku

		Next

		Return intCount
	End Function

End Class
