' Shows the FX_CHIRYO items of P_CHIRYO as a checklist, one spreadsheet row each below three
' frozen header rows, and reports which items are ticked. P_CHIRYO must be set before the form
' loads, because OnLoad reads its Count and would fail on Nothing. OnLoad first sizes and styles
' the sheet, then writes each item's ChiryoNm and stores the item itself in that row's
' print-column Tag. Clicks flip the select cell's Tag between "0" and "1", and the default
' property IsSelected later scans those Tags.
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComShare.CS
Imports ComShare.CS.clsCst
Public Class F_Sentaku
    Inherits ComControl.ComHimaSubFormA

#Region "定数"
    ''' <summary>行固定数</summary>
    ''' <remarks></remarks>
    Private Const FIXED_ROWS As Integer = 3

    ''' <summary>列番号：選択</summary>
    ''' <remarks></remarks>
    Private Const COL_Sentaku As Integer = 1

    ''' <summary>列番号：印刷名称</summary>
    ''' <remarks></remarks>
    Private Const COL_Print As Integer = 2

#End Region

#Region "変数"

    ''' <summary>治療一覧</summary>
    ''' <remarks></remarks>
    Public Property P_CHIRYO As List(Of ComTangen.FX_CHIRYO) = Nothing

#Region "プロパティ"
    ''' <summary>
    ''' Matches by field values rather than by reference, so a different instance with the same
    ''' ChiryoNm and grade counts as selected; for example, with three items in rows 3 to 5 and only
    ''' row 4 ticked, it returns True only for an item equal to row 4's item. It returns False when
    ''' nothing is ticked or the list is empty.
    ''' </summary>
    Default Public ReadOnly Property IsSelected(ByVal FX_CHIRYO As ComTangen.FX_CHIRYO) As Boolean
        Get
            IsSelected = False
            For index = FIXED_ROWS To FpSpread2_Sheet1.RowCount - 1
                If FpSpread2_Sheet1.Cells(index, COL_Sentaku).Tag = "1" Then
                    Dim iFX_CHIRYO As ComTangen.FX_CHIRYO = FpSpread2_Sheet1.Cells(index, COL_Print).Tag
                    ' For the two English subject codes, items are told apart by Hyoka; for every
                    ' other subject, SHyoka is used instead.
                    If G_SubjectCd.ToString = 教科コード.英語.ToID OrElse G_SubjectCd.ToString = 教科コード.英語ID.ToID Then
                        '英語
                        If FX_CHIRYO.ChiryoNm = iFX_CHIRYO.ChiryoNm AndAlso FX_CHIRYO.Hyoka = iFX_CHIRYO.Hyoka Then
                            IsSelected = True
                            Exit Property
                        End If
                    Else
                        '英語以外
                        If FX_CHIRYO.ChiryoNm = iFX_CHIRYO.ChiryoNm AndAlso FX_CHIRYO.SHyoka = iFX_CHIRYO.SHyoka Then
                            IsSelected = True
                            Exit Property
                        End If
                    End If
                End If
            Next
        End Get
    End Property
#End Region

#End Region

    ''' <summary>
    ''' ロード処理
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        SpreadSet()
        PrintNameSet()
    End Sub

