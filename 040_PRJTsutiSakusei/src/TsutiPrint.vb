Imports ComClass

''' <summary>
''' 通知表の印刷・Excel 出力
''' </summary>
Public Module TsutiPrint

    ''' <summary>
    ''' 印刷する児童（クラスの児童、名簿順）
    ''' </summary>
    Public Function GetPrintJido(ByVal prmCL_INFO As CL_INFO, ByVal prmJD_BASE As LIST_JD_BASE) As List(Of JD_BASE)
        ' Finds the class's children and sorts them by MeiboNo. OrderBy is stable, so children
        ' with equal numbers keep FindList's order. ToList fixes the order, so the Excel output
        ' can index by position.
        Return prmJD_BASE.FindList(prmCL_INFO.ClassId).OrderBy(Function(x) x.MeiboNo).ToList()
    End Function

    ''' <summary>
    ''' 通知表の帳票（データを入れたもの）
    ''' </summary>
    Public Function CreateTsutiReport(ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmCL_INFO As CL_INFO, _
                                      ByVal prmJido As IEnumerable(Of JD_BASE)) As R_Tsuti
        ' The report is returned with its data source already filled. The caller owns the report
        ' and must dispose it, as PrintTsutiHyo does with Using.
        Dim rpt As New R_Tsuti
        rpt.DataSource = GetTsutiTable(prmNen, prmGaki, prmCL_INFO, prmJido)
        Return rpt
    End Function

    ''' <summary>
    ''' 通知表を Excel に書く（児童１人１シート。A列:欄 B列:項目 C列:値、１行目は見出し）
    ''' </summary>
    Public Sub OutputTsutiExcel(ByVal prmFile As String, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmCL_INFO As CL_INFO, _
                                ByVal prmJido As IEnumerable(Of JD_BASE))
        ' The creator is disposed at End Using even if an exception occurs while writing.
        Using xls As New AdvanceSoftware.ExcelCreator.Xlsx.XlsxCreator
            xls.OpenBook(prmFile, String.Empty)
            'シートは白紙の１枚目を写して児童の数だけ作る
            Dim lstJido As List(Of JD_BASE) = prmJido.ToList()
            ' Sheet 0 is renamed only after all copies are made, so each copy comes from the
            ' still-blank first sheet. Going from the last child down while inserting at position
            ' 1 leaves sheet i for child i. With 3 children: [blank, c2], then [blank, c1, c2],
            ' then [c0, c1, c2]. With no children, no sheet is renamed.
            For intSheet As Integer = lstJido.Count - 1 To 0 Step -1
                Dim strSheet As String = lstJido(intSheet).MeiboNo.ToString & "_" & lstJido(intSheet).Name
                If intSheet = 0 Then
                    xls.SheetNo = 0
                    xls.SheetName = strSheet
                Else
                    xls.CopySheet(0, 1, strSheet)
                End If
            Next

            ' The second pass relies on the sheet order set by the first loop: sheet index equals
            ' the child's position in lstJido.
            For intSheet As Integer = 0 To lstJido.Count - 1
                Dim jd As JD_BASE = lstJido(intSheet)
                xls.SheetNo = intSheet
                xls.Cell("A1").Value = GetTitle(prmNen, prmGaki, prmCL_INFO, jd)
                ' Row 1 holds the title, so the values start at row 2 and go down one row per
                ' item.
                Dim intRow As Integer = 2
                ' Each item is expected to have three entries: field, item and value, written to
                ' columns A, B and C.
                For Each item As String() In GetJidoValues(prmNen, prmGaki, jd.JidoId)
                    xls.Cell("A" & intRow.ToString).Value = item(0)
                    xls.Cell("B" & intRow.ToString).Value = item(1)
                    xls.Cell("C" & intRow.ToString).Value = item(2)
                    intRow += 1
                Next
            Next
            ' The book is set back to the first sheet before CloseBook(True) writes it to prmFile.
            xls.SheetNo = 0
            xls.CloseBook(True)
        End Using
    End Sub

End Module
