' Score-entry form for one subject of one class, where each pupil gets a COL_OMOTE and a COL_URA
' score out of MANTEN, held in JD_TEICHAKU objects in C_CL.L_JD_TEICHAKU. Pupils are split over
' FpSpread1 and FpSpread2 by MeiboNo. Each row keeps its JD_BASE in the COL_MEIBONO cell tag and
' its JD_TEICHAKU in the COL_NAME cell tag. The cell events write edits back into that object
' through SetTokutenToClass, redraw the row with SetJidoTokuten and refresh the class averages.
' ProcSearch builds the grid in a fixed order, the optional ten-key window mirrors which sides are
' enabled, and closing the form saves the scores and the cursor setting in one transaction. Print
' and Excel output both use the rows built by GetPrintData.
Imports ComDialog
Imports ComControl.ComHimaFormB
Imports ComClass
Imports ComClass.CL_INFO
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports ComDB
Imports TaldeLix
Imports ComTeacher

''' <summary>
''' The base form supplies G_SubjectCd, G_Nen, C_CL, _LoadFlag, the undo/redo stack and the toolbar
''' hooks that the Overrides members below fill in.
''' </summary>
Public Class F_Teichaku
    Inherits ComControl.ComHimaFormC

#Region "変数宣言"
    ''' <summary>
    ''' Ten-key window, created on demand in OnTenkeyButton and set back to Nothing when it closes.
    ''' Callers test it for Nothing before use, and GetTenkey may return Nothing.
    ''' </summary>
    Private WithEvents _ComTenkey As ComDialog.ComTenkey

    ''' <summary>
    ''' True while ProcSearch rebuilds the grid, so that setting chkOmote and chkUra from stored
    ''' data does not run their handlers, which would ask questions and clear scores. It starts
    ''' True, so changes made before the first search are ignored as well.
    ''' </summary>
    Private _Initialize As Boolean = True

    ''' <summary>
    ''' Two header rows on each sheet: row 0 holds the column captions and row 1 the maximum score
    ''' per column, so pupil rows start at index 2.
    ''' </summary>
    Private ReadOnly FIXED_ROWS As Integer = 2
    Private ReadOnly FIXED_COLS As Integer = 2

    ''' <summary>
    ''' Column indexes shared by both sheets. COL_OMOTE and COL_URA are the editable score cells,
    ''' COL_TOTAL and COL_TOTATSU are filled from GetTotalAndTotatsuRitu, and COL_JIDOID receives
    ''' JD_BASE.JidoId.
    ''' </summary>
    Private ReadOnly COL_MEIBONO As Integer = 0
    Private ReadOnly COL_NAME As Integer = 1
    Private ReadOnly COL_OMOTE As Integer = 2
    Private ReadOnly COL_URA As Integer = 3
    Private ReadOnly COL_TOTAL As Integer = 4
    Private ReadOnly COL_TOTATSU As Integer = 5
    Private ReadOnly COL_JIDOID As Integer = 6
    ''' <summary>
    ''' Maximum for one side. SetHaiten writes it into row 1 and multiplies it by the number of
    ''' checked sides, and ResetSpread passes it to the score cell type.
    ''' </summary>
    Private ReadOnly MANTEN As Integer = 100
    ''' <summary>
    ''' Absence mark shown in every result cell of an absent pupil. The cell handlers compare the
    ''' active cell against it to decide whether Ketsu becomes 1.
    ''' </summary>
    Private ReadOnly TEXT_欠席 As String = "欠"

    ''' <summary>
    ''' Template workbook name passed to the save dialog in ProcExcel.
    ''' </summary>
    Private ReadOnly EXL_TMP_FILE As String = "前学年の復習得点集計表.xlsx"
    Private ReadOnly EXL_SAVE_FILE As String = "前学年の復習得点集計表.xlsx"

#End Region

#Region "メインメニュー・初期化処理"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Closing the ten-key here raises its FormClosed handler, which disposes it and clears the
    ''' field.
    ''' </summary>
    Private Sub F_Teichaku_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not _ComTenkey Is Nothing Then _ComTenkey.Close()

    End Sub
    ''' <summary>
    ''' Runs whether the user or this form closes the ten-key. Once the field is Nothing, the next
    ''' OnTenkeyButton builds a fresh window.
    ''' </summary>
    Private Sub _ComTenkey_FormClosed(sender As Object, e As FormClosedEventArgs) Handles _ComTenkey.FormClosed
        _ComTenkey.Dispose()
        _ComTenkey = Nothing

    End Sub

    ''' <summary>
    ''' 学期・教科変更後
    ''' </summary>
    ''' <remarks>オーバーライドして下さい</remarks>
    Protected Overrides Sub OnPostSubjectChanged()

        ' The kanji subject gets a fixed title. Any other subject gets the grade in full-width
        ' digits, so G_Nen 3 gives ３年へのステップ. ModuleInitialize sets the same title on the first
        ' load.
        If G_SubjectCd.ToString = InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.漢字) Then
            Me.Title = "前学年の漢字"

        Else
            Me.Title = StrConv(G_Nen.ToString, VbStrConv.Wide) & "年へのステップ"

        End If

        OverrapPicture()

    End Sub

    ''' <summary>
    ''' データ再読込で実行するデータ削除処理
    ''' </summary>
    ''' <remarks>オーバーライドして下さい</remarks>
    Protected Overrides Function OnPreClassDataReload() As Boolean

        ' Pending score edits are written to the database before the class data is reloaded, so a
        ' reload does not drop them. A database error reaches the caller as an exception after
        ' UpdateJD_TEICHAKU has rolled back.
        If Not UpdateJD_TEICHAKU() Then Return False

        Return True
    End Function

    ''' <summary>
    ''' 得点Enter後のカーソル移動
    ''' </summary>
    Private Sub rdbCursor_CheckedChanged(sender As Object, e As EventArgs) Handles rdbCursor1.CheckedChanged

        ' Both sheets get the same Enter direction, so Enter behaves the same after the cursor
        ' moves into FpSpread2. The choice is stored as S01 by SetTC_PRINT_DEFAULT and restored in
        ' ModuleInitialize.
        If rdbCursor1.Checked Then
            FpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.右
            FpSpread2.EnterKeyAction = ComSpread.ComSpread.移動方向.右

        Else
            FpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.下
            FpSpread2.EnterKeyAction = ComSpread.ComSpread.移動方向.下

        End If

        FpSpread1.ActiveSpread.Focus()

    End Sub

    ''' <summary>
    ''' 表チェックボックChange
    ''' </summary>
    Private Sub chkOmote_CheckedChanged(sender As Object, e As EventArgs) Handles chkOmote.CheckedChanged

        ' _LoadFlag stops the restore below from re-entering this handler, and _Initialize keeps
        ' ProcSearch's setup from asking for confirmation and clearing scores.
        If _LoadFlag Then Exit Sub
        If _Initialize Then Exit Sub

        ' At least one side must stay selected, so unchecking the last one is undone at once.
        ' Re-checking raises this handler again without _LoadFlag; that nested call finds chkOmote
        ' checked and runs the refresh steps below before this call exits.
        If chkOmote.Checked = False AndAlso chkUra.Checked = False Then
            chkOmote.Checked = True
            FpSpread1.ActiveSpread.Focus()
            Exit Sub

        End If

        ' Dropping a side discards its scores, so the user confirms first. ClearTokuten receives
        ' the new checked states of both boxes.
        If chkOmote.Checked = False Then

            ' 確認
            Dim Sy As SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT.FindData(G_SubjectCd)

            ' The question names the subject and the side being removed. On No, the box is
            ' restored while _LoadFlag is set, so the restore does not re-enter this handler.
            If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.変更確認, Sy.SubjectNm & "【表】") = DialogResult.No Then

                _LoadFlag = True
                chkOmote.Checked = True
                _LoadFlag = False
                FpSpread1.ActiveSpread.Focus()
                Exit Sub

            End If

            ' 採点情報クリア
            C_CL.L_JD_TEICHAKU.ClearTokuten(G_SubjectCd, chkOmote.Checked, chkUra.Checked)

        End If

        ' Undo/Redoクリア
        AllClearUndoRedo()

        ' 配点の再設定
        SetHaiten()

        ' 点数再表示(既存データ取得のみ)
        SetTokutenInfo(False)

        ' 全体平均を再設定
        SetClassAverage()

        ' カーソルポジションの再設定
        FpSpread1.CustomSetLeftTopCell(True)

        ' テンキー再表示
        If Not _ComTenkey Is Nothing Then
            ' The ten-key learns which sides are enabled before it redraws. SetTenkeyKantenInfo
            ' gives an unchecked side an empty name.
            SetTenkeyKantenInfo()
            _ComTenkey.RefreshEx()
        End If

        FpSpread1.ActiveSpread.Focus()

    End Sub


    ''' <summary>
    ''' Mirror of chkOmote_CheckedChanged with the two boxes swapped. Any change to one handler,
    ''' including the order undo-clear, SetHaiten, SetTokutenInfo(False), SetClassAverage, needs the
    ''' same change here.
    ''' </summary>
    Private Sub chkUra_CheckedChanged(sender As Object, e As EventArgs) Handles chkUra.CheckedChanged

        If _LoadFlag Then Exit Sub
        If _Initialize Then Exit Sub

        ' Keeps chkUra checked when it is the last selected side; the nested handler call
        ' refreshes the grid in the same way as for chkOmote.
        If chkUra.Checked = False AndAlso chkOmote.Checked = False Then
            chkUra.Checked = True
            FpSpread1.ActiveSpread.Focus()
            Exit Sub

        End If


        ' The confirmation and clearing run only when the Ura side is removed; checking it again
        ' needs no question.
        If chkUra.Checked = False Then

            ' 確認
            Dim Sy As SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT.FindData(G_SubjectCd)

            If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.変更確認, Sy.SubjectNm & "【裏】") = DialogResult.No Then

                ' Restores the box without re-entering this handler because _LoadFlag is set
                ' during the assignment.
                _LoadFlag = True
                chkUra.Checked = True
                _LoadFlag = False
                FpSpread1.ActiveSpread.Focus()

                Exit Sub

            End If

            ' 採点情報クリア
            C_CL.L_JD_TEICHAKU.ClearTokuten(G_SubjectCd, chkOmote.Checked, chkUra.Checked)

        End If

        ' Undo/Redoクリア
        AllClearUndoRedo()

        ' 配点の再設定
        SetHaiten()

        ' 点数再表示(既存データ取得のみ)
        SetTokutenInfo(False)

        ' 全体平均を再設定
        SetClassAverage()

        ' カーソルポジションの再設定
        FpSpread1.CustomSetLeftTopCell(True)

        ' Same ten-key refresh as in chkOmote_CheckedChanged, so the window reflects the new side
        ' states.
        If Not _ComTenkey Is Nothing Then
            SetTenkeyKantenInfo()
            _ComTenkey.RefreshEx()
        End If

        FpSpread1.ActiveSpread.Focus()

    End Sub
