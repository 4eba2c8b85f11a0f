' Designer-generated partial of a form derived from ComControl.ComHimaFormC. It declares the
' form's controls: paired radio buttons, check boxes, a combo box, buttons, count labels and a
' FarPoint spread with its sheet. It also holds per-form lists and fixed row-index constants for
' that sheet. Dispose releases the designer container before handing off to the base form.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SYUKEITAN
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees MyBase.Dispose runs even if releasing the container throws.
        Try
            ' The container is released only on an explicit dispose, not from a finalizer, and
            ' only if the designer ever created it.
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
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents btnHyoka As ComControl.ComHimaButton
    Friend WithEvents Panel2 As ComControl.ComHimaSubPanel
    Friend WithEvents rdbDisp2 As ComControl.ComRadioButton
    Friend WithEvents rdbDisp1 As ComControl.ComRadioButton
    Friend WithEvents Panel1 As ComControl.ComHimaSubPanel
    Friend WithEvents cmbTangen As ComControl.ComClassicComboBox
    Friend WithEvents rdbSort2 As ComControl.ComRadioButton
    Friend WithEvents rdbSort1 As ComControl.ComRadioButton
    Friend WithEvents Panel4 As ComControl.ComHimaSubPanel
    Friend WithEvents btnGroup As ComControl.ComHimaButton
    Friend WithEvents chkGroup As ComControl.ComCheckBox
    Friend WithEvents Panel3 As ComControl.ComHimaSubPanel
    Friend WithEvents chk関意態 As ComControl.ComCheckBox
    Friend WithEvents chkNationalAve As ComControl.ComCheckBox
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents lblACnt As System.Windows.Forms.Label
    Friend WithEvents lblBCnt As System.Windows.Forms.Label
    Friend WithEvents lblC As System.Windows.Forms.Label
    Friend WithEvents lblCCnt As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As ComControl.ComHimaSubPanel
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents chkGakunenAve As ComControl.ComCheckBox
    Friend WithEvents ComHimaSubPanel4 As ComControl.ComHimaSubPanel
    Friend WithEvents rdbKanten2 As ComControl.ComRadioButton
    Friend WithEvents rdbKanten1 As ComControl.ComRadioButton
    Friend WithEvents rdbTaido2 As ComControl.ComRadioButton
    Friend WithEvents rdbTaido1 As ComControl.ComRadioButton

    ''' <summary>
    ''' Class-level Dim makes these Private; they stay Nothing until assigned.
    ''' </summary>
    Dim L_FX_KANTEN As ComTangen.LIST_FX_KANTEN
    Dim W_TC_TANGEN As List(Of ComTeacher.TC_TANGEN)
    Dim L_SORT As List(Of JIDO_SORT)        '自動並び順
    Dim L_TANGEN_INFO As List(Of TangenKantenInfo)   '単元範囲

    ''' <summary>
    ''' Equals the count of the ROW_ constants (indices 0 through 6), so adding a fixed row means
    ''' raising this to keep it one past the highest index.
    ''' </summary>
    Const FIXED_ROWS As Integer = 7

    Const ROW_Tangen As Integer = 0
    Const ROW_TangenHaiten As Integer = 1
    Const ROW_Kanten As Integer = 2
    Const ROW_KantenHaiten As Integer = 3
    Const ROW_Zenkoku As Integer = 4
    Const ROW_Average_Gakunen As Integer = 5
    ''' <summary>
    ''' The last fixed row, at index FIXED_ROWS - 1.
    ''' </summary>
    Const ROW_Average As Integer = 6


End Class
