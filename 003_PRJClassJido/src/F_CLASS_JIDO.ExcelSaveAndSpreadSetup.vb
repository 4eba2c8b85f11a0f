' Exports the classes' student rosters to an Excel workbook with one sheet per grade, and holds
' the save, combo, furigana-button and spread-setup routines of the F_CLASS_JIDO form. ProcExcel
' walks the classes from SetClassSort and finds each student in DIC_C_CL by roster number. It
' writes the rows through XlsCreator1, then draws borders and names each sheet when the grade
' changes and once more at the end. ProcExecute1 validates the input and refuses to save while any
' live class has no live student; otherwise it writes students, class links, teacher data and
' print defaults in one transaction. ProcExecute2 saves only the print defaults. The flag from
' GetNiniHanei decides, in both the workbook and the spread, whether the SyusekiNo column is kept,
' and _UpdMode decides whether the transfer column shows.
Option Explicit On

Imports ComClass
Imports ComShare
Imports ComShare.clsUtil
Imports ComControl.ComHimaFormB
Imports ComShare.DSP
Imports ComShare.MS
Imports ComControl.ComControl
Imports ComDB
Imports ComTeacher
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win


Partial Public Class F_CLASS_JIDO
    Inherits ComControl.ComHimaFormC

#Region "パブリック変数"
    ''' <summary>
    ''' Set to True only after ProcExecute1 commits its transaction; a rollback or an early return
    ''' leaves it unchanged.
    ''' </summary>
    Private _Result As Boolean          '更新結果

    ''' <summary>
    ''' Template name, used both as the plain default file name and as the suffix of the
    ''' teacher-prefixed name offered in the save dialog.
    ''' </summary>
    Private ReadOnly EXL_TMP_FILE As String

    Private ReadOnly COL_MeiboNo As Integer          '名簿順

    ''' <summary>
    ''' Data rows start one row below this title row, and the title row is the top of every border
    ''' range.
    ''' </summary>
    Private ReadOnly E_ROW_Title As Integer              'タイトル行
    ''' <summary>
    ''' Border ranges span E_COL_Nen to E_COL_TenFlg, so these two must stay the leftmost and
    ''' rightmost exported columns.
    ''' </summary>
    Private ReadOnly E_COL_Nen As Integer                '学年
    Private ReadOnly E_COL_Kumi As Integer               '組
    Private ReadOnly E_COL_MeiboNo As Integer            '出席番号
    Private ReadOnly E_COL_SyusekiNo As Integer          '番号
    Private ReadOnly E_COL_Name As Integer               '名前
    Private ReadOnly E_COL_FName As Integer              'ふりがな
    Private ReadOnly E_COL_Sex As Integer                '性別
    Private ReadOnly E_COL_TenFlg As Integer             '転出
