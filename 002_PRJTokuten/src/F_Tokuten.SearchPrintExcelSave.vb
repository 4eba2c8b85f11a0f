' Refreshes, prints, exports to Excel and saves a per-unit test score tally for one class, shown
' across two spreads. ProcSearch rebuilds both grids and, when a unit is selected, loads its
' viewpoints and supplementary test, then fills scores, averages and totals. SetKantenCol then
' sets _KantenSu and the column layout. _KantenSu and _TC_HOJOBO, as left by the last search,
' decide which report ProcPrint builds and which template ProcExcel fills, so a search must run
' before either. ProcExecute stages edits into in-memory lists and writes them all in one database
' transaction.
Imports ComTeacher.TC_PRINT_DEFAULT
Imports ComTeacher.TC_TANGEN
Imports ComTeacher.TC_KANTEN
Imports ComTeacher.TC_TANGEN_HOJO
Imports ComDB.DBGlobal
Imports ComClass.CL
Imports AdvanceSoftware.ExcelCreator
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg
Imports ComShare.MS.clsMsg.メッセージID
Imports ComControl
'==============================================================================
'   Name        :   得点集計子【単元別】
'==============================================================================
Partial Public Class F_Tokuten
    Inherits ComHimaFormC

#Region "プロパティー"

    'スプレッドRC

    'Excel出力用

#End Region

#Region "画面制御"

#Region "コントロール初期化"

    ''' <summary>
    ''' 画面内容初期化
    ''' </summary>
    ''' <param name="Reason">画面表示理由</param>
    ''' <param name="params">パラメータ</param>
    ''' <remarks></remarks>
    Protected Overrides Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray params() As Object)

        ' Defaults to True. Only a call passing exactly one Boolean can turn it off, which keeps
        ' the checkbox states and passes False on to SetKantenInfo.
        Dim chk As Boolean = True

        If (params IsNot Nothing AndAlso params.Length = 1 AndAlso TypeOf params(0) Is Boolean) Then
            chk = CBool(params(0))
        End If

        ' Both grids are cleared and their header and detail cell settings rebuilt before any data
        ' is filled, so nothing from the previous unit remains.
        ResetSpread()
        HeaderCellSetInfo()
        DetailCellSetInfo()
        If chk Then
            Dim objChkbox As ComCheckBox
            For i As Integer = 1 To 5
                ' Controls.Find searches nested containers, and indexing its result with (0)
                ' throws if no control named chkInput1 to chkInput5 exists.
                objChkbox = CType(Me.Controls.Find("chkInput" & i.ToString, True)(0), ComCheckBox)
                objChkbox.Checked = False
                objChkbox.Enabled = False
            Next
            chkInputT.Checked = False
            chkInputT.Visible = False
        End If

        SetJidoInfo()

        ' With no unit, _TC_HOJOBO is cleared so that SetKantenCol, ProcPrint and ProcExcel all
        ' choose the layout without the supplementary column.
        If Not String.IsNullOrEmpty(_TangenCd) Then
            ' The viewpoint list and supplementary test must be loaded before SetKantenInfo and
            ' the score, average and total steps that follow, which depend on them.
            _TC_KANTEN = C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, _TangenCd)
            _TC_HOJOBO = C_TCN.L_TC_TANGEN_HOJO.FindUseTest(G_SubjectCd, _TangenCd)
            SetTangenInfo()
            SetKantenInfo(chk)
            SetTokutenInfo()
            SetClassAvg()
            SetGoukei(FpSpread1, -1)
            SetGoukei(FpSpread2, -1)
            SetClassAvgGoukei()
        Else
            _TC_HOJOBO = Nothing
        End If
        ' Runs after _TC_HOJOBO is set, because the column count and the visibility of the
        ' supplementary column are read from it.
        SetKantenCol()
        ControlSubject()
        ' Reads the viewpoint codes written into the header row, so it must follow the header fill
        ' above.
        ControlGengo()

        ControlSpread(-1, True)

        FpSpread1.CustomSaveBackColorAll()
        FpSpread2.CustomSaveBackColorAll()
        FpSpread1.CustomSetLeftTopCell(True)

        ' When the numeric keypad window is open, it is given the new viewpoint information and
        ' refreshed so it matches the grid.
        If _ComTenkey IsNot Nothing Then
            SetTenkeyKantenInfo()
            _ComTenkey.RefreshEx()
        End If

    End Sub