#End Region

#Region "テンキー操作"
    ''' <summary>
    ''' テンキーイベント
    ''' </summary>
    ''' <remarks>オーバーライドして下さい</remarks>
    Protected Overrides Sub OnTenkeyButton()

        'テンキー操作
        If _ComTenkey Is Nothing Then
            ' Created only when none is open. Pressing the button again while it is open just
            ' returns focus to the grid.
            _ComTenkey = New ComDialog.ComTenkey()
            _ComTenkey.テンキー種別 = ComDialog.ComTenkey.Enumテンキー種別.単元学習
            _ComTenkey.SetStartPosition(Me)

            _ComTenkey.P_CL = C_CL
            _ComTenkey.P_TC_TANGEN = Nothing
            _ComTenkey.OyaFpSpread1 = FpSpread1
            _ComTenkey.OyaFpSpread2 = FpSpread2
            _ComTenkey.Gengo = False
            ' JidoIdCol points at COL_MEIBONO, the column whose tag holds the JD_BASE, rather than
            ' at COL_JIDOID.
            _ComTenkey.JidoIdCol = COL_MEIBONO
            _ComTenkey.AllMaxFlg = False

            ' テンキーの観点情報再設定
            SetTenkeyKantenInfo()

            ' Shown with this form as owner only after KantenInfo has been filled, so its first
            ' drawing already knows the enabled sides.
            _ComTenkey.Show(Me)
        End If

        FpSpread1.ActiveSpread.Focus()

    End Sub
#End Region

#Region "クリアボタン"
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click

        ' Clearing every score of the subject needs confirmation; on No nothing changes.
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.クリア確認) = DialogResult.No Then

            FpSpread1.ActiveSpread.Focus()
            Exit Sub
        End If

        ' Undo/redo is emptied first because its history refers to cell values that the clear
        ' below discards.
        AllClearUndoRedo()

        '採点情報をクリア
        C_CL.L_JD_TEICHAKU.ClearTokuten(Me.C_CL, G_SubjectCd)

        ' 再表示
        SetTokutenInfo(False)

        ' 全体平均を再設定
        SetClassAverage()

        ' カーソルポジションの再設定
        FpSpread1.CustomSetLeftTopCell(True)

    End Sub
#End Region

