' Backs the foreign-language activity record screen: it offers sample sentences for the active
' grid column, pastes the chosen text into the active cell, registers selected cell text as a new
' sample, and copies each student's progress data into the record. _JidoBunrei holds the one
' non-modal sample dialog; it is created on demand, disposed when it closes, and its paste event
' feeds back into the grid. _ImagePreview is a single preview window that the handlers hide
' whenever focus moves to a button, a class or term selector, or before print, export or close.
' Printing, Excel export, closing and class or term changes all call SaveJD_INFO first, and a
' False result stops the action or is passed back to the base form.
Imports ComClass
Imports ComShare.CS
Imports ComShare.MS
Imports ComShare.GL.clsGlobal
Imports PRJ_Preview

Partial Public Class F_EnglishL
    Inherits ComControl.ComHimaFormC

#Region " 列定数(ｻﾌﾞ画面 列指定) "

#End Region

#Region "定数宣言"

    ''' <summary>見出し背景色</summary>
    Friend Shared ReadOnly COLOR_HEADER As Color = clsCst.Color_強調タイトルベース

    ''' <summary>項目背景色(2行に1本の割合でこの項目背景色)</summary>
    Friend Shared ReadOnly COLOR_ALTERNATING As Color = clsCst.Color_通常ベース_2

    Dim REPORT_NAME As String = "外国語活動の記録"

    ''' <summary>
    ''' WithEvents lets the FormClosed and PasteBunreiText handlers below attach automatically;
    ''' Nothing means no sample dialog is open, and btnBunreiSettei_Click creates one only in that
    ''' state, so at most one exists at a time.
    ''' </summary>
    Private WithEvents _JidoBunrei As ComDialog.ComJidoBunrei = Nothing

#Region "定数(Excal用)"


    ''' <summary>保存時ファイル名</summary>
    Dim EXL_SAVE_FILE As String = "【{0}】外国語活動の記録.xlsx"

    ''' <summary>テンプレートファイル名</summary>
    ''' <remarks>※テンプレートファイルは実行ファイルと同じディレクトリに保存</remarks>
    Dim EXL_TMP_FILE_GAKI As String = "外国語活動の記録.xlsx"

    ''' <summary>テンプレートファイル名</summary>
    ''' <remarks>※テンプレートファイルは実行ファイルと同じディレクトリに保存</remarks>
    Dim EXL_TMP_FILE_GAK2 As String = "外国語活動の記録_補助簿.xlsx"

    ''' <summary>テンプレートファイル名</summary>
    ''' <remarks>※テンプレートファイルは実行ファイルと同じディレクトリに保存</remarks>
    Dim EXL_TMP_FILE_GAK3 As String = "外国語活動の記録(所見).xlsx"

#End Region


#End Region

