' Partial-class helpers for a roster form that edits pupils in a spreadsheet grid. Row helpers
' swap or shift seven per-pupil columns, including the JidoInfo held in the number cell's Tag, so
' they stay together. IME calls read the reading of confirmed input. Radio buttons pick which
' roster data `_MB` loads and lists. CSV import checks the header, then validates the data rows
' matching the selected year, grade and class into an accepted table and an error table. Database
' lookups share the `_CN` connection field, so ConnectMDB must come before FillMDB, with
' DisConnectMDB last.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports ComShare
Imports ComShare.GL
Imports ComShare.MS
Imports ComDB
Imports ComClass.CL
Imports ComClass.CL.UpdMeisai

Partial Public Class F_CLASS_JIDO
    Inherits ComControl.ComHimaFormC

#Region "メンバー関数"
#Region "IMEの変換を変える関数"
    ''' <summary>
    ''' Exchanges two rows in the seven roster columns (number, name, reading, sex, transfer flag,
    ''' pupil ID, and the JidoInfo Tag on the number cell); all other columns stay where they are.
    ''' Both rows are read into locals before anything is written, because writing row 1 first would
    ''' overwrite the values row 2 needs. The transfer flag is copied by Value and the other columns
    ''' by Text.
    ''' </summary>
    Private Sub ChangeMeiboNo(ByVal intRow1 As Integer, ByVal intRow2 As Integer)
        Dim dto As String = FpSpread1_Sheet1.Cells(intRow1, COL_SyusekiNo).Text
        Dim dto1 As JidoInfo = CType(FpSpread1_Sheet1.Cells(intRow1, COL_SyusekiNo).Tag, JidoInfo)
        Dim name As String = FpSpread1_Sheet1.Cells(intRow1, COL_Name).Text
        Dim fname As String = FpSpread1_Sheet1.Cells(intRow1, COL_FName).Text
        Dim sex As String = FpSpread1_Sheet1.Cells(intRow1, COL_Sex).Text
        Dim teni As String = FpSpread1_Sheet1.Cells(intRow1, COL_TenFlg).Value
        Dim id As String = FpSpread1_Sheet1.Cells(intRow1, COL_JidoId).Text


        Dim dto_2 As String = FpSpread1_Sheet1.Cells(intRow2, COL_SyusekiNo).Text
        Dim dto2 As JidoInfo = CType(FpSpread1_Sheet1.Cells(intRow2, COL_SyusekiNo).Tag, JidoInfo)
        Dim name_2 As String = FpSpread1_Sheet1.Cells(intRow2, COL_Name).Text
        Dim fname_2 As String = FpSpread1_Sheet1.Cells(intRow2, COL_FName).Text
        Dim sex_2 As String = FpSpread1_Sheet1.Cells(intRow2, COL_Sex).Text
        Dim teni_2 As String = FpSpread1_Sheet1.Cells(intRow2, COL_TenFlg).Value
        Dim id_2 As String = FpSpread1_Sheet1.Cells(intRow2, COL_JidoId).Text

        FpSpread1_Sheet1.Cells(intRow1, COL_SyusekiNo).Value = dto_2
        FpSpread1_Sheet1.Cells(intRow1, COL_SyusekiNo).Tag = dto2
        FpSpread1_Sheet1.Cells(intRow1, COL_Name).Value = name_2
        FpSpread1_Sheet1.Cells(intRow1, COL_FName).Value = fname_2
        FpSpread1_Sheet1.Cells(intRow1, COL_Sex).Value = sex_2
        FpSpread1_Sheet1.Cells(intRow1, COL_TenFlg).Value = teni_2
        FpSpread1_Sheet1.Cells(intRow1, COL_JidoId).Value = id_2

        FpSpread1_Sheet1.Cells(intRow2, COL_SyusekiNo).Value = dto
        FpSpread1_Sheet1.Cells(intRow2, COL_SyusekiNo).Tag = dto1
        FpSpread1_Sheet1.Cells(intRow2, COL_Name).Value = name
        FpSpread1_Sheet1.Cells(intRow2, COL_FName).Value = fname
        FpSpread1_Sheet1.Cells(intRow2, COL_Sex).Value = sex
        FpSpread1_Sheet1.Cells(intRow2, COL_TenFlg).Value = teni
        FpSpread1_Sheet1.Cells(intRow2, COL_JidoId).Value = id
    End Sub

    ''' <summary>
    ''' Moves one row to a new position and shifts the rows in between by one. For example, dragging
    ''' row 2 to row 5 copies rows 3, 4 and 5 up into rows 2, 3 and 4, then writes the saved row 2
    ''' into row 5. Equal rows return at once, so nothing is rewritten.
    ''' </summary>
    Private Sub DragDropMeiboNo(ByVal dragRow As Integer, ByVal dropRow As Integer)

        If dragRow = dropRow Then
            Exit Sub
        End If

        ' The dragged row is saved first because the shift loops below overwrite it before the
        ' drop row is filled.
        Dim dto As String = FpSpread1_Sheet1.Cells(dragRow, COL_SyusekiNo).Text
        Dim dto_tag As JidoInfo = CType(FpSpread1_Sheet1.Cells(dragRow, COL_SyusekiNo).Tag, JidoInfo)
        Dim name As String = FpSpread1_Sheet1.Cells(dragRow, COL_Name).Text
        Dim fname As String = FpSpread1_Sheet1.Cells(dragRow, COL_FName).Text
        Dim sex As String = FpSpread1_Sheet1.Cells(dragRow, COL_Sex).Text
        Dim teni As String = FpSpread1_Sheet1.Cells(dragRow, COL_TenFlg).Value
        Dim id As String = FpSpread1_Sheet1.Cells(dragRow, COL_JidoId).Text

        ' Dragging downward copies each row up one place, working from the top, so every source
        ' row is read before it is overwritten.
        If dragRow < dropRow Then
            For i As Integer = dragRow + 1 To dropRow
                FpSpread1_Sheet1.Cells(i - 1, COL_SyusekiNo).Value = FpSpread1_Sheet1.Cells(i, COL_SyusekiNo).Text
                FpSpread1_Sheet1.Cells(i - 1, COL_SyusekiNo).Tag = FpSpread1_Sheet1.Cells(i, COL_SyusekiNo).Tag
                FpSpread1_Sheet1.Cells(i - 1, COL_Name).Value = FpSpread1_Sheet1.Cells(i, COL_Name).Text
                FpSpread1_Sheet1.Cells(i - 1, COL_FName).Value = FpSpread1_Sheet1.Cells(i, COL_FName).Text
                FpSpread1_Sheet1.Cells(i - 1, COL_Sex).Value = FpSpread1_Sheet1.Cells(i, COL_Sex).Text
                FpSpread1_Sheet1.Cells(i - 1, COL_TenFlg).Value = FpSpread1_Sheet1.Cells(i, COL_TenFlg).Value
                FpSpread1_Sheet1.Cells(i - 1, COL_JidoId).Value = FpSpread1_Sheet1.Cells(i, COL_JidoId).Text
            Next
        Else
            ' Dragging upward runs backwards: dragging 5 to 2 copies 4 to 5, then 3 to 4, then 2
            ' to 3. Going forwards would spread row 2 over the whole range.
            For i As Integer = dragRow - 1 To dropRow Step -1
                FpSpread1_Sheet1.Cells(i + 1, COL_SyusekiNo).Value = FpSpread1_Sheet1.Cells(i, COL_SyusekiNo).Text
                FpSpread1_Sheet1.Cells(i + 1, COL_SyusekiNo).Tag = FpSpread1_Sheet1.Cells(i, COL_SyusekiNo).Tag
                FpSpread1_Sheet1.Cells(i + 1, COL_Name).Value = FpSpread1_Sheet1.Cells(i, COL_Name).Text
                FpSpread1_Sheet1.Cells(i + 1, COL_FName).Value = FpSpread1_Sheet1.Cells(i, COL_FName).Text
                FpSpread1_Sheet1.Cells(i + 1, COL_Sex).Value = FpSpread1_Sheet1.Cells(i, COL_Sex).Text
                FpSpread1_Sheet1.Cells(i + 1, COL_TenFlg).Value = FpSpread1_Sheet1.Cells(i, COL_TenFlg).Value
                FpSpread1_Sheet1.Cells(i + 1, COL_JidoId).Value = FpSpread1_Sheet1.Cells(i, COL_JidoId).Text
            Next
        End If

        FpSpread1_Sheet1.Cells(dropRow, COL_SyusekiNo).Value = dto
        FpSpread1_Sheet1.Cells(dropRow, COL_SyusekiNo).Tag = dto_tag
        FpSpread1_Sheet1.Cells(dropRow, COL_Name).Value = name
        FpSpread1_Sheet1.Cells(dropRow, COL_FName).Value = fname
        FpSpread1_Sheet1.Cells(dropRow, COL_Sex).Value = sex
        FpSpread1_Sheet1.Cells(dropRow, COL_TenFlg).Value = teni
        FpSpread1_Sheet1.Cells(dropRow, COL_JidoId).Value = id

    End Sub

    ''' <summary>
    ''' Imm32 entry points for reading the text the IME has just committed on a control. The context
    ''' obtained from ImmGetContext must be released with ImmReleaseContext on the same window
    ''' handle.
    ''' </summary>
    Private Declare Function ImmGetContext Lib "Imm32.dll" (ByVal hWnd As Integer) As Integer
    Private Declare Function ImmReleaseContext Lib "Imm32.dll" (ByVal hWnd As Integer, ByVal hIMC As Integer) As Integer
    Private Declare Function ImmGetCompositionString Lib "Imm32.dll" _
            (ByVal hIMC As Integer, _
                ByVal dwIndex As Integer, _
                ByRef lpBuf As Byte, _
                ByVal dwBufLen As Integer) As Integer

    ' ************************************************************
    ' ImmGetCompositionStringの取得オプション
    ' ************************************************************
    Const GCS_RESULTREADSTR = &H200 '  文字列の読みの文字列を取得する
    Const GCS_RESULTSTR = &H800 ' 確定文字列の文字列情報を取得する

    ''' <summary>
    ''' Reads the reading of the IME's confirmed result on the given cell editor and returns it as
    ''' full-width hiragana. If the IME has no result reading, the function returns an empty string.
    ''' The confirmed text itself is read into strEN, but only the reading is returned.
    ''' </summary>
    Private Function GetFName(ByVal Cell As System.Windows.Forms.Control) As String
        Dim lngContext As Integer
        Dim lngNameLen As Integer
        Dim btName() As Byte
        btName = Nothing
        lngContext = 0
        lngNameLen = 0

        Dim strEN As String = String.Empty
        Dim strNotEN As String = String.Empty

        lngContext = ImmGetContext(Cell.Handle.ToInt32)
        ' With a zero buffer length, the call returns the byte size of the result. That size then
        ' sizes the array for the second call, which copies the bytes.
        lngNameLen = ImmGetCompositionString(lngContext, GCS_RESULTSTR, 0, 0)
        If lngNameLen > 0 Then
            ReDim btName(lngNameLen - 1)
            Call ImmGetCompositionString(lngContext, GCS_RESULTSTR, btName(0), lngNameLen)
            ' The returned bytes are decoded with the system's default ANSI code page.
            strEN = System.Text.Encoding.Default.GetString(btName)
        End If
        lngNameLen = ImmGetCompositionString(lngContext, GCS_RESULTREADSTR, 0, 0)
        If lngNameLen > 0 Then
            ReDim btName(lngNameLen - 1)
            Call ImmGetCompositionString(lngContext, GCS_RESULTREADSTR, btName(0), lngNameLen)
            strNotEN = System.Text.Encoding.Default.GetString(btName)

            ' Converting to wide and then to hiragana turns a half-width katakana reading into
            ' full-width hiragana.
            strNotEN = StrConv(strNotEN, VbStrConv.Wide)
            strNotEN = StrConv(strNotEN, VbStrConv.Hiragana)
        End If

        Call ImmReleaseContext(Cell.Handle.ToInt32, lngContext)

        Return strNotEN

    End Function

    '性別をセットする関数
    Private Sub SetSexName(ByVal intRow As Integer, ByVal intCol As Integer)
        Dim strSexName As String = String.Empty
        Dim strValue As String = FpSpread1_Sheet1.Cells(intRow, intCol).Text

        If strValue = clsUtil.GetSexName(CS.InputCharTypeExtend.ToID(CS.clsCst.性別.男)) Then
            strSexName = clsUtil.GetSexName(CS.InputCharTypeExtend.ToID(CS.clsCst.性別.女))

        ElseIf strValue = clsUtil.GetSexName(CS.InputCharTypeExtend.ToID(CS.clsCst.性別.女)) Then
            strSexName = clsUtil.GetSexName(CS.InputCharTypeExtend.ToID(CS.clsCst.性別.男))

        Else
            strSexName = clsUtil.GetSexName(CS.InputCharTypeExtend.ToID(CS.clsCst.性別.男))
        End If

        FpSpread1_Sheet1.Cells(intRow, intCol).Value = strSexName
    End Sub
    ''' <summary>
    ''' Fills cmbMeibo with the class, grade or whole-school list from `_MB`. When rdbZen is not
    ''' checked and the year radio selected does not match the year `_MB` currently holds, the combo
    ''' is emptied instead and nothing is listed. Once past that check, the method sets
    ''' `_MB.CurrentDataType` from the radios before calling SetComboBox.
    ''' </summary>
    Private Sub SetMeiboCombo()
        If rdbZen.Checked = False Then
            '今年度にチェックがあり名簿マスターに画面の年度データがない場合はコンボをクリア
            If rdbNendoNow.Checked AndAlso _MB.CurrentDataType <> MeiboCreatror.LoadDataType.今年度 Then
                Me.cmbMeibo.Items.Clear()
                Exit Sub

                '前年度にチェックがあり名簿マスターに画面の年度データがない場合はコンボをクリア
            ElseIf rdbNendoZen.Checked AndAlso _MB.CurrentDataType <> MeiboCreatror.LoadDataType.前年度 Then
                Me.cmbMeibo.Items.Clear()
                Exit Sub

            End If
        End If

        '名簿選択コンボセット
        Dim ClassType As MeiboCreatror.ClassListType
        If rdbClass.Checked = True Then
            ClassType = MeiboCreatror.ClassListType.クラス
            Select Case True
                Case rdbNendoNow.Checked
                    _MB.CurrentDataType = MeiboCreatror.LoadDataType.今年度
                Case rdbNendoZen.Checked
                    _MB.CurrentDataType = MeiboCreatror.LoadDataType.前年度
            End Select
        ElseIf rdbGaku.Checked = True Then
            ClassType = MeiboCreatror.ClassListType.学年
            Select Case True
                Case rdbNendoNow.Checked
                    _MB.CurrentDataType = MeiboCreatror.LoadDataType.今年度
                Case rdbNendoZen.Checked
                    _MB.CurrentDataType = MeiboCreatror.LoadDataType.前年度
            End Select
        Else
            ' When neither the class nor the grade radio is checked, the whole-school list is used
            ' and the year radios are ignored.
            ClassType = MeiboCreatror.ClassListType.全校管理
            _MB.CurrentDataType = MeiboCreatror.LoadDataType.全校管理
        End If
        _MB.SetComboBox(cmbMeibo, ClassType)

    End Sub

    ''' <summary>
    ''' Loads roster data from the current-year or previous-year database path, depending on
    ''' rdbNendoNow. For teachers of the general category, it enables the reference button only when
    ''' the previous year is selected. SetMeiboCombo runs last, so its year check reads
    ''' `_MB.CurrentDataType` after the load call.
    ''' </summary>
    Private Sub ControlNowZen()
        '今、前年度切替時処理
        If rdbNendoNow.Checked = True Then
            _MB.SelectMeibo(Me, False, _NowDBPass, MeiboCreatror.LoadDataType.今年度)
        Else
            _MB.SelectMeibo(Me, False, _ZenDBPass, MeiboCreatror.LoadDataType.前年度)
        End If

        '先生区分が一般の場合、今年度では参照ボタン使用不可
        If DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.一般) Then
            btnSansyo.Enabled = Not rdbNendoNow.Checked
        End If

        '名簿コンボセット
        SetMeiboCombo()
    End Sub

    ''' <summary>
    ''' Returns the optional-apply check box that belongs to the current mode: chkNiniHanei1 when
    ''' `_UpdMode` is False, otherwise chkNiniHanei2.
    ''' </summary>
    Private Function GetNiniHanei() As Boolean
        If _UpdMode = False Then
            Return chkNiniHanei1.Checked
        End If

        Return chkNiniHanei2.Checked

    End Function
