Imports ComClass
Imports ComDB
Imports ComShare

Partial Class F_Ikkatsu
    Inherits ComControl.ComHimaFormC

#Region "列挙体"
    ''' <summary>
    ''' 起動モード（通知表から開いたときは読書の列も入力する）
    ''' </summary>
    Public Enum 起動モード As Integer
        児童情報
        通知表
    End Enum
#End Region

#Region "画面初期化関係"

    ''' <summary>
    ''' モジュールデータの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub ModuleInitialize()

        ' 読書は通知表から開いたときだけ
        FpSpread1_Sheet1.Columns(COL_Dokusho).Visible = (_ExecMode = 起動モード.通知表)

        ' The tabs get a fixed size and owner drawing, so TabControl1_DrawItem paints every tab
        ' header. Without OwnerDrawFixed the DrawItem handler would not be raised and the custom
        ' colours would not appear.
        TabControl1.SizeMode = TabSizeMode.Fixed
        TabControl1.ItemSize = New Size(120, 28)
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
        ' Setting SelectedIndex here may raise SelectedIndexChanged. ControlTab is still called
        ' explicitly below, so the panels match the tab either way.
        TabControl1.SelectedIndex = SelectTabIndex

        ' カーソルの方向は前回の設定から
        If TC_PRINT_DEFAULT IsNot Nothing AndAlso TC_PRINT_DEFAULT.S11 = "2" Then
            ' S11 holds the saved cursor direction, where "2" means downward. Anything else, or no
            ' saved record at all, starts with the right-moving option.
            rdbCursor2.Checked = True
        Else
            rdbCursor1.Checked = True
        End If
        ' Copies the chosen direction to both spreads, then shows the controls that belong to the
        ' tab selected above.
        ControlCursor()
        ControlTab()

    End Sub

    ''' <summary>
    ''' フォームデータの初期化：クラスの児童を１行ずつ表示する
    ''' </summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)

        ' Each sheet gets one data row per child after the heading rows. For example, if
        ' ROW_Title3 were 2 and the class had 30 children, each sheet would get 33 rows with
        ' children at rows 3 to 32. Both sheets share this layout, so a row index means the same
        ' child on both tabs.
        Dim lstJido As List(Of JD_BASE) = C_CL.L_JD_BASE.LIST
        FpSpread1_Sheet1.RowCount = ROW_Title3 + 1 + lstJido.Count
        FpSpread2_Sheet1.RowCount = ROW_Title3 + 1 + lstJido.Count

        ' The date boxes are cleared first so the loop can fill them from the first child that has
        ' a date. A leftover value would block that.
        txtSinnen.Text = String.Empty
        txtSintuki.Text = String.Empty
        txtSinhi.Text = String.Empty
        txtTainen.Text = String.Empty
        txtTaituki.Text = String.Empty
        txtTaihi.Text = String.Empty

        For i As Integer = 0 To lstJido.Count - 1
            Dim jd As JD_BASE = lstJido(i)
            Dim jdi As JD_INFO = C_CL.L_JD_INFO.FindData(GL.clsGlobal.G_Gaki, jd.JidoId)
            Dim row As Integer = ROW_Title3 + 1 + i

            '身体情報
            FpSpread1_Sheet1.Cells(row, COL_MeiboNo).Value = jd.MeiboNo
            ' The child id is kept in the Tag of the number cell. Every write-back and calculation
            ' method finds records through this Tag, not through the displayed number.
            FpSpread1_Sheet1.Cells(row, COL_MeiboNo).Tag = jd.JidoId
            FpSpread1_Sheet1.Cells(row, COL_JidoNm).Value = jd.Name
            FpSpread1_Sheet1.Cells(row, COL_Seinen).Value = clsUtil.gfncEmptyCnvInt(jd.Seinen)
            FpSpread1_Sheet1.Cells(row, COL_Seituki).Value = clsUtil.gfncEmptyCnvInt(jd.Seituki)
            FpSpread1_Sheet1.Cells(row, COL_Seihi).Value = clsUtil.gfncEmptyCnvInt(jd.Seihi)
            ' The reading count is filled only in report-card mode. This matches the column's
            ' visibility set in ModuleInitialize and the save done by SetJD_AYUMI_JIDO.
            If _ExecMode = 起動モード.通知表 Then
                FpSpread1_Sheet1.Cells(row, COL_Dokusho).Value = clsUtil.gfncEmptyCnvInt(C_CL.L_JD_AYUMI_JIDO.FindData(jd.JidoId, GL.clsGlobal.G_Gaki).Dokusho)
            End If
            FpSpread1_Sheet1.Cells(row, COL_Hight).Value = jdi.Hight
            FpSpread1_Sheet1.Cells(row, COL_Weight).Value = jdi.Weight
            FpSpread1_Sheet1.Cells(row, COL_Zako).Value = jdi.Zako
            FpSpread1_Sheet1.Cells(row, COL_EyeR).Value = jdi.EyeR
            FpSpread1_Sheet1.Cells(row, COL_EyeL).Value = jdi.EyeL
            FpSpread1_Sheet1.Cells(row, COL_EyeB).Value = jdi.EyeB
            FpSpread1_Sheet1.Cells(row, COL_EarR).Value = jdi.EarR
            FpSpread1_Sheet1.Cells(row, COL_EarL).Value = jdi.EarL
            FpSpread1_Sheet1.Cells(row, COL_EarB).Value = jdi.EarB
            FpSpread1_Sheet1.Cells(row, COL_SMemo).Value = jdi.SMemo

            '体力情報
            FpSpread2_Sheet1.Cells(row, COL_MeiboNo).Value = jd.MeiboNo
            FpSpread2_Sheet1.Cells(row, COL_MeiboNo).Tag = jd.JidoId
            FpSpread2_Sheet1.Cells(row, COL_JidoNm).Value = jd.Name
            FpSpread2_Sheet1.Cells(row, COL_Tai11R).Value = jdi.Tai11R
            FpSpread2_Sheet1.Cells(row, COL_Tai12R).Value = jdi.Tai12R
            FpSpread2_Sheet1.Cells(row, COL_Tai11L).Value = jdi.Tai11L
            FpSpread2_Sheet1.Cells(row, COL_Tai12L).Value = jdi.Tai12L
            FpSpread2_Sheet1.Cells(row, COL_Tai2).Value = jdi.Tai2
            FpSpread2_Sheet1.Cells(row, COL_Tai31).Value = jdi.Tai31
            FpSpread2_Sheet1.Cells(row, COL_Tai32).Value = jdi.Tai32
            FpSpread2_Sheet1.Cells(row, COL_Tai41).Value = jdi.Tai41
            FpSpread2_Sheet1.Cells(row, COL_Tai42).Value = jdi.Tai42
            FpSpread2_Sheet1.Cells(row, COL_Tai5).Value = jdi.Tai5
            FpSpread2_Sheet1.Cells(row, COL_Tai6).Value = jdi.Tai6
            FpSpread2_Sheet1.Cells(row, COL_Tai71).Value = jdi.Tai71
            FpSpread2_Sheet1.Cells(row, COL_Tai72).Value = jdi.Tai72
            FpSpread2_Sheet1.Cells(row, COL_Tai81).Value = jdi.Tai81
            FpSpread2_Sheet1.Cells(row, COL_Tai82).Value = jdi.Tai82

            ' 平均・得点合計・総合評価は計算結果を表示するだけ
            FpSpread2_Sheet1.Cells(row, COL_Tai1).Locked = True
            FpSpread2_Sheet1.Cells(row, COL_TaiVal).Locked = True
            FpSpread2_Sheet1.Cells(row, COL_Taisou).Locked = True

            ' 転出児童は色を変える
            If jd.TenFlg = 1 Then
                FpSpread1_Sheet1.Rows(row).BackColor = CLR_TenFlg
                FpSpread2_Sheet1.Rows(row).BackColor = CLR_TenFlg
            ElseIf i Mod 2 = 1 Then
                FpSpread1_Sheet1.Rows(row).BackColor = CLR_AlternatingRows
                FpSpread2_Sheet1.Rows(row).BackColor = CLR_AlternatingRows
            End If

            '測定日（最初に入っている児童の日付）
            If String.IsNullOrEmpty(txtSinnen.Text) AndAlso jdi.Sinnen > 0 Then
                txtSinnen.Text = jdi.Sinnen.ToString
                txtSintuki.Text = clsUtil.gfncEmptyCnvInt(jdi.Sintuki)
                txtSinhi.Text = clsUtil.gfncEmptyCnvInt(jdi.Sinhi)
            End If
            If String.IsNullOrEmpty(txtTainen.Text) AndAlso jdi.Tainen > 0 Then
                txtTainen.Text = jdi.Tainen.ToString
                txtTaituki.Text = clsUtil.gfncEmptyCnvInt(jdi.Taituki)
                txtTaihi.Text = clsUtil.gfncEmptyCnvInt(jdi.Taihi)
            End If
        Next

        ' -1 recalculates every child and refreshes the computed cells on all rows.
        ControlTai(-1)

    End Sub

