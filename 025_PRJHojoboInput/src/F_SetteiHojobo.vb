' Holds the designer-side half of a form built on ComHimaFormC: it declares the form's buttons,
' spreadsheet grid, Excel component, labels, panels, radio buttons, check boxes, combo box and
' numeric inputs as WithEvents fields, and overrides Dispose. Because the fields are WithEvents,
' any handler bound with a Handles clause follows whatever instance is assigned to the field.
' Disposal releases the components container first and then hands off to the base form.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SetteiHojobo
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the container
        ' throws, so the base cleanup is never skipped.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True), not on
            ' the finalizer path. The Nothing check covers a form whose container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on so the base class takes the same explicit or
            ' finalizer path as this override.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control visible across the assembly. If a field is reassigned, its
    ''' Handles-bound handlers detach from the old instance and attach to the new one.
    ''' </summary>
    Friend WithEvents btnReadWrite As ComControl.ComHimaButton
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents btnHyoka As ComControl.ComHimaButton
    Friend WithEvents LnkHyokaImage As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents btnKyotsu As ComControl.ComHimaButton
    Friend WithEvents btnDefault As ComControl.ComHimaButton
    Friend WithEvents btnZengaki As ComControl.ComButton
    Friend WithEvents btnItirituSettei As ComControl.ComButton
    Friend WithEvents lblOmomi4 As System.Windows.Forms.Label
    Friend WithEvents lblOmomi3 As System.Windows.Forms.Label
    Friend WithEvents lblOmomi2 As System.Windows.Forms.Label
    Friend WithEvents lblOmomi1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rdbOmomi2 As ComControl.ComRadioButton
    Friend WithEvents rdbOmomi1 As ComControl.ComRadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbTangen As ComControl.ComClassicComboBox
    Friend WithEvents chkGassan As ComControl.ComCheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtHojo4 As ComControl.ComNumber
    Friend WithEvents txtHojo3 As ComControl.ComNumber
    Friend WithEvents txtHojo2 As ComControl.ComNumber
    Friend WithEvents txtHojo1 As ComControl.ComNumber
    Friend WithEvents txtTest4 As ComControl.ComNumber
    Friend WithEvents txtTest3 As ComControl.ComNumber
    Friend WithEvents txtTest2 As ComControl.ComNumber
    Friend WithEvents txtTest1 As ComControl.ComNumber
    Friend WithEvents numC As ComControl.ComNumber
    Friend WithEvents numB As ComControl.ComNumber
    Friend WithEvents numA As ComControl.ComNumber
    Friend WithEvents pnlTangen As ComControl.ComHimaSubPanel
    Friend WithEvents chkUseTest As ComControl.ComCheckBox



End Class
