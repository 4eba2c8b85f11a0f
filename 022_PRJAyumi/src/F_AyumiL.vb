Option Strict Off
Option Explicit On

Imports ComClass.ClsCom
Imports FarPoint.Win
Imports FarPoint.Win.Spread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose; on the finalizer path
            ' (disposing False) other managed objects may already be finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is still disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is a Friend WithEvents field, so any Handles clause in this partial class binds
    ''' through it, and other code in the same assembly can reach it directly; assigning a new
    ''' instance to one of these fields detaches its handlers from the old control and attaches them
    ''' to the new one.
    ''' </summary>
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' The spread control and its sheet are held in two separate fields; if the control's sheet is
    ''' ever replaced, this sheet field must be reassigned too, or it will keep referring to the old
    ''' sheet.
    ''' </summary>
    Friend WithEvents FpSpreadGak As ComSpread.ComSpread
    Friend WithEvents FpSpreadGak_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Same control-and-sheet pairing as above, so the same rule about reassigning the sheet field
    ''' applies.
    ''' </summary>
    Friend WithEvents FpSpreadD As ComSpread.ComSpread
    Friend WithEvents FpSpreadD_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Same control-and-sheet pairing again; code that edits this grid through the sheet field
    ''' depends on that field still matching the control.
    ''' </summary>
    Friend WithEvents FpSpreadR As ComSpread.ComSpread
    Friend WithEvents FpSpreadR_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlSum As System.Windows.Forms.Panel
    ''' <summary>
    ''' The five numbered labels are separate fields rather than an array, so code that picks one by
    ''' number must map each number to its field explicitly.
    ''' </summary>
    Friend WithEvents lblHyoka5 As System.Windows.Forms.Label
    Friend WithEvents lblHyoka4 As System.Windows.Forms.Label
    Friend WithEvents lblHyoka3 As System.Windows.Forms.Label
    Friend WithEvents lblHyoka2 As System.Windows.Forms.Label
    Friend WithEvents lblHyoka1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The same applies to this second set of five numbered labels.
    ''' </summary>
    Friend WithEvents lblHyotei5 As System.Windows.Forms.Label
    Friend WithEvents lblHyotei4 As System.Windows.Forms.Label
    Friend WithEvents lblHyotei3 As System.Windows.Forms.Label
    Friend WithEvents lblHyotei2 As System.Windows.Forms.Label
    Friend WithEvents lblHyotei1 As System.Windows.Forms.Label
    ''' <summary>
    ''' These buttons act only through handlers bound via WithEvents.
    ''' </summary>
    Friend WithEvents btnFncHyotei As ComControl.ComHimaButton
    Friend WithEvents btnAllInput As ComControl.ComHimaButton
    Friend WithEvents btnPasteHyoka As ComControl.ComHimaButton
    Friend WithEvents pnlNenkan As ComControl.ComHimaSubPanel
    ''' <summary>
    ''' The two options are separate fields, so the selection must be worked out by checking each
    ''' one's state.
    ''' </summary>
    Friend WithEvents rdbNenkan2 As ComControl.ComRadioButton
    Friend WithEvents rdbNenkan1 As ComControl.ComRadioButton
    Friend WithEvents pnlFooterDisp As ComControl.ComHimaSubPanel
    Friend WithEvents chkDisp As ComControl.ComCheckBox
    Friend WithEvents pnlCursor As ComControl.ComHimaSubPanel
    Friend WithEvents rdbCursor2 As ComControl.ComRadioButton
    Friend WithEvents rdbCursor1 As ComControl.ComRadioButton
    Friend WithEvents pnlKantenDisp As ComControl.ComHimaSubPanel
    Friend WithEvents rdbDisp2 As ComControl.ComRadioButton
    Friend WithEvents rdbDisp1 As ComControl.ComRadioButton
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents pnlGaki As ComControl.ComHimaSubPanel
    Friend WithEvents rdbGakiAll As ComControl.ComRadioButton
    ''' <summary>
    ''' The last option pair follows the same pattern; its handlers must stay consistent with the
    ''' field names if either field is renamed.
    ''' </summary>
    Friend WithEvents rdbGakiNow As ComControl.ComRadioButton

#Region "定数定義"


#Region "印刷用定数"
    'ブック情報

#End Region

#Region "色定義(総合)"

#End Region

#Region "科目定数"
#End Region

#End Region

#Region "<<メンバー変数>>"


    '印刷デフォルト値保持
    Private _TC_PRINT_DEFAULT As ComTeacher.TC_PRINT_DEFAULT

    '最後に描かれた観点枠の位置

    Private _ActiveControl As Control

#End Region

End Class
