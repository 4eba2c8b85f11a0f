' Holds the column indexes, colours and Excel template names that the rest of the class uses to
' lay out the diagnosis display, and wires the form's controls and dialogs to a redisplay through
' ProcSearch(FORMSHOW, ...). The handlers share _LoadFlag as a guard. Code that sets controls
' itself raises the flag first, so the resulting change events return early, then clears it and
' calls ProcSearch once. The two diagnosis buttons hide this form while a modal dialog runs, then
' restore the subject, term and list selections from shared state before showing the form again.
' The print, Excel and close overrides simply delegate to ProcPrint, ProcExcel and ProcExecute.
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL.clsGlobal

Partial Public Class F_SINDAN
    Inherits ComControl.ComHimaFormC

#Region "観点画面"
#End Region

#Region "共通変数定義"

    '------------------------------------------------------------
    '  帳票設定
    '------------------------------------------------------------

    Private COL_TANGEN As Integer = 0                               '単元No
    ''' <summary>
    ''' Column indexes run 0 to 6 in screen order, so changing one means renumbering the ones after
    ''' it.
    ''' </summary>
    Private COL_KANTEN As Integer = 1                               '観点／項目
    Private COL_HYOKA As Integer = 2                                '評価
    Private COL_TOTATSU As Integer = 3                              '各観点達成率(各単元別)
    Private COL_AVERAGE As Integer = 4                              '平均
    Private COL_GRAPH As Integer = 5                                'グラフ
    Private COL_GAKUSYU As Integer = 6                              '各観点達成率(学年)

    Private FIXED_ROWS As Integer = 2                               '固定行数

    Private TEXT_KESSEKI As String = "欠"                           '文字：欠席

    ''' <summary>
    ''' The header background and the three graph colours are fixed for every subject.
    ''' </summary>
    Private CLR_HED As Color = Color.Lavender                       'スプレッド見出し色
    Private CLR_A As Color = Color.Red                              'グラフの色
    Private CLR_B As Color = Color.Green                            'グラフの色
    Private CLR_C As Color = Color.Black                            'グラフの色

    '------------------------------------------------------------
    '  エクセル
    '------------------------------------------------------------
    ''' <summary>テンプレートファイル</summary>
    Private EXL_TMP_FILE1 As String = "成績診断シート【観点別+単元別】_Seiseki.xlsx"
    ''' <summary>
    ''' There are eight templates: two score sheets, three graph variants (A, B, C), and the same
    ''' three graph variants again for the full year.
    ''' </summary>
    Private EXL_TMP_FILE2 As String = "成績診断シート【観点別+単元別】_SeisekiKan.xlsx"
    Private EXL_TMP_FILE3 As String = "成績診断シート【観点別+単元別】_Graph_A.xlsx"
    Private EXL_TMP_FILE4 As String = "成績診断シート【観点別+単元別】_Graph_B.xlsx"
    Private EXL_TMP_FILE5 As String = "成績診断シート【観点別+単元別】_Graph_C.xlsx"
    Private EXL_TMP_FILE6 As String = "成績診断シート【観点別+単元別】年間_Graph_A.xlsx"
    Private EXL_TMP_FILE7 As String = "成績診断シート【観点別+単元別】年間_Graph_B.xlsx"
    Private EXL_TMP_FILE8 As String = "成績診断シート【観点別+単元別】年間_Graph_C.xlsx"
    ''' <summary>
    ''' This is a composite format string, so formatting it with a name such as Class1 gives the
    ''' file name Class1.xlsx.
    ''' </summary>
    Private EXL_SAVE_FILE As String = "{0}.xlsx"

    Private EU_Col_Graph As Integer = 15

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "オーバーライド処理"
    ''' <summary>
    ''' クラスデータの再取得を行った後に発生します。
    ''' </summary>
    Protected Overrides Sub OnPostClassDataReload()
        ' 自動抽出リストを再設定
        lstJido.SetListJido(C_CL.L_JD_BASE)
    End Sub

    ''' <summary>
    ''' 開始年度、教科コードが変更された後に発生します。
    ''' </summary>
    Protected Overrides Sub OnPostSubjectChanged()
        ' 教科が「国語」以外の場合は、教科書観点を非表示に。
        If G_SubjectCd.ToString = InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語) Then
        ElseIf G_SubjectCd.ToString = InputCharTypeExtend.ToID(CS.clsCst.教科コード.外国語) Then
        Else
            ' For any subject other than Japanese or foreign language, a checked rdbKanten2 is
            ' moved to rdbKanten1 under _LoadFlag. This keeps the radio handler from running a
            ' search before the button is hidden.
            If rdbKanten2.Checked = True Then
                ' すでに選択されている場合は、観点選択(学習指導要領)をオンに
                _LoadFlag = True
                rdbKanten1.Checked = True
                _LoadFlag = False
            End If
            rdbKanten2.Visible = False
        End If
        ' The base handler runs only after the radio buttons have been adjusted.
        MyBase.OnPostSubjectChanged()
    End Sub

    ''' <summary>
    ''' 単元選択ダイアログ起動時
    ''' </summary>
    Protected Overrides Sub OnSentakuTangen()
        ' On OK the term is reset to 0 and the search runs with True; on cancel the term combo is
        ' set back to the G_Gaki value that was current before the dialog.
        Using obj As New ComDialog.ComSentakuTangen
            obj.C_TCN = Me.C_TCN
            obj.国語固定 = False
            If obj.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
                '学期をさっきと同じに戻す
                cmbGaki.SelectedValue = G_Gaki
            Else
                '学習指導要領の学期を０に
                G_Gaki = 0
                ProcSearch(FORMSHOW, True)
            End If
        End Using
    End Sub
#End Region

#Region "コントロールイベント"
    ''' <summary>平均タイプが変わったら</summary>
    Private Sub cmbAvgType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAvgType.CustomSelectedIndexChanged
        ' Returns early while the form itself is setting controls, so a programmatic change does
        ' not start a search.
        If _LoadFlag = True Then
            Exit Sub
        End If
        '再表
        ProcSearch(FORMSHOW, False)
    End Sub

    ''' <summary>観点選択が変わったら</summary>
    Private Sub rdbKanten_CheckedChanged(sender As Object, e As EventArgs) Handles rdbKanten1.CheckedChanged, rdbKanten2.CheckedChanged, rdbKanten3.CheckedChanged
        Dim rdb As ComControl.ComRadioButton = sender

        ' CheckedChanged fires both for the button being cleared and the one being set, so only
        ' the newly checked button searches, giving one search per switch.
        If rdb.Checked = False Then
            Exit Sub
        End If

        If _LoadFlag = True Then
            Exit Sub
        End If

        '再表
        ProcSearch(FORMSHOW, False)
    End Sub

    Private Sub chkDisp1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDisp2.CheckedChanged
        ' The average-type combo follows chkDisp2 before the _LoadFlag check, so its enabled state
        ' stays in step even during programmatic loads.
        If sender Is chkDisp2 Then
            cmbAvgType.Enabled = chkDisp2.Checked
        End If
        If _LoadFlag = True Then
            Exit Sub
        End If
        '再表
        ProcSearch(FORMSHOW, False)
    End Sub

    ''' <summary>言語選択時</summary>
    Private Sub chkGengo_CheckedChanged(sender As System.Object, e As System.EventArgs)
        If _LoadFlag = True Then
            Exit Sub
        End If
        '再表
        ProcSearch(FORMSHOW, False)
    End Sub

    ''' <summary>観点表示変更時</summary>
    Private Sub chkKanitai_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkKanitai.CheckedChanged
        If _LoadFlag = True Then
            Exit Sub
        End If
        '再表示
        ProcSearch(FORMSHOW, False)
    End Sub

    Private Sub lstJido_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstJido.SelectedIndexChanged
        If _LoadFlag = True Then
            Exit Sub
        End If
        '再表
        ProcSearch(FORMSHOW, False)
    End Sub

    ''' <summary>単元診断ボタンクリック時</summary>
    Private Sub btnSindanTangen_Click(sender As Object, e As System.EventArgs) Handles btnSindanTangen.Click

        Using dlg As New ComDialog.ComSindanTangen
            '全学年かを記憶
            Dim zengakunen As Boolean = False
            ' The all-year state (G_Gaki = 0) is captured before the dialog and reapplied after
            ' ChangeSubject, so that selection is put back after the dialog.
            If G_Gaki = 0 Then
                zengakunen = True
            End If

            ' The form stays hidden for the whole modal dialog and is shown again only after the
            ' redisplay has finished.
            Me.Visible = False
            dlg.C_TCN = Me.C_TCN
            dlg.C_CL = Me.C_CL
            ' The selected student goes into the dialog and is read back afterwards, so the
            ' student last viewed there becomes the list selection here.
            dlg.JidoId = lstJido.SelectedValue
            dlg.SubMenuNo = Me.MenuNo
            dlg.ShowDialog()

            ' Every control assignment up to the flag reset runs with _LoadFlag raised, so none of
            ' them triggers ProcSearch; the single redisplay comes after.
            _LoadFlag = True
            If zengakunen Then
                G_Gaki = 0
            End If
            Call ChangeSubject()
            Me.cmbClass.SelectedValue = G_ClassId
            cmbGaki.SelectedValue = G_Gaki
            lstJido.SetListJido(C_CL.L_JD_BASE)
            lstJido.SelectedValue = dlg.JidoId
            _LoadFlag = False
            '再表示
            ProcSearch(FORMSHOW, False)

            Me.Visible = True
            lstJido.Focus()
        End Using


    End Sub

    Private Sub btnSindanKanten_Click(sender As Object, e As EventArgs) Handles btnSindanKanten.Click
        Using dlg As New ComDialog.ComSindanKanten
            Me.Visible = False
            dlg.C_TCN = Me.C_TCN
            dlg.C_CL = Me.C_CL

            dlg.Text = Me.Text
            dlg.ShowDialog()

            _LoadFlag = True
            Call ChangeSubject()
            ' A term value of 9 is changed to 1 before it is assigned to the term combo.
            If G_Gaki = 9 Then
                G_Gaki = 1
            End If
            cmbGaki.SelectedValue = G_Gaki
            _LoadFlag = False
            '再表示
            ProcSearch(FORMSHOW, False)
            Me.Visible = True
            lstJido.Focus()
        End Using

    End Sub

#End Region

#Region "印刷処理"
    ''' <summary>
    ''' 右クリック印刷処理
    ''' </summary>
    Protected Overrides Sub OnPrintButton()
        ProcPrint()
    End Sub

    ''' <summary>
    ''' 右クリックエクセル出力処理
    ''' </summary>
    Protected Overrides Sub OnExcelButton()
        ProcExcel()
    End Sub
#End Region

#Region "終了処理"
    ''' <summary>
    ''' 終了時
    ''' </summary>
    Protected Overrides Function OnCloseButton() As Boolean
        ' Whatever Boolean ProcExecute returns is handed straight back to the base close logic.
        Return ProcExecute()
    End Function
#End Region
End Class