#End Region

#Region " クラスをセットするクラス（任意反映でクラス内ソートを行うため）"
    ''' <summary> クラスをセットするクラス（ソートするため）</summary>
    Private Function SetClassSort() As List(Of ClassSort)

        Dim retList As New List(Of ClassSort)

        Dim target As ComClass.CL_INFO
        For Each classId As String In DIC_C_CL.Keys
            If DIC_C_CL(classId).DelFlg <> 1 Then
                ' The class record is looked up again by its own key, and its ClassId, Nen and
                ' Kumi are copied into the sort entry.
                target = DIC_C_CL(classId).L_CL_INFO.FindData(classId)

                Dim list As New ClassSort
                list.ClassId = target.ClassId
                list.Nen = target.Nen
                list.Kumi = target.Kumi

                retList.Add(list)
            End If
        Next

        '表示でソートしなおす
        retList.Sort(AddressOf Sort)

        Return retList

    End Function

    ''' <summary> ソート用関数</summary>
    Private Function Sort(ByVal a As ClassSort, ByVal b As ClassSort) As Integer

        '年順
        If a.Nen < b.Nen Then
            Return -1
        ElseIf a.Nen > b.Nen Then
            Return 1
        Else
            If a.Kumi < b.Kumi Then
                Return -1
            ElseIf a.Kumi > b.Kumi Then
                Return 1
            Else
                Return 0
            End If
        End If

    End Function


