' A grid editor for the diagnostic texts of one subject and term. The grid holds three viewpoint
' blocks plus an overall block, each with one row per evaluation A, B and C. ProcSearch rebuilds
' the grid with SpreadInitailize and fills it with SetKantenData from the C_TCN sindan list. The
' reload buttons replace texts with defaults from the two master lists that ModuleInitialize loads
' through GetKentenMaster. ReflectSindanbun copies grid text back into the in-memory list before a
' term, subject or unit change, and SaveSindanbun also writes that list to the database when the
' form closes. The hidden key column ties each row to its viewpoint code, with -1 for a viewpoint
' missing from the master and 99 for the overall block.
Imports ComShare
Imports ComShare.GL.clsGlobal

''' <summary>
''' The overrides below are hooks of the base form, and the code reads the globals G_Gaki,
''' G_SubjectCd and G_Nendo and the C_TCN lists.
''' </summary>
Public Class ComSindanKanten
    Inherits ComControl.ComHimaFormC


#Region " 変数 "

    ''' <summary>データロード済みフラグ</summary>
    Private _LoadFlg As Boolean = False

    ''' <summary> 観点コメントマスタ</summary>
    Private L_FX_SINDAN_CO As ComTangen.LIST_FX_SINDAN_KAN_COMENT
    ''' <summary> 観点IDマスタ</summary>
    Private L_FX_SINDAN_ID As ComTangen.LIST_FX_SINDAN_KAN_ID

#End Region

#Region " 定数 "

    'スプレッドの列番号
    Private ReadOnly COL_KANTEN As Integer = 0
    Private ReadOnly COL_HYOKA As Integer = 1
    Private ReadOnly COL_GAKUSYU As Integer = 2
    Private ReadOnly COL_RELOAD As Integer = 3
    ''' <summary>
    ''' Holds each row's viewpoint code as written by SetKantenData; ReflectSindanbun and both
    ''' reload handlers read it back, and SpreadInitailize hides it.
    ''' </summary>
    Private ReadOnly COL_KEY As Integer = 4

    ''' <summary>
    ''' Only row 0 is a header; data rows run from 1 in four blocks of three, so RowCount is
    ''' FIXED_ROWS + 12 = 13 and the blocks start at rows 1, 4, 7 and 10.
    ''' </summary>
    Private ReadOnly FIXED_ROWS As Integer = 1

    '色の設定
    Private ReadOnly CLR_HED As Color = Color.Thistle
    Private ReadOnly CLR_SOHYO As Color = Color.Lavender
    Private ReadOnly CLR_HYOKA As Color = Color.FromArgb(255, 255, 192)
    ''' <summary>
    ''' Background of text cells locked because their viewpoint is missing from the master or
    ''' because the term value is 9.
    ''' </summary>
    Private ReadOnly CLR_LOCKED As Color = Color.LightGray
    ''' <summary>
    ''' Fore colors that SetCellValue gives the A, B and C evaluation labels.
    ''' </summary>
    Private ReadOnly CLR_A As Color = Color.Red
    Private ReadOnly CLR_B As Color = Color.Green
    Private ReadOnly CLR_C As Color = Color.Black

#End Region

#Region " コンストラクタ "

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

#Region " 画面クラス用関数オーバーライド "

    ''' <summary>
    ''' 前学期へ移動時のキャンセル判定
    ''' </summary>
    ''' <returns>True:移動する False:移動しない</returns>
    Protected Overrides Function OnPreGakiChanged() As Boolean
        ' Grid edits are pushed into the in-memory list before the term changes, and the move is
        ' never cancelled.
        ReflectSindanbun()
        Return True
    End Function

    Protected Overrides Sub OnSentakuTangen()
        ' Edits are pushed into the list before the global term is forced and the grid is rebuilt,
        ' since ProcSearch resets the sheet and would discard them.
        ReflectSindanbun()
        '学期は全学期固定
        ComShare.GL.clsGlobal.G_Gaki = ComShare.CS.clsCst.C_GakiSel
        '再検索
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.単元コンボ選択)
    End Sub

    ''' <summary>
    ''' 前教科へ移動時のキャンセル判定
    ''' </summary>
    ''' <returns>True:移動する False:移動しない</returns>
    Protected Overrides Function OnPreSubjectChanged() As Boolean
        ' Same as the term change: edits go into the list first and the subject change always
        ' proceeds.
        ReflectSindanbun()
        Return True
    End Function

