' Exports attendance counts, and a remarks column for each student, to an Excel workbook, and
' reads such a workbook back into the lists held by C_CL. The OK button runs WriteData or ReadData
' depending on which radio button is checked. TC_FNC.Syuseki for the current teacher and year
' chooses the layout: 0 means one block of seven counts for the term, 3 refuses both operations,
' and any other value means one seven-column block per month. ReadData checks the headers first
' and then every row, collecting row errors in one list. Nothing is stored unless that list stays
' empty, and only then is P_Read set to True.
Option Explicit On

Imports ComControl
Imports ComClass
Imports ComDB.DBGlobal
Imports ComShare.GL.clsGlobal
Imports ComShare.clsUtil
Imports ComShare.MS
Imports PRJ_ExcelReadWrite

Public Class F_C4Syuketu
    Inherits ComHimaSubFormA

#Region "メンバ変数"
    Public C_TCN As ComTeacher.TCN = Nothing
    ''' <summary>
    ''' WriteData, ReadData and the row checks all dereference this without a null check, so the
    ''' caller must assign it before the OK button is pressed.
    ''' </summary>
    Public C_CL As ComClass.CL = Nothing

    '読み込みの成否を呼び元に返す
    Public P_Read As Boolean = False
#End Region

    '初期処理
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        'コンボボックス設定
        cmbKomuType.SelectedIndex = 0

    End Sub

    '登録処理
    Protected Overrides Function OnOkButton() As Boolean
        ' Returns True in every case, including when a dialog was cancelled or a warning stopped
        ' the operation.
        If rdbWrite.Checked = True Then
            WriteData()
        Else
            ReadData()
        End If
        Return True
    End Function

    ''' <summary>
    ''' データの書き出し
    ''' </summary>
    Private Sub WriteData()
        Dim strFileName As String
        Dim strMsg As String
        Dim GAKI As TaldeLix.SY_GAKI
        Dim strXlsFileName As String

        ' Syuseki is looked up per teacher and year. ReadData repeats the same lookup and test, so
        ' both directions refuse the attendance-book input mode (3) in the same way.
        Dim TC_FNC As ComTeacher.TC_FNC = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)
        If TC_FNC.Syuseki = 3 Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "入力方法が出席簿入力です。書き出しできません。")
            Exit Sub
        End If

        ' GAKI supplies the term names used in the suggested file name, the header cells and
        ' column G of every row.
        GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki)

        strMsg = String.Empty

        Dim xls As ComExcel
        strFileName = C_CL.D_CL_INFO.Nen.ToString() & "年" & C_CL.D_CL_INFO.Kumi & "組_"
        ' A term value of 9 puts "年間" in the suggested name instead of the term name. For example,
        ' year 3 class 2 gives "通知表入力_出欠席の記録_3年2組_年間.xlsx".
        If G_Gaki = 9 Then
            strMsg = "通知表入力_出欠席の記録_" & strFileName & "年間.xlsx"
        Else
            strMsg = "通知表入力_出欠席の記録_" & strFileName & GAKI.NmGaki & ".xlsx"
        End If
        ' An empty path means the user cancelled, and nothing is written.
        strXlsFileName = ExcelSaveFileDialog(Me, "C4出欠席の記録.xlsx", strMsg)
        If String.IsNullOrEmpty(strXlsFileName) = True Then
            Exit Sub
        End If

        'ブックを開く
        xls = New ComExcel
        xls.OpenBook(strXlsFileName, String.Empty)
        ''ブック名は、[通知表入力_出欠席の記録_対象年組_対象学期.xlsx]

        Dim intRow As Integer
        ' Per-term layout: the short term name heads the seven count columns H to N, and again
        ' column O (remarks). ReadData later requires H1 and O1 to hold the same text.
        If TC_FNC.Syuseki = 0 Then
            xls.SetValue(1, 8, GAKI.NmGakiOmit2)
            xls.CellMergeEx(1, 8, 1, 7)

            xls.SetValue(1, 15, GAKI.NmGakiOmit2)

            ' Student rows start at row 3 because rows 1 and 2 hold headers. ReadData reads from
            ' the same row.
            intRow = 3
            For Each CL_BASE As ComClass.JD_BASE In C_CL.L_JD_BASE.LIST
                '転入か？
                If CL_BASE.TenFlg = 1 Then
                    Continue For
                End If
                xls.SetValue(intRow, 1, CL_BASE.RenkeiNo)
                xls.SetValue(intRow, 2, G_Nen.ToString() & "年")
                xls.SetValue(intRow, 3, C_CL.D_CL_INFO.Kumi & "組")
                xls.SetValue(intRow, 4, gfncEmptyCnvInt(CL_BASE.MeiboNo))
                xls.SetValue(intRow, 5, CL_BASE.Name)
                xls.SetValue(intRow, 6, G_Nendo)
                xls.SetValue(intRow, 7, GAKI.NmGakiOmit2)
                '1学期に対する値を設定
                Dim SySSet As ComClass.JD_SYUSSEKI_S = C_CL.L_JD_SYUSSEKI_S.FindData(CL_BASE.JidoId, G_Gaki)

                ' SetIntValue turns a stored -1 into 0, so every count cell gets a number.
                SetIntValue(xls, intRow, 8, SySSet.Jnichi)
                SetIntValue(xls, intRow, 9, SySSet.Kibiki)
                SetIntValue(xls, intRow, 10, SySSet.Teishi)
                SetIntValue(xls, intRow, 11, SySSet.Byouki)
                SetIntValue(xls, intRow, 12, SySSet.Jiko)
                SetIntValue(xls, intRow, 13, SySSet.Chikoku)
                SetIntValue(xls, intRow, 14, SySSet.Soutai)

                '備考の設定
                Dim jdInfo As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(G_Gaki, CL_BASE.JidoId)
                xls.SetValue(intRow, 15, jdInfo.Biko)
                intRow += 1
            Next CL_BASE
        Else
            ' Months are in school-year order, so a month number n maps to MonthArr(n - 1). For
            ' example, 1 gives "4月" and 10 gives "1月".
            Dim MonthArr() As String = {"4月", "5月", "6月", "7月", "8月", "9月", "10月", "11月", "12月", "1月", "2月", "3月"}
            Dim monthNo As Integer
            Dim intStartMonth, intEndMonth As Integer
            Dim intCol As Integer

            '開始月
            intStartMonth = G_TC.D_TC_INFO.StartMonth(G_Gaki)
            '終了月
            intEndMonth = G_TC.D_TC_INFO.EndMonth(G_Gaki)
            ' Each month takes a block of seven columns starting at H. With StartMonth 1 and
            ' EndMonth 4, the blocks start at columns 8, 15, 22 and 29, and intCol ends at 36
            ' (AJ).
            intCol = 8
            For monthNo = intStartMonth To intEndMonth
                xls.CellMergeEx(1, intCol, 1, 7)
                xls.SetValue(1, intCol, MonthArr(monthNo - 1))
                xls.SetValue(2, intCol, "授業日数")
                xls.SetValue(2, intCol + 1, "忌引き")
                xls.SetValue(2, intCol + 2, "出席停止")
                xls.SetValue(2, intCol + 3, "病欠")
                xls.SetValue(2, intCol + 4, "事故欠")
                xls.SetValue(2, intCol + 5, "遅刻")
                xls.SetValue(2, intCol + 6, "早退")
                intCol = intCol + 7
            Next

            ' After the loop, intCol is the first column past the last month block. The term name
            ' and "備考" go there, and ReadData uses that header to find the remarks column.
            xls.SetValue(1, intCol, GAKI.NmGakiOmit2)
            xls.SetValue(2, intCol, "備考")

            intRow = 3
            '出欠席(通知表)
            For Each CL_BASE As ComClass.JD_BASE In C_CL.L_JD_BASE.LIST
                '転入か？
                If CL_BASE.TenFlg = 1 Then
                    Continue For
                End If
                xls.SetValue(intRow, 1, CL_BASE.RenkeiNo)
                xls.SetValue(intRow, 2, G_Nen.ToString() & "年")
                xls.SetValue(intRow, 3, C_CL.D_CL_INFO.Kumi & "組")
                xls.SetValue(intRow, 4, gfncEmptyCnvInt(CL_BASE.MeiboNo))
                xls.SetValue(intRow, 5, CL_BASE.Name)
                xls.SetValue(intRow, 6, G_Nendo)
                xls.SetValue(intRow, 7, GAKI.NmGakiOmit2)
                '1学期に対する値を設定
                Dim SySSet As ComClass.JD_SYUSSEKI_M
                ' Reset for every student so that each month's values line up under the header
                ' block written above.
                intCol = 8
                For monthNo = intStartMonth To intEndMonth
                    SySSet = C_CL.L_JD_SYUSSEKI_M.FindData(CL_BASE.JidoId, G_Gaki, monthNo)
                    SetIntValue(xls, intRow, intCol, SySSet.Jnichi)
                    SetIntValue(xls, intRow, intCol + 1, SySSet.Kibiki)
                    SetIntValue(xls, intRow, intCol + 2, SySSet.Teishi)
                    SetIntValue(xls, intRow, intCol + 3, SySSet.Byouki)
                    SetIntValue(xls, intRow, intCol + 4, SySSet.Jiko)
                    SetIntValue(xls, intRow, intCol + 5, SySSet.Chikoku)
                    SetIntValue(xls, intRow, intCol + 6, SySSet.Soutai)
                    intCol = intCol + 7
                Next

                '備考の設定
                Dim jdInfo As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(G_Gaki, CL_BASE.JidoId)
                ' intCol has stepped past all month blocks here, so the remarks land under the
                ' "備考" header.
                xls.SetValue(intRow, intCol, jdInfo.Biko)
                intRow += 1
            Next
        End If

        'ブックを閉じる
        xls.CloseBook(True)

        xls = Nothing

        clsMsg.ShowMessage(Me, clsMsg.メッセージID.書き出し完了)

    End Sub

    ''' <summary>
    ''' データをセットする
    ''' </summary>
    ''' <param name="xls"></param>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <param name="intValue"></param>
    ''' <remarks></remarks>
    Private Sub SetIntValue(ByVal xls As ComControl.ComExcel, ByVal intRow As Integer, ByVal intCol As Integer, ByVal intValue As Integer)
        ' A value of -1 is written as 0, and any other value is written as it is. When the file is
        ' read back, CheckValue returns 0 for 0 or for an empty cell, so a stored -1 comes back as
        ' 0.
        If intValue <> -1 Then
            xls.SetValue(intRow, intCol, intValue)
        Else
            xls.SetValue(intRow, intCol, 0)
        End If
    End Sub

    ''' <summary>
    ''' データの読み込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadData()
        Dim TC_FNC As ComTeacher.TC_FNC = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)
        If TC_FNC.Syuseki = 3 Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "入力方法が出席簿入力です。読み込みできません。")
            Exit Sub
        End If
        'ファイルオープンダイアログ表示
        Using ofDialog As New OpenFileDialog
        With ofDialog
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            .Filter = "すべてのExcelファイル(*.xlsx)|*.xlsx"
            .FilterIndex = 1
            .CheckFileExists = True
            .RestoreDirectory = True
            .Title = "書き出したEXCELの選択"
        End With

        ' Only Cancel aborts. Any other dialog result goes on to open the chosen file.
        If ofDialog.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Dim xls As New ComControl.ComExcelEx
        ' Each error entry is {"", row number, column letter, message}. The list is handed to
        ' F_ErrorList when it is not empty.
        Dim errMsg As New List(Of Object())

        Dim jd_syussekiSL As New List(Of ComClass.JD_SYUSSEKI_S)
        Dim jd_syussekiML As New List(Of ComClass.JD_SYUSSEKI_M)
        Dim lstJdInfo As New List(Of ComClass.JD_INFO)

        Dim MonthArr() As String = {"4月", "5月", "6月", "7月", "8月", "9月", "10月", "11月", "12月", "1月", "2月", "3月"}

        '項目チェック
        xls.OpenBook(ofDialog.FileName, String.Empty)
        Try
        ' Row 1, columns A to G, must match these labels exactly. Any mismatch stops the read
        ' before any student row is examined.
        Dim chkItem() As String = {"生徒管理コード", "学年", "組", "番号", "氏名", "入力年度", "入力学期"}
        For i As Integer = 1 To 7 Step 1
            If xls.CellEx(1, i) Is Nothing OrElse xls.CellEx(1, i).ToString() <> chkItem(i - 1) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "校務支援システムまたはひまわり先生で書き出したデータではありません。")
                Exit Sub
            End If
        Next

        ' The branch follows the current Syuseki setting, not the file, so a file written under
        ' the other layout must be caught by the header checks below.
        If TC_FNC.Syuseki = 0 Then
            'チェック
            chkItem = {"授業日数", "忌引き", "出席停止", "病欠", "事故欠", "遅刻", "早退", "備考"}
            For i As Integer = 8 To 14 Step 1
                If xls.CellEx(2, i) Is Nothing OrElse xls.CellEx(2, i).ToString() <> chkItem(i - 8) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "校務支援システムまたはひまわり先生で書き出したデータではありません。")
                    Exit Sub
                End If
            Next
            ' O2 may also read "授業日数", as the second block of a monthly file does. Such a file
            ' then passes this check and gets the clearer input-method message from the H1 test
            ' below.
            If xls.CellEx(2, 15) Is Nothing OrElse (xls.CellEx(2, 15).ToString() <> chkItem(0) AndAlso _
                                                    xls.CellEx(2, 15).ToString() <> chkItem(7)) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "校務支援システムまたはひまわり先生で書き出したデータではありません。")
                Exit Sub
            End If
            If xls.CellEx(1, 8) Is Nothing OrElse xls.CellEx(1, 15) Is Nothing Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "校務支援システムまたはひまわり先生で書き出したデータではありません。")
                Exit Sub
            End If
            Dim strKibikiGaki As String = xls.CellEx(1, 8).ToString()
            Dim strBikoGaki As String = xls.CellEx(1, 15).ToString()
            ' A month label in H1 shows the file was written in the monthly layout.
            If InArray(strKibikiGaki, MonthArr) = True Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "出欠の記録の入力方法が異なります。" & vbCrLf & _
                            "入力方法を揃えて読み込んでください。")
                Exit Sub
            End If
            If strKibikiGaki <> strBikoGaki Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "出欠の学期と備考の学期が異なります。")
                Exit Sub
            End If
            Dim gakiInfo As TaldeLix.SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki)
            ' The file's term must be the currently selected term, compared by its short name.
            If gakiInfo.NmGakiOmit2 <> strKibikiGaki Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "学期の設定が異なります。" & vbCrLf & "対象の学期のファイルを選択してください。")
                Exit Sub
            End If

            '行数取得
            Dim intMaxRow As Integer = 0
            ' Finds the last data row by scanning down from row 3 until a row has nothing in
            ' columns A to O. For example, data in rows 3 to 37 gives intMaxRow 37, and an empty
            ' row 3 gives 2, so no rows are read. A cell holding only spaces still counts as a
            ' value.
            For intRowNo As Integer = 3 To 999 Step 1
                Dim blnValueEmptyFlg = False
                For intColNo As Integer = 1 To 15 Step 1
                    If xls.CellEx(intRowNo, intColNo) IsNot Nothing AndAlso _
                        String.IsNullOrEmpty(xls.CellEx(intRowNo, intColNo).ToString()) = False Then
                        blnValueEmptyFlg = True
                        Exit For
                    End If
                Next
                If blnValueEmptyFlg = False Then
                    intMaxRow = intRowNo - 1
                    Exit For
                End If
            Next

            'データ取得
            Dim jidoRenkeiKanri As New List(Of String)
            For intRowNo As Integer = 3 To intMaxRow Step 1
                ' A Nothing result means the error is already recorded. The row's other columns
                ' are then not checked, and nothing is queued for that row.
                Dim jdBase As JD_BASE = _
                    CheckJidoRenkeiNo(intRowNo, "A", CType(xls.CellEx(intRowNo, 1), String), jidoRenkeiKanri, errMsg)
                If jdBase Is Nothing Then
                    'チェックエラー
                    Continue For
                End If
                Dim SJ As New ComClass.JD_SYUSSEKI_S
                Dim JDInfo As New ComClass.JD_INFO
                SJ.JidoId = jdBase.JidoId
                SJ.Gaki = G_Gaki
                JDInfo.JidoId = jdBase.JidoId
                JDInfo.Gaki = G_Gaki
                JDInfo.AddFlg = 1
                ' These checks only add errors. The row's records are still queued, but any error
                ' prevents the whole file from being stored.
                CheckGakunen(intRowNo, "B", CType(xls.CellEx(intRowNo, 2), String), errMsg)
                CheckKumi(intRowNo, "C", CType(xls.CellEx(intRowNo, 3), String), errMsg)
                ' Column F must equal G_Nendo, and column G must equal the term name found in H1.
                If xls.CellEx(intRowNo, 6) <> G_Nendo Then
                    errMsg.Add(New Object() {"", intRowNo, "F", "入力年度が間違っています。"})
                End If
                If xls.CellEx(intRowNo, 7) <> strKibikiGaki Then
                    errMsg.Add(New Object() {"", intRowNo, "G", "学期が間違っています。"})
                End If
                ' Failed values still return a number. This does no harm because nothing is stored
                ' when errMsg is not empty.
                SJ.Jnichi = CheckValue(intRowNo, "H", CType(xls.CellEx(intRowNo, 8), String), errMsg)
                SJ.Kibiki = CheckValue(intRowNo, "I", CType(xls.CellEx(intRowNo, 9), String), errMsg)
                SJ.Teishi = CheckValue(intRowNo, "J", CType(xls.CellEx(intRowNo, 10), String), errMsg)
                SJ.Byouki = CheckValue(intRowNo, "K", CType(xls.CellEx(intRowNo, 11), String), errMsg)
                SJ.Jiko = CheckValue(intRowNo, "L", CType(xls.CellEx(intRowNo, 12), String), errMsg)
                SJ.Chikoku = CheckValue(intRowNo, "M", CType(xls.CellEx(intRowNo, 13), String), errMsg)
                SJ.Soutai = CheckValue(intRowNo, "N", CType(xls.CellEx(intRowNo, 14), String), errMsg)
                ' Remarks are taken as they are, with no check.
                JDInfo.Biko = CType(xls.CellEx(intRowNo, 15), String)

                jd_syussekiSL.Add(SJ)
                lstJdInfo.Add(JDInfo)
            Next
        Else
            chkItem = {"授業日数", "忌引き", "出席停止", "病欠", "事故欠", "遅刻", "早退", "備考"}
            Dim intStartMonth As Integer = G_TC.D_TC_INFO.StartMonth(G_Gaki)
            Dim intEndmonth As Integer = G_TC.D_TC_INFO.EndMonth(G_Gaki)
            Dim intColNo As Integer = 8
            Dim intBikoColNo As Integer = 0
            ' Walks the seven-column blocks from H, checking each block's row-2 labels, until the
            ' column after a block reads "備考". For example, four months give intBikoColNo 36. Past
            ' the data, the cells are Nothing, so the label check fails and the loop ends with a
            ' warning rather than running forever.
            Do
                For intItemNo As Integer = 0 To 6 Step 1
                    If xls.CellEx(2, intColNo + intItemNo) Is Nothing OrElse _
                            xls.CellEx(2, intColNo + intItemNo).ToString() <> chkItem(intItemNo) Then
                        clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "校務支援システムまたはひまわり先生で書き出したデータではありません。")
                        Exit Sub
                    End If
                Next
                If xls.CellEx(2, intColNo + 7) IsNot Nothing AndAlso _
                    xls.CellEx(2, intColNo + 7).ToString() = chkItem(7) Then
                    intBikoColNo = intColNo + 7
                    Exit Do
                End If
                intColNo = intColNo + 7
            Loop

            '学期数と月の範囲を取得
            Dim gakiInfo As TaldeLix.SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki)
            intColNo = 8
            '学期の確認
            If xls.CellEx(1, intColNo) IsNot Nothing Then
                For Each SY_GAKI As TaldeLix.SY_GAKI In G_SY.L_SY_GAKI.LIST
                    If xls.CellEx(1, intColNo).ToString() = SY_GAKI.NmGakiOmit2 Then
                        clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "出欠の記録の入力方法が異なります。" & vbCrLf & _
                                    "入力方法を揃えて読み込んでください。")
                        Exit Sub
                    End If
                Next
            End If
            '月の確認
            For monthNo As Integer = intStartMonth To intEndmonth Step 1
                If xls.CellEx(1, intColNo) Is Nothing OrElse _
                    xls.CellEx(1, intColNo).ToString() <> MonthArr(monthNo - 1) Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "出欠の記録の月の範囲の設定が異なります。" & vbCrLf & _
                                "月の範囲を揃えて読み込んでください。")
                    Exit Sub
                End If
                intColNo = intColNo + 7
            Next
            ' The column after the last expected block must be empty or "備考". Another label there
            ' means the file holds more months than the current setting.
            If xls.CellEx(2, intColNo) IsNot Nothing AndAlso _
                    xls.CellEx(2, intColNo).ToString() <> chkItem(7) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "出欠の記録の月の範囲の設定が異なります。" & vbCrLf & _
                                "月の範囲を揃えて読み込んでください。")
                Exit Sub
            End If
            'メインとなる学期の確認
            Dim strGakiName As String = CType(xls.CellEx(1, intBikoColNo), String)
            If gakiInfo.NmGakiOmit2 <> strGakiName Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.汎用警告, "学期の設定が異なります。" & vbCrLf & "対象の学期のファイルを選択してください。")
                Exit Sub
            End If

            '行数取得
            Dim intMaxRow As Integer = 0
            ' Same end-of-data scan as in the per-term branch, but it covers every column up to
            ' the remarks column.
            For intRowNo As Integer = 3 To 999 Step 1
                Dim blnValueEmptyFlg = False
                For intColNoP As Integer = 1 To intBikoColNo Step 1
                    If xls.CellEx(intRowNo, intColNoP) IsNot Nothing AndAlso _
                        String.IsNullOrEmpty(xls.CellEx(intRowNo, intColNoP).ToString()) = False Then
                        blnValueEmptyFlg = True
                        Exit For
                    End If
                Next
                If blnValueEmptyFlg = False Then
                    intMaxRow = intRowNo - 1
                    Exit For
                End If
            Next

            'データ取得

            Dim jidoRenkeiKanri As New List(Of String)
            For intRowNo As Integer = 3 To intMaxRow Step 1
                Dim jdBase As JD_BASE = _
                    CheckJidoRenkeiNo(intRowNo, "A", CType(xls.CellEx(intRowNo, 1), String), jidoRenkeiKanri, errMsg)
                If jdBase Is Nothing Then
                    'チェックエラー
                    Continue For
                End If

                CheckGakunen(intRowNo, "B", CType(xls.CellEx(intRowNo, 2), String), errMsg)
                CheckKumi(intRowNo, "C", CType(xls.CellEx(intRowNo, 3), String), errMsg)
                If xls.CellEx(intRowNo, 6) <> G_Nendo Then
                    errMsg.Add(New Object() {"", intRowNo, "F", "入力年度が間違っています。"})
                End If
                If xls.CellEx(intRowNo, 7) <> strGakiName Then
                    errMsg.Add(New Object() {"", intRowNo, "G", "学期が間違っています。"})
                End If
                ' Reset for each row so that month blocks are read from the same columns the
                ' headers were checked at.
                intColNo = 8
                For monthNo As Integer = intStartMonth To intEndmonth Step 1
                    Dim SJ As New ComClass.JD_SYUSSEKI_M
                    SJ.JidoId = jdBase.JidoId
                    SJ.Gaki = G_Gaki
                    SJ.Month = monthNo
                    ' ExlC1toA gives the column reference stored in the error entry. Each field is
                    ' checked and stored separately, so one row can produce several errors.
                    SJ.Jnichi = CheckValue(intRowNo, ExlC1toA(intColNo), _
                                            CType(xls.CellEx(intRowNo, intColNo), String), _
                                            errMsg)
                    SJ.Kibiki = CheckValue(intRowNo, ExlC1toA(intColNo + 1), _
                                            CType(xls.CellEx(intRowNo, intColNo + 1), String), _
                                            errMsg)
                    SJ.Teishi = CheckValue(intRowNo, ExlC1toA(intColNo + 2), _
                                            CType(xls.CellEx(intRowNo, intColNo + 2), String), _
                                            errMsg)
                    SJ.Byouki = CheckValue(intRowNo, ExlC1toA(intColNo + 3), _
                                            CType(xls.CellEx(intRowNo, intColNo + 3), String), _
                                            errMsg)
                    SJ.Jiko = CheckValue(intRowNo, ExlC1toA(intColNo + 4), _
                                            CType(xls.CellEx(intRowNo, intColNo + 4), String), _
                                            errMsg)
                    SJ.Chikoku = CheckValue(intRowNo, ExlC1toA(intColNo + 5), _
                                            CType(xls.CellEx(intRowNo, intColNo + 5), String), _
                                            errMsg)
                    SJ.Soutai = CheckValue(intRowNo, ExlC1toA(intColNo + 6), _
                                            CType(xls.CellEx(intRowNo, intColNo + 6), String), _
                                            errMsg)
                    jd_syussekiML.Add(SJ)
                    intColNo = intColNo + 7
                Next
                Dim JDInfo As New ComClass.JD_INFO
                JDInfo.JidoId = jdBase.JidoId
                JDInfo.Gaki = G_Gaki
                JDInfo.AddFlg = 1
                JDInfo.Biko = CType(xls.CellEx(intRowNo, intBikoColNo), String)
                lstJdInfo.Add(JDInfo)
            Next
        End If
        Finally
        ' The book is closed without further action on every path out of the Try, including the
        ' early Exit Sub returns.
        xls.CloseBook(False)
        End Try
        xls = Nothing


        ' All-or-nothing: any error shows the list and stores nothing. Otherwise every queued
        ' record is applied through SetData.
        If errMsg.Count > 0 Then
            Using frmErrMsg As New F_ErrorList
                frmErrMsg.P_Error = errMsg
                frmErrMsg.P_起動モード = F_ErrorList.Enum起動モード.データ読み込みエラー
                frmErrMsg.ShowDialog(Me)
            End Using
        Else
            ' Only the list built by the matching branch holds data. The other list is empty for
            ' this setting.
            If TC_FNC.Syuseki = 0 Then
                For Each JD_syusseki As ComClass.JD_SYUSSEKI_S In jd_syussekiSL
                    C_CL.L_JD_SYUSSEKI_S.SetData(JD_syusseki)
                Next
            Else
                For Each JD_syusseki As ComClass.JD_SYUSSEKI_M In jd_syussekiML
                    C_CL.L_JD_SYUSSEKI_M.SetData(JD_syusseki)
                Next
            End If
            For Each jdInfoItem As ComClass.JD_INFO In lstJdInfo
                C_CL.L_JD_INFO.SetData(jdInfoItem)
            Next

            ' P_Read becomes True only after a successful store. Header failures and row errors
            ' leave it False.
            P_Read = True
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.読み込み完了)
        End If
        End Using
    End Sub

    ''' <summary>
    ''' 生徒管理コードのチェック
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="strCol"></param>
    ''' <param name="strValue"></param>
    ''' <param name="lstKanri"></param>
    ''' <param name="lstError"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckJidoRenkeiNo(ByVal intRow As Integer, _
    ByVal strCol As String, _
    ByVal strValue As String, _
    ByVal lstKanri As List(Of String), _
    ByVal lstError As List(Of Object())) As ComClass.JD_BASE

        '必須チェック
        If String.IsNullOrEmpty(strValue) = True Then
            ' Three checks in order: empty, unknown code, repeated code. The repeat check comes
            ' after the lookup, so unknown codes are never added to lstKanri. When a code appears
            ' on rows 5 and 9, row 5 is accepted and row 9 gets the duplicate error.
            lstError.Add(New Object() {"", intRow, strCol, "生徒管理コードが設定されていません。"})
            Return Nothing
        End If
        Dim jdBase As ComClass.JD_BASE = C_CL.L_JD_BASE.FindByRenkeiNo(strValue)
        If jdBase Is Nothing Then
            lstError.Add(New Object() {"", intRow, strCol, "生徒管理コードに一致する児童がいません。"})
            Return Nothing
        End If

        If lstKanri.Contains(strValue) Then
            lstError.Add(New Object() {"", intRow, strCol, "生徒管理コードが重複しています。"})
            Return Nothing
        Else
            lstKanri.Add(strValue)
        End If

        Return jdBase
    End Function

    ''' <summary>
    ''' 学年のチェック
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="strCol"></param>
    ''' <param name="strValue"></param>
    ''' <param name="lstError"></param>
    ''' <remarks></remarks>
    Private Sub CheckGakunen(ByVal intRow As Integer, _
        ByVal strCol As String, _
        ByVal strValue As String, _
        ByVal lstError As List(Of Object()))

        '学年
        If strValue <> C_CL.D_CL_INFO.Nen.ToString() & "年" Then
            lstError.Add(New Object() {"", intRow, strCol, "学年が間違っています。"})
        End If
    End Sub

    Private Sub CheckKumi(ByVal intRow As Integer, _
        ByVal strCol As String, _
        ByVal strValue As String, _
        ByVal lstError As List(Of Object()))
        '組
        If strValue <> C_CL.D_CL_INFO.Kumi & "組" Then
            ' The expected text is Kumi followed by "組". For example, Kumi 2 expects "2組".
            lstError.Add(New Object() {"", intRow, strCol, "組が間違っています。"})
        End If
    End Sub

    ''' <summary>
    ''' 計算用入力項目のチェック
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="strCol"></param>
    ''' <param name="strValue"></param>
    ''' <param name="lstError"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckValue(ByVal intRow As Integer, _
        ByVal strCol As String, _
        ByVal strValue As String, _
        ByVal lstError As List(Of Object())) As Integer

        ' Starts at 0 so that an empty cell returns 0 with no error.
        Dim intValue As Integer = 0
        Dim blnError As Boolean = True

        If String.IsNullOrEmpty(strValue) = False Then
            ' Only whole numbers from 0 to 999 pass. For example, "12" gives 12, "" gives 0, and
            ' "1.5" or "abc" gives an error and 0. "1000" and "-1" give an error but return the
            ' parsed value.
            If Integer.TryParse(strValue, intValue) = True Then
                If intValue >= 0 AndAlso intValue <= 999 Then
                    blnError = False
                End If
            End If
        Else
            blnError = False
        End If

        If blnError = True Then
            lstError.Add(New Object() {"", intRow, strCol, "0以上999以下の整数を入力してください。"})
        End If

        Return intValue
    End Function

End Class
