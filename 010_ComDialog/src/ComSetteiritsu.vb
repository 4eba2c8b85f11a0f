' A dialog that edits evaluation thresholds: for each kanten and each gaki it holds a ratio A and
' a ratio B in percent, with A never below B. The launch mode in _KidoMode decides which grid is
' used: the menu, test and other modes edit through sprTest, while 補助簿 and 全校管理 use FpSpread1.
' ProcSearch fills FpSpread1 from the in-memory C_TCN or C_ZN lists, the SetTC_/SetZN_ methods
' copy grid edits back into those lists, and ProcExecute writes the lists to the database inside
' one transaction. Every grid routine finds its columns with the same position-to-column formula,
' and every grid routine other than ResetSpread skips hidden rows and locked cells.
' ModuleInitialize must run before ProcSearch because it wires sprTest and locks the gaki columns.
Option Explicit On

''' <summary>
''' 教科コンボタイプ  教科キー
''' </summary>
''' <remarks></remarks>
Public Class ComSetteiritsu
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' 起動モード(0:メニューから 1:テストの設定 2:補助簿へ 3:全校管理 4:その他)
    ''' </summary>
    ''' <remarks></remarks>
    Public WriteOnly Property KidoMode() As 起動モード
        Set(ByVal Value As 起動モード)
            ' Write-only; ModuleInitialize, ControlDisplay, ProcSearch and the save paths all
            ' branch on the stored value, so it has to be set before the form initializes. The
            ' aliases in the enum share values with the base modes, so an alias behaves exactly
            ' like its base mode.
            Me._KidoMode = Value
        End Set
    End Property

    ''' <summary>
    ''' 起動モード
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum 起動モード
        メニュー
        テスト
        補助簿
        全校管理
        その他
        ' The callers name the modes as below; each is one of the modes above under another name.
        ぜんこう = 全校管理
        評価項目設定 = 補助簿
        児童評価観点 = その他
        ダイアログモード = その他
        評価設定値 = その他
        評価一覧 = その他
    End Enum

    ''' <summary>起動モード</summary>
    ''' <remarks></remarks>
    Private _KidoMode As 起動モード = 起動モード.メニュー

    ''' <summary>初期表示した教科コード</summary>
    ''' <remarks></remarks>
    Private _InitSubjectCd As Integer


    ''' <summary>
    ''' Template workbook names passed to ExcelSaveFileDialog by ProcExcel; the _T name is used for
    ''' the menu-like modes and the _H name for 補助簿.
    ''' </summary>
    Private ReadOnly EXL_TMP_FILE_T As String = "評価基準の設定.xlsx"
    Private ReadOnly EXL_TMP_FILE_H As String = "評価基準の設定(補助簿).xlsx"


    ''' <summary>
    ''' FpSpread1 layout: rows 0 and 1 are titles and data starts at row 2, column 0 holds the
    ''' kanten name and column 9 the kanten code. The POS_ values pick A or B inside a gaki's column
    ''' pair, so position p uses columns 2p-1 (A) and 2p (B), giving 1–2, 3–4, 5–6 and 7–8 for
    ''' positions 1 to 4.
    ''' </summary>
    Private ReadOnly ROW_Title1 As Integer
    Private ReadOnly ROW_Title2 As Integer
    Private ReadOnly COL_KantenNm As Integer
    Private ReadOnly COL_KantenCd As Integer
    Private ReadOnly POS_RitsuA As Integer
    Private ReadOnly POS_RitsuB As Integer

    ''' <summary>
    ''' Excel layout for ProcExcel: the same pair formula is offset from E_COL_KantenNm, so position
    ''' p writes A at column 2p and B at 2p+1. Each subject block is E_Head_RowCount header rows,
    ''' then its kanten rows, then E_Foot_RowCount footer rows.
    ''' </summary>
    Private ReadOnly E_ROW_Title As Integer
    Private ReadOnly E_COL_KantenNm As Integer
    Private ReadOnly E_COL_Nen As Integer
    Private ReadOnly E_POS_RitsuA As Integer
    Private ReadOnly E_POS_RitsuB As Integer
    Private ReadOnly E_Head_RowCount As Integer
    Private ReadOnly E_Kanten_RowCount1 As Integer
    Private ReadOnly E_Kanten_RowCount2 As Integer
    Private ReadOnly E_Kanten_RowCount3 As Integer
    Private ReadOnly E_Kanten_RowCount4 As Integer
    Private ReadOnly E_Foot_RowCount As Integer

    ''' <summary>
    ''' FpSpread1's height is SIZE_SPREAD plus SIZE_ROW for each kanten row shown (see ProcSearch).
    ''' </summary>
    Private ReadOnly SIZE_SPREAD As Integer
    Private ReadOnly SIZE_ROW As Integer

    ''' <summary>
    ''' Background for cells that cannot be edited; ResetSpread applies it as the sheet's lock
    ''' colour and ControlGakisei applies it to gaki columns outside the current gaki system.
    ''' </summary>
    Private ReadOnly CLR_NoEdit As System.Drawing.Color

    Private Property FX_TEST As Object

    ''' <summary>
    ''' ReadOnly fields can be assigned only in the constructor, so all layout values are fixed here
    ''' before InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        ROW_Title1 = 0
        ROW_Title2 = 1
        COL_KantenNm = 0
        COL_KantenCd = 9
        POS_RitsuA = 0
        POS_RitsuB = 1

        E_ROW_Title = 1
        E_COL_KantenNm = 1
        E_COL_Nen = 3
        E_POS_RitsuA = 0
        E_POS_RitsuB = 1
        E_Head_RowCount = 2
        E_Kanten_RowCount1 = 4
        E_Kanten_RowCount2 = 3
        E_Kanten_RowCount3 = 5
        E_Kanten_RowCount4 = 4
        E_Foot_RowCount = 1
        SIZE_SPREAD = 62
        SIZE_ROW = 30

        CLR_NoEdit = ComShare.CS.clsCst.Color_強調タイトルベース
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' 教科コンボが変わった時、保存する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnPreSubjectChanged() As Boolean
        '保存する
        If Not Me.SaveToClass(False) Then
            ' Saves without a confirmation prompt, so the only way to get False is a failed input
            ' check in SaveToClass; that False is passed back before the subject changes.
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' 年度コンボが変わった時、先生履歴テーブルの先生が取れるので、保存する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnPreNendoChanged() As Boolean
        '入力チェックをしておく str
        If Not Me.checkInputExecute() Then
            ' Runs the grid check, then copies the grid into the ZN list. SetZN_SAIYOKANTEN files
            ' records under _Nendo and _Nen, so the values go under the year and grade in effect
            ' when this hook runs.
            Return False
        End If
        '入力チェックをしておく end

        Me.SetZN_SAIYOKANTEN()

        Return True
    End Function

    ''' <summary>
    ''' 年コンボが変わった時、先生履歴テーブルの先生が取れるので、保存する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnPreNenChanged() As Boolean

        '入力チェックをしておく str
        If Not Me.checkInputExecute() Then
            ' Same check and copy as OnPreNendoChanged, run before a change of grade.
            Return False
        End If
        '入力チェックをしておく end

        Me.SetZN_SAIYOKANTEN()

        Return True
    End Function

    ''' <summary>
    ''' 一括設定処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAll.Click
        ' The -1 defaults are replaced by the dialog's values whenever the user presses OK.
        Dim intSubjectCd As Integer = -1
        Dim intRitsuA As Integer = -1
        Dim intRitsuB As Integer = -1
        Dim bolUndo As Boolean = False

        Using ComIchiritsu As New ComDialog.ComIchiritsu

            ' ComIchiritsu gets the same mode, so it can tailor its choices to the calling screen.
            ComIchiritsu.KidoMode = Me._KidoMode
            If ComIchiritsu.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Undo history is cleared here because the bulk update rewrites many cells at
                ' once.
                Me.AllClearUndoRedo()

                intSubjectCd = ComIchiritsu.SelectSubject
                intRitsuA = ComIchiritsu.RitsuA
                intRitsuB = ComIchiritsu.RitsuB

                ' Bulk values go to the teacher lists (C_TCN) in every mode except 全校管理, which
                ' writes the school-wide list (C_ZN). A SelectSubject of 1 limits the change to
                ' the current subject; any other value covers every subject the overload iterates.
                If Me._KidoMode <> 起動モード.全校管理 Then
                    Me.SetTC_SAIYOKANTEN(intSubjectCd, intRitsuA, intRitsuB)
                Else
                    Me.SetZN_SAIYOKANTEN(intSubjectCd, intRitsuA, intRitsuB)
                End If

                ' The grid is rebuilt from the lists, so the bulk values appear only after this
                ' refresh.
                Me.ProcSearch(ComControl.ComHimaFormB.画面表示理由.更新, Nothing)

            Else
                Me.FpSpread1.Focus()
            End If

        End Using

    End Sub

    ''' <summary>
    ''' テストの設定に合わせるボタン押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnTestCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTestCopy.Click
        ' Receives -1 for all subjects or the current subject code, and is then passed to
        ' CopyTestToHojobo.
        Dim intSubjectCd As Integer

        Using ComSelectCopyType As New ComSelectCopyType

            ' The current grid values are pushed into the list first, because ProcSearch clears
            ' FpSpread1 in 補助簿 mode and would otherwise drop unsaved edits.
            If ComSelectCopyType.ShowDialog = Windows.Forms.DialogResult.OK Then
                '先に前期のテストの評価基準を教科、観点レベルで取得する
                Me.SetTC_SAIYOKANTEN()

                ' The copy replaces grid contents, so the undo history would no longer match.
                Me.AllClearUndoRedo()

                If ComSelectCopyType.AllCopy Then
                    '全教科コピー
                    intSubjectCd = -1
                Else
                    '選択教科コピー
                    intSubjectCd = ComShare.GL.G_SubjectCd
                End If

                ' Copies test-side thresholds into the 補助簿 records in C_TCN, for every subject
                ' when intSubjectCd is -1.
                C_TCN.L_TC_SAIYOKANTEN.CopyTestToHojobo(intSubjectCd)

                Me.ProcSearch(ComControl.ComHimaFormB.画面表示理由.更新, Nothing)
            Else
                Me.FpSpread1.Focus()
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Excelボタン押下
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnExcelButton()

        '保存する
        If Not Me.SaveToClass(False) Then
            ' The export reads from the lists, so a failed save stops it before any file dialog
            ' opens.
            Exit Sub
        End If

        'Excel
        Me.ProcExcel()
        ' Focus goes back to the grid whether or not the export wrote a file.
        Me.FpSpread1.Focus()

    End Sub

    ''' <summary>
    ''' 閉じるボタン押下
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnCloseButton() As Boolean

        ' ProcExecute saves with a confirmation prompt and commits to the database; on a failed
        ' check or a "No" answer it returns False, and this handler refocuses the grid and returns
        ' False.
        If ProcExecute() = False Then
            Me.FpSpread1.Focus()
            Return False
        End If

        ' DialogResult OK tells the opener that data was committed.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Return True
    End Function

    ''' <summary>
    ''' キャンセルボタン押下
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnCancelButton() As Boolean
        ' Menu and 全校管理 launches ask before discarding changes; a "No" answer returns False and
        ' leaves the form as it is.
        If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.全校管理 Then
            If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.変更破棄確認あり) = Windows.Forms.DialogResult.No Then
                Me.FpSpread1.Focus()
                Return False
            End If
        End If

        ' Resetting the teacher lists drops the in-memory edits made in this dialog. 全校管理 works on
        ' C_ZN, so the teacher lists are left alone in that mode.
        If Me._KidoMode <> 起動モード.全校管理 Then
            'メニュー起動時は戻るボタンもキャンセルボタンも押していない時はマスタを破棄する
            C_TCN.L_TC_SAIYO.Reset()
            C_TCN.L_TC_SAIYOKANTEN.Reset()
        End If

        ' Restores the subject captured in ModuleInitialize, because switching subjects here
        ' changes the shared G_SubjectCd.
        ComShare.GL.G_SubjectCd = Me._InitSubjectCd

        Return True
    End Function
    ''' <summary>
    ''' 一律設定チェックをクリックしたとき
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub chkIchiritsuFlg_CheckedChanged() Handles chkIchiritsuFlg.CheckedChanged
        ' _LoadFlag is raised while ProcSearch sets the checkbox from stored data, so only user
        ' clicks reach the code below.
        If Me._LoadFlag Then
            Exit Sub
        End If

        '一律設定を設定
        Me.SetTC_SAIYO()
        ' The flag is written into every gaki's TC_SAIYO record first, so sprTest recounts with
        ' the new setting.
        sprTest.SetNinzu()
    End Sub

#Region "Save"
    ''' <summary>
    ''' データを保存する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SaveToClass(ByVal blnMessage As Boolean) As Boolean

        ' The menu-like modes validate through sprTest and then store the ichiritsu flag. The
        ' other modes validate FpSpread1 with checkInputExecute. A True blnMessage adds a
        ' save-confirmation prompt, and answering "No" returns False.
        If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト OrElse _KidoMode = 起動モード.その他 Then
            'メニューから起動した時
            If Not Me.sprTest.CheckInputData(Me) Then
                Return False
            End If

            ' Only ProcExecute passes True; the change hooks and the Excel path save silently.
            If blnMessage Then
                If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.保存確認) = Windows.Forms.DialogResult.No Then
                    Return False
                End If
            End If

            Me.SetTC_SAIYO()
        Else
            '入力チェックをしておく str
            If Not Me.checkInputExecute() Then
                Return False
            End If
            '入力チェックをしておく end

            If blnMessage Then
                If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.保存確認) = Windows.Forms.DialogResult.No Then
                    Return False
                End If

            End If
        End If

        ' The menu-like modes already keep their edits in the C_TCN lists through sprTest, so
        ' nothing is copied. 補助簿 copies FpSpread1 into TC_SAIYOKANTEN and 全校管理 copies it into
        ' ZN_SAIYOKANTEN.
        If Me._KidoMode <> 起動モード.全校管理 Then
            If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト OrElse Me._KidoMode = 起動モード.その他 Then
                'マスタを保持しているので何もする必要は無い
            Else
                Me.SetTC_SAIYOKANTEN()
            End If

        Else
            Me.SetZN_SAIYOKANTEN()
        End If

        Return True

    End Function

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkRitsuA(ByVal intRow As Integer, ByVal intPos As Integer) As Boolean

        ' intPos is the gaki position (1–4) and the result is a grid column. Example: position 3
        ' gives A in column 0 + 2*2 + 0 + 1 = 5 and B in column 6. Both names end in "Row" but
        ' hold columns.
        Dim intKantenRitsuARow As Integer = Me.COL_KantenNm + ((intPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuA + 1        '（観点の数分）
        Dim intKantenRitsuBRow As Integer = Me.COL_KantenNm + ((intPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuB + 1        '（観点の数分）
        Dim strRitsuA As String = Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuARow).Text
        Dim strRitsuB As String = Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuBRow).Text

        If String.IsNullOrEmpty(strRitsuA) Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.必須チェック一般, "評価基準Ａ")
            Return False
        Else
        End If

        ' B may be blank here; checkRitsuB reports a blank B separately. Example: A=80 with B=60
        ' passes, A=50 with B=60 shows the size-order message.
        If Not String.IsNullOrEmpty(strRitsuB) Then

            '割合Ａ >= 割合Ｂ であること
            If CInt(strRitsuA) < CInt(strRitsuB) Then
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.大小関係一般, "評価基準Ａ", "Ｂ")
                Return False
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' Requires a value in the B cell of the given row and position; the message names the field
    ''' that is empty.
    ''' </summary>
    Private Function checkRitsuB(ByVal intRow As Integer, ByVal intPos As Integer) As Boolean
        Dim intKantenRitsuBRow As Integer = Me.COL_KantenNm + ((intPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuB + 1        '（観点の数分）
        Dim strRitsuB As String = Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuBRow).Text

        If String.IsNullOrEmpty(strRitsuB) Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.必須チェック一般, "評価基準Ｂ")
            Return False
        Else
        End If

        Return True
    End Function

    ''' <summary>
    ''' Walks every visible data row and each of the four gaki positions, checking A before B. It
    ''' stops at the first failure, moves the active cell there and returns False, so the user lands
    ''' on the offending cell after the check function's message.
    ''' </summary>
    Private Function checkInputExecute() As Boolean
        Dim intPosRow As Integer = Me.ROW_Title2 + 1
        For intRow As Integer = intPosRow To FpSpread1_Sheet1.RowCount - 1
            ' Rows that ResetSpread hid and ProcSearch did not reuse hold no kanten and are
            ' skipped.
            If Not FpSpread1_Sheet1.Rows(intRow).Visible Then
                '名称分
                Continue For
            End If

            For intPos As Integer = 1 To 4
                Dim intKantenRitsuARow As Integer = Me.COL_KantenNm + ((intPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuA + 1        '（観点の数分）
                Dim intKantenRitsuBRow As Integer = Me.COL_KantenNm + ((intPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuB + 1        '（観点の数分）

                ' Locked cells (gaki outside the current system, or a past nendo in 全校管理) pass
                ' without a check. The empty Then branch means "valid".
                If Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuARow).Locked OrElse Me.checkRitsuA(intRow, intPos) Then
                Else

                    ' SetActiveCell moves the cursor and Focus brings the grid forward, so the
                    ' user can type the missing value at once.
                    Me.FpSpread1_Sheet1.SetActiveCell(intRow, intKantenRitsuARow)
                    Me.FpSpread1.Focus()

                    Return False

                End If

                If Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuBRow).Locked OrElse Me.checkRitsuB(intRow, intPos) Then
                Else

                    Me.FpSpread1_Sheet1.SetActiveCell(intRow, intKantenRitsuBRow)
                    Me.FpSpread1.Focus()


                    Return False

                End If
            Next


        Next
        Return True
    End Function

    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub ModuleInitialize()

        '起動時に選択になっている教科コードを保持する
        Me._InitSubjectCd = ComShare.GL.G_SubjectCd


        '表示制御
        Me.ControlDisplay()
        ' The menu-like modes hand the teacher lists, C_CL and the ichiritsu checkbox to sprTest,
        ' which edits them directly. The other modes lock or unlock FpSpread1's gaki columns once
        ' here, and ProcSearch does not repeat this.
        If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト OrElse Me._KidoMode = 起動モード.その他 Then
            Me.sprTest.P_TCN = Me.C_TCN
            Me.sprTest.P_CL = Me.C_CL
            Me.sprTest.P_ICHIRITU = Me.chkIchiritsuFlg
            Me.sprTest.Initialize()
        Else
            '学期制を設定
            Me.ControlGakisei()
            Me.FpSpread1.TangenWrapAlways = True
        End If

        ' These run after ControlDisplay, so they replace the return-button setting it chose: none
        ' for その他, cancel for メニュー.
        If Me._KidoMode = 起動モード.その他 Then
            Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.なし
        ElseIf Me._KidoMode = 起動モード.メニュー Then
            Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.キャンセル 'チェックを無効にする
        End If

    End Sub

    ''' <summary>
    ''' 検索処理
    ''' </summary>
    ''' <param name="Reason"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)

        ' The 補助簿 and 全校管理 modes clear and hide every data row before refilling, so kanten from a
        ' previous subject or year do not remain.
        If Me._KidoMode <> 起動モード.メニュー AndAlso Me._KidoMode <> 起動モード.テスト AndAlso Me._KidoMode <> 起動モード.その他 Then
            'メニューに項目がある時は補助簿のSpreadは白紙へ戻さない
            ResetSpread()
        End If

        Dim intRow As Integer = -1                                  'row座標
        Dim intRecordCount As Integer = 1                       'レコードカウント
        Dim intTestKbn As Integer = Me.GetTestKbn()
        Dim blnRead As Boolean

        ' The checkbox comes from the first TC_SAIYO of the current subject with a non-empty
        ' TeacherId. With no such record it defaults to checked. Example: records with
        ' IchiritsuFlg 0 and 1 in that order leave it unchecked.
        If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト OrElse Me._KidoMode = 起動モード.その他 Then
            'テストの情報を取得し、一律チェックをセットする
            Me._LoadFlag = True
            blnRead = False
            For Each Saiyo As ComTeacher.TC_SAIYO In Me.C_TCN.L_TC_SAIYO.FindList(-1, ComShare.GL.G_SubjectCd)
                If Not (String.IsNullOrEmpty(Saiyo.TeacherId)) Then
                    Me.chkIchiritsuFlg.Checked = If(Saiyo.IchiritsuFlg = 1, True, False)
                    blnRead = True
                    Exit For
                End If
            Next
            If Not blnRead Then
                Me.chkIchiritsuFlg.Checked = True
            End If
            Me._LoadFlag = False
        End If

        ' Bulk setting in 全校管理 is offered only when the selected nendo equals G_Nendo; earlier
        ' years are shown read-only (see the Locked settings below).
        If Me._KidoMode = 起動モード.全校管理 Then
            If CInt(Me.cmbNendo.SelectedValue) = ComShare.GL.G_Nendo Then
                Me.btnAll.Visible = True
            Else
                Me.btnAll.Visible = False
            End If
        End If

        ' The copy-from-test button appears only when some stored TC_SAIYO of the subject has
        ' IchiritsuFlg 1.
        If Me._KidoMode = 起動モード.補助簿 Then
            '１学期の一律チェックがついているかどうか調べる
            blnRead = False
            For Each Saiyo As ComTeacher.TC_SAIYO In Me.C_TCN.L_TC_SAIYO.FindList(-1, ComShare.GL.G_SubjectCd)
                If Not (String.IsNullOrEmpty(Saiyo.TeacherId)) Then
                    If Saiyo.IchiritsuFlg = 1 Then
                        blnRead = True
                        Exit For
                    End If
                End If
            Next
            If Not blnRead Then
                Me.btnTestCopy.Visible = False
            Else
                Me.btnTestCopy.Visible = True
            End If
        End If
        If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト OrElse Me._KidoMode = 起動モード.その他 Then
            '評価区分
            Me.sprTest.SetKanten(ComShare.GL.G_SubjectCd)
            Me.sprTest.SetSaiyo(Me.C_TCN, ComShare.GL.G_SubjectCd)
            Me.sprTest.SetNinzu()
        Else
            'Spread表示
            Dim lstKanten As List(Of TaldeLix.SY_KANTEN) = Nothing
            ' 全校管理 years below 2020 use FindOldKanten and drop the entries whose CKantenCd is 0, 5
            ' or 6. Later years and the other grid mode use GetKantenList, and 補助簿 passes True as
            ' its last argument.
            If Me._KidoMode = 起動モード.全校管理 Then
                '全校管理画面
                If Me.cmbNendo.SelectedValue < 2020 Then
                    lstKanten = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindOldKanten(ComShare.GL.G_SubjectCd)
                    ' The loop runs backwards so RemoveAt does not shift the entries still to be
                    ' visited.
                    For i As Integer = lstKanten.Count - 1 To 0 Step -1
                        If lstKanten(i).CKantenCd = 0 OrElse lstKanten(i).CKantenCd = 5 OrElse lstKanten(i).CKantenCd = 6 Then
                            '除外する
                        Else
                            Continue For
                        End If
                        lstKanten.RemoveAt(i)
                    Next
                Else
                    lstKanten = ComDB.DBGlobal.G_SY.L_SY_KANTEN.GetKantenList(ComShare.GL.G_SubjectCd, True, True, False)
                End If

            Else
                If Me._KidoMode = 起動モード.補助簿 Then
                    lstKanten = ComDB.DBGlobal.G_SY.L_SY_KANTEN.GetKantenList(ComShare.GL.G_SubjectCd, True, True, True)
                Else
                    lstKanten = ComDB.DBGlobal.G_SY.L_SY_KANTEN.GetKantenList(ComShare.GL.G_SubjectCd, True, True, False)
                End If
            End If

            ' Each kanten takes the next row starting at row 2. Its PKantenCd goes into column 9,
            ' where SetTC_/SetZN_SAIYOKANTEN read it back as the key.
            For Each kanten As TaldeLix.SY_KANTEN In lstKanten
                intRow = Me.ROW_Title2 + intRecordCount
                Me.FpSpread1_Sheet1.Cells(intRow, Me.COL_KantenNm).Value = kanten.KantenNm
                Me.FpSpread1_Sheet1.Cells(intRow, Me.COL_KantenCd).Value = kanten.PKantenCd

                If Not Me._KidoMode = 起動モード.全校管理 Then
                    For Each Saiyokanten As ComTeacher.TC_SAIYOKANTEN In Me.C_TCN.L_TC_SAIYOKANTEN.FindList(-1, ComShare.GL.G_SubjectCd, intTestKbn, kanten.PKantenCd)
                        ' A record fills cells only when its gaki is 9 or belongs to the current
                        ' gaki system, and when it maps to a position. Example: gaki 9 maps to
                        ' position 4, columns 7 and 8; gaki 0 maps to -1 and is skipped.
                        Dim blnFind As Boolean = If(Saiyokanten.Gaki = 9 OrElse Me.GetGakiseiGaki(Saiyokanten.Gaki) = Saiyokanten.Gaki, True, False)
                        Dim intGakiPos As Integer = Me.GetGakiPos(Saiyokanten.Gaki)
                        If blnFind AndAlso intGakiPos <> -1 Then
                            Dim colA As Integer = Me.COL_KantenNm + ((intGakiPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuA + 1
                            Dim colB As Integer = Me.COL_KantenNm + ((intGakiPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuB + 1
                            Me.FpSpread1_Sheet1.Cells(intRow, colA).Value = Saiyokanten.RitsuA
                            Me.FpSpread1_Sheet1.Cells(intRow, colB).Value = Saiyokanten.RitsuB
                        End If

                    Next
                Else
                    Dim lstSaiyoKanten As List(Of ComZenkou.ZN_SAIYOKANTEN) = Nothing
                    '全校管理時は前の観点コードを優先して表示する
                    If Me.cmbNendo.SelectedValue < 2020 Then
                        ' For years below 2020 the school-wide records are matched on CKantenCd,
                        ' the same code used to filter the old kanten list; later years use
                        ' PKantenCd.
                        lstSaiyoKanten = Me.C_ZN.L_ZN_SAIYOKANTEN.FindList(Me.cmbNendo.SelectedValue, Me.cmbNen.SelectedValue, -1, ComShare.GL.G_SubjectCd, kanten.CKantenCd)
                    Else
                        lstSaiyoKanten = Me.C_ZN.L_ZN_SAIYOKANTEN.FindList(Me.cmbNendo.SelectedValue, Me.cmbNen.SelectedValue, -1, ComShare.GL.G_SubjectCd, kanten.PKantenCd)
                    End If

                    For Each Saiyokanten As ComZenkou.ZN_SAIYOKANTEN In lstSaiyoKanten
                        Dim blnFind As Boolean = If(Saiyokanten.Gaki = 9 OrElse Me.GetGakiseiGaki(Saiyokanten.Gaki) = Saiyokanten.Gaki, True, False)
                        Dim intGakiPos As Integer = Me.GetGakiPos(Saiyokanten.Gaki)
                        If blnFind AndAlso intGakiPos <> -1 Then
                            Dim colA As Integer = Me.COL_KantenNm + ((intGakiPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuA + 1
                            Dim colB As Integer = Me.COL_KantenNm + ((intGakiPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuB + 1
                            Me.FpSpread1_Sheet1.Cells(intRow, colA).Value = Saiyokanten.RitsuA
                            Me.FpSpread1_Sheet1.Cells(intRow, colB).Value = Saiyokanten.RitsuB

                            ' Cells are editable only when the selected nendo is the current one,
                            ' which also makes checkInputExecute and SetZN_SAIYOKANTEN skip the
                            ' locked past-year cells.
                            If Me.cmbNendo.SelectedValue = ComShare.GL.G_Nendo Then
                                Me.FpSpread1_Sheet1.Cells(intRow, colA).Locked = False
                                Me.FpSpread1_Sheet1.Cells(intRow, colB).Locked = False
                                Me.FpSpread1_Sheet1.Cells(intRow, colA).TabStop = True
                                Me.FpSpread1_Sheet1.Cells(intRow, colB).TabStop = True
                            Else
                                Me.FpSpread1_Sheet1.Cells(intRow, colA).Locked = True
                                Me.FpSpread1_Sheet1.Cells(intRow, colB).Locked = True
                                Me.FpSpread1_Sheet1.Cells(intRow, colA).TabStop = False
                                Me.FpSpread1_Sheet1.Cells(intRow, colB).TabStop = False
                            End If
                        End If
                    Next

                End If

                '1行ごとに1つずらす
                intRecordCount += 1
            Next

            '使用行を表示状態にする
            For intProcRow As Integer = Me.ROW_Title2 + 1 To Me.ROW_Title2 + intRecordCount - 1
                ' intRecordCount is one past the last used row offset. Example: 3 kanten leave it
                ' at 4, so rows 2–4 are shown and the height becomes 62 + 30*3 = 152.
                Me.FpSpread1_Sheet1.Rows(intProcRow).Visible = True
            Next

            'スプレッドの高さ
            Me.FpSpread1.Height = Me.SIZE_SPREAD + (Me.SIZE_ROW * (intRecordCount - 1))
            ' Records the current cell colours after the refill; the stored state is kept inside
            ' FpSpread1's own method.
            Me.FpSpread1.CustomSaveBackColorAll()

        End If

        ' Scrolls whichever grid is visible back to its top-left cell.
        If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト OrElse Me._KidoMode = 起動モード.その他 Then
            Me.sprTest.CustomSetLeftTopCell(True)
        Else
            Me.FpSpread1.CustomSetLeftTopCell(True)
        End If


    End Sub
    Private Sub ProcExcel()
        ' The menu-like modes use the sheet layout of ProcExcel2024; the remaining code writes the
        ' older block layout from the C_TCN list. Given how this method branches, the Case for the
        ' menu-like modes below is never entered, so the 補助簿 template is the one used.
        If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト OrElse Me._KidoMode = 起動モード.その他 Then
            Me.ProcExcel2024()
        Else

            '入力チェック
            If Me.checkInputExecute Then
            Else
                Exit Sub
            End If

            Dim EXLOUT_FILE_PATH As String = String.Empty
            Dim EXLReadBook As String = String.Empty

            ' The suggested output name is the template name plus the grade, for example
            ' "評価基準の設定(補助簿)・3年.xlsx" for grade 3.
            Select Case Me._KidoMode
                Case 起動モード.メニュー, 起動モード.テスト, 起動モード.その他
                    EXLOUT_FILE_PATH = Me.EXL_TMP_FILE_T
                    EXLReadBook = IO.Path.GetFileNameWithoutExtension(EXLOUT_FILE_PATH) + "・" + ComShare.GL.G_Nen.ToString() + "年" + ".xlsx"
                Case 起動モード.補助簿
                    EXLOUT_FILE_PATH = Me.EXL_TMP_FILE_H
                    EXLReadBook = IO.Path.GetFileNameWithoutExtension(EXLOUT_FILE_PATH) + "・" + ComShare.GL.G_Nen.ToString() + "年" + ".xlsx"

            End Select

            ' An empty result means no file was chosen, and nothing is written.
            Dim EXLWriteBook As String = ComShare.clsUtil.ExcelSaveFileDialog(Me, EXLOUT_FILE_PATH, EXLReadBook)
            '書込開始行
            Dim intRow As Integer = Me.E_ROW_Title + 1
            If Not String.IsNullOrEmpty(EXLWriteBook) Then
                Me.XlsCreator1.OpenBook(EXLWriteBook, String.Empty)
                Me.XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(Me.E_ROW_Title, Me.E_COL_Nen)).Value = ComShare.GL.G_Nen.ToString() + "年"

                'テスト区分
                Dim intTestKbn As Integer = Me.GetTestKbn()

                ' A subject is exported only if it is used in class for the grade, is a taught
                ' subject when the teacher kind is センカン教員, and is present in cmbSubject.
                For Each sysSubject As TaldeLix.SY_SUBJECT In ComDB.DBGlobal.G_SY.L_SY_SUBJECT.LIST
                    Dim blnGo As Boolean = True

                    '教科が授業で使われていなければ行わない
                    If Not ComShare.clsUtil.CheckUseSubject(ComShare.GL.G_Nen, sysSubject.SubjectCd.ToString) Then
                        blnGo = False
                    End If

                    '職員区分 = センカン の時は、その教科の担当教科だけ表示
                    If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.センカン教員) AndAlso
                       Not ComDB.DBGlobal.G_TC.CheckSenkaSubject(ComShare.GL.G_Nen, sysSubject.SubjectCd.ToString) Then
                        blnGo = False
                    End If

                    If blnGo Then
                        blnGo = Me.cmbSubject.ExistSubjectCd(sysSubject.SubjectCd)
                    End If

                    ' Kanten rows per block: 2 for the menu-like modes and 3 for 補助簿, so a 補助簿
                    ' block spans 2 + 3 + 1 = 6 rows.
                    Dim dispKantenCnt As Integer = -1
                    Select Case Me._KidoMode
                        Case 起動モード.メニュー, 起動モード.テスト, 起動モード.その他
                            If sysSubject.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語) Then
                                dispKantenCnt = 2
                            Else
                                dispKantenCnt = 2
                            End If
                        Case 起動モード.補助簿
                            '原則3行
                            If sysSubject.SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語) Then
                                dispKantenCnt = 3
                            Else
                                dispKantenCnt = 3
                            End If
                    End Select
                    ' Gaki title cells are filled for gaki 1 to 3. A gaki outside the current
                    ' system gets a blank title, and one without a position gets nothing.
                    If blnGo Then

                        '学期
                        For intGaki As Integer = 1 To 3

                            'validgaki = -1は学期制ではない学期
                            Dim blnFindGaki As Boolean = If(Me.GetGakiseiGaki(intGaki) = intGaki, True, False)

                            ' Unlike ControlGakisei, the gaki names here come from the teacher's
                            ' own gaki system, not _MyGakiSei.
                            Dim intGakiPos As Integer = Me.GetGakiPos(intGaki)
                            Dim strGakiName As String = ComDB.DBGlobal.G_SY.L_SY_GAKI.FindData(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei, intGaki).NmGaki

                            If intGakiPos <> -1 Then
                                '出力
                                For intKantenRow As Integer = Me.ROW_Title2 + 1 To Me.FpSpread1_Sheet1.RowCount() - 1
                                    ' Example: gaki position 2 puts the title in column 1 + 2 + 0
                                    ' + 1 = 4, the A column of that pair.
                                    Dim intColRitsuA_Title As Integer = Me.E_COL_KantenNm + ((intGakiPos - 1) * (Me.E_POS_RitsuB + 1)) + Me.E_POS_RitsuA + 1        '（観点の数分）

                                    If blnFindGaki Then
                                        Me.XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intColRitsuA_Title)).Value = strGakiName
                                    Else
                                        Me.XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intColRitsuA_Title)).Value = String.Empty
                                    End If
                                Next

                            End If
                        Next

                        '観点範囲取得
                        Dim KantenIdx As Integer = 1
                        ' Each kanten from GetKantenRyoiki fills one row below the block header,
                        ' with values from the test division of this mode. Kanten flagged Is態度 are
                        ' skipped in the menu-like modes.
                        For Each sysKanten As TaldeLix.SY_KANTEN In ComDB.DBGlobal.G_SY.L_SY_KANTEN.GetKantenRyoiki(sysSubject.SubjectCd, False)
                            ' 2024年以降は別メニューなので、ここに来ることは無い→をハンドリング
                            If (Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト OrElse _KidoMode = 起動モード.その他) AndAlso sysKanten.Is態度 Then
                                Continue For
                            End If

                            ' Row offset: the first kanten sits E_Head_RowCount rows below intRow.
                            ' Example: intRow 2 gives row 4, the next one row 5.
                            Me.XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + Me.E_Head_RowCount + KantenIdx - 1, Me.E_COL_KantenNm)).Value = sysKanten.KantenNm
                            For Each Saiyokanten As ComTeacher.TC_SAIYOKANTEN In Me.C_TCN.L_TC_SAIYOKANTEN.FindList(-1, sysSubject.SubjectCd, intTestKbn, sysKanten.PKantenCd)
                                Dim blnFind As Boolean = If(Saiyokanten.Gaki = 9 OrElse Me.GetGakiseiGaki(Saiyokanten.Gaki) = Saiyokanten.Gaki, True, False)
                                Dim intGakiPos As Integer = Me.GetGakiPos(Saiyokanten.Gaki)
                                If blnFind AndAlso intGakiPos <> -1 Then
                                    Dim colA As Integer = Me.E_COL_KantenNm + ((intGakiPos - 1) * (Me.E_POS_RitsuB + 1)) + Me.E_POS_RitsuA + 1
                                    Dim colB As Integer = Me.E_COL_KantenNm + ((intGakiPos - 1) * (Me.E_POS_RitsuB + 1)) + Me.E_POS_RitsuB + 1

                                    Me.XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + Me.E_Head_RowCount + KantenIdx - 1, colA)).Value = Saiyokanten.RitsuA
                                    Me.XlsCreator1.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow + Me.E_Head_RowCount + KantenIdx - 1, colB)).Value = Saiyokanten.RitsuB
                                End If
                            Next

                            KantenIdx += 1
                        Next

                        ' Moves to the next block. Example: in 補助簿, 2 + 3 + 1 = 6 rows, so the
                        ' second block starts at row 8.
                        intRow += Me.E_Head_RowCount + dispKantenCnt + Me.E_Foot_RowCount

                    Else
                        ' A skipped subject's template rows are deleted and intRow is not
                        ' advanced, so the next exported subject fills the rows that slid up into
                        ' place.
                        Me.XlsCreator1.RowDelete(intRow - 1, Me.E_Head_RowCount + dispKantenCnt + Me.E_Foot_RowCount)
                    End If
                Next

                'ファイルクローズ
                Me.XlsCreator1.CloseBook(True)

                'Excel出力完了メッセージ
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Excel出力完了)

            End If
        End If


    End Sub

    Private Sub ProcExcel2024()
        ' Saves first, because the sheet is filled from the C_TCN lists rather than from the grid.
        If Not Me.SaveToClass(False) Then
            Return
        End If

        Dim EXL_TMP_FILE As String = "評価基準の設定2024.xlsx"
        Dim WriteBook As String
        Dim ReadBook As String = String.Empty
        ReadBook = "評価基準の設定" + "・" + ComShare.GL.G_Nen.ToString() + "年" + ".xlsx"
        ' A fixed 2024 template is used, with the output named after the grade as in ProcExcel.
        WriteBook = ComShare.clsUtil.ExcelSaveFileDialog(Me, EXL_TMP_FILE, ReadBook)

        '書込開始行
        Dim intRow As Integer = Me.E_ROW_Title + 1
        If String.IsNullOrEmpty(WriteBook) Then Return
        With Me.XlsCreator1
            .OpenBook(WriteBook, String.Empty)
            ' Row 1, column 3 carries the grade label; the subject blocks start at row 2.
            .SetValue(1, 3, ComShare.GL.G_Nen.ToString() + "年")

            ' Each subject takes one row for its name and gaki titles, a gap row, three rows per
            ' kanten, and one trailing row. Example: a subject with 2 kanten moves row from 2 to
            ' 4, then 10, then 11.
            Dim row As Integer = 2
            For Each sysSubject As TaldeLix.SY_SUBJECT In ComDB.DBGlobal.G_SY.L_SY_SUBJECT.LIST
                Dim blnGo As Boolean = True

                If Not ComShare.clsUtil.CheckUseSubject(ComShare.GL.G_Nen, sysSubject.SubjectCd.ToString) Then
                    blnGo = False
                End If

                If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.センカン教員) AndAlso
                   Not ComDB.DBGlobal.G_TC.CheckSenkaSubject(ComShare.GL.G_Nen, sysSubject.SubjectCd.ToString) Then
                    blnGo = False
                End If

                If blnGo Then
                    blnGo = Me.cmbSubject.ExistSubjectCd(sysSubject.SubjectCd)
                End If

                If Not blnGo Then
                    Continue For
                End If

                ' Gaki names go in columns 3, 5, 7… (i*2+3), each above a value column and a count
                ' column.
                .SetValue(row, 1, sysSubject.SubjectNm)
                Dim lstGaki As List(Of TaldeLix.SY_GAKI) = ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei)
                ' The number of gaki columns follows the teacher's gaki system; gaki 9 has its own
                ' fixed columns 9 and 10 below.
                For i = 0 To lstGaki.Count - 1
                    .SetValue(row, i * 2 + 3, lstGaki(i).NmGaki)
                Next

                ' Skips the title row and the row under it, so the kanten rows start two rows
                ' lower.
                row += 2
                '観点範囲取得
                '2020年度以降は観点の上書きを廃止し、観点テーブルに新しい観点を登録する
                For Each sysKanten As TaldeLix.SY_KANTEN In ComDB.DBGlobal.G_SY.L_SY_KANTEN.GetKantenList(sysSubject.SubjectCd, True, True, False)
                    .SetValue(row, 1, sysKanten.KantenNm)
                    For k = 0 To lstGaki.Count - 1

                        ' Test division 1 is used whatever the mode. A is written on the kanten's
                        ' first row and B on its second, in the gaki's odd column.
                        Dim dt = C_TCN.L_TC_SAIYOKANTEN.FindData(lstGaki(k).Gaki, sysSubject.SubjectCd, 1, sysKanten.PKantenCd)
                        .SetValue(row + 0, (k * 2) + 3, dt.RitsuA)
                        .SetValue(row + 1, (k * 2) + 3, dt.RitsuB)

                        ' The counts of A, B and C judgements fill the three rows of the even
                        ' column next to the ratios. GetNinzu receives KantenCd, while the ratio
                        ' lookup uses PKantenCd.
                        Dim ninzu = Me.GetNinzu(lstGaki(k).Gaki, sysSubject.SubjectCd, sysKanten.KantenCd)
                        .SetValue(row + 0, (k * 2) + 4, ninzu(0))
                        .SetValue(row + 1, (k * 2) + 4, ninzu(1))
                        .SetValue(row + 2, (k * 2) + 4, ninzu(2))
                    Next

                    ' The gaki 9 values always go in columns 9 and 10, whatever the number of
                    ' gaki.
                    Dim dt9 = C_TCN.L_TC_SAIYOKANTEN.FindData(9, sysSubject.SubjectCd, 1, sysKanten.PKantenCd)
                    .SetValue(row + 0, 9, dt9.RitsuA)
                    .SetValue(row + 1, 9, dt9.RitsuB)

                    Dim ninzu9 = Me.GetNinzu(9, sysSubject.SubjectCd, sysKanten.KantenCd)
                    .SetValue(row + 0, 10, ninzu9(0))
                    .SetValue(row + 1, 10, ninzu9(1))
                    .SetValue(row + 2, 10, ninzu9(2))
                    row += 3
                Next

                ' Leaves one empty row between subjects.
                row += 1
            Next

            ' The template holds rows up to 99; the unused rows from the last filled row onward
            ' are deleted. Example: row 11 deletes 89 rows starting at row 10.
            If row < 99 Then
                '枠外の行削除
                .RowDelete(row - 1, 99 - row + 1)
            End If

            'ファイルクローズ
            .CloseBook(True)
        End With

        'Excel出力完了メッセージ
        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Excel出力完了)
    End Sub
    Private Function GetNinzu(intGaki As Integer, prmSubjectCd As Integer, prmKantenCd As Integer) As Integer()
        ' Counts the children whose kanten judgement for the given gaki, subject and kanten is
        ' "A", "B" or "C"; any other value is not counted.
        Dim A As Integer = 0
        Dim B As Integer = 0
        Dim C As Integer = 0

        ' Records with TenFlg 1 are left out of the counts.
        For Each r As ComClass.JD_BASE In C_CL.L_JD_BASE.LIST
            If r.TenFlg = 1 Then
                Continue For
            End If

            ' The last argument of PickupKanten is passed as False; the judgement is read from the
            ' returned Hyoka.
            Dim data As ComClass.JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, r.JidoId, intGaki, prmSubjectCd, prmKantenCd, False)
            Select Case data.Hyoka
                Case "A"
                    A += 1
                Case "B"
                    B += 1
                Case "C"
                    C += 1
            End Select
        Next

        ' Returned in fixed order, so callers use index 0 for A, 1 for B and 2 for C.
        Return {A, B, C}
    End Function

    ''' <summary>
    ''' 登録処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function ProcExecute() As Boolean
        '保存する
        If Not Me.SaveToClass(True) Then
            ' The True argument prompts for confirmation, so a "No" answer ends here without any
            ' database work.
            Return False
        End If

        ' 全校管理 writes only ZN_SAIYOKANTEN through Z_DB to the management path; the Return inside
        ' the inner Try means the teacher database below is not touched in that mode.
        If _KidoMode = 起動モード.全校管理 Then
            Try
                ' Finally disconnects whether the commit succeeds or the exception is rethrown
                ' after rollback.
                Z_DB.Connect(ComShare.GL.Path.P_ManagementPass, False)
                Try
                    Z_DB.BeginTransaction()

                    C_ZN.L_ZN_SAIYOKANTEN.updateM_SAIYO_KANTEN()

                    Z_DB.Commit()
                    ' Returning here still runs the Finally, which disconnects Z_DB.
                    Return True
                Catch ex As Exception
                    Z_DB.RollBack()
                    Throw
                End Try

            Finally
                Z_DB.DisConnect(True)
            End Try
        End If

        ' All teacher-side updates share one transaction; any exception rolls back all of them and
        ' is rethrown to the caller.
        Try

            ComDB.DBGlobal.G_DB.Connect()

            Try

                ComDB.DBGlobal.G_DB.BeginTransaction()
                ' The menu-like modes also persist TC_SAIYO, which carries the ichiritsu flag set
                ' by SetTC_SAIYO.
                If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト OrElse Me._KidoMode = 起動モード.その他 Then
                    'テストの場合は一律チェックがある
                    Me.C_TCN.L_TC_SAIYO.updateM_SAIYO()
                End If
                Me.C_TCN.L_TC_SAIYOKANTEN.updateM_SAIYO_KANTEN()

                ' TC_KANTEN is rewritten only for the メニュー and テスト modes with the checkbox on,
                ' matching the cases where SetTC_SAIYOKANTEN and sprTest recompute kanten points.
                If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト Then
                    If Me.chkIchiritsuFlg.Checked Then
                        Me.C_TCN.L_TC_KANTEN.updateM_KANTEN()
                    End If
                End If

                ComDB.DBGlobal.G_DB.Commit()
                Return True
            Catch ex As Exception
                ComDB.DBGlobal.G_DB.RollBack()
                Throw
            End Try

        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

    End Function

    ''' <summary>
    ''' 年度コンボに追加
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetNenCombo()
        ' The combo is filled with a single entry, the current grade G_Nen, which is then
        ' selected.
        Dim StartCnt As Integer = 0
        Dim intNenArray As Integer() = Nothing

        ' ReDim Preserve on Nothing with upper bound 0 creates a one-element array.
        ReDim Preserve intNenArray(StartCnt)
        intNenArray(StartCnt) = ComShare.GL.G_Nen

        '年度分追加する
        Me.cmbNen.Items.Clear()
        For Each intNen As Integer In intNenArray
            Me.cmbNen.AddNen(intNen)
        Next
        ' Selecting G_Nen makes the combo match the grade that the lists were loaded for.
        Me.cmbNen.SelectedValue = ComShare.GL.G_Nen
    End Sub
