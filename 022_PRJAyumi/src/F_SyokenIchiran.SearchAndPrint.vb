' Fills a student grid for one of several launch modes (`_ExecMode`) and prints the same data
' through a report viewer. ProcSearch resets the sheet, rebuilds it with SetSpread and writes one
' row per student of `G_ClassId`, starting at row 1. For each student it picks per-term text from
' the records matching the mode, locks and tints rows whose TenFlg is 1, and then tints read-only
' cells. It then sets which paste buttons show and lays out the right-hand panel. ProcPrint
' chooses a Print method from `_DISP1`, the mode and `G_Nen`. Each Print method loads a print
' default, builds a table with GetPrintData and shows it in a modal viewer.
Option Explicit On
Option Strict On

Imports ComClass
Imports ComClass.CL_JD_INFO
Imports ComDB
Imports ComDB.DBGlobal
Imports ComClass.CL_JD_AYUMI_JIDO
Imports ComClass.CL_JD_AYUMI_TOKUGAKU
Imports ComClass.CL_JD_BASE
Imports ComClass.CL_JD_SIDO_TOKUGAKU
Imports ComControl.ComHimaFormB
Imports ComTeacher.CL_TC_TOKUGAKU_YOSU_SAVE
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlGlobals
Imports ComClass.CL_SY_KANTEN
Imports ComShare.clsUtil
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComClass.CL_JD_TOKUTEN_HOJO
Imports ComShare.CS
Imports ComTeacher

#Region "<<< 生徒一覧 >>>"

Partial Public Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC

    '画面起動共通クラス呼び出す場合に必要


    '偶数行の淡い背景色用

#Region "実行モード"

#End Region

