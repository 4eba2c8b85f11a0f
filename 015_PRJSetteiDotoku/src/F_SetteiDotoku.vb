' Edits a teacher's Dotoku setup for the year in G_Nen: the adopted Dotoku entry and term system,
' plus a grid of teaching materials grouped by term. Each material row has a viewpoint, a content
' item, one aim per kanten and an overall aim. ResetSpread projects the C_TCN lists into FpSpread1
' by storing the entity objects in cell Tags, and the cell handlers write edits back into those
' same objects. ProcExecute validates every row, renumbers, gives new self-made materials a code
' and writes all lists in one G_DB transaction. Most actions that rebuild the grid or open another
' form save through ProcExecute first and redraw with ProcSearch afterwards. Fixed master lists
' are loaded once in ModuleInitialize from a separate database.
Imports ComTangen
Imports ComTeacher
Imports TaldeLix
Imports ComShare
Imports ComShare.CS.clsCst
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal
Imports ComSpread

''' <summary>
''' Row state lives in cell Tags rather than in separate arrays. Any code that inserts, removes or
''' swaps rows must carry the COL_Horyu, COL_Gaki and aim-column Tags along together and then call
''' SetGakiRow or SetDataRow to reset the COL_Kyozai marker. Otherwise ProcExecute saves the wrong
''' term or aim for a material.
''' </summary>
Public Class F_SetteiDotoku
    Inherits ComControl.ComHimaFormC

#Region "クラス化するリスト"
    ''' <summary>
    ''' Read-only master lists from the fixed database, filled once in ModuleInitialize and used for
    ''' combo contents, default kanten, default aims and checkpoints. Every method that reads them
    ''' relies on ModuleInitialize having run first.
    ''' </summary>
    Private L_FX_DOTOKU As LIST_FX_DOTOKU = Nothing
    Private L_FX_DOTOKU_KOUSEI As LIST_FX_DOTOKU_KOUSEI = Nothing
    Private L_FX_DOTOKU_SHITEN As LIST_FX_DOTOKU_SHITEN = Nothing
    Private L_FX_DOTOKU_NAIYO As LIST_FX_DOTOKU_NAIYO = Nothing
    Private L_FX_DOTOKU_KANTEN As LIST_FX_DOTOKU_KANTEN = Nothing
    Private L_FX_DOTOKU_KANTEN_NERAI As LIST_FX_DOTOKU_KANTEN_NERAI = Nothing
    Private L_FX_DOTOKU_CHECKPOINT As LIST_FX_DOTOKU_CHECKPOINT = Nothing
#End Region

#Region "スプレッド列・行定数"
    ''' <summary>
    ''' Rows 0 and 1 are header rows, and data and separator rows start at row 2. Several loops and
    ''' checks below hard-code that start as the literal 2 instead of using this constant.
    ''' </summary>
    Private Const FIXED_ROWS As Integer = 2
    Private Const FIXED_COLS As Integer = 3
#End Region

#Region "列・行定数"
    ''' <summary>
    ''' Clipboard for the copy and paste menu items. tsmTCopy_Click stores references to the row's
    ''' material and aim objects, and tsmTCopyInsert_Click reads their fields only when pasting, so
    ''' edits made to the source row in between are included in the paste.
    ''' </summary>
    Private _CopyKyozai As TC_DOTOKU_TANGEN = Nothing
    Private _CopyNerai As List(Of TC_DOTOKU_KANTEN_NERAI) = Nothing
#End Region

#Region "フラグ値状態リスト"
    Dim _RightRow As Integer = -1
    Dim _RightCol As Integer = 0

    Private ReadOnly MAX_TANGEN_NUM_2 As Integer = 75
    Private ReadOnly MAX_TANGEN_NUM_3 As Integer = 50
    Private ReadOnly ROW_COUNT As Integer = 153

    Private ReadOnly ROW_Title1 As Integer = 0
    Private ReadOnly ROW_Title2 As Integer = 1

#End Region

    Private Const FIXED_KANTEN_CNT As Integer = 3
    '道徳自作識別ID
    Private Const DOTOKU_JISAKU As String = "99"

#Region "列定数"
    ''' <summary>
    ''' Columns 0 to 4 are fixed; aim columns follow from COL_Naiyo + 1, one per kanten in
    ''' C_TCN.L_TC_DOTOKU_KANTEN.LIST, and the last column holds the overall aim. Tags carry row
    ''' state: COL_Horyu holds the term number (4 for rows after the last separator), COL_Gaki holds
    ''' the TC_DOTOKU_TANGEN or Nothing, COL_Kyozai holds 0 on separator rows and 1 on data rows,
    ''' and each aim column holds its TC_DOTOKU_KANTEN_NERAI.
    ''' </summary>
    Private Const COL_Horyu As Integer = 0
    Private Const COL_Gaki As Integer = 1
    Private Const COL_Kyozai As Integer = 2
    Private Const COL_Shiten As Integer = 3
    Private Const COL_Naiyo As Integer = 4

    Private ReadOnly POS_KantenNm As Integer = 0
    Private ReadOnly POS_Haiten As Integer = 1
    Private ReadOnly POS_HyokaA As Integer = 2
    Private ReadOnly POS_HyokaB As Integer = 3
#End Region

#Region "色指定"
    Private ReadOnly CLR_Head As System.Drawing.Color = System.Drawing.Color.Thistle               'ヘッダーの背景色
    ''' <summary>
    ''' GetGakiColor maps terms 1 to 3 to these three colors and every other term value, including
    ''' 4, to CLR_Other.
    ''' </summary>
    Private ReadOnly CLR_Gaki1 As System.Drawing.Color = System.Drawing.Color.Pink                  '１学期行の背景色
    Private ReadOnly CLR_Gaki2 As System.Drawing.Color = System.Drawing.Color.PeachPuff             '２学期行の背景色
    Private ReadOnly CLR_Gaki3 As System.Drawing.Color = System.Drawing.Color.DarkSeaGreen           '３学期行の背景色
    Private ReadOnly CLR_Other As System.Drawing.Color = System.Drawing.Color.Thistle               '総合行の背景色
    Private ReadOnly CLR_IchiritsuFlg As System.Drawing.Color = System.Drawing.Color.Lavender       '一律使用フラグ行の背景色
    Private ReadOnly CLR_JisakuFlg As System.Drawing.Color = System.Drawing.Color.PaleTurquoise      '自作使用フラグ行の背景色
    Private ReadOnly CLR_OmomiRitsu As System.Drawing.Color = System.Drawing.Color.Blue             '重みつき均等配点色
#End Region

#Region "イベント"
#Region "コンボチェックインデックスあり"
    ''' <summary>
    ''' Selecting a Dotoku entry rebuilds the term-system choices it supports. A cleared selection
    ''' (index -1) leaves cmbGakisei untouched, so callers that clear the combo must refill the term
    ''' combo themselves.
    ''' </summary>
    Private Sub cmbMakerCd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMakerCd.SelectedIndexChanged
        If cmbMakerCd.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' This handler is not gated by _LoadFlag, so programmatic selections in ProcSearch and in
        ' the revert branch also refill cmbGakisei before those callers look for the term entry.
        SetGakiseiCombo()
    End Sub

    ''' <summary>
    ''' Changing the term system replaces all materials with the defaults for the chosen Dotoku
    ''' entry and term system, after confirmation when materials already exist. The database work
    ''' runs in one transaction on G_DB while CL_DB reads the fixed defaults, and the grid is
    ''' redrawn afterwards.
    ''' </summary>
    Private Sub cmbGakisei_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGakisei.SelectedIndexChanged
        ' _LoadFlag is raised while ProcSearch or the revert branch below set the combos in code,
        ' so those selections do not start a rebuild.
        If _LoadFlag Then
            Exit Sub
        End If

        If cmbGakisei.SelectedIndex = -1 Then
            Exit Sub
        End If

        Dim strDotokuCd As String = L_FX_DOTOKU.GetDotokuCd(G_Nen, cmbMakerCd.Text)
        ' The DirectCast relies on SetGakiseiCombo adding only GakiseiData items to cmbGakisei.
        Dim intGakisei As Integer = DirectCast(cmbGakisei.SelectedItem, GakiseiData).Gakisei

        Dim blnData As Boolean = False

        ' Any existing material triggers the yes/no prompt; with an empty material list the
        ' rebuild runs without asking.
        If C_TCN.L_TC_DOTOKU_TANGEN.LIST.Count > 0 Then
            blnData = True
        End If

        If blnData Then
            ' On No, the combos are put back to the stored adoption record. Setting
            ' cmbMakerCd.Text can raise cmbMakerCd_SelectedIndexChanged, which refills cmbGakisei
            ' before the loop below picks the matching entry.
            If ComShare.MS.clsMsg.ShowMessage(Me, 433) = Windows.Forms.DialogResult.No Then
                _LoadFlag = True
                Dim saiyoInfo As TC_DOTOKU_SAIYO = C_TCN.L_TC_DOTOKU_SAIYO.FindData
                cmbMakerCd.Text = L_FX_DOTOKU.GetDotokuNm(saiyoInfo.MakerCd)
                ' The entry whose term system matches the stored adoption is selected; the
                ' textbook may offer only one of the two systems.
                Dim intSaiyoGakisei As Integer = If(saiyoInfo.GakiSei = 3, 3, 2)
                For i As Integer = 0 To cmbGakisei.Items.Count - 1
                    If DirectCast(cmbGakisei.Items(i), GakiseiData).Gakisei = intSaiyoGakisei Then
                        cmbGakisei.SelectedIndex = i
                    End If
                Next
                _LoadFlag = False
                Exit Sub
            Else
                ' On Yes, pending grid edits are saved first, and a failed validation aborts the
                ' rebuild.
                If Not ProcExecute() Then
                    Exit Sub
                End If
            End If
        End If

        ' CheckJisaku is sampled before and after the rebuild. The kanten reset further down is
        ' skipped only when both samples are True.
        Dim blnDataJisaku As Boolean = C_TCN.L_TC_DOTOKU_TANGEN.CheckJisaku

        Dim CL_DB As ComLib.DB.clsDB = New ComLib.DB.clsDB

        Try

            G_DB.Connect()
            G_DB.BeginTransaction()
            ' CL_DB reads the fixed master tables that SetDefaultData copies defaults from. It is
            ' a separate connection and takes no part in the G_DB transaction.
            CL_DB.Connect(Path.P_FixPass, False)

            '★道徳採用
            Dim saiyoInfo As TC_DOTOKU_SAIYO = C_TCN.L_TC_DOTOKU_SAIYO.FindData
            ' The stored adoption record is overwritten in place with the new Dotoku code, maker
            ' code and term system, then written.
            saiyoInfo.TeacherId = clsGlobal.G_TeacherId
            saiyoInfo.Nen = clsGlobal.G_Nen
            saiyoInfo.DotokuCd = strDotokuCd
            saiyoInfo.MakerCd = L_FX_DOTOKU.GetMakerCd(cmbMakerCd.Text)
            saiyoInfo.GakiSei = intGakisei

            C_TCN.L_TC_DOTOKU_SAIYO.SetData(saiyoInfo)
            C_TCN.L_TC_DOTOKU_SAIYO.updateM_DOTOKU_SAIYO()

            '★道徳単元（既存情報を削除）
            C_TCN.L_TC_DOTOKU_TANGEN.SetAllDeleteFlag(9)
            ' Existing materials are flagged with SetAllDeleteFlag(9) and written before
            ' SetDefaultData adds the default materials for the chosen Dotoku code and term
            ' system, which are then written as well.
            C_TCN.L_TC_DOTOKU_TANGEN.updateM_DOTOKU_TANGEN(G_DB)

            '教材と単元の紐付けデータ
            C_TCN.L_TC_DOTOKU_TANGEN.SetDefaultData(CL_DB, strDotokuCd, intGakisei, 9)
            C_TCN.L_TC_DOTOKU_TANGEN.updateM_DOTOKU_TANGEN(G_DB)

            ' Checkpoints are seeded from the fixed master only when the teacher has none, so
            ' switching term systems keeps checkpoints that are already present.
            If C_TCN.L_TC_DOTOKU_CHECKPOINT.LIST.Count = 0 Then
                For Each rec In L_FX_DOTOKU_CHECKPOINT.LIST
                    C_TCN.L_TC_DOTOKU_CHECKPOINT.SetDefaltData(rec.RenNo, rec.CPNm, rec.KeitouNo)
                Next
                C_TCN.L_TC_DOTOKU_CHECKPOINT.updateM_DOTOKU_CHECKPOINT(G_DB)
            End If

            Dim blnDataJisaku2 As Boolean = C_TCN.L_TC_DOTOKU_TANGEN.CheckJisaku

            '★基本観点,基本観点ねらい（自作教材を使用している場合は削除しない）
            If Not blnDataJisaku OrElse Not blnDataJisaku2 Then
                ' Kanten are reset to the fixed defaults and every aim is flagged for deletion.
                ' The aims are regenerated by the loop below in either case.
                C_TCN.L_TC_DOTOKU_KANTEN.SetAllDeleteFlag()
                C_TCN.L_TC_DOTOKU_KANTEN.updateM_DOTOKU_KANTEN(G_DB)

                C_TCN.L_TC_DOTOKU_KANTEN.SetDefaltData(L_FX_DOTOKU_KANTEN)
                C_TCN.L_TC_DOTOKU_KANTEN.updateM_DOTOKU_KANTEN(G_DB)

                C_TCN.L_TC_DOTOKU_KANTEN_NERAI.SetAllDeleteFlag()
                C_TCN.L_TC_DOTOKU_KANTEN_NERAI.updateM_DOTOKU_KANTEN_NERAI(G_DB)
            End If

            '教材別ねらい
            For Each tangen In C_TCN.L_TC_DOTOKU_TANGEN.LIST
                ' One aim record is added per material and kanten with AddFlg = 1; 3 materials and
                ' 3 kanten give 9 records. Text comes from the fixed aim table keyed by Dotoku
                ' code, material code and kanten RenNo. When CheckJisaku was True after the
                ' rebuild, the text is the kanten name instead.
                For Each kanten In C_TCN.L_TC_DOTOKU_KANTEN.LIST
                    Dim nerai As New TC_DOTOKU_KANTEN_NERAI

                    nerai.TeacherId = clsGlobal.G_TeacherId
                    nerai.Nen = clsGlobal.G_Nen
                    nerai.DotokuCd = strDotokuCd
                    nerai.KyozaiCd = tangen.KyozaiCd
                    nerai.AddFlg = 1
                    nerai.RenNo = kanten.RenNo
                    If Not blnDataJisaku2 Then
                        Dim entity As FX_DOTOKU_KANTEN_NERAI = L_FX_DOTOKU_KANTEN_NERAI.FindData(strDotokuCd, tangen.KyozaiCd, kanten.RenNo)
                        nerai.Nerai = entity.Nerai
                    Else
                        nerai.Nerai = kanten.KantenNm               '自作教材の場合コピーする
                    End If
                    C_TCN.L_TC_DOTOKU_KANTEN_NERAI.SetData(nerai)
                Next
            Next
            C_TCN.L_TC_DOTOKU_KANTEN_NERAI.updateM_DOTOKU_KANTEN_NERAI(G_DB)
            ' All writes above commit together. Any exception rolls everything back and is
            ' rethrown, and both connections are closed in Finally.
            G_DB.Commit()
        Catch ex As Exception
            G_DB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
            CL_DB.DisConnect(True)
        End Try

        ' The combos and grid are rebuilt from the updated lists.
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.初期化)

    End Sub