#End Region

#Region "Init"
    ''' <summary>
    ''' 表示制御
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlDisplay()
        ' Each mode picks which grid is visible, which buttons appear and how the return and
        ' cancel buttons act. The grade combo is shown only when the teacher has two or more
        ' entries in L_TC_NEN.
        Select Case Me._KidoMode
            Case 起動モード.メニュー
                Me.btnTestCopy.Visible = False
                Me.pnlIchiritsuFlg.Visible = True
                '戻るを閉じるに、キャンセルを戻るにする
                Me.キャンセルボタン = True
                Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.なし
                Call SetNenCombo()
                Me.cmbNen.Visible = If(ComDB.DBGlobal.G_TC.L_TC_NEN.LIST.Count >= 2, True, False)
                Me.FpSpread1.Visible = False
                Me.sprTest.Visible = True

            Case 起動モード.テスト, 起動モード.その他
                'テストの時
                Me.btnTestCopy.Visible = False
                Me.pnlIchiritsuFlg.Visible = True
                '戻るを閉じるに、キャンセルを戻るにする
                Me.キャンセルボタン = True
                Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.なし
                Call SetNenCombo()
                Me.cmbNen.Visible = If(ComDB.DBGlobal.G_TC.L_TC_NEN.LIST.Count >= 2, True, False)
                Me.FpSpread1.Visible = False
                Me.sprTest.Visible = True

            ' The title gets a 補助簿 suffix and the test-copy button starts visible; ProcSearch then
            ' hides it when no ichiritsu record exists.
            Case 起動モード.補助簿
                '補助簿の時
                Me.Title += "（補助簿）"
                Me.btnTestCopy.Visible = True
                Me.pnlIchiritsuFlg.Visible = False
                '戻るを閉じるに、キャンセルを戻るにする
                Me.キャンセルボタン = True
                Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.なし
                Call SetNenCombo()
                Me.cmbNen.Visible = If(ComDB.DBGlobal.G_TC.L_TC_NEN.LIST.Count >= 2, True, False)
                Me.FpSpread1.Visible = True
                Me.sprTest.Visible = False

            ' 全校管理 hides the Excel button and the school class combo, and does not call
            ' SetNenCombo, so grade selection comes from the base form.
            Case 起動モード.全校管理
                '全校管理の時
                Me.btnTestCopy.Visible = False
                Me.pnlIchiritsuFlg.Visible = False
                '戻るを閉じるに、キャンセルを戻るにする
                Me.キャンセルボタン = True
                Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.なし
                Me.EXCELボタン = False
                Me.全校組コンボ使用 = False
                Me.FpSpread1.Visible = True
                Me.sprTest.Visible = False

        End Select
    End Sub

    Private Sub ControlGakisei()
        Dim ForeColor As System.Drawing.Color
        ' For gaki 1 to 3, the columns of gakis in the current system are made editable with a
        ' gaki title; the rest are locked, removed from the tab order and greyed. Position 4 (gaki
        ' 9) is not changed here.
        For intGaki As Integer = 1 To 3

            'validgaki = -1は学期制ではない学期
            Dim blnFindGaki As Boolean = If(Me.GetGakiseiGaki(intGaki) = intGaki, True, False)

            Dim intGakiPos As Integer = Me.GetGakiPos(intGaki)
            ' Names come from the gaki system in _MyGakiSei, the same one GetGakiseiGaki checks
            ' against.
            Dim strGakiName As String = ComDB.DBGlobal.G_SY.L_SY_GAKI.FindData(Me._MyGakiSei, intGaki).NmGaki

            ' The title row is rewritten on each pass of the row loop; the per-row work is the
            ' locking.
            If intGakiPos <> -1 Then
                '設定
                For intKantenRow As Integer = Me.ROW_Title2 + 1 To Me.FpSpread1_Sheet1.RowCount() - 1
                    Dim intColRitsuA As Integer = Me.COL_KantenNm + ((intGakiPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuA + 1        '（観点の数分）
                    Dim intColRitsuB As Integer = Me.COL_KantenNm + ((intGakiPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuB + 1        '（観点の数分）

                    ' Example: if gaki 3 is missing from the system, columns 5 and 6 are locked on
                    ' every data row and their title is blank.
                    If blnFindGaki Then
                        '確定されている学期
                        Me.FpSpread1_Sheet1.Cells(Me.ROW_Title1, intColRitsuA).Value = strGakiName

                        Me.FpSpread1_Sheet1.Cells(intKantenRow, intColRitsuA).Locked = False
                        Me.FpSpread1_Sheet1.Cells(intKantenRow, intColRitsuA).TabStop = True
                        Me.FpSpread1_Sheet1.Cells(intKantenRow, intColRitsuA).BackColor = ForeColor

                        Me.FpSpread1_Sheet1.Cells(intKantenRow, intColRitsuB).Locked = False
                        Me.FpSpread1_Sheet1.Cells(intKantenRow, intColRitsuB).TabStop = True
                        Me.FpSpread1_Sheet1.Cells(intKantenRow, intColRitsuB).BackColor = ForeColor
                    Else
                        '未確定の学期
                        Me.FpSpread1_Sheet1.Cells(Me.ROW_Title1, intColRitsuA).Value = String.Empty

                        Me.FpSpread1_Sheet1.Cells(intKantenRow, intColRitsuA).Locked = True
                        Me.FpSpread1_Sheet1.Cells(intKantenRow, intColRitsuA).TabStop = False
                        Me.FpSpread1_Sheet1.Cells(intKantenRow, intColRitsuA).BackColor = Me.CLR_NoEdit

                        Me.FpSpread1_Sheet1.Cells(intKantenRow, intColRitsuB).Locked = True
                        Me.FpSpread1_Sheet1.Cells(intKantenRow, intColRitsuB).TabStop = False
                        Me.FpSpread1_Sheet1.Cells(intKantenRow, intColRitsuB).BackColor = Me.CLR_NoEdit
                    End If

                Next

            End If
        Next
    End Sub
#End Region

#Region "Spread処理"
    ''' <summary>
    ''' スプレッドリセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetSpread()
        ' Restores the grid's look and editing settings before each refill in the 補助簿 and 全校管理
        ' modes.
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        Me.FpSpread1.InterfaceRenderer = Nothing
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.EditModePermanent = True

        ' Locked cells show CLR_NoEdit, the same colour ControlGakisei gives to unused gaki
        ' columns.
        Me.FpSpread1_Sheet1.LockBackColor = Me.CLR_NoEdit

        ' The wrap ranges pair columns 1–2, 3–4, 5–6 and 7–8, the A/B column pairs of the four
        ' gaki positions.
        Me.FpSpread1.TangenWordWrap = True
        Dim TangenWordWrapStaColumn As New List(Of Integer)
        Dim TangenWordWrapEndColumn As New List(Of Integer)
        TangenWordWrapStaColumn.Add(1)
        TangenWordWrapStaColumn.Add(3)
        TangenWordWrapStaColumn.Add(5)
        TangenWordWrapStaColumn.Add(7)
        TangenWordWrapEndColumn.Add(2)
        TangenWordWrapEndColumn.Add(4)
        TangenWordWrapEndColumn.Add(6)
        TangenWordWrapEndColumn.Add(8)
        Me.FpSpread1.TangenWordWrapStaColumn = TangenWordWrapStaColumn
        Me.FpSpread1.TangenWordWrapEndColumn = TangenWordWrapEndColumn

        '配点
        For row As Integer = Me.ROW_Title2 + 1 To Me.FpSpread1_Sheet1.RowCount() - 1

            '観点ループ
            For col As Integer = Me.COL_KantenNm + 1 To Me.FpSpread1_Sheet1.ColumnCount - 1
                ' Clears every column right of the name, including the kanten code in column 9.
                ' Column 0 is overwritten when the row is reused.
                Me.FpSpread1_Sheet1.Cells(row, col).Value = String.Empty
            Next

            ' Every data row is hidden; ProcSearch shows again only the rows it fills.
            Me.FpSpread1_Sheet1.Rows(row).Visible = False

        Next

    End Sub
#End Region

    ''' <summary>
    ''' Maps a gaki to its column-pair position: 1–3 keep their number, 9 becomes 4, and 0 or any
    ''' other value gives -1, which callers treat as "no column".
    ''' </summary>
    Private Function GetGakiPos(Gaki As Integer) As Integer
        Dim Novalue As Integer = -1
        Select Case Gaki
            Case 0
                Return -1
            Case 1, 2, 3
                Return Gaki
            Case 9
                Return 4
            Case 4, 6, 7, 8
            Case Else
        End Select
        Return Novalue
    End Function

    ''' <summary>
    ''' Returns Gaki when the gaki exists in the _MyGakiSei system and -1 when the lookup's entry
    ''' has Gaki -1, so "GetGakiseiGaki(g) = g" tests membership.
    ''' </summary>
    Private Function GetGakiseiGaki(Gaki As Integer) As Integer
        Dim Novalue As Integer = Gaki

        If ComDB.DBGlobal.G_SY.L_SY_GAKI.FindData(_MyGakiSei, Gaki).Gaki = -1 Then
            Novalue = -1
        End If

        Return Novalue
    End Function

    ''' <summary>
    ''' Inverse of GetGakiPos: positions 1–3 give gaki 1–3, position 4 gives 9, and anything else
    ''' gives -1.
    ''' </summary>
    Private Function GetGaki(intPos As Integer) As Integer
        Dim Novalue As Integer = -1
        Select Case intPos - 1 '固定
            Case 0, 1, 2
                Return intPos
            Case 3
                Return 9
            Case Else
        End Select
        Return Novalue
    End Function

    ''' <summary>
    ''' Test division used as a key in TC_SAIYOKANTEN lookups: 1 for the menu-like modes, 2 for 補助簿,
    ''' and -1 for 全校管理.
    ''' </summary>
    Private Function GetTestKbn() As Integer
        Dim Novalue As Integer = -1
        Select Case Me._KidoMode
            Case 起動モード.メニュー, 起動モード.テスト, 起動モード.その他
                Return 1
            Case 起動モード.補助簿
                Return 2
            Case Else
        End Select
        Return Novalue
    End Function

    ''' <summary>
    ''' Makes sure each gaki of the teacher's system has a TC_SAIYO record for the current subject,
    ''' then copies the checkbox state into its IchiritsuFlg.
    ''' </summary>
    Private Sub SetTC_SAIYO()
        For Each sysGaki As TaldeLix.SY_GAKI In ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei)
            Dim tcSaiyo As ComTeacher.TC_SAIYO = Me.C_TCN.L_TC_SAIYO.FindData(sysGaki.Gaki, ComShare.GL.G_SubjectCd)
            ' An empty TeacherId marks a record not yet stored, which is filled with default
            ' weights and scores (for example KanA 5, KanB 3, KanC 1, Manten 100) and registered
            ' with SetData.
            If String.IsNullOrEmpty(tcSaiyo.TeacherId) Then
                tcSaiyo.TeacherId = ComShare.GL.G_TeacherId
                tcSaiyo.Nen = ComShare.GL.G_Nen
                tcSaiyo.Gaki = sysGaki.Gaki
                tcSaiyo.SubjectCd = ComShare.GL.G_SubjectCd
                tcSaiyo.TestCd = String.Empty
                tcSaiyo.POmomiFlg = 0
                tcSaiyo.PHanFlg = 0
                tcSaiyo.POmomiRitsu = 0
                tcSaiyo.NyuryokuKbn = 0
                tcSaiyo.KanA = 5
                tcSaiyo.KanB = 3
                tcSaiyo.KanC = 1
                tcSaiyo.Manten = 100
                tcSaiyo.Omomi = 0
                tcSaiyo.VHanFlg = 0
                tcSaiyo.HojoboGengo = 1
                tcSaiyo.VOmomiFlg = 0

                Me.C_TCN.L_TC_SAIYO.SetData(tcSaiyo)
            End If
            ' The flag is applied to new and existing records alike, so unchecking the box clears
            ' it for every gaki.
            If Me.chkIchiritsuFlg.Checked Then
                tcSaiyo.IchiritsuFlg = 1
            Else
                tcSaiyo.IchiritsuFlg = 0
            End If

        Next
    End Sub

    ''' <summary>
    ''' 評価基準取得(教科観点)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTC_SAIYOKANTEN()
        ' Copies every editable A/B pair in FpSpread1 into TC_SAIYOKANTEN under the current
        ' subject and this mode's test division. The cells are parsed with CInt, so they must hold
        ' numbers; SaveToClass runs checkInputExecute before reaching this.
        Dim intTestKbn As Integer = GetTestKbn()

        ' Rows start at 2, past the two title rows.
        For intRow As Integer = Me.ROW_Title2 + 1 To Me.FpSpread1_Sheet1.RowCount() - 1         '（1行目と2行目はタイトル行）
            If Not Me.FpSpread1_Sheet1.Rows(intRow).Visible Then
                '名称分
                Continue For
            End If

            For intPos As Integer = 1 To 4
                Dim intKantenRitsuARow As Integer = Me.COL_KantenNm + ((intPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuA + 1        '（観点の数分）
                Dim intKantenRitsuBRow As Integer = Me.COL_KantenNm + ((intPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuB + 1        '（観点の数分）

                ' A pair is skipped when either cell is locked, so gaki outside the current system
                ' keep their stored values.
                If Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuARow).Locked OrElse
                   Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuBRow).Locked Then
                Else
                    ' Example: position 4 gives gaki 9, and column 9 of the row supplies the
                    ' kanten code used as the key.
                    Dim intGaki As Integer = GetGaki(intPos)
                    ' Column 9 holds PKantenCd as filled by ProcSearch.
                    Dim intKantenCd As Integer = CInt(CStr(Me.FpSpread1_Sheet1.Cells(intRow, Me.COL_KantenCd).Text))
                    Dim intRitsuA As Integer = CInt(CStr(Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuARow).Text))
                    Dim intRitsuB As Integer = CInt(CStr(Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuBRow).Text))

                    Me.SetTC_SAIYOKANTEN(intGaki, ComShare.GL.G_SubjectCd, intTestKbn, intKantenCd, intRitsuA, intRitsuB)

                    ' With the checkbox on in メニュー or テスト mode, the kanten points in TC_KANTEN are
                    ' recomputed from the new ratios for gaki 1–3 (see SetTC_KANTEN).
                    If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト Then
                        Dim blnIchiritsu As Boolean = Me.chkIchiritsuFlg.Checked
                        If blnIchiritsu Then
                            If intGaki <> 9 Then    '１～３学期、観点は1～4で設定してあるので、観点はそれをコピー
                                Me.SetTC_KANTEN(intGaki, ComShare.GL.G_SubjectCd, intKantenCd, intRitsuA, intRitsuB)
                            End If
                        End If
                    End If

                    ' For 国語, a ratio entered on kanten 4 is also stored under kanten 5 and 6,
                    ' with the same TC_KANTEN update. Example: A=80, B=50 on gaki 2 produces three
                    ' records, for kanten 4, 5 and 6.
                    If ComShare.GL.G_SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語) AndAlso intKantenCd = 4 Then
                        '観点５、６にも同じ割合を入れる
                        Me.SetTC_SAIYOKANTEN(intGaki, ComShare.GL.G_SubjectCd, intTestKbn, 5, intRitsuA, intRitsuB)
                        Me.SetTC_SAIYOKANTEN(intGaki, ComShare.GL.G_SubjectCd, intTestKbn, 6, intRitsuA, intRitsuB)

                        If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト Then
                            Dim blnIchiritsu As Boolean = Me.chkIchiritsuFlg.Checked
                            If blnIchiritsu Then
                                If intGaki <> 9 Then    '１～３学期、観点は1～4で設定してあるので、観点はそれをコピー
                                    Me.SetTC_KANTEN(intGaki, ComShare.GL.G_SubjectCd, 5, intRitsuA, intRitsuB)
                                    Me.SetTC_KANTEN(intGaki, ComShare.GL.G_SubjectCd, 6, intRitsuA, intRitsuB)
                                End If
                            End If
                        End If
                    End If
                End If
            Next

        Next

    End Sub

    ''' <summary>
    ''' Bulk form: applies one A/B pair to kanten codes 11, 12 and 13 for each test subject of the
    ''' grade, for each gaki of the teacher's system and then gaki 9. Code 13 is left out in the
    ''' menu-like modes.
    ''' </summary>
    Private Sub SetTC_SAIYOKANTEN(ByVal SelectSubject As Integer, ByVal RitsuA As Integer, ByVal RitsuB As Integer)
        Dim intTestKbn As Integer = GetTestKbn()

        ' The subject list comes from GetTestSubject for the current grade; a SelectSubject of 1
        ' narrows it to G_SubjectCd.
        For Each Subject As TaldeLix.SY_SUBJECT In ComDB.DBGlobal.G_SY.L_SY_SUBJECT.GetTestSubject(False, ComShare.GL.G_Nen)
            If SelectSubject = 1 AndAlso Subject.SubjectCd <> ComShare.GL.G_SubjectCd Then
                Continue For
            End If

            ' The kanten codes are fixed here rather than read from a kanten list.
            For Each Kanten As Integer In New Integer() {11, 12, 13}
                If (Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト OrElse Me._KidoMode = 起動モード.その他) AndAlso Kanten = 13 Then
                    Continue For
                End If

                ' Gaki 9 is written once after this loop, outside the TC_KANTEN update, which
                ' applies only to gaki other than 9.
                For Each Gaki As TaldeLix.SY_GAKI In ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei)
                    Me.SetTC_SAIYOKANTEN(Gaki.Gaki, Subject.SubjectCd, intTestKbn, Kanten, RitsuA, RitsuB)

                    If Me._KidoMode = 起動モード.メニュー OrElse Me._KidoMode = 起動モード.テスト Then
                        If Me.chkIchiritsuFlg.Checked Then
                            If Gaki.Gaki <> 9 Then    '１～３学期、観点は1～4で設定してあるので、観点はそれをコピー
                                Me.SetTC_KANTEN(Gaki.Gaki, Subject.SubjectCd, Kanten, RitsuA, RitsuB)
                            End If
                        End If
                    End If

                Next
                ' Done whether or not gaki 9 is in the teacher's gaki system.
                Me.SetTC_SAIYOKANTEN(9, Subject.SubjectCd, intTestKbn, Kanten, RitsuA, RitsuB)

            Next
        Next


    End Sub

    ''' <summary>
    ''' 最適観点割合マスタセット
    ''' </summary>
    ''' <param name="Gaki"></param>
    ''' <param name="SubjectCd"></param>
    ''' <param name="TestKbn"></param>
    ''' <param name="KantenCd"></param>
    ''' <param name="RitsuA"></param>
    ''' <param name="RitsuB"></param>
    ''' <remarks></remarks>
    Private Sub SetTC_SAIYOKANTEN(ByVal Gaki As Integer, ByVal SubjectCd As Integer, ByVal TestKbn As Integer, ByVal KantenCd As Integer, ByVal RitsuA As Integer, ByVal RitsuB As Integer)
        ' Upserts one TC_SAIYOKANTEN record keyed by gaki, subject, test division and kanten. The
        ' keys and both ratios are always overwritten.
        Dim clsTC_SAIYOKANTEN As ComTeacher.TC_SAIYOKANTEN = Me.C_TCN.L_TC_SAIYOKANTEN.FindData(Gaki, SubjectCd, TestKbn, KantenCd)
        ' An empty TeacherId means FindData found no stored record, so the record is new.
        Dim isnew As Boolean = String.IsNullOrEmpty(clsTC_SAIYOKANTEN.TeacherId)

        clsTC_SAIYOKANTEN.TeacherId = ComShare.GL.G_TeacherId
        clsTC_SAIYOKANTEN.Nen = ComShare.GL.G_Nen
        clsTC_SAIYOKANTEN.Gaki = Gaki
        clsTC_SAIYOKANTEN.SubjectCd = SubjectCd
        clsTC_SAIYOKANTEN.TestKbn = TestKbn
        clsTC_SAIYOKANTEN.KantenCd = KantenCd
        clsTC_SAIYOKANTEN.RitsuA = RitsuA
        clsTC_SAIYOKANTEN.RitsuB = RitsuB
        ' Only new records get the default weights (test 1.0, 補助簿 0.5); existing records keep
        ' theirs.
        If isnew Then
            clsTC_SAIYOKANTEN.TestOmomi = 1.0
            clsTC_SAIYOKANTEN.HojoOmomi = 0.5
        End If
        ' SetData registers the record with the list so ProcExecute's updateM_SAIYO_KANTEN writes
        ' it.
        Me.C_TCN.L_TC_SAIYOKANTEN.SetData(clsTC_SAIYOKANTEN)
    End Sub

    ''' <summary>
    ''' 前マスタセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetZN_SAIYOKANTEN()
        ' School-wide counterpart of SetTC_SAIYOKANTEN(): reads every editable A/B pair in
        ' FpSpread1 into ZN_SAIYOKANTEN for the current subject. There is no ichiritsu or
        ' TC_KANTEN step.
        Dim intTestKbn As Integer = GetTestKbn()

        For intRow As Integer = Me.ROW_Title2 + 1 To Me.FpSpread1_Sheet1.RowCount() - 1         '（1行目と2行目はタイトル行）
            If Not Me.FpSpread1_Sheet1.Rows(intRow).Visible Then
                '名称分
                Continue For
            End If

            For intPos As Integer = 1 To 4
                Dim intKantenRitsuARow As Integer = Me.COL_KantenNm + ((intPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuA + 1        '（観点の数分）
                Dim intKantenRitsuBRow As Integer = Me.COL_KantenNm + ((intPos - 1) * (Me.POS_RitsuB + 1)) + Me.POS_RitsuB + 1        '（観点の数分）

                ' Past-nendo cells are locked by ProcSearch, so they are never copied back.
                If Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuARow).Locked OrElse
                   Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuBRow).Locked Then
                Else
                    Dim intGaki As Integer = GetGaki(intPos)
                    Dim intKantenCd As Integer = CInt(CStr(Me.FpSpread1_Sheet1.Cells(intRow, Me.COL_KantenCd).Text))
                    Dim intRitsuA As Integer = CInt(CStr(Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuARow).Text))
                    Dim intRitsuB As Integer = CInt(CStr(Me.FpSpread1_Sheet1.Cells(intRow, intKantenRitsuBRow).Text))

                    Me.SetZN_SAIYOKANTEN(intGaki, ComShare.GL.G_SubjectCd, intKantenCd, intRitsuA, intRitsuB)

                    ' The same 国語 kanten 4 to 5 and 6 copy as on the teacher side.
                    If ComShare.GL.G_SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語) AndAlso intKantenCd = 4 Then
                        '観点５、６にも同じ割合を入れる
                        Me.SetZN_SAIYOKANTEN(intGaki, ComShare.GL.G_SubjectCd, 5, intRitsuA, intRitsuB)
                        Me.SetZN_SAIYOKANTEN(intGaki, ComShare.GL.G_SubjectCd, 6, intRitsuA, intRitsuB)
                    End If
                End If
            Next

        Next
    End Sub
    ''' <summary>
    ''' School-wide bulk form: applies one A/B pair to five fixed subjects, each kanten returned by
    ''' GetKantenList, each gaki of the teacher's system and then gaki 9. A SelectSubject of 1
    ''' limits it to G_SubjectCd.
    ''' </summary>
    Private Sub SetZN_SAIYOKANTEN(ByVal SelectSubject As Integer, ByVal RitsuA As Integer, ByVal RitsuB As Integer)

        Dim intTestKbn As Integer = GetTestKbn()

        ' The subject set is built from fixed subject codes converted by ToID, not from the
        ' subject table.
        Dim lstSubjectCd As Integer() = {
                CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)),
                CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数)),
                CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.生活)),
                CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科)),
                CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会))}

        ' The test division fetched above is not a key on the school-wide side; records are keyed
        ' by nendo and grade instead.
        For Each SubjectCd As Integer In lstSubjectCd
            If SelectSubject = 1 AndAlso SubjectCd <> ComShare.GL.G_SubjectCd Then
                Continue For
            End If
            ' Kanten are taken by PKantenCd, the same key ProcSearch uses for years from 2020 on.
            For Each Kanten As TaldeLix.SY_KANTEN In ComDB.DBGlobal.G_SY.L_SY_KANTEN.GetKantenList(SubjectCd, True, True, False)
                For Each Gaki As TaldeLix.SY_GAKI In ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei)
                    Me.SetZN_SAIYOKANTEN(Gaki.Gaki, SubjectCd, Kanten.PKantenCd, RitsuA, RitsuB)
                Next
                ' Gaki 9 is written for each kanten, the same as on the teacher side.
                Me.SetZN_SAIYOKANTEN(9, SubjectCd, Kanten.PKantenCd, RitsuA, RitsuB)
            Next
        Next
    End Sub
    ''' <summary>
    ''' 最適観点割合マスタセット
    ''' </summary>
    ''' <param name="Gaki"></param>
    ''' <param name="SubjectCd"></param>
    ''' <param name="KantenCd"></param>
    ''' <param name="RitsuA"></param>
    ''' <param name="RitsuB"></param>
    ''' <remarks></remarks>
    Private Sub SetZN_SAIYOKANTEN(ByVal Gaki As Integer, ByVal SubjectCd As Integer, ByVal KantenCd As Integer, ByVal RitsuA As Integer, ByVal RitsuB As Integer)
        ' Looks up the record for the form's current _Nendo and _Nen; a returned Nendo of -1 means
        ' no record exists yet.
        Dim zenKanten As ComZenkou.ZN_SAIYOKANTEN = Me.C_ZN.L_ZN_SAIYOKANTEN.FindData(Me._Nendo, Me._Nen, Gaki, SubjectCd, KantenCd)
        ' A new record gets its keys and is appended to LIST, so a later call with the same keys
        ' finds it instead of adding a duplicate.
        If zenKanten.Nendo = -1 Then
            zenKanten.Nendo = Me._Nendo
            zenKanten.Nen = Me._Nen
            zenKanten.Gaki = Gaki
            zenKanten.SubjectCd = SubjectCd
            zenKanten.KantenCd = KantenCd
            Me.C_ZN.L_ZN_SAIYOKANTEN.LIST.Add(zenKanten)
        End If
        ' The ratios are set on new and existing records alike.
        zenKanten.RitsuA = RitsuA
        zenKanten.RitsuB = RitsuB
    End Sub

    ''' <summary>
    ''' マスタに登録
    ''' </summary>
    ''' <param name="Gaki"></param>
    ''' <param name="SubjectCd"></param>
    ''' <param name="KantenCd"></param>
    ''' <param name="RitsuA"></param>
    ''' <param name="RitsuB"></param>
    ''' <remarks></remarks>
    Private Sub SetTC_KANTEN(ByVal Gaki As Integer, ByVal SubjectCd As Integer, ByVal KantenCd As Integer, ByVal RitsuA As Integer, ByVal RitsuB As Integer)
        ' Recomputes the A and B point thresholds of each TC_KANTEN entry for the gaki, subject
        ' and kanten from its Haiten and the two percentages.
        For Each tcKanten As ComTeacher.TC_KANTEN In Me.C_TCN.L_TC_KANTEN.FindListP(Gaki, SubjectCd, String.Empty, KantenCd)
            ' A Haiten of -1 marks an entry without points, and its thresholds are set to -1 as
            ' well.
            If tcKanten.Haiten <> -1 Then
                ' The threshold is Haiten times the percentage over 100, rounded by ToHalfAdjust
                ' to 0 decimals. Example: Haiten 30 with A=80 and B=50 gives HyokaA 24 and HyokaB
                ' 15.
                tcKanten.HyokaA = CInt(ComShare.clsUtil.ToHalfAdjust(tcKanten.Haiten * RitsuA / 100, 0))
                tcKanten.HyokaB = CInt(ComShare.clsUtil.ToHalfAdjust(tcKanten.Haiten * RitsuB / 100, 0))
            Else
                ' Keeps the -1 marker consistent across Haiten, HyokaA and HyokaB.
                tcKanten.HyokaA = -1
                tcKanten.HyokaB = -1
            End If
            Me.C_TCN.L_TC_KANTEN.SetData(tcKanten)
        Next
    End Sub

End Class
