' Works out the row positions of the total rows and counts the cells in one sheet row that hold a
' given mark, filtered by column kind. The 評価評定 total rows start at _FooterRow and take three,
' four or five rows, depending on _HyokaHyoteiDankai. The 生活 rows and the 特活 row are placed after
' the last of those rows, so every later position depends on 評価評定最終行. The counting functions walk
' the shared _ColList, keep only columns of the wanted ColType, and compare each cell's text read
' through CellEx. Two more functions count how many columns belong to the 評価評定 and 生活 groups.
Imports ComControl

Partial Public Class F_SyokenExcel
    Inherits ComHimaSubFormA

#Region "列定義"

#End Region

#Region "評価評定"

    Private Function 評価評定合計ARow() As Integer
        Return _FooterRow
    End Function
    Private Function 評価評定合計BRow() As Integer
        Return _FooterRow + 1
    End Function
    Private Function 評価評定合計CRow() As Integer
        Return _FooterRow + 2
    End Function
    ''' <summary>
    ''' The D row exists only when the scale has at least four levels; otherwise -1 marks that there
    ''' is no such row.
    ''' </summary>
    Private Function 評価評定合計DRow() As Integer
        If _HyokaHyoteiDankai >= 4 Then
            Return _FooterRow + 3
        Else
            Return -1
        End If
    End Function
    Private Function 評価評定合計ERow() As Integer
        If _HyokaHyoteiDankai = 5 Then
            Return _FooterRow + 4
        Else
            Return -1
        End If
    End Function
    ''' <summary>
    ''' For example, with _FooterRow = 10 and five levels, A to E sit on rows 10 to 14, so the last
    ''' row is 14. Any level other than 4 or 5 is handled like 3, which gives row 12.
    ''' </summary>
    Private Function 評価評定最終行() As Integer
        Select Case _HyokaHyoteiDankai
            Case 3
                Return 評価評定合計CRow()
            Case 4
                Return 評価評定合計DRow()
            Case 5
                Return 評価評定合計ERow()
            Case Else
                Return 評価評定合計CRow()
        End Select
    End Function

#End Region

#Region "生活"
    ''' <summary>
    ''' The 生活 rows follow the last 評価評定 row directly: if that row is 12, then A, B and C are rows
    ''' 13, 14 and 15.
    ''' </summary>
    Private Function 生活合計ARow() As Integer
        Return 評価評定最終行() + 1
    End Function
    Private Function 生活合計BRow() As Integer
        Return 評価評定最終行() + 2
    End Function
    Private Function 生活合計CRow() As Integer
        Return 評価評定最終行() + 3
    End Function

    ''' <summary>
    ''' In 通知表 mode this row comes after the 生活 rows (16 in the example above). In any other mode
    ''' the 生活 rows are skipped, and this row takes the first row after the 評価評定 block (13).
    ''' </summary>
    Private Function 特活合計() As Integer
        If 起動モード = Enum起動モード.通知表 Then
            Return 生活合計CRow() + 1
        Else
            Return 評価評定最終行() + 1
        End If
    End Function

    ''' <summary>
    ''' Counts the cells in row intRow that are in 評価 columns only and whose text equals strHyoka
    ''' exactly; 評定 and total columns are never counted. Returns 0 when nothing matches.
    ''' </summary>
    Private Function HyokaGokei(ByVal xls As ComExcel _
                              , ByVal intRow As Integer _
                              , ByVal strHyoka As String _
                              ) As Integer

        Dim intRtn As Integer = 0

        With xls
            For Each Col As SyokenExcelColInfo In _ColList
                If Col.ColType = SyokenExcelColInfo.EnmColType.評価 Then
                    If .CellEx(intRow, Col.ColIndex) = strHyoka Then
                        intRtn += 1
                    End If
                End If
            Next
        End With

        Return intRtn

    End Function

    ''' <summary>
    ''' Works like HyokaGokei, but only 生活 columns are compared.
    ''' </summary>
    Private Function SeikatuGokei(ByVal xls As ComExcel _
                              , ByVal intRow As Integer _
                              , ByVal strHyoka As String _
                              ) As Integer

        Dim intRtn As Integer = 0

        With xls
            For Each Col As SyokenExcelColInfo In _ColList
                If Col.ColType = SyokenExcelColInfo.EnmColType.生活 Then
                    If .CellEx(intRow, Col.ColIndex) = strHyoka Then
                        intRtn += 1
                    End If
                End If
            Next
        End With

        Return intRtn

    End Function

    ''' <summary>
    ''' Counts "○" marks across the four special-activity column kinds in the given row; any other
    ''' text, including an empty cell, adds nothing.
    ''' </summary>
    Private Function TokubetuKatudo(ByVal xls As ComExcel _
                                  , ByVal intRow As Integer _
                                  ) As Integer
        Dim intRtn As Integer = 0

        With xls
            For Each Col As SyokenExcelColInfo In _ColList
                If Col.ColType = SyokenExcelColInfo.EnmColType.学級活動 OrElse _
                   Col.ColType = SyokenExcelColInfo.EnmColType.児童会活動 OrElse _
                   Col.ColType = SyokenExcelColInfo.EnmColType.クラブ活動 OrElse _
                   Col.ColType = SyokenExcelColInfo.EnmColType.学校行事 Then
                    If .CellEx(intRow, Col.ColIndex) = "○" Then
                        intRtn += 1
                    End If
                End If
            Next
        End With

        Return intRtn

    End Function

    ''' <summary>
    ''' Counts "○" marks in the 行動 columns of the given row.
    ''' </summary>
    Private Function KodoKiroku(ByVal xls As ComExcel _
                              , ByVal intRow As Integer _
                              ) As Integer
        Dim intRtn As Integer = 0

        With xls
            For Each Col As SyokenExcelColInfo In _ColList
                If Col.ColType = SyokenExcelColInfo.EnmColType.行動 Then
                    If .CellEx(intRow, Col.ColIndex) = "○" Then
                        intRtn += 1
                    End If
                End If
            Next
        End With

        Return intRtn

    End Function

#End Region

    ''' <summary>
    ''' 評価評定の列数を数える
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 評価評定列数() As Integer
        ' The count includes the total columns 合計A to 合計E and 合計X as well as 評価 and 評定, so it
        ' measures the whole group and not only the data columns.
        Dim intRtn As Integer = 0
        For Each Col As SyokenExcelColInfo In _ColList
            Select Case Col.ColType
                Case SyokenExcelColInfo.EnmColType.評価, _
                     SyokenExcelColInfo.EnmColType.評定, _
                     SyokenExcelColInfo.EnmColType.合計A, _
                     SyokenExcelColInfo.EnmColType.合計B, _
                     SyokenExcelColInfo.EnmColType.合計C, _
                     SyokenExcelColInfo.EnmColType.合計D, _
                     SyokenExcelColInfo.EnmColType.合計E, _
                     SyokenExcelColInfo.EnmColType.合計X
                    intRtn += 1
            End Select
        Next
        Return intRtn
    End Function

    ''' <summary>
    ''' 生活の列数を数える
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 生活列数() As Integer
        ' The three 生活 total columns are counted along with the 生活 columns themselves.
        Dim intRtn As Integer = 0
        For Each Col As SyokenExcelColInfo In _ColList
            Select Case Col.ColType
                Case SyokenExcelColInfo.EnmColType.生活, _
                     SyokenExcelColInfo.EnmColType.生活合計A, _
                     SyokenExcelColInfo.EnmColType.生活合計B, _
                     SyokenExcelColInfo.EnmColType.生活合計C
                    intRtn += 1
            End Select
        Next
        Return intRtn
    End Function

End Class
