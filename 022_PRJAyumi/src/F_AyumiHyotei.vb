' A partial Windows Forms class derived from ComControl.ComHimaSubFormA that declares state
' fields, fixed row and column indexes for two kinds of FarPoint spread sheets, enabled and
' disabled cell colors, and its designer controls. Those controls are one main spread, a tab
' control with ten pages, ten panels each paired with a sub spread, two radio buttons, a button
' and several labels. The constructor builds the controls, and Dispose releases the component
' container before handing off to the base form.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_AyumiHyotei
    Inherits ComControl.ComHimaSubFormA

#Region "メンバー変数"
    ''' <summary>
    ''' Starts as 起動モード.通知表; no shown code assigns it later.
    ''' </summary>
    Private _ExecMode As 起動モード = 起動モード.通知表
    ''' <summary>
    ''' Public, so callers can set it before showing the form; defaults to 3.
    ''' </summary>
    Public Dankai As Integer = 3
    Private _LoadFlg As Boolean = False
    ''' <summary>
    ''' Defaults to 10, the same count as the ten tab pages, panels and sub spreads declared below.
    ''' </summary>
    Private _SubjectCount As Integer = 10
#End Region

#Region "メンバー定数"
    ''' <summary>
    ''' Row 0 of the main sheet is its title row.
    ''' </summary>
    Private ReadOnly ROW_HYO_TITLE As Integer = 0
    ''' <summary>
    ''' The subject name takes column 0, so each Hyotei column index is its number minus one:
    ''' Hyotei2 is 1 and Hyotei5 is 4.
    ''' </summary>
    Private ReadOnly COL_HYO_SubjectNm As Integer = 0
    Private ReadOnly COL_HYO_Hyotei2 As Integer = 1
    Private ReadOnly COL_HYO_Hyotei3 As Integer = 2
    Private ReadOnly COL_HYO_Hyotei4 As Integer = 3
    Private ReadOnly COL_HYO_Hyotei5 As Integer = 4
    ''' <summary>
    ''' Row 0 of each sub sheet is its title row.
    ''' </summary>
    Private ReadOnly ROW_SUB_TITLE As Integer = 0
    ''' <summary>
    ''' Columns 0 to 2 hold HyokaA to HyokaC, followed by Sum in column 3 and Avg in column 4.
    ''' </summary>
    Private ReadOnly COL_SUB_HyokaA As Integer = 0
    Private ReadOnly COL_SUB_HyokaB As Integer = 1
    Private ReadOnly COL_SUB_HyokaC As Integer = 2
    Private ReadOnly COL_SUB_Sum As Integer = 3
    Private ReadOnly COL_SUB_Avg As Integer = 4
    ''' <summary>
    ''' Color.Empty gives enabled cells no explicit color of their own, unlike the fixed gray below.
    ''' </summary>
    Private ReadOnly CLR_Enabled As System.Drawing.Color = System.Drawing.Color.Empty
    ''' <summary>
    ''' A light gray where red, green and blue are each 225.
    ''' </summary>
    Private ReadOnly CLR_Disabled As Drawing.Color = System.Drawing.Color.FromArgb(225, 225, 225)
#End Region

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' InitializeComponent creates the controls; until it runs, every WithEvents field below is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'コンポーネント デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class handle the control's events through Handles clauses.
    ''' </summary>
    Friend WithEvents pnlFnc As ComControl.ComHimaSubPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rdbHyotei2 As ComControl.ComRadioButton
    Friend WithEvents rdbHyotei1 As ComControl.ComRadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMsg2 As System.Windows.Forms.Label
    Friend WithEvents lblMsg1 As System.Windows.Forms.Label
    Friend WithEvents FpSpreadHyo As ComSpread.ComSpread
    Friend WithEvents FpSpreadHyo_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TabCtl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents btnFncAll As ComControl.ComButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents FpSpreadSub1 As ComSpread.ComSpread
    Friend WithEvents FpSpreadSub1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadSub2 As ComSpread.ComSpread
    Friend WithEvents FpSpreadSub2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadSub3 As ComSpread.ComSpread
    Friend WithEvents FpSpreadSub3_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadSub4 As ComSpread.ComSpread
    Friend WithEvents FpSpreadSub4_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadSub5 As ComSpread.ComSpread
    Friend WithEvents FpSpreadSub5_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadSub6 As ComSpread.ComSpread
    Friend WithEvents FpSpreadSub6_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadSub7 As ComSpread.ComSpread
    Friend WithEvents FpSpreadSub7_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadSub8 As ComSpread.ComSpread
    Friend WithEvents FpSpreadSub8_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadSub9 As ComSpread.ComSpread
    Friend WithEvents FpSpreadSub9_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadSub10 As ComSpread.ComSpread
    Friend WithEvents FpSpreadSub10_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblMsg5 As System.Windows.Forms.Label
    Friend WithEvents lblMsg4 As System.Windows.Forms.Label

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures the base form's Dispose still runs if disposing the components
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' skipped.
            If disposing Then
                ' components can be Nothing when no component was added to the container.
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
#End Region
End Class
