' Lets the user link each current-year child in P_JD_BASE to a school-wide management record
' loaded into _L_JD_MANAGEMENT, then saves the record statuses. FpSpread1 lists the records for
' the year, grade and class picked in the three combos. FpSpread3 lists the non-deleted
' current-year children, and FpSpread2 shows, row for row beside it, the record each child is
' linked to. A link is the child's NewManagementNo plus Status 1 on the record; drag and drop,
' double-click, matching and the release buttons change these in memory, then rebuild the spreads
' in the order previous-year, current-year, linked, because the linked column reads tags that the
' current-year rebuild writes. OK writes statuses in one transaction, and Close restores every
' NewManagementNo from the snapshot taken at load.
Option Explicit On
Imports ComClass.LIST_JD_MANAGEMENT
Imports ComClass.LIST_JD_BASE

Public Class F_CLASS_JIDOU_MANAGEMENT

#Region "メンバー変数"

    ''' <summary>
    ''' Grade of the current-year class. SetGakunenCombo preselects grade P_Nen - 1, and the
    ''' current-year heading shows it. With the -1 default no grade matches, so the first grade is
    ''' picked.
    ''' </summary>
    Public Property P_Nen As Integer = -1
    ''' <summary>
    ''' Written into the class column of every current-year row and into the current-year heading.
    ''' </summary>
    Public Property P_Kumi As String = String.Empty
    ''' <summary>
    ''' The caller's children, edited in place: NewManagementNo holds each child's link. It must be
    ''' set before the form loads, because Form_Load iterates it straight away.
    ''' </summary>
    Public Property P_JD_BASE As ComClass.LIST_JD_BASE = Nothing

    ''' <summary>
    ''' Rebuilt from the database at load and after distributed data is read. It feeds the combos
    ''' and FpSpread1, and the Status of its items carries the link state that OnOkButton writes
    ''' back.
    ''' </summary>
    Private _L_JD_MANAGEMENT As ComClass.LIST_JD_MANAGEMENT = Nothing
    ''' <summary>
    ''' True while code fills the combos, so that their SelectedIndexChanged handlers return early
    ''' instead of rebuilding the spreads once per programmatic index change.
    ''' </summary>
    Private _LoadFlag As Boolean = True

    ''' <summary>
    ''' Each child's NewManagementNo at load, in P_JD_BASE.LIST order. OnCloseButton restores the
    ''' values by index, so the list's count and order must not change while the form is open.
    ''' </summary>
    Private _Backup As New List(Of String)

    ''' <summary>
    ''' Selection ranges of the spread last released with the mouse. A later press inside them
    ''' starts a drag, and only the first range's Row is used as the dragged row.
    ''' </summary>
    Private _Selection As FarPoint.Win.Spread.Model.CellRange() = Nothing
    ''' <summary>
    ''' Spread that _Selection was taken from. DragDrop compares the drop target with it to tell a
    ''' reorder inside FpSpread2 from a move between FpSpread1 and FpSpread2.
    ''' </summary>
    Private _DragSpread As ComSpread.ComSpread = Nothing

#End Region

#Region "スプレッド定数"

    '前年度児童
    Private Const L_COL_Kumi As Integer = 0
    ''' <summary>
    ''' These, with the class column above, are the column indexes of FpSpread1. Its ManagementNo
    ''' cell also carries the row's JD_MANAGEMENT in its Tag.
    ''' </summary>
    Private Const L_COL_MeiboNo As Integer = 1
    Private Const L_COL_Name As Integer = 2
    Private Const L_COL_Sex As Integer = 3
    Private Const L_COL_ManagementNo As Integer = 4

    '今年度児童
    Private Const R_COL_Kumi As Integer = 0
    ''' <summary>
    ''' Column indexes of FpSpread3. The class cell's Tag holds the child's JD_BASE, and the
    ''' ManagementNo cell's Tag holds the linked JD_MANAGEMENT, or Nothing when the child is
    ''' unlinked.
    ''' </summary>
    Private Const R_COL_MeiboNo As Integer = 1
    Private Const R_COL_Name As Integer = 2
    Private Const R_COL_Sex As Integer = 3
    Private Const R_COL_ManagementNo As Integer = 4

    '中央
    Private Const C_COL_Name As Integer = 0
    ''' <summary>
    ''' Column indexes of FpSpread2, which SetHimozukeJido fills from FpSpread3's tags; the arrow
    ''' column is non-empty only on linked rows.
    ''' </summary>
    Private Const C_COL_Sex As Integer = 1
    Private Const C_COL_ManagementNo As Integer = 2
    Private Const C_COL_Arrow As Integer = 3

#End Region

#Region "ドラッグ制御部分 D&D"

    Private msprDrag As ComSpread.ComSpread           '// ドラッグ元スプレッド
    Private mcrDrag() As FarPoint.Win.Spread.Model.CellRange    '// ドラッグ元選択範囲
    Private mstrDragData() As String            '// ドラッグ対象データ

    Private mouseDownPoint As New Point         '// MouseDownイベントの座標(クライアント座標)
    Private IsDragging As Boolean = False       '// ドラッグ中かどうか
    Friend mbolOkFlg As Boolean
    Private mblnEditFlg As Boolean = False      '２重登録防止フラグ
    Private mblnTojiruBtn As Boolean = True     '閉じるボタン押下可フラグ
    Private mblnHaifuBtn As Boolean = False     '配布ボタン押下可フラグ

#End Region

#Region "上下スクロールフリーズ部分"

    ''' <summary>
    ''' Last FpSpread2 row seen by DragOver during the current drag. -1 means none yet, and
    ''' MouseDown resets it just before each drag starts.
    ''' </summary>
    Private _DragOverRow As Integer = -1

#End Region