#End Region

#Region "CSV取込チェック関数"
    ''' <summary>ヘッダーチェック処理</summary>
    Private Function CheckCsvHeader(ByVal strReadPath As String) As Boolean
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("UTF-8") '文字コード
        Dim sr As StreamReader = New StreamReader(strReadPath, enc)                 '読み込むファイルを開く
        Try
            Dim strRecord As String = sr.ReadLine()
            ' The line is split on every comma with no quote handling, so a quoted header
            ' containing a comma would add to the field count.
            Dim strCsvRecord As Object = Split(strRecord, ",")

            '項目数が一致しているか
            If strCsvRecord.Length <> CsvHeader.Length Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.CSV項目数エラー, CsvHeader.Length.ToString)
                Return False
            End If

            '項目名が異なっていないか
            Dim intCnt As Integer = 0
            Dim strRecordVal As String

            For intCnt = 0 To CsvHeader.Length - 1
                strRecordVal = Replace(strCsvRecord(intCnt).ToString, """", "")

                If Not strRecordVal = CsvHeader(intCnt).ToString Then
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.CSV項目名エラー, CsvHeader(intCnt), strRecordVal)
                    Return False
                End If
            Next

        Finally
            sr.Close()
            sr.Dispose()

        End Try

        Return True

    End Function

    ''' <summary>明細チェック処理</summary>
    Private Function CheckCsvMeisai(ByVal strReadPath As String) As DataTable()
        Dim tfp As TextFieldParser
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("UTF-8") '文字コード

        Dim aryDt As DataTable() = Nothing  '戻り値

        '読み込むファイルを開く
        tfp = New TextFieldParser(strReadPath, enc)
        Try
        aryDt = CreateCsvDataTable()
        tfp.TrimWhiteSpace = False
        tfp.Delimiters = New String() {","}

        '1行目をデータから除外
        Dim tfpLine() As String = tfp.ReadFields()

        Dim blnErr As Boolean = False       'エラーフラグ
        'データの終端まで処理を繰り返し
        While Not tfp.EndOfData
            Dim intCol As Integer
            Dim strErrMsg As String

            '行の読み込み
            tfpLine = tfp.ReadFields()

            '年度、年、組が現入力のデータと同じであればチェック処理を行う
            If tfpLine(0).ToString = clsGlobal.G_Nendo.ToString AndAlso
                tfpLine(1).ToString = cmbNenEx.SelectedValue.ToString AndAlso
                StrConv(tfpLine(2).ToString, VbStrConv.Wide) = StrConv(cmbKumiEx.Text.ToString, VbStrConv.Wide) Then

                '項目分チェック処理を実行
                For intCol = 0 To tfpLine.Length - 1
                    strErrMsg = String.Empty
                    Select Case intCol
                        ' Columns 0 to 4 are always checked, so the empty-value rules in
                        ' CheckCsvData apply to them. Column 33 is never checked. Every other
                        ' column is checked only when it is non-empty, since a length of 0
                        ' converts to False.
                        Case 0, 1, 2, 3, 4
                            strErrMsg = CheckCsvData(tfpLine(intCol).ToString, intCol)
                        Case 33
                        Case Else
                            If tfpLine(intCol).ToString.Length Then
                                strErrMsg = CheckCsvData(tfpLine(intCol).ToString, intCol)
                            End If
                    End Select

                    'エラーライン出力
                    If Not String.IsNullOrEmpty(strErrMsg) Then
                        ' One error row is written per failing field, each labelled with the name
                        ' from column 4, so a line with three bad fields produces three entries.
                        Dim drEr As DataRow = aryDt(1).NewRow
                        drEr.Item("氏名") = tfpLine(4).ToString
                        drEr.Item("エラー") = strErrMsg
                        aryDt(1).Rows.Add(drEr)
                        blnErr = True

                    Else
                        If Not String.IsNullOrEmpty(tfpLine(intCol)) Then

                            '数字で保持する1桁、2桁、3桁が0埋めで結合するため弾く
                            If intCol = 7 OrElse intCol = 8 OrElse intCol = 9 OrElse intCol = 10 OrElse intCol = 11 OrElse intCol = 12 OrElse (intCol = 33 AndAlso Integer.TryParse(tfpLine(intCol), Nothing)) Then
                                tfpLine(intCol) = CInt(tfpLine(intCol)).ToString
                            End If

                        Else
                            ' Empty fields become Nothing before the row is built, so an empty
                            ' string is not put into the typed Integer columns of table 0.
                            tfpLine(intCol) = Nothing
                        End If

                    End If

                Next

                'エラーがない場合、データテーブルへ追加
                If Not blnErr Then
                    Dim dr As DataRow = aryDt(0).NewRow
                    ' ItemArray fills columns by position, so the CSV field order must match the
                    ' column order built from CsvHeader.
                    dr.ItemArray = tfpLine
                    aryDt(0).Rows.Add(dr)
                End If

            End If

        End While

        Finally
        'オブジェクト開放
        tfp.Close()
        tfp.Dispose()
        End Try

        Return aryDt

    End Function

    ''' <summary>明細データチェック</summary>
    Private Function CheckCsvData(ByVal strChkVal As String, ByVal intCsvNo As Integer) As String

        Dim intMaxLen As Integer = 0
        Dim strErrMsg As String = String.Empty

        Select Case intCsvNo
            Case 6                                      '性別
                intMaxLen = 1
            Case 1, 3, 8, 9, 11, 12
                intMaxLen = 2
            Case 0, 7, 10
                intMaxLen = 4
            Case 15                                     '郵便番号
                intMaxLen = 8
            Case 2, 14, 23, 25, 27, 29, 31
                intMaxLen = intMaxLen10
            Case 17, 18, 19, 20, 21
                intMaxLen = intMaxLen20
            Case 4, 13, 22, 24, 26, 28, 30
                intMaxLen = intMaxLen40
            Case 5
                intMaxLen = intMaxLen48
            Case 16, 32
                intMaxLen = intMaxLen100
        End Select

        Select Case intCsvNo
            Case 0                                      '年度
                ' The year must be exactly four digits after parsing. CheckCsvNumeric returns True
                ' for empty input, so emptiness is tested separately here.
                If strChkVal = "" OrElse CheckCsvNumeric(strChkVal, 1, intMaxLen) = False Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は整数" & StrConv(intMaxLen.ToString(), VbStrConv.Wide).ToString & "桁で入力して下さい。"
                End If

            Case 1                                      '年
                If strChkVal = "" OrElse CheckCsvNumeric(strChkVal, 2, intMaxLen) = False Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は整数" & StrConv(intMaxLen.ToString(), VbStrConv.Wide).ToString & "桁で入力して下さい。"
                End If

            Case 3                                      '番号
                ' The number is checked for length first and then for the range 1 to 45. CInt runs
                ' only after the numeric check has passed.
                If strChkVal = "" OrElse CheckCsvNumeric(strChkVal, 4, intMaxLen) = False Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は整数" & StrConv(intMaxLen.ToString(), VbStrConv.Wide).ToString & "桁で入力して下さい。"
                ElseIf CInt(strChkVal) < 1 OrElse CInt(strChkVal) > 45 Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は1～45で入力してください。"
                End If
            Case 2                                      '組
                If strChkVal = "" OrElse strChkVal.Length > intMaxLen Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は" & StrConv(intMaxLen.ToString(), VbStrConv.Wide).ToString & "文字以内で入力して下さい。"
                End If
            Case 6                                      '性別
                ' Sex accepts only 男 or 女, or an empty value.
                If strChkVal <> "" AndAlso strChkVal.ToString <> "男" AndAlso strChkVal.ToString <> "女" Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "には「男」もしくは「女」を入力して下さい。"
                End If

            Case 7, 10
                ' Columns 7 and 10 use the same exact-length rule as the year, so "2015" passes
                ' and "015" fails because it parses to 15.
                If CheckCsvNumeric(strChkVal, 1, intMaxLen) = False Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は整数" & StrConv(intMaxLen.ToString(), VbStrConv.Wide).ToString & "桁で入力して下さい。"
                End If

            Case 8, 11                                  '月
                ' Months allow up to two digits and must then fall between 1 and 12, so "03"
                ' passes and "13" fails.
                If CheckCsvNumeric(strChkVal, 2, intMaxLen) = False Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は整数" & StrConv(intMaxLen.ToString(), VbStrConv.Wide).ToString & "桁で入力して下さい。"
                ElseIf CInt(strChkVal) < 1 OrElse CInt(strChkVal) > 12 Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は1～12で入力してください。"
                End If

            Case 9, 12                                  '日
                If CheckCsvNumeric(strChkVal, 3, intMaxLen) = False Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は整数" & StrConv(intMaxLen.ToString(), VbStrConv.Wide).ToString & "桁で入力して下さい。"
                ElseIf CInt(strChkVal) < 1 OrElse CInt(strChkVal) > 31 Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は1～31で入力してください。"
                End If

            Case 15                                     '郵便番号
                ' The postal code must be three digits, a hyphen and four digits, for example
                ' 123-4567.
                If strChkVal <> "" AndAlso System.Text.RegularExpressions.Regex.IsMatch(strChkVal.ToString, "^\d{3}-\d{4}$",
                    System.Text.RegularExpressions.RegexOptions.ExplicitCapture) = False Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は999-9999の形式で入力してください。"
                End If

            Case 4, 5, 13, 22, 24, 26, 28, 30
                ' These text columns are limited by LenB byte length. The message gives half the
                ' limit as the full-width character count, so a limit of N bytes is shown as N/2
                ' full-width or N half-width characters.
                If clsUtil.LenB(strChkVal) > intMaxLen Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は全角" & StrConv((intMaxLen / 2).ToString(), VbStrConv.Wide).ToString & "文字、または半角" & StrConv(intMaxLen.ToString(), VbStrConv.Wide).ToString & "文字以内で入力して下さい。"
                End If

            Case Else
                ' The remaining columns count characters, not bytes. Column 6 has a limit of 1 but
                ' is handled by its own case above.
                If strChkVal.Length > intMaxLen Then
                    strErrMsg = CsvHeader(intCsvNo).ToString & "は" & StrConv(intMaxLen.ToString(), VbStrConv.Wide).ToString & "文字以内で入力して下さい。"
                End If

        End Select

        Return strErrMsg

    End Function

    ''' <summary>数値の型、桁数チェック</summary>
    Private Function CheckCsvNumeric(ByVal strValue As String, ByVal intKbn As Integer, ByVal intMaxLen As Integer) As Boolean
        Dim intCheckVal As Integer

        If String.IsNullOrEmpty(strValue) Then
            Return True
        ElseIf Not Integer.TryParse(strValue, intCheckVal) Then
            Return False
        End If


        Select Case intKbn
            Case 1  ' 0埋め結合のため完全一致
                If Not intCheckVal.ToString.Length = intMaxLen Then
                    Return False
                End If

            Case Else
                If intCheckVal.ToString.Length > intMaxLen Then
                    Return False
                End If
        End Select

        Return True

    End Function

    ''' <summary>データセット作成</summary>
    ''' <returns>0:データセット用　1:エラー内容取得用</returns>
    Private Function CreateCsvDataTable() As DataTable()

        Dim intCol As Integer
        Dim aryDt(1) As DataTable

        aryDt(0) = New DataTable
        aryDt(1) = New DataTable

        '列を定義
        For intCol = 0 To CsvHeader.Length - 1
            Select Case intCol
                Case 2, 4, 5, 6, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33
                    aryDt(0).Columns.Add(CsvHeader(intCol).ToString, GetType(String))
                Case Else
                    aryDt(0).Columns.Add(CsvHeader(intCol).ToString, GetType(Integer))
            End Select
        Next intCol

        'エラー_内容取得用テーブル
        aryDt(1).Columns.Add("氏名", GetType(String))
        aryDt(1).Columns.Add("エラー", GetType(String))

        Return aryDt

    End Function

