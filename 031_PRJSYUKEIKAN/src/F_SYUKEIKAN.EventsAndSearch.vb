' Drives the viewpoint-based test score summary screen, where control events, print header
' building and the shared redisplay routine meet. Nearly every handler returns early while
' _LoadFlag is True; otherwise it calls ProcSearch with a reason, and that reason decides how much
' of the spread is rebuilt. ModuleInitialize restores the saved display options into the controls
' before any search runs. The print handler reads the same controls and combo selections to build
' the page header. The Row_Footer fields are shared with the rest of the partial class as row
' indexes.
Imports System.Text
Imports ComDB
Imports ComShare.GL

Partial Public Class F_SYUKEIKAN
    Inherits ComControl.ComHimaFormC

#Region "< 定数 >"
    ''' <summary>
    ''' The four footer row indexes start at -1; the print handler uses Row_FooterW and Row_FooterA
    ''' directly as sheet row indexes.
    ''' </summary>
    Dim Row_FooterW As Integer = -1 '対象クラスの得点棒分布の行番号
    Dim Row_FooterA As Integer = -1 '対象クラスの平均点の行番号
    Dim Row_FooterB As Integer = -1 '全クラスの平均点の行番号
    Dim Row_FooterC As Integer = -1 '学年平均点の行番号

    ''' <summary>
    ''' Holds two format placeholders, {0} and {1}, while EXL_TMP_FILE holds none.
    ''' </summary>
    Private EXL_SAVE_FILE As String = "テスト得点集計表【観点別・{0}】（{1}）.xlsx"
    Private EXL_TMP_FILE As String = "テスト得点集計表【観点別】.xlsx"
#End Region

#Region "< 構造体、Enum >"

#End Region

#Region "< フォーム変数 >"
#End Region

#Region "< コントロールイベント >"

    ''' <summary>採点ボタンをクリック</summary>
    Private Sub btnHyoka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHyoka.Click
        ' The form hides while the dialog is open. Both the Cancel path and the normal path must
        ' call Me.Show, or the form stays hidden. Using disposes the dialog on either exit.
        Using C_SET As New ComDialog.ComSetteiritsu
            Me.Hide()
            C_SET.IsSubDialog = True
            C_SET.C_TCN = C_TCN
            C_SET.C_CL = C_CL
            C_SET.KidoMode = ComDialog.ComSetteiritsu.起動モード.ダイアログモード

            If C_SET.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Me.Show()
                Exit Sub
            End If

            ' 再表示 is not 並び順変更, so ProcSearch takes the full rebuild branch after the subject is
            ' refreshed.
            ChangeSubject()

            ProcSearch(画面表示理由.再表示)

            Me.Show()
        End Using
    End Sub

    Protected Overrides Sub OnPrintButton()
        ' With two columns or fewer there is nothing past the two leading columns, so printing and
        ' Excel output are skipped.
        If FpSpread1_Sheet1.ColumnCount <= 2 Then Exit Sub

        Call ProcPrint()
    End Sub

    Protected Overrides Sub OnExcelButton()
        If FpSpread1_Sheet1.ColumnCount <= 2 Then Exit Sub

        Call ProcExcel()
    End Sub

    Protected Overrides Function OnCloseButton() As Boolean
        Dim result As Boolean

        ' The result of SavePrintSetting is passed straight back as the close result.
        result = SavePrintSetting()

        Return result
    End Function

    Protected Overrides Sub OnPostGakiChanged()
        ' Term value 9 is the full-year case, as the print header and ProcSearch also treat it,
        ' and the national average does not apply there. ProcSearch hides that row for 9
        ' regardless of this checkbox.
        If cmbGaki.SelectedValue = 9 Then
            chkZenkokuAve.Enabled = False
        Else
            chkZenkokuAve.Enabled = True
        End If
    End Sub

    Private Sub cmbKanten_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKanten.SelectedIndexChanged
        If _LoadFlag = True Then Exit Sub

        ' Choosing a viewpoint switches the order to score order, and then the rows are re-sorted
        ' and reloaded.
        rdbSortSeiseki.Checked = True

        ProcSearch(画面表示理由.並び順変更, アプリケーション再表示理由.並び順変更)
    End Sub

    Private Sub cmbKanitai_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _LoadFlag = True Then Exit Sub

        ProcSearch(画面表示理由.並び順変更, アプリケーション再表示理由.関心意欲態度)
    End Sub

    Private Sub rdbDispScore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbDispScore.CheckedChanged
        If _LoadFlag = True Then Exit Sub

        ' CheckedChanged fires on both check and uncheck, so switching either way between score
        ' and evaluation display reaches here once. The 表示内容 reason reloads the values without
        ' re-sorting.
        ProcSearch(画面表示理由.並び順変更, アプリケーション再表示理由.表示内容)
    End Sub

    Private Sub rdbSortSyusekiNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSortSyusekiNo.CheckedChanged
        If _LoadFlag = True Then Exit Sub

        ProcSearch(画面表示理由.並び順変更, アプリケーション再表示理由.並び順変更)
    End Sub

    Private Sub rdbKanten1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbKanten1.CheckedChanged
        If _LoadFlag = True Then Exit Sub

        ' 通常 is not 並び順変更, so this rebuilds the whole sheet.
        ProcSearch(画面表示理由.通常)
    End Sub

    Private Sub rdbTaido1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbTaido1.CheckedChanged
        If _LoadFlag = True Then Exit Sub

        ProcSearch(画面表示理由.通常)
    End Sub

    Private Sub chkZenkokuAve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkZenkokuAve.CheckedChanged
        If _LoadFlag = True Then Exit Sub

        ProcSearch(画面表示理由.並び順変更, アプリケーション再表示理由.全国平均)
    End Sub

    Private Sub chkGakunenAve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGakunenAve.CheckedChanged
        If _LoadFlag = True Then Exit Sub

        ProcSearch(画面表示理由.並び順変更, アプリケーション再表示理由.学年平均)
    End Sub

    Private Sub chkKanitai_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKanitai.CheckedChanged
        ' The enable state is set before the _LoadFlag check, so it also follows the checkbox
        ' while loading.
        If chkKanitai.Checked = True Then
            rdbTaido1.Enabled = True
            rdbTaido2.Enabled = True
        Else
            rdbTaido1.Enabled = False
            rdbTaido2.Enabled = False
        End If

        If _LoadFlag = True Then Exit Sub

        ProcSearch(画面表示理由.通常)
    End Sub