#End Region

#Region "観点列処理"

    ''' <summary>
    ''' Counts the displayed viewpoint columns and lays out both spreads to match. For Japanese with
    ''' chkGengo checked, a five-item list holding the combined knowledge code drops to 4, and a
    ''' supplementary test raises it to 5.
    ''' </summary>
    Private Sub SetKantenCol()
        ' ↓後段の処理で必要となる項目
        _KantenSu = 5
        If Not String.IsNullOrEmpty(_TangenCd) Then
            Dim TC_KANTENList = C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, _TangenCd)

            If G_SubjectCd.ToString() = InputCharTypeExtend.ToID(clsCst.教科コード.国語科) Then

                ' Walks backwards so that RemoveAt does not shift items that have not yet been
                ' visited.
                For i As Integer = TC_KANTENList.Count - 1 To 0 Step -1
                    ' Checked keeps the split kanji and vocabulary viewpoints and drops the
                    ' combined one. Unchecked does the reverse.
                    If chkGengo.Checked Then
                        If TC_KANTENList(i).KantenCd = clsCst.C_知技知技 Then
                            TC_KANTENList.RemoveAt(i)
                        End If
                    Else
                        If TC_KANTENList(i).KantenCd = clsCst.C_知技漢字 OrElse _
                         TC_KANTENList(i).KantenCd = clsCst.C_知技言葉 Then
                            TC_KANTENList.RemoveAt(i)
                        End If
                    End If
                Next
            End If
            _KantenSu = TC_KANTENList.Count

            ' The supplementary test takes one extra column, the one shown through COL_Taido.
            If _TC_HOJOBO IsNot Nothing Then
                _KantenSu += 1
            End If

        End If
        ' Six columns are narrowed to width 37, with a total column of 42, so the checkboxes step
        ' by 37 from 187: 187, 224, 261, 298, 335. chkInputT then sits 42 + 37 further, at 414.
        If _KantenSu = 6 Then
            FpSpread1.ActiveSheet.Columns(COL_JidoNm + 5).Visible = True
            FpSpread2.ActiveSheet.Columns(COL_JidoNm + 5).Visible = True
            FpSpread1.ActiveSheet.Columns(COL_Taido).Visible = True
            FpSpread2.ActiveSheet.Columns(COL_Taido).Visible = True
            FpSpread1.ActiveSheet.Columns(COL_JidoNm + 1).Width = 37
            FpSpread1.ActiveSheet.Columns(COL_JidoNm + 2).Width = 37
            FpSpread1.ActiveSheet.Columns(COL_JidoNm + 3).Width = 37
            FpSpread1.ActiveSheet.Columns(COL_JidoNm + 4).Width = 37
            FpSpread1.ActiveSheet.Columns(COL_JidoNm + 5).Width = 37
            FpSpread1.ActiveSheet.Columns(COL_Goukei).Width = 42
            FpSpread1.ActiveSheet.Columns(COL_Taido).Width = 37
            FpSpread2.ActiveSheet.Columns(COL_JidoNm + 1).Width = 37
            FpSpread2.ActiveSheet.Columns(COL_JidoNm + 2).Width = 37
            FpSpread2.ActiveSheet.Columns(COL_JidoNm + 3).Width = 37
            FpSpread2.ActiveSheet.Columns(COL_JidoNm + 4).Width = 37
            FpSpread2.ActiveSheet.Columns(COL_JidoNm + 5).Width = 37
            FpSpread2.ActiveSheet.Columns(COL_Goukei).Width = 42
            FpSpread2.ActiveSheet.Columns(COL_Taido).Width = 37

            chkInput1.Left = 187
            chkInput2.Left = chkInput1.Left + 37
            chkInput3.Left = chkInput2.Left + 37
            chkInput4.Left = chkInput3.Left + 37
            chkInput5.Left = chkInput4.Left + 37
            chkInputT.Left = chkInput5.Left + 42 + 37

            chkInput5.Visible = True
            chkInputT.Visible = True
        Else
            ' With a supplementary test but fewer than six columns, the fifth viewpoint column
            ' gives way to the supplementary column.
            If _TC_HOJOBO IsNot Nothing Then
                FpSpread1.ActiveSheet.Columns(COL_JidoNm + 5).Visible = False
                FpSpread2.ActiveSheet.Columns(COL_JidoNm + 5).Visible = False
                FpSpread1.ActiveSheet.Columns(COL_Taido).Visible = True
                FpSpread2.ActiveSheet.Columns(COL_Taido).Visible = True
                chkInputT.Visible = True
            Else
                FpSpread1.ActiveSheet.Columns(COL_JidoNm + 5).Visible = True
                FpSpread2.ActiveSheet.Columns(COL_JidoNm + 5).Visible = True
                FpSpread1.ActiveSheet.Columns(COL_Taido).Visible = False
                FpSpread2.ActiveSheet.Columns(COL_Taido).Visible = False
                chkInputT.Visible = False
            End If

            ' All columns are widened to 44, so the checkboxes sit at 195, 239, 283, 327, 371 and
            ' chkInputT at 415.
            FpSpread1.ActiveSheet.Columns(COL_JidoNm + 1).Width = 44
            FpSpread1.ActiveSheet.Columns(COL_JidoNm + 2).Width = 44
            FpSpread1.ActiveSheet.Columns(COL_JidoNm + 3).Width = 44
            FpSpread1.ActiveSheet.Columns(COL_JidoNm + 4).Width = 44
            FpSpread1.ActiveSheet.Columns(COL_JidoNm + 5).Width = 44
            FpSpread1.ActiveSheet.Columns(COL_Goukei).Width = 44
            FpSpread1.ActiveSheet.Columns(COL_Taido).Width = 44
            FpSpread2.ActiveSheet.Columns(COL_JidoNm + 1).Width = 44
            FpSpread2.ActiveSheet.Columns(COL_JidoNm + 2).Width = 44
            FpSpread2.ActiveSheet.Columns(COL_JidoNm + 3).Width = 44
            FpSpread2.ActiveSheet.Columns(COL_JidoNm + 4).Width = 44
            FpSpread2.ActiveSheet.Columns(COL_JidoNm + 5).Width = 44
            FpSpread2.ActiveSheet.Columns(COL_Goukei).Width = 44
            FpSpread2.ActiveSheet.Columns(COL_Taido).Width = 44

            chkInput1.Left = 195
            chkInput2.Left = chkInput1.Left + 44
            chkInput3.Left = chkInput2.Left + 44
            chkInput4.Left = chkInput3.Left + 44
            chkInput5.Left = chkInput4.Left + 44
            chkInputT.Left = chkInput5.Left + 44
            ' chkInput5 is hidden when there is no fifth viewpoint or when the fifth column is
            ' hidden for the supplementary test.
            If _KantenSu < 5 OrElse _TC_HOJOBO IsNot Nothing Then
                chkInput5.Visible = False
            Else
                chkInput5.Visible = True
            End If
        End If
    End Sub

#End Region

#Region "印刷処理"

    ''' <summary>
    ''' The report type follows the same rule as SetKantenCol: six columns use R_Tokuten3, a
    ''' supplementary test uses R_Tokuten2, and anything else uses R_Tokuten. The Finally block
    ''' disposes the report even if building the data or the viewer throws.
    ''' </summary>
    Private Sub ProcPrint()

        Dim rpt As GrapeCity.ActiveReports.SectionReport = Nothing

        Try
            If _KantenSu = 6 Then
                rpt = New R_Tokuten3()
            ElseIf _TC_HOJOBO IsNot Nothing Then
                rpt = New R_Tokuten2()
            Else
                rpt = New R_Tokuten()
            End If

            ' The data table stays alive until the modal preview closes, because the report reads
            ' it while it is shown.
            Using dt As DataTable = GetPrintData()
                rpt.DataSource = dt
                Using frm As New ComReport.ComViewer
                    frm.Title = Title & SubTitle
                    frm.Report = rpt
                    frm.ShowDialog(GetWindow())
                End Using
            End Using

        Finally
            If rpt IsNot Nothing Then
                rpt.Dispose()
                rpt = Nothing
            End If
        End Try

    End Sub

