' Backs the sheet form's buttons, check boxes and sample-sentence dialogs, and holds its preview
' state. The modeless _JidoBunrei dialog is created on demand, appends pasted text to the active
' spread cell, and clears its own field when it closes. Column checks limit the sample-sentence
' features to spread columns 2 to 7, and each column maps to a category code taken from
' CS.InputCharTypeExtend.ToID. Before print, Excel output or pasting, SetJD_INFO runs first.
' Before closing, reloading or changing term, SavePrintSetting runs first. _KidoModeKbn gates the
' AYUMI-only preview refresh and interface calls, and _LoadFlag mutes the check-box handlers while
' the form loads.
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports PRJ_Sido.ClsSido
Imports PRJ_Sougou.ClsSougou

Partial Public Class F_SougouL
    Inherits ComControl.ComHimaFormC

#Region "定数"
    ''' <summary>
    ''' Shared read-only colours, read once from CS.clsCst when the type initializes, so every
    ''' instance of the form uses the same values.
    ''' </summary>
    Friend Shared ReadOnly COLOR_HEADER As Color = CS.clsCst.Color_強調タイトルベース
    Friend Shared ReadOnly COLOR_ALTERNATING As Color = CS.clsCst.Color_通常ベース_2
#End Region

#Region "メンバ変数"

    ''' <summary>
    ''' WithEvents lets the FormClosed and PasteBunreiText handlers below bind to the dialog.
    ''' Nothing means no dialog is open, so at most one dialog exists at a time.
    ''' </summary>
    Private WithEvents _JidoBunrei As ComDialog.ComJidoBunrei = Nothing

#End Region

#Region "プロパティ"
    ''' <summary>動作モード</summary>
    Private _KidoModeKbn As KidoMode = KidoMode.MENU
    ''' <summary>
    ''' Write-only and defaulting to MENU. Callers must set it before the form runs, because the
    ''' paste, reload and term-change handlers read it to decide whether to do the AYUMI-only work.
    ''' </summary>
    Public WriteOnly Property KidoModeKbn() As KidoMode
        Set(ByVal Value As KidoMode)
            _KidoModeKbn = Value
        End Set
    End Property

#Region "プレビューフラグ"

    ''' <summary>イメージプレビューを表示する場合にTrue</summary>
    Private _Preview As Boolean = False
    ''' <summary>
    ''' Mirrored from chkImagePreview in its CheckedChanged handler.
    ''' </summary>
    Public Property Preview() As Boolean
        Get
            Return _Preview
        End Get
        Set(ByVal value As Boolean)
            _Preview = value
        End Set
    End Property

#End Region

    ''' <summary>移動中フラグ</summary>
    Private _PreviewMove As Boolean = False
    Public Property PreviewMove() As Boolean
        Get
            Return _PreviewMove
        End Get
        Set(ByVal value As Boolean)
            _PreviewMove = value
        End Set
    End Property
    ''' <summary>開始X座標</summary>
    Private _PreviewX As Decimal = 0
    Public Property PreviewX() As Decimal
        Get
            Return _PreviewX
        End Get
        Set(ByVal value As Decimal)
            _PreviewX = value
        End Set
    End Property
    ''' <summary>開始Y座標</summary>
    Private _PreviewY As Decimal = 0
    Public Property PreviewY() As Decimal
        Get
            Return _PreviewY
        End Get
        Set(ByVal value As Decimal)
            _PreviewY = value
        End Set
    End Property
#End Region


#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks>コンストラクタは必ず定義してください</remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化処理を追加します。
        Me._KidoModeKbn = KidoMode.MENU
    End Sub

#End Region

#Region "イベント"
#Region "フォームイベント"
    ''' <summary>
    ''' フォームが閉じられようとしています。
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        '自動分例フォームを閉じる
        If Not _JidoBunrei Is Nothing Then
            ' Close raises FormClosed, and JidoBunrei_Closed then disposes the dialog and sets the
            ' field to Nothing, so the dialog does not outlive this form.
            _JidoBunrei.Close()
        End If

        MyBase.OnFormClosing(e)
    End Sub

    ''' <summary>
    ''' Enterイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPreviewOff_Enter(sender As Object, e As EventArgs) Handles btnBunreiSave.Enter, btnBunreiAllSave.Enter, btnBunreiSettei.Enter
        ' Hides the preview as soon as focus reaches one of the sample buttons. Refresh repaints
        ' the area the preview covered right away.
        _ImagePreview.Hide()
        Me.Refresh()
    End Sub