#End Region

#Region "< プリンタ >"

    ''' <summary>印刷イベント（ヘッダーフッター設定）</summary>
    Private Sub ComPrintSettei_RequestHeaderFooterString(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim obj As ComControl.ComPrintSettei = DirectCast(sender, ComControl.ComPrintSettei)

        '右固定列数
        FpSpread1_Sheet1.FrozenColumnCount = 2

        '２５人評価及び学年評価を常に非表示にする
        FpSpread1_Sheet1.Rows(Row_FooterW).Visible = False
        FpSpread1.CustomCellSetLineOnly(Row_FooterA, 0, Row_FooterA, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 0, False, True, False, False)

        'フッター設定
        Dim str As StringBuilder = New StringBuilder()
        ' Non-B5 paper gets space-padded segments, and A4 gets a wider gap between {2} and {3}. B5
        ' uses single spaces. Both layouts use the same five placeholders, which String.Format
        ' fills below.
        If obj.PaperKind <> Drawing.Printing.PaperKind.B5 Then '実サイズ以外
            str.Append("/fn""ＭＳ ゴシック""/fz""14""/cl""0""/fb1/fu0/fi0")
            str.Append(" テスト得点集計表･観点別 {0} 【{1}】")
            str.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
            str.Append("        (/p///pc)")
            str.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
            If obj.PaperKind <> Drawing.Printing.PaperKind.A4 Then
                str.Append("  {2}  {3}")
            Else
                str.Append("       {2}    {3}")
            End If
            str.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb1/fu0/fi0")
            str.Append("      {4}")
            str.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
            str.Append("  出力日：/ds")
        Else '実サイズ
            str.Append("/fn""ＭＳ ゴシック""/fz""14""/cl""0""/fb1/fu0/fi0")
            str.Append(" テスト得点集計表･観点別 {0} 【{1}】")
            str.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
            str.Append(" (/p///pc)")
            str.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
            str.Append(" {2} {3}")
            str.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb1/fu0/fi0")
            str.Append(" {4}")
            str.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
            str.Append(" 出力日：/ds")
        End If

        '学期設定の取得
        Dim strGaki As String = String.Empty
        ' {0} is "・年間" only for term 9 and is otherwise empty, so the title reads straight into
        ' the subject name.
        If cmbGaki.SelectedValue = 9 Then
            strGaki = "・年間"
        End If

        Dim strSort As String = String.Empty
        If rdbSortSyusekiNo.Checked = True Then
            strSort = "出席番号順"
        Else
            ' The sort label is the viewpoint combo text plus 順. For example, a combo showing X
            ' gives "X順".
            strSort = DirectCast(cmbKanten, Windows.Forms.ComboBox).Text & "順"
        End If

        Dim SY As TaldeLix.SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT.FindData(clsGlobal.G_SubjectCd)
        obj.Title = Me.Title & Me.SubTitle
        ' The placeholders are filled as {1} subject name, {2} class text such as "3 年 2 組" for
        ' year 3 class 2, {3} the term name looked up by the teacher's term system and the current
        ' term, and {4} the sort label.
        obj.HeaderString = String.Format(str.ToString(), strGaki, SY.SubjectNm, (C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi) & " 組", DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, clsGlobal.G_Gaki).NmGaki, strSort)
    End Sub
#End Region

#Region "< オーバーライドメソッド >"

    ''' <summary>初期化処理（各アプリケーション用）</summary>
    Protected Overrides Sub ModuleInitialize()
        'アプリケーション固有項目の初期化
        Call GetKantenMaster()

        '得点調整
        Call C_CL.MiniTestHanei()

        '表示データを読込
        Dim DE As ComTeacher.TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)

        ' Each saved option is applied only when it holds one of the listed codes. Any other value
        ' leaves that control as the designer set it.
        With DE
            '表示内容
            Select Case .S01
                Case "1"
                    rdbDispScore.Checked = True
                Case "2"
                    rdbDispHyoka.Checked = True
            End Select
            '並び順
            Select Case .S02
                Case "1"
                    rdbSortSyusekiNo.Checked = True
                Case "2"
                    rdbSortSeiseki.Checked = True
            End Select
            '関心意欲態度
            Select Case .S07
                Case "1"
                    chkKanitai.Checked = True
                Case "0"
                    chkKanitai.Checked = False
            End Select
            '全国平均表示
            Select Case .S09
                Case "1"
                    chkZenkokuAve.Checked = True
                Case "0"
                    chkZenkokuAve.Checked = False
            End Select
            '学年平均表示
            Select Case .S10
                Case "1"
                    chkGakunenAve.Checked = True
                Case "0"
                    chkGakunenAve.Checked = False
            End Select
            '知識技能表示行
            Select Case .S11
                Case "1"
                    rdbKanten1.Checked = True
                Case "2"
                    rdbKanten2.Checked = True
            End Select
            '思考判断表示行
            Select Case .S12
                Case "1"
                    rdbTaido1.Checked = True
                Case "2"
                    rdbTaido2.Checked = True
            End Select
        End With

        ' The handlers return early during load, so the enable states are synced here directly
        ' from the restored values.
        If chkKanitai.Checked = False Then
            rdbTaido1.Enabled = False
            rdbTaido2.Enabled = False
        Else
            rdbTaido1.Enabled = True
            rdbTaido2.Enabled = True
        End If

        ' This uses clsGlobal.G_Gaki, while OnPostGakiChanged reads cmbGaki.SelectedValue. Both
        ' use value 9 for the same rule.
        If clsGlobal.G_Gaki = 9 Then
            chkZenkokuAve.Enabled = False
        Else
            chkZenkokuAve.Enabled = True
        End If

        FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(1)

    End Sub

    ''' <summary>再表示</summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray params() As Object)
        Dim bOrder As Boolean
        Dim bLoad As Boolean

        '一括採点実施の確認
        Dim tmpTcSaiyo As ComTeacher.TC_SAIYO = C_TCN.L_TC_SAIYO.FindData(1, clsGlobal.G_SubjectCd)

        ' The 採点 button appears only when the subject's TC_SAIYO record has a nonzero
        ' IchiritsuFlg. It is checked on every call so it follows subject changes.
        If tmpTcSaiyo.IchiritsuFlg = 0 Then
            btnHyoka.Visible = False
        Else
            btnHyoka.Visible = True
        End If

        bOrder = True
        bLoad = True

        Select Case Reason
            ' Every reason except 並び順変更 rebuilds the viewpoint info, combo, sort keys, spread size
            ' and the header and average rows in this order. bOrder and bLoad stay True, so
            ' student rows are then also sorted and loaded.
            Case Is <> 画面表示理由.並び順変更
                '各項目の科目情報割り当て
                Call SetKantenTangenInfo()

                '観点を順番コンボに設定する
                SetKantenCombo()

                '自動並び用キーを作成
                CreateJidoSortList()

                'スプレッドの行・列数の設定
                SpreadInitalize()

                '観点・単元データ表示
                SetKantenTangenData()

                '配点データをスプレッドに表示する
                SetHaiten()

                '対象クラス平均データをスプレッドに表示する
                SetClassAverage()

                '学年平均データをスプレッドに表示する
                SetGakunenAverage()

                '全クラス平均データをスプレッドに表示する
                SetZenkokuAverage()

                ' After a full rebuild, the active cell moves to row 6, column 2.
                FpSpread1.CustomSetActiveCell(6, 2)

            Case Else

                ' A reason of 並び順変更 requires an app-level reason in params(0), and every caller in
                ' this file supplies one. A value not listed here leaves both flags True.
                Select Case DirectCast(params(0), アプリケーション再表示理由)
                    Case アプリケーション再表示理由.表示内容
                        '再表示
                        bOrder = False

                        ' Display mode changes only the values shown, so rows keep their current
                        ' order.
                        bLoad = True
                    Case アプリケーション再表示理由.並び順変更
                        '再表示
                        bOrder = True

                        bLoad = True

                    ' The 全国平均 and 学年平均 reasons neither re-sort nor reload, because the
                    ' row visibility below is applied on every pass anyway.
                    Case アプリケーション再表示理由.全国平均

                        bOrder = False

                        bLoad = False

                    Case アプリケーション再表示理由.関心意欲態度

                        bOrder = True

                        bLoad = True

                    ' The language reason refreshes the viewpoint combo before a full re-sort and
                    ' reload.
                    Case アプリケーション再表示理由.言語
                        '観点を順番コンボに設定する
                        SetKantenCombo()

                        bOrder = True

                        bLoad = True

                    Case アプリケーション再表示理由.学年平均
                        bOrder = False

                        bLoad = False
                End Select

        End Select


        '並び順序が変わる時はジャンプする

        If bOrder = True Then
            '児童データを再構築
            SortJido()

            '児童データを表示
            SetJidoData()

        End If

        ' Students are placed first and their scores loaded afterwards. A full rebuild runs both,
        ' 表示内容 runs only this part, and the average toggles skip both.
        If bLoad = True Then
            '児童の得点・評価を表示
            SetJidoTokuten()

            'フッダデータを表示
            SetFooterData()
        End If

        '通年は常に「全国平均」を非表示に
        If clsGlobal.G_Gaki = 9 Then
            ' Row 3 is forced hidden for term 9 and otherwise follows chkZenkokuAve. Row 4 follows
            ' chkGakunenAve. These rows are set on every call, which is why the average reasons
            ' need no reload.
            FpSpread1_Sheet1.Rows(3).Visible = False
        Else
            FpSpread1_Sheet1.Rows(3).Visible = chkZenkokuAve.Checked
        End If
        FpSpread1_Sheet1.Rows(4).Visible = chkGakunenAve.Checked

        '知録技・表示処理
        Select Case cmbSubject.Text
            ' The longer 国語 label gets a 9pt font. 外国語 copies rdbKanten1's font back so that the
            ' smaller font does not carry over after a subject switch.
            Case "国語"
                rdbKanten2.Text = "「知技(漢/言)/話聞/書/読」表示"
                rdbKanten2.Font = New System.Drawing.Font(rdbKanten2.Font.FontFamily, 9.0F)
                rdbKanten2.Visible = True
            Case "外国語"
                rdbKanten2.Text = "「聞/話/読/書」表示"
                rdbKanten2.Font = rdbKanten1.Font
                rdbKanten2.Visible = True
            ' Other subjects have no second viewpoint layout, so the option is hidden.
            Case Else
                rdbKanten2.Text = ""
                rdbKanten2.Visible = False
        End Select


        'フォーカスの設定
        FpSpread1.Focus()
    End Sub


#End Region

End Class
