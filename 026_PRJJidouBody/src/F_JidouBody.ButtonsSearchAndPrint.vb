' Handles the button, tab and output actions of a screen that shows one child's body and fitness
' record for the current term. ProcSearch reads the child's JD_BASE record and the JD_INFO record
' for GL.clsGlobal.G_Gaki and loads them into the text boxes. The clear, bulk-input and
' measurement-standard handlers reset or reload those fields. The print and Excel paths first let
' F_Where edit the print-condition record _TC_PRINT_DEFAULT. They then push the form values, rerun
' ControlTai, and branch on that record's S01, S02 and S04 codes to choose which data getter and
' report or Excel writer runs. ModuleInitialize loads _TC_PRINT_DEFAULT, so it has to run before
' either output path.
Imports ComControl
Imports ComClass
Imports ComDB
Imports ComReport
Imports ComShare
Imports MDO = ComShare.MS.clsMsg.メッセージID

Partial Public Class F_JidouBody
    Inherits ComHimaFormC
    ' 印刷時の初期値レコード

    ' コントロール背景色
    Private ReadOnly Color_Tab1 As Color = Color.FromArgb(250, 250, 240)
    ''' <summary>
    ''' DrawItem paints the selected tab header with Color_Tab1 and every other tab header with
    ''' Color_Tab2.
    ''' </summary>
    Private ReadOnly Color_Tab2 As Color = Color.Gainsboro

    ''' <summary>
    ''' These are declared WithEvents so the Handles clauses below can bind to them; pnlJidoInfo is
    ''' re-parented between Panel1 and Panel2 when the tab changes.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlJidoInfo As System.Windows.Forms.Panel
    ''' <summary>
    ''' ProcSearch fills these three boxes from JD_INFO.Sinnen, Sintuki and Sinhi.
    ''' </summary>
    Friend WithEvents txtSinhi As ComControl.ComNumber
    Friend WithEvents txtSintuki As ComControl.ComNumber
    Friend WithEvents txtSinnen As ComControl.ComNumber

    ''' <summary>
    ''' クリアボタン押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Only the fields of the tab that is currently selected are cleared, and only after the
        ' user confirms; answering No returns with nothing changed.
        Dim JidoName As String

        ' The child's name is used only to build the confirmation text for whichever tab is
        ' active.
        JidoName = C_CL.L_JD_BASE.FindData(_JidoId).Name
        If TabControl1.SelectedTab Is TabPage1 Then
            If ComShare.MS.clsMsg.ShowMessage(Me, MDO.クリア_OK_CANCEL, "【" & JidoName & "】の身体の記録") = Windows.Forms.DialogResult.No Then
                Return
            End If
            ' Undo/redo history is dropped only after confirmation, so a cancelled clear keeps the
            ' history intact.
            Me.ClearUndoRedo()

            txtHight.Text = String.Empty
            txtWeight.Text = String.Empty

            txtZako.Text = String.Empty

            txtEyeR.Text = String.Empty
            txtEyeL.Text = String.Empty
            txtEyeB.Text = String.Empty
            txtEarR.Text = String.Empty
            txtEarL.Text = String.Empty
            txtEarB.Text = String.Empty
            txtSMemo.Text = String.Empty

        ElseIf TabControl1.SelectedTab Is TabPage2 Then
            ' Same confirmation flow as tab 1, with the message naming the fitness record.
            If ComShare.MS.clsMsg.ShowMessage(Me, MDO.クリア_OK_CANCEL, "【" & JidoName & "】の体力の記録") = Windows.Forms.DialogResult.No Then
                Return
            End If
            Me.ClearUndoRedo()

            txtTai11R.Text = String.Empty
            txtTai12R.Text = String.Empty
            txtTai11L.Text = String.Empty
            txtTai12L.Text = String.Empty
            txtTai2.Text = String.Empty
            txtTai31.Text = String.Empty
            txtTai32.Text = String.Empty
            txtTai41.Text = String.Empty
            txtTai42.Text = String.Empty

            txtTai5.Text = String.Empty
            txtTai6.Text = String.Empty

            txtTai71.Text = String.Empty
            txtTai72.Text = String.Empty

            txtTai81.Text = String.Empty
            txtTai82.Text = String.Empty

            ' Unlike tab 1, clearing the fitness tab also calls SetJD_INFO(False) and reruns
            ' ControlTai, so anything ControlTai derives is recomputed from the emptied boxes.
            SetJD_INFO(False)
            ControlTai()
        End If
    End Sub

    ''' <summary>
    ''' 一括入力ボタン押下処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnAllInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllInput.Click
        ' If ProcExecute returns False the handler stops before hiding the form, so the bulk-input
        ' dialog never opens.
        If Not (ProcExecute()) Then Exit Sub
        Me.Hide()

        Dim SelectedTabIndex As Integer = 0
        ' The tenkey window is closed because this form stays hidden while the modal dialog is
        ' open.
        If Not _ComTenkey Is Nothing Then _ComTenkey.Close()
        ' The dialog receives the same connection objects, the print-condition record under this
        ' form's Name, and the current tab index; the tab index the dialog ends on is read back
        ' afterwards.
        Using frm As New F_Ikkatsu
            frm.C_TCN = Me.C_TCN
            frm.C_CL = Me.C_CL
            'パラメータセット
            frm.TC_PRINT_DEFAULT = _TC_PRINT_DEFAULT
            frm.TC_PRINT_DEFAULT_NAME = Me.Name
            frm.SelectTabIndex = Me.TabControl1.SelectedIndex
            frm.ShowDialog(GetWindow)
            SelectedTabIndex = frm.SelectTabIndex
        End Using
        ' All undo/redo history is cleared because the bulk-input dialog may have changed the data
        ' this form shows.
        Me.AllClearUndoRedo()

        Try
            ' _LoadFlag stays True while the combos and tab are reset and the record is reloaded,
            ' and the Finally block resets it even if ProcSearch throws.
            Me._LoadFlag = True
            Dim CmbTmp As String
            ' The previous class value is kept so that the child list is rebuilt only when
            ' G_ClassId differs; for example, if it is still the same class, SetListJido is
            ' skipped.
            CmbTmp = cmbClass.SelectedValue
            cmbClass.SelectedValue = GL.clsGlobal.G_ClassId                 ' クラス
            cmbGaki.SelectedValue = GL.clsGlobal.G_Gaki                     ' 学期

            If cmbClass.SelectedValue <> CmbTmp Then
                SetListJido()                                               ' 児童一覧再表示
            End If

            ' The tab chosen in the bulk-input dialog is restored before ProcSearch reloads the
            ' record with the 再表示 reason.
            Me.TabControl1.SelectedIndex = SelectedTabIndex

            Call ProcSearch(ComHimaFormB.画面表示理由.再表示)

        Finally
            Me._LoadFlag = False
        End Try

        Me.Show()
    End Sub

