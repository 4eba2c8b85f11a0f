' Lays out the grade legends, subject groupings and cell styles for the learning area of the form,
' using four Spread grids. FpSpreadGak is the main grid, FpSpreadD holds the legend rows
' ROW_D_1..ROW_D_5 and FpSpreadR holds the legend columns COL_R_1..COL_R_5. The _Disp setting
' decides which legend carries plain letters and which carries letter-plus-number titles built by
' GetFooterTitle. Every value or style set on FpSpreadD or FpSpreadR is repeated on the matching
' FpSpreadGak cell through GetFooterGakRow or GetFooterGakCol. SetSubjectKantenL and
' SetSubjectKantenU fill one kanten row or column at a time, and they close a subject group with
' SetSubjectL or SetSubjectU when they reach the HYOTEI_KBN entry.
Imports ComDB.DBGlobal
Imports ComSpread
Imports ComShare.clsUtil
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComTeacher
Imports PRJ_TsutiSakusei
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

    '定数

    '観点と評定の位置を定義

    'Row定数


    '''=========================================================================
    ''' <summary>文末欄の右側の内容をクリアする（学習欄の部分）</summary>
    ''' <remarks></remarks>
    '''=========================================================================
    Private Sub DetailCellSetInfoGak()
        ' Applies one uniform centred, 9-point text style to the body and to both legends, and
        ' tints the legend cells that are not used in the current _Disp layout.
        Dim intRow As Integer
        Dim intCol As Integer

        '観点欄の色
        For intRow = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6
            ' Covers rows ROW_Title3+1 through RowCount-6 and columns COL_Title3+1 through
            ' ColumnCount-6, so the last five rows and the last five columns are left out. Nothing
            ' runs if the sheet is too small for either range to start.
            For intCol = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                FpSpreadGak.CustomCellSetText(intRow, intCol, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, False, True, 1)
            Next
        Next
        ' Styles each FpSpreadD legend row and its mirrored FpSpreadGak row together, so the two
        ' grids stay in step cell by cell.
        For intRow = ROW_D_1 To ROW_D_5
            For intCol = COL_Title3 + 1 To FpSpreadD.ActiveSheet.ColumnCount - 1
                FpSpreadD.CustomCellSetText(intRow, intCol, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpreadGak.CustomCellSetText(GetFooterGakRow(intRow), intCol, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                ' The row legend is tinted only in the 上側 layout. In the 左側 layout these rows keep
                ' their styled state with no extra colour.
                Select Case _Disp
                    Case 観点の位置.左側
                    Case 観点の位置.上側
                        FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(intRow), intCol).BackColor = CLR_Cha
                End Select
            Next
        Next
        '評定欄の色
        For intRow = ROW_Title3 + 1 To FpSpreadR.ActiveSheet.RowCount - 1
            ' Mirrors the row loop above for the column legend. The same CLR_Cha tint is applied
            ' here, but only in the 左側 layout, so each layout tints exactly one of the two
            ' legends.
            For intCol = COL_R_1 To COL_R_5
                FpSpreadR.CustomCellSetText(intRow, intCol, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpreadGak.CustomCellSetText(intRow, GetFooterGakCol(intCol), CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                Select Case _Disp
                    Case 観点の位置.左側
                        FpSpreadGak.ActiveSheet.Cells(intRow, GetFooterGakCol(intCol)).BackColor = CLR_Cha
                    Case 観点の位置.上側
                End Select
            Next
        Next
    End Sub

    '''=========================================================================
    ''' <summary>文末欄の左側の内容をクリアする</summary>
    ''' <remarks></remarks>
    '''=========================================================================
    Private Sub FooterCellSetInfoGak()
        ' Fills the legend headers with grade letters and grade numbers, whose counts depend on
        ' the start mode. The same letters and numbers are written to the row legend and the
        ' column legend, formatted according to _Disp.
        Dim intHyouteiCnt As Integer = 0
        Dim intHyoKaDan As Integer = 0
        Dim intFINT As Integer
        Dim strHyokaA As String
        Dim strHyokaB As String
        Dim strHyokaC As String
        Dim strHyokaD As String
        Dim strHyokaE As String
        Dim strHyouteiA As String
        Dim strHyouteiB As String
        Dim strHyouteiC As String
        Dim strHyouteiD As String
        Dim strHyouteiE As String

        ' If _ExecMode matches neither case, both counts stay 0. The Case Else branches below then
        ' produce letters A–C and numbers "2","1".
        Select Case _ExecMode
            Case 起動モード.通知表
                ' In the 通知表 mode the letter count comes from GetGakDankai for the current G_Gaki,
                ' and the number scale comes from the HyoteiDankai of the G_Nen page header.
                intHyouteiCnt = GetGakDankai(G_Gaki)
                intHyoKaDan = mdlGlobals.G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai

            Case 起動モード.指導要録
                intHyouteiCnt = 3
                intHyoKaDan = 3
        End Select

        ' Starts every slot empty so that each slot not set by the Select blocks below stays blank
        ' instead of Nothing.
        strHyokaA = String.Empty
        strHyokaB = String.Empty
        strHyokaC = String.Empty
        strHyokaD = String.Empty
        strHyokaE = String.Empty
        strHyouteiA = String.Empty
        strHyouteiB = String.Empty
        strHyouteiC = String.Empty
        strHyouteiD = String.Empty
        strHyouteiE = String.Empty

        ' Letters run from A up to the count. For example, a count of 4 gives A, B, C, D and
        ' leaves E blank. Any count other than 4 or 5, including 0 or 3, gives A–C.
        Select Case intHyouteiCnt
            Case 5
                strHyokaA = "A"
                strHyokaB = "B"
                strHyokaC = "C"
                strHyokaD = "D"
                strHyokaE = "E"
            Case 4
                strHyokaA = "A"
                strHyokaB = "B"
                strHyokaC = "C"
                strHyokaD = "D"
                strHyokaE = ""
            Case Else
                strHyokaA = "A"
                strHyokaB = "B"
                strHyokaC = "C"
                strHyokaD = ""
                strHyokaE = ""
        End Select

        ' Numbers run downward from the scale size. For example, a scale of 4 gives
        ' "4","3","2","1" and leaves E blank, and a scale of 5 gives 5 down to 1. Any other value
        ' falls back to "2","1".
        Select Case intHyoKaDan
            Case 5
                strHyouteiA = "5"
                strHyouteiB = "4"
                strHyouteiC = "3"
                strHyouteiD = "2"
                strHyouteiE = "1"
            Case 4
                strHyouteiA = "4"
                strHyouteiB = "3"
                strHyouteiC = "2"
                strHyouteiD = "1"
                strHyouteiE = ""
            Case 3
                strHyouteiA = "3"
                strHyouteiB = "2"
                strHyouteiC = "1"
                strHyouteiD = ""
                strHyouteiE = ""
            Case Else
                strHyouteiA = "2"
                strHyouteiB = "1"
                strHyouteiC = ""
                strHyouteiD = ""
                strHyouteiE = ""
        End Select

        ' In the 左側 layout the row legend gets bare letters and the column legend gets combined
        ' titles. The 上側 layout swaps these roles.
        Select Case _Disp
            Case 観点の位置.左側
                For intFINT = ROW_D_1 To ROW_D_5
                    Select Case intFINT
                        Case ROW_D_1
                            ' Tag keeps the raw letter next to the displayed Value, so later code
                            ' can read the grade without parsing a formatted caption.
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Value = strHyokaA
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Tag = strHyokaA
                            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(intFINT), COL_Title1).Value = strHyokaA
                        Case ROW_D_2
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Value = strHyokaB
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Tag = strHyokaB
                            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(intFINT), COL_Title1).Value = strHyokaB
                        Case ROW_D_3
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Value = strHyokaC
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Tag = strHyokaC
                            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(intFINT), COL_Title1).Value = strHyokaC
                        Case ROW_D_4
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Value = strHyokaD
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Tag = strHyokaD
                            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(intFINT), COL_Title1).Value = strHyokaD
                        Case ROW_D_5
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Value = strHyokaE
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Tag = strHyokaE
                            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(intFINT), COL_Title1).Value = strHyokaE
                    End Select
                Next
                ' Each column's Value shows the combined title, while the ROW_Title1 Tag stores
                ' the letter and the ROW_Title2 Tag stores the number separately.
                For intFINT = COL_R_1 To COL_R_5
                    Select Case intFINT
                        Case COL_R_1
                            ' With letter "A" and number "3" in the 左側 layout, when a 評定 applies,
                            ' this shows "A", a line break, then "(3)".
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Value = GetFooterTitle(strHyokaA, strHyouteiA)
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Tag = strHyokaA
                            FpSpreadR.ActiveSheet.Cells(ROW_Title2, intFINT).Tag = strHyouteiA
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(intFINT)).Value = GetFooterTitle(strHyokaA, strHyouteiA)
                        Case COL_R_2
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Value = GetFooterTitle(strHyokaB, strHyouteiB)
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Tag = strHyokaB
                            FpSpreadR.ActiveSheet.Cells(ROW_Title2, intFINT).Tag = strHyouteiB
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(intFINT)).Value = GetFooterTitle(strHyokaB, strHyouteiB)
                        Case COL_R_3
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Value = GetFooterTitle(strHyokaC, strHyouteiC)
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Tag = strHyokaC
                            FpSpreadR.ActiveSheet.Cells(ROW_Title2, intFINT).Tag = strHyouteiC
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(intFINT)).Value = GetFooterTitle(strHyokaC, strHyouteiC)
                        Case COL_R_4
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Value = GetFooterTitle(strHyokaD, strHyouteiD)
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Tag = strHyokaD
                            FpSpreadR.ActiveSheet.Cells(ROW_Title2, intFINT).Tag = strHyouteiD
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(intFINT)).Value = GetFooterTitle(strHyokaD, strHyouteiD)
                        Case COL_R_5
                            ' When a count leaves slot E empty, this column still receives a
                            ' title. GetFooterTitle returns the empty letter followed by "(-)"
                            ' when a 評定 applies, and an empty string otherwise.
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Value = GetFooterTitle(strHyokaE, strHyouteiE)
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Tag = strHyokaE
                            FpSpreadR.ActiveSheet.Cells(ROW_Title2, intFINT).Tag = strHyouteiE

                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(intFINT)).Value = GetFooterTitle(strHyokaE, strHyouteiE)
                    End Select
                Next
            ' In this layout the combined titles move to the FpSpreadD rows, and the number goes
            ' into the COL_Title2 Tag of the same row.
            Case 観点の位置.上側
                For intFINT = ROW_D_1 To ROW_D_5
                    Select Case intFINT
                        Case ROW_D_1
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Value = GetFooterTitle(strHyokaA, strHyouteiA)
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Tag = strHyokaA
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title2).Tag = strHyouteiA
                            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(intFINT), COL_Title1).Value = GetFooterTitle(strHyokaA, strHyouteiA)
                        Case ROW_D_2
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Value = GetFooterTitle(strHyokaB, strHyouteiB)
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Tag = strHyokaB
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title2).Tag = strHyouteiB
                            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(intFINT), COL_Title1).Value = GetFooterTitle(strHyokaB, strHyouteiB)
                        Case ROW_D_3
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Value = GetFooterTitle(strHyokaC, strHyouteiC)
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Tag = strHyokaC
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title2).Tag = strHyouteiC
                            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(intFINT), COL_Title1).Value = GetFooterTitle(strHyokaC, strHyouteiC)
                        Case ROW_D_4
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Value = GetFooterTitle(strHyokaD, strHyouteiD)
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Tag = strHyokaD
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title2).Tag = strHyouteiD
                            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(intFINT), COL_Title1).Value = GetFooterTitle(strHyokaD, strHyouteiD)
                        Case ROW_D_5
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Value = GetFooterTitle(strHyokaE, strHyouteiE)
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title1).Tag = strHyokaE
                            FpSpreadD.ActiveSheet.Cells(intFINT, COL_Title2).Tag = strHyouteiE
                            FpSpreadGak.ActiveSheet.Cells(GetFooterGakRow(intFINT), COL_Title1).Value = GetFooterTitle(strHyokaE, strHyouteiE)
                    End Select
                Next
                ' In the 上側 layout the column legend shows only letters, and no number Tag is
                ' written to ROW_Title2.
                For intFINT = COL_R_1 To COL_R_5
                    Select Case intFINT
                        Case COL_R_1
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Value = strHyokaA
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Tag = strHyokaA
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(intFINT)).Value = strHyokaA
                        Case COL_R_2
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Value = strHyokaB
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Tag = strHyokaB
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(intFINT)).Value = strHyokaB
                        Case COL_R_3
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Value = strHyokaC
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Tag = strHyokaC
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(intFINT)).Value = strHyokaC
                        Case COL_R_4
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Value = strHyokaD
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Tag = strHyokaD
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(intFINT)).Value = strHyokaD
                        Case COL_R_5
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Value = strHyokaE
                            FpSpreadR.ActiveSheet.Cells(ROW_Title1, intFINT).Tag = strHyokaE
                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, GetFooterGakCol(intFINT)).Value = strHyokaE
                    End Select
                Next
        End Select
    End Sub

    '''=========================================================================
    ''' <summary>(通知表時)評価、評定を考慮する</summary>
    ''' <remarks>評価のみの場合は、評定が (-)となるのを修正</remarks>
    '''=========================================================================
    Private Function GetFooterTitle(ByVal Hyoka As String, ByVal Hyotei As String) As String
        ' Builds the caption for one legend slot: the letter followed by the number in parentheses
        ' when a 評定 applies, or just the letter when it does not.
        Dim blnDisp As Boolean          '次学年３学期対応
        Dim strFooterTitle As String = String.Empty
        Dim strCrLf As String

        ' In the 左側 layout, parts are separated by CrLf so that the caption stacks vertically in a
        ' narrow column. In the 上側 layout they are joined with nothing, so "A" and "5" give
        ' "A(5)".
        strCrLf = String.Empty
        Select Case _Disp
            Case 観点の位置.左側
                strCrLf = ControlChars.CrLf
            Case 観点の位置.上側
                strCrLf = String.Empty
        End Select
        ' This flag is passed to IsHyoteiEnabled. It is only taken from rdbNenkan2 in the 通知表 mode
        ' when G_Gaki is 9, and stays False in every other case.
        blnDisp = False
        If _ExecMode = 起動モード.通知表 AndAlso G_Gaki = 9 Then
            blnDisp = rdbNenkan2.Checked
        End If
        ' In the 指導要録 mode, OrElse short-circuits, so IsHyoteiEnabled is not called and the number
        ' part is always added.
        If _ExecMode = 起動モード.指導要録 OrElse mdlInterface.IsHyoteiEnabled(G_TC, C_TCN, G_Nen, G_Gaki, blnDisp) Then
            ' An empty number is tested first, so an empty letter with an empty number gives the
            ' empty letter followed by "(-)". An empty letter with a number gives "-" in place of
            ' the letter, for example "-(2)".
            If String.IsNullOrEmpty(Hyotei) Then
                strFooterTitle = Hyoka & strCrLf & "(-)"
            Else
                If String.IsNullOrEmpty(Hyoka) Then
                    strFooterTitle = "-" & strCrLf & "(" & Hyotei.ToString & ")"
                Else
                    strFooterTitle = Hyoka & strCrLf & "(" & Hyotei.ToString & ")"
                End If
            End If
            ' When chkDisp is checked, a blank part and the three characters ％, 表 and 示 are
            ' appended using the same separator. In the 左側 layout each of these lands on its own
            ' line.
            If chkDisp.Checked Then
                strFooterTitle = strFooterTitle & strCrLf & " " & strCrLf & "％" & strCrLf & "表" & strCrLf & "示"
            End If
        Else
            ' When no 評定 applies, the number and the chkDisp suffix are both dropped.
            strFooterTitle = Hyoka
        End If
        Return strFooterTitle
    End Function

    '''=========================================================================
    ''' <summary>観点情報をセットする（学習欄の部分）</summary>
    ''' <param name="intRow"></param>
    ''' <param name="SubjectCd"></param>
    ''' <param name="KantenCd"></param>
    ''' <param name="KantenNm"></param>
    ''' <remarks></remarks>
    '''=========================================================================
    Private Sub SetSubjectKantenL(ByVal intRow As Integer, _
                                  ByVal SubjectCd As Integer, _
                                  ByVal HyokaHyoteiKbn As Integer, _
                                  ByVal KantenCd As Integer, _
                                  ByVal KantenNm As String, _
        ByVal SubjectStaRow As Integer)

        'Cell.TAGに教科CDを保持させておく（印刷時に使用）
        FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title1).Tag = gfncEmptyCnvInt(SubjectCd)

        '科目ごとの評定ON/OFFを考慮
        Dim blnVisible As Boolean = True
        ' In the 通知表 mode, a subject whose TC_GAKUSYU_HYOTEI record has HyouteiFlg 0 is treated as
        ' having no 評定. FindData is looked up by G_Gaki and the subject code.
        If _ExecMode = 起動モード.通知表 Then
            Dim clsHyotei As TC_GAKUSYU_HYOTEI = C_TCN.L_TC_GAKUSYU_HYOTEI.FindData(G_Gaki, SubjectCd)
            If clsHyotei.HyouteiFlg = 0 Then
                blnVisible = False
            End If
        End If
        '評定区分に応じて入力枠を制御する
        If _ExecMode = 起動モード.通知表 AndAlso ((blnVisible AndAlso Not _HyoteiAutoFlg) OrElse HyokaHyoteiKbn = HYOKA_KBN) Then
            '評価Checkは表示しない
            FpSpreadGak.CustomCellSetCheck(intRow, COL_Title2, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, False, False)
            ' The DirectCast assumes that CustomCellSetCheck has just installed a
            ' CustomCheckBoxCellType. Any other cell type here would throw InvalidCastException.
            DirectCast(FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title2).CellType, CustomCheckBoxCellType).ChangeBackColor = False
        Else
            FpSpreadGak.CustomCellSetText(intRow, COL_Title2, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        End If
        ' The entry's kind is stored in the COL_Title2 Tag whichever cell type was chosen, so
        ' later code can tell HYOKA_KBN and HYOTEI_KBN rows apart.
        FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title2).Tag = HyokaHyoteiKbn

        ' The kanten name is shown left-aligned in COL_Title3, and its code is kept in the Tag
        ' beside it, converted through gfncEmptyCnvInt like the subject code.
        FpSpreadGak.CustomCellSetText(intRow, COL_Title3, CellHorizontalAlignment.Left, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title3).Value = KantenNm
        FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title3).Tag = gfncEmptyCnvInt(KantenCd)

        '教科見出しの色を変更
        FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title1, intRow, COL_Title3).BackColor = CLR_Cha

        '評価枠と評定枠の色を変更
        FpSpreadR.ActiveSheet.Cells(intRow, COL_R_1, intRow, COL_R_5).BackColor = CLR_Cha

        ' The HYOTEI_KBN entry closes the subject's group. SetSubjectL then merges the subject
        ' heading from SubjectStaRow down to this row.
        If HyokaHyoteiKbn = HYOTEI_KBN Then
            '教科名を縦書き
            SetSubjectL(intRow, SubjectStaRow)
        End If

    End Sub

    '''=========================================================================
    ''' <summary>観点情報をセットする（文末欄の部分）</summary>
    ''' <param name="intCol"></param>
    ''' <param name="SubjectCd"></param>
    ''' <param name="KantenCd"></param>
    ''' <param name="KantenNm"></param>
    ''' <remarks></remarks>
    '''=========================================================================
    Private Sub SetSubjectKantenU(ByVal intCol As Integer, _
                                  ByVal SubjectCd As Integer, _
                                  ByVal HyokaHyoteiKbn As Integer, _
                                  ByVal KantenCd As Integer, _
                                  ByVal KantenNm As String, _
        ByVal SubjectStaCol As Integer)

        'Cell.TAGに教科CDを保持させておく（印刷時に使用）
        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, intCol).Tag = gfncEmptyCnvInt(SubjectCd)

        '科目ごとの評定ON/OFFを考慮
        Dim blnHyoteiEnabled As Boolean = True
        ' Unlike SetSubjectKantenL, this version asks IsHyoteiEnabled with the teacher type and
        ' the subject code, instead of reading HyouteiFlg, and it passes rdbNenkan2.Checked
        ' without any G_Gaki test.
        If _ExecMode = 起動モード.通知表 Then
            blnHyoteiEnabled = mdlInterface.IsHyoteiEnabled(G_TC, C_TCN, G_TeacherKbn, G_Nen, G_Gaki, SubjectCd, rdbNenkan2.Checked)
        End If
        '評定区分に応じて入力枠を制御する
        If _ExecMode = 起動モード.通知表 AndAlso ((blnHyoteiEnabled AndAlso Not _HyoteiAutoFlg) OrElse HyokaHyoteiKbn = HYOKA_KBN) Then
            '評価Checkは表示しない
            FpSpreadGak.CustomCellSetCheck(ROW_Title2, intCol, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, False, False)
            ' Same cast assumption as in the row layout: the cell must hold the
            ' CustomCheckBoxCellType set just above.
            DirectCast(FpSpreadGak.ActiveSheet.Cells(ROW_Title2, intCol).CellType, CustomCheckBoxCellType).ChangeBackColor = False
        Else
            FpSpreadGak.CustomCellSetText(ROW_Title2, intCol, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        End If
        FpSpreadGak.ActiveSheet.Cells(ROW_Title2, intCol).Tag = HyokaHyoteiKbn

        ' Kanten names in this column layout run top-down in ROW_Title3 (TextTopDownRTL), aligned
        ' to the top, so long names fit a narrow column.
        FpSpreadGak.CustomCellSetText(ROW_Title3, intCol, CellHorizontalAlignment.Center, CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextTopDownRTL, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpreadGak.ActiveSheet.Cells(ROW_Title3, intCol).Value = KantenNm
        FpSpreadGak.ActiveSheet.Cells(ROW_Title3, intCol).Tag = gfncEmptyCnvInt(KantenCd)

        '教科見出しの色を変更
        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, intCol, ROW_Title3, intCol).BackColor = CLR_Cha

        'のれんの色を変更
        FpSpreadD.ActiveSheet.Cells(ROW_D_1, intCol, ROW_D_5, intCol).BackColor = CLR_Cha

        ' When the HYOTEI_KBN column is reached, SetSubjectU merges the subject heading from
        ' SubjectStaCol across to this column.
        If HyokaHyoteiKbn = HYOTEI_KBN Then
            '教科名を縦書き
            SetSubjectU(intCol, SubjectStaCol)
        End If

    End Sub

    '''=========================================================================
    ''' <summary>複数行結合をする（文末欄の左側）</summary>
    ''' <param name="intRow"></param>
    ''' <remarks></remarks>    
    '''=========================================================================
    Private Sub SetSubjectL(ByVal intRow As Integer, ByVal SubjectStaRow As Integer)
        ' Draws a 1-pixel black line across this row in the body columns and in the legend
        ' columns. The edge used is chosen by the trailing flags of CustomCellSetLineOnly, and
        ' marks the end of the subject group.
        FpSpreadGak.CustomCellSetLineOnly(intRow, COL_Title3 + 1, intRow, FpSpreadGak.ActiveSheet.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        FpSpreadR.CustomCellSetLineOnly(intRow, COL_R_1, intRow, COL_R_5, Color.Black, 1, False, False, False, True)
        ' The span counts both end rows inclusively. For example, a subject starting at row 10 and
        ' closed at row 13 spans 13 − 10 + 1 = 4 rows.
        FpSpreadGak.ActiveSheet.Cells(SubjectStaRow, COL_Title1).RowSpan = intRow - SubjectStaRow + 1
    End Sub

    '''=========================================================================
    ''' <summary>複数列結合をする（文末欄の右側）</summary>
    ''' <param name="intCol"></param>
    ''' <remarks></remarks>
    '''=========================================================================
    Private Sub SetSubjectU(ByVal intCol As Integer, ByVal SubjectStaCol As Integer)
        ' Draws the group's closing line down this column through every body row and every legend
        ' row of FpSpreadD, using the flags passed to CustomCellSetLineOnly.
        FpSpreadGak.CustomCellSetLineOnly(ROW_Title3 + 1, intCol, FpSpreadGak.ActiveSheet.RowCount - 1, intCol, Color.Black, 1, False, False, True, False)
        FpSpreadD.CustomCellSetLineOnly(ROW_D_1, intCol, ROW_D_5, intCol, Color.Black, 1, False, False, True, False)
        ' The span is inclusive, as in the row layout. For example, start column 6 and closing
        ' column 8 give a span of 3 columns.
        FpSpreadGak.ActiveSheet.Cells(ROW_Title1, SubjectStaCol).ColumnSpan = intCol - SubjectStaCol + 1
    End Sub

    '''=========================================================================
    ''' <summary>教科の縦書きを行う</summary>
    ''' <remarks>２行結合がない時の対応</remarks>
    '''=========================================================================
    Private Sub EditSubjectNm(ByVal intRow As Integer, ByVal SubjectStaRow As Integer)
        ' Renders the subject caption as an image on the heading cell and clears the text caption,
        ' so that the heading shows the drawn text instead of the check box caption.
        Dim strHyoteiCaption As String
        Dim rectPaint As Rectangle
        ' The heading cell at SubjectStaRow must hold a CheckBoxCellType (or a derived type), or
        ' the DirectCast throws.
        With DirectCast(FpSpreadGak.ActiveSheet.Cells(SubjectStaRow, COL_Title1).CellType, CheckBoxCellType)
            strHyoteiCaption = .Caption
            ' The caption is only passed through SetCrLfString when it has no CrLf yet. A caption
            ' that already contains line breaks is drawn as is.
            If strHyoteiCaption.IndexOf(ControlChars.CrLf) < 0 Then
                strHyoteiCaption = SetCrLfString(strHyoteiCaption)
            End If
            ' The image height grows with the group: 20 pixels per row plus 1. For example, a
            ' group of 3 rows gives a height of 61.
            rectPaint = New Rectangle(1, 20, 20, 20 * (intRow - SubjectStaRow + 1) + 1)
            Using clsBmp As New Bitmap(rectPaint.Width, rectPaint.Height)
                Using clsG As Graphics = Graphics.FromImage(clsBmp)
                    Using fntCaption As New Font("ＭＳ ゴシック", 9)
                        clsG.DrawString(strHyoteiCaption, fntCaption, Brushes.Black, New Point(1, 20))
                    End Using
                    ' Clone is needed because the Using block disposes clsBmp when it ends, while
                    ' the cell keeps the cloned image.
                    .BackgroundImage = New FarPoint.Win.Picture(CType(clsBmp.Clone, Image), FarPoint.Win.RenderStyle.Normal)
                    ' The caption is cleared after the image is set, so the text is not painted a
                    ' second time over the image.
                    .Caption = String.Empty
                End Using
            End Using
        End With
    End Sub

End Class
