' Builds an Excel summary sheet of a class's evaluations, ratings, life items, special activities
' and behaviour records for the selected term. ProcExcel1 picks a file name from the launch mode
' and term and asks for a save path. It then opens the workbook and lays out the columns through
' SetColInfo, before calling the student, total, header, border and merge writers in a fixed
' order. The column builders each append SyokenExcelColInfo entries to the shared _ColList and
' return the next free column index, so the order they run in sets the column positions. They also
' set the shared level counts (_HyokaDankai, _HyoteiDankai, _HyokaHyoteiDankai), the symbol labels
' and the row fields, which the later writers read.
Option Strict On
Option Explicit On
Imports ComDB.DBGlobal
Imports ComControl
Imports ComClass
Imports TaldeLix
Imports ComTeacher
Imports ComShare.MS.clsMsg
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComShare.clsUtil
Imports PRJ_TsutiSakusei.mdlGlobals

Partial Public Class F_SyokenExcel
    Inherits ComControl.ComHimaSubFormA

#Region "Excel出力1"
    '--------------------------------------------------------------
    '処理内容：通知表の児童名簿、かな、ローマ字を抽出し、Excelに出力
    '　　　　　512行以上にも対応
    '引数　　：なし
    '戻り値　：なし
    '--------------------------------------------------------------
    Private Sub ProcExcel1()

        Dim C_Excel As ComExcel
        Dim saveFile As String
        Dim status As Boolean

        Dim objGaki As SY_GAKI


        ' A term must be selected in cmbGaki, because its Gaki and NmGaki values drive the file
        ' name, the title cell and the list of row blocks.
        objGaki = CType(cmbGaki.SelectedItem, SY_GAKI)


        status = True

        Dim strReportFileName As String = String.Empty
        Dim stHeader As String

        ' Prefix for the suggested file name; for example, Nen 3 and Kumi "2" give "3年2組_".
        stHeader = C_CL.D_CL_INFO.Nen.ToString & "年" & C_CL.D_CL_INFO.Kumi & "組_"

        Select Case Me.起動モード

            Case Enum起動モード.通知表

                ' A Gaki of 9 uses the fixed label "年間" in place of the term name; for 通知表 this
                ' gives, for example, "3年2組_【年間】通知表評価・生活・特活.xlsx". The format puts argument {1}
                ' first, so the label comes before the report kind.
                If objGaki.Gaki = 9 Then
                    strReportFileName = stHeader & String.Format("【{1}】{0}評価・生活・特活.xlsx", "通知表", "年間")
                Else
                    strReportFileName = stHeader & String.Format("【{1}】{0}評価・生活・特活.xlsx", "通知表", objGaki.NmGaki)
                End If

            Case Enum起動モード.指導要録

                If objGaki.Gaki = 9 Then
                    strReportFileName = stHeader & String.Format("【{1}】{0}評価・行動・特活.xlsx", "指導要録", "年間")
                Else
                    strReportFileName = stHeader & String.Format("【{1}】{0}評価・行動・特活.xlsx", "指導要録", objGaki.NmGaki)
                End If

            ' The 校務支援通知表 name leaves out 生活, because SetColInfo builds 生活 columns only in 通知表
            ' mode.
            Case Enum起動モード.校務支援通知表

                If objGaki.Gaki = 9 Then
                    strReportFileName = stHeader & String.Format("【{1}】{0}評価・特活.xlsx", "通知表", "年間")
                Else
                    strReportFileName = stHeader & String.Format("【{1}】{0}評価・特活.xlsx", "通知表", objGaki.NmGaki)
                End If

            Case Enum起動モード.校務支援指導要録

                If objGaki.Gaki = 9 Then
                    strReportFileName = stHeader & String.Format("【{1}】{0}評価・行動・特活.xlsx", "指導要録", "年間")
                Else
                    strReportFileName = stHeader & String.Format("【{1}】{0}評価・行動・特活.xlsx", "指導要録", objGaki.NmGaki)
                End If

        End Select

        'データ保存名の決定
        saveFile = ComShare.clsUtil.ExcelSaveFileDialog(Me, "評価行動特活.xlsx", strReportFileName)

        '保存ボタンが押された時
        If String.IsNullOrEmpty(saveFile) Then Exit Sub

        '保存データ読込
        C_Excel = New ComExcel
        C_Excel.OpenBook(saveFile, String.Empty)
        With C_Excel
            '組名をセット
            .SetValue(1, 4, C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組　　" & objGaki.NmGaki)

            ' lstGaki lists the terms written for each student, and each entry adds one row block
            ' per student.
            Dim lstGaki As New List(Of Integer)

            ' In the yearly view with rdbNenkan2 checked, every term plus the yearly value is
            ' output. A 3-term school gives {1, 2, 3, 9}; any other 学期制 gives {1, 2, 9}. Otherwise
            ' only the selected term is output.
            If objGaki.Gaki = 9 AndAlso rdbNenkan2.Checked Then
                If G_TC.D_TC_INFO.Gakisei.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制._3学期) Then
                    lstGaki.AddRange({1, 2, 3, 9})
                Else
                    lstGaki.AddRange({1, 2, 9})
                End If
            Else
                lstGaki.Add(objGaki.Gaki)
            End If


            ' Data rows start at row 6 and evaluation columns start at column 4, which leaves
            ' columns 1 to 3 for student information.
            _StartRow = 6
            _StartCol = 4
            ' Worked example: 30 students with {1, 2, 3, 9} give 30 × 4 + 6 = 126; with a single
            ' term the result is 36.
            _FooterRow = Me.C_CL.L_JD_BASE.LIST.Count * lstGaki.Count + _StartRow

            ' This must run before GetLastRow and the writers below, because they take column
            ' positions, spans and level counts from _ColList and the fields it sets.
            Call SetColInfo(objGaki.Gaki)

            _LastRow = GetLastRow()

            ' Only the two 通知表 modes overwrite the title cell; the 指導要録 modes leave it unchanged.
            If Me.起動モード = Enum起動モード.通知表 Then
                .SetValue(1, 1, "評価・生活・特別活動")
            ElseIf Me.起動モード = Enum起動モード.校務支援通知表 Then
                .SetValue(1, 1, "評価・特別活動")
            End If

            ' Student information, totals, per-student data and then the header are written in
            ' this order, all from the same lstGaki and _ColList.
            Call SetJidoInfo(C_Excel, lstGaki)

            SetTotal(C_Excel, lstGaki)

            'データ出力
            OutputJido(C_Excel, lstGaki)

            OutputHeader(C_Excel)

            '下の罫線
            .UnderEx(5, 1, 1, _ColList.Count + 3, AdvanceSoftware.ExcelCreator.BorderStyle.MediumBorder)

            '左の罫線
            .Left(_StartRow, 1, _LastRow, 1, AdvanceSoftware.ExcelCreator.BorderStyle.MediumBorder)
            ' Columns 1 and 3 frame the student information block.
            .Right(_StartRow, 1, _LastRow, 1, AdvanceSoftware.ExcelCreator.BorderStyle.ThickBorder)

            ' The extra thick left border on column 3 appears only in the multi-term yearly
            ' layout, where each student has several term rows.
            If objGaki.Gaki = 9 AndAlso rdbNenkan2.Checked Then
                .Left(_StartRow, 3, _LastRow, 3, AdvanceSoftware.ExcelCreator.BorderStyle.ThickBorder)
            End If

            .Right(_StartRow, 3, _LastRow, 3, AdvanceSoftware.ExcelCreator.BorderStyle.MediumBorder)

            '右の罫線
            .Right(_StartRow, _StartCol + _ColList.Count - 1, _LastRow, _StartCol + _ColList.Count - 1, AdvanceSoftware.ExcelCreator.BorderStyle.MediumBorder)

            '結合開始
            Call 評価評定部分の結合(C_Excel)
            ' 生活 cells are merged only in 通知表 mode, matching SetColInfo, which adds 生活 columns
            ' only there.
            If Me.起動モード = Enum起動モード.通知表 Then
                Call 生活部分の結合(C_Excel)
            End If
            Call 特活行動部分の結合(C_Excel)

            ' The output date goes one row below the data, in the last column, aligned right.
            .SetValue(_LastRow + 1, _ColList.Count + 3, "出力日：" & DateTime.Now.ToString("yyyy/MM/dd"))
            .HorizontalAlignment(_LastRow + 1, _ColList.Count + 3) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Right
            .VerticalAlignment(_LastRow + 1, _ColList.Count + 3) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
        End With

        'シート名設定
        With C_Excel
            .SheetName = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"
        End With

        '印刷情報取得
        Dim objPrint As TC_PRINT_DEFAULT = Nothing
        ' Each of the four modes maps to one print-setting key, so objPrint is set whenever the
        ' mode is one of these.
        Select Case Me.起動モード

            Case Enum起動モード.通知表, Enum起動モード.校務支援通知表
                objPrint = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
            Case Enum起動モード.指導要録, Enum起動モード.校務支援指導要録
                objPrint = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")

        End Select

        ' A positive S01 inserts a blank first row of height KENIN_MARGIN_EX, shifting the whole
        ' sheet down before the book is saved and closed.
        If CInt(objPrint.S01) > 0 Then
            C_Excel.RowInsert(0, 1)
            C_Excel.Height(1, 1) = CSng(Me.KENIN_MARGIN_EX)

        End If

        C_Excel.CloseBook(True)

        ' ProcExcelKenin works on the saved file by path after CloseBook and receives the same
        ' last column, _ColList.Count + 3.
        If CInt(objPrint.S01) > 0 Then
            Call ProcExcelKenin(saveFile, objPrint, _ColList.Count + 3)

        End If

        C_Excel = Nothing

        ' The completion message is shown after the save and the optional ProcExcelKenin step.
        Call ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.正常終了) '一応正常終了とする
    End Sub

