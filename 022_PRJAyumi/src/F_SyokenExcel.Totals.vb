' Writes the totals of an Excel sheet in two passes over the column layout in _ColList. The first
' pass walks the data rows from _StartRow and, for each total-type column, stores the per-row
' value that HyokaGokei, SeikatuGokei, TokubetuKatudo or KodoKiroku return for that row. The
' second pass goes down each column from _StartRow to _FooterRow - 1 and fills the footer rows.
' Mark columns get a count of each mark, activity columns get a count of "○", and total columns
' get the sum of the per-row values. The second pass reads back cells the first pass wrote, so the
' two passes must run in this order.
Option Strict Off
Option Explicit On

Imports AdvanceSoftware.ExcelCreator
Imports ComClass.CIconvert
Imports ComClass.CommonConst
Imports ComClass.CommonConst.enmKatudo
Imports ComClass.CommonConst.enmRecordKbn

Partial Public Class F_SyokenExcel
    Inherits ComControl.ComHimaSubFormA

#Region "メンバー宣言"

#End Region

#Region "合計を設定"
    ''' <summary>
    ''' Expects the data rows to hold their marks already, and _StartRow, _FooterRow, _ColList and
    ''' the footer row positions to be set before it runs. lstGaki is used only for its Count, which
    ''' fixes how many rows each entry of C_CL.L_JD_BASE.LIST takes up. Nothing is returned; every
    ''' result is written into xls.
    ''' </summary>
    Private Sub SetTotal(ByVal xls As ComControl.ComExcel, ByVal lstGaki As List(Of Integer))

        ' mR is the sheet row the first pass is writing. It starts at the first data row and moves
        ' down one row per inner iteration.
        Dim mR As Integer = _StartRow
        Dim i As Integer

        Dim JD_BASE As ComClass.JD_BASE
        ' The loop variable is not read in the body, so each list entry only adds lstGaki.Count
        ' more rows. For example, 2 entries, lstGaki.Count = 3 and _StartRow = 5 fill rows 5 to
        ' 10, and mR ends at 11.
        For Each JD_BASE In C_CL.L_JD_BASE.LIST
            '書式設定
            For i = 1 To lstGaki.Count
                ' Columns whose type matches no Case below keep their value, but every column on
                ' the row is still centred after the Select.
                For Each col As SyokenExcelColInfo In _ColList

                    Select Case col.ColType
                        Case SyokenExcelColInfo.EnmColType.合計A
                            ' The letter picks which mark HyokaGokei works out for row mR. Its
                            ' result is stored as is, and the second pass later adds these cells
                            ' together.
                            xls.SetValue(mR, col.ColIndex, HyokaGokei(xls, mR, "A"))
                        Case SyokenExcelColInfo.EnmColType.合計B
                            xls.SetValue(mR, col.ColIndex, HyokaGokei(xls, mR, "B"))
                        Case SyokenExcelColInfo.EnmColType.合計C
                            xls.SetValue(mR, col.ColIndex, HyokaGokei(xls, mR, "C"))
                        Case SyokenExcelColInfo.EnmColType.合計D
                            xls.SetValue(mR, col.ColIndex, HyokaGokei(xls, mR, "D"))
                        Case SyokenExcelColInfo.EnmColType.合計E
                            xls.SetValue(mR, col.ColIndex, HyokaGokei(xls, mR, "E"))
                        ' The X total column is blanked on every row and is skipped by the second
                        ' pass, so it never gets a footer value.
                        Case SyokenExcelColInfo.EnmColType.合計X
                            xls.SetValue(mR, col.ColIndex, String.Empty)
                        ' The living totals are paired in reverse: A uses _HyokaKigo3, B uses
                        ' _HyokaKigo2 and C uses _HyokaKigo1, the same pairing the 生活 footer count
                        ' uses. When the symbol is empty the cell is written as an empty string,
                        ' and the second pass skips empty cells when it sums.
                        Case SyokenExcelColInfo.EnmColType.生活合計A
                            If String.IsNullOrEmpty(_HyokaKigo3) = True Then
                                xls.SetValue(mR, col.ColIndex, String.Empty)
                            Else
                                xls.SetValue(mR, col.ColIndex, SeikatuGokei(xls, mR, _HyokaKigo3))
                            End If
                        Case SyokenExcelColInfo.EnmColType.生活合計B
                            If String.IsNullOrEmpty(_HyokaKigo2) = True Then
                                xls.SetValue(mR, col.ColIndex, String.Empty)
                            Else
                                xls.SetValue(mR, col.ColIndex, SeikatuGokei(xls, mR, _HyokaKigo2))
                            End If
                        Case SyokenExcelColInfo.EnmColType.生活合計C
                            If String.IsNullOrEmpty(_HyokaKigo1) = True Then
                                xls.SetValue(mR, col.ColIndex, String.Empty)
                            Else
                                xls.SetValue(mR, col.ColIndex, SeikatuGokei(xls, mR, _HyokaKigo1))
                            End If
                        ' The two activity totals come from their own functions, and their footer
                        ' sums are written to the shared 特活合計() row.
                        Case SyokenExcelColInfo.EnmColType.合計特活
                            xls.SetValue(mR, col.ColIndex, TokubetuKatudo(xls, mR))
                        Case SyokenExcelColInfo.EnmColType.合計行動
                            xls.SetValue(mR, col.ColIndex, KodoKiroku(xls, mR))

                    End Select
                    ' Centring is done for every column in _ColList, so the whole data row is
                    ' centred, not only the total cells.
                    xls.HorizontalAlignment(mR, col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(mR, col.ColIndex) = VerticalAlignment.Center
                Next
                ' The row moves only after all columns are written, so every column of one row
                ' shares the same mR.
                mR += 1
            Next
        Next

        ' Second pass, with each column handled independently. The range _StartRow to _FooterRow -
        ' 1 is set by _FooterRow, not by how many rows the first pass wrote.
        For Each col As SyokenExcelColInfo In _ColList

            Select Case col.ColType

                ' Counts cells whose text is exactly "A" to "E". Any other text, including
                ' lowercase, is ignored, and empty cells are skipped by the Nothing check.
                Case SyokenExcelColInfo.EnmColType.評価

                    Dim cntA As Integer = 0
                    Dim cntB As Integer = 0
                    Dim cntC As Integer = 0
                    Dim cntD As Integer = 0
                    Dim cntE As Integer = 0
                    ' _FooterRow itself is excluded, because the footer rows start there and their
                    ' counts must not be counted again.
                    For i = _StartRow To _FooterRow - 1
                        If xls.CellEx(i, col.ColIndex) Is Nothing = False Then

                            Select Case xls.CellEx(i, col.ColIndex).ToString
                                Case "A"
                                    cntA = cntA + 1
                                Case "B"
                                    cntB = cntB + 1
                                Case "C"
                                    cntC = cntC + 1
                                Case "D"
                                    cntD = cntD + 1
                                Case "E"
                                    cntE = cntE + 1
                            End Select

                        End If
                    Next

                    ' The A, B and C footer rows are always written. The D and E rows depend on
                    ' how many stages are configured.
                    xls.SetValue(評価評定合計ARow, col.ColIndex, cntA)
                    xls.HorizontalAlignment(評価評定合計ARow, col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(評価評定合計ARow, col.ColIndex) = VerticalAlignment.Center
                    xls.SetValue(評価評定合計BRow, col.ColIndex, cntB)
                    xls.HorizontalAlignment(評価評定合計BRow, col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(評価評定合計BRow, col.ColIndex) = VerticalAlignment.Center
                    xls.SetValue(評価評定合計CRow, col.ColIndex, cntC)
                    xls.HorizontalAlignment(評価評定合計CRow, col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(評価評定合計CRow, col.ColIndex) = VerticalAlignment.Center
                    ' The D count appears only when both stage settings allow at least four
                    ' stages. If either is lower, the D footer cell is left as it was.
                    If _HyokaHyoteiDankai >= 4 AndAlso _HyokaDankai >= 4 Then
                        xls.SetValue(評価評定合計DRow, col.ColIndex, cntD)
                        xls.HorizontalAlignment(評価評定合計DRow, col.ColIndex) = HorizontalAlignment.Center
                        xls.VerticalAlignment(評価評定合計DRow, col.ColIndex) = VerticalAlignment.Center
                    End If

                    ' The E count needs both stage settings to be exactly 5.
                    If _HyokaHyoteiDankai = 5 AndAlso _HyokaDankai = 5 Then
                        xls.SetValue(評価評定合計ERow, col.ColIndex, cntE)
                        xls.HorizontalAlignment(評価評定合計ERow, col.ColIndex) = HorizontalAlignment.Center
                        xls.VerticalAlignment(評価評定合計ERow, col.ColIndex) = VerticalAlignment.Center
                    End If


                ' Numeric marks are counted into the same A to E footer rows, with the highest
                ' value of the scale in A. For example, with _HyoteiDankai = 4 the cells "4", "4",
                ' "2", "1" give A = 2, B = 0, C = 1 and D = 1. The E row stays untouched.
                Case SyokenExcelColInfo.EnmColType.評定

                    Dim cntA As Integer = 0
                    Dim cntB As Integer = 0
                    Dim cntC As Integer = 0
                    Dim cntD As Integer = 0
                    Dim cntE As Integer = 0
                    For i = _StartRow To _FooterRow - 1
                        If xls.CellEx(i, col.ColIndex) Is Nothing = False Then
                            ' For a _HyoteiDankai outside 2 to 5 nothing is counted, so the A and
                            ' B footer rows get 0 and the other rows are not written.
                            If _HyoteiDankai = 2 Then
                                Select Case xls.CellEx(i, col.ColIndex).ToString
                                    Case "2"
                                        cntA = cntA + 1
                                    Case "1"
                                        cntB = cntB + 1
                                End Select
                            ElseIf _HyoteiDankai = 3 Then
                                Select Case xls.CellEx(i, col.ColIndex).ToString
                                    Case "3"
                                        cntA = cntA + 1
                                    Case "2"
                                        cntB = cntB + 1
                                    Case "1"
                                        cntC = cntC + 1
                                End Select
                            ElseIf _HyoteiDankai = 4 Then
                                Select Case xls.CellEx(i, col.ColIndex).ToString
                                    Case "4"
                                        cntA = cntA + 1
                                    Case "3"
                                        cntB = cntB + 1
                                    Case "2"
                                        cntC = cntC + 1
                                    Case "1"
                                        cntD = cntD + 1
                                End Select
                            ElseIf _HyoteiDankai = 5 Then
                                ' On a five-stage scale "5" maps to A and "1" maps to E. Each
                                ' lower number shifts down one letter.
                                Select Case xls.CellEx(i, col.ColIndex).ToString
                                    Case "5"
                                        cntA = cntA + 1
                                    Case "4"
                                        cntB = cntB + 1
                                    Case "3"
                                        cntC = cntC + 1
                                    Case "2"
                                        cntD = cntD + 1
                                    Case "1"
                                        cntE = cntE + 1
                                End Select
                            End If
                        End If
                    Next
                    xls.SetValue(評価評定合計ARow, col.ColIndex, cntA)
                    xls.HorizontalAlignment(評価評定合計ARow, col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(評価評定合計ARow, col.ColIndex) = VerticalAlignment.Center
                    xls.SetValue(評価評定合計BRow, col.ColIndex, cntB)
                    xls.HorizontalAlignment(評価評定合計BRow, col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(評価評定合計BRow, col.ColIndex) = VerticalAlignment.Center
                    ' Unlike the 評価 case, these rows depend only on _HyoteiDankai. With a
                    ' two-stage scale only the A and B rows are filled.
                    If _HyoteiDankai >= 3 Then
                        xls.SetValue(評価評定合計CRow, col.ColIndex, cntC)
                        xls.HorizontalAlignment(評価評定合計CRow, col.ColIndex) = HorizontalAlignment.Center
                        xls.VerticalAlignment(評価評定合計CRow, col.ColIndex) = VerticalAlignment.Center
                    End If
                    If _HyoteiDankai >= 4 Then
                        xls.SetValue(評価評定合計DRow, col.ColIndex, cntD)
                        xls.HorizontalAlignment(評価評定合計DRow, col.ColIndex) = HorizontalAlignment.Center
                        xls.VerticalAlignment(評価評定合計DRow, col.ColIndex) = VerticalAlignment.Center
                    End If
                    If _HyoteiDankai = 5 Then
                        xls.SetValue(評価評定合計ERow, col.ColIndex, cntE)
                        xls.HorizontalAlignment(評価評定合計ERow, col.ColIndex) = HorizontalAlignment.Center
                        xls.VerticalAlignment(評価評定合計ERow, col.ColIndex) = VerticalAlignment.Center
                    End If

                ' These columns hold the per-row values from the first pass, so the footer is
                ' their sum instead of a count of marks.
                Case SyokenExcelColInfo.EnmColType.合計A, _
                    SyokenExcelColInfo.EnmColType.合計B, _
                    SyokenExcelColInfo.EnmColType.合計C, _
                    SyokenExcelColInfo.EnmColType.合計D, _
                    SyokenExcelColInfo.EnmColType.合計E

                    ' Cells left as Nothing add nothing to the sum.
                    Dim cnt As Integer = 0
                    For i = _StartRow To _FooterRow - 1
                        If xls.CellEx(i, col.ColIndex) Is Nothing = False Then
                            ' Option Strict Off lets the cell's Object value be added to an
                            ' Integer by late binding. A numeric value or numeric text adds
                            ' normally, while non-numeric text fails the conversion at run time.
                            cnt += xls.CellEx(i, col.ColIndex)
                        End If
                    Next

                    ' Each total column puts its sum only in its own letter's footer row and 0 in
                    ' the others, so each footer row still lines up with its letter. For example,
                    ' a B column with values 1, 2 and 0 gives A = 0, B = 3 and C = 0.
                    Select Case col.ColType
                        Case SyokenExcelColInfo.EnmColType.合計A
                            xls.SetValue(評価評定合計ARow, col.ColIndex, cnt)
                            xls.SetValue(評価評定合計BRow, col.ColIndex, 0)
                            xls.SetValue(評価評定合計CRow, col.ColIndex, 0)
                            If _HyokaDankai >= 4 Then xls.SetValue(評価評定合計DRow, col.ColIndex, 0)
                            If _HyokaDankai = 5 Then xls.SetValue(評価評定合計ERow, col.ColIndex, 0)
                        Case SyokenExcelColInfo.EnmColType.合計B
                            xls.SetValue(評価評定合計ARow, col.ColIndex, 0)
                            xls.SetValue(評価評定合計BRow, col.ColIndex, cnt)
                            xls.SetValue(評価評定合計CRow, col.ColIndex, 0)
                            If _HyokaDankai >= 4 Then xls.SetValue(評価評定合計DRow, col.ColIndex, 0)
                            If _HyokaDankai = 5 Then xls.SetValue(評価評定合計ERow, col.ColIndex, 0)
                        Case SyokenExcelColInfo.EnmColType.合計C
                            xls.SetValue(評価評定合計ARow, col.ColIndex, 0)
                            xls.SetValue(評価評定合計BRow, col.ColIndex, 0)
                            xls.SetValue(評価評定合計CRow, col.ColIndex, cnt)
                            If _HyokaDankai >= 4 Then xls.SetValue(評価評定合計DRow, col.ColIndex, 0)
                            If _HyokaDankai = 5 Then xls.SetValue(評価評定合計ERow, col.ColIndex, 0)
                        Case SyokenExcelColInfo.EnmColType.合計D
                            xls.SetValue(評価評定合計ARow, col.ColIndex, 0)
                            xls.SetValue(評価評定合計BRow, col.ColIndex, 0)
                            xls.SetValue(評価評定合計CRow, col.ColIndex, 0)
                            If _HyokaDankai >= 4 Then xls.SetValue(評価評定合計DRow, col.ColIndex, cnt)
                            If _HyokaDankai = 5 Then xls.SetValue(評価評定合計ERow, col.ColIndex, 0)
                        Case SyokenExcelColInfo.EnmColType.合計E
                            xls.SetValue(評価評定合計ARow, col.ColIndex, 0)
                            xls.SetValue(評価評定合計BRow, col.ColIndex, 0)
                            xls.SetValue(評価評定合計CRow, col.ColIndex, 0)
                            xls.SetValue(評価評定合計DRow, col.ColIndex, 0)
                            If _HyokaDankai = 5 Then xls.SetValue(評価評定合計ERow, col.ColIndex, cnt)
                    End Select


                    ' The A to C rows are always centred, and the D and E rows are centred under
                    ' the same _HyokaDankai conditions used for writing them.
                    xls.HorizontalAlignment(評価評定合計ARow, col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(評価評定合計ARow, col.ColIndex) = VerticalAlignment.Center
                    xls.HorizontalAlignment(評価評定合計BRow, col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(評価評定合計BRow, col.ColIndex) = VerticalAlignment.Center
                    xls.HorizontalAlignment(評価評定合計CRow, col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(評価評定合計CRow, col.ColIndex) = VerticalAlignment.Center
                    If _HyokaDankai >= 4 Then
                        xls.HorizontalAlignment(評価評定合計DRow, col.ColIndex) = HorizontalAlignment.Center
                        xls.VerticalAlignment(評価評定合計DRow, col.ColIndex) = VerticalAlignment.Center
                    End If
                    If _HyokaDankai = 5 Then
                        xls.HorizontalAlignment(評価評定合計ERow, col.ColIndex) = HorizontalAlignment.Center
                        xls.VerticalAlignment(評価評定合計ERow, col.ColIndex) = VerticalAlignment.Center
                    End If

                ' Kept as an explicit empty case so that the X total column gets no footer value.
                Case SyokenExcelColInfo.EnmColType.合計X


                ' Counts cells matching each configured symbol. If two symbols share the same
                ' text, only the first matching Case counts it, so the earlier letter gets the
                ' count.
                Case SyokenExcelColInfo.EnmColType.生活

                    Dim cntA As Integer = 0
                    Dim cntB As Integer = 0
                    Dim cntC As Integer = 0
                    For i = _StartRow To _FooterRow - 1
                        If xls.CellEx(i, col.ColIndex) Is Nothing = False Then
                            Select Case xls.CellEx(i, col.ColIndex).ToString
                                Case _HyokaKigo3
                                    cntA = cntA + 1
                                Case _HyokaKigo2
                                    cntB = cntB + 1
                                Case _HyokaKigo1
                                    cntC = cntC + 1
                            End Select
                        End If
                    Next
                    ' Only symbols that are configured get a footer row. The count for an unused
                    ' symbol is dropped.
                    If String.IsNullOrEmpty(_HyokaKigo3) = False Then
                        xls.SetValue(生活合計ARow, col.ColIndex, cntA)
                        xls.HorizontalAlignment(生活合計ARow, col.ColIndex) = HorizontalAlignment.Center
                        xls.VerticalAlignment(生活合計ARow, col.ColIndex) = VerticalAlignment.Center
                    End If
                    If String.IsNullOrEmpty(_HyokaKigo2) = False Then
                        xls.SetValue(生活合計BRow, col.ColIndex, cntB)
                        xls.HorizontalAlignment(生活合計BRow, col.ColIndex) = HorizontalAlignment.Center
                        xls.VerticalAlignment(生活合計BRow, col.ColIndex) = VerticalAlignment.Center
                    End If
                    If String.IsNullOrEmpty(_HyokaKigo1) = False Then
                        xls.SetValue(生活合計CRow, col.ColIndex, cntC)
                        xls.HorizontalAlignment(生活合計CRow, col.ColIndex) = HorizontalAlignment.Center
                        xls.VerticalAlignment(生活合計CRow, col.ColIndex) = VerticalAlignment.Center
                    End If

                ' Sums the per-row living totals. The cells the first pass wrote as empty strings,
                ' for unconfigured symbols, are skipped before the addition, because converting
                ' empty text to a number would fail.
                Case SyokenExcelColInfo.EnmColType.生活合計A, _
                    SyokenExcelColInfo.EnmColType.生活合計B, _
                    SyokenExcelColInfo.EnmColType.生活合計C

                    Dim cnt As Integer = 0
                    For i = _StartRow To _FooterRow - 1
                        If xls.CellEx(i, col.ColIndex) Is Nothing = False Then
                            If xls.CellEx(i, col.ColIndex) Is Nothing = False Then
                                If String.IsNullOrEmpty(xls.CellEx(i, col.ColIndex).ToString) = False Then
                                    cnt += xls.CellEx(i, col.ColIndex)
                                End If
                            End If
                        End If
                    Next

                    ' Same layout as the 合計 columns: the sum goes in the matching row, and the
                    ' others get 0. Each row is written only when its symbol is configured, which
                    ' keeps it in step with the 生活 footer.
                    Select Case col.ColType
                        Case SyokenExcelColInfo.EnmColType.生活合計A
                            If String.IsNullOrEmpty(_HyokaKigo3) = False Then xls.SetValue(生活合計ARow, col.ColIndex, cnt)
                            If String.IsNullOrEmpty(_HyokaKigo2) = False Then xls.SetValue(生活合計BRow, col.ColIndex, 0)
                            If String.IsNullOrEmpty(_HyokaKigo1) = False Then xls.SetValue(生活合計CRow, col.ColIndex, 0)
                        Case SyokenExcelColInfo.EnmColType.生活合計B
                            If String.IsNullOrEmpty(_HyokaKigo3) = False Then xls.SetValue(生活合計ARow, col.ColIndex, 0)
                            If String.IsNullOrEmpty(_HyokaKigo2) = False Then xls.SetValue(生活合計BRow, col.ColIndex, cnt)
                            If String.IsNullOrEmpty(_HyokaKigo1) = False Then xls.SetValue(生活合計CRow, col.ColIndex, 0)
                        Case SyokenExcelColInfo.EnmColType.生活合計C
                            If String.IsNullOrEmpty(_HyokaKigo3) = False Then xls.SetValue(生活合計ARow, col.ColIndex, 0)
                            If String.IsNullOrEmpty(_HyokaKigo2) = False Then xls.SetValue(生活合計BRow, col.ColIndex, 0)
                            If String.IsNullOrEmpty(_HyokaKigo1) = False Then xls.SetValue(生活合計CRow, col.ColIndex, cnt)
                    End Select

                    ' All three rows are centred even when a symbol is empty and its row was not
                    ' written.
                    xls.HorizontalAlignment(生活合計ARow, col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(生活合計ARow, col.ColIndex) = VerticalAlignment.Center
                    xls.HorizontalAlignment(生活合計BRow, col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(生活合計BRow, col.ColIndex) = VerticalAlignment.Center
                    xls.HorizontalAlignment(生活合計CRow, col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(生活合計CRow, col.ColIndex) = VerticalAlignment.Center

                ' Every activity column counts cells holding exactly "○", and other text or empty
                ' cells are not counted. The count goes in the single row returned by 特活合計().
                Case SyokenExcelColInfo.EnmColType.学級活動, _
                    SyokenExcelColInfo.EnmColType.児童会活動, _
                    SyokenExcelColInfo.EnmColType.クラブ活動, _
                    SyokenExcelColInfo.EnmColType.学校行事, _
                    SyokenExcelColInfo.EnmColType.行動

                    Dim cnt As Integer = 0
                    For i = _StartRow To _FooterRow - 1
                        If xls.CellEx(i, col.ColIndex) Is Nothing = False Then
                            If xls.CellEx(i, col.ColIndex).ToString = "○" Then
                                cnt += 1
                            End If
                        End If
                    Next

                    ' 特活合計() is called again for each write, so every activity and total column
                    ' uses the same footer row it returns.
                    xls.SetValue(特活合計(), col.ColIndex, cnt)
                    xls.HorizontalAlignment(特活合計(), col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(特活合計(), col.ColIndex) = VerticalAlignment.Center


                ' These columns hold the per-row values returned by TokubetuKatudo and KodoKiroku
                ' in the first pass. Their footer is the sum of those values, not a count of "○".
                Case SyokenExcelColInfo.EnmColType.合計特活, _
                    SyokenExcelColInfo.EnmColType.合計行動
                    Dim cnt2 As Integer = 0
                    For i = _StartRow To _FooterRow - 1
                        If xls.CellEx(i, col.ColIndex) Is Nothing = False Then
                            ' Addition is late-bound, as in the 合計 columns, so the per-row values
                            ' must convert to numbers.
                            cnt2 += xls.CellEx(i, col.ColIndex)
                        End If
                    Next
                    xls.SetValue(特活合計(), col.ColIndex, cnt2)
                    xls.HorizontalAlignment(特活合計(), col.ColIndex) = HorizontalAlignment.Center
                    xls.VerticalAlignment(特活合計(), col.ColIndex) = VerticalAlignment.Center

            End Select
        Next
    End Sub
#End Region


End Class
