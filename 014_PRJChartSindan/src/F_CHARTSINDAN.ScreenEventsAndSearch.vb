' Handles this form's screen events and rebuilds its display after each change: reloading class
' data, changing the term, switching the average type or display checkboxes, selecting a child,
' and returning from the settings dialogs. Most handlers follow one sequence. They return early
' while _LoadFlag is set. They rebuild the spread layout with SpreadInitialize2 when the global
' G_Gaki is 9, or with SpreadInitialize1 otherwise. They then call ProcSearch(自動選択). ProcSearch
' loads grade averages once, sets the spread's column 5, its width and Panel4 from the term and
' chkDisp1, and fills either yearly or per-term data.
Imports System.ComponentModel
Imports ComClass.CL_AVERAGE
Imports ComClass.JD_BASE
Imports ComClass.JD_INFO
Imports ComClass.MS_KANTEN
Imports ComClass.SC_PRINT
Imports ComControl.ComHimaFormB.画面表示理由
Imports ComDialog.ComSetteiritsu
Imports ComShare.CL
Imports ComShare.CS.GradeSyoriNenjiExtend
Imports ComShare.CS.InputCharTypeExtend
Imports ComShare.CS.clsCst
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal
Imports ComTangen

Imports CT_フラグ = ComShare.CS.clsCst.clsCstCommon.CT_フラグ

Partial Public Class F_CHARTSINDAN
    Inherits ComControl.ComHimaFormC

#Region "プライベート変数群"

    '-------------------------------------
    ' データアクセス関連
    '-------------------------------------
    Private GakunenAverage As Boolean = False               '// 学年平均情報取得状態

    '-------------------------------------
    ' グリッド用色情報
    '-------------------------------------
    ' 学習指導要領対応
    Private ReadOnly CLR_A As Color = Color.Red         ' A
    Private ReadOnly CLR_B As Color = Color.Green       ' B
    Private ReadOnly CLR_C As Color = Color.Black       ' C

    '-------------------------------------
    ' エクセル出力用const
    '-------------------------------------
    Private ReadOnly EXL_TMP_FILE1 As String = "成績診断シート【観点別・学期】Ａ.xlsx"                  ' エクセル雛形
    Private ReadOnly EXL_TMP_FILE2 As String = "成績診断シート【観点別・学期】Ｂ.xlsx"                  ' エクセル雛形
    Private ReadOnly EXL_TMP_FILE3 As String = "成績診断シート【観点別・学期】Ｃ.xlsx"                  ' エクセル雛形
    Private ReadOnly EXL_TMP_FILE4 As String = "成績診断シート【観点別・学期】【一覧】Ａ.xlsx"                  ' エクセル雛形
    Private ReadOnly EXL_TMP_FILE5 As String = "成績診断シート【観点別・学期】【一覧】Ｂ.xlsx"                  ' エクセル雛形
    Private ReadOnly EXL_TMP_FILE6 As String = "成績診断シート【観点別・学期】【一覧】Ｃ.xlsx"                  ' エクセル雛形
    Private ReadOnly EXL_TMP_FILE7 As String = "成績診断シート【観点別・年間】Ａ.xlsx"                  ' エクセル雛形
    Private ReadOnly EXL_TMP_FILE8 As String = "成績診断シート【観点別・年間】Ｂ.xlsx"                  ' エクセル雛形
    Private ReadOnly EXL_TMP_FILE9 As String = "成績診断シート【観点別・年間】Ｃ.xlsx"                  ' エクセル雛形
    Private ReadOnly EXL_TMP_FILEA As String = "成績診断シート【観点別・年間】Ａ(関意なし).xlsx"                  ' エクセル雛形
    Private ReadOnly EXL_TMP_FILEB As String = "成績診断シート【観点別・年間】Ｂ(関意なし).xlsx"                  ' エクセル雛形
    Private ReadOnly EXL_TMP_FILEC As String = "成績診断シート【観点別・年間】Ｃ(関意なし).xlsx"                  ' エクセル雛形
    ''' <summary>
    ''' Composite format string: {0} is replaced with the file's base name, so a base of "X" gives
    ''' "X.xlsx".
    ''' </summary>
    Private ReadOnly EXL_SAVE_FILE As String = "{0}.xlsx"           ' エクセル保存ファイル名

    ''' <summary>
    ''' Fixed sheet coordinates for the Excel output. Columns 13 to 16 are two adjacent pairs, so
    ''' moving one column without the others breaks the pairing.
    ''' </summary>
    Private ReadOnly EU_Row_Title As Integer = 1    ' E.U.タイトル記載行
    Private ReadOnly EU_Col_Title As Integer = 1    ' E.U.タイトル記載列
    Private ReadOnly EU_Col_Heikin1 As Integer = 13   ' E.U.平均記載列①
    Private ReadOnly EU_Col_Heikin2 As Integer = 14   ' E.U.平均記載列②
    Private ReadOnly EU_Col_Graph1 As Integer = 15    ' E.U.グラフ記載列①
    Private ReadOnly EU_Col_Graph2 As Integer = 16    ' E.U.グラフ記載列②
