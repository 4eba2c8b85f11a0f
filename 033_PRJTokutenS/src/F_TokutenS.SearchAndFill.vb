' Rebuilds the score-entry grid for the current term and subject, either laid out by unit
' (FpSpread1) or by viewpoint (FpSpread2), depending on rdbTangen. ProcSearch sets up
' _TangenKanten, builds the column list through MakeupTangenInfo or MakeupKantenInfo, sizes and
' draws the sheet, then fills the rows. It writes the child rows with SetJidoToSpread and the
' header cells, stamping each ColInfo with its screen column. Only after that can
' SetTokutenToSpread place scores, because it reads the child from each row's Tag and the target
' column from ColInfo.ColIndex. MakeupTangenInfo fills _TangenList and _ColList, which later steps
' share.
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComDB
Imports PRJ_TokutenS.ColInfo

Partial Public Class F_TokutenS
    Inherits ComControl.ComHimaFormC

#Region "プライベート変数"

#End Region

#Region "画面項目変数"

    '単元ごとのスプレッドの行位置
    '観点ごとのスプレッドの行位置

    '児童の列位置

    '入力範囲設定

#End Region

    ''' <summary>
    ''' 一覧データ取得
    ''' </summary>
    ''' <param name="Reason"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)
        ' The whole rebuild sits in Try/Finally so _LoadFlag is cleared even when a step throws.
        Try
            ' _LoadFlag stays True for the entire rebuild, from here until the Finally block.
            _LoadFlag = True

            '対象教科/学期/観点データを単元観点情報取得クラスに設定
            _TangenKanten.P_SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT
            ' The term, viewpoint, adopted-item, unit and viewpoint lists are handed to
            ' _TangenKanten by reference before any lookup on it runs.
            _TangenKanten.P_SY_GAKI = DBGlobal.G_SY.L_SY_GAKI
            _TangenKanten.P_SY_KANTEN = DBGlobal.G_SY.L_SY_KANTEN
            _TangenKanten.P_TC_SAIYO = C_TCN.L_TC_SAIYO
            _TangenKanten.P_TC_SAIYOKANTEN = C_TCN.L_TC_SAIYOKANTEN
            _TangenKanten.P_TC_TANGEN = C_TCN.L_TC_TANGEN
            _TangenKanten.P_TC_KANTEN = C_TCN.L_TC_KANTEN
            '児童データ関連
            _TangenKanten.P_JD_BASE = C_CL.L_JD_BASE
            ' _TestList is the same object that is emptied below, so _TangenKanten sees that
            ' clearing and anything later added to its LIST.
            _TangenKanten.P_JD_TEST = _TestList
            _TangenKanten.P_GakiSei = DBGlobal.G_TC.D_TC_INFO.Gakisei
            '現在の対象学期/教科を設定
            _TangenKanten.P_Gaki = G_Gaki
            _TangenKanten.P_SubjectCd = G_SubjectCd


            '観点列情報はクリア
            _TestList.LIST = New List(Of ComClass.JD_TEST)


            ' Unit layout: five header rows and a cursor wrap label scoped to one unit; the column
            ' list comes from MakeupTangenInfo.
            If rdbTangen.Checked Then

                ' _FpSpread is the active sheet for the rest of the method, so it must be set
                ' before ResetSpread and every later _FpSpread call.
                _FpSpread = FpSpread1

                _HeaderRows = 5
                _HeaderCols = 2
                ResetSpread()
                FpSpread1.Visible = True
                FpSpread2.Visible = False
                chkCursor.Text = "１単元内で折り返す"

                ' The unit sheet's alternating style is index 0, while the viewpoint sheet below
                ' uses index 1.
                FpSpread1_Sheet1.AlternatingRows(0).BackColor = CS.clsCst.Color_Alternate

                '単元情報作成
                MakeupTangenInfo()

            Else

                ' Viewpoint layout: four header rows and the matching viewpoint sheet; the column
                ' list comes from MakeupKantenInfo.
                _FpSpread = FpSpread2

                _HeaderRows = 4
                _HeaderCols = 2
                ResetSpread()
                FpSpread1.Visible = False
                FpSpread2.Visible = True
                chkCursor.Text = "１観点内で折り返す"

                FpSpread2_Sheet1.AlternatingRows(1).BackColor = CS.clsCst.Color_Alternate

                '観点情報作成
                MakeupKantenInfo()

            End If

            ' i is reused by both per-column border loops below.
            Dim i As Integer
            ' Rows and columns are sized from the child list and the freshly built _ColList, e.g.
            ' 30 children in unit mode gives 5 + 30 = 35 rows and 2 + _ColList.Count columns.
            Dim _jidoCnt As Integer = C_CL.L_JD_BASE.LIST.Count
            _FpSpread.ActiveSheet.RowCount = _HeaderRows + _jidoCnt
            _FpSpread.ActiveSheet.ColumnCount = _HeaderCols + _ColList.Count

            '幅設定
            If _ColList.Count > 0 Then


                ' Every column after the two fixed header columns gets one width: 25 on the unit
                ' sheet, 30 on the viewpoint sheet.
                If rdbTangen.Checked Then
                    FpSpread1_Sheet1.Columns(_HeaderCols, FpSpread1_Sheet1.ColumnCount - 1).Width = 25
                Else
                    FpSpread2_Sheet1.Columns(_HeaderCols, FpSpread2_Sheet1.ColumnCount - 1).Width = 30
                End If

            End If

            ' Both cell setup calls are skipped when their side is empty, so an empty class or
            ' empty column list still yields a drawable sheet.
            If _jidoCnt > 0 Then JidoCellSetInfo()

            ' HeaderCellSetInfo only runs when at least one score column exists.
            If _ColList.Count > 0 Then HeaderCellSetInfo()

            '最後に背景色/文字色を変更する
            '見出し部分の色をクリアする
            _FpSpread.ActiveSheet.Cells(0, 0, _HeaderRows - 1, _FpSpread.ActiveSheet.ColumnCount - 1).BackColor = CLR_Header
            ' These outline the data block: one line along the first data row, one along the
            ' roll-number column and one along the name column from the top row down.
            If _jidoCnt > 0 Then

                ' First of three outlines around the child block.
                _FpSpread.CustomCellSetLineOnly(_HeaderRows, COL_MeiboNo, _HeaderRows, _FpSpread.ActiveSheet.Columns.Count - 1, Color.Black, 1, False, True, False, False)
                _FpSpread.CustomCellSetLineOnly(_HeaderRows, COL_MeiboNo, _FpSpread.ActiveSheet.RowCount - 1, COL_MeiboNo, Color.Black, 1, True, False, False, False)
                _FpSpread.CustomCellSetLineOnly(0, COL_JidoNm, _FpSpread.ActiveSheet.RowCount - 1, COL_JidoNm, Color.Black, 1, False, False, True, False)

            End If


            ' Lines here mark the boundary between the fixed columns and the score columns.
            If _ColList.Count > 0 Then
                _FpSpread.CustomCellSetLineOnly(_HeaderRows, _HeaderCols, _FpSpread.ActiveSheet.RowCount - 1, _HeaderCols, Color.Black, 1, True, False, False, False)

                ' In unit mode, each of the five header rows gets horizontal lines across the
                ' score columns, and the loop then draws vertical lines for every score column
                ' over the same header band.
                If rdbTangen.Checked Then
                    FpSpread1.CustomCellSetLineOnly(ROW_TangenNm1, _HeaderCols, ROW_TangenNm1, FpSpread1_Sheet1.Columns.Count - 1, Color.Black, 1, False, True, False, True)
                    FpSpread1.CustomCellSetLineOnly(ROW_TangenHaiten1, _HeaderCols, ROW_TangenHaiten1, FpSpread1_Sheet1.Columns.Count - 1, Color.Black, 1, False, True, False, True)
                    FpSpread1.CustomCellSetLineOnly(ROW_KantenNm1, _HeaderCols, ROW_KantenNm1, FpSpread1_Sheet1.Columns.Count - 1, Color.Black, 1, False, True, False, True)
                    FpSpread1.CustomCellSetLineOnly(ROW_Haiten1, _HeaderCols, ROW_Haiten1, FpSpread1_Sheet1.Columns.Count - 1, Color.Black, 1, False, True, False, True)
                    FpSpread1.CustomCellSetLineOnly(ROW_ClassAvg1, _HeaderCols, ROW_ClassAvg1, FpSpread1_Sheet1.Columns.Count - 1, Color.Black, 1, False, True, False, True)

                    For i = _HeaderCols To FpSpread1_Sheet1.ColumnCount - 1
                        FpSpread1.CustomCellSetLineOnly(ROW_TangenNm1, i, ROW_ClassAvg1, i, Color.Black, 1, True, False, True, False)
                    Next i
                Else
                    ' Viewpoint mode does the same over its four header rows, bounded by
                    ' ROW_KantenNm2 and ROW_ClassAvg2.
                    FpSpread2.CustomCellSetLineOnly(ROW_KantenNm2, _HeaderCols, ROW_KantenNm2, FpSpread2_Sheet1.Columns.Count - 1, Color.Black, 1, False, True, False, True)
                    FpSpread2.CustomCellSetLineOnly(ROW_TangenNm2, _HeaderCols, ROW_TangenNm2, FpSpread2_Sheet1.Columns.Count - 1, Color.Black, 1, False, True, False, True)
                    FpSpread2.CustomCellSetLineOnly(ROW_Haiten2, _HeaderCols, ROW_Haiten2, FpSpread2_Sheet1.Columns.Count - 1, Color.Black, 1, False, True, False, True)
                    FpSpread2.CustomCellSetLineOnly(ROW_ClassAvg2, _HeaderCols, ROW_ClassAvg2, FpSpread2_Sheet1.Columns.Count - 1, Color.Black, 1, False, True, False, True)
                    For i = _HeaderCols To FpSpread2_Sheet1.ColumnCount - 1
                        FpSpread2.CustomCellSetLineOnly(ROW_KantenNm2, i, ROW_ClassAvg2, i, Color.Black, 1, True, False, True, False)
                    Next i
                End If
            End If

            ' Child rows must be written before SetTokutenToSpread, which recovers each child from
            ' the roll-number cell's Tag.
            SetJidoToSpread()


            ' j tracks the screen column and starts just after the fixed columns, so the nth
            ' ColInfo (0-based) lands in column _HeaderCols + n.
            Dim j As Integer = _HeaderCols
            For Each col As ColInfo In _ColList
                If rdbTangen.Checked Then
                    ' Every unit-mode column shows its unit name; the merge further down makes it
                    ' read as one heading per unit.
                    FpSpread1_Sheet1.Cells(ROW_TangenNm1, j).Value = col.TC_TANGEN.TangenNm

                    Select Case col.ColType

                        Case ColInfo.Enum列種類.単元観点

                            ' Viewpoint columns show the unit's base total in the unit row and the
                            ' viewpoint's own points in the points row.
                            FpSpread1_Sheet1.Cells(ROW_TangenHaiten1, j).Value = col.TC_TANGEN.BaseHaitenGoukei
                            ' The viewpoint name is looked up in the shared master by subject and
                            ' viewpoint code rather than read from the column.
                            FpSpread1_Sheet1.Cells(ROW_KantenNm1, j).Value = DBGlobal.G_SY.L_SY_KANTEN.FindData(G_SubjectCd, col.TC_KANTEN.KantenCd).KantenNm
                            FpSpread1_Sheet1.Cells(ROW_Haiten1, j).Value = col.TC_KANTEN.Haiten

                        Case ColInfo.Enum列種類.態度

                            FpSpread1_Sheet1.Cells(ROW_TangenHaiten1, j).Value = String.Empty
                            FpSpread1_Sheet1.Cells(ROW_KantenNm1, j).Value = "態度"
                            FpSpread1_Sheet1.Cells(ROW_Haiten1, j).Value = String.Empty

                        Case ColInfo.Enum列種類.合計

                            FpSpread1_Sheet1.Cells(ROW_KantenNm1, j).Value = "合計"
                            FpSpread1_Sheet1.Cells(ROW_KantenNm1, j).ForeColor = CLR_Goukei
                            ' The total column repeats the unit's base total as its points value.
                            FpSpread1_Sheet1.Cells(ROW_Haiten1, j).Value = col.TC_TANGEN.BaseHaitenGoukei

                        Case ColInfo.Enum列種類.到達率

                            FpSpread1_Sheet1.Cells(ROW_KantenNm1, j).Value = "到達率"

                        Case ColInfo.Enum列種類.評価

                            FpSpread1_Sheet1.Cells(ROW_KantenNm1, j).Value = "評価"

                    End Select

                    ' RightLine is set by MakeupTangenInfo on the last column of each unit, so
                    ' this draws the unit separator down the data rows.
                    If col.RightLine Then
                        FpSpread1.CustomCellSetLineOnly(_HeaderRows, j, FpSpread1_Sheet1.RowCount - 1, j, Color.Black, 1, False, False, True, False)
                    End If

                Else
                    ' In viewpoint mode the viewpoint name sits in the top header row and the unit
                    ' name below it.
                    Select Case col.ColType

                        Case ColInfo.Enum列種類.単元観点

                            FpSpread2_Sheet1.Cells(ROW_KantenNm2, j).Value = col.SY_KANTEN.KantenNm
                            FpSpread2_Sheet1.Cells(ROW_TangenNm2, j).Value = col.TC_TANGEN.TangenNm
                            FpSpread2_Sheet1.Cells(ROW_Haiten2, j).Value = col.TC_KANTEN.Haiten

                        Case ColInfo.Enum列種類.態度

                            FpSpread2_Sheet1.Cells(ROW_KantenNm2, j).Value = "態度"
                            FpSpread2_Sheet1.Cells(ROW_TangenNm2, j).Value = col.TC_TANGEN.TangenNm
                            FpSpread2_Sheet1.Cells(ROW_Haiten2, j).Value = String.Empty

                        Case ColInfo.Enum列種類.合計

                            FpSpread2_Sheet1.Cells(ROW_TangenNm2, j).Value = "合計"
                            FpSpread2_Sheet1.Cells(ROW_TangenNm2, j).ForeColor = CLR_Goukei
                            ' The total column's points come from HaitenKantenTotal for that
                            ' viewpoint code in the current term and subject.
                            FpSpread2_Sheet1.Cells(ROW_Haiten2, j).Value = C_TCN.L_TC_KANTEN.HaitenKantenTotal(C_TCN, G_Gaki, G_SubjectCd, col.SY_KANTEN.KantenCd)

                        Case ColInfo.Enum列種類.到達率

                            FpSpread2_Sheet1.Cells(ROW_TangenNm2, j).Value = "到達率"

                        Case ColInfo.Enum列種類.評価

                            FpSpread2_Sheet1.Cells(ROW_TangenNm2, j).Value = "評価"
                            ' In viewpoint mode the rating column, not RightLine, draws the
                            ' separator after each group.
                            FpSpread2.CustomCellSetLineOnly(_HeaderRows, j, FpSpread2_Sheet1.RowCount - 1, j, Color.Black, 1, False, False, True, False)

                    End Select
                End If

                ' Each ColInfo is stored on header row 2 of its column, so a screen column can be
                ' mapped back to its ColInfo.
                _FpSpread.ActiveSheet.Cells(2, j).Tag = col

                ' Only the first column of a group has Break set, so the heading cell there is
                ' widened by ColSpan to cover the whole group.
                If col.Break Then
                    '結合
                    If rdbTangen.Checked Then
                        _FpSpread.ActiveSheet.Cells(ROW_TangenNm1, j).ColumnSpan = col.ColSpan
                        _FpSpread.ActiveSheet.Cells(ROW_TangenHaiten1, j).ColumnSpan = col.ColSpan
                    Else
                        _FpSpread.ActiveSheet.Cells(ROW_KantenNm2, j).ColumnSpan = col.ColSpan
                    End If
                End If

                ' ColIndex is assigned here and nowhere before, so SetTokutenToSpread and the
                ' coloring below depend on this loop having run.
                col.ColIndex = j

                ' Columns of a unit whose Status is 1 get CLR_Syosetsu over all data rows, except
                ' the attitude column; the Nothing check covers columns built without a unit.
                If Not col.TC_TANGEN Is Nothing AndAlso col.TC_TANGEN.Status = 1 AndAlso col.ColType <> Enum列種類.態度 Then
                    _FpSpread.ActiveSheet.Cells(_HeaderRows, col.ColIndex, _FpSpread.ActiveSheet.RowCount - 1, col.ColIndex).BackColor = CLR_Syosetsu
                End If

                j += 1
            Next col

            ' After the loop this closes the right edge of the last column in viewpoint mode.
            If rdbKanten.Checked Then

                '-1しないとエラーになります。
                FpSpread2.CustomCellSetLineOnly(_HeaderRows, FpSpread2_Sheet1.ColumnCount - 1, FpSpread2_Sheet1.RowCount - 1, FpSpread2_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, True, False)
            End If

            ' These steps run only after the grid, Tags and ColIndex values are all in place.
            SetTokutenToSpread()

            CopyTestData()

            _TangenKanten.SelectList()

            SetGoukei()

            SetClassAvg()

            SetTangenWordWrapColumn()

            ' Called only after every background color above has been applied.
            _FpSpread.CustomSaveBackColorAll()

            _FpSpread.CustomSetLeftTopCell(True)

            ' When a tenkey dialog exists, it is pointed at the visible sheet and switched to unit
            ' or viewpoint mode to match the layout just built.
            If Not _ComTenkey Is Nothing Then
                If rdbTangen.Checked Then
                    SetTenkeyTangenInfo()
                    _ComTenkey.OyaFpSpread1 = FpSpread1
                    _ComTenkey.テンキー種別 = ComDialog.ComTenkey.Enumテンキー種別.単元
                Else
                    SetTenkeyKantenInfo()
                    _ComTenkey.OyaFpSpread1 = FpSpread2
                    _ComTenkey.テンキー種別 = ComDialog.ComTenkey.Enumテンキー種別.観点
                End If
                _ComTenkey.RefreshEx()
            End If


            '単元ボタン選択時のみ使用可能にする
            If rdbTangen.Checked Then
                ' ComHimaSubPanel3 is usable only in the unit layout.
                ComHimaSubPanel3.Enabled = True
            Else
                ComHimaSubPanel3.Enabled = False
            End If

        Finally
            ' Runs whether or not the rebuild succeeded.
            _LoadFlag = False
        End Try

        '国語の場合のみ使用可能にする
        If G_SubjectCd = CS.clsCst.教科コード.国語.ToNo Then
            If _ColList.Count > 0 Then
                chkGengo.Enabled = True
            Else
                chkGengo.Enabled = False
            End If
            pnlGengo.Visible = True
        Else
            pnlGengo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Writes one row per child, starting at _HeaderRows, in the order of C_CL.L_JD_BASE.LIST.
    ''' </summary>
    Private Sub SetJidoToSpread()

        ' RowIndex maps list position i to sheet row _HeaderRows + i.
        Dim RowIndex As Integer
        For i As Integer = 0 To C_CL.L_JD_BASE.LIST.Count - 1

            Dim Jido As ComClass.JD_BASE = C_CL.L_JD_BASE.LIST(i)

            RowIndex = _HeaderRows + i

            ' The JD_BASE object in this Tag is what SetTokutenToSpread later casts back with
            ' DirectCast.
            _FpSpread.ActiveSheet.Cells(RowIndex, COL_MeiboNo).Value = Jido.MeiboNo
            _FpSpread.ActiveSheet.Cells(RowIndex, COL_JidoNm).Value = Jido.Name
            'Tagに児童情報インスタンスを格納
            _FpSpread.ActiveSheet.Cells(RowIndex, COL_MeiboNo).Tag = Jido

            '点のある子どもなら色を塗る
            If Jido.TenFlg = 1 Then _FpSpread.ActiveSheet.Rows(RowIndex).BackColor = CLR_TenFlg
            '5行ごとに太線
            If i = 0 Then
                ' The first child row gets a line above it.
                _FpSpread.CustomCellSetLineOnly(RowIndex, COL_MeiboNo, RowIndex, _FpSpread.ActiveSheet.Columns.Count - 1, Color.Black, 1, False, True, False, False)
            End If
            ' i Mod 5 = 4 hits the 5th, 10th, ... child, and the last child is added so the block
            ' always closes; 23 children draw lines at i = 4, 9, 14, 19 and 22.
            If (i Mod 5) = 4 OrElse i = C_CL.L_JD_BASE.LIST.Count - 1 Then
                _FpSpread.CustomCellSetLineOnly(RowIndex, COL_MeiboNo, RowIndex, _FpSpread.ActiveSheet.Columns.Count - 1, Color.Black, 1, False, False, False, True)
            End If
        Next i

    End Sub

    ''' <summary>
    '''テストデータを取得し、スプレッドに点数を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTokutenToSpread()

        ' Walks every data row and fills each score column from the in-memory records, storing the
        ' record in the cell's Tag.
        Dim i As Integer

        For i = _HeaderRows To _FpSpread.ActiveSheet.RowCount - 1

            ' Relies on SetJidoToSpread having put a JD_BASE in every data row's roll-number Tag;
            ' a row without one fails this cast.
            Dim Jido As ComClass.JD_BASE = DirectCast(_FpSpread.ActiveSheet.Cells(i, COL_MeiboNo).Tag, ComClass.JD_BASE)
            ' Only viewpoint and attitude columns receive values here; total, achievement and
            ' rating columns get only color setup.
            For Each col As ColInfo In _ColList

                Select Case col.ColType

                    Case ColInfo.Enum列種類.単元観点
                        Dim testData As ComClass.JD_TEST              'テスト成績データ
                        Dim anyKekka As Boolean    '欠席の観点がある

                        ' anyKekka is reset per cell and set if any non-deleted record of this
                        ' child for the same unit and status has Ketsu = 1.
                        anyKekka = False
                        '欠単元施策対応
                        For Each test As ComClass.JD_TEST In C_CL.L_JD_TEST.FindList(G_Gaki, Jido.JidoId, G_SubjectCd, col.TC_TANGEN.TangenCd, col.TC_TANGEN.Status)
                            ' Records with DelFlg = 1 are ignored in the absence scan.
                            If test.DelFlg <> 1 Then
                                If test.Ketsu = 1 Then
                                    anyKekka = True
                                End If
                            End If
                        Next test

                        ' The record for this exact viewpoint is looked up by term, child,
                        ' subject, unit, status, entry order and viewpoint code.
                        testData = C_CL.L_JD_TEST.FindData(G_Gaki, Jido.JidoId, G_SubjectCd, col.TC_TANGEN.TangenCd, col.TC_TANGEN.Status, col.TC_KANTEN.Nyujun, col.TC_KANTEN.KantenCd)
                        '対象データがひとつもなかった場合( 削除されているのでデータがなくても動作できるように )
                        If String.IsNullOrEmpty(testData.JidoId) = True Then
                            testData.DelFlg = 1
                            testData.Tokuten = 0
                        End If

                        ' Key fields are always overwritten from the column and child, so even a
                        ' placeholder record becomes fully keyed before SetData stores it.
                        testData.JidoId = Jido.JidoId
                        testData.Gaki = G_Gaki
                        testData.SubjectCd = G_SubjectCd
                        testData.TangenCd = col.TC_TANGEN.TangenCd
                        testData.Nyujun = col.TC_KANTEN.Nyujun
                        testData.PKantenCd = col.TC_KANTEN.PKantenCd
                        testData.CKantenCd = col.TC_KANTEN.CKantenCd

                        ' Syosetsu mirrors the unit's Status: 1 when Status is 1, otherwise 0.
                        If col.TC_TANGEN.Status = 1 Then
                            testData.Syosetsu = 1
                        Else
                            testData.Syosetsu = 0
                        End If

                        ' SetData writes the keyed record back into C_CL.L_JD_TEST before anything
                        ' is displayed.
                        C_CL.L_JD_TEST.SetData(testData)

                        '欠席の観点はデータがあっても「欠」と表示する
                        If Not anyKekka Then
                            ' JidoId was just filled from the child, so DelFlg decides here;
                            ' placeholder and deleted records leave the cell untouched.
                            If String.IsNullOrEmpty(testData.JidoId) = False AndAlso testData.DelFlg <> 1 Then
                                ' A stored score of -1 shows as blank, and any other value shows
                                ' as is, including 0.
                                If testData.Tokuten <> -1 Then
                                    _FpSpread.ActiveSheet.Cells(i, col.ColIndex).Value = testData.Tokuten
                                Else
                                    _FpSpread.ActiveSheet.Cells(i, col.ColIndex).Value = String.Empty
                                End If
                            End If
                        Else
                            ' An absence anywhere in the unit overrides this viewpoint's own
                            ' score, e.g. a stored 8 still shows "欠".
                            _FpSpread.ActiveSheet.Cells(i, col.ColIndex).Value = "欠"
                        End If

                        ' The record goes into the cell Tag even when the cell shows "欠" or
                        ' nothing.
                        _FpSpread.ActiveSheet.Cells(i, col.ColIndex).Tag = testData

                        '２進数ビット状態により色を設定する
                        TokutenCellSetInfo(_FpSpread, i, col)

                    Case ColInfo.Enum列種類.態度

                        Dim hojoData As ComClass.JD_TOKUTEN_HOJO

                        ' The attitude record is found by term, child, subject, unit and the
                        ' auxiliary item's RenNo, then rekeyed with the current teacher and stored
                        ' back with SetData.
                        hojoData = C_CL.L_JD_TOKUTEN_HOJO.FindData(G_Gaki, Jido.JidoId, G_SubjectCd, col.TC_TANGEN.TangenCd, col.TC_HOJOBO.RenNo)
                        hojoData.TeacherId = G_TeacherId
                        hojoData.JidoId = Jido.JidoId
                        hojoData.Gaki = G_Gaki
                        hojoData.SubjectCd = G_SubjectCd
                        hojoData.TangenCd = col.TC_TANGEN.TangenCd
                        hojoData.PKantenCd = col.TC_HOJOBO.PKantenCd
                        hojoData.CKantenCd = col.TC_HOJOBO.CKantenCd
                        hojoData.RenNo = col.TC_HOJOBO.RenNo
                        C_CL.L_JD_TOKUTEN_HOJO.SetData(hojoData)

                        ' The cell shows the record's Hyoka directly; SetHyokaColor then colors it
                        ' by position.
                        _FpSpread.ActiveSheet.Cells(i, col.ColIndex).Value = hojoData.Hyoka

                        _FpSpread.ActiveSheet.Cells(i, col.ColIndex).Tag = hojoData

                        TokutenCellSetInfo(_FpSpread, i, col)

                        SetHyokaColor(i, col.ColIndex)


                    Case ColInfo.Enum列種類.合計
                        ' Only the foreground color is set for totals; no value is written here.
                        _FpSpread.ActiveSheet.Cells(i, col.ColIndex).ForeColor = CLR_Goukei
                        TokutenCellSetInfo(_FpSpread, i, col)

                    Case ColInfo.Enum列種類.到達率
                        TokutenCellSetInfo(_FpSpread, i, col)

                    Case ColInfo.Enum列種類.評価
                        TokutenCellSetInfo(_FpSpread, i, col)
                        SetHyokaColor(i, col.ColIndex)

                End Select
            Next col

        Next i

    End Sub

    ''' <summary>
    ''' 単元情報作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakeupTangenInfo()

        '単元情報作成
        _TangenList.Clear()

        ' Builds _TangenList from the units PickupTangen returns for the current term and subject,
        ' then derives _ColList from it.
        For Each tangen As ComTeacher.TC_TANGEN In C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)

            Dim tangenInfo As TangenInfoEx

            ' Units with no viewpoints for this term and subject are skipped and produce no
            ' columns.
            If C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, tangen.TangenCd).Count <> 0 Then    '観点の無い単元を削除
                ' FindUseTest supplies the auxiliary record; when it yields Nothing, no attitude
                ' column is built for the unit.
                Dim tangenHojo As ComTeacher.TC_TANGEN_HOJO = C_TCN.L_TC_TANGEN_HOJO.FindUseTest(G_SubjectCd, tangen.TangenCd)

                tangenInfo = New TangenInfoEx(tangen, tangenHojo)

                ' tangenInfo is added before its viewpoints; they are attached afterwards through
                ' the same reference.
                _TangenList.Add(tangenInfo)

                '単元内観点情報
                Dim kantens As New List(Of ComTeacher.TC_KANTEN)
                For Each kanten As ComTeacher.TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, tangen.TangenCd)
                    ' For the Japanese subject the checkbox picks one of two viewpoint sets:
                    ' checked drops C_知技知技, unchecked drops C_知技漢字 and C_知技言葉.
                    If G_SubjectCd.ToString = CS.clsCst.教科コード.国語.ToID Then
                        If chkGengo.Checked Then
                            If kanten.KantenCd = CS.clsCst.C_知技知技 Then
                                Continue For
                            End If
                        Else
                            If kanten.KantenCd = CS.clsCst.C_知技漢字 OrElse kanten.KantenCd = CS.clsCst.C_知技言葉 Then
                                Continue For
                            End If
                        End If
                    End If

                    kantens.Add(kanten)
                Next kanten

                ' rdbOrder1 sorts viewpoints by entry order, otherwise by viewpoint code.
                If rdbOrder1.Checked Then
                    kantens.Sort(AddressOf KantenSortNyujun)
                Else
                    kantens.Sort(AddressOf KantenSortKantenCd)
                End If

                For Each kanten As ComTeacher.TC_KANTEN In kantens
                    tangenInfo.TC_KANTEN.Add(kanten)
                Next kanten

            End If

        Next tangen

        'メイン列情報作成
        _ColList.Clear()

        ' Break is True only for the first viewpoint column of each unit, which ProcSearch uses as
        ' the point where the merged heading starts.
        Dim Break As Boolean
        For Each tg As TangenInfoEx In _TangenList
            Break = True
            ' startIndex is this unit's first position in _ColList and is shared by all its
            ' columns; if earlier units made 12 columns it is 12, on-screen column 14.
            Dim startIndex As Integer = _ColList.Count

            '単元内観点列
            For Each kanten As ComTeacher.TC_KANTEN In tg.TC_KANTEN
                Dim kantenCol As ColInfo = New ColInfo

                kantenCol.TC_TANGEN = tg.TC_TANGEN
                kantenCol.TC_KANTEN = kanten
                kantenCol.SY_KANTEN = DBGlobal.G_SY.L_SY_KANTEN.FindData(G_SubjectCd, kantenCol.TC_KANTEN.KantenCd)
                kantenCol.ColType = ColInfo.Enum列種類.単元観点
                kantenCol.Break = Break
                ' Every column of a unit carries tg.ColCount as ColSpan, but only the Break column
                ' uses it for merging.
                kantenCol.ColSpan = tg.ColCount
                kantenCol.StartIndex = startIndex
                _ColList.Add(kantenCol)
                Break = False
            Next kanten

            '合計列
            Dim colinfoGoukei As ColInfo = New ColInfo

            colinfoGoukei.TC_TANGEN = tg.TC_TANGEN
            colinfoGoukei.ColType = ColInfo.Enum列種類.合計
            colinfoGoukei.ColSpan = tg.ColCount
            colinfoGoukei.StartIndex = startIndex
            _ColList.Add(colinfoGoukei)

            '到達率列
            Dim colinfoTotal As ColInfo = New ColInfo

            colinfoTotal.TC_TANGEN = tg.TC_TANGEN
            colinfoTotal.ColType = ColInfo.Enum列種類.到達率
            colinfoTotal.ColSpan = tg.ColCount
            colinfoTotal.StartIndex = startIndex
            _ColList.Add(colinfoTotal)

            '評価列
            Dim colinfoHyoka As ColInfo = New ColInfo

            colinfoHyoka.TC_TANGEN = tg.TC_TANGEN
            colinfoHyoka.ColType = ColInfo.Enum列種類.評価
            colinfoHyoka.ColSpan = tg.ColCount
            colinfoHyoka.StartIndex = startIndex
            _ColList.Add(colinfoHyoka)

            '態度の評価列
            If Not tg.TC_HOJOBO Is Nothing Then
                Dim colinfoHojoHyoka As ColInfo = New ColInfo

                colinfoHojoHyoka.TC_TANGEN = tg.TC_TANGEN
                colinfoHojoHyoka.TC_HOJOBO = tg.TC_HOJOBO
                colinfoHojoHyoka.ColType = ColInfo.Enum列種類.態度
                colinfoHojoHyoka.ColSpan = tg.ColCount
                colinfoHojoHyoka.StartIndex = startIndex
                colinfoHojoHyoka.RightLine = True
                _ColList.Add(colinfoHojoHyoka)

            Else
                colinfoHyoka.RightLine = True

            End If

        Next tg

    End Sub

End Class
