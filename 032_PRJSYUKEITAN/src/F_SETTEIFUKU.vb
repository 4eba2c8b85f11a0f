' Declares the controls and private working state of a form derived from ComControl.ComHimaFormC,
' and overrides Dispose so the designer's component container is released with the form. The
' controls are ten ComEdit fields, edtName1 to edtName10, and eleven ComSpread grids, FpSpread0 to
' FpSpread10, each paired with its own SheetView field. They sit alongside labels, a clear button
' and a sub-panel, and all are declared WithEvents so handlers can attach with Handles clauses.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SETTEIFUKU
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Dispose even if disposing the container throws, so the
        ' form's own cleanup is never skipped.
        Try
            ' The container is disposed only when disposing is True and it exists, so a
            ' finalizer-path call with False leaves managed components alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSyukei1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The ten ComEdit fields are declared in descending order, but the numeric suffixes 1 to 10
    ''' identify each field, not the declaration order.
    ''' </summary>
    Friend WithEvents edtName5 As ComControl.ComEdit
    Friend WithEvents edtName4 As ComControl.ComEdit
    Friend WithEvents edtName3 As ComControl.ComEdit
    Friend WithEvents edtName2 As ComControl.ComEdit
    Friend WithEvents edtName1 As ComControl.ComEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents edtName10 As ComControl.ComEdit
    Friend WithEvents edtName9 As ComControl.ComEdit
    Friend WithEvents edtName8 As ComControl.ComEdit
    Friend WithEvents edtName7 As ComControl.ComEdit
    Friend WithEvents edtName6 As ComControl.ComEdit
    ''' <summary>
    ''' Each spread field has a matching _Sheet1 SheetView field, giving code direct access to that
    ''' grid's sheet.
    ''' </summary>
    Friend WithEvents FpSpread10 As ComSpread.ComSpread
    Friend WithEvents FpSpread10_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread9 As ComSpread.ComSpread
    Friend WithEvents FpSpread9_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread8 As ComSpread.ComSpread
    Friend WithEvents FpSpread8_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread7 As ComSpread.ComSpread
    Friend WithEvents FpSpread7_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread6 As ComSpread.ComSpread
    Friend WithEvents FpSpread6_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread5 As ComSpread.ComSpread
    Friend WithEvents FpSpread5_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread4 As ComSpread.ComSpread
    Friend WithEvents FpSpread4_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread3 As ComSpread.ComSpread
    Friend WithEvents FpSpread3_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread2 As ComSpread.ComSpread
    Friend WithEvents FpSpread2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread0 As ComSpread.ComSpread
    Friend WithEvents FpSpread0_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label

    ''' <summary>
    ''' The element type is the library's FpSpread, so entries can only be used through FpSpread
    ''' members unless they are cast.
    ''' </summary>
    Private lstSyukei As List(Of FarPoint.Win.Spread.FpSpread)
    Private edtSyukei As List(Of ComControl.ComEdit)
    ''' <summary>
    ''' This holds an array of FarPoint CellRange values, so it can describe several ranges at once,
    ''' and it is Nothing until assigned.
    ''' </summary>
    Private _Selection As CellRange()
    ''' <summary>
    ''' This is Nothing until code assigns a spread to it.
    ''' </summary>
    Private _DragSpread As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' As an Integer field, this is 0 until assigned.
    ''' </summary>
    Private _InitSubjectCd As Integer

End Class