#Region "フィールド定義"
    ''' <summary> 描写エリア </summary>
    Dim TextCellTypeGKatsudo As New FarPoint.Win.Spread.CellType.TextCellType
    ''' <summary> 描写エリア </summary>
    Dim TextCellTypeGKanten As New FarPoint.Win.Spread.CellType.TextCellType
    ''' <summary> 描写エリア </summary>
    Dim TextCellTypeGHyouka As New FarPoint.Win.Spread.CellType.TextCellType
    ''' <summary> 描写エリア </summary>
    Dim TextCellTypeGSyoken As New FarPoint.Win.Spread.CellType.TextCellType

    ''' <summary> 語尾整形画面元画面番号 </summary>
    Dim BTN_IMANGE_NAME_SIDO As String = "B_語尾の変換B"

    ''' <summary> 校正出力用画面元画面番号 </summary>
    Dim BTN_IMANGE_NAME_TUTI As String = "B_検索置換B"

    ''' <summary>桁数設定用画面表示区分</summary>
    Private _KidoModeKbn As KidoMode = KidoMode.MENU

    ''' <summary>桁数設定用画面表示区分</summary>
    Public WriteOnly Property KidoModeKbn() As KidoMode
        Set(ByVal value As KidoMode)
            ' The constructor resets the mode to MENU, so a caller must set this after
            ' constructing the form; only the AYUMI value turns on the paste preview and forwards
            ' class and term changes to PRJ_TsutiSakusei.mdlInterface.
            _KidoModeKbn = value
        End Set
    End Property

    ''' <summary>プレビューして校正する</summary>
    Private _Preview As Boolean = False
    ''' <summary>プレビューして校正する</summary>
    Public Property Preview() As Boolean
        Get
            Return _Preview
        End Get
        Set(ByVal value As Boolean)
            _Preview = value
        End Set
    End Property

    Private _PreviewMove As Boolean = False

    Public Property PreviewMove() As Boolean
        Get
            Return _PreviewMove
        End Get
        Set(ByVal value As Boolean)

            _PreviewMove = value
        End Set
    End Property

    Private _PreviewX As Decimal = 0

    Public Property PreviewX() As Decimal
        Get
            Return _PreviewX
        End Get
        Set(ByVal value As Decimal)
            _PreviewX = value
        End Set
    End Property

    Private _PreviewY As Decimal = 0


    Public Property PreviewY() As Decimal
        Get
            Return _PreviewY
        End Get
        Set(ByVal value As Decimal)
            _PreviewY = value
        End Set
    End Property


    ''' <summary>
    ''' Created along with the form and reused for its whole life; the handlers here only hide it,
    ''' so hiding never loses the instance.
    ''' </summary>
    Private _ImagePreview As New F_ImagePreview

#End Region

#Region " コンストラクタ/デストラクタ "

    ''' <summary>
    ''' InitializeComponent must run before anything else so the designer controls such as sprBody
    ''' exist when other members use them.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'フィールドの初期化
        _KidoModeKbn = KidoMode.MENU

    End Sub

#End Region

#Region " フォームイベント処理(F_Base内容をオーバーライド) "


    ''' <summary>
    ''' Closing the sample dialog first fires JidoBunrei_Closed, which disposes it and clears the
    ''' field before the base closing logic runs.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        '文例選択画面を閉じる
        If Not (_JidoBunrei Is Nothing) Then
            _JidoBunrei.Close()
        End If

        MyBase.OnFormClosing(e)
    End Sub

#End Region

#Region "＜イベントメソッド＞"


    ''' <summary>
    ''' Entering any of the three sample buttons hides the preview, and Refresh repaints the area it
    ''' covered right away, before the click is handled.
    ''' </summary>
    Private Sub btnPreviewOff_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBunreiSave.Enter, btnBunreiAllSave.Enter, btnBunreiSettei.Enter

        Call _ImagePreview.Hide()
        Call Me.Refresh()

    End Sub

