' Adds a row of text boxes beside the last used column of a class worksheet in a saved Excel
' workbook, and fills the print-default records that supply their count and captions.
' SetTC_PRINT_DEFAULT finds two records, chosen by the form name and the start mode, and creates
' each one when its Title is empty. It then copies checkbox states, the cmbKenin selection and the
' txtKenin1 to txtKenin5 texts into them. ProcExcelKenin reads S01 of such a record as the box
' count and S02 to S06 as captions, edits the workbook in its own Excel instance and saves it. Its
' Finally block releases every COM reference and ends the Excel process it started by comparing
' process-ID snapshots.
Imports ComDB.Pub
Imports ComShare.clsExcel
Imports System.Reflection

Partial Public Class F_SyokenExcel
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' Both Select blocks in SetTC_PRINT_DEFAULT group 通知表 with 校務支援通知表, and 指導要録 with 校務支援指導要録,
    ''' when choosing record keys.
    ''' </summary>
    Enum Enum起動モード
        通知表
        指導要録
        校務支援通知表
        校務支援指導要録
    End Enum

    ''' <summary>
    ''' 校務支援指導要録NOエクセル一括出力処理　2006/04/07 追加 for WXGA
    ''' </summary>
    Public Sub ProcExcelKenin(ByVal SaveFilePath As String, ByVal TC_PRINT_KENIN As ComTeacher.TC_PRINT_DEFAULT, _
                              ByVal intLastCol As Integer)
        '//件数分だけシートを横にコピーする
        If CInt(TC_PRINT_KENIN.S01) > 0 Then

            ' Each COM reference, including Workbooks, Sheets and Cells, has its own variable so
            ' the Finally block can release it, and starting at Nothing lets that block skip
            ' objects never obtained.
            Dim appExcel As Excel.Application = Nothing
            Dim wbkResult As Excel.Workbook
            Dim wbksResult As Excel.Workbooks = Nothing
            Dim wstResult As Excel.Worksheet
            Dim wstsResult As Excel.Sheets = Nothing
            Dim rngMeisaiLine As Excel.Range
            Dim rngMeisaiCells As Excel.Range
            Dim inHenshuProcessId As ArrayList
            Dim inKaihiProcessId As ArrayList
            wstResult = Nothing
            rngMeisaiLine = Nothing
            rngMeisaiCells = Nothing
            inKaihiProcessId = Nothing
            inHenshuProcessId = Nothing

            Try

                ' Process IDs are listed before and after Excel is started so that EndProcess can
                ' pick out the process started here. Both snapshots must bracket the start of Excel.
                inKaihiProcessId = GetProcessIdList()

                appExcel = New Excel.Application

                inHenshuProcessId = GetProcessIdList()

                wbksResult = appExcel.Workbooks
                wbkResult = wbksResult.Open(SaveFilePath, True, False, Missing.Value, _
                                            Missing.Value, Missing.Value, Missing.Value, Missing.Value, _
                                            Missing.Value, Missing.Value, Missing.Value, Missing.Value, _
                                            Missing.Value)

                wstsResult = wbkResult.Worksheets

                appExcel.ScreenUpdating = False
                ' The sheet name is built from the global class info, e.g. Nen 3 and Kumi 2 give
                ' "3 年 2 組"; if no such sheet exists, Item throws and only the Finally cleanup
                ' runs.
                wstResult = CType(wstsResult.Item(C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"), Excel.Worksheet)
                rngMeisaiCells = wstResult.Cells

                ' The first box's left is the Left of column intLastCol + 1 minus one box width
                ' minus one point, e.g. with that column at 500 and a width of 40 the box starts
                ' at 459, just left of that column.
                Dim lngLeftValue As Integer 'セルの左端T位置

                'セルの左端位置を取得
                lngLeftValue = CInt(rngMeisaiCells(1, intLastCol + 1).Left.ToString) - KENIN_WIDTH_EX - 1

                ' S01 has already passed the CInt check above, which throws on non-numeric text;
                ' counting down places the highest-numbered caption rightmost, so with S01 = 3 the
                ' order from right to left is S04, S03, S02.
                For i As Integer = CInt(TC_PRINT_KENIN.S01) To 1 Step -1 '//2006/08/10 Step -1 を追加 

                    ' Both boxes share one left and width; the first sits at KENIN_Y_EX with
                    ' height KENIN_T_HEIGHT_EX, the second starts at top KENIN_T_HEIGHT_EX, and
                    ' only the first receives text here.
                    Dim shapeKeninTitle As Excel.Shape = wstResult.Shapes.AddTextbox(Office.MsoTextOrientation.msoTextOrientationHorizontal, lngLeftValue, KENIN_Y_EX, KENIN_WIDTH_EX, KENIN_T_HEIGHT_EX)
                    Dim shapeKeninNaiyou As Excel.Shape = wstResult.Shapes.AddTextbox(Office.MsoTextOrientation.msoTextOrientationHorizontal, lngLeftValue, KENIN_T_HEIGHT_EX, KENIN_WIDTH_EX, KENIN_HEIGHT_EX)


                    Try
                        Dim strKeninNaiyou As String = String.Empty
                        ' Only counts 1 to 5 map to S02 to S06; any higher i leaves the caption
                        ' empty.
                        Select Case i
                            Case 1
                                strKeninNaiyou = TC_PRINT_KENIN.S02
                            Case 2
                                strKeninNaiyou = TC_PRINT_KENIN.S03
                            Case 3
                                strKeninNaiyou = TC_PRINT_KENIN.S04
                            Case 4
                                strKeninNaiyou = TC_PRINT_KENIN.S05
                            Case 5
                                strKeninNaiyou = TC_PRINT_KENIN.S06
                        End Select

                        '' H24/03/23 校務支援指導要録NOエクセル一括出力処理 ''
                        shapeKeninTitle.TextFrame.Characters(, ).Text = strKeninNaiyou

                        With shapeKeninTitle.TextFrame.Characters(, ).Font
                            .Name = "ＭＳ ゴシック"
                            .FontStyle = "標準"
                            .Size = 7
                        End With

                        ' Zero side margins and centring keep the 7-point caption in the middle of
                        ' the narrow box.
                        shapeKeninTitle.TextFrame.MarginLeft = 0
                        shapeKeninTitle.TextFrame.MarginRight = 0
                        shapeKeninTitle.TextFrame.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        shapeKeninTitle.TextFrame.VerticalAlignment = Excel.XlVAlign.xlVAlignCenter


                    Finally

                        '---メモリ解放---
                        If Not shapeKeninTitle Is Nothing Then
                            ' Both shapes are released on every pass, even when setting the text
                            ' throws, so references do not build up across the loop.
                            ReleaseComObject(shapeKeninTitle)
                            shapeKeninTitle = Nothing
                        End If
                        If Not shapeKeninNaiyou Is Nothing Then
                            ReleaseComObject(shapeKeninNaiyou)
                            shapeKeninNaiyou = Nothing
                        End If

                    End Try
                    ' The next pair is moved exactly one box width left, so adjacent boxes touch
                    ' with no gap.
                    lngLeftValue = lngLeftValue - KENIN_WIDTH_EX
                Next

                '2012/01/16 ○改訂
                'A3縦２枚目以降に項目の名称が記載されて見づらいため

                'A3縦２枚目以降に項目の名称を表示しないように設定  'version2005 Excel11
                wstResult.PageSetup.PrintTitleRows = "$2:$3"

                ' The workbook is saved in place here because the Finally block closes it with
                ' False and does not save again.
                wbkResult.Save()

                ' Screen updating is turned back on only on success; on failure the instance is
                ' quit in Finally anyway.
                appExcel.ScreenUpdating = True


            Catch ex As Exception

                Throw ex

            Finally

                ' Release runs from the innermost object, the cells range, out to the application,
                ' so no child references remain when Excel quits.
                If Not rngMeisaiCells Is Nothing Then
                    ReleaseComObject(rngMeisaiCells)
                    rngMeisaiCells = Nothing
                End If
                If Not wstResult Is Nothing Then
                    ReleaseComObject(wstResult)
                    wstResult = Nothing
                End If
                If Not wstsResult Is Nothing Then
                    ReleaseComObject(wstsResult)
                    wstsResult = Nothing
                End If
                If Not wbkResult Is Nothing Then
                    wbkResult.Close(False)
                    ReleaseComObject(wbkResult)
                    wbkResult = Nothing
                End If
                If Not wbksResult Is Nothing Then
                    ReleaseComObject(wbksResult)
                    wbksResult = Nothing
                End If
                If Not appExcel Is Nothing Then
                    appExcel.Quit()
                    ReleaseComObject(appExcel)
                    appExcel = Nothing
                End If
                ' This runs even after a failure; if starting Excel threw, the second snapshot is
                ' still Nothing when passed.
                EndProcess(inKaihiProcessId, inHenshuProcessId)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' デフォルト値設定
    ''' </summary>
    ''' <remarks>2005/08/16 標準修正</remarks>
    Private Sub SetTC_PRINT_DEFAULT()
        Dim TC_PRINT_PRE As ComTeacher.TC_PRINT_DEFAULT
        Dim ChumonName As String
        ' The key is the form's Name for the two 通知表 modes and Name with "Sido" appended
        ' otherwise, e.g. a form named ABC in 指導要録 mode uses "ABCSido".
        Select Case 起動モード
            Case Enum起動モード.通知表, Enum起動モード.校務支援通知表
                ChumonName = MyBase.Name
            Case Enum起動モード.指導要録, Enum起動モード.校務支援指導要録
                ChumonName = MyBase.Name & "Sido"
            Case Else
                ChumonName = MyBase.Name & "Sido"
        End Select

        TC_PRINT_PRE = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(ChumonName)
        ' An empty Title is treated as no stored record, so the teacher and title are filled in
        ' and the record is registered with SetData before its fields are set.
        If String.IsNullOrEmpty(TC_PRINT_PRE.Title) = True Then
            TC_PRINT_PRE.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            TC_PRINT_PRE.Title = ChumonName
            ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(TC_PRINT_PRE)
        End If
        ' Each checkbox state is stored as the text "1" or "0" in S01 to S05.
        If Me.chkKomoku1.Checked = True Then
            TC_PRINT_PRE.S01 = "1"
        Else
            TC_PRINT_PRE.S01 = "0"
        End If
        If Me.chkKomoku2.Checked = True Then
            TC_PRINT_PRE.S02 = "1"
        Else
            TC_PRINT_PRE.S02 = "0"
        End If
        If Me.chkKomoku3.Checked = True Then
            TC_PRINT_PRE.S03 = "1"
        Else
            TC_PRINT_PRE.S03 = "0"
        End If
        If Me.chkKomoku4.Checked = True Then
            TC_PRINT_PRE.S04 = "1"
        Else
            TC_PRINT_PRE.S04 = "0"
        End If
        If Me.chkKomoku5.Checked = True Then
            TC_PRINT_PRE.S05 = "1"
        Else
            TC_PRINT_PRE.S05 = "0"
        End If

        '//２００７の仕様追加により。
        Select Case 起動モード
            Case Enum起動モード.通知表, Enum起動モード.校務支援通知表
                ' TC_PRINT_PRE is then switched to a second record, keyed "Kenin" or "KeninSido"
                ' by the same mode grouping.
                TC_PRINT_PRE = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
            Case Enum起動モード.指導要録, Enum起動モード.校務支援指導要録
                TC_PRINT_PRE = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        End Select
        If String.IsNullOrEmpty(TC_PRINT_PRE.Title) = True Then
            Select Case 起動モード
                Case Enum起動モード.通知表, Enum起動モード.校務支援通知表
                    TC_PRINT_PRE.Title = "Kenin"
                Case Enum起動モード.指導要録, Enum起動モード.校務支援指導要録
                    TC_PRINT_PRE.Title = "KeninSido"
            End Select
            TC_PRINT_PRE.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(TC_PRINT_PRE)
        End If
        ' This layout matches what ProcExcelKenin reads: S01 is the count selected in cmbKenin,
        ' and S02 to S06 are the five caption texts in order.
        TC_PRINT_PRE.S01 = CStr(Me.cmbKenin.SelectedValue)
        TC_PRINT_PRE.S02 = Me.txtKenin1.Text
        TC_PRINT_PRE.S03 = Me.txtKenin2.Text
        TC_PRINT_PRE.S04 = Me.txtKenin3.Text
        TC_PRINT_PRE.S05 = Me.txtKenin4.Text
        TC_PRINT_PRE.S06 = Me.txtKenin5.Text


    End Sub

End Class
