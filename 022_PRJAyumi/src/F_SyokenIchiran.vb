' Declares the controls and fields of the subject findings list form: labels, a FarPoint spread
' grid and its sheet, sub-panels, radio buttons, check boxes, buttons and a combo box. It
' overrides Dispose to release the form's component container before base cleanup. It also holds
' preview coordinates, two dialog references that raise events, fixed layout constants for an info
' area, and a public subject code.
Imports ComDialog.PRT
Imports ComLib.EXL_COLOR
Imports ComLib.Win32API
Imports ComLib
Imports ComTeacher.ComTeacherApp
Imports FarPoint.Win.Spread
Imports PRJ_DotokuInput
Imports ComDialog



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SyokenIchiran
    Inherits ComControl.ComHimaFormC                        '// フォーム

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base class Dispose still runs even if releasing the
        ' component container throws.
        Try
            ' The container is released only on the explicit disposing path and only if it was
            ' created, so a call without disposing never touches it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base cleanup runs last, after this form's own components are released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these fields WithEvents lets Handles clauses bind to the controls' events, and
    ''' assigning a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' The spread control and the sheet view declared after it are separate fields, so code can
    ''' work with either one.
    ''' </summary>
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlGaki As ComControl.ComHimaSubPanel
    Friend WithEvents rdbDisp1 As ComControl.ComRadioButton
    Friend WithEvents rdbDisp2 As ComControl.ComRadioButton
    Friend WithEvents pnlFontControlMeya As ComControl.ComHimaSubPanel
    Friend WithEvents lblMeyasu As System.Windows.Forms.Label
    Friend WithEvents pnlImagePreview As ComControl.ComHimaSubPanel
    Friend WithEvents chkImagePreview As ComControl.ComCheckBox
    Friend WithEvents pnlFontControl As ComControl.ComHimaSubPanel
    Friend WithEvents chkFontControl As ComControl.ComCheckBox
    Friend WithEvents btnBunreiSettei As ComControl.ComHimaButton
    Friend WithEvents btnBunreiSave As ComControl.ComHimaButton
    Friend WithEvents btnBunreiAllSave As ComControl.ComHimaButton
    Friend WithEvents pnlKyoukaSelect As ComControl.ComHimaSubPanel
    Friend WithEvents cmbKyouka As ComControl.ComClassicComboBox
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents btnDotokuAyumi As ComControl.ComHimaButton
    Friend WithEvents lblKyoka As System.Windows.Forms.Label
    Friend WithEvents lblHyoka As System.Windows.Forms.Label
    Friend WithEvents chkFontControl2 As ComControl.ComCheckBox
    Friend WithEvents btnPasteAyumi As ComControl.ComHimaButton
    Friend WithEvents btnGakiPaste As ComControl.ComHimaButton
    Friend WithEvents btnWordChanged As ComControl.ComHimaButton
    Friend WithEvents btnPasteJido As ComControl.ComHimaButton
    Friend WithEvents btnPasteNote As ComControl.ComHimaButton
    Friend WithEvents pnlKeisiki As ComControl.ComHimaSubPanel
    Friend WithEvents rdbKeisiki2 As ComControl.ComRadioButton
    Friend WithEvents rdbKeisiki1 As ComControl.ComRadioButton

    '// 移動時及び範囲選択時の座席番号

    Private _PreviewX As Decimal
    ''' <summary>
    ''' This is Decimal like _PreviewX, and both stay 0 until they are assigned.
    ''' </summary>
    Private _PreviewY As Decimal

    '// 児童点検メニューからの自動文例設定
    Private WithEvents _JidoBunrei As ComDialog.ComJidoBunrei

    '// マウスドラッグ選択時の範囲独自文例設定
    Private WithEvents _DotokuAyumi As PRJ_DotokuInput.F_DotokuAyumi

    '// 直接保存するコントロール

    '// 印刷帳票名

    '// Excel出力関連
    ' 専科優先ボタン

    '// ボタン画像

    '// 桁数等


    '// 色関連

    '// 行背景色

    '// 点列などのデータがある列背景色 

    '// 行、列ヘダー背景色

    '// 行、列ヘダー前景色

    '// 凡例背景色

    '// 読み取り専用背景色１

    '// 読み取り専用背景色２

    Private Const KENIN_WIDTH_EX As Integer = 48        '// 肩インフォメーション幅
    ''' <summary>
    ''' The height equals KENIN_WIDTH_EX, so the info area is a 48 by 48 square.
    ''' </summary>
    Private Const KENIN_HEIGHT_EX As Integer = 48        '// 肩インフォメーション高さ
    ''' <summary>
    ''' A text height of 16 takes one third of the 48-pixel info height.
    ''' </summary>
    Private Const KENIN_T_HEIGHT_EX As Integer = 16        '// 肩インフォメーション内テキスト高さ
    Private Const KENIN_Y_EX As Integer = 0         '// 肩インフォメーションY座標
    ''' <summary>
    ''' This margin is the only Double constant here because 67.5 has a fractional part that an
    ''' Integer cannot hold.
    ''' </summary>
    Private Const KENIN_MARGIN_EX As Double = 67.5      '// 肩インフォメーションマージン

    '// 教科コード
    Public _KYOUKACD As Integer

    '// OR/総合　モード


End Class
