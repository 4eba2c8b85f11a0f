' Writes the grade part of an export sheet in three passes: headings, one row per pupil, then
' three count rows at the foot. Each pass walks the same GaksyuInfo column list and switches on
' ColType (学習内容, 評定, 個人内評価). The heading pass also writes a HyokaHyoteiInfo key into each 学習内容 and
' 評定 column. The pupil pass unlocks editable cells and records their validations in dic. All three
' read row and column limits from the header (JidoRow, LastRow, DataCol, LastKanten, LastSumRow,
' LastCol).
Option Strict On
Option Explicit On
Public Class 指導要録持出Excel
  Inherits 持出Excel

  Public Sub OutputHyokaHyoteiKanten(ByVal header As HyokaHyoteiHeaderInfo, ByVal col As List(Of GaksyuInfo), ByVal intSubjectRow As Integer, ByVal intKantenRow As Integer)
    With Me
      ' The width of header.DataCol is read once and copied to every listed column.
      Dim Width As Single = .Width(1, header.DataCol)
      For Each gak As GaksyuInfo In col
        .Width(1, gak.ColIndex) = Width
        Select Case gak.ColType
          Case GaksyuInfo.Enum学習のようす.学習内容
            ' Only a subject's first column merges ColSpan cells across the subject row and writes
            ' the subject name. A subject with three 学習内容 columns therefore gets one heading over
            ' all three.
            If gak.StartCol = True Then
              .CellMergeEx(intSubjectRow, gak.ColIndex, 1, gak.ColSpan)
              .SetValue(intSubjectRow, gak.ColIndex, gak.SubjectNm)
              .HorizontalAlignment(intSubjectRow, gak.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
              .VerticalAlignment(intSubjectRow, gak.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            End If
            .SetValue(intKantenRow, gak.ColIndex, gak.KantenNm)
            .Orientation(intKantenRow, gak.ColIndex) = AdvanceSoftware.ExcelCreator.Orientation.VERTICAL
            .HorizontalAlignment(intKantenRow, gak.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
            .VerticalAlignment(intKantenRow, gak.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Justify
            ' A group's last column gets a thin right border from the subject row down to
            ' LastSumRow. Inner columns get a dotted one starting at the kanten row, so the merged
            ' subject heading stays undivided.
            If gak.LastCol = True Then
              .Right(intSubjectRow, gak.ColIndex, header.LastSumRow, gak.ColIndex, AdvanceSoftware.ExcelCreator.BorderStyle.THIN)
            Else
              .Right(intKantenRow, gak.ColIndex, header.LastSumRow, gak.ColIndex, AdvanceSoftware.ExcelCreator.BorderStyle.DOTTED_L)
            End If
            ' The key goes into this column through HyokaHyoteiInfo.Write. The 評定 case below uses
            ' the constructor without a KantenCd.
            Dim TenKanten As New HyokaHyoteiInfo(gak.SubjectCd, gak.KantenCd)
            TenKanten.Write(Me, gak.ColIndex)
          Case GaksyuInfo.Enum学習のようす.評定
            .SetValue(intKantenRow, gak.ColIndex, "評定")
            .Orientation(intKantenRow, gak.ColIndex) = AdvanceSoftware.ExcelCreator.Orientation.VERTICAL
            .HorizontalAlignment(intKantenRow, gak.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
            .VerticalAlignment(intKantenRow, gak.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Justify
            .Right(intSubjectRow, gak.ColIndex, header.LastSumRow, gak.ColIndex, AdvanceSoftware.ExcelCreator.BorderStyle.THIN)
            Dim TenKanten As New HyokaHyoteiInfo(gak.SubjectCd)
            TenKanten.Write(Me, gak.ColIndex)
          Case GaksyuInfo.Enum学習のようす.個人内評価
            ' A 個人内評価 heading merges two rows by one column, starting at intSubjectRow.
            .CellMergeEx(intSubjectRow, gak.ColIndex, 2, 1)
            .SetValue(intSubjectRow, gak.ColIndex, gak.KantenNm)
            .HorizontalAlignment(intSubjectRow, gak.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
            .VerticalAlignment(intSubjectRow, gak.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            If gak.LastCol <> True Then
              .Right(intSubjectRow, gak.ColIndex, header.LastSumRow, gak.ColIndex, AdvanceSoftware.ExcelCreator.BorderStyle.DOTTED_L)
            Else
              .Right(intSubjectRow, gak.ColIndex, header.LastSumRow, gak.ColIndex, AdvanceSoftware.ExcelCreator.BorderStyle.THIN)
            End If
        End Select
      Next
    End With
  End Sub
  Public Sub OutputHyokaHyotei(ByVal header As HyokaHyoteiHeaderInfo, ByVal CL As ComClass.CL, ByVal col As List(Of GaksyuInfo), ByVal prmGaki As Integer, ByVal intSheetNo As Integer, ByVal dic As ValidationDic)
    Dim Row As Integer

    ' Row starts at header.JidoRow and advances once per pupil, so rows follow JidoList order.
    Row = header.JidoRow
    With Me
      For Each Jido As JidoInfo In JidoList
        For Each gak As GaksyuInfo In col
          Select Case gak.ColType
            Case GaksyuInfo.Enum学習のようす.学習内容
              ' The stored value is found by pupil, prmGaki, subject and the kanten code mapped
              ' through clsUtil.GetPKanten.
              Dim Sido_Hyoka As ComClass.JD_SIDO_HYOKA = CL.L_JD_SIDO_HYOKA.FindData(Jido.DAT.JidoId, prmGaki, gak.SubjectCd, ComShare.clsUtil.GetPKanten(gak.KantenCd))
              .SetValue(Row, gak.ColIndex, Sido_Hyoka.Hyoka)
              .HorizontalAlignment(Row, gak.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
              .VerticalAlignment(Row, gak.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
              ' Unless the pupil's TenFlg is 1, the cell is unlocked and a validation entry is
              ' added under sheet number intSheetNo + 1.
              If Jido.DAT.TenFlg <> 1 Then
                dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.評価, Jido.Row, gak.ColIndex, 3))
                .Locked(Row, gak.ColIndex) = False
              End If
            Case GaksyuInfo.Enum学習のようす.評定
              Dim hyotei As ComClass.JD_SIDO_HYOTEI = CL.L_JD_SIDO_HYOTEI.FindData(Jido.DAT.JidoId, prmGaki, gak.SubjectCd)
              ' A Hyotei of -1 leaves the cell blank.
              If hyotei.Hyotei<>-1 Then
                .SetValue(Row, gak.ColIndex, hyotei.Hyotei)
              End If
              .HorizontalAlignment(Row, gak.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
              .VerticalAlignment(Row, gak.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
              ' A 評定 cell is editable only when TenFlg is not 1 and KakuteiFlg is not 1. Cells
              ' with KakuteiFlg 1 stay locked and get the fixed BackColor below instead.
              If Jido.DAT.TenFlg <> 1 AndAlso hyotei.KakuteiFlg<>1 Then
                dic.Add(intSheetNo + 1, New ValidationInfo(ValidationInfo.EnumValidationType.評定, Jido.Row, gak.ColIndex, 3))
                .Locked(Row, gak.ColIndex) = False
              End If
              If hyotei.KakuteiFlg=1 Then
                .BackColor(Row, gak.ColIndex) = CType(1879048214, AdvanceSoftware.ExcelCreator.xlColor)
              End If
            Case GaksyuInfo.Enum学習のようす.個人内評価
              ' A 個人内評価 column with a heading gets a COUNTIF formula over this pupil's row from
              ' DataCol to LastKanten. With KantenNm "A", it counts that pupil's cells equal to
              ' "A".
              If String.IsNullOrEmpty(gak.KantenNm) = False Then
                Dim Range As String
                Range = ComShare.clsUtil.ExlR1C1ToA1(Row, header.DataCol, Row, header.LastKanten)
                .SetValue(Row, gak.ColIndex, ComLib.StringBuilderEx.Format("=COUNTIF({V0},""={V1}"")", Range, gak.KantenNm))
                .HorizontalAlignment(Row, gak.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                .VerticalAlignment(Row, gak.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
              End If
          End Select
        Next
        Row = Row + 1
      Next
    End With
  End Sub
  Public Sub OutputHyokaHyoteiSumRow(ByVal header As HyokaHyoteiHeaderInfo, ByVal col As List(Of GaksyuInfo))
    With Me
      ' The three count rows start directly after header.LastRow.
      Dim Row As Integer = header.LastRow + 1
      Dim SumRowLst As String() = {"A", "B", "C"}
      Dim SumRowLstKana As String() = {"3", "2", "1"}
      ' Pass i pairs SumRowLst(i-1) with SumRowLstKana(i-1). For i = 2, 学習内容 columns count "B" and
      ' 評定 columns count "2", and the label reads "B(2)".
      For i As Integer = 1 To 3
        ' Columns 2 and 3 are merged to hold the row label.
        .CellMergeEx(Row, 2, 1, 2)
        .SetValue(Row, 2, SumRowLst(i - 1) & "(" & SumRowLstKana(i - 1) & ")")
        .HorizontalAlignment(Row, 2) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
        .VerticalAlignment(Row, 2) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
        For Each gak As GaksyuInfo In col
          Select Case gak.ColType
            Case GaksyuInfo.Enum学習のようす.学習内容
              Dim Range As String
              ' The range runs from JidoRow to LastRow of this column, covering every pupil row.
              Range = ComShare.clsUtil.ExlR1C1ToA1(header.JidoRow, gak.ColIndex, header.LastRow, gak.ColIndex)
              Dim ColValue As String = ComLib.StringBuilderEx.Format("=COUNTIF({V0},""={V1}"")", Range, SumRowLst(i - 1))
              .SetValue(Row, gak.ColIndex, ColValue)
              .HorizontalAlignment(Row, gak.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
              .VerticalAlignment(Row, gak.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            Case GaksyuInfo.Enum学習のようす.評定
              Dim Range As String
              Range = ComShare.clsUtil.ExlR1C1ToA1(header.JidoRow, gak.ColIndex, header.LastRow, gak.ColIndex)
              Dim ColValue As String = ComLib.StringBuilderEx.Format("=COUNTIF({V0},""={V1}"")", Range, SumRowLstKana(i - 1))
              .SetValue(Row, gak.ColIndex, ColValue)
              .HorizontalAlignment(Row, gak.ColIndex) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
              .VerticalAlignment(Row, gak.ColIndex) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
          End Select
        Next
        ' The third row closes the block with a thin bottom border from column 2 to LastCol; the
        ' first two get dotted ones.
        If i = 3 Then
          .Under(Row, 2, Row, header.LastCol, AdvanceSoftware.ExcelCreator.BorderStyle.THIN)
        Else
          .Under(Row, 2, Row, header.LastCol, AdvanceSoftware.ExcelCreator.BorderStyle.DOTTED_L)
        End If
        Row = Row + 1
      Next
    End With
  End Sub
End Class
