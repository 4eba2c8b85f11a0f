' Shows a grid of subjects and their viewpoint groups, where the user enters a pair of values, A
' and B, for each group, and saves each pair back to its print-default record. On load,
' SpreadInitialize builds the sheet from P_DATA. It stores each group's TC_PRINT_DEFAULT record in
' the Tag of that group's first row. The bulk-fill button, the input check and the save all visit
' only those first rows, stepping by the column-2 row span, so they depend on the layout
' SpreadInitialize builds. OK runs CheckInputValue first and then writes every group in one
' transaction.
Imports PRJ_Ayumi.clsGakusyuYosu
Imports TaldeLix
Imports ComDB
Imports ComTeacher

Public Class F_SisoKansan

    ' 評価領域評価
    Public Property P_DATA As List(Of 評価領域評価)

    '''=========================================================================
    ''' <summary>画面ロード時の処理</summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' The grid is built on every load and reads P_DATA, so P_DATA must be assigned before the
        ' form is shown; if it is Nothing, the For Each in SpreadInitialize throws.
        MyBase.OnLoad(e)

        'スプレッドの初期設定
        SpreadInitialize()
    End Sub

    ''' =======================================================================
    ''' <summary>全教科全観点のボタンを設定</summary>
    ''' <remarks></remarks>
    ''' =======================================================================
    Private Sub btnFncAll_Click(sender As System.Object, e As System.EventArgs) Handles btnFncAll.Click

        Using frm As New F_AyumiHyoteiX
            frm.KidoMode = F_AyumiHyoteiX.Enum起動モード.領域評価変換
            frm.Dankai = 3
            ' A cancelled dialog leaves the grid untouched; any other result overwrites every
            ' group's A and B.
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            ' Row 0 is the header. Stepping by the column-2 span visits only group start rows:
            ' with groups of 2 and 1 items, RowCount is 4, so the loop visits rows 1 and 3, then
            ' stops at 4.
            Dim i As Integer = 1
            Do While i <= FpSpreadHyo_Sheet1.RowCount - 1
                FpSpreadHyo_Sheet1.Cells(i, 3).Value = frm.HyoteiA
                FpSpreadHyo_Sheet1.Cells(i, 4).Value = frm.HyoteiB
                i += FpSpreadHyo_Sheet1.Cells(i, 2).RowSpan
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' OKボタン押下時の処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean

        'データ更新
        Return ProcExecute()

    End Function

    ''' <summary>
    ''' スプレッドの初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SpreadInitialize()

        FpSpreadHyo.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpreadHyo.InterfaceRenderer = Nothing
        FpSpreadHyo.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        FpSpreadHyo.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpreadHyo.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpreadHyo.EditModePermanent = True

        ' The data row count is the sum of dat.Rows. The fill loop below advances one row per
        ' inner item, so each dat.Rows must equal the total item count of its lstKANTEN lists, or
        ' the layout overruns or leaves rows empty.
        Dim RowCnt As Integer = 0
        For Each dat As 評価領域評価 In P_DATA
            RowCnt += dat.Rows
        Next

        ' The extra row is the header at row 0.
        FpSpreadHyo_Sheet1.RowCount = RowCnt + 1
        FpSpreadHyo_Sheet1.Rows(1, FpSpreadHyo_Sheet1.RowCount - 1).Height = 26

        For lngCnt As Integer = 0 To FpSpreadHyo.ActiveSheet.ColumnCount - 1
            ' Formats the header row, column by column.
            FpSpreadHyo.CustomCellSetText(0, lngCnt, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Hiragana, True, False)
        Next
        FpSpreadHyo.CustomCellSetText(1, 0, FpSpreadHyo_Sheet1.RowCount - 1, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Hiragana, True, False)
        ' The data cells in columns 0 to 2 take the header cell's background colour.
        FpSpreadHyo_Sheet1.Cells(1, 0, FpSpreadHyo_Sheet1.RowCount - 1, 0).BackColor = FpSpreadHyo_Sheet1.Cells(0, 0).BackColor
        FpSpreadHyo.CustomCellSetText(1, 1, FpSpreadHyo_Sheet1.RowCount - 1, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Hiragana, True, False)
        FpSpreadHyo_Sheet1.Cells(1, 1, FpSpreadHyo_Sheet1.RowCount - 1, 1).BackColor = FpSpreadHyo_Sheet1.Cells(0, 1).BackColor
        FpSpreadHyo.CustomCellSetText(1, 2, FpSpreadHyo_Sheet1.RowCount - 1, 2, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Hiragana, True, False)
        FpSpreadHyo_Sheet1.Cells(1, 2, FpSpreadHyo_Sheet1.RowCount - 1, 2).BackColor = FpSpreadHyo_Sheet1.Cells(0, 2).BackColor

        ' Columns 3 and 4 hold the numeric A and B inputs; CheckInputValue and ProcExecute read
        ' them.
        FpSpreadHyo.CustomCellSetNumber(1, 3, FpSpreadHyo_Sheet1.RowCount - 1, 4, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, 0, 3, 1, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Disable, False, True)


        Dim Row As Integer = 1

        For Each dat As 評価領域評価 In P_DATA
            FpSpreadHyo_Sheet1.Cells(Row, 0).Value = dat.SY_SUBJECT.SubjectNm
            FpSpreadHyo_Sheet1.Cells(Row, 0).RowSpan = dat.Rows

            For Each key As Integer In dat.lstKANTEN.Keys

                ' The group name is found with the key as the first argument of GetKanten; the
                ' item names further down pass the item key as the second argument.
                Dim KANTEN As TaldeLix.SY_KANTEN = DBGlobal.G_SY.L_SY_KANTEN.FindData(dat.SY_SUBJECT.SubjectCd, ComShare.clsUtil.GetKanten(key, 0))
                Dim lstKanten As SortedList(Of Integer, Integer) = dat.lstKANTEN(key)

                FpSpreadHyo_Sheet1.Cells(Row, 2).Value = KANTEN.KantenNm
                ' Columns 2 to 4 span the group's item count. That span is the step the other
                ' loops use to jump from one group start to the next.
                FpSpreadHyo_Sheet1.Cells(Row, 2).RowSpan = lstKanten.Count
                FpSpreadHyo_Sheet1.Cells(Row, 3).RowSpan = lstKanten.Count
                FpSpreadHyo_Sheet1.Cells(Row, 4).RowSpan = lstKanten.Count
                FpSpreadHyo_Sheet1.Cells(Row, 2).Tag = key

                ' The record is matched on G_Gaki, the subject code and the group key. It is kept
                ' in the Tag so that ProcExecute can update the same object.
                Dim TC As ComTeacher.TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(ComShare.GL.clsGlobal.G_Gaki, dat.SY_SUBJECT.SubjectCd, key)
                FpSpreadHyo_Sheet1.Cells(Row, 3).Tag = TC
                FpSpreadHyo_Sheet1.Cells(Row, 3).Value = TC.S01
                FpSpreadHyo_Sheet1.Cells(Row, 4).Value = TC.S02

                For Each kantenKey As Integer In lstKanten.Keys
                    Dim KANTEN2 As TaldeLix.SY_KANTEN = DBGlobal.G_SY.L_SY_KANTEN.FindData(dat.SY_SUBJECT.SubjectCd, ComShare.clsUtil.GetKanten(0, kantenKey))
                    ' Column 1 gets one item name per row, and the shared Row cursor then moves
                    ' down.
                    FpSpreadHyo_Sheet1.Cells(Row, 1).Value = KANTEN2.KantenNm
                    Row += 1
                Next
            Next
        Next

        ' Draws borders over the whole data area below the header.
        FpSpreadHyo.CustomCellSetLineOnly(1, 0, FpSpreadHyo_Sheet1.RowCount - 1, 4, Color.Black, 1, True, True, True, True)

    End Sub

    ''' <summary>
    ''' データ更新
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ProcExecute() As Boolean

        ' 入力チェック
        If Not CheckInputValue() Then
            Return False
        End If

        ' Connect sits outside the Try, but once inside, the Finally always disconnects.
        DBGlobal.G_DB.Connect()
        ' Each written record with its previous S01 and S02 values.
        Dim lstUpdated As New List(Of Tuple(Of ComTeacher.TC_PRINT_DEFAULT, String, String))
        Try
            DBGlobal.G_DB.BeginTransaction()

            Dim Row As Integer = 1
            Do While Row <= FpSpreadHyo_Sheet1.RowCount - 1
                Dim TC As ComTeacher.TC_PRINT_DEFAULT = CType(FpSpreadHyo_Sheet1.Cells(Row, 3).Tag, ComTeacher.TC_PRINT_DEFAULT)
                ' The old S01 and S02 are saved before the object is changed, so the Catch can
                ' undo the in-memory edit.
                lstUpdated.Add(Tuple.Create(TC, TC.S01, TC.S02))
                ' Cell Text is stored, not Value, so S01 and S02 get the displayed strings.
                TC.S01 = FpSpreadHyo_Sheet1.Cells(Row, 3).Text
                TC.S02 = FpSpreadHyo_Sheet1.Cells(Row, 4).Text
                TC.updateM_PRINT_DEFAULT(DBGlobal.G_DB)
                Row += FpSpreadHyo_Sheet1.Cells(Row, 2).RowSpan
            Loop

            DBGlobal.G_DB.Commit()

            ' The cached records are replaced after the batch is committed.
            For Each item As Tuple(Of ComTeacher.TC_PRINT_DEFAULT, String, String) In lstUpdated
                ' The cache is refreshed only after Commit succeeds, so SetData never runs for a
                ' batch that was rolled back.
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(item.Item1)
            Next
        Catch ex As Exception
            ' The records were already modified before their updates ran. The rollback is
            ' therefore paired with restoring the saved values, and the rethrow keeps OnOkButton
            ' from reporting success.
            DBGlobal.G_DB.RollBack()
            For Each item As Tuple(Of ComTeacher.TC_PRINT_DEFAULT, String, String) In lstUpdated
                item.Item1.S01 = item.Item2
                item.Item1.S02 = item.Item3
            Next
            Throw
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

        ' Reached only when every group was written and committed.
        Return True

    End Function

    Private Function CheckInputValue() As Boolean

        ' Checks only group start rows, the same rows ProcExecute writes.
        Dim Row As Integer = 1
        Do While Row <= FpSpreadHyo_Sheet1.RowCount - 1

            ' An empty A is reported before B. The active cell moves to the offending input so the
            ' user can correct it.
            If String.IsNullOrEmpty(FpSpreadHyo_Sheet1.Cells(Row, 3).Text) Then
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.その他, "Ａ")
                FpSpreadHyo_Sheet1.SetActiveCell(Row, 3)
                FpSpreadHyo.Focus()
                Return False
            End If

            If String.IsNullOrEmpty(FpSpreadHyo_Sheet1.Cells(Row, 4).Text) Then
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.その他, "Ｂ")
                FpSpreadHyo_Sheet1.SetActiveCell(Row, 4)
                FpSpreadHyo.Focus()
                Return False
            End If

            ' Both cells are known to be non-empty here, so their Values are converted to Decimal
            ' for the comparison.
            Dim NUM_A As Decimal = CType(FpSpreadHyo_Sheet1.Cells(Row, 3).Value, Decimal)
            Dim NUM_B As Decimal = CType(FpSpreadHyo_Sheet1.Cells(Row, 4).Value, Decimal)

            ' A must not be smaller than B: A=2, B=3 is rejected with focus on A, while A=3, B=3
            ' passes.
            If NUM_A < NUM_B Then
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.値大小, "ＡはＢ")
                FpSpreadHyo_Sheet1.SetActiveCell(Row, 3)
                FpSpreadHyo.Focus()
                Return False
            End If

            Row += FpSpreadHyo_Sheet1.Cells(Row, 2).RowSpan
        Loop

        ' True only after every group passes, which lets ProcExecute go on to the database.
        Return True

    End Function

End Class
