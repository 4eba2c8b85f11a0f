' Helpers for the ComTokutenSyo form that read, convert and write score cells in two spread
' layouts. In FpSpread1 each row after P_ROW_Title is one question for the current child, with its
' score in P_COL_Tokuten. In FpSpread2 each column after L_COL_Ketsu is one question, with header
' rows for RenNo, KantenCd and Haiten, and each row below L_ROW_KantenCd is one child. _InputMode
' decides how questions are grouped: score-input mode matches 小設問情報 tags and TC_KANTEN records by
' KantenCd and Nyujun, while the other mode groups FX_SYOSETSUMON_GAKUTORE records by GakutoreCd
' into two fixed slots, "01" and "02". GetTokutenValue turns ○ and × into numbers and
' GetHyokaValue turns numbers back into symbols. SetKantenInfo sets _KantenCd, which GetSougoukei
' reads in the non-score mode, so it must run before that total is computed.
Imports ComShare
Imports ComShare.CS
Imports ComTangen
Imports ComTeacher


Partial Public Class ComTokutenSyo

    Inherits ComControl.ComHimaFormC

#Region "DataMember"

#End Region

#Region " ComSpread表示関連 "

#End Region

#Region " 観点情報取得 (SetKantenInfo) "
    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     観点情報取得 </summary>
    ''' <param name="SetChkInput">観点チェックボックス ＯＮ・ＯＦＦ </param>
    ''' <param name="intPos">SpreadのPos </param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------
    Private Sub SetKantenInfo(ByVal SetChkInput As Boolean, ByVal intPos As Integer)

        ' In score-input mode the checkbox and label slots come from GetKantenInfo. List position
        ' Ctr fills the controls named with suffix Ctr+1. In the other mode exactly two slots are
        ' filled.
        If _InputMode = 入力モード.得点入力 Then

            Dim lstKantenInfo = GetKantenInfo()

            For Ctr As Integer = 0 To lstKantenInfo.Count - 1

                ' PKanten 13 の場合はスルー（学習技能）
                If ClsUtil.GetPKanten(lstKantenInfo(Ctr).KantenCd) = 13 Then
                    ' Skipping an entry leaves its numbered controls and its _KantenCd element
                    ' untouched in this call. Later entries keep their own slot numbers, so they
                    ' do not shift down.
                    Continue For
                End If

                ' Controls.Find searches child containers too. Indexing (0) on an empty result
                ' throws, so a chkInputN, lblGoukeiN and lblHaitenN control must exist for every
                ' list position that is not skipped.
                Dim chkInput = CType(Me.Controls.Find("chkInput" & (Ctr + 1).ToString, True)(0), ComControl.ComCheckBox)
                Dim lblGoukei = CType(Me.Controls.Find("lblGoukei" & (Ctr + 1).ToString, True)(0), System.Windows.Forms.Label)
                Dim lblHaiten = CType(Me.Controls.Find("lblHaiten" & (Ctr + 1).ToString, True)(0), System.Windows.Forms.Label)

                ' 配点取得
                Dim tcKanten As TC_KANTEN = C_TCN.L_TC_KANTEN.FindData(GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd, _TangenCd, lstKantenInfo(Ctr).Nyujun)

                ' 合計得点取得
                Dim Goukei As Integer = GetGoukei(lstKantenInfo(Ctr).KantenCd, lstKantenInfo(Ctr).Nyujun, intPos)
                Dim Haiten As Integer = tcKanten.Haiten

                ' ラベル設定
                chkInput.Tag = lstKantenInfo(Ctr)
                ' The Tag carries the whole GetKantenInfo entry for the checkbox. _KantenCd keeps
                ' the code as text at the same index as the slot.
                _KantenCd(Ctr) = lstKantenInfo(Ctr).KantenCd.ToString
                chkInput.Text = lstKantenInfo(Ctr).KantenNmFull
                lblHaiten.Text = Haiten.ToString
                ' When the child is marked absent ("1"), the slot's total is blanked but its
                ' Haiten is still shown.
                If _Ketsu = "1" Then
                    lblGoukei.Text = String.Empty
                Else
                    lblGoukei.Text = Goukei.ToString
                End If
                chkInput.Enabled = True

                ' SetChkInput can only turn checkboxes on. A False argument keeps each checkbox's
                ' current state.
                If SetChkInput Then chkInput.Checked = True
            Next
        Else

            ' These two fixed codes are later compared with GakutoreCd in GetGoukei and GetHaiten.
            ' Slot 1 shows them as A問題 and slot 2 as B問題.
            _KantenCd(0) = "01"
            _KantenCd(1) = "02"

            For Ctr As Integer = 1 To 2

                Dim chkInput = CType(Me.Controls.Find("chkInput" & Ctr.ToString, True)(0), ComControl.ComCheckBox)
                Dim lblGoukei = CType(Me.Controls.Find("lblGoukei" & Ctr.ToString, True)(0), System.Windows.Forms.Label)
                Dim lblHaiten = CType(Me.Controls.Find("lblHaiten" & Ctr.ToString, True)(0), System.Windows.Forms.Label)

                ' 合計得点取得
                Dim Goukei As Integer = GetGoukei(_KantenCd(Ctr - 1), 0, intPos)
                ' Here the slot's Haiten is the sum of the Haiten of every question whose
                ' GakutoreCd equals the slot code.
                Dim Haiten As Integer = GetHaiten(_KantenCd(Ctr - 1))

                ' ラベル設定
                If Ctr = 1 Then
                    chkInput.Text = "A問題"
                Else
                    chkInput.Text = "B問題"
                End If
                lblHaiten.Text = Haiten.ToString
                If _Ketsu = "1" Then
                    lblGoukei.Text = String.Empty
                Else
                    lblGoukei.Text = Goukei.ToString
                End If
                chkInput.Enabled = True

                If SetChkInput Then chkInput.Checked = True
            Next
        End If

        ' 合計設定
        If _Ketsu = "1" Then
            Me.lblSougoukei.Text = String.Empty
        Else
            ' GetSougoukei returns an Integer, which becomes the label text by implicit
            ' conversion.
            Me.lblSougoukei.Text = GetSougoukei(intPos)
        End If
        ' 配点設定
        Me.lblSouhaiten.Text = GetSouhaiten()
    End Sub
