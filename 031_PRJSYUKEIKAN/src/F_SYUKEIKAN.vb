' Designer-side part of the form class. It declares the form's controls: a spreadsheet grid and
' its sheet, an Excel output component, and option panels holding check boxes, radio buttons and a
' combo box. It also holds the grid layout constants and handles component disposal. The layout
' constants fix six header rows, indexed 0 to 5, and two fixed leading columns, indexed 0 and 1.
Imports ComClass.CFBASE
Imports ComClass.CFCLS
Imports ComClass.CFEXC1
Imports ComClass.CFSPR
Imports ComClass.CFDEF
Imports ComLib.LIB

Imports ComDB.DB
Imports ComTangen.TANGEN
Imports ComTeacher.TEACHER
Imports TaldeLix.SYS

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SYUKEIKAN
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form's Dispose runs even if disposing the component
        ' container throws.
        Try
            ' components stays Nothing when no designer components were added, and it is released
            ' only on explicit disposal, not from a finalizer.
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
    ''' WithEvents lets handler methods in the other part of the class attach to these controls
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents btnHyoka As ComControl.ComHimaButton
    Friend WithEvents lblZenkoku As System.Windows.Forms.Label
    Friend WithEvents chkZenkokuAve As ComControl.ComCheckBox
    Friend WithEvents pnlKanitai As ComControl.ComHimaSubPanel
    Friend WithEvents chkKanitai As ComControl.ComCheckBox
    Friend WithEvents pnlOrder As ComControl.ComHimaSubPanel
    Friend WithEvents cmbKanten As ComControl.ComClassicComboBox
    Friend WithEvents rdbSortSeiseki As ComControl.ComRadioButton
    Friend WithEvents rdbSortSyusekiNo As ComControl.ComRadioButton
    Friend WithEvents pnlTokuten As ComControl.ComHimaSubPanel
    Friend WithEvents rdbDispHyoka As ComControl.ComRadioButton
    Friend WithEvents rdbDispScore As ComControl.ComRadioButton
    Friend WithEvents pnlZenkoku As ComControl.ComHimaSubPanel
    Friend WithEvents chkGakunenAve As ComControl.ComCheckBox
    Friend WithEvents ComHimaSubPanel4 As ComControl.ComHimaSubPanel
    Friend WithEvents rdbKanten2 As ComControl.ComRadioButton
    Friend WithEvents rdbKanten1 As ComControl.ComRadioButton
    Friend WithEvents rdbTaido2 As ComControl.ComRadioButton
    Friend WithEvents rdbTaido1 As ComControl.ComRadioButton

#Region "定数"
    ''' <summary>
    ''' These lists are not initialized here, so they are Nothing until something assigns them.
    ''' </summary>
    Private L_FX_KANTEN As ComTangen.LIST_FX_KANTEN   '観点座標

    Private L_Kanten As List(Of KANTEN_INFO)    '観点リスト
    Private L_SORT As List(Of JIDO_SORT)        '自動抽出ソートリスト

    ''' <summary>
    ''' Equals the count of header row indexes Row_Kanten (0) through Row_Class (5), so the first
    ''' body row is index 6.
    ''' </summary>
    Private Const FIXED_ROWS As Integer = 6     '6
    Private Const FOOTER_ROWS As Integer = 4 'フッタ行数
    ''' <summary>
    ''' Covers Col_MeiboNo (0) and Col_Jido (1), so the remaining columns start at index 2.
    ''' </summary>
    Private Const FIXED_COLS As Integer = 2   '固定列
    Private Const COLS_Gaki As Integer = 5      '員列以降

    Private Const Row_Kanten As Integer = 0
    Private Const Row_Tangen As Integer = 1
    Private Const Row_Haiten As Integer = 2
    Private Const Row_Zenkoku As Integer = 3
    Private Const Row_Gakunen As Integer = 4
    Private Const Row_Class As Integer = 5

    Private Const Col_MeiboNo As Integer = 0
    Private Const Col_Jido As Integer = 1

    Private Const FontNmae As String = "ＭＳ ゴシック"
    Private Const FontSize As Single = 9.0F

#End Region

    Private StyleModel As Object

End Class
