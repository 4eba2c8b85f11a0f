' Declares the controls of a form that inherits ComControl.ComHimaFormC: a spreadsheet grid with a
' sheet view, an Excel component, buttons, check boxes, radio buttons, panels and a label. It also
' releases the form's component container when the form is disposed.
Imports FarPoint.Win.Spread
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports ComDialog.F_FontControl
Imports PRJ_Preview

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_EnglishL
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Container for designer-created components; it can be Nothing, which is why Dispose checks it
    ''' before use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose (disposing True), not during
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed even if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' WithEvents lets methods declared with Handles receive these controls' events.
    ''' </summary>
    Friend WithEvents sprBody As ComSpread.ComSpread
    Friend WithEvents sprBody_Sheet1 As SheetView
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents btnBunreiSave As ComControl.ComHimaButton
    Friend WithEvents btnBunreiAllSave As ComControl.ComHimaButton
    Friend WithEvents btnBunreiSettei As ComControl.ComHimaButton
    Friend WithEvents pnlFontControlMeya As ComControl.ComHimaSubPanel
    Friend WithEvents lblMeyasu As System.Windows.Forms.Label
    Friend WithEvents pnlImagePreview As ComControl.ComHimaSubPanel
    Friend WithEvents chkImagePreview As ComControl.ComCheckBox
    Friend WithEvents pnlFontControl As ComControl.ComHimaSubPanel
    Friend WithEvents chkFontControl As ComControl.ComCheckBox
    Friend WithEvents btnGakiPaste As ComControl.ComHimaButton
    Friend WithEvents btnWordChanged As ComControl.ComHimaButton
    Friend WithEvents btnTsuuchihyoPaste As ComControl.ComHimaButton
    Friend WithEvents pnlKeisiki As ComControl.ComHimaSubPanel
    Friend WithEvents rdbGaiInput2 As ComControl.ComRadioButton
    Friend WithEvents rdbGaiInput1 As ComControl.ComRadioButton
    ''' <summary>
    ''' Declared without an initializer, so it holds Nothing until assigned.
    ''' </summary>
    Private XlsCreateErrorList As List(Of String)


End Class
