Option Strict On
Option Explicit On

Imports System.Data.OleDb
Imports GrapeCity.ActiveReports
Imports ExcelCreator
Imports System
Imports System.IO.Stream

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_JisuHyo
    Inherits ComControl.ComHimaFormB

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally so it still runs if releasing the components throws.
        Try
            ' components stays Nothing until the designer adds a component, so it is checked
            ' first; when disposing is False only the base class is called.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container also disposes every component that was added to it, so
                ' the designer's non-control components are released in this one call rather than
                ' one by one.
                components.Dispose()
            End If
        Finally
            ' Passing the same disposing flag on lets the base form tell an explicit Dispose call
            ' (True) from finalization (False) when it releases its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new instance to a
    ''' field moves those handlers to that instance.
    ''' </summary>
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    ''' <summary>
    ''' The plain Label fields are declared out of numeric order (Label40 follows Label47, Label26
    ''' follows Label41), so find a label by its exact name rather than by its place in the
    ''' sequence.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' As a standard ListBox, its selection is read through SelectedIndex or SelectedItems, where
    ''' -1 or an empty collection means that nothing is chosen.
    ''' </summary>
    Friend WithEvents lstNenClass As System.Windows.Forms.ListBox
    Friend WithEvents cmbToMonth As ComControl.ComClassicComboBox
    Friend WithEvents cmbFromMonth As ComControl.ComClassicComboBox
    ''' <summary>
    ''' Each VScrollBar's Value only reaches Maximum minus LargeChange plus one by user scrolling:
    ''' with Minimum 0, Maximum 100 and LargeChange 10, the highest value is 91.
    ''' </summary>
    Friend WithEvents vsbTime3 As System.Windows.Forms.VScrollBar
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents vsbTime2 As System.Windows.Forms.VScrollBar
    Friend WithEvents vsbTime As System.Windows.Forms.VScrollBar
    ''' <summary>
    ''' The controls placed inside a panel are its children, so they move, hide and are disposed
    ''' together with that panel.
    ''' </summary>
    Friend WithEvents panGlaff3 As System.Windows.Forms.Panel
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents panGlaff2 As System.Windows.Forms.Panel
    Friend WithEvents panGlaff1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' NlblSou, GlblSou and MlblSou each run from 0 to 4, which makes five labels per prefix and
    ''' fifteen in all, declared in mixed order; keep that suffix pattern when adding or renaming
    ''' one.
    ''' </summary>
    Friend WithEvents NlblSou4 As ComControl.ComHimaLabel
    Friend WithEvents GlblSou4 As ComControl.ComHimaLabel
    Friend WithEvents MlblSou4 As ComControl.ComHimaLabel
    Friend WithEvents NlblSou0 As ComControl.ComHimaLabel
    Friend WithEvents NlblSou1 As ComControl.ComHimaLabel
    Friend WithEvents NlblSou2 As ComControl.ComHimaLabel
    Friend WithEvents NlblSou3 As ComControl.ComHimaLabel
    Friend WithEvents GlblSou1 As ComControl.ComHimaLabel
    Friend WithEvents GlblSou2 As ComControl.ComHimaLabel
    Friend WithEvents GlblSou3 As ComControl.ComHimaLabel
    Friend WithEvents MlblSou2 As ComControl.ComHimaLabel
    Friend WithEvents MlblSou3 As ComControl.ComHimaLabel
    Friend WithEvents GlblSou0 As ComControl.ComHimaLabel
    Friend WithEvents MlblSou1 As ComControl.ComHimaLabel
    Friend WithEvents MlblSou0 As ComControl.ComHimaLabel
    ''' <summary>
    ''' lblKei is a ComHimaLabel that stands outside the three numbered label families above.
    ''' </summary>
    Friend WithEvents lblKei As ComControl.ComHimaLabel

    ''' <summary>
    ''' データセットID
    ''' </summary>
    ''' <remarks></remarks>
    Private D_TC_PERIOD As ComTeacher.TC_PERIOD

    ''' <summary>
    ''' Being Const, both values are fixed for the whole class, so changing one here changes it at
    ''' every place that uses it.
    ''' </summary>
    Private Const EXCEL_CELL_COUNT As Integer = 12
    Private Const EXCEL_MAX_ROW As Integer = 129

    ''' <summary>
    ''' Both Integer fields hold 0 until they are assigned, and 0 is also the index of a combo box's
    ''' first item, so an early comparison cannot tell "never set" from "first item".
    ''' </summary>
    Private intBeforeMFSelect As Integer
    Private intBeforeMTSelect As Integer

End Class