#Region " 文例作成ボタンクリック "

    ''' <summary>
    ''' 文例選択ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnBunreiSettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBunreiSettei.Click

        '文例選択対象の列ではない場合、エラーメッセージを表示する
        Select Case sprBody_Sheet1.ActiveColumnIndex
            ' Empty Case bodies let columns 3, 5, 7 and 8 continue to the code below; any other
            ' column shows message Q0004 and returns before a dialog is opened.
            Case 3 '活動
            Case 5 '観点
            Case 7 '評価
            Case 8 '所見
            Case Else
                'エラーメッセージ表示
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.Q0004, "項目")
                Exit Sub
        End Select

        Dim WKsubjectCd As Integer = -1      '文例教科コード
        Dim WKbunreiKbn As Integer = -1      '文例区分

        ' With rdbGaiInput1 checked, columns 3, 5 and 7 choose a category and column 8 returns.
        ' Otherwise only column 8 assigns codes, and columns 3, 5 and 7 keep -1 for both.
        If rdbGaiInput1.Checked Then
            Select Case sprBody_Sheet1.ActiveColumnIndex
                Case 3
                    ' The ID string is split by position: characters 0–1 become the subject code
                    ' and 2–3 the category, so an ID such as "1203" gives 12 and 3; CInt throws if
                    ' either part is not numeric.
                    WKsubjectCd = CInt(clsCst.文例区分.言語_活動.ToID().Substring(0, 2))     '文例教科コード
                    WKbunreiKbn = CInt(clsCst.文例区分.言語_活動.ToID().Substring(2, 2))     '文例区分
                Case 5
                    WKsubjectCd = CInt(clsCst.文例区分.言語_観点.ToID().Substring(0, 2))     '文例教科コード
                    WKbunreiKbn = CInt(clsCst.文例区分.言語_観点.ToID().Substring(2, 2))     '文例区分
                Case 7
                    WKsubjectCd = CInt(clsCst.文例区分.言語_評価.ToID().Substring(0, 2))     '文例教科コード
                    WKbunreiKbn = CInt(clsCst.文例区分.言語_評価.ToID().Substring(2, 2))     '文例区分
                Case Else
                    Exit Sub
            End Select
        Else
            Select Case sprBody_Sheet1.ActiveColumnIndex
                Case 8
                    WKsubjectCd = CInt(clsCst.文例区分.言語_所見.ToID().Substring(0, 2))     '文例教科コード
                    WKbunreiKbn = CInt(clsCst.文例区分.言語_所見.ToID().Substring(2, 2))     '文例区分
            End Select
        End If


        ' If a dialog is already open, the click does nothing, and the open dialog keeps the codes
        ' it was given, even after the active column changes.
        If _JidoBunrei Is Nothing Then
            _JidoBunrei = New ComDialog.ComJidoBunrei
            'ﾌｫｰﾑの表示位置設定(右上)
            Dim WorkClient As Point = btnClose.PointToScreen(Point.Empty)
            _JidoBunrei.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            ' Right-aligns the dialog to the primary screen's working area, e.g. a width of 1920
            ' and a dialog 400 wide give Left = 1520, and places it 10 pixels below btnClose.
            _JidoBunrei.Left = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - _JidoBunrei.Width
            _JidoBunrei.Top = WorkClient.Y + btnClose.Height + 10
            ' With PasteEvent enabled the dialog raises PasteBunreiText, which
            ' JidoBunrei_PasteBunreiText handles by writing into the active cell.
            _JidoBunrei.PasteEvent = True                 '貼付を許可する
            _JidoBunrei.C_TCN = Me.C_TCN                  ''文例選択画面にアクセスするために保持

            _JidoBunrei.SubjectCd = WKsubjectCd           '文例教科コード
            _JidoBunrei.BunreiKbn = WKbunreiKbn           '文例区分

            _JidoBunrei.Show(Me)
        End If

    End Sub

    ''' <summary>
    ''' 文例フォームクローズ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub JidoBunrei_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles _JidoBunrei.FormClosed
        ' Disposing and clearing the field lets the next sample-button click build a fresh dialog
        ' with the codes for the column that is active then.
        _JidoBunrei.Dispose()
        _JidoBunrei = Nothing
    End Sub

    ''' <summary>
    ''' 文例選択画面のセルへの貼付イベント
    ''' </summary>
    ''' <param name="strPasteText"></param>
    ''' <remarks></remarks>
    Private Sub JidoBunrei_PasteBunreiText(ByVal strPasteText As String) Handles _JidoBunrei.PasteBunreiText
        ' Appends the pasted text to the cell's current text rather than replacing it, e.g. "Good"
        ' plus "ly" gives "Goodly".
        Me.sprBody.SetValue(sprBody_Sheet1.ActiveRowIndex, sprBody_Sheet1.ActiveColumnIndex, sprBody_Sheet1.ActiveCell.Text & strPasteText)

        Dim iCol As Integer

        Dim iRow As Integer = sprBody_Sheet1.ActiveRowIndex
        iCol = sprBody_Sheet1.ActiveColumnIndex

        ' Only in AYUMI mode is the preview updated: rows 1 and up in columns 3, 5 and 7 show it
        ' unless the cell's text type is read-only, and row 0 or any other column hides it.
        If _KidoModeKbn = KidoMode.AYUMI Then

            Select Case iRow
                Case Is >= 1
                    Select Case iCol
                        Case 3, 5, 7
                            If CType(sprBody_Sheet1.Cells(iRow, iCol).CellType, FarPoint.Win.Spread.CellType.TextCellType).ReadOnly = True Then
                                '読み取り専用(プレビューは使わない)
                                Call _ImagePreview.Hide()
                            Else
                                'プレビュー表示
                                Call Me.RealPreview(Me.sprBody, True)
                            End If
                        Case Else
                            Call _ImagePreview.Hide()
                    End Select

                Case Else
                    Call _ImagePreview.Hide()

            End Select
        End If

    End Sub

#End Region

#Region " 校正出力用置換ボタン "
    ''' <summary>
    ''' Handles two buttons. btnBunreiAllSave takes the whole active cell's text; btnBunreiSave
    ''' takes only the text selected in the cell editor, which is found only while the form's active
    ''' control is an InputTextBox.
    ''' </summary>
    Private Sub btnBunreiAllSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBunreiSave.Click, btnBunreiAllSave.Click
        '縦書き項目用
        Select Case sprBody_Sheet1.ActiveColumnIndex
            Case 3, 5, 7, 8
            Case Else
                Exit Sub
        End Select

        Dim strSelectedText As String = String.Empty

        ' The sender is cast to ComHimaButton, and its Name chooses between whole-cell text and
        ' selected text.
        If CType(sender, ComControl.ComHimaButton).Name = "btnBunreiAllSave" Then
            strSelectedText = sprBody_Sheet1.Cells(sprBody_Sheet1.ActiveRowIndex, sprBody_Sheet1.ActiveColumnIndex).Text

        Else
            If TypeOf sprBody.FindForm.ActiveControl Is FarPoint.Win.InputTextBox Then
                Dim C_InputBox As FarPoint.Win.InputTextBox = CType(sprBody.FindForm.ActiveControl, FarPoint.Win.InputTextBox)
                strSelectedText = C_InputBox.SelectedText
            End If
        End If

        '何も選択していない場合処理を抜ける
        If strSelectedText.Length = 0 Then
            ' No text, either an empty cell or nothing selected in the editor, means nothing to
            ' register.
            Exit Sub
        End If

        '開いているダイアログがあったら閉じる
        If _JidoBunrei IsNot Nothing Then _JidoBunrei.Close()

        ' Same mapping as btnBunreiSettei_Click, except that in the other input mode every
        ' accepted column, not just 8, gets the comment category.
        Dim WKsubjectCd As Integer = -1      '文例教科コード
        Dim WKbunreiKbn As Integer = -1      '文例区分

        If rdbGaiInput1.Checked Then
            Select Case sprBody_Sheet1.ActiveColumnIndex
                Case 3
                    WKsubjectCd = CInt(clsCst.文例区分.言語_活動.ToID().Substring(0, 2))     '文例教科コード
                    WKbunreiKbn = CInt(clsCst.文例区分.言語_活動.ToID().Substring(2, 2))     '文例区分
                Case 5
                    WKsubjectCd = CInt(clsCst.文例区分.言語_観点.ToID().Substring(0, 2))     '文例教科コード
                    WKbunreiKbn = CInt(clsCst.文例区分.言語_観点.ToID().Substring(2, 2))     '文例区分
                Case 7
                    WKsubjectCd = CInt(clsCst.文例区分.言語_評価.ToID().Substring(0, 2))     '文例教科コード
                    WKbunreiKbn = CInt(clsCst.文例区分.言語_評価.ToID().Substring(2, 2))     '文例区分
                Case Else
                    Exit Sub
            End Select
        Else
            WKsubjectCd = CInt(clsCst.文例区分.言語_所見.ToID().Substring(0, 2))     '文例教科コード
            WKbunreiKbn = CInt(clsCst.文例区分.言語_所見.ToID().Substring(2, 2))     '文例区分
        End If

        ' Using disposes the registration dialog once AddNewBunrei returns; focus then goes back
        ' to the grid.
        Using AddBunrei As New ComDialog.ComBunreiAdd
            AddBunrei.AddNewBunrei(Me, WKsubjectCd, WKbunreiKbn, strSelectedText)
        End Using

        sprBody.Focus()

    End Sub