#Region "フォームロード"

    '-------------------------------------------------------------------------------
    ' フォームロード
    '-------------------------------------------------------------------------------
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '初期処理
        _LoadFlag = True

        '全校管理情報の取得
        Try
            ' Connect and DisConnect sit in Try/Finally so the connection is closed even when
            ' building the list throws. The list is built while connected.
            ComDB.DBGlobal.G_DB.Connect(ComShare.GL.Path.P_ORIGINALDB, False)
            _L_JD_MANAGEMENT = New ComClass.LIST_JD_MANAGEMENT(ComDB.DBGlobal.G_DB)
        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

        '現在の今年度児童情報のBackup
        For Each JD_BASE As ComClass.JD_BASE In P_JD_BASE.LIST
            ' The snapshot is taken before anything can edit the links, so it is the state that
            ' Close returns to.
            _Backup.Add(JD_BASE.NewManagementNo)
        Next

        '年度コンボボックスのセット
        SetNendoCombo()

        '学年コンボボックスのセット
        SetGakunenCombo()

        '組コンボボックスのセット
        SetKumiCombo()

        '前年度児童の設定
        SetZennenndoJido()

        '今年度児童の設定
        SetKonnendoJido()

        '紐付け児童の設定
        SetHimozukeJido()

        '通常レコードの背景色を変更
        FpSpread1_Sheet1.AlternatingRows(1).BackColor = ComShare.CS.clsCst.Color_Alternate
        ' _LoadFlag is still True here, so the SelectedIndex changes made by the combo setup above
        ' raised no handler rebuilds; it is cleared only once every spread is filled.
        FpSpread2_Sheet1.AlternatingRows(1).BackColor = ComShare.CS.clsCst.Color_Alternate
        FpSpread3_Sheet1.AlternatingRows(1).BackColor = ComShare.CS.clsCst.Color_Alternate

        '初期処理
        _LoadFlag = False

    End Sub

#End Region

#Region "年度・学年・組切替"

    '-------------------------------------------------------------------------------
    '年度選択イベント
    '-------------------------------------------------------------------------------
    Private Sub cmbNendo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNendo.SelectedIndexChanged

        '読み込み中は抜ける
        If _LoadFlag = True Then Exit Sub

        '初期処理
        _LoadFlag = True

        '学年コンボボックスのセット
        SetGakunenCombo()

        '組コンボボックスのセット
        SetKumiCombo()

        '初期処理
        _LoadFlag = False

        '前年度児童情報の設定
        SetZennenndoJido()

    End Sub

    '-------------------------------------------------------------------------------
    '学年選択イベント
    '-------------------------------------------------------------------------------
    Private Sub cmbGakunen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGakunen.SelectedIndexChanged

        '読み込み中は抜ける
        If _LoadFlag = True Then Exit Sub

        '初期処理
        _LoadFlag = True

        '組コンボボックスのセット
        SetKumiCombo()

        '初期処理
        _LoadFlag = False

        '前年度児童情報の設定
        SetZennenndoJido()

    End Sub

    '-------------------------------------------------------------------------------
    '組選択イベント
    '-------------------------------------------------------------------------------
    Private Sub cmbClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbClass.SelectedIndexChanged

        '読み込み中は抜ける
        If _LoadFlag = True Then Exit Sub

        '前年度児童情報の設定
        SetZennenndoJido()

    End Sub

#End Region

#Region "スプレッドイベント"

