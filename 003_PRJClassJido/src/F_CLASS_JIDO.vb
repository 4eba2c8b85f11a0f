' Edits the pupil roster of one class at a time in the grid FpSpread1, where the row under the
' title row holds roster number 1. Per-class data sits in DIC_C_CL keyed by class id. _ClassId
' names the class on screen, and SetJD_BASE must store the grid into that entry before _ClassId
' changes. The grid can be filled from rosters picked through _MB, or from an imported CSV or mdb
' file. Each fill clears undo/redo first, blanks the data rows, and keeps a JidoInfo in the Tag of
' the seat-number cell. The class-organization button saves its results in one transaction, then
' rebuilds DIC_C_CL and the combos with _LoadFlag set so that the combo and radio handlers stay
' idle.
Option Explicit On

Imports ComControl.ComControl
Imports ComControl.ComHimaForm
Imports ComShare.GL.clsGlobal
Imports ComShare.MS.clsMsg
Imports ComTeacher
Imports ComDB.DBGlobal
Imports ComClass.CL
Imports ComShare.CS
Imports System
Imports Microsoft.Win32
Imports System.Data.OleDb

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports PRJ_ClassSensei

Partial Public Class F_CLASS_JIDO
    Inherits ComControl.ComHimaFormC

#Region " 定数宣言 "

    ''' <summary>
    ''' intMaxLen40 is passed to ShowMessage below as a message number.
    ''' </summary>
    Private Const intMaxLen10 As Integer = 10
    Private Const intMaxLen16 As Integer = 16
    Private Const intMaxLen20 As Integer = 20
    Private Const intMaxLen24 As Integer = 24
    Private Const intMaxLen40 As Integer = 40
    Private Const intMaxLen100 As Integer = 100
#End Region

#Region " コンストラクタ "

    ''' <summary>
    ''' The layout values are all set before InitializeComponent builds the controls that read them.
    ''' </summary>
    Public Sub New()

        '明細の項目位置（タイトル行の下の行が名簿順１）
        ROW_Title = 0
        ' Grid columns run from roster number (0) to pupil id (6), and the title is row 0, so
        ' roster number N is on grid row N.
        COL_MeiboNo = 0
        COL_SyusekiNo = 1
        COL_Name = 2
        COL_FName = 3
        COL_Sex = 4
        COL_TenFlg = 5
        COL_JidoId = 6

        'エクセルの項目位置（テンプレートの学年ごとのシート）
        EXL_TMP_FILE = "児童名簿.xlsx"
        ' In the Excel sheet, year and class take columns 1 and 2, so each shared field sits three
        ' columns to the right of its grid column: roster number goes from 0 to 3, and TenFlg from
        ' 5 to 8. The pupil id has no Excel column.
        E_ROW_Title = 1
        E_COL_Nen = 1
        E_COL_Kumi = 2
        E_COL_MeiboNo = 3
        E_COL_SyusekiNo = 4
        E_COL_Name = 5
        E_COL_FName = 6
        E_COL_Sex = 7
        E_COL_TenFlg = 8

        '新しい児童の仮ID
        TMP_ID = "TMP"

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

