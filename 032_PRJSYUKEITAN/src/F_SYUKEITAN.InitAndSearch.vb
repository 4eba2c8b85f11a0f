' Builds and fills a unit-by-unit test score summary grid for one class and subject, and prepares
' its printed header and footer. ModuleInitialize restores the screen options from the saved
' print-default record and enables the group option only for some subjects. It then builds one
' sort record per student, orders them, and loads the national averages once. ProcSearch rebuilds
' the Spread sheet unless the display reason is a copy: it stores column metadata in row 0 tags,
' fills seven frozen header rows through the row-setting methods, and places student rows from row
' 7. ProcExecute saves the current options back as print defaults inside a transaction.
Imports System.Text

Imports ComClass
Imports ComControl
Imports ComControl.ComUtil
Imports ComDB
Imports ComLib
Imports ComLib.DB
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports ComSpread.ComSpread
Imports TaldeLix
Imports ComTangen
Imports ComTeacher
Imports ComUtil
Imports ExcelCreator
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class F_SYUKEITAN
    Inherits ComControl.ComHimaFormC

#Region "メンバー変数"

    ' 国公算連の観点別授業改善指標表より取得した全国平均

    ' 児童ソート用リスト

#End Region

#Region "コントロール"

#End Region


    ''' <summary>
    ''' 印刷時のヘッダ・フッタ文字列を設定する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ComPrintSettei_RequestHeaderFooterString(sender As Object, e As EventArgs)

        ' The sender is cast directly, so this handler must only be attached to a ComPrintSettei
        ' event.
        Dim printer As ComControl.ComPrintSettei = CType(sender, ComControl.ComPrintSettei)

        ' This narrows the frozen columns to the student columns alone, down from the COLS_JIDO +
        ' COLS_GAKI that ProcSearch sets. Nothing here sets it back.
        Me.FpSpread1_Sheet1.FrozenColumnCount = COLS_JIDO


        ' Both builders hold String.Format templates mixed with Spread print codes. /fn, /fz, /cl
        ' and /fb/fu/fi set the font, size, colour index and bold/underline/italic for the text
        ' that follows, and /p, /pc and /ds print the page number, page count and date.
        Dim footerFormat As Text.StringBuilder
        Dim headerFormat As New Text.StringBuilder
        '用紙サイズで印字内容を分ける
        If printer.PaperKind <> Printing.PaperKind.B5 Then
            ' -------------------------------------------------
            '   A4の場合
            ' -------------------------------------------------
            headerFormat.Append("/fn""ＭＳ ゴシック""/fz""14""/cl""0""/fb1/fu0/fi0")
            ' Header placeholders: {0} is the term suffix, {1} the subject name, {2} grade and
            ' class, {3} the term name and {4} the sort label. They are filled at the
            ' String.Format call below.
            headerFormat.Append(" テスト得点集計表･単元別 {0} 【{1}】")
            headerFormat.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
            headerFormat.Append("        (/p///pc)")
            headerFormat.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
            ' This branch is reached for any paper other than B5. A4 gets the wider spacing, and
            ' every other non-B5 size gets the tighter two-space gaps.
            If printer.PaperKind <> Printing.PaperKind.A4 Then
                headerFormat.Append("  {2}  {3}")
            Else
                headerFormat.Append("       {2}    {3}")
            End If

            headerFormat.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb1/fu0/fi0")
            headerFormat.Append("      {4}")
            headerFormat.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
            headerFormat.Append("  出力日：/ds")
        Else
            ' -------------------------------------------------
            '   帳票の場合
            ' -------------------------------------------------
            headerFormat.Append("/fn""ＭＳ ゴシック""/fz""14""/cl""0""/fb1/fu0/fi0")
            ' The B5 layout repeats the same fields and placeholders with single-space gaps so the
            ' header fits the narrower page.
            headerFormat.Append(" テスト得点集計表･単元別 {0} 【{1}】")
            headerFormat.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
            headerFormat.Append(" (/p///pc)")
            headerFormat.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
            headerFormat.Append(" {2} {3}")
            headerFormat.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb1/fu0/fi0")
            headerFormat.Append(" {4}")
            headerFormat.Append("/fn""ＭＳ ゴシック""/fz""11""/cl""0""/fb0/fu0/fi0")
            headerFormat.Append(" 出力日：/ds")
        End If

        '===============================================================
        '   ヘッダ
        '===============================================================
        Dim strSort As String
        ' The group check takes priority over the term combo: with both set, the suffix is "・選択",
        ' not "・年間". Term value 9 is the full-year selection, and any other term leaves the suffix
        ' empty.
        Dim strGaki As String = ""
        If CType(Me.chkGroup, ComCheckBox).Checked = True Then
            strGaki = "・選択"
        ElseIf Me.cmbGaki.SelectedValue = 9 Then
            strGaki = "・年間"
        End If

        strSort = ""
        ' The sort label follows the same rules as SortJido. Roster order wins when rdbSort1 is
        ' checked; otherwise combo index 0 means total order, and any other index uses the
        ' selected unit name plus "順".
        If CType(Me.rdbSort1, ComRadioButton).Checked = True Then
            strSort = "出席番号順"
        Else
            If CType(Me.cmbTangen, ComClassicComboBox).SelectedIndex <> 0 Then
                strSort = CType(Me.cmbTangen, ComClassicComboBox).Text & "順"
            Else
                strSort = "総合順"
            End If
        End If

        ' The subject and term lookups use the global subject and term codes, not the on-screen
        ' combos. Their result properties are read directly, so both records must exist.
        Dim sybj As SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT.FindData(clsGlobal.G_SubjectCd)
        printer.HeaderString = String.Format(headerFormat.ToString _
            , strGaki _
            , sybj.SubjectNm _
            , C_CL.D_CL_INFO.Nen.ToString & " 年 " & C_CL.D_CL_INFO.Kumi & " 組" _
            , DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, clsGlobal.G_Gaki).NmGaki _
            , strSort)
        '===============================================================
        '   フッタ
        '===============================================================
        footerFormat = New Text.StringBuilder
        ' The footer shows the A, B and C rank counts taken from the three count labels. The
        ' letters A and B use colour indexes 1 and 2, and each count after them is printed in
        ' colour 0.
        footerFormat.Append("        ")
        footerFormat.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""1""/fb0/fu0/fi0")
        footerFormat.Append("A")
        footerFormat.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
        footerFormat.Append(" {0} ")
        footerFormat.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""2""/fb0/fu0/fi0")
        footerFormat.Append("B")
        footerFormat.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
        footerFormat.Append(" {1} C {2}")
        printer.FooterString = String.Format(footerFormat.ToString, lblACnt.Text, lblBCnt.Text, lblCCnt.Text)

    End Sub


    ''' <summary>
    ''' Order matters here. The unit combo must be filled before the saved unit index is checked
    ''' against its item count, and every option control must be set before the sort list is built
    ''' and sorted at the end.
    ''' </summary>
    Protected Overrides Sub ModuleInitialize()

        '担当授業非対応科目は「中」非表示
        C_CL.MiniTestHanei()

        ' 単元名称セット
        Call TangenComboSet()

        'デフォルト値を初期値として設定に利用
        Dim tpd As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        '表示モード
        Dim s01 As String = tpd.S01
        ' Each saved field S01–S10 maps to one option pair. A value other than the listed cases
        ' leaves that control as designed.
        Select Case s01
            Case "1"
                CType(rdbDisp1, ComRadioButton).Checked = True
            Case "2"
                CType(rdbDisp2, ComRadioButton).Checked = True
        End Select
        '並び順
        Dim s02 As String = tpd.S02
        Select Case s02
            Case "1"
                CType(rdbSort1, ComRadioButton).Checked = True
            Case "2"
                CType(rdbSort2, ComRadioButton).Checked = True
        End Select

        '知技漢字表示
        Dim s09 As String = tpd.S09
        Select Case s09
            Case "1"
                CType(rdbKanten1, ComRadioButton).Checked = True
            Case "2"
                CType(rdbKanten2, ComRadioButton).Checked = True
        End Select

        '関意態表示
        Dim s10 As String = tpd.S10
        Select Case s10
            Case "1"
                CType(rdbTaido1, ComRadioButton).Checked = True
            Case "2"
                CType(rdbTaido2, ComRadioButton).Checked = True
        End Select

        '未設定なら、0（総合順）
        If String.IsNullOrEmpty(tpd.S03) Then
            ' S03 holds a combo index, not a unit code. Index 0 is total order, and a saved index
            ' that is no longer within the current list falls back to 0, for example index 5 when
            ' only 4 units exist.
            CType(cmbTangen, ComClassicComboBox).SelectedIndex = 0
        Else
            If CInt(tpd.S03) < CType(cmbTangen, ComClassicComboBox).Items.Count Then
                CType(cmbTangen, ComClassicComboBox).SelectedIndex = CInt(tpd.S03)
            Else
                CType(cmbTangen, ComClassicComboBox).SelectedIndex = 0
            End If
        End If

        '関意態チェックボックスをデフォルトに
        Dim s04 As String = tpd.S04
        ' The check fields use "1" for on and "0" for off. An empty or other value keeps the
        ' designer default.
        Select Case s04
            Case "1"
                CType(chk関意態, ComCheckBox).Checked = True
            Case "0"
                CType(chk関意態, ComCheckBox).Checked = False
        End Select

        'グループのチェックをデフォルトに
        Dim s06 As String = tpd.S06
        Select Case s06
            Case "1"
                CType(chkGroup, ComCheckBox).Checked = True
            Case "0"
                CType(chkGroup, ComCheckBox).Checked = False
        End Select

        '全国平均のチェックをデフォルトに
        Dim s07 As String = tpd.S07
        Select Case s07
            Case "1"
                CType(chkNationalAve, ComCheckBox).Checked = True
            Case "0"
                CType(chkNationalAve, ComCheckBox).Checked = False
        End Select

        '学年平均のチェックをデフォルトに
        Dim s08 As String = tpd.S08
        Select Case s08
            Case "1"
                CType(chkGakunenAve, ComCheckBox).Checked = True
            Case "0"
                CType(chkGakunenAve, ComCheckBox).Checked = False
        End Select


        '関意態チェックボックスオンなら、表示ラジオボタンは有効になる
        If CType(chk関意態, ComCheckBox).Checked = True Then
            ' The attitude display radios can only be chosen while the attitude check is on, so
            ' they follow its restored state.
            Me.rdbTaido1.Enabled = True
            Me.rdbTaido2.Enabled = True
        Else
            Me.rdbTaido1.Enabled = False
            Me.rdbTaido2.Enabled = False
        End If

        Call SetControls()

        ' The load flag is raised only after the defaults have been applied and SetControls has
        ' run.
        _LoadFlag = True


        '国語・社会・数学・理科・外国語以外はグループを無効にする
        If clsGlobal.G_SubjectCd.ToString <> InputCharTypeExtend.ToID(clsCst.教科コード.国語) AndAlso _
            clsGlobal.G_SubjectCd.ToString <> InputCharTypeExtend.ToID(clsCst.教科コード.社会) AndAlso _
            clsGlobal.G_SubjectCd.ToString <> InputCharTypeExtend.ToID(clsCst.教科コード.数学) AndAlso _
            clsGlobal.G_SubjectCd.ToString <> InputCharTypeExtend.ToID(clsCst.教科コード.理科) AndAlso _
            clsGlobal.G_SubjectCd.ToString <> InputCharTypeExtend.ToID(clsCst.教科コード.外国語) Then

            ' For subjects outside the five listed, the group option is hidden and forced off.
            ' This must happen before CreateJidoSortList, which reads chkGroup to choose its unit
            ' source.
            btnGroup.Visible = False
            chkGroup.Enabled = False
            CType(chkGroup, ComCheckBox).Checked = False
            btnGroup.Enabled = False
        Else
            btnGroup.Visible = True
            chkGroup.Enabled = True
            btnGroup.Enabled = True
        End If


        ' 各児童の素得点一覧を作成
        Call CreateJidoSortList()

        ' 各児童を指定された単元・観点の得点順にソート
        Call SortJido()

        '国公算連の観点別授業改善指標表より取得した全国平均取得
        '更新時や平均チェックの切り替え時に再取得しないよう、ここで一度だけ取得する
        GetNatinalAve()

        ' This replaces the Spread focus indicator with the default renderer, passing 1 as its
        ' argument.
        FpSpread1.FocusRenderer = New DefaultFocusIndicatorRenderer(1)

    End Sub

    ''' <summary>
    ''' 検索ボタンの処理
    ''' </summary>
    ''' <param name="Reason">画面表示理由</param>
    ''' <remarks></remarks>
    Protected Overrides Sub ProcSearch(Reason As ComHimaFormB.画面表示理由, ParamArray params() As Object)

        ' 自己評価表ボタン制御
        Dim tsy As TC_SAIYO = C_TCN.L_TC_SAIYO.FindData(1, clsGlobal.G_SubjectCd)
        ' The self-evaluation button is hidden only when an adoption record has a teacher ID and
        ' IchiritsuFlg is not 1. With no teacher ID it stays visible.
        If Not String.IsNullOrEmpty(tsy.TeacherId) Then
            If tsy.IchiritsuFlg = 1 Then
                btnHyoka.Visible = True
            Else
                btnHyoka.Visible = False
            End If
        Else
            btnHyoka.Visible = True
        End If

        'ウインドウ表示理由がコピーでなければ
        If Not Reason = ComHimaFormB.画面表示理由.コピー Then

            '-----------------------------------------------------
            ' 単元情報作成
            '-----------------------------------------------------
            Call MakeupTangenList()

            '-----------------------------------------------------
            ' Spread セットアップ
            '-----------------------------------------------------
            '最大列数
            Dim max_col As Integer = Me.COLS_JIDO + L_TANGEN_INFO.Count
            ' 列数再設定
            Me.FpSpread1.Reset()
            ' Rows 0–6 are the fixed header rows listed below, and row 7 onward holds one row per
            ' student. For example, 30 students give 37 rows.
            Me.FpSpread1_Sheet1.RowCount = C_CL.L_JD_BASE.LIST.Count + 7

            ' The columns are COLS_JIDO student columns followed by one column per entry of
            ' L_TANGEN_INFO, which MakeupTangenList has just rebuilt.
            Me.FpSpread1_Sheet1.ColumnCount = max_col
            ' 単元情報を各列にセット
            Dim colno As Integer
            ' Each data column's TangenKantenInfo is stored as the tag of its row 0 cell.
            ' TangenNameSet and TangenHaitenSet read it back from there whatever row they fill.
            colno = Me.COLS_JIDO
            For Each itm As TangenKantenInfo In L_TANGEN_INFO
                Me.FpSpread1_Sheet1.Cells(0 _
                                          , colno).Tag = itm
                colno += 1
            Next

            ' This draws a right-hand border down the full height of the last column, closing the
            ' grid on the right.
            FpSpread1.CustomCellSetLineOnly(0 _
                , Me.FpSpread1_Sheet1.ColumnCount - 1 _
                , Me.FpSpread1_Sheet1.RowCount - 1 _
                , Me.FpSpread1_Sheet1.ColumnCount - 1 _
                , Color.Black _
                , 1 _
                , False _
                , False _
                , True _
                , False)

            ' This draws a bottom border along the whole last row, closing the grid at the bottom.
            FpSpread1.CustomCellSetLineOnly(Me.FpSpread1_Sheet1.RowCount - 1 _
                , 0 _
                , Me.FpSpread1_Sheet1.RowCount - 1 _
                , Me.FpSpread1_Sheet1.ColumnCount - 1 _
                , Color.Black _
                , 1 _
                , False _
                , False _
                , False _
                , True)
            ' ヘッダーエリアの高さ
            Call Me.SpreadSetSize()
            '--------------------------------------------------------------------------------------------
            ' 各行にラベル名をセット
            '    0 単元      ： 100以下の場合： 100に色でマーキング
            '    1 単元背景  ：
            '    2 観点      ：
            '    3 観点配点  ：
            '    4 全国平均  ：
            '    5 学年平均  ：
            '    6 学級平均  ：
            '    7 以降 - 児童得点
            '--------------------------------------------------------------------------------------------
            ' CELL情報のセットアップ
            Call Me.CellSetInfo()
            ' 0 行目の設定 ( 単元 )
            Call Me.TangenNameSet(0)
            ' 1 行目の設定 ( 単元 / 背景)
            Call Me.TangenHaitenSet(1)
            ' 2 行目の設定 (観点)
            Call Me.KantenNameSet(2)
            ' 3 行目の設定 (観点配点)
            Call Me.HaitenSet(3)

            ' 4 行目の設定 (全国平均)「グループチェックオンなら表示しない」
            If CType(Me.chkGroup, ComControl.ComCheckBox).Checked = False Then
                ' With the group check on, the national average row is left unfilled, and it is
                ' also hidden further down.
                Call NatinalAverageSet(4)
            End If

            ' 6 行目の設定 (学級平均)
            Call ClassAverageSet(6)
            ' 5 行目の設定 (学年平均)
            Call GakunenAverageSet(5)
            '--------------------------------------------------------------------------------------------
            ' 罫線を入れる
            '--------------------------------------------------------------------------------------------
            ' ラベル列に罫線を入れる
            FpSpread1.CustomCellSetLineOnly(0, 0, 6, 0, Color.Black, 1, False, False, True, False)

            ' IDと番号の間に罫線を入れる
            FpSpread1.CustomCellSetLineOnly(7 _
                , COLS_JIDO - 1 _
                , Me.FpSpread1_Sheet1.RowCount - 1 _
                , COLS_JIDO - 1 _
                , Color.Black _
                , 1 _
                , False _
                , False _
                , True _
                , False)

            ' 観点単位に罫線を入れる
            Call KantenLineWrite(2, 6)

            '--------------------------------------------------------------------------------------------
            ' 固定行・列数セット
            '--------------------------------------------------------------------------------------------
            Me.FpSpread1_Sheet1.FrozenRowCount = 7

            ' Seven header rows stay frozen, along with the student columns plus the first
            ' COLS_GAKI data columns.
            Me.FpSpread1_Sheet1.FrozenColumnCount = Me.COLS_JIDO + Me.COLS_GAKI

            ' Background colours are applied only after all the header rows have been filled.
            Call SetCellBackColor()

        End If

        ' 児童データセット
        Call JidoSet(7)

        'コピーでSkipDataLoadされないのでここで呼ぶ
        Call SetRankCount(7)

        '全国平均のチェックボックスオンなら、「４行目」を表示、offなら非表示
        If CType(chkNationalAve, ComControl.ComCheckBox).Checked = True AndAlso _
        CType(chkGroup, ComControl.ComCheckBox).Checked = False Then
            Me.FpSpread1_Sheet1.Rows(4).Visible = True
        Else
            Me.FpSpread1_Sheet1.Rows(4).Visible = False
        End If

        '学年平均チェック有りは表示
        If CType(chkGakunenAve, ComControl.ComCheckBox).Checked = True Then
            Me.FpSpread1_Sheet1.Rows(5).Visible = True
        Else
            Me.FpSpread1_Sheet1.Rows(5).Visible = False
        End If


        ' On a copy the sheet was not rebuilt, so the active cell is kept. Otherwise focus moves
        ' to the first student row, column 2.
        If Not Reason = ComHimaFormB.画面表示理由.コピー Then
            Me.FpSpread1.CustomSetActiveCell(Me.FpSpread1_Sheet1.FrozenRowCount, 2)
        End If

        '観点区分は国語、外国語のみ表示。他は非表示
        Select Case cmbSubject.Text
            ' The second viewpoint display option exists only for Japanese and foreign language
            ' subjects, with subject-specific labels. For every other subject it is blanked and
            ' hidden.
            Case "国語"
                rdbKanten2.Text = "「知技(漢/言)/話聞/書/読」表示"
                ' The Japanese label is longer, so it uses a 9-point font of the same family. The
                ' foreign language label takes its font back from rdbKanten1.
                rdbKanten2.Font = New Font(rdbKanten2.Font.FontFamily, 9)
                rdbKanten2.Visible = True
            Case "外国語"
                rdbKanten2.Text = "「聞/話/読/書」表示"
                rdbKanten2.Font = rdbKanten1.Font
                rdbKanten2.Visible = True
            Case Else
                rdbKanten2.Text = ""
                rdbKanten2.Visible = False
        End Select

        FpSpread1.Focus()

    End Sub


    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <returns></returns>
    Private Function ProcExecute() As Boolean

        ' This function only returns True or rethrows; no path returns False. The outer Finally
        ' disconnects whether the commit succeeds or the rollback runs.
        Try

            'DBConnect
            DBGlobal.G_DB.Connect()
            '書き込み
            Try

                'トランザクションスタート
                DBGlobal.G_DB.BeginTransaction()

                '処理内容
                Dim tpd As TC_PRINT_DEFAULT
                ' The print-default record is built from the current screen options through
                ' SetTC_PRINT_DEFAULT before it is stored and written.
                tpd = Me.SetTC_PRINT_DEFAULT

                '書き込み
                Call DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(tpd)
                ' SetData updates the in-memory list, and this call writes it to the database
                ' inside the open transaction.
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                'コミット
                DBGlobal.G_DB.Commit()

                Return True
            Catch ex As Exception

                '失敗したらロールバック
                DBGlobal.G_DB.RollBack()
                ' The exception is rethrown after the rollback, so the caller sees the failure.
                ' The Finally block still disconnects.
                Throw

            End Try

        Finally
            ' The connection is closed on every path, including when Connect or BeginTransaction
            ' throws.
            DBGlobal.G_DB.DisConnect(True)
        End Try

    End Function

    ''' <summary>
    ''' 国公算連の観点別授業改善指標表より取得した全国平均取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetNatinalAve()

        ' The national averages come from a separate database at P_FixPass through its own clsDB
        ' connection, not from the global connection.
        Dim cDB As New clsDB
        Try
            cDB.Connect(Path.P_FixPass, False)

            ' The averages are loaded for the global grade value and kept in L_FX_KANTEN for later
            ' rebuilds. ModuleInitialize calls this method only once.
            L_FX_KANTEN = New LIST_FX_KANTEN(cDB, clsGlobal.G_Nen)

        Finally
            ' Disconnect runs even if Connect or loading the list throws.
            cDB.DisConnect(True)

        End Try

    End Sub