#Region "測定基準"
    ''' <summary>
    ''' Opens the measurement-standard dialog and reruns ControlTai only when the dialog returns OK,
    ''' so the fitness controls are refreshed only after a confirmed change.
    ''' </summary>
    Private Sub btnHyokaFnc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHyokaFnc.Click
        '測定基準
        Dim ReturnValue As DialogResult = DialogResult.Cancel

        Using frm As New F_SetKijun
            ReturnValue = frm.ShowDialog(GetWindow())
        End Using

        If ReturnValue = Windows.Forms.DialogResult.OK Then
            ControlTai()
        End If
    End Sub

#End Region


#Region "印刷・Excelボタン押下時処理"
    ''' <summary>
    ''' 印刷ボタン押下処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPrintButton()
        'Where文追加
        Dim ReturnValue As DialogResult = DialogResult.Cancel
        ' F_Where edits the print conditions in _TC_PRINT_DEFAULT, and ProcPrint later reads its
        ' S01, S02 and S04 codes; PrintMode True selects the print variant of the dialog.
        Using frm As New F_Where
            frm.C_CL = Me.C_CL
            'パラメータセット
            frm.TC_PRINT_DEFAULT = _TC_PRINT_DEFAULT
            frm.TC_PRINT_DEFAULT_NAME = Me.Name
            frm.PrintMode = True
            ReturnValue = frm.ShowDialog(GetWindow)
        End Using
        If ReturnValue = System.Windows.Forms.DialogResult.OK Then
            ' On OK, SetJD_BASE, SetJD_INFO(False) and ControlTai run before ProcPrint, so the
            ' output step always follows them; on Cancel nothing is produced.
            SetJD_BASE()
            SetJD_INFO(False)
            ControlTai()
            ProcPrint()
        End If
    End Sub
    ''' <summary>
    ''' Excelボタン押下処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnExcelButton()
        Dim ReturnValue As DialogResult = DialogResult.Cancel
        ' Same flow as OnPrintButton except that PrintMode is False and ProcExcel is called.
        Using frm As New F_Where
            frm.C_CL = Me.C_CL
            'パラメータセット
            frm.TC_PRINT_DEFAULT = _TC_PRINT_DEFAULT
            frm.TC_PRINT_DEFAULT_NAME = Me.Name
            frm.PrintMode = False
            ReturnValue = frm.ShowDialog(GetWindow)
        End Using
        If ReturnValue = System.Windows.Forms.DialogResult.OK Then
            SetJD_BASE()
            SetJD_INFO(False)
            ControlTai()
            ProcExcel()
        End If
    End Sub
