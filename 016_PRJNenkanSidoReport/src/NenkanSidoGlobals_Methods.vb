' Two classes live here. ExcelUtility extends ComExcelEx with helpers that address cells by row
' and column number, set formatting, draw black borders, write merged heading and month cells, and
' write values. DefFontName and DefFontSize are copied onto every cell these writers touch. Cells
' flagged for auto-resize are collected in AutoResize, which OpenBook empties for each new book.
' LIST_PR_DATA holds one PR_DATA per printable line and prints report rows by stacking each item's
' PrintHeight into a running Y offset.
Imports System.Drawing
Imports ComControl
Imports ComClass
Imports TaldeLix
Imports ComShare
Imports ComDB

Imports AdvanceSoftware.ExcelCreator
Imports GrapeCity.ActiveReports.SectionReportModel

Public Class ExcelUtility
	Inherits ComControl.ComExcelEx

#Region "メンバー変数"

	''' <summary>
	''' Copied as they stand into Attr.FontName by SetKamokuName, SetMonthText, SetValue and
	''' SetPrintDate, so it must be set before any of those calls.
	''' </summary>
	Public Property DefFontName As String
	''' <summary>
	''' Copied into Attr.FontPoint by the same writers as DefFontName, so it too must be set before
	''' they run.
	''' </summary>
	Public Property DefFontSize As Single
	''' <summary>
	''' SetValue appends to this only when blnAutoResize is True. Each entry holds two address
	''' strings: first the whole written range, then the cell that holds the value. For the
	''' single-cell SetValue both strings are the same.
	''' </summary>
	Public AutoResize As New List(Of String())

#End Region

#Region "コンストラクタ/デストラクタ"

	Public Sub New()
		MyBase.New()
	End Sub

	Public Sub New(ByVal compo As System.ComponentModel.Container)
		MyBase.New(compo)
	End Sub

	''' <summary>
	''' Hides the base OpenBook for this signature so that entries recorded for an earlier book
	''' never carry over into the next one.
	''' </summary>
	Public Overloads Sub OpenBook(ByVal strSaveFile As String, ByVal strTemplate As String)
		MyBase.OpenBook(strSaveFile, strTemplate)
		'幅調整リストをクリアする
		AutoResize.Clear()
	End Sub

#End Region

#Region "プロパティ"

	'行の高さの設定に関わるプロパティ
	Default Public Property RowHeight(ByVal intRow As Integer) As Single
		Get
			' A row's height applies to the whole row, so column 1 of the row is read. Because
			' this is the Default property, instance(intRow) works as shorthand.
			With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, 1))
				Return .RowHeight
			End With
		End Get
		Set(ByVal value As Single)
			With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, 1))
				.RowHeight = value
			End With
		End Set
	End Property

	'列の幅の設定に関わるプロパティ
	Public Property ColWidth(ByVal intCol As Integer) As Single
		Get
			' A column's width applies to the whole column, so row 1 of the column is used for
			' both reading and writing.
			With Me.Cell(clsUtil.ExlR1C1ToA1(1, intCol))
				Return .ColWidth
			End With
		End Get
		Set(ByVal value As Single)
			With Me.Cell(clsUtil.ExlR1C1ToA1(1, intCol))
				.ColWidth = value
			End With
		End Set
	End Property

	'文字列の折り返しに関わるプロパティ
	Public WriteOnly Property WrapText(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean
		Set(ByVal value As Boolean)
			' Each write-only property below turns (intRow, intCol) into an address with
			' clsUtil.ExlR1C1ToA1 and sets one Attr member of that single cell.
			With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
				.Attr.WrapText = value
			End With
		End Set
	End Property

	'水平方向の配置に関わるプロパティ
	Public WriteOnly Property HorizontalAlignment(ByVal intRow As Integer, ByVal intCol As Integer) As AdvanceSoftware.ExcelCreator.HorizontalAlignment
		Set(ByVal value As AdvanceSoftware.ExcelCreator.HorizontalAlignment)
			With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
				.Attr.HorizontalAlignment = value
			End With
		End Set
	End Property

	'垂直方向の配置に関わるプロパティ
	Public WriteOnly Property VerticalAlignment(ByVal intRow As Integer, ByVal intCol As Integer) As AdvanceSoftware.ExcelCreator.VerticalAlignment
		Set(ByVal value As AdvanceSoftware.ExcelCreator.VerticalAlignment)
			With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
				.Attr.VerticalAlignment = value
			End With
		End Set
	End Property

	'文字色に関わるプロパティ
	Public WriteOnly Property ForeColor(ByVal intRow As Integer, ByVal intCol As Integer) As Color
		Set(ByVal value As Color)
			With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
				.Attr.FontColor = value
			End With
		End Set
	End Property

	'背景色に関わるプロパティ
	Public WriteOnly Property BackColor(ByVal intRow As Integer, ByVal intCol As Integer) As Color
		Set(ByVal value As Color)
			With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
				.Attr.BackColor = value
			End With
		End Set
	End Property

	'フォント名に関わるプロパティ
	Public WriteOnly Property FontName(ByVal intRow As Integer, ByVal intCol As Integer) As String
		Set(ByVal value As String)
			With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
				.Attr.FontName = value
			End With
		End Set
	End Property

	'フォントサイズに関わるプロパティ
	Public WriteOnly Property FontSize(ByVal intRow As Integer, ByVal intCol As Integer) As Single
		Set(ByVal value As Single)
			With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
				' The property is named FontSize but writes Attr.FontPoint, the same member the
				' value writers fill from DefFontSize.
				.Attr.FontPoint = value
			End With
		End Set
	End Property

	'文字列の方向に関わるプロパティ
	Public WriteOnly Property Orientation(ByVal intRow As Integer, ByVal intCol As Integer) As AdvanceSoftware.ExcelCreator.Orientation
		Set(ByVal value As AdvanceSoftware.ExcelCreator.Orientation)
			With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
				.Attr.Orientation = value
			End With
		End Set
	End Property

#End Region

#Region "セルマージに関する処理"

	''' <summary>
	''' The four-argument form of ExlR1C1ToA1 yields a range address, so the merge covers the whole
	''' rectangle from (intRow1, intCol1) to (intRow2, intCol2).
	''' </summary>
	Public Sub CellMerge(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2))
			.Attr.MergeCells = True
		End With
	End Sub

#End Region

#Region "罫線の処理"

	''' <summary>
	''' Every border helper comes as a single-cell and a rectangle overload. Each passes one BoxType
	''' to Attr.Box, always in black, and defaults to a thin line.
	''' </summary>
	Public Overloads Sub Box(ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
			.Attr.Box(BoxType.Box, enmStyle, xlColor.xlColor_Black)
		End With
	End Sub

	Public Overloads Sub Box(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2))
			.Attr.Box(BoxType.Box, enmStyle, xlColor.xlColor_Black)
		End With
	End Sub

	Public Overloads Sub Left(ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
			.Attr.Box(BoxType.Left, enmStyle, xlColor.xlColor_Black)
		End With
	End Sub

	Public Overloads Sub Left(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2))
			.Attr.Box(BoxType.Left, enmStyle, xlColor.xlColor_Black)
		End With
	End Sub

	Public Overloads Sub Right(ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
			.Attr.Box(BoxType.Right, enmStyle, xlColor.xlColor_Black)
		End With
	End Sub

	Public Overloads Sub Right(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2))
			.Attr.Box(BoxType.Right, enmStyle, xlColor.xlColor_Black)
		End With
	End Sub

	Public Overloads Sub Over(ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
			.Attr.Box(BoxType.Over, enmStyle, xlColor.xlColor_Black)
		End With
	End Sub

	Public Overloads Sub Over(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2))
			.Attr.Box(BoxType.Over, enmStyle, xlColor.xlColor_Black)
		End With
	End Sub

	Public Overloads Sub Under(ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
			.Attr.Box(BoxType.Under, enmStyle, xlColor.xlColor_Black)
		End With
	End Sub

	Public Overloads Sub Under(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2))
			.Attr.Box(BoxType.Under, enmStyle, xlColor.xlColor_Black)
		End With
	End Sub

	Public Overloads Sub Ltc(ByVal intRow As Integer, ByVal intCol As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol))
			.Attr.Box(BoxType.Ltc, enmStyle, xlColor.xlColor_Black)
		End With
	End Sub

	Public Overloads Sub Ltc(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, Optional ByVal enmStyle As AdvanceSoftware.ExcelCreator.BorderStyle = AdvanceSoftware.ExcelCreator.BorderStyle.Thin)
		With Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2))
			.Attr.Box(BoxType.Ltc, enmStyle, xlColor.xlColor_Black)
		End With
	End Sub

	''' <summary>
	''' When the rows differ, the column span is merged and framed as one block; otherwise only the
	''' single cell is framed. For example, rows 5 to 8 in column 2 become one four-row cell. Text
	''' and all formatting go to the top-left cell (intRow1, intCol). The background colour comes
	''' from NenkanSidoGlobals.P_月など背景色.
	''' </summary>
	Public Sub SetKamokuName(ByVal intRow1 As Integer, ByVal intRow2 As Integer, ByVal intCol As Integer, ByVal strName As String)
		If intRow1 <> intRow2 Then
			Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol, intRow2, intCol)).Attr.MergeCells = True
			Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol, intRow2, intCol)).Attr.Box(BoxType.Box, AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.xlColor_Black)
		Else
			Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.Box(BoxType.Box, AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.xlColor_Black)
		End If
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Value = strName
		' This orientation is set only for subject names, not for month cells.
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.Orientation = AdvanceSoftware.ExcelCreator.Orientation.Orientation_上下逆
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.HorizontalAlignment_Center
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.VerticalAlignment_Distributed
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.WrapText = True
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.FontName = DefFontName
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.FontPoint = DefFontSize
		Me.BackColor(intRow1, intCol) = NenkanSidoGlobals.P_月など背景色
	End Sub

	''' <summary>
	''' Uses the same merge and frame logic as SetKamokuName but writes the month number, a CRLF,
	''' then "月". For intMonth 4, the cell holds "4", a line break and "月", and WrapText keeps the
	''' two on separate lines.
	''' </summary>
	Public Sub SetMonthText(ByVal intRow1 As Integer, ByVal intRow2 As Integer, ByVal intCol As Integer, ByVal intMonth As Integer)
		If intRow1 <> intRow2 Then
			Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol, intRow2, intCol)).Attr.MergeCells = True
			Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol, intRow2, intCol)).Attr.Box(BoxType.Box, AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.xlColor_Black)
		Else
			Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.Box(BoxType.Box, AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.xlColor_Black)
		End If
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Value = intMonth.ToString & vbCrLf & "月"
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.HorizontalAlignment_Center
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.VerticalAlignment_Distributed
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.WrapText = True
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.FontName = DefFontName
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol)).Attr.FontPoint = DefFontSize
		Me.BackColor(intRow1, intCol) = NenkanSidoGlobals.P_月など背景色
	End Sub