#End Region

#Region " 合計得点取得 (GetGoukei) "
    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     合計得点取得 </summary>
    ''' <returns>合計得点</returns>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------
    Private Function GetGoukei(ByVal KantenCd As String, ByVal Nyujun As Integer, _
                               ByVal intPos As Integer) As Integer

        ' Starts at 0, so the total stays 0 when no cell matches and when _Disp is neither 1 nor
        ' 2.
        GetGoukei = 0

        ' _Disp 1 reads FpSpread1, where rows are questions. _Disp 2 reads FpSpread2, where intPos
        ' chooses the child row.
        Select Case _Disp

            Case 1
                Dim xlsKantenInfo As FX_SYOSETSUMON_GAKUTORE
                ' In layout 1 each question row holds its own score cell, so intPos is not read in
                ' this branch.
                For Ctr As Integer = P_ROW_Title + 1 To FpSpread1.ActiveSheet.RowCount - 1
                    If _InputMode = 入力モード.得点入力 Then
                        ' In score-input mode the KantenCd cell's Tag holds a 小設問情報. A row counts
                        ' only when both KantenCd and Nyujun match.
                        Dim xlsKaitouNaiyou = CType(FpSpread1.ActiveSheet.Cells(Ctr, P_COL_KantenCd).Tag, 小設問情報)
                        If KantenCd = xlsKaitouNaiyou.KantenCd AndAlso Nyujun = xlsKaitouNaiyou.Nyujun Then
                            ' The cell text goes through GetTokutenValue1 first. For example, with
                            ' a row Haiten of 5, "○" becomes "5" and adds 5, and "×" becomes "0".
                            ' Other text passes to gfncNullZeroInt unchanged.
                            GetGoukei += ClsUtil.gfncNullZeroInt(GetTokutenValue1(Ctr, FpSpread1.ActiveSheet.Cells(Ctr, P_COL_Tokuten).Text))
                        End If
                    Else
                        ' In the other mode the question record is looked up by year, unit and the
                        ' row's RenNo text, and its GakutoreCd is compared with the slot code.
                        xlsKantenInfo = _L_FX_SYOSETSUMON_GAKUTORE.FindData(GL.clsGlobal.G_Nendo, _TangenCd, FpSpread1.ActiveSheet.Cells(Ctr, P_COL_RenNo).Text)

                        If KantenCd = xlsKantenInfo.GakutoreCd Then
                            GetGoukei += ClsUtil.gfncNullZeroInt(GetTokutenValue1(Ctr, FpSpread1.ActiveSheet.Cells(Ctr, P_COL_Tokuten).Text))
                        End If
                    End If
                Next

            Case 2
                Dim xlsKantenInfo As 小設問情報
                Dim strGakutoreCd As String
                ' Columns with an empty RenNo header are not question columns and are skipped. The
                ' score is read from the child row intPos in each remaining column.
                For Ctr As Integer = L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1
                    If String.IsNullOrEmpty(FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, Ctr).Text) = False Then
                        If _InputMode = 入力モード.得点入力 Then
                            xlsKantenInfo = CType(FpSpread2.ActiveSheet.Cells(L_ROW_KantenCd, Ctr).Tag, 小設問情報)
                            If KantenCd = xlsKantenInfo.KantenCd AndAlso Nyujun = xlsKantenInfo.Nyujun Then
                                GetGoukei += ClsUtil.gfncNullZeroInt(GetTokutenValue2(Ctr, FpSpread2.ActiveSheet.Cells(intPos, Ctr).Text))
                            End If
                        Else
                            strGakutoreCd = String.Empty

                            If String.IsNullOrEmpty(FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, Ctr).Text) = False Then
                                strGakutoreCd = _L_FX_SYOSETSUMON_GAKUTORE.FindData(GL.clsGlobal.G_Nendo, _
                                                                                    _TangenCd, _
                                                                                    FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, Ctr).Text).GakutoreCd
                            End If

                            ' KantenCd here is a slot code such as "01". strGakutoreCd stays empty
                            ' if the lookup is not made.
                            If KantenCd = strGakutoreCd Then
                                GetGoukei += ClsUtil.gfncNullZeroInt(GetTokutenValue2(Ctr, FpSpread2.ActiveSheet.Cells(intPos, Ctr).Text))
                            End If
                        End If

                    End If
                Next
        End Select
    End Function
#End Region

#Region " 配点取得 (GetHaiten) "
    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     配点取得（観点ＣＤ単位）</summary>
    ''' <param name="KantenCd">観点ＣＤ</param>
    ''' <returns>配点数</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------
    Private Function GetHaiten(ByVal KantenCd As Object) As Integer

        GetHaiten = 0

        ' In score-input mode only the first TC_KANTEN record from FindList is used, because of
        ' Exit For. The result is 0 when the list is empty.
        If _InputMode = 入力モード.得点入力 Then
            For Each xlsKanten In C_TCN.L_TC_KANTEN.FindList( _
                     GL.clsGlobal.G_Gaki, _
                     GL.clsGlobal.G_SubjectCd, _
                     _TangenCd, _
                     CInt(KantenCd))
                GetHaiten = xlsKanten.Haiten
                Exit For
            Next
        Else
            ' In the other mode the Haiten of every question with a matching GakutoreCd is summed.
            ' For example, "01" questions with Haiten 3, 4 and 5 give 12.
            For Each xlsKantenInfo In _L_FX_SYOSETSUMON_GAKUTORE.FindList(GL.clsGlobal.G_Nendo, _TangenCd)
                If xlsKantenInfo.GakutoreCd = KantenCd.ToString Then
                    ' 小設問の配点を加算
                    GetHaiten += xlsKantenInfo.Haiten
                End If
            Next
        End If
    End Function
#End Region

#Region " 総合計取得 (GetSougoukei) "
    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     総合計取得 </summary>
    ''' <returns>合計得点</returns>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------
    Private Function GetSougoukei(ByVal intPos As Object) As Integer

        GetSougoukei = 0

        If _InputMode = 入力モード.得点入力 Then

            ' Each GetGoukei call rescans the whole spread, so the work grows with the number of
            ' viewpoint records times the number of questions.
            For Each xlsKanten In C_TCN.L_TC_KANTEN.FindList( _
                     GL.clsGlobal.G_Gaki, _
                     GL.clsGlobal.G_SubjectCd, _
                     _TangenCd)

                ' 対象データが知技/知技の場合はスルーする（二重集計になるので）
                If xlsKanten.KantenCd = clsCst.C_知技知技 Then Continue For

                ' 各観点・入授の合計得点を加算する
                GetSougoukei += GetGoukei(xlsKanten.KantenCd, xlsKanten.Nyujun, CInt(intPos))
            Next

        Else

            ' This relies on SetKantenInfo having set _KantenCd(0) and _KantenCd(1). intPos is an
            ' Object here and is converted implicitly to the Integer parameter.
            GetSougoukei = GetGoukei(_KantenCd(0), 0, intPos) + GetGoukei(_KantenCd(1), 0, intPos)

        End If
    End Function