#End Region

#Region "文例ボタンイベント"
    ''' <summary>
    ''' 文例作成ボタンを押すと文例作成ダイアログに移行する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnBunreiSettei_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBunreiSettei.Click
        ' Only the content, viewpoint and evaluation columns (2 to 7) have sample sentences. Any
        ' other column shows the confirmation message with "項目" and stops.
        If sprBody_Sheet1.ActiveColumnIndex <> 2 _
                AndAlso sprBody_Sheet1.ActiveColumnIndex <> 3 _
                AndAlso sprBody_Sheet1.ActiveColumnIndex <> 4 _
                AndAlso sprBody_Sheet1.ActiveColumnIndex <> 5 _
                AndAlso sprBody_Sheet1.ActiveColumnIndex <> 6 _
                AndAlso sprBody_Sheet1.ActiveColumnIndex <> 7 Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.確認i, "項目")
            Exit Sub
        End If

        Dim SubjectCd As Integer = -1
        Dim BunreiKbn As Integer = -1
        Select Case sprBody_Sheet1.ActiveColumnIndex
            Case 2
                ' The first two characters of the ID string become SubjectCd and the next two
                ' become BunreiKbn, converted implicitly to Integer. For example, an ID of "1203"
                ' would give SubjectCd 12 and BunreiKbn 3.
                SubjectCd = CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.内容).Substring(0, 2)
                BunreiKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.内容).Substring(2, 2)
            Case 3
                SubjectCd = CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.観点).Substring(0, 2)
                BunreiKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.観点).Substring(2, 2)
            ' Columns 4 to 7 all share the evaluation category.
            Case 4 To 7
                SubjectCd = CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.評価).Substring(0, 2)
                BunreiKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.評価).Substring(2, 2)
            Case Else
                Exit Sub
        End Select

        ' A dialog is created only when none is open. If one is already open, the click does
        ' nothing, and the dialog keeps the category it was opened with even if the user has moved
        ' to another column.
        If _JidoBunrei Is Nothing Then
            _JidoBunrei = New ComDialog.ComJidoBunrei()
            ' Places the dialog at the right edge of the primary screen's working area, 10 pixels
            ' below the bottom of the close button.
            Dim pos As Point = Me.btnClose.PointToScreen(Point.Empty)

            _JidoBunrei.StartPosition = FormStartPosition.Manual
            _JidoBunrei.Left = Screen.PrimaryScreen.WorkingArea.Width - _JidoBunrei.Width
            _JidoBunrei.Top = pos.Y + Me.btnClose.Height + 10

            _JidoBunrei.PasteEvent = True
            _JidoBunrei.C_TCN = Me.C_TCN
            _JidoBunrei.SubjectCd = SubjectCd
            _JidoBunrei.BunreiKbn = BunreiKbn
            ' Show(Me) opens the dialog modeless with this form as its owner, so the user can keep
            ' editing the spread while it stays open.
            _JidoBunrei.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' 自動文例画面（_JidoBunrei）が閉じた時に自動文例画面を廃棄する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub JidoBunrei_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _JidoBunrei.FormClosed
        ' Disposing and clearing the field lets the next btnBunreiSettei click build a fresh
        ' dialog.
        _JidoBunrei.Dispose()
        _JidoBunrei = Nothing
    End Sub

    ''' <summary>
    ''' 文章を入れるメソッド
    ''' </summary>
    ''' <param name="strPasteText"></param>
    ''' <remarks></remarks>
    Private Sub JidoBunrei_PasteBunreiText(ByVal strPasteText As String) Handles _JidoBunrei.PasteBunreiText

        ' The target is whichever cell is active when the paste event arrives, not the cell that
        ' was active when the dialog opened.
        Dim intRow As Integer = sprBody_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprBody_Sheet1.ActiveColumnIndex
        Dim strOldValue As String
        Dim NewTextCellType As ComSpread.CustomTextCellType

        ' The cast requires the active cell's type to be ComSpread.CustomTextCellType, because
        ' ReadOnly is read from it.
        NewTextCellType = CType(sprBody_Sheet1.Cells(intRow, intCol).CellType,  _
                                ComSpread.CustomTextCellType)

        '読取専用だった場合は終了
        If NewTextCellType.ReadOnly = True Then
            sprBody.Focus()
            Exit Sub
        End If

        '現在のセルの値を取得
        strOldValue = sprBody_Sheet1.ActiveCell.Text

        '文字列をセット
        sprBody.SetValue(sprBody_Sheet1.ActiveRowIndex, _
                         sprBody_Sheet1.ActiveColumnIndex, _
                         strOldValue + strPasteText)

        ' Runs after SetValue so it sees the appended text.
        Call setMeyasu()

        ' In AYUMI mode, a visible preview is redrawn only for row 1 or later in columns 2 to 7.
        ' Any other cell hides the preview. Other modes leave the preview untouched.
        Select Case _KidoModeKbn
            Case KidoMode.AYUMI
                Select Case intRow
                    Case Is >= 1
                        Select Case intCol
                            Case 2, 3, 4, 5, 6, 7
                                If _ImagePreview.Visible = True Then
                                    RealPreview(sprBody, False)
                                End If
                            Case Else
                                _ImagePreview.Hide()
                        End Select
                    Case Else
                        _ImagePreview.Hide()
                End Select
        End Select
    End Sub

#End Region

#End Region

#Region "ボタンイベント"
#Region "文例一括保存"
    ''' <summary>
    ''' Handles both save buttons. The sender's Name decides which text is registered.
    ''' </summary>
    Private Sub btnBunreiAllSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBunreiAllSave.Click, btnBunreiSave.Click
        '内容、観点、評価が選択状態であれば処理する
        If sprBody_Sheet1.ActiveColumnIndex <> 2 _
                AndAlso sprBody_Sheet1.ActiveColumnIndex <> 3 _
                AndAlso sprBody_Sheet1.ActiveColumnIndex <> 4 _
                AndAlso sprBody_Sheet1.ActiveColumnIndex <> 5 _
                AndAlso sprBody_Sheet1.ActiveColumnIndex <> 6 _
                AndAlso sprBody_Sheet1.ActiveColumnIndex <> 7 Then
            '内容、観点、評価が選択されていない場合は以降の処理を行わない
            Exit Sub
        End If

        Dim SelectTexts As String = String.Empty
        ' btnBunreiAllSave takes the whole cell text. btnBunreiSave takes only the selected text
        ' of the spread's in-place editor, and only when that editor is the form's active control.
        ' Otherwise SelectTexts stays empty.
        If CType(sender, ComControl.ComHimaButton).Name = "btnBunreiAllSave" Then
            '割付ボタンを押下した時はセルのテキスト（部分選択されている時も含む）を使用
            SelectTexts = sprBody_Sheet1.Cells(sprBody_Sheet1.ActiveRowIndex, sprBody_Sheet1.ActiveColumnIndex).Text
        Else
            If TypeOf sprBody.FindForm().ActiveControl Is FarPoint.Win.InputTextBox Then
                'フォーカスのある同期セルから選択されているテキストを取得
                Dim It As FarPoint.Win.InputTextBox = sprBody.FindForm().ActiveControl
                SelectTexts = It.SelectedText
            End If
        End If

        ' An empty cell or an empty selection registers nothing.
        If SelectTexts.Length = 0 Then
            Exit Sub
        End If

        '自動文例画面を閉じる
        If Not _JidoBunrei Is Nothing Then
            ' Closing the dialog here clears _JidoBunrei through its FormClosed handler, so the
            ' next open builds a new dialog after the sample has been added.
            _JidoBunrei.Close()
        End If

        Dim SubjectCd As Integer = -1
        Dim BunreiKbn As Integer = -1
        Select Case sprBody_Sheet1.ActiveColumnIndex
            Case 2
                SubjectCd = CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.内容).Substring(0, 2)
                BunreiKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.内容).Substring(2, 2)
            Case 3
                SubjectCd = CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.観点).Substring(0, 2)
                BunreiKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.観点).Substring(2, 2)
            Case 4 To 7
                SubjectCd = CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.評価).Substring(0, 2)
                BunreiKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.文例区分.評価).Substring(2, 2)
            Case Else
                Exit Sub
        End Select

        ' The Using block disposes the add dialog once AddNewBunrei returns.
        Using _AddBunrei As New ComDialog.ComBunreiAdd()
            _AddBunrei.AddNewBunrei(Me, SubjectCd, BunreiKbn, SelectTexts)
        End Using

        'フォーカスを持たない場合、変更後の文例区分がフォーカスコントロールに反映されない場合がある。
        'Spread内で改めてフォーカスを取得することでフォーカスコントロールの切り替えが走る。
        sprBody.Focus()
    End Sub

