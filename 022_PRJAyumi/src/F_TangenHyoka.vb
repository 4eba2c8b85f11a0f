' Declares the designer half of a form built on ComControl.ComHimaFormC: ComSpread grids paired
' with their SheetView sheets, ComEdit boxes, labels and a horizontal scroll bar, together with
' the disposal of the designer's component container. The controls are WithEvents fields, so
' handlers in the rest of the partial class can attach to them with Handles clauses. Private
' fields hold the lists of spreads and edit boxes for the summary rows, the selected cell ranges,
' and the spread a drag started from. These fields are shared state for the other half of the
' class; none has an initializer here, so each is Nothing until something assigns it.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_TangenHyoka
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if disposing the
        ' component container throws.
        Try
            ' Components are released only on an explicit Dispose call, where disposing is True,
            ' and only if a container exists. The null check covers a form that has no designer
            ' components.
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
    ''' Each ComSpread is declared next to its SheetView sheet. Both are Friend WithEvents, so the
    ''' designer code can set them up and event handlers can bind to them.
    ''' </summary>
    Friend WithEvents FpSpread20 As ComSpread.ComSpread
    Friend WithEvents FpSpread20_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread15 As ComSpread.ComSpread
    Friend WithEvents FpSpread15_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents edtName17 As ComControl.ComEdit
    Friend WithEvents edtName12 As ComControl.ComEdit
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents FpSpread19 As ComSpread.ComSpread
    Friend WithEvents FpSpread19_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread14 As ComSpread.ComSpread
    Friend WithEvents FpSpread14_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents edtName20 As ComControl.ComEdit
    Friend WithEvents edtName15 As ComControl.ComEdit
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents FpSpread18 As ComSpread.ComSpread
    Friend WithEvents FpSpread18_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread13 As ComSpread.ComSpread
    Friend WithEvents FpSpread13_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents edtName19 As ComControl.ComEdit
    Friend WithEvents edtName14 As ComControl.ComEdit
    Friend WithEvents FpSpread16 As ComSpread.ComSpread
    Friend WithEvents FpSpread16_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread11 As ComSpread.ComSpread
    Friend WithEvents FpSpread11_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread17 As ComSpread.ComSpread
    Friend WithEvents FpSpread17_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread12 As ComSpread.ComSpread
    Friend WithEvents FpSpread12_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents edtName18 As ComControl.ComEdit
    Friend WithEvents edtName13 As ComControl.ComEdit
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar

#Region " 変数定義 "
    ''' <summary>集計行のコントロールリスト(起動時にコントロールを登録しておく)</summary>
    Private lstSyukei As List(Of FpSpread)

    ''' <summary>集計行のEditコントロールリスト(起動時にコントロールを登録しておく)</summary>
    Private edtSyukei As List(Of ComControl.ComEdit)

    ''' <summary>選択されたcell範囲</summary>
    Private _Selection() As FarPoint.Win.Spread.Model.CellRange

    ''' <summary> ドラッグ元スプレッド </summary>
    Private _DragSpread As FarPoint.Win.Spread.FpSpread

#End Region

End Class