#End Region

#Region "Excel処理"

    ''' <summary>
    ''' Uses the template for the six-column layout or the template for the standard layout. The
    ''' user picks a path, and OpenBook fills whatever file is at that path. An empty return from
    ''' the dialog means cancel, and nothing is written.
    ''' </summary>
    Private Sub ProcExcel()

        Dim strTemplateFilePath As String = String.Empty
        Dim strFileName As String = String.Empty
        Dim strSaveFileName As String = String.Empty
        Dim strSheetName As String = C_CL.D_CL_INFO.Nen & "年" & C_CL.D_CL_INFO.Kumi & "組_"

        If _KantenSu = 6 Then
            strTemplateFilePath = EXL_TMP_FILE7
        Else
            strTemplateFilePath = EXL_TMP_FILE6
        End If
        ' For year 3, class 2, the default name becomes "3年2組_テスト得点表【単元別】（unit name）.xlsx".
        strSaveFileName = System.IO.Path.GetFileNameWithoutExtension(strSheetName & "テスト得点表【単元別】") & _
                                   "（" & _TC_TANGEN.TangenNm & "）.xlsx"
        ' The dialog is owned by the keypad window when it is open, otherwise by this form.
        If _ComTenkey IsNot Nothing Then
            strFileName = clsUtil.ExcelSaveFileDialog(_ComTenkey, strTemplateFilePath, strSaveFileName)
        Else
            strFileName = clsUtil.ExcelSaveFileDialog(Me, strTemplateFilePath, strSaveFileName)
        End If

        'キャンセルされた場合は終了
        If String.IsNullOrEmpty(strFileName) Then
            Exit Sub
        End If
        XlsCreator1.OpenBook(strFileName, String.Empty)

        Dim intY As Integer
        Dim intX As Integer
        With XlsCreator1

            .Cell(clsUtil.ExlR1C1ToA1(E_ROW_Title, E_COL_SubjectNm)).Value = "テスト得点表・単元別" & Space(10) & "【" & _
                                      G_SY.L_SY_SUBJECT.FindData(G_SubjectCd).SubjectNm & "】"
            .Cell(clsUtil.ExlR1C1ToA1(E_ROW_Title, E_COL_Class)).Value = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"
            .Cell(clsUtil.ExlR1C1ToA1(E_ROW_Title, E_COL_Gaki)).Value = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, G_Gaki).NmGaki
            .Cell(clsUtil.ExlR1C1ToA1(E_ROW_Title, E_COL_Date)).Value = "出力日：" & DateTime.Now.ToShortDateString()

            .Cell(clsUtil.ExlR1C1ToA1(E_ROW_TangenNm, E_COL_JidoNm + 1)).Value = _TC_TANGEN.TangenNm
            .Cell(clsUtil.ExlR1C1ToA1(E_ROW_TangenHaiten, E_COL_JidoNm + 1)).Value = FpSpread1_Sheet1.Cells(ROW_Title2, COL_Goukei).Text
            ' Walks spread columns COL_JidoNm+1 to +7 and skips hidden ones, so the Excel columns
            ' are packed without gaps. The pupil rows and the summary row below use the same
            ' visibility test on FpSpread1, so all three stay aligned. This relies on SetKantenCol
            ' giving both spreads the same visibility.
            intX = E_COL_JidoNm + 1
            For i As Integer = 1 To 7
                Dim intFpCol As Integer = COL_JidoNm + i
                If FpSpread1_Sheet1.Columns(intFpCol).Visible = False Then
                    Continue For
                End If
                .Cell(clsUtil.ExlR1C1ToA1(E_ROW_KantenNm, intX)).Value = clsUtil.ExlTopDownChg(FpSpread1_Sheet1.Cells(ROW_Title1, intFpCol).Text)
                .Cell(clsUtil.ExlR1C1ToA1(E_ROW_Haiten, intX)).Value = FpSpread1_Sheet1.Cells(ROW_Title2, intFpCol).Text
                intX += 1
            Next

            ' Counts pupils written, starting at 1. Pupil n goes to Excel row E_ROW_Haiten + n,
            ' directly under the max-score row.
            Dim intRow As Integer = 1
            Dim fp As ComSpread.ComSpread
            For FpNo As Integer = 1 To 2
                fp = GetFpSpread(FpNo)

                For intFpRow As Integer = ROW_Title2 + 1 To fp.ActiveSheet.RowCount - 1
                    ' The last row of FpSpread2 is not a pupil. It is written separately below as
                    ' the summary row.
                    If fp.Name = FpSpread2.Name AndAlso intFpRow = fp.ActiveSheet.RowCount - 1 Then
                        Exit For
                    End If
                    Dim strJidoId As String = fp.ActiveSheet.Cells(intFpRow, COL_JidoId).Text
                    ' Rows without a pupil ID, such as blank padding rows, are skipped and use no
                    ' Excel row.
                    If String.IsNullOrEmpty(strJidoId) Then
                        Continue For
                    End If
                    intY = E_ROW_Haiten + intRow
                    .Cell(clsUtil.ExlR1C1ToA1(intY, E_COL_MeiboNo)).Value = fp.ActiveSheet.Cells(intFpRow, COL_MeiboNo).Text
                    .Cell(clsUtil.ExlR1C1ToA1(intY, E_COL_JidoNm)).Value = fp.ActiveSheet.Cells(intFpRow, COL_JidoNm).Text
                    intX = E_COL_JidoNm + 1

                    For j As Integer = 1 To 7
                        Dim intFpCol As Integer = COL_JidoNm + j
                        If FpSpread1_Sheet1.Columns(intFpCol).Visible = False Then
                            Continue For
                        End If
                        .Cell(clsUtil.ExlR1C1ToA1(intY, intX)).Value = fp.ActiveSheet.Cells(intFpRow, intFpCol).Text

                        ' The supplementary column is centred and coloured by grade. Any text
                        ' other than A or B, including blank, gets the C colour.
                        If intFpCol = COL_Taido Then
                            .Cell(clsUtil.ExlR1C1ToA1(intY, intX)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                            ' 態度の評価に応じて文字色を設定
                            Select Case fp.ActiveSheet.Cells(intFpRow, intFpCol).Text
                                Case "A"
                                    .Cell(clsUtil.ExlR1C1ToA1(intY, intX)).Attr.FontColor = clsUtil.ExlColorChg(clsCst.Color_評価A)
                                Case "B"
                                    .Cell(clsUtil.ExlR1C1ToA1(intY, intX)).Attr.FontColor = clsUtil.ExlColorChg(clsCst.Color_評価B)
                                Case Else
                                    .Cell(clsUtil.ExlR1C1ToA1(intY, intX)).Attr.FontColor = clsUtil.ExlColorChg(clsCst.Color_評価C)
                            End Select
                        End If
                        intX += 1
                    Next
                    intRow += 1
                Next
            Next

            ' Treats the template as holding 45 pupil rows and deletes the unused ones. For
            ' example, 38 pupils leave intRow at 39 and 45 - 38 = 7 rows are removed. With 45 or
            ' more pupils nothing is removed.
            If 45 - (intRow - 1) > 0 Then
                .RowDelete(E_ROW_Haiten + intRow - 1, 45 - (intRow - 1))
            End If

            Dim intFpColJido As Integer
            intX = E_COL_JidoNm + 1
            For i As Integer = 1 To 7
                intFpColJido = COL_JidoId + i
                Dim intFpCol As Integer = COL_JidoNm + i
                If FpSpread1_Sheet1.Columns(intFpCol).Visible = False Then
                    Continue For
                End If
                ' Once the surplus rows are gone, this row follows the pupils. It receives the
                ' last row of FpSpread2, column by column, under the same visibility filter.
                .Cell(clsUtil.ExlR1C1ToA1(E_ROW_Haiten + intRow, intX)).Value = FpSpread2_Sheet1.Cells(FpSpread2_Sheet1.RowCount - 1, intFpCol).Text
                intX += 1
            Next

            .SheetName = clsUtil.ExlSheetNameChg((C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"))
            ' Closing with True writes the filled workbook to the chosen file before the
            ' completion message is shown.
            XlsCreator1.CloseBook(True)
            ShowMessage(Me, Excel出力完了)
        End With

    End Sub

#End Region

#Region "データ登録処理"

    ''' <summary>
    ''' Returns True only after a commit. Any failure rolls back, rethrows to the caller and never
    ''' yields False. _ExecFlg stays set for the whole call and is cleared in the outer Finally, and
    ''' the connection is closed whether or not the writes succeed.
    ''' </summary>
    Private Function ProcExecute() As Boolean

        Try
            _ExecFlg = True

            ' Test scores are staged only when a unit is selected. The print defaults below are
            ' staged either way.
            If Not String.IsNullOrEmpty(_TangenCd) Then
                SetJD_TEST()
            End If

            Dim TC_PRINT_DEFAULT As ComTeacher.TC_PRINT_DEFAULT = SetTC_PRINT_DEFAULT()
            G_TC.L_TC_PRINT_DEFAULT.SetData(TC_PRINT_DEFAULT)

            Try
                G_DB.Connect()
                Try
                    G_DB.BeginTransaction()
                    ' The five updates run inside one transaction, so a failure in any of them
                    ' undoes all of them.
                    C_TCN.L_TC_TANGEN.updateM_TANGEN()
                    C_CL.L_JD_TEST.updateD_TOKUTEN()
                    C_CL.L_JD_TOKUTEN_SYO.updateD_TOKUTEN_SYO()
                    C_CL.L_JD_TOKUTEN_HOJO.updateD_TOKUTEN_HOJO()
                    G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()
                    G_DB.Commit()
                    Return True
                Catch ex As Exception
                    G_DB.RollBack()
                    Throw
                End Try
            Finally
                G_DB.DisConnect(True)
            End Try
        Finally
            _ExecFlg = False
        End Try

    End Function