#End Region

#Region " 総配点取得 (GetSouhaiten) "
    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     総配点取得 </summary>
    ''' <returns>総配点</returns>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------
    Private Function GetSouhaiten() As Integer

        GetSouhaiten = 0

        If _InputMode = 入力モード.得点入力 Then

            Dim xlsKanten As TC_KANTEN

            For Each xlsKanten In C_TCN.L_TC_KANTEN.FindList( _
                     GL.clsGlobal.G_Gaki, _
                     GL.clsGlobal.G_SubjectCd, _
                     _TangenCd)

                ' 対象データが知技/知技の場合はスルーする（二重集計になるので）
                If xlsKanten.KantenCd = clsCst.C_知技知技 Then Continue For

                ' This total has the same skip as GetSougoukei, so the total score and the total
                ' Haiten cover the same viewpoint records.
                GetSouhaiten += CInt(xlsKanten.Haiten)
            Next

        Else

            Dim xlsSyousetsumon As FX_SYOSETSUMON_GAKUTORE
            ' Every question for the unit is added whatever its GakutoreCd. A question with a code
            ' other than the two slot codes counts here but in neither slot's Haiten.
            For Each xlsSyousetsumon In _L_FX_SYOSETSUMON_GAKUTORE.FindList(GL.clsGlobal.G_Nendo, _TangenCd)
                GetSouhaiten += xlsSyousetsumon.Haiten
            Next
        End If
    End Function
#End Region

#Region " 連番位置取得 (GetRenNoPos) "
    ' -------------------------------------------------------------
    ''' <summary>
    '''     連番位置取得 </summary>
    ''' <param name="RenNo">連番 </param>
    ''' <returns>連番列番号 </returns>
    ''' <remarks></remarks>
    ' -------------------------------------------------------------
    Private Function GetRenNoPos1(ByVal RenNo As Integer) As Integer
        ' Returns the first question row whose RenNo cell text equals RenNo, or -1. The comparison
        ' is on text, so a cell holding "01" does not match 1.
        GetRenNoPos1 = -1
        For Ctr As Integer = P_ROW_Title + 1 To FpSpread1.ActiveSheet.RowCount - 1
            If RenNo.ToString = FpSpread1.ActiveSheet.Cells(Ctr, P_COL_RenNo).Text Then
                GetRenNoPos1 = Ctr
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' This is the column form for FpSpread2. It skips columns with an empty RenNo header and
    ''' returns the first matching column, or -1.
    ''' </summary>
    Private Function GetRenNoPos2(ByVal RenNo As Integer) As Integer
        GetRenNoPos2 = -1

        For Ctr As Integer = L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1
            If String.IsNullOrEmpty(FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, Ctr).Text) = False Then
                If RenNo.ToString = FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, Ctr).Text Then
                    GetRenNoPos2 = Ctr
                    Exit For
                End If
            End If
        Next
    End Function