#End Region

    ''' <summary>
    ''' Workbook writer shared by every step of ProcExcel; it is opened, written, trimmed and closed
    ''' within one call.
    ''' </summary>
    Private XlsCreator1 As ComControl.ComExcel

    Friend WithEvents btnFName As ComControl.ComHimaButton
    ''' <summary>
    ''' Attached to FpSpread1 by ResetSpread.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip

    ''' <summary>
    ''' Writes nothing unless a class is selected and the save dialog returns a path; all sheets are
    ''' filled from in-memory class data, not from the spread.
    ''' </summary>
    Private Sub ProcExcel()

        If (String.IsNullOrEmpty(_ClassId) = True) Then
            Exit Sub
        End If

        ' Read once so that the column deletion on every sheet follows the same flag.
        Dim IsNiniHanei As Boolean = GetNiniHanei()

        Dim strFULLPATH As String                   'エクセルブックのフルパス(v2003用)
        Dim strFULLPATH2 As String                  'エクセルブックのフルパス(v2007〜用)
        Dim strFULLPATH_DIALOG As String            'エクセルブックのフルパス(ダイアログ表示用)

        Dim ClassInfo As CL_INFO
        Dim strClassNm As String = String.Empty     'クラス名

        Dim intRow As Integer
        Dim intNen_Pre As Integer

        Dim objClassSort As ClassSort
        Dim strClassId As String
        Dim intSheet As Integer
        Dim intMeiboNo As Integer
        Dim objJidoData As JD_BASE
        Dim objJidoData2 As JD_BASE
        Dim intIdx As Integer

        ' With exactly one class the file name carries grade, class and teacher, for example Nen 3
        ' and Kumi 2 give "3年2組_" followed by the teacher name; otherwise only the teacher name is
        ' used.
        If DBGlobal.G_TC.L_TC_CLASS.LIST.Count = 1 Then
            strClassNm = DBGlobal.G_TC.L_TC_CLASS.LIST(0).Nen.ToString() & "年" & DBGlobal.G_TC.L_TC_CLASS.LIST(0).Kumi.ToString() & "組_" & DBGlobal.G_TC.D_TC_INFO.TeacherNm
        Else
            strClassNm = DBGlobal.G_TC.D_TC_INFO.TeacherNm
        End If

        strFULLPATH = EXL_TMP_FILE
        strFULLPATH2 = strClassNm & "先生_" & EXL_TMP_FILE
        ' An empty result skips the whole export.
        strFULLPATH_DIALOG = ComShare.clsUtil.ExcelSaveFileDialog(Me, strFULLPATH, strFULLPATH2)

        intRow = E_ROW_Title + 1

        'インスタンス生成
        If Not String.IsNullOrEmpty(strFULLPATH_DIALOG) Then

            XlsCreator1.OpenBook(strFULLPATH_DIALOG, String.Empty)

            ' intSheet counts the finished sheets, which is also the index of the sheet now being
            ' written.
            intSheet = 0
            intNen_Pre = -1
            ' A new sheet starts whenever a class's grade differs from the previous class's, so
            ' classes of one grade share a sheet as long as SetClassSort returns them next to each
            ' other.
            For Each objClassSort In SetClassSort()
                strClassId = objClassSort.ClassId

                ClassInfo = DIC_C_CL(strClassId).L_CL_INFO.FindData(strClassId)

                ' intNen_Pre holds the previous class's grade (Nen). -1 means
                ' no sheet has been started yet.
                If intNen_Pre <> ClassInfo.Nen Then
                    ' Closes the previous grade's sheet before switching; on the first class there
                    ' is nothing to close.
                    If intNen_Pre <> -1 Then
                        XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Nen, E_ROW_Title, E_COL_TenFlg)).Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                        XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Nen, E_ROW_Title, E_COL_TenFlg)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

                        ' intRow - 1 is the last written row; for example, with two students
                        ' written below title row R, intRow is R + 3 and the vertical lines run
                        ' from R to R + 2.
                        XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Nen, intRow - 1, E_COL_Nen)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                        XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Nen, intRow - 1, E_COL_Nen)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

                        XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Kumi, intRow - 1, E_COL_Kumi)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                        XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_MeiboNo, intRow - 1, E_COL_MeiboNo)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                        XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_SyusekiNo, intRow - 1, E_COL_SyusekiNo)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                        XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Name, intRow - 1, E_COL_Name)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                        XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_FName, intRow - 1, E_COL_FName)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                        XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Sex, intRow - 1, E_COL_Sex)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                        XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_TenFlg, intRow - 1, E_COL_TenFlg)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

                        ' Deleting the column comes after all borders and values are drawn, so the
                        ' E_COL indices used above still point at the right columns.
                        If IsNiniHanei = False Then
                            XlsCreator1.ColumnDelete(E_COL_SyusekiNo - 1, 1)
                        End If

                        ' The sheet is named after the grade just finished, for example "2年".
                        XlsCreator1.SheetName = intNen_Pre.ToString & "年"
                        intSheet = intSheet + 1

                    End If


                    XlsCreator1.SheetNo = intSheet

                    ' Each new sheet starts writing again just below its title row.
                    intRow = E_ROW_Title + 1

                End If

                ' Roster numbers are scanned from 1 to 45, so rows come out in roster order with
                ' gaps closed up; a student whose MeiboNo is above 45 is never exported.
                For intMeiboNo = 1 To 45

                    objJidoData = Nothing
                    DIC_C_CL(strClassId).L_JD_BASE.FindList(strClassId)

                    '名簿番号から児童データを探す
                    For Each objJidoData2 In DIC_C_CL(strClassId).L_JD_BASE.FindList(strClassId)
                        ' Deleted records are ignored, and when two live records share a roster
                        ' number only the first found is written.
                        If objJidoData2.DelFlg <> MasterDBDelFlg.DataDelete AndAlso _
                                objJidoData2.MeiboNo = intMeiboNo Then
                            objJidoData = objJidoData2
                            Exit For
                        End If
                    Next

                    If objJidoData Is Nothing Then
                        Continue For
                    End If

                    ' Year and class come from the class record, so every row of one class shows
                    ' the same values.
                    XlsCreator1.Cell(ExlR1C1ToA1(intRow, E_COL_Nen)).Value = ClassInfo.Nen.ToString()
                    XlsCreator1.Cell(ExlR1C1ToA1(intRow, E_COL_Kumi)).Value = ClassInfo.Kumi
                    XlsCreator1.Cell(ExlR1C1ToA1(intRow, E_COL_MeiboNo)).Value = clsUtil.gfncEmptyCnvInt(objJidoData.MeiboNo)
                    XlsCreator1.Cell(ExlR1C1ToA1(intRow, E_COL_SyusekiNo)).Value = clsUtil.gfncEmptyCnvInt(objJidoData.SyusekiNoSave)
                    XlsCreator1.Cell(ExlR1C1ToA1(intRow, E_COL_Name)).Value = objJidoData.Name
                    XlsCreator1.Cell(ExlR1C1ToA1(intRow, E_COL_FName)).Value = objJidoData.FName
                    XlsCreator1.Cell(ExlR1C1ToA1(intRow, E_COL_Sex)).Value = clsUtil.GetSexName(objJidoData.Sex)

                    ' Only a TenFlg of exactly 1 prints the transfer mark; any other value leaves
                    ' the cell blank.
                    If objJidoData.TenFlg = 1 Then
                        XlsCreator1.Cell(ExlR1C1ToA1(intRow, E_COL_TenFlg)).Value = "転出"
                    Else
                        XlsCreator1.Cell(ExlR1C1ToA1(intRow, E_COL_TenFlg)).Value = String.Empty
                    End If

                    'cell罫線
                    XlsCreator1.Cell(ExlR1C1ToA1(intRow, E_COL_Nen, intRow, E_COL_TenFlg)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

                    ' Advanced only for written students, which keeps the data rows contiguous.
                    intRow = intRow + 1

                Next

                ' Remembered so the next class can tell whether it starts a new grade.
                intNen_Pre = ClassInfo.Nen

            Next

            ' Closes the last sheet the same way the grade-change branch closes the others; with
            ' no classes intRow is still just below the title, so only the title row gets borders.
            XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Nen, E_ROW_Title, E_COL_TenFlg)).Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Nen, E_ROW_Title, E_COL_TenFlg)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

            XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Nen, intRow - 1, E_COL_Nen)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Nen, intRow - 1, E_COL_Nen)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

            XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Kumi, intRow - 1, E_COL_Kumi)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)   '組
            XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_MeiboNo, intRow - 1, E_COL_MeiboNo)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_SyusekiNo, intRow - 1, E_COL_SyusekiNo)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Name, intRow - 1, E_COL_Name)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
            XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_FName, intRow - 1, E_COL_FName)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)    'ふりがな
            XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_Sex, intRow - 1, E_COL_Sex)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)      '性別
            XlsCreator1.Cell(ExlR1C1ToA1(E_ROW_Title, E_COL_TenFlg, intRow - 1, E_COL_TenFlg)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)

            If IsNiniHanei = False Then
                XlsCreator1.ColumnDelete(E_COL_SyusekiNo - 1, 1)
            End If

            ' When no class was processed the grade is still -1 and the sheet keeps its template
            ' name.
            If intNen_Pre <> -1 Then
                XlsCreator1.SheetName = intNen_Pre.ToString & "年"
            End If

            ' Removes sheets from index 5 down to the first unused one; with three grades intSheet
            ' ends at 2, so sheets 5, 4 and 3 are deleted. Going downward keeps the lower indices
            ' valid while deleting.
            For intIdx = 5 To intSheet + 1 Step -1
                XlsCreator1.DeleteSheet(intIdx, 1)
            Next

            XlsCreator1.CloseBook(True)

            ' The message is shown only after the book has been closed.
            ComShare.MS.clsMsg.ShowMessage(Me, 16)

        End If

    End Sub

