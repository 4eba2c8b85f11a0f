' Draws tables on an Excel worksheet from text boxes and line shapes, placing them against the
' rectangles GetCellSize returns for given cells. The private AddTextBox overload builds every
' fixed-size box the two table methods use, while the public AddTextBox makes a single auto-sized
' box aligned to a cell's right edge. Each table method creates its shapes on _xlSheet, selects
' them into the application selection, groups that selection through _xlApp, then releases its COM
' references. Grouping depends on the selection order: a plain Select first, then Select(False)
' for the rest.
Imports ComControl
Imports TaldeLix
Imports Microsoft.Office
Imports Microsoft.Office.Interop

''' <summary>
''' Builds on the base ExcelUtility, using its _xlSheet, _xlApp and GetCellSize.
''' </summary>
Public Class XlsxUtility
    Inherits ComControl.ExcelUtility

    ''' <summary>
    ''' Places a bordered, auto-sized text box so its right edge meets the right edge of strCell2,
    ''' at that cell's top.
    ''' </summary>
    Public Sub AddTextBox(ByVal strCell1 As String, ByVal strCell2 As String, ByVal strText As String, ByVal f As Drawing.Font)

        ' The starting position and size are placeholders, replaced once AutoSize has fitted the
        ' text and the left edge has been computed.
        Dim xlShp As Excel.Shape = _xlSheet.Shapes.AddTextbox(Core.MsoTextOrientation.msoTextOrientationHorizontal, 10, 10, 20, 130)
        xlShp.TextFrame.Characters.Text = strText
        xlShp.TextFrame.Characters.Font.Name = "ＭＳ ゴシック"
        xlShp.TextFrame.Characters.Font.FontStyle = "標準"
        xlShp.TextFrame.Characters.Font.Size = 8
        xlShp.Line.Weight = 1.5
        xlShp.Line.ForeColor.RGB = RGB(0, 0, 0)
        xlShp.TextFrame.MarginLeft = 0
        xlShp.TextFrame.MarginTop = 1
        xlShp.TextFrame.MarginRight = 0
        xlShp.TextFrame.MarginBottom = 1
        ' AutoSize is set after the text and font so the Width read below is the fitted width.
        xlShp.TextFrame.AutoSize = True

        Dim objRectF As RectangleF = GetCellSize(strCell2)
        ' For example, a cell right edge of 300 and a box width of 50 give a left of 250. A box
        ' wider than that offset gives a negative value, and the box falls back to strCell1's left
        ' edge.
        Dim dblLeft As Double = objRectF.Right - xlShp.Width
        If dblLeft < 0 Then
            dblLeft = GetCellSize(strCell1).Left
        End If

        xlShp.Left = CSng(dblLeft)
        xlShp.Top = objRectF.Top

        ' Only the runtime wrapper is released; the shape stays on the sheet.
        Runtime.InteropServices.Marshal.ReleaseComObject(xlShp)
    End Sub

    ''' <summary>
    ''' Draws a table at strCell's top-left: a bordered header box on the left spanning all rows,
    ''' and a right column with a heading row plus one row per lstKadai entry, all grouped into one
    ''' shape. An empty list draws nothing.
    ''' </summary>
    Public Sub 重点課題(ByVal strCell As String, ByVal f As Drawing.Font, ByVal lstKadai As List(Of String))
        If lstKadai.Count = 0 Then
            Return
        End If

        Dim cellRectF As RectangleF = GetCellSize(strCell)
        ' The row height is 12, the left column is 90 wide and the right column is 410 wide, all
        ' in points.
        Dim stpHeight As Single = 12
        Dim stpWdat1 As Single = 90
        Dim stpWdat2 As Single = 410
        Dim stpSttX As Single = cellRectF.Left
        Dim stpSttY As Single = cellRectF.Top  '開始Y座標

        Dim xlShapeSideHoriL As Excel.Shape
        Dim xlShapeSideHoriR As Excel.Shape
        Dim xlShapeSideVer1 As Excel.Shape
        Dim xlShapeSideVer2 As Excel.Shape

        Dim xlGroupShapes As New List(Of Excel.Shape)
        Dim xlHrLineShapes As New List(Of Excel.Shape)

        ' The left header's height covers the heading row plus each item, so 3 items give 12 * 4 =
        ' 48.
        Dim xlShapeHead As Excel.Shape = AddTextBox("学年の重点課題", stpSttX, stpSttY, stpWdat1, stpHeight * (lstKadai.Count + 1))
        xlShapeHead.TextFrame.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        Dim xlShapeHead2 As Excel.Shape = AddTextBox("課題の内容", stpSttX + stpWdat1, stpSttY, stpWdat2, stpHeight)
        xlShapeHead2.TextFrame.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        xlShapeHead2.Line.Visible = Core.MsoTriState.msoFalse
        ' topH keeps the table's top edge for the frame lines drawn after the loop.
        Dim topH As Single = stpSttY '縦の線用（開始Y座標）
        stpSttY = stpSttY + stpHeight

        For i As Integer = 0 To lstKadai.Count - 1
            ' Row boxes have no border, so the lines provide the grid. Because stpSttY starts one
            ' row down, three items land at top+12, top+24 and top+36.
            Dim tmp As Excel.Shape = AddTextBox(lstKadai(i), stpSttX + stpWdat1, stpSttY, stpWdat2, stpHeight)
            tmp.Line.Visible = Core.MsoTriState.msoFalse
            xlGroupShapes.Add(tmp)
            ' Each line spans the right column at the row's top edge, separating the row from the
            ' heading or the previous row.
            Dim xlShape As Excel.Shape = _xlSheet.Shapes.AddLine(stpSttX + stpWdat1, stpSttY, stpSttX + stpWdat1 + stpWdat2, stpSttY)
            xlShape.Line.ForeColor.RGB = RGB(0, 0, 0)
            xlShape.Line.Style = Core.MsoLineStyle.msoLineThinThin
            xlHrLineShapes.Add(xlShape)
            stpSttY = stpSttY + stpHeight
        Next

        '表の外枠（縦横線）
        xlShapeSideHoriL = _xlSheet.Shapes.AddLine(stpSttX + stpWdat1, topH, stpSttX + stpWdat1 + stpWdat2, topH)
        ' After the loop, stpSttY is the table's bottom (top+48 for three items), so these lines
        ' frame the right column from topH down to it. The left header relies on its own border.
        xlShapeSideHoriR = _xlSheet.Shapes.AddLine(stpSttX + stpWdat1, stpSttY, stpSttX + stpWdat1 + stpWdat2, stpSttY)
        xlShapeSideVer1 = _xlSheet.Shapes.AddLine(stpSttX + stpWdat1, topH, stpSttX + stpWdat1, stpSttY)
        xlShapeSideVer2 = _xlSheet.Shapes.AddLine(stpSttX + stpWdat1 + stpWdat2, topH, stpSttX + stpWdat1 + stpWdat2, stpSttY)

        xlShapeSideHoriL.Line.ForeColor.RGB = RGB(0, 0, 0)
        xlShapeSideHoriR.Line.ForeColor.RGB = RGB(0, 0, 0)
        xlShapeSideVer1.Line.ForeColor.RGB = RGB(0, 0, 0)
        xlShapeSideVer2.Line.ForeColor.RGB = RGB(0, 0, 0)
        ' Select() with no argument replaces the current selection, and each Select(False) adds to
        ' it, so this call must come first.
        xlShapeHead.Select()
        xlShapeHead2.Select(False)
        xlShapeSideHoriL.Select(False)
        xlShapeSideHoriR.Select(False)
        xlShapeSideVer1.Select(False)
        xlShapeSideVer2.Select(False)

        For i As Integer = 0 To xlGroupShapes.Count - 1
            xlGroupShapes(i).Select(False)
        Next
        For i As Integer = 0 To xlHrLineShapes.Count - 1
            xlHrLineShapes(i).Select(False)
        Next

        ' Grouping everything selected into one shape lets the table move as a unit.
        _xlApp.Selection.Group()

        ' Only the wrappers are released; the shapes remain inside the group.
        Runtime.InteropServices.Marshal.ReleaseComObject(xlShapeHead)
        Runtime.InteropServices.Marshal.ReleaseComObject(xlShapeHead2)
        Runtime.InteropServices.Marshal.ReleaseComObject(xlShapeSideHoriL)
        Runtime.InteropServices.Marshal.ReleaseComObject(xlShapeSideHoriR)
        Runtime.InteropServices.Marshal.ReleaseComObject(xlShapeSideVer1)
        Runtime.InteropServices.Marshal.ReleaseComObject(xlShapeSideVer2)
        For i As Integer = 0 To xlGroupShapes.Count - 1
            Runtime.InteropServices.Marshal.ReleaseComObject(xlGroupShapes(i))
        Next
        For i As Integer = 0 To xlHrLineShapes.Count - 1
            Runtime.InteropServices.Marshal.ReleaseComObject(xlHrLineShapes(i))
        Next
    End Sub

    ''' <summary>
    ''' Draws a two-half table 612 points wide (110+26+170 on each side) ending at strCell2's right
    ''' edge. The outer columns hold boxes built from SY.L_SY_DOTOKU_NERAI entries 0 to 3, and there
    ''' is one row per entry of the layout built for intNen.
    ''' </summary>
    Public Sub 道徳内容項目一覧(ByVal SY As SY, ByVal strCell1 As String, ByVal strCell2 As String, ByVal f As Drawing.Font, ByVal intNen As Integer)
        Dim lst As New ReportUnility.一覧フォーマット(intNen)

        Dim cellRectF As RectangleF = GetCellSize(strCell2)
        Dim stpHeight As Single = 12
        Dim intWid1 As Single = 110
        Dim intWid2 As Single = 26
        Dim intWid3 As Single = 170
        Dim intWid4 As Single = 110
        Dim intWid5 As Single = 170
        ' For example, a right edge of 700 gives a start of 88. A negative result falls back to
        ' strCell1's left edge.
        Dim stpSttX As Single = cellRectF.Right - intWid1 - intWid2 - intWid3 - intWid4 - intWid2 - intWid5
        Dim stpSttX2 As Single
        Dim stpSttY As Single = cellRectF.Top  '開始Y座標

        If stpSttX < 0 Then
            stpSttX = GetCellSize(strCell1).Left
        End If

        ' The right half starts 306 points past the left half's start: 110 + 26 + 170.
        stpSttX2 = stpSttX + intWid1 + intWid2 + intWid3

        Dim XlShape左 As New List(Of Excel.Shape)
        Dim XlShape右 As New List(Of Excel.Shape)
        Dim XlShape横線 As New List(Of Excel.Shape)
        Dim XlShape縦線 As New List(Of Excel.Shape)

        ' The title box has no border and is released immediately, so it is not part of the group
        ' built below.
        Dim xlShape道徳内容項目 As Excel.Shape = AddTextBox("◆ 道徳内容項目", stpSttX, stpSttY, intWid1, stpHeight)
        xlShape道徳内容項目.Line.Visible = Core.MsoTriState.msoFalse
        xlShape道徳内容項目.Line.Weight = 0
        Runtime.InteropServices.Marshal.ReleaseComObject(xlShape道徳内容項目)
        stpSttY = stpSttY + stpHeight
        ' Heights come from lst.RowCount for keys "A" to "D", at 12 points per row. 小高 sits
        ' directly beneath 小中 by adding 小中's Height, so 4 rows give a height of 48 and put 小高's
        ' top at stpSttY + 48. 中高 sits under 中中 the same way.
        Dim xlShape小中 As Excel.Shape = AddTextBox(SY.L_SY_DOTOKU_NERAI(0).CODE & " " & SY.L_SY_DOTOKU_NERAI(0).NERAI, stpSttX, stpSttY, intWid1, lst.RowCount("A") * stpHeight)
        Dim xlShape小高 As Excel.Shape = AddTextBox(SY.L_SY_DOTOKU_NERAI(1).CODE & " " & SY.L_SY_DOTOKU_NERAI(1).NERAI, stpSttX, stpSttY + xlShape小中.Height, intWid1, lst.RowCount("B") * stpHeight)
        Dim xlShape中中 As Excel.Shape = AddTextBox(SY.L_SY_DOTOKU_NERAI(2).CODE & " " & SY.L_SY_DOTOKU_NERAI(2).NERAI, stpSttX2, stpSttY, intWid4, lst.RowCount("C") * stpHeight)
        Dim xlShape中高 As Excel.Shape = AddTextBox(SY.L_SY_DOTOKU_NERAI(3).CODE & " " & SY.L_SY_DOTOKU_NERAI(3).NERAI, stpSttX2, stpSttY + xlShape中中.Height, intWid4, lst.RowCount("D") * stpHeight)

        For i As Integer = 0 To lst.Count - 1
            ' Columns 1 and 3 of each layout row hold the numbers looked up for the left and right
            ' halves.
            Dim objKResult As SY_DOTOKU_NAIYO_KOMOKU = SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(intNen, lst(i)(1))
            Dim objCResult As SY_DOTOKU_NAIYO_KOMOKU = SY.L_SY_DOTOKU_NAIYO_KOMOKU.Pickup(intNen, lst(i)(3))

            ' A failed lookup still draws dash boxes, so each row fills both halves and the grid
            ' stays aligned.
            If objKResult IsNot Nothing Then
                Dim xlKNoShape As Excel.Shape = AddTextBox(lst(i)(1).ToString, stpSttX + intWid1, stpSttY, intWid2, stpHeight)
                xlKNoShape.TextFrame.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                XlShape左.Add(xlKNoShape)
                XlShape左.Add(AddTextBox(objKResult.NAME, stpSttX + intWid1 + intWid2, stpSttY, intWid3, stpHeight))
            Else
                Dim xlKNoShape As Excel.Shape = AddTextBox("―", stpSttX + intWid1, stpSttY, intWid2, stpHeight)
                xlKNoShape.TextFrame.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                XlShape左.Add(xlKNoShape)
                XlShape左.Add(AddTextBox("―", stpSttX + intWid1 + intWid2, stpSttY, intWid3, stpHeight))
            End If
            If objCResult IsNot Nothing Then
                ' The right half's number box sits at stpSttX2 + 110, and its name box 26 further
                ' along, at stpSttX2 + 136.
                Dim xlCNoShape As Excel.Shape = AddTextBox(lst(i)(3).ToString, stpSttX2 + intWid4, stpSttY, intWid2, stpHeight)
                xlCNoShape.TextFrame.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                XlShape左.Add(xlCNoShape)
                XlShape左.Add(AddTextBox(objCResult.NAME, stpSttX2 + intWid4 + intWid2, stpSttY, intWid5, stpHeight))
            Else
                Dim xlCNoShape As Excel.Shape = AddTextBox("―", stpSttX2 + intWid4, stpSttY, intWid2, stpHeight)
                xlCNoShape.TextFrame.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                XlShape左.Add(xlCNoShape)
                XlShape左.Add(AddTextBox("―", stpSttX2 + intWid4 + intWid2, stpSttY, intWid5, stpHeight))
            End If

            ' Advancing one 12-point step per layout row keeps the rows level with the side boxes,
            ' whose heights come from RowCount.
            stpSttY += stpHeight
        Next

        ' Only shapes collected in XlShape左 and the four aim boxes are grouped.
        xlShape小中.Select()
        xlShape小高.Select(False)
        xlShape中中.Select(False)
        xlShape中高.Select(False)
        For i As Integer = 0 To XlShape左.Count - 1
            XlShape左(i).Select(False)
        Next
        ' Grouping follows the same replace-then-add selection order as 重点課題.
        _xlApp.Selection.Group()

        Runtime.InteropServices.Marshal.ReleaseComObject(xlShape小中)
        Runtime.InteropServices.Marshal.ReleaseComObject(xlShape小高)
        Runtime.InteropServices.Marshal.ReleaseComObject(xlShape中中)
        Runtime.InteropServices.Marshal.ReleaseComObject(xlShape中高)
        For i As Integer = 0 To XlShape左.Count - 1
            Runtime.InteropServices.Marshal.ReleaseComObject(XlShape左(i))
        Next

    End Sub

    ''' <summary>
    ''' Creates a bordered box at an exact position and size, with left-aligned, vertically centred
    ''' 8-point text and 2-point side margins. Unlike the public overload it does not auto-size, so
    ''' sngW and sngH stay as given. Callers change the alignment or hide the border afterwards.
    ''' </summary>
    Private Function AddTextBox(ByVal strText As String, ByVal sngX As Single, ByVal sngY As Single, ByVal sngW As Single, ByVal sngH As Single) As Excel.Shape
        Dim xlShp As Excel.Shape = _xlSheet.Shapes.AddTextbox(Core.MsoTextOrientation.msoTextOrientationHorizontal, 10, 10, 20, 130)
        xlShp.TextFrame.Characters.Text = strText
        xlShp.TextFrame.Characters.Font.Name = "ＭＳ ゴシック"
        xlShp.TextFrame.Characters.Font.FontStyle = "標準"
        xlShp.TextFrame.Characters.Font.Size = 8
        xlShp.TextFrame.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
        xlShp.TextFrame.VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        xlShp.Line.Weight = 1
        xlShp.Line.ForeColor.RGB = RGB(0, 0, 0)
        xlShp.TextFrame.MarginLeft = 2
        xlShp.TextFrame.MarginTop = 1
        xlShp.TextFrame.MarginRight = 2
        xlShp.TextFrame.MarginBottom = 1
        ' These assignments overwrite the placeholder 10, 10, 20, 130 passed to AddTextbox.
        xlShp.Left = sngX
        xlShp.Top = sngY
        xlShp.Width = sngW
        xlShp.Height = sngH

        Return xlShp
    End Function

End Class
