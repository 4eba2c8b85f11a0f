' Declares the designer half of a Windows form built on ComHimaFormC: its labels, input edits,
' radio buttons, spread grid and image-preview controls, plus the private state kept for execution
' mode, print preview, Excel output, and grid row, column and colour settings. The Dispose
' override releases the designer-owned components before the base form cleans itself up.
Imports PRJ_Preview
Imports ComNum
Imports ComVb
Imports System.Drawing.Printing
Imports ComBase
Imports ComFunc
Imports ComDB
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_YobiS
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' The components are released only when disposing is True, which is the path from an
            ' explicit Dispose call rather than a finalizer; components stays Nothing when the
            ' designer added no container-owned components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    ''' <summary>
    ''' This is the sheet view shown inside FpSpread1, kept as its own field so sheet-level events
    ''' can be handled through WithEvents.
    ''' </summary>
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ComHimaSubPanel2 As ComControl.ComHimaSubPanel
    Friend WithEvents rdbCursor2 As ComControl.ComRadioButton
    Friend WithEvents rdbCursor1 As ComControl.ComRadioButton
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents txtKIGOZ As ComControl.ComEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtKIGOC As ComControl.ComEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtKIGOX As ComControl.ComEdit
    Friend WithEvents lblMeyasu As System.Windows.Forms.Label
    Friend WithEvents pnlImagePreview As ComControl.ComHimaSubPanel
    Friend WithEvents chkImagePreview As ComControl.ComCheckBox

#Region "共通変数"

    Private _ExecMode As 起動モード        '実行モード

    'DB関連
    Private _Preview As Boolean      '印刷プレビュー（条件チェック設定）

    'プレビュー関連
    Private _PreviewMove As Boolean
    ''' <summary>
    ''' _PreviewX and _PreviewY hold preview coordinates as Decimal, alongside the _PreviewMove
    ''' flag.
    ''' </summary>
    Private _PreviewX As Decimal
    Private _PreviewY As Decimal
    ''' <summary>
    ''' This is an instance of the preview form from the PRJ_Preview library imported above.
    ''' </summary>
    Private _ImagePreview As PRJ_Preview.F_ImagePreview


    Private XlsCreator1 As ComControl.ComExcel


    '一覧部用共通定数
    Private ReadOnly EXL_TMP_FILE As String


    '各シートとRow位置
    Private ReadOnly ROW_Title1 As Integer
    ''' <summary>
    ''' ReadOnly fields like these can be assigned only in a field initializer or a constructor of
    ''' this class, and are fixed after that.
    ''' </summary>
    Private ReadOnly ROW_Title2 As Integer


    '各シートとCol位置
    Private ReadOnly COL_MeiboNo As Integer
    Private ReadOnly COL_JidoNm As Integer
    Private ReadOnly COL_Yobi1 As Integer
    Private ReadOnly COL_Yobi2 As Integer
    Private ReadOnly COL_Yobi3 As Integer
    Private ReadOnly COL_Yobi4 As Integer
    Private ReadOnly COL_Yobi5 As Integer
    Private ReadOnly COL_Yobi6 As Integer
    Private ReadOnly COL_Yobi7 As Integer
    Private ReadOnly COL_Yobi8 As Integer
    Private ReadOnly COL_Yobi9 As Integer
    Private ReadOnly COL_Yobi10 As Integer

    ''' <summary>
    ''' The Color fields are ReadOnly, so each one is set once during construction and cannot be
    ''' changed afterwards.
    ''' </summary>
    Private ReadOnly CLR_AlternatingRows As Color   '縞々背景色
    Private ReadOnly CLR_TenFlg As Color            '点灯時背景色
    Private ReadOnly CLR_HeaderB As Color           'ヘッダー背景色
    Private ReadOnly CLR_HeaderF As Color           'ヘッダー文字色
    Private ReadOnly CLR_Row2 As Color              '青系

    ''' <summary>
    ''' Unlike the ReadOnly fields above, these KENIN values are Const, so they are fixed when the
    ''' code is compiled.
    ''' </summary>
    Private Const KENIN_WIDTH_EX As Integer = 48
    Private Const KENIN_HEIGHT_EX As Integer = 48
    Private Const KENIN_T_HEIGHT_EX As Integer = 16
    Private Const KENIN_Y_EX As Integer = 0
    Private Const KENIN_MARGIN_EX As Double = 67.5

#End Region

End Class
