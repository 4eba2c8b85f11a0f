' Declares the designer-managed part of a form that derives from ComControl.ComHimaFormC. It holds
' a Dispose override that frees the components container before the base form, and WithEvents
' fields for the form's panels, buttons, check boxes, combo box, edit box, spreadsheet and Excel
' component. Private fields hold two chart objects and two lists, none of which is assigned here.
Imports CShareDialog
Imports CShareCom
Imports CShareDB
Imports CEdit
Imports CRange
Imports CButton
Imports ComDialog
Imports CTime
Imports CooperationTeacher

'********************************************************************************
'*  [チャート診断画面]
'********************************************************************************
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_CHARTSINDAN
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs if disposing the container
        ' throws.
        Try
            ' The container is disposed only on an explicit Dispose call, not from the finalizer,
            ' and it may be Nothing when the form has no non-visual components.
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
    ''' WithEvents lets handlers in other parts of this partial class bind to these controls through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents pnlDisplay As ComControl.ComHimaSubPanel
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents lstJido As ComControl.ComListJido
    Friend WithEvents btnSindanbunSettei As ComControl.ComHimaButton
    Friend WithEvents cmbAvgType As ComControl.ComClassicComboBox
    Friend WithEvents pnlGakki As System.Windows.Forms.Panel
    Friend WithEvents chkDisp3 As ComControl.ComCheckBox
    Friend WithEvents chkDisp1 As ComControl.ComCheckBox
    Friend WithEvents btnHyokaKijun As ComControl.ComHimaButton
    Friend WithEvents lblInfo1 As System.Windows.Forms.Label
    Friend WithEvents pnlGakkiSougo As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtMemo As ComControl.ComEdit
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    ''' <summary>
    ''' The sheet view has its own WithEvents field, so its events can be handled apart from the
    ''' spread control.
    ''' </summary>
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlKanitai As ComControl.ComHimaSubPanel
    Friend WithEvents chkKanitai As ComControl.ComCheckBox

    '----------------------------------------------------------------------------------------------------------------変数
#Region "--- 変数"

    Private L_FX_KANTEN As ComTangen.LIST_FX_KANTEN

    '----- チャート -----
    Private GakiChart As ComChart.KantenSindanChart                                            '学期(半期)チャート
    ''' <summary>
    ''' The two chart fields have different types, so each needs its own reference.
    ''' </summary>
    Private NenkanChart As ComChart.KantenNenkanChart                                          '年間用チャート

    Private L_Controls As List(Of SubjectControls)                                             '使用コントロール情報リスト
    Private L_Subject As List(Of Integer)                                             '科目情報リスト

    ' 色

    ' ExcelTemplateファイル

    ' Excel 最後に保存するファイル

    ' Excel 表示/ 保存用


#End Region
End Class
