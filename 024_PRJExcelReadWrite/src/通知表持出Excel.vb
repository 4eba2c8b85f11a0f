' Builds the learning (学習) and daily-life (生活) sections of a report-card export sheet. Each
' section has three writers. A header writer lays out header cells, column widths and column
' borders. A per-student writer fills one row per entry of JidoList, starting at header.JidoRow. A
' sum-row writer adds COUNTIF tally rows below header.LastRow. Column positions come from the
' caller's GaksyuInfo or SeikatuInfo list, so the same list must reach all three writers of a
' section. Editable cells are unlocked and registered in the ValidationDic under the key
' intSheetNo + 1.
Option Strict On
Option Explicit On

Imports ComClass.JD_AYUMI_GAKUSHU
Imports ComLib
Imports ComLib.ErrorUtil
Imports ComShare
Imports ComShare.clsUtil

Imports AdvanceSoftware.ExcelCreator
Imports Microsoft.Office.Interop

''' <summary>
''' Every cell operation runs through With Me on members not declared here, such as SetValue, Right,
''' Under and JidoList, which this class reaches through its base 持出Excel.
''' </summary>
Public Class 通知表持出Excel
   Inherits PRJ_ExcelReadWrite.持出Excel

   ''' <summary>
   ''' Writes the two learning header rows. Subject names go on intSubjectRow and viewpoint names on
   ''' intKantenRow. Column borders run from the header down to header.LastSumRow, so they also
   ''' frame the student rows and the tally rows.
   ''' </summary>
   Public Sub OutputGakusyuKanten(header As GakusyuHeaderInfo, col As List(Of GaksyuInfo), intSubjectRow As Integer, intKantenRow As Integer)
      With Me

         Dim intWidth As Single

         ' Row 1's width at header.DataCol is the template, and every listed column is set to it
         ' so all data columns share one width.
         intWidth = .Width(1, header.DataCol)

         Dim hyoka As HyokaHyoteiInfo
         Dim hyotei As HyokaHyoteiInfo

         For Each gakusyu As GaksyuInfo In col

            .Width(1, gakusyu.ColIndex) = intWidth

            Select Case gakusyu.ColType
               Case GaksyuInfo.Enum学習のようす.評価
                  ' Only a subject's first column carries its name. The name cell is merged one
                  ' row high and ColSpan columns wide; for example, StartCol at column 5 with
                  ' ColSpan 3 merges columns 5–7 of the subject row.
                  If gakusyu.StartCol Then
                     .CellMergeEx(intSubjectRow, gakusyu.ColIndex, 1, gakusyu.ColSpan)
                     .SetValue(intSubjectRow, gakusyu.ColIndex, gakusyu.SubjectNm)
                     .HorizontalAlignment(intSubjectRow, gakusyu.ColIndex) = CType(22, HorizontalAlignment)
                     .VerticalAlignment(intSubjectRow, gakusyu.ColIndex) = CType(2, VerticalAlignment)
                  End If
                  .SetValue(intKantenRow, gakusyu.ColIndex, gakusyu.KantenNm)
                  .Orientation(intKantenRow, gakusyu.ColIndex) = CType(101, Orientation)
                  .HorizontalAlignment(intKantenRow, gakusyu.ColIndex) = CType(22, HorizontalAlignment)
                  .VerticalAlignment(intKantenRow, gakusyu.ColIndex) = CType(1, VerticalAlignment)
                  ' A subject's last column gets the 16777216 style starting at the subject row.
                  ' Inner columns get the 117440512 style starting only at the viewpoint row, so
                  ' they do not cut through the merged subject-name cell.
                  If gakusyu.LastCol Then
                     .Right(intSubjectRow, gakusyu.ColIndex, header.LastSumRow, gakusyu.ColIndex, CType(16777216, BorderStyle))
                  Else
                     .Right(intKantenRow, gakusyu.ColIndex, header.LastSumRow, gakusyu.ColIndex, CType(117440512, BorderStyle))
                  End If

                  ' Evaluation columns are keyed by both subject and viewpoint code; the 評定 case
                  ' below keys only by subject.
                  hyoka = New HyokaHyoteiInfo(gakusyu.SubjectCd, gakusyu.KantenCd)
                  hyoka.Write(Me, gakusyu.ColIndex)

               Case GaksyuInfo.Enum学習のようす.評定
                  .SetValue(intKantenRow, gakusyu.ColIndex, "評定")
                  .Orientation(intKantenRow, gakusyu.ColIndex) = CType(101, Orientation)
                  .HorizontalAlignment(intKantenRow, gakusyu.ColIndex) = CType(22, HorizontalAlignment)
                  .VerticalAlignment(intKantenRow, gakusyu.ColIndex) = CType(1, VerticalAlignment)
                  ' The 評定 column is always drawn with the 16777216 style from the subject row
                  ' down.
                  .Right(intSubjectRow, gakusyu.ColIndex, header.LastSumRow, gakusyu.ColIndex, CType(16777216, BorderStyle))

                  hyotei = New HyokaHyoteiInfo(gakusyu.SubjectCd)
                  hyotei.Write(Me, gakusyu.ColIndex)

               Case GaksyuInfo.Enum学習のようす.空
                  ' The merge is two rows high starting at intSubjectRow. It lines up with the
                  ' viewpoint row only when the caller passes intKantenRow = intSubjectRow + 1.
                  .CellMergeEx(intSubjectRow, gakusyu.ColIndex, 2, 1)
                  .SetValue(intSubjectRow, gakusyu.ColIndex, gakusyu.KantenNm)
                  .HorizontalAlignment(intSubjectRow, gakusyu.ColIndex) = CType(22, HorizontalAlignment)
                  .VerticalAlignment(intSubjectRow, gakusyu.ColIndex) = CType(2, VerticalAlignment)
                  If gakusyu.LastCol = False Then
                     .Right(intSubjectRow, gakusyu.ColIndex, header.LastSumRow, gakusyu.ColIndex, CType(117440512, BorderStyle))
                  Else
                     .Right(intSubjectRow, gakusyu.ColIndex, header.LastSumRow, gakusyu.ColIndex, CType(16777216, BorderStyle))
                  End If
            End Select
         Next

      End With
   End Sub

   ''' <summary>
   ''' Fills one row per student in JidoList, starting at header.JidoRow. Each record is looked up
   ''' by JidoId, the term prmGaki, and the column's subject code (plus the viewpoint code for
   ''' evaluations).
   ''' </summary>
   Public Sub OutputHyokaHyotei(header As GakusyuHeaderInfo, CL As ComClass.CL, col As List(Of GaksyuInfo), prmGaki As Integer, intSheetNo As Integer, dic As ValidationDic)

      With Me

         Dim intRow As Integer = header.JidoRow

         For Each ji As JidoInfo In JidoList
            For Each gakusyu As GaksyuInfo In col
               Select Case gakusyu.ColType
                  Case GaksyuInfo.Enum学習のようす.評価
                     Dim cha As ComClass.JD_AYUMI_HYOKA = CL.L_JD_AYUMI_HYOKA.FindData(ji.DAT.JidoId, prmGaki, gakusyu.SubjectCd, gakusyu.KantenCd)
                     .SetValue(intRow, gakusyu.ColIndex, cha.Hyoka)
                     .HorizontalAlignment(intRow, gakusyu.ColIndex) = CType(22, HorizontalAlignment)
                     .VerticalAlignment(intRow, gakusyu.ColIndex) = CType(2, VerticalAlignment)
                     ' A cell is unlocked and given a rule only when the student's TenFlg and the
                     ' record's KakuteiFlg are both not 1. The rule is registered at ji.Row, while
                     ' the value goes to intRow, so the two must agree for the rule to land on the
                     ' written cell.
                     If ji.DAT.TenFlg <> 1 AndAlso cha.KakuteiFlg <> 1 Then
                        dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.評価, ji.Row, gakusyu.ColIndex, header.HyokaDankai))
                        .Locked(intRow, gakusyu.ColIndex) = False
                     End If
                     ' Records with KakuteiFlg = 1 get the 1879048214 fill and skip the unlock
                     ' above, which visually separates them from editable cells.
                     If cha.KakuteiFlg = 1 Then
                        .BackColor(intRow, gakusyu.ColIndex) = CType(1879048214, xlColor)
                     End If

                  Case GaksyuInfo.Enum学習のようす.評定
                     Dim cha As ComClass.JD_AYUMI_HYOTEI = CL.L_JD_AYUMI_HYOTEI.FindData(ji.DAT.JidoId, prmGaki, gakusyu.SubjectCd)
                     ' A stored Hyotei of -1 is not written, so the cell stays blank while still
                     ' receiving alignment, and a rule if editable.
                     If cha.Hyotei <> -1 Then
                        .SetValue(intRow, gakusyu.ColIndex, cha.Hyotei)
                     End If
                     .HorizontalAlignment(intRow, gakusyu.ColIndex) = CType(22, HorizontalAlignment)
                     .VerticalAlignment(intRow, gakusyu.ColIndex) = CType(2, VerticalAlignment)
                     If ji.DAT.TenFlg <> 1 AndAlso cha.KakuteiFlg <> 1 Then
                        dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.評定, ji.Row, gakusyu.ColIndex, header.HyoteiDankai))
                        .Locked(intRow, gakusyu.ColIndex) = False
                     End If
                     If cha.KakuteiFlg = 1 Then
                        .BackColor(intRow, gakusyu.ColIndex) = CType(1879048214, xlColor)
                     End If

                  Case GaksyuInfo.Enum学習のようす.空
                     ' Summary columns count, within the same student row, the cells from DataCol
                     ' to LastKanten that equal the column's KantenNm. For example, KantenNm "A"
                     ' yields =COUNTIF(<row range>,"=A"). Columns with no name get nothing.
                     If Not String.IsNullOrEmpty(gakusyu.KantenNm) Then
                        .SetValue(intRow, gakusyu.ColIndex, StringBuilderEx.Format("=COUNTIF({V0},""={V1}"")", clsUtil.ExlR1C1ToA1(intRow, header.DataCol, intRow, header.LastKanten), gakusyu.KantenNm))
                        .HorizontalAlignment(intRow, gakusyu.ColIndex) = CType(22, HorizontalAlignment)
                        .VerticalAlignment(intRow, gakusyu.ColIndex) = CType(2, VerticalAlignment)
                     End If
               End Select
            Next
            ' The row advances once per student, so JidoList order decides the vertical order of
            ' the sheet.
            intRow += 1
         Next

      End With

   End Sub

   ''' <summary>
   ''' Appends HyokaHyoteiDankai tally rows starting just below header.LastRow. Row i uses the i-th
   ''' entry of the label arrays built below. A HyokaDankai or HyoteiDankai outside 1–5 matches no
   ''' case and leaves its array Nothing.
   ''' </summary>
   Public Sub OutputGakusyuSumRow(header As GakusyuHeaderInfo, col As List(Of GaksyuInfo))

      With Me
         Dim intRow As Integer = header.LastRow + 1
         Dim hyoka() As String = Nothing
         Dim hyotei() As String = Nothing
         ' Evaluation letters are listed best-first, and "-" pads the array to five entries. For
         ' example, HyokaDankai 4 gives A, B, C, D and then "-".
         Select Case header.HyokaDankai
            Case 1, 2, 3
               hyoka = {"A", "B", "C", "-", "-"}
            Case 4
               hyoka = {"A", "B", "C", "D", "-"}
            Case 5
               hyoka = {"A", "B", "C", "D", "E"}
         End Select
         ' Ratings run from highest to lowest, so index i pairs the i-th letter with the i-th
         ' rating. For example, HyoteiDankai 3 pairs A with 3, B with 2 and C with 1. Values 1 and
         ' 2 both produce two levels.
         Select Case header.HyoteiDankai
            Case 1, 2
               hyotei = {"2", "1", "-", "-", "-"}
            Case 3
               hyotei = {"3", "2", "1", "-", "-"}
            Case 4
               hyotei = {"4", "3", "2", "1", "-"}
            Case 5
               hyotei = {"5", "4", "3", "2", "1"}
         End Select
         For inti As Integer = 1 To header.HyokaHyoteiDankai
            ' Columns 2–3 of each tally row are merged into a single label cell.
            .CellMergeEx(intRow, 2, 1, 2)
            ' With HyoteiUmu the label combines both scales, as in "A(3)". Otherwise it shows the
            ' letter alone.
            If header.HyoteiUmu Then
               .SetValue(intRow, 2, hyoka(inti - 1) & "(" & hyotei(inti - 1) & ")")
            Else
               .SetValue(intRow, 2, hyoka(inti - 1))
            End If
            .HorizontalAlignment(intRow, 2) = CType(22, HorizontalAlignment)
            .VerticalAlignment(intRow, 2) = CType(2, VerticalAlignment)

            For Each gakusyu As GaksyuInfo In col
               Select Case gakusyu.ColType
                  Case GaksyuInfo.Enum学習のようす.評価
                     ' A "-" entry writes no formula, so padded levels leave the column empty.
                     ' Otherwise the formula counts this column's student rows, JidoRow through
                     ' LastRow, that equal the level, as in =COUNTIF(range,"=B").
                     If hyoka(inti - 1) <> "-" Then
                        Dim strRange As String = clsUtil.ExlR1C1ToA1(header.JidoRow, gakusyu.ColIndex, header.LastRow, gakusyu.ColIndex)
                        Dim strData As String = StringBuilderEx.Format("=COUNTIF({V0},""={V1}"")", strRange, hyoka(inti - 1))
                        .SetValue(intRow, gakusyu.ColIndex, strData)
                        .HorizontalAlignment(intRow, gakusyu.ColIndex) = CType(22, HorizontalAlignment)
                        .VerticalAlignment(intRow, gakusyu.ColIndex) = CType(2, VerticalAlignment)
                     End If
                  Case GaksyuInfo.Enum学習のようす.評定
                     If hyotei(inti - 1) <> "-" Then
                        Dim strRange As String = clsUtil.ExlR1C1ToA1(header.JidoRow, gakusyu.ColIndex, header.LastRow, gakusyu.ColIndex)
                        Dim strData As String = StringBuilderEx.Format("=COUNTIF({V0},""={V1}"")", strRange, hyotei(inti - 1))
                        .SetValue(intRow, gakusyu.ColIndex, strData)
                        .HorizontalAlignment(intRow, gakusyu.ColIndex) = CType(22, HorizontalAlignment)
                        .VerticalAlignment(intRow, gakusyu.ColIndex) = CType(2, VerticalAlignment)
                     End If
               End Select
            Next
            ' The final tally row is underlined across columns 2..LastCol with the 16777216 style.
            ' The rows above it use the 117440512 style.
            If inti = header.HyokaHyoteiDankai Then
               .Under(intRow, 2, intRow, header.LastCol, CType(16777216, BorderStyle))
            Else
               .Under(intRow, 2, intRow, header.LastCol, CType(117440512, BorderStyle))
            End If
            intRow += 1
         Next

      End With
   End Sub

   ''' <summary>
   ''' Writes the daily-life header in the same shape as the learning header, but as a single group.
   ''' Its title comes from G_Page(header.Nen) with the 【 and 】 characters removed.
   ''' </summary>
   Public Sub OutputSeikatuKomoku(header As SeikatuHeaderInfo, col As List(Of SeikatuInfo), intHeaderRow As Integer, intKomokuRow As Integer)

      With Me
         Dim intWidth As Single
         intWidth = .Width(1, header.DataCol)

         For Each seikatu As SeikatuInfo In col
            .Width(1, seikatu.ColIndex) = intWidth

            Select Case seikatu.ColType
               Case SeikatuInfo.Enum生活のようす.評価
                  ' The title is written once, at the first data column, merged across ColSpan
                  ' columns.
                  If seikatu.ColIndex = header.DataCol Then
                     .CellMergeEx(intHeaderRow, seikatu.ColIndex, 1, seikatu.ColSpan)
                     .SetValue(intHeaderRow, seikatu.ColIndex, PRJ_TsutiSakusei.mdlGlobals.G_Page(header.Nen).SEIKATSU.SeikatsuYosu.HeaderKihon.Title.Replace("【", "").Replace("】", ""))
                     .HorizontalAlignment(intHeaderRow, seikatu.ColIndex) = CType(22, HorizontalAlignment)
                     .VerticalAlignment(intHeaderRow, seikatu.ColIndex) = CType(2, VerticalAlignment)
                  End If
                  .SetValue(intKomokuRow, seikatu.ColIndex, seikatu.KomokuNm)
                  .Orientation(intKomokuRow, seikatu.ColIndex) = CType(101, Orientation)
                  .HorizontalAlignment(intKomokuRow, seikatu.ColIndex) = CType(22, HorizontalAlignment)
                  .VerticalAlignment(intKomokuRow, seikatu.ColIndex) = CType(1, VerticalAlignment)
                  ' The group's closing edge is at LastKomoku for item columns and at LastCol for
                  ' summary columns. Inner columns start their border below the merged title.
                  If seikatu.ColIndex = header.LastKomoku Then
                     .Right(intHeaderRow, seikatu.ColIndex, header.LastSumRow, seikatu.ColIndex, CType(16777216, BorderStyle))
                  Else
                     .Right(intKomokuRow, seikatu.ColIndex, header.LastSumRow, seikatu.ColIndex, CType(117440512, BorderStyle))
                  End If
                  ' Row 1 above each item column receives its RenNo, the same number
                  ' OutputSeikatuHyoka uses to look up records.
                  .SetValue(1, seikatu.ColIndex, seikatu.RenNo)
               Case SeikatuInfo.Enum生活のようす.空
                  ' As in the learning header, this two-row merge assumes intKomokuRow directly
                  ' follows intHeaderRow.
                  .CellMergeEx(intHeaderRow, seikatu.ColIndex, 2, 1)
                  .SetValue(intHeaderRow, seikatu.ColIndex, seikatu.KomokuNm)
                  .HorizontalAlignment(intHeaderRow, seikatu.ColIndex) = CType(22, HorizontalAlignment)
                  .VerticalAlignment(intHeaderRow, seikatu.ColIndex) = CType(2, VerticalAlignment)
                  If seikatu.ColIndex = header.LastCol Then
                     .Right(intHeaderRow, seikatu.ColIndex, header.LastSumRow, seikatu.ColIndex, CType(16777216, BorderStyle))
                  Else
                     .Right(intHeaderRow, seikatu.ColIndex, header.LastSumRow, seikatu.ColIndex, CType(117440512, BorderStyle))
                  End If
            End Select
         Next

      End With

   End Sub

   ''' <summary>
   ''' Fills one row per student with daily-life marks looked up by JidoId, prmGaki and the item's
   ''' RenNo.
   ''' </summary>
   Public Sub OutputSeikatuHyoka(header As SeikatuHeaderInfo, CL As ComClass.CL, col As List(Of SeikatuInfo), prmGaki As Integer, intSheetNo As Integer, dic As ValidationDic)

      With Me

         Dim intRow As Integer = header.JidoRow

         For Each ji As JidoInfo In JidoList
            For Each seikatu As SeikatuInfo In col
               Select Case seikatu.ColType
                  Case SeikatuInfo.Enum生活のようす.評価
                     Dim cha As ComClass.JD_AYUMI_SEIKATSU = CL.L_JD_AYUMI_SEIKATSU.FindData(ji.DAT.JidoId, prmGaki, seikatu.RenNo)
                     ' Stored letters map to header symbols: A to HyokaKigo3, B to HyokaKigo2 and
                     ' C to HyokaKigo1. Any other stored value writes nothing.
                     Select Case cha.Hyoka
                        Case "A"
                           .SetValue(intRow, seikatu.ColIndex, header.HyokaKigo3)
                        Case "B"
                           .SetValue(intRow, seikatu.ColIndex, header.HyokaKigo2)
                        Case "C"
                           .SetValue(intRow, seikatu.ColIndex, header.HyokaKigo1)
                     End Select
                     .HorizontalAlignment(intRow, seikatu.ColIndex) = CType(22, HorizontalAlignment)
                     .VerticalAlignment(intRow, seikatu.ColIndex) = CType(2, VerticalAlignment)
                     ' Unlike the learning rows, editability depends only on TenFlg. The rule's
                     ' allowed values are the header's symbols joined by ",".
                     If ji.DAT.TenFlg <> 1 Then
                        dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.生活, ji.Row, seikatu.ColIndex, header.KigoList(",")))
                        .Locked(intRow, seikatu.ColIndex) = False
                     End If

                  Case SeikatuInfo.Enum生活のようす.空
                     ' This per-row count uses the same pattern as the learning summary columns,
                     ' over DataCol..LastKomoku of the current row.
                     If Not String.IsNullOrEmpty(seikatu.KomokuNm) Then
                        .SetValue(intRow, seikatu.ColIndex, StringBuilderEx.Format("=COUNTIF({V0},""={V1}"")", clsUtil.ExlR1C1ToA1(intRow, header.DataCol, intRow, header.LastKomoku), seikatu.KomokuNm))
                        .HorizontalAlignment(intRow, seikatu.ColIndex) = CType(22, HorizontalAlignment)
                        .VerticalAlignment(intRow, seikatu.ColIndex) = CType(2, VerticalAlignment)
                     End If
               End Select
            Next
            intRow += 1
         Next

      End With

   End Sub

   ''' <summary>
   ''' Appends exactly three tally rows labelled HyokaKigo3, HyokaKigo2 and HyokaKigo1. That is the
   ''' same order as the A/B/C mapping in OutputSeikatuHyoka.
   ''' </summary>
   Public Sub OutputSeikatuSumRow(header As SeikatuHeaderInfo, col As List(Of SeikatuInfo))

      With Me
         Dim intRow As Integer = header.LastRow + 1
         Dim kigo() As String = New String() {header.HyokaKigo3, header.HyokaKigo2, header.HyokaKigo1}

         For inti As Integer = 1 To 3
            .CellMergeEx(intRow, 2, 1, 2)
            .SetValue(intRow, 2, kigo(inti - 1))
            .HorizontalAlignment(intRow, 2) = CType(22, HorizontalAlignment)
            .VerticalAlignment(intRow, 2) = CType(2, VerticalAlignment)

            ' An empty symbol still gets its label cell and border, but no count formulas, because
            ' counting blanks against "=" would not tally any mark.
            If Not String.IsNullOrEmpty(kigo(inti - 1)) Then
               For Each seikatu As SeikatuInfo In col
                  Select Case seikatu.ColType
                     Case SeikatuInfo.Enum生活のようす.評価
                        Dim strRange As String = clsUtil.ExlR1C1ToA1(header.JidoRow, seikatu.ColIndex, header.LastRow, seikatu.ColIndex)
                        Dim strData As String = StringBuilderEx.Format("=COUNTIF({V0},""={V1}"")", strRange, kigo(inti - 1))
                        .SetValue(intRow, seikatu.ColIndex, strData)
                        .HorizontalAlignment(intRow, seikatu.ColIndex) = CType(22, HorizontalAlignment)
                        .VerticalAlignment(intRow, seikatu.ColIndex) = CType(2, VerticalAlignment)
                  End Select
               Next
            End If

            ' Only the third row receives the 16777216 style underline.
            If inti = 3 Then
               .Under(intRow, 2, intRow, header.LastCol, CType(16777216, BorderStyle))
            Else
               .Under(intRow, 2, intRow, header.LastCol, CType(117440512, BorderStyle))
            End If
            intRow += 1
         Next

      End With
   End Sub

End Class
