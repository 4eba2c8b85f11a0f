Partial Class F_Ikkatsu
    Inherits ComControl.ComHimaFormC

#Region "Windows フォーム デザイナーで必要です。"
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents txtSinnen As ComControl.ComNumber
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents txtSintuki As ComControl.ComNumber
    Friend WithEvents txtSinhi As ComControl.ComNumber
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTaihi As ComControl.ComNumber
    Friend WithEvents txtTaituki As ComControl.ComNumber
    Friend WithEvents txtTainen As ComControl.ComNumber
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread2 As ComSpread.ComSpread
    Friend WithEvents FpSpread2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents ComHimaSubPanel2 As ComControl.ComHimaSubPanel
    Friend WithEvents btnHyokaFnc As ComControl.ComHimaButton
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents rdbCursor2 As ComControl.ComRadioButton
    Friend WithEvents rdbCursor1 As ComControl.ComRadioButton
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents lblTab As System.Windows.Forms.Label
#End Region

    Public Property SelectTabIndex As Integer = 0
    Public Property TC_PRINT_DEFAULT As ComTeacher.TC_PRINT_DEFAULT = Nothing              '印刷デフォルト
    Public Property TC_PRINT_DEFAULT_NAME As String = String.Empty

    Private _ExecMode As 起動モード = 起動モード.児童情報
    Public WriteOnly Property ExecMode As 起動モード
        Set(value As 起動モード)
            _ExecMode = value
        End Set
    End Property

    Private WithEvents _ComTenkey As F_TenkeySin = Nothing
    Private _OutPutDateCol As Integer = 1
    Private _RightClick As Boolean = False
    Private XlsCreator1 As New ComControl.ComExcel()
    Private EXL_TMP_FILE As String = "読書と身体の記録.xlsx"
    Private TC_PRINT_AYUMI_NAME As String = "F_JidoBodyAyumi"

    Private ROW_Title1 As Integer = 0
    Private ROW_Title2 As Integer = 1
    Private ROW_Title3 As Integer = 2

    Private COL_MeiboNo As Integer = 0
    Private COL_JidoNm As Integer = 1
    Private COL_Seinen As Integer = 2
    Private COL_Seituki As Integer = 3
    Private COL_Seihi As Integer = 4
    Private COL_Dokusho As Integer = 5
    Private COL_Hight As Integer = 6
    Private COL_Weight As Integer = 7
    Private COL_Zako As Integer = 8
    Private COL_EyeR As Integer = 9
    Private COL_EyeL As Integer = 10
    Private COL_EyeB As Integer = 11
    Private COL_EarR As Integer = 12
    Private COL_EarL As Integer = 13
    Private COL_EarB As Integer = 14
    Private COL_SMemo As Integer = 15

    Private COL_Tai11R As Integer = 2
    Private COL_Tai12R As Integer = 3
    Private COL_Tai11L As Integer = 4
    Private COL_Tai12L As Integer = 5
    Private COL_Tai1 As Integer = 6
    Private COL_Tai2 As Integer = 7
    Private COL_Tai31 As Integer = 8
    Private COL_Tai32 As Integer = 9
    Private COL_Tai41 As Integer = 10
    Private COL_Tai42 As Integer = 11
    Private COL_Tai5 As Integer = 12
    Private COL_Tai6 As Integer = 13
    Private COL_Tai71 As Integer = 14
    Private COL_Tai72 As Integer = 15
    Private COL_Tai81 As Integer = 16
    Private COL_Tai82 As Integer = 17
    Private COL_TaiVal As Integer = 18
    Private COL_Taisou As Integer = 19

    Private Color_Tab1 As Color = Color.FromArgb(250, 250, 240)
    Private Color_Tab2 As Color = Color.Gainsboro

    Private KENIN_WIDTH_EX As Integer = 48
    Private KENIN_HEIGHT_EX As Integer = 48
    Private KENIN_T_HEIGHT_EX As Integer = 16
    Private KENIN_Y_EX As Integer = 0
    Private KENIN_MARGIN_EX As Decimal = 67.5D

    Private CLR_Header As Color = Color.FromArgb(245, 240, 220)
    Private CLR_AlternatingRows As Color = Color.FromArgb(247, 247, 240)
    Private CLR_TenFlg As Color = Color.FromArgb(225, 225, 225)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub F_Ikkatsu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If _ComTenkey IsNot Nothing Then
            _ComTenkey.Close()
        End If
    End Sub

    Private Sub ComTenkey_FormClosed(sender As Object, e As FormClosedEventArgs) Handles _ComTenkey.FormClosed
        If _ComTenkey IsNot Nothing Then
            _ComTenkey.Dispose()
            _ComTenkey = Nothing
        End If
    End Sub

    Protected Overrides Function OnPreClassDataReload() As Boolean
        Return ProcExecute()
    End Function

    Protected Overrides Function OnPreGakiChanged() As Boolean
        SetJD_BASE()
        SetJD_INFO(False, -1)
        If _ExecMode = 起動モード.通知表 Then
            SetJD_AYUMI_JIDO()
        End If
        Return True
    End Function

    Private Sub rdbCursor_CheckedChanged(sender As Object, e As EventArgs) Handles rdbCursor2.CheckedChanged, rdbCursor1.CheckedChanged
        ControlCursor()
        If TabControl1.SelectedTab Is TabPage1 Then
            FpSpread1.Focus()
        ElseIf TabControl1.SelectedTab Is TabPage2 Then
            FpSpread2.Focus()
        End If
    End Sub

    Protected Overrides Sub OnTenkeyButton()
        If _ComTenkey IsNot Nothing Then
            Return
        End If
        _ComTenkey = New F_TenkeySin()
        _ComTenkey.SetStartPosition(Me)
        _ComTenkey.OyaForm = Nothing
        _ComTenkey.OyaFormAll = Me
        _ComTenkey.OyaFpSpread1 = FpSpread1
        _ComTenkey.OyaFpSpread2 = FpSpread2
        _ComTenkey.Show(Me)
        Me.Focus()
    End Sub

    Private Sub btnHyokaFnc_Click(sender As Object, e As EventArgs) Handles btnHyokaFnc.Click
        Dim result As DialogResult = DialogResult.Cancel
        Using frm As New F_SetKijun()
            result = frm.ShowDialog(GetWindow())
        End Using
        If result = DialogResult.OK Then
            ControlTai(-1)
        End If
    End Sub

    Protected Overrides Sub OnPrintButton()
        Dim result As DialogResult = DialogResult.Cancel
        Using frm As New ComDialog.ComKenin()
            frm.ExecMode = ComDialog.ComKenin.起動モード.印刷
            result = frm.ShowDialog(GetWindow())
        End Using
        If result = DialogResult.OK Then
            SetJD_BASE()
            SetJD_INFO(False, -1)
            If _ExecMode = 起動モード.通知表 Then
                SetJD_AYUMI_JIDO()
            End If
            ProcPrint()
        End If
    End Sub

    Protected Overrides Sub OnExcelButton()
        Dim result As DialogResult = DialogResult.Cancel
        Using frm As New ComDialog.ComKenin()
            frm.ExecMode = ComDialog.ComKenin.起動モード.エクセル
            result = frm.ShowDialog(GetWindow())
        End Using
        If result = DialogResult.OK Then
            SetJD_BASE()
            SetJD_INFO(False, -1)
            If _ExecMode = 起動モード.通知表 Then
                SetJD_AYUMI_JIDO()
            End If
            ProcExcel()
        End If
    End Sub

    Protected Overrides Function OnCloseButton() As Boolean
        If ProcExecute() Then
            SelectTabIndex = TabControl1.SelectedIndex
            Return True
        End If
        Return False
    End Function
End Class
