Partial Public Class F_AyumiSeikatsuL
    Inherits ComControl.ComHimaFormC

#Region "Excel作成用定数"
    ''' <summary>Excel の行・列は画面の行・列より1つ（見出し分は2つ）先から始まる</summary>
    Private Const RANGE_ADD_1 As Integer = 1
    ''' <summary>
    ''' Only heading rows and the date row use this offset; item and summary rows use RANGE_ADD_1.
    ''' </summary>
    Private Const RANGE_ADD_2 As Integer = 2
    ''' <summary>画面の末尾の行・列（合計など）を除く数</summary>
    Private Const RANGE_SUB_1 As Integer = 1
    ''' <summary>
    ''' RowCount - 4 is the last item row and ColumnCount - 4 the last rating column, e.g. 20 rows
    ''' give item rows up to 16.
    ''' </summary>
    Private Const RANGE_SUB_4 As Integer = 4
    ''' <summary>項目数の区切り</summary>
    Private Const KOMOKU_CNT_5 As Integer = 5
    ''' <summary>
    ''' At most 15 items keeps the first template sheet with rating columns 6.75 wide; more items
    ''' keep the second sheet with 3.75.
    ''' </summary>
    Private Const KOMOKU_CNT_15 As Integer = 15
#End Region

    ''' <summary>
    ''' 右クリックメニューで貼り付けたあとも、入力と同じ確認をする
    ''' </summary>
    Private Sub FpSpreadGak_CostomContextMenuClicked() Handles FpSpreadGak.CostomContextMenuClicked
        ' A new CancelEventArgs is passed, so a Cancel set by the validation is not acted on here.
        FpSpreadGak_Validating(FpSpreadGak, New System.ComponentModel.CancelEventArgs())
    End Sub

End Class
