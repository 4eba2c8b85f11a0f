' Fills one subject's score-entry worksheet. OutputTangen or OutputKanten writes the header and
' class-summary rows: the first puts each unit's name over its viewpoints, the second puts each
' viewpoint's name over its units. OutputTokuten writes one row per student from the test and
' supplementary records. Each branch is chosen by ColInfo.ColType, and a group of columns runs
' from StartIndex to a 得点 total column followed directly by a 到達率 rate column. Cells are tied
' together by worksheet formulas, so the student rows and the summary rows read each other's
' cells, and the points row is shared by both.
Option Explicit On
Imports ComDB
Imports ComLib
Imports ComShare
Imports ComClass
Imports AdvanceSoftware.ExcelCreator

Partial Public Class 得点入力持出Excel
    Inherits 持出Excel

    ''' <summary>
    ''' Writes every student row in JidoList across every column in col. Editable cells are unlocked
    ''' and recorded in dic under intSheetNo. blnTangen selects how the 得点 total column treats
    ''' absences. intHaitenRow is the points row that the rate formula divides by.
    ''' </summary>
    Public Sub OutputTokuten(ByVal header As TokutenHeaderInfo, _
                             ByVal intSheetNo As Integer, _
                             ByVal blnTangen As Boolean, _
                             ByVal TEST As LIST_JD_TEST, _
                             ByVal HOJO As LIST_JD_TOKUTEN_HOJO, _
                             ByVal col As List(Of ColInfo), _
                             ByVal prmGaki As Integer, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal intHaitenRow As Integer, _
                             ByVal dic As ValidationDic)

        ' Takes the height of the first student row once, before any cells are written. Every
        ' student row is then reset to this value at the end of its loop.
        Dim sngJidoRowHeight As Single = Me.Height(header.JidoRow, 1) '児童行の高さ 2016/02/16 印刷時に縮まるため
        ' Each student carries its own sheet row (jido.Row). Rows are not computed from a counter
        ' here.
        For Each jido In JidoList
            For Each c In col
                Select Case c.ColType
                    Case ColInfo.Enum列種類.単元
                        ' Looks up one score by grade, student, subject, unit, unit status,
                        ' viewpoint order and viewpoint code.
                        Dim test_dat As JD_TEST = TEST.FindData(prmGaki, jido.DAT.JidoId, prmSubjectCd, c.TC_TANGEN.TangenCd, c.TC_TANGEN.Status, c.TC_KANTEN.Nyujun, c.TC_KANTEN.KantenCd)

                        ' An absence flag of 1 takes precedence over any stored score, and the
                        ' cell gets the text 欠. The total and rate formulas count that text with
                        ' COUNTIF.
                        If test_dat.Ketsu = 1 Then
                            Me.SetValue(jido.Row, c.ColIndex, "欠")
                        Else
                            ' A score of -1 marks "not entered", so the cell is left empty rather
                            ' than showing -1. A score of 0 is written as 0.
                            If Not test_dat.Tokuten = -1 Then Me.SetValue(jido.Row, c.ColIndex, test_dat.Tokuten)
                        End If

                        Me.HorizontalAlignment(jido.Row, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignCenter
                        Me.VerticalAlignment(jido.Row, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter

                        ' The cell becomes editable only when the student's TenFlg is not 1 and
                        ' the unit's Status is not 1. The validation entry carries the viewpoint's
                        ' allotted points as its limit value.
                        If jido.DAT.TenFlg <> 1 AndAlso c.TC_TANGEN.Status <> 1 Then
                            Me.Locked(jido.Row, c.ColIndex) = False
                            dic.Add(intSheetNo, New ValidationInfo(ValidationInfo.EnumValidationType.得点, jido.Row, c.ColIndex, c.TC_KANTEN.Haiten))
                        End If
                        ' Status-1 unit columns are shaded grey and, by the condition above, stay
                        ' locked.
                        If c.TC_TANGEN.Status = 1 Then
                            Me.BackColor(jido.Row, c.ColIndex) = xlColor.xlColorGrayE5
                        End If
                    Case ColInfo.Enum列種類.他
                        ' Supplementary columns read the evaluation from the auxiliary record
                        ' keyed by unit and RenNo, not by viewpoint.
                        Dim hojo_dat As JD_TOKUTEN_HOJO = HOJO.FindData(prmGaki, jido.DAT.JidoId, prmSubjectCd, c.TC_TANGEN.TangenCd, c.TC_HOJOBO.RenNo)
                        Me.SetValue(jido.Row, c.ColIndex, hojo_dat.Hyoka)
                        Me.HorizontalAlignment(jido.Row, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                        Me.VerticalAlignment(jido.Row, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                        ' Unlocked on TenFlg alone, without the unit Status check used for score
                        ' columns. The validation entry uses the fixed value 3.
                        If jido.DAT.TenFlg <> 1 Then
                            Me.Locked(jido.Row, c.ColIndex) = False
                            dic.Add(intSheetNo, New ValidationInfo(ValidationInfo.EnumValidationType.評価, jido.Row, c.ColIndex, 3))
                        End If
                    Case ColInfo.Enum列種類.得点
                        ' The range covers the group's data columns in this student's row, from
                        ' StartIndex up to the column just before the total.
                        Dim R1C1 As String = clsUtil.ExlR1C1ToA1(jido.Row, c.StartIndex, jido.Row, c.ColIndex - 1)
                        Dim strFormula As String = String.Empty

                        ' There are two absence rules. In unit mode, one 欠 makes the whole total
                        ' 欠. Otherwise, absences are ignored unless every cell in the range is 欠.
                        If blnTangen = True Then
                            If c.TC_TANGEN.Status = 1 Then
                                Me.BackColor(jido.Row, c.ColIndex) = xlColor.xlColorGrayE5 '学習不参加 2016/03/31
                            End If
                            ' Unit mode: 欠 if any cell is 欠; else the SUM if any number ≥0 is
                            ' present; else blank. Example: 8, 欠, 5 gives 欠, and 8, blank, 5 gives
                            ' 13.
                            strFormula = "=IF(COUNTIF({0},""=欠"")>0,""欠"",IF(COUNTIF({0},"">=0"")>0,SUM({0}),""""))"
                        Else
                            ' K is the number of data columns in the range. For example,
                            ' StartIndex 5 and ColIndex 8 covers columns 5–7, so K = 3.
                            Dim K As Integer = c.ColIndex - c.StartIndex
                            ' Blank when all K cells are 欠. Otherwise the SUM if any cell is
                            ' non-empty. Example with K = 3: 欠, 欠, 7 has two 欠 (not 3) and three
                            ' non-empty cells, so the result is 7.
                            strFormula = "=IF(COUNTIF({0},""=欠"")={1},"""",IF(COUNTIF({0},""<>"")>0,SUM({0}),""""))"
                            strFormula = strFormula.Replace("{1}", K.ToString())
                        End If

                        ' The address is substituted after {1}, so the range text never meets the
                        ' {1} placeholder.
                        strFormula = strFormula.Replace("{0}", R1C1)
                        Me.SetValue(jido.Row, c.ColIndex, strFormula)
                        Me.HorizontalAlignment(jido.Row, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                        Me.VerticalAlignment(jido.Row, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                        Me.FontColor(jido.Row, c.ColIndex) = xlColor.xlColorBlack

                    Case ColInfo.Enum列種類.到達率
                        ' Stops two columns short of the rate column, which leaves out the 得点
                        ' total column that sits directly before it.
                        Dim tokuten_R1C1 As String = clsUtil.ExlR1C1ToA1(jido.Row, c.StartIndex, jido.Row, c.ColIndex - 2)
                        ' The same columns on the points row line up cell for cell with the score
                        ' range, so SUMIF can pair each score with its points.
                        Dim haiten_R1C1 As String = clsUtil.ExlR1C1ToA1(intHaitenRow, c.StartIndex, intHaitenRow, c.ColIndex - 2)
                        ' Blank if any 欠. Otherwise it divides the entered scores by the points of
                        ' only those columns that have a score ≥0, then truncates. Example: scores
                        ' 8, blank, 5 with points 10, 10, 10 gives 13/20×100 = 65.
                        Dim strFormula As String = ComLib.StringBuilderEx.Format("=IF(COUNTIF({V0},""=欠"")>0,"""",IF(COUNTIF({V0},"">=0"")>0,ROUNDDOWN(SUMIF({V0},"">=0"",{V0})/SUMIF({V0},"">=0"",{V1})*100,0),""""))", tokuten_R1C1, haiten_R1C1)
                        Me.SetValue(jido.Row, c.ColIndex, strFormula)
                        Me.HorizontalAlignment(jido.Row, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                        Me.VerticalAlignment(jido.Row, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                End Select
            Next
            ' Restores the row height saved before the loop, so the row keeps its original height
            ' after its cells are written.
            Me.Height(jido.Row, 1) = sngJidoRowHeight '高さ調整
        Next
    End Sub

    ''' <summary>
    ''' Lays out the unit-first header and summary rows, plus column widths and borders, for every
    ''' column in col. It returns the last column's ColIndex.
    ''' </summary>
    Public Function OutputTangen(ByVal header As TokutenHeaderInfo, _
                                ByVal col As List(Of ColInfo), _
                                ByVal intTangenRow As Integer, _
                                ByVal intTangenHaitenRow As Integer, _
                                ByVal intKantenRow As Integer, _
                                ByVal intHaitenRow As Integer, _
                                ByVal intAvgRow As Integer, _
                                ByVal intSumTokutenRow As Integer, _
                                ByVal intNinzuRow As Integer, _
                                ByVal intSumHaitenRow As Integer, _
                                ByVal intKetuRow As Integer) As Integer


        ' Relies on col being ordered by column, so the last element marks the right edge for the
        ' closing border.
        Dim intEndIndex As Integer = col(col.Count - 1).ColIndex '終端インデックス
        ' Every column is set to the width of the first column in col, read before any width is
        ' changed.
        Dim sngTokutenWidth As Single = Me.Width(1, col(0).ColIndex)

        For Each c In col
            Select Case c.ColType
                Case ColInfo.Enum列種類.単元
                    ' Only a unit's first column writes the merged unit name and unit points
                    ' across ColSpan columns. Later columns of the same unit fall inside that
                    ' merge.
                    If c.ColIndex = c.StartIndex Then '最初の列なら
                        '単元名追加
                        Me.CellMergeEx(intTangenRow, c.ColIndex, 1, c.ColSpan)
                        Me.SetValue(intTangenRow, c.ColIndex, c.TC_TANGEN.TangenNm)
                        Me.HorizontalAlignment(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignLeft
                        Me.VerticalAlignment(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                        Me.WrapText(intTangenRow, c.ColIndex) = True
                        '単元配点
                        Me.CellMergeEx(intTangenHaitenRow, c.ColIndex, 1, c.ColSpan)
                        Me.SetValue(intTangenHaitenRow, c.ColIndex, c.TC_TANGEN.BaseHaitenGoukei)
                        Me.HorizontalAlignment(intTangenHaitenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignLeft
                        Me.VerticalAlignment(intTangenHaitenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                    End If
                    ' Hands the unit and viewpoint records to TokutenDataInfo to write at this
                    ' column.
                    Dim data As New TokutenDataInfo(c.TC_TANGEN, c.TC_KANTEN)
                    data.Write(Me, c.ColIndex)
                    '観点
                    Me.Width(1, c.ColIndex) = sngTokutenWidth
                    ' The viewpoint name comes from the global viewpoint list, keyed by the unit's
                    ' subject and the viewpoint code.
                    Me.SetValue(intKantenRow, c.ColIndex, DBGlobal.G_SY.L_SY_KANTEN.FindData(c.TC_TANGEN.SubjectCd, c.TC_KANTEN.KantenCd).KantenNm)
                    Me.Orientation(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.Orientation.xlOrientUpward
                    Me.HorizontalAlignment(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignCenter
                    Me.VerticalAlignment(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                    '観点配点
                    Me.SetValue(intHaitenRow, c.ColIndex, c.TC_KANTEN.Haiten)
                    Me.HorizontalAlignment(intHaitenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                    Me.VerticalAlignment(intHaitenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                    '学級平均
                    Me.SetValue(intAvgRow, c.ColIndex, ClassAverage(header, intSumTokutenRow, intNinzuRow, c.ColIndex))
                    Me.HorizontalAlignment(intAvgRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                    Me.VerticalAlignment(intAvgRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                    '回答数
                    Dim R1C1 As String = clsUtil.ExlR1C1ToA1(header.JidoRow, c.ColIndex, header.LastRow, c.ColIndex)
                    Me.SetValue(intSumTokutenRow, c.ColIndex, ComLib.StringBuilderEx.Format("=SUM({V0})", R1C1))
                    ' COUNTIF ">=0" counts only numeric cells, so blank and 欠 cells are not
                    ' counted as answers. SUM likewise ignores the 欠 text.
                    Me.SetValue(intNinzuRow, c.ColIndex, ComLib.StringBuilderEx.Format("=COUNTIF({V0},"">=0"")", R1C1))

                    ' The attainable total is the answer count times this viewpoint's points.
                    ' Example: 24 answers × 10 points = 240.
                    Me.SetValue(intSumHaitenRow, c.ColIndex, ComLib.StringBuilderEx.Format("={V0}*{V1}", clsUtil.ExlR1C1ToA1(intNinzuRow, c.ColIndex), clsUtil.ExlR1C1ToA1(intHaitenRow, c.ColIndex)))
                    ' Counts 欠 cells. The rate column uses this count to blank its result when
                    ' anyone is absent.
                    Me.SetValue(intKetuRow, c.ColIndex, ComLib.StringBuilderEx.Format("=COUNTIF({V0},""=欠"")", R1C1))
                ' The total column sums each summary row over the group's columns from StartIndex
                ' to the column before it.
                Case ColInfo.Enum列種類.得点
                    Me.Width(1, c.ColIndex) = sngTokutenWidth
                    Me.SetValue(intKantenRow, c.ColIndex, "合計")
                    Me.Orientation(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.Orientation.xlOrientUpward
                    Me.HorizontalAlignment(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignCenter
                    Me.VerticalAlignment(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                    Me.FontColor(intKantenRow, c.ColIndex) = xlColor.xlColorBlack

                    '単元配点
                    Dim strR1C1 As String = clsUtil.ExlR1C1ToA1(intHaitenRow, c.StartIndex, intHaitenRow, c.ColIndex - 1)
                    Me.SetValue(intHaitenRow, c.ColIndex, ComLib.StringBuilderEx.Format("=SUM({V0})", strR1C1))
                    Me.HorizontalAlignment(intHaitenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                    Me.VerticalAlignment(intHaitenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter

                    strR1C1 = clsUtil.ExlR1C1ToA1(intAvgRow, c.StartIndex, intAvgRow, c.ColIndex - 1)
                    ' Adds the per-column rounded averages, or stays blank when none of them is
                    ' numeric.
                    Me.SetValue(intAvgRow, c.ColIndex, ComLib.StringBuilderEx.Format("=IF(COUNTIF({V0},"">=0"")>0,SUM({V0}),"""")", strR1C1))
                    Me.HorizontalAlignment(intAvgRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                    Me.VerticalAlignment(intAvgRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter

                    ' Each aggregate row is totalled across the group so that the rate column can
                    ' read one cell per row.
                    Me.SetValue(intSumTokutenRow, c.ColIndex, "=SUM(" & clsUtil.ExlR1C1ToA1(intSumTokutenRow, c.StartIndex, intSumTokutenRow, c.ColIndex - 1) & ")")
                    Me.SetValue(intNinzuRow, c.ColIndex, "=SUM(" & clsUtil.ExlR1C1ToA1(intNinzuRow, c.StartIndex, intNinzuRow, c.ColIndex - 1) & ")")
                    Me.SetValue(intSumHaitenRow, c.ColIndex, "=SUM(" & clsUtil.ExlR1C1ToA1(intSumHaitenRow, c.StartIndex, intSumHaitenRow, c.ColIndex - 1) & ")")
                    Me.SetValue(intKetuRow, c.ColIndex, "=SUM(" & clsUtil.ExlR1C1ToA1(intKetuRow, c.StartIndex, intKetuRow, c.ColIndex - 1) & ")")
                ' The rate column reads the total column at ColIndex-1, so it must come directly
                ' after that column.
                Case ColInfo.Enum列種類.到達率
                    Me.Width(1, c.ColIndex) = sngTokutenWidth
                    Me.SetValue(intKantenRow, c.ColIndex, "到達率")
                    Me.Orientation(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.Orientation.xlOrientUpward
                    Me.HorizontalAlignment(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignCenter
                    Me.VerticalAlignment(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter

                    Dim strSumTokutenR1C1 As String = clsUtil.ExlR1C1ToA1(intSumTokutenRow, c.ColIndex - 1)
                    Dim strSumHaitenR1C1 As String = clsUtil.ExlR1C1ToA1(intSumHaitenRow, c.ColIndex - 1)
                    Dim strKetuR1C1 As String = clsUtil.ExlR1C1ToA1(intKetuRow, c.ColIndex - 1)

                    ' Blank if any absence was counted. Otherwise it gives score total ÷
                    ' attainable total ×100, truncated, with the divisor guarded against zero.
                    ' Example: 450/600 gives 75.
                    Dim str As String = ComLib.StringBuilderEx.Format("=IF({V2}>0,"""",IF({V1}>0,ROUNDDOWN({V0}/{V1}*100,0),""""))", strSumTokutenR1C1, strSumHaitenR1C1, strKetuR1C1)
                    Me.SetValue(intAvgRow, c.ColIndex, str)
                    Me.HorizontalAlignment(intAvgRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                    Me.VerticalAlignment(intAvgRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter

                ' Supplementary columns get only their data write and a fixed 態度 heading, with no
                ' summary formulas.
                Case ColInfo.Enum列種類.他
                    Dim data As New TokutenDataInfo(c.TC_TANGEN, c.TC_HOJOBO.RenNo)
                    data.Write(Me, c.ColIndex)
                    '観点
                    Me.Width(1, c.ColIndex) = sngTokutenWidth
                    Me.SetValue(intKantenRow, c.ColIndex, "態度")
                    Me.Orientation(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.Orientation.xlOrientUpward
                    Me.HorizontalAlignment(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignCenter
                    Me.VerticalAlignment(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
            End Select
            ' A Break column starts a new group with a thin left border from the unit row down.
            ' Other columns get a hairline from the viewpoint row down.
            If c.Break = True Then
                Me.Left(intTangenRow, c.ColIndex, header.LastRow, c.ColIndex, BorderStyle.xlThin)
            Else
                Me.Left(intKantenRow, c.ColIndex, header.LastRow, c.ColIndex, BorderStyle.xlHair)
            End If
        Next
        ' Closes the table with a thin right border on the last column in col.
        Me.Right(intTangenRow, intEndIndex, header.LastRow, intEndIndex, BorderStyle.xlThin)
        Return intEndIndex
    End Function

    ''' <summary>
    ''' Lays out the viewpoint-first header and summary rows for every column in col. It mirrors the
    ''' unit-first layout with the unit and viewpoint rows swapped, and returns header.LastCol.
    ''' </summary>
    Public Function OutputKanten(ByVal header As TokutenHeaderInfo, _
                                ByVal col As List(Of ColInfo), _
                                ByVal intKantenRow As Integer, _
                                ByVal intTangenRow As Integer, _
                                ByVal intHaitenRow As Integer, _
                                ByVal intAvgRow As Integer, _
                                ByVal intSumTokutenRow As Integer, _
                                ByVal intNinzuRow As Integer, _
                                ByVal intSumHaitenRow As Integer, _
                                ByVal intKetuRow As Integer) As Integer

        ' All columns take the width of the first column in col, read before any width is changed.
        Dim sngTokutenWidth As Single = Me.Width(1, col(0).ColIndex)
        For Each c In col
            Select Case c.ColType
                Case ColInfo.Enum列種類.単元
                    ' A viewpoint's first column writes its name, merged across ColSpan columns on
                    ' the viewpoint row. The name is taken from SY_KANTEN here rather than looked
                    ' up.
                    If c.ColIndex = c.StartIndex Then
                        '観点名追加
                        Me.CellMergeEx(intKantenRow, c.ColIndex, 1, c.ColSpan)
                        Me.SetValue(intKantenRow, c.ColIndex, c.SY_KANTEN.KantenNm)
                        Me.HorizontalAlignment(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignLeft
                        Me.VerticalAlignment(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                    End If
                    Dim data As New TokutenDataInfo(c.TC_TANGEN, c.TC_KANTEN)
                    data.Write(Me, c.ColIndex)
                    '単元名
                    Me.Width(1, c.ColIndex) = sngTokutenWidth
                    ' Each column shows its unit name upward and wrapped in the unit row, under
                    ' the merged viewpoint name.
                    Me.SetValue(intTangenRow, c.ColIndex, c.TC_TANGEN.TangenNm)
                    Me.Orientation(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.Orientation.xlOrientUpward
                    Me.HorizontalAlignment(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignCenter
                    Me.VerticalAlignment(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                    Me.WrapText(intTangenRow, c.ColIndex) = True
                    '観点配点
                    Me.SetValue(intHaitenRow, c.ColIndex, c.TC_KANTEN.Haiten)
                    Me.HorizontalAlignment(intHaitenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                    Me.VerticalAlignment(intHaitenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                    '学級平均
                    Me.SetValue(intAvgRow, c.ColIndex, ClassAverage(header, intSumTokutenRow, intNinzuRow, c.ColIndex))
                    Me.HorizontalAlignment(intAvgRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                    Me.VerticalAlignment(intAvgRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                    '回答数
                    Dim R1C1 As String = clsUtil.ExlR1C1ToA1(header.JidoRow, c.ColIndex, header.LastRow, c.ColIndex)
                    Me.SetValue(intSumTokutenRow, c.ColIndex, ComLib.StringBuilderEx.Format("=SUM({V0})", R1C1))
                    Me.SetValue(intNinzuRow, c.ColIndex, ComLib.StringBuilderEx.Format("=COUNTIF({V0},"">=0"")", R1C1))
                    Me.SetValue(intSumHaitenRow, c.ColIndex, ComLib.StringBuilderEx.Format("={V0}*{V1}", clsUtil.ExlR1C1ToA1(intNinzuRow, c.ColIndex), clsUtil.ExlR1C1ToA1(intHaitenRow, c.ColIndex)))
                    Me.SetValue(intKetuRow, c.ColIndex, ComLib.StringBuilderEx.Format("=COUNTIF({V0},""=欠"")", R1C1))
                ' The total column heading goes on the unit row, because in this layout that row
                ' holds the per-column labels.
                Case ColInfo.Enum列種類.得点
                    Me.Width(1, c.ColIndex) = sngTokutenWidth
                    Me.SetValue(intTangenRow, c.ColIndex, "合計")
                    Me.Orientation(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.Orientation.xlOrientUpward
                    Me.HorizontalAlignment(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignCenter
                    Me.VerticalAlignment(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                    Me.FontColor(intTangenRow, c.ColIndex) = xlColor.xlColorBlack

                    '単元配点
                    Dim strR1C1 As String = clsUtil.ExlR1C1ToA1(intHaitenRow, c.StartIndex, intHaitenRow, c.ColIndex - 1)
                    ' Gives the group's total points as the sum of the points row over the columns
                    ' before this one.
                    Me.SetValue(intHaitenRow, c.ColIndex, ComLib.StringBuilderEx.Format("=SUM({V0})", strR1C1))
                    Me.HorizontalAlignment(intHaitenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                    Me.VerticalAlignment(intHaitenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter

                    strR1C1 = clsUtil.ExlR1C1ToA1(intAvgRow, c.StartIndex, intAvgRow, c.ColIndex - 1)
                    ' Adds the rounded per-column averages, or stays blank when none is numeric.
                    Me.SetValue(intAvgRow, c.ColIndex, ComLib.StringBuilderEx.Format("=IF(COUNTIF({V0},"">=0"")>0,SUM({V0}),"""")", strR1C1))
                    Me.HorizontalAlignment(intAvgRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                    Me.VerticalAlignment(intAvgRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter

                    ' Each aggregate row is totalled across the group for the rate column to read.
                    Me.SetValue(intSumTokutenRow, c.ColIndex, "=SUM(" & clsUtil.ExlR1C1ToA1(intSumTokutenRow, c.StartIndex, intSumTokutenRow, c.ColIndex - 1) & ")")
                    Me.SetValue(intNinzuRow, c.ColIndex, "=SUM(" & clsUtil.ExlR1C1ToA1(intNinzuRow, c.StartIndex, intNinzuRow, c.ColIndex - 1) & ")")
                    Me.SetValue(intSumHaitenRow, c.ColIndex, "=SUM(" & clsUtil.ExlR1C1ToA1(intSumHaitenRow, c.StartIndex, intSumHaitenRow, c.ColIndex - 1) & ")")
                    Me.SetValue(intKetuRow, c.ColIndex, "=SUM(" & clsUtil.ExlR1C1ToA1(intKetuRow, c.StartIndex, intKetuRow, c.ColIndex - 1) & ")")

                ' The rate column reads the total column's aggregates at ColIndex-1, so it must
                ' come directly after that column.
                Case ColInfo.Enum列種類.到達率
                    Me.Width(1, c.ColIndex) = sngTokutenWidth
                    Me.SetValue(intTangenRow, c.ColIndex, "到達率")
                    Me.Orientation(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.Orientation.xlOrientUpward
                    Me.HorizontalAlignment(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignCenter
                    Me.VerticalAlignment(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter

                    Dim strSumTokutenR1C1 As String = clsUtil.ExlR1C1ToA1(intSumTokutenRow, c.ColIndex - 1)
                    Dim strSumHaitenR1C1 As String = clsUtil.ExlR1C1ToA1(intSumHaitenRow, c.ColIndex - 1)
                    Dim strKetuR1C1 As String = clsUtil.ExlR1C1ToA1(intKetuRow, c.ColIndex - 1)
                    ' Blank if any absence was counted. Otherwise it gives score total ÷
                    ' attainable total ×100, truncated down, and blank when the attainable total
                    ' is 0.
                    Dim str As String = ComLib.StringBuilderEx.Format("=IF({V2}>0,"""",IF({V1}>0,ROUNDDOWN({V0}/{V1}*100,0),""""))", strSumTokutenR1C1, strSumHaitenR1C1, strKetuR1C1)
                    Me.SetValue(intAvgRow, c.ColIndex, str)
                    Me.HorizontalAlignment(intAvgRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignRight
                    Me.VerticalAlignment(intAvgRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter

                ' Unlike the unit-first layout, supplementary columns here also get a merged 態度
                ' group heading and a per-column unit name.
                Case ColInfo.Enum列種類.他
                    Dim data As New TokutenDataInfo(c.TC_TANGEN, c.TC_HOJOBO.RenNo)
                    data.Write(Me, c.ColIndex)
                    '単元名
                    Me.Width(1, c.ColIndex) = sngTokutenWidth
                    ' Only the group's first column writes the merged heading across ColSpan
                    ' columns.
                    If c.ColIndex = c.StartIndex Then
                        '観点名追加
                        Me.CellMergeEx(intKantenRow, c.ColIndex, 1, c.ColSpan)
                        Me.SetValue(intKantenRow, c.ColIndex, "態度")
                        Me.HorizontalAlignment(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignCenter
                        Me.VerticalAlignment(intKantenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
                    End If
                    Me.SetValue(intTangenRow, c.ColIndex, c.TC_TANGEN.TangenNm)
                    Me.Orientation(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.Orientation.xlOrientUpward
                    Me.WrapText(intTangenRow, c.ColIndex) = True
                    Me.HorizontalAlignment(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.xlHAlignCenter
                    Me.VerticalAlignment(intTangenRow, c.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.xlVAlignCenter
            End Select
            ' A Break column gets a thin left border from the viewpoint row down. Other columns
            ' get a hairline from the unit row down.
            If c.Break = True Then
                Me.Left(intKantenRow, c.ColIndex, header.LastRow, c.ColIndex, BorderStyle.xlThin)
            Else
                Me.Left(intTangenRow, c.ColIndex, header.LastRow, c.ColIndex, BorderStyle.xlHair)
            End If
        Next
        ' The right border is drawn at header.LastCol, not at the last column in col.
        Me.Right(intKantenRow, header.LastCol, header.LastRow, header.LastCol, BorderStyle.xlThin)
        Return header.LastCol
    End Function
    ''' <summary>
    ''' Builds the class-average formula for one column from that column's score-total and
    ''' answer-count cells.
    ''' </summary>
    Private Function ClassAverage(ByVal header As TokutenHeaderInfo, _
                         ByVal intSumTokutenRow As Integer, _
                         ByVal intNinzuRow As Integer, _
                         ByVal intCol As Integer) As String

        Dim R1C1 As String = clsUtil.ExlR1C1ToA1(header.JidoRow, intCol, header.LastRow, intCol)
        ' Gives the score total divided by the answer count, rounded to a whole number, and blank
        ' when there are no answers. Example: 170/24 = 7.08, which gives 7.
        Return ComLib.StringBuilderEx.Format("=IF({V0}>0,ROUND({V1}/{V0},0),"""")", clsUtil.ExlR1C1ToA1(intNinzuRow, intCol), clsUtil.ExlR1C1ToA1(intSumTokutenRow, intCol))
    End Function

End Class