#End Region

#Region "CSV取込処理"
#Region "情報取得"
    'MDB接続
    Private _CN As OleDb.OleDbConnection = Nothing

    ''' <summary>
    ''' Opens the database file named by strDBName and returns the rows of strTableName that match
    ''' the current year, the selected grade and the class text. Any failure returns Nothing rather
    ''' than throwing. The connection is closed in Finally either way.
    ''' </summary>
    Private Function CheckExistData(ByVal strDBName As String, ByVal strTableName As String) As DataTable
        Dim dt As DataTable = Nothing

        Try
            ConnectMDB(strDBName)
            Dim sbSql As New System.Text.StringBuilder

            sbSql.AppendLine("SELECT * FROM " & strTableName)
            sbSql.AppendLine("WHERE intNendo  = ?")
            sbSql.AppendLine(" AND  bytNen    = ?")
            sbSql.AppendLine(" AND  strKumi   = ?;")

            ' OLE DB binds "?" markers by position, so the values must be passed in the same order
            ' as the WHERE clause: year, grade, class.
            dt = FillMDB(sbSql.ToString, CInt(clsGlobal.G_Nendo), CInt(cmbNenEx.SelectedValue), cmbKumiEx.Text)

        Catch ex As Exception
            dt = Nothing
        Finally
            DisConnectMDB()
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Opens a Jet 4.0 OLE DB connection to the given file and stores it in `_CN`, which FillMDB
    ''' and DisConnectMDB then use. Errors are rethrown to the caller.
    ''' </summary>
    Private Sub ConnectMDB(ByVal prmPath As String)

        Try
            Dim sConnect As String
            sConnect = "provider=microsoft.jet.oledb.4.0;"
            sConnect += "data source=" & prmPath & ";"
            sConnect += "persist security info=false;"
            sConnect += "jet oledb:database password=YOUR_DB_PASSWORD;"
            _CN = New OleDb.OleDbConnection(sConnect)

            _CN.Open()
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Runs a query on the already-open `_CN` and returns the result table, so ConnectMDB must be
    ''' called first. Each extra argument becomes one positional "?" parameter in order. The adapter
    ''' and command are disposed even when Fill throws.
    ''' </summary>
    Private Function FillMDB(ByVal sSql As String, ByVal ParamArray prmValues() As Object) As DataTable

        Dim cmd As OleDb.OleDbCommand = _CN.CreateCommand
        Dim da As OleDb.OleDbDataAdapter = Nothing

        Try

            cmd.CommandText = sSql
            For Each prmValue As Object In prmValues
                cmd.Parameters.AddWithValue("?", prmValue)
            Next
            da = New OleDb.OleDbDataAdapter(cmd)
            Dim ds As New DataTable

            da.Fill(ds)

            Return ds

        Catch ex As Exception
            Throw
        Finally
            If da IsNot Nothing Then
                da.Dispose()
            End If

            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Closes and disposes `_CN`, then clears the field, so a later call finds Nothing and does
    ''' nothing. CheckExistData relies on this in its Finally block even when opening the connection
    ''' failed.
    ''' </summary>
    Private Sub DisConnectMDB()
        Try
            If _CN IsNot Nothing Then
                _CN.Close()
                _CN.Dispose()
            End If

            _CN = Nothing
        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region
#End Region
#End Region

End Class
