' Works out which grade cells on the FpSpreadGak sheet can be edited and how they are coloured. It
' uses the header Tags, the confirmation checkboxes and the current term G_Gaki. The small readers
' take their value from the title row or the title column, and _Disp decides which one is used, so
' callers can pass any cell in the line they mean. A change to a subject checkbox is copied to
' each of that subject's lines. The cells are then relocked, and the subject checkbox is worked
' out again from those lines. _LoadFlag is the shared guard: it is raised while the subject
' checkbox is written back, and the lock routines return early while it is set.
Imports ComDB
Imports ComShare.clsUtil
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlGlobals
Imports PRJ_TsutiSakusei.mdlInterface

Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

#Region "配置モード"

#End Region

#Region "画面の位置"

#End Region

    ''' <summary>
    ''' Reads the evaluation kind (HYOKA_KBN or HYOTEI_KBN) from the Tag of the title cell. With
    ''' _Disp left it is the row's COL_Title2 cell, so intCol is ignored; with top it is the
    ''' column's ROW_Title2 cell, so intRow is ignored. If _Disp matches neither case the result is
    ''' -1. A Tag that is Nothing or not numeric makes ToString or CInt throw.
    ''' </summary>
    Public Function GetHyokaHyotei(intRow As Integer, intCol As Integer) As Integer
        Dim rtn As Integer = -1
        Select Case _Disp
            Case 観点の位置.左側
                rtn = CInt(FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title2).Tag.ToString())
            Case 観点の位置.上側
                rtn = CInt(FpSpreadGak.ActiveSheet.Cells(ROW_Title2, intCol).Tag.ToString())
        End Select
        Return rtn
    End Function

    ''' <summary>
    ''' Decides whether a line counts as confirmed, which locks its cells. For the report-card mode,
    ''' the subject's hyotei settings for G_Gaki are looked up first. A line that is not HYOKA_KBN
    ''' is forced to True unless hyotei is in use and not filled in automatically. Every other line
    ''' takes the checkbox value in its title cell.
    ''' </summary>
    Private Function GetKakuteiFlg(intRow As Integer, intCol As Integer) As Boolean
        Dim rtn As Boolean = False
        Select Case _ExecMode
            Case 起動モード.通知表
                Dim TC_GAKUSYU_HYOTEI As ComTeacher.TC_GAKUSYU_HYOTEI
                Dim SubjectCd As Integer = GetSubjectCd(intRow, intCol)
                TC_GAKUSYU_HYOTEI = C_TCN.L_TC_GAKUSYU_HYOTEI.FindData(G_Gaki, SubjectCd)

                Select Case _Disp
                    Case 観点の位置.左側
                        ' The empty Then branch means hyotei is entered by hand here, so the
                        ' checkbox below decides the result.
                        If TC_GAKUSYU_HYOTEI.HyouteiFlg = SHIYO_FLG.使用 AndAlso Not _HyoteiAutoFlg Then
                        Else
                            If GetHyokaHyotei(intRow, COL_Title2) <> HYOKA_KBN Then
                                rtn = True
                                ' Exit Select leaves the inner Select Case _Disp, which skips the
                                ' checkbox read on the line below and returns True.
                                Exit Select
                            End If
                        End If
                        rtn = CType(FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title2).Value, Boolean)
                    Case 観点の位置.上側
                        If TC_GAKUSYU_HYOTEI.HyouteiFlg = SHIYO_FLG.使用 AndAlso Not _HyoteiAutoFlg Then
                        Else
                            If GetHyokaHyotei(ROW_Title2, intCol) <> HYOKA_KBN Then
                                rtn = True
                                Exit Select
                            End If
                        End If
                        rtn = CType(FpSpreadGak.ActiveSheet.Cells(ROW_Title2, intCol).Value, Boolean)
                End Select
            ' For the guidance-record mode, no checkbox is read. A line is confirmed only when
            ' hyotei is automatic and the line is not HYOKA_KBN.
            Case 起動モード.指導要録

                Select Case _Disp
                    Case 観点の位置.左側
                        If _HyoteiAutoFlg AndAlso GetHyokaHyotei(intRow, COL_Title2) <> HYOKA_KBN Then
                            rtn = True
                        Else
                            rtn = False
                        End If
                    Case 観点の位置.上側
                        If _HyoteiAutoFlg AndAlso GetHyokaHyotei(ROW_Title2, intCol) <> HYOKA_KBN Then
                            rtn = True
                        Else
                            rtn = False
                        End If
                End Select
        End Select

        Return rtn
    End Function

    ''' <summary>
    ''' Reads the per-line lock flag from the opposite title line to GetHyokaHyotei: ROW_Title1 of
    ''' the column in left mode, COL_Title1 of the row in top mode. Only a Tag of exactly "1" gives
    ''' True.
    ''' </summary>
    Private Function GetTenFlg(intRow As Integer, intCol As Integer) As Boolean
        Dim rtn As Boolean = False
        Select Case _Disp
            Case 観点の位置.左側
                rtn = (FpSpreadGak.ActiveSheet.Cells(ROW_Title1, intCol).Tag.ToString() = "1")
            Case 観点の位置.上側
                rtn = (FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title1).Tag.ToString() = "1")
        End Select
        Return rtn
    End Function

    ''' <summary>
    ''' Reads the term number of a cell from the ROW_Title3 or COL_Title3 header Tag.
    ''' ControlKantenLock compares it with G_Gaki, so only current-term cells can be unlocked.
    ''' </summary>
    Private Function GetGaki(intRow As Integer, intCol As Integer) As Integer
        Dim rtn As Integer = -1
        Select Case _Disp
            Case 観点の位置.左側
                rtn = CInt(FpSpreadGak.ActiveSheet.Cells(ROW_Title3, intCol).Tag.ToString())
            Case 観点の位置.上側
                rtn = CInt(FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title3).Tag.ToString())
        End Select
        Return rtn
    End Function

    ''' <summary>
    ''' Reads the same term Tag as GetGaki, then changes the last term to 9 when _NenkanHyojiFlg is
    ''' set and _HojoHyokaFlg is not. For example, with three terms a Tag of 3 becomes 9, and with
    ''' either two-term setting a Tag of 2 becomes 9; any other term is returned unchanged.
    ''' </summary>
    Private Function GetTestGaki(intRow As Integer, intCol As Integer) As Integer
        Dim rtn As Integer = -1
        Select Case _Disp
            Case 観点の位置.左側
                rtn = CInt(FpSpreadGak.ActiveSheet.Cells(ROW_Title3, intCol).Tag.ToString())
            Case 観点の位置.上側
                rtn = CInt(FpSpreadGak.ActiveSheet.Cells(intRow, COL_Title3).Tag.ToString())
        End Select

        If _ExecMode = 起動モード.通知表 Then
            If Not _HojoHyokaFlg Then
                ' In the report-card mode the 9 substitution is also skipped when the page's
                ' report is yotei and its yearly-evaluation flag is set.
                If Not (G_Page(G_Nen).GAKUSYU.Report = EnumReport.yotei AndAlso G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.NenkanHyokaFlg) Then
                    Select Case DBGlobal.G_TC.D_TC_INFO.Gakisei
                        Case InputCharTypeExtend.ToID(clsCst.学期制.三学期制)
                            If rtn = 3 AndAlso _NenkanHyojiFlg Then
                                rtn = 9
                            End If
                        Case InputCharTypeExtend.ToID(clsCst.学期制.二学期制_M)
                            If rtn = 2 AndAlso _NenkanHyojiFlg Then
                                rtn = 9
                            End If
                        Case InputCharTypeExtend.ToID(clsCst.学期制.二学期制_S)
                            If rtn = 2 AndAlso _NenkanHyojiFlg Then
                                rtn = 9
                            End If
                    End Select
                End If
            End If
        Else
            If Not _HojoHyokaFlg Then
                Select Case DBGlobal.G_TC.D_TC_INFO.Gakisei
                    Case InputCharTypeExtend.ToID(clsCst.学期制.三学期制)
                        If rtn = 3 AndAlso _NenkanHyojiFlg Then
                            rtn = 9
                        End If
                    Case InputCharTypeExtend.ToID(clsCst.学期制.二学期制_M)
                        If rtn = 2 AndAlso _NenkanHyojiFlg Then
                            rtn = 9
                        End If
                    Case InputCharTypeExtend.ToID(clsCst.学期制.二学期制_S)
                        If rtn = 2 AndAlso _NenkanHyojiFlg Then
                            rtn = 9
                        End If
                End Select
            End If
        End If

        Return rtn
    End Function

    ''' <summary>
    ''' Picks a text colour by comparing the cell's displayed Text with its Tag as strings, not as
    ''' numbers. For example, Text "A" and Tag "B" gives Red because "A" sorts first; the reverse
    ''' gives Blue. Equal values, or an empty value on either side, give Black.
    ''' </summary>
    Private Function GetHyokaColor(intRow As Integer, intCol As Integer) As Color
        Dim val As String = FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Text
        Dim tag As String = FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Tag.ToString()
        If Not String.IsNullOrEmpty(val) AndAlso Not String.IsNullOrEmpty(tag) Then
            If val < tag Then
                Return Color.Red
            ElseIf val > tag Then
                Return Color.Blue
            Else
                Return Color.Black
            End If
        Else
            Return Color.Black
        End If
    End Function

    ''' <summary>
    ''' Copies the clicked subject checkbox to the confirmation checkbox of every data line with the
    ''' same subject code, then relocks each of those lines. The return while _LoadFlag is set makes
    ''' it do nothing during ControlKantenLock's own write of that checkbox. The last six rows or
    ''' columns are left out of the scan.
    ''' </summary>
    Private Sub ControlSubjectLock(Row As Integer, Col As Integer)
        If _LoadFlag Then Exit Sub
        Dim Val As Boolean = CType(FpSpreadGak.ActiveSheet.Cells(Row, Col).Value, Boolean)
        Dim SubjectCd As Integer = GetSubjectCd(Row, Col)
        Select Case _Disp
            Case 観点の位置.左側
                For i As Integer = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6
                    If GetSubjectCd(i, COL_Title1) = SubjectCd Then
                        SetKakuteiFlg(i, COL_Title2, Val)
                        ControlKantenLock(i, COL_Title2)
                    End If
                Next
            Case 観点の位置.上側
                For i As Integer = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                    If GetSubjectCd(ROW_Title1, i) = SubjectCd Then
                        SetKakuteiFlg(ROW_Title2, i, Val)
                        ControlKantenLock(ROW_Title2, i)
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Relocks grade cells and then recalculates the subject checkboxes. Row or Col set to -1 means
    ''' every data line instead of one. A call for a single line is ignored while _LoadFlag is set;
    ''' a full refresh still runs.
    ''' </summary>
    Private Sub ControlKantenLock(Row As Integer, Col As Integer)
        If Row <> -1 AndAlso _LoadFlag Then Exit Sub
        Dim OldSubjectCd As Integer = -1
        Select Case _Disp
            Case 観点の位置.左側
                Dim StartRow As Integer = ROW_Title3 + 1
                Dim EndRow As Integer = FpSpreadGak.ActiveSheet.RowCount - 6
                ' In left mode only Row narrows the range; in top mode the same job is done by Col
                ' further down.
                If Row <> -1 Then
                    StartRow = Row
                    EndRow = Row
                End If
                Select Case _ExecMode
                    Case 起動モード.通知表
                        Dim SubjectCd As Integer
                        Dim Hyotei As Integer
                        Dim KakuteiFlg As Boolean
                        For k As Integer = StartRow To EndRow
                            SubjectCd = GetSubjectCd(k, COL_Title1)
                            Hyotei = GetHyokaHyotei(k, COL_Title2)
                            KakuteiFlg = GetKakuteiFlg(k, COL_Title2)
                            Dim Gaki As Integer
                            Dim KantenKakuteiFlg As Boolean
                            For j As Integer = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                                Gaki = GetGaki(ROW_Title3, j)
                                ' A hyotei row whose hyotei IsHyoteiEnabled rejects for that term
                                ' is always locked and greyed. Its tab stop is left as it was,
                                ' because TabStopSetFlg is False.
                                If Hyotei = HYOTEI_KBN AndAlso Not IsHyoteiEnabled(DBGlobal.G_TC, C_TCN, -1, G_Nen, Gaki, SubjectCd, False) Then
                                    ControlCell(FpSpreadGak, k, j, False, False, True)
                                Else
                                    KantenKakuteiFlg = GetTenFlg(ROW_Title1, j)
                                    ' Otherwise the cell opens only when all three hold: the row
                                    ' is not confirmed, the column's lock flag is not set, and the
                                    ' column is the current term. Example: with Gaki 2 and G_Gaki
                                    ' 1, the cell stays locked even when nothing is confirmed.
                                    ControlCell(FpSpreadGak, k, j, Not KakuteiFlg AndAlso Not KantenKakuteiFlg AndAlso Gaki = G_Gaki, True, True)
                                End If
                            Next
                        Next

                        Dim NewSubjectCd As Integer
                        Dim NewKakuteiFlg As Boolean
                        For i As Integer = StartRow To EndRow
                            NewSubjectCd = GetSubjectCd(i, Col)
                            ' OldSubjectCd keeps adjacent lines of the same subject from being
                            ' recalculated twice.
                            If OldSubjectCd <> NewSubjectCd Then
                                ' A subject is confirmed only when all its lines are confirmed. It
                                ' starts as True, and the first unconfirmed line sets it to False
                                ' and stops the scan. For example, line flags True, False give
                                ' False.
                                NewKakuteiFlg = True
                                For j As Integer = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6
                                    If GetSubjectCd(j, COL_Title1) = NewSubjectCd Then
                                        NewKakuteiFlg = GetKakuteiFlg(j, COL_Title2)
                                        If Not NewKakuteiFlg Then Exit For
                                    End If
                                Next
                                Try
                                    ' _LoadFlag stays raised while the subject checkbox is
                                    ' written, so the lock routines do not react to that write.
                                    ' Finally lowers the flag again even if the write throws. Only
                                    ' the first line of the subject holds the checkbox.
                                    _LoadFlag = True
                                    For j As Integer = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6
                                        If GetSubjectCd(j, COL_Title1) = NewSubjectCd Then
                                            FpSpreadGak.ActiveSheet.Cells(j, COL_Title1).Value = NewKakuteiFlg
                                            Exit For
                                        End If
                                    Next
                                Finally
                                    _LoadFlag = False
                                End Try
                            End If
                            OldSubjectCd = NewSubjectCd
                        Next
                    Case 起動モード.指導要録
                        Dim NewKakuteiFlg As Boolean
                        For i As Integer = StartRow To EndRow
                            ' In the guidance-record mode there is no IsHyoteiEnabled or per-line
                            ' lock flag check. A cell opens only when its line is not confirmed
                            ' and it belongs to the current term.
                            NewKakuteiFlg = GetKakuteiFlg(i, COL_Title2)
                            For j As Integer = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                                Dim Gaki As Integer = GetGaki(ROW_Title3, j)
                                ControlCell(FpSpreadGak, i, j, Not NewKakuteiFlg AndAlso Gaki = G_Gaki, True, True)
                            Next
                        Next
                End Select

            ' Works like the left-mode branch, with rows and columns swapped. Each column is a
            ' subject line, and the term and lock flag come from each row's title cells.
            Case 観点の位置.上側
                Dim StartCol As Integer = COL_Title3 + 1
                Dim EndCol As Integer = FpSpreadGak.ActiveSheet.ColumnCount - 6
                If Col <> -1 Then
                    StartCol = Col
                    EndCol = Col
                End If
                Select Case _ExecMode
                    Case 起動モード.通知表
                        Dim SubjectCd As Integer
                        Dim Hyotei As Integer
                        Dim KakuteiFlg As Boolean
                        For k As Integer = StartCol To EndCol
                            SubjectCd = GetSubjectCd(ROW_Title1, k)
                            Hyotei = GetHyokaHyotei(ROW_Title2, k)
                            KakuteiFlg = GetKakuteiFlg(ROW_Title2, k)
                            Dim Gaki As Integer
                            Dim KantenKakuteiFlg As Boolean
                            For j As Integer = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6
                                KantenKakuteiFlg = GetTenFlg(j, COL_Title1)
                                Gaki = GetGaki(j, COL_Title3)
                                If Hyotei = HYOTEI_KBN AndAlso Not IsHyoteiEnabled(DBGlobal.G_TC, C_TCN, -1, G_Nen, Gaki, SubjectCd, False) Then
                                    ControlCell(FpSpreadGak, j, k, False, False, True)
                                Else
                                    ControlCell(FpSpreadGak, j, k, Not KakuteiFlg AndAlso Not KantenKakuteiFlg AndAlso Gaki = G_Gaki, True, True)
                                End If
                            Next
                        Next
                        Dim NewKakuteiFlg As Boolean
                        Dim NewSubjectCd As Integer
                        For i As Integer = StartCol To EndCol
                            ' The subject code here is read at Row, not at a title row.
                            NewSubjectCd = GetSubjectCd(Row, i)
                            If OldSubjectCd <> NewSubjectCd Then
                                NewKakuteiFlg = True
                                For j As Integer = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                                    If GetSubjectCd(ROW_Title1, j) = NewSubjectCd Then
                                        NewKakuteiFlg = GetKakuteiFlg(ROW_Title2, j)
                                        If Not NewKakuteiFlg Then Exit For
                                    End If
                                Next
                                Try
                                    _LoadFlag = True
                                    For j As Integer = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                                        If GetSubjectCd(ROW_Title1, j) = NewSubjectCd Then
                                            FpSpreadGak.ActiveSheet.Cells(ROW_Title1, j).Value = NewKakuteiFlg
                                            Exit For
                                        End If
                                    Next
                                Finally
                                    _LoadFlag = False
                                End Try
                            End If
                            OldSubjectCd = NewSubjectCd
                        Next
                    Case 起動モード.指導要録
                        Dim NewKakuteiFlg As Boolean
                        For i As Integer = StartCol To EndCol
                            NewKakuteiFlg = GetKakuteiFlg(ROW_Title2, i)
                            For j As Integer = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6
                                Dim Gaki As Integer = GetGaki(j, COL_Title3)
                                ControlCell(FpSpreadGak, j, i, Not NewKakuteiFlg AndAlso Gaki = G_Gaki, True, True)
                            Next
                        Next
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Writes a student's stored hyotei into each matching cell. The student's line is found by
    ''' JidoId in the title line. Within it, only cells with the given subject and term Gaki that
    ''' are HYOTEI_KBN are updated. The value comes from the report-card list or the guidance-record
    ''' list, depending on _ExecMode.
    ''' </summary>
    Private Sub HaneiHyoteiAutoValue(JidoId As String, Gaki As Integer, SubjectCd As Integer)
        Select Case _Disp
            Case 観点の位置.左側
                For intCol As Integer = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                    If GetJidoId(ROW_Title2, intCol) = JidoId Then
                        For intRow As Integer = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6
                            If GetSubjectCd(intRow, intCol) = SubjectCd AndAlso
                               GetGaki(intRow, intCol) = Gaki AndAlso
                               GetHyokaHyotei(intRow, intCol) = HYOTEI_KBN Then
                                Select Case _ExecMode
                                    Case 起動モード.通知表
                                        ' The record is looked up by student, G_Gaki and subject.
                                        ' The footer update that follows keeps the totals for that
                                        ' cell in step.
                                        FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Value = gfncEmptyCnvInt(C_CL.L_JD_AYUMI_HYOTEI.FindData(JidoId, G_Gaki, SubjectCd).Hyotei)
                                    Case 起動モード.指導要録
                                        FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Value = gfncEmptyCnvInt(C_CL.L_JD_SIDO_HYOTEI.FindData(JidoId, G_Gaki, SubjectCd).Hyotei)
                                End Select
                                SetFooterInfoL(intRow, intCol)
                            End If
                        Next
                    End If
                Next

            Case 観点の位置.上側
                For intRow As Integer = ROW_Title3 + 1 To FpSpreadGak.ActiveSheet.RowCount - 6
                    If GetJidoId(intRow, COL_Title2) = JidoId Then
                        For intCol As Integer = COL_Title3 + 1 To FpSpreadGak.ActiveSheet.ColumnCount - 6
                            If GetSubjectCd(intRow, intCol) = SubjectCd AndAlso
                               GetGaki(intRow, intCol) = Gaki AndAlso
                               GetHyokaHyotei(intRow, intCol) = HYOTEI_KBN Then
                                Select Case _ExecMode
                                    Case 起動モード.通知表
                                        FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Value = gfncEmptyCnvInt(C_CL.L_JD_AYUMI_HYOTEI.FindData(JidoId, G_Gaki, SubjectCd).Hyotei)
                                    Case 起動モード.指導要録
                                        FpSpreadGak.ActiveSheet.Cells(intRow, intCol).Value = gfncEmptyCnvInt(C_CL.L_JD_SIDO_HYOTEI.FindData(JidoId, G_Gaki, SubjectCd).Hyotei)
                                End Select
                                SetFooterInfoU(intRow, intCol)
                            End If
                        Next
                    End If
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Applies one lock state to a cell: Locked is the inverse of Enabled, and TabStop and
    ''' BackColor are changed only when their flags ask for it. The colour branch expects the cell
    ''' type to be ComSpread.CustomTextCellType, because CType throws for any other type.
    ''' </summary>
    Private Sub ControlCell(ByVal FpSpread As ComSpread.ComSpread,
                            ByVal intRow As Integer, ByVal intCol As Integer,
                            ByVal Enabled As Boolean, ByVal TabStopSetFlg As Boolean, ByVal ColorSetFlg As Boolean)
        FpSpread.ActiveSheet.Cells(intRow, intCol).Locked = Not Enabled
        If TabStopSetFlg Then
            FpSpread.ActiveSheet.Cells(intRow, intCol).TabStop = Enabled
        End If

        If ColorSetFlg Then
            ' An enabled cell gets back its cell type's own default background. A disabled cell is
            ' painted CLR_Disabled.
            If Enabled Then
                Select Case _Disp
                    Case 観点の位置.左側
                        If (intCol - COL_Title3) Mod 2 = 0 Then
                            FpSpread.ActiveSheet.Cells(intRow, intCol).BackColor = CType(FpSpread.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType).DefaultBackColor
                        Else
                            FpSpread.ActiveSheet.Cells(intRow, intCol).BackColor = CType(FpSpread.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType).DefaultBackColor
                        End If
                    Case 観点の位置.上側
                        If (intRow - ROW_Title3) Mod 2 = 0 Then
                            FpSpread.ActiveSheet.Cells(intRow, intCol).BackColor = CType(FpSpread.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType).DefaultBackColor
                        Else
                            FpSpread.ActiveSheet.Cells(intRow, intCol).BackColor = CType(FpSpread.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.CustomTextCellType).DefaultBackColor
                        End If
                End Select
            Else
                FpSpread.ActiveSheet.Cells(intRow, intCol).BackColor = CLR_Disabled
            End If
        End If
    End Sub

End Class
