Imports ComShare.GL.clsGlobal

Partial Public Class F_AyumiHyotei
    Inherits ComControl.ComHimaSubFormA

#Region "初期処理"
    ''' <summary>
    ''' 初期処理（評定の段階にない列を隠して、設定を表示する）
    ''' </summary>
    Private Sub ProcInit()

        '評定の段階（２～５）より上の列は使わない
        FpSpreadHyo.ActiveSheet.Columns(COL_HYO_Hyotei4).Visible = (Dankai >= 4)
        FpSpreadHyo.ActiveSheet.Columns(COL_HYO_Hyotei5).Visible = (Dankai >= 5)
        ' The labels for levels 4 and 5 follow the same rule: Dankai 3 hides both columns and both
        ' labels, while Dankai 4 shows only the level-4 ones.
        lblMsg4.Visible = (Dankai >= 4)
        lblMsg5.Visible = (Dankai >= 5)
        '教科のタブの見出しは TabCtl_DrawItem が描く
        TabCtl.DrawMode = TabDrawMode.OwnerDrawFixed

        ' ProcSearch clears and refills the grid and sub-sheets for the current _ExecMode, then
        ' picks the radio button, tab and focus.
        Call ProcSearch()

    End Sub

    ''' <summary>
    ''' OKボタン（表の設定を先生の評定の設定に入れる。保存は呼び出し元の画面が行う）
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean

        ' 指導要録 writes to the SIDO settings; 通知表, 校務連携 and any other value write to the AYUMI
        ' settings, and the result is always True.
        Select Case _ExecMode
            Case 起動モード.指導要録
                Call SetTC_SIDO_HYOTEI()
            Case Else
                Call SetTC_AYUMI_HYOTEI()
        End Select
        Return True

    End Function

    ''' <summary>
    ''' 全教科の一括設定（入力できる教科の基準点を同じ値にする）
    ''' </summary>
    Private Sub btnFncAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFncAll.Click

        ' F_AyumiHyoteiX returns the two thresholds, and leaving it without OK changes nothing.
        Using frm As New F_AyumiHyoteiX
            frm.KidoMode = F_AyumiHyoteiX.Enum起動モード.評定
            frm.Dankai = Dankai
            If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

            For intRow As Integer = ROW_HYO_TITLE + 1 To FpSpreadHyo.ActiveSheet.RowCount - 1
                ' A locked Hyotei2 cell marks a row that cannot be edited, either because the
                ' subject cannot be graded or because manual input is chosen, so that row keeps
                ' its values.
                If FpSpreadHyo.ActiveSheet.Cells(intRow, COL_HYO_Hyotei2).Locked Then Continue For
                ' HyoteiA goes to the Hyotei3 column and HyoteiB to Hyotei2, the same pairing
                ' SetTC_AYUMI_HYOTEI reads back; values are written as one-decimal text, so 3
                ' becomes "3.0", and Hyotei4 and Hyotei5 are left as they are.
                FpSpreadHyo.ActiveSheet.Cells(intRow, COL_HYO_Hyotei3).Value = frm.HyoteiA.ToString("0.0")
                FpSpreadHyo.ActiveSheet.Cells(intRow, COL_HYO_Hyotei2).Value = frm.HyoteiB.ToString("0.0")
            Next
        End Using

    End Sub

    ''' <summary>
    ''' 教科のタブの見出し（選んでいるタブは明るく、ほかは灰色。教科名は中央）
    ''' </summary>
    Private Sub TabCtl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabCtl.DrawItem

        ' The state is a bit set, so the Selected bit is tested with And rather than by comparing
        ' the whole value.
        Dim clrBack As Color = If((e.State And DrawItemState.Selected) = DrawItemState.Selected, Color.FromArgb(250, 250, 240), Color.Gainsboro)
        ' The brush and string format are disposed after each draw, while Brushes.Black is shared
        ' and is not disposed.
        Using brBack As New SolidBrush(clrBack), sfCenter As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            e.Graphics.FillRectangle(brBack, e.Bounds)
            e.Graphics.DrawString(TabCtl.TabPages(e.Index).Text, e.Font, Brushes.Black, e.Bounds, sfCenter)
        End Using

    End Sub
#End Region

#Region "スプレッド"
    ''' <summary>
    ''' 基準点の貼り付け（セルの範囲の数だけ入れ、小数 1 桁にする。数でないもの・範囲の外は貼り付けない）
    ''' </summary>
    Private Sub FpSpreadHyo_PasteItemCheck2(ByVal sender As Object, ByVal e As ComSpread.PasteItemCheckEventArgs) Handles FpSpreadHyo.PasteItemCheck2

        ' The target cell's NumberCellType supplies the allowed range, and a paste into a cell of
        ' any other type is refused.
        Dim numType As FarPoint.Win.Spread.CellType.NumberCellType = TryCast(FpSpreadHyo.ActiveSheet.Cells(e.PasteRow, e.PasteCol).CellType, FarPoint.Win.Spread.CellType.NumberCellType)
        Dim dblValue As Double
        ' StrConv Narrow turns full-width input such as "２．５" into "2.5" before parsing; with a
        ' range of 0.0 to 3.0, pasting 3.5 or text is cancelled.
        If numType Is Nothing OrElse Not Double.TryParse(StrConv(e.PasteValue, VbStrConv.Narrow), dblValue) _
            OrElse dblValue < numType.MinimumValue OrElse dblValue > numType.MaximumValue Then
            e.Cancel = True
            Return
        End If
        ' Accepted values are normalised to one decimal, so "2" becomes "2.0" and 2.46 becomes
        ' "2.5".
        e.PasteValue = dblValue.ToString("0.0")

    End Sub

    ''' <summary>
    ''' 評定の表と組み合わせ一覧表を空にする
    ''' </summary>
    Private Sub ResetSpread()

        ' The title row is kept, and Tags are cleared too so that no old "1" edit mark reaches
        ' ControlHyotei.
        For intRow As Integer = ROW_HYO_TITLE + 1 To FpSpreadHyo.ActiveSheet.RowCount - 1
            For intCol As Integer = 0 To FpSpreadHyo.ActiveSheet.ColumnCount - 1
                FpSpreadHyo.ActiveSheet.Cells(intRow, intCol).Value = Nothing
                FpSpreadHyo.ActiveSheet.Cells(intRow, intCol).Tag = Nothing
            Next
        Next

        ' Cutting each sub-sheet back to ROW_SUB_TITLE + 1 rows removes the combination rows that
        ' SetSimulation appended.
        For intLine As Integer = 1 To _SubjectCount
            Dim spd As ComSpread.ComSpread = DirectCast(Me.Controls.Find("FpSpreadSub" & intLine.ToString, True)(0), ComSpread.ComSpread)
            spd.ActiveSheet.RowCount = ROW_SUB_TITLE + 1
        Next

    End Sub

    ''' <summary>
    ''' 見出し（評定の段階、組み合わせ一覧表の教科名のタブ）
    ''' </summary>
    Private Sub HeaderCellSetInfo()

        ' The title cells of the four grade columns are locked so the headings cannot be typed
        ' over.
        For intCol As Integer = COL_HYO_Hyotei2 To COL_HYO_Hyotei5
            FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_TITLE, intCol).Locked = True
        Next

    End Sub

    ''' <summary>
    ''' 明細（起動モードの教科の数の行。教科名の列は入力しない）
    ''' </summary>
    Private Sub DetailCellSetInfo()

        ' The count uses the same subject list that each mode walks in ProcSearch, so every listed
        ' subject gets one row; for example, with ROW_HYO_TITLE = 1 and 9 subjects, RowCount
        ' becomes 11 with data in rows 2 to 10.
        Dim intCount As Integer
        Select Case _ExecMode
            Case 起動モード.通知表
                intCount = C_TCN.L_TC_GAKUSYU_HYOTEI.FindList(GetSyoshikiGaki(PRJ_TsutiSakusei.mdlDefine.EnumPage.Page_All)).Count
            Case 起動モード.校務連携
                intCount = C_TCN.L_TC_GAKUSYU_HYOTEI_KOUMU.FindList(G_Gaki).Count
            Case Else
                intCount = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.LIST.FindAll(Function(x) x.SubjectCd <= CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.道徳))).Count
        End Select
        FpSpreadHyo.ActiveSheet.RowCount = ROW_HYO_TITLE + 1 + intCount

        For intRow As Integer = ROW_HYO_TITLE + 1 To FpSpreadHyo.ActiveSheet.RowCount - 1
            ' Subject names are always read-only.
            FpSpreadHyo.ActiveSheet.Cells(intRow, COL_HYO_SubjectNm).Locked = True
            For intCol As Integer = COL_HYO_Hyotei2 To COL_HYO_Hyotei5
                ' Every grade cell starts as a label cell, and ProcSearch then unlocks the ones
                ' its mode allows.
                ControlCell(FpSpreadHyo, intRow, intCol, False)
            Next
        Next

    End Sub

    ''' <summary>
    ''' セルを入力セル（True）かラベルセル（False）にする
    ''' </summary>
    Private Sub ControlCell(ByVal spd As ComSpread.ComSpread, ByVal intRow As Integer, ByVal intCol As Integer, ByVal blnEnabled As Boolean)

        ' The lock and the background colour are set together so the colour matches whether a cell
        ' can be edited.
        spd.ActiveSheet.Cells(intRow, intCol).Locked = Not blnEnabled
        If blnEnabled Then
            spd.ActiveSheet.Cells(intRow, intCol).BackColor = CLR_Enabled
        Else
            spd.ActiveSheet.Cells(intRow, intCol).BackColor = CLR_Disabled
        End If

    End Sub

    ''' <summary>
    ''' 自動計算のときだけ評定の基準点を入力できる（手入力のときは評定を直接入力するので基準点は使わない）
    ''' </summary>
    Private Sub ControlHyotei()

        ' With manual input chosen, every grade cell is locked; with automatic calculation only
        ' cells tagged "1" open, so a cell tagged "0" stays locked either way.
        Dim blnAuto As Boolean = rdbHyotei2.Checked
        For intRow As Integer = ROW_HYO_TITLE + 1 To FpSpreadHyo.ActiveSheet.RowCount - 1
            For intCol As Integer = COL_HYO_Hyotei2 To COL_HYO_Hyotei5
                ' Tag "1" は教科の評定を付けられるセル（ProcSearch が入れる）
                Dim blnCell As Boolean = blnAuto AndAlso String.Equals(FpSpreadHyo.ActiveSheet.Cells(intRow, intCol).Tag, "1")
                ControlCell(FpSpreadHyo, intRow, intCol, blnCell)
            Next
        Next

    End Sub

    ''' <summary>
    ''' 教科の評定に使う観点の数（書式で表示する観点）
    ''' </summary>
    Private Function GetKantenCount(ByVal prmSubjectCd As Integer) As Integer

        ' 通知表 mode reads the viewpoints of the form term for the 学習 page, which is 1 when that
        ' page is set per term; other modes use the current term.
        Dim intGaki As Integer = G_Gaki
        If _ExecMode = 起動モード.通知表 Then
            intGaki = GetSyoshikiGaki(PRJ_TsutiSakusei.mdlDefine.EnumPage.学習)
        End If
        ' Only viewpoints whose display flag is 使用 are counted.
        Return C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(intGaki, prmSubjectCd).FindAll(Function(x) x.HyojiFlg = ComShare.CS.SHIYO_FLG.使用).Count

    End Function

    ''' <summary>
    ''' 評価の組み合わせ一覧表（観点の数の A・B・C の組み合わせごとに、合計点と平均点。A=3 B=2 C=1）
    ''' </summary>
    Private Sub SetSimulation(ByVal spd As ComSpread.ComSpread, ByVal prmKanten As Integer)

        spd.ActiveSheet.RowCount = ROW_SUB_TITLE + 1
        ' A count of zero or less leaves only the title rows.
        If prmKanten <= 0 Then Exit Sub

        ' Every split of prmKanten marks into A, B and C counts is listed, A from high to low and
        ' B from high to low within each A, giving (k+1)(k+2)/2 rows; for k = 3 that is 10 rows,
        ' starting with (3,0,0) sum 9, (2,1,0) sum 8 and (2,0,1) sum 7.
        For intA As Integer = prmKanten To 0 Step -1
            For intB As Integer = prmKanten - intA To 0 Step -1
                Dim intC As Integer = prmKanten - intA - intB
                Dim intSum As Integer = intA * 3 + intB * 2 + intC
                ' Each combination is appended by growing RowCount by one.
                Dim intRow As Integer = spd.ActiveSheet.RowCount
                spd.ActiveSheet.RowCount = intRow + 1
                spd.ActiveSheet.Cells(intRow, COL_SUB_HyokaA).Value = intA
                spd.ActiveSheet.Cells(intRow, COL_SUB_HyokaB).Value = intB
                spd.ActiveSheet.Cells(intRow, COL_SUB_HyokaC).Value = intC
                spd.ActiveSheet.Cells(intRow, COL_SUB_Sum).Value = intSum
                ' / is floating-point division, so a sum of 8 over 3 viewpoints gives 2.666…
                ' before ToRoundDown and the one-decimal format.
                spd.ActiveSheet.Cells(intRow, COL_SUB_Avg).Value = ComShare.clsUtil.ToRoundDown(intSum / prmKanten, 1).ToString("0.0")
                For intCol As Integer = COL_SUB_HyokaA To COL_SUB_Avg
                    ' Every result cell is locked, so the table is read-only.
                    spd.ActiveSheet.Cells(intRow, intCol).Locked = True
                    spd.ActiveSheet.Cells(intRow, intCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                Next
            Next
        Next

    End Sub
#End Region

End Class
