' Holds the designer-managed half of a sub form derived from ComControl.ComHimaSubFormA. It
' declares the form's controls: a single/multi radio pair with matching panels, six numbered
' checkboxes, a combo box, three radio buttons, message labels and the FpSpread1 grid with its
' sheet. It also declares fixed form and panel sizes, the row and column indices of that sheet,
' and state shared by the form's code (the update flag, a load flag, two list objects and a row
' range). The constructor builds the controls, and Dispose releases the component container before
' the base form.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports GrapeCity.Win.Input
Imports GrapeCity.Win.Input.Interop
Imports ComTangen


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_CLASS
    Inherits ComControl.ComHimaSubFormA

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so base
        ' cleanup is never skipped.
        Try
            ' The container is released only on an explicit Dispose (disposing True). It is also
            ' skipped when it is Nothing, which it is until something assigns it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach event handlers to these
    ''' controls. Friend makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlClassNum As System.Windows.Forms.Panel
    Friend WithEvents rdbMulti As ComControl.ComRadioButton
    Friend WithEvents rdbSingle As ComControl.ComRadioButton
    Friend WithEvents pnlSingle As System.Windows.Forms.Panel
    Friend WithEvents pnlMulti As System.Windows.Forms.Panel
    Friend WithEvents lblTeacherNm As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkNen6 As ComControl.ComCheckBox
    Friend WithEvents chkNen5 As ComControl.ComCheckBox
    Friend WithEvents chkNen4 As ComControl.ComCheckBox
    Friend WithEvents chkNen3 As ComControl.ComCheckBox
    Friend WithEvents chkNen2 As ComControl.ComCheckBox
    Friend WithEvents chkNen1 As ComControl.ComCheckBox
    Friend WithEvents lblMsg1 As System.Windows.Forms.Label
    Friend WithEvents lblMsg2 As System.Windows.Forms.Label
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmbNen As ComControl.ComClassicComboBox
    Friend WithEvents pnlGakisei As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pan2 As System.Windows.Forms.Panel
    Friend WithEvents rdbGakisei3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbGakisei2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbGakisei1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label

    ''' <summary>更新時に呼ばれるフォームでセットするフラグ</summary>
    ''' <remarks>更新時true、追加時false</remarks>
    Private _UpdMode As Boolean = False

    ''' <summary>
    ''' Starts False and is not changed in this part of the class.
    ''' </summary>
    Private _LoadFlg As Boolean = False
    ''' <summary>単元学期情報リスト</summary>
    Private _L_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE = Nothing

    Private _L_FX_DBUNREI As LIST_FX_DBUNREI = Nothing

    ''' <summary>
    ''' StaRow and EndRow both start at 0, so the range they describe is empty-sized until something
    ''' assigns them.
    ''' </summary>
    Private StaRow As Integer = 0
    Private EndRow As Integer = 0

    ''' <summary>サブ画面の幅</summary>
    ReadOnly S_Width1 As Integer = 529
    ''' <summary>
    ''' All three sub-panel widths are 529, while the heights below differ: 200, 200 and 399.
    ''' </summary>
    ReadOnly S_Width2 As Integer = 529
    ReadOnly S_Width3 As Integer = 529

    ''' <summary>サブ画面の高さ</summary>
    ReadOnly S_Height1 As Integer = 200
    ReadOnly S_Height2 As Integer = 200
    ReadOnly S_Height3 As Integer = 399

    ''' <summary>
    ''' These sizes are Public so callers can size the form. Each width is 582, and the heights
    ''' range from 332 to 732.
    ''' </summary>
    Public ReadOnly F_Width1 As Integer = 582
    Public ReadOnly F_Width2_1 As Integer = 582
    Public ReadOnly F_Width2_2 As Integer = 582
    Public ReadOnly F_Width3 As Integer = 582
    Public ReadOnly F_Height1 As Integer = 332
    Public ReadOnly F_Height2_1 As Integer = 582
    Public ReadOnly F_Height2_2 As Integer = 532
    Public ReadOnly F_Height3 As Integer = 732

    ''' <summary>
    ''' Both title-row indices are 0, so the two layouts share the sheet's first row as their title
    ''' row.
    ''' </summary>
    Private ReadOnly ROW_TTL_1 As Integer = 0
    Private ReadOnly ROW_TTL_2 As Integer = 0
    ''' <summary>
    ''' Rows 1 to 8 are the class rows, and no constant names row 9.
    ''' </summary>
    Private ReadOnly ROW_CLASS_1 As Integer = 1
    Private ReadOnly ROW_CLASS_2 As Integer = 2
    Private ReadOnly ROW_CLASS_3 As Integer = 3
    Private ReadOnly ROW_CLASS_4 As Integer = 4
    Private ReadOnly ROW_CLASS_5 As Integer = 5
    Private ReadOnly ROW_CLASS_6 As Integer = 6
    Private ReadOnly ROW_CLASS_7 As Integer = 7
    Private ReadOnly ROW_CLASS_8 As Integer = 8


    ''' <summary>
    ''' These ten constants cover rows 10 to 19 contiguously, after the gap at row 9.
    ''' </summary>
    Private ReadOnly ROW_KKG As Integer = 10
    Private ReadOnly ROW_SYA As Integer = 11
    Private ReadOnly ROW_SAN As Integer = 12
    Private ReadOnly ROW_RKA As Integer = 13
    Private ReadOnly ROW_SEI As Integer = 14
    Private ReadOnly ROW_OGK As Integer = 15
    Private ReadOnly ROW_ZGA As Integer = 16
    Private ReadOnly ROW_KTE As Integer = 17
    Private ReadOnly ROW_TIK As Integer = 18
    Private ReadOnly ROW_ENG As Integer = 19

    ' COL
    Private ReadOnly COL_TTL As Integer = 0

    '' **************************************************************************************************
    '' ** クラス関連カラム定数
    '' **************************************************************************************************
    'FPSPREAD定数

    Private ReadOnly COL_CHK_1 As Integer = 1
    ''' <summary>
    ''' Each of the six column groups takes three adjacent columns: check, kumi, then class ID.
    ''' Group n uses columns 3n-2, 3n-1 and 3n, so group 4 uses 10, 11 and 12. Column 0 is left for
    ''' COL_TTL.
    ''' </summary>
    Private ReadOnly COL_CHK_2 As Integer = 4
    Private ReadOnly COL_CHK_3 As Integer = 7
    Private ReadOnly COL_CHK_4 As Integer = 10
    Private ReadOnly COL_CHK_5 As Integer = 13
    Private ReadOnly COL_CHK_6 As Integer = 16

    Private ReadOnly COL_KUMI_1 As Integer = 2
    Private ReadOnly COL_KUMI_2 As Integer = 5
    Private ReadOnly COL_KUMI_3 As Integer = 8
    Private ReadOnly COL_KUMI_4 As Integer = 11
    Private ReadOnly COL_KUMI_5 As Integer = 14
    Private ReadOnly COL_KUMI_6 As Integer = 17

    Private ReadOnly COL_CLASSID_1 As Integer = 3
    Private ReadOnly COL_CLASSID_2 As Integer = 6
    Private ReadOnly COL_CLASSID_3 As Integer = 9
    Private ReadOnly COL_CLASSID_4 As Integer = 12
    Private ReadOnly COL_CLASSID_5 As Integer = 15
    Private ReadOnly COL_CLASSID_6 As Integer = 18

    ''' <summary>
    ''' The only construction step is InitializeComponent. The size, row and column constants
    ''' already hold their values from their initializers before it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