#End Region

#Region " フォームイベント "

    'フォーカスが移動するときセルのデータ許容チェック
    Private Sub FpSpread1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FpSpread1.Validating
        ' Only the text column is checked here; cancelling keeps focus in the over-long cell.
        If FpSpread1_Sheet1.ActiveColumnIndex <> COL_GAKUSYU Then Exit Sub

        '文字数チェック
        e.Cancel = Not CheckValue(FpSpread1_Sheet1.ActiveCell.Text)
        If e.Cancel = True Then Exit Sub

    End Sub

    ''' <summary>
    ''' Unlike Validating this runs for any column, but CheckValue itself returns True unless the
    ''' active column is the text column.
    ''' </summary>
    Private Sub FpSpread1_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles FpSpread1.LeaveCell
        '文字数チェック
        e.Cancel = Not CheckValue(FpSpread1_Sheet1.ActiveCell.Text)

    End Sub

    Private Sub FpSpread1_ButtonCommand(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FpSpread1.ButtonClicked
        ' Only reload buttons react. The button cell spans a block's three rows, so the loop
        ' treats e.Row as the block's first row and e.Row + 0, 1, 2 as its A, B and C rows.
        If e.Column <> COL_RELOAD Then Exit Sub

        Dim strTestCd As String = C_TCN.L_TC_SAIYO.GetSindanTestCd(G_Gaki, G_SubjectCd)
        ' A term value of 0 reads the texts of the test code for term 9 instead.
        If G_Gaki = 0 Then   '学年集計時は３学期の診断文を読み込む
            strTestCd = C_TCN.L_TC_SAIYO.GetSindanTestCd(9, G_SubjectCd)
        End If

        Dim i As Integer
        Dim strHyoka As String
        Dim kan1 As ComTangen.FX_SINDAN_KAN_ID
        Dim intKanten As Integer
        Dim kan2 As ComTangen.FX_SINDAN_KAN_COMENT
        For i = 0 To 2
            If Not String.IsNullOrEmpty(strTestCd) Then
                strHyoka = FpSpread1_Sheet1.Cells(e.Row + i, COL_HYOKA).Text
                ' The key is read from the block's first row for all three rows, since every row
                ' of a block holds the same code; the cell text is converted to Integer here.
                intKanten = FpSpread1_Sheet1.Cells(e.Row, COL_KEY).Text
                ' Cleared before the lookup, so a missing master entry leaves the cell empty
                ' rather than keeping the old text.
                FpSpread1_Sheet1.Cells(e.Row + i, COL_GAKUSYU).Value = String.Empty
                kan1 = L_FX_SINDAN_ID.FindData(G_Nendo, strTestCd, clsUtil.GetPKanten(intKanten), strHyoka)
                ' The ID master reports no match through KantenCd -1, the comment master through
                ' Nendo -1.
                If kan1.KantenCd <> -1 Then
                    kan2 = L_FX_SINDAN_CO.FindData(G_Nendo, kan1.SindanId)
                    If kan2.Nendo <> -1 Then
                        FpSpread1_Sheet1.Cells(e.Row + i, COL_GAKUSYU).Value = kan2.Sindanbun
                        ' The undo and redo history of the reloaded cell is cleared; the all-rows
                        ' reload below does not do this.
                        FpSpread1.ClearUndoRedo(e.Row + i, COL_GAKUSYU)
                    End If
                End If
            End If
        Next

    End Sub

    Private Sub btnAllRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllRead.Click
        Dim csSy As TaldeLix.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(G_SubjectCd)

        ' Asks for confirmation, passing the term combo text joined with the subject name;
        ' answering No leaves the grid unchanged.
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.診断文全件再読込, cmbGaki.Text & csSy.SubjectNm) = Windows.Forms.DialogResult.No Then
            Exit Sub   'いいえなら処理を中止
        End If

        ' Unlike the single reload, no mapping from term 0 to term 9 is applied here.
        Dim strTestCd As String = C_TCN.L_TC_SAIYO.GetSindanTestCd(G_Gaki, G_SubjectCd)

        Dim i, j As Integer
        Dim strHyoka As String
        Dim kan1 As ComTangen.FX_SINDAN_KAN_ID
        Dim intKanten As Integer
        Dim kan2 As ComTangen.FX_SINDAN_KAN_COMENT
        '観点ごとに先頭行を処理する
        For i = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1 Step 3
            If FpSpread1_Sheet1.Cells(i, COL_GAKUSYU).Locked Then Continue For
            For j = 0 To 2
                If Not String.IsNullOrEmpty(strTestCd) Then
                    strHyoka = FpSpread1_Sheet1.Cells(i + j, COL_HYOKA).Text
                    intKanten = FpSpread1_Sheet1.Cells(i, COL_KEY).Text
                    ' As in the single reload, the cell is emptied before the lookup, and an empty
                    ' test code leaves every cell untouched.
                    FpSpread1_Sheet1.Cells(i + j, COL_GAKUSYU).Value = String.Empty
                    kan1 = L_FX_SINDAN_ID.FindData(G_Nendo, strTestCd, clsUtil.GetPKanten(intKanten), strHyoka)
                    If kan1.KantenCd <> -1 Then
                        kan2 = L_FX_SINDAN_CO.FindData(G_Nendo, kan1.SindanId)
                        If kan2.Nendo <> -1 Then
                            FpSpread1_Sheet1.Cells(i + j, COL_GAKUSYU).Value = kan2.Sindanbun
                        End If
                    End If
                End If
            Next
        Next
        ' Returns focus to the grid after the confirmation message.
        FpSpread1.Focus()
    End Sub