#End Region

#Region " 通知表貼付 "

    ''' <summary>
    ''' Any open sample dialog is closed, and the current input is saved before the paste-method
    ''' dialog appears; a failed save stops the whole paste.
    ''' </summary>
    Private Sub btnTsuuchihyoPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTsuuchihyoPaste.Click

        '開いているダイアログがあったら閉じる
        If _JidoBunrei IsNot Nothing Then _JidoBunrei.Close()

        ''現在の入力内容を保存
        If SaveJD_INFO() = False Then Exit Sub

        ''貼付方法選択画面を表示
        Dim Result As DialogResult = Windows.Forms.DialogResult.Cancel

        Dim vJidoMode As F_Paste1.児童 = F_Paste1.児童.選択中
        Dim vGaiInputMode As F_Paste1.外国語活動入力形式 = F_Paste1.外国語活動入力形式.三観点形式

        ' ExecMode must be set before ShowDialog, and Jido and GaiInput are read inside the Using
        ' block, before frm is disposed.
        Using frm As New F_Paste1
            frm.ExecMode = F_Paste1.起動モード.外国語一覧表
            Result = frm.ShowDialog(Me)
            vJidoMode = frm.Jido
            vGaiInputMode = frm.GaiInput
        End Using

        ' A cancel here returns after the save above has already been done; undo and redo history
        ' is cleared only once the paste goes ahead.
        If Result <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' クリア
        Call Me.AllClearUndoRedo()

        Dim xJD_AYUMI_JIDO As JD_AYUMI_JIDO
        Dim xJD_INFO As JD_INFO

        Dim gaki As Integer
        Dim WCur_JidoId As String

        ' Walks every student of the class G_ClassId. In single-student mode, a student is
        ' processed only if the ID matches the one read from column 9 of the active row.
        For Each xJD_BASE As JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)

            WCur_JidoId = CStr(sprBody_Sheet1.Cells(sprBody_Sheet1.ActiveRowIndex, 9).Value) '児童ID
            '全児童でない場合、対象児童かどうかチェック
            If vJidoMode <> F_Paste1.児童.全児童 AndAlso xJD_BASE.JidoId <> WCur_JidoId Then
                Continue For
            End If

            ' The term comes from the global G_Gaki, the same value for every student in the loop.
            gaki = G_Gaki
            '歩みデータ取得
            xJD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(xJD_BASE.JidoId, gaki)
            ' A progress record with an empty JidoId counts as absent, and that student is skipped
            ' without changes.
            If String.IsNullOrEmpty(xJD_AYUMI_JIDO.JidoId) Then
                Continue For
            End If
            '観点取得
            xJD_INFO = C_CL.L_JD_INFO.FindData(gaki, xJD_BASE.JidoId)

            '児童ID設定
            xJD_INFO.JidoId = xJD_BASE.JidoId
            '学期設定
            xJD_INFO.Gaki = gaki

            ' Three-viewpoint format: with rdbGaiInput2 checked, Language, LKanten and LHyouka all
            ' go into GSyoken; otherwise each goes into its own field. Comment format: LSyoken
            ' goes into GSyoken or GHyouka. PasteAyumiInfo always gets the field's existing value
            ' first.
            Select Case vGaiInputMode
                Case F_Paste1.外国語活動入力形式.三観点形式
                    If Me.rdbGaiInput2.Checked Then

                        xJD_INFO.GSyoken = PasteAyumiInfo(xJD_INFO.GSyoken, xJD_AYUMI_JIDO.Language, xJD_AYUMI_JIDO.LKanten, xJD_AYUMI_JIDO.LHyouka)
                    Else
                        xJD_INFO.GKatsudo = PasteAyumiInfo(xJD_INFO.GKatsudo, xJD_AYUMI_JIDO.Language, String.Empty, String.Empty)
                        xJD_INFO.GKanten = PasteAyumiInfo(xJD_INFO.GKanten, xJD_AYUMI_JIDO.LKanten, String.Empty, String.Empty)
                        xJD_INFO.GHyouka = PasteAyumiInfo(xJD_INFO.GHyouka, xJD_AYUMI_JIDO.LHyouka, String.Empty, String.Empty)
                    End If
                Case F_Paste1.外国語活動入力形式.所見形式
                    If Me.rdbGaiInput2.Checked Then
                        xJD_INFO.GSyoken = PasteAyumiInfo(xJD_INFO.GSyoken, xJD_AYUMI_JIDO.LSyoken, String.Empty, String.Empty)
                    Else
                        xJD_INFO.GHyouka = PasteAyumiInfo(xJD_INFO.GHyouka, xJD_AYUMI_JIDO.LSyoken, String.Empty, String.Empty)
                    End If
            End Select

            ' Each processed student's record is written back, including when the input format
            ' matched neither case; once the loop ends, ProcSearch redisplays the grid from the
            ' updated data.
            C_CL.L_JD_INFO.SetData(xJD_INFO)

        Next

        ''** データセットする
        Call Me.ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)
    End Sub