#Region "ソートキー作成： Private Sub CreateJidoSortList()"
    ''' <summary>
    ''' ソートキー作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateJidoSortList()

        ' The sort list is rebuilt from scratch on every call, with one entry per student in
        ' C_CL.L_JD_BASE.LIST order.
        L_SORT = New List(Of JIDO_SORT)

        '総合順用リスト
        Dim TangenToatlSort As List(Of ComTeacher.TC_TANGEN)

        'グループのチェックがオンなら、フィッティングを参照する
        If CType(chkGroup, ComControl.ComCheckBox).Checked = False Then

            ' With grouping off, units come from the normal unit table. With grouping on, they
            ' come from the grouped table, which is also passed to TotalSubject so the total uses
            ' the same units.
            TangenToatlSort = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd)
        Else
            TangenToatlSort = C_TCN.L_TC_TANGEN_FUKU.PickupTangen(C_TCN, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd)

        End If

        For Each row As JD_BASE In C_CL.L_JD_BASE.LIST

            Dim JidoSotInfo As New JIDO_SORT
            JidoSotInfo.JidoId = row.JidoId
            JidoSotInfo.MeiboNo = row.MeiboNo
            ' ReDim with Count gives Count + 1 slots. Index 0 holds the subject total and indexes
            ' 1..Count hold the units in list order, matching the unit combo indexes used by
            ' SortJido. For example, 3 units give indexes 0–3.
            ReDim JidoSotInfo.Totatsu(TangenToatlSort.Count)
            ReDim JidoSotInfo.Ketsu(TangenToatlSort.Count)

            Dim result_total As JD_RESULT

            'グループのチェックがオンなら、フィッティング使う
            If CType(chkGroup, ComControl.ComCheckBox).Checked = False Then
                ' The grouped overload of TotalSubject receives the grouped unit list. The plain
                ' overload receives no unit list.
                result_total = C_CL.L_JD_TANGEN_KANTEN.TotalSubject(C_CL, row.JidoId, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd)
            Else
                result_total = C_CL.L_JD_TANGEN_KANTEN.TotalSubject(C_CL, row.JidoId, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd, TangenToatlSort)
            End If

            ' A result with Ketsu 1 is stored as rate -1 with Ketsu 1, so in score order such a
            ' student falls below every student with a rate of 0 or more.
            If result_total.Ketsu <> 1 Then
                JidoSotInfo.Totatsu(0) = result_total.TotatuRituEx
                JidoSotInfo.Ketsu(0) = 0
            Else
                JidoSotInfo.Totatsu(0) = -1
                JidoSotInfo.Ketsu(0) = 1
            End If

            'グループのチェックがオフなら単元別の到達率を取得
            If CType(chkGroup, ComControl.ComCheckBox).Checked = False Then

                ' Per-unit rates are filled only with grouping off. With grouping on, indexes 1
                ' and up keep their default values, and only index 0 is meaningful.
                Dim i As Integer = 1
                For Each itm As ComTeacher.TC_TANGEN In TangenToatlSort
                    Dim result As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.GetTangenInfo(C_CL, row.JidoId, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd, itm.TangenCd)

                    If result.Ketsu <> 1 Then
                        JidoSotInfo.Totatsu(i) = result.TotatuRituEx
                        JidoSotInfo.Ketsu(i) = 0
                    Else
                        JidoSotInfo.Totatsu(i) = -1
                        JidoSotInfo.Ketsu(i) = 1
                    End If
                    i += 1
                Next
            End If

            ' Each student is added exactly once, so L_SORT has the same count as the student
            ' list.
            L_SORT.Add(JidoSotInfo)

        Next

    End Sub