#End Region

#Region " PGイベント "

    ''' <summary>
    ''' クローズボタンクリック時の処理
    ''' </summary>
    ''' <returns>True:閉じる　False:閉じない</returns>
    Protected Overrides Function OnCloseButton() As Boolean
        ' SaveSindanbun rolls back and rethrows on a database error, so in that case this method
        ' exits through the exception rather than returning.
        If Not SaveSindanbun() Then Return False
        Return True
    End Function

    ''' <summary>
    ''' 画面クラスのモジュールの初期化を行う
    ''' </summary>
    Protected Overrides Sub ModuleInitialize()
        ' The master lists are loaded here, and both reload handlers call FindData on them.
        cmbClass.Visible = False    'クラスコンボは使用しない
        '********************************
        'フォームのマスタデータの取得
        '********************************
        GetKentenMaster()

    End Sub

    ''' <summary>
    ''' 画面検索用の関数
    ''' </summary>
    ''' <param name="Reason">検索用のキーが入っている構造体</param>
    ''' <param name="params">複数の引数がある場合 object型で値を渡す</param>
    ''' <remarks></remarks>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, _
                                       ByVal ParamArray params() As Object)
        ' Reset and rebuild come before filling, so text not yet reflected into the list is lost;
        ' OnSentakuTangen runs ReflectSindanbun before calling this.
        SpreadInitailize()
        SetKantenData()
        FpSpread1.CustomSetLeftTopCell(True)
    End Sub

#End Region

#Region " プライベート "

    ''' <summary>
    ''' 観点マスタデータの取得
    ''' </summary>
    Private Sub GetKentenMaster()
        Dim db As New ComLib.DB.clsDB
        Try
            ' Both master lists are built over this connection, which Finally closes even when a
            ' list constructor throws.
            db.Connect(ComShare.GL.Path.P_FixPass, False)

            '**********************************
            '観点、観点コメントマスタの取得
            '**********************************
            L_FX_SINDAN_CO = New ComTangen.LIST_FX_SINDAN_KAN_COMENT(db)

            '**********************************
            '観点、観点IDマスタの取得
            '**********************************
            L_FX_SINDAN_ID = New ComTangen.LIST_FX_SINDAN_KAN_ID(db)
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    Private Sub SetKantenData()
        ' One row per evaluation label; each block is as tall as this array.
        Dim strHYOKA As String() = {"A", "B", "C"}
        Dim intFor As Integer

        intFor = FIXED_ROWS
        With FpSpread1
            Dim kanten(2) As Integer
            ' Codes of the three viewpoint blocks, in grid order.
            kanten(0) = clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0)
            kanten(1) = clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0)
            kanten(2) = clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0)

            Dim intKEN As Integer
            For Each intKEN In kanten
                Dim classKen As TaldeLix.SY_KANTEN = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(G_SubjectCd, intKEN)
                ' A viewpoint missing from the master comes back with KantenCd -1; its name is
                ' still written, but its reload button and text cells are locked.
                FpSpread1_Sheet1.Cells(intFor, COL_KANTEN).Value = classKen.KantenRkNm
                FpSpread1_Sheet1.Cells(intFor, COL_KANTEN).RowSpan = 3
                FpSpread1_Sheet1.Cells(intFor, COL_RELOAD).RowSpan = 3
                If classKen.KantenCd = -1 Then
                    FpSpread1_Sheet1.Cells(intFor, COL_RELOAD).Locked = True
                End If
                Dim intHYO As Integer
                For intHYO = 0 To strHYOKA.Length - 1
                    SetCellValue(intFor + intHYO, COL_HYOKA, strHYOKA(intHYO))
                    If classKen.KantenCd <> -1 Then
                        ' Existing text for this term, subject, viewpoint and evaluation from the
                        ' teacher list.
                        Dim sintan As ComTeacher.TC_SINDAN_KAN = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, G_Gaki, G_SubjectCd, intKEN, strHYOKA(intHYO))
                        FpSpread1_Sheet1.Cells(intFor + intHYO, COL_GAKUSYU).Value = sintan.Sindanbun
                    Else
                        FpSpread1_Sheet1.Cells(intFor + intHYO, COL_GAKUSYU).Locked = True
                        FpSpread1_Sheet1.Cells(intFor + intHYO, COL_GAKUSYU).BackColor = CLR_LOCKED
                    End If
                    ' The key stores the master's code, so the rows of a missing viewpoint carry
                    ' -1 and ReflectSindanbun skips them.
                    FpSpread1_Sheet1.Cells(intFor + intHYO, COL_KEY).Value = classKen.KantenCd
                Next
                ' After the three blocks intFor is 10, the overall block's first row.
                intFor += 3
            Next

            '総評
            FpSpread1_Sheet1.Cells(intFor, COL_KANTEN).Value = "総評"
            FpSpread1_Sheet1.Cells(intFor, COL_KANTEN).RowSpan = 3
            FpSpread1_Sheet1.Cells(intFor, COL_RELOAD).RowSpan = 3
            Dim intSOU As Integer
            For intSOU = 0 To strHYOKA.Length - 1
                SetCellValue(intFor + intSOU, COL_HYOKA, strHYOKA(intSOU))
                ' Term 9 shows the overall block empty, matching the cells SpreadInitailize
                ' restyles for that term.
                If G_Gaki <> 9 Then
                    Dim sintan As ComTeacher.TC_SINDAN_KAN = C_TCN.L_TC_SINDAN_KAN.GetSindan(C_TCN, G_Gaki, G_SubjectCd, 99, strHYOKA(intSOU))
                    FpSpread1_Sheet1.Cells(intFor + intSOU, COL_GAKUSYU).Value = sintan.Sindanbun
                    ' 99 is the overall block's key in both branches, so ReflectSindanbun and the
                    ' reload buttons can recognise these rows.
                    FpSpread1_Sheet1.Cells(intFor + intSOU, COL_KEY).Value = 99
                Else
                    FpSpread1_Sheet1.Cells(intFor + intSOU, COL_GAKUSYU).Value = String.Empty
                    FpSpread1_Sheet1.Cells(intFor + intSOU, COL_KEY).Value = 99
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' 観点・評価別診断文をDBに保存する
    ''' </summary>
    Private Sub ReflectSindanbun()
        ' With no test code for the current term and subject, nothing is written back.
        Dim strTestCd As String = C_TCN.L_TC_SAIYO.GetSindanTestCd(G_Gaki, G_SubjectCd)
        If String.IsNullOrEmpty(strTestCd) Then Exit Sub

        Dim i As Integer
        For i = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1
            Dim intKanten As Integer
            ' Every data row from 1 to 12 is visited, giving one record per viewpoint and
            ' evaluation.
            intKanten = CInt(FpSpread1_Sheet1.Cells(i, COL_KEY).Value)
            ' Rows of a viewpoint missing from the master carry -1.
            If intKanten = -1 Then Continue For
            ' The overall texts are not loaded for the year total, so they are not stored either.
            If intKanten = 99 AndAlso G_Gaki = 9 Then Continue For
            Dim strHyoka As String = FpSpread1_Sheet1.Cells(i, COL_HYOKA).Text
            ' Looks up the record by test code, subject, converted viewpoint code and evaluation;
            ' KantenCd -1 means none exists yet.
            Dim siTc As ComTeacher.TC_SINDAN_KAN = C_TCN.L_TC_SINDAN_KAN.FindData(strTestCd, G_SubjectCd, clsUtil.GetPKanten(intKanten), strHyoka)

            ' A new record is filled with the current teacher, test code, grade, subject,
            ' viewpoint and evaluation and registered with SetData before its text is set.
            If siTc.KantenCd = -1 Then
                siTc.TeacherId = G_TeacherId
                siTc.TestCd = strTestCd
                siTc.Nen = G_Nen
                siTc.SubjectCd = G_SubjectCd
                siTc.KantenCd = clsUtil.GetPKanten(intKanten)
                siTc.Hyoka = strHyoka
                C_TCN.L_TC_SINDAN_KAN.SetData(siTc)
            End If
            ' The grid text is assigned for found and new records alike; nothing reaches the
            ' database until SaveSindanbun.
            siTc.Sindanbun = FpSpread1_Sheet1.Cells(i, COL_GAKUSYU).Text

        Next
    End Sub

    Private Function SaveSindanbun() As Boolean
        ' Grid edits are reflected first so the update writes the current texts.
        ReflectSindanbun()
        SaveSindanbun = False

        Try
            ComDB.DBGlobal.G_DB.Connect()
            Try
                ' The update runs in one transaction: it is committed on success, or rolled back
                ' and rethrown on any exception, and Finally closes the connection either way.
                ComDB.DBGlobal.G_DB.BeginTransaction()

                C_TCN.L_TC_SINDAN_KAN.updateM_SINDAN_KAN()

                ComDB.DBGlobal.G_DB.Commit()
                ' True is set only after the commit.
                SaveSindanbun = True
            Catch ex As Exception
                ComDB.DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try
    End Function

    Private Function CheckValue(ByVal strValue As String) As Boolean
        ' Text in any other column is always accepted.
        If FpSpread1_Sheet1.ActiveColumnIndex = COL_GAKUSYU Then
            'バイト数で計算する
            If clsUtil.LenB(strValue) > 136 Then
                '文字数オーバーです。
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.文字数オーバー, "全角６８")
                ' Returning False cancels the focus move in both handlers; 136 is twice the 68
                ' full-width characters named in the message and the header.
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' スプレッドの初期設定
    ''' </summary>
    Private Sub SpreadInitailize()
        ' Reset clears content and styles, so the whole layout below is rebuilt on every search.
        FpSpread1_Sheet1.Reset()
        FpSpread1_Sheet1.RowHeaderVisible = False
        FpSpread1_Sheet1.ColumnHeaderVisible = False
        ' One header row plus four blocks of three rows gives 13 rows; the five columns match the
        ' COL_ constants.
        FpSpread1_Sheet1.RowCount = FIXED_ROWS + 12
        FpSpread1_Sheet1.ColumnCount = 5

        '******************************************************
        '行の高さを設定
        '******************************************************
        Dim i As Integer
        FpSpread1_Sheet1.Rows(0).Height = 20
        For i = 1 To FpSpread1_Sheet1.RowCount - 1
            FpSpread1_Sheet1.Rows(i).Height = 19
        Next

        '******************************************************
        '観点
        '******************************************************
        '幅設定
        FpSpread1_Sheet1.Columns(COL_KANTEN).Width = 38
        '列タイトル
        FpSpread1_Sheet1.Cells(0, COL_KANTEN).Value = "観点"

        '******************************************************
        '評価
        '******************************************************
        '幅設定
        FpSpread1_Sheet1.Columns(COL_HYOKA).Width = 38
        '列タイトル
        FpSpread1_Sheet1.Cells(0, COL_HYOKA).Value = "評価"

        '******************************************************
        '観点別学習の様子
        '******************************************************
        '幅設定
        FpSpread1_Sheet1.Columns(COL_GAKUSYU).Width = 299 + 283 + 132
        '列タイトル
        FpSpread1_Sheet1.Cells(0, COL_GAKUSYU).Value = "学習の様子(観点別)　※全角68文字まで"
        ' The text column's header also spans the reload column.
        FpSpread1_Sheet1.Cells(0, COL_GAKUSYU).ColumnSpan = 2

        '******************************************************
        '再読込ボタン
        '******************************************************
        '幅設定
        FpSpread1_Sheet1.Columns(COL_RELOAD).Width = 34 + 42
        'キー列
        FpSpread1_Sheet1.Columns(COL_KEY).Width = 0
        ' The key column is hidden but still filled by SetKantenData.
        FpSpread1_Sheet1.Columns(COL_KEY).Visible = False

        'フォント設定
        FpSpread1.CustomCellSetText(0, 0, FIXED_ROWS - 1, FpSpread1_Sheet1.ColumnCount - 1, _
                                  FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, _
                                  "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_KANTEN, FpSpread1_Sheet1.RowCount - 1, COL_KANTEN, _
                                    FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, CType(4, FarPoint.Win.TextOrientation), True, True, _
                                    "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_HYOKA, FpSpread1_Sheet1.RowCount - 1, COL_HYOKA, _
                    FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, _
                    "ＭＳ ゴシック", 9.75, FontStyle.Regular, ImeMode.Disable, True, False)
        ' Text cells are left aligned, use Hiragana input and get a smaller font than the label
        ' cells.
        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_GAKUSYU, FpSpread1_Sheet1.RowCount - 1, COL_GAKUSYU, _
                    FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                    "ＭＳ ゴシック", 8.75, FontStyle.Regular, ImeMode.Hiragana, False, True)
        FpSpread1_Sheet1.Cells(FIXED_ROWS, COL_GAKUSYU, FpSpread1_Sheet1.RowCount - 1, COL_GAKUSYU).BackColor = Color.Empty
        FpSpread1.CustomCellSetFocusPosition(FIXED_ROWS, COL_GAKUSYU, FpSpread1_Sheet1.RowCount - 1, COL_GAKUSYU, _
                    CType(2, FarPoint.Win.Spread.CellType.EditorFocusCursorPosition))

        ' Rows RowCount-3 to RowCount-1, that is 10 to 12, are the overall block; for term 9 they
        ' are restyled and given the locked color.
        If G_Gaki = 9 Then '学年集計時は観点別学習の様子記入不可
            ' 選択行を設定
            FpSpread1.CustomCellSetText(FpSpread1_Sheet1.RowCount - 3, COL_GAKUSYU, FpSpread1_Sheet1.RowCount - 1, COL_GAKUSYU, _
                         FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                         "ＭＳ ゴシック", 8.75, FontStyle.Regular, ImeMode.Hiragana, True, False)
            FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.RowCount - 3, COL_GAKUSYU, FpSpread1_Sheet1.RowCount - 1, COL_GAKUSYU).BackColor = CLR_LOCKED
        End If

        Dim classButton As FarPoint.Win.Spread.CellType.ButtonCellType
        For i = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1
            ' A fresh button cell type is set on every data row; the three-row spans set later in
            ' SetKantenData show one button per block.
            classButton = New FarPoint.Win.Spread.CellType.ButtonCellType()
            classButton.Text = "再読込"
            With FpSpread1_Sheet1.Cells(i, COL_RELOAD)
                .CellType = classButton
                .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                .TabStop = False
                .Locked = False
            End With
        Next
        If G_Gaki = 9 Then '学年集計時は再読込を無効にする
            ' For term 9 the overall block's reload button is locked too.
            FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.RowCount - 3, COL_RELOAD, FpSpread1_Sheet1.RowCount - 1, COL_RELOAD).Locked = True
        End If

        '背景色設定
        For i = 0 To FIXED_ROWS - 1
            FpSpread1_Sheet1.Rows(i).BackColor = ComShare.CS.clsCst.Color_強調タイトルベース
        Next

        ' Together with the next loop this colors the viewpoint column of all data rows 1 to 12.
        For i = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 4
            FpSpread1_Sheet1.Cells(i, COL_KANTEN).BackColor = ComShare.CS.clsCst.Color_強調タイトルベース
        Next

        For i = FpSpread1_Sheet1.RowCount - 3 To FpSpread1_Sheet1.RowCount - 1
            FpSpread1_Sheet1.Cells(i, COL_KANTEN).BackColor = ComShare.CS.clsCst.Color_強調タイトルベース
        Next

        For i = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1
            FpSpread1_Sheet1.Cells(i, COL_HYOKA).BackColor = ComShare.CS.clsCst.Color_強調タイトルベース
        Next

        '罫線をつける
        For i = 0 To FpSpread1_Sheet1.ColumnCount - 1
            ' Black lines are drawn column by column and then row by row across the whole sheet.
            FpSpread1.CustomCellSetLineOnly(0, i, FpSpread1_Sheet1.RowCount - 1, i, Color.Black, 1, False, False, True, False)
        Next
        For i = 0 To FpSpread1_Sheet1.RowCount - 1
            FpSpread1.CustomCellSetLineOnly(i, 0, i, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        Next


    End Sub

    Private Sub SetCellValue(ByVal intRow As Integer, ByVal intCol As Integer, ByVal Value As Object)
        ' Strings are written as they are, and A, B or C also get their fore color; any other
        ' value is converted to Integer and passed through gfncEmptyCnvInt.
        If TypeOf Value Is String Then
            FpSpread1_Sheet1.Cells(intRow, intCol).Value = Value
            Dim strValue As String = CType(Value, String)
            If strValue = "A" Then
                FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = CLR_A
            ElseIf strValue = "B" Then
                FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = CLR_B
            ElseIf strValue = "C" Then
                FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = CLR_C
            End If
        Else
            FpSpread1_Sheet1.Cells(intRow, intCol).Value = clsUtil.gfncEmptyCnvInt(CType(Value, Integer))
        End If
    End Sub

#End Region



End Class
