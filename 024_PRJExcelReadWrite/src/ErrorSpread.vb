' Shows error-check results in a read-only, three-column grid. Row 0 is a frozen header with
' sheet, cell and message titles, followed by one row per entry of the list passed to Initialize.
' Initialize sets the control's behaviour and key movement, builds cell styles from the control's
' own font, fills the rows, and then draws borders over every cell.
Option Explicit On

Imports ComSpread
Imports ComSpread.ComSpread
Imports FarPoint.Win.Spread

''' <summary>
''' ComSpread.ComSpreadの派生クラス
''' エラーチェックの結果をデータグリッドに表示
''' </summary>
Public Class ErrorSpread
    Inherits ComSpread.ComSpread

    ''' <summary>
    ''' データグリッドの設定
    ''' </summary>
    ''' <param name="lstError">エラー情報</param>
    Public Sub Initialize( _
        ByVal lstError As List(Of Object()))

        Me.ActiveSheet.ColumnHeaderRowCount = 0
        Me.ActiveSheet.RowHeaderColumnCount = 0

        Me.AllowUserZoom = False
        Me.BorderStyle = BorderStyle.FixedSingle
        Me.RowSplitBoxPolicy = SplitBoxPolicy.Never
        Me.ColumnSplitBoxPolicy = SplitBoxPolicy.Never
        Me.FocusRenderer = New DefaultFocusIndicatorRenderer(0)
        Me.InterfaceRenderer = Nothing
        Me.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Separate
        Me.SetContextMenu = True
        Me.EditMode = True
        Me.EditModePermanent = False
        Me.RightClickCellMoveNotFlg = True
        Me.PasteFromExcel = True
        Me.HorizontalScrollBarPolicy = ScrollBarPolicy.Always
        Me.VerticalScrollBarPolicy = ScrollBarPolicy.Never

        '初期化完了後に行う
        Me.TabKeyAction = (移動方向.ForwardOnRowAndSheet)
        Me.ShiftTabKeyAction = (移動方向.BackwardOnRowAndSheet)
        Me.UpKeyAction = (移動方向.BackwardOnColumn)
        Me.DownKeyAction = (移動方向.ForwardOnColumn)
        Me.EnterKeyAction = (移動方向.ForwardOnRowAndSheet)
        Me.RightKeyAction = (移動方向.ForwardOnRowAndSheet)
        Me.LeftKeyAction = (移動方向.BackwardOnRowAndSheet)

        Me.ActiveSheet.Rows.Default.Height = 26

        ' One header row plus one row per error, so an empty list leaves only the header row.
        Me.ActiveSheet.RowCount = lstError.Count + 1
        ' Freezing row 0 keeps the header visible while the error rows scroll.
        Me.ActiveSheet.FrozenRowCount = 1
        Me.ActiveSheet.ColumnCount = 3

        Me.ActiveSheet.Columns(0).Width = 260
        Me.ActiveSheet.Columns(1).Width = 70
        Me.ActiveSheet.Columns(2).Width = 340

        '共通セル設定取得
        Dim DefaultCell As New ComCellDefine

        With DefaultCell
            ' Cell fonts follow the control's current font, so the grid text matches the control.
            .FontName = Me.Font.FontFamily.Name
            .FontSize = Me.Font.SizeInPoints
            .FontStyle = Me.Font.Style
            .HorizontalAlignment = CellHorizontalAlignment.Center
            ' The three styles copied from this one all share the locked, non-tab-stop setting.
            .Locked = True
            .TabStop = False
        End With
        ' Both copies are taken before the header colour is assigned, so only DefaultCell gets it;
        ' moving the copies below the colour lines would colour every body cell.
        Dim DefHedCell As New ComCellDefine(DefaultCell)
        Dim DefTxtCell As New ComCellDefine(DefaultCell)

        DefaultCell.BackColor = ComShare.CS.clsCst.Color_ヘッダ
        DefaultCell.DefaultBackColor = ComShare.CS.clsCst.Color_ヘッダ
        DefTxtCell.HorizontalAlignment = CellHorizontalAlignment.Left

        CustomCellSetText(0, 0, 0, 2, DefaultCell)

        Me.CustomCellSetText(1, 0, Me.ActiveSheet.RowCount - 1, 0, DefTxtCell)
        ' The middle column uses the centred, uncoloured copy, while the sheet and message columns
        ' are left-aligned.
        Me.CustomCellSetText(1, 1, Me.ActiveSheet.RowCount - 1, 1, DefHedCell)
        Me.CustomCellSetText(1, 2, Me.ActiveSheet.RowCount - 1, 2, DefTxtCell)

        Me.ActiveSheet.Cells(0, 0).Value = "シート"
        Me.ActiveSheet.Cells(0, 1).Value = "セル"
        Me.ActiveSheet.Cells(0, 2).Value = "エラー内容"

        ' Data starts at row 1, below the header, and moves down one row per list entry.
        Dim RowNo As Integer = 1
        For Each strRow As Object() In lstError

            ' Each entry needs at least four elements: element 0 is shown as the sheet and element
            ' 3 as the message.
            Me.ActiveSheet.Cells(RowNo, 0).Value = strRow(0)
            ' Element 2 is written before element 1, and both must be non-Nothing because ToString
            ' is called on them; for example, "C" and 12 give "C12".
            Me.ActiveSheet.Cells(RowNo, 1).Value = strRow(2).ToString() & strRow(1).ToString()
            Me.ActiveSheet.Cells(RowNo, 2).Value = strRow(3)
            RowNo = RowNo + 1

        Next


        '全体に罫線を引く
        Me.CustomCellSetLineOnly(0, 0, Me.ActiveSheet.RowCount - 1, Me.ActiveSheet.ColumnCount - 1, System.Drawing.Color.Black, 1, True, True, True, True)

    End Sub

End Class
