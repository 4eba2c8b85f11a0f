' Exports the diagnosis data shown on this form to an Excel file. ProcExcel opens a condition
' dialog and fetches the matching rows through GetPrintData. It then picks a template from the
' average-type combo box, asks for a save path and passes the rows to MakeExcelFile2 or
' MakeExcelFile3 depending on the sheet type chosen in the dialog. SetColumns gives a DataTable a
' fixed set of string columns, so any code that fills or reads those rows must use exactly these
' column names.
Imports System.Data.SqlClient
Imports ComDB
Imports XlsCreator
Imports ComShare
Imports ComShare.DB
Imports ComShare.clsDB
Imports ComShare.PB
Imports ComShare.MS
Imports ComShare.CS
Imports ComTeacher

Partial Public Class F_SINDAN
    Inherits ComControl.ComHimaFormC

#Region "定数定義"
    '診断資料一覧用エクセルファイル
#End Region

#Region " CustomeMethods "

    '機能：取得データテーブルの空列を作成
    '引数：ADD DataTable
    '戻値：データセットに空列を設定
    '作成：2005.01
    Private Sub SetColumns(ByVal dt As DataTable)
        ' Every column is typed String, so numbers such as counts, rates or averages must be
        ' turned into text before they are stored. Columns are added by name, so calling this
        ' twice on the same table makes DataColumnCollection throw for the duplicate names.
        With dt.Columns
            .Add(New DataColumn("strTitle", GetType(String)))
            .Add(New DataColumn("strName", GetType(String)))
            .Add(New DataColumn("strJidoId", GetType(String)))
            .Add(New DataColumn("strGakki", GetType(String)))
            .Add(New DataColumn("strGakkiNo", GetType(String)))
            .Add(New DataColumn("strSubject", GetType(String)))
            .Add(New DataColumn("strSubjectCd", GetType(String)))
            .Add(New DataColumn("strTangenCd", GetType(String)))
            .Add(New DataColumn("strTangenNm", GetType(String)))
            .Add(New DataColumn("KantenSu", GetType(String)))
            .Add(New DataColumn("Taido", GetType(String)))
            .Add(New DataColumn("TaidoHyoka", GetType(String)))
            ' Each pass adds six columns with the same suffix, in the order Kanten, KantenCd,
            ' Hyoka, bytTotatsu, intTotatsu, intHeikin. For example, i = 3 adds Kanten3 through
            ' intHeikin3, so the loop adds 30 columns in all.
            For i As Integer = 1 To 5 Step 1
                .Add(New DataColumn("Kanten" & i.ToString, GetType(String)))
                .Add(New DataColumn("KantenCd" & i.ToString, GetType(String)))
                .Add(New DataColumn("Hyoka" & i.ToString, GetType(String)))
                .Add(New DataColumn("bytTotatsu" & i.ToString, GetType(String)))
                .Add(New DataColumn("intTotatsu" & i.ToString, GetType(String)))
                .Add(New DataColumn("intHeikin" & i.ToString, GetType(String)))
            Next i
            .Add(New DataColumn("strSindanbun", GetType(String)))
            .Add(New DataColumn("strLastData", GetType(String)))
            .Add(New DataColumn("strLastGaki", GetType(String)))

            .Add(New DataColumn("strHeikinTitle", GetType(String)))
            '観点
            .Add(New DataColumn("strKantenKan", GetType(String)))
            ' This group has six numbered columns, one more than the achievement and evaluation
            ' groups that follow, which stop at 5.
            .Add(New DataColumn("strKanten1", GetType(String)))
            .Add(New DataColumn("strKanten2", GetType(String)))
            .Add(New DataColumn("strKanten3", GetType(String)))
            .Add(New DataColumn("strKanten4", GetType(String)))
            .Add(New DataColumn("strKanten5", GetType(String)))
            .Add(New DataColumn("strKanten6", GetType(String)))
            '観点達成度
            .Add(New DataColumn("strKanTotastu1", GetType(String)))
            .Add(New DataColumn("strKanTotastu2", GetType(String)))
            .Add(New DataColumn("strKanTotastu3", GetType(String)))
            .Add(New DataColumn("strKanTotastu4", GetType(String)))
            .Add(New DataColumn("strKanTotastu5", GetType(String)))
            '観点評価
            .Add(New DataColumn("strKanHyoka1", GetType(String)))
            .Add(New DataColumn("strKanHyoka2", GetType(String)))
            .Add(New DataColumn("strKanHyoka3", GetType(String)))
            .Add(New DataColumn("strKanHyoka4", GetType(String)))
            .Add(New DataColumn("strKanHyoka5", GetType(String)))
            '観点評価と項目（観点）
            .Add(New DataColumn("strKanHyokaK", GetType(String)))
            .Add(New DataColumn("strKaniDisp", GetType(String)))

            .Add(New DataColumn("strYousuTitle0", GetType(String)))
            .Add(New DataColumn("strYousu0", GetType(String)))

            .Add(New DataColumn("strYousuTitleKan", GetType(String)))
            .Add(New DataColumn("strYousuKan", GetType(String)))

            '要素項目
            .Add(New DataColumn("strYousuTitle1", GetType(String)))
            .Add(New DataColumn("strYousu1", GetType(String)))
            .Add(New DataColumn("strYousuTitle2", GetType(String)))
            .Add(New DataColumn("strYousu2", GetType(String)))
            .Add(New DataColumn("strYousuTitle3", GetType(String)))
            .Add(New DataColumn("strYousu3", GetType(String)))
            .Add(New DataColumn("strYousuTitle4", GetType(String)))
            .Add(New DataColumn("strYousu4", GetType(String)))
            .Add(New DataColumn("strYousuTitle5", GetType(String)))
            .Add(New DataColumn("strYousu5", GetType(String)))

            .Add(New DataColumn("strHyokaKanNen", GetType(String)))
            .Add(New DataColumn("strHyoka1Nen", GetType(String)))
            .Add(New DataColumn("strHyoka2Nen", GetType(String)))
            .Add(New DataColumn("strHyoka3Nen", GetType(String)))
            .Add(New DataColumn("strHyoka4Nen", GetType(String)))
            .Add(New DataColumn("strHyoka5Nen", GetType(String)))
            .Add(New DataColumn("strHyoka1", GetType(String)))
            .Add(New DataColumn("strHyoka2", GetType(String)))
            .Add(New DataColumn("strHyoka3", GetType(String)))
            .Add(New DataColumn("strHyoka4", GetType(String)))
            .Add(New DataColumn("strHyoka5", GetType(String)))
            .Add(New DataColumn("strKanten1Nen", GetType(String)))
            .Add(New DataColumn("strKanten2Nen", GetType(String)))
            .Add(New DataColumn("strKanten3Nen", GetType(String)))
            .Add(New DataColumn("strKanten4Nen", GetType(String)))
            .Add(New DataColumn("strKanten5Nen", GetType(String)))


            .Add(New DataColumn("strHyokaDisp", GetType(String)))
            .Add(New DataColumn("strHyokaGakki1", GetType(String)))
            .Add(New DataColumn("strHyokaGakki2", GetType(String)))
            .Add(New DataColumn("strHyokaGakki3", GetType(String)))
            .Add(New DataColumn("strHyokaKan1", GetType(String)))
            .Add(New DataColumn("strHyokaKan2", GetType(String)))
            .Add(New DataColumn("strHyokaKan3", GetType(String)))
            .Add(New DataColumn("strHyokaKan", GetType(String)))

            ' The first digit of the suffix runs from 1 to 5 and the second from 1 to 3, which
            ' gives 15 columns. The second digit matches the 1 to 3 range of strHyokaGakki and
            ' strHyokaKan above.
            .Add(New DataColumn("strHyoka11", GetType(String)))
            .Add(New DataColumn("strHyoka12", GetType(String)))
            .Add(New DataColumn("strHyoka13", GetType(String)))
            .Add(New DataColumn("strHyoka21", GetType(String)))
            .Add(New DataColumn("strHyoka22", GetType(String)))
            .Add(New DataColumn("strHyoka23", GetType(String)))
            .Add(New DataColumn("strHyoka31", GetType(String)))
            .Add(New DataColumn("strHyoka32", GetType(String)))
            .Add(New DataColumn("strHyoka33", GetType(String)))
            .Add(New DataColumn("strHyoka41", GetType(String)))
            .Add(New DataColumn("strHyoka42", GetType(String)))
            .Add(New DataColumn("strHyoka43", GetType(String)))
            .Add(New DataColumn("strHyoka51", GetType(String)))
            .Add(New DataColumn("strHyoka52", GetType(String)))
            .Add(New DataColumn("strHyoka53", GetType(String)))


            ' strDate and strSheet are the last two columns in the schema.
            .Add(New DataColumn("strDate", GetType(String)))
            .Add(New DataColumn("strSheet", GetType(String)))
        End With
    End Sub

    '機能：「Excel出力」ボタン押ししの処理
    '引数：なし
    '戻値：なし
    '更新：2005.12.22
    Private Sub ProcExcel()
        '教師データＣｌａｓｓの作成

        Dim tc As TC_FNC = DBGlobal.G_TC.L_TC_FNC.FindData(GL.clsGlobal.G_TeacherId, GL.clsGlobal.G_Nen)

        ' tc is used directly here, so FindData must return teacher data for the current teacher
        ' ID and year. The science subject code is converted with ToID and CInt before it is
        ' passed in.
        Dim lngKei As Integer = tc.GetDisplayKantemCount(CInt(clsCst.教科コード.理科.ToID()), False)

        ' The dialog is disposed only when the Using block ends, because its ReportName and
        ' SheetType are still read after the data has been fetched.
        Using F As New F_WHERESIN
            F.C_TCN = Me.C_TCN
            F.C_CL = Me.C_CL

            ' The dialog starts from the student and term currently selected on this form, with
            ' print mode switched off.
            F.JidoId = lstJido.SelectedValue
            F.Gaki = Me.cmbGaki.SelectedValue
            F.PrintMode = False

            Dim ret As DialogResult = F.ShowDialog()
            ' Only Cancel ends the export; any other dialog result carries on.
            If ret = Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            ' An empty result ends the method quietly, before the save dialog and without any
            ' message. The table is disposed when this block ends.
            Using dt As DataTable = GetPrintData(F)
                If dt.Rows.Count = 0 Then
                    Return
                End If
                ' EXL_TMP_FILE3 is the default, used for index 0 and any index other than 1 or 2.
                ' For example, SelectedIndex 2 chooses EXL_TMP_FILE5.
                Dim strReadFileName As String = EXL_TMP_FILE3
                ' 印刷モードによってフォーマットを変える
                If cmbAvgType.SelectedIndex = 1 Then
                    strReadFileName = EXL_TMP_FILE4
                ElseIf cmbAvgType.SelectedIndex = 2 Then
                    strReadFileName = EXL_TMP_FILE5
                End If

                ' The save dialog gets the chosen template and a default file name built from
                ' EXL_SAVE_FILE and the report name. A null or empty return means no file is
                ' written and no message is shown.
                Dim strWriteFileName As String = clsUtil.ExcelSaveFileDialog(Me, strReadFileName, String.Format(EXL_SAVE_FILE, F.ReportName))
                If Not String.IsNullOrEmpty(strWriteFileName) Then
                    ' AllSubject goes to MakeExcelFile2, and every other sheet type goes to
                    ' MakeExcelFile3. Both receive the same path, teacher data, dialog and rows.
                    Select Case F.SheetType
                        Case F_WHERESIN.PrintSheetType.AllSubject
                            MakeExcelFile2(strWriteFileName, tc, F, dt)
                        Case Else
                            MakeExcelFile3(strWriteFileName, tc, F, dt)
                    End Select

                    ' The completion message appears only on the path where a file name was chosen
                    ' and the writer method has returned.
                    clsMsg.ShowMessage(Me, clsMsg.メッセージID.処理終了メッセージ) '処理が終了しました
                End If
            End Using

        End Using

    End Sub

#End Region

End Class