#Region "メソッド"
    ''' <summary>
    ''' 実行処理
    ''' </summary>
    ''' <param name="blnMsg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ProcExecute1(Optional ByVal blnMsg As Boolean = True) As Boolean

        Dim strClassId As String

        '入力チェック
        If checkInputExecute() = False Then

            ' Nothing is copied from the form or saved when the input check fails.
            Return False

        End If

        SetTC_INFO()
        SetJD_BASE()

        '児童データ・クラスマスタのクラスの中に一人もいないクラスがあれば警告
        For Each strClassId In DIC_C_CL.Keys

            ' Classes marked deleted are neither checked for students nor saved.
            If DIC_C_CL(strClassId).DelFlg = MasterDBDelFlg.DataDelete Then
                Continue For
            End If

            Dim blnIsAnyJidoData As Boolean = False

            ' A class passes as soon as one non-deleted student is found.
            For Each jdDATA As JD_BASE In DIC_C_CL(strClassId).L_JD_BASE.FindList(strClassId)
                If jdDATA.DelFlg = MasterDBDelFlg.DataDelete Then
                    Continue For
                End If

                '一人でもいればOK
                blnIsAnyJidoData = True
                Exit For
            Next

            ' Only the first empty class found is reported; the save then stops and returns False
            ' so the user can fill that class.
            If blnIsAnyJidoData = False Then

                Dim clInfo As CL_INFO
                clInfo = DIC_C_CL(strClassId).L_CL_INFO.FindData(strClassId)

                ' Message 250 names the class, for example "3年2組".
                clsMsg.ShowMessage(Me, 250, _
                    clInfo.Nen.ToString & "年" & clInfo.Kumi & "組")

                Try

                    ' _LoadFlag stays True while the combos are switched to the empty class, and
                    ' the Finally block clears it even if the search throws.
                    _LoadFlag = True

                    cmbNenEx.SelectedValue = clInfo.Nen.ToString()

                    ' Picks the same class kind for each teacher kind as CreateComboBox; any other
                    ' teacher kind leaves cmbKumiEx unfilled.
                    Select Case ComShare.GL.clsGlobal.G_TeacherKbn
                        Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.学年)
                            DBGlobal.G_TC.SetKumiCombo(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.一般), _
                             CStr(cmbNenEx.SelectedValue), cmbKumiEx)
                        Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.一般)
                            DBGlobal.G_TC.SetKumiCombo(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.特別支援), _
                             CStr(cmbNenEx.SelectedValue), cmbKumiEx)
                    End Select

                    cmbKumiEx.SelectedValue = strClassId

                    _ClassId = CStr(cmbKumiEx.SelectedValue)

                    ' Reloads the screen for the empty class so the user lands on it.
                    ProcSearch(画面表示理由.再検索, Nothing)

                Finally

                    _LoadFlag = False

                End Try

                Return False

            End If

        Next

        '更新処理
        If _UpdMode = True Then
            ' The confirmation is asked only in update mode and only when blnMsg is True;
            ' answering No stops before anything is written.
            If blnMsg AndAlso ComShare.MS.clsMsg.ShowMessage(Me, 13) = System.Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        ' The print defaults are stored in memory before the connection opens, so they are set
        ' even if the database update later fails.
        Dim def As TC_PRINT_DEFAULT = SetTC_PRINT_DEFAULT()
        DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(def)

        'DB更新
        Try

            DBGlobal.G_DB.Connect()

            Try
                DBGlobal.G_DB.BeginTransaction()

                '児童データやクラスマスタ関連の更新は１回のトランザクションで行う
                For Each strClassId In DIC_C_CL.Keys

                    ' Each live class writes its students and then their class links, all within
                    ' the transaction.
                    If DIC_C_CL(strClassId).DelFlg = MasterDBDelFlg.DataDelete Then
                        Continue For
                    End If

                    DIC_C_CL(strClassId).L_JD_BASE.updateD_JIDO(DBGlobal.G_TC.D_TC_INFO)

                    DIC_C_CL(strClassId).L_JD_BASE.updateD_JIDO_CLASS()

                Next

                '先生マスタ
                DBGlobal.G_TC.D_TC_INFO.updateM_SENSEI(DBGlobal.G_DB)

                '先生デフォルトマスタを更新
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                ' Committed only after the students, teacher master and print defaults have all
                ' been updated, so either all of them are saved or none are.
                DBGlobal.G_DB.Commit()

                'クラスリストを再取得
                DBGlobal.G_TC.L_TC_CLASS = New ComTeacher.LIST_TC_CLASS(DBGlobal.G_DB, ComShare.GL.clsGlobal.G_TeacherId)

                ' The class list is reloaded after the commit so later steps see the saved
                ' classes.
                _Result = True

                Return True

            Catch ex As Exception

                ' Any failure undoes every update in the transaction and rethrows, so the caller
                ' sees the error and gets no return value.
                DBGlobal.G_DB.RollBack()
                Throw

            End Try

        Finally

            ' Runs after a Return as well as after an exception, so the connection is always
            ' released.
            DBGlobal.G_DB.DisConnect(True)

        End Try

    End Function

    ''' <summary>
    ''' 実行処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ProcExecute2() As Boolean

        'DB更新
        Try

            ' Saves only the print defaults; students and class data are not touched.
            DBGlobal.G_DB.Connect()

            Try
                DBGlobal.G_DB.BeginTransaction()

                ' Here the in-memory defaults are set inside the transaction, after the connection
                ' has opened.
                Dim def As TC_PRINT_DEFAULT = SetTC_PRINT_DEFAULT()
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(def)

                '先生デフォルトマスタを更新
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                DBGlobal.G_DB.Commit()

                Return True

            Catch ex As Exception

                DBGlobal.G_DB.RollBack()
                ' Rethrows after the rollback; this function returns False on no path.
                Throw

            End Try

        Finally

            DBGlobal.G_DB.DisConnect(True)

        End Try

    End Function

    ''' <summary>
    ''' コンボボックス生成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateComboBox()

        ' The class combo is filled from the grade currently selected, so the grade combo has to
        ' be filled first.
        DBGlobal.G_TC.SetNenCombo(cmbNenEx)

        ' A 学年 teacher gets 一般 classes and a 一般 teacher gets 特別支援 classes; any other teacher kind
        ' gets no class items.
        Select Case ComShare.GL.clsGlobal.G_TeacherKbn
            Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.学年)

                DBGlobal.G_TC.SetKumiCombo(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.一般), _
                 CStr(cmbNenEx.SelectedValue), cmbKumiEx)

            Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.一般)

                DBGlobal.G_TC.SetKumiCombo(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.特別支援), _
                 CStr(cmbNenEx.SelectedValue), cmbKumiEx)

        End Select

        ' Selects the first class when the combo has items but none is chosen.
        If cmbKumiEx.Items.Count > 0 AndAlso _
            cmbKumiEx.SelectedIndex = -1 Then
            cmbKumiEx.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' 自動ふりがなボタン処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlFName()

        ' The image depends on the current mode: あり shows the OFF image and なし shows the ON image.
        Select Case _FNameMode

            Case InputCharTypeExtend.ToID(自動ふりがな.あり)
                btnFName.ImageName = "B_自動ふりがなOFF"
            Case InputCharTypeExtend.ToID(自動ふりがな.なし)
                btnFName.ImageName = "B_自動ふりがなON"
            ' Any unknown mode is reset to あり, which gives the same image as あり.
            Case Else
                btnFName.ImageName = "B_自動ふりがなOFF"
                _FNameMode = InputCharTypeExtend.ToID(自動ふりがな.あり)
        End Select

    End Sub

    ''' <summary>
    ''' Clears every data row of the spread, hides those rows, and sets which columns show.
    ''' </summary>
    Private Sub ResetSpread()

        Dim IsNiniHanei As Boolean = GetNiniHanei()

        ' Turns off the focus rectangle, the splitter boxes and the default renderer, and keeps
        ' cells always in edit mode.
        FpSpread1.FocusRenderer = New Spread.DefaultFocusIndicatorRenderer(0)
        FpSpread1.InterfaceRenderer = Nothing
        FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        FpSpread1.ColumnSplitBoxPolicy = SplitBoxPolicy.Never
        FpSpread1.RowSplitBoxPolicy = SplitBoxPolicy.Never
        FpSpread1.EditModePermanent = True
        FpSpread1.ContextMenuStrip = ContextMenuStrip1

        '行アルタネイトカラー はコードで設定する
        FpSpread1_Sheet1.AlternatingRows(0).BackColor = ComShare.CS.clsCst.Color_通常ベース_2


        ' Applies one font to every cell, including the title rows.
        FpSpread1_Sheet1.Cells(0, 0, FpSpread1_Sheet1.Rows.Count - 1, FpSpread1_Sheet1.Columns.Count - 1).Font = New Font("ＭＳ ゴシック", 11.25F)



        For intRow As Integer = ROW_Title + 1 To FpSpread1_Sheet1.RowCount - 1
            ' The row number below the title becomes the roster number, so the first data row
            ' shows "1".
            FpSpread1_Sheet1.Cells(intRow, COL_MeiboNo).Value = (intRow - ROW_Title).ToString()
            FpSpread1_Sheet1.Cells(intRow, COL_SyusekiNo).Value = String.Empty
            FpSpread1_Sheet1.Cells(intRow, COL_SyusekiNo).Tag = Nothing
            FpSpread1_Sheet1.Cells(intRow, COL_Name).Value = String.Empty
            FpSpread1_Sheet1.Cells(intRow, COL_FName).Value = String.Empty
            FpSpread1_Sheet1.Cells(intRow, COL_Sex).Value = String.Empty
            FpSpread1_Sheet1.Cells(intRow, COL_TenFlg).Value = False

            FpSpread1_Sheet1.Cells(intRow, COL_JidoId).Value = String.Empty

            ' All data rows start hidden; rows are shown again only when data is loaded into them.
            FpSpread1_Sheet1.Rows(intRow).Visible = False

        Next

        ' SyusekiNo follows the flag in both modes; the transfer column shows only in update mode.
        If _UpdMode = False Then
            FpSpread1_Sheet1.Columns(COL_SyusekiNo).Visible = IsNiniHanei

            FpSpread1_Sheet1.Columns(COL_TenFlg).Visible = False
        Else
            FpSpread1_Sheet1.Columns(COL_SyusekiNo).Visible = IsNiniHanei

            FpSpread1_Sheet1.Columns(COL_TenFlg).Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Widens the name and furigana columns by 20 each when SyusekiNo is hidden, to fill its space.
    ''' </summary>
    Private Sub ControlNiniHanei()

        Dim IsNiniHanei As Boolean = GetNiniHanei()

        If _UpdMode = False Then

            ' Outside update mode the widths are 208 without SyusekiNo and 188 with it.
            If IsNiniHanei = False Then
                FpSpread1_Sheet1.Columns(COL_SyusekiNo).Visible = False

                FpSpread1_Sheet1.Columns(COL_Name).Width = 208
                FpSpread1_Sheet1.Columns(COL_FName).Width = 208
            Else
                FpSpread1_Sheet1.Columns(COL_SyusekiNo).Visible = True

                FpSpread1_Sheet1.Columns(COL_Name).Width = 188
                FpSpread1_Sheet1.Columns(COL_FName).Width = 188
            End If
        Else
            ' In update mode each width is 20 less, 188 or 168, in step with the transfer column
            ' that ResetSpread shows only in this mode.
            If IsNiniHanei = False Then
                FpSpread1_Sheet1.Columns(COL_SyusekiNo).Visible = False

                FpSpread1_Sheet1.Columns(COL_Name).Width = 188
                FpSpread1_Sheet1.Columns(COL_FName).Width = 188
            Else
                FpSpread1_Sheet1.Columns(COL_SyusekiNo).Visible = True

                FpSpread1_Sheet1.Columns(COL_Name).Width = 168
                FpSpread1_Sheet1.Columns(COL_FName).Width = 168
            End If

        End If

    End Sub

#End Region

End Class
