' Computes score totals and class averages on the form's two score grids, fills or clears all
' scores in bulk, maps the cursor-option radio buttons to and from ComFunc enum values, flattens
' the grids into a DataTable for the printed report, and writes the grid contents back into the
' record lists held by C_CL. Both grids share one layout. ROW_Title1 holds item names. ROW_Title2
' holds each item's ID in the COL_JidoId+n columns, with its entry order in the cell Tag, and its
' point allocation in the COL_JidoNm+n columns, for n from 1 to 5. Pupil rows follow. The last row
' of FpSpread2 is a class-summary row: the per-pupil loops skip it and class averages are written
' to it. A row whose COL_Ketsu text is "1" counts as absent, so its total shows 欠 and its stored
' scores become -1 with Ketsu 1.
Partial Public Class F_Tokuten : Inherits ComControl.ComHimaFormC

#Region "定数・変数定義"

    '出席番号
    '児童名
    '合計
    '態度
    '項目ESIDを保持するcell

#End Region

#Region "クラスの合計欄に表示"
    ''' <summary>
    ''' クラスの平均をスプレッドに設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetClassAvgGoukei()

        ' Running sum of per-pupil totals and a count of the pupils included. Both span the two
        ' grids, so the average covers the whole class rather than one grid.
        Dim intGoukei As Integer = 0
        Dim intMaxRow As Integer = 0
        Dim fpSpread As ComSpread.ComSpread
        ' GetFpSpread(1) and GetFpSpread(2) supply the two grids. Rows start after ROW_Title2, so
        ' the allocation header is never averaged.
        For intCnt As Integer = 1 To 2
            fpSpread = Me.GetFpSpread(intCnt)
            For r As Integer = (Me.ROW_Title2 + 1) To fpSpread.ActiveSheet.RowCount - 1
                '最終行の集計行は除く
                If fpSpread.Name = Me.FpSpread2.Name AndAlso r = fpSpread.ActiveSheet.RowCount - 1 Then
                    Continue For
                End If
                Dim strGoukei As String = fpSpread.ActiveSheet.Cells(r, Me.COL_Goukei).Text
                Dim strKetsu As String = fpSpread.ActiveSheet.Cells(r, Me.COL_Ketsu).Text
                ' Absent pupils are left out of both the sum and the count, so they do not lower
                ' the average as zeros.
                If strKetsu = "1" Then
                    Continue For
                End If
                ' A blank total is skipped too; only rows whose COL_Goukei text is numeric are
                ' counted.
                If Not IsNumeric(strGoukei) Then
                    Continue For
                End If
                intGoukei += CInt(strGoukei)
                intMaxRow += 1
            Next
        Next
        'クラス平均を表示
        If intMaxRow > 0 Then
            ' VB's / yields a Double, so totals of 80, 90 and 75 give 245 / 3 = 81.666… before
            ' ToHalfAdjust is called with 0. Integer division would drop the fraction first.
            Me.FpSpread2_Sheet1.Cells(Me.FpSpread2_Sheet1.RowCount - 1, Me.COL_Goukei).Value = ComShare.clsUtil.ToHalfAdjust(intGoukei / intMaxRow, 0)
        Else
            ' With no counted row the summary cell is emptied instead of showing 0, which also
            ' avoids dividing by zero.
            Me.FpSpread2_Sheet1.Cells(Me.FpSpread2_Sheet1.RowCount - 1, Me.COL_Goukei).Value = String.Empty
        End If


    End Sub

    ''' <summary>
    ''' 合計をスプレッドに設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetGoukei(ByVal FpSpread As ComSpread.ComSpread, ByVal intPos As Integer)

        ' Starting at ROW_Title2 rather than the row after it means a full pass also sums the
        ' header row, whose score columns hold the point allocations. GetPrintData prints that
        ' header COL_Goukei cell as the allocation total.
        Dim intStart As Integer = Me.ROW_Title2
        Dim intEnd As Integer = FpSpread.ActiveSheet.RowCount - 1
        ' intPos = -1 recomputes every row; any other value recomputes only that one row.
        If intPos <> -1 Then
            intStart = intPos
            intEnd = intPos
        End If
        For r As Integer = intStart To intEnd
            If FpSpread.Name = Me.FpSpread2.Name AndAlso r = FpSpread.ActiveSheet.RowCount - 1 Then
                '最終行の集計行は除く
                Continue For
            End If

            Dim intSum As Integer = 0
            Dim ketsuRtrn As Boolean = False
            Dim totalRtrn As Boolean = False
            ' Five item slots, each a pair of columns. COL_JidoId+cnt holds the item ID in the
            ' header row, and COL_JidoNm+cnt holds the scores.
            For cnt As Integer = 1 To 5
                Dim intJidoId As Integer = Me.COL_JidoId + cnt
                Dim intJidoNm As Integer = Me.COL_JidoNm + cnt
                Dim strJidoId As String = FpSpread.ActiveSheet.Cells(Me.ROW_Title2, intJidoId).Text
                ' Slots with no item ID in the header contribute nothing, even if their score
                ' cells hold text.
                If String.IsNullOrEmpty(strJidoId) Then
                    Continue For
                End If
                Dim strTokuten As String = FpSpread.ActiveSheet.Cells(r, intJidoNm).Text
                Dim strKetsu As String = FpSpread.ActiveSheet.Cells(r, Me.COL_Ketsu).Text
                ' Absence comes from the row's COL_Ketsu, not from the slot, so it only takes
                ' effect when the row has at least one slot with an item ID.
                If strKetsu = "1" Then
                    ketsuRtrn = True
                ElseIf IsNumeric(strTokuten) Then
                    intSum += CInt(strTokuten)
                    totalRtrn = True
                End If
            Next
            ' 欠 takes precedence over any scores. Otherwise the sum is shown if at least one
            ' active slot held a number, so 8, blank and 15 give "23". With no numeric score the
            ' cell is emptied rather than showing 0.
            If ketsuRtrn Then
                FpSpread.ActiveSheet.Cells(r, Me.COL_Goukei).Value = "欠"
            ElseIf totalRtrn Then
                FpSpread.ActiveSheet.Cells(r, Me.COL_Goukei).Value = intSum.ToString
            Else
                FpSpread.ActiveSheet.Cells(r, Me.COL_Goukei).Value = String.Empty
            End If
        Next
    End Sub

    ''' <summary>
    ''' 合計をスプレッドに設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetGengo(ByVal FpSpread As ComSpread.ComSpread, ByVal intPos As Integer)
        ' Unlike SetGoukei, this starts after the header row. -1 covers all following rows, and
        ' any other value limits the pass to that row.
        Dim intStart As Integer = Me.ROW_Title2 + 1
        Dim intEnd As Integer = FpSpread.ActiveSheet.RowCount - 1
        If intPos <> -1 Then
            intStart = intPos
            intEnd = intPos
        End If
        For r As Integer = intStart To intEnd
            Dim intSum As Integer = 0
            Dim totalRtrn As Boolean = False
            Dim ketsuRtrn As Boolean = False
            Dim TotalCol As Integer = -1
            For cnt As Integer = 1 To 5
                Dim intJidoId As Integer = Me.COL_JidoId + cnt
                Dim intJidoNm As Integer = Me.COL_JidoNm + cnt
                Dim strJidoId As String = FpSpread.ActiveSheet.Cells(Me.ROW_Title2, intJidoId).Text
                If String.IsNullOrEmpty(strJidoId) Then
                    Continue For
                End If
            Next
            If TotalCol <> -1 Then
                If ketsuRtrn Then
                    FpSpread.ActiveSheet.Cells(r, TotalCol).Value = "欠"
                ElseIf totalRtrn Then
                    FpSpread.ActiveSheet.Cells(r, TotalCol).Value = intSum.ToString
                Else
                    FpSpread.ActiveSheet.Cells(r, TotalCol).Value = String.Empty
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' 配点列をセットする
    ''' </summary>
    ''' <param name="FpSpread"></param>
    ''' <param name="intCol"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetHaiten(ByVal FpSpread As ComSpread.ComSpread, ByVal intCol As Integer) As Integer
        ' -1 marks a header cell that does not hold a number, so callers can tell "no allocation"
        ' apart from an allocation of 0.
        Dim Ret As Integer = -1
        If IsNumeric(FpSpread.ActiveSheet.Cells(Me.ROW_Title2, intCol).Text) Then
            ' IsNumeric also accepts decimals, which CInt rounds to even: "7.5" becomes 8 and
            ' "6.5" becomes 6.
            Ret = CInt(FpSpread.ActiveSheet.Cells(Me.ROW_Title2, intCol).Text)
        End If
        Return Ret
    End Function

    ''' <summary>
    ''' 欠列にチェックを入れる
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <remarks></remarks>
    Private Sub SetKetsu(ByVal FpSpread As ComSpread.ComSpread, ByVal intRow As Integer, ByVal intCol As Integer, ByVal KetsuSetFlg As Boolean)
        ' When the row is already flagged "0" and the call only wants to clear, the score cells
        ' are left alone, so existing scores survive. A blank or "1" flag still goes through the
        ' clearing loop.
        If FpSpread.ActiveSheet.Cells(intRow, Me.COL_Ketsu).Value = "0" AndAlso Not KetsuSetFlg Then
            'クリアされてるときは何もしない
            Return
        End If
        For cnt As Integer = 1 To 5
            Dim intJidoId As Integer = Me.COL_JidoId + cnt
            Dim intJidoNm As Integer = Me.COL_JidoNm + cnt
            ' intCol is the slot being edited and is skipped so the user's own entry stays.
            ' Passing -1 matches no slot, so all five are touched.
            If intJidoNm = intCol Then
                Continue For
            End If
            ' Setting absence writes 欠 into the score cell of every other slot, whether or not
            ' that slot has an item ID. Clearing empties those cells, which discards any scores
            ' they held.
            If KetsuSetFlg Then
                '欠れてる場合
                FpSpread.ActiveSheet.Cells(intRow, Me.COL_Ketsu).Value = "1"
                FpSpread.ActiveSheet.Cells(intRow, intJidoNm).Value = "欠"
            Else
                FpSpread.ActiveSheet.Cells(intRow, Me.COL_Ketsu).Value = "0"
                FpSpread.ActiveSheet.Cells(intRow, intJidoNm).Value = String.Empty
            End If
        Next
    End Sub

    ''' <summary>
    ''' 全件操作（満点・クリア）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetAllTokuten(ByVal AllMode As 全得点)

        ' Covers both grids, using the same row range and summary-row skip as the other loops.
        For intCnt As Integer = 1 To 2

            Dim fpSpread As ComSpread.ComSpread = Me.GetFpSpread(intCnt)
            For r As Integer = Me.ROW_Title2 + 1 To fpSpread.ActiveSheet.RowCount - 1
                '最終行の集計行は除く
                If fpSpread.Name = Me.FpSpread2.Name AndAlso r = fpSpread.ActiveSheet.RowCount - 1 Then
                    Continue For
                End If
                Dim strJidoId As String = fpSpread.ActiveSheet.Cells(r, Me.COL_JidoId).Text
                ' Rows without a pupil ID are skipped in both modes.
                If String.IsNullOrEmpty(strJidoId) Then
                    Continue For
                End If
                '手入力者をはさむ確認
                If AllMode = F_Tokuten.全得点.満点 Then
                    ' In full-marks mode, pupils for which C_CL.GetTenFlg returns True are skipped
                    ' entirely. Their scores, absence flag and attitude value stay as they are.
                    If C_CL.GetTenFlg(strJidoId) = True Then
                        Continue For
                    End If
                End If
                '欠列を外す
                SetKetsu(fpSpread, r, -1, False)
                For c As Integer = 1 To 5
                    Dim intJidoId As Integer = Me.COL_JidoId + c
                    Dim intJidoNm As Integer = Me.COL_JidoNm + c
                    Dim strJKantenId As String = fpSpread.ActiveSheet.Cells(Me.ROW_Title2, intJidoId).Text
                    If String.IsNullOrEmpty(strJKantenId) Then
                        Continue For
                    End If
                    ' The boxes are found by the names chkInput1 to chkInput5, matching slot c.
                    ' Indexing Find(...)(0) throws if no such control exists, so every active slot
                    ' number needs its box.
                    Dim chkInput As ComControl.ComCheckBox = DirectCast(Me.Controls.Find("chkInput" & c.ToString, True)(0), ComControl.ComCheckBox)
                    '手入力チェックの時は対象外
                    If AllMode = F_Tokuten.全得点.満点 AndAlso chkInput.Checked = False Then
                        Continue For
                    End If
                    Dim intHaiten As Integer = GetHaiten(fpSpread, intJidoNm)
                    Select Case AllMode
                        Case F_Tokuten.全得点.満点
                            ' Full marks means the slot's allocation from the header row. A
                            ' non-numeric header makes GetHaiten return -1, which goes through
                            ' gfncEmptyCnvInt before being written.
                            fpSpread.ActiveSheet.Cells(r, intJidoNm).Value = ComShare.clsUtil.gfncEmptyCnvInt(intHaiten)
                        Case F_Tokuten.全得点.クリア
                            fpSpread.ActiveSheet.Cells(r, intJidoNm).Value = String.Empty
                        Case Else
                            Continue For
                    End Select
                Next
                ' The attitude column is touched only when a _TC_HOJOBO setting is loaded.
                ' Clearing blanks it with the C colour; any other mode writes "A" with the A
                ' colour.
                If Me._TC_HOJOBO IsNot Nothing Then
                    If AllMode = F_Tokuten.全得点.クリア Then
                        '態度もクリア
                        fpSpread.ActiveSheet.Cells(r, Me.COL_Taido).Value = String.Empty
                        fpSpread.ActiveSheet.Cells(r, Me.COL_Taido).ForeColor = ComShare.CS.clsCst.Color_評価C
                    Else
                        '態度も入力
                        fpSpread.ActiveSheet.Cells(r, Me.COL_Taido).Value = "A"
                        fpSpread.ActiveSheet.Cells(r, Me.COL_Taido).ForeColor = ComShare.CS.clsCst.Color_評価A
                    End If
                End If
            Next
        Next

        ' When clearing while _TC_TANGEN.Status is 1, the stored records are reset as well.
        ' JD_TEST records with Syosetsu 1 get Tokuten -1, Ketsu 0 and DelFlg 1, and the matching
        ' JD_TOKUTEN_SYO records lose their evaluation and score. SetJD_TEST writes no score
        ' records in this status, so this is where they get flagged.
        If AllMode = F_Tokuten.全得点.クリア AndAlso Me._TC_TANGEN.Status = 1 Then
            '得点をクリアする
            For Each DataRec As ComClass.JD_TEST In C_CL.L_JD_TEST.FindList(ComShare.GL.clsGlobal.G_Gaki, String.Empty, ComShare.GL.clsGlobal.G_SubjectCd, Me._TC_TANGEN.TangenCd)
                If DataRec.Syosetsu = 1 Then
                    DataRec.Tokuten = -1
                    DataRec.Ketsu = 0
                    DataRec.DelFlg = 1
                End If
            Next
            '態度をクリアする
            For Each DataRec As ComClass.JD_TOKUTEN_SYO In C_CL.L_JD_TOKUTEN_SYO.FindList(String.Empty, 1, ComShare.GL.clsGlobal.G_SubjectCd, Me._TC_TANGEN.TangenCd)
                DataRec.Hyoka = String.Empty
                DataRec.Tokuten = -1
                DataRec.DelFlg = 1
            Next
        End If

        ' The order matters: SetGoukei fills the per-row totals, and SetClassAvgGoukei then
        ' averages that column. Swapping them would average stale totals.
        Me.SetGengo(Me.FpSpread1, -1)
        Me.SetGengo(Me.FpSpread2, -1)

        Me.SetClassAvg()

        Me.SetGoukei(Me.FpSpread1, -1)
        Me.SetGoukei(Me.FpSpread2, -1)

        Me.SetClassAvgGoukei()

        Me.FpSpread2.CustomSetLeftTopCell(True)
        Me.FpSpread1.CustomSetLeftTopCell(True)
    End Sub

    ''' <summary>
    ''' 移動方向を設定
    ''' </summary>
    ''' <param name="Order"></param>
    ''' <remarks></remarks>
    Private Sub SetOrder(ByVal Order As Integer)
        ' Values other than Right and Down leave both radio buttons as they are.
        Select Case Order
            Case ComFunc.EnumMoveCursor.Right
                Me.rdbOrder1.Checked = True
            Case ComFunc.EnumMoveCursor.Down
                Me.rdbOrder2.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' カーソル設定をセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetCursor() As Integer
        ' Select Case True picks the first checked radio button; -1 means neither is checked.
        Select Case True
            Case Me.rdbCursor1.Checked
                Return ComFunc.EnumCursor.Row
            Case Me.rdbCursor2.Checked
                Return ComFunc.EnumCursor.Cell
        End Select
        Return -1
    End Function

    ''' <summary>
    ''' 名前からカーソルタイプを取得
    ''' </summary>
    ''' <param name="rdbCursorName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCursor(ByVal rdbCursorName As String) As Integer
        ' Maps a radio button's Name instead of its checked state to the same values; any other
        ' name gives -1.
        Select Case rdbCursorName
            Case Me.rdbCursor1.Name
                Return ComFunc.EnumCursor.Row
            Case Me.rdbCursor2.Name
                Return ComFunc.EnumCursor.Cell
        End Select
        Return -1
    End Function

    ''' <summary>
    ''' カーソル移動方向をセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetOrder() As Integer
        ' Same pattern as GetCursor for the movement direction: Right for rdbOrder1, Down for
        ' rdbOrder2, and -1 if neither is checked.
        Select Case True
            Case Me.rdbOrder1.Checked
                Return ComFunc.EnumMoveCursor.Right
            Case Me.rdbOrder2.Checked
                Return ComFunc.EnumMoveCursor.Down
            Case Else
        End Select
        Return -1
    End Function

    ''' <summary>
    ''' 名前からカーソル移動方向をセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetOrder(ByVal rdbOrderName As String) As Integer
        ' Name-based counterpart of GetOrder. The empty Case Else lets unknown names fall through
        ' to -1.
        Select Case rdbOrderName
            Case Me.rdbOrder1.Name
                Return ComFunc.EnumMoveCursor.Right
            Case Me.rdbOrder2.Name
                Return ComFunc.EnumMoveCursor.Down
            Case Else
        End Select
        Return -1
    End Function
