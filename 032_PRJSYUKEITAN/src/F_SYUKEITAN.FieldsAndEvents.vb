' Holds the constants and event handlers for a test-score summary grid form built on ComHimaFormC.
' Control handlers check _LoadFlag first, so changes made by code do not trigger a search. Each
' handler calls ProcSearch with a 画面表示理由 value: データリセット when the data must be reloaded, and 印刷用再表示
' or ボタン関連 when only the display changes. When the subject or G_Gaki changes, the unit combo and
' the student sort list are rebuilt before SortJido runs. The print and Excel buttons return early
' while the grid has no data columns or no students.
Imports FarPoint.Win.Spread
Imports ComControl.ComHimaFormB
Imports ComControl.ComHimaFormB.画面表示理由
Imports ComControl.ComHimaPopupForm.Actions
Imports ComDB.EntityAndDAO
Imports ComTeacher
Imports ComTangen
Imports TaldeLix.DAO
Imports TaldeLix.Entity

Partial Public Class F_SYUKEITAN
    Inherits ComControl.ComHimaFormC

#Region "変数・定数"

    ''' <summary>
    ''' One ComExcel instance is created with the form and shared by the Excel output code.
    ''' </summary>
    Private XlsCreator1 As New ComControl.ComExcel

    Private ReadOnly NAME_TANGEN_NAME As String = "   単元名"
    Private ReadOnly NAME_TANGEN_HAITEN As String = "   単元別配点"
    Private ReadOnly NAME_KANTEN_NAME As String = "   観点"
    Private ReadOnly NAME_HAITEN As String = "   配点"
    Private ReadOnly NAME_NATIONAL_AVE As String = "   全国平均"
    Private ReadOnly NAME_CLASS_AVE As String = "   学級平均"
    Private ReadOnly NAME_GAKUNEN_AVE As String = "   学年平均"
    Private ReadOnly NAME_SOKEI As String = "総計"
    Private ReadOnly NAME_AKIJUN As String = "Ａの基準点"
    Private ReadOnly NAME_BKIJUN As String = "Ｂの基準点"
    Private ReadOnly NAME_TOTATURITU As String = "到達率"
    Private ReadOnly NAME_SOGOHYOKA As String = "総合評価"
    Private ReadOnly NAME_TANGEN_GOKEI As String = "単元合計"
    Private ReadOnly NAME_TANGEN_HYOKA As String = "単元評価"
    Private ReadOnly NAME_ALL_DISPLAY As String = "全て表示"
    Private ReadOnly NAME_TANGEN_ONLY As String = "入力した単元のみ表示"
    Private ReadOnly TEXT_KESSEKI As String = "欠"

    Private ReadOnly COLS_JIDO As Integer = 2
    Private ReadOnly COLS_GAKI As Integer = 5
    Private ReadOnly COLS_FIX_KANTEN As Integer = 3
    Private ReadOnly H_Kanten As Integer = 114
    Private ReadOnly H_Others As Integer = 18
    Private ReadOnly W_MeiboNo As Integer = 24
    Private ReadOnly W_JidoNm As Integer = 106
    Private ReadOnly W_Kanten As Integer = 30

    Private ReadOnly CLR_SUM As System.Drawing.Color = Color.Blue

    Private ReadOnly EXL_TMP_FILE As String = "テスト得点集計表【単元別】.xlsx"
    ''' <summary>
    ''' Both save-name patterns hold {0} and {1} placeholders, so each needs two values formatted
    ''' into it before it is used as a file name.
    ''' </summary>
    Private ReadOnly EXL_SAVE_FILE1 As String = "テスト得点集計表【単元別・{0}】（{1}）.xlsx"
    Private ReadOnly EXL_SAVE_FILE2 As String = "テスト得点集計表【単元別・選択・{0}】（{1}）.xlsx"

    Private ReadOnly EU_Title As String = "テスト得点集計表・単元別"
    Private ReadOnly EU_Title2 As String = "テスト得点集計表・単元別・選択"
    Private ReadOnly EU_Row_Title As Integer = 1
    Private ReadOnly EU_Col_Title As Integer = 1
    Private ReadOnly EU_Col_Subject As Integer = 6
    Private ReadOnly EU_Col_Class As Integer = 12
    Private ReadOnly EU_Col_Gaki As Integer = 20
    Private ReadOnly EU_Col_Sort As Integer = 27
    Private ReadOnly EU_Col_Data As Integer = 3
    Private ReadOnly EU_Col_Date_Min As Integer = 34
    Private ReadOnly EU_Color_Red As Integer = 3
    Private ReadOnly EU_Color_Green As Integer = 50

#End Region

#Region "初期処理"

    Public Sub New()

        InitializeComponent()

    End Sub

    Protected Overrides Sub OnPostSubjectChanged()

        ' The group controls are enabled only when G_SubjectCd, as a string, matches one of these
        ' five subject IDs. Any other subject hides and disables btnGroup and chkGroup.
        If ComShare.GL.clsGlobal.G_SubjectCd.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語) _
        AndAlso ComShare.GL.clsGlobal.G_SubjectCd.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会) _
        AndAlso ComShare.GL.clsGlobal.G_SubjectCd.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数) _
        AndAlso ComShare.GL.clsGlobal.G_SubjectCd.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科) _
        AndAlso ComShare.GL.clsGlobal.G_SubjectCd.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.オール5複数教科用) Then
            btnGroup.Visible = False
            chkGroup.Enabled = False
            btnGroup.Enabled = False
        Else
            btnGroup.Visible = True
            chkGroup.Enabled = True
            btnGroup.Enabled = True
        End If

        CreateJidoSortList()

        ' _LoadFlag stays raised while the unit combo is refilled and reset. This keeps
        ' cmbTangen_SelectedIndexChanged from searching part-way through, and SortJido runs once
        ' after the flag is cleared.
        _LoadFlag = True

        TangenComboSet()
        ' This assumes TangenComboSet leaves at least one item, because setting index 0 on an
        ' empty combo throws.
        cmbTangen.SelectedIndex = 0

        _LoadFlag = False

        ' SortJido must follow CreateJidoSortList, because it orders the list that was just
        ' rebuilt.
        SortJido()

    End Sub

    ''' <summary>
    ''' A class reload only rebuilds and re-sorts the students. The unit combo and the
    ''' subject-dependent controls are left unchanged.
    ''' </summary>
    Protected Overrides Sub OnPostClassDataReload()

        CreateJidoSortList()
        SortJido()

    End Sub

    Protected Overrides Sub OnPostGakiChanged()

        ' Unlike the subject path, this resets the unit combo before rebuilding the student list.
        _LoadFlag = True

        TangenComboSet()
        cmbTangen.SelectedIndex = 0

        _LoadFlag = False

        CreateJidoSortList()
        SortJido()

    End Sub

#End Region

#Region "表示条件コントロールイベント"


    Private Sub cmb関意態_SelectedIndexChanged(sender As Object, e As EventArgs)

        If _LoadFlag Then Return
        ' A change here alters which data is loaded, so it asks for a full データリセット instead of a
        ' redisplay.
        Call ProcSearch(画面表示理由.データリセット)

    End Sub

    Private Sub cmbTangen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTangen.CustomSelectedIndexChanged

        If _LoadFlag Then Return

        ' Checking rdbSort2 with the flag raised keeps rdbSort2_CheckedChanged from running its
        ' own search. Sorting and one redisplay then follow here.
        _LoadFlag = True
        rdbSort2.Checked = True
        _LoadFlag = False

        SortJido()

        Call ProcSearch(画面表示理由.印刷用再表示)

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button gains its check and when it loses it, so one click
    ''' between rdbDisp1 and rdbDisp2 can reach ProcSearch from both handlers.
    ''' </summary>
    Private Sub rdbDisp1_CheckedChanged(sender As Object, e As EventArgs) Handles rdbDisp1.CheckedChanged

        If _LoadFlag Then Return

        Call ProcSearch(画面表示理由.印刷用再表示)

    End Sub

    Private Sub rdbDisp2_CheckedChanged(sender As Object, e As EventArgs) Handles rdbDisp2.CheckedChanged

        If _LoadFlag Then Return

        Call ProcSearch(画面表示理由.印刷用再表示)

    End Sub

    Private Sub rdbSort1_CheckedChanged(sender As Object, e As EventArgs) Handles rdbSort1.CheckedChanged

        If _LoadFlag Then Return

        ' The students are re-sorted before the redisplay so the grid rows follow the new order.
        SortJido()

        Call ProcSearch(画面表示理由.印刷用再表示)

    End Sub

    Private Sub rdbSort2_CheckedChanged(sender As Object, e As EventArgs) Handles rdbSort2.CheckedChanged

        If _LoadFlag Then Return

        SortJido()

        Call ProcSearch(画面表示理由.印刷用再表示)

    End Sub

    ''' <summary>
    ''' This fires whenever rdbKanten1 gains or loses its check, so one handler covers changes in
    ''' both directions.
    ''' </summary>
    Private Sub rdbKanten1_CheckedChanged(sender As Object, e As EventArgs) Handles rdbKanten1.CheckedChanged

        If _LoadFlag Then Return

        Call ProcSearch(画面表示理由.ボタン関連)

    End Sub

    Private Sub rdbTaido1_CheckedChanged(sender As Object, e As EventArgs) Handles rdbTaido1.CheckedChanged

        If _LoadFlag Then Return

        Call ProcSearch(画面表示理由.ボタン関連)

    End Sub

    Private Sub chk関意態_CheckedChanged(sender As Object, e As EventArgs) Handles chk関意態.CheckedChanged

        ' The rdbTaido buttons are enabled or disabled before the _LoadFlag check. They stay in
        ' step with chk関意態 even when code changes the box.
        If chk関意態.Checked Then
            rdbTaido1.Enabled = True
            rdbTaido2.Enabled = True
        Else
            rdbTaido1.Enabled = False
            rdbTaido2.Enabled = False
        End If

        If _LoadFlag Then Return

        Call ProcSearch(画面表示理由.データリセット)

    End Sub

    Private Sub chkGroup_CheckedChanged(sender As Object, e As EventArgs) Handles chkGroup.CheckedChanged

        If _LoadFlag Then Return

        ' SetControls runs first so the grouping setting applies before the student list is
        ' rebuilt and the data reloaded.
        SetControls()

        CreateJidoSortList()
        SortJido()

        Call ProcSearch(画面表示理由.データリセット)

    End Sub

    Private Sub chkNationalAve_CheckedChanged(sender As Object, e As EventArgs) Handles chkNationalAve.CheckedChanged

        If _LoadFlag Then Return

        Call ProcSearch(画面表示理由.印刷用再表示)

    End Sub

    Private Sub chkGakunenAve_CheckedChanged(sender As Object, e As EventArgs) Handles chkGakunenAve.CheckedChanged

        If _LoadFlag Then Return

        Call ProcSearch(画面表示理由.印刷用再表示)

    End Sub

    Private Sub btnGroup_Click(sender As Object, e As EventArgs) Handles btnGroup.Click

        Me.Hide()

        Using F As New F_SETTEIFUKU

            ' G_Gaki and G_SubjectCd are captured before the dialog so they can be compared after
            ' it closes.
            Dim iGaki As Integer = ComShare.GL.clsGlobal.G_Gaki
            Dim iSubject As Integer = ComShare.GL.clsGlobal.G_SubjectCd

            F.C_TCN = Me.C_TCN
            F.Text = Me.Text
            F.ShowDialog()

            Me.ChangeSubject()

            Me.cmbGaki.SelectedValue = ComShare.GL.clsGlobal.G_Gaki

            CreateJidoSortList()
            SortJido()

            Me.Show()

            ' A full reload happens when grouping is on or the dialog changed G_Gaki or the
            ' subject. For example, G_Gaki 1 before and 2 after gives データリセット. Otherwise the grid
            ' is only redisplayed.
            If chkGroup.Checked = True OrElse iGaki <> ComShare.GL.clsGlobal.G_Gaki OrElse iSubject <> ComShare.GL.clsGlobal.G_SubjectCd Then
                Call ProcSearch(画面表示理由.データリセット)
            Else
                Call ProcSearch(画面表示理由.印刷用再表示)
            End If

        End Using

    End Sub

    Private Sub btnHyoka_Click(sender As Object, e As EventArgs) Handles btnHyoka.Click

        Using F As New ComDialog.ComSetteiritsu
            Me.Hide()
            F.IsSubDialog = True
            F.C_TCN = Me.C_TCN
            F.C_CL = Me.C_CL
            F.KidoMode = ComDialog.ComSetteiritsu.起動モード.評価設定値
            ' On Cancel the form is simply shown again. On any other result, the subject state is
            ' rebuilt through OnPostSubjectChanged and the data is reloaded before the form
            ' reappears.
            If F.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Me.Show()
            Else
                Me.ChangeSubject()
                Me.OnPostSubjectChanged()
                Call ProcSearch(画面表示理由.データリセット)
                Me.Show()
            End If
        End Using

    End Sub

#End Region

#Region "FORM制御イベント"

    Protected Overrides Sub OnPrintButton()

        ' A sheet with only COLS_JIDO (2) columns has no score columns, and an empty L_SORT has no
        ' students. In either case printing is skipped.
        If FpSpread1_Sheet1.ColumnCount = COLS_JIDO Then Exit Sub
        If L_SORT.Count = 0 Then Exit Sub

        Call Me.ProcPrint()

    End Sub

    Protected Overrides Sub OnExcelButton()

        ' The Excel export uses the same two guards as printing.
        If FpSpread1_Sheet1.ColumnCount = COLS_JIDO Then Exit Sub
        If L_SORT.Count = 0 Then Exit Sub

        Call Me.ProcExcel()

    End Sub

    Protected Overrides Function OnCloseButton() As Boolean

        ' The Boolean from ProcExecute is passed back unchanged as this close handler's result.
        Return Me.ProcExecute

    End Function

#End Region

End Class
