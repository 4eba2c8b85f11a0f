' Shows and edits one student's per-unit diagnostic text for the current term and subject. It uses
' a grid in which each unit takes two rows: the unit name, the attainment rate, five viewpoint
' columns (rate above, evaluation below), the editable text cell, a reload button and a hidden
' unit-code column. ProcSearch rebuilds the grid: SpreadInitailize lays it out and SetTangenData
' fills it, which needs the L_FX lists that GetTangenMaster loads in ModuleInitialize.
' ReflectSindanbun copies edited text into the in-memory L_JD_SINDAN_TAN list under JidoId, and
' SaveSindanbun then writes that list to the database in one transaction. A non-modal phrase
' window held in _Bunrei can append text to the active cell, and it is reopened after a subject
' change if it was open.
Imports ComTangen
Imports ComClass
Imports TaldeLix
Imports ComTeacher
Imports ComShare
Imports ComShare.MS

Public Class ComSindanTangen

    Inherits ComControl.ComHimaFormC

#Region "定数"

    ''' <summary>
    ''' Column indexes of the grid. In COL_KANTEN1 to COL_KANTEN5 the upper row of a unit pair holds
    ''' the rate and the lower row holds the evaluation. COL_KEY holds the unit code, which the
    ''' reload, bulk-read and reflect code read back.
    ''' </summary>
    Private ReadOnly COL_TANGEN As Integer = 0
    Private ReadOnly COL_TOTATSU As Integer = 1
    Private ReadOnly COL_KANTEN1 As Integer = 2
    Private ReadOnly COL_KANTEN2 As Integer = 3
    Private ReadOnly COL_KANTEN3 As Integer = 4
    Private ReadOnly COL_KANTEN4 As Integer = 5
    Private ReadOnly COL_KANTEN5 As Integer = 6
    Private ReadOnly COL_GAKUSYU As Integer = 7
    Private ReadOnly COL_RELOAD As Integer = 8
    Private ReadOnly COL_KEY As Integer = 9

    Private ReadOnly BUNREI_KUBUN As Integer = 1               '//15 出席簿システム禁則の為複文

    ''' <summary>
    ''' Number of header rows. Data starts at this row index, and every per-unit loop steps by 2
    ''' from here, so row and row+1 always belong to the same unit.
    ''' </summary>
    Private ReadOnly FIXED_ROWS As Integer = 1

    Private ReadOnly CLR_HED As Color = Color.Thistle
    Private ReadOnly CLR_TANGEN As Color = Color.Lavender
    ''' <summary>
    ''' Background given to the rate and viewpoint cells of every data row in SpreadInitailize.
    ''' </summary>
    Private ReadOnly CLR_TOTATSU As Color = Color.LightGray

    ''' <summary>
    ''' Foreground colours that SetCellValue applies when a cell's string value is exactly "A", "B"
    ''' or "C".
    ''' </summary>
    Private ReadOnly CLR_A As Color = Color.Red
    Private ReadOnly CLR_B As Color = Color.Green
    Private ReadOnly CLR_C As Color = Color.Black

    Private ReadOnly EXL_TMP_FILE As String = "学習の目標（ねらい）.xls"
    Private ReadOnly EXL_SAVE_FILE As String = "学習の目標（ねらい）.xls"

#End Region

#Region "メンバー変数"

    ''' <summary>
    ''' Student whose text ReflectSindanbun reads and writes. It is updated from lstJido only after
    ''' reflecting, so edits are stored under the student they were typed for.
    ''' </summary>
    Public Property JidoId As String = String.Empty

    ''' <summary>
    ''' Lists loaded by GetTangenMaster for the current teacher. They are passed to every
    ''' GetTangenSindanbun and GetDefaultTangenSindanbun call, so they must be loaded before the
    ''' first ProcSearch.
    ''' </summary>
    Private L_FX_SINDAN_CO As LIST_FX_SINDAN_TAN_COMENT
    Private L_FX_SINDAN_ID As LIST_FX_SINDAN_TAN_ID

    ''' <summary>
    ''' Text the user had highlighted in the study-text editor when the cell last validated; it is
    ''' reset to empty on every validation of that column. btnBunreiSave registers it as a new
    ''' phrase.
    ''' </summary>
    Private SelectedText As String = String.Empty
    ''' <summary>
    ''' Open phrase window, or Nothing when closed, because Bunrei_FormClosed clears it.
    ''' _BunreiOpened remembers across a subject change that the window should be reopened.
    ''' </summary>
    Private WithEvents _Bunrei As ComJidoBunrei = Nothing
    Private _BunreiOpened As Boolean = False

#End Region

