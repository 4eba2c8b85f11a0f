' Declares the designer-managed part of a form built on ComHimaFormC: its check boxes, radio
' buttons, buttons, labels, sub panels, a combo box, and two spreadsheet grids, each grid paired
' with its sheet view. It also declares private record fields that hold the form's working data.
' Dispose releases the designer component container before the base form cleans up.
Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices
Imports ComDB.Pub
Imports ComClass.PubClass
Imports ComClass.TenClass
Imports ComTeacher
Imports ComTeacher.Pub
Imports ComTeacher.TSub
Imports ComTeacher.MSub
Imports ComTeacher.CMath
Imports ComTeacher.PubTenkei
Imports ComTangen
Imports ComTangen.Pub
Imports PRJ_Tokuten.TokutenPub
Imports PRJ_ClassJido.ClassKetsuPub

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Tokuten
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base class cleanup run even when disposing the component container
        ' throws.
        Try
            ' Components are disposed only on an explicit Dispose call (disposing is True) and
            ' only if the designer created the container, since it may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in every case, so ComHimaFormC always gets to release its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, handlers declared with Handles clauses are attached
    ''' when a control is assigned and detached when the field is reassigned.
    ''' </summary>
    Friend WithEvents chkInput5 As ComControl.ComCheckBox
    Friend WithEvents chkInput4 As ComControl.ComCheckBox
    Friend WithEvents chkInput3 As ComControl.ComCheckBox
    Friend WithEvents chkInput2 As ComControl.ComCheckBox
    Friend WithEvents chkInput1 As ComControl.ComCheckBox
    ''' <summary>
    ''' Each ComSpread grid is declared together with the FarPoint SheetView it displays, and code
    ''' reaches cells through that sheet.
    ''' </summary>
    Friend WithEvents FpSpread2 As ComSpread.ComSpread
    Friend WithEvents FpSpread2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmbTangenCd As ComControl.ComClassicComboBox
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnSyosetsu As ComControl.ComHimaButton
    Friend WithEvents ComHimaSubPanel3 As ComControl.ComHimaSubPanel
    Friend WithEvents ComHimaSubPanel2 As ComControl.ComHimaSubPanel
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents rdbOrder2 As ComControl.ComRadioButton
    Friend WithEvents rdbOrder1 As ComControl.ComRadioButton
    Friend WithEvents rdbCursor2 As ComControl.ComRadioButton
    Friend WithEvents rdbCursor1 As ComControl.ComRadioButton
    Friend WithEvents btnDeziPoke As ComControl.ComHimaButton
    Friend WithEvents chkInputT As ComControl.ComCheckBox
    Friend WithEvents btnReadClicp As ComControl.ComHimaButton
    Friend WithEvents lblVersionUp As System.Windows.Forms.Label
    Friend WithEvents pnlGengo As ComControl.ComHimaSubPanel
    Friend WithEvents chkGengo As ComControl.ComCheckBox

    ''' <summary>
    ''' None of these fields has an initializer, so the List(Of TC_KANTEN) field is Nothing until a
    ''' list is created and assigned to it.
    ''' </summary>
    Private _L_FX_SYOSETSUMON As LIST_FX_SYOSETSUMON     '初期化した単元用配列

    '単元教師ファイルレコード
    Private _TC_TANGEN As TC_TANGEN                         '単元教師ファイル
    '枝問マスタレコード
    Private _TC_KANTEN As List(Of TC_KANTEN)                 '枝問マスタ
    '補助簿レコード
    Private _TC_HOJOBO As TC_TANGEN_HOJO                    '補助簿ファイル

    '-----------------------------------------------
    '   グラフ作成関連
    '-----------------------------------------------

    ' PrnSheet1

    ' PrnSheet2

    '-----------------------------------------------
    '   色関連
    '-----------------------------------------------

End Class