#End Region

#Region " 児童位置取得 (GetJidoIdPos) "
    ' -------------------------------------------------------------
    ''' <summary>
    '''     児童位置取得 </summary>
    '''     <param name="JidoId">児童ID </param>
    ''' <returns>児童行番号</returns>
    ''' <remarks></remarks>
    ' -------------------------------------------------------------
    Private Function GetJidoIdPos(ByVal JidoId As String) As Integer
        ' Searches only the child rows below L_ROW_KantenCd and returns -1 when the ID is not
        ' found.
        GetJidoIdPos = -1
        For Ctr As Integer = L_ROW_KantenCd + 1 To FpSpread2.ActiveSheet.RowCount - 1
            If JidoId = FpSpread2.ActiveSheet.Cells(Ctr, L_COL_JidoId).Text Then
                GetJidoIdPos = Ctr
                Exit For
            End If
        Next
    End Function
#End Region

#Region " 配点取得 (GetHaiten1, GetHaiten2) "
    ' -------------------------------------------------------------
    ''' <summary>
    '''     配点取得 </summary>
    ''' <param name="intRow">対象スプレッドの行</param>
    ''' <returns>配点</returns>
    ''' <remarks></remarks>
    ' -------------------------------------------------------------
    Private Function GetHaiten1(ByVal intRow As Integer) As Integer

        ' -1 marks a Haiten cell that is empty or not numeric. Callers test for -1 before using
        ' the value.
        GetHaiten1 = -1

        If IsNumeric(FpSpread1.ActiveSheet.Cells(intRow, P_COL_Haiten).Text) = True Then
            GetHaiten1 = CInt(FpSpread1.ActiveSheet.Cells(intRow, P_COL_Haiten).Text)
        End If
    End Function

    ' -------------------------------------------------------------
    ''' <summary>
    '''     配点取得 </summary>
    ''' <param name="intCol">対象スプレッドの列</param>
    ''' <returns>配点</returns>
    ''' <remarks></remarks>
    ' -------------------------------------------------------------
    Private Function GetHaiten2(ByVal intCol As Integer) As Integer

        GetHaiten2 = -1

        If IsNumeric(FpSpread2.ActiveSheet.Cells(L_ROW_Haiten, intCol).Text) Then
            GetHaiten2 = CInt(FpSpread2.ActiveSheet.Cells(L_ROW_Haiten, intCol).Text)
        End If
    End Function
#End Region


#Region " 中位得点取得 (GetMidTokuten1,GetMidTokuten2 ) "
    ' -------------------------------------------------------------
    ''' <summary>
    '''     中位得点処理 </summary>
    ''' <param name="intRow">対象スプレッドの行</param>
    ''' <returns>中位得点</returns>
    ''' <remarks></remarks>
    ' -------------------------------------------------------------
    Private Function GetMidTokuten1(ByVal intRow As Integer) As Integer

        Dim Haiten As Integer
        Dim TmpValue As Double

        GetMidTokuten1 = -1
        Haiten = GetHaiten1(intRow)


        ' Without a numeric Haiten no middle score is computed, and the -1 sentinel is returned.
        If Haiten = -1 Then Exit Function

        ' Haiten / 2 is floating-point division, so 5 gives 2.5 before ClsUtil.ToRoundUp is
        ' applied with 0 digits. CInt then turns the result into an Integer.
        TmpValue = ClsUtil.ToRoundUp(Haiten / 2, 0)
        GetMidTokuten1 = CInt(TmpValue)
    End Function
    ' -------------------------------------------------------------
    ''' <summary>
    '''     中位得点処理 </summary>
    ''' <param name="intCol">対象スプレッドの列</param>
    ''' <returns>中位得点</returns>
    ''' <remarks></remarks>
    ' -------------------------------------------------------------
    Private Function GetMidTokuten2(ByVal intCol As Integer) As Integer

        Dim Haiten As Integer
        Dim TmpValue As Double

        GetMidTokuten2 = -1
        Haiten = GetHaiten2(intCol)

        If Haiten = -1 Then Exit Function

        TmpValue = ClsUtil.ToRoundUp(Haiten / 2, 0)
        GetMidTokuten2 = CInt(TmpValue)
    End Function

#End Region

#Region " 得点値取得 (GetTokutenValue1,GetTokutenValue2) "
    ' -------------------------------------------------------------
    ''' <summary>
    '''     得点値取得 </summary>
    ''' <param name="intRow">対象スプレッドの行</param>
    ''' <returns>点値</returns>
    ''' <remarks></remarks>
    ' -------------------------------------------------------------
    Private Function GetTokutenValue1(ByVal intRow As Integer, ByVal Value As String) As String
        Dim Haiten As Integer

        GetTokutenValue1 = String.Empty
        Haiten = GetHaiten1(intRow)

        ' ○ stands for full marks and becomes the question's Haiten. If the Haiten cell is not
        ' numeric, Haiten is -1 and ○ yields "-1".
        If Value = "○" Then
            GetTokutenValue1 = Haiten.ToString
        ElseIf Value = "×" Then
            GetTokutenValue1 = "0"
        Else
            ' Any other text passes through unchanged, such as "3", "欠" or an empty string. The
            ' caller converts it.
            GetTokutenValue1 = Value
        End If
    End Function
    ' -------------------------------------------------------------
    ''' <summary>
    '''     得点値取得 </summary>
    ''' <param name="intCol">対象スプレッドの列</param>
    ''' <returns>点値</returns>
    ''' <remarks></remarks>
    ' -------------------------------------------------------------
    Private Function GetTokutenValue2(ByVal intCol As Integer, ByVal Value As String) As String
        Dim Haiten As Integer

        GetTokutenValue2 = String.Empty
        Haiten = GetHaiten2(intCol)

        If Value = "○" Then
            GetTokutenValue2 = Haiten.ToString
        ElseIf Value = "×" Then
            GetTokutenValue2 = "0"
        Else
            GetTokutenValue2 = Value
        End If
    End Function
#End Region

#Region " 評価値取得 (GetHyokaValue1,GetHyokaValue2) "
    ' -------------------------------------------------------------
    ''' <summary>
    '''     評価値取得 </summary>
    ''' <param name="intRow">対象スプレッドの行</param>
    ''' <returns>評価値</returns>
    ''' <remarks></remarks>
    ' -------------------------------------------------------------
    Private Function GetHyokaValue1(ByVal intRow As Integer, ByVal Value As String) As String
        Dim Haiten As Integer

        GetHyokaValue1 = String.Empty
        Haiten = GetHaiten1(intRow)

        ' This is the inverse of GetTokutenValue1. The Haiten test runs before the "0" test, so in
        ' a question whose Haiten is 0, "0" becomes ○ and not ×.
        If Value = Haiten.ToString Then
            GetHyokaValue1 = "○"
        ElseIf Value = "0" Then
            GetHyokaValue1 = "×"
        Else
            GetHyokaValue1 = Value
        End If
    End Function
    ' -------------------------------------------------------------
    ''' <summary>
    '''     評価値取得 </summary>
    ''' <param name="intCol">対象スプレッドの列</param>
    ''' <returns>評価値</returns>
    ''' <remarks></remarks>
    ' -------------------------------------------------------------
    Private Function GetHyokaValue2(ByVal intCol As Integer, ByVal Value As String) As String
        Dim Haiten As Integer

        GetHyokaValue2 = String.Empty
        Haiten = GetHaiten2(intCol)

        ' This is the same mapping as GetHyokaValue1, with Haiten read from the L_ROW_Haiten
        ' header of column intCol.
        If Value = Haiten.ToString Then
            GetHyokaValue2 = "○"
        ElseIf Value = "0" Then
            GetHyokaValue2 = "×"
        Else
            GetHyokaValue2 = Value
        End If
    End Function
#End Region

#Region " 得点取得 (GetTokuten) "
    ''' <summary>
    '''     得点取得 </summary>
    ''' <param name="JidoId"></param>
    ''' <param name="KantenCd"></param>
    ''' <param name="Nyujun"></param>
    ''' <returns>得点</returns>
    ''' <remarks></remarks>
    Private Function GetTokuten(ByVal JidoId As String, ByVal KantenCd As Integer, ByVal Nyujun As Integer) As Integer

        Dim intTmpTokuten As Integer = 0
        ' This flag tells a child with no recorded score (result -1) apart from one whose scores
        ' add up to 0.
        Dim blnTenLargeFlg As Boolean = False

        For Each xlsTokutenSyo In C_CL.L_JD_TOKUTEN_SYO.FindList(JidoId, 1, _
                                GL.clsGlobal.G_SubjectCd, _
                                _TangenCd)

            ' Records with an empty JidoId or with DelFlg 1 are ignored.
            If Not String.IsNullOrEmpty(xlsTokutenSyo.JidoId) AndAlso xlsTokutenSyo.DelFlg <> 1 Then
                ' For the 国語 subject with the combined C_知技知技 code, the Nyujun filter is bypassed.
                ' In all other cases the record's RenNo is used as a 1-based index into _小設問情報,
                ' and its Nyujun must match.
                If GL.clsGlobal.G_SubjectCd.ToString = CS.InputCharTypeExtend.ToID(clsCst.教科コード.SPR教科コード_国語) AndAlso _
                   KantenCd = CS.clsCst.C_知技知技 Then
                Else
                    ' 細目の入授をチェック
                    If _小設問情報(xlsTokutenSyo.RenNo - 1).Nyujun <> Nyujun Then
                        Continue For
                    End If
                End If
                ' A Tokuten of -1 means no score was entered, so the record adds nothing and does
                ' not set the flag.
                If xlsTokutenSyo.Tokuten <> -1 Then
                    '  得点値があればtrueを入れる
                    If GL.clsGlobal.G_SubjectCd.ToString = CS.InputCharTypeExtend.ToID(clsCst.教科コード.SPR教科コード_国語) Then
                        ' The combined code is built from its parts. For example, a C_知技漢字 record
                        ' with 7 and a C_知技言葉 record with 5 give 12.
                        If KantenCd = CS.clsCst.C_知技知技 Then
                            If xlsTokutenSyo.KantenCd = CS.clsCst.C_知技漢字 OrElse _
                               xlsTokutenSyo.KantenCd = CS.clsCst.C_知技言葉 Then
                                intTmpTokuten += xlsTokutenSyo.Tokuten
                                blnTenLargeFlg = True
                            End If
                        Else
                            If xlsTokutenSyo.KantenCd = KantenCd Then
                                intTmpTokuten += xlsTokutenSyo.Tokuten
                                blnTenLargeFlg = True
                            End If
                        End If
                    Else
                        If xlsTokutenSyo.KantenCd = KantenCd Then
                            intTmpTokuten += xlsTokutenSyo.Tokuten
                            blnTenLargeFlg = True
                        End If
                    End If
                End If

            End If

        Next

        If blnTenLargeFlg Then
            Return intTmpTokuten
        Else
            Return -1
        End If

    End Function

