' Saves the per-student text entries shown in the grid, then prints them or exports them to Excel
' for the selected term. SavePrintSetting opens a transaction and copies the grid rows into the
' in-memory student lists through SetJD_INFO. In AYUMI mode it also stores the font option through
' SetTC_FNC. It then writes those lists to the database. ProcPrint and ProcExcel pick a report or
' template by launch mode and term choice, and feed them through GetPrintDataGaki, which reads the
' lists rather than the grid, so grid edits appear in output only after SetJD_INFO has copied
' them.
Imports ComClass
Imports ComDB.DBGlobal
Imports ComTeacher.TC_CONST
Imports ComReport
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.MS
Imports ExcelCreator.Xls.Creator
Imports ExcelCreator.Shared
Imports ComLib
Imports ComTeacher
Imports TaldeLix
Imports PRJ_Sido
Imports PRJ_TsutiSakusei

Partial Public Class F_SougouL
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' 設定データのトランザクション登録処理
    ''' </summary>
    ''' <removarks>
    ''' データベースにトランザクション内で登録を行います。<br/>
    ''' </removarks>
    ''' <returns>True:OK/False:NG </returns>
    ''' <remarks></remarks>
    Private Function SavePrintSetting() As Boolean

        Try
            ' The outer Finally disconnects whether the commit succeeded, the inner block rolled
            ' back, or Connect itself threw.
            G_DB.Connect()

            Try
                G_DB.BeginTransaction()

                ' In AYUMI mode the font setting must be in L_TC_FNC before updateM_SENSEI_FNC
                ' runs below. Both writes share this one transaction.
                If _KidoModeKbn = KidoMode.AYUMI Then
                    SetTC_FNC()
                End If

                ' SetJD_INFO only fills the in-memory lists. Nothing reaches the database until
                ' the update calls that follow.
                SetJD_INFO()

                If _KidoModeKbn = KidoMode.AYUMI Then
                    G_TC.L_TC_FNC.updateM_SENSEI_FNC()
                End If

                If _KidoModeKbn = KidoMode.AYUMI Then
                    C_CL.L_JD_AYUMI_JIDO.updateD_AYUMI_JIDO()
                Else
                    C_CL.L_JD_INFO.updateD_JIDO_INFO()
                End If

                G_DB.Commit()

                ' These preview values are copied only after a successful commit. A failed save
                ' rethrows before this point and leaves the previous values.
                _PreviewMove = _ImagePreview.PreviewMove
                _PreviewX = _ImagePreview.Location.X
                _PreviewY = _ImagePreview.Location.Y

                Return True
            Catch ex As Exception
                ' Rolling back and then rethrowing leaves error reporting to the caller, so the
                ' method never returns False.
                G_DB.RollBack()
                Throw
            End Try
        Finally
            G_DB.DisConnect(True)
        End Try
    End Function

    ''' <summary>
    ''' TC_CLASSにデータをセットします
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTC_FNC()

        ' FindData is keyed by teacher and year. The key fields are reassigned in case the
        ' returned record is a blank new entry.
        Dim SETDATA As TC_FNC = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)
        SETDATA.TeacherId = G_TeacherId
        SETDATA.Nen = G_Nen
        SETDATA.SouFontControl = GetCheckBoxValue(chkFontControl.Checked)
        G_TC.L_TC_FNC.SetData(SETDATA)

    End Sub

    ''' <summary>
    ''' JD_INFOにデータをセットします
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJD_INFO()
        If _KidoModeKbn = KidoMode.AYUMI Then

            Dim StrJidoIdNo As String = String.Empty

            ' Grid row 0 is the header, so student rows run from 1 to the list count. For example,
            ' 30 students gives rows 1 through 30. Row is a Short, so a list longer than 32767
            ' would overflow the counter.
            For Row As Short = 1 To 1 + C_CL.L_JD_BASE.LIST.Count - 1
                ' Column 8 holds the student ID that links each grid row to its stored record.
                StrJidoIdNo = sprBody_Sheet1.Cells(Row, 8).Value
                Dim SETDATA As ComClass.JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(StrJidoIdNo, G_Gaki)

                SETDATA.JidoId = StrJidoIdNo
                SETDATA.Gaki = G_Gaki
                SETDATA.Sougou = sprBody_Sheet1.Cells(Row, 2).Text
                SETDATA.SKanten = sprBody_Sheet1.Cells(Row, 3).Text

                ' When all terms are displayed, each term's evaluation sits in column 4 + G_Gaki,
                ' so term 2 reads column 6. Any other G_Gaki value, such as 9, matches no case and
                ' leaves SHyouka unchanged.
                If _DISPALL Then
                    Select Case G_Gaki
                        Case 1 : SETDATA.SHyouka = sprBody_Sheet1.Cells(Row, 5).Text
                        Case 2 : SETDATA.SHyouka = sprBody_Sheet1.Cells(Row, 6).Text
                        Case 3 : SETDATA.SHyouka = sprBody_Sheet1.Cells(Row, 7).Text
                    End Select
                Else
                    ' In single-term display, the evaluation is always in column 4.
                    SETDATA.SHyouka = sprBody_Sheet1.Cells(Row, 4).Text
                End If

                C_CL.L_JD_AYUMI_JIDO.SetData(SETDATA)

            Next

        Else
            Dim StrJidoIdNo As String = String.Empty

            For row As Short = 1 To 1 + C_CL.L_JD_BASE.LIST.Count - 1
                StrJidoIdNo = sprBody_Sheet1.Cells(row, 8).Value
                ' This list's FindData takes the term first and the student ID second, the reverse
                ' of L_JD_AYUMI_JIDO.FindData.
                Dim SETDATA As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(G_Gaki, StrJidoIdNo)
                ' An empty JidoId marks a record not yet in the list. It is given its key and
                ' registered before the text columns are assigned.
                If String.IsNullOrEmpty(SETDATA.JidoId) Then
                    SETDATA.JidoId = StrJidoIdNo
                    SETDATA.Gaki = G_Gaki
                    C_CL.L_JD_INFO.SetData(SETDATA)
                End If

                SETDATA.SGnaiyo = sprBody_Sheet1.Cells(row, 2).Text
                SETDATA.SKanten = sprBody_Sheet1.Cells(row, 3).Text
                SETDATA.SHyouka = sprBody_Sheet1.Cells(row, 4).Text

            Next
        End If
    End Sub

    ''' <summary>
    ''' 印刷処理を行います
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcPrint()

        Dim Result As DialogResult
        Dim 保護者情報 As TC_PRINT_DEFAULT = Nothing

        Result = DialogResult.OK
        ' MENU mode skips the dialog, so Result stays OK and printing always proceeds.
        If _KidoModeKbn <> KidoMode.MENU Then

            Using frm As New ComDialog.ComKenin
                frm.ExecMode = ComDialog.ComKenin.起動モード.印刷
                Select Case _KidoModeKbn
                    Case KidoMode.AYUMI : frm.PrintMode = ComDialog.ComKenin.印刷モード.歩み
                    Case KidoMode.SIDO, KidoMode.OTHER
                        frm.PrintMode = ComDialog.ComKenin.印刷モード.所見
                End Select
                Result = frm.ShowDialog(Me)
            End Using

        End If

        ' The guardian settings are read by key, "Kenin" for AYUMI and "KeninSido" for the other
        ' non-MENU modes. In MENU mode they stay Nothing, and the R_Sougou branch never reads
        ' them.
        Select Case _KidoModeKbn
            Case KidoMode.AYUMI
                保護者情報 = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
            Case KidoMode.SIDO, KidoMode.OTHER
                保護者情報 = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        End Select

        If Result = DialogResult.OK Then
            Dim rpt As Object = Nothing

            Select Case _KidoModeKbn
                Case KidoMode.MENU
                    rpt = New R_Sougou

                Case KidoMode.SIDO, KidoMode.OTHER
                    rpt = New R_Sougou_Sido
                    With CType(rpt, R_Sougou_Sido)
                        ' S01 holds the number of guardian columns as text, converted here. S02 to
                        ' S06 supply up to five column labels.
                        .KeninSu = CType(保護者情報.S01, Integer)
                        .SetKenin1 = 保護者情報.S02
                        .SetKenin2 = 保護者情報.S03
                        .SetKenin3 = 保護者情報.S04
                        .SetKenin4 = 保護者情報.S05
                        .SetKenin5 = 保護者情報.S06
                    End With

                Case KidoMode.AYUMI
                    If rdbGakiAll.Checked Then
                        ' When all terms are printed, the layout depends on the school's term
                        ' system: three-term schools use All3 and all others use All2.
                        If G_TC.D_TC_INFO.Gakisei.ToString = 学期制.三学期制.ToID Then
                            rpt = New R_Sougou_Ayumi_All3
                            With CType(rpt, R_Sougou_Ayumi_All3)
                                .KeninSu = CType(保護者情報.S01, Integer)
                                .SetKenin1 = 保護者情報.S02
                                .SetKenin2 = 保護者情報.S03
                                .SetKenin3 = 保護者情報.S04
                                .SetKenin4 = 保護者情報.S05
                                .SetKenin5 = 保護者情報.S06
                            End With
                        Else
                            rpt = New R_Sougou_Ayumi_All2
                            With CType(rpt, R_Sougou_Ayumi_All2)
                                .KeninSu = CType(保護者情報.S01, Integer)
                                .SetKenin1 = 保護者情報.S02
                                .SetKenin2 = 保護者情報.S03
                                .SetKenin3 = 保護者情報.S04
                                .SetKenin4 = 保護者情報.S05
                                .SetKenin5 = 保護者情報.S06
                            End With
                        End If
                    Else
                        rpt = New R_Sougou_Ayumi
                        With CType(rpt, R_Sougou_Ayumi)
                            .KeninSu = CType(保護者情報.S01, Integer)
                            .SetKenin1 = 保護者情報.S02
                            .SetKenin2 = 保護者情報.S03
                            .SetKenin3 = 保護者情報.S04
                            .SetKenin4 = 保護者情報.S05
                            .SetKenin5 = 保護者情報.S06
                            ' The single-term AYUMI report takes its three section headings from
                            ' the first three Detail entries of the current year's page settings.
                            .TGaku = G_Page.Item(G_Nen).SEIKATSU.SogoGakusyu.Detail(0).Title
                            .TKan = G_Page.Item(G_Nen).SEIKATSU.SogoGakusyu.Detail(1).Title
                            .THyo = G_Page.Item(G_Nen).SEIKATSU.SogoGakusyu.Detail(2).Title
                        End With
                    End If
            End Select

            Dim RPT_R = CType(rpt, GrapeCity.ActiveReports.SectionReport)

            Try

                ' データセット
                Using DataTable As DataTable = GetPrintDataGaki()
                    ' The report is late-bound through Object, so DataSource and Dispose resolve
                    ' at run time against whichever report class was chosen.
                    rpt.DataSource = DataTable

                    ' ビューア画面に渡す場合はこちらを使用して下さい
                    Using frm As New ComReport.ComViewer
                        frm.Title = Me.Title & Me.SubTitle
                        frm.Report = rpt
                        frm.ShowDialog()
                    End Using
                End Using
            Finally
                ' The report is disposed even when data building or the viewer throws.
                If rpt IsNot Nothing Then
                    rpt.Dispose()
                    rpt = Nothing
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Builds one row per student in L_JD_BASE, in list order. Every column is a string, and the
    ''' report-wide fields (title, output date, term, class) are repeated on each row.
    ''' </summary>
    Public Function GetPrintDataGaki() As DataTable
        Dim Table As New DataTable

        With Table
            .Columns.Add("ReportName", Type.GetType("System.String"))
            .Columns.Add("OutputDate", Type.GetType("System.String"))
            Table.Columns.Add("GakkiName", Type.GetType("System.String"))
            Table.Columns.Add("ClassName", Type.GetType("System.String"))

            Table.Columns.Add("JidoId", Type.GetType("System.String"))
            Table.Columns.Add("Syuseki", Type.GetType("System.String"))
            Table.Columns.Add("SeitoName", Type.GetType("System.String"))
            Table.Columns.Add("SGnaiyo", Type.GetType("System.String"))
            Table.Columns.Add("SKanten", Type.GetType("System.String"))
            Table.Columns.Add("SHyouka", Type.GetType("System.String"))

            Table.Columns.Add("SHyouka1", Type.GetType("System.String"))
            Table.Columns.Add("SHyouka2", Type.GetType("System.String"))
            Table.Columns.Add("SHyouka3", Type.GetType("System.String"))

            Table.Columns.Add("Title1", Type.GetType("System.String"))
            Table.Columns.Add("Title2", Type.GetType("System.String"))
            Table.Columns.Add("Title3", Type.GetType("System.String"))
        End With

        ' Gaki is read only when G_Gaki is not 9. For 9, the literal full-year label is used
        ' instead.
        Dim Gaki As SY_GAKI = C_CL.SY.L_SY_GAKI.FindData(C_CL.TC.D_TC_INFO.Gakisei, G_Gaki)

        Dim SenkaList = (From WK As TC_SENKA _
                 In G_TC.L_TC_SENKA.FindList _
                        (G_Nen, -1) _
                    Join SYSUB As SY_SUBJECT In C_CL.SY.L_SY_SUBJECT.LIST _
                        On WK.SubjectCd Equals SYSUB.SubjectCd _
                    Order By SYSUB.SubjectCd Ascending _
                    Select SYSUB.SubjectNm).ToList()

        Dim StrSubjects As String = String.Join("・", SenkaList.ToArray)

        For Each jdBase As JD_BASE In C_CL.L_JD_BASE.LIST
            Dim jd1 = jdBase
            Dim dr As DataRow = Table.NewRow

            dr("ReportName") = REPORT_NAME
            ' The month and day are zero-padded to two digits, so month 3 is printed as "03".
            dr("OutputDate") = "出力日：" & String.Format("{0}/{1}/{2}",
                                            Now.Year,
                                            Now.Month.ToString.PadLeft(2, "0"c),
                                            Now.Day.ToString.PadLeft(2, "0"c))

            If G_Gaki = 9 Then
                dr("GakkiName") = "年　間"
            Else
                dr("GakkiName") = Gaki.NmGaki
            End If

            ' The class is looked up again for each row from the combo box's current value, so all
            ' rows show the same class.
            Dim Class1 = G_TC.L_TC_CLASS.FindData(G_TeacherId, cmbClass.SelectedValue)
            dr("ClassName") = String.Format("{0} 年 {1} 組",
                                            Class1.Nen, Class1.Kumi)

            dr("JidoId") = jd1.JidoId
            dr("Syuseki") = jd1.MeiboNo
            dr("SeitoName") = jd1.Name

            ' With all terms checked, this branch fills only SHyouka1 to SHyouka3 and Title1 to
            ' Title3. The single-term columns stay empty, and the reverse holds for the
            ' single-term branch.
            If _KidoModeKbn = KidoMode.AYUMI Then
                If rdbGakiAll.Checked Then
                    ' Terms 1, 2 and 3 are fixed here whatever G_Gaki is, matching grid columns 5
                    ' to 7 that SetJD_INFO reads.
                    Dim JD_INFO1 = C_CL.L_JD_AYUMI_JIDO.FindData(jd1.JidoId, 1)
                    Dim JD_INFO2 = C_CL.L_JD_AYUMI_JIDO.FindData(jd1.JidoId, 2)
                    Dim JD_INFO3 = C_CL.L_JD_AYUMI_JIDO.FindData(jd1.JidoId, 3)
                    dr("SHyouka1") = JD_INFO1.SHyouka
                    dr("SHyouka2") = JD_INFO2.SHyouka
                    dr("SHyouka3") = JD_INFO3.SHyouka

                    ' The term headings come from header row 0 of the grid, columns 5 to 7.
                    dr("Title1") = sprBody_Sheet1.Cells(0, 5).Value
                    dr("Title2") = sprBody_Sheet1.Cells(0, 6).Value
                    dr("Title3") = sprBody_Sheet1.Cells(0, 7).Value
                Else
                    Dim JD_INFO1 = C_CL.L_JD_AYUMI_JIDO.FindData(jd1.JidoId, G_Gaki)
                    dr("SGnaiyo") = JD_INFO1.Sougou
                    dr("SKanten") = JD_INFO1.SKanten
                    dr("SHyouka") = JD_INFO1.SHyouka
                End If

            Else
                Dim JD_INFO1 = C_CL.L_JD_INFO.FindData(G_Gaki, jd1.JidoId)
                dr("SGnaiyo") = JD_INFO1.SGnaiyo
                dr("SKanten") = JD_INFO1.SKanten
                dr("SHyouka") = JD_INFO1.SHyouka
            End If

            Table.Rows.Add(dr)
        Next
        Return Table
    End Function

    ''' <summary>
    ''' Excelファイル作成処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcExcel()
        Dim Result As DialogResult
        Dim 保護者情報 As TC_PRINT_DEFAULT

        Result = DialogResult.OK
        ' As in ProcPrint, MENU mode skips the guardian dialog. Here the dialog opens in output
        ' mode rather than print mode.
        If _KidoModeKbn <> KidoMode.MENU Then

            Using frm As New ComDialog.ComKenin
                frm.ExecMode = ComDialog.ComKenin.起動モード.出力
                Select Case _KidoModeKbn
                    Case KidoMode.AYUMI
                        frm.PrintMode = ComDialog.ComKenin.印刷モード.歩み
                    Case KidoMode.SIDO, KidoMode.OTHER
                        frm.PrintMode = ComDialog.ComKenin.印刷モード.所見
                End Select
                Result = frm.ShowDialog(Me)
            End Using

        End If

        保護者情報 = Nothing
        Select Case _KidoModeKbn
            Case KidoMode.AYUMI
                保護者情報 = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
            Case KidoMode.SIDO, KidoMode.OTHER
                保護者情報 = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        End Select

        ' The class prefix comes from D_CL_INFO, not from the combo box used by GetPrintDataGaki.
        ' For example, Nen 3 and Kumi "2" give "3年2組_".
        Dim StrClass As String = CStr(C_CL.D_CL_INFO.Nen) + "年" + C_CL.D_CL_INFO.Kumi + "組_"

        If Result = DialogResult.OK Then
            Dim StrTempFile As String
            If rdbGakiAll.Checked Then
                StrTempFile = EXL_TMP_FILE_ALL
            Else
                StrTempFile = EXL_TMP_FILE_GAKI
            End If

            'ファイル選択ダイアログ表示
            Dim objGakki As SY_GAKI = C_CL.SY.L_SY_GAKI.FindData(C_CL.TC.D_TC_INFO.Gakisei, G_Gaki)
            Dim SaveFileName As String = String.Empty
            ' G_Gaki 9 is checked first, so a full-year selection is named "年間" even when the
            ' all-terms option is checked.
            If G_Gaki = 9 Then
                SaveFileName = String.Format(EXL_SAVE_FILE, "年間")
            ElseIf rdbGakiAll.Checked Then
                SaveFileName = String.Format(EXL_SAVE_FILE, "全学期")
            Else
                SaveFileName = String.Format(EXL_SAVE_FILE, objGakki.NmGaki)
            End If

            ' The class prefix is added in front of the formatted name to give the dialog's
            ' suggested file name.
            SaveFileName = StrClass & SaveFileName

            Dim strFilePath As String =
                ComShare.clsUtil.ExcelSaveFileDialog(Me,   ' 呼び出し元のフォーム
                                        StrTempFile,      ' テンプレートのファイル名
                                        SaveFileName)   ' ダイアログの初期表示ファイル名

            ' An empty path means the save dialog was cancelled, so nothing is written and no
            ' message is shown.
            If Not String.IsNullOrEmpty(strFilePath) Then
                Dim StrMsg As String = String.Empty
                MakeExcelFile(strFilePath, 保護者情報, StrMsg)

                ' If the main workbook recorded any creation errors, the method returns early. It
                ' then skips both the guardian workbook and the saved-location message.
                If XlsCreateErrorList.Count > 0 Then
                    Return
                End If

                ' The MENU check also guards the dereference of 保護者情報, which is Nothing in that
                ' mode. A guardian count of 0 skips the extra guardian output.
                If Not _KidoModeKbn = KidoMode.MENU Then
                    If CType(保護者情報.S01, Integer) > 0 Then
                        MakeExcelFileKenin(strFilePath, 保護者情報, StrMsg)
                    End If
                End If


                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.エクセルファイル保存先)
            End If

        End If
    End Sub
End Class
