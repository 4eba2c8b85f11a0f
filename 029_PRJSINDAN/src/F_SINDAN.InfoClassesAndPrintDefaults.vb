' Partial code for the F_SINDAN form that supplies helper types for unit and viewpoint data,
' writes one unit's block into the spreadsheet held by XlsCreator1, and saves the form's print
' options. SetTotatsu fills that block from one DataRow, using ExlPos or
' ComShare.clsUtil.ExlR1C1ToA1 to build cell addresses. For print options, SetTC_PRINT_DEFAULT
' fills two print-default records from the form's controls. ProcExecute then stores both records
' and updates them inside one transaction, so either both are committed or the transaction is
' rolled back.
Imports ComDB
Partial Public Class F_SINDAN
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Groups one unit with its viewpoint list and per-item lists; the constructor sets only
    ''' TC_TANGEN and LS_KANTEN, and leaves the other lists unassigned.
    ''' </summary>
    Class TangenInfo
        Public Property TC_TANGEN As ComTeacher.TC_TANGEN
        Public Property LS_KANTEN As List(Of ComTeacher.TC_KANTEN)
        Public Property LS_HYOKA As List(Of String)
        Public Property LS_TOTATSU As List(Of Integer)
        Public Property LS_KETU As List(Of Boolean)
        Public Property LS_AVERAGE As List(Of Integer)
        Public Property LS_HAIHUN As List(Of Boolean)
        ''' <summary>
        ''' Starts at -1, below the 0–100 range of real values.
        ''' </summary>
        Public Property TAIDO As Integer = -1 '100点満点中の単元の値
        Public Property TAIDOHYOKA As String = String.Empty
        Public Property SINDANBUN As String = String.Empty
        ''' <summary>
        ''' For any aggregation type other than 単元, the viewpoints come from PickupKanten; for 単元,
        ''' one placeholder viewpoint (PKantenCd 0, CKantenCd 99) is built, so LS_KANTEN then holds
        ''' exactly one entry.
        ''' </summary>
        Public Sub New(ByVal prmTCN As ComTeacher.TCN, ByVal prmTC_TANGEN As ComTeacher.TC_TANGEN, _
        ByVal prmType As ComShare.CS.clsCst.Enum集計単位)
            Dim tmpTC_KANTEN As ComTeacher.TC_KANTEN
            TC_TANGEN = prmTC_TANGEN
            If prmType <> ComShare.CS.clsCst.Enum集計単位.単元 Then
                LS_KANTEN = prmTCN.L_TC_KANTEN.PickupKanten(TC_TANGEN, prmType)
                ' With no viewpoints found, the constructor returns leaving LS_KANTEN as an empty
                ' list.
                If LS_KANTEN.Count = 0 Then
                    Exit Sub
                End If
            Else
                LS_KANTEN = New List(Of ComTeacher.TC_KANTEN)
                tmpTC_KANTEN = New ComTeacher.TC_KANTEN
                tmpTC_KANTEN.PKantenCd = 0
                tmpTC_KANTEN.CKantenCd = 99
                LS_KANTEN.Add(tmpTC_KANTEN)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' String properties default to empty so a new instance never holds Nothing.
    ''' </summary>
    Class KantenInfo
        Public Property KantenNm As String = String.Empty
        Public Property Hyoka As String = String.Empty
        Public Property Sindanbun As String = String.Empty
    End Class

    ''' <summary>
    ''' Builds a three-row block around intRow by copying template rows 21–23 to intRow-1 through
    ''' intRow+1, so intRow must be at least 2.
    ''' </summary>
    Private Sub SetTotatsu(ByVal intRow As Integer, ByVal dtRow As DataRow)
        Dim intEndCol As Integer
        With XlsCreator1
            .RowCopy(21, intRow - 1)
            .RowCopy(22, intRow)
            .RowCopy(23, intRow + 1)
            .Cell(ExlPos(intRow, "B")).Value = dtRow("strTangenNm")
             '観点ラベル位置
            If chkDisp2.Checked Then '観点ラベル列を表示する場合
                .Cell(ExlPos(intRow, "B", intRow + 2, "J")).Attr.MergeCells = True '留意点のセルを結合
                .Cell(ExlPos(intRow, "K")).Value = dtRow("bytTotatsu")
                .Cell(ExlPos(intRow, "K", intRow + 2, "L")).Attr.MergeCells = True
                .Cell(ExlPos(intRow, "K")).Attr.HorizontalAlignment = 23
                .Cell(ExlPos(intRow, "M")).Value = dtRow("intHeikin")
                .Cell(ExlPos(intRow, "M", intRow + 2, "N")).Attr.MergeCells = True
                .Cell(ExlPos(intRow, "M")).Attr.HorizontalAlignment = 23
            Else '観点ラベルを表示しない場合
                .Cell(ExlPos(intRow, "B", intRow + 2, "L")).Attr.MergeCells = True '留意点のセルを結合
                .Cell(ExlPos(intRow, "M")).Value = dtRow("bytTotatsu")
                .Cell(ExlPos(intRow, "M", intRow + 2, "N")).Attr.MergeCells = True
                .Cell(ExlPos(intRow, "M")).Attr.HorizontalAlignment = 23
            End If
            'DK列　診断文
            .Cell(ExlPos(intRow, "DK")).Value = dtRow("strSindanbun")
            .Cell(ExlPos(intRow, "DK", intRow + 2, "DV")).Attr.MergeCells = True
            ' The average marker goes in column EU_Col_Graph + average − 1, so an average of 60
            ' lands 59 columns right of the graph start; cmbAvgType index 2 gets a hollow mark in
            ' another colour.
            If chkDisp2.Checked AndAlso String.IsNullOrEmpty(dtRow("intHeikin").ToString) = False Then
                intEndCol = EU_Col_Graph + CInt(dtRow("intHeikin")) - 1 '終了列
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intEndCol)).Attr.HorizontalAlignment = 22
                If cmbAvgType.SelectedIndex <> 2 Then
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intEndCol)).Value = "▼"
                Else '非表示の場合はマークの色を変える。
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intEndCol)).Value = "▽"
                    .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intEndCol)).Attr.FontColor = 1879048202
                End If
            End If
            ' Draws the bar on row intRow+1 from EU_Col_Graph across as many columns as the
            ' achievement value, so 40 spans 40 columns; zero is skipped because its end column
            ' would fall before the start.
            If String.IsNullOrEmpty(dtRow("bytTotatsu").ToString) = False AndAlso _
                    IsNumeric(dtRow("bytTotatsu").ToString) AndAlso _
                    CInt(dtRow("bytTotatsu").ToString) <> 0 Then
                intEndCol = EU_Col_Graph + CInt(dtRow("bytTotatsu")) - 1
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + 1, EU_Col_Graph, intRow + 1, intEndCol)).Attr.MergeCells = True
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + 1, EU_Col_Graph)).Attr.BackColor = 44
                .Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + 1, EU_Col_Graph, intRow + 1, intEndCol)).Attr.Box(0, 16777216, 1879048200)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds an A1 address such as "B5", or "B5:J7" for ExlPos(5, "B", 7, "J"); only intRow2 is
    ''' checked, so strCol2 must be given whenever intRow2 is.
    ''' </summary>
    Private Function ExlPos(ByVal intRow1 As Integer, ByVal strCol1 As String, Optional ByVal intRow2 As Integer = -1, _
                      Optional ByVal strCol2 As String = "") As Object
        Dim AdrStrS As String = strCol1 & intRow1.ToString '開始セル番地の文字列
        Dim AdrStrA As String = "" '終了セル番地の文字列

        If intRow2 <> -1 Then
            AdrStrA = ":" & strCol2 & intRow2.ToString
        End If
        Return AdrStrS & AdrStrA
    End Function


    ''' <summary>
    ''' Returns True after commit or throws; on any exception the transaction is rolled back and the
    ''' error rethrown, and the Finally block disconnects on both paths.
    ''' </summary>
    Private Function ProcExecute() As Boolean
        Dim TC_PRINT_DEFAULT() As ComTeacher.TC_PRINT_DEFAULT

        Try
            DBGlobal.G_DB.Connect()
            Try
                DBGlobal.G_DB.BeginTransaction()

                ' TC_PRINT_DEFAULT の更新
                TC_PRINT_DEFAULT = SetTC_PRINT_DEFAULT()
                ' Both records are handed to SetData before updateM_PRINT_DEFAULT runs.
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(TC_PRINT_DEFAULT(0))
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(TC_PRINT_DEFAULT(1))
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                DBGlobal.G_DB.Commit()
                Return True
            Catch ex As Exception
                DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try
    End Function

    ''' <summary>
    ''' Sets fields on the records FindData returns: the one keyed by the form name keeps the radio
    ''' choice in S01 and the label checkbox in S02; "F_DisplayKanitai" keeps chkKanitai in S01.
    ''' </summary>
    Private Function SetTC_PRINT_DEFAULT() As ComTeacher.TC_PRINT_DEFAULT()
        Dim tmpTC_PRINT_DEFAULT As ComTeacher.TC_PRINT_DEFAULT

        tmpTC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        tmpTC_PRINT_DEFAULT.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
        tmpTC_PRINT_DEFAULT.Title = Me.Name
        '- F_RadioSelected
        Select Case True
            Case rdbKanten1.Checked
                tmpTC_PRINT_DEFAULT.S01 = "1"
            Case rdbKanten2.Checked
                tmpTC_PRINT_DEFAULT.S01 = "2"
            Case rdbKanten3.Checked
                tmpTC_PRINT_DEFAULT.S01 = "3"
        End Select
        '- F_DisplayKanten
        If chkDisp2.Checked Then
            tmpTC_PRINT_DEFAULT.S02 = "1"
        Else
            tmpTC_PRINT_DEFAULT.S02 = "0"
        End If

        Dim tmpTC_PRINT_DEFAULT2 As ComTeacher.TC_PRINT_DEFAULT

        tmpTC_PRINT_DEFAULT2 = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("F_DisplayKanitai")
        tmpTC_PRINT_DEFAULT2.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
        tmpTC_PRINT_DEFAULT2.Title = "F_DisplayKanitai"
        If chkKanitai.Checked Then
            tmpTC_PRINT_DEFAULT2.S01 = "1"
        Else
            tmpTC_PRINT_DEFAULT2.S01 = "0"
        End If

        ' Upper bound 1 gives two slots, matching indexes 0 and 1 read in ProcExecute.
        Dim tmpTC_PRINT_DEFAULTs(1) As ComTeacher.TC_PRINT_DEFAULT
        tmpTC_PRINT_DEFAULTs(0) = tmpTC_PRINT_DEFAULT
        tmpTC_PRINT_DEFAULTs(1) = tmpTC_PRINT_DEFAULT2
        Return tmpTC_PRINT_DEFAULTs
    End Function

#Region " 集計集 "

    ''' <summary>
    ''' The constructor sets KantenCd to -1 and every string to empty, so a fresh instance holds no
    ''' Nothing strings.
    ''' </summary>
    Class KantenData
        Public KantenCd As Integer
        Public KantenNm As String
        Public Hyoka As String
        Public Gakusyu As String
        Public Sub New()
            KantenCd = -1
            KantenNm = String.Empty
            Hyoka = String.Empty
            Gakusyu = String.Empty
        End Sub
    End Class

#End Region
End Class