#End Region

#Region " FarPointボタン押下 "

    ''' <summary>
    ''' 印刷button_click
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPrintButton()
        '印刷処理
        Call Me._ImagePreview.Hide()
        ' Repaints after hiding the preview, before the save and print begin.
        Call Me.Refresh()

        ''現在の入力内容を保存
        If SaveJD_INFO() = False Then Exit Sub
        ' Printing runs only after SaveJD_INFO succeeds, so the output reflects the saved input.
        Call ProcPrint()
        Me.sprBody.Focus()
    End Sub

    ''' <summary>
    ''' ExcelOUTボタン押下
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnExcelButton()
        Call Me._ImagePreview.Hide()
        Call Me.Refresh()

        ''現在の入力内容を保存
        If SaveJD_INFO() = False Then Exit Sub
        ' Excel export likewise runs only after a successful save; focus then goes back to the
        ' grid.
        Call ProcExcel()
        Me.sprBody.Focus()

    End Sub

    ''' <summary>
    ''' 閉じるボタン押下
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnCloseButton() As Boolean
        ' Hides the preview and repaints; the Boolean returned by SaveJD_INFO is then passed to
        ' the base close handling.
        Call _ImagePreview.Hide()
        Call Me.Refresh()

        ''現在の入力内容を保存
        Return SaveJD_INFO()
    End Function

