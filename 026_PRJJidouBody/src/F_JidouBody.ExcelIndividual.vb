' Builds per-student Excel workbooks of body-measurement and fitness-test data from a DataTable,
' with one method for a term layout and one for a yearly layout covering three periods. Each
' method builds a default file name from a template name prefixed with the class year and group,
' asks the user for a save path, and opens the workbook at that path through the shared
' XlsCreator1 field. Sheet 0 is the layout: it is cloned once per data row, the clone is filled at
' fixed cells, and sheet 0 is deleted after the loop. Because both methods drive the same
' XlsCreator1 and its current sheet, each run goes from OpenBook to CloseBook before another
' starts.
Option Strict On
Option Explicit On

Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Pdf.Section
Imports GrapeCity.ActiveReports.Export.Word.Section
Imports GrapeCity.ActiveReports.Export.Excel.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Drawing.Color
Imports ComShare
Imports ComDB.DBA
Imports ComDialog.CD3
Imports ComShare.CS1
Imports ComShare.CS2
Imports ComShare.CS3
Imports ComShare.MS
Imports ComSpread.SpreadOpe
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TaldeLix.clsMain_SIT
Imports ComLib.libSYS
Imports TaldeLix.clsSys

Partial Public Class F_JidouBody
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Workbook helper shared by both export methods; its open book and SheetNo selection carry
    ''' state between the calls inside one export.
    ''' </summary>
    Private XlsCreator1 As New ComControl.ComExcel()
    ''' <summary>
    ''' Term-layout template name. Only the part before the extension feeds the default save name.
    ''' </summary>
    Private ReadOnly EXL_TMP_FILE_GAKI As String = "身体と体力の記録【学期】.xlsx"
    Private ReadOnly EXL_TMP_FILE_NENKAN As String = "身体と体力の記録【年間】.xlsx"

    ''' <summary>
    ''' Writes one sheet per row of dt in the term layout. The row must contain every column read
    ''' below, because a missing column makes the DataRow indexer throw partway through the book.
    ''' </summary>
    Private Sub ProcExcelKobetuGaki(ByVal dt As DataTable)
        Dim tmpXlsFile As String
        Dim FileName As String
        Dim SaveFileName As String = String.Empty
        Dim HeaderString As String

        FileName = String.Empty
        tmpXlsFile = EXL_TMP_FILE_GAKI
        ' Strips and re-adds the extension, so "X.xlsx" becomes "X" and then "X.xlsx" again. The
        ' default name always ends in .xlsx.
        FileName = System.IO.Path.GetFileNameWithoutExtension(tmpXlsFile) + ".xlsx"
        ' For example, with Nen 3 and Kumi "2" this gives "3年2組_", so the default name becomes
        ' "3年2組_" followed by the template name.
        HeaderString = CStr(C_CL.D_CL_INFO.Nen) & "年" & C_CL.D_CL_INFO.Kumi & "組_"
        FileName = HeaderString & FileName

        '//エクセルファイル保存ダイアログ
        SaveFileName = clsUtil.ExcelSaveFileDialog(Me, tmpXlsFile, FileName)

        ' A null or empty path means the dialog returned no file, so nothing is opened and no
        ' completion message appears.
        If String.IsNullOrEmpty(SaveFileName) = False Then
            XlsCreator1.OpenBook(SaveFileName, String.Empty)

            For Each dataRow As DataRow In dt.Rows
                ' Appends a copy of sheet 0 after the last sheet and names it MeiboNo immediately
                ' followed by Name, for example "12" and "Name" give "12Name".
                XlsCreator1.CopySheet(0, XlsCreator1.SheetCount, dataRow("MeiboNo").ToString + dataRow("Name").ToString)
                ' Selects the sheet just appended so that the Cell writes below land on it and not
                ' on the sheet selected before.
                XlsCreator1.SheetNo = XlsCreator1.SheetCount - 1

                ' Title cell in the form 年/組/番 plus name. Every value is written as text through
                ' ToString, and a DBNull field writes an empty string.
                XlsCreator1.Cell("AQ1").Value = dataRow("Nen").ToString & "年" & dataRow("Kumi").ToString & "組" & dataRow("Syuseki").ToString & "番" & dataRow("Name").ToString
                XlsCreator1.Cell("G4").Value = dataRow("Seinen").ToString
                XlsCreator1.Cell("L4").Value = dataRow("Seituki").ToString
                XlsCreator1.Cell("P4").Value = dataRow("Seihi").ToString
                XlsCreator1.Cell("G5").Value = dataRow("Sex").ToString
                XlsCreator1.Cell("G6").Value = dataRow("Age1").ToString
                XlsCreator1.Cell("S6").Value = dataRow("Age2").ToString

                ' The body-measurement date sits above the height, weight and sitting-height rows
                ' 10–12.
                XlsCreator1.Cell("AD9").Value = dataRow("SinSokuteiDay").ToString

                XlsCreator1.Cell("E10").Value = dataRow("Hight").ToString
                XlsCreator1.Cell("E11").Value = dataRow("Weight").ToString
                XlsCreator1.Cell("E12").Value = dataRow("Zako").ToString

                ' Eye values fill column S and ear values fill column AB, on the same rows 10–12
                ' in R, L, B order.
                XlsCreator1.Cell("S10").Value = dataRow("EyeR").ToString
                XlsCreator1.Cell("S11").Value = dataRow("EyeL").ToString
                XlsCreator1.Cell("S12").Value = dataRow("EyeB").ToString

                XlsCreator1.Cell("AB10").Value = dataRow("EarR").ToString
                XlsCreator1.Cell("AB11").Value = dataRow("EarL").ToString
                XlsCreator1.Cell("AB12").Value = dataRow("EarB").ToString

                XlsCreator1.Cell("E13").Value = dataRow("SMemo").ToString

                ' The fitness-test date heads the test block. Test results go in columns S and AD
                ' on rows 19–29, with the second value of paired tests in AD.
                XlsCreator1.Cell("AQ17").Value = dataRow("TaiSokuteiDay").ToString
                XlsCreator1.Cell("S19").Value = dataRow("Tai11R").ToString
                XlsCreator1.Cell("AD19").Value = dataRow("Tai12R").ToString
                XlsCreator1.Cell("S20").Value = dataRow("Tai11L").ToString
                XlsCreator1.Cell("AD20").Value = dataRow("Tai12L").ToString
                XlsCreator1.Cell("S21").Value = dataRow("Tai1A").ToString
                XlsCreator1.Cell("S22").Value = dataRow("Tai2").ToString
                XlsCreator1.Cell("S23").Value = dataRow("Tai31").ToString
                XlsCreator1.Cell("AD23").Value = dataRow("Tai32").ToString
                XlsCreator1.Cell("S24").Value = dataRow("Tai41").ToString
                XlsCreator1.Cell("AD24").Value = dataRow("Tai42").ToString
                XlsCreator1.Cell("S25").Value = dataRow("Tai5").ToString
                XlsCreator1.Cell("S26").Value = dataRow("Tai6").ToString
                XlsCreator1.Cell("S27").Value = dataRow("Tai71").ToString
                XlsCreator1.Cell("AD27").Value = dataRow("Tai72").ToString
                XlsCreator1.Cell("S28").Value = dataRow("Tai81").ToString
                XlsCreator1.Cell("AD28").Value = dataRow("Tai82").ToString
                XlsCreator1.Cell("Y29").Value = dataRow("TaiSou").ToString

                ' Scores sit in column L and share rows with their tests. Rows 20 and 21 get no
                ' score, so Scr1 is at L19 and Scr2 is at L22.
                XlsCreator1.Cell("L19").Value = dataRow("Scr1").ToString
                XlsCreator1.Cell("L22").Value = dataRow("Scr2").ToString
                XlsCreator1.Cell("L23").Value = dataRow("Scr3").ToString
                XlsCreator1.Cell("L24").Value = dataRow("Scr4").ToString
                XlsCreator1.Cell("L25").Value = dataRow("Scr5").ToString
                XlsCreator1.Cell("L26").Value = dataRow("Scr6").ToString
                XlsCreator1.Cell("L27").Value = dataRow("Scr7").ToString
                XlsCreator1.Cell("L28").Value = dataRow("Scr8").ToString
                XlsCreator1.Cell("L29").Value = dataRow("ScrSum").ToString

                ' CAve values fill column AK with one per test row from 19 to 28, including the
                ' separate 1R, 1L and 1A rows.
                XlsCreator1.Cell("AK19").Value = dataRow("CAve1R").ToString
                XlsCreator1.Cell("AK20").Value = dataRow("CAve1L").ToString
                XlsCreator1.Cell("AK21").Value = dataRow("CAve1A").ToString
                XlsCreator1.Cell("AK22").Value = dataRow("CAve2").ToString
                XlsCreator1.Cell("AK23").Value = dataRow("CAve3").ToString
                XlsCreator1.Cell("AK24").Value = dataRow("CAve4").ToString
                XlsCreator1.Cell("AK25").Value = dataRow("CAve5").ToString
                XlsCreator1.Cell("AK26").Value = dataRow("CAve6").ToString
                XlsCreator1.Cell("AK27").Value = dataRow("CAve7").ToString
                XlsCreator1.Cell("AK28").Value = dataRow("CAve8").ToString
            Next

            ' Removes the layout sheet. This must follow the loop because every student sheet is
            ' copied from index 0.
            XlsCreator1.DeleteSheet(0, 1)
            ' Closes the workbook passing True. The completion message follows only after the
            ' close.
            XlsCreator1.CloseBook(True)

            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Excel作成完了)

        End If
    End Sub

    ''' <summary>
    ''' Writes one sheet per row of dt in the yearly layout. Each row must carry three suffixed
    ''' copies (_1 to _3) of the per-period columns used by the term layout.
    ''' </summary>
    Private Sub ProcExcelKobetuNenkan(ByVal dt As DataTable)
        Dim tmpXlsFile As String
        Dim FileName As String
        Dim SaveFileName As String = String.Empty
        Dim HeaderString As String

        FileName = String.Empty
        tmpXlsFile = EXL_TMP_FILE_NENKAN
        ' Same default-name rule as the term export, using the yearly template name.
        FileName = System.IO.Path.GetFileNameWithoutExtension(tmpXlsFile) + ".xlsx"
        HeaderString = CStr(C_CL.D_CL_INFO.Nen) & "年" & C_CL.D_CL_INFO.Kumi & "組_"
        FileName = HeaderString & FileName

        '//エクセルファイル保存ダイアログ
        SaveFileName = clsUtil.ExcelSaveFileDialog(Me, tmpXlsFile, FileName)

        ' An empty result from the dialog skips the whole export, as in the term version.
        If String.IsNullOrEmpty(SaveFileName) = False Then
            XlsCreator1.OpenBook(SaveFileName, String.Empty)
            ' Period counter for the inner loop. It is declared once and reset by each For.
            Dim i As Integer
            For Each dataRow As DataRow In dt.Rows
                ' Clones the layout onto a new last sheet named MeiboNo followed by Name, as in
                ' the term export.
                XlsCreator1.CopySheet(0, XlsCreator1.SheetCount, dataRow("MeiboNo").ToString + dataRow("Name").ToString)
                ' Points later Cell writes at the newly appended copy.
                XlsCreator1.SheetNo = XlsCreator1.SheetCount - 1

                ' The title cell moves to AV2 in this layout; the personal fields on rows 4–6
                ' match the term layout.
                XlsCreator1.Cell("AV2").Value = dataRow("Nen").ToString & "年" & dataRow("Kumi").ToString & "組" & dataRow("Syuseki").ToString & "番" & dataRow("Name").ToString
                XlsCreator1.Cell("G4").Value = dataRow("Seinen").ToString
                XlsCreator1.Cell("L4").Value = dataRow("Seituki").ToString
                XlsCreator1.Cell("P4").Value = dataRow("Seihi").ToString
                XlsCreator1.Cell("G5").Value = dataRow("Sex").ToString
                XlsCreator1.Cell("G6").Value = dataRow("Age1").ToString
                XlsCreator1.Cell("S6").Value = dataRow("Age2").ToString

                ' Period i uses columns suffixed "_i". Body blocks repeat every 5 rows and fitness
                ' blocks every 14. For i = 2 the date goes to AU15, height to E16 and the fitness
                ' date to AQ41. For i = 3 they go to AU20, E21 and AQ55.
                For i = 1 To 3
                    ' The body date goes one row above its block, at AU10, AU15 and AU20, and the
                    ' measurements start the row after.
                    XlsCreator1.Cell("AU" & (10 + (i - 1) * 5).ToString).Value = dataRow("SinSokuteiDay_" & i.ToString).ToString
                    XlsCreator1.Cell("E" & (11 + (i - 1) * 5).ToString).Value = dataRow("Hight_" & i.ToString).ToString
                    XlsCreator1.Cell("E" & (12 + (i - 1) * 5).ToString).Value = dataRow("Weight_" & i.ToString).ToString
                    XlsCreator1.Cell("E" & (13 + (i - 1) * 5).ToString).Value = dataRow("Zako_" & i.ToString).ToString

                    ' Eye values fill S and ear values fill AB on the block's three rows, matching
                    ' the term layout's R, L, B order.
                    XlsCreator1.Cell("S" & (11 + (i - 1) * 5).ToString).Value = dataRow("EyeR_" & i.ToString).ToString
                    XlsCreator1.Cell("S" & (12 + (i - 1) * 5).ToString).Value = dataRow("EyeL_" & i.ToString).ToString
                    XlsCreator1.Cell("S" & (13 + (i - 1) * 5).ToString).Value = dataRow("EyeB_" & i.ToString).ToString

                    XlsCreator1.Cell("AB" & (11 + (i - 1) * 5).ToString).Value = dataRow("EarR_" & i.ToString).ToString
                    XlsCreator1.Cell("AB" & (12 + (i - 1) * 5).ToString).Value = dataRow("EarL_" & i.ToString).ToString
                    XlsCreator1.Cell("AB" & (13 + (i - 1) * 5).ToString).Value = dataRow("EarB_" & i.ToString).ToString

                    ' The memo goes to AH on the first row of each body block, not below the block
                    ' as in the term layout.
                    XlsCreator1.Cell("AH" & (11 + (i - 1) * 5).ToString).Value = dataRow("SMemo_" & i.ToString).ToString

                    ' The fitness date sits at AQ 27, 41 or 55, and the tests start two rows
                    ' lower. For i = 1, S29 gets Tai11R and Y39 gets TaiSou.
                    XlsCreator1.Cell("AQ" & (27 + (i - 1) * 14).ToString).Value = dataRow("TaiSokuteiDay_" & i.ToString).ToString
                    XlsCreator1.Cell("S" & (29 + (i - 1) * 14).ToString).Value = dataRow("Tai11R_" & i.ToString).ToString
                    XlsCreator1.Cell("AD" & (29 + (i - 1) * 14).ToString).Value = dataRow("Tai12R_" & i.ToString).ToString
                    XlsCreator1.Cell("S" & (30 + (i - 1) * 14).ToString).Value = dataRow("Tai11L_" & i.ToString).ToString
                    XlsCreator1.Cell("AD" & (30 + (i - 1) * 14).ToString).Value = dataRow("Tai12L_" & i.ToString).ToString
                    XlsCreator1.Cell("S" & (31 + (i - 1) * 14).ToString).Value = dataRow("Tai1A_" & i.ToString).ToString
                    XlsCreator1.Cell("S" & (32 + (i - 1) * 14).ToString).Value = dataRow("Tai2_" & i.ToString).ToString
                    XlsCreator1.Cell("S" & (33 + (i - 1) * 14).ToString).Value = dataRow("Tai31_" & i.ToString).ToString
                    XlsCreator1.Cell("AD" & (33 + (i - 1) * 14).ToString).Value = dataRow("Tai32_" & i.ToString).ToString
                    XlsCreator1.Cell("S" & (34 + (i - 1) * 14).ToString).Value = dataRow("Tai41_" & i.ToString).ToString
                    XlsCreator1.Cell("AD" & (34 + (i - 1) * 14).ToString).Value = dataRow("Tai42_" & i.ToString).ToString
                    XlsCreator1.Cell("S" & (35 + (i - 1) * 14).ToString).Value = dataRow("Tai5_" & i.ToString).ToString
                    XlsCreator1.Cell("S" & (36 + (i - 1) * 14).ToString).Value = dataRow("Tai6_" & i.ToString).ToString
                    XlsCreator1.Cell("S" & (37 + (i - 1) * 14).ToString).Value = dataRow("Tai71_" & i.ToString).ToString
                    XlsCreator1.Cell("AD" & (37 + (i - 1) * 14).ToString).Value = dataRow("Tai72_" & i.ToString).ToString
                    XlsCreator1.Cell("S" & (38 + (i - 1) * 14).ToString).Value = dataRow("Tai81_" & i.ToString).ToString
                    XlsCreator1.Cell("AD" & (38 + (i - 1) * 14).ToString).Value = dataRow("Tai82_" & i.ToString).ToString
                    XlsCreator1.Cell("Y" & (39 + (i - 1) * 14).ToString).Value = dataRow("TaiSou_" & i.ToString).ToString

                    ' Scores in column L keep the term layout's gap. The rows at offsets 30 and 31
                    ' get no score, so for i = 1 Scr1 is at L29 and Scr2 is at L32.
                    XlsCreator1.Cell("L" & (29 + (i - 1) * 14).ToString).Value = dataRow("Scr1_" & i.ToString).ToString
                    XlsCreator1.Cell("L" & (32 + (i - 1) * 14).ToString).Value = dataRow("Scr2_" & i.ToString).ToString
                    XlsCreator1.Cell("L" & (33 + (i - 1) * 14).ToString).Value = dataRow("Scr3_" & i.ToString).ToString
                    XlsCreator1.Cell("L" & (34 + (i - 1) * 14).ToString).Value = dataRow("Scr4_" & i.ToString).ToString
                    XlsCreator1.Cell("L" & (35 + (i - 1) * 14).ToString).Value = dataRow("Scr5_" & i.ToString).ToString
                    XlsCreator1.Cell("L" & (36 + (i - 1) * 14).ToString).Value = dataRow("Scr6_" & i.ToString).ToString
                    XlsCreator1.Cell("L" & (37 + (i - 1) * 14).ToString).Value = dataRow("Scr7_" & i.ToString).ToString
                    XlsCreator1.Cell("L" & (38 + (i - 1) * 14).ToString).Value = dataRow("Scr8_" & i.ToString).ToString
                    XlsCreator1.Cell("L" & (39 + (i - 1) * 14).ToString).Value = dataRow("ScrSum_" & i.ToString).ToString

                    ' CAve values take column AK on ten consecutive rows per block. For i = 2 that
                    ' is AK43 to AK52.
                    XlsCreator1.Cell("AK" & (29 + (i - 1) * 14).ToString).Value = dataRow("CAve1R_" & i.ToString).ToString
                    XlsCreator1.Cell("AK" & (30 + (i - 1) * 14).ToString).Value = dataRow("CAve1L_" & i.ToString).ToString
                    XlsCreator1.Cell("AK" & (31 + (i - 1) * 14).ToString).Value = dataRow("CAve1A_" & i.ToString).ToString
                    XlsCreator1.Cell("AK" & (32 + (i - 1) * 14).ToString).Value = dataRow("CAve2_" & i.ToString).ToString
                    XlsCreator1.Cell("AK" & (33 + (i - 1) * 14).ToString).Value = dataRow("CAve3_" & i.ToString).ToString
                    XlsCreator1.Cell("AK" & (34 + (i - 1) * 14).ToString).Value = dataRow("CAve4_" & i.ToString).ToString
                    XlsCreator1.Cell("AK" & (35 + (i - 1) * 14).ToString).Value = dataRow("CAve5_" & i.ToString).ToString
                    XlsCreator1.Cell("AK" & (36 + (i - 1) * 14).ToString).Value = dataRow("CAve6_" & i.ToString).ToString
                    XlsCreator1.Cell("AK" & (37 + (i - 1) * 14).ToString).Value = dataRow("CAve7_" & i.ToString).ToString
                    XlsCreator1.Cell("AK" & (38 + (i - 1) * 14).ToString).Value = dataRow("CAve8_" & i.ToString).ToString
                Next

            Next

            ' Drops the layout sheet once every student copy exists, leaving only the per-student
            ' sheets.
            XlsCreator1.DeleteSheet(0, 1)
            ' Closes the yearly workbook passing True before the completion message is shown.
            XlsCreator1.CloseBook(True)

            ' Tells the user the Excel file has been created. It appears only when a save path was
            ' chosen.
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Excel作成完了)

        End If
    End Sub


End Class
