' Declares the designer-managed part of a form derived from ComControl.ComHimaFormC, together with
' the form's own fields. The controls are a Spread grid with its sheet, an Excel creator control,
' several buttons, and sub-panels holding check boxes, a label and two radio buttons. Readonly
' strings fix the report title, the Excel save-name pattern, two template file names and two
' button image names. Dispose releases the designer container before handing off to the base form.
Imports System
Imports System.Data.SqlTypes

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports ComClass.CA_JIDOSYORI_SYORI
Imports ComClass.CA_JS_BUNREI_SYORI
Imports ComClass.CA_YOgoTEN_SYUKEI

Imports ComDB.MyOracle

Imports ComDialog

Imports ComLib.ModMain
Imports ComLib.ModHima
Imports ComLib.ModJouhou
Imports ComLib.ModCalendar
Imports ComLib.ModTikuSikiSiyou
Imports ComLib.ModGakuSikiSiyou
Imports ComLib.ModComboBox
Imports ComLib.ModErrSyori
Imports ComLib.ModMessage
Imports ComLib.ModSpreadKihon
Imports ComLib.ModSpreadHimaGamen
Imports ComLib.ModInputData
Imports ComLib.ModPrint

Imports ComShare.Shr_KyoutuInterface
Imports ComShare.Shr_KyoutuInterface.ClsSyokuKinmuTime
Imports ComShare.Shr_KyoutuInterface.ClsGlobal
Imports ComShare.Shr_KyoutuInterface.ClsNendo
Imports ComShare.Shr_KyoutuInterface.ClsSyoribi
Imports ComShare.Shr_KyoutuInterface.ClsTyousasyoGamen
Imports ComShare.Shr_KyoutuInterface.ClsAutoHani
Imports ComShare.Shr_KyoutuInterface.ClsNewWideBunrei
Imports ComShare.Shr_KyoutuInterface.ClsGyouzikan
Imports ComShare.Shr_KyoutuInterface.ClsRishu
Imports ComShare.Shr_KyoutuInterface.ClsNyuryokuNaiyou
Imports ComShare.Shr_KyoutuInterface.ClsNyuryokuNaiyouSyokai

Imports System.Collections.Generic
Imports ExcelCreator.Xls.Creator.v10
Imports ExcelCreator.Shared.v10



<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_SougouL
    Inherits ComControl.ComHimaFormC

#Region " コントロール定義 "

    ''--------------------------------------------------------------------------------------------------------------
    '' Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    ''--------------------------------------------------------------------------------------------------------------
    Friend WithEvents sprBody As ComSpread.ComSpread
    ''' <summary>
    ''' The grid and its sheet are separate fields, so code that works on cells must go through this
    ''' sheet object rather than through the grid alone.
    ''' </summary>
    Friend WithEvents sprBody_Sheet1 As FarPoint.Win.Spread.SheetView

    Friend WithEvents XlsCreator1 As ComControl.ComExcel


    Friend WithEvents btnBunreiSave As ComControl.ComHimaButton
    Friend WithEvents btnBunreiAllSave As ComControl.ComHimaButton
    Friend WithEvents btnBunreiSettei As ComControl.ComHimaButton

    Friend WithEvents pnlFontControlMeya As ComControl.ComHimaSubPanel
    Friend WithEvents pnlImagePreview As ComControl.ComHimaSubPanel
    Friend WithEvents chkImagePreview As ComControl.ComCheckBox
    Friend WithEvents pnlFontControl As ComControl.ComHimaSubPanel
    Friend WithEvents chkFontControl As ComControl.ComCheckBox
    Friend WithEvents lblMeyasu As System.Windows.Forms.Label
    Friend WithEvents pnlGaki As ComControl.ComHimaSubPanel
    ''' <summary>
    ''' These two radio buttons sit in the same panel, so checking one clears the other and the form
    ''' sees one choice at a time.
    ''' </summary>
    Friend WithEvents rdbGakiAll As ComControl.ComRadioButton
    Friend WithEvents rdbGakiNow As ComControl.ComRadioButton
    Friend WithEvents btnGakiPaste As ComControl.ComHimaButton
    Friend WithEvents btnWordChanged As ComControl.ComHimaButton
    Friend WithEvents btnTsuuchihyoPaste As ComControl.ComHimaButton


#End Region

#Region " 自動文例 "

#End Region

#Region " 変数定義 "

    ''' <summary>
    ''' The preview form is created when this form is built, not when it is first shown, so it
    ''' shares this form's lifetime.
    ''' </summary>
    Private _ImagePreview As New PRJ_Preview.F_ImagePreview             ' 3201:総合所見 画像PW

    Private ReadOnly REPORT_NAME As String = "総合的な学習の時間の記録"    ' レポート名

    ''' <summary>
    ''' The {0} placeholder means this is a pattern, not a finished name, until a value is put in
    ''' its place.
    ''' </summary>
    Private ReadOnly EXL_SAVE_FILE As String = "【{0}】総合的な学習の時間の記録.xlsx"    ' Excel保存用ファイル
    Private ReadOnly EXL_TMP_FILE_GAKI As String = "総合的な学習の時間の記録.xlsx"    ' Excel作成用テンプレートファイル(学期別)
    Private ReadOnly EXL_TMP_FILE_ALL As String = "総合的な学習の時間の記録(全学期).xlsx"    ' Excel作成用テンプレートファイル(全学期)

    ''' <summary>
    ''' Declared without New, so the list is Nothing until code elsewhere creates it, and any use
    ''' before that fails.
    ''' </summary>
    Private XlsCreateErrorList As List(Of String)                   ' Excel作成時のエラー項目リスト

    ''' <summary>
    ''' Each of the three cell types is its own instance, so a setting changed on one does not carry
    ''' over to the columns that use the others.
    ''' </summary>
    Private TextCellTypeSGnaiyo As New FarPoint.Win.Spread.CellType.TextCellType        ' 学期(文章)
    Private TextCellTypeSKanten As New FarPoint.Win.Spread.CellType.TextCellType        ' 所見観点
    Private TextCellTypeSHyouka As New FarPoint.Win.Spread.CellType.TextCellType        ' 所見評価

    Private ReadOnly BTN_IMAGE_NAME_TUTI As String = "B_検索置換B"
    Private ReadOnly BTN_IMAGE_NAME_SIO As String = "B_語尾の変換B"

#End Region

    ''' <summary>
    ''' The attribute makes the debugger step over this generated method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose still runs even if disposing the container
        ' throws.
        Try
            ' The container can be Nothing when no components were added to it, and it is released
            ' only on an explicit dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