#Region "オーバーライドメソッド(从父类继承的)"

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        ' The phrase window is shown with this form as owner, and it is closed here so it does not
        ' stay open once this form closes.
        If _Bunrei IsNot Nothing Then _Bunrei.Close()
    End Sub

    '''<summary>クラスリロード前処理</summary>
    Protected Overrides Function OnPreClassDataReload() As Boolean

        ' Edits are reflected and written to the database before the class data reloads, so the
        ' reload cannot discard them. A database error propagates out of SaveSindanbun.
        Return SaveSindanbun()

    End Function

    '''<summary>クラスリロード後処理</summary>
    Protected Overrides Sub OnPostClassDataReload()

        ' The student list is refilled from the reloaded class, and JidoId follows whatever the
        ' list now selects.
        Me.lstJido.SetListJido(C_CL.L_JD_BASE)
        Me.JidoId = Me.lstJido.SelectedValue

    End Sub

    '''<summary>学期変更前処理</summary>
    Protected Overrides Function OnPreGakiChanged() As Boolean
        ' Edits go only into memory here; the grid is rebuilt for the new term afterwards.
        Me.ReflectSindanbun()
        Return True
    End Function

    '''<summary>科目変更前処理</summary>
    Protected Overrides Function OnPreSubjectChanged() As Boolean

        ' The text must be reflected before the subject changes, because the grid is rebuilt for
        ' the new subject.
        Me.ReflectSindanbun()

        If _Bunrei IsNot Nothing Then
            ' Close raises FormClosed, which sets _BunreiOpened to False. The flag is therefore
            ' set after Close, or the handler would wipe it.
            _Bunrei.Close()
            _BunreiOpened = True
        End If

        Return True

    End Function

    '''<summary>科目変更後処理</summary>
    Protected Overrides Sub OnPostSubjectChanged()

        If _BunreiOpened Then

            ' Reopens the phrase window for the new subject at the same spot used by
            ' btnBunreiSettei: flush with the right edge of the primary screen's working area, 10
            ' pixels below the bottom of the close button.
            Dim formPos As Point = btnClose.PointToScreen(Point.Empty)
            _Bunrei = New ComJidoBunrei()
            _Bunrei.C_TCN = Me.C_TCN
            _Bunrei.P_TANGEN = True
            _Bunrei.StartPosition = FormStartPosition.Manual
            _Bunrei.Left = Screen.PrimaryScreen.WorkingArea.Width - _Bunrei.Width
            _Bunrei.Top = formPos.Y + Me.btnClose.Height + 10
            _Bunrei.Show(Me)

            _BunreiOpened = False

        End If

    End Sub

#End Region

#Region "イベント処理"

    '''<summary>貼り付けチェック</summary>
    Private Sub FpSpread_PasteCheck(ByVal sender As Object, ByVal e As ComSpread.PasteCheckEventArgs) _
                                                                                            Handles FpSpread1.PasteCheck

        ' A paste covering more than one column is rejected as a whole.
        If e.PasteCols > 1 Then
            ComShare.MS.clsMsg.ShowMessage(Me, clsMsg.メッセージID.その操作は指定列数までしかできません, "２列")
            e.Cancel = True
        End If

    End Sub

    '''<summary>貼り付け項目チェック</summary>
    Private Sub FpSpread_PasteItemCheck(ByVal sender As Object, ByVal e As ComSpread.PasteItemCheckEventArgs) _
                                                                                        Handles FpSpread1.PasteItemCheck

        ' The same 208-byte limit as CheckValue, applied to each pasted value. For example, 104
        ' full-width characters (208 bytes) pass, while 105 (210 bytes) cancel the paste.
        If clsUtil.LenB(e.PasteValue) > 208 Then
            ComShare.MS.clsMsg.ShowMessage(Me, clsMsg.メッセージID.文字数が長すぎます)
            e.Cancel = True
        End If
    End Sub

    '''<summary>セル検証イベント</summary>
    Private Sub FpSpread1_Validating(ByVal sender As Object, _
                                     ByVal e As System.ComponentModel.CancelEventArgs) _
                                     Handles FpSpread1.Validating

        ' Only the study-text column is length-checked and selection-tracked.
        If FpSpread1_Sheet1.ActiveColumnIndex <> COL_GAKUSYU Then
            Exit Sub
        End If

        ' Cancelling the validation keeps the user in the over-long cell until it is shortened.
        e.Cancel = Not CheckValue(FpSpread1_Sheet1.ActiveCell.Text)

        If e.Cancel Then Exit Sub

        SelectedText = ""
        ' EditingControl is Nothing when the cell is not in edit mode. In that case, or with
        ' nothing highlighted, SelectedText stays empty and btnBunreiSave does nothing.
        Dim editor As FarPoint.Win.Spread.CellType.GeneralEditor _
                    = CType(Me.FpSpread1.EditingControl, FarPoint.Win.Spread.CellType.GeneralEditor)

        If editor Is Nothing Then Exit Sub
        If editor.SelectionLength = 0 Then Exit Sub

        SelectedText = editor.SelectedText

    End Sub

    Private Sub FpSpread1_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles FpSpread1.LeaveCell
        ' CheckValue returns True for any column other than the study-text column, so leaving
        ' other cells is never blocked.
        e.Cancel = Not CheckValue(FpSpread1_Sheet1.ActiveCell.Text)
    End Sub

    Private Sub FpSpread1_ButtonCommand(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) _
                                                                                        Handles FpSpread1.ButtonClicked

        ' Only the reload buttons react. The button cell spans the unit's two rows, and e.Row is
        ' the upper row that carries COL_KEY.
        If e.Column <> COL_RELOAD Then Exit Sub

        ' Other rows' edits are saved into memory first, and undo history is cleared because the
        ' cell is about to be overwritten by code.
        Me.ReflectSindanbun()
        Me.AllClearUndoRedo()
        Dim tangenCd As String = Me.FpSpread1_Sheet1.Cells(e.Row, COL_KEY).Text
        Dim tangen As TC_TANGEN = Me.C_TCN.L_TC_TANGEN.FindData(ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, tangenCd)
        ' Replaces the text with the generated default for the selected student. Because this
        ' equals the default kept in the cell Tag, the next ReflectSindanbun marks any stored
        ' record with DelFlg 1 instead of saving a copy.
        Me.FpSpread1_Sheet1.Cells(e.Row, COL_GAKUSYU).Value = Me.C_CL.L_JD_TANGEN_KANTEN.GetDefaultTangenSindanbun(Me.C_CL, Me.lstJido.SelectedValue, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, tangen, Me.L_FX_SINDAN_ID, Me.L_FX_SINDAN_CO)
        Me.FpSpread1.ClearUndoRedo(e.Row, COL_GAKUSYU)
        ' Marks the grid as changed so the replaced text counts as an unsaved edit.
        Me.FpSpread1.CellModified = True

    End Sub