#End Region

#Region " 欠席取得 (GetKetsu) "
    ''' <summary>
    '''     欠席取得 </summary>
    ''' <param name="JidoId"></param>
    ''' <returns>
    '''     True : 欠席
    '''     False: 欠席なし
    ''' </returns>
    ''' <remarks></remarks>
    Private Function GetKetsu(ByVal JidoId As String) As Boolean

        Dim intInputMode As Integer

        ' The input mode is passed to FindList as 1 or 2.
        If _InputMode = 入力モード.得点入力 Then
            intInputMode = 1
        Else
            intInputMode = 2
        End If

        For Each xlsTokutenSyo In C_CL.L_JD_TOKUTEN_SYO.FindList(JidoId, intInputMode, _
                                GL.clsGlobal.G_SubjectCd, _
                                _TangenCd)

            ' 欠席処理
            If Not String.IsNullOrEmpty(xlsTokutenSyo.JidoId) AndAlso xlsTokutenSyo.DelFlg <> 1 Then
                ' The first live record with Ketsu 1 ends the search with True. False is returned
                ' only if no record is marked.
                If xlsTokutenSyo.Ketsu = 1 Then Return True
            End If

        Next

        Return False

    End Function
#End Region

#Region " 表示特性取得（GetDisp） "
    ''' <summary>
    '''     表示特性取得 </summary>
    ''' <returns>表示特性</returns>
    ''' <remarks></remarks>
    Private Function GetDisp() As Integer

        ' Returns -1 when neither radio button is checked, which GetGoukei treats as no layout.
        If Me.rdbDisp1.Checked = True Then
            Return 1
        ElseIf Me.rdbDisp2.Checked = True Then
            Return 2
        Else
            Return -1
        End If

    End Function

    ''' <summary>
    '''     表示特性取得 </summary>
    ''' <returns>表示特性</returns>
    ''' <remarks></remarks>
    Private Function GetDisp(ByVal rdbDispName As String) As Integer

        ' Maps a radio button name to the same 1, 2 or -1 codes without reading the Checked state.
        Select Case rdbDispName
            Case Me.rdbDisp1.Name : Return 1
            Case Me.rdbDisp2.Name : Return 2
            Case Else : Return -1
        End Select

    End Function