#Region "印刷・ EXCEL出力処理"
    ''' <summary>
    ''' 印刷ボタンが押された時の処理をここに記述してください。
    ''' </summary>
    ''' <remarks>オーバーライドして下さい</remarks>
    Protected Overrides Sub OnPrintButton()

        ' Focus returns to the grid after the modal preview closes.
        ProcPrint()
        FpSpread1.ActiveSpread.Focus()

    End Sub


    ''' <summary>
    ''' EXCELボタンが押された時の処理をここに記述してください。
    ''' </summary>
    ''' <remarks>オーバーライドして下さい</remarks>
    Protected Overrides Sub OnExcelButton()

        ProcExcel()
        FpSpread1.ActiveSpread.Focus()

    End Sub


    ''' <summary>
    ''' 戻るボタンが押された時の処理をここに記述してください。
    ''' </summary>
    ''' <returns>True:画面を閉じる、False:画面を閉じない</returns>
    ''' <remarks>オーバーライドして下さい</remarks>
    Protected Overrides Function OnCloseButton() As Boolean

        ' Closing saves first. The form closes only when ProcExecute returns True, and a database
        ' error reaches the caller as an exception after rollback.
        Return ProcExecute()

    End Function
#End Region

#Region "FpSpreadイベント"
    ''' <summary>
    ''' FpSpread1セル退出
    ''' </summary>
    Private Sub FpSpread_LeaveCell(sender As Object, e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles FpSpread1.LeaveCell, FpSpread2.LeaveCell

        ' Leaving a cell commits its row. If the cell being left shows the absence mark, the pupil
        ' is stored as absent; otherwise the current COL_OMOTE and COL_URA texts are stored. The
        ' row is then redrawn from the object so its totals update, and the class averages are
        ' recalculated.
        Dim FpSpread As ComSpread.ComSpread = sender

        If FpSpread.ActiveSheet.ActiveCell.Text <> TEXT_欠席 Then
            SetTokutenToClass(FpSpread, e.Row, 0)
        Else
            SetTokutenToClass(FpSpread, e.Row, 1)
        End If
        SetJidoTokuten(FpSpread, e.Row)
        SetClassAverage()

    End Sub


    ''' <summary>
    ''' When CheckValue rejects the cell content, cancelling keeps focus in the grid. Otherwise the
    ''' active row is committed as in LeaveCell, and the ten-key is refreshed from this sheet.
    ''' </summary>
    Private Sub FpSpread_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles FpSpread1.Validating, FpSpread2.Validating

        Dim FpSpread As ComSpread.ComSpread = sender
        If Not FpSpread.CheckValue() Then

            e.Cancel = True
            Exit Sub
        End If

        If FpSpread.ActiveSheet.ActiveCell.Text <> TEXT_欠席 Then
            SetTokutenToClass(FpSpread, FpSpread.ActiveSheet.ActiveRowIndex, 0)
        Else
            SetTokutenToClass(FpSpread, FpSpread.ActiveSheet.ActiveRowIndex, 1)
        End If
        SetJidoTokuten(FpSpread, FpSpread.ActiveSheet.ActiveRowIndex)
        SetClassAverage()

        If Not _ComTenkey Is Nothing Then
            _ComTenkey.SetKantenTokuten(FpSpread)
        End If

    End Sub


    ''' <summary>
    ''' 満点設定
    ''' </summary>
    Private Sub FpSpread_CustomMantenSet(sender As Object, e As ComSpread.CustomCellEventArgs) Handles FpSpread1.CustomMantenSet, FpSpread2.CustomMantenSet

        ' Raised by the grid's full-mark action. The row is stored with Ketsu 0, and its cell
        ' texts are read back into the JD_TEICHAKU.
        Dim FpSpread As ComSpread.ComSpread = sender
        SetTokutenToClass(FpSpread, e.Row, 0)
        SetJidoTokuten(FpSpread, e.Row)
        SetClassAverage()

        If Not _ComTenkey Is Nothing Then
            _ComTenkey.SetKantenTokuten(FpSpread)
        End If

    End Sub

    ''' <summary>
    ''' 欠席設定
    ''' </summary>
    Private Sub FpSpread_CustomKessekiSet(sender As Object, e As ComSpread.CustomCellEventArgs) Handles FpSpread1.CustomKessekiSet, FpSpread2.CustomKessekiSet

        ' Raised by the grid's absence action. Ketsu 1 makes SetTokutenToClass store -1 for both
        ' sides and makes SetJidoTokuten put the mark into all four result cells.
        Dim FpSpread As ComSpread.ComSpread = sender
        SetTokutenToClass(FpSpread, e.Row, 1)
        SetJidoTokuten(FpSpread, e.Row)
        SetClassAverage()

        If Not _ComTenkey Is Nothing Then
            _ComTenkey.SetKantenTokuten(FpSpread)
        End If

    End Sub


    ''' <summary>
    ''' Called for each pasted cell. A pasted 欠, the same text as TEXT_欠席, marks the row absent, and
    ''' any other value is stored as a score. Averages wait for PasteItemAfter, so a paste of
    ''' several cells recalculates them only once.
    ''' </summary>
    Private Sub FpSpread_PasteItemExec(sender As Object, e As ComSpread.PasteItemExecEventArgs) Handles FpSpread1.PasteItemExec, FpSpread2.PasteItemExec

        Dim FpSpread As ComSpread.ComSpread = sender
        Dim KesSet As Integer = 0

        If e.PasteValue = "欠" Then
            KesSet = 1
        End If

        SetTokutenToClass(FpSpread, e.PasteRow, KesSet)
        SetJidoTokuten(FpSpread, e.PasteRow)

    End Sub


    Private Sub FpSpread_PasteItemAfter(sender As Object, e As ComSpread.PasteItemAfterEventArgs) Handles FpSpread1.PasteItemAfter, FpSpread2.PasteItemAfter
        SetClassAverage()

    End Sub

#End Region

#Region "出力処理"
    '-------------------------------------------------------------------------------
    '   基本的な出力の流れ（＊各画面ごとに異なる場合も有り）
    '   ①　PrintDataに１レコードする為のテーブルを定義する
    '   ②　レポートクラスのイベントを作成して、２で作ったテーブルのれコード数分作成する
    '   ③　作成したイベントは、レポートクラスのイベントに登録する
    '   ④　プレビューに渡す
    '-------------------------------------------------------------------------------

#End Region

#Region "DB更新処理"


#End Region

#Region "画面項目操作処理"
    '*****************************************************************************
    '@Module 名      : ModuleInitialize
    '
    '@機能概要      : コンボボックス、ラジオボタンの初期化
    '
    '@機能詳細      : 
    '*****************************************************************************
    ''' <summary>
    ''' モジュール初期化処理
    ''' </summary>
    '''<remarks>オーバーライドして下さい</remarks>
    Protected Overrides Sub ModuleInitialize()

        ' Same title rule as OnPostSubjectChanged, applied on the first load.
        If G_SubjectCd.ToString = InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.漢字) Then
            Me.Title = "前学年の漢字"
        Else
            Me.Title = StrConv(G_Nen.ToString, VbStrConv.Wide) & "年へのステップ"

        End If

        Me.cmbGaki.Visible = False

        '初期値の設定
        Dim [Default] As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)

        ' S01 of this form's TC_PRINT_DEFAULT record holds the Enter direction saved at the last
        ' close. "1" checks rdbCursor1, "2" checks rdbCursor2, and any other value leaves the
        ' designer default.
        Select Case [Default].S01
            Case "1"
                rdbCursor1.Checked = True
            Case "2"
                rdbCursor2.Checked = True
        End Select

    End Sub


    '*****************************************************************************
    '@Module 名      : ProcSearch
    '
    '@機能概要      : 検索処理
    '
    '@機能詳細      : 
    ' 
    '@Argument      : prmReason - IN  - 画面表示理由
    '               : prmParam  - IN  - 表示に必要な値が格納
    '*****************************************************************************
    ''' <summary>
    ''' データ抽出処理
    ''' </summary>
    '''<remarks>オーバーライドして下さい</remarks>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)

        ' The order matters. ResetSpread clears tags and values. SetOmoteUra sets the boxes while
        ' _Initialize suppresses their handlers. SetHaiten reads those boxes. SetJidoInfo puts
        ' JD_BASE into the tags. SetTokutenInfo(True) needs those tags to look up the JD_TEICHAKU
        ' records, and the averages come last.
        _Initialize = True

        ' スプレッド初期化
        ResetSpread()

        ' 表裏設定
        SetOmoteUra()

        '配点の設定
        SetHaiten()

        ' 児童情報の設定
        SetJidoInfo()

        ' 点数を表示
        SetTokutenInfo(True)

        ' 全体平均を表示
        SetClassAverage()

        ' The ten-key, if open, is refreshed for the newly loaded class and subject.
        If Not _ComTenkey Is Nothing Then
            ' テンキーの観点情報再設定
            SetTenkeyKantenInfo()
            _ComTenkey.RefreshEx()
        End If

        FpSpread1.CustomSetLeftTopCell(True)

        ' From here on, checkbox changes count as user actions.
        _Initialize = False

    End Sub

    '*****************************************************************************
    '@Sub 名    : SetOmoteUra
    '
    '@機能概要      : 表裏設定
    '
    '@機能詳細      : 
    '
    '@Argument      : 
    '                 
    '@Return        : 
    '*****************************************************************************
    Private Sub SetOmoteUra()

        ' Only the first record of the subject is read for OmoteFlg and UraFlg. SetTokutenToClass
        ' writes the current checkbox states into each record it touches.
        Dim Omote As List(Of JD_TEICHAKU) = C_CL.L_JD_TEICHAKU.FindList(G_SubjectCd)

        ' For every subject, row 0 of column 3 (COL_URA) gets its caption on both sheets and
        ' chkUra stays enabled.
        If G_SubjectCd.ToString = InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.漢字) Then
            FpSpread1_Sheet1.Cells(0, 3).Text = "裏"
            FpSpread2_Sheet1.Cells(0, 3).Text = "裏"
            chkUra.Enabled = True
        Else
            FpSpread1_Sheet1.Cells(0, 3).Text = "裏"
            FpSpread2_Sheet1.Cells(0, 3).Text = "裏"
            chkUra.Enabled = True
        End If

        ' With no stored record for the subject yet, both sides start checked.
        If Omote.Count = 0 Then
            chkOmote.Checked = True
            If G_SubjectCd.ToString = InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.漢字) Then
                chkUra.Checked = True
            Else
                chkUra.Checked = True
            End If

        Else

            ' A flag of 1 checks the box; any other value leaves it unchecked.
            If Omote(0).OmoteFlg = 1 Then
                chkOmote.Checked = True
            Else
                chkOmote.Checked = False
            End If
            If Omote(0).UraFlg = 1 Then
                chkUra.Checked = True
            Else
                chkUra.Checked = False
            End If

        End If

    End Sub

    '*****************************************************************************
    '@Sub 名    : SetHaiten
    '
    '@機能概要      : 配点の設定
    '
    '@機能詳細      : 
    '
    '@Argument      : 
    '                 
    '@Return        : 
    '*****************************************************************************
    Private Sub SetHaiten()

        ' Row 1 shows MANTEN for a checked side and blank for an unchecked one. The total column
        ' gets MANTEN times the number of checked sides, so both sides give 200 and one side gives
        ' 100. Both sheets carry the same header values.
        Dim intMantenCnt As Integer = 0

        ' 表
        '1:有り　0:なし
        If chkOmote.Checked = True Then
            FpSpread1_Sheet1.Cells(1, COL_OMOTE).Value = MANTEN
            FpSpread2_Sheet1.Cells(1, COL_OMOTE).Value = MANTEN
            intMantenCnt += 1
        Else
            FpSpread1_Sheet1.Cells(1, COL_OMOTE).Value = String.Empty
            FpSpread2_Sheet1.Cells(1, COL_OMOTE).Value = String.Empty
        End If

        '裏
        '1:有り　0:なし
        If chkUra.Checked = True Then
            FpSpread1_Sheet1.Cells(1, COL_URA).Value = MANTEN
            FpSpread2_Sheet1.Cells(1, COL_URA).Value = MANTEN
            intMantenCnt += 1
        Else
            FpSpread1_Sheet1.Cells(1, COL_URA).Value = String.Empty
            FpSpread2_Sheet1.Cells(1, COL_URA).Value = String.Empty
        End If

        '合計
        FpSpread1_Sheet1.Cells(1, COL_TOTAL).Value = MANTEN * intMantenCnt
        FpSpread2_Sheet1.Cells(1, COL_TOTAL).Value = MANTEN * intMantenCnt

    End Sub

    '*****************************************************************************
    '@Sub 名    : SetJidoInfo
    '
    '@機能概要      : 児童情報の設定
    '
    '@機能詳細      : 
    '
    '@Argument      : 
    '                 
    '@Return        : 
    '*****************************************************************************
    Private Sub SetJidoInfo()

        Dim SpreadCtl As ComSpread.ComSpread
        Dim intRowIndex As Integer

        Dim dr As JD_BASE

        ' Places each pupil of C_CL.L_JD_BASE.LIST by MeiboNo, not by list position.
        For index As Integer = 0 To C_CL.L_JD_BASE.LIST.Count - 1

            ' 名簿順のデータ取得
            dr = C_CL.L_JD_BASE.LIST(index)

            ' MeiboNo below 26 goes to FpSpread1 at row MeiboNo + 1, so MeiboNo 1 lands on row 2,
            ' the first row after the headers. MeiboNo 26 and above goes to FpSpread2 at row
            ' MeiboNo - 24, so MeiboNo 26 also lands on row 2.
            If dr.MeiboNo < 26 Then
                SpreadCtl = GetFpSpread(1)

                ' 出席番号->行Index(開始行Indexを加算)
                intRowIndex = dr.MeiboNo + FIXED_ROWS - 1

            Else
                SpreadCtl = GetFpSpread(2)

                ' 出席番号->行Index(開始行Indexを加算)
                intRowIndex = (dr.MeiboNo) + FIXED_ROWS - 26

            End If

            ' タグにはJD_BASEをセット
            SpreadCtl.ActiveSheet.Cells(intRowIndex, COL_MEIBONO).Tag = dr


            ' The JD_BASE tag set just above marks the row as a pupil row. SetTokutenInfo and
            ' SetTokutenToClass skip rows without it.
            SpreadCtl.ActiveSheet.Cells(intRowIndex, COL_MEIBONO).Value = ComShare.clsUtil.gfncEmptyCnvInt(dr.MeiboNo.ToString)
            SpreadCtl.ActiveSheet.Cells(intRowIndex, COL_NAME).Value = dr.Name
            SpreadCtl.ActiveSheet.Cells(intRowIndex, COL_JIDOID).Value = dr.JidoId

            ' 1:表　2:裏
            SpreadCtl.ActiveSheet.Cells(intRowIndex, COL_OMOTE).Tag = "1"
            ' These side tags, 1 and 2, match the KantenCd values given to the ten-key in
            ' SetTenkeyKantenInfo.
            SpreadCtl.ActiveSheet.Cells(intRowIndex, COL_URA).Tag = "2"

            ' 転出入者の場合は、背景色をつける
            If dr.TenFlg = 1 Then
                ' A row with TenFlg 1 gets the grid's transfer styling. SetTokutenInfo never
                ' unlocks such a row, so its score cells stay locked as ResetSpread left them.
                SpreadCtl.CustomSetTensyutu(intRowIndex)
            End If

        Next

    End Sub

    '*****************************************************************************
    '@Sub 名    : SetTokutenInfo
    '
    '@機能概要      : 点数の設定
    '
    '@機能詳細      : 
    '
    '@Argument      : 初期化時かどうか
    '                 
    '@Return        : 
    '*****************************************************************************
    Private Sub SetTokutenInfo(ByVal prmInitial As Boolean)

        Dim FpSpread As ComSpread.ComSpread

        ' Walks every row after the headers on both sheets, and rows without a JD_BASE tag are
        ' left untouched.
        For i As Integer = 1 To 2

            '対象Spreadを取得
            FpSpread = GetFpSpread(i)

            For intRow As Integer = FIXED_ROWS To FpSpread.ActiveSheet.RowCount - 1

                Dim dr As JD_BASE = FpSpread.ActiveSheet.Cells(intRow, COL_MEIBONO).Tag

                ' 科目に該当しないデータはデータ初期化しない
                If dr Is Nothing = False Then

                    ' The JD_TEICHAKU is looked up and stored in the COL_NAME tag only when
                    ' prmInitial is True. Later calls reuse the tag, so objects created by
                    ' SetTokutenToClass keep their edits. A lookup result with an empty JidoId
                    ' counts as no record, and the tag stays Nothing until the first edit.
                    If prmInitial = True Then
                        Dim JidoTokuten As JD_TEICHAKU = C_CL.L_JD_TEICHAKU.FindData(dr.JidoId, G_SubjectCd)

                        If Not String.IsNullOrEmpty(JidoTokuten.JidoId) Then
                            FpSpread.ActiveSheet.Cells(intRow, COL_NAME).Tag = JidoTokuten
                        Else
                            FpSpread.ActiveSheet.Cells(intRow, COL_NAME).Tag = Nothing
                        End If
                    End If

                    'データがない場合に転出入者以外もロックされるのを防ぐ
                    If dr.TenFlg <> 1 Then

                        ' 表
                        '1:有り　0:なし
                        If chkOmote.Checked = True Then
                            ' A checked side is editable and in the tab order; an unchecked side
                            ' is locked and skipped.
                            FpSpread.ActiveSheet.Cells(intRow, COL_OMOTE).Locked = False
                            FpSpread.ActiveSheet.Cells(intRow, COL_OMOTE).TabStop = True
                        Else
                            FpSpread.ActiveSheet.Cells(intRow, COL_OMOTE).Locked = True
                            FpSpread.ActiveSheet.Cells(intRow, COL_OMOTE).TabStop = False
                        End If

                        '裏
                        '1:有り　0:なし
                        If chkUra.Checked = True Then
                            FpSpread.ActiveSheet.Cells(intRow, COL_URA).Locked = False
                            FpSpread.ActiveSheet.Cells(intRow, COL_URA).TabStop = True
                        Else
                            FpSpread.ActiveSheet.Cells(intRow, COL_URA).Locked = True
                            FpSpread.ActiveSheet.Cells(intRow, COL_URA).TabStop = False
                        End If
                    End If


                    ' 得点の設定
                    SetJidoTokuten(FpSpread, intRow)
                End If
            Next

        Next

    End Sub

    '*****************************************************************************
    '@Sub 名    : SetJidoTokuten
    '
    '@機能概要      : 児童点数の設定
    '
    '@機能詳細      : 
    '
    '@Argument      : 
    '                 
    '@Return        : 
    '*****************************************************************************
    Private Sub SetJidoTokuten(FpSpread As ComSpread.ComSpread, ByVal intRow As Integer)

        ' Redraws one row from the JD_TEICHAKU in the COL_NAME tag. With no record, all four
        ' result cells are blanked.
        Dim Tokuten As JD_TEICHAKU = FpSpread.ActiveSheet.Cells(intRow, COL_NAME).Tag

        ' 得点がある場合
        If Not Tokuten Is Nothing Then

            ' For a pupil who is present, each side shows its stored score only while its flag is
            ' 1, formatted through gfncEmptyCnvInt like every number on this form.
            If Tokuten.Ketsu <> 1 Then

                ' 表
                '1:有り　0:なし
                If Tokuten.OmoteFlg = 1 Then
                    FpSpread.ActiveSheet.Cells(intRow, COL_OMOTE).Value = ComShare.clsUtil.gfncEmptyCnvInt(Tokuten.Tokuten1.ToString)
                Else
                    FpSpread.ActiveSheet.Cells(intRow, COL_OMOTE).Value = String.Empty
                End If

                '裏
                '1:有り　0:なし
                If Tokuten.UraFlg = 1 Then
                    FpSpread.ActiveSheet.Cells(intRow, COL_URA).Value = ComShare.clsUtil.gfncEmptyCnvInt(Tokuten.Tokuten2.ToString)
                Else
                    FpSpread.ActiveSheet.Cells(intRow, COL_URA).Value = String.Empty
                End If

                ' 合計
                Dim Total As Integer
                Dim totatsu As Integer

                ' Total and rate are computed by the record itself and returned by reference, so
                ' the row shows the same figures that are saved.
                Tokuten.GetTotalAndTotatsuRitu(Total, totatsu)

                FpSpread.ActiveSheet.Cells(intRow, COL_TOTAL).Value = ComShare.clsUtil.gfncEmptyCnvInt(Total)
                FpSpread.ActiveSheet.Cells(intRow, COL_TOTATSU).Value = ComShare.clsUtil.gfncEmptyCnvInt(totatsu)

            Else
                ' An absent pupil shows the mark in all four cells, whatever the side flags are.
                FpSpread.ActiveSheet.Cells(intRow, COL_OMOTE).Value = TEXT_欠席
                FpSpread.ActiveSheet.Cells(intRow, COL_URA).Value = TEXT_欠席
                FpSpread.ActiveSheet.Cells(intRow, COL_TOTAL).Value = TEXT_欠席
                FpSpread.ActiveSheet.Cells(intRow, COL_TOTATSU).Value = TEXT_欠席

            End If
        Else
            ' 表
            '1:有り　0:なし
            FpSpread.ActiveSheet.Cells(intRow, COL_OMOTE).Value = String.Empty
            FpSpread.ActiveSheet.Cells(intRow, COL_URA).Value = String.Empty

            ' 合計
            FpSpread.ActiveSheet.Cells(intRow, COL_TOTAL).Value = String.Empty
            FpSpread.ActiveSheet.Cells(intRow, COL_TOTATSU).Value = String.Empty

        End If

    End Sub

    '*****************************************************************************
    '@Sub 名    : CheckTokuten
    '
    '@機能概要      : 既存得点データはチェック不要
    '                 新規入力がある場合は設定可能な点数かチェックする
    '
    '@機能詳細      : 
    '
    '@Argument      : 
    '                 
    '@Return        : 
    '*****************************************************************************
    Private Function CheckTokuten(FpSpread As ComSpread.ComSpread) As Boolean

        ' Empty text and the absence mark pass. Any other text must be digits only and no more
        ' than MANTEN, so 100 passes and 101 shows the range message naming 配点.
        Dim strTokuten As String = FpSpread.ActiveSheet.ActiveCell.Text

        ' データがなければチェック処理は行わない
        If String.IsNullOrEmpty(strTokuten) Then Return True

        ' 欠席の場合はチェック処理は行わない
        If strTokuten = TEXT_欠席 Then Return True

        ' 入力可能な点数文字として正しいかをチェック
        If Not System.Text.RegularExpressions.Regex.IsMatch(strTokuten, "^[0-9]+$") Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.入力文字チェック種別しバリデート)
            Return False
        End If

        ' 0点以下は設定できない
        If CInt(strTokuten) < 0 Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.入力文字チェック種別しバリデート)
            Return False
        End If
        ' 点数が満点をこえている場合
        If CInt(strTokuten) > MANTEN Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.数値範囲チェック, "配点")
            Return False
        End If

        Return True

    End Function

    '*****************************************************************************
    '@Sub 名    : SetTokutenToClass
    '
    '@機能概要      : 得点をクラスにセットする
    '
    '@機能詳細      : 
    '
    '@Argument      : 
    '                 
    '@Return        : 
    '*****************************************************************************
    Private Sub SetTokutenToClass(FpSpread As FarPoint.Win.Spread.FpSpread, intRow As Integer, ByVal intKetsu As Integer)

        ' Writes one grid row back into the pupil's JD_TEICHAKU; an intKetsu of 1 means absent.
        Dim dr As JD_BASE = FpSpread.ActiveSheet.Cells(intRow, COL_MEIBONO).Tag

        '転出入者やサンプル入力者はデータを持っていないため処理をしない
        If dr Is Nothing Then Exit Sub

        ' A row without a record gets a new JD_TEICHAKU, registered with C_CL.L_JD_TEICHAKU and
        ' kept in the COL_NAME tag. Later edits, SetJidoTokuten and the save then all work on that
        ' same object.
        Dim JidoTokuten As JD_TEICHAKU = FpSpread.ActiveSheet.Cells(intRow, COL_NAME).Tag

        ' なければ新規生成
        If JidoTokuten Is Nothing Then
            ' 新規採点情報作成
            JidoTokuten = New JD_TEICHAKU()
            JidoTokuten.JidoId = dr.JidoId
            JidoTokuten.SubjectCd = G_SubjectCd
            C_CL.L_JD_TEICHAKU.SetData(JidoTokuten)

            FpSpread.ActiveSheet.Cells(intRow, COL_NAME).Tag = JidoTokuten
        End If

        ' Ketsu is taken from the caller each time, so a non-absence edit of an absent row marks
        ' the pupil present again.
        JidoTokuten.Ketsu = intKetsu

        ' A side whose cell is empty or shows the absence mark stores -1, and so do both sides
        ' when the pupil is absent. Otherwise the cell text is assigned as is.
        If JidoTokuten.Ketsu <> 1 Then
            ' 表
            '1:有り　0:なし
            If Not String.IsNullOrEmpty(FpSpread.ActiveSheet.Cells(intRow, COL_OMOTE).Text) AndAlso FpSpread.ActiveSheet.Cells(intRow, COL_OMOTE).Text <> TEXT_欠席 Then
                JidoTokuten.Tokuten1 = FpSpread.ActiveSheet.Cells(intRow, COL_OMOTE).Text
            Else
                JidoTokuten.Tokuten1 = -1
            End If

            '裏
            '1:有り　0:なし
            If Not String.IsNullOrEmpty(FpSpread.ActiveSheet.Cells(intRow, COL_URA).Text) AndAlso FpSpread.ActiveSheet.Cells(intRow, COL_URA).Text <> TEXT_欠席 Then
                JidoTokuten.Tokuten2 = FpSpread.ActiveSheet.Cells(intRow, COL_URA).Text
            Else
                JidoTokuten.Tokuten2 = -1
            End If
        Else
            JidoTokuten.Tokuten1 = -1
            JidoTokuten.Tokuten2 = -1

        End If

        ' 表
        '1:有り　0:なし
        If chkOmote.Checked = True Then
            ' The side flags follow the boxes at the time of the edit, and SetOmoteUra reads them
            ' back on the next load.
            JidoTokuten.OmoteFlg = 1
        Else
            JidoTokuten.OmoteFlg = 0
        End If

        '裏
        '1:有り　0:なし
        If chkUra.Checked = True Then
            JidoTokuten.UraFlg = 1
        Else
            JidoTokuten.UraFlg = 0
        End If

    End Sub

#Region "UPDATE用関数"

    '*****************************************************************************
    '@Function 名     : UpdateJD_TEICHAKU
    '
    '@機能概要      : 前学年の復習テーブルの更新処理
    '
    '@機能詳細      : 
    '
    '@Argument      : 
    '
    '@Return        : 常にTrue
    '@referring     :
    '@modify        :
    '*****************************************************************************
    Private Function UpdateJD_TEICHAKU()

        ' Saves all JD_TEICHAKU changes in one transaction and returns True after commit. On any
        ' error it rolls back and rethrows.
        Dim bolFunctionReturn As Object = False
        Dim Ex As Exception

        Try
            DBGlobal.G_DB.Connect()

            Try
                DBGlobal.G_DB.BeginTransaction()

                ' 更新処理
                C_CL.L_JD_TEICHAKU.updateD_TEICHAKU()

                DBGlobal.G_DB.Commit()
                bolFunctionReturn = True

            Catch Ex
                DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            ' DisConnect runs in Finally, so the connection is released after both commit and
            ' rollback.
            DBGlobal.G_DB.DisConnect(True)
        End Try

        Return bolFunctionReturn

    End Function
#End Region

    ''' <summary>
    ''' 全体平均の設定
    ''' </summary>
    Private Sub SetClassAverage()

        ' Class averages from GetSubjectAverage are written into the last row of FpSpread2, which
        ' ResetSpread leaves out of the pupil cell setup.
        Dim Work1 As Integer
        Dim Work2 As Integer
        Dim Work3 As Integer
        Dim AvgTotatsu As Integer
        Dim AvgOmote As Integer
        Dim AvgUra As Integer
        Dim AvgTotal As Integer

        ' クラス平均の取得
        C_CL.L_JD_TEICHAKU.GetSubjectAverage(G_SubjectCd, Work1, Work2, Work3, AvgTotatsu, AvgOmote, AvgUra, AvgTotal)

        ' 合計行へのセット
        FpSpread2_Sheet1.Cells(FpSpread2_Sheet1.RowCount - 1, COL_OMOTE).Value = ComShare.clsUtil.gfncEmptyCnvInt(AvgOmote)
        FpSpread2_Sheet1.Cells(FpSpread2_Sheet1.RowCount - 1, COL_URA).Value = ComShare.clsUtil.gfncEmptyCnvInt(AvgUra)
        FpSpread2_Sheet1.Cells(FpSpread2_Sheet1.RowCount - 1, COL_TOTAL).Value = ComShare.clsUtil.gfncEmptyCnvInt(AvgTotal)
        FpSpread2_Sheet1.Cells(FpSpread2_Sheet1.RowCount - 1, COL_TOTATSU).Value = ComShare.clsUtil.gfncEmptyCnvInt(AvgTotatsu)

    End Sub
#End Region

#Region "共通処理"

    ''' <summary>
    ''' 対象スプレッドを取得する
    ''' </summary>
    ''' <param name="intCnt">スプレッド番号</param>
    ''' <returns>対象スプレッド</returns>
    ''' <remarks></remarks>
    Private Function GetFpSpread(intCnt As Integer) As ComSpread.ComSpread

        ' Any number other than 1 or 2 falls back to FpSpread1.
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
    ''' スプレッド初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetSpread()

        Dim FpSpread As ComSpread.ComSpread
        ' Pairs the two sheets in both directions and sets FpSpread2 as the next sheet for pastes
        ' that start in FpSpread1.
        FpSpread1.PairSpread = FpSpread2
        FpSpread2.PairSpread = FpSpread1

        FpSpread1.PasteNextSpread = FpSpread2

        For i As Integer = 1 To 2

            FpSpread = GetFpSpread(i)
            With FpSpread
                .FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
                .InterfaceRenderer = Nothing
                .BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
                .ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
                .RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
                .EditModePermanent = True
                .HilightRows = 2
                .HilightColumns = 2

                ' 先頭行設定
                .CustomCellSetHeader(0, COL_MEIBONO, FIXED_ROWS - 1, COL_NAME, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, "ＭＳ ゴシック", 11, Drawing.FontStyle.Regular)

                .CustomCellSetHeader(0, COL_OMOTE, 0, COL_TOTATSU, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextTopDown, True, "ＭＳ ゴシック", 11, Drawing.FontStyle.Regular)
                .CustomCellSetHeader(1, COL_OMOTE, 1, COL_TOTAL, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, "ＭＳ ゴシック", 11, Drawing.FontStyle.Regular)
                .CustomCellSetHeader(1, COL_TOTATSU, 1, COL_TOTATSU, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, "ＭＳ ゴシック", 11, Drawing.FontStyle.Regular)

                ' 合計行
                'タグをリセット
                If i = 1 Then

                    ' FpSpread1 formats and clears every row after the headers. FpSpread2 stops at
                    ' RowCount - 2, so its last row, the class-average row, keeps its own
                    ' formatting.
                    .CustomCellSetText(FIXED_ROWS, COL_MEIBONO, .ActiveSheet.RowCount - 1, COL_MEIBONO, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 11, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
                    .CustomCellSetText(FIXED_ROWS, COL_NAME, .ActiveSheet.RowCount - 1, COL_NAME, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 11, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
                    .CustomCellSetTokuten(FIXED_ROWS, COL_OMOTE, .ActiveSheet.RowCount - 1, COL_URA, "ＭＳ ゴシック", 11, Drawing.FontStyle.Regular, True, False, MANTEN, True, ComSpread.CustomTokutenCellType.得点メッセージタイプ.なし)

                    ' Removing the previous class's JD_BASE tags keeps rows of pupils who are no
                    ' longer listed out of every later step.
                    .ActiveSheet.Cells(FIXED_ROWS, COL_MEIBONO, .ActiveSheet.RowCount - 1, COL_MEIBONO).Tag = Nothing

                    .ActiveSheet.Cells(FIXED_ROWS, COL_MEIBONO, .ActiveSheet.RowCount - 1, COL_TOTATSU).Value = String.Empty
                    .ActiveSheet.Cells(FIXED_ROWS, COL_MEIBONO, .ActiveSheet.RowCount - 1, COL_TOTATSU).BackColor = System.Drawing.Color.Empty

                Else
                    .CustomCellSetText(FIXED_ROWS, COL_MEIBONO, .ActiveSheet.RowCount - 2, COL_MEIBONO, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 11, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
                    .CustomCellSetText(FIXED_ROWS, COL_NAME, .ActiveSheet.RowCount - 2, COL_NAME, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "ＭＳ ゴシック", 11, Drawing.FontStyle.Regular, Windows.Forms.ImeMode.Disable, True, False)
                    .CustomCellSetTokuten(FIXED_ROWS, COL_OMOTE, .ActiveSheet.RowCount - 2, COL_URA, "ＭＳ ゴシック", 11, Drawing.FontStyle.Regular, True, False, MANTEN, True, ComSpread.CustomTokutenCellType.得点メッセージタイプ.なし)

                    .ActiveSheet.Cells(FIXED_ROWS, COL_MEIBONO, .ActiveSheet.RowCount - 2, COL_MEIBONO).Tag = Nothing

                    .ActiveSheet.Cells(FIXED_ROWS, COL_MEIBONO, .ActiveSheet.RowCount - 2, COL_TOTATSU).Value = String.Empty
                    .ActiveSheet.Cells(FIXED_ROWS, COL_MEIBONO, .ActiveSheet.RowCount - 2, COL_TOTATSU).BackColor = System.Drawing.Color.Empty
                End If

                ' All score cells start locked and outside the tab order on both sheets.
                ' SetTokutenInfo then unlocks the checked sides for tagged pupil rows without
                ' TenFlg 1.
                .ActiveSheet.Cells(FIXED_ROWS, COL_OMOTE, .ActiveSheet.RowCount - 1, COL_URA).Locked = True
                .ActiveSheet.Cells(FIXED_ROWS, COL_OMOTE, .ActiveSheet.RowCount - 1, COL_URA).TabStop = False

            End With
        Next

    End Sub


    '*****************************************************************************
    '@Sub 名    : SetTenkeyKantenInfo
    '
    '@機能概要      : テンキーの観点情報設定
    '
    '@機能詳細      : 
    '
    '@Argument      : 
    '                 
    '@Return        : 
    '*****************************************************************************
    Private Sub SetTenkeyKantenInfo()

        ' Nothing to do while the ten-key is closed.
        If _ComTenkey Is Nothing Then Exit Sub

        _ComTenkey.KantenInfo.Clear()

        ' KantenInfo is rebuilt as six entries, and only the first two are filled below: index 0
        ' for COL_OMOTE with KantenCd 1 and index 1 for COL_URA with KantenCd 2.
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)

        Dim OmoteKanten As New TenkeyKanten
        Dim UraKanten As New TenkeyKanten

        '表
        OmoteKanten.KantenCd = 1
        OmoteKanten.Col = COL_OMOTE

        If chkOmote.Checked = True Then
            ' The side name is the caption in header row 0 of FpSpread1. An unchecked side gets an
            ' empty name.
            OmoteKanten.KantenNm = FpSpread1.ActiveSpread.ActiveSheet.Cells(0, COL_OMOTE).Value
        Else
            OmoteKanten.KantenNm = String.Empty
        End If

        '裏
        UraKanten.KantenCd = 2
        UraKanten.Col = COL_URA

        If chkUra.Checked = True Then
            UraKanten.KantenNm = FpSpread1.ActiveSpread.ActiveSheet.Cells(0, COL_URA).Value
        Else
            UraKanten.KantenNm = String.Empty
        End If

        _ComTenkey.KantenInfo(0) = OmoteKanten
        _ComTenkey.KantenInfo(1) = UraKanten

    End Sub

    Private Sub ProcPrint()

        ' The DataTable and the viewer are both disposed when the modal preview closes.
        Using prtData As DataTable = GetPrintData()

            Dim RP As New R_Teichaku()
            RP.C_CL = C_CL
            RP.CLR_ALT = ComShare.CS.clsCst.Color_Alternate
            RP.DataSource = prtData

            Using Viewer As New ComReport.ComViewer()
                Viewer.Title = Me.Title & Me.SubTitle
                Viewer.Report = RP
                Viewer.ShowDialog(GetWindow)
            End Using
        End Using

    End Sub

    Private Function GetPrintData() As DataTable

        Dim ClassInfo As ComClass.CL_INFO

        ' DataTable作成
        Dim prtData As New System.Data.DataTable

        ' All columns are strings. intGoukei/strTotatsu 1 to 4 hold subject blocks, and 9 holds
        ' the pupil's overall result.
        prtData.Columns.Add("Title", Type.GetType("System.String"))
        prtData.Columns.Add("strClass", Type.GetType("System.String"))
        prtData.Columns.Add("intSyuseki", Type.GetType("System.String"))
        prtData.Columns.Add("strName", Type.GetType("System.String"))

        For i As Integer = 1 To 4
            prtData.Columns.Add("intGoukei" & i.ToString, Type.GetType("System.String"))
            prtData.Columns.Add("strTotatsu" & i.ToString, Type.GetType("System.String"))
        Next

        prtData.Columns.Add("intGoukei9", Type.GetType("System.String"))
        prtData.Columns.Add("strTotatsu9", Type.GetType("System.String"))
        prtData.Columns.Add("strOutputDate", Type.GetType("System.String"))


        Dim prtNewRow As System.Data.DataRow
        Dim Teichaku As JD_TEICHAKU
        Dim intHaiten As Integer
        Dim Tokuten As Integer
        Dim Total As Integer
        Dim totatsu As Integer

        ' The class shown in the heading is the one selected in cmbClass.
        ClassInfo = C_CL.L_CL_INFO.FindData(Me.cmbClass.SelectedValue)

        For Each JidoBase As JD_BASE In C_CL.L_JD_BASE.LIST

            prtNewRow = prtData.NewRow

            ' Title, class and output date (yyyy/MM/dd) are repeated on every row.
            prtNewRow("Title") = StrConv(C_CL.D_CL_INFO.Nen.ToString, VbStrConv.Wide) & "年へのステップ得点集計表"
            prtNewRow("intSyuseki") = JidoBase.MeiboNo
            prtNewRow("strName") = JidoBase.Name
            prtNewRow("strClass") = String.Format("{0} 年 {1} 組", ClassInfo.Nen.ToString, ClassInfo.Kumi)
            prtNewRow("strOutputDate") = "出力日：" & Now.ToString("yyyy/MM/dd")

            Dim Arr() As Integer

            ' Arr holds one subject code, the one for 前学年の復習, and it is used for every pupil
            ' whatever G_SubjectCd the form shows. Only intGoukei1 and strTotatsu1 receive values.
            Arr = New Integer() {InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.前学年の復習)}

            For DetailCnt As Integer = 0 To Arr.Length - 1

                ' A record with Ketsu 1 prints 欠 in both cells. Otherwise total and rate come from
                ' GetTotalAndTotatsuRitu.
                Teichaku = C_CL.L_JD_TEICHAKU.FindData(JidoBase.JidoId, Arr(DetailCnt))

                '欠席の場合
                If Teichaku.Ketsu = 1 Then

                    ' 合計
                    prtNewRow("intGoukei" & (DetailCnt + 1).ToString) = "欠"
                    prtNewRow("strTotatsu" & (DetailCnt + 1).ToString) = "欠"

                Else

                    ' 得点と合計を取得
                    Teichaku.GetTotalAndTotatsuRitu(Total, totatsu)

                    ' 合計
                    prtNewRow("intGoukei" & (DetailCnt + 1).ToString) = ComShare.clsUtil.gfncEmptyCnvInt(Total)
                    prtNewRow("strTotatsu" & (DetailCnt + 1).ToString) = ComShare.clsUtil.gfncEmptyCnvInt(totatsu)

                End If
            Next

            ' 合計行
            C_CL.L_JD_TEICHAKU.GetAllSubject(JidoBase.JidoId, intHaiten, Tokuten, Total, totatsu)

            ' 総合
            prtNewRow("intGoukei9") = ComShare.clsUtil.gfncEmptyCnvInt(Total)
            ' Column 9 takes the overall Total and totatsu that GetAllSubject returns for the
            ' pupil.
            prtNewRow("strTotatsu9") = ComShare.clsUtil.gfncEmptyCnvInt(totatsu)

            prtData.Rows.Add(prtNewRow)
        Next

        Return prtData

    End Function

    '*****************************************************************************
    '@Module 名      : ProcExcel
    '
    '@機能概要      : Excel出力
    '*****************************************************************************
    ''' <summary>
    ''' Excelデータセット処理
    ''' </summary>
    Private Sub ProcExcel()
        ' For Nen 3 and Kumi 2 the suggested name is 3年2組_3年へのステップ得点集計表. If the dialog returns an
        ' empty path, the whole export is skipped, including the completion message.
        Dim strClass As String = C_CL.D_CL_INFO.Nen & "年" & C_CL.D_CL_INFO.Kumi & "組_"
        Dim strFdFileName As String = strClass & C_CL.D_CL_INFO.Nen.ToString & "年へのステップ得点集計表"
        Dim prmTmpFile As String = ComShare.clsUtil.ExcelSaveFileDialog(Me, EXL_TMP_FILE, strFdFileName)

        If Not String.IsNullOrEmpty(prmTmpFile) = True Then

            ' The data comes from GetPrintData, so Excel and print show the same figures. With no
            ' pupils the method leaves before opening the workbook, and Finally still disposes the
            ' table.
            Dim prtData As DataTable = GetPrintData()
            Try

                If prtData.Rows.Count = 0 Then Exit Sub

                Dim Arr As Integer()
                Arr = New Integer() {InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.前学年の復習)}

                ' The chosen file is opened as the workbook. Title, class and date go to row 1 at
                ' columns 1, 5 and 8, and the date is right-aligned.
                XlsCreator1.OpenBook(prmTmpFile, String.Empty)

                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 1)).Value = StrConv(C_CL.D_CL_INFO.Nen.ToString, VbStrConv.Wide) & "年へのステップ得点集計表"
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 5)).Value = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 8)).Value = "出力日：" & Date.Now.ToString("yyyy/MM/dd")
                XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, 8)).Attr.HorizontalAlignment = AdvanceSoftware.ExcelCreator.HorizontalAlignment.RIGHT

                '配点の取得
                Dim intTotalHaiten As Integer = -1

                'ヘッダー情報の作成
                For i As Integer = 0 To Arr.Length - 1

                    ' For subject i, row 4 column i*2+3 gets the maximum points, and row 5 columns
                    ' i*2+3 and i*2+4 get the class average total and rate. With the single entry
                    ' in Arr these are C4, C5 and D5. An average of -1 leaves its cell empty.
                    Dim intHaiten As Integer = C_CL.L_JD_TEICHAKU.GetHaiten(Arr(i))

                    'クラス平均の取得
                    Dim Work1 As Integer
                    Dim Work2 As Integer
                    Dim Work3 As Integer
                    Dim AvgTotatsu As Integer
                    Dim AvgOmote As Integer
                    Dim AvgUra As Integer
                    Dim AvgTotal As Integer

                    C_CL.L_JD_TEICHAKU.GetSubjectAverage(Arr(i), Work1, Work2, Work3, AvgTotatsu, AvgOmote, AvgUra, AvgTotal)

                    '平均点をセット
                    If AvgTotal <> -1 Then
                        XlsCreator1.IntValue(clsUtil.ExlR1C1ToA1(5, i * 2 + 3)) = AvgTotal
                    Else
                        XlsCreator1.IntValue(clsUtil.ExlR1C1ToA1(5, i * 2 + 3)) = String.Empty
                    End If


                    '1教科の得点率をセット
                    If AvgTotatsu <> -1 Then
                        XlsCreator1.IntValue(clsUtil.ExlR1C1ToA1(5, i * 2 + 4)) = AvgTotatsu
                    Else
                        XlsCreator1.IntValue(clsUtil.ExlR1C1ToA1(5, i * 2 + 4)) = String.Empty
                    End If

                    If AvgTotal <> -1 Then
                        '┌─────────────'
                        '総合得点の計算は
                        '    1教科の得点率があるもののみで計算する
                        '└─────────────'
                        If intTotalHaiten = -1 Then
                            intTotalHaiten = 0
                        End If
                        intTotalHaiten += intHaiten

                    Else
                        ' 総合得点の得点率がない場合
                        ' 配点をセットしない
                        intHaiten = -1
                    End If

                    ' A subject without an average total also gets an empty points cell, because
                    ' intHaiten was set to -1 above.
                    If intHaiten <> -1 Then
                        '教科配点をセット
                        XlsCreator1.IntValue(clsUtil.ExlR1C1ToA1(4, i * 2 + 3)) = intHaiten
                    Else
                        XlsCreator1.IntValue(clsUtil.ExlR1C1ToA1(4, i * 2 + 3)) = String.Empty
                    End If
                Next

                ' Pupil rows start at row 6, one per DataTable row, in L_JD_BASE.LIST order.
                Dim intRow As Integer = 6
                ' 出力
                For Each dr As DataRow In prtData.Rows

                    '   基本部分
                    XlsCreator1.IntValue(clsUtil.ExlR1C1ToA1(intRow, 1)) = CType((dr("intSyuseki")).ToString, Integer)
                    ' Column 1 gets MeiboNo converted to an integer, and column 2 gets the name.
                    XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow, 2)).Value = dr("strName")

                    ' Runs once: detail block 1 fills columns 3 and 4.
                    For intDetailCnt As Integer = 1 To 1 Step 1

                        XlsCreator1.IntValue(clsUtil.ExlR1C1ToA1(intRow, (intDetailCnt - 1) * 2 + 3)) = dr("intGoukei" & intDetailCnt.ToString)
                        XlsCreator1.IntValue(clsUtil.ExlR1C1ToA1(intRow, (intDetailCnt - 1) * 2 + 4)) = dr("strTotatsu" & intDetailCnt.ToString)

                    Next

                    ' A thin bottom border follows every fifth pupil, on rows 10, 15, 20 and so
                    ' on, since (10 - 5) Mod 5 = 0.
                    If (intRow - 5) Mod 5 = 0 Then
                        XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow, 1, intRow, 4)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    End If

                    intRow += 1
                Next

                ' Unused template rows are removed. With 30 pupils intRow ends at 36, so RowDelete
                ' receives 35 and 15, and a top border is then drawn on row 36, columns 1 to 4.
                XlsCreator1.RowDelete(intRow - 1, 50 - intRow + 1)
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(intRow, 1, intRow, 4)).Attr.LineTop(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)


                ' The sheet is named after the class, in the same form as the heading in row 1.
                XlsCreator1.SheetName = C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組"
                XlsCreator1.CloseBook(True)

            Finally

                ' prtData is disposed even when the export leaves early or fails.
                If Not prtData Is Nothing Then
                    prtData.Dispose()
                End If

            End Try

            ' ************* 保存完了メッセージ *************
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.保存完了)

        End If

    End Sub

    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <returns></returns>
    Private Function ProcExecute() As Boolean

        ' The close-time save commits the scores and this form's TC_PRINT_DEFAULT (the cursor
        ' direction) together, or rolls both back. An exception reaches OnCloseButton after
        ' rollback, so the form stays open.
        Dim bolFunctionReturn As Boolean
        Dim Ex As Exception

        Try
            DBGlobal.G_DB.Connect()

            Try
                DBGlobal.G_DB.BeginTransaction()

                ' 前学年の復習テーブル更新処理
                C_CL.L_JD_TEICHAKU.updateD_TEICHAKU()

                ' TC出力設定データの設定
                Dim Prtdata As TC_PRINT_DEFAULT = SetTC_PRINT_DEFAULT()

                ' TC出力設定データの更新
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(Prtdata)
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                ' コミット
                DBGlobal.G_DB.Commit()
                bolFunctionReturn = True

            Catch Ex
                DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            DBGlobal.G_DB.DisConnect(True)
        End Try

        Return bolFunctionReturn

    End Function

    '*****************************************************************************
    '@Function 名     : SetTC_PRINT_DEFAULT
    '
    '@機能概要      : 出力設定をセットする
    '
    '@機能詳細      : 
    '
    '@Argument      : 
    '
    '@Return        : 
    '@referring     :
    '@modify        :
    '*****************************************************************************
    Private Function SetTC_PRINT_DEFAULT() As TC_PRINT_DEFAULT

        ' Starts from the stored record for Me.Name and overwrites TeacherId, Title and S01. S01
        ' becomes "1" or "2" from the checked radio button and keeps its loaded value when neither
        ' is checked.
        Dim PrtDefault As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)

        PrtDefault.TeacherId = G_TeacherId
        PrtDefault.Title = Me.Name

        Select Case True
            Case rdbCursor1.Checked
                PrtDefault.S01 = "1"

            Case rdbCursor2.Checked
                PrtDefault.S01 = "2"

        End Select

        Return PrtDefault
    End Function

#End Region
    ''' <summary>
    ''' 汎用テンキー操作
    ''' </summary>
    ''' <returns></returns>
    Protected Overrides Function GetTenkey() As Form

        ' Returns the open ten-key window, or Nothing when none is open.
        Return _ComTenkey

    End Function
End Class