#Region "検索処理"

    ''' <summary>
    ''' 検索処理
    ''' </summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray params As Object())

        ' Clears all cell values and styles so a repeated search starts from an empty sheet.
        ' SetSpread must run after this, because the reset also drops any layout it applied
        ' earlier.
        FpSpread1_Sheet1.Reset()

        ' Replaces the spread's focus indicator with a default renderer built with the argument 0.
        FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)

        'スプレッドを設定する
        SetSpread()

        '偶数行の背景色を設定
        For i As Integer = 1 To FpSpread1_Sheet1.RowCount - 1
            ' Data rows start at 1, so i = 1, 3, 5 … (the first, third and fifth student rows) get
            ' CLR_AlternatingRows across every column. Row 0 is not coloured here.
            If (i - 1) Mod 2 = 0 Then
                FpSpread1_Sheet1.Cells(i, 0, i, FpSpread1_Sheet1.ColumnCount - 1).BackColor = CLR_AlternatingRows
            End If
        Next

        ' Used only in 特別支援 mode when KobetsuOption is off. One record, found from
        ' GetSyoshikiGaki(EnumPage.TokuGaku) and `_KYOUKACD`, supplies the same Komoku text for
        ' every student row.
        Dim TgtTokugaku As TC_TOKUGAKU_YOSU_SAVE = Nothing
        If _ExecMode = 起動モード.特別支援 Then
            Dim g As Integer = GetSyoshikiGaki(EnumPage.TokuGaku)
            TgtTokugaku = C_TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindData(g, _KYOUKACD)
        End If

        ' Sheet row counter. It advances once per student, in the order FindList returns them,
        ' whatever the mode or branch.
        Dim intRow As Integer = 1
        For Each Kihon As JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)

            Dim Ayumi_Tokugaku As JD_AYUMI_TOKUGAKU

            'データが無い場合作成追加
            If _ExecMode = 起動モード.特別支援 AndAlso C_CL.L_JD_AYUMI_TOKUGAKU.FindList(Kihon.JidoId).Count = 0 Then
                For Each Save As TC_TOKUGAKU_YOSU_SAVE In C_TCN.L_TC_TOKUGAKU_YOSU_SAVE.LIST
                    Ayumi_Tokugaku = New JD_AYUMI_TOKUGAKU
                    Ayumi_Tokugaku.JidoId = Kihon.JidoId
                    Ayumi_Tokugaku.Gaki = Save.Gaki
                    Ayumi_Tokugaku.SubjectCd = Save.SubjectCd
                    Ayumi_Tokugaku.Komoku = Save.Komoku
                    Ayumi_Tokugaku.UpdFlg = 1
                    C_CL.L_JD_AYUMI_TOKUGAKU.LIST.Add(Ayumi_Tokugaku)
                Next

            End If

            ' Column 0 shows the roster number and column 1 the name. The student id is kept as
            ' column 1's Tag, so each row carries its student's id next to the name shown.
            FpSpread1_Sheet1.Cells(intRow, 0).Value = gfncEmptyCnvInt(Kihon.MeiboNo)
            FpSpread1_Sheet1.Cells(intRow, 1).Value = Kihon.Name
            FpSpread1_Sheet1.Cells(intRow, 1).Tag = Kihon.JidoId

            ' 家庭情報 mode skips the term loop and shows FName and Hogo in columns 2 and 3 instead.
            If _ExecMode <> 起動モード.家庭情報 Then
                For g As Integer = 1 To 9

                    ' Only terms 1, 2, 3 and, in the three 指導要録 modes, 9 are visited. For example,
                    ' 学習所見 with G_Gaki = 2 writes term 2's text to column 3 on the g = 2 pass and
                    ' writes it again to column 5 as the current term.
                    If 4 <= g AndAlso g <= 8 Then
                        ' 4〜8は記入しない。
                    ElseIf g = 9 AndAlso _
                          _ExecMode <> 起動モード.指導要録 AndAlso _
                          _ExecMode <> 起動モード.指導要録特別支援 AndAlso _
                          _ExecMode <> 起動モード.指導要録道徳 _
                    Then
                        ' 9は指導要録のみ記入する。
                    Else

                        Select Case _ExecMode
                            Case 起動モード.特別支援

                                ' Looked up per term and subject code `_KYOUKACD`. With the
                                ' records added above, a student's row can hold data for terms 1
                                ' to 3 and the current term.
                                Dim Tokugaku As JD_AYUMI_TOKUGAKU = C_CL.L_JD_AYUMI_TOKUGAKU.FindData(Kihon.JidoId, g, _KYOUKACD)

                                ' With KobetsuOption on, column 2 shows this student's own Komoku
                                ' for the current term only. With it off, the shared TgtTokugaku
                                ' text is written on every visited term, so the cell ends with
                                ' that same value.
                                If G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption Then

                                    If G_Gaki = g Then
                                        FpSpread1_Sheet1.Cells(intRow, 2).Value = Tokugaku.Komoku
                                    End If
                                Else
                                    FpSpread1_Sheet1.Cells(intRow, 2).Value = TgtTokugaku.Komoku
                                End If

                                ' The Hyoka values for terms 1, 2 and 3 go to columns 3, 4 and 5.
                                ' Column 6 repeats the current term (G_Gaki), so G_Gaki = 3 puts
                                ' term 3's value in both column 5 and column 6.
                                If g = 1 Then
                                    FpSpread1_Sheet1.Cells(intRow, 3).Value = Tokugaku.Hyoka
                                End If

                                If g = 2 Then
                                    FpSpread1_Sheet1.Cells(intRow, 4).Value = Tokugaku.Hyoka
                                End If

                                If g = 3 Then
                                    FpSpread1_Sheet1.Cells(intRow, 5).Value = Tokugaku.Hyoka
                                End If

                                If G_Gaki = g Then
                                    FpSpread1_Sheet1.Cells(intRow, 6).Value = Tokugaku.Hyoka
                                End If

                            Case 起動モード.指導要録特別支援

                                ' Only the g = 1 pass writes in this mode, so each student's one
                                ' SIDO_TOKUGAKU record is read once, not once per term.
                                If g = 1 Then

                                    Dim Sido As JD_SIDO_TOKUGAKU = C_CL.L_JD_SIDO_TOKUGAKU.FindData(Kihon.JidoId)

                                    ' With rdbKeisiki1 checked, the single Hyoka field is shown.
                                    ' Otherwise `_KYOUKACD` 0 to 7 picks Hyoka1 to Hyoka8, so code
                                    ' 3 shows Hyoka4. Any other code leaves column 5 as SetSpread
                                    ' left it.
                                    If CType(rdbKeisiki1, RadioButton).Checked Then
                                        FpSpread1_Sheet1.Cells(intRow, 5).Value = Sido.Hyoka
                                    Else
                                        Select Case _KYOUKACD
                                            Case 0
                                                FpSpread1_Sheet1.Cells(intRow, 5).Value = Sido.Hyoka1
                                            Case 1
                                                FpSpread1_Sheet1.Cells(intRow, 5).Value = Sido.Hyoka2
                                            Case 2
                                                FpSpread1_Sheet1.Cells(intRow, 5).Value = Sido.Hyoka3
                                            Case 3
                                                FpSpread1_Sheet1.Cells(intRow, 5).Value = Sido.Hyoka4
                                            Case 4
                                                FpSpread1_Sheet1.Cells(intRow, 5).Value = Sido.Hyoka5
                                            Case 5
                                                FpSpread1_Sheet1.Cells(intRow, 5).Value = Sido.Hyoka6
                                            Case 6
                                                FpSpread1_Sheet1.Cells(intRow, 5).Value = Sido.Hyoka7
                                            Case 7
                                                FpSpread1_Sheet1.Cells(intRow, 5).Value = Sido.Hyoka8
                                            Case Else
                                        End Select
                                    End If
                                End If

                            Case Else
                                ' Both records are fetched on every visited term for all the
                                ' remaining modes, even when the chosen mode reads only one of
                                ' them. Note the reversed argument order of the two FindData
                                ' calls: (id, term) for AYUMI_JIDO and (term, id) for JD_INFO.
                                Dim Ayumi_Jido As JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(Kihon.JidoId, g)
                                Dim JD_Info As JD_INFO = C_CL.L_JD_INFO.FindData(g, Kihon.JidoId)

                                Select Case _ExecMode
                                    ' The next five modes share one layout: terms 1, 2 and 3 go to
                                    ' columns 2, 3 and 4, and the current term is written again to
                                    ' column 5. Only the source field differs.
                                    Case 起動モード.学習所見
                                        If g = 1 Then
                                            FpSpread1_Sheet1.Cells(intRow, 2).Value = Ayumi_Jido.GSyoken
                                        End If

                                        If g = 2 Then
                                            FpSpread1_Sheet1.Cells(intRow, 3).Value = Ayumi_Jido.GSyoken
                                        End If

                                        If g = 3 Then
                                            FpSpread1_Sheet1.Cells(intRow, 4).Value = Ayumi_Jido.GSyoken
                                        End If

                                        If G_Gaki = g Then
                                            FpSpread1_Sheet1.Cells(intRow, 5).Value = Ayumi_Jido.GSyoken
                                        End If

                                    Case 起動モード.道徳
                                        If g = 1 Then
                                            FpSpread1_Sheet1.Cells(intRow, 2).Value = Ayumi_Jido.DotokuSyoken
                                        End If

                                        If g = 2 Then
                                            FpSpread1_Sheet1.Cells(intRow, 3).Value = Ayumi_Jido.DotokuSyoken
                                        End If

                                        If g = 3 Then
                                            FpSpread1_Sheet1.Cells(intRow, 4).Value = Ayumi_Jido.DotokuSyoken
                                        End If

                                        If G_Gaki = g Then
                                            FpSpread1_Sheet1.Cells(intRow, 5).Value = Ayumi_Jido.DotokuSyoken
                                        End If

                                    Case 起動モード.総合所見
                                        If g = 1 Then
                                            FpSpread1_Sheet1.Cells(intRow, 2).Value = Ayumi_Jido.Syoken
                                        End If

                                        If g = 2 Then
                                            FpSpread1_Sheet1.Cells(intRow, 3).Value = Ayumi_Jido.Syoken
                                        End If

                                        If g = 3 Then
                                            FpSpread1_Sheet1.Cells(intRow, 4).Value = Ayumi_Jido.Syoken
                                        End If

                                        If G_Gaki = g Then
                                            FpSpread1_Sheet1.Cells(intRow, 5).Value = Ayumi_Jido.Syoken
                                        End If

                                    Case 起動モード.外国語活動
                                        If g = 1 Then
                                            ' This mode writes to the `_Col_EHyoka*` column fields
                                            ' rather than fixed numbers, so its layout follows
                                            ' whatever those fields hold.
                                            FpSpread1_Sheet1.Cells(intRow, _Col_EHyoka1).Value = Ayumi_Jido.LSyoken
                                        End If
                                        If g = 2 Then
                                            FpSpread1_Sheet1.Cells(intRow, _Col_EHyoka2).Value = Ayumi_Jido.LSyoken
                                        End If

                                        If g = 3 Then
                                            FpSpread1_Sheet1.Cells(intRow, _Col_EHyoka3).Value = Ayumi_Jido.LSyoken
                                        End If

                                        If G_Gaki = g Then
                                            FpSpread1_Sheet1.Cells(intRow, _Col_EHyoka).Value = Ayumi_Jido.LSyoken

                                            '特得を表示する
                                            If G_Nen < 5 Then
                                                ' For grades below 5, the current term also fills
                                                ' columns 2, 3, … with one Hyoka each. There is one
                                                ' per viewpoint that GetKantenRyoiki returns for the
                                                ' 特別活動 subject code, in the returned order. For
                                                ' example, three viewpoints fill columns 2, 3 and 4.
                                                Dim intCnt As Integer = 0
                                                For Each Kanten As TaldeLix.SY_KANTEN In DBGlobal.G_SY.L_SY_KANTEN.GetKantenRyoiki(CInt(InputCharTypeExtend.ToID(clsCst.教科コード.特別活動)), False)
                                                    FpSpread1_Sheet1.Cells(intRow, 2 + intCnt).Value = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(g, Kihon.JidoId, 14, Kanten.KantenCd).Hyoka
                                                    intCnt += 1
                                                Next
                                            End If
                                        End If

                                    Case 起動モード.交流級所見
                                        If g = 1 Then
                                            FpSpread1_Sheet1.Cells(intRow, 2).Value = Ayumi_Jido.KoryuSyoken
                                        End If

                                        If g = 2 Then
                                            FpSpread1_Sheet1.Cells(intRow, 3).Value = Ayumi_Jido.KoryuSyoken
                                        End If

                                        If g = 3 Then
                                            FpSpread1_Sheet1.Cells(intRow, 4).Value = Ayumi_Jido.KoryuSyoken
                                        End If

                                        If G_Gaki = g Then
                                            FpSpread1_Sheet1.Cells(intRow, 5).Value = Ayumi_Jido.KoryuSyoken
                                        End If
                                    Case 起動モード.予備項目

                                        ' `_YOBINO` 11 to 20 selects the matching Yobi field, for
                                        ' example 14 → Yobi14. Any other number leaves Yobi empty,
                                        ' so empty text is written to the term columns.
                                        Dim Yobi As String = ""
                                        Dim YobiNo As Integer = _YOBINO
                                        Select Case YobiNo
                                            Case 11
                                                Yobi = Ayumi_Jido.Yobi11
                                            Case 12
                                                Yobi = Ayumi_Jido.Yobi12
                                            Case 13
                                                Yobi = Ayumi_Jido.Yobi13
                                            Case 14
                                                Yobi = Ayumi_Jido.Yobi14
                                            Case 15
                                                Yobi = Ayumi_Jido.Yobi15
                                            Case 16
                                                Yobi = Ayumi_Jido.Yobi16
                                            Case 17
                                                Yobi = Ayumi_Jido.Yobi17
                                            Case 18
                                                Yobi = Ayumi_Jido.Yobi18
                                            Case 19
                                                Yobi = Ayumi_Jido.Yobi19
                                            Case 20
                                                Yobi = Ayumi_Jido.Yobi20
                                        End Select

                                        If g = 1 Then
                                            FpSpread1_Sheet1.Cells(intRow, 2).Value = Yobi
                                        End If

                                        If g = 2 Then
                                            FpSpread1_Sheet1.Cells(intRow, 3).Value = Yobi
                                        End If

                                        If g = 3 Then
                                            FpSpread1_Sheet1.Cells(intRow, 4).Value = Yobi
                                        End If

                                        If G_Gaki = g Then
                                            FpSpread1_Sheet1.Cells(intRow, 5).Value = Yobi
                                        End If

                                    Case 起動モード.指導要録
                                        ' Both 指導要録 modes write only the current term's JD_INFO
                                        ' text, into column 5. With G_Gaki = 9, that is the term-9
                                        ' pass that the filter above allows only in these modes.
                                        If G_Gaki = g Then
                                            FpSpread1_Sheet1.Cells(intRow, 5).Value = JD_Info.Syoken
                                        End If

                                    Case 起動モード.指導要録道徳
                                        If G_Gaki = g Then
                                            FpSpread1_Sheet1.Cells(intRow, 5).Value = JD_Info.DotokuSyoken
                                        End If
                                End Select
                        End Select

                    End If

                Next

            Else
                FpSpread1_Sheet1.Cells(intRow, 2).Value = Kihon.FName
                FpSpread1_Sheet1.Cells(intRow, 3).Value = Kihon.Hogo
            End If

            ' Rows whose TenFlg is 1 have their term columns locked and are tinted CLR_TenFlg from
            ' column 0 to the last term column: 6 in 特別支援, `_Col_EHyoka` in 外国語活動, 5 elsewhere.
            ' The three 指導要録 modes leave such rows unchanged.
            If Kihon.TenFlg = 1 Then
                If _ExecMode = 起動モード.特別支援 Then
                    FpSpread1_Sheet1.Cells(intRow, 2).Locked = True
                    FpSpread1_Sheet1.Cells(intRow, 3).Locked = True
                    FpSpread1_Sheet1.Cells(intRow, 4).Locked = True
                    FpSpread1_Sheet1.Cells(intRow, 5).Locked = True
                    FpSpread1_Sheet1.Cells(intRow, 6).Locked = True

                    FpSpread1_Sheet1.Cells(intRow, 0, intRow, 6).BackColor = CLR_TenFlg

                ElseIf _ExecMode = 起動モード.外国語活動 Then
                    FpSpread1_Sheet1.Cells(intRow, _Col_EHyoka1).Locked = True
                    FpSpread1_Sheet1.Cells(intRow, _Col_EHyoka2).Locked = True
                    FpSpread1_Sheet1.Cells(intRow, _Col_EHyoka3).Locked = True
                    FpSpread1_Sheet1.Cells(intRow, _Col_EHyoka).Locked = True

                    FpSpread1_Sheet1.Cells(intRow, 0, intRow, _Col_EHyoka).BackColor = CLR_TenFlg
                ElseIf _ExecMode = 起動モード.指導要録 OrElse _ExecMode = 起動モード.指導要録特別支援 OrElse _ExecMode = 起動モード.指導要録道徳 Then
                Else
                    FpSpread1_Sheet1.Cells(intRow, 2).Locked = True
                    FpSpread1_Sheet1.Cells(intRow, 3).Locked = True
                    FpSpread1_Sheet1.Cells(intRow, 4).Locked = True
                    FpSpread1_Sheet1.Cells(intRow, 5).Locked = True

                    FpSpread1_Sheet1.Cells(intRow, 0, intRow, 5).BackColor = CLR_TenFlg
                End If
            End If

            intRow = intRow + 1

        Next

        ' Runs after all rows are filled and after the TenFlg colouring, so a read-only cell's
        ' colour replaces any earlier tint. Rows that began at 1, 3, 5 … get CLR_ReadOnly2 and the
        ' others get CLR_ReadOnly1. Each checked cell's CellType must be a TextCellType, because
        ' CType would otherwise throw.
        For OriginalRow As Integer = 1 To FpSpread1_Sheet1.RowCount - 1

            If _ExecMode = 起動モード.特別支援 Then
                If (OriginalRow - 1) Mod 2 = 0 Then
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 2).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 2).BackColor = CLR_ReadOnly2
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 3).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 3).BackColor = CLR_ReadOnly2
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 4).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 4).BackColor = CLR_ReadOnly2
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 5).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 5).BackColor = CLR_ReadOnly2
                    End If
                Else
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 3).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 3).BackColor = CLR_ReadOnly1
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 4).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 4).BackColor = CLR_ReadOnly1
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 5).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 5).BackColor = CLR_ReadOnly1
                    End If
                End If
            ElseIf _ExecMode = 起動モード.外国語活動 Then
                If (OriginalRow - 1) Mod 2 = 0 Then
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, _Col_EHyoka1).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, _Col_EHyoka1).BackColor = CLR_ReadOnly2
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, _Col_EHyoka2).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, _Col_EHyoka2).BackColor = CLR_ReadOnly2
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, _Col_EHyoka3).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, _Col_EHyoka3).BackColor = CLR_ReadOnly2
                    End If
                Else
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, _Col_EHyoka1).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, _Col_EHyoka1).BackColor = CLR_ReadOnly1
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, _Col_EHyoka2).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, _Col_EHyoka2).BackColor = CLR_ReadOnly1
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, _Col_EHyoka3).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, _Col_EHyoka3).BackColor = CLR_ReadOnly1
                    End If
                End If
            Else
                If (OriginalRow - 1) Mod 2 = 0 Then
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 2).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 2).BackColor = CLR_ReadOnly2
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 3).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 3).BackColor = CLR_ReadOnly2
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 4).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 4).BackColor = CLR_ReadOnly2
                    End If
                Else
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 2).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 2).BackColor = CLR_ReadOnly1
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 3).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 3).BackColor = CLR_ReadOnly1
                    End If
                    If CType(FpSpread1_Sheet1.Cells(OriginalRow, 4).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                        FpSpread1_Sheet1.Cells(OriginalRow, 4).BackColor = CLR_ReadOnly1
                    End If
                End If
            End If

        Next

        ' In term 9, except in 指導要録特別支援, only btnGakiPaste is shown. Otherwise btnGakiPaste is
        ' hidden, btnPasteAyumi is shown for the three 指導要録 modes, and btnPasteJido for 指導要録
        ' alone. Those two are only ever switched on here, never off.
        If G_Gaki = 9 AndAlso _ExecMode <> 起動モード.指導要録特別支援 Then
            btnGakiPaste.Visible = True
            btnPasteAyumi.Visible = False
            btnPasteJido.Visible = False
        Else
            btnGakiPaste.Visible = False
            If _ExecMode = 起動モード.指導要録 OrElse _ExecMode = 起動モード.指導要録特別支援 OrElse _ExecMode = 起動モード.指導要録道徳 Then
                btnPasteAyumi.Visible = True
            End If
            If _ExecMode = 起動モード.指導要録 Then
                btnPasteJido.Visible = True
            End If
        End If

        ' btnPasteNote is only switched on, for 指導要録道徳 and 指導要録. It keeps its earlier visibility
        ' in every other mode.
        If _ExecMode = 起動モード.指導要録道徳 Then
            btnPasteNote.Visible = True
        ElseIf _ExecMode = 起動モード.指導要録 Then
            btnPasteNote.Visible = True
        End If

        ' Called after all the visibility changes above, with 5 and the controls in the order
        ' listed, so the panel is laid out from the final button states.
        pnlRight.ArrangeTopToBottom(5, _
            btnBunreiAllSave, _
            btnBunreiSave, _
            btnClear, _
            pnlGaki, _
            pnlKeisiki, _
            pnlKyoukaSelect, _
            pnlFontControlMeya, _
            pnlFontControl, _
            pnlImagePreview, _
            btnDotokuAyumi, _
            btnBunreiSettei, _
            btnPasteAyumi, _
            btnGakiPaste, _
            btnPasteJido, _
            btnPasteNote _
        )

        ' The preview image control is refreshed, and so are both font-control checkboxes.
        ControlCheckImagePreview(Me)
        ControlCheckFontControl(chkFontControl)
        ControlCheckFontControl(chkFontControl2)

        ' Called only after every BackColor above has been set, so whatever it records includes
        ' the alternating, TenFlg and read-only colours.
        FpSpread1.CustomSaveBackColorAll()
        FpSpread1.CustomSetLeftTopCell(True)
        FpSpread1.Focus()

    End Sub

#End Region

    '印刷処理
    Private Sub ProcPrint()

        ' The chosen printer follows `_DISP1`, the mode and `G_Nen`. For example, `_DISP1` True in
        ' 外国語活動 with G_Nen = 3 uses Print5, and with G_Nen = 6 it falls through to Print1.
        ' `_DISP1` False, or 家庭情報 mode, uses Print4 for 特別支援 and Print2 for the rest.
        If _DISP1 AndAlso _ExecMode <> 起動モード.家庭情報 Then

            If _ExecMode = 起動モード.特別支援 Then
                Print3()
                Exit Sub
            End If

            If _ExecMode = 起動モード.外国語活動 Then
                If G_Nen < 5 Then
                    Print5()
                    Exit Sub
                End If
            End If

            Print1()

        Else
            If _ExecMode = 起動モード.特別支援 Then
                Print4()
            Else
                Print2()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Print4, Print3 and Print1 run the same steps and differ only in the report class; Print4
    ''' also passes Gakisei. Each picks the "KeninSido" print default for the three 指導要録 modes and
    ''' "Kenin" otherwise, builds the data table from it, and shows the report modally.
    ''' </summary>
    Private Sub Print4()

        Dim defData As TC_PRINT_DEFAULT = Nothing

        If _ExecMode = 起動モード.指導要録 OrElse _
         _ExecMode = 起動モード.指導要録特別支援 OrElse _
         _ExecMode = 起動モード.指導要録道徳 Then
            defData = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        Else
            defData = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
        End If

        Using report As New R_SyokenL_ALL2
            Using dt As System.Data.DataTable = GetPrintData(defData)
                ' With no rows, the method returns without opening a viewer. The Using blocks
                ' still dispose the table and the report on this early exit.
                If dt.Rows.Count = 0 Then
                    Exit Sub
                End If

                ' S01 of the print default is converted with CInt, so it must hold text that
                ' converts to an integer, or the conversion throws before the viewer opens.
                report.m_intKeninsu = CInt(defData.S01)
                report.m_Gakkisei = G_TC.D_TC_INFO.Gakisei
                report.DataSource = dt
                Using rptDsp As New ComReport.ComViewer
                    rptDsp.Title = Me.Title & Me.SubTitle
                    rptDsp.Report = report
                    ' ShowDialog blocks until the viewer closes. Only then do the Using blocks
                    ' dispose the viewer, the table and the report, in that order.
                    rptDsp.ShowDialog()
                End Using
            End Using
        End Using

    End Sub

    Private Sub Print3()

        Dim defData As TC_PRINT_DEFAULT = Nothing

        If _ExecMode = 起動モード.指導要録 OrElse _
         _ExecMode = 起動モード.指導要録特別支援 OrElse _
         _ExecMode = 起動モード.指導要録道徳 Then
            defData = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        Else
            defData = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
        End If

        ' Same flow as Print4, but with R_SyokenL2 and no Gakisei value. ProcPrint calls it when
        ' `_DISP1` is True in 特別支援 mode.
        Using report As New R_SyokenL2
            Using dt As System.Data.DataTable = GetPrintData(defData)
                If dt.Rows.Count = 0 Then
                    Exit Sub
                End If

                report.m_intKeninsu = CInt(defData.S01)
                report.DataSource = dt
                Using rptDsp As New ComReport.ComViewer
                    rptDsp.Title = Me.Title & Me.SubTitle
                    rptDsp.Report = report
                    rptDsp.ShowDialog()
                End Using
            End Using
        End Using

    End Sub


    ''' <summary>
    ''' Same flow with R_SyokenL. This is the default report for `_DISP1` True in every mode except
    ''' 家庭情報, 特別支援, and 外国語活動 below grade 5.
    ''' </summary>
    Private Sub Print1()

        Dim defData As TC_PRINT_DEFAULT = Nothing

        If _ExecMode = 起動モード.指導要録 OrElse _
         _ExecMode = 起動モード.指導要録特別支援 OrElse _
         _ExecMode = 起動モード.指導要録道徳 Then
            defData = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        Else
            defData = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
        End If

        ' The report is created before GetPrintData runs, so an empty table still creates and
        ' disposes an unused report object.
        Using report As New R_SyokenL
            Using dt As System.Data.DataTable = GetPrintData(defData)
                If dt.Rows.Count = 0 Then
                    Exit Sub
                End If

                report.m_intKeninsu = CInt(defData.S01)
                report.DataSource = dt
                Using rptDsp As New ComReport.ComViewer
                    rptDsp.Title = Me.Title & Me.SubTitle
                    rptDsp.Report = report
                    rptDsp.ShowDialog()
                End Using
            End Using
        End Using

    End Sub

End Class

#End Region