#End Region

    ''' <summary>
    ''' Moves the selected material one row up or down. A swap with another data row exchanges only
    ''' the material and aim Tags, so each row keeps its term. Crossing a term separator moves the
    ''' separator instead and changes the material's term. The new term reaches
    ''' TC_DOTOKU_TANGEN.Gaki only when ProcExecute copies it from the COL_Horyu Tag.
    ''' </summary>
    Private Sub btnUpDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click, btnDown.Click

        '移動元行番号
        Dim intFromRow As Integer = FpSpread1.GetSelectRow
        '移動先行番号
        Dim intToRow As Integer

        '学期行が選択されている場合には処理終了
        If FpSpread1_Sheet1.Cells(intFromRow, COL_Kyozai).Tag = 0 Then
            ' Separator rows are identified by Tag 0 in COL_Kyozai and cannot be moved.
            Exit Sub
        End If

        ' Up stops at row 2, the first row below the headers, and Down stops at the last row. In
        ' both cases focus returns to the grid and nothing changes.
        If sender Is btnUp Then
            '上ボタン押下時の処理
            If intFromRow <= 2 Then
                FpSpread1.Focus()
                Exit Sub
            End If
            intToRow = intFromRow - 1
        Else
            '下ボタン押下時の処理
            If intFromRow >= FpSpread1_Sheet1.RowCount - 1 Then
                FpSpread1.Focus()
                Exit Sub
            End If
            intToRow = intFromRow + 1
        End If

        ' Every Tag is captured before any cell is rewritten, because the swap below overwrites
        ' them in place.
        Dim tangenFrom As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(intFromRow, COL_Gaki).Tag      '単元格納変数
        Dim tangenTo As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(intToRow, COL_Gaki).Tag           '単元格納変数

        Dim kantenFrom As New List(Of TC_DOTOKU_KANTEN_NERAI)
        Dim kantenTo As New List(Of TC_DOTOKU_KANTEN_NERAI)

        Dim gakiFrom As Integer = FpSpread1_Sheet1.Cells(intFromRow, COL_Horyu).Tag      '移動元学期
        Dim gakiTo As Integer = FpSpread1_Sheet1.Cells(intToRow, COL_Horyu).Tag          '移動先学期
        ' gakiTop keeps the material's original term, while gakiFrom becomes its term after the
        ' move.
        Dim gakiTop As Integer = gakiFrom

        '既存基本観点ねらい情報を格納
        For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
            kantenFrom.Add(FpSpread1_Sheet1.Cells(intFromRow, COL_Naiyo + i + 1).Tag)
            kantenTo.Add(FpSpread1_Sheet1.Cells(intToRow, COL_Naiyo + i + 1).Tag)
        Next

        ' The target row is a separator, so the material and the separator trade places.
        If FpSpread1_Sheet1.Cells(intToRow, COL_Kyozai).Tag = 0 Then
            If sender Is btnUp Then                      '上ボタンの処理
                ' Moving up past the separator of term gakiTo puts the material at the end of that
                ' term's block.
                gakiFrom = gakiTo
            Else                                        '下ボタンの処理
                ' Moving down past a separator puts the material into the next block. In the
                ' three-term system 1 becomes 2, 3 becomes 4, and 2 becomes 3 only when the
                ' adopted term system is 3, otherwise 4. In the two-term system 2 becomes 4 and
                ' any other term becomes term + 1. When gakiTo is already 4, gakiFrom keeps its
                ' value.
                If gakiTo <> 4 Then
                    If G_TC.D_TC_INFO.Gakisei.ToString() = ComShare.CS.InputCharTypeExtend.ToID(学期制.三学期制) Then
                        If gakiTo = 3 Then
                            gakiFrom = 4
                        ElseIf gakiTo = 2 Then
                            Dim doSaiyo As TC_DOTOKU_SAIYO = C_TCN.L_TC_DOTOKU_SAIYO.FindData
                            If doSaiyo.GakiSei = 3 Then
                                gakiFrom = 3
                            Else
                                gakiFrom = 4
                            End If
                        Else
                            gakiFrom = 2
                        End If
                    Else
                        If gakiTo = 2 Then
                            gakiFrom = 4
                        Else
                            gakiFrom = gakiTo + 1
                        End If
                    End If
                End If
            End If

            ' A material that leaves term 4 for another term has HoryuFlg 1 cleared, and
            ' SetDataRow below then shows its hold checkbox unchecked.
            If gakiTop = 4 Then
                If gakiFrom <> 4 Then
                    If tangenFrom IsNot Nothing AndAlso tangenFrom.HoryuFlg = 1 Then
                        tangenFrom.HoryuFlg = 0
                    End If
                End If
            End If

            ' The rows exchange roles: the from-row becomes the separator for gakiTo, and the
            ' to-row receives the material with its new term.
            FpSpread1_Sheet1.Cells(intFromRow, COL_Horyu).Tag = gakiTo
            FpSpread1_Sheet1.Cells(intToRow, COL_Horyu).Tag = gakiFrom

            FpSpread1_Sheet1.Cells(intFromRow, COL_Gaki).Tag = Nothing
            FpSpread1_Sheet1.Cells(intToRow, COL_Gaki).Tag = tangenFrom

            For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
                FpSpread1_Sheet1.Cells(intFromRow, COL_Naiyo + i + 1).Tag = Nothing
                FpSpread1_Sheet1.Cells(intToRow, COL_Naiyo + i + 1).Tag = kantenFrom(i)
            Next

            ' SetGakiRow and SetDataRow reformat the cells and reset the COL_Kyozai marker to 0
            ' and 1 respectively.
            SetGakiRow(intFromRow, gakiTo)
            SetDataRow(intToRow)
        Else
            ' Both rows are data rows, so only the material and aim objects are exchanged; the
            ' COL_Horyu term Tags stay with their rows.
            FpSpread1_Sheet1.Cells(intFromRow, COL_Gaki).Tag = tangenTo
            FpSpread1_Sheet1.Cells(intToRow, COL_Gaki).Tag = tangenFrom

            For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
                FpSpread1_Sheet1.Cells(intFromRow, COL_Naiyo + i + 1).Tag = kantenTo(i)
                FpSpread1_Sheet1.Cells(intToRow, COL_Naiyo + i + 1).Tag = kantenFrom(i)
            Next
            SetDataRow(intFromRow)
            SetDataRow(intToRow)
        End If

        ' The selection follows the moved material, undo/redo history is cleared after the Tag
        ' rewrite, and the target row is scrolled into view.
        SelectRow(intToRow, FpSpread1_Sheet1.ActiveColumnIndex)
        AllClearUndoRedo()
        FpSpread1.ShowRow(0, intToRow, CType(3, FarPoint.Win.Spread.VerticalPosition))
        FpSpread1.Focus()

    End Sub

    ''' <summary>
    ''' Resets the material order. Pending edits are saved before the prompt, then ResetSortNo runs
    ''' on C_TCN's material list and ProcSearch redraws the grid from it.
    ''' </summary>
    Private Sub btnOrderBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderBack.Click
        ' With only the two header rows there is nothing to reorder.
        If FpSpread1_Sheet1.RowCount <= 2 Then
            Exit Sub
        End If
        If Not ProcExecute() Then
            Exit Sub
        End If
        '教材順を初期値に戻します。よろしいですか？
        If ComShare.MS.clsMsg.ShowMessage(Me, 439) = Windows.Forms.DialogResult.No Then
            FpSpread1.Focus()
            Exit Sub
        End If
        AllClearUndoRedo()
        C_TCN.L_TC_DOTOKU_TANGEN.ResetSortNo()
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.初期化)
    End Sub

    ''' <summary>
    ''' Removes the materials returned by PickupByGaki(9), every adoption record, the kanten and the
    ''' aims, then clears the Dotoku selection. The prompt comes before the save here, so answering
    ''' No leaves pending edits unsaved by this handler.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        If FpSpread1_Sheet1.RowCount <= 2 Then
            Exit Sub
        End If

        '現在、登録されている教材を削除します。よろしいですか？
        If ComShare.MS.clsMsg.ShowMessage(Me, 448) = Windows.Forms.DialogResult.No Then
            FpSpread1.Focus()
            Exit Sub
        End If

        If Not ProcExecute() Then
            Exit Sub
        End If

        AllClearUndoRedo()

        Try
            G_DB.Connect()
            G_DB.BeginTransaction()

            'データの削除
            For Each rec In C_TCN.L_TC_DOTOKU_TANGEN.PickupByGaki(9)
                ' Records are only flagged here; the update calls below write the flagged records
                ' inside the transaction.
                rec.DelFlg = 1
            Next
            For Each rec In C_TCN.L_TC_DOTOKU_SAIYO.FindList
                rec.DelFlg = 1
            Next
            C_TCN.L_TC_DOTOKU_TANGEN.updateM_DOTOKU_TANGEN(G_DB)
            C_TCN.L_TC_DOTOKU_SAIYO.updateM_DOTOKU_SAIYO()

            C_TCN.L_TC_DOTOKU_KANTEN.SetAllDeleteFlag()
            C_TCN.L_TC_DOTOKU_KANTEN_NERAI.SetAllDeleteFlag()
            C_TCN.L_TC_DOTOKU_KANTEN.updateM_DOTOKU_KANTEN(G_DB)
            C_TCN.L_TC_DOTOKU_KANTEN_NERAI.updateM_DOTOKU_KANTEN_NERAI(G_DB)

            G_DB.Commit()
        Catch ex As Exception
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try

        ' Clearing cmbMakerCd does not refill the term combo, because
        ' cmbMakerCd_SelectedIndexChanged exits on index -1. SetGakiseiCombo is therefore called
        ' explicitly.
        cmbMakerCd.SelectedIndex = -1
        SetGakiseiCombo()
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.初期化)

    End Sub

    ''' <summary>
    ''' Saves the grid, then opens the kanten editor on the same C_TCN data. The grid is redrawn
    ''' only when the dialog returns OK.
    ''' </summary>
    Private Sub btnKanten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKanten.Click
        If Not ProcExecute() Then
            Exit Sub
        End If

        Using frmchild As New F_KantenInput
            frmchild.C_TCN = Me.C_TCN
            If frmchild.ShowDialog = Windows.Forms.DialogResult.OK Then
                ProcSearch(ComControl.ComHimaFormB.画面表示理由.初期化)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Same save-then-dialog pattern for F_SetteiHozon, which also receives C_CL.
    ''' </summary>
    Private Sub btnFncRW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFncRW.Click
        If Not ProcExecute() Then
            Exit Sub
        End If

        Using frmchild As New F_SetteiHozon
            frmchild.C_TCN = Me.C_TCN
            frmchild.C_CL = Me.C_CL
            If frmchild.ShowDialog = Windows.Forms.DialogResult.OK Then
                ProcSearch(ComControl.ComHimaFormB.画面表示理由.初期化)
            End If
        End Using
    End Sub

#Region " 画面閉じる "
    ''' <summary>
    ''' Closing runs the full validate-and-save, and a validation failure returns False to the base
    ''' form.
    ''' </summary>
    Protected Overrides Function OnCloseButton() As Boolean
        Return ProcExecute()

    End Function
#End Region
#End Region

#Region "private"
    ''' <summary>
    ''' Mirrors the hold checkbox into HoryuFlg of the active row's material. ProcExecute reads the
    ''' checkbox again on save, so both paths agree.
    ''' </summary>
    Private Sub FpSpread1_CustomCellCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.CustomCellCheckedChanged
        Dim intRow As Integer = FpSpread1_Sheet1.ActiveRowIndex
        Dim intCol As Integer = FpSpread1_Sheet1.ActiveColumnIndex
        Dim cxtangen As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag
        If CType(FpSpread1_Sheet1.Cells(intRow, intCol).Value, Boolean) Then
            cxtangen.HoryuFlg = 1
        Else
            cxtangen.HoryuFlg = 0
        End If
    End Sub

    ''' <summary>
    ''' Gives the in-cell editor the grid's context menu, so right-click still works while a cell is
    ''' being edited.
    ''' </summary>
    Private Sub FpSpread_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.EditModeOn
        FpSpread1.EditingControl.ContextMenuStrip = ContextMenuStrip1
    End Sub

    ''' <summary>
    ''' When a cell loses focus, its typed text is pushed into the row's objects. A data row without
    ''' a material gets a new self-made one (JisakuFlg = 1, HoryuFlg = 1, term from the COL_Horyu
    ''' Tag) as soon as any text is entered. All of that row's aim cells then receive objects as
    ''' well.
    ''' </summary>
    Private Sub FpSpread1_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles FpSpread1.LeaveCell

        '処理対象のCell行を取得
        Dim intRow As Integer = e.Row
        Dim intCol As Integer = e.Column

        Dim tangen As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag

        ' Leaving an empty cell on a row without a material creates nothing, so blank rows stay
        ' blank and IsEmptyLine keeps treating them as empty.
        If tangen Is Nothing Then
            If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intRow, intCol).Text) Then
                Exit Sub
            End If
            Dim saiyoInfo As TC_DOTOKU_SAIYO = C_TCN.L_TC_DOTOKU_SAIYO.FindData
            tangen = New TC_DOTOKU_TANGEN
            tangen.DotokuCd = saiyoInfo.DotokuCd
            tangen.TeacherId = clsGlobal.G_TeacherId
            tangen.Gaki = FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Tag
            tangen.HoryuFlg = 1
            tangen.JisakuFlg = 1

            FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag = tangen             ' 教材を作成する
        End If

        ' Missing aim objects are created for every kanten. Cells other than the one just left are
        ' filled with the kanten name, while the edited cell keeps its typed text for the Select
        ' below. KyozaiCd stays empty until ProcExecute assigns a code.
        If Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intRow, intCol).Text) Then
            For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
                ' 教材のセルから教材別ねらいを取得
                Dim nerai As TC_DOTOKU_KANTEN_NERAI = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Tag
                If nerai Is Nothing Then
                    ' ねらいがnullなら新規作成
                    Dim saiyoInfo As TC_DOTOKU_SAIYO = C_TCN.L_TC_DOTOKU_SAIYO.FindData
                    nerai = New TC_DOTOKU_KANTEN_NERAI
                    nerai.TeacherId = clsGlobal.G_TeacherId
                    nerai.Nen = clsGlobal.G_Nen
                    nerai.DotokuCd = saiyoInfo.DotokuCd
                    nerai.KyozaiCd = String.Empty
                    nerai.RenNo = C_TCN.L_TC_DOTOKU_KANTEN.LIST(i).RenNo
                    FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Tag = nerai             'ねらいを作成する
                    If (COL_Naiyo + i + 1) <> intCol Then
                        '現在の列でない場合、基本観点名でセルの値を作成する
                        nerai.Nerai = C_TCN.L_TC_DOTOKU_KANTEN.LIST(i).KantenNm
                        FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Value = nerai.Nerai
                    End If
                End If
            Next

        End If

        ' COL_Kyozai sets the name, the last column sets the overall aim, and the columns from
        ' COL_Naiyo + 1 to ColumnCount - 2 set the matching aim. With 3 kanten there are 9
        ' columns: column 8 is the overall aim and 5 to 7 are aims. Viewpoint and content are
        ' handled by FpSpread1_CustomCellSelectedIndexChanged instead.
        Select Case intCol
            Case COL_Kyozai
                tangen.KyozaiNm = CType(FpSpread1_Sheet1.Cells(intRow, intCol).Value, String)
            Case FpSpread1_Sheet1.ColumnCount - 1
                tangen.Nerai = CType(FpSpread1_Sheet1.Cells(intRow, intCol).Value, String)
            Case COL_Naiyo + 1 To FpSpread1_Sheet1.ColumnCount - 2
                Dim nerai As TC_DOTOKU_KANTEN_NERAI = FpSpread1_Sheet1.Cells(intRow, intCol).Tag
                If Not nerai Is Nothing Then
                    nerai.Nerai = CType(FpSpread1_Sheet1.Cells(intRow, intCol).Value, String)
                End If
        End Select

        'データ行背景色復元処理
        SetDataRowBackColor(intRow)

    End Sub

    ''' <summary>
    ''' Does the same write-back as FpSpread1_LeaveCell, but for the active cell when the grid
    ''' validates; CellClick and the insert commands force this through DoValidatingEvent.
    ''' </summary>
    Private Sub FpSpread1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FpSpread1.Validating

        '処理対象のCell行・列を取得
        Dim intRow As Integer = FpSpread1_Sheet1.ActiveRowIndex
        Dim intCol As Integer = FpSpread1_Sheet1.ActiveColumnIndex

        Dim tangen As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag

        '学期行では教材を作成しない
        If FpSpread1_Sheet1.Cells(intRow, COL_Kyozai).Tag = 0 Then
            ' Separator rows never hold a material, so nothing is created or written for them.
            Exit Sub
        End If

        ' Unlike LeaveCell, validating any cell of a data row without a material creates one even
        ' when the cell is empty, leaving a material whose fields are all blank.
        If tangen Is Nothing Then
            Dim saiyoInfo As TC_DOTOKU_SAIYO = C_TCN.L_TC_DOTOKU_SAIYO.FindData
            tangen = New TC_DOTOKU_TANGEN
            tangen.DotokuCd = saiyoInfo.DotokuCd
            tangen.TeacherId = clsGlobal.G_TeacherId
            tangen.Gaki = FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Tag
            tangen.HoryuFlg = 1
            tangen.JisakuFlg = 1

            FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag = tangen             ' 教材を作成する
        End If

        If Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intRow, intCol).Text) Then
            For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
                ' 教材のセルから教材別ねらいを取得
                Dim nerai As TC_DOTOKU_KANTEN_NERAI = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Tag
                If nerai Is Nothing Then
                    ' ねらいがnullなら新規作成
                    Dim saiyoInfo As TC_DOTOKU_SAIYO = C_TCN.L_TC_DOTOKU_SAIYO.FindData
                    nerai = New TC_DOTOKU_KANTEN_NERAI
                    nerai.TeacherId = clsGlobal.G_TeacherId
                    nerai.Nen = clsGlobal.G_Nen
                    nerai.DotokuCd = saiyoInfo.DotokuCd
                    nerai.KyozaiCd = String.Empty
                    nerai.RenNo = C_TCN.L_TC_DOTOKU_KANTEN.LIST(i).RenNo
                    FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Tag = nerai             'ねらいを作成する
                    If (COL_Naiyo + i + 1) <> intCol Then
                        '現在の列でない場合、基本観点名でセルの値を作成する
                        nerai.Nerai = C_TCN.L_TC_DOTOKU_KANTEN.LIST(i).KantenNm
                        FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Value = nerai.Nerai
                    End If
                End If
            Next

        End If

        Select Case intCol
            Case COL_Kyozai
                tangen.KyozaiNm = CType(FpSpread1_Sheet1.Cells(intRow, intCol).Value, String)

            Case FpSpread1_Sheet1.ColumnCount - 1
                tangen.Nerai = CType(FpSpread1_Sheet1.Cells(intRow, intCol).Value, String)

            Case COL_Naiyo + 1 To FpSpread1_Sheet1.ColumnCount - 2
                Dim nerai As TC_DOTOKU_KANTEN_NERAI = FpSpread1_Sheet1.Cells(intRow, intCol).Tag
                If Not nerai Is Nothing Then
                    nerai.Nerai = CType(FpSpread1_Sheet1.Cells(intRow, intCol).Value, String)
                End If
        End Select

        'データ行背景色復元処理
        SetDataRowBackColor(intRow)

    End Sub

    ''' <summary>
    ''' Header clicks are ignored. Every other click first flushes a pending edit, then sets the
    ''' selection mode: a right click selects the whole row for the context menu, a locked cell
    ''' selects the whole row unless the material is self-made, and an editable cell activates in
    ''' Normal mode.
    ''' </summary>
    Private Sub FpSpread1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FpSpread1.CellClick

        If e.Row <= ROW_Title2 Then
            Exit Sub
        End If

        ' Pending edits are pushed into the row objects through the validating path before the
        ' active cell moves.
        FpSpread1.DoValidatingEvent()

        Dim kyozai As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(e.Row, COL_Gaki).Tag

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            FpSpread1.CustomResetBackColor(FpSpread1_Sheet1.ActiveCell)
            FpSpread1_Sheet1.SetActiveCell(e.Row, e.Column)
            FpSpread1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
            FpSpread1_Sheet1.AddSelection(e.Row, 0, e.Row, FpSpread1_Sheet1.ColumnCount - 1)
            Exit Sub
        End If

        ' Self-made rows keep single-cell activation even on locked cells; all other locked rows
        ' behave like a row selection.
        If FpSpread1_Sheet1.Cells(e.Row, e.Column).Locked Then
            If kyozai IsNot Nothing AndAlso kyozai.JisakuFlg = 1 Then
                FpSpread1.CustomResetBackColor(FpSpread1_Sheet1.ActiveCell)
                FpSpread1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
                FpSpread1_Sheet1.SetActiveCell(e.Row, e.Column)
            Else
                FpSpread1.CustomResetBackColor(FpSpread1_Sheet1.ActiveCell)
                FpSpread1_Sheet1.SetActiveCell(e.Row, e.Column)
                FpSpread1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
                FpSpread1_Sheet1.AddSelection(e.Row, 0, e.Row, FpSpread1_Sheet1.ColumnCount - 1)
            End If
        Else
            FpSpread1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
        End If

    End Sub

    ''' <summary>
    ''' Handles combo changes. A viewpoint change on a row without a material first creates a
    ''' self-made material whose aims are preset to the kanten names. It then refills the content
    ''' combo for the chosen viewpoint and copies both codes and texts into the material. A content
    ''' change only copies the content code and text.
    ''' </summary>
    Private Sub FpSpread1_CustomCellSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.CustomCellSelectedIndexChanged

        Dim intRow As Integer = FpSpread1_Sheet1.ActiveRowIndex

        If FpSpread1_Sheet1.ActiveColumnIndex = COL_Shiten Then
            Dim cell As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, COL_Gaki).Tag
            If cell Is Nothing Then
                ' Choosing the blank viewpoint (-1) on a row without a material creates nothing.
                If FpSpread1_Sheet1.Cells(intRow, COL_Shiten).Value.ToString() = "-1" Then
                    Exit Sub
                End If
                Dim saiyoInfo As TC_DOTOKU_SAIYO = C_TCN.L_TC_DOTOKU_SAIYO.FindData
                cell = New TC_DOTOKU_TANGEN
                cell.DotokuCd = saiyoInfo.DotokuCd
                cell.TeacherId = clsGlobal.G_TeacherId
                cell.Gaki = FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Tag
                cell.HoryuFlg = 1
                cell.JisakuFlg = 1

                FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag = cell             ' 教材を作成する

                For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
                    Dim nerai As New TC_DOTOKU_KANTEN_NERAI
                    nerai.TeacherId = clsGlobal.G_TeacherId
                    nerai.Nen = clsGlobal.G_Nen
                    nerai.DotokuCd = saiyoInfo.DotokuCd
                    nerai.KyozaiCd = String.Empty
                    nerai.RenNo = C_TCN.L_TC_DOTOKU_KANTEN.LIST(i).RenNo
                    nerai.Nerai = C_TCN.L_TC_DOTOKU_KANTEN.LIST(i).KantenNm
                    FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Tag = nerai
                    FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Value = nerai.Nerai
                Next
            End If

            ' For a blank viewpoint, the content combo shrinks to the single blank item with value
            ' -1, which ProcExecute rejects for self-made rows outside term 4.
            If FpSpread1_Sheet1.Cells(intRow, COL_Shiten).Value = -1 Then

                Dim itemData As New List(Of String)
                Dim items As New List(Of String)
                itemData.Add("-1")
                items.Add(String.Empty)

                Dim cellItem As FarPoint.Win.Spread.CellType.ComboBoxCellType = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, COL_Naiyo).CellType
                '内容
                cellItem.Items = items.ToArray
                cellItem.ItemData = itemData.ToArray
                FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, COL_Naiyo).Value = -1
            Else
                ' For a real viewpoint, the content list comes from the fixed master for the
                ' material's Dotoku code and this viewpoint. Its first item data entry is
                ' selected, so the content always belongs to the viewpoint after a change.
                Dim shitenCd As Integer = CType(FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, COL_Shiten).Value, Integer)

                Dim convert2List_naiyoItemData As List(Of String) = Nothing
                Dim convert2List_naiyoItems As List(Of String) = Nothing

                '視点選択にリンクする内容項目コンボボックスの情報を取得する
                L_FX_DOTOKU_NAIYO.GetComboBoxList(cell.DotokuCd, shitenCd, convert2List_naiyoItemData, convert2List_naiyoItems)

                Dim cellItem As FarPoint.Win.Spread.CellType.ComboBoxCellType = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, COL_Naiyo).CellType
                '内容
                cellItem.Items = convert2List_naiyoItems.ToArray
                cellItem.ItemData = convert2List_naiyoItemData.ToArray
                '内容の先頭を選択状態にする
                FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, COL_Naiyo).Value = convert2List_naiyoItemData(0)

            End If
            ' Codes and display texts are copied only after the content combo has been refilled,
            ' so NaiyoCd reflects the newly selected first entry.
            cell.ShitenCd = FpSpread1_Sheet1.Cells(intRow, COL_Shiten).Value
            cell.ShitenNm = FpSpread1_Sheet1.Cells(intRow, COL_Shiten).Text
            cell.NaiyoCd = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo).Value
            cell.NaiyoNm = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo).Text
            'データ行背景色復元処理
            SetDataRowBackColor(intRow)
            Exit Sub
        End If

        ' The other combo that SetDataRow sets up is the content combo; its change is copied only
        ' into an existing material.
        Dim tangen As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, COL_Gaki).Tag
        If tangen Is Nothing Then
            Exit Sub
        End If

        tangen.NaiyoCd = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo).Value
        tangen.NaiyoNm = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo).Text

    End Sub
#End Region

    ''' <summary>
    ''' Cancels the menu when no row is selected. The item captioned 自作教材の削除 is enabled only for
    ''' rows whose material has JisakuFlg 1. The item is found by its caption text, so the caption
    ''' here and in the designer must match.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        Dim intRow As Integer = FpSpread1.GetSelectRow
        If intRow = -1 Then
            '選択行なし
            e.Cancel = True
            Exit Sub
        End If

        Dim cell As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag
        Dim enbl As Boolean = True
        If cell Is Nothing OrElse cell.JisakuFlg <> 1 Then
            enbl = False
        End If

        For Each obj As Object In ContextMenuStrip1.Items
            '自作教材の削除
            If TypeOf obj Is ToolStripMenuItem AndAlso obj.Text = "自作教材の削除" Then
                obj.Enabled = enbl
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copying requires a material with a name. Otherwise message 53 is shown and the clipboard
    ''' fields keep their previous contents.
    ''' </summary>
    Private Sub tsmTCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTCopy.Click
        Dim intRow As Integer = FpSpread1.GetSelectRow

        Dim tangen As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag
        If tangen Is Nothing OrElse String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intRow, COL_Kyozai).Value) Then
            '教材名を設定して下さい。
            ComShare.MS.clsMsg.ShowMessage(Me, 53, "教材名")
            Exit Sub
        End If

        ' References are stored, not copies, so the paste reads the current field values of these
        ' objects.
        _CopyKyozai = tangen
        _CopyNerai = New List(Of TC_DOTOKU_KANTEN_NERAI)
        For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
            _CopyNerai.Add(FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Tag)
        Next

    End Sub

    ''' <summary>
    ''' Pastes a new self-made material above the selected row, with the copied name, viewpoint,
    ''' content and aims, in the selected row's term. The grid keeps its row count: at least one
    ''' empty trailing row must exist, and RemoveEmptyLine drops one after the insert.
    ''' </summary>
    Private Sub tsmTCopyInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTCopyInsert.Click

        If _CopyKyozai Is Nothing Then
            Exit Sub
        End If

        If CountEmptyLine() = 0 Then
            Exit Sub
        End If

        Dim intRow As Integer = FpSpread1.GetSelectRow
        Dim intGaki As Integer = FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Tag
        ' Rows.Add(intRow, 1) inserts at intRow, so the selected row moves down by one and the new
        ' row takes its index. The term is read before that shift happens.
        FpSpread1.DoValidatingEvent()
        FpSpread1.CustomResetBackColor(FpSpread1_Sheet1.Cells(intRow, FpSpread1_Sheet1.ActiveColumnIndex))

        ' KyozaiCd is left empty so ProcExecute treats the row as new and generates a code.
        ' HoryuFlg is not set here.
        Dim tangen As New TC_DOTOKU_TANGEN
        tangen.TeacherId = clsGlobal.G_TeacherId
        tangen.Nen = clsGlobal.G_Nen
        tangen.Gaki = intGaki
        tangen.DotokuCd = _CopyKyozai.DotokuCd
        tangen.KyozaiCd = String.Empty
        tangen.KyozaiNm = _CopyKyozai.KyozaiNm
        tangen.ShitenCd = _CopyKyozai.ShitenCd
        tangen.ShitenNm = _CopyKyozai.ShitenNm
        tangen.NaiyoCd = _CopyKyozai.NaiyoCd
        tangen.NaiyoNm = _CopyKyozai.NaiyoNm
        tangen.Nerai = _CopyKyozai.Nerai
        tangen.JisakuFlg = 1

        FpSpread1_Sheet1.Rows.Add(intRow, 1)
        FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Tag = intGaki
        FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag = tangen             ' 教材を作成する

        ' Aims are rebuilt in clipboard order, taking RenNo from the copied aims rather than from
        ' the current kanten list.
        For i As Integer = 0 To _CopyNerai.Count - 1
            Dim nerai As New TC_DOTOKU_KANTEN_NERAI
            nerai.TeacherId = clsGlobal.G_TeacherId
            nerai.Nen = clsGlobal.G_Nen
            nerai.DotokuCd = _CopyKyozai.DotokuCd
            nerai.KyozaiCd = String.Empty
            nerai.RenNo = _CopyNerai(i).RenNo
            nerai.Nerai = _CopyNerai(i).Nerai
            FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Tag = nerai
        Next

        SetDataRow(intRow)
        RemoveEmptyLine(intRow)
        ' Focus goes to column 2, the material name.
        FpSpread1.CustomSetActiveCell(intRow, 2, True)

    End Sub

    ''' <summary>
    ''' Inserts a blank self-made material above the selected row, with viewpoint and content set to
    ''' -1, an empty name and aims preset to each kanten name. The same row-count rule as the paste
    ''' applies, and undo/redo history is cleared first.
    ''' </summary>
    Private Sub tsmTInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTInsert.Click

        If CountEmptyLine() = 0 Then
            Exit Sub
        End If

        AllClearUndoRedo()

        Dim intRow As Integer = FpSpread1.GetSelectRow
        Dim intGaki As Integer = FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Tag
        FpSpread1.DoValidatingEvent()
        FpSpread1.CustomResetBackColor(FpSpread1_Sheet1.Cells(intRow, FpSpread1_Sheet1.ActiveColumnIndex))

        Dim saiyoInfo As TC_DOTOKU_SAIYO = C_TCN.L_TC_DOTOKU_SAIYO.FindData
        Dim tangen As New TC_DOTOKU_TANGEN

        tangen.TeacherId = clsGlobal.G_TeacherId
        tangen.Nen = clsGlobal.G_Nen
        tangen.Gaki = intGaki
        tangen.DotokuCd = saiyoInfo.DotokuCd
        tangen.KyozaiCd = String.Empty
        tangen.KyozaiNm = String.Empty
        tangen.ShitenCd = -1
        tangen.ShitenNm = String.Empty
        tangen.NaiyoCd = -1
        tangen.NaiyoNm = String.Empty
        tangen.Nerai = String.Empty
        tangen.JisakuFlg = 1

        FpSpread1_Sheet1.Rows.Add(intRow, 1)
        FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Tag = intGaki
        FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag = tangen             ' 教材を作成する

        For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
            Dim nerai As New TC_DOTOKU_KANTEN_NERAI
            nerai.TeacherId = clsGlobal.G_TeacherId
            nerai.Nen = clsGlobal.G_Nen
            nerai.DotokuCd = saiyoInfo.DotokuCd
            nerai.KyozaiCd = String.Empty
            nerai.RenNo = C_TCN.L_TC_DOTOKU_KANTEN.LIST(i).RenNo
            nerai.Nerai = C_TCN.L_TC_DOTOKU_KANTEN.LIST(i).KantenNm
            FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Tag = nerai
        Next

        SetDataRow(intRow)
        RemoveEmptyLine(intRow)
        FpSpread1.CustomSetActiveCell(intRow, 2, True)

    End Sub

    ''' <summary>
    ''' Removes the selected row after confirmation, using a placeholder label when the row has no
    ''' material name. The material and its aims are flagged DelFlg = 1 for the next save. A fresh
    ''' empty term-4 row is appended at the bottom so the row count stays the same.
    ''' </summary>
    Private Sub tsmTDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTDelete.Click

        Dim intRow As Integer = FpSpread1.GetSelectRow

        Dim tangen As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag
        Dim Pmsg As String = String.Empty
        If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intRow, COL_Kyozai).Text) Then
            Pmsg = "【--教材名未入力--】"
        Else
            Pmsg = "【" + FpSpread1_Sheet1.Cells(intRow, COL_Kyozai).Text + "】"
        End If

        '教材を削除します。よろしいですか？
        If ComShare.MS.clsMsg.ShowMessage(Me, 438, Pmsg) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        AllClearUndoRedo()
        tangen.DelFlg = 1
        For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
            Dim nerai As TC_DOTOKU_KANTEN_NERAI = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Tag
            If Not nerai Is Nothing Then
                nerai.DelFlg = 1
            End If
        Next
        FpSpread1_Sheet1.Rows.Remove(intRow, 1)
        FpSpread1_Sheet1.Rows.Add(FpSpread1_Sheet1.RowCount, 1)
        intRow = FpSpread1_Sheet1.RowCount - 1
        FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Tag = 4
        FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag = Nothing
        For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
            FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).Tag = Nothing
        Next
        SetDataRow(intRow)

    End Sub

    ''
    ' セルチェック
    '
    Private Function CheckFpSpread(ByVal intRow As Integer, ByVal intCol As Integer, _
                                   ByVal Validating As Boolean) As Boolean

        ' Always returns True for any row, column and Validating value.
        Return True

    End Function

    ''' <summary>
    ''' Returns False at the first failing rule, after showing that rule's message. Because
    ''' InputNeedFlg returns False, the required check never fires, and an empty name goes straight
    ''' to the character checks.
    ''' </summary>
    Private Function checkTangenNm(ByVal intRow As Integer, ByVal intCol As Integer, ByVal Validating As Boolean) As Boolean

        '入力必須チェック
        Dim strValue As String = FpSpread1_Sheet1.Cells(intRow, intCol).Text
        If InputNeedFlg(intRow, intCol) AndAlso String.IsNullOrEmpty(strValue) Then
            '単元名を入力して下さい。
            ComShare.MS.clsMsg.ShowMessage(Me, 0, "単元名")
            Return False
        End If

        'データタイプチェック
        If Not ComShare.clsUtil.CheckNotStringNoSlash(strValue) Then
            '単元名は半角カナ以外、カンマ、ダブルクオーテーション、空白以外を入力して下さい。
            ComShare.MS.clsMsg.ShowMessage(Me, 271)
            Return False
        End If

        '単元名前後１バイト空白チェック
        If Not ComShare.clsUtil.CheckFirstLastSingle(strValue) Then
            '単元名の最初と最後の文字にスペースを入れることは出来ません。
            ComShare.MS.clsMsg.ShowMessage(Me, 9, "単元名の最初と最後の文字に")
            Return False
        End If

        Return True

    End Function

#Region "初期化"
    ''' <summary>
    ''' Loads every fixed master list over one fixed-database connection and fills the Dotoku combo.
    ''' The connection is closed in Finally even if a list fails to load.
    ''' </summary>
    Protected Overrides Sub ModuleInitialize()

        ' CL_DB is declared As Object, so Connect and DisConnect are bound late.
        Dim CL_DB As Object = New ComLib.DB.clsDB
        Try
            CL_DB.Connect(Path.P_FixPass)

            L_FX_DOTOKU = New LIST_FX_DOTOKU(CL_DB)
            L_FX_DOTOKU_KOUSEI = New LIST_FX_DOTOKU_KOUSEI(CL_DB)
            L_FX_DOTOKU_SHITEN = New LIST_FX_DOTOKU_SHITEN(CL_DB)
            L_FX_DOTOKU_NAIYO = New LIST_FX_DOTOKU_NAIYO(CL_DB)
            L_FX_DOTOKU_KANTEN = New LIST_FX_DOTOKU_KANTEN(CL_DB)
            L_FX_DOTOKU_KANTEN_NERAI = New LIST_FX_DOTOKU_KANTEN_NERAI(CL_DB)
            L_FX_DOTOKU_CHECKPOINT = New LIST_FX_DOTOKU_CHECKPOINT(CL_DB)

            'メーカー
            SetDotokuCombo()

        Finally
            CL_DB.DisConnect()
        End Try

        ' The term-system combo starts empty and is filled by SetGakiseiCombo once a Dotoku entry
        ' is selected.
        cmbGakisei.Items.Clear()

        ' The grid uses the same menu strip that FpSpread_EditModeOn hands to in-cell editors.
        FpSpread1.ContextMenuStrip = ContextMenuStrip1

    End Sub

#End Region

#Region " 表示・保存処理 "
    ''' <summary>
    ''' Redraws from C_TCN. It selects the Dotoku entry and term system of the first adoption
    ''' record, or clears both, and shows btnKanten only when CheckJisaku is True. It then rebuilds
    ''' the grid and scrolls to the top-left. _LoadFlag is held for the whole call and reset in
    ''' Finally, so cmbGakisei_SelectedIndexChanged ignores these selections.
    ''' </summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)
        Try

            _LoadFlag = True

            Dim saiyoList As List(Of TC_DOTOKU_SAIYO) = C_TCN.L_TC_DOTOKU_SAIYO.FindList
            If saiyoList.Count > 0 Then
                ' Setting SelectedItem can fire cmbMakerCd_SelectedIndexChanged, which refills
                ' cmbGakisei before the loop looks for the term entry. Any stored GakiSei other
                ' than 3 selects the two-term entry.
                cmbMakerCd.SelectedItem = L_FX_DOTOKU.GetDotokuNm(saiyoList(0).MakerCd)
                Dim intSaiyoGakisei As Integer = If(saiyoList(0).GakiSei = 3, 3, 2)
                For i As Integer = 0 To cmbGakisei.Items.Count - 1
                    If DirectCast(cmbGakisei.Items(i), GakiseiData).Gakisei = intSaiyoGakisei Then
                        cmbGakisei.SelectedIndex = i
                    End If
                Next
            Else
                cmbMakerCd.SelectedIndex = -1
                cmbGakisei.SelectedIndex = -1
            End If

            If C_TCN.L_TC_DOTOKU_TANGEN.CheckJisaku Then
                btnKanten.Visible = True
            Else
                btnKanten.Visible = False
            End If

            ResetSpread()
            FpSpread1.CustomSaveBackColorAll()
            FpSpread1.CustomSetLeftTopCell(True)

        Finally
            _LoadFlag = False
        End Try

    End Sub

#Region "右クリックメニュー追加処理"
    ''' <summary>
    ''' Locked cells select the whole row in SingleSelect mode, as CellClick does. Editable cells
    ''' become the active cell in Normal mode.
    ''' </summary>
    Private Sub SelectRow(ByVal intRow As Integer, ByVal intCol As Integer)

        Dim Kyozai As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(intRow, 1).Tag
        If FpSpread1_Sheet1.Cells(intRow, intCol).Locked Then
            FpSpread1_Sheet1.SetActiveCell(intRow, intCol)
            FpSpread1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
            FpSpread1_Sheet1.AddSelection(intRow, 0, intRow, FpSpread1_Sheet1.ColumnCount - 1)
            FpSpread1.Focus()
        Else
            FpSpread1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
            FpSpread1.CustomSetActiveCell(intRow, intCol, True)
        End If

    End Sub

#End Region

#Region "保存処理"
    ''' <summary>
    ''' Validates and saves the grid. Pass one stops at the first bad row, focuses the offending
    ''' cell and returns False. Pass two copies grid values into the material and aim objects,
    ''' renumbers SortNo per term block and generates codes for new self-made materials. Every list
    ''' is then written in one G_DB transaction, and True is returned only after Commit.
    ''' </summary>
    Private Function ProcExecute() As Boolean

        '処理成功
        Dim blnRslt As Boolean = False

        Dim saiyoInfo As TC_DOTOKU_SAIYO = C_TCN.L_TC_DOTOKU_SAIYO.FindData

        '入力チェック
        For intRow As Integer = 2 To FpSpread1_Sheet1.RowCount - 1

            ' The column 0 Tag is the term. Empty term-4 rows and rows without a material, which
            ' includes every separator, are not checked.
            Dim intGaki As Integer = FpSpread1_Sheet1.Cells(intRow, 0).Tag

            '学期名未入力ならば処理スキップ
            If intGaki = 4 Then
                If IsEmptyLine(intRow) Then
                    Continue For
                End If
            End If

            Dim tangen As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(intRow, 1).Tag
            If tangen Is Nothing Then
                Continue For
            End If

            ' Every material needs a name in column 2, including materials in term 4.
            If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intRow, 2).Value) Then
                '教材名を入力して下さい。
                ComShare.MS.clsMsg.ShowMessage(Me, 149, "教材名")
                FpSpread1.CustomSetActiveCell(intRow, 2, True)
                FpSpread1.Focus()
                Return False
            End If

            '自作
            If intGaki <> 4 AndAlso tangen.JisakuFlg = 1 Then
                ' Self-made materials outside term 4 must have both a viewpoint and a content
                ' item; -1 is the blank combo entry.
                If FpSpread1_Sheet1.Cells(intRow, 3).Value = -1 Then
                    '視点を選択してください
                    ComShare.MS.clsMsg.ShowMessage(Me, 149, "視点")
                    FpSpread1.CustomSetActiveCell(intRow, 3, True)
                    FpSpread1.Focus()
                    Return False
                End If

                If FpSpread1_Sheet1.Cells(intRow, 4).Value = -1 Then
                    '内容を選択してください
                    ComShare.MS.clsMsg.ShowMessage(Me, 149, "内容")
                    FpSpread1.CustomSetActiveCell(intRow, 4, True)
                    FpSpread1.Focus()
                    Return False
                End If

            End If

            ' Names must be unique across the grid. Each row is compared with every row above it,
            ' so the later duplicate is the one focused. Separator rows hold empty text and cannot
            ' match a name that has already passed the required check.
            For Cnt As Integer = 2 To intRow - 1
                '当行と同じ教材はない
                If FpSpread1_Sheet1.Cells(intRow, 2).Value = FpSpread1_Sheet1.Cells(Cnt, 2).Value Then
                    '既に存在する{0}です。別の{0}を入力して下さい。
                    ComShare.MS.clsMsg.ShowMessage(Me, 116, "教材名")
                    FpSpread1.CustomSetActiveCell(intRow, 2, True)
                    FpSpread1.Focus()
                    Return False
                End If
            Next

        Next

        ' The print-default record keyed by Me.Name holds, in S01, a running counter for generated
        ' material codes. When the record has no TeacherId, it is created here and the counter
        ' starts at 0.
        Dim chk_DefaultData As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        Dim chk_JisakuCnt As Integer = 0

        If String.IsNullOrEmpty(chk_DefaultData.TeacherId) Then
            chk_DefaultData.TeacherId = G_TeacherId
            chk_DefaultData.Title = Me.Name
            G_TC.L_TC_PRINT_DEFAULT.SetData(chk_DefaultData)
        Else
            chk_JisakuCnt = CInt(chk_DefaultData.S01)
        End If

        '先頭行から最終行まで処理する
        Dim intNewSortNo As Integer = 1
        ' Second pass over the same rows, from top to bottom.
        For intRow As Integer = 2 To FpSpread1_Sheet1.RowCount - 1


            Dim CopyTangen As TC_DOTOKU_TANGEN
            CopyTangen = FpSpread1_Sheet1.Cells(intRow, 1).Tag

            ' A separator restarts numbering, so SortNo counts within each block. For example,
            ' rows T1 a, T1 b, separator, T2 c, separator, T4 d get 1, 2, 1, 1.
            If FpSpread1_Sheet1.Cells(intRow, 2).Tag = 0 Then
                intNewSortNo = 1                                            'SortNoの入れ替えは学期単位で実施
                Continue For
            Else
                ' Rows without a material are skipped. The hold flag and term below are taken from
                ' the grid, which is how moves made by btnUpDown_Click reach the material.
                If CopyTangen Is Nothing Then
                    Continue For
                End If

                '保留フラグ
                If CType(FpSpread1_Sheet1.Cells(intRow, 0).Value, Boolean) Then
                    CopyTangen.HoryuFlg = 1
                Else
                    CopyTangen.HoryuFlg = 0
                End If
                '学期
                CopyTangen.Gaki = FpSpread1_Sheet1.Cells(intRow, 0).Tag

                '学期名未入力ならば削除とする
                If CopyTangen.Gaki = 4 Then
                    ' A term-4 row that shows no text but still has a material flags that material
                    ' DelFlg = 1.
                    If IsEmptyLine(intRow) Then
                        CopyTangen.DelFlg = 1
                    End If
                End If

                ' Deleted materials get neither a new SortNo nor aim updates.
                If CopyTangen.DelFlg <> 1 Then

                    '自作の場合のみを更新する。
                    If CopyTangen.JisakuFlg = 1 Then

                        ' An empty KyozaiCd marks a self-made material that has not been saved
                        ' yet. It receives a code and is added to the list with SetData.
                        If String.IsNullOrEmpty(CopyTangen.KyozaiCd) Then
                            chk_JisakuCnt = chk_JisakuCnt + 1

                            CopyTangen.DotokuCd = saiyoInfo.DotokuCd
                            CopyTangen.Nen = G_Nen
                            ' The code is the teacher ID, then a 14-digit timestamp, then the
                            ' counter padded to 5 digits. With a stored counter of 12, this
                            ' material gets 13 and its code ends in 00013. The counter keeps codes
                            ' distinct within the same second.
                            CopyTangen.KyozaiCd = G_TeacherId & Now.ToString("yyyyMMddHHmmss") & chk_JisakuCnt.ToString().PadLeft(5, "0"c)
                            CopyTangen.OriginalGaki = 4
                            CopyTangen.OriginalSortNo = chk_JisakuCnt
                            C_TCN.L_TC_DOTOKU_TANGEN.SetData(CopyTangen)
                        End If

                        ' Name, viewpoint and content are taken from the grid only for self-made
                        ' materials; for the others these cells are display text.
                        CopyTangen.KyozaiNm = CType(FpSpread1_Sheet1.Cells(intRow, 2).Value, String)
                        CopyTangen.ShitenCd = CType(FpSpread1_Sheet1.Cells(intRow, 3).Value, Integer)
                        CopyTangen.ShitenNm = FpSpread1_Sheet1.Cells(intRow, 3).Text
                        CopyTangen.NaiyoCd = CType(FpSpread1_Sheet1.Cells(intRow, 4).Value, Integer)
                        CopyTangen.NaiyoNm = FpSpread1_Sheet1.Cells(intRow, 4).Text

                    End If
                    ' The overall aim is editable and saved for every material.
                    CopyTangen.Nerai = CType(FpSpread1_Sheet1.Cells(intRow, FpSpread1_Sheet1.ColumnCount - 1).Value, String)

                    '表示順序を変更
                    CopyTangen.SortNo = intNewSortNo
                    intNewSortNo = intNewSortNo + 1

                    '教材別ねらい
                    For kanten As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
                        ' Self-made aims take the material's year, Dotoku code and KyozaiCd, so
                        ' aims created with an empty KyozaiCd become linked to the newly generated
                        ' code. An aim object is expected in each Tag; the insert, paste and edit
                        ' handlers create them.
                        Dim nerai As TC_DOTOKU_KANTEN_NERAI = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + kanten + 1).Tag
                        If CopyTangen.JisakuFlg = 1 Then
                            nerai.Nen = CopyTangen.Nen
                            nerai.DotokuCd = CopyTangen.DotokuCd
                            nerai.KyozaiCd = CopyTangen.KyozaiCd
                        End If
                        nerai.RenNo = C_TCN.L_TC_DOTOKU_KANTEN.LIST(kanten).RenNo
                        nerai.Nerai = CType(FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + kanten + 1).Value, String)
                        C_TCN.L_TC_DOTOKU_KANTEN_NERAI.SetData(nerai)
                    Next

                End If
            End If
        Next

        ' The counter is stored back so the next save continues numbering from it.
        chk_DefaultData.S01 = chk_JisakuCnt.ToString()

        '★道徳単元・教材別ねらいＤＢ更新
        Try
            G_DB.Connect()
            G_DB.BeginTransaction()

            ' The write order is print defaults, adoption, materials, kanten, then aims, all
            ' inside one transaction.
            G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()
            C_TCN.L_TC_DOTOKU_SAIYO.updateM_DOTOKU_SAIYO()
            C_TCN.L_TC_DOTOKU_TANGEN.updateM_DOTOKU_TANGEN(G_DB)
            C_TCN.L_TC_DOTOKU_KANTEN.updateM_DOTOKU_KANTEN(G_DB)
            C_TCN.L_TC_DOTOKU_KANTEN_NERAI.updateM_DOTOKU_KANTEN_NERAI(G_DB)

            G_DB.Commit()
            '処理成功
            blnRslt = True
        Catch ex As Exception
            ' Rolls back and rethrows, so the caller sees the exception rather than a False
            ' result.
            G_DB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try

        Return blnRslt

    End Function
#End Region

#End Region


#Region "内部処理"


    ''
    ' コンボボックスの表示
    '
    '★道徳メーカーコンボの設定
    Private Sub SetDotokuCombo()

        Try

            With cmbMakerCd
                .Items.Clear()
                ' Fills the combo with the names GetDotokuNm returns for G_Nen. The selected text
                ' is later passed back to GetDotokuCd, GetMakerCd and GetDotokuNm as a lookup key.
                For Each DotokuNm In L_FX_DOTOKU.GetDotokuNm(G_Nen)
                    .Items.Add(DotokuNm)
                Next
            End With

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Fills cmbNen with every year in G_TC.L_TC_NEN and selects G_Nen.
    ''' </summary>
    Private Sub SetNenCombo()

        Dim j As Integer = 0
        Dim ary As Integer() = Nothing

        For Each rec As TC_NEN In G_TC.L_TC_NEN.LIST
            ' ReDim Preserve grows the array by one element per year while keeping the earlier
            ' values.
            ReDim Preserve ary(j)
            ary(j) = rec.Nen
            j = j + 1
        Next

        Me.cmbNen.Items.Clear()
        For Each i As Integer In ary
            Me.cmbNen.AddNen(i)
        Next
        Me.cmbNen.SelectedValue = G_Nen

    End Sub


    ''' <summary>
    ''' Refills the term-system combo for the Dotoku entry now shown in cmbMakerCd.
    ''' CheckGakisei(..., 9) returns flags: index 0 adds the three-term entry and index 1 the
    ''' two-term entry. When both are present, the three-term entry comes first.
    ''' </summary>
    Private Sub SetGakiseiCombo()

        Dim doCd As String = L_FX_DOTOKU.GetDotokuCd(G_Nen, cmbMakerCd.Text)
        Dim blnGakisei() As Boolean = L_FX_DOTOKU_KOUSEI.CheckGakisei(doCd, 9)

        With cmbGakisei
            .Items.Clear()
            If blnGakisei(0) Then
                .Items.Add(New GakiseiData(3))
            End If
            If blnGakisei(1) Then
                .Items.Add(New GakiseiData(2))
            End If
        End With

    End Sub

    ''' <summary>
    ''' Returns the selected term-system value, or -9 when none is selected.
    ''' </summary>
    Private Function GetGakisei() As Integer

        Dim intRtn As Integer = -9

        If Not String.IsNullOrEmpty(cmbGakisei.SelectedValue) Then
            intRtn = CInt(cmbGakisei.SelectedValue)
        End If

        Return intRtn

    End Function

    ''' <summary>
    ''' Both code getters return the fixed value ZZ regardless of form state.
    ''' </summary>
    Private Function GetSyubetsuCd() As String

        Dim strRtn = "ZZ"

        Return strRtn

    End Function

    Private Function GetJunkyoCd() As String

        Dim strRtn = "ZZ"

        Return strRtn

    End Function


#Region "スプレッド行成成　クラス化する？"

    ''
    'ResetSpread
    Private Sub ResetSpread()

        ' Rebuilds the whole grid from C_TCN. It writes the headers, then rows in the order of
        ' L_TC_DOTOKU_TANGEN.LIST, closing each term's block with a separator row. Empty term-4
        ' rows fill the rest. The separator logic depends on the list being grouped by term; a
        ' term that appears in two runs gets two separators.
        FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpread1.InterfaceRenderer = Nothing
        FpSpread1.BorderCollapse = CType(0, FarPoint.Win.Spread.BorderCollapse)

        FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        FpSpread1.EditModePermanent = True

        ' The row count is the two header rows plus GetRowCount(); with no materials only the
        ' headers remain.
        FpSpread1_Sheet1.RowCount = GetRowCount() + FIXED_ROWS
        ' Five fixed columns, one column per kanten, and the overall aim, so 3 kanten give 9
        ' columns.
        FpSpread1_Sheet1.ColumnCount = C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count + 6

        'ヘッダー行(縦結合)
        FpSpread1_Sheet1.Cells(0, 0).Value = "保留"
        FpSpread1_Sheet1.Columns(COL_Horyu).Width = 21
        FpSpread1_Sheet1.Cells(0, 0).RowSpan = FIXED_ROWS
        FpSpread1_Sheet1.Cells(0, 0).BackColor = System.Drawing.Color.Thistle

        FpSpread1_Sheet1.Cells(0, COL_Gaki).Value = "学期"
        FpSpread1_Sheet1.Columns(COL_Gaki).Width = 23
        FpSpread1_Sheet1.Cells(0, COL_Gaki).RowSpan = FIXED_ROWS
        FpSpread1_Sheet1.Cells(0, COL_Gaki).BackColor = System.Drawing.Color.Thistle

        FpSpread1_Sheet1.Cells(0, COL_Kyozai).Value = "教　材"
        FpSpread1_Sheet1.Columns(COL_Kyozai).Width = 136
        FpSpread1_Sheet1.Cells(0, COL_Kyozai).RowSpan = FIXED_ROWS
        FpSpread1_Sheet1.Cells(0, COL_Kyozai).BackColor = System.Drawing.Color.Thistle

        FpSpread1_Sheet1.Cells(0, COL_Shiten).Value = "視点"
        FpSpread1_Sheet1.Columns(COL_Shiten).Width = 140
        FpSpread1_Sheet1.Cells(0, COL_Shiten).RowSpan = FIXED_ROWS

        FpSpread1_Sheet1.Cells(0, COL_Naiyo).Value = "内容項目"
        FpSpread1_Sheet1.Columns(COL_Naiyo).Width = 140
        FpSpread1_Sheet1.Cells(0, COL_Naiyo).RowSpan = FIXED_ROWS

        If C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count > 0 Then

            FpSpread1_Sheet1.Cells(0, COL_Naiyo + 1).Value = "教材別評価項目"
            FpSpread1_Sheet1.Cells(0, COL_Naiyo + 1).ColumnSpan = C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count
            ' FIXED_KANTEN_CNT - 2 = 1, so the group heading spans only row 0 and row 1 carries
            ' each kanten name.
            FpSpread1_Sheet1.Cells(0, COL_Naiyo + 1).RowSpan = FIXED_KANTEN_CNT - 2
            FpSpread1_Sheet1.Cells(0, COL_Naiyo + 1).Locked = True

            For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
                FpSpread1_Sheet1.Cells(1, COL_Naiyo + i + 1).Value = C_TCN.L_TC_DOTOKU_KANTEN.LIST(i).KantenNm
                FpSpread1_Sheet1.Columns(COL_Naiyo + i + 1).Width = 140
            Next

        End If

        ' The overall aim always sits in the last column, whose index shifts with the kanten
        ' count.
        FpSpread1_Sheet1.Cells(0, FpSpread1_Sheet1.ColumnCount - 1).Value = "ねらい"
        FpSpread1_Sheet1.Columns(FpSpread1_Sheet1.ColumnCount - 1).Width = 354
        FpSpread1_Sheet1.Cells(0, FpSpread1_Sheet1.ColumnCount - 1).RowSpan = FIXED_ROWS

        'ヘッダー行
        FpSpread1_Sheet1.Cells(0, 0, 1, FpSpread1_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("ＭＳ　ゴシック", 9)
        FpSpread1_Sheet1.Cells(0, 0, 1, FpSpread1_Sheet1.ColumnCount - 1).BackColor = System.Drawing.Color.Thistle
        FpSpread1_Sheet1.Cells(0, 0, 1, FpSpread1_Sheet1.ColumnCount - 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FpSpread1_Sheet1.Cells(0, 0, 1, FpSpread1_Sheet1.ColumnCount - 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FpSpread1_Sheet1.Cells(0, 0, 1, FpSpread1_Sheet1.ColumnCount - 1).Locked = True

        FpSpread1.CustomCellSetLineOnly(0, 0, 1, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, True, True, True, True)

        ' Data rows are built only when there are materials.
        If FpSpread1_Sheet1.RowCount <> FIXED_ROWS Then


            Dim newRow As Integer = FIXED_ROWS
            Dim intCurrentGaki As Integer = 0

            For Each KyozaiRow In C_TCN.L_TC_DOTOKU_TANGEN.LIST


                ' When the term changes, a separator for the previous term is written. None is
                ' written after the start value 0 or after term 4.
                If intCurrentGaki <> 0 AndAlso intCurrentGaki <> KyozaiRow.Gaki AndAlso intCurrentGaki <> 4 Then
                    SetGakiRow(newRow, intCurrentGaki)
                    newRow = newRow + 1
                End If
                intCurrentGaki = KyozaiRow.Gaki

                ' Row state is stored in Tags as described at the column constants.
                FpSpread1_Sheet1.Cells(newRow, COL_Horyu).Tag = KyozaiRow.Gaki               '学期情報
                FpSpread1_Sheet1.Cells(newRow, COL_Gaki).Tag = KyozaiRow                  '教材情報

                For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
                    ' Aims are looked up by material code and kanten RenNo; SetDataRow shows an
                    ' empty cell when the Tag is Nothing.
                    Dim nerai As TC_DOTOKU_KANTEN_NERAI = C_TCN.L_TC_DOTOKU_KANTEN_NERAI.Pickup(KyozaiRow.KyozaiCd, C_TCN.L_TC_DOTOKU_KANTEN.LIST(i).RenNo)
                    FpSpread1_Sheet1.Cells(newRow, COL_Naiyo + i + 1).Tag = nerai
                Next

                SetDataRow(newRow)
                newRow = newRow + 1

            Next

            ' The last block gets its closing separator unless its term is 4.
            If intCurrentGaki <> 4 Then
                SetGakiRow(newRow, intCurrentGaki)
                newRow = newRow + 1
            End If

            ' The remaining rows become empty term-4 rows. For example, 3 terms and 20 materials
            ' give 155 rows: 2 headers, 20 data rows, 3 separators and 130 empty rows.
            For i As Integer = newRow To FpSpread1_Sheet1.RowCount - 1
                FpSpread1_Sheet1.Cells(i, COL_Horyu).Tag = 4
                FpSpread1_Sheet1.Cells(i, COL_Gaki).Tag = Nothing
                For cnt As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
                    FpSpread1_Sheet1.Cells(i, COL_Naiyo + cnt + 1).Tag = Nothing
                Next
                SetDataRow(i)
            Next

        End If

        ' Borders and saved back colors are applied to all data rows after they are built.
        FpSpread1.CustomCellSetLineOnly(FIXED_ROWS, 0, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, True, True, True, True)
        FpSpread1.CustomSaveBackColorAll()

    End Sub

    ''' <summary>
    ''' Returns 0 when there are no materials. Otherwise it returns 150 plus the number of distinct
    ''' terms other than 4, leaving room for one separator row per term.
    ''' </summary>
    Private Function GetRowCount() As Integer

        Dim cnt As Integer
        Dim GakiList As New List(Of Integer)

        cnt = 0
        For Each KyozaiRow In C_TCN.L_TC_DOTOKU_TANGEN.LIST
            ' Term-4 materials sit in the trailing area and get no separator, so their term is not
            ' counted.
            If GakiList.Contains(KyozaiRow.Gaki) = False AndAlso KyozaiRow.Gaki <> 4 Then
                GakiList.Add(KyozaiRow.Gaki)
            End If
            cnt = cnt + 1
        Next

        If cnt = 0 Then
            Return 0
        End If

        cnt = 150 + GakiList.Count
        Return cnt

    End Function

#End Region

#Region "行データセット/背景色クラス化"
    ''' <summary>
    ''' Formats a separator row. Every cell is emptied and tinted by term, and COL_Gaki shows the
    ''' first character of the term name in full width. The Tags mark the row: the term in
    ''' COL_Horyu, no material in COL_Gaki, and 0 in COL_Kyozai.
    ''' </summary>
    Private Sub SetGakiRow(ByVal intRow As Integer, ByVal intGaki As Integer)

        '学期名置き場確保
        FpSpread1.CustomCellSetText(intRow, COL_Horyu, intRow, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, True, False)

        For col As Integer = COL_Horyu To FpSpread1_Sheet1.ColumnCount - 1
            FpSpread1_Sheet1.Cells(intRow, col).Value = String.Empty
            FpSpread1_Sheet1.Cells(intRow, col).BackColor = GetGakiColor(intGaki)
        Next

        Dim gakiInfo As SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, intGaki)
        If Not String.IsNullOrEmpty(gakiInfo.NmGaki) Then
            FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Value = StrConv(gakiInfo.NmGaki.Substring(0, 1), VbStrConv.Wide)
        Else
            FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Value = String.Empty
        End If

        FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Tag = intGaki
        FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag = Nothing
        FpSpread1_Sheet1.Cells(intRow, COL_Kyozai).Tag = 0
        FpSpread1_Sheet1.Rows(intRow).Height = 20
        FpSpread1.CustomSaveBackColorRow(intRow)

    End Sub

    ''' <summary>
    ''' Formats a data row from its Tags. With a material, textbook rows get display text for name,
    ''' viewpoint and content, while self-made rows get editable cells and combos. Without a
    ''' material the row is blank, offering only the blank combo entries.
    ''' </summary>
    Private Sub SetDataRow(ByVal intRow As Integer)
        ' Marks the row as a data row (1) and sets triple height, 60 against 20 for separators.
        FpSpread1_Sheet1.Cells(intRow, COL_Kyozai).Tag = 1
        FpSpread1_Sheet1.Rows(intRow).Height = 20 * 3

        Dim kyozai As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag      '単元格納変数
        Dim intGaki As Integer = FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Tag              '学期制対応
        Dim saiyoInfo As TC_DOTOKU_SAIYO = C_TCN.L_TC_DOTOKU_SAIYO.FindData

        Dim itemData As New List(Of String)
        Dim items As New List(Of String)
        ' The viewpoint combo always starts with a blank item whose data is -1, the value
        ' ProcExecute treats as unselected.
        itemData.Add("-1")
        items.Add(String.Empty)

        For Each item In L_FX_DOTOKU_SHITEN.Pickup(saiyoInfo.DotokuCd)
            itemData.Add(item.ShitenCd.ToString())
            items.Add(item.ShitenNm)
        Next

        '学期
        If kyozai IsNot Nothing Then
            '教材がある場合、学期名を置く

            FpSpread1.CustomCellSetCheck(intRow, COL_Horyu, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, False, True)
            ' The checkbox mirrors HoryuFlg.
            If kyozai.HoryuFlg = 1 Then
                FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Value = True
            Else
                FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Value = False
            End If

            FpSpread1.CustomCellSetText(intRow, COL_Gaki, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, True, False)

            Dim gakiInfo As SY_GAKI = G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, intGaki)
            If Not String.IsNullOrEmpty(gakiInfo.NmGaki) Then
                FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Value = StrConv(gakiInfo.NmGaki.Substring(0, 1), VbStrConv.Wide)
            Else
                FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Value = String.Empty
                ' When no term name is found for the row's term, the checkbox is locked and
                ' checked, so such rows always save as held.
                FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Locked = True
                FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Value = True
            End If

            ' Textbook materials show their stored name as display text; self-made ones get an
            ' editable name cell.
            If kyozai.JisakuFlg <> 1 Then
                FpSpread1.CustomCellSetText(intRow, COL_Kyozai, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, True, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, True, False)
            Else
                FpSpread1.CustomCellSetText(intRow, COL_Kyozai, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, True, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, False, True)
            End If
            FpSpread1_Sheet1.Cells(intRow, COL_Kyozai).Value = kyozai.KyozaiNm

            If kyozai.JisakuFlg <> 1 Then
                FpSpread1.CustomCellSetText(intRow, COL_Shiten, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, True, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
                FpSpread1_Sheet1.Cells(intRow, COL_Shiten).Value = kyozai.ShitenNm
            Else
                FpSpread1.CustomCellSetCombo(intRow, COL_Shiten, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, items.ToArray(), itemData.ToArray(), FarPoint.Win.Spread.CellType.EditorValue.ItemData, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, False, True)
                ' Combo values hold the item data as strings, so a ShitenCd of -1 selects the
                ' blank item.
                FpSpread1_Sheet1.Cells(intRow, COL_Shiten).Value = kyozai.ShitenCd.ToString()

                '視点
                Dim cellShitenItem As ComSpread.CustomComboBoxCellType = FpSpread1_Sheet1.Cells(intRow, COL_Shiten).CellType
                '★ドロップダウンのリスト幅
                DirectCast(cellShitenItem, FarPoint.Win.Spread.CellType.ComboBoxCellType).ListWidth = 360
                '★テキスト自動折り返し
                cellShitenItem.WordWrap = True

            End If

            If kyozai.JisakuFlg <> 1 Then
                FpSpread1.CustomCellSetText(intRow, COL_Naiyo, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, True, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
                FpSpread1_Sheet1.Cells(intRow, COL_Naiyo).Value = kyozai.NaiyoNm
            Else
                Dim itemData_naiyo As List(Of String) = Nothing
                Dim items_naiyo As List(Of String) = Nothing

                '内容
                L_FX_DOTOKU_NAIYO.GetComboBoxList(kyozai.DotokuCd, kyozai.ShitenCd, itemData_naiyo, items_naiyo)

                ' The content list depends on the material's current viewpoint.
                ' FpSpread1_CustomCellSelectedIndexChanged rebuilds it when the viewpoint changes.
                FpSpread1.CustomCellSetCombo(intRow, COL_Naiyo, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, items_naiyo.ToArray(), itemData_naiyo.ToArray, FarPoint.Win.Spread.CellType.EditorValue.ItemData, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, False, True)
                FpSpread1_Sheet1.Cells(intRow, COL_Naiyo).Value = kyozai.NaiyoCd.ToString()

                '内容
                Dim cellNaiyoItem As ComSpread.CustomComboBoxCellType = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo).CellType
                '★ドロップダウンのリスト幅
                DirectCast(cellNaiyoItem, FarPoint.Win.Spread.CellType.ComboBoxCellType).ListWidth = 360
                '★テキスト自動折り返し
                cellNaiyoItem.WordWrap = True
            End If

            Dim strBeforeKanten As String = Nothing
            ' Aim columns are indexed from COL_Naiyo + 1, and an aim Tag of Nothing shows as an
            ' empty cell.
            For i As Integer = 1 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count
                FpSpread1.CustomCellSetText(intRow, COL_Naiyo + i, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, False, True, 2000)

                Dim nerai As TC_DOTOKU_KANTEN_NERAI = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i).Tag
                If nerai IsNot Nothing Then
                    FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i).Value = nerai.Nerai
                Else
                    FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i).Value = String.Empty
                End If
                Dim cellKantenItem As ComSpread.CustomTextCellType = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i).CellType
                DirectCast(cellKantenItem, FarPoint.Win.Spread.CellType.EditBaseCellType).FocusPosition = CType(1, FarPoint.Win.Spread.CellType.EditorFocusCursorPosition)
            Next

            'ねらい
            FpSpread1.CustomCellSetText(intRow, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, False, True, 2000)
            FpSpread1_Sheet1.Cells(intRow, FpSpread1_Sheet1.ColumnCount - 1).Value = kyozai.Nerai
            Dim cellNeraiItem As ComSpread.CustomTextCellType = FpSpread1_Sheet1.Cells(intRow, FpSpread1_Sheet1.ColumnCount - 1).CellType
            DirectCast(cellNeraiItem, FarPoint.Win.Spread.CellType.EditBaseCellType).FocusPosition = CType(1, FarPoint.Win.Spread.CellType.EditorFocusCursorPosition)
        Else
            '教材がない場合、空行とする。

            FpSpread1.CustomCellSetCheck(intRow, COL_Horyu, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, True, True)
            ' An empty row starts checked, with only the blank viewpoint and content entries.
            FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Value = True

            FpSpread1.CustomCellSetText(intRow, COL_Gaki, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, True, False)
            FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Value = String.Empty

            FpSpread1.CustomCellSetText(intRow, COL_Kyozai, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, True, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, False, True)
            FpSpread1_Sheet1.Cells(intRow, COL_Kyozai).Value = String.Empty

            FpSpread1.CustomCellSetCombo(intRow, COL_Shiten, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, items.ToArray(), itemData.ToArray(), FarPoint.Win.Spread.CellType.EditorValue.ItemData, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, False, True)
            FpSpread1_Sheet1.Cells(intRow, COL_Shiten).Value = -1
            '視点
            Dim cellShitenItem As ComSpread.CustomComboBoxCellType = FpSpread1_Sheet1.Cells(intRow, COL_Shiten).CellType
            '★ドロップダウンのリスト幅
            DirectCast(cellShitenItem, FarPoint.Win.Spread.CellType.ComboBoxCellType).ListWidth = 360
            '★テキスト自動折り返し
            cellShitenItem.WordWrap = True

            '内容選択
            Dim itemData_naiyo As New List(Of String)
            Dim items_naiyo As New List(Of String)
            itemData_naiyo.Add("-1")
            items_naiyo.Add(String.Empty)
            FpSpread1.CustomCellSetCombo(intRow, COL_Naiyo, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, items_naiyo.ToArray(), itemData_naiyo.ToArray(), FarPoint.Win.Spread.CellType.EditorValue.ItemData, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, False, True)

            FpSpread1_Sheet1.Cells(intRow, COL_Naiyo).Value = -1
            '内容
            Dim cellNaiyoItem As ComSpread.CustomComboBoxCellType = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo).CellType
            '★ドロップダウンのリスト幅
            DirectCast(cellNaiyoItem, FarPoint.Win.Spread.CellType.ComboBoxCellType).ListWidth = 360
            '★テキスト自動折り返し
            cellNaiyoItem.WordWrap = True

            For i As Integer = 1 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count
                FpSpread1.CustomCellSetText(intRow, COL_Naiyo + i, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, False, True, 2000)
                Dim cellKantenItem As ComSpread.CustomTextCellType = FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i).CellType
                DirectCast(cellKantenItem, FarPoint.Win.Spread.CellType.EditBaseCellType).FocusPosition = CType(1, FarPoint.Win.Spread.CellType.EditorFocusCursorPosition)

                '画面クリア
                FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i).Value = String.Empty
            Next

            'ねらい
            FpSpread1.CustomCellSetText(intRow, FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Hiragana, False, True, 2000)
            Dim cellNeraiItem As ComSpread.CustomTextCellType = FpSpread1_Sheet1.Cells(intRow, FpSpread1_Sheet1.ColumnCount - 1).CellType
            DirectCast(cellNeraiItem, FarPoint.Win.Spread.CellType.EditBaseCellType).FocusPosition = CType(1, FarPoint.Win.Spread.CellType.EditorFocusCursorPosition)
            '画面クリア
            FpSpread1_Sheet1.Cells(intRow, FpSpread1_Sheet1.ColumnCount - 1).Value = String.Empty


        End If
        ' Row colors depend on the term, on emptiness and on JisakuFlg, as described at
        ' SetDataRowBackColor.
        SetDataRowBackColor(intRow)

        FpSpread1.CustomCellSetLineOnly(intRow, 0, intRow, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, True, True, True, True)


    End Sub


    Private Function GetGakiColor(ByVal Gaki As Integer) As System.Drawing.Color

        Select Case Gaki
            Case 1
                Return CLR_Gaki1
            Case 2
                Return CLR_Gaki2
            Case 3
                Return CLR_Gaki3
            ' Term 4 and any other value get CLR_Other.
            Case Else
                Return CLR_Other
        End Select

    End Function

#End Region

    ''
    ' 登録必須入力チェック
    '
    Private Function InputNeedFlg(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean

        ' Always returns False, so no cell is treated as required by this check.
        Dim rtnNeedFlg As Boolean = False

        Return rtnNeedFlg

    End Function

    ''' <summary>
    ''' Returns 0 for a term that L_SY_GAKI reports as Gaki -1 under the school's term system;
    ''' otherwise the term is returned unchanged.
    ''' </summary>
    Private Function GetGakiseiGaki(ByVal Gaki As Integer) As Integer

        Dim NewGaki As Integer = Gaki

        If G_SY.L_SY_GAKI.FindData(G_TC.D_TC_INFO.Gakisei, Gaki).Gaki = -1 Then
            NewGaki = 0
        End If

        Return NewGaki

    End Function

    ''' <summary>
    ''' Works on C_TCN.L_TC_TANGEN for G_SubjectCd, not on L_TC_DOTOKU_TANGEN. Pass one gives
    ''' self-made rows temporary keys of term * 1000 + 500 + position, with a base of 9000 when the
    ''' term maps to 0; position 3 in term 2 gives 2503. Pass two takes a fresh FindList result and
    ''' numbers every non-deleted row from 1 within each term, overwriting those keys.
    ''' </summary>
    Private Sub SetSortBack()

        Dim i As Integer = 1
        Dim intGaki As Integer = -1

        For Each row As TC_TANGEN In C_TCN.L_TC_TANGEN.FindList(-1, G_SubjectCd, -1, True)
            If row.DelFlg <> 1 Then
                Dim Gaki As Integer = row.Gaki
                If intGaki <> GetGakiseiGaki(Gaki) Then
                    i = 1
                End If
                Dim intTempGaki As Integer = 9000
                If GetGakiseiGaki(row.Gaki) <> 0 Then
                    intTempGaki = GetGakiseiGaki(row.Gaki) * 1000
                End If
                ' Position i counts every non-deleted row in the term, not only self-made ones.
                If row.JisakuFlg = "1" Then
                    row.Sort = intTempGaki + 500 + i       '1.自作教材
                End If
                i = i + 1
                intGaki = GetGakiseiGaki(Gaki)
            End If
        Next

        i = 1
        intGaki = -1

        For Each row As TC_TANGEN In C_TCN.L_TC_TANGEN.FindList(-1, G_SubjectCd, -1, True)
            If row.DelFlg <> 1 Then
                If intGaki <> GetGakiseiGaki(row.Gaki) Then
                    i = 1
                End If
                row.Sort = i                '2.既存教材
                i = i + 1
                intGaki = GetGakiseiGaki(row.Gaki)
            End If
        Next

    End Sub

    ''
    ' 行背景色設定
    '
    Private Sub SetDataRowBackColor(ByVal intRow As Integer)

        ' Term columns always take the term color. For the other columns, empty term-4 rows get no
        ' color and textbook materials get the not-editable color on name, viewpoint and content.
        ' Everything else, including non-empty rows without a material, gets CLR_JisakuFlg. The
        ' result is saved with CustomSaveBackColorRow for later restores.
        Dim tangen As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(intRow, COL_Gaki).Tag     '単元格納変数
        Dim intGaki As Integer = DirectCast(FpSpread1_Sheet1.Cells(intRow, COL_Horyu).Tag, Integer)            '学期制対応

        ' 学期背景色設定
        FpSpread1_Sheet1.Cells(intRow, COL_Horyu).BackColor = GetGakiColor(intGaki)
        FpSpread1_Sheet1.Cells(intRow, COL_Gaki).BackColor = GetGakiColor(intGaki)

        If intGaki = 4 AndAlso IsEmptyLine(intRow) Then
            ' 無条件に色バック初期化
            FpSpread1_Sheet1.Cells(intRow, COL_Kyozai).BackColor = Color.Empty
            FpSpread1_Sheet1.Cells(intRow, COL_Shiten).BackColor = Color.Empty
            FpSpread1_Sheet1.Cells(intRow, COL_Naiyo).BackColor = Color.Empty
            For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
                FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).BackColor = Color.Empty
            Next
            FpSpread1_Sheet1.Cells(intRow, FpSpread1_Sheet1.ColumnCount - 1).BackColor = Color.Empty
        Else
            If tangen IsNot Nothing AndAlso tangen.JisakuFlg <> 1 Then
                FpSpread1_Sheet1.Cells(intRow, COL_Kyozai).BackColor = ComShare.CS.clsCst.Color_編集不可
                FpSpread1_Sheet1.Cells(intRow, COL_Shiten).BackColor = ComShare.CS.clsCst.Color_編集不可
                FpSpread1_Sheet1.Cells(intRow, COL_Naiyo).BackColor = ComShare.CS.clsCst.Color_編集不可
                For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
                    FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).BackColor = Color.Empty
                Next
                FpSpread1_Sheet1.Cells(intRow, FpSpread1_Sheet1.ColumnCount - 1).BackColor = Color.Empty
            Else
                FpSpread1_Sheet1.Cells(intRow, COL_Kyozai).BackColor = CLR_JisakuFlg
                FpSpread1_Sheet1.Cells(intRow, COL_Shiten).BackColor = CLR_JisakuFlg
                FpSpread1_Sheet1.Cells(intRow, COL_Naiyo).BackColor = CLR_JisakuFlg
                For i As Integer = 0 To C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
                    FpSpread1_Sheet1.Cells(intRow, COL_Naiyo + i + 1).BackColor = CLR_JisakuFlg
                Next
                FpSpread1_Sheet1.Cells(intRow, FpSpread1_Sheet1.ColumnCount - 1).BackColor = CLR_JisakuFlg
            End If
        End If
        FpSpread1.CustomSaveBackColorRow(intRow)

    End Sub

    ''' <summary>
    ''' A row counts as empty when every column from COL_Kyozai to the last shows no text. The hold
    ''' checkbox and the term label are ignored, and a blank combo (-1) shows empty text.
    ''' </summary>
    Private Function IsEmptyLine(ByVal intRow As Integer) As Boolean

        For i As Integer = COL_Kyozai To FpSpread1_Sheet1.ColumnCount - 1
            If Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intRow, i).Text) Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Counts empty rows in the trailing term-4 area, scanning up from the last row and stopping at
    ''' the first row with another term. Non-empty term-4 rows are passed over without stopping.
    ''' Insert and paste need a result of at least 1.
    ''' </summary>
    Private Function CountEmptyLine() As Integer

        Dim cnt As Integer = 0
        For i As Integer = FpSpread1_Sheet1.RowCount - 1 To 2 Step -1
            Dim gaki As Integer = FpSpread1_Sheet1.Cells(i, COL_Horyu).Tag
            If gaki <> 4 Then
                Exit For
            End If
            If IsEmptyLine(i) Then
                cnt = cnt + 1
            End If
        Next

        Return cnt

    End Function

    ''' <summary>
    ''' Removes exactly one empty row from the trailing term-4 area: the lowest such row other than
    ''' intExcludeRow. Its material, if it has one, is flagged for deletion. This offsets the row
    ''' added by insert or paste.
    ''' </summary>
    Private Sub RemoveEmptyLine(ByVal intExcludeRow As Integer)

        For i As Integer = FpSpread1_Sheet1.RowCount - 1 To 2 Step -1
            If i <> intExcludeRow Then
                Dim gaki As Integer = FpSpread1_Sheet1.Cells(i, COL_Horyu).Tag
                If gaki <> 4 Then
                    Exit For
                End If
                If IsEmptyLine(i) Then
                    Dim tangen As TC_DOTOKU_TANGEN = FpSpread1_Sheet1.Cells(i, COL_Gaki).Tag
                    If tangen IsNot Nothing Then
                        tangen.DelFlg = 1
                    End If
                    FpSpread1_Sheet1.Rows.Remove(i, 1)
                    Exit For
                End If
            End If
        Next

    End Sub

#End Region

#Region "GakiseiData内部クラス"
    ''' <summary>
    ''' Item type for cmbGakisei. Gakisei is set to 3 or 2 by SetGakiseiCombo, and ToString supplies
    ''' the displayed label, with any value other than 3 showing the two-term label.
    ''' </summary>
    Public Class GakiseiData

        Public Property Gakisei As Integer = -1

        Public Sub New(ByVal prmGakisei As Integer)
            Gakisei = prmGakisei
        End Sub

        Public Overrides Function ToString() As String
            If Gakisei = 3 Then
                Return "３学期制"
            End If
            Return "２学期制"
        End Function

    End Class
#End Region

#Region "列挙体"
    Public Enum コンボセット
        学期 = 0
        メーカー = 1
        学期制 = 2
        テスト = 3
        教科書 = 4
    End Enum

    '' 
    'データチェック状態
    Public Enum 前回検索状況
        なし = 0                       '検索クリック後から検索クリックまで
        初期化 = 1                     '初期化 後検索クリックまで
        未登録 = 2                     '未登録本年度年度に変更されているか、前年のデータ値が消えていない
        登録済 = 3                     '登録処理後設定は最新であることを担保する
    End Enum

    ''
    '検索モード状況
    Public Enum 検索モード
        新規 = 0
        既存 = 1
    End Enum

#End Region

End Class
