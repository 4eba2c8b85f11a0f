' Designer-generated partial part of a form class that inherits ComControl.ComHimaFormC and
' declares its controls: labels, three ComSpread grids each paired with a SheetView field, sub
' panels holding pairs of radio buttons, and three buttons. Dispose releases the designer's
' component container before handing disposal to the base form. Because the fields are WithEvents,
' code in other parts of the class can attach handlers to them with Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AyumiSeikatsuL
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing flag is False when disposal comes from finalization, and managed
            ' objects must not be touched then. The Nothing check covers a form that never created
            ' a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, this base call still runs if components.Dispose throws, so the
            ' base form's own controls are always released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid and its sheet are separate fields, so calling code can reach the sheet directly as
    ''' well as through the grid.
    ''' </summary>
    Friend WithEvents FpSpreadGak As ComSpread.ComSpread
    Friend WithEvents FpSpreadGak_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadD As ComSpread.ComSpread
    Friend WithEvents FpSpreadD_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadR As ComSpread.ComSpread
    Friend WithEvents FpSpreadR_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlSum As System.Windows.Forms.Panel
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    ''' <summary>
    ''' Radio buttons are declared in pairs, as are rdbDisp, rdbNenkan and rdbGaki below.
    ''' </summary>
    Friend WithEvents rdbCursor2 As ComControl.ComRadioButton
    Friend WithEvents rdbCursor1 As ComControl.ComRadioButton
    Friend WithEvents ComHimaSubPanel2 As ComControl.ComHimaSubPanel
    Friend WithEvents rdbDisp2 As ComControl.ComRadioButton
    Friend WithEvents rdbDisp1 As ComControl.ComRadioButton
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents btnAllInput As ComControl.ComHimaButton
    Friend WithEvents btnPasteHyoka As ComControl.ComHimaButton
    Friend WithEvents ComHimaSubPanel3 As ComControl.ComHimaSubPanel
    Friend WithEvents lblSeiInput As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSeiInput3 As System.Windows.Forms.Label
    Friend WithEvents lblSeiInput2 As System.Windows.Forms.Label
    Friend WithEvents lblSeiInput1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlNenkan As ComControl.ComHimaSubPanel
    Friend WithEvents rdbNenkan2 As ComControl.ComRadioButton
    Friend WithEvents rdbNenkan1 As ComControl.ComRadioButton
    Friend WithEvents pnlGaki As ComControl.ComHimaSubPanel
    Friend WithEvents rdbGakiAll As ComControl.ComRadioButton
    Friend WithEvents rdbGakiNow As ComControl.ComRadioButton

#Region "定数・変数"

    '表示画面名称

    '補助評価存在フラグ

    '評定自動設定フラグ

    '年間評価記入可フラグ

    'スプレッドフッダー行設定行総数

    'スプレッドフッダー行設定行総数（評定用）

    'クリック位置（行）

    'クリック位置（列）

    '観点表示位置

    ''' <summary>印刷デフォルト設定取得用</summary>
    Private _TC_PRINT_DEFAULT As ComTeacher.TC_PRINT_DEFAULT

    ''観点出力開始位置

    ''発行日の出力列インデックス

    'キー入力のスキップフラグ

    '右クリック判別フラグ

    '帳票定義 Excel・PDF出力用

    ''目標・評価スプレッドの開始行

    ''観点スプレッドの列幅設定

    ''総括所見スプレッドの開始行

    '右スプレッドの開始列

    'スプレッドの背景色の設定 2013/2/22

    ''読込時の色

    ''読込時以外の色

#End Region

End Class
