<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Dummy
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkInput5 As ComControl.ComCheckBox
    Friend WithEvents chkInput4 As ComControl.ComCheckBox
    Friend WithEvents chkInput3 As ComControl.ComCheckBox
    Friend WithEvents chkInput2 As ComControl.ComCheckBox
    Friend WithEvents chkInput1 As ComControl.ComCheckBox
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
    Friend WithEvents pnlGengo As ComControl.ComHimaSubPanel
    Friend WithEvents ComHimaSubPanel3 As ComControl.ComHimaSubPanel
    Friend WithEvents ComHimaSubPanel2 As ComControl.ComHimaSubPanel
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents chkGengo As ComControl.ComCheckBox
    Friend WithEvents rdbOrder2 As ComControl.ComRadioButton
    Friend WithEvents rdbOrder1 As ComControl.ComRadioButton
    Friend WithEvents rdbCursor2 As ComControl.ComRadioButton
    Friend WithEvents rdbCursor1 As ComControl.ComRadioButton
    Friend WithEvents rptView As GrapeCity.ActiveReports.Viewer.Win.Viewer
    Friend WithEvents dtFrom2 As ComControl.ComDate
End Class