#Region "ドラッグ制御部分 D&D "

    '---------------------------------------------------------------------------
    ' [　処理名　]　ドラッグドロップ処理
    ' [　説　明　]　ドロップされた行を移動させる
    ' [　機　能　]
    ' [　戻り値　]
    ' [　備　考　]
    '--------------------------------------------------------------------------
    Private Sub sprJidou_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles FpSpread1.DragDrop, FpSpread2.DragDrop

        ' The drop row comes from hit-testing the screen point after conversion to the target's
        ' client coordinates. FpSpread2 rows line up one to one with FpSpread3 rows, which is what
        ' the move methods read.
        Dim txt As ComSpread.ComSpread = CType(sender, ComSpread.ComSpread)
        Dim cr As FarPoint.Win.Spread.Model.CellRange
        Dim ptClient As Point = txt.PointToClient(New Point(e.X, e.Y))

        cr = txt.GetCellFromPixel(0, 0, ptClient.X, ptClient.Y)

        ' Same spread means a reorder; different spread means a link or an unlink between the
        ' previous-year list and the linked column.
        If txt Is _DragSpread Then

            '同じスプレッド内ドラッグ

            If txt IsNot FpSpread2 Then
                ' Reordering inside FpSpread1 is not supported, so drops there are ignored.
                Exit Sub
            End If

            ' Swaps the links of the dragged row and the drop row. For example, dragging row 2
            ' (linked to record A) onto row 5 (unlinked) leaves row 5 linked to A and row 2 empty.
            MoveHimozukeJido(_Selection(0).Row, cr.Row)

        Else

            'パートナーのスプレッドからドラッグ

            If _DragSpread Is FpSpread1 Then
                ' A previous-year record dropped on FpSpread2 is linked to the child on the drop
                ' row, replacing any link that row had.
                MoveZennenJido(_Selection(0).Row, cr.Row)
            Else
                ' The remaining case is a drag from FpSpread2 onto FpSpread1, which releases the
                ' dragged row's link; where it lands on FpSpread1 does not matter.
                UnsetHimozukeJido(_Selection(0).Row)
            End If

        End If

    End Sub

    '------------------------------------------------------------------------------
    ' [　処理名　]　ドラッグエンター処理
    ' [　説　明　]　各スプレッドへのドラッグドロップ許可
    ' [　機　能　]
    ' [　戻り値　]
    ' [　備　考　]
    '-------------------------------------------------------------------------------
    Private Sub sprJidou_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles FpSpread1.DragEnter, FpSpread2.DragEnter
        ' Both spreads accept every drag as a move; whether the drop does anything is decided in
        ' DragDrop.
        e.Effect = DragDropEffects.Move
    End Sub

    '------------------------------------------------------------------------------
    ' [　処理名　]　マウスダウン
    ' [　説　明　]　ドラッグ対象の列を設定
    ' [　機　能　]
    ' [　戻り値　]
    ' [　備　考　]
    '-------------------------------------------------------------------------------
    Private Sub sprJidou_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles FpSpread1.MouseDown, FpSpread2.MouseDown

        ' A drag takes two presses. MouseUp first records the spread and its selection, and a
        ' later single left press inside that selection starts DoDragDrop.
        Dim txt As ComSpread.ComSpread = CType(sender, ComSpread.ComSpread)

        ' Only the left button selects, links or drags.
        If e.Button <> Windows.Forms.MouseButtons.Left Then

            '左ボタン以外は無視

        Else

            ' A double-click on FpSpread1 links its active row to FpSpread2's active row, the same
            ' as dropping it there. MoveZennenJido ignores the case where either active index is
            ' -1.
            If e.Clicks = 2 Then

                If txt IsNot FpSpread1 Then
                    Exit Sub
                End If

                '前年度児童は紐付くものが決まっているので管理番号設定ではなくD&Dと同じ処理を行う
                MoveZennenJido(FpSpread1_Sheet1.ActiveRowIndex, FpSpread2_Sheet1.ActiveRowIndex)

            Else

                'D&D キャンセル
                If txt IsNot _DragSpread Then
                    ' A press on the other spread drops the pending selection, so a stale
                    ' selection from one spread can never be dragged from the other.
                    _DragSpread = Nothing
                    _Selection = Nothing
                    Exit Sub
                End If

                'D&Dできない
                If _Selection Is Nothing Then
                    ' No MouseUp has been recorded since the last cancel, so there is nothing to
                    ' drag.
                    Exit Sub
                End If

                ' MouseEventArgs coordinates are already client coordinates, so no PointToClient
                ' conversion is needed here, unlike in the drag handlers.
                Dim crPos As FarPoint.Win.Spread.Model.CellRange = txt.GetCellFromPixel(0, 0, e.X, e.Y)

                'Selectionの中のどこをクリックしたかを調べる
                Dim crTemp As FarPoint.Win.Spread.Model.CellRange
                Dim dmpFlg As Boolean = False
                For Each crTemp In _Selection
                    ' A range covers rows Row through Row + RowCount - 1. For example, Row 3 with
                    ' RowCount 2 covers rows 3 and 4, so a press on row 5 does not start a drag.
                    If crTemp.Row <= crPos.Row AndAlso crPos.Row <= crTemp.Row + crTemp.RowCount - 1 Then
                        dmpFlg = True
                        Exit For
                    End If
                Next
                ' A press outside the recorded selection behaves as a normal click.
                If dmpFlg = False Then Exit Sub

                '指定したセルから始まる文字列をD&Dする(データはなんでもよい)
                _DragOverRow = -1
                ' The payload is an empty string because DragDrop reads _Selection instead.
                ' DoDragDrop does not return until the drop or cancel completes.
                txt.DoDragDrop("", DragDropEffects.Copy Or DragDropEffects.Move)

            End If

        End If

    End Sub

    '---------------------------------------------------------------------------
    ' [　処理名　]　マウスアップ処理
    ' [　説　明　]　ドラッグ元スプレッドと選択範囲を記録する
    ' [　機　能　]
    ' [　戻り値　]
    ' [　備　考　]
    '--------------------------------------------------------------------------
    Private Sub sprJidou_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles FpSpread1.MouseUp, FpSpread2.MouseUp

        ' Recorded on every release, including plain clicks, so the next press can decide whether
        ' to drag.
        _DragSpread = CType(sender, ComSpread.ComSpread)
        _Selection = _DragSpread.ActiveSheet.GetSelections

    End Sub

    '---------------------------------------------------------------------------
    ' [　処理名　]　今年度スプレッド ドラッグ時スクロール
    ' [　説　明　]　ドラッグ中に表示範囲の上端・下端付近に入った場合
    ' 　　　　　　　一行ずつスクロールする
    ' [　機　能　]
    ' [　戻り値　]
    ' [　備　考　]
    '--------------------------------------------------------------------------
    Private Sub FpSpread2_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FpSpread2.DragOver

        ' FpSpread2 is the only spread that auto-scrolls during a drag, since it is the one rows
        ' are dropped onto and reordered in.
        Dim ptClient As Point = FpSpread2.PointToClient(New Point(e.X, e.Y))

        Dim cr As FarPoint.Win.Spread.Model.CellRange
        Dim vtop As Integer
        Dim vbottom As Integer

        cr = FpSpread2.GetCellFromPixel(0, 0, ptClient.X, ptClient.Y)

        ' Pointer over no data row (for example a header or empty area): no scrolling.
        If cr.Row < 0 Then
            Exit Sub
        End If

        ' The first DragOver of a drag only records the row, so scrolling starts after the pointer
        ' has moved at least one row.
        If _DragOverRow = -1 Then
            _DragOverRow = cr.Row
            Exit Sub
        Else
            ' DragOver fires repeatedly while the pointer rests; scrolling only on a row change
            ' stops a stationary pointer from scrolling forever.
            If _DragOverRow = cr.Row Then
                Exit Sub
            End If
        End If

        ' Viewport 0 is the spread's only viewport here; the edge zones are measured from its
        ' visible top and bottom rows.
        vtop = FpSpread2.GetViewportTopRow(0)
        vbottom = FpSpread2.GetViewportBottomRow(0)

        Dim threadSleepTime As Integer = 0
        Dim scrollTo As Integer = 0

        If _DragOverRow < cr.Row Then

            ' Moving down with vbottom 20: row 17 (>16) scrolls with a 150 ms pause, row 13 (>12)
            ' with a 400 ms pause, and row 12 only updates _DragOverRow.
            If cr.Row > vbottom - 4 Then
                threadSleepTime = 150
                _DragOverRow = cr.Row
            ElseIf cr.Row > vbottom - 8 Then
                threadSleepTime = 400
                _DragOverRow = cr.Row
            Else
                _DragOverRow = cr.Row
                Exit Sub
            End If

            '一つ下にスクロール
            scrollTo = vtop + 1

        Else

            ' Moving up with vtop 5: row 8 (<9) scrolls with a 150 ms pause, row 12 (<13) with a
            ' 400 ms pause, and row 13 only updates _DragOverRow.
            If cr.Row < vtop + 4 Then
                threadSleepTime = 150
                _DragOverRow = cr.Row
            ElseIf cr.Row < vtop + 8 Then
                threadSleepTime = 400
                _DragOverRow = cr.Row
            Else
                _DragOverRow = cr.Row
                Exit Sub
            End If

            '一つ上にスクロール
            scrollTo = vtop - 1

        End If

        'スクロール
        FpSpread2.SetViewportTopRow(0, scrollTo)
        ' DoEvents repaints the new viewport before the pause. The sleep length sets the scroll
        ' speed, faster nearer the edge, and blocks the UI thread meanwhile.
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(threadSleepTime)

    End Sub

