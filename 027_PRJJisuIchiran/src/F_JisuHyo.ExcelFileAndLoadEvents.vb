' Fills a template Excel workbook through XlsCreator1 with the rows returned by GetPrintData,
' making a new sheet each time the BKey value changes. Each new sheet is a copy of sheet 0 with
' its own header cells. Each row's subjects are then written as four-row blocks across three
' column bands fed by the M, G and N prefixed fields. Each band holds standard, actual, remaining
' and progress values plus a green bar whose end column comes from subGlaffWidth. After all rows,
' the template sheet is deleted and the book is closed; the Shown handler closes the form with a
' message when lstNenClass is empty.
Imports AdvanceSoftware.ExcelCreator.Xls
Imports AdvanceSoftware.ExcelCreator
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg
Imports ComDB.DBGlobal
Imports System.Drawing.Printing


Partial Public Class F_JisuHyo
    Inherits ComControl.ComHimaFormB

    ''' <summary>
    ''' Forty blocks of four rows fit exactly between row 9 and row 168, which puts the total line
    ''' at 169 (9 + 40 × 4). subGlaffWidth also reuses this value as the width where the E-prefixed
    ''' columns of the third band end.
    ''' </summary>
    Private Const 科目最大数 As Integer = 40

#Region " Excel出力 "

    '***************************
    '処理概要   : Excel出力処理
    '戻り値     : なし
    '備考       : なし
    '***************************
    Private Sub MakeExcelFile(ByVal strExcelName As String, ByVal sprintkbn As Integer, ByVal sFromID As Integer, ByVal sToID As Integer, ByVal sGakkisei As Integer)

        Dim iFromClassID As Integer
        Dim iToClassID As Integer

        iFromClassID = sFromID
        iToClassID = sToID

        ' With sprintkbn 0 the passed IDs are ignored and both ends of the range become the
        ' selected index of lstNenClass, so only the selected entry is printed.
        If sprintkbn = 0 Then
            iFromClassID = Me.lstNenClass.SelectedIndex
            iToClassID = Me.lstNenClass.SelectedIndex
        End If

        Using dt As DataTable = GetPrintData(sprintkbn, iFromClassID, iToClassID)

            With Me.XlsCreator1
                Dim iTransRowNo As Integer
                Dim strBefore As String
                Dim btmSheetNo As Integer
                Dim al As String()
                Dim strClassNm As String
                Dim strTeacher As String

                ' strBefore holds the BKey of the sheet currently being filled; a row whose BKey
                ' differs from it starts a new sheet.
                strBefore = ""
                strClassNm = ""
                strTeacher = ""

                'データ出力位置初期化
                iTransRowNo = 9
                Dim shteList As New List(Of String)
                Dim SheetNo As Integer = 1
                'エクセルファイルを開く
                .OpenBook(strExcelName, String.Empty)
                For Each dr As DataRow In dt.Rows

                    strClassNm = dr("ClassNm").ToString()
                    strTeacher = dr("Teacher").ToString()

                    '校名が違う場合
                    If strBefore <> dr("BKey") Then

                        Dim shtNm As String = dr("SheetNm").ToString()
                        ' Excel sheet names are limited to 31 characters, so longer names are
                        ' truncated. If the truncated name was already seen, its first 29
                        ' characters get a two-digit counter: a second 35-character name sharing
                        ' its first 31 characters becomes those 29 characters plus "01", and
                        ' SheetNo becomes 2. Names of 31 characters or fewer are used unchanged
                        ' and are not recorded in shteList.
                        If shtNm.Length > 31 Then 'シート名が31以上の場合
                            shtNm = shtNm.Substring(0, 31)
                            If shteList.Contains(shtNm) Then ' 同じの名前がある場合
                                shtNm = shtNm.Substring(0, 29) & SheetNo.ToString().PadLeft(2, "0"c)
                                SheetNo += 1
                            Else
                                shteList.Add(shtNm)
                            End If
                        End If

                        ' The template is copied to the end of the book, and the next line makes
                        ' the copy current so every following Cell call writes into it.
                        .CopySheet(0, .SheetCount, shtNm) '' SheetCount: ブック全体のシートの数

                        .SheetNo = .SheetCount - 1
                        ' Header cells are written only when a sheet is started, so the class name
                        ' comes from the first row of each BKey group.
                        .Cell("DN1").Value = "出力日：" & Date.Now.ToString("yyyy/MM/dd")
                        .Cell("B4").Value = G_Nendo & "年度"
                        .Cell("C5").Value = strClassNm
                        .Cell("E7").Value = cmbFromMonth.Text
                        .Cell("G7").Value = cmbToMonth.Text

                        ' A value of 0 shows the 後期 name when G_TC.D_TC_INFO.Gakisei is 後期 and the
                        ' 前期 name otherwise; 1 shows the 通年 name; any other value leaves BG7 as it
                        ' is in the template.
                        Select Case sGakkisei
                            Case 0
                                If G_TC.D_TC_INFO.Gakisei = InputCharTypeExtend.ToID(学期制.後期) Then
                                    .Cell("BG7").Value = "■ " & G_SY.L_SY_GAKI.FindData(InputCharTypeExtend.ToID(学期制.後期), G_Gaki).NmGaki
                                Else
                                    .Cell("BG7").Value = "■ " & G_SY.L_SY_GAKI.FindData(InputCharTypeExtend.ToID(学期制.前期), G_Gaki).NmGaki
                                End If

                            Case 1
                                .Cell("BG7").Value = "■ " & G_SY.L_SY_GAKI.FindData(InputCharTypeExtend.ToID(学期制.通年), G_Gaki).NmGaki
                        End Select

                        ' Recording the key only after the header is set means later rows with the
                        ' same BKey keep writing into this sheet.
                        strBefore = dr("BKey")

                    End If
                    Dim tmpSintyokuCellNumber As Integer = 0
                    Dim MT As String = "[STARTWIDTH]" & (iTransRowNo + 1).ToString() _
                                & ":[FINISHWIDTH]" & (iTransRowNo + 2).ToString()

                    Dim GT As String = "[STARTWIDTH]" & (iTransRowNo + 3).ToString() _
                                & ":[FINISHWIDTH]" & (iTransRowNo + 4).ToString()

                    '科目数
                    Dim intKamokuCount As Integer = CType(dr("KamokuCOunt").ToString(), Integer)
                    ' The row position restarts at 9 for every data row, so each row's blocks are
                    ' laid out from the top of the current sheet.
                    Dim intCellRowNo As Integer = 9

                    ' Each subject's fields are found by appending its number to the column name,
                    ' e.g. subject 2 reads SubCount2, Subject2 and MHyouzyun2.
                    For intLoopKamoku As Integer = 1 To intKamokuCount

                        Dim intSubCount As Integer = CType(dr("SubCount" & intLoopKamoku.ToString()).ToString(), Integer)
                        Dim intFlg As Integer = CType(dr("SubFlag" & intLoopKamoku.ToString()).ToString(), Integer)
                        Dim intBolKeihyoji As Integer = CType(dr("bolKeihyoji" & intLoopKamoku.ToString()).ToString(), Integer)

                        ' The last subject is treated as the total line and is always placed at
                        ' row 169, e.g. with three subjects the blocks go to rows 9, 13 and 169.
                        ' It gets single-row merges, a one-row yellow fill and no progress value
                        ' or bar.
                        If intLoopKamoku = intKamokuCount Then
                            intCellRowNo = 169
                        End If

                        '小科目数があるの場合
                        If intSubCount > 0 Then

                            '小科目があるの場合　かつ　flg＝１場合
                            If intFlg = 1 Then
                                ' With SubFlag 1 the Kamoku name goes into column B, merged
                                ' downwards over SubCount blocks with vertical text. For example,
                                ' SubCount 3 starting at row 9 merges B9:B20.
                                .Cell("B" & intCellRowNo.ToString()).Value = dr("Kamoku" & intLoopKamoku.ToString()).ToString()

                                .Cell("B" & intCellRowNo.ToString() & ":" & "B" & (intCellRowNo + intSubCount * 4 - 1).ToString()).Attr.MergeCells = True
                                .Cell("B" & intCellRowNo.ToString() & ":" & "B" & (intCellRowNo + intSubCount * 4 - 1).ToString()).Attr.Orientation = AdvanceSoftware.ExcelCreator.Orientation.VerticalFarEast
                                .Cell("B" & intCellRowNo.ToString() & ":" & "B" & (intCellRowNo + intSubCount * 4 - 1).ToString()).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                                .Cell("B" & intCellRowNo.ToString() & ":" & "B" & (intCellRowNo + intSubCount * 4 - 1).ToString()).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center

                            End If

                            ' When sub-subjects exist, the subject's own name goes into column C,
                            ' merged over its four rows.
                            .Cell("C" & intCellRowNo.ToString()).Value = dr("Subject" & intLoopKamoku.ToString()).ToString()
                            .Cell("C" & intCellRowNo.ToString() & ":" & "C" & (intCellRowNo + 3).ToString()).Attr.MergeCells = True
                            .Cell("C" & intCellRowNo.ToString() & ":" & "C" & (intCellRowNo + 3).ToString()).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                            .Cell("C" & intCellRowNo.ToString() & ":" & "C" & (intCellRowNo + 3).ToString()).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center

                        Else

                            ' A subject without sub-subjects uses B and C together; ordinary ones
                            ' merge B:C over four rows, the total line only across B169:C169.
                            .Cell("B" & intCellRowNo.ToString()).Value = dr("Subject" & intLoopKamoku.ToString()).ToString()
                            If intLoopKamoku <> intKamokuCount Then
                                .Cell("B" & intCellRowNo.ToString() & ":" & "C" & (intCellRowNo + 3).ToString()).Attr.MergeCells = True
                                .Cell("B" & intCellRowNo.ToString() & ":" & "C" & (intCellRowNo + 3).ToString()).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                                .Cell("B" & intCellRowNo.ToString() & ":" & "C" & (intCellRowNo + 3).ToString()).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center

                            Else
                                .Cell("B" & intCellRowNo.ToString() & ":" & "C" & intCellRowNo.ToString()).Attr.MergeCells = True

                            End If

                        End If

                        ' Rows flagged by bolKeihyoji and the total line are filled yellow in all
                        ' three bands, B:BE, BG:DH and DJ:FK: four rows for a flagged block, one
                        ' row for the total.
                        If intBolKeihyoji = 1 OrElse intLoopKamoku = intKamokuCount Then
                            '計行色をつける
                            If intLoopKamoku = intKamokuCount Then
                                .Cell("B" & intCellRowNo.ToString() & ":" & "BE" & intCellRowNo.ToString()).Attr.BackColor = xlColor.Yellow
                                .Cell("BG" & intCellRowNo.ToString() & ":" & "DH" & intCellRowNo.ToString()).Attr.BackColor = xlColor.Yellow
                                .Cell("DJ" & intCellRowNo.ToString() & ":" & "FK" & intCellRowNo.ToString()).Attr.BackColor = xlColor.Yellow
                            Else
                                .Cell("B" & intCellRowNo.ToString() & ":" & "BE" & (intCellRowNo + 3).ToString()).Attr.BackColor = xlColor.Yellow
                                .Cell("BG" & intCellRowNo.ToString() & ":" & "DH" & (intCellRowNo + 3).ToString()).Attr.BackColor = xlColor.Yellow
                                .Cell("DJ" & intCellRowNo.ToString() & ":" & "FK" & (intCellRowNo + 3).ToString()).Attr.BackColor = xlColor.Yellow
                            End If
                        End If

                        ' A value containing "/" is written as the raw text; any other value is
                        ' converted to Integer so the cell holds a number, and a value that is
                        ' neither throws. The same rule applies to every standard, actual and
                        ' remaining value below.
                        If CType(dr("MHyouzyun" & intLoopKamoku.ToString()).ToString(), String).Contains("/") Then
                            .Cell("D" & intCellRowNo.ToString()).Value = dr("MHyouzyun" & intLoopKamoku.ToString())
                        Else
                            .Cell("D" & intCellRowNo.ToString()).Value = CType(dr("MHyouzyun" & intLoopKamoku.ToString()), Integer)
                        End If

                        If CType(dr("MZissi" & intLoopKamoku.ToString()).ToString(), String).Contains("/") Then
                            .Cell("E" & intCellRowNo.ToString()).Value = dr("MZissi" & intLoopKamoku.ToString())
                        Else
                            .Cell("E" & intCellRowNo.ToString()).Value = CType(dr("MZissi" & intLoopKamoku.ToString()), Integer)
                        End If

                        If CType(dr("MNokori" & intLoopKamoku.ToString()).ToString(), String).Contains("/") Then
                            .Cell("F" & intCellRowNo.ToString()).Value = dr("MNokori" & intLoopKamoku.ToString())
                        Else
                            .Cell("F" & intCellRowNo.ToString()).Value = CType(dr("MNokori" & intLoopKamoku.ToString()), Integer)
                        End If

                        ' Ordinary subjects also get their progress text in G, and D, F and G are
                        ' merged over the four rows; E is left unmerged.
                        If intLoopKamoku <> intKamokuCount Then
                            .Cell("G" & intCellRowNo.ToString()).Value = dr("MSintyoku" & intLoopKamoku.ToString())

                            .Cell("D" & intCellRowNo.ToString() & ":" & "D" & (intCellRowNo + 3).ToString()).Attr.MergeCells = True
                            .Cell("F" & intCellRowNo.ToString() & ":" & "F" & (intCellRowNo + 3).ToString()).Attr.MergeCells = True
                            .Cell("G" & intCellRowNo.ToString() & ":" & "G" & (intCellRowNo + 3).ToString()).Attr.MergeCells = True

                            ' The bar length in cells is half the percentage, floored: "75%" gives
                            ' 75 / 2 = 37.5, so 37 cells. A result of 0 or less draws no bar.
                            tmpSintyokuCellNumber = CType(Math.Floor(CType(Replace(dr("MSintyoku" & intLoopKamoku.ToString()).ToString(), "%", ""), Integer) / 2), Integer)


                            If tmpSintyokuCellNumber > 0 Then
                                ' The bar covers the middle two rows of the block from H to the
                                ' column returned by subGlaffWidth; 37 cells for a block at row 9
                                ' merges H10:AR11. The green fill is set on H10, the first cell of
                                ' the merged area.
                                al = New String() {"H", (intCellRowNo + 1).ToString(), ":", subGlaffWidth(tmpSintyokuCellNumber, 1), (intCellRowNo + 2).ToString()}
                                .Cell(String.Concat(al)).Attr.MergeCells = True
                                .Cell("H" & (intCellRowNo + 1)).Attr.BackColor = xlColor.LightGreen

                            End If
                        End If

                        If CType(dr("GHyouzyun" & intLoopKamoku.ToString()).ToString(), String).Contains("/") Then
                            .Cell("BG" & intCellRowNo.ToString()).Value = dr("GHyouzyun" & intLoopKamoku.ToString())
                        Else
                            .Cell("BG" & intCellRowNo.ToString()).Value = CType(dr("GHyouzyun" & intLoopKamoku.ToString()), Integer)
                        End If

                        If CType(dr("GZissi" & intLoopKamoku.ToString()).ToString(), String).Contains("/") Then
                            .Cell("BH" & intCellRowNo.ToString()).Value = dr("GZissi" & intLoopKamoku.ToString())
                        Else
                            .Cell("BH" & intCellRowNo.ToString()).Value = CType(dr("GZissi" & intLoopKamoku.ToString()), Integer)
                        End If

                        If CType(dr("GNokori" & intLoopKamoku.ToString()).ToString(), String).Contains("/") Then
                            .Cell("BI" & intCellRowNo.ToString()).Value = dr("GNokori" & intLoopKamoku.ToString())
                        Else
                            .Cell("BI" & intCellRowNo.ToString()).Value = CType(dr("GNokori" & intLoopKamoku.ToString()), Integer)
                        End If


                        If intLoopKamoku <> intKamokuCount Then
                            ' The second band repeats the progress logic with values in BG to BJ
                            ' and the bar starting at BK.
                            .Cell("BJ" & intCellRowNo.ToString()).Value = dr("GSintyoku" & intLoopKamoku.ToString())

                            .Cell("BG" & intCellRowNo.ToString() & ":" & "BG" & (intCellRowNo + 3).ToString()).Attr.MergeCells = True
                            .Cell("BI" & intCellRowNo.ToString() & ":" & "BI" & (intCellRowNo + 3).ToString()).Attr.MergeCells = True
                            .Cell("BJ" & intCellRowNo.ToString() & ":" & "BJ" & (intCellRowNo + 3).ToString()).Attr.MergeCells = True

                            tmpSintyokuCellNumber = CType(Math.Floor(CType(Replace(dr("GSintyoku" & intLoopKamoku.ToString()).ToString(), "%", ""), Integer) / 2), Integer)

                            If tmpSintyokuCellNumber > 0 Then
                                al = New String() {"BK", (intCellRowNo + 1).ToString(), ":", subGlaffWidth(tmpSintyokuCellNumber, 2), (intCellRowNo + 2).ToString()}
                                .Cell(String.Concat(al)).Attr.MergeCells = True
                                .Cell("BK" & (intCellRowNo + 1)).Attr.BackColor = xlColor.LightGreen

                            End If
                        End If

                        If CType(dr("NHyouzyun" & intLoopKamoku.ToString()).ToString(), String).Contains("/") Then
                            .Cell("DJ" & intCellRowNo.ToString()).Value = dr("NHyouzyun" & intLoopKamoku.ToString())
                        Else
                            .Cell("DJ" & intCellRowNo.ToString()).Value = CType(dr("NHyouzyun" & intLoopKamoku.ToString()), Integer)
                        End If

                        If CType(dr("NZissi" & intLoopKamoku.ToString()).ToString(), String).Contains("/") Then
                            .Cell("DK" & intCellRowNo.ToString()).Value = dr("NZissi" & intLoopKamoku.ToString())
                        Else
                            .Cell("DK" & intCellRowNo.ToString()).Value = CType(dr("NZissi" & intLoopKamoku.ToString()), Integer)
                        End If

                        If CType(dr("NNokori" & intLoopKamoku.ToString()).ToString(), String).Contains("/") Then
                            .Cell("DL" & intCellRowNo.ToString()).Value = dr("NNokori" & intLoopKamoku.ToString())
                        Else
                            .Cell("DL" & intCellRowNo.ToString()).Value = CType(dr("NNokori" & intLoopKamoku.ToString()), Integer)
                        End If


                        If intLoopKamoku <> intKamokuCount Then
                            ' The third band repeats it with values in DJ to DM and the bar
                            ' starting at DN.
                            .Cell("DM" & intCellRowNo.ToString()).Value = dr("NSintyoku" & intLoopKamoku.ToString())

                            .Cell("DJ" & intCellRowNo.ToString() & ":" & "DJ" & (intCellRowNo + 3).ToString()).Attr.MergeCells = True
                            .Cell("DL" & intCellRowNo.ToString() & ":" & "DL" & (intCellRowNo + 3).ToString()).Attr.MergeCells = True
                            .Cell("DM" & intCellRowNo.ToString() & ":" & "DM" & (intCellRowNo + 3).ToString()).Attr.MergeCells = True

                            tmpSintyokuCellNumber = CType(Math.Floor(CType(Replace(dr("NSintyoku" & intLoopKamoku.ToString()).ToString(), "%", ""), Integer) / 2), Integer)

                            If tmpSintyokuCellNumber > 0 Then
                                al = New String() {"DN", (intCellRowNo + 1).ToString(), ":", subGlaffWidth(tmpSintyokuCellNumber, 3), (intCellRowNo + 2).ToString()}
                                .Cell(String.Concat(al)).Attr.MergeCells = True
                                .Cell("DN" & (intCellRowNo + 1)).Attr.BackColor = xlColor.LightGreen

                            End If
                        End If

                        intCellRowNo = intCellRowNo + 4
                    Next intLoopKamoku

                    ' Every unused four-row block, from just after the last ordinary subject
                    ' through row 168, gets B:C merged and centred to match the filled blocks. For
                    ' example, three subjects give starts 17, 21, …, 165. When there are more than
                    ' 40 subjects the start passes 168 and nothing is merged.
                    For i As Integer = (intKamokuCount - 1) * 4 + 9 To 168 Step 4
                        .Cell("B" & i.ToString() & ":" & "C" & (i + 3).ToString()).Attr.MergeCells = True
                        .Cell("B" & i.ToString() & ":" & "C" & (i + 3).ToString()).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                        .Cell("B" & i.ToString() & ":" & "C" & (i + 3).ToString()).Attr.VerticalAlignment = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                    Next i
                Next
                ' Removing the template sheet at index 0 leaves only the copies, and
                ' CloseBook(True) then closes the book.
                .DeleteSheet(0, 1)
                'エクセルファイルを閉じる
                .CloseBook(True)
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Returns the column letters of the last cell of a bar GlaffWidth cells wide, counting the
    ''' start column, for band 1 (from H), 2 (from BK) or 3 (from DN). Any other band number returns
    ''' an empty string.
    ''' </summary>
    Private Function subGlaffWidth(ByVal GlaffWidth As Integer, ByVal intlblNumber As Integer) As String

        subGlaffWidth = ""

        Select Case intlblNumber
            Case 1


                ' Chr(71 + w) gives H for 1 up to Z for 19; 20 to 45 give AA to AZ, and 46 onward
                ' give BA and beyond, so 50 (a 100% bar) ends at BE, the right edge of the first
                ' yellow band.
                If GlaffWidth < 20 Then
                    subGlaffWidth = Chr(71 + GlaffWidth)
                ElseIf GlaffWidth < 46 Then
                    subGlaffWidth = "A" & Chr(65 + (GlaffWidth - 20))
                Else
                    subGlaffWidth = "B" & Chr(65 + (GlaffWidth - 46))

                End If

            Case 2


                ' "B" & Chr(74 + w) gives BK for 1 up to BZ for 16; 17 to 42 give CA to CZ, and
                ' from 43 the letters start at DA, so 50 ends at DH, the edge of the second band.
                If GlaffWidth < 17 Then
                    subGlaffWidth = "B" & Chr(74 + GlaffWidth)
                ElseIf GlaffWidth < 43 Then
                    subGlaffWidth = "C" & Chr(65 + (GlaffWidth - 17))
                Else
                    subGlaffWidth = "D" & Chr(65 + (GlaffWidth - 43))

                End If

            Case 3


                ' DN for 1 up to DZ for 13; 14 to 39 give EA to EZ, since 14 + 26 equals the
                ' constant 40; from 40 the letters start at FA, so 50 ends at FK, the edge of the
                ' third band.
                If GlaffWidth < 14 Then
                    subGlaffWidth = "D" & Chr(77 + GlaffWidth)
                ElseIf GlaffWidth < 科目最大数 Then
                    subGlaffWidth = "E" & Chr(65 + (GlaffWidth - 14))
                Else
                    subGlaffWidth = "F" & Chr(65 + (GlaffWidth - 科目最大数))

                End If

        End Select

    End Function


    ''' <summary>
    ''' Maps 0 to 4 onto B to F, 5 to 8 onto BF to BI, and 9 to 12 onto DI to DL; any other number
    ''' gives an empty string.
    ''' </summary>
    Private Function subCellABC(ByVal CellCount As Integer) As String

        Select Case CellCount
            Case 0
                subCellABC = "B"
            Case 1
                subCellABC = "C"
            Case 2
                subCellABC = "D"
            Case 3
                subCellABC = "E"
            Case 4
                subCellABC = "F"
            Case 5
                subCellABC = "BF"
            Case 6
                subCellABC = "BG"
            Case 7
                subCellABC = "BH"
            Case 8
                subCellABC = "BI"
            Case 9
                subCellABC = "DI"
            Case 10
                subCellABC = "DJ"
            Case 11
                subCellABC = "DK"
            Case 12
                subCellABC = "DL"
            Case Else
                subCellABC = ""

        End Select


    End Function
#End Region

    Private Sub F_JisuHyo_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' With no entries in lstNenClass the form is made visible first, the no-data message is
        ' shown, and then the form is closed before anything else runs.
        If Me.lstNenClass.Items.Count = 0 Then
            Me.Show()
            ShowMessage(Me, メッセージID.MSG040S, "表示するデータがありません。" & vbCrLf & "処理")
            Me.Close()
            Exit Sub
        End If
    End Sub


    Private Sub F_JisuHyo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

End Class