#End Region

#Region "帳票印刷用のデータ"

    ''' <summary>
    ''' 印刷用のデータを取得する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetPrintData() As DataTable

        ' Every column is a string, so the report receives the grid's displayed text, not parsed
        ' numbers.
        Dim table As DataTable = New DataTable

        '教科コード
        table.Columns.Add("SubjectCd", Type.GetType("System.String"))
        '教科名
        table.Columns.Add("SubjectNm", Type.GetType("System.String"))
        'クラス
        table.Columns.Add("Class", Type.GetType("System.String"))
        '学期
        table.Columns.Add("Gaki", Type.GetType("System.String"))
        '印刷日
        table.Columns.Add("Date", Type.GetType("System.String"))
        '単元名
        table.Columns.Add("TangenNm", Type.GetType("System.String"))
        '単元配点
        table.Columns.Add("TangenHaiten", Type.GetType("System.String"))
        '項目1
        table.Columns.Add("KantenNm1", Type.GetType("System.String"))
        '項目2
        table.Columns.Add("KantenNm2", Type.GetType("System.String"))
        '項目3
        table.Columns.Add("KantenNm3", Type.GetType("System.String"))
        '項目4
        table.Columns.Add("KantenNm4", Type.GetType("System.String"))
        '項目5
        table.Columns.Add("KantenNm5", Type.GetType("System.String"))
        '配点1
        table.Columns.Add("Haiten1", Type.GetType("System.String"))
        '配点2
        table.Columns.Add("Haiten2", Type.GetType("System.String"))
        '配点3
        table.Columns.Add("Haiten3", Type.GetType("System.String"))
        '配点4
        table.Columns.Add("Haiten4", Type.GetType("System.String"))
        '配点5
        table.Columns.Add("Haiten5", Type.GetType("System.String"))
        '配点合計
        table.Columns.Add("HaitenGoukei", Type.GetType("System.String"))
        '出席番号
        table.Columns.Add("MeiboNo", Type.GetType("System.String"))
        '児童名
        table.Columns.Add("JidoNm", Type.GetType("System.String"))
        '得点1
        table.Columns.Add("Tokuten1", Type.GetType("System.String"))
        '得点2
        table.Columns.Add("Tokuten2", Type.GetType("System.String"))
        '得点3
        table.Columns.Add("Tokuten3", Type.GetType("System.String"))
        '得点4
        table.Columns.Add("Tokuten4", Type.GetType("System.String"))
        '得点5
        table.Columns.Add("Tokuten5", Type.GetType("System.String"))
        '得点合計
        table.Columns.Add("TokutenGoukei", Type.GetType("System.String"))
        '態度
        table.Columns.Add("Taido", Type.GetType("System.String"))
        'クラス平均1
        table.Columns.Add("ClassAvg1", Type.GetType("System.String"))
        'クラス平均2
        table.Columns.Add("ClassAvg2", Type.GetType("System.String"))
        'クラス平均3
        table.Columns.Add("ClassAvg3", Type.GetType("System.String"))
        'クラス平均4
        table.Columns.Add("ClassAvg4", Type.GetType("System.String"))
        'クラス平均5
        table.Columns.Add("ClassAvg5", Type.GetType("System.String"))
        'クラス平均合計
        table.Columns.Add("ClassAvgGoukei", Type.GetType("System.String"))


        ' One DataTable row is added per pupil across both grids, in grid order. The subject,
        ' class, term, date, unit, allocations and class averages are repeated on every row, so
        ' the report can read them from any row.
        For cnt As Integer = 1 To 2

            Dim fpSpread As ComSpread.ComSpread = Me.GetFpSpread(cnt)
            For r As Integer = Me.ROW_Title2 + 1 To fpSpread.ActiveSheet.RowCount - 1
                '最終行の集計行は除く
                If fpSpread.Name = Me.FpSpread2.Name AndAlso r = fpSpread.ActiveSheet.RowCount - 1 Then
                    Continue For
                End If
                Dim strJidoId As String = fpSpread.ActiveSheet.Cells(r, Me.COL_JidoId).Text
                If String.IsNullOrEmpty(strJidoId) Then
                    Continue For
                End If

                Dim newRow As DataRow = table.NewRow()

                '教科コード
                newRow("SubjectCd") = ComShare.GL.clsGlobal.G_SubjectCd.ToString
                '教科名
                newRow("SubjectNm") = "【" + ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.GL.clsGlobal.G_SubjectCd).SubjectNm + "】"
                'クラス
                newRow("Class") = C_CL.D_CL_INFO.Nen.ToString + " 年 " + C_CL.D_CL_INFO.Kumi + " 組"
                '学期
                newRow("Gaki") = ComDB.DBGlobal.G_SY.L_SY_GAKI.FindData(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei, ComShare.GL.clsGlobal.G_Gaki).NmGaki
                '印刷日
                newRow("Date") = "出力日：" + Date.Now.ToShortDateString
                '単元名
                newRow("TangenNm") = Me._TC_TANGEN.TangenNm
                '単元配点
                newRow("TangenHaiten") = fpSpread.ActiveSheet.Cells(Me.ROW_Title2, Me.COL_Goukei).Text
                '出席番号
                newRow("MeiboNo") = fpSpread.ActiveSheet.Cells(r, Me.COL_MeiboNo).Text
                '児童名
                newRow("JidoNm") = fpSpread.ActiveSheet.Cells(r, Me.COL_JidoNm).Text
                '項目・配点・得点
                For cnt2 As Integer = 1 To 5
                    Dim intJidoId As Integer = Me.COL_JidoId + cnt2
                    Dim intJidoNm As Integer = Me.COL_JidoNm + cnt2
                    ' For each slot, the item name comes from ROW_Title1, the allocation from
                    ' ROW_Title2 and the score from the pupil row, all in the slot's COL_JidoNm+n
                    ' column. All five slots are copied, so unused ones give empty strings.
                    newRow("KantenNm" + cnt2.ToString) = fpSpread.ActiveSheet.Cells(Me.ROW_Title1, intJidoNm).Text
                    newRow("Haiten" + cnt2.ToString) = fpSpread.ActiveSheet.Cells(Me.ROW_Title2, intJidoNm).Text
                    newRow("Tokuten" + cnt2.ToString) = fpSpread.ActiveSheet.Cells(r, intJidoNm).Text
                Next
                '配点合計
                newRow("HaitenGoukei") = fpSpread.ActiveSheet.Cells(Me.ROW_Title2, Me.COL_Goukei).Text
                '得点合計
                newRow("TokutenGoukei") = fpSpread.ActiveSheet.Cells(r, Me.COL_Goukei).Text
                '態度
                newRow("Taido") = fpSpread.ActiveSheet.Cells(r, Me.COL_Taido).Text
                For cnt2 As Integer = 1 To 5
                    Dim intJidoId As Integer = Me.COL_JidoId + cnt2
                    Dim intJidoNm As Integer = Me.COL_JidoNm + cnt2
                    ' Class averages are always read from FpSpread2's last row, so pupils from
                    ' FpSpread1 get the same values as pupils from FpSpread2.
                    newRow("ClassAvg" + cnt2.ToString) = Me.FpSpread2_Sheet1.Cells(Me.FpSpread2_Sheet1.RowCount - 1, intJidoNm).Text
                Next
                'クラス平均合計
                newRow("ClassAvgGoukei") = Me.FpSpread2_Sheet1.Cells(Me.FpSpread2_Sheet1.RowCount - 1, Me.COL_Goukei).Text

                table.Rows.Add(newRow)
            Next

        Next

        Return table
    End Function

