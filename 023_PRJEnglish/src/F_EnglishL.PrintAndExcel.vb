' Saves the foreign-language grid back into per-pupil records and outputs those records as a print
' preview or an Excel file. SetJD_INFO copies grid rows into the pupil records. GetPrintDataGaki
' then reads those records back, not the grid, so grid edits reach a printout only after they have
' been copied. ProcPrint and ProcExcel follow the same order. Outside MENU mode they first show
' the ComKenin dialog. Next they load the TC_PRINT_DEFAULT row for the start mode. Last, they pick
' a report class or Excel template from the start mode, the grade (below 5 or not) and the
' rdbGaiInput2 layout.
Imports ComDB
Imports ComShare
Imports ComTeacher
Imports PRJ_TsutiSakusei

Partial Public Class F_EnglishL
    Inherits ComControl.ComHimaFormC

#Region "Excelファイルパス 印刷マイドキュメント参照"
#End Region

#Region "非表示フォント対応"
    ''' <summary>
    ''' Looks up the font-control record for the current teacher and year and writes back the
    ''' checkbox state. The key fields are assigned again before SetData, so the stored record
    ''' carries the current teacher and year whatever FindData returned.
    ''' </summary>
    Private Sub SetTC_FNC()
        Dim fnc As TC_FNC = DBGlobal.G_TC.L_TC_FNC.FindData(GL.G_TeacherId, GL.G_Nen)
        With fnc
            .TeacherId = GL.G_TeacherId
            .Nen = GL.G_Nen
            .GaiFontControl = clsUtil.GetCheckBoxValue(chkFontControl.Checked)
            DBGlobal.G_TC.L_TC_FNC.SetData(fnc)
        End With
    End Sub
#End Region

    ''' <summary>
    ''' The loop variable is used as the row argument of GetValue(row, column). Rows 1 through the
    ''' pupil count are read, and each row is matched to its pupil record through the ID in column
    ''' 9, not through its position.
    ''' </summary>
    Private Sub SetJD_INFO()
        If _KidoModeKbn = KidoMode.AYUMI Then
            Dim ssData As FarPoint.Win.Spread.Model.DefaultSheetDataModel = Me.sprBody_Sheet1.Models.Data
            Dim jidoId As String = String.Empty
            For colIndex As Int16 = 1 To C_CL.L_JD_BASE.LIST.Count
                jidoId = CStr(ssData.GetValue(colIndex, 9))
                Dim ayumi As ComClass.JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(jidoId, GL.G_Gaki)
                With ayumi
                    .JidoId = jidoId
                    .Gaki = GL.G_Gaki
                    ' In AYUMI mode the grid columns 3, 5 and 7 map to Language, LKanten and
                    ' LHyouka.
                    .Language = Me.sprBody_Sheet1.Cells(colIndex, 3).Value
                    .LKanten = Me.sprBody_Sheet1.Cells(colIndex, 5).Value
                    .LHyouka = Me.sprBody_Sheet1.Cells(colIndex, 7).Value
                    C_CL.L_JD_AYUMI_JIDO.SetData(ayumi)
                End With
            Next
        Else
            Dim ssData As FarPoint.Win.Spread.Model.DefaultSheetDataModel = Me.sprBody_Sheet1.Models.Data
            Dim jidoId As String = String.Empty
            For colIndex As Int16 = 1 To C_CL.L_JD_BASE.LIST.Count
                jidoId = CStr(ssData.GetValue(colIndex, 9))
                Dim info As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(GL.G_Gaki, jidoId)
                With info
                    ' An empty JidoId marks a record that is not yet registered. Its keys are
                    ' filled in and it is handed to SetData before the values below are assigned
                    ' to the same object.
                    If String.IsNullOrEmpty(.JidoId) Then
                        .JidoId = jidoId
                        .Gaki = GL.G_Gaki
                        C_CL.L_JD_INFO.SetData(info)
                    End If
                    ' The layout option decides which fields are written. When checked, only
                    ' column 8 goes to GSyoken. Otherwise columns 3, 5 and 7 go to the activity,
                    ' viewpoint and grade fields. The fields of the other layout keep their
                    ' earlier values.
                    If rdbGaiInput2.Checked Then
                        'その他記録を取らない場合
                        .GSyoken = ssData.GetValue(colIndex, 8)
                    Else
                        .GKatsudo = ssData.GetValue(colIndex, 3)  'その他活動
                        .GKanten = ssData.GetValue(colIndex, 5)  'その他観点
                        .GHyouka = ssData.GetValue(colIndex, 7)  '評価
                    End If
                End With
            Next
        End If
    End Sub

    ''' <summary>
    ''' In MENU mode no dialog is shown and blnCrntFlg stays OK, so printing goes straight on. In
    ''' the other modes, cancelling the dialog skips the report entirely.
    ''' </summary>
    Private Sub ProcPrint()
        Dim blnCrntFlg As DialogResult = DialogResult.OK
        '権人数設定ダイアログ
        If _KidoModeKbn <> KidoMode.MENU Then
            '［帳票種類：通知票］
            Using keninForm As New ComDialog.ComKenin
                keninForm.ExecMode = ComDialog.ComKenin.起動モード.印刷する
                Select Case _KidoModeKbn
                    Case KidoMode.AYUMI
                        keninForm.PrintMode = ComDialog.ComKenin.印刷モード.AYUMI
                    Case KidoMode.OTHER
                        '動作指針の場合
                        keninForm.PrintMode = ComDialog.ComKenin.印刷モード.SIDO
                    Case Else
                End Select
                blnCrntFlg = keninForm.ShowDialog(Me)
            End Using
        End If

        'レポート出力順の取得
        Dim p As TC_PRINT_DEFAULT = Nothing
        ' p stays Nothing in MENU mode. Only the AYUMI and OTHER branches below read it, mapping
        ' S01 to KeninSu and S02–S06 to SetKenin1–5.
        Select Case _KidoModeKbn
            Case KidoMode.AYUMI
                p = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
            Case KidoMode.OTHER
                p = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
            Case Else
        End Select
        ' The names for viewpoint codes 11, 12 and 13 are fetched whatever the mode. Only
        ' R_English and R_English_Sido use them, as the KANTEN1–3 headings.
        Dim k1 As TaldeLix.SY_KANTEN = DBGlobal.G_SY.L_SY_KANTEN.FindData(1, clsUtil.GetKanten(11, 0))    '観点の名称取得用
        Dim k2 As TaldeLix.SY_KANTEN = DBGlobal.G_SY.L_SY_KANTEN.FindData(1, clsUtil.GetKanten(12, 0))    '観点の名称取得用
        Dim k3 As TaldeLix.SY_KANTEN = DBGlobal.G_SY.L_SY_KANTEN.FindData(1, clsUtil.GetKanten(13, 0))    '観点の名称取得用
        If blnCrntFlg = Windows.Forms.DialogResult.OK Then
            'Reportクラス取得
            Dim r As Object = Nothing

            Select Case _KidoModeKbn
                Case KidoMode.MENU
                    If rdbGaiInput2.Checked Then
                        r = New PRJ_English.R_English2
                    Else
                        r = New PRJ_English.R_English
                        CType(r, R_English).KANTEN1 = k1.KantenSeiNm
                        CType(r, R_English).KANTEN2 = k2.KantenSeiNm
                        CType(r, R_English).KANTEN3 = k3.KantenSeiNm
                    End If
                Case KidoMode.OTHER
                    If rdbGaiInput2.Checked Then
                        r = New PRJ_English.R_English_Sido2
                        '権人数セット
                        With CType(r, PRJ_English.R_English_Sido2)
                            .KeninSu = p.S01
                            .SetKenin1 = p.S02
                            .SetKenin2 = p.S03
                            .SetKenin3 = p.S04
                            .SetKenin4 = p.S05
                            .SetKenin5 = p.S06
                        End With
                    Else
                        r = New PRJ_English.R_English_Sido
                        CType(r, R_English_Sido).KANTEN1 = k1.KantenSeiNm
                        CType(r, R_English_Sido).KANTEN2 = k2.KantenSeiNm
                        CType(r, R_English_Sido).KANTEN3 = k3.KantenSeiNm
                        '権人数セット
                        With CType(r, PRJ_English.R_English_Sido)
                            .KeninSu = p.S01
                            .SetKenin1 = p.S02
                            .SetKenin2 = p.S03
                            .SetKenin3 = p.S04
                            .SetKenin4 = p.S05
                            .SetKenin5 = p.S06
                        End With
                    End If
                Case KidoMode.AYUMI
                    ' The grade picks the layout. For example, G_Nen 4 gives R_English_Ayumi2 and
                    ' G_Nen 5 gives R_English_Ayumi. Both take their three column headings from
                    ' the Title of Gaikokugo details 0, 1 and 2 for that grade.
                    If GL.G_Nen < 5 Then
                        r = New PRJ_English.R_English_Ayumi2
                        '権人数セット
                        With CType(r, PRJ_English.R_English_Ayumi2)
                            .KeninSu = p.S01
                            .SetKenin1 = p.S02
                            .SetKenin2 = p.S03
                            .SetKenin3 = p.S04
                            .SetKenin4 = p.S05
                            .SetKenin5 = p.S06
                            '分野名
                            .TGaku = G_Page.Item(GL.G_Nen).SEIKATSU.Gaikokugo.Detail(0).Title
                            .TKan = G_Page.Item(GL.G_Nen).SEIKATSU.Gaikokugo.Detail(1).Title
                            .THyo = G_Page.Item(GL.G_Nen).SEIKATSU.Gaikokugo.Detail(2).Title
                        End With
                    Else
                        r = New PRJ_English.R_English_Ayumi
                        '権人数セット
                        With CType(r, PRJ_English.R_English_Ayumi)
                            .KeninSu = p.S01
                            .SetKenin1 = p.S02
                            .SetKenin2 = p.S03
                            .SetKenin3 = p.S04
                            .SetKenin4 = p.S05
                            .SetKenin5 = p.S06
                            '分野名
                            .TGaku = G_Page.Item(GL.G_Nen).SEIKATSU.Gaikokugo.Detail(0).Title
                            .TKan = G_Page.Item(GL.G_Nen).SEIKATSU.Gaikokugo.Detail(1).Title
                            .THyo = G_Page.Item(GL.G_Nen).SEIKATSU.Gaikokugo.Detail(2).Title
                        End With
                    End If

                Case Else
            End Select

            ' r is typed Object, so the DataSource and Dispose calls below are late-bound. rpt is
            ' the same instance cast for the viewer.
            Dim rpt As GrapeCity.ActiveReports.SectionReport = CType(r, GrapeCity.ActiveReports.SectionReport)
            'プレビュー画面の表示
            Try
                ' The data table lives only while the modal viewer is open. The Finally block
                ' disposes the report even if building the data or the preview throws.
                Using _tbl As System.Data.DataTable = GetPrintDataGaki()
                    r.DataSource = _tbl
                    Using frm As New ComReport.ComViewer()
                        frm.Title = Me.Title & Me.SubTitle
                        frm.Report = rpt
                        frm.ShowDialog()
                    End Using
                End Using
            Finally
                If r IsNot Nothing Then
                    r.Dispose()
                    r = Nothing
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds one row per pupil, in L_JD_BASE.LIST order, with every column typed as a string.
    ''' Report name, output date, term and class are repeated on every row so each report record is
    ''' self-contained.
    ''' </summary>
    Public Function GetPrintDataGaki() As System.Data.DataTable
        Dim dt As New System.Data.DataTable
        With dt
            .Columns.Add("ReportName", GetType(System.String))
            .Columns.Add("OutputDate", GetType(System.String))
        End With
        dt.Columns.Add("GakkiName", GetType(System.String))
        dt.Columns.Add("ClassName", GetType(System.String))
        dt.Columns.Add("JidoId", GetType(System.String))
        dt.Columns.Add("Syuseki", GetType(System.String))
        dt.Columns.Add("SeitoName", GetType(System.String))
        dt.Columns.Add("GKatsudo", GetType(System.String))
        dt.Columns.Add("GKanten", GetType(System.String))
        dt.Columns.Add("GHyouka", GetType(System.String))
        dt.Columns.Add("GSyoken", GetType(System.String))
        dt.Columns.Add("Hojobo1", GetType(System.String))
        dt.Columns.Add("Hojobo2", GetType(System.String))
        dt.Columns.Add("Hojobo3", GetType(System.String))
        '学期名
        Dim sgaki As TaldeLix.SY_GAKI = C_CL.SY.L_SY_GAKI.FindData(C_CL.TC.D_TC_INFO.Gakisei, GL.G_Gaki)
        '児童分
        For Each t As ComClass.JD_BASE In C_CL.L_JD_BASE.LIST
            Dim b As ComClass.JD_BASE = t
            Dim dr As System.Data.DataRow = dt.NewRow()
            'レポート名称
            dr.Item("ReportName") = REPORT_NAME
            '出力日付
            dr.Item("OutputDate") = "出力日：" & String.Format("{0}/{1}/{2}", Now.Year, Now.Month.ToString.PadLeft(2, "0"c), Now.Day.ToString.PadLeft(2, "0"c))
            dr.Item("GakkiName") = IIf(sgaki.NmGaki = "", "年　間", sgaki.NmGaki)
            'クラス
            Dim clData As TC_CLASS = DBGlobal.G_TC.L_TC_CLASS.FindData(GL.G_TeacherId, cmbClass.SelectedValue)
            dr.Item("ClassName") = String.Format("{0} 年 {1} 組", clData.Nen, clData.Kumi)

            dr.Item("JidoId") = b.JidoId
            dr.Item("Syuseki") = b.MeiboNo
            dr.Item("SeitoName") = b.Name
            ' AYUMI rows come from JD_AYUMI_JIDO and leave GSyoken unset. The Hojobo columns are
            ' filled only for AYUMI with a grade below 5, and stay unset in every other case.
            If _KidoModeKbn = KidoMode.AYUMI Then
                Dim jad As ComClass.JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(b.JidoId, GL.G_Gaki)
                dr.Item("GKatsudo") = jad.Language  'その他活動
                dr.Item("GKanten") = jad.LKanten  'その他観点
                dr.Item("GHyouka") = jad.LHyouka  '評価
                If GL.G_Nen < 5 Then
                    ' Each call passes the term, the pupil, the fixed argument 14 and one of the
                    ' viewpoint codes 11, 12 and 13, matching the k1–k3 headings used for
                    ' printing.
                    Dim v1 As ComClass.JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(GL.G_Gaki, b.JidoId, 14, clsUtil.GetKanten(11, 0))
                    Dim v2 As ComClass.JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(GL.G_Gaki, b.JidoId, 14, clsUtil.GetKanten(12, 0))
                    Dim v3 As ComClass.JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(GL.G_Gaki, b.JidoId, 14, clsUtil.GetKanten(13, 0))
                    dr.Item("Hojobo1") = v1.Hyoka   '評価
                    dr.Item("Hojobo2") = v2.Hyoka   '評価
                    dr.Item("Hojobo3") = v3.Hyoka   '評価
                End If
            Else
                ' All four JD_INFO fields are copied whichever layout option is chosen; the report
                ' class selected in ProcPrint decides which of them appear.
                With C_CL.L_JD_INFO.FindData(GL.G_Gaki, b.JidoId)
                    dr.Item("GKatsudo") = .GKatsudo  'その他活動
                    dr.Item("GKanten") = .GKanten    'その他観点
                    dr.Item("GHyouka") = .GHyouka    '評価
                    dr.Item("GSyoken") = .GSyoken
                End With
            End If
            dt.Rows.Add(dr)

        Next
        Return dt
    End Function

    ''' <summary>
    ''' Follows ProcPrint's dialog and print-default steps with the dialog in EXCEL mode, then
    ''' writes one workbook in one or two passes.
    ''' </summary>
    Private Sub ProcExcel()
        Dim blnCrntFlg As DialogResult = DialogResult.OK
        '権人数設定ダイアログ
        If _KidoModeKbn <> KidoMode.MENU Then
            '［レイアウト：ユーザー定義］
            Using keninForm As New ComDialog.ComKenin
                keninForm.ExecMode = ComDialog.ComKenin.起動モード.EXCEL
                Select Case _KidoModeKbn
                    Case KidoMode.AYUMI
                        keninForm.PrintMode = ComDialog.ComKenin.印刷モード.AYUMI
                    Case KidoMode.OTHER
                        '動作指針の場合
                        keninForm.PrintMode = ComDialog.ComKenin.印刷モード.SIDO
                    Case Else
                End Select
                blnCrntFlg = keninForm.ShowDialog(Me)
            End Using
        End If

        'レポート出力順の取得
        Dim p As TC_PRINT_DEFAULT = Nothing
        Select Case _KidoModeKbn
            Case KidoMode.AYUMI
                p = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
            Case KidoMode.OTHER
                p = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
            Case Else
        End Select
        If blnCrntFlg = Windows.Forms.DialogResult.OK Then
            Dim tmpfilename As String
            Dim savefilename As String
            Dim savepath = String.Empty
            ' Template choice: the GAKI template by default. AYUMI with a grade below 5 uses GAK2.
            ' MENU or OTHER with the second layout option uses GAK3. AYUMI with grade 5 or above
            ' keeps the default.
            Dim templatefile As String = EXL_TMP_FILE_GAKI
            Dim strTitle As String

            ' For Nen 3 and Kumi 2 the prefix is "3年2組_". It is placed before EXL_SAVE_FILE, which
            ' is formatted with the term name, or 年間 when the name is empty.
            strTitle = CStr(C_CL.D_CL_INFO.Nen) & "年" & C_CL.D_CL_INFO.Kumi & "組_"
            If _KidoModeKbn = KidoMode.AYUMI Then
                If GL.G_Nen < 5 Then
                    templatefile = EXL_TMP_FILE_GAK2
                End If
            Else
                If rdbGaiInput2.Checked Then
                    templatefile = EXL_TMP_FILE_GAK3
                End If
            End If
            'Excelファイルを保存するダイアログを表示
            Dim _sgaki As TaldeLix.SY_GAKI = C_CL.SY.L_SY_GAKI.FindData(C_CL.TC.D_TC_INFO.Gakisei, GL.G_Gaki)
            savefilename = String.Format(EXL_SAVE_FILE, IIf(_sgaki.NmGaki = "", "年間", _sgaki.NmGaki))
            savefilename = strTitle & savefilename

            savepath = clsUtil.ExcelSaveFileDialog(Me, templatefile, savefilename)
            ' An empty path means the save dialog was cancelled, so nothing is written and no
            ' message is shown.
            If Not String.IsNullOrEmpty(savepath) Then
                tmpfilename = String.Empty
                MakeExcelFile(savepath, p, tmpfilename)
                ' MakeExcelFile reports problems through XlsCreateErrorList. Any entry stops the
                ' export before the second pass and before the saved message.
                If XlsCreateErrorList.Count > 0 Then
                    Exit Sub
                End If
                ' The second pass runs only outside MENU mode, where p was loaded, and only when
                ' S01 (the count assigned to KeninSu when printing) is above zero. It receives the
                ' same path and tmpfilename variable as the first pass.
                If _KidoModeKbn <> KidoMode.MENU Then
                    If p.S01 > 0 Then
                        MakeExcelFileKenin(savepath, p, tmpfilename)
                    End If
                End If
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.保存しました)
            End If
        End If


    End Sub

End Class