#End Region

#Region " 前の児童取得（30名ごと）（SetPreJido1）"
    ''' <summary>
    '''     前の児童取得（30名ごと）</summary>
    ''' <remarks></remarks>
    Private Sub SetPreJido1()

        Dim blnFind As Boolean = False

        ' Walks backward from the entry before the selection and stops at the first child whose
        ' GetTenFlg is False.
        For Ctr As Integer = lstJido.SelectedIndex - 1 To 0 Step -1
            If C_CL.GetTenFlg(lstJido.GetJidoId(Ctr)) = False Then
                lstJido.SelectedIndex = Ctr
                blnFind = True
                Exit For
            End If
        Next

        If blnFind = False Then
            ' Wraps around from the last entry down to the current one inclusive. If the current
            ' child is the only one with GetTenFlg False, it stays selected. If none is found, the
            ' selection does not change.
            For Ctr As Integer = lstJido.Items.Count - 1 To lstJido.SelectedIndex Step -1
                If C_CL.GetTenFlg(lstJido.GetJidoId(Ctr)) = False Then
                    lstJido.SelectedIndex = Ctr
                    blnFind = True
                    Exit For
                End If
            Next

        End If

        ' _JidoId is refreshed from the list whether or not a new child was found.
        _JidoId = lstJido.SelectedValue

    End Sub
#End Region

#Region " 前の児童取得（１名ごと）（SetPreJido2） "
    ''' <summary>
    '''     前の児童取得（１名ごと）</summary>
    ''' <remarks></remarks>
    Private Sub SetPreJido2()
        ' In FpSpread2 each row is a child, so moving the active cell up selects the previous
        ' child.
        FpSpread2.CustomSetNextCell(ComSpread.ComSpread.移動方向.上方向, _
                                FpSpread2.ActiveSheet.ActiveRowIndex, _
                                FpSpread2.ActiveSheet.ActiveColumnIndex, _
                                True, _
                                True)
    End Sub