#End Region

#Region "値をセルにセットする共通処理"

	''' <summary>
	''' Writes the value and applies wrap and the default font. blnBox adds a thin black frame, and
	''' blnAutoResize records this cell's address in AutoResize.
	''' </summary>
	Public Sub SetValue(ByVal intRow As Integer, ByVal intCol As Integer, ByVal blnAutoResize As Boolean, ByVal blnBox As Boolean, ByVal value As Object)
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Value = value
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.WrapText = True
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontName = DefFontName
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = DefFontSize
		If blnBox = True Then
			Me.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.Box(BoxType.Box, AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.xlColor_Black)
		End If
		If blnAutoResize = True Then
			AutoResize.Add(New String() {clsUtil.ExlR1C1ToA1(intRow, intCol), clsUtil.ExlR1C1ToA1(intRow, intCol)})
		End If
	End Sub

	''' <summary>
	''' Merges only when the range covers more than one cell. (3,2)-(3,5) merges four cells across
	''' row 3, while (3,2)-(3,2) stays a plain cell.
	''' </summary>
	Public Sub SetValue(ByVal intRow1 As Integer, ByVal intCol1 As Integer, ByVal intRow2 As Integer, ByVal intCol2 As Integer, ByVal blnAutoResize As Boolean, ByVal blnBox As Boolean, ByVal value As Object)
		If intRow1 <> intRow2 OrElse intCol1 <> intCol2 Then
			Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.MergeCells = True
		End If
		If blnBox = True Then
			' The frame goes around the whole range, whereas the value and font below are set on
			' the top-left cell only.
			Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2)).Attr.Box(BoxType.Box, AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.xlColor_Black)
		End If
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1)).Value = value
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1)).Attr.WrapText = True
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1)).Attr.FontName = DefFontName
		Me.Cell(clsUtil.ExlR1C1ToA1(intRow1, intCol1)).Attr.FontPoint = DefFontSize
		If blnAutoResize = True Then
			' Records the range together with its top-left cell, so both the merged area and the
			' value cell are known.
			AutoResize.Add(New String() {clsUtil.ExlR1C1ToA1(intRow1, intCol1, intRow2, intCol2), clsUtil.ExlR1C1ToA1(intRow1, intCol1)})
		End If
	End Sub