#End Region

#Region "児童ソート"
    ''' <summary>
    ''' Both branches are pairwise exchange sorts that compare every later entry with position a and
    ''' swap when the later one should come first. Their cost grows with the square of the class
    ''' size.
    ''' </summary>
    Private Sub SortJido()

        '**************************************************************************
        '  ソート
        '**************************************************************************
        Dim a As Integer
        Dim b As Integer
        ' In roster order only MeiboNo is compared, ascending. Equal numbers are never swapped.
        If CType(rdbSort1, ComControl.ComRadioButton).Checked = True Then
            '出席番号ソート
            For a = 0 To L_SORT.Count - 2
                For b = a + 1 To L_SORT.Count - 1
                    Dim wk1 As JIDO_SORT = L_SORT(a)
                    Dim wk2 As JIDO_SORT = L_SORT(b)
                    '出席番号順ソート
                    If wk1.MeiboNo > wk2.MeiboNo Then
                        L_SORT(a) = wk2
                        L_SORT(b) = wk1
                    End If
                Next
            Next
        Else

            ' In score order the key is the Totatsu slot at the unit combo's selected index, where
            ' 0 is the total, and higher rates come first. For example, rates 80, -1 and 95 end up
            ' ordered 95, 80, -1.
            For a = 0 To L_SORT.Count - 2
                For b = a + 1 To L_SORT.Count - 1

                    Dim wk1 As JIDO_SORT = L_SORT(a)
                    Dim wk2 As JIDO_SORT = L_SORT(b)

                    ' On equal rates, an entry with the higher Ketsu value is moved earlier.
                    ' Otherwise, a smaller roster number is moved earlier.
                    Dim sortFlg As Boolean = False
                    '通常ソート
                    If wk1.Totatsu(CType(cmbTangen, ComControl.ComClassicComboBox).SelectedIndex) < _
                        wk2.Totatsu(CType(cmbTangen, ComControl.ComClassicComboBox).SelectedIndex) Then
                        sortFlg = True
                    ElseIf wk1.Totatsu(CType(cmbTangen, ComControl.ComClassicComboBox).SelectedIndex) = _
                                    wk2.Totatsu(CType(cmbTangen, ComControl.ComClassicComboBox).SelectedIndex) Then
                        '同点の場合
                        If wk1.Ketsu(CType(cmbTangen, ComControl.ComClassicComboBox).SelectedIndex) < _
                            wk2.Ketsu(CType(cmbTangen, ComControl.ComClassicComboBox).SelectedIndex) Then
                            sortFlg = True
                        ElseIf wk1.MeiboNo > wk2.MeiboNo Then
                            sortFlg = True
                        End If
                    End If
                    If sortFlg = True Then
                        L_SORT(a) = wk2
                        L_SORT(b) = wk1
                    End If
                Next
            Next
        End If


    End Sub
#End Region

#Region "行列セット"
    ''' <summary>
    ''' 1行目の設定 ( 単元名 )
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TangenNameSet(ByVal intRow As Integer)

        ' The label cell spans all the student columns, and a bottom border runs across the whole
        ' row.
        FpSpread1_Sheet1.Cells(intRow, 0).Value = Me.NAME_TANGEN_NAME
        FpSpread1_Sheet1.Cells(intRow, 0).ColumnSpan = COLS_JIDO
        FpSpread1.CustomCellSetLineOnly(intRow, 0, intRow, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        ' With no unit columns there is nothing to label.
        If FpSpread1_Sheet1.ColumnCount = COLS_JIDO Then
            Exit Sub
        End If

        For colCnt As Integer = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1
            Dim kantenInfo As TangenKantenInfo = DirectCast(FpSpread1_Sheet1.Cells(0, colCnt).Tag, TangenKantenInfo)
            ' Only columns with Break set start a header group. The columns after it in the group
            ' are covered by its ColumnSpan.
            If kantenInfo.Break = False Then
                Continue For
            End If
            If kantenInfo.DataType = TangenKantenInfo.Enumデータ種別.学期総計 Then
                ' The term-total group is labelled 年間 when the global term is 9, and 学期 otherwise.
                If clsGlobal.G_Gaki = 9 Then
                    FpSpread1_Sheet1.Cells(intRow, colCnt).Value = "年間"
                Else
                    FpSpread1_Sheet1.Cells(intRow, colCnt).Value = "学期"
                End If
                FpSpread1_Sheet1.Cells(intRow, colCnt).ColumnSpan = kantenInfo.ColSpan
                ' This puts a left border on the group's first column over this row and the next.
                ' The following call draws a right border on the group's last column from this row
                ' to the bottom of the sheet. For example, a group starting at column 10 with
                ' ColSpan 3 is closed at column 12.
                FpSpread1.CustomCellSetLineOnly(intRow, colCnt, intRow + 1, colCnt, Color.Black, 1, False, False, True, False)
                FpSpread1.CustomCellSetLineOnly(intRow _
                    , colCnt + kantenInfo.ColSpan - 1 _
                    , FpSpread1_Sheet1.RowCount - 1 _
                    , colCnt + kantenInfo.ColSpan - 1 _
                    , Color.Black _
                    , 1 _
                    , False _
                    , False _
                    , True _
                    , False)
            Else
                ' SyukeiNo -1 marks a plain unit column, which shows the unit name. Any other
                ' value is a grouped column, which shows the group name from TC_FKNAME.
                If kantenInfo.SyukeiNo = -1 Then
                    FpSpread1_Sheet1.Cells(intRow, colCnt).Value = kantenInfo.TC_TANGEN.TangenNm
                Else
                    FpSpread1_Sheet1.Cells(intRow, colCnt).Value = kantenInfo.TC_FKNAME.SyukeiNm
                End If
                FpSpread1_Sheet1.Cells(intRow, colCnt).ColumnSpan = kantenInfo.ColSpan
                FpSpread1.CustomCellSetLineOnly(intRow, colCnt, intRow + 1, colCnt, Color.Black, 1, False, False, True, False)
                FpSpread1.CustomCellSetLineOnly(intRow _
                    , colCnt + kantenInfo.ColSpan - 1 _
                    , FpSpread1_Sheet1.RowCount - 1 _
                    , colCnt + kantenInfo.ColSpan - 1 _
                    , Color.Black _
                    , 1 _
                    , False _
                    , False _
                    , True _
                    , False)
            End If
        Next

    End Sub

    ''' <summary>
    ''' 2行目の設定 ( 単元背景 )
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TangenHaitenSet(ByVal intRow As Integer)

        ' This row shows each unit group's full points and, in the term-total position, their sum.
        FpSpread1_Sheet1.Cells(intRow, 0).Value = Me.NAME_TANGEN_HAITEN
        FpSpread1_Sheet1.Cells(intRow, 0).ColumnSpan = COLS_JIDO
        FpSpread1.CustomCellSetLineOnly(intRow, 0, intRow, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, False, False, False, True)
        If FpSpread1_Sheet1.ColumnCount = COLS_JIDO Then
            Exit Sub
        End If

        ' total gathers the full points of every unit group except the term-total group.
        Dim total As Decimal = 0
        For colCnt As Integer = COLS_JIDO To FpSpread1_Sheet1.Columns.Count - 1
            Dim kantenInfo As TangenKantenInfo = DirectCast(FpSpread1_Sheet1.Cells(0, colCnt).Tag, TangenKantenInfo)
            ' Only columns that start a group are read, so each group is counted once.
            If kantenInfo.Break = False Then
                Continue For
            End If
            If kantenInfo.DataType = TangenKantenInfo.Enumデータ種別.学期総計 Then
                Continue For
            End If
            If kantenInfo.SyukeiNo = -1 Then
                Dim haiten As Integer = kantenInfo.TC_TANGEN.HaitenGoukei
                ' A point total of -1 means none is set. The cell is left blank and nothing is
                ' added to the sum.
                If haiten <> -1 Then
                    FpSpread1_Sheet1.Cells(intRow, colCnt).Value = haiten
                Else
                    FpSpread1_Sheet1.Cells(intRow, colCnt).Value = String.Empty
                End If
                FpSpread1_Sheet1.Cells(intRow, colCnt).ColumnSpan = kantenInfo.ColSpan
                If haiten <> -1 Then total += haiten
            Else
                ' Grouped columns take their points from the info object's own HaitenGoukei. Here
                ' a value of -1 is not checked.
                Dim haiten As Integer = kantenInfo.HaitenGoukei()
                FpSpread1_Sheet1.Cells(intRow, colCnt).Value = haiten
                FpSpread1_Sheet1.Cells(intRow, colCnt).ColumnSpan = kantenInfo.ColSpan
                total += haiten
            End If
        Next
        '総計
        Dim total2 As Double = clsUtil.ToRoundDown(Convert.ToDouble(total), 0)
        ' The sum goes into the first data column and spans COLS_GAKI columns, the same width kept
        ' frozen beside the student columns. For example, groups of 100, 50 and one unset group
        ' give 150.
        FpSpread1_Sheet1.Cells(intRow, COLS_JIDO).Value = clsUtil.gfncEmptyCnvInt(CInt(total2))

        FpSpread1_Sheet1.Cells(intRow, COLS_JIDO).ColumnSpan = Me.COLS_GAKI

    End Sub

#End Region


End Class
