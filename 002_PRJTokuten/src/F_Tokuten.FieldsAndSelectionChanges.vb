' Keeps the per-form state and reacts to the base form's subject, class-reload and term (学期)
' change hooks. Each Pre hook runs work before the change, with _ExecFlg set only while it runs
' and reset in Finally even on an exception. Each Post hook sets _LoadFlag and rebuilds the unit
' combo, and the matching Finish hook clears the flag. The class-reload Post hook also tries to
' keep the unit that was selected before the reload.
Imports ComDialog  'CS.clsComDialog

Imports ComShare.CS   '当社のDLLのうちのComShare.CS.dllを参照
Imports ComShare.GL   'クラス・年組等の操作
Imports ComShare.CS.QE  'クエリー操作
Imports ComControl

Imports PRJ_SetteiSyo.ST
Imports PRJ_SetteiSyo.F_SetteiBasic
Imports PRJ_ClassJido.F_ClassJido

Partial Public Class F_Tokuten
    Inherits ComControl.ComHimaFormC

#Region "クラス定数"


#End Region

#Region "クラス変数"
    ''' <summary>
    ''' Declared WithEvents so its FormClosed event is handled below, where it is disposed and set
    ''' to Nothing; a non-Nothing value means the keypad is still open.
    ''' </summary>
    Private WithEvents _ComTenkey As ComTenkey
    ''' <summary>
    ''' True only while OnPreSubjectChanged or OnPreGakiChanged is running.
    ''' </summary>
    Private _ExecFlg As Boolean = False

    ''' <summary>
    ''' Current unit code; empty means no unit is selected, which OnPreGakiChanged checks.
    ''' </summary>
    Private _TangenCd As String = String.Empty

    Private _KantenSu As Integer = 0

    Private _Cursor As Integer = -1
    Private _Order As Integer = -1
    Private _NextOrder As Integer = -1
    Private _TenkeyMoveFlg As Boolean = False
#End Region


#Region "新バージョン対応 初期値定義"

    Private _ComTenkeySin As ComDialog.ComTenkeySin '新テンキー
#End Region

#Region "属性の定数"
    Private CLR_Header As System.Drawing.Color = ComShare.CS.clsCst.Color_強調タイトルベース                '平常の平均テーブル行の色
    Private CLR_AlternatingRows As System.Drawing.Color = ComShare.CS.clsCst.Color_通常ベース_2       '注目の平均テーブル行の色
    Private CLR_TenFlg As System.Drawing.Color = System.Drawing.Color.FromArgb(225, 225, 225)        '得点区分の色
    Private CLR_Syosetsu As System.Drawing.Color = System.Drawing.Color.FromArgb(225, 225, 225)      '小節の色
    Private CLR_Gengo As System.Drawing.Color = System.Drawing.Color.Red                '元号の色
#End Region
#Region "Excel関連項目"

    'クラス定数
    Private ReadOnly XlsCreator1 As ComExcel = New ComExcel

    '使用テンプレートファイル
    Private EXL_TMP_FILE6 As String = "テスト得点表【単元別】.xlsx"
    Private EXL_TMP_FILE7 As String = "テスト得点表【単元別】７列.xlsx"

    '開始列
    Private ROW_Title1 As Integer = 0
    Private ROW_Title2 As Integer = 1

    '開始列
    Private COL_MeiboNo As Integer = 0
    Private COL_JidoNm As Integer = 1
    Private COL_Goukei As Integer = 7
    Private COL_Taido As Integer = 8
    Private COL_JidoId As Integer = 9

    '結
    Private COL_Ketsu As Integer = 15

    Private E_ROW_Title As Integer = 1
    Private E_ROW_TangenNm As Integer = 3
    Private E_ROW_TangenHaiten As Integer = 4
    Private E_ROW_KantenNm As Integer = 5
    Private E_ROW_Haiten As Integer = 6

    Private E_COL_SubjectNm As Integer = 1
    Private E_COL_Class As Integer = 5
    Private E_COL_Gaki As Integer = 9
    Private E_COL_Date As Integer = 11

    Private E_COL_MeiboNo As Integer = 2
    Private E_COL_JidoNm As Integer = 3
    Private E_COL_Goukei As Integer = 9

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub F_Tokuten_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the keypad raises its FormClosed event, and the handler below disposes it and
        ' clears the field.
        If Not _ComTenkey Is Nothing Then

            _ComTenkey.Close()

        End If

    End Sub

    Private Sub ComTenkey_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _ComTenkey.FormClosed

        _ComTenkey.Dispose()
        _ComTenkey = Nothing

    End Sub

#Region ""

    ''' <summary>
    ''' Passes ProcExecute's result straight back to the base class, and clears the flag on every
    ''' path out.
    ''' </summary>
    Protected Overrides Function OnPreSubjectChanged() As Boolean

        Try
            _ExecFlg = True

            Return ProcExecute()

        Finally
            _ExecFlg = False
        End Try


    End Function

    Protected Overrides Sub OnPostSubjectChanged()


        ' Set before the combo is rebuilt and cleared in OnFinishSubjectChanged, so it marks the
        ' whole reload.
        _LoadFlag = True

        SetTangenCombo()

        Me.btnReadClicp.Visible = False
        Me.btnDeziPoke.Visible = False
    End Sub
    Protected Overrides Sub OnFinishSubjectChanged()
        _LoadFlag = False

    End Sub

    Protected Overrides Function OnPreClassDataReload() As Boolean
        Return ProcExecute()

    End Function
    Protected Overrides Sub OnPostClassDataReload()

        _LoadFlag = True

        ' SetTangenCombo rebuilds the list, so the previous code is saved first and then selected
        ' again by value. If that code is not in the new list, SelectedValue stays Nothing and the
        ' combo is cleared.
        Dim KeepTangenCd = _TangenCd
        SetTangenCombo()
        Me.cmbTangenCd.SelectedValue = KeepTangenCd

        If Me.cmbTangenCd.SelectedValue Is Nothing Then
            ClearTangenCombo()
        Else
            ' The selected value is turned into a string even when it is Nothing, and the unit
            ' record is then looked up by term, subject and unit code.
            _TangenCd = ComShare.clsUtil.gfncNothingCnvStr(CStr(cmbTangenCd.SelectedValue))
            _TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(G_Gaki, G_SubjectCd, _TangenCd)

        End If

    End Sub

    Protected Overrides Sub OnFinishClassChanged()
        _LoadFlag = False

    End Sub
#End Region
#Region "学期変更開始前"

    Protected Overrides Function OnPreGakiChanged() As Boolean
        Try
            _ExecFlg = True

            ' SetJD_TEST runs only when a unit is selected. The function always returns True, so
            ' this hook never stops the term change.
            If _TangenCd <> String.Empty Then

                SetJD_TEST()

            End If
            Return True

        Finally
            _ExecFlg = False
        End Try

    End Function
    Protected Overrides Sub OnPostGakiChanged()

        ' Same pattern as the subject change: set the flag, rebuild the combo, hide the two
        ' buttons, and clear the flag in OnFinishGakiChanged.
        _LoadFlag = True

        SetTangenCombo()

        Me.btnReadClicp.Visible = False
        Me.btnDeziPoke.Visible = False
    End Sub
    Protected Overrides Sub OnFinishGakiChanged()
        _LoadFlag = False
    End Sub

#End Region

End Class
