' Event handlers and layout settings for a test-score entry form with two score grids, where the
' checked radio button picks the active grid: rdbTangen uses FpSpread1 and rdbKanten uses
' FpSpread2. The base-class hooks for subject change, class data reload and term change each run
' ProcExecute(True) first. For the 国語 subject code, they then run SetGengo afterwards and close
' the form if it fails. _ExecFlg is raised while those steps and the era checkbox handler run, and
' _LoadFlag silences handlers while checkboxes are set from code. The fields at the end hold
' template names, row and column indexes, sizes, colors, margins and page-break columns for the
' spreadsheet output.
Imports ComTeacher
Imports TaldeLix
Imports ComSpread
Imports ComDialog
Imports ComClass
Imports PRJ_ExcelReadWrite
Imports ComShare
Imports ComShare.GL
Imports ComShare.CS
Imports ComShare.MS
Imports ComTeacher.TC
Imports ComDB
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.CalcEngine
Imports PRJ_TokutenS.cst

Partial Public Class F_TokutenS
    Inherits ComControl.ComHimaFormC

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

#Region "定義"
    '----------------------------------------------------
    '　テスト得点入力画面　定義
    '----------------------------------------------------
    Public Sub New()
        ' The base form is constructed before InitializeComponent builds the designer controls on
        ' top of it.
        MyBase.New()

        '-----<< システム環境設定値の取得 Start >>-----

        '-----<<システム環境設定値の取得 End >>-----

        InitializeComponent()

    End Sub
#End Region

#Region "フォーム"
    Private Sub F_TokutenS_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus goes to the grid of whichever mode is checked; if neither radio button is checked,
        ' no grid gets focus.
        If rdbTangen.Checked Then FpSpread1.Focus()
        If rdbKanten.Checked Then FpSpread2.Focus()
    End Sub

    Private Sub F_TokutenS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Both modes close only _ComTenkey; closing it raises FormClosed, whose handler then
        ' disposes and clears both keypad fields.
        If rdbTangen.Checked AndAlso Me._ComTenkey IsNot Nothing Then Me._ComTenkey.Close()
        If rdbKanten.Checked AndAlso Me._ComTenkey IsNot Nothing Then Me._ComTenkey.Close()
    End Sub

#End Region