#End Region

#Region "列情報を作成"

    ''' <summary>
    ''' Column groups are added left to right by threading intCol through the builders: evaluation
    ''' and rating, then 生活 (通知表 only), then special activities, then behaviour (指導要録 modes only).
    ''' </summary>
    Private Sub SetColInfo(ByVal intGaki As Integer)
        Dim intCol As Integer = 0

        intCol = 評価評定_通知表_指導要録(intGaki)
        ' For the 先生区分 _0_カスタム teacher type, the layout stops after the evaluation, rating and
        ' total columns.
        If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分._0_カスタム) Then
            Exit Sub
        End If

        If Me.起動モード = Enum起動モード.通知表 Then
            intCol = 生活(intGaki, intCol)
        End If

        intCol = 特別活動(intCol)

        If Me.起動モード = Enum起動モード.指導要録 OrElse Me.起動モード = Enum起動モード.校務支援指導要録 Then
            intCol = 行動の記録(intCol)
        End If
    End Sub

    ''' <summary>評価評定部分の列情報を作成</summary>
    ''' <returns>次の列index</returns>
    ''' <remarks></remarks>
    Private Function 評価評定_通知表_指導要録(ByVal intGaki As Integer) As Integer
        ' Builds one column per 観点 of each subject, plus an optional 評定 column per subject,
        ' followed by the A/B/C(/D/E) total columns. It also sets the level counts that decide how
        ' many total columns there are.
        Dim objKantenDic As Dictionary(Of Integer, List(Of TC_GAKUSYU_YOSU_SAVE))
        Dim boolTitle As Boolean
        Dim objKantenInfo As SyokenExcelColInfo = Nothing
        Dim titleCol As SyokenExcelColInfo = Nothing
        Dim i As Integer
        Dim intCol As Integer

        ' In 通知表 mode with Report set to 全学期, subjects are always taken from term 1; the other
        ' modes use the selected term.
        Dim intGakiForTsuti As Integer = intGaki

        Select Case Me.起動モード

            Case Enum起動モード.通知表

                If G_Page(G_Nen).GAKUSYU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.全学期 Then
                    intGakiForTsuti = 1
                End If

                ' If the column count for term 1 is 1, the level count comes from the selected
                ' term's detail Dankai. Otherwise a count of 2 or less becomes 3, and anything
                ' higher is used as is; for example, 4 gives 4 levels.
                If G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(1) = 1 Then
                    _HyokaDankai = CInt(G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(intGaki).Dankai)

                ElseIf G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(intGaki) <= 2 Then
                    _HyokaDankai = 3
                Else
                    _HyokaDankai = G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(intGaki)
                End If

                _HyoteiDankai = CInt(G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai)

            Case Enum起動モード.校務支援通知表

                ' The setting key joins Nen and Gaki, so year 3, term 2 reads "F_KantenSettei32".
                ' An empty TeacherId is treated as having no saved setting, and both counts
                ' default to 3.
                Dim objKanten As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData("F_KantenSettei" & G_Nen.ToString & intGaki.ToString)
                If String.IsNullOrEmpty(objKanten.TeacherId) Then
                    _HyokaDankai = 3
                Else
                    _HyokaDankai = CInt(objKanten.S01)
                End If
                If String.IsNullOrEmpty(objKanten.TeacherId) Then
                    _HyoteiDankai = 3
                Else
                    _HyoteiDankai = CInt(objKanten.S02)
                End If

            ' Both 指導要録 modes use fixed 3-level evaluation and rating.
            Case Enum起動モード.指導要録

                _HyokaDankai = 3
                _HyoteiDankai = 3

            Case Enum起動モード.校務支援指導要録

                _HyokaDankai = 3
                _HyoteiDankai = 3

        End Select

        ' Each mode reads its subject-to-観点 dictionary from a different source; the 指導要録 mode
        ' builds it in GetSidoKanten.
        If Me.起動モード = Enum起動モード.通知表 Then
            objKantenDic = C_TCN.L_TC_GAKUSYU_YOSU_SAVE.GetSubjectList(intGakiForTsuti)

        ElseIf Me.起動モード = Enum起動モード.校務支援通知表 Then
            objKantenDic = C_TCN.L_TC_GAKUSYU_YOSU_KOUMU.GetSubjectList(intGakiForTsuti)

        ElseIf Me.起動モード = Enum起動モード.指導要録 Then
            objKantenDic = GetSidoKanten()

        Else
            objKantenDic = C_TCN.GetKoumuSidoKanten()

        End If

        boolTitle = True
        objKantenInfo = Nothing
        intCol = _StartCol
        titleCol = Nothing

        Dim boolHyotei As Boolean = False

        ' Subjects are laid out in the dictionary's enumeration order. The _0_カスタム teacher type
        ' skips subjects for which CheckSenkaSubject returns False.
        For Each intKey As Integer In objKantenDic.Keys

            '先科チェックがあれば
            If G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分._0_カスタム) AndAlso G_TC.CheckSenkaSubject(ComShare.GL.clsGlobal.G_Nen, intKey) = False Then
                Continue For
            End If

            '評定出力判定
            Dim boolHyoteiTaisyomi As Boolean = True
            If Me.起動モード = Enum起動モード.通知表 Then
                boolHyoteiTaisyomi = PRJ_TsutiSakusei.mdlInterface.IsHyoteiEnabled(G_TC, C_TCN, G_TeacherKbn, G_Nen, intGaki, intKey, False)

            ElseIf Me.起動モード = Enum起動モード.校務支援通知表 OrElse Me.起動モード = Enum起動モード.校務支援指導要録 Then
                boolHyoteiTaisyomi = 校務支援評定有無

            End If
            ' boolHyotei records whether any subject got a 評定 column; it is used later to size the
            ' total group.
            If boolHyoteiTaisyomi Then
                boolHyotei = True
            End If

            Dim objList As List(Of TC_GAKUSYU_YOSU_SAVE) = objKantenDic(intKey)

            '観点分Loop
            For i = 0 To objList.Count - 1
                Dim objKanTen As TC_GAKUSYU_YOSU_SAVE = objList(i)

                objKantenInfo = New SyokenExcelColInfo
                objKantenInfo.ColType = SyokenExcelColInfo.EnmColType.評価
                objKantenInfo.SubjectCd = intKey
                objKantenInfo.KantenCd = objKanTen.KantenCd
                objKantenInfo.KantenNm = objKanTen.KantenNm
                objKantenInfo.ColIndex = intCol
                ' ColSpan is the width of the subject group: the 観点 count, plus 1 when a 評定 column
                ' follows. For example, 3 観点 with 評定 give 4.
                objKantenInfo.ColSpan = objList.Count

                If 起動モード = Enum起動モード.校務支援通知表 Then
                    Dim objKantenSettei As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData("F_KantenSettei" & G_Nen.ToString & intGaki.ToString)


                    ' When S21 is "2", the heading shows the item text (Komoku) instead of the 観点
                    ' name. The setting is read with the same key as above.
                    If objKantenSettei.S21 = "2" Then
                        objKantenInfo.KantenNm = objKanTen.Komoku '内容を見出しとして使用
                    Else
                        objKantenInfo.KantenNm = objKanTen.KantenNm

                    End If
                End If

                If boolHyoteiTaisyomi Then
                    objKantenInfo.ColSpan += 1
                End If

                ' StartCol marks the subject's first column. LastCol goes on the last 観点 only when
                ' no 評定 column follows; otherwise the 評定 column carries it.
                If i = 0 Then
                    objKantenInfo.StartCol = True
                End If

                If boolHyoteiTaisyomi = False AndAlso i = objList.Count - 1 Then
                    objKantenInfo.LastCol = True
                End If

                ' The first column created overall becomes the title column, and every column
                ' added after it, totals included, widens its TitleSpan by one.
                If boolTitle = True Then
                    objKantenInfo.Title = True
                    titleCol = objKantenInfo
                    boolTitle = False
                End If
                titleCol.TitleSpan += 1

                _ColList.Add(objKantenInfo)

                intCol += 1
            Next

            If boolHyoteiTaisyomi Then
                objKantenInfo = New SyokenExcelColInfo
                objKantenInfo.ColType = SyokenExcelColInfo.EnmColType.評定
                objKantenInfo.SubjectCd = intKey
                objKantenInfo.KantenNm = "評定"
                objKantenInfo.ColIndex = intCol
                objKantenInfo.ColSpan = objList.Count + 1
                objKantenInfo.LastCol = True
                titleCol.TitleSpan += 1
                _ColList.Add(objKantenInfo)
                intCol += 1
            End If
        Next

        ' Without any 評定 column, the total group follows the evaluation levels alone and
        ' _HyoteiDankai is reset to 0. Otherwise the larger of the two counts is used; for
        ' example, evaluation 3 and rating 5 give 5.
        If boolHyotei = False Then
            _HyokaHyoteiDankai = _HyokaDankai
            _HyoteiDankai = 0
        Else
            If _HyokaDankai > _HyoteiDankai Then
                _HyokaHyoteiDankai = _HyokaDankai
            Else
                _HyokaHyoteiDankai = _HyoteiDankai
            End If
        End If

        ' A count of 2 is raised to 3, so the A, B and C total columns always fit.
        If _HyokaHyoteiDankai = 2 Then
            _HyokaHyoteiDankai = 3
        End If

        ' The A, B and C total columns are always added, and each carries the total group's width
        ' as its ColSpan.
        objKantenInfo = New SyokenExcelColInfo
        objKantenInfo.ColType = SyokenExcelColInfo.EnmColType.合計A
        objKantenInfo.KomokuNm = "A"
        objKantenInfo.ColIndex = intCol
        objKantenInfo.ColSpan = _HyokaHyoteiDankai
        objKantenInfo.StartCol = True
        titleCol.TitleSpan += 1
        _ColList.Add(objKantenInfo)
        intCol += 1

        objKantenInfo = New SyokenExcelColInfo
        objKantenInfo.ColType = SyokenExcelColInfo.EnmColType.合計B
        objKantenInfo.KomokuNm = "B"
        objKantenInfo.ColIndex = intCol
        objKantenInfo.ColSpan = _HyokaHyoteiDankai
        titleCol.TitleSpan += 1
        _ColList.Add(objKantenInfo)
        intCol += 1

        objKantenInfo = New SyokenExcelColInfo
        objKantenInfo.ColType = SyokenExcelColInfo.EnmColType.合計C
        objKantenInfo.KomokuNm = "C"
        objKantenInfo.ColIndex = intCol
        objKantenInfo.ColSpan = _HyokaHyoteiDankai
        ' C closes the group only when there are exactly 3 levels.
        If _HyokaHyoteiDankai = 3 Then
            objKantenInfo.LastCol = True
        End If
        titleCol.TitleSpan += 1
        _ColList.Add(objKantenInfo)
        intCol += 1

        ' A fourth total column is labelled D only if the evaluation itself has 4 or more levels.
        ' Otherwise it is an unlabelled 合計X that exists only for the rating scale. For example,
        ' evaluation 3 and rating 5 give A, B, C, X, X, while evaluation 4 and rating 5 give A, B,
        ' C, D, X.
        If _HyokaHyoteiDankai >= 4 Then
            objKantenInfo = New SyokenExcelColInfo
            If _HyokaDankai >= 4 Then
                objKantenInfo.ColType = SyokenExcelColInfo.EnmColType.合計D
                objKantenInfo.KomokuNm = "D"
            Else
                objKantenInfo.ColType = SyokenExcelColInfo.EnmColType.合計X
                objKantenInfo.KomokuNm = String.Empty
            End If
            objKantenInfo.ColIndex = intCol
            objKantenInfo.ColSpan = _HyokaHyoteiDankai
            If _HyokaHyoteiDankai = 4 Then
                objKantenInfo.LastCol = True
            End If
            titleCol.TitleSpan += 1
            _ColList.Add(objKantenInfo)
            intCol += 1
        End If

        If _HyokaHyoteiDankai = 5 Then
            objKantenInfo = New SyokenExcelColInfo
            If _HyokaDankai = 5 Then
                objKantenInfo.ColType = SyokenExcelColInfo.EnmColType.合計E
                objKantenInfo.KomokuNm = "E"
            Else
                objKantenInfo.ColType = SyokenExcelColInfo.EnmColType.合計X
                objKantenInfo.KomokuNm = String.Empty
            End If
            objKantenInfo.ColIndex = intCol
            objKantenInfo.ColSpan = _HyokaHyoteiDankai
            objKantenInfo.LastCol = True
            titleCol.TitleSpan += 1
            _ColList.Add(objKantenInfo)
            intCol += 1

        End If

        ' The returned value is the first free column for the next group.
        Return intCol
    End Function

    ''' <summary>
    ''' Builds one column per displayed 生活 item, followed by three total columns labelled with the
    ''' term's symbols.
    ''' </summary>
    Private Function 生活(ByVal intGaki As Integer, ByVal intCol As Integer) As Integer
        Dim intGaki_TsutiOnly As Integer = intGaki

        Dim objSekatsuKanten As SyokenExcelColInfo = Nothing
        ' When 生活 is reported for 全学期, items are always read from term 1.
        If G_Page(G_Nen).SEIKATSU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.全学期 Then
            intGaki_TsutiOnly = 1
        End If

        ' With a single 生活 column setting, the labels come from the term's HyokaKigo; if all three
        ' are blank, ◎, ○ and △ are used. Any other setting uses A, B and C.
        If G_Page(G_Nen).SEIKATSU.SeikatsuRetsuSu(intGaki) = 1 Then
            With G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(intGaki)

                If String.IsNullOrEmpty(.HyokaKigo(1)) AndAlso String.IsNullOrEmpty(.HyokaKigo(2)) AndAlso String.IsNullOrEmpty(.HyokaKigo(3)) Then
                    _HyokaKigo3 = "◎"
                    _HyokaKigo2 = "○"
                    _HyokaKigo1 = "△"
                Else
                    _HyokaKigo3 = .HyokaKigo(3)
                    _HyokaKigo2 = .HyokaKigo(2)
                    _HyokaKigo1 = .HyokaKigo(1)
                End If
            End With
        Else
            _HyokaKigo3 = "A"
            _HyokaKigo2 = "B"
            _HyokaKigo1 = "C"
        End If

        Dim objList As List(Of TC_SEIKATSU_YOSU_SAVE) = New List(Of TC_SEIKATSU_YOSU_SAVE)
        Dim objSeikatu As TC_SEIKATSU_YOSU_SAVE
        Dim intKomokuCount As Integer

        ' Only items with HyojiFlg equal to 1 become columns.
        For Each objSeikatu In C_TCN.L_TC_SEIKATSU_YOSU_SAVE.FindList(intGaki_TsutiOnly)
            If objSeikatu.HyojiFlg = 1 Then
                objList.Add(objSeikatu)
            End If
        Next

        For intKomokuCount = 0 To objList.Count - 1
            Dim objKatsudou As TC_SEIKATSU_YOSU_SAVE = objList(intKomokuCount)

            objSekatsuKanten = New SyokenExcelColInfo
            objSekatsuKanten.ColType = SyokenExcelColInfo.EnmColType.生活
            objSekatsuKanten.KomokuNm = objKatsudou.Komoku
            objSekatsuKanten.RenNo = objKatsudou.RenNo
            objSekatsuKanten.ColIndex = intCol
            ' The group width is the item count plus the 3 total columns; for example, 5 items
            ' give a span of 8 over 8 columns.
            objSekatsuKanten.ColSpan = objList.Count + 3

            If intKomokuCount = 0 Then
                objSekatsuKanten.StartCol = True
            End If

            If intKomokuCount = objList.Count - 1 Then
                objSekatsuKanten.LastCol = True
            End If
            _ColList.Add(objSekatsuKanten)
            intCol += 1
        Next

        objSekatsuKanten = New SyokenExcelColInfo
        objSekatsuKanten.ColType = SyokenExcelColInfo.EnmColType.生活合計A
        objSekatsuKanten.KomokuNm = _HyokaKigo3
        objSekatsuKanten.ColIndex = intCol
        ' The three total columns form their own group of width 3, opened by StartCol here and
        ' closed by LastCol on the third.
        objSekatsuKanten.ColSpan = 3
        objSekatsuKanten.StartCol = True
        _ColList.Add(objSekatsuKanten)
        intCol += 1

        objSekatsuKanten = New SyokenExcelColInfo
        objSekatsuKanten.ColType = SyokenExcelColInfo.EnmColType.生活合計B
        objSekatsuKanten.KomokuNm = _HyokaKigo2
        objSekatsuKanten.ColIndex = intCol
        objSekatsuKanten.ColSpan = 3
        _ColList.Add(objSekatsuKanten)
        intCol += 1

        objSekatsuKanten = New SyokenExcelColInfo
        objSekatsuKanten.ColType = SyokenExcelColInfo.EnmColType.生活合計C
        objSekatsuKanten.KomokuNm = _HyokaKigo1
        objSekatsuKanten.ColIndex = intCol
        objSekatsuKanten.ColSpan = 3
        objSekatsuKanten.LastCol = True
        _ColList.Add(objSekatsuKanten)
        intCol += 1

        Return intCol
    End Function

    ''' <summary>
    ''' Adds four fixed special-activity columns and a 計 column. All five share ColSpan 5 as one
    ''' group starting at 学級活動.
    ''' </summary>
    Private Function 特別活動(ByVal intCol As Integer) As Integer
        Dim objTokukatu As SyokenExcelColInfo = Nothing

        objTokukatu = New SyokenExcelColInfo
        objTokukatu.ColType = SyokenExcelColInfo.EnmColType.学級活動
        objTokukatu.KomokuNm = "学級活動"
        objTokukatu.ColIndex = intCol
        objTokukatu.ColSpan = 5
        objTokukatu.StartCol = True
        _ColList.Add(objTokukatu)
        intCol += 1

        objTokukatu = New SyokenExcelColInfo
        objTokukatu.ColType = SyokenExcelColInfo.EnmColType.児童会活動
        objTokukatu.KomokuNm = "児童会活動"
        objTokukatu.ColIndex = intCol
        objTokukatu.ColSpan = 5
        _ColList.Add(objTokukatu)
        intCol += 1

        objTokukatu = New SyokenExcelColInfo
        objTokukatu.ColType = SyokenExcelColInfo.EnmColType.クラブ活動
        objTokukatu.KomokuNm = "クラブ活動"
        objTokukatu.ColIndex = intCol
        objTokukatu.ColSpan = 5
        _ColList.Add(objTokukatu)
        intCol += 1

        objTokukatu = New SyokenExcelColInfo
        objTokukatu.ColType = SyokenExcelColInfo.EnmColType.学校行事
        objTokukatu.KomokuNm = "学校行事"
        objTokukatu.ColIndex = intCol
        objTokukatu.ColSpan = 5
        ' 学校行事 and the following 計 column both carry LastCol.
        objTokukatu.LastCol = True
        _ColList.Add(objTokukatu)
        intCol += 1

        objTokukatu = New SyokenExcelColInfo
        objTokukatu.ColType = SyokenExcelColInfo.EnmColType.合計特活
        objTokukatu.KomokuNm = "計"
        objTokukatu.ColIndex = intCol
        objTokukatu.ColSpan = 5
        objTokukatu.LastCol = True
        _ColList.Add(objTokukatu)
        intCol += 1

        Return intCol
    End Function

    ''' <summary>
    ''' Adds behaviour columns for Kodo 1 to 10, followed by a 計 column. All eleven share ColSpan
    ''' 11.
    ''' </summary>
    Private Function 行動の記録(ByVal intCol As Integer) As Integer
        Dim objKoudou As SyokenExcelColInfo = Nothing

        '行動の記録を出力する列情報

        Dim intKodoPos As Integer = 1
        Dim intKoudoCount As Integer
        For intKoudoCount = 1 To 10
            objKoudou = New SyokenExcelColInfo
            objKoudou.ColType = SyokenExcelColInfo.EnmColType.行動
            objKoudou.Kodo = intKoudoCount
            objKoudou.ColIndex = intCol
            objKoudou.ColSpan = 11
            objKoudou.SetKodoName()
            ' intKodoPos advances together with intKoudoCount, so StartCol falls on Kodo 1 and
            ' LastCol on Kodo 10.
            If intKodoPos = 1 Then
                objKoudou.StartCol = True
            End If
            If intKodoPos = 10 Then
                objKoudou.LastCol = True
            End If
            _ColList.Add(objKoudou)
            intCol += 1
            intKodoPos += 1
        Next

        objKoudou = New SyokenExcelColInfo
        objKoudou.ColType = SyokenExcelColInfo.EnmColType.合計行動
        objKoudou.KomokuNm = "計"
        objKoudou.ColIndex = intCol
        objKoudou.ColSpan = 11
        ' The 計 column also carries LastCol, like the tenth behaviour column.
        objKoudou.LastCol = True
        _ColList.Add(objKoudou)
        intCol += 1

        Return intCol
    End Function

    ''' <summary>
    ''' Builds the subject-to-観点 dictionary for 指導要録 mode from the subject and 観点 master lists, in
    ''' place of a saved per-term list.
    ''' </summary>
    Private Function GetSidoKanten() As Dictionary(Of Integer, List(Of TC_GAKUSYU_YOSU_SAVE))
        Dim dic As Dictionary(Of Integer, List(Of TC_GAKUSYU_YOSU_SAVE)) = New Dictionary(Of Integer, List(Of TC_GAKUSYU_YOSU_SAVE))

        For Each objSub As SY_SUBJECT In G_SY.L_SY_SUBJECT.LIST
            ' SubjectCd 11 is never included.
            If objSub.SubjectCd <> 11 Then

                ' A subject is kept only if CheckUseSubject accepts it for the current year; the
                ' _0_カスタム teacher type also requires CheckSenkaSubject.
                Dim blnTaisyo As Boolean = CheckUseSubject(G_Nen, CStr(objSub.SubjectCd)) '利用教科チェック

                ' 先生区分=0のとき、先科チェックを実行する
                If blnTaisyo = True Then
                    If G_TC.D_TC_INFO.TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分._0_カスタム) Then
                        If G_TC.CheckSenkaSubject(G_Nen, objSub.SubjectCd) = False Then
                            blnTaisyo = False
                        End If
                    End If
                End If

                If blnTaisyo = False Then
                    Continue For
                End If

                Dim lstKanten As New List(Of TC_GAKUSYU_YOSU_SAVE)
                Dim objKantenSave As TC_GAKUSYU_YOSU_SAVE
                ' Each 観点 becomes a TC_GAKUSYU_YOSU_SAVE holding only SubjectCd, KantenCd and
                ' KantenSeiNm as its name, which are the fields the column builder reads here.
                For Each objKantenInfo As SY_KANTEN In G_SY.L_SY_KANTEN.GetKantenRyoiki(objSub.SubjectCd, False)
                    objKantenSave = New TC_GAKUSYU_YOSU_SAVE
                    objKantenSave.SubjectCd = objSub.SubjectCd
                    objKantenSave.KantenCd = objKantenInfo.KantenCd
                    objKantenSave.KantenNm = objKantenInfo.KantenSeiNm
                    lstKanten.Add(objKantenSave)
                Next
                ' Dictionary.Add throws if the subject list contains the same SubjectCd twice.
                dic.Add(objSub.SubjectCd, lstKanten)
            End If
        Next

        Return dic
    End Function

#End Region

End Class