#End Region

#Region "データの読込"

    ''' <summary>
    ''' マスターデータの再読込
    ''' </summary>
    ''' <returns></returns>
    Protected Overrides Function OnPreClassDataReload() As Boolean
        ' ret becomes True only after Commit succeeds. Any failure is rethrown, so a normal return
        ' always carries True.
        Dim ret As Boolean = False

        Try
            'データベースに接続
            G_DB.Connect()

            ' The inner Try rolls back on failure. The outer Finally disconnects even when Commit,
            ' RollBack or the update itself throws.
            Try
                'トランザクション開始
                G_DB.BeginTransaction()

                '自動選択情報を保存する
                C_CL.L_JD_INFO.updateD_JIDO_INFO()

                'コミット
                G_DB.Commit()
                ret = True
            Catch ex As Exception
                'ロールバック
                G_DB.RollBack()
                ' Rethrows after the rollback so the caller sees the original error. The outer
                ' Finally still disconnects.
                Throw
            End Try
        Finally
            'データベースを切断
            G_DB.DisConnect(True)
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' 児童の再取得
    ''' </summary>
    Protected Overrides Sub OnPostClassDataReload()

        ' Refills the child list from the reloaded L_JD_BASE so it matches the data saved and
        ' reloaded above.
        Call lstJido.SetListJido(C_CL.L_JD_BASE)

    End Sub

    ''' <summary>
    ''' 学期が変更された直後の処理
    ''' </summary>
    Protected Overrides Sub OnPostGakiChanged()

        ' A term value of 9 selects the yearly layout. Every other value, including 0, uses the
        ' per-term layout.
        If ComShare.GL.clsGlobal.G_Gaki <> 9 Then
            ' 学年変更
            Call SpreadInitialize1()
        Else
            ' 学年変更
            Call SpreadInitialize2()
        End If

    End Sub

    ''' <summary>
    ''' 単元選択ボタンがクリックされた時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnSentakuTangen()

        Using dlg As New ComDialog.ComSentakuTangen

            dlg.C_TCN = C_TCN
            ' Only an OK result changes the term and searches. Cancel just resyncs the combo box
            ' with the unchanged G_Gaki.
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' OKで終了した場合（全学期の検索を行う）
                ComShare.GL.clsGlobal.G_Gaki = 0

                ' G_Gaki is set to 0 first, so the layout and the search both run in all-terms
                ' mode.
                Call SpreadInitialize1()

                Call ProcSearch(自動選択)
            Else
                ' キャンセルで終了した場合
                cmbGaki.SelectedValue = ComShare.GL.clsGlobal.G_Gaki
            End If

        End Using

    End Sub
#End Region


