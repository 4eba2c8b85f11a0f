' Declares the designer-side part of a form: disposal of its component container, the controls it
' reaches through WithEvents fields, per-instance lists, table-setting objects, a chart and flags,
' and paired Excel column letters that bound the regions of a report sheet. The lists and settings
' declared here are not created in this part, so they stay Nothing until other code assigns them.
Imports ComClass
Imports ComTeacher
Imports TaldeLix
Imports System.Math
Imports ComChart
Imports ComTangen
Imports ComDB


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SINDAN
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class still releases its resources even if
        ' disposing the components throws.
        Try
            ' components is Nothing when the designer created no container components, and
            ' disposing is False on a finalizer call, so owned managed objects are released only
            ' on an explicit Dispose.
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
    ''' The spread grid and the sheet view are separate fields, so code that changes cells goes
    ''' through the sheet while grid-level events arrive on the control.
    ''' </summary>
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlKoumoku As ComControl.ComHimaSubPanel
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents lstJido As ComControl.ComListJido
    Friend WithEvents chkDisp2 As ComControl.ComCheckBox
    Friend WithEvents btnSindanTangen As ComControl.ComHimaButton
    Friend WithEvents cmbAvgType As ComControl.ComClassicComboBox
    Friend WithEvents pnlKanitai As ComControl.ComHimaSubPanel
    Friend WithEvents chkKanitai As ComControl.ComCheckBox
    Friend WithEvents btnSindanKanten As ComControl.ComHimaButton
    Friend WithEvents pnlKanten As Panel
    Friend WithEvents lblHyoka6 As Label
    Friend WithEvents lblKanNm6 As Label
    Friend WithEvents lblHyoka5 As Label
    Friend WithEvents pnlYousu As Panel
    Friend WithEvents lblTitle1 As Label
    Friend WithEvents lblTitle2 As Label
    Friend WithEvents lblTitle3 As Label
    Friend WithEvents lblTitle4 As Label
    Friend WithEvents lblYousu1 As Label
    Friend WithEvents lblYousu2 As Label
    Friend WithEvents lblYousu3 As Label
    Friend WithEvents lblYousu4 As Label
    Friend WithEvents lblKanNm5 As Label
    Friend WithEvents lblKanNm1 As Label
    Friend WithEvents lblHyoka4 As Label
    Friend WithEvents lblHyoka2 As Label
    Friend WithEvents lblHyoka1 As Label
    Friend WithEvents lblKanNm3 As Label
    Friend WithEvents lblKanNm2 As Label
    Friend WithEvents lblHyoka3 As Label
    Friend WithEvents lblKanNm4 As Label
    Friend WithEvents lblSeisekiKan As Label
    Friend WithEvents ComHimaSubPanel4 As ComControl.ComHimaSubPanel
    Friend WithEvents rdbKanten3 As ComControl.ComRadioButton
    Friend WithEvents rdbKanten2 As ComControl.ComRadioButton
    Friend WithEvents rdbKanten1 As ComControl.ComRadioButton
    Friend WithEvents lblHyoka8 As Label
    Friend WithEvents lblHyoka7 As Label
    Friend WithEvents lblKanNm8 As Label
    Friend WithEvents lblKanNm7 As Label

#Region "メンバー変数定義"

    ''' <summary>
    ''' These Label lists only give indexed access to individual label fields once they have been
    ''' filled; until then, indexing them fails because each list is still Nothing.
    ''' </summary>
    Private L_TangenInfo As List(Of TangenInfo) '--単元情報(PGローカル)
    Private L_Kanten As List(Of Label)          '--観点情報
    Private L_Hyoka As List(Of Label)           '--評価情報
    Private L_Title As List(Of Label)           '--学期名情報
    Private L_Yousu As List(Of Label)           '--評価要素情報

    '表設定用クラスリスト
    Private L_FX_KANTEN As ComTangen.LIST_FX_KANTEN
    Private L_FX_SINDAN_CO As ComTangen.LIST_FX_SINDAN_TAN_COMENT
    Private L_FX_SINDAN_ID As ComTangen.LIST_FX_SINDAN_TAN_ID

    Private Chart As ComChart.TangenKantenChart     '--観点グラフ

    ''' <summary>
    ''' A Boolean field starts as False, so the grade average stays off until it is set.
    ''' </summary>
    Private GakunenAverage As Boolean       '--学年平均を表示するフラグ

    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Private Panel_Width As Integer      '--パネルサイズ(見本用)

#End Region

#Region "定数定義"


    '--<報告書作成(Excel出力)用定数定義><2012.09.12> Start
    '--単元(スプレッド列位置)
    Private Const EXL_COL_TANGENS As String = "B"
    ''' <summary>
    ''' Each constant pair gives the first and last column letters of one block; for example, the
    ''' unit block spans B through H, seven columns.
    ''' </summary>
    Private Const EXL_COL_TANGENE As String = "H"
    '--観点(スプレッド列位置)
    Private Const EXL_COL_KANTENS As String = "I"
    Private Const EXL_COL_KANTENE As String = "K"
    '--評価(スプレッド列位置)
    Private Const EXL_COL_HYOKAS As String = "L"
    Private Const EXL_COL_HYOKAE As String = "M"
    '--到達目標(スプレッド列位置)
    Private Const EXL_COL_TOTATUS As String = "N"
    Private Const EXL_COL_TOTATUE As String = "O"
    '--学年平均(スプレッド列位置)
    Private Const EXL_COL_AVERAGES As String = "P"
    Private Const EXL_COL_AVERAGEE As String = "Q"
    '--観点評価グラフ(スプレッド列位置)
    Private Const EXL_COL_GRAPHS As String = "S"
    ''' <summary>
    ''' The graph spans S through AB, ten columns, leaving R as a gap after the average block P to
    ''' Q.
    ''' </summary>
    Private Const EXL_COL_GRAPHE As String = "AB"
    '--学年平均欄無し用(スプレッド列位置)
    Private Const EXL_COL_EXGRAPHS As String = "R"
    ''' <summary>
    ''' R through AC is one column wider on each side than S through AB, so the graph can spread
    ''' into R when the average block is left out.
    ''' </summary>
    Private Const EXL_COL_EXGRAPHE As String = "AC"
    '--診断内容(スプレッド列位置)
    Private Const EXL_COL_SINDANS As String = "AD"
    Private Const EXL_COL_SINDANE As String = "AO"

    '活動想定(実際の列位置-1)---
    Private Const EXL_COL_KANKAN As String = "B"
    Private Const EXL_COL_KANSINS As String = "D"
    ''' <summary>
    ''' These letters are stored as they stand, so any shift to real columns has to be applied where
    ''' they are used.
    ''' </summary>
    Private Const EXL_COL_KANSINE As String = "AO"
#End Region
End Class