#End Region

#Region "保幼小中高へコピー貼付"
    ''' <summary>通知票作成画面にコピー貼付</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnTsuuchihyoPaste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTsuuchihyoPaste.Click
        ' Writes spread edits back to the sync variables first, as the print and Excel handlers
        ' do, so the paste works from current data.
        SetJD_INFO()

        '自動文例画面を閉じる
        If Not _JidoBunrei Is Nothing Then
            _JidoBunrei.Close()
        End If

        ' Defaults used if the dialog sets nothing. They are overwritten inside the Using block
        ' before the dialog is disposed.
        Dim ret As DialogResult = Windows.Forms.DialogResult.Cancel

        Dim jido As F_Paste1.児童 = F_Paste1.児童.選択中
        Dim Sougou, SKanten, SHyouka As Boolean
        Sougou = False : SKanten = False : SHyouka = False

        Using frm As New F_Paste1
            frm.ExecMode = F_Paste1.起動モード.総合的な学習の時間一覧表

            'フォーム表示
            ret = frm.ShowDialog(Me)

            '値を退避する（フォームが破棄されるため）
            jido = frm.Jido
            Sougou = frm.Sougou
            SKanten = frm.SKanten
            SHyouka = frm.SHyouka
        End Using

        If ret = Windows.Forms.DialogResult.OK Then
            'アンドゥリドゥクリア
            AllClearUndoRedo()

            Dim JD_INFO As ComClass.JD_INFO
            ' Walks every child of G_ClassId. With 選択中, only the child whose ID is in column 8 of
            ' the active row is processed; any other choice processes every child in the class.
            For Each BaseData As ComClass.JD_BASE In C_CL.L_JD_BASE.FindList(G_ClassId)
                'スプレッド上に表示中の児童であるか
                If jido = F_Paste1.児童.選択中 AndAlso BaseData.JidoId <> CType(sprBody_Sheet1.Cells(sprBody_Sheet1.ActiveRowIndex, 8).Value, String) Then
                    Continue For
                End If

                '学期はアクティブシートの学期番号
                Dim Gaki As Integer = G_Gaki

                Dim JD_AYUMI_JIDO As ComClass.JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(BaseData.JidoId, Gaki)
                ' Skips children who have no AYUMI record for this term, shown by an empty JidoId.
                If String.IsNullOrEmpty(JD_AYUMI_JIDO.JidoId) = True Then       '一覧からその学期の登録を削除されたとき、詳細では表示されない
                    Continue For
                End If
                JD_INFO = C_CL.L_JD_INFO.FindData(Gaki, BaseData.JidoId)
                ' The keys are assigned explicitly, so the record saved by SetData carries this
                ' child and term whatever FindData returned.
                JD_INFO.JidoId = BaseData.JidoId
                JD_INFO.Gaki = Gaki

                '貼付対象となる項目について
                If Sougou = True Then   '総合所見下
                    ' Each checked target field is combined with the matching AYUMI value through
                    ' PasteJidoInfo. Unchecked fields keep their current content.
                    JD_INFO.SGnaiyo = PasteJidoInfo(JD_INFO.SGnaiyo, JD_AYUMI_JIDO.Sougou, String.Empty, String.Empty)
                End If
                If SKanten = True Then  '観点所見下
                    JD_INFO.SKanten = PasteJidoInfo(JD_INFO.SKanten, JD_AYUMI_JIDO.SKanten, String.Empty, String.Empty)
                End If
                If SHyouka = True Then  '評価所見下
                    JD_INFO.SHyouka = PasteJidoInfo(JD_INFO.SHyouka, JD_AYUMI_JIDO.SHyouka, String.Empty, String.Empty)
                End If
                C_CL.L_JD_INFO.SetData(JD_INFO)
            Next

            ' Redisplays the form with the class-info-changed reason so the spread shows the
            ' pasted data.
            Call ProcSearch(ComControl.ComHimaFormB.画面表示理由.クラス情報変更, Nothing)
        End If
    End Sub
#End Region

#Region "印刷ボタン"
    ''' <summary>印刷ボタン押下時処理</summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPrintButton()
        ' Hides the preview and repaints before printing, then returns focus to the spread
        ' afterwards.
        _ImagePreview.Hide()
        Me.Refresh()

        '同期用変数へ値を戻す
        Call SetJD_INFO()

        Call ProcPrint()

        sprBody.Focus()
    End Sub