#End Region

    '-------------------------------------------------------------------------------
    '今年度児童同時スクロール
    '-------------------------------------------------------------------------------
    Private Sub sprJido_TopChange(sender As Object, e As FarPoint.Win.Spread.TopChangeEventArgs) Handles FpSpread2.TopChange, FpSpread3.TopChange

        ' Keeps FpSpread2 and FpSpread3 at the same top row, so each child stays level with its
        ' linked record whichever spread is scrolled.
        If sender.Equals(FpSpread2) Then
            FpSpread3.SetViewportTopRow(0, e.NewTop)
        Else
            FpSpread2.SetViewportTopRow(0, e.NewTop)
        End If

    End Sub

#End Region

#Region "OKボタン押下イベント"

    '-------------------------------------------------------------------------------
    'OKボタン押下イベント
    '-------------------------------------------------------------------------------
    Protected Overrides Function OnOkButton() As Boolean

        ' The result stays False only if an exception is thrown, and that exception is rethrown,
        ' so a normal return is always True.
        Dim ret As Boolean = False

        Try

            ' Uses the default connection, unlike the loads, which open P_ORIGINALDB.
            ComDB.DBGlobal.G_DB.Connect()
            ComDB.DBGlobal.G_DB.BeginTransaction()

            For Each JidouManagement As ComClass.JD_MANAGEMENT In _L_JD_MANAGEMENT.LIST
                ' Status 0 (unlinked or released) is written as 0, and Status 1 (linked in this
                ' session) is written as 2. Records already at 2 are not rewritten; matching also
                ' skips 2 as well as 1.
                If JidouManagement.Status = 0 Then
                    ComClass.LIST_JD_MANAGEMENT.updateD_JIDO_MANAGEMENT(ComDB.DBGlobal.G_DB, JidouManagement.ManagementNo, 0)
                Else
                    If JidouManagement.Status = 1 Then
                        ComClass.LIST_JD_MANAGEMENT.updateD_JIDO_MANAGEMENT(ComDB.DBGlobal.G_DB, JidouManagement.ManagementNo, 2)
                    End If
                End If
            Next

            ' Only statuses are saved here. The links themselves stay in the caller's P_JD_BASE
            ' objects through NewManagementNo.
            ComDB.DBGlobal.G_DB.Commit()
            ret = True

        Catch ex As Exception

            ' Any failed update rolls back all of them, so the database never holds a partial set
            ' of statuses.
            ComDB.DBGlobal.G_DB.RollBack()
            Throw

        Finally

            ' Runs after commit or rollback, so the connection is closed on both paths.
            ComDB.DBGlobal.G_DB.DisConnect(True)

        End Try

        Return ret

    End Function

#End Region

#Region "閉じるイベント"

    '-------------------------------------------------------------------------------
    '閉じるボタン押下イベント
    '-------------------------------------------------------------------------------
    Protected Overrides Function OnCloseButton() As Boolean

        ' Answering No keeps the form open with its edits.
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Q259) = System.Windows.Forms.DialogResult.No Then
            Return False
        End If

        '保存していないのでBackupに戻しておく
        For i As Integer = 0 To P_JD_BASE.LIST.Count - 1
            ' Children are restored by index from _Backup. Statuses changed on _L_JD_MANAGEMENT
            ' items are not touched, but that list is rebuilt from the database the next time the
            ' form loads.
            P_JD_BASE.LIST.Item(i).NewManagementNo = _Backup(i)
        Next

        Return True

    End Function

#End Region

#Region "秘ボタンイベント"

    '-------------------------------------------------------------------------------
    '戻す(全員)で全ての児童の設定を開放する
    '-------------------------------------------------------------------------------
    Private Sub btnMisetteiAll_Click(sender As Object, e As EventArgs) Handles btnMisetteiAll.Click

        ' Confirms before releasing every link; No leaves everything unchanged.
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Q260) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'セットされている児童の設定を開放する
        UnsetAll()

        '前年度児童の設定
        SetZennenndoJido()

        '全校共通児童の設定
        SetKonnendoJido()

        '紐付け児童の設定
        SetHimozukeJido()

        '設定を開放しました
        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.I261)

    End Sub

    '-------------------------------------------------------------------------------
    '戻す(選択)ボタン押下
    '-------------------------------------------------------------------------------
    Private Sub btnMisetteiSel_Click(sender As Object, e As EventArgs) Handles btnMisetteiSel.Click

        ' Releases the link on FpSpread2's active row. -1 is ignored, and on an unlinked row
        ' nothing changes except that FpSpread1's active row moves back to the top.
        UnsetHimozukeJido(FpSpread2_Sheet1.ActiveRowIndex)
    End Sub

    '-------------------------------------------------------------------------------
    '配布データの読み込み
    '-------------------------------------------------------------------------------
    Private Sub btnReadData_Click(sender As Object, e As EventArgs) Handles btnReadData.Click

        '二重読み込みの防止
        If _L_JD_MANAGEMENT.LIST.Count > 0 Then
            '今までの児童情報が全て無くなることの確認
            If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Q262) = System.Windows.Forms.DialogResult.No Then
                ' The list already holds records, and reading replaces them, so the user must
                ' confirm losing them.
                Return
            End If
        Else
            '全校の児童がいないことの確認
            If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Q263) = System.Windows.Forms.DialogResult.No Then
                ' With an empty list, a different confirmation is shown before reading.
                Return
            End If
        End If

        '配布データ選択フォームを起動
        Dim MeiboCreatror As New MeiboCreatror

        '明示的にLoadDataType.全校管理を設定
        '検索年度・検索組については設定なし
        If MeiboCreatror.SelectMeibo(Me, True, String.Empty, MeiboCreatror.LoadDataType.全校管理) = False Then
            ' False from SelectMeibo means the user cancelled the selection, so nothing is read
            ' and the current list stays.
            Exit Sub
        End If

        '配布データの読み込み
        MeiboCreatror.UpdateD_JIDO_MANAGEMENT(ComDB.DBGlobal.G_DB)

        '全校管理情報の取得
        Try
            ' The list is reloaded from the database, so the combos and spreads rebuilt below show
            ' the data just written.
            ComDB.DBGlobal.G_DB.Connect(ComShare.GL.Path.P_ORIGINALDB, False)
            _L_JD_MANAGEMENT = New ComClass.LIST_JD_MANAGEMENT(ComDB.DBGlobal.G_DB)
        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

        '年度コンボボックスのセット
        SetNendoCombo()

        '学年コンボボックスのセット
        SetGakunenCombo()

        '組コンボボックスのセット
        SetKumiCombo()

        '前年度集団の設定
        SetZennenndoJido()

        '今年度集団の設定
        SetKonnendoJido()

        '紐付け集団の設定
        SetHimozukeJido()

        'データを読み込みました
        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.I264)

    End Sub