#End Region

#Region "科目コントロール"

    Private Sub SetTangenCombo()
        ' After loading the unit list, the selection is cleared so no unit starts out chosen.
        C_CL.SetTangenCombo(cmbTangenCd, G_Gaki, G_SubjectCd, 単元コンボ区分.単元実施科目)
        ClearTangenCombo()
    End Sub

    Private Sub ClearTangenCombo()
        ' Emptying _TangenCd makes the next ProcSearch take the no-unit path. _TC_TANGEN is
        ' replaced with a blank instance rather than Nothing.
        cmbTangenCd.SelectedIndex = -1
        _TangenCd = String.Empty
        _TC_TANGEN = New ComTeacher.TC_TANGEN
    End Sub

    Private Sub SetTangenInfo()
        ' chkGengo is checked exactly when the unit's Gengo value equals ペア区分.後.
        chkGengo.Checked = _TC_TANGEN.Gengo = clsCst.ペア区分.後
    End Sub

    Private Sub ControlSubject()

        ' The button is shown only for the listed subject codes and hidden for all others.
        btnSyosetsu.Visible = _
            G_SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.国語科) _
            OrElse G_SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.社会科) _
            OrElse G_SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.地理) _
            OrElse G_SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.歴史) _
            OrElse G_SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.理科) _
            OrElse G_SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.数学) _
            OrElse G_SubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.技術)

    End Sub

    Private Sub ControlGengo()
        ' For subjects other than Japanese, only the panel is hidden, and the state of chkGengo is
        ' left unchanged.
        If G_SubjectCd.ToString() <> InputCharTypeExtend.ToID(clsCst.教科コード.国語科) Then
            pnlGengo.Visible = False
            Return
        Else
            pnlGengo.Visible = True
        End If

        Dim bFlg As Boolean = False
        ' Scans the header row of the first five columns after COL_JidoId for any of the three
        ' knowledge viewpoint codes. If none is found, chkGengo is unchecked and disabled, so the
        ' toggle is offered only when the unit has such a viewpoint.
        For i As Integer = 1 To 5
            Dim intCol As Integer = COL_JidoId + i
            Dim strKanten = FpSpread1_Sheet1.Cells(ROW_Title2, intCol).Text
            If G_SubjectCd.ToString() = InputCharTypeExtend.ToID(clsCst.教科コード.国語科) AndAlso _
             (strKanten = clsCst.C_知技知技.ToString OrElse _
              strKanten = clsCst.C_知技漢字.ToString OrElse _
              strKanten = clsCst.C_知技言葉.ToString) Then
                bFlg = True
                Exit For
            End If

        Next
        If bFlg Then
            chkGengo.Enabled = True
        Else
            chkGengo.Checked = False
            chkGengo.Enabled = False
        End If
    End Sub

#End Region

#End Region

End Class