#End Region

#Region " 次の児童取得（30名ごと）（SetNxtJido1）"
    ''' <summary>
    '''     次の児童取得（30名ごと）</summary>
    ''' <remarks></remarks>
    Private Sub SetNxtJido1()

        Dim blnFind As Boolean = False

        ' Mirrors SetPreJido1 going forward. The wrap-around pass runs from index 0 up to the
        ' current entry inclusive.
        For Ctr As Integer = lstJido.SelectedIndex + 1 To lstJido.Items.Count - 1
            If C_CL.GetTenFlg(lstJido.GetJidoId(Ctr)) = False Then
                lstJido.SelectedIndex = Ctr
                blnFind = True
                Exit For
            End If
        Next

        If blnFind = False Then
            For Ctr As Integer = 0 To lstJido.SelectedIndex
                If C_CL.GetTenFlg(lstJido.GetJidoId(Ctr)) = False Then
                    lstJido.SelectedIndex = Ctr
                    blnFind = True
                    Exit For
                End If
            Next

        End If

        _JidoId = lstJido.SelectedValue

    End Sub
#End Region

#Region " 次の児童取得（１名ごと）（SetNxtJido2）"
    ''' <summary>
    '''     次の児童取得（１名ごと）</summary>
    ''' <remarks></remarks>
    Private Sub SetNxtJido2()
        ' Moving the active cell down in FpSpread2 selects the next child.
        FpSpread2.CustomSetNextCell(ComSpread.ComSpread.移動方向.下方向, _
                                FpSpread2.ActiveSheet.ActiveRowIndex, _
                                FpSpread2.ActiveSheet.ActiveColumnIndex, _
                                True, _
                                True)
    End Sub
#End Region

