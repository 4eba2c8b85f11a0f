Imports System.IO
Imports Xunit
Imports ClosedXML.Excel

''' <summary>
''' ComControl.ComExcel: 作業フォルダのブックに書き、CloseBook で保存先へ写す。
''' </summary>
Public Class ComExcelTests

    <Fact>
    Public Sub ComExcelは作業ブックに書いた値と結合を保存先に残す()
        ' The work folder is unique to this run and deleted in Finally.
        Dim strDir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ComExcel_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(strDir)
        ' The teacher ID and temporary path are shared globals. Both are saved and restored in
        ' Finally.
        Dim strTeacher As String = ComShare.GL.clsGlobal.G_TeacherId
        Dim strTemp As String = ComShare.GL.Path.P_TemporaryPath
        Try
            ComShare.GL.clsGlobal.G_TeacherId = "T001"
            ' The work book is created in this folder, named after the teacher ID.
            ComShare.GL.Path.P_TemporaryPath = strDir
            Dim strFile As String = System.IO.Path.Combine(strDir, "out.xls")

            Using xls As New ComControl.ComExcel
                xls.OpenBook(strFile, "")
                ' The value is given as the string "12" and is expected back as the number 12.0.
                xls.IntValue("A1") = "12"
                xls.SetNumValueDec("A3", "2.5")
                ' As the check below shows, CellMergeEx(2, 2, 2, 3) yields B2:D3: it starts at row
                ' 2, column B, spans two rows to row 3 and three columns to D.
                xls.CellMergeEx(2, 2, 2, 3)
                ' CloseBook(True) copies the work book to strFile. The check below expects the
                ' work copy to be gone afterwards.
                xls.CloseBook(True)
            End Using

            ' 作業ブック（先生ID.xls）は写したあと消える
            Assert.False(File.Exists(System.IO.Path.Combine(strDir, "T001.xls")))
            ' The saved file is read with ClosedXML through a read-only stream.
            Using fs As New FileStream(strFile, FileMode.Open, FileAccess.Read)
                Using wb As New XLWorkbook(fs)
                    Dim ws As IXLWorksheet = wb.Worksheet(1)
                    Assert.Equal(12.0, ws.Cell("A1").GetDouble())
                    Assert.Equal(2.5, ws.Cell("A3").GetDouble())
                    Assert.Contains(ws.MergedRanges, Function(r) r.RangeAddress.ToStringRelative() = "B2:D3")
                End Using
            End Using
        Finally
            ' The globals are put back and the folder removed, whether or not the assertions
            ' failed.
            ComShare.GL.clsGlobal.G_TeacherId = strTeacher
            ComShare.GL.Path.P_TemporaryPath = strTemp
            Directory.Delete(strDir, True)
        End Try
    End Sub

End Class
