' Declares a designer-managed form part deriving from ComHimaFormC, holding two FarPoint spreads,
' option panels with radio buttons and check boxes, labels and an Excel button, plus private lists
' kept as form state. Dispose releases the designer's component container before handing off to
' the base form.
Imports ExcelCreator.Xls.Creator
Imports ExcelCreator.Shared

Imports ComControl
Imports ComDB
Imports ComDialog
Imports ComClass
Imports ComLib
Imports ComSpread
Imports PRJ_ExcelReadWrite.FreeExcelWorkbook

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_TokutenS
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form's Dispose still runs even if disposing the
        ' components throws.
        Try
            ' The container is released only on an explicit Dispose call, and is skipped when it
            ' was never created.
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
    ''' WithEvents lets Handles clauses bind to these controls, and reassigning a field moves its
    ''' handlers to the new instance.
    ''' </summary>
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ComHimaSubPanel3 As ComControl.ComHimaSubPanel
    Friend WithEvents rdbOrder2 As ComControl.ComRadioButton
    Friend WithEvents rdbOrder1 As ComControl.ComRadioButton
    Friend WithEvents ComHimaSubPanel2 As ComControl.ComHimaSubPanel
    Friend WithEvents chkCursor As ComControl.ComCheckBox
    Friend WithEvents rdbCursor2 As ComControl.ComRadioButton
    Friend WithEvents rdbCursor1 As ComControl.ComRadioButton
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents FpSpread2 As ComSpread.ComSpread
    Friend WithEvents FpSpread2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ComHimaSubPanel4 As ComControl.ComHimaSubPanel
    Friend WithEvents rdbKanten As ComControl.ComRadioButton
    Friend WithEvents rdbTangen As ComControl.ComRadioButton
    Friend WithEvents pnlGengo As ComControl.ComHimaSubPanel
    Friend WithEvents chkGengo As ComControl.ComCheckBox
    Friend WithEvents btnExcelRW As ComControl.ComHimaButton

#Region "クラス変数定義"

    ''' <summary>
    ''' Initialized at construction, so these lists start empty rather than Nothing.
    ''' </summary>
    Private _TangenKanten As New ComClass.LIST_JD_TANGEN_KANTEN
    Private _TangenList As New List(Of TangenInfoEx)
    Private _KantenList As New List(Of PRJ_ExcelReadWrite.KantenInfoEx)
    Private _ColList As New List(Of ColInfo)
    Private _TestList As New LIST_JD_TEST

    ''' <summary>
    ''' Fpスプレッド
    ''' </summary>
    Private _FpSpread As ComSpread.ComSpread

    'エクセルデータ作成

    '学力平均

#End Region

End Class