#Region " 得点設定 (SetTokuten1) "
    ''' <summary>
    '''     得点設定 </summary>
    ''' <param name="intRow">Ｙ座標 </param>
    ''' <param name="intCol">Ｘ座標 </param>
    ''' <remarks></remarks>
    Private Sub SetTokuten1(ByVal intRow As Integer, ByVal intCol As Integer, ByVal Value As String)
        ' When SetValueEx returns False, the active cell stays where it is. Otherwise the cursor
        ' moves right.
        If Not FpSpread1.SetValueEx(intRow, intCol, Value) Then
            Exit Sub
        End If
        FpSpread1.CustomSetNextCell(ComSpread.ComSpread.移動方向.右方向, intRow, intCol, True, True)
    End Sub
    ''' <summary>
    '''     得点設定 </summary>
    ''' <param name="intRow">Ｙ座標 </param>
    ''' <param name="intCol">Ｘ座標 </param>
    ''' <remarks></remarks>
    Private Sub SetTokuten2(ByVal intRow As Integer, ByVal intCol As Integer, ByVal Value As String)
        If Not FpSpread2.SetValueEx(intRow, intCol, Value) Then
            Exit Sub
        End If
        ' FpSpread2 uses the 縦方向 move here, whereas SetTokuten1 moves right.
        FpSpread2.CustomSetNextCell(ComSpread.ComSpread.移動方向.縦方向, intRow, intCol, True, True)
    End Sub
#End Region

#Region " 得点値設定 (SetTokutenValue1, SetTokutenValue2) "
    ''' <summary>
    '''     得点値の一括設定 </summary>
    ''' <param name="Value">設定値 </param>
    ''' <remarks></remarks>
    Private Sub SetTokutenValue1(ByVal Value As String)

        ' The undo/redo history is cleared first, so undo cannot step back across this bulk write.
        Me.AllClearUndoRedo()

        For Ctr As Integer = P_ROW_Title + 1 To FpSpread1.ActiveSheet.RowCount - 1
            ' Hidden rows and cells of CustomHyokaCellType keep their current values.
            If FpSpread1.ActiveSheet.Rows(Ctr).Visible = False Then Continue For
            If Not TypeOf FpSpread1.ActiveSheet.Cells(Ctr, P_COL_Tokuten).CellType Is ComSpread.CustomHyokaCellType Then
                FpSpread1.ActiveSheet.Cells(Ctr, P_COL_Tokuten).Value = Value
            End If
        Next

        ' Filling in the scores also clears the absence flag.
        _Ketsu = "0"

    End Sub

    Private Sub SetTokutenValue2(ByVal intRow As Integer, ByVal Value As String)

        Me.AllClearUndoRedo()
        ' The child row's Ketsu column is reset before the loop, so the row is no longer absent
        ' even when no column qualifies.
        FpSpread2.ActiveSheet.Cells(intRow, L_COL_Ketsu).Value = "0"

        For Ctr As Integer = L_COL_Ketsu + 1 To FpSpread2.ActiveSheet.ColumnCount - 1
            If String.IsNullOrEmpty(FpSpread2.ActiveSheet.Cells(L_ROW_RenNo, Ctr).Text) = False Then
                If Not TypeOf FpSpread2.ActiveSheet.Cells(intRow, Ctr).CellType Is ComSpread.CustomHyokaCellType Then
                    ' Only visible question columns with a non-empty RenNo header and a cell type
                    ' other than CustomHyokaCellType receive Value.
                    If FpSpread2.ActiveSheet.Columns(Ctr).Visible = True Then
                        FpSpread2.ActiveSheet.Cells(intRow, Ctr).Value = Value
                        FpSpread2.ActiveSheet.Cells(intRow, L_COL_Ketsu).Value = "0"
                    End If
                End If
            End If
        Next

    End Sub

#End Region

#Region "欠設定（SetKetsu1） "
    ''' --------------------------------------------------------------------
    ''' <summary>
    '''     欠設定 </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------
    Private Sub SetKetsu1(ByVal intPos As Integer, ByVal KetsuSetFlg As Boolean)

        ' Every question row except intPos is visited. _Ketsu changes only if at least one of
        ' those rows has a score cell of a type other than CustomHyokaCellType.
        For Ctr As Integer = P_ROW_Title + 1 To FpSpread1.ActiveSheet.RowCount - 1

            If intPos <> Ctr Then

                If KetsuSetFlg = False Then
                    ' 欠席解除の場合はCellTypeで判断し、設問項目をクリアする
                    If Not TypeOf FpSpread1.ActiveSheet.Cells(Ctr, P_COL_Tokuten).CellType Is ComSpread.CustomHyokaCellType Then
                        _Ketsu = "0"
                        ' Clearing an absence empties these score cells. It does not restore
                        ' earlier values.
                        FpSpread1.ActiveSheet.Cells(Ctr, P_COL_Tokuten).Value = String.Empty
                    End If
                Else
                    ' 欠席設定の場合 CellTypeで判断し、設問項目設定する
                    If Not TypeOf FpSpread1.ActiveSheet.Cells(Ctr, P_COL_Tokuten).CellType Is ComSpread.CustomHyokaCellType Then
                        _Ketsu = "1"
                        ' Setting an absence writes "欠" into each score cell of a type other than
                        ' CustomHyokaCellType. GetTokutenValue1 passes "欠" through unchanged.
                        FpSpread1.ActiveSheet.Cells(Ctr, P_COL_Tokuten).Value = "欠"
                    End If
                End If
            End If
        Next
    End Sub
#End Region

End Class