#End Region

#Region "年間指導計画表のフッター領域への出力日の出力"

	''' <summary>
	''' A column below 10 is raised to 10, so a call with column 4 writes to column 10. The date is
	''' taken from Now at the moment of the call.
	''' </summary>
	Public Sub SetPrintDate(ByVal intRow As Integer, ByVal intCol As Integer)
		If intCol < 10 Then intCol = 10
		With Me
			.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Value = "出力日：" & Now.ToString("yyyy/MM/dd")
			.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.HorizontalAlignment_Right
			.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.VerticalAlignment_Distributed
			.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontName = DefFontName
			.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol)).Attr.FontPoint = DefFontSize
		End With
	End Sub

#End Region

	''' <summary>
	''' Lays out every SY.L_SY_DOTOKU_NAIYO_KOMOKU item as a text block of intCols columns filled
	''' top to bottom, then left to right. Each entry is padded to its column's widest entry, and
	''' rows are joined with CRLF. intCols must be positive, because Integer Mod by zero throws.
	''' </summary>
	Public Shared Function 道徳内容項目一覧(ByVal SY As SY, ByVal intCols As Integer) As String

		Dim DicDotoku As Dictionary(Of Integer, List(Of String))
		Dim intI As Integer
		Dim intJ As Integer
		Dim intRow As Integer
		Dim intCol As Integer
		Dim strArow As String
		Dim intLenB As Integer
		Dim intWordMax As Integer
		Dim i As Integer
		Dim intRows As Integer = 0
		Dim strWord As String
		Dim intWordLen As Integer
		Dim intW As Integer
		Dim strResult As String

		' Row count is the ceiling of count divided by columns. With 10 items and 4 columns, 10
		' Mod 4 is 2, so intRows is Floor(2.5)+1 = 3.
		If SY.L_SY_DOTOKU_NAIYO_KOMOKU.Count Mod intCols = 0 Then
			intRows = CInt(Math.Floor(SY.L_SY_DOTOKU_NAIYO_KOMOKU.Count / intCols))
		Else
			intRows = CInt(Math.Floor(SY.L_SY_DOTOKU_NAIYO_KOMOKU.Count / intCols) + 1)
		End If

		DicDotoku = New Dictionary(Of Integer, List(Of String))

		intRow = 1
		intCol = 1

		' Column-major fill: intRow runs 1..intRows and then moves on to the next column. With 10
		' items and 3 rows, the columns receive 3, 3, 3 and 1 entries.
		For Each objDOTOKU_NAIYO_KOMOKU As SY_DOTOKU_NAIYO_KOMOKU In SY.L_SY_DOTOKU_NAIYO_KOMOKU

			' The ID is right-aligned to width two with spaces. ID 7 becomes " 7" followed by a
			' space and the name.
			strArow = objDOTOKU_NAIYO_KOMOKU.ID.ToString.PadLeft(2, " "c) & " " & objDOTOKU_NAIYO_KOMOKU.NAME

			If Not DicDotoku.ContainsKey(intCol) Then
				Dim lastRow As New List(Of String)
				lastRow.Add(strArow)
				DicDotoku.Add(intCol, lastRow)
			Else
				Dim lastRow As List(Of String) = DicDotoku(intCol)
				lastRow.Add(strArow)
			End If

			intRow += 1
			If intRow > intRows Then
				intCol += 1
				intRow = 1
			End If

		Next

		'列毎に幅を揃える
		For i = 1 To intCols

			Dim lastRow As List(Of String)

			' A column that received no item gets an empty list here. With 5 items in 4 columns,
			' rows are 2 and column 4 stays empty. An empty list leaves every column empty.
			If Not DicDotoku.ContainsKey(i) Then
				DicDotoku.Add(i, New List(Of String))
			End If
			lastRow = DicDotoku(i)

			intWordMax = 0

			' Width is measured with clsUtil.LenB, not String.Length, and the padding below
			' follows that measure.
			For Each strWord In lastRow
				intLenB = clsUtil.LenB(strWord)
				If intLenB > intWordMax Then intWordMax = intLenB
			Next

			For intJ = 0 To lastRow.Count - 1

				strWord = lastRow(intJ)

				intWordLen = clsUtil.LenB(strWord)
				' Appends intWordMax minus the entry's LenB spaces. Entries measuring 10 and 14 in
				' one column leave the shorter one with 4 trailing spaces.
				If intWordLen < intWordMax Then
					For intW = intWordLen + 1 To intWordMax
						strWord &= " "
					Next
					lastRow(intJ) = strWord
				End If

			Next

		Next

		strResult = String.Empty

		' Because intCol starts at 1, the check below always passes, so every entry, the first in
		' each line included, is preceded by two spaces. A column with fewer entries than the row
		' index still adds its two spaces but no text. With no items intRows is 0 and the result
		' is an empty string.
		For intI = 0 To intRows - 1
			For intCol = 1 To intCols
				If intCol <> 0 Then
					strResult &= "  "
				End If
				Dim aryWork As List(Of String) = DicDotoku(intCol)
				If intI < aryWork.Count Then
					strResult &= aryWork(intI)
				End If
			Next
			' CRLF separates rows only, so the result ends without a trailing line break.
			If intI <> intRows - 1 Then
				strResult &= vbCrLf
			End If
		Next

		Return strResult

	End Function

End Class

''' <summary>
''' A list with one PR_DATA per printable line, each built against the same ControlCollection. The
''' Print overloads map data item i to list entry i.
''' </summary>
Public Class LIST_PR_DATA
	Inherits List(Of PR_DATA)

#Region "コンストラクタ"

	''' <summary>
	''' Builds intLines identical PR_DATA entries. An intLines of 0 or less leaves the list empty.
	''' </summary>
	Public Sub New(ByVal l As ControlCollection, ByVal blnDotoku As Boolean, ByVal blnColor As Boolean, ByVal intLines As Integer, ByVal sngX As Single)
		For intI As Integer = 0 To intLines - 1
			Add(New PR_DATA(l, blnDotoku, blnColor, sngX))
		Next
	End Sub

	''' <summary>
	''' With intSeqNo 0, every line uses the PR_DATA(l, sngX) constructor. Any other value uses the
	''' flagged constructor, exactly as the first overload does.
	''' </summary>
	Public Sub New(ByVal l As ControlCollection, ByVal intSeqNo As Integer, ByVal blnDotoku As Boolean, ByVal blnColor As Boolean, ByVal intLines As Integer, ByVal sngX As Single)
		For intI As Integer = 0 To intLines - 1
			If intSeqNo = 0 Then
				Add(New PR_DATA(l, sngX))
			Else
				Add(New PR_DATA(l, blnDotoku, blnColor, sngX))
			End If
		Next
	End Sub

	''' <summary>
	''' フィールドを非表示にする
	''' </summary>
	''' <remarks></remarks>
	Public Sub Unvisible()

		' Hides every line by delegating to each PR_DATA's own Unvisible.
		Dim objWORK As PR_DATA

		For Each objWORK In Me
			objWORK.Unvisible()
		Next

	End Sub

	''' <summary>
	''' 週案データを印字する（新うめ）
	''' </summary>
	''' <param name="DAT"></param>
	''' <param name="sngH"></param>
	''' <remarks></remarks>
	Public Overloads Sub Print(ByVal DAT As WK_YOTEI, ByVal sngH As Single)

		' Item i is printed by entry i at the running Y, which starts at 0 and grows by each
		' item's PrintHeight. Heights 0.3 and 0.5 place the third item at 0.8. The list needs at
		' least DAT.Count entries, or Me(intI) throws.
		Dim sngPrnY As Single = 0

		For intI As Integer = 0 To DAT.Count - 1

			Dim objYOTEI_ITEM As WK_YOTEI_ITEM = DAT(intI)
			Dim objPR_DATA As PR_DATA = Me(intI)

			objPR_DATA.Print(objYOTEI_ITEM, sngPrnY)

			'高さを取得
			sngPrnY += objYOTEI_ITEM.PrintHeight

		Next intI

	End Sub

