' Fills, styles and locks the two paired score grids, FpSpread1 and FpSpread2, which act as one
' list whose rows run on from the first grid into the second. ResetSpread clears both grids and
' links them as a pair. HeaderCellSetInfo and DetailCellSetInfo set the cell types. SetJidoInfo,
' SetKantenInfo and SetTokutenInfo then load data in a set order, because each later step reads
' cells that an earlier one wrote. SetJidoInfo writes the JidoId column. SetKantenInfo writes the
' code in ROW_Title2 and its Nyujun in that cell's Tag, and SetTokutenInfo reads them.
' ControlSpread locks and colours cells from that data, and SetClassAvg writes column averages
' into the last row of FpSpread2, which every loop that handles students skips.
Option Strict On
Imports FarPoint.Win.Spread
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal
Partial Public Class F_Tokuten
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Nyujun selects one score column from 1 to 5, and -1 means all five. ColorControl decides
    ''' whether the score cells are recoloured or only locked. The name and roster cells of a row
    ''' whose C_CL.GetTenFlg is true always get CLR_TenFlg.
    ''' </summary>
    Private Sub ControlSpread(Nyujun As Integer, ColorControl As Boolean)
        For i As Integer = 1 To 2   'スプレッド数：2
            Dim SP As ComSpread.ComSpread = GetFpSpread(i)
            '先頭行～
            For intRow As Integer = ROW_Title2 + 1 To SP.ActiveSheet.RowCount - 1 '行数
                ' The last row of FpSpread2 holds the class averages, so it is never unlocked or
                ' recoloured.
                If SP.Name = FpSpread2.Name AndAlso intRow = SP.ActiveSheet.RowCount - 1 Then Continue For
                Dim JidoId As String = SP.ActiveSheet.Cells(intRow, COL_JidoId).Text()
                Dim Getten As Boolean = C_CL.GetTenFlg(JidoId)  '得点者
                If Getten Then
                    SP.ActiveSheet.Cells(intRow, COL_MeiboNo).BackColor = CLR_TenFlg
                    SP.ActiveSheet.Cells(intRow, COL_JidoNm).BackColor = CLR_TenFlg
                End If
                Dim Start As Integer = 1
                Dim Finish As Integer = 5
                ' For example, Nyujun = 3 narrows the loop to column 3 only, so a single checkbox
                ' change touches one column.
                If Nyujun <> -1 Then
                    Start = Nyujun
                    Finish = Nyujun
                End If

                ' Start is compared with the COL_Taido column index, so a Nyujun equal to that
                ' index skips the score columns and only the Taido and Goukei cells below are
                ' updated.
                If Start <> COL_Taido Then
                    For j As Integer = Start To Finish
                        Dim ColumId As Integer = COL_JidoId + j
                        Dim ColumNm As Integer = COL_JidoNm + j
                        Dim KantenNm As String = SP.ActiveSheet.Cells(ROW_Title2, ColumId).Text
                        ' The form must contain checkboxes named chkInput1 to chkInput5. Find
                        ' returns an empty array for a missing name, and indexing it with (0)
                        ' throws.
                        Dim chkInput As ComControl.ComCheckBox = DirectCast(Controls.Find("chkInput" & j.ToString, True)(0), ComControl.ComCheckBox)
                        ' B_TEST is True when the cell must stay read-only: the row has no
                        ' student, the column has no code in ROW_Title2, its chkInput box is
                        ' unchecked, or the student is a scorer.
                        Dim B_TEST As Boolean = If(String.IsNullOrEmpty(JidoId) OrElse String.IsNullOrEmpty(KantenNm) OrElse chkInput.Checked = False OrElse Getten, True, False)
                        If B_TEST = False Then
                            SP.ActiveSheet.Cells(intRow, ColumNm).Locked = False
                            SP.ActiveSheet.Cells(intRow, ColumNm).TabStop = True
                        Else
                            SP.ActiveSheet.Cells(intRow, ColumNm).Locked = True
                            SP.ActiveSheet.Cells(intRow, ColumNm).TabStop = False
                        End If
                        ' When the student is not a scorer and Status is not 1, the existing back
                        ' colour is left as it is.
                        If ColorControl Then
                            If Getten Then
                                SP.ActiveSheet.Cells(intRow, ColumNm).BackColor = CLR_TenFlg
                            Else
                                If _TC_TANGEN.Status = 1 Then
                                    SP.ActiveSheet.Cells(intRow, ColumNm).BackColor = CLR_Syosetsu
                                End If
                            End If
                        End If

                    Next
                End If

                ' The Taido column is editable only when _TC_HOJOBO exists, the row holds a
                ' student, chkInputT is checked and the student is not a scorer. Every other case
                ' locks it and takes it out of the tab order.
                If Not _TC_HOJOBO Is Nothing AndAlso Not String.IsNullOrEmpty(JidoId) Then
                    If chkInputT.Checked = False OrElse Getten Then
                        SP.ActiveSheet.Cells(intRow, COL_Taido).Locked = True
                        SP.ActiveSheet.Cells(intRow, COL_Taido).TabStop = False
                    Else
                        SP.ActiveSheet.Cells(intRow, COL_Taido).Locked = False
                        SP.ActiveSheet.Cells(intRow, COL_Taido).TabStop = True
                    End If
                Else
                    SP.ActiveSheet.Cells(intRow, COL_Taido).Locked = True
                    SP.ActiveSheet.Cells(intRow, COL_Taido).TabStop = False
                End If
                ' Goukei and Taido are coloured on every call, whatever the ColorControl argument
                ' is.
                If Getten Then
                    SP.ActiveSheet.Cells(intRow, COL_Goukei).BackColor = CLR_TenFlg
                    SP.ActiveSheet.Cells(intRow, COL_Taido).BackColor = CLR_TenFlg
                Else
                    If _TC_TANGEN.Status = 1 Then
                        SP.ActiveSheet.Cells(intRow, COL_Goukei).BackColor = CLR_Syosetsu
                    End If
                End If

            Next
        Next
    End Sub
    ''' <summary>
    ''' カウント数によってスプレッドを返す
    ''' </summary>
    ''' <param name="intCnt">カウント数(1-2)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFpSpread(intCnt As Integer) As ComSpread.ComSpread
        ' Any count other than 1 or 2 falls back to FpSpread1, so callers never receive Nothing.
        Select Case intCnt
            Case 1
                Return FpSpread1
            Case 2
                Return FpSpread2
            Case Else
                Return FpSpread1
        End Select
    End Function
    ''' <summary>
    ''' Clears values, tags and colours from both grids while keeping their layout, then links them
    ''' as a pair. PasteNextSpread is set only from FpSpread1 to FpSpread2.
    ''' </summary>
    Private Sub ResetSpread()
        '対になるスプレッドを設定
        FpSpread1.PairSpread = FpSpread2
        FpSpread2.PairSpread = FpSpread1
        '前に貼り付けスプレッドを設定
        FpSpread1.PasteNextSpread = FpSpread2
        For i As Integer = 1 To 2   'スプレッド数：2
            Dim SP As ComSpread.ComSpread = GetFpSpread(i)
            SP.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0) 'セルのフォーカス設定
            SP.InterfaceRenderer = Nothing
            SP.BorderCollapse = BorderCollapse.Collapse
            SP.ColumnSplitBoxPolicy = SplitBoxPolicy.Never '分割バー
            SP.RowSplitBoxPolicy = SplitBoxPolicy.Never
            SP.EditModePermanent = True
            SP.HilightRows = 2
            SP.HilightColumns = 2
            '見出し名初期化
            For intRow As Integer = ROW_Title1 To ROW_Title2
                For intCol As Integer = COL_JidoNm + 1 To SP.ActiveSheet.ColumnCount - 1
                    If intCol <> COL_Goukei Then SP.ActiveSheet.Cells(intRow, intCol).ResetForeColor()
                    If intRow = ROW_Title1 AndAlso intCol = COL_Goukei Then Continue For
                    SP.ActiveSheet.Cells(intRow, intCol).Value = String.Empty
                Next
            Next
            ' The toggle is declared inside the spread loop, so each grid restarts the stripe
            ' pattern. Counting from 1, the 2nd, 4th and later data rows get CLR_AlternatingRows.
            Dim intToggle As Integer = 1
            For intRow As Integer = ROW_Title2 + 1 To SP.ActiveSheet.RowCount - 1
                For intCol As Integer = COL_MeiboNo To SP.ActiveSheet.ColumnCount - 1
                    ' The roster cell of the average row in FpSpread2 keeps its value. Every other
                    ' data cell is emptied.
                    If Not (SP.Name = FpSpread2.Name AndAlso intRow = SP.ActiveSheet.RowCount - 1 AndAlso intCol = COL_MeiboNo) Then
                        SP.ActiveSheet.Cells(intRow, intCol).Value = String.Empty
                    End If
                    SP.ActiveSheet.Cells(intRow, intCol).Tag = String.Empty
                    If intCol <> COL_Goukei Then
                        SP.ActiveSheet.Cells(intRow, intCol).ResetForeColor()
                    End If

                    ' The average row is skipped before striping, so it keeps its own back colour.
                    ' intToggle still advances for it.
                    If SP.Name = FpSpread2.Name AndAlso intRow = SP.ActiveSheet.RowCount - 1 Then Continue For
                    If intToggle Mod 2 = 0 Then
                        SP.ActiveSheet.Cells(intRow, intCol).BackColor = CLR_AlternatingRows
                    Else
                        SP.ActiveSheet.Cells(intRow, intCol).ResetBackColor()
                    End If
                Next
                intToggle += 1
            Next
        Next
    End Sub
    ''' <summary>
    ''' ROW_Title1 holds the column names and ROW_Title2 holds the numbers under them. The five
    ''' score columns, Goukei and Taido in ROW_Title1 use top-down vertical text, and the score
    ''' columns use 9 pt so longer names fit.
    ''' </summary>
    Private Sub HeaderCellSetInfo()
        For i As Integer = 1 To 2   'スプレッド数：2
            Dim FpSpread As ComSpread.ComSpread = GetFpSpread(i)
            For intRow As Integer = ROW_Title1 To ROW_Title2
                Select Case intRow
                    Case ROW_Title1
                        FpSpread.CustomCellSetText(intRow, COL_MeiboNo, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, True, False)
                        FpSpread.ActiveSheet.Cells(intRow, COL_MeiboNo).BackColor = CLR_Header
                        For intCol As Integer = 1 To 5
                            Dim Colum As Integer = COL_JidoNm + intCol
                            FpSpread.CustomCellSetText(intRow, Colum, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextTopDownRTL, False, False, "ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, True, False)
                            FpSpread.ActiveSheet.Cells(intRow, Colum).BackColor = CLR_Header
                        Next
                        FpSpread.CustomCellSetText(intRow, COL_Goukei, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextTopDownRTL, False, False, "ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, True, False)
                        FpSpread.ActiveSheet.Cells(intRow, COL_Goukei).BackColor = CLR_Header
                        FpSpread.CustomCellSetText(intRow, COL_Taido, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextTopDownRTL, False, False, "ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, True, False)
                        FpSpread.ActiveSheet.Cells(intRow, COL_Taido).BackColor = CLR_Header

                    Case ROW_Title2
                        ' ROW_Title2 cells are right-aligned and, apart from COL_MeiboNo, have the
                        ' IME disabled, since they carry numeric values written by SetKantenInfo.
                        FpSpread.CustomCellSetText(intRow, COL_MeiboNo, CellHorizontalAlignment.Right, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, True, False)
                        FpSpread.ActiveSheet.Cells(intRow, COL_MeiboNo).BackColor = CLR_Header
                        For intCol As Integer = 1 To 5
                            Dim Colum As Integer = COL_JidoNm + intCol
                            FpSpread.CustomCellSetText(intRow, Colum, CellHorizontalAlignment.Right, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
                            FpSpread.ActiveSheet.Cells(intRow, Colum).BackColor = CLR_Header
                        Next
                        FpSpread.CustomCellSetText(intRow, COL_Goukei, CellHorizontalAlignment.Right, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
                        FpSpread.ActiveSheet.Cells(intRow, COL_Goukei).BackColor = CLR_Header
                        FpSpread.CustomCellSetText(intRow, COL_Taido, CellHorizontalAlignment.Right, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
                        FpSpread.ActiveSheet.Cells(intRow, COL_Taido).BackColor = CLR_Header
                End Select
            Next
        Next
    End Sub
    ''' <summary>
    ''' Sets the data-row cell types for both grids: roster number and name as text, the five
    ''' columns as score cells, and Taido as an evaluation cell.
    ''' </summary>
    Private Sub DetailCellSetInfo()
        For i As Integer = 1 To 2   'スプレッド数：2
            Dim FpSpread As ComSpread.ComSpread = GetFpSpread(i)
            '見出し付き
            For intRow As Integer = ROW_Title2 + 1 To FpSpread.ActiveSheet.RowCount - 1
                FpSpread.CustomCellSetText(intRow, COL_MeiboNo, CellHorizontalAlignment.Right, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Disable, True, False)
                FpSpread.CustomCellSetText(intRow, COL_JidoNm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana, True, False)
                For intCol As Integer = 1 To 5
                    Dim ColumNm As Integer = COL_JidoNm + intCol
                    FpSpread.CustomCellSetTokuten(intRow, ColumNm, "ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, True, False, -1, True, ComSpread.CustomTokutenCellType.得点メッセージタイプ.なし)
                Next
                ' The DirectCast below depends on CustomCellSetHyoka having installed a
                ' CustomHyokaCellType. Any other cell type would throw an InvalidCastException.
                FpSpread.CustomCellSetHyoka(intRow, COL_Taido, "ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, True, False, True, False)
                Dim obj As ComSpread.CustomHyokaCellType = DirectCast(FpSpread.ActiveSheet.Cells(intRow, COL_Taido).CellType, ComSpread.CustomHyokaCellType)
                obj.DynamicChange = False
            Next
        Next
    End Sub
    ''' <summary>
    ''' Puts students into rows by roster number, using GetMeiboNo for the mapping. The JD_BASE
    ''' record itself is kept in the Tag of the JidoId cell.
    ''' </summary>
    Private Sub SetJidoInfo()
        For i As Integer = 1 To 2   'スプレッド数：2
            Dim FpSpread As ComSpread.ComSpread = GetFpSpread(i)
            For intRow As Integer = ROW_Title2 + 1 To FpSpread.ActiveSheet.RowCount - 1
                Dim intMeibo As Integer = GetMeiboNo(FpSpread, intRow)
                ' GetMeiboNo returns -1 when no order option is selected, and zero or negative
                ' numbers in descending order when the class is small. Such rows are left empty.
                If intMeibo < 1 Then Continue For
                Dim Jidobase As ComClass.JD_BASE = C_CL.L_JD_BASE.FindDataMeiboNo(intMeibo)
                ' A roster number with no matching student leaves the row blank. The JidoId cell
                ' stays empty, so later steps skip that row.
                If String.IsNullOrEmpty(Jidobase.JidoId) = False Then
                    FpSpread.ActiveSheet.Cells(intRow, COL_MeiboNo).Value = ComShare.clsUtil.gfncEmptyCnvInt(CInt(intMeibo.ToString))
                    FpSpread.ActiveSheet.Cells(intRow, COL_JidoNm).Value = Jidobase.Name
                    FpSpread.ActiveSheet.Cells(intRow, COL_JidoId).Value = Jidobase.JidoId
                    FpSpread.ActiveSheet.Cells(intRow, COL_JidoId).Tag = Jidobase
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Builds the score columns from _TC_KANTEN and sets the matching chkInput boxes. Passing
    ''' blnCheckBox = False rewrites the headings but leaves every checkbox as it is.
    ''' </summary>
    Private Sub SetKantenInfo(Optional blnCheckBox As Boolean = True)
        For i As Integer = 1 To 2   'スプレッド数：2
            Dim FpSpread As ComSpread.ComSpread = GetFpSpread(i)
            Dim SetteiCount As Integer = 1
            Dim MaxCount As Integer = 5
            If G_SubjectCd = CS.clsCst.教科コード.国語.ToNo() Then
                For intCol As Integer = 1 To MaxCount Step 1
                    Dim KantenInfo As ComTeacher.TC_KANTEN = C_TCN.L_TC_KANTEN.FindData(G_Gaki, G_SubjectCd, _TangenCd, intCol)
                    If KantenInfo.PKantenCd = 11 Then 'もし記述があったら表示6列
                        MaxCount = 6
                        Exit For
                    End If
                Next
            End If
            ' For the subject matched by 教科コード.国語, chkGengo chooses between the combined item
            ' C_知技知技 and the separate items C_知技漢字 and C_知技言葉. Skipped items do not advance
            ' SetteiCount, so the kept items fill columns from the left with no gaps.
            For Each KantenInfo As ComTeacher.TC_KANTEN In _TC_KANTEN
                If G_SubjectCd = CS.clsCst.教科コード.国語.ToNo() Then  '漢字言葉設定なし
                    If chkGengo.Checked Then
                        If KantenInfo.KantenCd = CS.clsCst.C_知技知技 Then
                            Continue For
                        End If
                    ElseIf KantenInfo.KantenCd = CS.clsCst.C_知技漢字 OrElse KantenInfo.KantenCd = CS.clsCst.C_知技言葉 Then
                        Continue For
                    End If
                End If
                Dim ColId As Integer = COL_JidoId + SetteiCount
                Dim ColNm As Integer = COL_JidoNm + SetteiCount
                Dim chkInput As ComControl.ComCheckBox = DirectCast(Controls.Find("chkInput" & SetteiCount.ToString, True)(0), ComControl.ComCheckBox)
                ' An item without a TeacherId takes up a column, but its checkbox is cleared and
                ' disabled and its header stays empty, so ControlSpread keeps that column locked.
                If Not String.IsNullOrEmpty(KantenInfo.TeacherId) Then
                    If blnCheckBox Then
                        ' With Status = 1, even assigned columns start unchecked and disabled,
                        ' which leaves them read-only.
                        If _TC_TANGEN.Status = 1 Then '出力済みは未チェック
                            chkInput.Checked = False
                            chkInput.Enabled = False
                        Else
                            chkInput.Checked = True
                            chkInput.Enabled = True
                        End If
                    End If
                    ' The ROW_Title2 cell in the id column keeps the item code, and its Tag keeps
                    ' Nyujun. SetTokutenInfo reads both to find stored scores. The ROW_Title2 cell
                    ' of the score column keeps Haiten, which SetTokutenInfo uses as the maximum.
                    FpSpread.ActiveSheet.Cells(ROW_Title2, ColId).Value = ClsUtil.gfncEmptyCnvInt(KantenInfo.KantenCd)
                    FpSpread.ActiveSheet.Cells(ROW_Title2, ColId).Tag = KantenInfo.Nyujun
                    FpSpread.ActiveSheet.Cells(ROW_Title1, ColNm).Value = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, KantenInfo.KantenCd).KantenNm
                    FpSpread.ActiveSheet.Cells(ROW_Title2, ColNm).Value = ClsUtil.gfncEmptyCnvInt(KantenInfo.Haiten)
                Else
                    If blnCheckBox Then
                        chkInput.Checked = False
                        chkInput.Enabled = False
                    End If
                End If
                SetteiCount += 1
            Next

            ' chkInputT is only ever set to checked here. When _TC_HOJOBO is Nothing, only the
            ' caption is cleared, and ControlSpread locks the column anyway.
            If Not _TC_HOJOBO Is Nothing Then
                FpSpread.ActiveSheet.Cells(ROW_Title1, COL_Taido).Value = "態度"
                If blnCheckBox Then
                    chkInputT.Checked = True
                End If
            Else
                FpSpread.ActiveSheet.Cells(ROW_Title1, COL_Taido).Value = String.Empty
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills the five score columns and Taido for each row that has a JidoId. It also writes
    ''' COL_Ketsu, which SetClassAvg reads.
    ''' </summary>
    Private Sub SetTokutenInfo()
        For i As Integer = 1 To 2   'スプレッド数：2
            Dim FpSpread As ComSpread.ComSpread = GetFpSpread(i)
            For intRow As Integer = ROW_Title2 + 1 To FpSpread.ActiveSheet.RowCount - 1
                Dim JidoId As String = FpSpread.ActiveSheet.Cells(intRow, COL_JidoId).Text
                If String.IsNullOrEmpty(JidoId) = True Then Continue For
                Dim BossKeppFg As Boolean = False
                ' One record that is not deleted and has Ketsu = 1 marks the whole row absent,
                ' whatever the other records hold.
                For Each TL As ComClass.JD_TEST In C_CL.L_JD_TEST.FindList(G_Gaki, JidoId, G_SubjectCd, _TangenCd, _TC_TANGEN.Status)
                    If TL.DelFlg <> 1 AndAlso TL.Ketsu = 1 Then
                        BossKeppFg = True
                    End If
                Next
                For intKome As Integer = 1 To 5
                    Dim ColumId As Integer = COL_JidoId + intKome
                    Dim ColumNm As Integer = COL_JidoNm + intKome
                    Dim KantenNm As String = FpSpread.ActiveSheet.Cells(ROW_Title2, ColumId).Text
                    ' CInt of an empty Tag gives 0, which does no harm: columns without a code are
                    ' skipped before Nyujun is used.
                    Dim Nyujun As Integer = CInt(FpSpread.ActiveSheet.Cells(ROW_Title2, ColumId).Tag)
                    If BossKeppFg = False Then
                        If Not String.IsNullOrEmpty(KantenNm) Then
                            Dim TestInfo As ComClass.JD_TEST
                            TestInfo = C_CL.L_JD_TEST.FindData(G_Gaki, JidoId, G_SubjectCd, _TangenCd, _TC_TANGEN.Status, Nyujun, CInt(KantenNm))
                            ' A missing or deleted record leaves the cell as ResetSpread left it,
                            ' empty.
                            If Not String.IsNullOrEmpty(TestInfo.JidoId) AndAlso TestInfo.DelFlg <> 1 Then
                                FpSpread.ActiveSheet.Cells(intRow, ColumNm).Value = ClsUtil.gfncEmptyCnvInt(TestInfo.Tokuten)
                            End If
                        End If
                    Else
                        FpSpread.ActiveSheet.Cells(intRow, ColumNm).Value = "欠"
                    End If
                    ' When ROW_Title2 holds a Haiten, CustomSetHaiten receives it for this cell.
                    ' For example, a header of 10 passes 10.
                    If Not String.IsNullOrEmpty(CStr(FpSpread.ActiveSheet.Cells(ROW_Title2, ColumNm).Value)) Then
                        FpSpread.CustomSetHaiten(intRow, ColumNm, CInt(FpSpread.ActiveSheet.Cells(ROW_Title2, ColumNm).Value))
                    End If
                    ' The Tag of each score cell gets the item code text, or an empty string for
                    ' unused columns.
                    FpSpread.ActiveSheet.Cells(intRow, ColumNm).Tag = KantenNm
                Next
                If Not _TC_HOJOBO Is Nothing Then
                    Dim ResInfo As ComClass.JD_TOKUTEN_HOJO
                    ResInfo = C_CL.L_JD_TOKUTEN_HOJO.FindData(G_Gaki, JidoId, G_SubjectCd, _TangenCd, _TC_HOJOBO.RenNo)

                    FpSpread.ActiveSheet.Cells(intRow, COL_Taido).Value = ResInfo.Hyoka
                    ' Only "A" and "B" get their own colours. Any other value, including an empty
                    ' one, is shown with Color_評価C.
                    Select Case ResInfo.Hyoka
                        Case "A"
                            FpSpread.ActiveSheet.Cells(intRow, COL_Taido).ForeColor = CS.clsCst.Color_評価A
                        Case "B"
                            FpSpread.ActiveSheet.Cells(intRow, COL_Taido).ForeColor = CS.clsCst.Color_評価B
                        Case Else
                            FpSpread.ActiveSheet.Cells(intRow, COL_Taido).ForeColor = CS.clsCst.Color_評価C
                    End Select
                End If
                ' COL_Ketsu gets "1" for an absent row and "0" otherwise. SetClassAvg leaves out
                ' rows marked "1".
                If BossKeppFg = False Then
                    FpSpread.ActiveSheet.Cells(intRow, COL_Ketsu).Value = "0"
                Else
                    FpSpread.ActiveSheet.Cells(intRow, COL_Ketsu).Value = "1"
                End If

            Next
        Next

    End Sub
    ''' <summary>
    ''' Maps a grid row to a roster number. FpSpread1 holds numbers 1 to 25 and FpSpread2 continues
    ''' from 26. With rdbOrder2 the order is reversed from GetMaxMeiboNo downward.
    ''' </summary>
    Private Function GetMeiboNo(FpSpread As ComSpread.ComSpread, intRow As Integer) As Integer
        Dim Retval As Integer = -1
        Dim Maxmeibo As Integer = C_CL.GetMaxMeiboNo()
        Select Case True
            Case rdbOrder1.Checked
                Select Case FpSpread.Name
                    Case FpSpread1.Name()
                        ' For example, the first data row (ROW_Title2 + 1) gives 1 in FpSpread1
                        ' and 26 in FpSpread2.
                        Retval = intRow - ROW_Title2
                    Case FpSpread2.Name()
                        Retval = intRow - ROW_Title2 + 25
                End Select
            Case rdbOrder2.Checked
                Select Case FpSpread.Name
                    Case FpSpread1.Name()
                        ' For example, with Maxmeibo = 30, FpSpread1 starts at 30, 29 and so on,
                        ' and FpSpread2 starts at 30 - 25 = 5, then 4. Its later rows go to zero
                        ' or below, and SetJidoInfo skips them.
                        Retval = Maxmeibo - (intRow - ROW_Title2 - 1)
                    Case FpSpread2.Name()
                        Retval = Maxmeibo - 25 - (intRow - ROW_Title2 - 1)
                End Select
        End Select
        Return Retval
    End Function
    ''' <summary>
    ''' Averages each score column whose code is set in FpSpread1's ROW_Title2, over the data rows
    ''' of both grids, and writes the result into the last row of FpSpread2.
    ''' </summary>
    Private Sub SetClassAvg()
        For intKome As Integer = 1 To 5
            Dim Tokutenkei As Integer = 0
            Dim Getcnt As Integer = 0
            Dim ColumId As Integer = COL_JidoId + intKome
            Dim ColumNm As Integer = COL_JidoNm + intKome
            ' Only FpSpread1's header is checked. SetKantenInfo writes the same headers to both
            ' grids.
            Dim KantenCd As String = FpSpread1_Sheet1.Cells(ROW_Title2, ColumId).Text
            If String.IsNullOrEmpty(KantenCd) Then Continue For
            For i As Integer = 1 To 2   'スプレッド数：2
                Dim FpSpread As ComSpread.ComSpread = GetFpSpread(i)

                For intRow As Integer = ROW_Title2 + 1 To FpSpread.ActiveSheet.RowCount - 1
                    If FpSpread.Name = FpSpread2.Name AndAlso intRow = FpSpread.ActiveSheet.RowCount - 1 Then Continue For
                    Dim TScore As String = FpSpread.ActiveSheet.Cells(intRow, ColumNm).Text
                    Dim TKetsu As String = FpSpread.ActiveSheet.Cells(intRow, COL_Ketsu).Text
                    ' Absent rows and cells that are not numeric, such as "欠" or empty, count
                    ' neither in the sum nor in the divisor. For example, 8, 7 and one empty cell
                    ' give 15 / 2 = 7.5 before rounding.
                    If TKetsu <> "1" AndAlso IsNumeric(TScore) Then
                        Tokutenkei += CInt(TScore)
                        Getcnt += 1
                    End If
                Next
            Next
            ' When no row counts, the average cell is cleared, so there is never a division by
            ' zero.
            If Getcnt > 0 Then
                ' The / operator gives a Double, and clsUtil.ToHalfAdjust rounds it to zero
                ' decimal places.
                FpSpread2_Sheet1.Cells(FpSpread2_Sheet1.RowCount - 1, ColumNm).Value = clsUtil.ToHalfAdjust((Tokutenkei / Getcnt), 0)
            Else
                FpSpread2_Sheet1.Cells(FpSpread2_Sheet1.RowCount - 1, ColumNm).Value = String.Empty
            End If
        Next
    End Sub

End Class