#End Region

#Region " クラスコンボ変更 "
    ''' <summary>
    ''' クラスコンボ変更前
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnPreClassDataReload() As Boolean
        ''現在の入力内容を保存
        Return SaveJD_INFO()
    End Function

    ''' <summary>
    ''' クラスコンボ変更後
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPostClassDataReload()
        'クラスコンボによる変更
        If _KidoModeKbn = KidoMode.AYUMI Then
            ' In AYUMI mode only, the reloaded class information is passed to
            ' PRJ_TsutiSakusei.mdlInterface.
            Call PRJ_TsutiSakusei.mdlInterface.SetClassInfo(Me.C_CL)
        End If
    End Sub

    ''' <summary>
    ''' クラスコンボ変更前
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnEnterClass()
        'プレビュー非表示
        Call _ImagePreview.Hide()
    End Sub

#End Region

#Region " 学期変更 "
    ''' <summary>
    ''' 学期ボタン変更前(Overridesメソッド)
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnPreGakiChanged() As Boolean
        ''現在の入力内容を保存
        Return SaveJD_INFO()
    End Function

    ''' <summary>
    ''' 学期ボタン変更後(Overridesメソッド)
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPostGakiChanged()
        '学期ボタンによる変更
        'グローバルに学期が格納されるため引数なし
        If _KidoModeKbn = KidoMode.AYUMI Then
            ' In AYUMI mode only, the global term G_Gaki is passed with C_TCN to
            ' PRJ_TsutiSakusei.mdlInterface.
            Call PRJ_TsutiSakusei.mdlInterface.ChangeGaki(G_Gaki, C_TCN)
        End If
    End Sub

    ''' <summary>
    ''' 学期ソリューションコンボ変更前
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnEnterGaki()
        'プレビュー非表示
        Call _ImagePreview.Hide()
    End Sub

#End Region

#End Region

End Class
