Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' ComSpread の入力: 得点セルに打った点がセルの値になって Change が起き、スペースで満点が入って
''' CustomMantenSet が起き、貼り付けは PasteCheck で止められ、Ctrl+Z は画面の Undo で打つ前に戻る。
''' キーはフォーム上のグリッド（編集中はその編集コントロール）に届ける。
''' </summary>
Public Class ComSpreadTests

    <Fact>
    Public Sub 得点セルに打った点は値になりChangeが起きる()
        Using frm As New Form()
            Dim spread As ComSpread.ComSpread = 得点グリッド(frm)
            Dim changed As New List(Of Point)
            ' Point stores the event's Column as X and Row as Y, so the expected entry (0, 0)
            ' means column 0, row 0.
            AddHandler spread.Change, Sub(s, e) changed.Add(New Point(e.Column, e.Row))

            キー(spread, Keys.D4, "4"c)
            キー(spread, Keys.D2, "2"c)
            キー(spread, Keys.Enter)

            ' The two digits reach the cell as "42" only once Enter ends editing. EditMode false
            ' shows the editor closed, and Change fired exactly once, not once per keystroke.
            Assert.Equal("42", CStr(spread.ActiveSheet.Cells(0, 0).Value))
            Assert.False(spread.EditMode)
            Assert.Equal({New Point(0, 0)}, changed.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub 得点セルでスペースを押すと配点が入り満点イベントが起きて次の行へ進む()
        Using frm As New Form()
            Dim spread As ComSpread.ComSpread = 得点グリッド(frm)
            Dim manten As New List(Of Point)
            AddHandler spread.CustomMantenSet, Sub(s, e) manten.Add(New Point(e.Column, e.Row))
            ' Row 1 is made active first so that the move to row 2 after the space can be seen.
            spread.ActiveSheet.SetActiveCell(1, 0)

            キー(spread, Keys.Space, " "c)

            ' The space writes the 配点 50 given in 得点グリッド, raises CustomMantenSet for column 0, row
            ' 1, and then advances the active row to 2.
            Assert.Equal("50", CStr(spread.ActiveSheet.Cells(1, 0).Value))
            Assert.Equal({New Point(0, 1)}, manten.ToArray())
            Assert.Equal(2, spread.ActiveSheet.ActiveRowIndex)
        End Using
    End Sub

    <Fact>
    Public Sub 得点セルへの貼り付けは貼付条件チェックで止められる()
        Using frm As New Form()
            Dim spread As ComSpread.ComSpread = 得点グリッド(frm)
            Dim checked As New List(Of Size)
            ' The handler records the clipboard's width and height, and cancels any paste wider
            ' than one column.
            AddHandler spread.PasteCheck, Sub(s, e)
                                              checked.Add(New Size(e.PasteCols, e.PasteRows))
                                              e.Cancel = e.PasteCols > 1
                                          End Sub
            ' Tabs separate columns and CRLF separates rows, so this clipboard text is 2 columns
            ' by 2 rows.
            Clipboard.SetText("10" & vbTab & "20" & vbCrLf & "30" & vbTab & "40")

            キー(spread, Keys.V Or Keys.Control)

            ' PasteCheck ran once with 2 × 2. Because it was cancelled, neither cell of column 0
            ' received a value and both stay Nothing.
            Assert.Equal({New Size(2, 2)}, checked.ToArray())
            Assert.Null(spread.ActiveSheet.Cells(0, 0).Value)
            Assert.Null(spread.ActiveSheet.Cells(1, 0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub 打った点はCtrlZで画面の元に戻すから戻る()
        Using frm As New 元に戻す画面()
            Dim spread As ComSpread.ComSpread = 得点グリッド(frm)
            キー(spread, Keys.D4, "4"c)
            キー(spread, Keys.Enter)
            ' The typed value has to be committed before Ctrl+Z so that there is an entry to take
            ' back.
            Assert.Equal("4", CStr(spread.ActiveSheet.Cells(0, 0).Value))

            キー(spread, Keys.Z Or Keys.Control)

            ' After Ctrl+Z the cell is empty again, and CanUndo is false, so the typed value was
            ' the only entry recorded.
            Assert.Equal(String.Empty, CStr(spread.ActiveSheet.Cells(0, 0).Value))
            Assert.False(frm.UndoRedoManager.CanUndo())
        End Using
    End Sub

    <Fact>
    Public Sub 選択中でないセルへSetValueExで入れた点は元に戻すでそのセルが戻る()
        Using frm As New 元に戻す画面()
            Dim spread As ComSpread.ComSpread = 得点グリッド(frm)
            ' Setting Value directly on (0,0) is expected to leave no undo entry. SetValueEx on
            ' row 2 does leave one, even though row 2 is not the active cell.
            spread.ActiveSheet.Cells(0, 0).Value = "10"
            spread.SetValueEx(2, 0, "30")
            Assert.Equal("30", CStr(spread.ActiveSheet.Cells(2, 0).Value))

            ' Undo takes back only the SetValueEx change: row 2 returns to empty and row 0 keeps
            ' 10.
            frm.Undo()

            Assert.Equal(String.Empty, CStr(spread.ActiveSheet.Cells(2, 0).Value))
            Assert.Equal("10", CStr(spread.ActiveSheet.Cells(0, 0).Value))
        End Using
    End Sub

    <Fact>
    Public Sub 数値セルは上限を超える小数や大きすぎる数の貼り付けを通さない()
        ' The cell type is built without a grid, so CheckPasteString is checked directly against a
        ' 0 to 10 range.
        Dim cell As New ComSpread.CustomNumberCellType()
        cell.MinimumValue = 0
        cell.MaximumValue = 10

        ' 10 equals the maximum and passes. 10.4 is above it and fails, and 3000000000 is rejected
        ' as well.
        Assert.True(cell.CheckPasteString("10"))
        Assert.False(cell.CheckPasteString("10.4"))
        Assert.False(cell.CheckPasteString("3000000000"))
    End Sub

    ''' <summary>画面の基底（ComHimaForm）と同じく UndoRedoManager を公開し、Undo で元に戻す画面。</summary>
    Private Class 元に戻す画面
        Inherits Form
        ''' <summary>
        ''' Undo delegates straight to this manager, so the tests can check CanUndo on it after
        ''' Ctrl+Z or Undo.
        ''' </summary>
        Public ReadOnly Property UndoRedoManager As New ComUndoRedo.UndoRedoManager(False, False, False, Nothing, Nothing, Nothing, Nothing)
        Public Sub Undo()
            UndoRedoManager.Undo()
        End Sub
    End Class

    ''' <summary>3 行 2 列、1 列目が配点 50 の得点セルのグリッドをフォームに置いて表示し、フォーカスを渡す。</summary>
    Private Shared Function 得点グリッド(ByVal frm As Form) As ComSpread.ComSpread
        Dim spread As New ComSpread.ComSpread()
        spread.Dock = DockStyle.Fill
        frm.Controls.Add(spread)
        spread.ActiveSheet.RowCount = 3
        spread.ActiveSheet.ColumnCount = 2
        ' The last argument, 50, is the 配点 that a space later writes into a score cell.
        spread.CustomCellSetTokuten(0, 0, 2, 0, "ＭＳ ゴシック", 11.0!, Drawing.FontStyle.Regular, False, True, 50)
        ' The form is shown and the grid focused, and DoEvents runs the pending window messages,
        ' so keys sent afterwards reach a live, focused grid.
        frm.Show()
        spread.Focus()
        Application.DoEvents()
        Return spread
    End Function
End Class
