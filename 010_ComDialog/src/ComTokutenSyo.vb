' Declares the designer-side half of a form built on ComHimaFormC: a Dispose override, the
' WithEvents control fields, and private working fields. Dispose releases the designer's component
' container before handing off to the base form. The controls include panels, labels, five
' numbered rows of checkbox and label fields, radio buttons, and two spread grids with two sheet
' views each. The working fields hold unit data objects, a list of small-question records, and
' numeric settings and coordinate arrays.
Imports ComControl
Imports ComTeacher
Imports System.Runtime.InteropServices
Imports System.ComponentModel

''' <summary>
''' 得点入力（正負）クラス
''' </summary>
''' <remarks>
''' 
''' [改訂履歴]
''' 承認日    改訂内容
''' 13/02/25  【H25大学（秋）・小論文】小論文の採点XMLを各教科に当てはめる
''' </remarks>
''' <histry>
''' 2006/10/31 得点1以外の得点を入力された時の判定処理不具合を改修
''' 2006/10/31 得点1以外の得点を入力時、総合点が表示されない
''' 2006/10/31 すべてのインプットへの入力終了後バックカンマ＞入力中にエンター＞確認メッセージでエンターと押すと
''' 　　　　　　総合点計算にエラーが発生する
''' </histry>
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ComTokutenSyo
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base Dispose still runs if disposing the container throws.
        Try
            ' The container is released only on explicit disposal (disposing True); the Nothing
            ' check covers a form that created no designer components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal comes last, so the container's components are already released when
            ' the base form tears down.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new instance to a
    ''' field rewires those handlers automatically.
    ''' </summary>
    Friend WithEvents lblTangenNm As System.Windows.Forms.Label
    Friend WithEvents lblTangenTitle As System.Windows.Forms.Label
    Friend WithEvents lstJido As ComControl.ComListJido
    Friend WithEvents chkStatus As ComControl.ComCheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each spread grid has two declared sheet views: FpSpread1 uses FpSpread1_Sheet1 and
    ''' FpSpread1_Sheet2, and FpSpread2 uses the matching pair.
    ''' </summary>
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread2 As ComSpread.ComSpread
    Friend WithEvents FpSpread2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread1_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpread2_Sheet2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlIchiran As System.Windows.Forms.Panel
    Friend WithEvents pnlKojin As System.Windows.Forms.Panel
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents ComHimaSubPanel4 As ComControl.ComHimaSubPanel
    Friend WithEvents rdbDisp2 As ComControl.ComRadioButton
    Friend WithEvents rdbDisp1 As ComControl.ComRadioButton
    Friend WithEvents ComHimaSubPanel3 As ComControl.ComHimaSubPanel
    Friend WithEvents pnlKanten As ComControl.ComHimaSubPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbered chkInput, lblHaiten and lblGoukei fields run 1 through 5 as parallel rows, but
    ''' lblSlash fields are declared only for rows 2, 3 and 5.
    ''' </summary>
    Friend WithEvents chkInput4 As ComControl.ComCheckBox
    Friend WithEvents lblHaiten4 As System.Windows.Forms.Label
    Friend WithEvents v As System.Windows.Forms.Label
    Friend WithEvents lblSougoukei As System.Windows.Forms.Label
    Friend WithEvents lblGoukei4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkInput1 As ComControl.ComCheckBox
    Friend WithEvents lblSouhaiten As System.Windows.Forms.Label
    Friend WithEvents lblGoukei1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblHaiten1 As System.Windows.Forms.Label
    Friend WithEvents chkInput2 As ComControl.ComCheckBox
    Friend WithEvents chkInput3 As ComControl.ComCheckBox
    Friend WithEvents lblSlash3 As System.Windows.Forms.Label
    Friend WithEvents lblGoukei3 As System.Windows.Forms.Label
    Friend WithEvents lblGoukei2 As System.Windows.Forms.Label
    Friend WithEvents lblSlash2 As System.Windows.Forms.Label
    Friend WithEvents lblHaiten3 As System.Windows.Forms.Label
    Friend WithEvents lblHaiten2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkInput5 As ComControl.ComCheckBox
    Friend WithEvents lblHaiten5 As System.Windows.Forms.Label
    Friend WithEvents lblSlash5 As System.Windows.Forms.Label
    Friend WithEvents lblGoukei5 As System.Windows.Forms.Label

#Region "変数定義"


    ''' <summary> TC_TANGEN </summary>
    Private _TC_TANGEN As TC_TANGEN
    ''' <summary>
    ''' These object fields start as Nothing, so any member access before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Private _TC_SYOSETSU_GAKUTORE As TC_SYOSETSU_GAKUTORE

    Private _TangenHojo As TC_TANGEN_HOJO

    ''' <summary>
    ''' The list is Nothing until created with New; calling Add before that throws.
    ''' </summary>
    Private _小設問情報 As List(Of 小設問情報)   '此処からは固定の少数版用

#End Region

#Region "定数定義"

#End Region

    ''' <summary>
    ''' XDiv and YDiv are Doubles defaulting to 0, so dividing by them before assignment gives
    ''' Infinity or NaN, not an exception. For example, 5 / 0.0 is Infinity.
    ''' </summary>
    Private XAdd As Integer
    Private XDiv As Double
    ''' <summary>
    ''' zDepth is the only field in this group that code outside the class can read or set.
    ''' </summary>
    Public zDepth As Integer
    Private YAdd As Integer
    Private YDiv As Double
    Private TriThreshold As Double
    ''' <summary>
    ''' These arrays are Nothing until allocated, so indexing AX(0) before that throws.
    ''' </summary>
    Private AX As Integer()
    Private AY As Integer()
    Private PenRunThreshold As Integer
    Private LTriThreshold As Single
    Private RTriThreshold As Single
    Private XtimeDelay As Single
    Private acnt As Integer
    Private AX_L As Integer()
    Private AY_L As Integer()
    Private AX_R As Integer()
    Private AY_R As Integer()
    Private preXtime As Single
    Private nBaseunitPosition As Integer
    ''' <summary>
    ''' A Byte holds 0 to 255, so with overflow checking on, assigning 256 throws OverflowException.
    ''' </summary>
    Private bytMondaisu As Byte

End Class