#End Region

#Region "Windowsボタン押下時処理"
    ''' <summary>
    ''' Windowsd閉じるボタン押下処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnCloseButton() As Boolean
        ' The window closes only when ProcExecute returns True.
        Return ProcExecute()
    End Function
#End Region

#Region "TABコントロール関係"
    ''' <summary>
    ''' pnlJidoInfo is shared by both tabs, so it is removed from one panel, added to the other and
    ''' placed at (4,4); ComHimaSubPanel1 is shown only while tab 1 is selected.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ControlTab()
        If TabControl1.SelectedTab Is TabPage1 Then
            Panel2.Controls.Remove(pnlJidoInfo)
            Panel1.Controls.Add(pnlJidoInfo)
            pnlJidoInfo.Location = New Point(4, 4)
            ComHimaSubPanel1.Visible = True
        ElseIf TabControl1.SelectedTab Is TabPage2 Then
            Panel1.Controls.Remove(pnlJidoInfo)
            Panel2.Controls.Add(pnlJidoInfo)
            pnlJidoInfo.Location = New Point(4, 4)
            ComHimaSubPanel1.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' カスタムタブコントロール色変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TabControl1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        Dim TabColor As System.Drawing.Color
        ' The Selected bit is masked out of the state flags, so tabs that also carry other state
        ' bits are still classified correctly.
        If (e.State And System.Windows.Forms.DrawItemState.Selected) = System.Windows.Forms.DrawItemState.Selected Then
            TabColor = Color_Tab1
        Else
            TabColor = Color_Tab2
        End If

        Using br As New SolidBrush(TabColor)
            e.Graphics.FillRectangle(br, e.Bounds)
        End Using

        Using sf As New StringFormat
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center
            sf.FormatFlags = StringFormatFlags.FitBlackBox
            ' The text rectangle is the tab bounds moved down 2 pixels with the same height; the
            ' text is centred both ways within it.
            Dim rc As New Rectangle(e.Bounds.Left, e.Bounds.Top + 2, e.Bounds.Width, e.Bounds.Height)
            ' e.Index selects the tab page whose caption is drawn in black.
            e.Graphics.DrawString(TabControl1.TabPages.Item(e.Index).Text, _
                                  e.Font, _
                                  Brushes.Black, _
                                  rc, _
                                  sf)
        End Using
    End Sub
#End Region

#Region "画面初期化関係"
    ''' <summary>
    ''' モジュールデータの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub ModuleInitialize()

        ' The print-condition record is looked up by this form's Name, which is the same key
        ' passed as TC_PRINT_DEFAULT_NAME to F_Ikkatsu and F_Where.
        _TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        Call SetTC_PRINT_DEFAULT()
        Call CreateComboBox()                                               ' コンボボックス作成
        Call SetListJido()                                                  ' 児童一覧作成

        ' Fixed 120x28 tab headers with OwnerDrawFixed make TabControl1_DrawItem responsible for
        ' painting every tab.
        TabControl1.SizeMode = TabSizeMode.Fixed
        TabControl1.ItemSize = New Size(120, 28)
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed

    End Sub


    ''' <summary>
    ''' フォームデータの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)
        ' The sex combo is repopulated on every load, before the record's Sex value is selected in
        ' it.
        Call DBGlobal.G_SY.SetSexCombo(cmbSex)

        '一覧に合わせJIDO_BASEとJIDO_INFOから表示
        Dim ClassJdBase As ComClass.JD_BASE
        Dim ClassJdInfo As ComClass.JD_INFO

        ' JD_BASE is keyed by the child id alone, while JD_INFO is keyed by the current term
        ' G_Gaki together with the child id.
        ClassJdBase = C_CL.L_JD_BASE.FindData(_JidoId)
        ClassJdInfo = C_CL.L_JD_INFO.FindData(GL.clsGlobal.G_Gaki, _JidoId)


        ' The year, month and day parts go through clsUtil.gfncEmptyCnvInt, whereas the
        ' measurement fields below are assigned directly.
        txtSinnen.Text = clsUtil.gfncEmptyCnvInt(ClassJdInfo.Sinnen)
        txtSintuki.Text = clsUtil.gfncEmptyCnvInt(ClassJdInfo.Sintuki)
        txtSinhi.Text = clsUtil.gfncEmptyCnvInt(ClassJdInfo.Sinhi)

        txtTainen.Text = clsUtil.gfncEmptyCnvInt(ClassJdInfo.Tainen)
        txtTaituki.Text = clsUtil.gfncEmptyCnvInt(ClassJdInfo.Taituki)
        txtTaihi.Text = clsUtil.gfncEmptyCnvInt(ClassJdInfo.Taihi)

        ' 性別 
        If String.IsNullOrEmpty(ClassJdBase.Sex) = True Then
            cmbSex.SelectedIndex = -1
        Else
            cmbSex.SelectedValue = ClassJdBase.Sex
        End If

        ' 生年月日
        txtSeinen.Text = clsUtil.gfncEmptyCnvInt(ClassJdBase.Seinen)
        txtSeituki.Text = clsUtil.gfncEmptyCnvInt(ClassJdBase.Seituki)
        txtSeihi.Text = clsUtil.gfncEmptyCnvInt(ClassJdBase.Seihi)

        ' 身長
        txtHight.Text = ClassJdInfo.Hight

        ' 体重
        txtWeight.Text = ClassJdInfo.Weight

        ' 座高
        txtZako.Text = ClassJdInfo.Zako

        ' 眼右           
        txtEyeR.Text = ClassJdInfo.EyeR

        ' 眼左
        txtEyeL.Text = ClassJdInfo.EyeL

        ' 眼両
        txtEyeB.Text = ClassJdInfo.EyeB

        ' 耳右
        txtEarR.Text = ClassJdInfo.EarR

        ' 耳左
        txtEarL.Text = ClassJdInfo.EarL

        ' 耳両
        txtEarB.Text = ClassJdInfo.EarB

        ' 身体メモ
        txtSMemo.Text = ClassJdInfo.SMemo

        ' 体力測定係数 測定結果
        txtTai11R.Text = ClassJdInfo.Tai11R
        txtTai12R.Text = ClassJdInfo.Tai12R
        txtTai11L.Text = ClassJdInfo.Tai11L
        txtTai12L.Text = ClassJdInfo.Tai12L

        txtTai2.Text = ClassJdInfo.Tai2

        txtTai31.Text = ClassJdInfo.Tai31
        txtTai32.Text = ClassJdInfo.Tai32

        txtTai41.Text = ClassJdInfo.Tai41
        txtTai42.Text = ClassJdInfo.Tai42

        txtTai5.Text = ClassJdInfo.Tai5

        txtTai6.Text = ClassJdInfo.Tai6

        txtTai71.Text = ClassJdInfo.Tai71
        txtTai72.Text = ClassJdInfo.Tai72

        txtTai81.Text = ClassJdInfo.Tai81
        txtTai82.Text = ClassJdInfo.Tai82

        ' ControlTab, ControlAge and ControlTai run only after every box is filled, so each of
        ' them sees the loaded values.
        ControlTab()                                                        ' タブ切替制御
        ControlAge()                                                        ' 年齢制御
        ControlTai()                                                        ' 体力制御
        If TabControl1.SelectedTab Is TabPage1 Then
        ElseIf TabControl1.SelectedTab Is TabPage2 Then
        End If

    End Sub

#End Region

#Region "印刷処理"
    ''' <summary>
    ''' 印刷処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcPrint()

        '個別の場合は個人が違んが日付違いが１まとめとして印刷
        '全員の場合は個人はまとめて　日付違いは検索で選択した日の分で１まとめとして印刷

        'Where文の別追加の「1：個別」「2：全員」を読んで分岐をさせる
        '1：個別の時は児童検索（選択児童）
        '2：全員の時は児童名が付かない

        '全員の場合で抽出期間の開始日と終了日が入力された場合は、開始や終了が入力された場合だけ表示する
        '全員の場合で抽出期間指定で開始と終了が入力されていない場合は、今までと同じものがマッチングした項目を全部出す


        Select Case _TC_PRINT_DEFAULT.S01

            ' For S01 "1", S02 picks the report: "1" builds R_JidouBodyTairyoku_Gaki and "2"
            ' builds R_JidouBodyTairyoku_Nenkan; both are fed by GetPrintDataKobetu.
            Case "1"                                            '個別
                Dim frm As GrapeCity.ActiveReports.SectionReport = Nothing
                Select Case _TC_PRINT_DEFAULT.S02           'Where文で指定された項目コード
                    Case "1"
                        frm = New R_JidouBodyTairyoku_Gaki
                    Case "2"
                        frm = New R_JidouBodyTairyoku_Nenkan
                    Case Else
                        '処理なし

                End Select

                Try
                    Using pt As DataTable = Me.GetPrintDataKobetu()
                        ' With zero rows the method exits without opening the viewer; the Finally
                        ' block still disposes the report.
                        If pt.Rows.Count = 0 Then Exit Sub

                        frm.DataSource = pt

                        Using frmV As New ComReport.ComViewer
                            frmV.Title = Me.Title & Me.SubTitle
                            frmV.Report = frm
                            frmV.ShowDialog(GetWindow)
                        End Using
                    End Using
                Finally
                    ' The report is disposed here whether the viewer closed normally or the data
                    ' fetch threw.
                    If frm IsNot Nothing Then
                        frm.Dispose()
                        frm = Nothing
                    End If
                End Try

            Case "2"                                                'Where文で指定された項目コード

                ' For S01 "2", S04 "1" prints two body reports that share one data table as Report
                ' and Report2, and S04 "2" prints the single fitness report.
                Select Case _TC_PRINT_DEFAULT.S04
                    Case "1"
                        Dim frm As New R_JidouBodyShintai1
                        Dim frm2 As New R_JidouBodyShintai2
                        Try
                            Using pt As DataTable = Me.GetPrintDataAllSin()
                                ' Exiting on zero rows still runs the Finally block, which
                                ' disposes both reports.
                                If pt.Rows.Count = 0 Then Exit Sub

                                frm.DataSource = pt
                                frm2.DataSource = pt

                                Using frmV As New ComReport.ComViewer
                                    frmV.Title = Me.Title & Me.SubTitle
                                    frmV.Report = frm
                                    frmV.Report2 = frm2
                                    frmV.ShowDialog(GetWindow)
                                End Using
                            End Using
                        Finally
                            If frm IsNot Nothing Then
                                frm.Dispose()
                                frm = Nothing
                            End If
                            If frm2 IsNot Nothing Then
                                frm2.Dispose()
                                frm2 = Nothing
                            End If
                        End Try
                    Case "2"
                        Dim frm As New R_JidouBodyTairyoku
                        Try
                            Using pt As DataTable = Me.GetPrintDataAllTai()
                                If pt.Rows.Count = 0 Then Exit Sub

                                frm.DataSource = pt

                                Using frmV As New ComReport.ComViewer
                                    frmV.Title = Me.Title & Me.SubTitle
                                    frmV.Report = frm
                                    frmV.ShowDialog(GetWindow)

                                End Using
                            End Using
                        Finally
                            If frm IsNot Nothing Then
                                frm.Dispose()
                                frm = Nothing
                            End If
                        End Try

                    Case Else
                        '処理なし

                End Select
        End Select

    End Sub
#End Region

#Region "エクセル処理"
    ''' <summary>
    ''' エクセル作成処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcExcel()

        '個別の場合は個人が違んが日付違いが１まとめとして印刷
        '全員の場合は個人はまとめて　日付違いは検索で選択した日の分で１まとめとして印刷

        'Where文の別追加の「1：個別」「2：全員」を読んで分岐をさせる
        '1：個別の時は児童検索（選択児童）
        '2：全員の時は児童名が付かない


        Select Case _TC_PRINT_DEFAULT.S01

            ' The Excel branches mirror ProcPrint's S01, S02 and S04 codes and use the same data
            ' getters, but hand the table to a writer instead of a report.
            Case "1"                                            '個別
                Select Case _TC_PRINT_DEFAULT.S02           'Where文で指定された項目コード
                    Case "1"
                        Using pt As DataTable = Me.GetPrintDataKobetu()

                            ' With zero rows nothing is written; in every case the Using block
                            ' disposes the table after the writer returns.
                            If pt.Rows.Count = 0 Then Exit Sub
                            Me.ProcExcelKobetuGaki(pt)
                        End Using

                    Case "2"
                        Using pt As DataTable = Me.GetPrintDataKobetu()
                            If pt.Rows.Count = 0 Then Exit Sub
                            Me.ProcExcelKobetuNenkan(pt)
                        End Using

                    Case Else
                        '処理なし

                End Select

            Case "2"                                                'Where文で指定された項目コード

                ' S04 "1" writes the body sheet from GetPrintDataAllSin, and S04 "2" writes the
                ' fitness sheet from GetPrintDataAllTai.
                Select Case _TC_PRINT_DEFAULT.S04
                    Case "1"
                        Using pt As DataTable = Me.GetPrintDataAllSin()
                            If pt.Rows.Count = 0 Then Exit Sub
                            Me.ProcExcelAllSin(pt)
                        End Using
                    Case "2"
                        Using pt As DataTable = Me.GetPrintDataAllTai()
                            If pt.Rows.Count = 0 Then Exit Sub
                            Me.ProcExcelAllTai(pt)
                        End Using
                    Case Else
                        '処理なし

                End Select

        End Select

    End Sub

#End Region

End Class