#End Region

    ''' <summary>
    ''' 単元設定データを更新する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTC_TANGEN()

        ' Gengo is set to ペア区分.後 when the box is checked and to 0 otherwise. SetJD_TEST compares
        ' Gengo with ペア区分.後 to choose between KanjiKotobaToChigi and DeleteKanjiKotoba.
        If Me.chkGengo.Checked Then
            Me._TC_TANGEN.Gengo = ComShare.CS.clsCst.ペア区分.後
        Else
            Me._TC_TANGEN.Gengo = 0
        End If

    End Sub

    ''' <summary>
    ''' 得点入力のデータを設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJD_TEST()

        '得点データがない場合は削除する
        If Me._TC_TANGEN.Status <> 1 Then
            ' First pass, run only when Status is not 1. Each stored JD_TEST record for this term,
            ' subject, unit and status is kept only if the grid still shows an absence or a
            ' numeric score for the same pupil, item code and entry order; otherwise it gets
            ' DelFlg 1. The second pass rewrites only cells with content, so a score erased in the
            ' grid ends up as a deleted record.
            For Each DataRec As ComClass.JD_TEST In C_CL.L_JD_TEST.FindList(ComShare.GL.clsGlobal.G_Gaki, String.Empty, ComShare.GL.clsGlobal.G_SubjectCd, Me._TangenCd, Me._TC_TANGEN.Status)
                Dim TokutenFlg As Boolean = False
                For intCnt As Integer = 1 To 2
                    Dim fpSpread As ComSpread.ComSpread = Me.GetFpSpread(intCnt)
                    For r As Integer = Me.ROW_Title2 + 1 To fpSpread.ActiveSheet.RowCount - 1
                        '最終行の集計行は除く
                        If fpSpread.Name = Me.FpSpread2.Name AndAlso r = fpSpread.ActiveSheet.RowCount - 1 Then
                            Continue For
                        End If
                        Dim strJidoId As String = fpSpread.ActiveSheet.Cells(r, Me.COL_JidoId).Text
                        If DataRec.JidoId <> strJidoId Then
                            Continue For
                        End If
                        For c As Integer = 1 To 5
                            Dim intJidoId As Integer = Me.COL_JidoId + c
                            Dim intJidoNm As Integer = Me.COL_JidoNm + c
                            Dim strKantenCd As String = fpSpread.ActiveSheet.Cells(Me.ROW_Title2, intJidoId).Text
                            ' The entry order is read from the header cell's Tag before the
                            ' empty-ID check. CInt therefore runs on the Tag of every slot,
                            ' including unused ones, so each Tag must convert to an integer.
                            Dim intNyujun As Integer = CInt(fpSpread.ActiveSheet.Cells(Me.ROW_Title2, intJidoId).Tag)
                            If String.IsNullOrEmpty(strKantenCd) Then
                                Continue For
                            End If
                            ' A record matches a slot only when both its Nyujun and its KantenCd
                            ' equal the header's. This tells apart the same item code entered in
                            ' two different slots.
                            If DataRec.Nyujun <> intNyujun Then
                                Continue For
                            End If
                            If DataRec.KantenCd.ToString <> strKantenCd Then
                                Continue For
                            End If
                            Dim strTokuten As String = fpSpread.ActiveSheet.Cells(r, intJidoNm).Text
                            Dim strKetsu As String = fpSpread.ActiveSheet.Cells(r, Me.COL_Ketsu).Text
                            ' An absent row keeps every matching record, even if the score cell is
                            ' empty.
                            If strKetsu = "1" OrElse IsNumeric(strTokuten) Then
                                TokutenFlg = True
                                Exit For
                            End If
                        Next
                        ' Once a match is found, the slot and row loops stop; the loop over the
                        ' two grids still continues.
                        If TokutenFlg Then
                            Exit For
                        End If
                    Next
                Next
                If Not TokutenFlg Then
                    '得点項目がない場合は削除
                    DataRec.DelFlg = 1
                End If
            Next
        End If

        'データの設定
        For intCnt As Integer = 1 To 2
            ' Second pass: writes each pupil row of both grids back into the record lists,
            ' skipping the summary row.
            Dim fpSpread As ComSpread.ComSpread = Me.GetFpSpread(intCnt)
            For r As Integer = Me.ROW_Title2 + 1 To fpSpread.ActiveSheet.RowCount - 1
                '最終行の集計行は除く
                If fpSpread.Name = Me.FpSpread2.Name AndAlso r = fpSpread.ActiveSheet.RowCount - 1 Then
                    Continue For
                End If
                Dim strJidoId As String = fpSpread.ActiveSheet.Cells(r, Me.COL_JidoId).Text
                If String.IsNullOrEmpty(strJidoId) Then
                    Continue For
                End If
                Dim objData As ComClass.JD_TEST = C_CL.L_JD_TEST.FindData(ComShare.GL.clsGlobal.G_Gaki, strJidoId, ComShare.GL.clsGlobal.G_SubjectCd, Me._TangenCd, Me._TC_TANGEN.Status, -1, ComShare.CS.clsCst.C_知技知技)
                Dim sumFlg As Boolean = False
                ' Score records are written only when Status is not 1. The attitude record and the
                ' Gengo handling below run for every pupil row regardless.
                If Me._TC_TANGEN.Status <> 1 Then
                    '得点入力
                    For c As Integer = 1 To 5
                        Dim intJidoId As Integer = Me.COL_JidoId + c
                        Dim intJidoNm As Integer = Me.COL_JidoNm + c
                        Dim strKantenCd As String = fpSpread.ActiveSheet.Cells(Me.ROW_Title2, intJidoId).Text
                        ' Same header layout as in the first pass: item code in the cell text,
                        ' entry order in the Tag.
                        Dim intNyujun As Integer = CInt(fpSpread.ActiveSheet.Cells(Me.ROW_Title2, intJidoId).Tag)
                        If String.IsNullOrEmpty(strKantenCd) Then
                            '項目がない場合は次へ
                            Continue For
                        End If
                        '知技漢字・知技言葉の場合
                        Select Case strKantenCd
                            Case ComShare.CS.clsCst.C_知技漢字.ToString, ComShare.CS.clsCst.C_知技言葉.ToString
                                sumFlg = True
                        End Select
                        Dim strTokuten As String = fpSpread.ActiveSheet.Cells(r, intJidoNm).Text
                        Dim strKetsu As String = fpSpread.ActiveSheet.Cells(r, Me.COL_Ketsu).Text
                        ' Only absent rows or numeric cells produce a record. Blank or non-numeric
                        ' cells write nothing, which leaves the DelFlg set in the first pass.
                        If strKetsu = "1" OrElse IsNumeric(strTokuten) Then
                            ' The record is looked up by term, pupil, subject, unit, status, entry
                            ' order and item code. Its key fields are then assigned from those
                            ' same values before SetData stores it.
                            Dim objDataRec As ComClass.JD_TEST = C_CL.L_JD_TEST.FindData(ComShare.GL.clsGlobal.G_Gaki, strJidoId, ComShare.GL.clsGlobal.G_SubjectCd, Me._TangenCd, Me._TC_TANGEN.Status, intNyujun, CInt(strKantenCd))
                            objDataRec.JidoId = strJidoId
                            objDataRec.Gaki = ComShare.GL.clsGlobal.G_Gaki
                            objDataRec.SubjectCd = ComShare.GL.clsGlobal.G_SubjectCd
                            objDataRec.TangenCd = Me._TangenCd
                            objDataRec.Syosetsu = Me._TC_TANGEN.Status
                            objDataRec.Nyujun = intNyujun
                            objDataRec.KantenCd = CInt(strKantenCd)
                            ' Absence is stored as Tokuten -1 with Ketsu 1. A score goes through
                            ' gfncNullDefInt with Ketsu 0, so a cell reading "12" typically
                            ' becomes Tokuten 12, Ketsu 0, DelFlg 0.
                            If strKetsu = "1" Then
                                objDataRec.Tokuten = -1
                                objDataRec.Ketsu = 1
                            Else
                                objDataRec.Tokuten = ComShare.clsUtil.gfncNullDefInt(strTokuten)
                                objDataRec.Ketsu = 0
                            End If
                            ' DelFlg 0 revives a record the first pass may have flagged.
                            objDataRec.DelFlg = 0
                            C_CL.L_JD_TEST.SetData(objDataRec)
                        End If
                    Next
                End If
                ' When a _TC_HOJOBO setting exists, each pupil gets one JD_TOKUTEN_HOJO record,
                ' also keyed by RenNo. It stores the attitude text as Hyoka, with Tokuten fixed at
                ' -1.
                If Me._TC_HOJOBO IsNot Nothing Then
                    Dim objDataHojo As ComClass.JD_TOKUTEN_HOJO = C_CL.L_JD_TOKUTEN_HOJO.FindData(ComShare.GL.clsGlobal.G_Gaki, strJidoId, ComShare.GL.clsGlobal.G_SubjectCd, Me._TangenCd, Me._TC_HOJOBO.RenNo)
                    objDataHojo.JidoId = strJidoId
                    objDataHojo.Gaki = ComShare.GL.clsGlobal.G_Gaki
                    objDataHojo.SubjectCd = ComShare.GL.clsGlobal.G_SubjectCd
                    objDataHojo.TangenCd = Me._TangenCd
                    objDataHojo.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                    objDataHojo.PKantenCd = Me._TC_HOJOBO.PKantenCd
                    objDataHojo.CKantenCd = Me._TC_HOJOBO.CKantenCd
                    objDataHojo.Nen = ComShare.GL.clsGlobal.G_Nen
                    objDataHojo.RenNo = Me._TC_HOJOBO.RenNo
                    '評価入力
                    objDataHojo.Hyoka = fpSpread.ActiveSheet.Cells(r, Me.COL_Taido).Text
                    objDataHojo.Tokuten = -1
                    objDataHojo.DelFlg = 0
                    C_CL.L_JD_TOKUTEN_HOJO.SetData(objDataHojo)
                End If
                ' With Gengo at ペア区分.後, KanjiKotobaToChigi runs for each pupil. Otherwise
                ' DeleteKanjiKotoba runs with no pupil argument, so its scope is the term,
                ' subject, unit and status, and it repeats with the same arguments on every row.
                ' Both calls happen only when Status is not 1.
                If Me._TC_TANGEN.Gengo = ComShare.CS.clsCst.ペア区分.後 Then
                    '漢字・言葉は知技へ
                    If Me._TC_TANGEN.Status <> 1 Then
                        C_CL.L_JD_TEST.KanjiKotobaToChigi(Me.C_TCN, strJidoId, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, Me._TangenCd, Me._TC_TANGEN.Status)

                    End If
                Else
                    If Me._TC_TANGEN.Status <> 1 Then
                        C_CL.L_JD_TEST.DeleteKanjiKotoba(ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, Me._TangenCd, Me._TC_TANGEN.Status)
                    End If
                End If
            Next
        Next

    End Sub

End Class
