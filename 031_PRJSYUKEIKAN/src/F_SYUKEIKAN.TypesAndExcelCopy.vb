' Holds the data types the summary form uses for sort choices, per-column viewpoint information
' and refresh reasons, plus a routine that copies one cell of the FarPoint spread sheet into the
' ExcelCreator workbook. CopySpreadDataToExcel writes the value and font color. For a spanned cell
' it merges the matching Excel range, counting only visible rows and columns. It then maps the
' horizontal alignment and draws the borders. Borders come either from the column's data kind in
' L_Kanten or from the spread cell's own LineBorder, chosen by blnWriteLine, and each call handles
' exactly one cell at coordinates the caller supplies for both sheets.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Imports AdvanceSoftware.ExcelCreator

Imports ComClass
Imports ComControl
Imports ComDialog
Imports ComShare
Imports ComSpRead
Imports TaldeLix
Imports ComTeacher

Partial Public Class F_SYUKEIKAN
    Inherits ComControl.ComHimaFormC

#Region "パラメータＳＴ構造"

    ''' <summary>
    ''' ToString returns only KantenNm, so anything that shows the object as text displays the name
    ''' while KantenIx carries the index alongside it.
    ''' </summary>
    Public Class SortItem
        Public Property KantenNm As String
        Public Property KantenIx As Integer

        Public Overrides Function ToString() As String
            Return KantenNm
        End Function
    End Class

    ''' <summary>
    ''' Bundles a JD_BASE record with two arrays, Totatsu of Decimal and Ketsu of Integer.
    ''' </summary>
    Private Structure JIDO_SORT
        Public JD_BASE As ComClass.JD_BASE
        Public Totatsu() As Decimal
        Public Ketsu() As Integer
    End Structure

    ''' <summary>
    ''' Per-column information; CopySpreadDataToExcel reads DataType from it to choose the
    ''' right-border weight.
    ''' </summary>
    Private Structure KANTEN_INFO
        Public FirstData As Boolean
        Public SY_KANTEN As TaldeLix.SY_KANTEN
        Public TC_TANGEN As ComTeacher.TC_TANGEN
        Public SY_GAKI As TaldeLix.SY_GAKI
        Public DataType As データ種別
        Public DataExist As Boolean
        Public KantenCd As Integer
    End Structure

    Private Enum アプリケーション再表示理由 As Integer
        表示内容 = 0
        並び順変更 = 1
        関心意欲態度 = 2
        言語 = 3
        全国平均 = 4
        学年平均 = 5
    End Enum

    ''' <summary>
    ''' Only 総合評価, 観点評価 and ＣＲＴ評定 get a thin right border in the Excel copy; every other kind gets a
    ''' hairline.
    ''' </summary>
    Private Enum データ種別 As Integer
        総計 = 0
        Ａの基準点 = 1
        Ｂの基準点 = 2
        到達率 = 3
        総合評価 = 4
        観点別 = 5
        観点合計 = 6
        観点到達率 = 7
        観点評価 = 8
        ＣＲＴ得点 = 9
        ＣＲＴ評価 = 10
        ＣＲＴ総合 = 11
        ＣＲＴ評定 = 12
    End Enum
#End Region

#Region "CopySpreadDataToExcel"
    ''' <summary>
    ''' Copies spread cell (intSpRow, intSpCol) to Excel cell (intExRow, intExCol); blnWriteLine
    ''' picks whether borders follow the spread cell's own border or the fixed per-row layout.
    ''' </summary>
    Private Sub CopySpreadDataToExcel(ByVal intSpRow As Integer, ByVal intSpCol As Integer, ByVal intExRow As Integer, ByVal intExCol As Integer, ByVal blnWriteLine As Boolean)
        ' The value is written through IntValue for right-aligned cells and through
        ' Cell(...).Value for all other alignments.
        If FpSpread1_Sheet1.Cells(intSpRow, intSpCol).HorizontalAlignment = CellHorizontalAlignment.Right Then
            XlsCreator1.IntValue(clsUtil.ExlR1C1ToA1(intExRow, intExCol)) = FpSpread1_Sheet1.Cells(intSpRow, intSpCol).Value
        Else
            CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Value = FpSpread1_Sheet1.Cells(intSpRow, intSpCol).Value
        End If
        CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.FontColor = clsUtil.ExlColorChg(FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ForeColor)

        Dim intEndCol As Integer
        Dim intEndRow As Integer
        Dim intRow As Integer
        Dim intCol As Integer
        Dim stKanten As KANTEN_INFO
        Dim objBorder As LineBorder

        ' For a spanned cell, the end of the merge counts only visible rows and columns, because
        ' hidden ones take no Excel row or column. Example: a 3-row span starting at Excel row 10
        ' with its middle row hidden gives intEndRow 9 + 2 = 11, so rows 10 to 11 are merged.
        If FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ColumnSpan <> 1 OrElse FpSpread1_Sheet1.Cells(intSpRow, intSpCol).RowSpan <> 1 Then
            intEndRow = intExRow - 1
            intEndCol = intExCol - 1
            For intRow = intSpRow To intSpRow + FpSpread1_Sheet1.Cells(intSpRow, intSpCol).RowSpan - 1
                If FpSpread1_Sheet1.Rows(intRow).Visible Then
                    intEndRow = intEndRow + 1
                End If
            Next
            For intCol = intSpCol To intSpCol + FpSpread1_Sheet1.Cells(intSpRow, intSpCol).ColumnSpan - 1
                If FpSpread1_Sheet1.Columns(intCol).Visible Then
                    intEndCol = intEndCol + 1
                End If
            Next
            CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol, intEndRow, intEndCol)).Attr.MergeCells = True
        End If

        ' Only Left, Center and Right are mapped; any other alignment leaves the Excel cell's
        ' alignment untouched.
        Select Case FpSpread1_Sheet1.Cells(intSpRow, intSpCol).HorizontalAlignment
            Case CellHorizontalAlignment.Left
                CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
            Case CellHorizontalAlignment.Center
                CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
            Case CellHorizontalAlignment.Right
                CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
        End Select

        ' In this branch L_Kanten is indexed by intSpCol - 2, so the column must map to a valid
        ' entry; spread columns 0 and 1 would index below zero.
        If Not blnWriteLine Then
            stKanten = L_Kanten(intSpCol - 2)
            Select Case intSpRow
                ' Row 0 gets thin top and right lines with a hairline bottom.
                Case 0
                    CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.Black)
                    CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.Black)
                    CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, xlColor.Black)
                ' Rows 1 and 5 close with a thin bottom line; the right line is thin only for the
                ' three evaluation kinds.
                Case 1, 5
                    If stKanten.DataType = データ種別.総合評価 OrElse stKanten.DataType = データ種別.観点評価 OrElse stKanten.DataType = データ種別.ＣＲＴ評定 Then
                        CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.Black)
                    Else
                        CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, xlColor.Black)
                    End If
                    CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.Black)
                ' All other rows get a hairline bottom, with the same right-line rule as rows 1
                ' and 5.
                Case Else
                    If stKanten.DataType = データ種別.総合評価 OrElse stKanten.DataType = データ種別.観点評価 OrElse stKanten.DataType = データ種別.ＣＲＴ評定 Then
                        CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.Black)
                    Else
                        CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, xlColor.Black)
                    End If
                    CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, xlColor.Black)
            End Select
        Else
            ' The cell's Border must be a LineBorder, otherwise DirectCast throws
            ' InvalidCastException. Each side set in it (Right, Bottom) becomes a thin line, and
            ' each side left unset becomes a hairline.
            If FpSpread1_Sheet1.Cells(intSpRow, intSpCol).Border IsNot Nothing Then
                objBorder = DirectCast(FpSpread1_Sheet1.Cells(intSpRow, intSpCol).Border, LineBorder)
                If objBorder.Right Then
                    CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.Black)
                Else
                    CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, xlColor.Black)
                End If
                If objBorder.Bottom Then
                    CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.Black)
                Else
                    CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, xlColor.Black)
                End If
            Else
                ' A cell with no border still gets hairline right and bottom lines, so the copied
                ' grid stays continuous.
                CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, xlColor.Black)
                CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, xlColor.Black)
            End If
            ' Only in this branch, spread column 0 also gets a thin left line, which closes the
            ' table's left edge.
            If intSpCol = 0 Then
                CType(XlsCreator1, Xls.XlsCreator).Cell(clsUtil.ExlR1C1ToA1(intExRow, intExCol)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, xlColor.Black)
            End If
        End If
    End Sub
#End Region

End Class