#Region "テンキー"
    ''' <summary>
    ''' [単元用]テンキーコントロール
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents _ComTenkey As ComTenkey

    ''' <summary>
    ''' [漢字・技能知識用]テンキーコントロール
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents _ComTenkeyTangen As ComTenkeyTangen

    ''' <summary>
    ''' テンキーが閉じられた時
    ''' </summary>
    Private Sub ComTenkey_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _ComTenkey.FormClosed, _ComTenkeyTangen.FormClosed
        'テンキー破棄
        If Me._ComTenkey IsNot Nothing Then
            ' One handler serves both keypad forms, so whichever one closes, both references are
            ' disposed and set to Nothing, and later IsNot Nothing checks see no keypad.
            Me._ComTenkey.Dispose()
            Me._ComTenkey = Nothing
        End If
        If Me._ComTenkeyTangen IsNot Nothing Then
            Me._ComTenkeyTangen.Dispose()
            Me._ComTenkeyTangen = Nothing
        End If
    End Sub

#End Region

#Region "フィームのサブコントロールのイベント"

    '学期単元一覧の初期値を保持するフィールド
    Private _ExecFlg As Boolean = False                            '処理中フラグ
    Private _TangenCd As String = String.Empty                   '単元コード
    Private _Order As Integer = -1                           '単元の学期順
    Private _NextOrder As Integer = -1                       '次の単元の順番

    ''' <summary>印刷メニュー実行事前処理：単元別集計表印刷処理のみ対応、防止テーブル用を追加</summary>
    Protected Overrides Function OnPreSubjectChanged() As Boolean
        Try
            ' _ExecFlg stays True for the whole of ProcExecute and is cleared in Finally even if
            ' it throws; the result goes back to the base class unchanged.
            _ExecFlg = True
            Return ProcExecute(True) '印刷処理実行
        Finally
            _ExecFlg = False
        End Try
    End Function

    ''' <summary>印刷メニュー実行事後処理：単元別集計表印刷処理のみ対応</summary>
    Protected Overrides Sub OnPostSubjectChanged()
        ' Only for the 国語 subject code is SetGengo run again; a False result closes the form and
        ' nothing else runs.
        If G_SubjectCd.ToString = InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語) Then
            If SetGengo() = False Then
                Me.Close()
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>クラスデータ取り込み時事前処理：単元別集計表印刷処理のみ対応、防止テーブル用を追加</summary>
    Protected Overrides Function OnPreClassDataReload() As Boolean
        ' Unlike the subject and term hooks, this one does not raise _ExecFlg around ProcExecute.
        Return ProcExecute(True) '処理実行
    End Function

    ''' <summary>クラスデータ取り込み時事後処理：単元別集計表印刷処理のみ対応</summary>
    Protected Overrides Sub OnPostClassDataReload()
        If G_SubjectCd.ToString = InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語) Then
            If SetGengo() = False Then
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>学期切替実行事前処理：単元別集計表印刷処理のみ対応、防止テーブル用を追加</summary>
    Protected Overrides Function OnPreGakiChanged() As Boolean
        Try
            _ExecFlg = True
            ' A failed ProcExecute returns False at once, and Finally still clears _ExecFlg before
            ' the return completes.
            If Not ProcExecute(True) Then Return False '処理実行
        Finally
            _ExecFlg = False
        End Try
        Return True
    End Function

    ''' <summary>学期切替実行事後処理：単元別集計表印刷処理のみ対応</summary>
    Protected Overrides Sub OnPostGakiChanged()
        If G_SubjectCd.ToString = InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語) Then
            If SetGengo() = False Then
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' チェックボックスのCheckedChangedイベント
    ''' </summary>
    ''' <param name="sender">イベントの発生したコントロール</param>
    ''' <param name="e">イベントデータを格納しているクラス</param>
    ''' <remarks></remarks>
    Private Sub chkCursor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCursor.CheckedChanged
        ' Skipped while _LoadFlag is set, so changes made from code do not move cells or focus.
        If _LoadFlag Then Exit Sub

        If rdbTangen.Checked Then
            Try
                ' NotValidateFlg suppresses grid validation while the cell-move setting is applied
                ' and focus moves, and Finally always clears it.
                FpSpread1.NotValidateFlg = True
                '値設定
                SetMoveCellAction(FpSpread1)
                'フォーカス設定
                FpSpread1.Focus()
            Finally
                FpSpread1.NotValidateFlg = False
            End Try
        End If

        If rdbKanten.Checked Then
            Try
                FpSpread2.NotValidateFlg = True
                '値設定
                SetMoveCellAction(FpSpread2)
                'フォーカス設定
                FpSpread2.Focus()
            Finally
                FpSpread2.NotValidateFlg = False
            End Try
        End If

    End Sub

#End Region

#Region "漢字ことば削除処理"
    '*****************************************************************************************
    '*  処理概要 : 漢字ことば設定処理
    '*  関 数 名 : chkGengo_CheckedChanged()
    '*  戻 り 値 : -
    '*  機能説明 : 
    '*  備    考 :
    '*****************************************************************************************
    Private Sub chkGengo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGengo.CheckedChanged
        ' Gengo keeps the era code of the last matching unit; OffFlg and OnFlg record whether any
        ' such unit has OFF or ON status.
        Dim Gengo As Integer = 0
        Dim OffFlg As Boolean = False
        Dim OnFlg As Boolean = False
        ' The return comes before Try, so _ExecFlg is left untouched when loading.
        If _LoadFlag Then Return
        Try
            _ExecFlg = True
            '対象教科の単元をチェック
            For Each Tangen As TC_TANGEN In C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)
                '観点の設定されていない単元は参照しない
                If C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, Tangen.TangenCd).Count = 0 Then Continue For
                '知識・技能の観点をもつ単元か
                Dim IsChishiki As Boolean = False
                For Each kanten As TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(G_Gaki, G_SubjectCd, Tangen.TangenCd)
                    ' A unit counts as knowledge/skill if any of its viewpoints has code C_知技知技.
                    If kanten.KantenCd = CS.C_知技知技 Then IsChishiki = True
                Next
                '単元にステータス格納
                If IsChishiki Then
                    ' Any status other than OFF or ON sets neither flag.
                    Select Case Tangen.Status
                        Case CS.Status_OFF
                            OffFlg = True
                        Case CS.Status_ON
                            OnFlg = True
                    End Select
                    '元号区分は格納している
                    Gengo = Tangen.Gengo
                End If
            Next

            '知識・技能の観点をもつ単元が存在し、null,"0","9"のステータスの表示前データがある場合、画面を終了
            If OffFlg OrElse OnFlg Then
                ' Units whose era code equals ペア区分.後 get the Western-calendar messages; any other
                ' code gets the Japanese-era ones.
                If Gengo = CS.clsCst.ペア区分.後 Then
                    Dim MsgID As clsMsg.メッセージID = Nothing
                    ' Not binds tighter than OrElse, so データなし is chosen when no OFF unit exists or
                    ' any ON unit exists. For example, OffFlg True with OnFlg False picks 更新不可,
                    ' while both True picks データなし.
                    If Not OffFlg OrElse OnFlg Then
                        MsgID = clsMsg.メッセージID.チェック_西暦表示_データなし
                    Else
                        MsgID = clsMsg.メッセージID.チェック_西暦表示_更新不可
                    End If
                    Dim result As DialogResult = clsMsg.ShowMessage(Me, MsgID)
                    ' On No, the checkbox is restored from Gengo under _LoadFlag so this handler
                    ' does not run again. The return skips the data change and ProcSearch, while
                    ' Finally still clears _ExecFlg.
                    If result = Windows.Forms.DialogResult.No Then
                        '元の状態に戻す
                        Try
                            _LoadFlag = True
                            Me.chkGengo.Checked = (Gengo = CS.clsCst.ペア区分.後)
                        Finally
                            _LoadFlag = False
                        End Try
                        Me.FpSpread1.Focus()
                        Return
                    End If
                Else
                    Dim MsgID As clsMsg.メッセージID = Nothing
                    If Not OffFlg OrElse OnFlg Then
                        MsgID = clsMsg.メッセージID.チェック_和暦表示_データなし
                    Else
                        MsgID = clsMsg.メッセージID.チェック_和暦表示_更新不可
                    End If
                    Dim result As DialogResult = clsMsg.ShowMessage(Me, MsgID)
                    If result = Windows.Forms.DialogResult.No Then
                        '元の状態に戻す
                        Try
                            _LoadFlag = True
                            Me.chkGengo.Checked = (Gengo = CS.clsCst.ペア区分.後)
                        Finally
                            _LoadFlag = False
                        End Try
                        Me.FpSpread1.Focus()
                        Return
                    End If
                End If
            End If

            'チェックボックス再度使用禁止（データ登録中は選択不可）
            If checkInputExecute() = False Then
                Me._LoadFlag = True
                Me.chkGengo.Checked = (Gengo = CS.clsCst.ペア区分.後)
                Me._LoadFlag = False
                Exit Sub
            End If

            '西暦表示にチェックON
            If Me.chkGengo.Checked Then
                ' Checked copies kanji/word data into the knowledge/skill entries. Unchecked
                ' deletes it and reloads L_JD_TANGEN_KANTEN, and in both cases SetTC_TANGEN then
                ' reloads the units.
                C_CL.KanjiKotobaToChigi(Me.C_TCN, G_Gaki, 0)
            Else
                C_CL.DeleteKanjiKotoba(Me.C_TCN, G_Gaki, 0)
                C_CL.L_JD_TANGEN_KANTEN.SelectList()
            End If

            '単元取得
            SetTC_TANGEN()

        Finally
            _ExecFlg = False
        End Try

        ' This is reached only when no early exit happened, so the grid is fully redrawn from the
        ' changed data.
        Call ProcSearch(画面表示理由.all_refresh)

        ' Undo/redo history is cleared after the data has been replaced underneath the grid.
        Me.ClearUndoRedo()

    End Sub

#End Region

#Region "Excel Creator 10"

    ''' <summary>
    ''' One ComExcel instance is created with the form and kept for its lifetime.
    ''' </summary>
    Dim XlsCreator1 As ComControl.ComExcel = New ComControl.ComExcel

    ''' <summary> 帳票出力設定クラス </summary>
    Dim ExcelOutClass As PRJ_ExcelReadWrite.ExcelReadWrite

    'テンプレートファイル名
    Private EXL_TMP_FILE1 As String = "テスト得点表・集計表【単元別】.xlsx"	'テンプレートファイル名1
    Private EXL_TMP_FILE2 As String = "テスト得点表・集計表【観点別】.xlsx" 'テンプレートファイル名2

	''' <summary>表の行数</summary>
	Dim ROW_TangenNm1 As Integer = 0   '単元名行
	''' <summary>
	''' The *1 rows describe the unit layout, with unit name above viewpoint; the *2 rows describe
	''' the viewpoint layout, with the two header rows swapped.
	''' </summary>
	Dim ROW_TangenHaiten1 As Integer = 1   '単元配点行
	Dim ROW_KantenNm1 As Integer = 2   '観点名行
	Dim ROW_Haiten1 As Integer = 3   '配点数行
	Dim ROW_ClassAvg1 As Integer = 4   '平均数行
	Dim ROW_KantenNm2 As Integer = 0   '観点名行
	Dim ROW_TangenNm2 As Integer = 1   '単元名行
	Dim ROW_Haiten2 As Integer = 2   '配点数行
	Dim ROW_ClassAvg2 As Integer = 3   '平均数行

	''' <summary>ヘッダー行数</summary>
	Dim _HeaderRows As Integer = 0
	''' <summary>ヘッダー列数</summary>
	Dim _HeaderCols As Integer = 0

	''' <summary>罫線用の列</summary>
	Dim COL_MeiboNo As Integer = 0
	''' <summary>
	''' These two columns, roster number and student name, receive ruled borders.
	''' </summary>
	Dim COL_JidoNm As Integer = 1

	''' <summary>単元名行の行高さ</summary>
	Dim SIZE_TangenNmRow As Integer = 30
	''' <summary>観点名行の行高さ</summary>
	Dim SIZE_KantenNmRow As Integer = 80
	''' <summary>
	''' Header rows and data rows share the same 20 height.
	''' </summary>
	Dim SIZE_HeaderRow As Integer = 20
	''' <summary>データ行の行高さ</summary>
	Dim SIZE_DetailRow As Integer = 20

	''' <summary>表の列幅</summary>
	Dim SIZE_MeiboNoCol As Integer = 20
	''' <summary>
	''' The name column is six times as wide as the roster-number column, 120 against 20.
	''' </summary>
	Dim SIZE_JidoNmCol As Integer = 120
	Dim SIZE_KantenCol As Integer = 25
	Dim SIZE_VisibleCol As Integer = 100

	''' <summary>選択行(出力用)</summary>
	Dim E_ROW_Title As Integer = 1
	''' <summary>
	''' Output positions start at 1, unlike the grid indexes above that start at 0.
	''' </summary>
	Dim E_ROW_TangenNm As Integer = 2
	Dim E_ROW_TangenHaiten As Integer = 3
	Dim E_ROW_KantenNm As Integer = 4
	Dim E_ROW_Haiten As Integer = 5
	Dim E_ROW_ClassAvg As Integer = 6
	''' <summary>選択列(出力用)</summary>
	Dim E_COL_Title As Integer = 1
	''' <summary>
	''' Title-line cells for subject, class, term, order and date sit at these fixed columns of row
	''' E_ROW_Title.
	''' </summary>
	Dim E_COL_SubjectNm As Integer = 6
	Dim E_COL_Class As Integer = 12
	Dim E_COL_Gaki As Integer = 20
	Dim E_COL_Order As Integer = 27
	Dim E_COL_Date As Integer = 42

	Dim E_COL_MeiboNo As Integer = 1
	Dim E_COL_JidoNm As Integer = 2
	Dim E_COL_Foot As Integer = 1

	''' <summary>色</summary>
	Dim CLR_Header As Color = CS.clsCst.Color_強調タイトルベース
	Dim CLR_AlternatingRows As Color = CS.clsCst.Color_通常ベース_2
	''' <summary>
	''' Score-flag cells and 所説 cells share the same light gray.
	''' </summary>
	Dim CLR_TenFlg As Color = Color.FromArgb(225, 225, 225)
	Dim CLR_Syosetsu As Color = Color.FromArgb(225, 225, 225)
	Dim CLR_Goukei As Color = Color.Red
	Dim CLR_Gengo As Color = Color.Red
	''' <summary>
	''' Grades A, B and C are drawn in red, green and black.
	''' </summary>
	Dim CLR_A As Color = Color.Red
	Dim CLR_B As Color = Color.Green
	Dim CLR_C As Color = Color.Black

	''' <summary>余白 </summary>
	Dim PRINT_LEFT_MARGIN As Integer = 56
	''' <summary>
	''' Left and top print margins.
	''' </summary>
	Dim PRINT_TOP_MARGIN As Integer = 40

	''' <summary> テストの開始の列をセットする列 </summary>
	Dim _TestStartCols As Integer
	''' <summary> テストの開始の行をセットする行数 </summary>
	Dim _TestStartRows As Integer

	''' <summary>ページ区切りを宣言する</summary>
	'ページ区切りを宣言する
	Private PAGE_BREAK_COLUMN_A3 As Integer = 48
	''' <summary>
	''' Page-break columns follow paper width, from 48 for A3 down to 24 for B5.
	''' </summary>
	Private PAGE_BREAK_COLUMN_A4 As Integer = 28
	Private PAGE_BREAK_COLUMN_B4 As Integer = 40
	Private PAGE_BREAK_COLUMN_B5 As Integer = 24


#End Region

End Class