#Region "画面設定"
    ''' <summary>
    ''' イベント ～選択された観点の変更～
    ''' </summary>
    Private Sub cmbAvgType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAvgType.CustomSelectedIndexChanged

        ' While _LoadFlag is set, changes made during loading are ignored, so no layout rebuild or
        ' search runs before initialization finishes.
        If _LoadFlag Then
            Exit Sub
        End If

        If ComShare.GL.clsGlobal.G_Gaki = 9 Then
            '' 学年変更
            Call SpreadInitialize2()
        Else
            Call SpreadInitialize1()
        End If

        Call ProcSearch(自動選択)
    End Sub

    ''' <summary>
    ''' イベント ～選択された観点の変更～
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisp3.CheckedChanged, chkDisp1.CheckedChanged
        ' Shared by chkDisp1 and chkDisp3. The layout is rebuilt before searching because chkDisp1
        ' decides column visibility in ProcSearch.
        If _LoadFlag Then
            Exit Sub
        End If

        If ComShare.GL.clsGlobal.G_Gaki = 9 Then
            '' 学年変更
            Call SpreadInitialize2()
        Else
            Call SpreadInitialize1()
        End If

        Call ProcSearch(自動選択)

    End Sub

    ''' <summary>
    ''' イベント ～選択された観点の変更～
    ''' </summary>
    Private Sub chkKanitai_CheckedChnaged()
        ' Same guard, layout rebuild and search sequence as the other display handlers.
        If _LoadFlag Then
            Exit Sub
        End If

        If ComShare.GL.clsGlobal.G_Gaki = 9 Then
            '' 学年変更
            Call SpreadInitialize2()
        Else
            Call SpreadInitialize1()
        End If

        Call ProcSearch(自動選択)

    End Sub

    ''' <summary>
    ''' イベント ～選択された児童の変更～
    ''' </summary>
    Private Sub lstJido_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstJido.SelectedIndexChanged

        ' A child change only reruns the search and keeps the current spread layout.
        If _LoadFlag Then
            Exit Sub
        End If

        Call ProcSearch(自動選択)

    End Sub

    ''' <summary>
    ''' 児童評価基準設定ボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub btnHyokaKijun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHyokaKijun.Click

        Using frm As New ComDialog.ComSetteiritsu

            ' The form is hidden while the dialog is open. It is shown again and focus returns to
            ' the child list on both the Cancel and the non-Cancel path.
            Me.Hide()

            frm.IsSubDialog = True
            frm.C_TCN = C_TCN
            frm.C_CL = C_CL

            ' Sets the dialog's start mode before it is shown.
            frm.KidoMode = 起動モード.児童評価観点
            If frm.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then

                Me.Show()
                lstJido.Focus()
                Exit Sub
            End If

            ' Reached only when the dialog did not return Cancel, so the results are refreshed
            ' only after a possible settings change.
            Call ProcSearch(自動選択)

            Me.Show()
            lstJido.Focus()

        End Using

    End Sub

    ''' <summary>
    ''' 診断文設定ボタン　クリック
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub btnSindanbunSettei_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSindanbunSettei.Click

        Using dlg As New ComDialog.ComSindanKanten

            Me.Visible = False

            dlg.C_TCN = Me.C_TCN
            dlg.C_CL = Me.C_CL
            dlg.Text = Me.Text

            ' The term is saved before the dialog opens because the dialog works on the same
            ' global G_Gaki.
            Dim G_Gaki_old As Integer = ComShare.GL.clsGlobal.G_Gaki
            dlg.ShowDialog()
            Me.Visible = True

            'Filterか MS_KANTENのキャッシュを更新する必要があるので
            If ComShare.GL.clsGlobal.G_Gaki = 0 Then
                ' 学年選択でFormを開く度に初期化すると、何を選択した学期に１年ごと出現する内容の確認がない
                ' （そもそも全表示でいいなら使う）
                ComShare.GL.clsGlobal.G_Gaki = G_Gaki_old
                ' If the global is 0 after the dialog, the saved term is restored but the combo
                ' box is set to 0. For example, old 2 and new 0 leave G_Gaki at 2 with the combo
                ' box showing 0.
                cmbGaki.SelectedValue = 0
            Else
                cmbGaki.SelectedValue = ComShare.GL.clsGlobal.G_Gaki
            End If

            ' The layout is chosen from G_Gaki after the restore above, not from the combo box.
            If ComShare.GL.clsGlobal.G_Gaki = 9 Then
                '' 学年変更
                Call SpreadInitialize2()
            Else
                Call SpreadInitialize1()
            End If


            Call ProcSearch(自動選択)

        End Using

    End Sub

    ''' <summary>
    ''' A4印刷処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPrintButton()
        Call ProcPrint()
    End Sub

    ''' <summary>
    ''' Excel出力関数
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnExcelButton()
        Call ProcExcel()
    End Sub

    ''' <summary>
    ''' 閉じるボタン押下時の処理
    ''' </summary>
    ''' <returns>True:処理を継続する / False:処理を中止する</returns>
    Protected Overrides Function OnCloseButton() As Boolean
        ' The Boolean from ProcExecute decides whether closing continues.
        Return ProcExecute()
    End Function
#End Region

#Region "チャート画面用"

    ''' <summary>
    ''' メモの更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub txtMemo_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtMemo.Validating

        ' The record is looked up by current term and selected child. An empty JidoId is treated
        ' as not found.
        Dim drw_JD_INFO As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(ComShare.GL.clsGlobal.G_Gaki, lstJido.SelectedValue)

        If String.IsNullOrEmpty(drw_JD_INFO.JidoId) Then
            '存在しない場合は追加
            drw_JD_INFO.JidoId = lstJido.SelectedValue
            drw_JD_INFO.Gaki = ComShare.GL.clsGlobal.G_Gaki
            ' A missing record gets its keys filled and is registered before the memo text is
            ' written to the same object.
            C_CL.L_JD_INFO.SetData(drw_JD_INFO)
        End If

        '更新
        drw_JD_INFO.ChartMemo = txtMemo.Text

    End Sub

#End Region

#Region "コントロール初期処理"

    ''' <summary>
    ''' Form固有の初期状態を行う
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub ModuleInitialize()

        ' ミニテスト評価情報追加
        Call C_CL.MiniTestHanei()

        ' Mini-test results are merged first and the viewpoint master is loaded next, so both are
        ' ready before any layout or search runs.
        Call GetKantenMaster()

        ' Index 0 is class, 1 is grade and 2 is national. ProcSearch uses index 1 to trigger
        ' loading the grade averages.
        With cmbAvgType
            .Items.Add("学級")
            .Items.Add("学年")
            .Items.Add("全国")
            .SelectedIndex = 0
        End With

        '使用する観点の教科
        L_Subject = New List(Of Integer)
        ' Each subject is added only if CheckUseSubject accepts it for G_Nen. English is added
        ' from grade 5 up without that check, so G_Nen 4 gets no English entry.
        If ComShare.clsUtil.CheckUseSubject(ComShare.GL.clsGlobal.G_Nen, CStr(CInt(ToID(教科コード.国語)))) = True Then L_Subject.Add(ToID(教科コード.国語))
        If ComShare.clsUtil.CheckUseSubject(ComShare.GL.clsGlobal.G_Nen, CStr(CInt(ToID(教科コード.算数)))) = True Then L_Subject.Add(ToID(教科コード.算数))
        If ComShare.clsUtil.CheckUseSubject(ComShare.GL.clsGlobal.G_Nen, CStr(CInt(ToID(教科コード.理科)))) = True Then L_Subject.Add(ToID(教科コード.理科))
        If ComShare.clsUtil.CheckUseSubject(ComShare.GL.clsGlobal.G_Nen, CStr(CInt(ToID(教科コード.社会)))) = True Then L_Subject.Add(ToID(教科コード.社会))
        If ComShare.GL.clsGlobal.G_Nen >= 5 Then L_Subject.Add(ToID(教科コード.英語))


        '観点の表示関連データのキー取得
        Dim FirstKey As ComTeacher.TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        ' The second settings key uses a fixed name rather than this form's name, so it is looked
        ' up separately from FirstKey.
        Dim SecondKey As ComTeacher.TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData("F_DisplayKanitai")

        Dim Val As String

        ' Only "1" and "0" change a checkbox. Any other stored value leaves the checkbox in its
        ' current state.
        Val = FirstKey.S01
        Select Case Val
            Case "1" : chkDisp1.Checked = True ' ３観点
            Case "0" : chkDisp1.Checked = False ' ２観点
        End Select

        Val = FirstKey.S03
        Select Case Val
            Case "1" : chkDisp3.Checked = True ' ３観点
            Case "0" : chkDisp3.Checked = False ' ２観点
        End Select

        ' The same "1"/"0" rule applies to chkKanitai, read from the second settings key.
        Val = SecondKey.S01
        Select Case Val
            Case "1" : chkKanitai.Checked = True ' 指導要録の観点
            Case "0" : chkKanitai.Checked = False
        End Select

        '自動選択-児童抽出（前の人は最後の子にしていたが、起動時は先頭の子）
        lstJido.SetListJido(C_CL.L_JD_BASE)

        ' Picks the yearly or per-term layout from G_Gaki, as in OnPostGakiChanged.
        If ComShare.GL.clsGlobal.G_Gaki <> 9 Then
            '' 学年変更
            Call SpreadInitialize1()
        Else
            '' 学年変更
            Call SpreadInitialize2()
        End If

    End Sub
#End Region

#Region "検索処理"

    ''' <summary>
    ''' 検索処理
    ''' </summary>
    ''' <param name="Reason">検索理由</param>
    ''' <param name="params">可変個の追加検索パラメータ</param>
    ''' <remarks></remarks>
    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)

        ' Grade averages are fetched only when "学年" is selected and have not been loaded yet.
        If cmbAvgType.SelectedIndex = 1 AndAlso GakunenAverage = False Then
            Try
                G_DB.Connect()
                C_CL.L_CL_AVERAGE = New ComClass.LIST_CL_AVERAGE(G_DB, C_TCN, C_CL)
            Catch ex As Exception
                Throw
            Finally
                G_DB.DisConnect(True)
            End Try

            ' The flag is set only after a successful load. A failure rethrows and leaves it
            ' False, so the next search tries again.
            GakunenAverage = True   '学年平均情報取得済み
        End If

        ' Visibility of the other controls is set before the spread columns are adjusted.
        SetControlVisible() '注意:一部実行回数が長い

        ' This test uses the combo box value rather than G_Gaki. The value 9 always shows column 5
        ' at width 704, hides Panel4 and fills yearly data.
        If cmbGaki.SelectedValue = 9 Then
            '全観点表示
            FpSpread1_Sheet1.Columns(5).Visible = True
            FpSpread1.Width = 704
            Panel4.Visible = False

            Call SetNenkanKantenData()

        Else
            '3観点目の表示設定を参考）
            If chkDisp1.Checked = True Then
                '全観点表示
                FpSpread1_Sheet1.Columns(5).Visible = True
                ' With chkDisp1 checked, column 5 is shown at width 704. Unchecked, the column is
                ' hidden, the width drops by 300 to 404 and Panel4 is shown.
                FpSpread1.Width = 704
                Panel4.Visible = False
            Else
                '2観点表示
                FpSpread1_Sheet1.Columns(5).Visible = False
                FpSpread1.Width = 404
                Panel4.Visible = True
            End If

            ' Per-term data is filled after the column layout is set.
            Call SetGakiKantenData()
        End If

        ' Focus returns to the child list after every search, so arrow keys keep moving between
        ' children.
        lstJido.Focus()

    End Sub

#End Region

End Class