#End Region

#Region "GET/SET"

    ''' <summary>
    ''' 全児童の入力を保存する
    ''' </summary>
    Private Function ProcExecute() As Boolean

        ' The screen values are copied into the in-memory records before the connection opens.
        ' These edits happen outside the transaction below.
        Call SetJD_BASE()
        ' False with -1 writes both the body and fitness fields for every row.
        Call SetJD_INFO(False, -1)
        If _ExecMode = 起動モード.通知表 Then
            Call SetJD_AYUMI_JIDO()
        End If
        Call SetTC_PRINT_DEFAULT()

        Try
            ' All updates commit together, and any failure rolls back and rethrows. ProcExecute
            ' therefore either returns True after the commit or throws. It has no path that
            ' returns False.
            Call DBGlobal.G_DB.Connect()
            Try
                Call DBGlobal.G_DB.BeginTransaction()

                '体力測定用差分マスタの更新
                DBGlobal.G_SY.L_SY_TAIRYOKU2.updateM_TAIRYOKU2()

                '児童・児童情報の更新
                C_CL.L_JD_BASE.updateD_JIDO(DBGlobal.G_TC.D_TC_INFO)
                C_CL.L_JD_INFO.updateD_JIDO_INFO()

                '読書（通知表）
                If _ExecMode = 起動モード.通知表 Then
                    C_CL.L_JD_AYUMI_JIDO.updateD_AYUMI_JIDO()
                End If

                'PRINT_DEFAULT の更新
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                Call DBGlobal.G_DB.Commit()
                Return True
            Catch ex As Exception
                Call DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            ' Runs even when the exception is rethrown, so the connection is always released.
            Call DBGlobal.G_DB.DisConnect(True)
        End Try

    End Function

    ''' <summary>
    ''' 生年月日を児童基本に書き戻す
    ''' </summary>
    Private Sub SetJD_BASE()

        ' Rows are matched to records through the child id stored in the Tag by ProcSearch.
        For row As Integer = ROW_Title3 + 1 To FpSpread1_Sheet1.RowCount - 1
            Dim jd As JD_BASE = C_CL.L_JD_BASE.FindData(CStr(FpSpread1_Sheet1.Cells(row, COL_MeiboNo).Tag))
            jd.Seinen = clsUtil.gfncNullDefInt(FpSpread1_Sheet1.Cells(row, COL_Seinen).Text)
            jd.Seituki = clsUtil.gfncNullDefInt(FpSpread1_Sheet1.Cells(row, COL_Seituki).Text)
            jd.Seihi = clsUtil.gfncNullDefInt(FpSpread1_Sheet1.Cells(row, COL_Seihi).Text)
            C_CL.L_JD_BASE.SetData(jd)
        Next

    End Sub

    ''' <summary>
    ''' 身体・体力の記録を児童情報（表示中の学期）に書き戻す
    ''' </summary>
    ''' <param name="prmTairyoku">True:体力の記録のみ</param>
    ''' <param name="prmRow">行（-1:全行）</param>
    Private Sub SetJD_INFO(ByVal prmTairyoku As Boolean, ByVal prmRow As Integer)

        For row As Integer = ROW_Title3 + 1 To FpSpread1_Sheet1.RowCount - 1
            ' -1 means every row. Any other value limits the write to that single row. Both
            ' callers in this file pass -1.
            If prmRow <> -1 AndAlso prmRow <> row Then Continue For

            Dim strJidoId As String = CStr(FpSpread1_Sheet1.Cells(row, COL_MeiboNo).Tag)
            ' The keys are set on every pass, so the record handed to SetData always carries this
            ' row's child and the current term.
            Dim jdi As JD_INFO = C_CL.L_JD_INFO.FindData(GL.clsGlobal.G_Gaki, strJidoId)
            jdi.JidoId = strJidoId
            jdi.Gaki = GL.clsGlobal.G_Gaki

            ' When prmTairyoku is True, the body fields and measurement dates are left as they are
            ' and only fitness columns are written. FpSpread2_Validating relies on this so leaving
            ' the fitness tab does not rewrite body data.
            If Not prmTairyoku Then
                jdi.Hight = FpSpread1_Sheet1.Cells(row, COL_Hight).Text
                jdi.Weight = FpSpread1_Sheet1.Cells(row, COL_Weight).Text
                jdi.Zako = FpSpread1_Sheet1.Cells(row, COL_Zako).Text
                jdi.EyeR = FpSpread1_Sheet1.Cells(row, COL_EyeR).Text
                jdi.EyeL = FpSpread1_Sheet1.Cells(row, COL_EyeL).Text
                jdi.EyeB = FpSpread1_Sheet1.Cells(row, COL_EyeB).Text
                jdi.EarR = FpSpread1_Sheet1.Cells(row, COL_EarR).Text
                jdi.EarL = FpSpread1_Sheet1.Cells(row, COL_EarL).Text
                jdi.EarB = FpSpread1_Sheet1.Cells(row, COL_EarB).Text
                jdi.SMemo = FpSpread1_Sheet1.Cells(row, COL_SMemo).Text

                ' 測定日の一括入力（入っているときだけ全員に）
                If Not String.IsNullOrEmpty(txtSinnen.Text) Then
                    jdi.Sinnen = clsUtil.gfncNullDefInt(txtSinnen.Text)
                    jdi.Sintuki = clsUtil.gfncNullDefInt(txtSintuki.Text)
                    jdi.Sinhi = clsUtil.gfncNullDefInt(txtSinhi.Text)
                End If
                If Not String.IsNullOrEmpty(txtTainen.Text) Then
                    jdi.Tainen = clsUtil.gfncNullDefInt(txtTainen.Text)
                    jdi.Taituki = clsUtil.gfncNullDefInt(txtTaituki.Text)
                    jdi.Taihi = clsUtil.gfncNullDefInt(txtTaihi.Text)
                End If
            End If

            ' Fitness values are read from FpSpread2 at the same row index used for FpSpread1.
            ' This works because ProcSearch gives both sheets identical rows.
            jdi.Tai11R = FpSpread2_Sheet1.Cells(row, COL_Tai11R).Text
            jdi.Tai12R = FpSpread2_Sheet1.Cells(row, COL_Tai12R).Text
            jdi.Tai11L = FpSpread2_Sheet1.Cells(row, COL_Tai11L).Text
            jdi.Tai12L = FpSpread2_Sheet1.Cells(row, COL_Tai12L).Text
            jdi.Tai2 = FpSpread2_Sheet1.Cells(row, COL_Tai2).Text
            jdi.Tai31 = FpSpread2_Sheet1.Cells(row, COL_Tai31).Text
            jdi.Tai32 = FpSpread2_Sheet1.Cells(row, COL_Tai32).Text
            jdi.Tai41 = FpSpread2_Sheet1.Cells(row, COL_Tai41).Text
            jdi.Tai42 = FpSpread2_Sheet1.Cells(row, COL_Tai42).Text
            jdi.Tai5 = FpSpread2_Sheet1.Cells(row, COL_Tai5).Text
            jdi.Tai6 = FpSpread2_Sheet1.Cells(row, COL_Tai6).Text
            jdi.Tai71 = FpSpread2_Sheet1.Cells(row, COL_Tai71).Text
            jdi.Tai72 = FpSpread2_Sheet1.Cells(row, COL_Tai72).Text
            jdi.Tai81 = FpSpread2_Sheet1.Cells(row, COL_Tai81).Text
            jdi.Tai82 = FpSpread2_Sheet1.Cells(row, COL_Tai82).Text

            C_CL.L_JD_INFO.SetData(jdi)
        Next

    End Sub

    ''' <summary>
    ''' 読書（冊）を通知表の児童の記録に書き戻す
    ''' </summary>
    Private Sub SetJD_AYUMI_JIDO()

        ' Only ProcExecute calls this, and only in report-card mode, matching the visible reading
        ' column.
        For row As Integer = ROW_Title3 + 1 To FpSpread1_Sheet1.RowCount - 1
            Dim strJidoId As String = CStr(FpSpread1_Sheet1.Cells(row, COL_MeiboNo).Tag)
            Dim ja As JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(strJidoId, GL.clsGlobal.G_Gaki)
            ja.JidoId = strJidoId
            ja.Gaki = GL.clsGlobal.G_Gaki
            ja.Dokusho = clsUtil.gfncNullDefInt(FpSpread1_Sheet1.Cells(row, COL_Dokusho).Text)
            C_CL.L_JD_AYUMI_JIDO.SetData(ja)
        Next

    End Sub

    ''' <summary>
    ''' カーソルの方向を印刷デフォルトに保存する
    ''' </summary>
    Private Sub SetTC_PRINT_DEFAULT()

        ' With no defaults record loaded, the direction is not saved, and ModuleInitialize then
        ' starts with the right-moving option.
        If TC_PRINT_DEFAULT Is Nothing Then Exit Sub
        TC_PRINT_DEFAULT.TeacherId = GL.clsGlobal.G_TeacherId
        TC_PRINT_DEFAULT.Title = TC_PRINT_DEFAULT_NAME
        ' "2" is stored for downward and "1" for right. ModuleInitialize tests only for "2".
        TC_PRINT_DEFAULT.S11 = If(rdbCursor2.Checked, "2", "1")
        DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(TC_PRINT_DEFAULT)

    End Sub

#End Region

#Region "画面制御"

    ''' <summary>
    ''' Enterキーで右（右→）か下（下↓）へ移動する
    ''' </summary>
    Private Sub ControlCursor()

        ' Both spreads always share one direction: downward when rdbCursor2 is checked, otherwise
        ' to the right.
        Dim action As ComSpread.ComSpread.移動方向 = If(rdbCursor2.Checked, ComSpread.ComSpread.移動方向.下へ移動, ComSpread.ComSpread.移動方向.右へ移動)
        FpSpread1.EnterKeyAction = action
        FpSpread2.EnterKeyAction = action

    End Sub

    ''' <summary>
    ''' 体力の得点を計算し、握力の平均・得点合計・総合評価を表示する
    ''' </summary>
    ''' <param name="prmRow">行（-1:全行）</param>
    Private Sub ControlTai(ByVal prmRow As Integer)

        ' For a single row, only that child's id is passed to CalcTaiVal. For -1 an empty id is
        ' passed.
        Dim strJidoId As String = String.Empty
        If prmRow <> -1 Then strJidoId = CStr(FpSpread2_Sheet1.Cells(prmRow, COL_MeiboNo).Tag)
        C_CL.L_JD_INFO.CalcTaiVal(DBGlobal.G_SY, C_CL, GL.clsGlobal.G_Gaki, strJidoId)

        For row As Integer = ROW_Title3 + 1 To FpSpread2_Sheet1.RowCount - 1
            If prmRow <> -1 AndAlso prmRow <> row Then Continue For
            Dim jdi As JD_INFO = C_CL.L_JD_INFO.FindData(GL.clsGlobal.G_Gaki, CStr(FpSpread2_Sheet1.Cells(row, COL_MeiboNo).Tag))
            FpSpread2_Sheet1.Cells(row, COL_Tai1).Value = jdi.Tai1
            FpSpread2_Sheet1.Cells(row, COL_TaiVal).Value = jdi.TaiVal
            ' A record with no child id shows a blank overall evaluation instead of its
            ' TaisouHyoka.
            FpSpread2_Sheet1.Cells(row, COL_Taisou).Value = If(String.IsNullOrEmpty(jdi.JidoId), String.Empty, jdi.TaisouHyoka)
        Next

    End Sub

    ''' <summary>
    ''' 聴力の説明は身体情報、総合評価の設定は体力情報のタブでだけ表示する
    ''' </summary>
    Private Sub ControlTab()
        ' The hearing panel shows only on the body tab and the evaluation-settings button only on
        ' the fitness tab. Any other selection hides both.
        ComHimaSubPanel2.Visible = (TabControl1.SelectedTab Is TabPage1)
        btnHyokaFnc.Visible = (TabControl1.SelectedTab Is TabPage2)
    End Sub

#End Region

#Region "スプレッドイベント"

    ''' <summary>
    ''' Reapplying the direction on entry keeps whichever sheet gets focus in step with the radio
    ''' buttons.
    ''' </summary>
    Private Sub FpSpread_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles FpSpread1.Enter, FpSpread2.Enter
        ' 入ったスプレッドにカーソルの方向を合わせる
        ControlCursor()
    End Sub

    ''' <summary>
    ''' Leaving the body sheet writes back birth dates and all body and fitness fields for every
    ''' row. Fitness results are not recalculated here.
    ''' </summary>
    Private Sub FpSpread1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FpSpread1.Validating
        SetJD_BASE()
        SetJD_INFO(False, -1)
    End Sub

    ''' <summary>
    ''' Leaving the fitness sheet writes only the fitness values, then recalculates every row so the
    ''' average, total and overall evaluation reflect the edits.
    ''' </summary>
    Private Sub FpSpread2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FpSpread2.Validating
        SetJD_INFO(True, -1)
        ControlTai(-1)
    End Sub

#End Region

#Region "TABコントロール関係"

    ''' <summary>
    ''' After the panels are switched, focus moves to the spread on the newly selected tab so typing
    ''' can continue there.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ControlTab()
        If TabControl1.SelectedTab Is TabPage1 Then
            FpSpread1.Focus()
        ElseIf TabControl1.SelectedTab Is TabPage2 Then
            FpSpread2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' カスタムタブコントロール色変更
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles TabControl1.DrawItem
        Dim TabColor As Color
        ' The selected tab is painted with Color_Tab1 and every other tab with Color_Tab2.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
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
            ' The text is centred both ways in a rectangle moved down 2 pixels. Its height is
            ' unchanged, so it reaches 2 pixels past the tab's bounds.
            Dim rc As New Rectangle(e.Bounds.Left, e.Bounds.Top + 2, e.Bounds.Width, e.Bounds.Height)
            e.Graphics.DrawString(TabControl1.TabPages.Item(e.Index).Text, e.Font, Brushes.Black, rc, sf)
        End Using
    End Sub