#End Region

#Region "一致で紐付けボタン"

    '-------------------------------------------------------------------------------
    'マッチングボタン押下イベント
    '-------------------------------------------------------------------------------
    Private Sub btnMatching_Click(sender As Object, e As EventArgs) Handles btnMatching.Click

        ' Matching needs school-wide records; with none, an error message is shown and nothing
        ' changes.
        If _L_JD_MANAGEMENT.LIST.Count = 0 Then
            'マッチングする全校児童がいないことの通知
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.E265)
            Exit Sub
        End If

        ' Matching replaces all current links, so it is confirmed first.
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Q266) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'マッチングの前にセットされている全ての児童設定を開放する
        UnsetAll()

        '前年度全校児童と今年度全校児童のマッチング
        For Each JidoBase As ComClass.JD_BASE In P_JD_BASE.LIST

            ' Every child is cleared first, including deleted ones, so a child that finds no match
            ' ends up unlinked rather than keeping a stale link.
            JidoBase.NewManagementNo = String.Empty

            For Each JidouManagement As ComClass.JD_MANAGEMENT In _L_JD_MANAGEMENT.LIST
                ' Deleted children are never matched. A match needs an identical name, a grade one
                ' higher than the record's (for example a grade 4 child matches a grade 3 record),
                ' and a record not already at Status 1 or 2.
                If JidoBase.DelFlg <> 1 AndAlso _
                   JidoBase.Name = JidouManagement.Name AndAlso _
                   JidoBase.Nen = JidouManagement.Nen + 1 AndAlso _
                   JidouManagement.Status <> 1 AndAlso _
                   JidouManagement.Status <> 2 Then
                    '対象児童を見つけた
                    JidoBase.NewManagementNo = JidouManagement.ManagementNo
                    ' Marking the record as linked stops a later child with the same name from
                    ' taking it, and Exit For keeps only the first free match.
                    JidouManagement.Status = 1
                    Exit For
                End If
            Next

        Next

        '前年度児童の設定
        SetZennenndoJido()

        '全校共通児童の設定
        SetKonnendoJido()

        '紐付け児童の設定
        SetHimozukeJido()

        'マッチングを行いました
        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.I267)

    End Sub

#End Region

#Region "各設定・開放メソッド"

#Region "前年度児童の設定"

    '-------------------------------------------------------------------------------
    '前年度の児童がいればスプレッドに設定する
    '-------------------------------------------------------------------------------
    Private Sub SetZennenndoJido()

        'クリア
        If cmbNendo.SelectedIndex = -1 OrElse cmbGakunen.SelectedIndex = -1 OrElse cmbClass.SelectedIndex = -1 Then
            ' Empty until all three combos have a selection; RowCount 0 also skips the cell
            ' formatting below, which would otherwise address row -1.
            FpSpread1_Sheet1.RowCount = 0
            Exit Sub
        End If

        Dim L_JD_MANAGEMENT As List(Of ComClass.JD_MANAGEMENT)
        ' Index 0 is the "全て" item that SetKumiCombo always adds first, so it selects every class
        ' of the chosen year and grade.
        If cmbClass.SelectedIndex = 0 Then
            L_JD_MANAGEMENT = _L_JD_MANAGEMENT.PickupData(CType(cmbNendo.SelectedItem, Integer), CType(cmbGakunen.SelectedItem, Integer))
        Else
            L_JD_MANAGEMENT = _L_JD_MANAGEMENT.PickupData(CType(cmbNendo.SelectedItem, Integer), CType(cmbGakunen.SelectedItem, Integer), cmbClass.Text)
        End If

        '児童がいない場合は抜ける
        FpSpread1_Sheet1.RowCount = L_JD_MANAGEMENT.Count
        ' Leaving on zero rows also skips the locking and border range below, which needs at least
        ' one row.
        If L_JD_MANAGEMENT.Count = 0 Then Exit Sub

        Dim I As Integer = 0

        For Each JidoManagement As ComClass.JD_MANAGEMENT In L_JD_MANAGEMENT

            FpSpread1_Sheet1.Cells(I, L_COL_Kumi).Value = JidoManagement.Kumi
            FpSpread1_Sheet1.Cells(I, L_COL_MeiboNo).Value = JidoManagement.SyusekiNo
            FpSpread1_Sheet1.Cells(I, L_COL_Name).Value = JidoManagement.Name

            Select Case JidoManagement.Sex
                Case "1"
                    FpSpread1_Sheet1.Cells(I, L_COL_Sex).Value = "男"
                Case "2"
                    FpSpread1_Sheet1.Cells(I, L_COL_Sex).Value = "女"
                Case Else
                    FpSpread1_Sheet1.Cells(I, L_COL_Sex).Value = String.Empty
            End Select

            FpSpread1_Sheet1.Cells(I, L_COL_ManagementNo).Value = JidoManagement.ManagementNo
            ' The record object itself is stored in the Tag, so link and unlink code changes the
            ' same object that _L_JD_MANAGEMENT holds and OK later saves.
            FpSpread1_Sheet1.Cells(I, L_COL_ManagementNo).Tag = JidoManagement

            I += 1

        Next

        ' The focus indicator and interface renderer are reset on every rebuild; the same two
        ' settings are repeated for FpSpread2 and FpSpread3.
        FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpread1.InterfaceRenderer = Nothing

        ' Cells are locked so users cannot edit them; changes happen only through the link
        ' actions.
        FpSpread1_Sheet1.Cells(0, 0, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1).Locked = True

        FpSpread1_Sheet1.Cells(0, 0, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1).ResetBorder()
        ' Clears the old borders, then draws a single black line on the bottom edge of the last
        ' row to close the list.
        FpSpread1.CustomCellSetLineOnly(FpSpread1_Sheet1.RowCount - 1, 0, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)

        '年度、学年、組を表示
        lblZennendo.Text = cmbNendo.Text & " 年度 " & cmbGakunen.Text & " 年 " & cmbClass.Text & " 組 "

    End Sub

