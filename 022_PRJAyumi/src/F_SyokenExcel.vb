' Holds the designer-side half of a sub-form built on ComHimaSubFormA. It declares the form's
' WithEvents controls, such as panels, a progress bar, combo boxes, radio buttons, check boxes,
' edits and labels. It also holds constants for an Excel template name and a save-name pattern,
' size and position values grouped under the 顔印 region, and state fields for columns, rows and
' evaluation settings that start at fixed defaults.
Imports ComControl.ComControlDefault
Imports ComLib
Imports ComClass

Imports ComDB
Imports System.Drawing.Printing
Imports GrapeCity.Win.Editors
Imports FarPoint.Win

Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices

''' <summary>
''' ExcelCreator版 所見一覧Form
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SyokenExcel
    Inherits ComControl.ComHimaSubFormA

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the container is left alone and only the base class is
            ' called; the Nothing check covers a form that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlGaki As ComControl.ComHimaSubPanel
    Friend WithEvents S_BAR1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cmbGaki As ComControl.ComClassicComboBox
    Friend WithEvents pnlNenkan As ComControl.ComHimaSubPanel
    Friend WithEvents rdbNenkan2 As ComControl.ComRadioButton
    Friend WithEvents rdbNenkan1 As ComControl.ComRadioButton
    Friend WithEvents ComHimaSubPanel3 As ComControl.ComHimaSubPanel
    Friend WithEvents chkKomoku5 As ComControl.ComCheckBox
    Friend WithEvents chkKomoku4 As ComControl.ComCheckBox
    Friend WithEvents chkKomoku3 As ComControl.ComCheckBox
    Friend WithEvents chkKomoku2 As ComControl.ComCheckBox
    Friend WithEvents chkKomoku1 As ComControl.ComCheckBox
    Friend WithEvents rdbGaikokugo2 As ComControl.ComRadioButton
    Friend WithEvents rdbGaikokugo1 As ComControl.ComRadioButton
    Friend WithEvents pnlFnc2 As ComControl.ComHimaSubPanel
    Friend WithEvents txtKenin5 As ComControl.ComEdit
    Friend WithEvents txtKenin4 As ComControl.ComEdit
    Friend WithEvents txtKenin3 As ComControl.ComEdit
    Friend WithEvents txtKenin2 As ComControl.ComEdit
    Friend WithEvents txtKenin1 As ComControl.ComEdit
    Friend WithEvents lblKenin5Arrow As System.Windows.Forms.Label
    Friend WithEvents lblKenin5 As System.Windows.Forms.Label
    Friend WithEvents lblKenin4Arrow As System.Windows.Forms.Label
    Friend WithEvents lblKenin4 As System.Windows.Forms.Label
    Friend WithEvents lblKenin3Arrow As System.Windows.Forms.Label
    Friend WithEvents lblKenin3 As System.Windows.Forms.Label
    Friend WithEvents lblKenin2Arrow As System.Windows.Forms.Label
    Friend WithEvents lblKenin2 As System.Windows.Forms.Label
    Friend WithEvents lblKenin1Arrow As System.Windows.Forms.Label
    Friend WithEvents lblKenin1 As System.Windows.Forms.Label
    Friend WithEvents lblKenin As System.Windows.Forms.Label
    Friend WithEvents cmbKenin As ComControl.ComClassicComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rdbType2 As ComControl.ComRadioButton
    Friend WithEvents rdbType1 As ComControl.ComRadioButton
    Friend WithEvents pnlSyoken As System.Windows.Forms.Panel

#Region "定数の定義"

#Region "通知表レイアウト1号紙([93、94、95、96A、96]号紙[1号紙標準様式])"

    Private Const EXL_TMP_FILE As String = "所見一覧.xlsx"
    ''' <summary>
    ''' String.Format placeholders are out of order: {1} fills the brackets and {0} the name prefix,
    ''' so String.Format(EXL_SAVE_FILE, "A", "B") gives "【B】A所見一覧.xlsx".
    ''' </summary>
    Private Const EXL_SAVE_FILE As String = "【{1}】{0}所見一覧.xlsx"

    '書き込み列数(出欠の記録列から特別活動の記録列まで)
    Private Const EXL_SYOKEN_COLS As Integer = 14

#End Region

#Region "顔印"

    ''' <summary>
    ''' ReadOnly instance fields rather than Const, so each is fixed once the form is constructed.
    ''' </summary>
    Private ReadOnly KENIN_WIDTH As Integer = 60
    Private ReadOnly KENIN_HEIGHT As Integer = 80
    Private ReadOnly KENIN_T_HEIGHT As Integer = 20
    Private ReadOnly KENIN_Y As Integer = 10
    Private ReadOnly KENIN_MARGIN As Integer = 55

    ''' <summary>
    ''' One X value per paper size; in each size the _L value is smaller than the _U value, for
    ''' example A4 gives 707 against 1052, and A4_U equals A3_L.
    ''' </summary>
    Private ReadOnly KENIN_X_A3_L As Integer = 1052
    Private ReadOnly KENIN_X_A4_L As Integer = 707
    Private ReadOnly KENIN_X_B4_L As Integer = 890
    Private ReadOnly KENIN_X_B5_L As Integer = 597

    Private ReadOnly KENIN_X_A3_U As Integer = 1528
    Private ReadOnly KENIN_X_A4_U As Integer = 1052
    Private ReadOnly KENIN_X_B4_U As Integer = 1308
    Private ReadOnly KENIN_X_B5_U As Integer = 888
#Region "拡張用"
    ''' <summary>
    ''' KENIN_MARGIN_EX is a Double (67.5) while KENIN_MARGIN is an Integer, so arithmetic with it
    ''' yields a Double that needs converting before use as an Integer coordinate.
    ''' </summary>
    Private ReadOnly KENIN_WIDTH_EX As Integer = 48
    Private ReadOnly KENIN_HEIGHT_EX As Integer = 48
    Private ReadOnly KENIN_T_HEIGHT_EX As Integer = 16
    Private ReadOnly KENIN_Y_EX As Integer = 0
    Private ReadOnly KENIN_MARGIN_EX As Double = 67.5
#End Region
#End Region

#End Region

    '----20151005
    Private _LoadFlag As Boolean = True
    '----20151005


    Private _ColList As New List(Of SyokenExcelColInfo)
    ''' <summary>
    ''' Row and column positions start at 0.
    ''' </summary>
    Private _StartRow As Integer = 0
    Private _StartCol As Integer = 0
    Private _FooterRow As Integer = 0
    Private _LastRow As Integer = 0

    ''' <summary>
    ''' The three level counts start at 0.
    ''' </summary>
    Private _HyokaDankai As Integer = 0
    Private _HyoteiDankai As Integer = 0
    Private _HyokaHyoteiDankai As Integer = 0

    ''' <summary>
    ''' The three symbol strings start as String.Empty rather than Nothing, so string operations on
    ''' them don't hit a null reference.
    ''' </summary>
    Private _HyokaKigo3 As String = String.Empty
    Private _HyokaKigo2 As String = String.Empty
    Private _HyokaKigo1 As String = String.Empty

End Class