#End Region

#Region "Excel出力ボタン"
    ''' <summary>Excelボタン押下時処理</summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnExcelButton()
        ' Hides the preview and repaints before the Excel export.
        _ImagePreview.Hide()
        Me.Refresh()

        '同期用変数へ値を戻す
        Call SetJD_INFO()

        Call ProcExcel()

        sprBody.Focus()
    End Sub
#End Region

#Region "閉じるボタン"
    ''' <summary>閉じるボタン押下時処理</summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnCloseButton() As Boolean
        ' The result of SavePrintSetting is passed straight back to the base class as this
        ' override's return value.
        _ImagePreview.Hide()
        Me.Refresh()

        Return SavePrintSetting()
    End Function
#End Region

#Region "画面を閉じずにデータ再読み込みボタン"
    ''' <summary>参照(データ再読込)ボタン押下時処理</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnPreClassDataReload() As Boolean
        ' Saves the print settings before the class data is reloaded, returning the result to the
        ' base class.
        Return SavePrintSetting()
    End Function

    ''' <summary>データ再読込後処理</summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPostClassDataReload()
        '次画面遷移時に参照ボタン押下と同様のデータを用いるため更新
        If _KidoModeKbn = KidoMode.AYUMI Then PRJ_TsutiSakusei.mdlInterface.SetClassInfo(C_CL)
    End Sub

    ''' <summary>クラス選択時処理</summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnEnterClass()
        _ImagePreview.Hide()
    End Sub
#End Region

#Region "学期"

    ''' <summary>
    ''' Saves the print settings before the term changes.
    ''' </summary>
    Protected Overrides Function OnPreGakiChanged() As Boolean
        Return SavePrintSetting()
    End Function

    Protected Overrides Sub OnPostGakiChanged()
        ' In AYUMI mode, reports the new G_Gaki and C_TCN after the change.
        If _KidoModeKbn = KidoMode.AYUMI Then PRJ_TsutiSakusei.mdlInterface.ChangeGaki(G_Gaki, Me.C_TCN)
    End Sub

    Protected Overrides Sub OnEnterGaki()
        _ImagePreview.Hide()
    End Sub