#Region "イベント"
    ''' <summary>
    ''' スプレッドのマウスダウンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpread2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FpSpread2.MouseDown
        Dim [of] As FarPoint.Win.Spread.Model.CellRange = FpSpread2.GetCellFromPixel(0, 0, e.X, e.Y)
        ' Clicks on the frozen header rows are ignored.
        If [of].Row < FpSpread2_Sheet1.FrozenRowCount Then
            Exit Sub
        End If
        If [of].Column <> COL_Sentaku Then
            Exit Sub
        End If
        Dim iTag As String = FpSpread2_Sheet1.Cells([of].Row, [of].Column).Tag
        ' A Tag of "0" turns on, and any other Tag turns off, so each click toggles the image and
        ' the Tag together, keeping the picture in step with the state IsSelected reads.
        If iTag = "0" Then
            FpSpread2_Sheet1.Cells([of].Row, [of].Column).Value = New Bitmap(My.Resources.P_ONOFF_2)
            FpSpread2_Sheet1.Cells([of].Row, [of].Column).Tag = "1"
        Else
            FpSpread2_Sheet1.Cells([of].Row, [of].Column).Value = New Bitmap(My.Resources.P_ONOFF_1)
            FpSpread2_Sheet1.Cells([of].Row, [of].Column).Tag = "0"
        End If
    End Sub

    ''' <summary>
    ''' シート行移動制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FpSpread_SelectionChanging(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangingEventArgs) Handles FpSpread2.SelectionChanging
        ' Keeps the selection out of the header rows.
        If e.CurrentRow < FIXED_ROWS Then
            e.Cancel = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' データ登録チェック処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean
        ' Reads the tick Tags but acts on none of them.
        For index = FIXED_ROWS To FpSpread2_Sheet1.RowCount - 1
            If FpSpread2_Sheet1.Cells(index, COL_Sentaku).Tag = "1" Then

            End If
        Next
        ' Returns True whatever is ticked, so this check never rejects OK.
        Return True
    End Function

    ''' <summary>
    ''' スプレッド設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SpreadSet()
        ' For example, five items give eight rows: three headers plus rows 3 to 7.
        FpSpread2_Sheet1.RowCount = P_CHIRYO.Count + FIXED_ROWS
        FpSpread2_Sheet1.FrozenRowCount = FIXED_ROWS
        ' With no items, only the empty frozen headers remain, and the styling and borders below
        ' are skipped.
        If P_CHIRYO.Count = 0 Then
            Exit Sub
        End If

        FpSpread2_Sheet1.Rows(FIXED_ROWS, FpSpread2_Sheet1.RowCount - 1).Height = 30
        FpSpread2_Sheet1.AlternatingRows.Item(1).BackColor = Color.FromArgb(247, 247, 240)

        FpSpread2.CustomCellSetText(FIXED_ROWS, COL_Print, FpSpread2_Sheet1.RowCount - 1, COL_Print, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, False, False, "メイリオ", 12, FontStyle.Bold, Windows.Forms.ImeMode.Disable, True, False)
        FpSpread2_Sheet1.Cells(FIXED_ROWS, COL_Print, FpSpread2_Sheet1.RowCount - 1, COL_Print).ForeColor = Color.FromArgb(110, 90, 75)

        Dim JCell As New FarPoint.Win.Spread.CellType.ImageCellType
        FpSpread2_Sheet1.Cells(FIXED_ROWS, COL_Sentaku, FpSpread2_Sheet1.RowCount - 1, COL_Sentaku).CellType = JCell
        FpSpread2_Sheet1.Cells(FIXED_ROWS, COL_Sentaku, FpSpread2_Sheet1.RowCount - 1, COL_Sentaku).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FpSpread2_Sheet1.Cells(FIXED_ROWS, COL_Sentaku, FpSpread2_Sheet1.RowCount - 1, COL_Sentaku).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ' Every data row starts unticked, with the off image and a Tag of "0"; Locked leaves the
        ' MouseDown handler as the only way to change it.
        FpSpread2_Sheet1.Cells(FIXED_ROWS, COL_Sentaku, FpSpread2_Sheet1.RowCount - 1, COL_Sentaku).Value = New Bitmap(My.Resources.P_ONOFF_1)
        FpSpread2_Sheet1.Cells(FIXED_ROWS, COL_Sentaku, FpSpread2_Sheet1.RowCount - 1, COL_Sentaku).Locked = True
        FpSpread2_Sheet1.Cells(FIXED_ROWS, COL_Sentaku, FpSpread2_Sheet1.RowCount - 1, COL_Sentaku).Tag = "0"


        ' The border range starts at row 1 and column 1 rather than at FIXED_ROWS, so it also
        ' covers part of the header area.
        FpSpread2.CustomCellSetLineOnly(1, 1, FpSpread2_Sheet1.RowCount - 1, FpSpread2_Sheet1.ColumnCount - 1, Color.FromArgb(210, 200, 180), 1, True, True, True, True)

    End Sub

    ''' <summary>
    ''' 印刷名称設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrintNameSet()
        Dim iRow As Integer = FIXED_ROWS
        For Each FX_CHIRYO In P_CHIRYO
            FpSpread2_Sheet1.Cells(iRow, COL_Print).Value = FX_CHIRYO.ChiryoNm
            ' The Tag holds the item so IsSelected can compare its fields later; rows are filled
            ' in list order, matching the row count set in SpreadSet.
            FpSpread2_Sheet1.Cells(iRow, COL_Print).Tag = FX_CHIRYO
            iRow += 1
        Next
    End Sub
End Class