#End Region

#Region "印刷・Excel"

    ''' <summary>
    ''' 表示中のタブの一覧を印刷する（身体情報：身体の記録、体力情報：体力の記録）
    ''' </summary>
    Private Sub ProcPrint()

        ' The reports are declared outside Try so Finally can dispose them. frm2 is created only
        ' for the body tab.
        Dim frm As GrapeCity.ActiveReports.SectionReport = Nothing
        Dim frm2 As GrapeCity.ActiveReports.SectionReport = Nothing
        Try
            Using pt As DataTable = If(TabControl1.SelectedTab Is TabPage1, F_JidouBody.GetPrintDataAllSin(C_CL), F_JidouBody.GetPrintDataAllTai(C_CL))
                ' An empty table exits early. The Using block still disposes the table, and
                ' Finally finds no reports to dispose.
                If pt.Rows.Count = 0 Then Exit Sub

                ' The body tab uses two reports bound to the same DataTable. The fitness tab uses
                ' one, so Report2 stays Nothing.
                If TabControl1.SelectedTab Is TabPage1 Then
                    frm = New R_JidouBodyShintai1
                    frm2 = New R_JidouBodyShintai2
                    frm2.DataSource = pt
                Else
                    frm = New R_JidouBodyTairyoku
                End If
                frm.DataSource = pt

                Using frmV As New ComReport.ComViewer
                    frmV.Title = Me.Title
                    frmV.Report = frm
                    frmV.Report2 = frm2
                    frmV.ShowDialog(GetWindow)
                End Using
            End Using
        Finally
            If frm IsNot Nothing Then frm.Dispose()
            If frm2 IsNot Nothing Then frm2.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' 表示中のタブの一覧（見出し３行と児童の行）を Excel に書き出す
    ''' </summary>
    Private Sub ProcExcel()

        ' Exports whichever sheet belongs to the selected tab, and the file name and sheet name
        ' use that tab's text.
        Dim sheet As FarPoint.Win.Spread.SheetView = If(TabControl1.SelectedTab Is TabPage1, FpSpread1_Sheet1, FpSpread2_Sheet1)
        Dim FileName As String = C_CL.D_CL_INFO.Nen.ToString & "年" & C_CL.D_CL_INFO.Kumi & "組_" & TabControl1.SelectedTab.Text & ".xlsx"

        '//エクセルファイル保存ダイアログ
        Dim SaveFileName As String = clsUtil.ExcelSaveFileDialog(Me, EXL_TMP_FILE, FileName)
        If String.IsNullOrEmpty(SaveFileName) Then Exit Sub

        XlsCreator1.OpenBook(SaveFileName, String.Empty)
        XlsCreator1.SheetName = TabControl1.SelectedTab.Text
        XlsCreator1.Cell("A1").Value = Me.Title & "　" & C_CL.D_CL_INFO.Nen.ToString & "年" & C_CL.D_CL_INFO.Kumi & "組"
        ' col counts only visible columns, so hidden columns, such as reading outside report-card
        ' mode, leave no gap. Spread row r is written to row r + 3, below the title in A1. Cell
        ' Text is used, so values are exported as displayed.
        Dim col As Integer = 0
        For c As Integer = 0 To sheet.ColumnCount - 1
            If Not sheet.Columns(c).Visible Then Continue For
            col += 1
            For r As Integer = 0 To sheet.RowCount - 1
                XlsCreator1.Cell(clsUtil.ExlR1C1ToA1(r + 3, col)).Value = sheet.Cells(r, c).Text
            Next
        Next
        XlsCreator1.CloseBook(True)

        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Excel作成完了)

    End Sub

#End Region

End Class