#Region " プロパティ "

    ''' <summary>タイトル</summary>
    Public Property TitleName() As String
        Get
            Return _TitleName
        End Get
        Set(ByVal value As String)
            _TitleName = value
        End Set
    End Property

    ''' <summary>変更モード（True:変更 False:新規）</summary>
    Public Property UpdMode() As Boolean
        Get
            ' OnCloseButton reads this, and it shows its completion message only when the value is
            ' False.
            Return _UpdMode
        End Get
        Set(ByVal value As Boolean)
            _UpdMode = value
        End Set
    End Property

    ''' <summary>更新結果（登録できたら True）</summary>
    Public ReadOnly Property Result() As Boolean
        Get
            ' This is read-only for callers, so only this class can set the update result.
            Return _Result
        End Get
    End Property

#End Region

#Region " ヘッダー部のイベント "

    '--------------------------------------------------------------------------------
    '   機能：　クラス編成ボタンクリック時の処理
    '   入力：　sender　：Event発生オブジェクト
    '           e       : イベント 
    '   備考：
    '--------------------------------------------------------------------------------
    Private Sub btnClassHen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClassHen.Click

        Dim clstmp As ComClass.CL = Nothing
        Dim blnMod As Boolean = False

        Using frmTo As New F_CLASS

            Try
                'DB接続
                G_DB.Connect()

                'メンバサーチ
                G_TC.LoadData(G_DB)
                ' The class list is built while the connection is open. Its L_CL_INFO is handed to
                ' the dialog and is used again below for updateM_CLASS.
                clstmp = New ComClass.CL(G_DB, G_SY, G_TC, G_TeacherId)
            Finally
                'DB切断
                G_DB.DisConnect(True)
            End Try

            'クラス編成に引数を与える
            frmTo.UpdMode = True
            ' The dialog gets the current teacher data and that same class list to edit.
            frmTo.D_TC_INFO = G_TC.D_TC_INFO
            frmTo.C_TC = G_TC
            frmTo.L_CL_INFO = clstmp.L_CL_INFO

            'クラス編成を表示
            If frmTo.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                ' Nothing below runs unless the dialog returned OK, so Cancel leaves both the
                ' database and the screen as they were.
                Try
                    ' DBコネクション
                    G_DB.Connect()

                    Try
                        ' All writes share one transaction. If any of them throws, the Catch rolls
                        ' back and rethrows, the outer Finally still disconnects, and the screen
                        ' refresh below is skipped.
                        G_DB.BeginTransaction()

                        ' The class master is written first, then the teacher record and each list
                        ' that hangs off it.
                        clstmp.L_CL_INFO.updateM_CLASS(G_TC.D_TC_INFO)

                        'クラス編成反映
                        G_TC.D_TC_INFO.updateM_SENSEI(G_DB)
                        G_TC.L_TC_FNC.updateM_SENSEI_FNC()
                        G_TC.L_TC_SENKA.updateM_SENKA_TANTO()
                        G_TC.L_TC_SYOSETSU_GAKUTORE.updateM_SYOSETSU_GAKUTORE()
                        G_TC.L_TC_SINDAN_BUNMATSU.updateM_SINDAN_BUNMATSU()
                        G_TC.L_TC_SAIYOKANTEN.updateM_SAIYO_KANTEN()

                        G_DB.Commit()
                        ' The class and year lists are reloaded only after commit, so that the
                        ' refresh below sees the classes as they were just saved.
                        G_TC.L_TC_CLASS = New LIST_TC_CLASS(G_DB, G_TeacherId)
                        G_TC.L_TC_NEN = New LIST_TC_NEN(G_DB, G_TeacherId)
                    Catch ex As Exception
                        G_DB.RollBack()
                        Throw
                    End Try


                    Try
                        ' While this flag is set, the combo and radio handlers return at once, so
                        ' refilling the combos does not trigger a reload. The Finally clears it
                        ' again, even on the Exit Sub further down.
                        _LoadFlag = True

                        ' The previous selections are kept before SetNenCombo refills the year
                        ' combo.
                        Dim strSelectedNen As String = CStr(cmbNenEx.SelectedValue)
                        Dim strSelectedKumi As String = CStr(cmbKumiEx.SelectedValue)

                        Dim blnNenFlag As Boolean = False

                        G_TC.SetNenCombo(cmbNenEx)

                        ' The teacher kind picks which kind of class is listed. Any other teacher
                        ' kind leaves classKbn at its initial value.
                        Dim classKbn As String = String.Empty
                        Select Case G_TeacherKbn
                            Case InputCharTypeExtend.ToID(clsCst.先生区分.担任)
                                classKbn = InputCharTypeExtend.ToID(clsCst.クラス区分.担任)
                            Case InputCharTypeExtend.ToID(clsCst.先生区分.教科)
                                classKbn = InputCharTypeExtend.ToID(clsCst.クラス区分.教科)
                        End Select

                        Dim existFlg As Boolean
                        Dim existKumi As String

                        ' First pass over the cached classes: a class still in the teacher's list
                        ' gets its Kumi refreshed. A class that is gone is only flagged DelFlg =
                        ' 1, because keys cannot be removed while Keys is being enumerated. For
                        ' example, a cached class whose id no longer appears ends up flagged and
                        ' stays in the dictionary.
                        For Each keystr As String In DIC_C_CL.Keys

                            existFlg = False
                            existKumi = String.Empty

                            For Each myData As TC_CLASS In _
                            G_TC.L_TC_CLASS.FindList(G_TeacherKbn, classKbn)

                                If keystr = myData.ClassId Then
                                    existFlg = True
                                    existKumi = myData.Kumi
                                    Exit For
                                End If
                            Next

                            If existFlg Then
                                ' The info row is fetched by class id, changed, and written back
                                ' with SetData.
                                Dim myData As ComClass.CL_INFO = _
                                DIC_C_CL.Item(keystr).L_CL_INFO.FindData(keystr)
                                myData.Kumi = existKumi
                                DIC_C_CL.Item(keystr).L_CL_INFO.SetData(myData)
                            Else
                                DIC_C_CL.Item(keystr).DelFlg = 1
                            End If
                        Next

                        ' Second pass: classes that are new to the teacher's list are added to the
                        ' cache. blnNenFlag notes whether any of them belongs to the year that was
                        ' selected before.
                        For Each myData As TC_CLASS In _
                        G_TC.L_TC_CLASS.FindList(G_TeacherKbn, classKbn)

                            If Not DIC_C_CL.ContainsKey(myData.ClassId) Then

                                'クラス名称変更のための仮追加
                                If myData.Nen = strSelectedNen Then
                                    blnNenFlag = True
                                End If
                                DIC_C_CL.Add(myData.ClassId,
                                             New ComClass.CL(G_DB, G_SY, G_TC, C_TCN, G_TeacherId, myData.ClassId))

                            End If

                        Next

                        ' If the class on screen still exists, the old year and class are selected
                        ' again and the grid is not reloaded. The handlers do not react to these
                        ' selections because _LoadFlag is set.
                        If DIC_C_CL.ContainsKey(_ClassId) Then
                            If DIC_C_CL.Item(_ClassId).DelFlg <> 1 Then

                                cmbNenEx.SelectedValue = strSelectedNen

                                Select Case G_TeacherKbn
                                    Case InputCharTypeExtend.ToID(clsCst.先生区分.担任)
                                        G_TC.SetKumiCombo(InputCharTypeExtend.ToID(clsCst.クラス区分.担任), CStr(cmbNenEx.SelectedValue), cmbKumiEx)
                                    Case InputCharTypeExtend.ToID(clsCst.先生区分.教科)
                                        G_TC.SetKumiCombo(InputCharTypeExtend.ToID(clsCst.クラス区分.教科), CStr(cmbNenEx.SelectedValue), cmbKumiEx)
                                    Case Else

                                End Select

                                ' Whether the kumi combo contains this value depends on
                                ' SetKumiCombo. The selection change itself does nothing more
                                ' while _LoadFlag is set.
                                cmbKumiEx.SelectedValue = strSelectedKumi

                                'フォーカスを移す
                                FpSpread1.Focus()

                                Exit Sub
                            End If
                        End If

                        ' The class on screen was removed or never cached. The old year is kept
                        ' only if a new class was added in it; otherwise the first year is taken.
                        ' For example, if class 3-2 was deleted and 3-4 was added, year 3 stays
                        ' selected, and the first class of year 3 is then shown.
                        If blnNenFlag Then
                            cmbNenEx.SelectedValue = strSelectedNen
                        Else
                            cmbNenEx.SelectedIndex = 0
                        End If

                        Select Case G_TeacherKbn
                            Case InputCharTypeExtend.ToID(clsCst.先生区分.担任)
                                G_TC.SetKumiCombo(InputCharTypeExtend.ToID(clsCst.クラス区分.担任), CStr(cmbNenEx.SelectedValue), cmbKumiEx)
                            Case InputCharTypeExtend.ToID(clsCst.先生区分.教科)
                                G_TC.SetKumiCombo(InputCharTypeExtend.ToID(clsCst.クラス区分.教科), CStr(cmbNenEx.SelectedValue), cmbKumiEx)
                            Case Else

                        End Select

                        ' Unlike the restore path above, this path always moves to the first class
                        ' of the chosen year and reloads it with the initial-display reason.
                        cmbKumiEx.SelectedIndex = 0

                        _ClassId = CStr(cmbKumiEx.SelectedValue)

                        ProcSearch(画面表示理由.初期表示, Nothing)

                    Finally
                        _LoadFlag = False
                    End Try

                Finally
                    ' DB切断
                    G_DB.DisConnect(True)
                End Try
            End If
        End Using

    End Sub

    '--------------------------------------------------------------------------------
    '   機能：　自動ふりがな設定ボタンクリック時の処理
    '   入力：　
    '   備考：
    '--------------------------------------------------------------------------------
    Private Sub btnFName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFName.Click
        ' Toggles between あり and なし; any other value falls back to なし. ControlFName then applies
        ' the new mode.
        Select Case _FNameMode
            Case InputCharTypeExtend.ToID(自動ふりがな.あり)
                _FNameMode = InputCharTypeExtend.ToID(自動ふりがな.なし)
            Case InputCharTypeExtend.ToID(自動ふりがな.なし)
                _FNameMode = InputCharTypeExtend.ToID(自動ふりがな.あり)
            Case Else
                _FNameMode = InputCharTypeExtend.ToID(自動ふりがな.なし)
        End Select
        ControlFName()
    End Sub

    '--------------------------------------------------------------------------------
    '   機能：　学年コンボ変更時の処理
    '   備考：　学年のクラスを組コンボに入れる（組コンボの変更でクラスを切り替える）
    '--------------------------------------------------------------------------------
    Private Sub cmbNenEx_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNenEx.SelectedIndexChanged
        ' Only the kumi combo is refilled here. Teacher kind 先生 lists homeroom classes and 管理
        ' lists year classes, while other kinds leave the combo unchanged. Switching the shown
        ' class is left to the kumi combo handler.
        If _LoadFlag OrElse DIC_C_CL Is Nothing Then Exit Sub

        Select Case G_TeacherKbn
            Case clsCst.先生区分.先生.ToID
                G_TC.SetKumiCombo(clsCst.クラス区分.担任.ToID, CStr(cmbNenEx.SelectedValue), cmbKumiEx)
            Case clsCst.先生区分.管理.ToID
                G_TC.SetKumiCombo(clsCst.クラス区分.学年.ToID, CStr(cmbNenEx.SelectedValue), cmbKumiEx)
        End Select
    End Sub

    '--------------------------------------------------------------------------------
    '   機能：　組コンボ変更時の処理
    '   備考：　表示中のクラスの入力をクラスに保持してから、選んだクラスを表示する
    '--------------------------------------------------------------------------------
    Private Sub cmbKumiEx_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKumiEx.SelectedIndexChanged
        ' Nothing happens while loading, before the cache exists, when no class is selected, or
        ' when the same class is picked again.
        If _LoadFlag OrElse DIC_C_CL Is Nothing OrElse cmbKumiEx.SelectedValue Is Nothing Then Exit Sub
        If CStr(cmbKumiEx.SelectedValue) = _ClassId Then Exit Sub

        ' The grid is stored before _ClassId changes, so the edits go to the class being left and
        ' not to the one being opened.
        SetJD_BASE()
        _ClassId = CStr(cmbKumiEx.SelectedValue)
        ProcSearch(画面表示理由.再検索, Nothing)
    End Sub

    '--------------------------------------------------------------------------------
    '   機能：　任意番号チェック変更時の処理
    '--------------------------------------------------------------------------------
    Private Sub chkNiniHanei_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNiniHanei1.CheckedChanged, chkNiniHanei2.CheckedChanged
        ' Both checkboxes share one handler, and ControlNiniHanei decides from their states.
        ControlNiniHanei()
    End Sub

    '--------------------------------------------------------------------------------
    '   機能：　今年度・前年度切替時の処理
    '--------------------------------------------------------------------------------
    Private Sub rdbNendo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbNendoNow.CheckedChanged, rdbNendoZen.CheckedChanged
        ' CheckedChanged fires for the button being unchecked as well as the one being checked.
        ' Only the checked one passes, so ControlNowZen runs once per switch.
        If _LoadFlag OrElse DIC_C_CL Is Nothing OrElse CType(sender, RadioButton).Checked = False Then Exit Sub
        ControlNowZen()
    End Sub

    '--------------------------------------------------------------------------------
    '   機能：　クラス・学年・全校管理切替時の処理
    '--------------------------------------------------------------------------------
    Private Sub rdbListType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbClass.CheckedChanged, rdbGaku.CheckedChanged, rdbZen.CheckedChanged
        ' As with the year radios, only the newly checked button rebuilds the roster combo.
        If _LoadFlag OrElse DIC_C_CL Is Nothing OrElse CType(sender, RadioButton).Checked = False Then Exit Sub
        SetMeiboCombo()
    End Sub
#End Region

#Region "ボタン関連イベント"
    '--------------------------------------------------------------------------------
    '   機能：　上へ・下へボタンクリック時の処理
    '   入力：　
    '   備考：
    '--------------------------------------------------------------------------------
    Private Sub btnUpDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click, btnDown.Click
        Try
            '処理が入る前にUNDO・REDOを消去する
            Me.ClearUndoRedo()

            ' The two rows to be swapped. The upper one is always intRowA.
            Dim intRowA As Integer  '入れ替える行番号１
            Dim intRowB As Integer  '入れ替える行番号２

            '選択された行番号を取得
            Dim intRow As Integer = FpSpread1.GetSelectRow()
            ' A value of -1 means no row is selected. The Finally still returns focus to the grid.
            If intRow = -1 Then Exit Sub

            With Me.FpSpread1_Sheet1
                intRowA = 0
                intRowB = 0

                Select Case CType(sender, Control).Name
                    Case btnUp.Name
                        ' Up swaps the row with the one above it. The first data row (ROW_Title +
                        ' 1 = 1) cannot move: selecting row 1 exits, while selecting row 3 swaps
                        ' rows 2 and 3.
                        intRowA = intRow - 1
                        intRowB = intRow
                        '移動元行番号が上端以下であれば、処理を抜ける
                        If intRowB <= ROW_Title + 1 Then Exit Sub

                    Case btnDown.Name
                        ' Down swaps the row with the one below it. With 41 rows, selecting row 40
                        ' exits because 40 >= RowCount - 1, while row 39 swaps rows 39 and 40.
                        intRowA = intRow
                        intRowB = intRow + 1
                        '移動元行番号が上端より小さい、移動元行番号が最下端であれば、処理を抜ける
                        If intRowA < ROW_Title + 1 OrElse intRowA >= .RowCount - 1 Then Exit Sub
                End Select


                ' ChangeMeiboNo performs the swap; this handler only computes the rows and moves
                ' the highlight.
                ChangeMeiboNo(intRowA, intRowB)


                '開始行と終端行が一致している場合(１行選択時)
                If .GetSelections.Length = 1 Then
                    ' With a single selection, the moved row is selected across columns MeiboNo
                    ' through JidoId, so the highlight follows the pupil. With several selections,
                    ' only the active row moves.
                    Select Case CType(sender, Control).Name
                        Case btnUp.Name
                            .AddSelection(intRowA, COL_MeiboNo, intRowA, COL_JidoId)
                        Case btnDown.Name
                            .AddSelection(intRowB, COL_MeiboNo, intRowB, COL_JidoId)
                    End Select
                Else
                    Select Case CType(sender, Control).Name
                        Case btnUp.Name
                            .ActiveRowIndex = intRowA
                        Case btnDown.Name
                            .ActiveRowIndex = intRowB
                    End Select
                End If
            End With
        Finally
            ' Focus goes back to the grid on every path, including the early exits.
            Me.FpSpread1.Focus()
        End Try
    End Sub

    '--------------------------------------------------------------------------------
    '   機能：　閉じるボタンクリック時の処理
    '   入力：　
    '   備考：
    '--------------------------------------------------------------------------------
    Protected Overrides Function OnCloseButton() As Boolean

        ' ProcExecute1(True) decides whether the close goes ahead, and its outcome is returned to
        ' the base form.
        If ProcExecute1(True) = True Then
            '更新モードでない場合
            If _UpdMode = False Then
                ' Not in update mode: message intMaxLen40 is shown when authentication flag 0 is
                ' set and CheckGaikokugoOnly returns False. Otherwise the completion message 93 is
                ' shown.
                If G_Authentication(0) AndAlso G_TC.L_TC_SENKA.CheckGaikokugoOnly(G_TC.D_TC_INFO, G_TC.L_TC_CLASS) = False Then
                    ShowMessage(Me, intMaxLen40)
                Else
                    ShowMessage(Me, 93 _
                            , "児童の登録")
                End If
            End If
            Return True

        Else

            Return False

        End If

    End Function

    '--------------------------------------------------------------------------------
    '   機能：　エクセルボタンクリック時の処理
    '   入力：　
    '   備考：
    '--------------------------------------------------------------------------------
    Protected Overrides Sub OnExcelButton()
        ' Excel output is handled entirely by ProcExcel.
        ProcExcel()
    End Sub

    '--------------------------------------------------------------------------------
    '   機能：　全校管理番号ボタンクリック時の処理
    '   入力：　
    '   備考：　表示中のクラスの児童を全校管理の児童と結びつける（登録時に保存）
    '--------------------------------------------------------------------------------
    Private Sub btnManagement1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManagement1.Click
        ' When the class on screen is not in the cache, there is nothing to link.
        If DIC_C_CL.ContainsKey(_ClassId) = False Then Exit Sub

        ' The grid is stored first, so the management dialog works on the current rows through
        ' L_JD_BASE.
        SetJD_BASE()

        ' The dialog gets the year as a number, the class by its display text, and the class's
        ' pupil list. Its result is not checked here.
        Using f As New F_CLASS_JIDOU_MANAGEMENT
            f.P_Nen = CInt(cmbNenEx.SelectedValue)
            f.P_Kumi = cmbKumiEx.Text
            f.P_JD_BASE = DIC_C_CL(_ClassId).L_JD_BASE
            f.ShowDialog(Me)
        End Using
    End Sub

    '--------------------------------------------------------------------------------
    '   機能：　解除ボタンクリック時の処理
    '   入力：　
    '   備考：
    '--------------------------------------------------------------------------------
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' The grid is touched only if the user does not answer No.
        If ShowMessage(Me, 20, "入力した児童") = Windows.Forms.DialogResult.No Then Exit Sub
        ' UNDO・REDO領域のクリア
        Me.ClearUndoRedo()

        ' Only the active cell's back color is reset before the rows are cleared.
        Me.FpSpread1.CustomResetBackColor(Me.FpSpread1_Sheet1.ActiveCell)

        ' For each data row, the seat number is reset to the row's position: row i gets i -
        ' ROW_Title, so row 5 gets "5". The Tag is dropped, name, furigana and sex are emptied,
        ' and TenFlg is set to False. The roster number and pupil id columns are left untouched.
        For i As Integer = ROW_Title + 1 To Me.FpSpread1_Sheet1.RowCount - 1

            Me.FpSpread1_Sheet1.Cells(i, COL_SyusekiNo).Value = (i - ROW_Title).ToString
            Me.FpSpread1_Sheet1.Cells(i, COL_SyusekiNo).Tag = Nothing
            Me.FpSpread1_Sheet1.Cells(i, COL_Name).Value = String.Empty
            Me.FpSpread1_Sheet1.Cells(i, COL_FName).Value = String.Empty
            Me.FpSpread1_Sheet1.Cells(i, COL_Sex).Value = String.Empty
            Me.FpSpread1_Sheet1.Cells(i, COL_TenFlg).Value = False

        Next
        ' Scrolls the grid back to the top-left cell.
        Me.FpSpread1.CustomSetLeftTopCell(True)


        'フォーカスを移す
        Me.FpSpread1.Focus()

    End Sub

    '--------------------------------------------------------------------------------
    '   機能：　参照ボタンクリック時の処理
    '   入力：　
    '   備考：
    '--------------------------------------------------------------------------------
    Private Sub btnSansyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSansyo.Click
        ' Picks which database the roster comes from, then what kind of list to offer in the
        ' combo.
        Dim clt As MeiboCreatror.ClassListType
        Dim dt As MeiboCreatror.LoadDataType

        ' The whole-school radio is checked before the year radios, so it wins over them. Each
        ' source has its own DB path. When SelectMeibo returns False, the combo is not changed.
        If rdbZen.Checked = True Then
            ''全校DBとりにいく
            dt = MeiboCreatror.LoadDataType.全校管理
            If Not _MB.SelectMeibo(Me, True, _AllDBPass, dt) Then Return
        ElseIf rdbNendoZen.Checked = True Then
            ''前年度のDBとりにいく
            dt = MeiboCreatror.LoadDataType.前年度
            If Not _MB.SelectMeibo(Me, True, _ZenDBPass, dt) Then Return
        ElseIf rdbNendoNow.Checked = True Then
            dt = MeiboCreatror.LoadDataType.今年度
            If Not _MB.SelectMeibo(Me, True, _NowDBPass, dt) Then Return
        End If

        ' The list type follows the class and grade radios; anything else means the whole-school
        ' list.
        If rdbClass.Checked = True Then
            clt = MeiboCreatror.ClassListType.クラス
        ElseIf rdbGaku.Checked = True Then
            clt = MeiboCreatror.ClassListType.学年
        Else
            clt = MeiboCreatror.ClassListType.全校管理
        End If

        'データベースを読みにいって，名簿が選択されたら
        'コンボボックスに選択データを追加する
        _MB.SetComboBox(cmbMeibo, clt)
    End Sub
    '--------------------------------------------------------------------------------
    '   機能：　呼込ボタンクリック時の処理
    '   入力：　
    '   備考：
    '--------------------------------------------------------------------------------
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click

        Dim lngRow As Integer
        ' DirectCast requires the selected item to be a MeiboItem. With no selection, the handler
        ' exits.
        Dim m As MeiboItem = DirectCast(Me.cmbMeibo.SelectedItem, MeiboItem)
        If m Is Nothing Then Exit Sub

        ' Class list: after confirmation, the class's pupils are copied in the same order they are
        ' returned.
        If rdbClass.Checked = True Then
            If ShowMessage(Me, 72, m.ToString) = Windows.Forms.DialogResult.No Then Exit Sub

            ' UNDO・REDO処理領域のクリア
            Me.ClearUndoRedo()

            ' The pupils of the chosen class roster come from _MB.
            Dim myList As List(Of JidoInfo) = _MB.GetClassJidoData(m)

            '１学年のみ読み込み（先頭行〜終端列まで）
            With Me.FpSpread1_Sheet1.Cells(ROW_Title + 1, COL_SyusekiNo, Me.FpSpread1_Sheet1.RowCount - 1, COL_TenFlg)
                ' Clears the seat-number through TenFlg columns of all data rows, values and Tags
                ' alike. Rows past the end of the loaded list therefore stay blank.
                .Value = ""
                .Tag = Nothing
            End With

            ' Pupils fill the grid one after another from the first data row, whatever their seat
            ' numbers.
            lngRow = ROW_Title + 1
            For Each d As JidoInfo In myList

                Me.FpSpread1_Sheet1.Cells(lngRow, COL_SyusekiNo).Value = d.SyusekiNo
                ' The Tag holds the whole JidoInfo, of which the grid shows only seat number,
                ' name, furigana and sex.
                Me.FpSpread1_Sheet1.Cells(lngRow, COL_SyusekiNo).Tag = d
                Me.FpSpread1_Sheet1.Cells(lngRow, COL_Name).Value = d.Name
                Me.FpSpread1_Sheet1.Cells(lngRow, COL_FName).Value = d.Furigana
                Me.FpSpread1_Sheet1.Cells(lngRow, COL_Sex).Value = d.Sex

                lngRow = lngRow + 1

            Next

            ShowMessage(Me, 73)

        ElseIf rdbGaku.Checked = True OrElse rdbZen.Checked = True Then


            '前年度は生徒データをもっているか？
            If rdbZen.Checked = True Then
                ' For the whole-school list, UpdateD_JIDO_MANAGEMENT must succeed before the
                ' choice dialog opens.
                If _MB.UpdateD_JIDO_MANAGEMENT(G_DB) = False Then Return
            End If


            ' The user picks pupils from a grade or whole-school list in a separate dialog. The
            ' grid changes only if that dialog returns OK.
            Using f As New F_CLASS_JIDOU_CHOICE

                f.C_TC = G_TC
                f.Nendo = m.Nendo
                f.DataNen = m.Nen
                ' The target year and class come from the header combos; the source year and grade
                ' come from the roster item.
                f.Nen = CInt(cmbNenEx.SelectedValue)
                f.Kumi = cmbKumiEx.Text
                If rdbGaku.Checked = True Then
                    f.JidoList = _MB.GetGakunenJidoData(m)
                Else
                    f.JidoList = _MB.GetZenkoJidoData(m)
                End If

                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    '1学年のみ読み込み（先頭行〜終端列まで）
                    ' UNDO・REDO処理領域のクリア
                    Me.ClearUndoRedo()

                    With Me.FpSpread1_Sheet1.Cells(ROW_Title + 1, COL_SyusekiNo, Me.FpSpread1_Sheet1.RowCount - 1, COL_TenFlg)
                        .Value = ""
                        .Tag = Nothing
                    End With


                    lngRow = ROW_Title + 1
                    For Each d As JidoInfo In f.Result

                        ' Here the seat number is NewSyusekiNo, the number assigned in the choice
                        ' dialog, and not the pupil's old SyusekiNo.
                        Me.FpSpread1_Sheet1.Cells(lngRow, COL_SyusekiNo).Value = d.NewSyusekiNo
                        Me.FpSpread1_Sheet1.Cells(lngRow, COL_SyusekiNo).Tag = d
                        Me.FpSpread1_Sheet1.Cells(lngRow, COL_Name).Value = d.Name
                        Me.FpSpread1_Sheet1.Cells(lngRow, COL_FName).Value = d.Furigana
                        Me.FpSpread1_Sheet1.Cells(lngRow, COL_Sex).Value = d.Sex

                        lngRow = lngRow + 1

                    Next

                    ShowMessage(Me, 73)

                End If
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Imports pupil details from a CSV or mdb file. The format is chosen first, then the file, and
    ''' Cancel at either step leaves the grid as it was.
    ''' </summary>
    Private Sub btnReadSido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadSido.Click

        Dim isCsv As Boolean

        Using f As New F_SidoImport

            If f.ShowDialog = Windows.Forms.DialogResult.Cancel Then Return

            ' Only the chosen format is kept, and the format dialog is disposed before the file
            ' dialog opens.
            If f.形式 = F_SidoImport.ファイル形式.CSV Then
                isCsv = True
            Else
                isCsv = False
            End If

        End Using

        Dim strSidoPath As String = String.Empty

        'ファイル選択ﾀﾞｲｱﾛｸﾞ生成
        Using ofd As OpenFileDialog = New OpenFileDialog
            ' The filter offers only the extension that matches the chosen format.
            If isCsv = True Then
                ofd.Filter = "csv(*.csv)|*.csv||"

            Else
                ofd.Filter = "mdb(*.mdb)|*.mdb||"
            End If

            ofd.FilterIndex = 1
            ofd.FileName = ""
            ' The dialog starts at the desktop, and RestoreDirectory puts the working directory
            ' back afterwards.
            ofd.InitialDirectory = ComShare.clsUtil.GetDesktopDir() + "\"
            ofd.Title = "読み込むファイルを指定してください。"
            ofd.RestoreDirectory = True
            'ファイルが存在しない場合は警告メッセージを表示する
            ofd.CheckFileExists = True
            'PATHが存在しない場合は警告メッセージを表示する
            ofd.CheckPathExists = True
            'フォームが表示される
            Dim sng As DialogResult
            sng = ofd.ShowDialog()
            'ボタンが押されたときの処理
            If sng = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            strSidoPath = ofd.FileName
        End Using

        'インポート処理

        If isCsv = True Then

            'タイトル行に必要項目があるかどうか
            If CheckCsvHeader(strSidoPath) = False Then
                Exit Sub
            End If

            ' Returns two tables, both shown for checking. Only the first one is imported.
            Dim mydt() As DataTable = CheckCsvMeisai(strSidoPath)

            'ダイアログ表示
            Using f As New F_CsvCheck

                f.P_DT1 = mydt(0)
                f.P_DT2 = mydt(1)

                ' Cancel in the check dialog leaves the grid untouched, and the two tables are not
                ' disposed on that path.
                Dim sng As DialogResult = f.ShowDialog

                If sng = Windows.Forms.DialogResult.Cancel Then Exit Sub

                ' UNDO・REDO処理領域のクリア
                Me.ClearUndoRedo()

                With Me.FpSpread1_Sheet1.Cells(ROW_Title + 1, COL_SyusekiNo, Me.FpSpread1_Sheet1.RowCount - 1, COL_TenFlg)
                    .Value = ""
                    .Tag = Nothing
                End With

                Dim intGyo As Integer


                ' CSV columns are read by position: 3 is the seat number, 4 to 6 are name,
                ' furigana and sex, and 7 to 32 are the detail fields stored in the JidoInfo.
                For Each itemRow As DataRow In mydt(0).Rows

                    Dim D As New JidoInfo

                    ' Numeric fields go through gfncNullDefInt; text fields are copied as strings.
                    D.Seinen = ComShare.clsUtil.gfncNullDefInt(itemRow(7).ToString)    '生年
                    D.Seituki = ComShare.clsUtil.gfncNullDefInt(itemRow(8).ToString)  '生年月日月
                    D.Seihi = ComShare.clsUtil.gfncNullDefInt(itemRow(9).ToString)   '生年月日日

                    D.Tennen = ComShare.clsUtil.gfncNullDefInt(itemRow(10).ToString) '転入年月日年
                    D.Tentuki = ComShare.clsUtil.gfncNullDefInt(itemRow(11).ToString) '転入年月日月
                    D.Tenhi = ComShare.clsUtil.gfncNullDefInt(itemRow(12).ToString) '転入年月日日

                    D.Hogo = itemRow(13).ToString                                      '保護者
                    D.Kankei = itemRow(14).ToString                               '児童との関係
                    D.Yubin = itemRow(15).ToString                                   '郵便番号
                    D.Adre = itemRow(16).ToString                                    '住所
                    D.Tel = itemRow(17).ToString                                       '電話番号
                    D.Fax = itemRow(18).ToString                                       '携帯番号
                    D.Telkin1 = itemRow(19).ToString                                 '緊急連絡先１
                    D.Telkin2 = itemRow(20).ToString                               '緊急連絡先２
                    D.Renraku = itemRow(21).ToString                               '緊急連絡先との関係

                    D.Family1 = itemRow(22).ToString                   '家族構成　申込者本人
                    D.FKankei1 = itemRow(23).ToString                '家族構成　申込者本人との関係
                    D.Family2 = itemRow(24).ToString
                    D.FKankei2 = itemRow(25).ToString
                    D.Family3 = itemRow(26).ToString
                    D.FKankei3 = itemRow(27).ToString
                    D.Family4 = itemRow(28).ToString
                    D.FKankei4 = itemRow(29).ToString
                    D.Family5 = itemRow(30).ToString
                    D.FKankei5 = itemRow(31).ToString
                    D.FMemo = itemRow(32).ToString

                    ' Rows are placed by seat number, not in file order: seat 7 lands on row 0 + 7
                    ' = 7. CInt requires a numeric seat number.
                    intGyo = ROW_Title + CInt(itemRow(3).ToString)                                        '行番号


                    Me.FpSpread1_Sheet1.Cells(intGyo, COL_SyusekiNo).Value = itemRow(3).ToString
                    Me.FpSpread1_Sheet1.Cells(intGyo, COL_SyusekiNo).Tag = D
                    Me.FpSpread1_Sheet1.Cells(intGyo, COL_Name).Value = itemRow(4).ToString
                    Me.FpSpread1_Sheet1.Cells(intGyo, COL_FName).Value = itemRow(5).ToString
                    Me.FpSpread1_Sheet1.Cells(intGyo, COL_Sex).Value = itemRow(6).ToString

                Next
                ' Both tables are disposed only after the import is done.
                mydt(0).Dispose()
                mydt(1).Dispose()
            End Using

            ShowMessage(Me, 350)

        Else

            Dim dt As DataTable
            ' Reads table M_SEITO_HIMA from the chosen mdb file. Nothing means the data could not
            ' be found.
            dt = CheckExistData(strSidoPath, "M_SEITO_HIMA")
            If dt Is Nothing Then
                '見つからんエラー
                ShowMessage(Me, 347)
                Exit Sub
            End If

            ' An empty table, or a No answer to the confirmation, stops the import after disposing
            ' the table.
            If dt.Rows.Count = 0 Then
                '0件よエラー
                ShowMessage(Me, 348)
                dt.Dispose()
                Exit Sub
            End If

            If ShowMessage(Me, 349) = Windows.Forms.DialogResult.No Then
                dt.Dispose()
                Exit Sub
            End If

            ' UNDO・REDO処理領域のクリア
            Me.ClearUndoRedo()

            ' The clearing and placement by seat number work as in the CSV branch, but columns are
            ' read by name here.
            With Me.FpSpread1_Sheet1.Cells(ROW_Title + 1, COL_SyusekiNo, Me.FpSpread1_Sheet1.RowCount - 1, COL_TenFlg)
                .Value = ""
                .Tag = Nothing
            End With

            Dim intGyo As Integer

            For Each itemRow As DataRow In dt.Rows


                Dim D As New JidoInfo

                intGyo = ROW_Title + CInt(itemRow("intSyuseki").ToString)                                        '行番号
                D.Seinen = ComShare.clsUtil.gfncNullDefInt(itemRow("intSeinen").ToString)    '生年
                D.Seituki = ComShare.clsUtil.gfncNullDefInt(itemRow("bytSeituki").ToString)  '生年月日月
                D.Seihi = ComShare.clsUtil.gfncNullDefInt(itemRow("bytSeihi").ToString)   '生年月日日

                D.Tennen = ComShare.clsUtil.gfncNullDefInt(itemRow("intTennen").ToString) '転入年月日年
                D.Tentuki = ComShare.clsUtil.gfncNullDefInt(itemRow("bytTentuki").ToString) '転入年月日月
                D.Tenhi = ComShare.clsUtil.gfncNullDefInt(itemRow("bytTenhi").ToString) '転入年月日日

                D.Hogo = itemRow("strHogo").ToString                                      '保護者
                D.Kankei = itemRow("strKankei").ToString                               '児童との関係
                D.Yubin = itemRow("strYubin").ToString                                   '郵便番号
                D.Adre = itemRow("strAdre").ToString                                    '住所
                D.Tel = itemRow("strTel").ToString                                       '電話番号
                D.Fax = itemRow("strFax").ToString                                       '携帯番号
                ' Column strTelkin, without a digit, feeds Telkin1, while strTelkin2 feeds
                ' Telkin2.
                D.Telkin1 = itemRow("strTelkin").ToString                                 '緊急連絡先１
                D.Telkin2 = itemRow("strTelkin2").ToString                               '緊急連絡先２
                D.Renraku = itemRow("strRenraku").ToString                               '緊急連絡先との関係

                D.Family1 = itemRow("strFamily1").ToString                   '家族構成　申込者本人
                D.FKankei1 = itemRow("strFKankei1").ToString                '家族構成　申込者本人との関係
                D.Family2 = itemRow("strFamily2").ToString
                D.FKankei2 = itemRow("strFKankei2").ToString
                D.Family3 = itemRow("strFamily3").ToString
                D.FKankei3 = itemRow("strFKankei3").ToString
                D.Family4 = itemRow("strFamily4").ToString
                D.FKankei4 = itemRow("strFKankei4").ToString
                D.Family5 = itemRow("strFamily5").ToString
                D.FKankei5 = itemRow("strFKankei5").ToString
                D.FMemo = itemRow("strFmemo").ToString

                Me.FpSpread1_Sheet1.Cells(intGyo, COL_SyusekiNo).Value = itemRow("intSyuseki").ToString
                Me.FpSpread1_Sheet1.Cells(intGyo, COL_SyusekiNo).Tag = D
                Me.FpSpread1_Sheet1.Cells(intGyo, COL_Name).Value = itemRow("strName").ToString
                Me.FpSpread1_Sheet1.Cells(intGyo, COL_FName).Value = itemRow("strFname").ToString
                Me.FpSpread1_Sheet1.Cells(intGyo, COL_Sex).Value = itemRow("strSex").ToString

            Next
            ' The table is disposed after all rows are written, and only then is the completion
            ' message shown.
            dt.Dispose()
            ShowMessage(Me, 350)

        End If

    End Sub

#End Region

    Private Sub lnlYoroku_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlYoroku.LinkClicked

        ' The link dialog is opened modally with this form as owner and is disposed when it
        ' closes.
        Using f As New F_SIDO_LINK


            'フォームが表示される
            Dim sng As DialogResult = f.ShowDialog(Me)

        End Using
    End Sub

End Class