#End Region

#Region "クリック"

    ''' <summary>
    ''' Focus on either check box hides the preview, as the button Enter handler does, but without a
    ''' Refresh.
    ''' </summary>
    Private Sub chkPreviewOff_Enter(sender As Object, e As EventArgs) Handles chkImagePreview.Enter, chkFontControl.Enter
        _ImagePreview.Hide()
    End Sub

    Private Sub chkImagePreview_CheckedChanged(sender As Object, e As EventArgs) Handles chkImagePreview.CheckedChanged

        ' Ignored while _LoadFlag is set, so restoring the check state during load does not
        ' trigger preview handling.
        If _LoadFlag = True Then Exit Sub
        ' _Preview is updated before ControlCheckImagePreview runs.
        _Preview = chkImagePreview.Checked
        ControlCheckImagePreview(Me)

    End Sub

    Private Sub chkFontControl_CheckedChanged(sender As Object, e As EventArgs) Handles chkFontControl.CheckedChanged
        If _LoadFlag = True Then Exit Sub
        ' Ignored during load, like the preview check box.
        ControlCheckFontControl(chkFontControl)
    End Sub

    ''' <summary>表示児童全ての担任表示児童チェック</summary>
    ''' <remarks></remarks>
    Private _DISPALL As Boolean = False

    ''' <summary>担任表示児童全て変更イベント</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdbGakiNow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbGakiNow.CheckedChanged
        ' Fires whenever rdbGakiNow gains or loses its check, that is, whenever the choice
        ' switches between it and rdbGakiAll. Nothing is cleared or redisplayed if
        ' SavePrintSetting returns False.
        If _LoadFlag = True Then Exit Sub
        If Not Me.SavePrintSetting() Then Exit Sub      '情報保持処理で失敗した場合は学期選択処理を行わない

        'アンドゥリドゥクリア
        Call AllClearUndoRedo()

        '処理対象データ変更時のみ
        _DISPALL = rdbGakiAll.Checked

        ' Redisplays with the screen-redisplay reason after the undo history has been cleared.
        Call ProcSearch(ComControl.ComHimaFormB.画面表示理由.画面再表示, Nothing)
    End Sub

#End Region

#End Region

End Class