#End Region

#Region "REP_KAMOKU年間指導計画データを印字する"

	''' <summary>
	''' REP_KAMOKU年間指導計画データを印字する（新うめ）
	''' </summary>
	''' <param name="DAT"></param>
	''' <param name="intMonth"></param>
	''' <remarks></remarks>
	Public Overloads Function Print(ByVal DAT As REP_KAMOKU, ByVal intMonth As Integer) As Single

		' Returns the PrintHeight of the month's last unit, not the total. It returns 0 when
		' TangenInMonth yields no units.
		Dim sngPrnY As Single = 0
		Dim tangen As List(Of REP_TANGEN)
		Dim sngLast As Single = 0

		'指定月の週情報をすべて取得
		tangen = DAT.TangenInMonth(intMonth)

		For intI As Integer = 0 To tangen.Count - 1

			Dim objTANGEN As REP_TANGEN = tangen(intI)
			Dim objPR_DATA As PR_DATA = Me(intI)

			objPR_DATA.Print(objTANGEN, intMonth, sngPrnY)

			'高さを取得
			sngPrnY += objTANGEN.PrintHeight
			sngLast = objTANGEN.PrintHeight

		Next intI

		Return sngLast

	End Function

	''' <summary>
	''' REP_KAMOKU年間指導計画データを印字する（新うめ）
	''' </summary>
	''' <param name="DAT"></param>
	''' <param name="intMonth"></param>
	''' <param name="sngH"></param>
	''' <remarks></remarks>
	Public Overloads Sub Print(ByVal DAT As REP_KAMOKU, ByVal intMonth As Integer, ByVal sngH As Single)

		' Stacks the month's units just like the function overload, then fills any space left
		' below sngH with a blank row.
		Dim sngPrnY As Single = 0
		Dim tangen As List(Of REP_TANGEN)

		'指定月の週情報をすべて取得
		tangen = DAT.TangenInMonth(intMonth)

		For intI As Integer = 0 To tangen.Count - 1

			Dim objTANGEN As REP_TANGEN = tangen(intI)
			Dim objPR_DATA As PR_DATA = Me(intI)

			objPR_DATA.Print(objTANGEN, intMonth, sngPrnY)

			'高さを取得
			sngPrnY += objTANGEN.PrintHeight

		Next intI

		'単元数が5に満たない場合、ブランク行を表示する
		If sngPrnY < sngH Then
			Dim objPR_DATA As PR_DATA = Me(tangen.Count)
			objPR_DATA.Print(sngPrnY, sngH - sngPrnY)
		End If

	End Sub

#End Region

End Class