#End Region

#Region "全校共通児童の設定"

    '-------------------------------------------------------------------------------
    '全校児童がいれば  スプレッドに設定する
    '-------------------------------------------------------------------------------
    Private Sub SetKonnendoJido()

        '人数分行を確保する
        Dim KensuLoad As Integer = 0
        ' Deleted children (DelFlg 1) take no row, so a spread row index is not an index into
        ' P_JD_BASE.LIST; the row's JD_BASE is reached through its Tag instead.
        For Each JidoBase As ComClass.JD_BASE In P_JD_BASE.LIST
            '削除された児童のデータは表示しない
            If JidoBase.DelFlg <> 1 Then
                KensuLoad += 1
            End If
        Next
        ' Both spreads get the same row count. SetHimozukeJido and the drop handlers rely on
        ' FpSpread2 row i and FpSpread3 row i describing the same child.
        FpSpread2_Sheet1.RowCount = KensuLoad
        FpSpread3_Sheet1.RowCount = KensuLoad

        Dim I As Integer = 0
        For Each JidoBase As ComClass.JD_BASE In P_JD_BASE.LIST
            '削除された児童のデータは表示しない
            If JidoBase.DelFlg <> 1 Then

                ' Every row shows the form's class, P_Kumi, not a per-child value.
                FpSpread3_Sheet1.Cells(I, R_COL_Kumi).Value = P_Kumi
                FpSpread3_Sheet1.Cells(I, R_COL_MeiboNo).Value = JidoBase.MeiboNo
                FpSpread3_Sheet1.Cells(I, R_COL_Name).Value = JidoBase.Name
                FpSpread3_Sheet1.Cells(I, R_COL_ManagementNo).Value = JidoBase.NewManagementNo

                Select Case JidoBase.Sex
                    Case "1"
                        FpSpread3_Sheet1.Cells(I, R_COL_Sex).Value = "男"
                    Case "2"
                        FpSpread3_Sheet1.Cells(I, R_COL_Sex).Value = "女"
                End Select

                ' The ManagementNo Tag is cleared first, so a child whose link cannot be resolved
                ' below shows as unlinked.
                FpSpread3_Sheet1.Cells(I, R_COL_Kumi).Tag = JidoBase
                FpSpread3_Sheet1.Cells(I, R_COL_ManagementNo).Tag = Nothing

                '紐付き全校児童の場合は設定する
                If String.IsNullOrEmpty(JidoBase.NewManagementNo) = False Then
                    ' A stored NewManagementNo is resolved against the current record list to get
                    ' the object that status changes must go to.
                    Dim JidoManagement As ComClass.JD_MANAGEMENT = _L_JD_MANAGEMENT.FindData(JidoBase.NewManagementNo)
                    ' A result with an empty ManagementNo leaves the Tag Nothing, so that child
                    ' appears unlinked in FpSpread2.
                    If String.IsNullOrEmpty(JidoManagement.ManagementNo) = False Then
                        FpSpread3_Sheet1.Cells(I, R_COL_ManagementNo).Tag = JidoManagement
                    End If
                End If

                I += 1
            End If
        Next

        FpSpread2.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpread2.InterfaceRenderer = Nothing

        FpSpread3.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpread3.InterfaceRenderer = Nothing

        ' With no rows, the ranges below would end at row -1, so locking, focus and borders are
        ' skipped; the heading below is still set.
        If FpSpread2_Sheet1.RowCount > 0 Then
        FpSpread2_Sheet1.Cells(0, 0, FpSpread2_Sheet1.RowCount - 1, FpSpread2_Sheet1.ColumnCount - 1).Locked = True
        ' FpSpread3 rows are locked and cannot take focus, so selection and dragging happen in
        ' FpSpread2, whose rows line up with them.
        FpSpread3_Sheet1.Cells(0, 0, FpSpread3_Sheet1.RowCount - 1, FpSpread3_Sheet1.ColumnCount - 1).Locked = True

        FpSpread3_Sheet1.Rows(0, FpSpread3_Sheet1.RowCount - 1).CanFocus = False

        FpSpread2_Sheet1.Cells(0, 0, FpSpread2_Sheet1.RowCount - 1, FpSpread2_Sheet1.ColumnCount - 1).ResetBorder()
        FpSpread2.CustomCellSetLineOnly(FpSpread2_Sheet1.RowCount - 1, 0, FpSpread2_Sheet1.RowCount - 1, FpSpread2_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)

        FpSpread3_Sheet1.Cells(0, 0, FpSpread3_Sheet1.RowCount - 1, FpSpread3_Sheet1.ColumnCount - 1).ResetBorder()
        FpSpread3.CustomCellSetLineOnly(FpSpread3_Sheet1.RowCount - 1, 0, FpSpread3_Sheet1.RowCount - 1, FpSpread3_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        End If

        '年度、学年、組を表示
        lblKonnendo.Text = ComShare.GL.clsGlobal.G_Nendo.ToString & " 年度 " & P_Nen.ToString & " 年 " & P_Kumi & " 組 "

    End Sub

#End Region

#Region "紐付け児童の設定"

    '-------------------------------------------------------------------------------
    '紐付いた全校児童をスプレッドに設定する
    '-------------------------------------------------------------------------------
    Private Sub SetHimozukeJido()

        For I As Integer = 0 To FpSpread3_Sheet1.RowCount - 1

            Dim JidoManagement As ComClass.JD_MANAGEMENT = CType(FpSpread3_Sheet1.Cells(I, R_COL_ManagementNo).Tag, ComClass.JD_MANAGEMENT)

            ' Unlinked rows are blanked in every column, so clearing a link leaves no leftover
            ' text.
            If JidoManagement Is Nothing Then
                FpSpread2_Sheet1.Cells(I, C_COL_Name).Value = String.Empty
                FpSpread2_Sheet1.Cells(I, C_COL_Sex).Value = String.Empty
                FpSpread2_Sheet1.Cells(I, C_COL_ManagementNo).Value = String.Empty
                FpSpread2_Sheet1.Cells(I, C_COL_Arrow).Value = String.Empty
            Else
                FpSpread2_Sheet1.Cells(I, C_COL_Name).Value = JidoManagement.Name

                Select Case JidoManagement.Sex
                    Case "1"
                        FpSpread2_Sheet1.Cells(I, C_COL_Sex).Value = "男"
                    Case "2"
                        FpSpread2_Sheet1.Cells(I, C_COL_Sex).Value = "女"
                    Case Else
                        FpSpread2_Sheet1.Cells(I, C_COL_Sex).Value = String.Empty
                End Select

                FpSpread2_Sheet1.Cells(I, C_COL_ManagementNo).Value = JidoManagement.ManagementNo
                ' The arrow marks a linked row at a glance; unlinked rows leave this column empty.
                FpSpread2_Sheet1.Cells(I, C_COL_Arrow).Value = "→"
            End If

        Next

    End Sub

#End Region

#Region "年度コンボ設定"

    '-------------------------------------------------------------------------------
    '年度コンボボックスを設定
    '-------------------------------------------------------------------------------
    Private Sub SetNendoCombo()

        '初期処理
        cmbNendo.Items.Clear()

        '全校管理情報のリストセット
        For Each Nendo As Integer In _L_JD_MANAGEMENT.Nendo
            ' One entry per year in the record list. With no records the combo stays empty, and
            ' the grade and class combos and FpSpread1 stay empty too.
            cmbNendo.Items.Add(Nendo)
        Next

        '年度が存在する場合1番目の年度を選択する
        If cmbNendo.Items.Count > 0 Then
            ' Selecting the first year raises SelectedIndexChanged; callers hold _LoadFlag True,
            ' so the grade and class combos are filled by explicit calls instead.
            cmbNendo.SelectedIndex = 0
        End If

    End Sub

#End Region

#Region "学年コンボ設定"

    '-------------------------------------------------------------------------------
    '学年コンボボックスを設定
    '-------------------------------------------------------------------------------
    Private Sub SetGakunenCombo()

        '初期処理
        cmbGakunen.Items.Clear()

        '年度が選択されていない場合は抜ける
        If cmbNendo.SelectedIndex = -1 Then Exit Sub

        Dim InitIdx As Integer = 0
        For Each Gakunen As Integer In _L_JD_MANAGEMENT.PickupGakunen(CType(cmbNendo.SelectedItem, Integer))
            cmbGakunen.Items.Add(Gakunen)
            ' Preselects the grade one below P_Nen, that is, the previous year's grade of this
            ' class. For example, with P_Nen 3 and grades 1 to 6 listed, grade 2 at index 1 is
            ' chosen; with no match, index 0 is used.
            If Gakunen = P_Nen - 1 Then
                InitIdx = cmbGakunen.Items.Count - 1
            End If
        Next
        cmbGakunen.SelectedIndex = InitIdx

    End Sub

#End Region

#Region "組コンボ設定"

    '-------------------------------------------------------------------------------
    '組コンボボックスを設定
    '-------------------------------------------------------------------------------
    Private Sub SetKumiCombo()

        '初期処理
        cmbClass.Items.Clear()

        '年度が選択されていない場合は抜ける
        If cmbNendo.SelectedIndex = -1 Then Exit Sub

        ' The "all classes" item is always first; SetZennenndoJido treats index 0 as no class
        ' filter.
        cmbClass.Items.Add("全て")
        ' Reads the grade combo, so SetGakunenCombo must run first whenever the year changes.
        For Each Kumi As String In _L_JD_MANAGEMENT.PickupKumi(CType(cmbNendo.SelectedItem, Integer), CType(cmbGakunen.SelectedItem, Integer))
            cmbClass.Items.Add(Kumi)
        Next

        '全て
        cmbClass.SelectedIndex = 0

    End Sub

#End Region

#Region "D&D・秘ボタン 移動開放設定"

    '-------------------------------------------------------------------------------
    '前年度の児童を移動する
    '-------------------------------------------------------------------------------
    Private Sub MoveZennenJido(intRow1 As Integer, intRow2 As Integer)

        ' -1 means no active or dropped row on one side, so nothing is linked.
        If intRow1 = -1 Or intRow2 = -1 Then Exit Sub

        Dim JidoManagement1 As ComClass.JD_MANAGEMENT = CType(FpSpread1_Sheet1.Cells(intRow1, L_COL_ManagementNo).Tag, ComClass.JD_MANAGEMENT)
        Dim JidoManagement2 As ComClass.JD_MANAGEMENT = CType(FpSpread3_Sheet1.Cells(intRow2, R_COL_ManagementNo).Tag, ComClass.JD_MANAGEMENT)
        ' The previous-year record comes from FpSpread1's Tag; the child and its current link come
        ' from FpSpread3 on the drop row.
        Dim JidoBase As ComClass.JD_BASE = CType(FpSpread3_Sheet1.Cells(intRow2, R_COL_Kumi).Tag, ComClass.JD_BASE)

        ' The new record is marked linked and the child points at it. A record the child was
        ' linked to before is released to Status 0, so it shows as free again and matching can
        ' reuse it.
        JidoManagement1.Status = 1
        JidoBase.NewManagementNo = JidoManagement1.ManagementNo
        If Not JidoManagement2 Is Nothing Then
            JidoManagement2.Status = 0
        End If

        '前年度児童の設定
        SetZennenndoJido()

        '全校共通児童の設定
        SetKonnendoJido()

        '紐付け児童の設定
        SetHimozukeJido()

        ' The rebuilt previous-year list may be shorter, so the active row is clamped to its last
        ' row before it is selected and scrolled into view.
        If FpSpread1.ActiveSheet.RowCount <> 0 Then
            If intRow1 > FpSpread1.ActiveSheet.RowCount - 1 Then
                FpSpread1.ActiveSheet.ActiveRowIndex = FpSpread1.ActiveSheet.RowCount - 1
            Else
                FpSpread1.ActiveSheet.ActiveRowIndex = intRow1
            End If
            FpSpread1.ActiveSheet.AddSelection(FpSpread1.ActiveSheet.ActiveRowIndex, 0, 1, FpSpread1.ActiveSheet.ColumnCount)
            FpSpread1.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
        End If

        If FpSpread2.ActiveSheet.RowCount <> 0 Then
            ' The current-year side moves on to the next row so repeated double-clicks fill
            ' children in order. For example, with 10 rows and a link on row 9, row 9 stays active
            ' because 10 is past the end.
            If intRow2 + 1 > FpSpread2.ActiveSheet.RowCount - 1 Then
                FpSpread2.ActiveSheet.ActiveRowIndex = FpSpread2.ActiveSheet.RowCount - 1
            Else
                FpSpread2.ActiveSheet.ActiveRowIndex = intRow2 + 1
            End If
            FpSpread2.ActiveSheet.AddSelection(FpSpread2.ActiveSheet.ActiveRowIndex, 0, 1, FpSpread2.ActiveSheet.ColumnCount)
            FpSpread2.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '紐付けた児童を開放する
    '-------------------------------------------------------------------------------
    Private Sub UnsetHimozukeJido(intRow As Integer)

        ' -1 means no active row, so there is nothing to release.
        If intRow = -1 Then Exit Sub

        Dim JidoManagement As ComClass.JD_MANAGEMENT = CType(FpSpread3_Sheet1.Cells(intRow, R_COL_ManagementNo).Tag, ComClass.JD_MANAGEMENT)

        ' Only a linked row changes state: its record returns to Status 0 and the child's link is
        ' cleared, then every spread is rebuilt.
        If Not JidoManagement Is Nothing Then

            Dim JidoBase As ComClass.JD_BASE = CType(FpSpread3_Sheet1.Cells(intRow, R_COL_Kumi).Tag, ComClass.JD_BASE)

            JidoManagement.Status = 0
            JidoBase.NewManagementNo = String.Empty

            '前年度児童の設定
            SetZennenndoJido()

            '全校共通児童の設定
            SetKonnendoJido()

            '紐付け児童の設定
            SetHimozukeJido()

        End If

        ' FpSpread1's active row returns to the top whether or not a link was released.
        If FpSpread1_Sheet1.RowCount > 0 Then
            FpSpread1.ActiveSheet.ActiveRowIndex = 0
            FpSpread1.ActiveSheet.AddSelection(FpSpread1.ActiveSheet.ActiveRowIndex, 0, 1, FpSpread1.ActiveSheet.ColumnCount)
            FpSpread1.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '紐付け児童を移動する
    '-------------------------------------------------------------------------------
    Private Sub MoveHimozukeJido(intRow1 As Integer, intRow2 As Integer)

        '紐付け
        If intRow1 = -1 Then
            Exit Sub
        End If

        If intRow2 = -1 Then
            Exit Sub
        End If

        ' Dropping a row on itself would swap a link with itself, so it returns before any change.
        If intRow1 = intRow2 Then
            Exit Sub
        End If

        Dim JidouManagement1 As ComClass.JD_MANAGEMENT = CType(FpSpread3_Sheet1.Cells(intRow1, R_COL_ManagementNo).Tag, ComClass.JD_MANAGEMENT)
        Dim JidouManagement2 As ComClass.JD_MANAGEMENT = CType(FpSpread3_Sheet1.Cells(intRow2, R_COL_ManagementNo).Tag, ComClass.JD_MANAGEMENT)
        Dim JidoBase1 As ComClass.JD_BASE = CType(FpSpread3_Sheet1.Cells(intRow1, R_COL_Kumi).Tag, ComClass.JD_BASE)
        Dim JidoBase2 As ComClass.JD_BASE = CType(FpSpread3_Sheet1.Cells(intRow2, R_COL_Kumi).Tag, ComClass.JD_BASE)

        ' Each child takes the other's record, or empty if the other was unlinked. Statuses stay
        ' as they are because the same set of records remains linked, which is also why FpSpread1
        ' is not rebuilt here.
        If Not JidouManagement1 Is Nothing Then
            JidoBase2.NewManagementNo = JidouManagement1.ManagementNo
        Else
            JidoBase2.NewManagementNo = String.Empty
        End If
        If Not JidouManagement2 Is Nothing Then
            JidoBase1.NewManagementNo = JidouManagement2.ManagementNo
        Else
            JidoBase1.NewManagementNo = String.Empty
        End If

        '全校共通児童の設定
        SetKonnendoJido()

        '紐付け児童の設定
        SetHimozukeJido()

        ' Focus follows the dragged link to its new row.
        FpSpread2.ActiveSheet.ActiveRowIndex = intRow2
        FpSpread2.ActiveSheet.AddSelection(FpSpread2.ActiveSheet.ActiveRowIndex, 0, 1, FpSpread2.ActiveSheet.ColumnCount)
        FpSpread2.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)

    End Sub

    '-------------------------------------------------------------------------------
    '全ての児童を開放する
    '-------------------------------------------------------------------------------
    Private Sub UnsetAll()

        ' Only children with a row in FpSpread3, that is, non-deleted ones, are visited. The
        ' spreads are not rebuilt here, so callers must rebuild them afterwards.
        For i As Integer = 0 To FpSpread3_Sheet1.RowCount - 1

            Dim JidoManagement As ComClass.JD_MANAGEMENT = CType(FpSpread3_Sheet1.Cells(i, R_COL_ManagementNo).Tag, ComClass.JD_MANAGEMENT)
            Dim JidoBase As ComClass.JD_BASE = CType(FpSpread3_Sheet1.Cells(i, R_COL_Kumi).Tag, ComClass.JD_BASE)

            If Not JidoManagement Is Nothing Then
                JidoManagement.Status = 0
            End If
            ' Every visited child is cleared, linked or not, and its record, if any, is returned
            ' to Status 0 just above.
            JidoBase.NewManagementNo = String.Empty

        Next

    End Sub

#End Region

#End Region

End Class