#Region "文例"

    '''<summary>文例設定ボタンクリック</summary>
    Private Sub btnBunreiSettei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBunreiSettei.Click
        ' Phrase pasting applies only to the study-text column.
        If Me.FpSpread1_Sheet1.ActiveColumnIndex <> Me.COL_GAKUSYU Then
            ComShare.MS.clsMsg.ShowMessage(Me, clsMsg.メッセージID.選択された項目は貼り付けられません, "学習の様子")
            Me.FpSpread1.Focus()
            Exit Sub
        End If
        ' Only one phrase window exists at a time; a second click while it is open does nothing.
        If _Bunrei IsNot Nothing Then
            Exit Sub
        End If
        Dim formPos As Point = Me.btnClose.PointToScreen(Point.Empty)

        _Bunrei = New ComJidoBunrei
        _Bunrei.PasteEvent = True
        _Bunrei.P_TANGEN = True
        _Bunrei.C_TCN = Me.C_TCN
        _Bunrei.StartPosition = FormStartPosition.Manual
        _Bunrei.Left = Screen.PrimaryScreen.WorkingArea.Width - _Bunrei.Width
        _Bunrei.Top = formPos.Y + Me.btnClose.Height + 10
        _Bunrei.Show(Me)

    End Sub

    '''<summary>文例基本設定データ貼り付け</summary>
    Private Sub Bunrei_PasteBunreiText(ByVal prmText As String) Handles _Bunrei.PasteBunreiText

        ' Locked rows (units with no evaluation) accept no phrase text; focus simply returns to
        ' the grid.
        If FpSpread1_Sheet1.ActiveCell.Locked = True Then
            FpSpread1.Focus()
            Exit Sub
        End If

        ' The phrase is appended to the end of the cell's whole current text, not inserted at the
        ' caret.
        FpSpread1.SetValue(FpSpread1_Sheet1.ActiveRowIndex, FpSpread1_Sheet1.ActiveColumnIndex, FpSpread1_Sheet1.ActiveCell.Text & prmText)
        FpSpread1.Focus()
    End Sub

    Private Sub Bunrei_FormClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Bunrei.FormClosed
        ' Clearing the reference lets btnBunreiSettei open a new window and stops
        ' OnPostSubjectChanged from reopening one.
        _Bunrei = Nothing
        _BunreiOpened = False
    End Sub

    Private Sub btnBunreiAllSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBunreiAllSave.Click
        If Me.FpSpread1_Sheet1.ActiveColumnIndex <> Me.COL_GAKUSYU Then
            ComShare.MS.clsMsg.ShowMessage(Me, clsMsg.メッセージID.選択された項目は貼り付けられません, "学習の様子")
            Me.FpSpread1.Focus()
            Exit Sub
        End If
        ' The whole study text of the active row is registered as a new phrase. An empty cell does
        ' nothing, and the phrase window is closed before the modal registration dialog opens.
        Dim text As String = FpSpread1_Sheet1.Cells(FpSpread1_Sheet1.ActiveRowIndex, COL_GAKUSYU).Text
        If String.IsNullOrEmpty(text) = True Then
            FpSpread1.Focus()
            Exit Sub
        End If

        If _Bunrei IsNot Nothing Then
            _Bunrei.Close()
        End If
        Using bunreiAdd As New ComBunreiAdd
            bunreiAdd.AddNewBunrei(Me, text)
        End Using
        FpSpread1.Focus()

    End Sub

    '''<summary>文例選択ボタンクリック</summary>
    Private Sub btnBunreiSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBunreiSave.Click
        If Me.FpSpread1_Sheet1.ActiveColumnIndex <> Me.COL_GAKUSYU Then
            ComShare.MS.clsMsg.ShowMessage(Me, clsMsg.メッセージID.選択された項目は貼り付けられません, "学習の様子")
            Me.FpSpread1.Focus()
            Exit Sub
        End If
        ' Empty unless the last validation of the study-text column saw highlighted text.
        If SelectedText.Length = 0 Then
            Exit Sub
        End If

        If _Bunrei IsNot Nothing Then
            _Bunrei.Close()
        End If
        Using bunreiAdd As New ComBunreiAdd
            bunreiAdd.AddNewBunrei(Me, SelectedText)
        End Using
        FpSpread1.Focus()

    End Sub

#End Region

    '''<summary>自作テスト診断文設定</summary>
    Private Sub btnJisakuTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJisakuTest.Click
        '診断文保存
        If Not Me.SaveSindanbun() Then
            Exit Sub
        End If

        If _Bunrei IsNot Nothing Then
            _Bunrei.Close()
        End If
        ' This form stays hidden while the modal dialog runs. Afterwards undo is cleared, the
        ' subject is reloaded and the grid rebuilt, so the grid shows whatever the dialog left in
        ' the shared data.
        Me.Visible = False

        Using bunmatu As New ComBunmatu()
            bunmatu.C_TCN = Me.C_TCN
            '児童クラスは共通項目のみになっているので要注意
            bunmatu.C_CL = Me.C_CL
            bunmatu.ShowDialog()
            Me.AllClearUndoRedo()
            Me.ChangeSubject()
            Call ProcSearch(ComControl.ComHimaFormB.画面表示理由.条件設定変更)
        End Using

        Me.Visible = True

    End Sub

    Private Sub btnAllRead_Click(sender As Object, e As EventArgs) Handles btnAllRead.Click
        ' Only the header row exists, so there is no unit to fill.
        If Me.FpSpread1_Sheet1.RowCount <= Me.FIXED_ROWS Then
            Exit Sub
        End If

        ' Pending edits go into memory before the bulk overwrite, so rows outside the loop keep
        ' them.
        Me.ReflectSindanbun()

        'ダイアログボックスを表示してOKボタンが押されない場合は戻る
        Using dlg As New ComSelectReadType()
            dlg.GakiNm = Me.cmbGaki.Text
            If dlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Dim subject As SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(ComShare.GL.clsGlobal.G_SubjectCd)
            Dim textSong As String

            ' With AllJido False only the selected student is overwritten. With AllJido True every
            ' student in the class is, and the confirmation names year and class; for example Nen
            ' 3 and Kumi "2" give "3年2組 ".
            If dlg.AllJido = False Then

                If ComShare.MS.clsMsg.ShowMessage(Me, clsMsg.メッセージID.一括診断文読込み, Me.cmbGaki.Text & subject.SubjectNm) = DialogResult.No Then
                    Exit Sub
                End If
            Else
                textSong = Me.C_CL.D_CL_INFO.Nen.ToString() & "年" & Me.C_CL.D_CL_INFO.Kumi & "組 "
                If ComShare.MS.clsMsg.ShowMessage(Me, clsMsg.メッセージID.クラス内全員の一括診断文読込み, textSong, Me.cmbGaki.Text & subject.SubjectNm) = DialogResult.No Then
                    Exit Sub
                End If
            End If
            Me.AllClearUndoRedo()
            ' Visits the upper row of each unit pair; with three units RowCount is 7 and index
            ' takes 1, 3 and 5.
            For index As Integer = FIXED_ROWS To Me.FpSpread1_Sheet1.RowCount - 1 Step 2
                Dim tangenCd As String = Me.FpSpread1_Sheet1.Cells(index, COL_KEY).Text
                Dim tangen As TC_TANGEN = Me.C_TCN.L_TC_TANGEN.FindData(ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, tangenCd)
                If dlg.AllJido = False Then
                    Dim sdata As JD_SINDAN_TAN = Me.C_CL.L_JD_SINDAN_TAN.FindData(JidoId, tangenCd)
                    ' SubjectCd -1 means no record exists for this student and unit. The record is
                    ' filled in and added with SetData before the generated text is assigned.
                    If sdata.SubjectCd = -1 Then
                        sdata.JidoId = JidoId
                        sdata.SubjectCd = ComShare.GL.clsGlobal.G_SubjectCd
                        sdata.TangenCd = tangenCd
                        Me.C_CL.L_JD_SINDAN_TAN.SetData(sdata)
                    End If

                    sdata.Sindanbun = Me.C_CL.L_JD_TANGEN_KANTEN.GetDefaultTangenSindanbun(Me.C_CL, Me.JidoId, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, tangen, Me.L_FX_SINDAN_ID, Me.L_FX_SINDAN_CO)
                Else
                    For Each jid As JD_BASE In Me.C_CL.L_JD_BASE.LIST
                        Dim sdata As JD_SINDAN_TAN = Me.C_CL.L_JD_SINDAN_TAN.FindData(jid.JidoId, tangenCd)
                        If sdata.SubjectCd = -1 Then
                            sdata.JidoId = jid.JidoId
                            sdata.SubjectCd = ComShare.GL.clsGlobal.G_SubjectCd
                            sdata.TangenCd = tangenCd
                            Me.C_CL.L_JD_SINDAN_TAN.SetData(sdata)
                        End If
                        sdata.Sindanbun = Me.C_CL.L_JD_TANGEN_KANTEN.GetDefaultTangenSindanbun(Me.C_CL, jid.JidoId, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, tangen, Me.L_FX_SINDAN_ID, Me.L_FX_SINDAN_CO)
                    Next

                End If

                ' Only memory changes here. CellModified is set and ProcSearch redraws from the
                ' updated list; the database is written only by a later SaveSindanbun.
                Me.FpSpread1.ClearUndoRedo(index, COL_GAKUSYU)
            Next
            Me.FpSpread1.CellModified = True
            Me.ProcSearch(ComControl.ComHimaFormB.画面表示理由.条件設定変更)
        End Using
    End Sub

    Protected Overrides Function OnCloseButton() As Boolean

        ' A failed save stops the close. JidoId is then updated so the public property holds the
        ' student selected at closing.
        If Me.SaveSindanbun() = False Then
            Return False
        End If

        Me.JidoId = Me.lstJido.SelectedValue
        Return True

    End Function

    '''<summary>診断文読込時の処理</summary>
    Private Sub lstJido_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstJido.SelectedIndexChanged

        ' Selection changes made while _LoadFlag is set are ignored, so no reflect or redraw runs
        ' for them.
        If _LoadFlag Then
            Exit Sub
        End If

        '児童が切り替わった場合、それまでの診断文を保存
        Me.ReflectSindanbun()

        Me.JidoId = Me.lstJido.SelectedValue
        Call ProcSearch(ComControl.ComHimaFormB.画面表示理由.条件設定変更)

        ' ProcSearch leaves focus on the grid. With no phrase window open, focus returns to the
        ' student list.
        If _Bunrei Is Nothing Then
            Me.lstJido.Focus()
        End If

    End Sub

#End Region

#Region "その他"

    Protected Overrides Sub ModuleInitialize()

        ' The list and selection are set first. GetTangenMaster then loads the lists that
        ' SetTangenData needs before any ProcSearch runs.
        Me.lstJido.SetListJido(Me.C_CL.L_JD_BASE)
        Me.lstJido.SelectedValue = Me.JidoId

        Me.GetTangenMaster()

    End Sub

    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)
        ' Every search rebuilds the sheet from scratch, so values, tags, spans and locks from the
        ' previous student or subject are discarded.
        Me.SpreadInitailize()

        If Me.FpSpread1_Sheet1.RowCount = Me.FIXED_ROWS Then
            Exit Sub
        End If

        Dim activeRow As Integer = Me.FpSpread1_Sheet1.ActiveRowIndex
        ' An active row in the header is clamped to the first data row; for example, index 0
        ' becomes 1.
        If activeRow < Me.FIXED_ROWS Then
            activeRow = Me.FIXED_ROWS
        End If

        Call Me.SetTangenData()

        Me.FpSpread1.CustomSetActiveCell(activeRow, COL_GAKUSYU, True)
        Me.FpSpread1.Focus()

    End Sub

    Private Sub GetTangenMaster()
        ' Uses its own connection to the fixed-data path. Finally disconnects even if building a
        ' list throws.
        Dim DB As New ComLib.DB.clsDB()

        Try
            DB.Connect(ComShare.GL.Path.P_FixPass, False)
            Dim TeacherIds As New List(Of String)
            TeacherIds.Add(ComShare.GL.clsGlobal.G_TeacherId)
            Me.L_FX_SINDAN_CO = New ComTangen.LIST_FX_SINDAN_TAN_COMENT(DB, TeacherIds.ToArray)
            Me.L_FX_SINDAN_ID = New ComTangen.LIST_FX_SINDAN_TAN_ID(DB, TeacherIds.ToArray)
        Finally
            DB.DisConnect(True)
        End Try
    End Sub

    Private Sub SetTangenData()
        Dim row As Integer
        ' Viewpoint ids in column order KANTEN1 to KANTEN5. Each header cell shows the viewpoint's
        ' short name and keeps the SY_KANTEN object in its Tag for the per-unit loop below.
        Dim KantenCols(4) As Integer

        KantenCols(0) = clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0)
        KantenCols(1) = clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0)
        KantenCols(2) = clsUtil.GetKanten(0, ComShare.CS.clsCst.C_粘り強さ)
        KantenCols(3) = clsUtil.GetKanten(0, ComShare.CS.clsCst.C_自己調整)
        KantenCols(4) = clsUtil.GetKanten(0, ComShare.CS.clsCst.C_その他)

        Dim idx As Integer = COL_KANTEN1
        For Each kantenid As Integer In KantenCols
            Dim Kanten As SY_KANTEN = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(ComShare.GL.clsGlobal.G_SubjectCd, kantenid)
            Me.FpSpread1_Sheet1.Cells(0, idx).Value = Kanten.KantenRkNm
            Me.FpSpread1_Sheet1.Cells(0, idx).Tag = Kanten  '選択された観点を保持する
            idx += 1
        Next

        Dim L_TangenNO As List(Of ComTeacher.TC_TANGEN) = Me.C_TCN.L_TC_TANGEN.PickupTangen(Me.C_TCN, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd)

        ' Units fill from the first data row in pairs, and their name, rate, text and reload cells
        ' span both rows.
        row = Me.FIXED_ROWS
        For Each tangen As ComTeacher.TC_TANGEN In L_TangenNO
            Me.FpSpread1_Sheet1.Cells(row, COL_TANGEN).Value = tangen.TangenNm
            Me.FpSpread1_Sheet1.Cells(row, COL_TANGEN).RowSpan = 2

            Dim obj As JD_RESULT = Me.C_CL.L_JD_TANGEN_KANTEN.GetTangenInfo(Me.C_CL, Me.lstJido.SelectedValue, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, tangen.TangenCd)
            ' A Ketsu of 1 shows "欠" instead of the unit's rate.
            If obj.Ketsu <> 1 Then
                Me.SetCellValue(row, COL_TOTATSU, obj.TotatuRitu)
            Else
                Me.SetCellValue(row, COL_TOTATSU, "欠")
            End If
            Me.FpSpread1_Sheet1.Cells(row, COL_TOTATSU).RowSpan = 2

            Dim strHyoka As String = String.Empty
            Dim isKessyoku As Boolean = False

            ' Non-attitude viewpoints show rate above and evaluation below, and feed strHyoka and
            ' isKessyoku. Attitude viewpoints show "-" above and the L_JD_TOKUTEN_HOJO evaluation
            ' below, and affect neither flag.
            For col As Integer = COL_KANTEN1 To COL_KANTEN5
                Dim kanten As SY_KANTEN = CType(Me.FpSpread1_Sheet1.Cells(0, col).Tag, SY_KANTEN)
                If kanten.Is態度 = False Then
                    obj = Me.C_CL.L_JD_TANGEN_KANTEN.GetKantenInfo(Me.C_CL, Me.lstJido.SelectedValue, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, tangen.TangenCd, kanten.KantenCd)
                    If obj.Ketsu <> 1 Then
                        Me.SetCellValue(row, col, obj.TotatuRitu)
                        Me.SetCellValue(row + 1, col, obj.Hyoka)
                        If String.IsNullOrEmpty(obj.Hyoka) = False Then strHyoka &= obj.Hyoka
                    Else
                        Me.SetCellValue(row, col, "欠")
                        Me.SetCellValue(row + 1, col, "欠")
                        isKessyoku = True
                    End If
                Else
                    obj = Me.C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(ComShare.GL.clsGlobal.G_Gaki, Me.lstJido.SelectedValue, ComShare.GL.clsGlobal.G_SubjectCd, tangen.TangenCd, kanten.KantenCd)
                    Me.FpSpread1_Sheet1.Cells(row, col).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    Me.SetCellValue(row, col, "-")
                    Me.SetCellValue(row + 1, col, obj.Hyoka)
                End If
            Next

            ' The displayed text goes into Value and the generated default into Tag;
            ' ReflectSindanbun compares the two to decide whether the user changed anything.
            Dim strText As String = Me.C_CL.L_JD_TANGEN_KANTEN.GetTangenSindanbun(Me.C_CL, Me.lstJido.SelectedValue, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, tangen, Me.L_FX_SINDAN_ID, Me.L_FX_SINDAN_CO, False)
            Dim defaultText As String = Me.C_CL.L_JD_TANGEN_KANTEN.GetDefaultTangenSindanbun(Me.C_CL, Me.lstJido.SelectedValue, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, tangen, Me.L_FX_SINDAN_ID, Me.L_FX_SINDAN_CO)
            Me.FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).Value = strText
            Me.FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).Tag = defaultText
            Me.FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).RowSpan = 2
            Me.FpSpread1_Sheet1.Cells(row, COL_RELOAD).RowSpan = 2

            ' The text and reload cells are editable only if some non-attitude viewpoint has an
            ' evaluation or is marked "欠". For example, all such evaluations empty with none
            ' absent leaves both locked and coloured Color_編集不可.
            If Not (String.IsNullOrEmpty(strHyoka) AndAlso isKessyoku = False) Then
                Me.FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).Locked = False
                Me.FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).BackColor = Color.Empty
                Me.FpSpread1_Sheet1.Cells(row, COL_RELOAD).Locked = False
            Else
                Me.FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).Locked = True
                Me.FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).BackColor = ComShare.CS.clsCst.Color_編集不可
                Me.FpSpread1_Sheet1.Cells(row, COL_RELOAD).Locked = True
            End If
            Me.FpSpread1_Sheet1.Cells(row, COL_KEY).Value = tangen.TangenCd
            row += 2
        Next
    End Sub

    Private Sub ReflectSindanbun()

        ' A unit is skipped when the lower-row texts of the first four viewpoint columns (i from 1
        ' to 4) are all empty, and then no record is touched.
        For row As Integer = Me.FIXED_ROWS To Me.FpSpread1_Sheet1.RowCount - 1 Step 2
            Dim str As String = ""
            For i As Integer = 1 To 4
                str &= Me.FpSpread1_Sheet1.Cells(row + 1, COL_KANTEN1 + i - 1).Text
            Next

            If String.IsNullOrEmpty(str) Then Continue For

            Dim sdata As JD_SINDAN_TAN = Me.C_CL.L_JD_SINDAN_TAN.FindData(Me.JidoId, Me.FpSpread1_Sheet1.Cells(row, COL_KEY).Text)
            ' Text equal to the default in Tag marks an existing record with DelFlg 1, so the
            ' default stands. Any other text is stored, after a new record is created when
            ' SubjectCd is -1.
            If Me.FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).Text = Me.FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).Tag.ToString() Then
                If sdata.SubjectCd <> -1 Then
                    sdata.DelFlg = 1
                End If
            Else
                If sdata.SubjectCd = -1 Then
                    sdata.JidoId = Me.JidoId
                    sdata.SubjectCd = ComShare.GL.clsGlobal.G_SubjectCd
                    sdata.TangenCd = Me.FpSpread1_Sheet1.Cells(row, COL_KEY).Text
                    Me.C_CL.L_JD_SINDAN_TAN.SetData(sdata)
                End If

                sdata.Sindanbun = Me.FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).Text
            End If

        Next
        ' The grid now matches memory, so it no longer counts as modified.
        Me.FpSpread1.CellModified = False

    End Sub

    Private Function SaveSindanbun() As Boolean
        ' Writes what the grid holds into memory before the list is written out.
        Me.ReflectSindanbun()

        Dim bolRtn As Boolean = False

        Try
            ' On success the commit sets the result to True. Any error rolls back and is rethrown,
            ' and Finally disconnects in both cases.
            ComDB.DBGlobal.G_DB.Connect()

            Try
                ComDB.DBGlobal.G_DB.BeginTransaction()
                Me.C_CL.L_JD_SINDAN_TAN.updateD_SINDAN_TAN()              '//"診断文_単元別データ"を更新
                ComDB.DBGlobal.G_DB.Commit()
                bolRtn = True
            Catch ex As Exception
                ComDB.DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

        Return bolRtn
    End Function

    Private Function CheckValue(ByVal strValue As String) As Boolean
        ' LenB is limited to 208, matching 104 full-width characters. The check applies only while
        ' the study-text column is active.
        If Me.FpSpread1_Sheet1.ActiveColumnIndex = Me.COL_GAKUSYU Then
            If clsUtil.LenB(strValue) > 208 Then '全角104文字
                ComShare.MS.clsMsg.ShowMessage(Me, clsMsg.メッセージID.文字数が一致していません, "全角１０４")
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub SpreadInitailize()
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.RowHeaderVisible = False
        Me.FpSpread1_Sheet1.ColumnHeaderVisible = False
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        Dim L_TangenNO As List(Of ComTeacher.TC_TANGEN) = Me.C_TCN.L_TC_TANGEN.PickupTangen(Me.C_TCN, ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd)
        ' Two rows per unit after the header; for example, four units give 9 rows. The column
        ' count is COL_KEY + 1, which is 10.
        Me.FpSpread1_Sheet1.RowCount = Me.FIXED_ROWS + L_TangenNO.Count * 2          '//単元数 * 2倍
        Me.FpSpread1_Sheet1.ColumnCount = Me.COL_KEY + 1

        Me.FpSpread1_Sheet1.FrozenRowCount = Me.FIXED_ROWS
        ' Header 38 pixels high, data rows 31.
        Me.FpSpread1_Sheet1.Rows(0).Height = 38
        For row As Integer = 1 To Me.FpSpread1_Sheet1.RowCount - 1
            Me.FpSpread1_Sheet1.Rows(row).Height = 31
        Next

        ' 列の幅を設定する ****************************************************************************************************************************
        Me.FpSpread1_Sheet1.Columns(Me.COL_TANGEN).Width = 120
        Me.FpSpread1_Sheet1.Cells(0, Me.COL_TANGEN).Value = "単元名"

        Me.FpSpread1_Sheet1.Columns(Me.COL_TOTATSU).Width = 55
        Me.FpSpread1_Sheet1.Cells(0, Me.COL_TOTATSU).Value = "単元別到達率"

        Me.FpSpread1_Sheet1.Columns(Me.COL_KANTEN1).Width = 30
        ' The viewpoint headers are left blank here; SetTangenData fills them with viewpoint
        ' names.
        Me.FpSpread1_Sheet1.Cells(0, Me.COL_KANTEN1).Value = ""

        Me.FpSpread1_Sheet1.Columns(Me.COL_KANTEN2).Width = 30
        Me.FpSpread1_Sheet1.Cells(0, Me.COL_KANTEN2).Value = ""

        Me.FpSpread1_Sheet1.Columns(Me.COL_KANTEN3).Width = 30
        Me.FpSpread1_Sheet1.Cells(0, Me.COL_KANTEN3).Value = ""

        Me.FpSpread1_Sheet1.Columns(Me.COL_KANTEN4).Width = 30
        Me.FpSpread1_Sheet1.Cells(0, Me.COL_KANTEN4).Value = ""

        Me.FpSpread1_Sheet1.Columns(Me.COL_KANTEN5).Width = 30
        Me.FpSpread1_Sheet1.Cells(0, Me.COL_KANTEN5).Value = ""

        Me.FpSpread1_Sheet1.Columns(Me.COL_GAKUSYU).Width = 300
        Me.FpSpread1_Sheet1.Cells(0, Me.COL_GAKUSYU).Value = "学習の様子(単元別)　※全角104文字まで"
        ' The study-text header also spans the reload column.
        Me.FpSpread1_Sheet1.Cells(0, Me.COL_GAKUSYU).ColumnSpan = 2

        Me.FpSpread1_Sheet1.Columns(Me.COL_RELOAD).Width = 60

        Me.FpSpread1_Sheet1.Columns(Me.COL_KEY).Width = 0
        Me.FpSpread1_Sheet1.Columns(Me.COL_KEY).Visible = False

        '各セルのフォントの設定 *********************************************************************************************************************
        Me.FpSpread1.CustomCellSetText(0, 0, Me.FIXED_ROWS - 1, Me.FpSpread1_Sheet1.ColumnCount - 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 10.25, FontStyle.Regular, ImeMode.Disable, True, False)
        Me.FpSpread1.CustomCellSetText(0, Me.COL_KANTEN1, Me.FIXED_ROWS - 1, Me.COL_KANTEN5, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, CType(4, FarPoint.Win.TextOrientation), True, True, "ＭＳ ゴシック", 10.25, FontStyle.Regular, ImeMode.Disable, True, False)

        Me.FpSpread1.CustomCellSetText(Me.FIXED_ROWS, COL_TANGEN, Me.FpSpread1_Sheet1.RowCount - 1, COL_TANGEN, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Disable, True, False)
        Me.FpSpread1.CustomCellSetText(Me.FIXED_ROWS, COL_TOTATSU, Me.FpSpread1_Sheet1.RowCount - 1, COL_TOTATSU, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Disable, True, False)

        For row As Integer = Me.FIXED_ROWS To Me.FpSpread1_Sheet1.RowCount - 1 Step 2
            ' In each unit, the upper row is right-aligned for rates and the lower row is centred
            ' for evaluations.
            Me.FpSpread1.CustomCellSetText(row, COL_KANTEN1, row, COL_KANTEN5, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Disable, True, False)
            Me.FpSpread1.CustomCellSetText(row + 1, COL_KANTEN1, row + 1, COL_KANTEN5, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 10, FontStyle.Regular, ImeMode.Disable, True, False)
        Next

        ' The study-text column alone turns the IME on, and the caret returns to the last input
        ' position on edit.
        Me.FpSpread1.CustomCellSetText(Me.FIXED_ROWS, COL_GAKUSYU, Me.FpSpread1_Sheet1.RowCount - 1, Me.COL_GAKUSYU, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 8, FontStyle.Regular, ImeMode.On, False, True)
        Me.FpSpread1.CustomCellSetFocusPosition(Me.FIXED_ROWS, COL_GAKUSYU, Me.FpSpread1_Sheet1.RowCount - 1, Me.COL_GAKUSYU, FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.LastInputPosition)

        Dim cell As ComSpread.CustomTextCellType
        For row As Integer = Me.FIXED_ROWS To Me.FpSpread1_Sheet1.RowCount - 1
            ' This cast relies on CustomCellSetText having given these cells a
            ' ComSpread.CustomTextCellType.
            cell = DirectCast(Me.FpSpread1_Sheet1.Cells(row, COL_GAKUSYU).CellType, ComSpread.CustomTextCellType)
            cell.CharSpacing = 1
            Me.FpSpread1_Sheet1.Cells(row, Me.COL_GAKUSYU).CellPadding = New FarPoint.Win.Spread.CellPadding(0, 1, 0, 0)

        Next
        Dim btn As FarPoint.Win.Spread.CellType.ButtonCellType

        For i As Integer = Me.FIXED_ROWS To Me.FpSpread1_Sheet1.RowCount - 1
            ' Each data row gets its own button; SetTangenData later spans it over the unit's two
            ' rows.
            btn = New FarPoint.Win.Spread.CellType.ButtonCellType()
            btn.Text = "再読込"
            Me.FpSpread1_Sheet1.Cells(i, Me.COL_RELOAD).CellType = btn
            Me.FpSpread1_Sheet1.Cells(i, Me.COL_RELOAD).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            Me.FpSpread1_Sheet1.Cells(i, Me.COL_RELOAD).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            Me.FpSpread1_Sheet1.Cells(i, Me.COL_RELOAD).TabStop = True
        Next

        ' 背景色の設定 ********************************************************************************************************************************
        For row As Integer = 0 To Me.FIXED_ROWS - 1
            ' Header row background.
            Me.FpSpread1_Sheet1.Rows(row).BackColor = ComShare.CS.clsCst.Color_強調タイトルベース
        Next

        For row As Integer = Me.FIXED_ROWS To Me.FpSpread1_Sheet1.RowCount - 1
            Me.FpSpread1_Sheet1.Cells(row, COL_TANGEN).BackColor = ComShare.CS.clsCst.Color_強調タイトルベース
        Next

        ' Rate and viewpoint cells get the grey CLR_TOTATSU on both rows of every unit.
        For row As Integer = Me.FIXED_ROWS To Me.FpSpread1_Sheet1.RowCount - 1
            For col As Integer = Me.COL_TOTATSU To Me.COL_KANTEN5
                Me.FpSpread1_Sheet1.Cells(row, col).BackColor = Me.CLR_TOTATSU
            Next
        Next

        ' 罫線の設定  *********************************************************************************************************************************
        For col As Integer = 0 To Me.FpSpread1_Sheet1.ColumnCount - 1
            Me.FpSpread1.CustomCellSetLineOnly(0, col, Me.FpSpread1_Sheet1.RowCount - 1, col, Color.Black, 1, False, False, True, False)
        Next
        For row As Integer = 0 To Me.FpSpread1_Sheet1.RowCount - 1
            Me.FpSpread1.CustomCellSetLineOnly(row, 0, row, Me.FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        Next

    End Sub

    ''' <summary>
    ''' Strings are stored as given, and "A", "B" and "C" get their grade colour while "欠" and "-"
    ''' keep the default. Any other value is converted to Integer and passed through gfncEmptyCnvInt
    ''' before display.
    ''' </summary>
    Private Sub SetCellValue(ByVal intRow As Integer, ByVal intCol As Integer, ByVal Value As Object)
        If TypeOf Value Is String Then
            Me.FpSpread1_Sheet1.Cells(intRow, intCol).Value = Value
            Select Case CType(Value, String)
                Case "A" : Me.FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = Me.CLR_A
                Case "B" : Me.FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = Me.CLR_B
                Case "C" : Me.FpSpread1_Sheet1.Cells(intRow, intCol).ForeColor = Me.CLR_C
            End Select
        Else
            Me.FpSpread1_Sheet1.Cells(intRow, intCol).Value = clsUtil.gfncEmptyCnvInt((CType(Value, Integer)))
        End If
    End Sub

#End Region

End Class
