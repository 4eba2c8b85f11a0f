' Builds the fixed two-row header of the form's spread grid, then applies per-column text
' formatting to those header rows. ResetSpread must run first. It sets the sheet to twelve columns
' and two rows, merges the top-left block and the top banner, and labels the ten item columns. It
' also sets widths, freezes the header rows and first two columns, and hides the built-in row and
' column headers so rows 0 and 1 act as the header. HeaderCellSetInfo then walks every column that
' ResetSpread created. For each index that matches one of the class's COL_ constants, it passes
' alignment, font and IME settings for ROW_Title1 and ROW_Title2 to CustomCellSetText on the same
' FpSpread1 control.
Option Strict On
Option Explicit On

Imports FarPoint.Win.Spread
Imports System.ComponentModel
Imports FarPoint.Win.Spread.CellType

Partial Public Class F_YobiS
    Inherits ComControl.ComHimaFormC

#Region "定数定義"
    '行列番号定義
    '列番号定義

    ' 色設定無し用定数

#End Region

#Region "スプレッド列定義"

    ''' <summary>
    ''' Rebuilds the sheet each time it is called and leaves it with exactly two rows, so anything
    ''' that fills data rows has to run after this method, not before it.
    ''' </summary>
    Private Sub ResetSpread()
        '----------------------------------------------------------------------
        '   機能：スプレッドの初期化し、セル結合などの操作を行う
        '   引数：なし
        '   戻値：なし
        '----------------------------------------------------------------------

        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        ' Settings from here to EditModePermanent are made on the control itself, not on the
        ' sheet, so the sheet Reset further down does not undo them.
        Me.FpSpread1.InterfaceRenderer = Nothing
        Me.FpSpread1.BorderCollapse = BorderCollapse.Separate
        ' Split boxes are disabled in both directions, so the user cannot divide the view into
        ' extra panes; the frozen rows and columns set near the end are the only fixed area.
        Me.FpSpread1.ColumnSplitBoxPolicy = SplitBoxPolicy.Never
        Me.FpSpread1.RowSplitBoxPolicy = SplitBoxPolicy.Never
        ' With EditModePermanent on, the active cell stays in edit mode as focus moves, so typing
        ' goes straight into the cell without first starting an edit.
        Me.FpSpread1.EditModePermanent = True

        ' Sized from the second title row index plus one so both title rows exist; the row count
        ' is set again to 2 after the Reset, and that later value is the one the sheet keeps.
        Me.FpSpread1_Sheet1.RowCount = ROW_Title2 + 1                     '行数
        ' Reset returns the sheet to its default state, so every sheet-level property this method
        ' needs is set after this line; moving a sheet setting above it would lose that setting.
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        ' R1C1 is in force only while the cells below are configured; the last line of the method
        ' switches the sheet to A1, which is the style left in place for other code.
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1   'RC参照形式

        ' Twelve columns: indexes 0 and 1 sit under the merged top-left block, and indexes 2 to 11
        ' are the ten item columns. For example, item 10 lands in column 2 + 9 = 11, the last
        ' index.
        Me.FpSpread1_Sheet1.ColumnCount = 12                              '列数
        ' Only the two header rows exist at this point; rows 0 and 1 stand in for the column
        ' header, which is hidden further down.
        Me.FpSpread1_Sheet1.RowCount = 2                                  '行数

        '背景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ForeColor = CLR_HeaderF                               '前景色
        ' Cell (0,0) anchors a 2 by 2 merge over rows 0 to 1 and columns 0 to 1. The settings
        ' later made on (1,0) and (1,1) therefore fall inside this merged area, and the anchor's
        ' appearance is what shows there.
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ColumnSpan = 2                                        '列結合数
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).RowSpan = 2                                           '行結合数
        ' TabStop False makes Tab navigation skip this header cell, so tabbing moves through the
        ' grid without stopping in the header.
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).ForeColor = CLR_HeaderF                               '前景色
        ' A span of 10 starting at column 2 covers columns 2 through 11 (2 + 10 - 1 = 11), so this
        ' single cell forms the banner over all ten item columns.
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).ColumnSpan = 10                                        '列結合数
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)   'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        ' Locked is set per cell here, while the whole of row 0 is also given a row-level Locked
        ' setting near the end of the method.
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        ' Cells (0,3) to (0,11) lie inside the span anchored at (0,2), so their own values and
        ' styles stay hidden while that span covers them. They only show if the span is shortened.
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)   'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 3).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)   'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 4).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)   'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 5).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)   'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 6).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)   'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 7).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)   'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 8).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)   'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 9).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)   'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 10).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)   'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).Locked = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).Value = "予備項目"
        Me.FpSpread1_Sheet1.Cells.Get(0, 11).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        ' Row 1 cells in columns 0 and 1 get header colours and a font but no text, and they sit
        ' under the 2 by 2 merge anchored at (0,0).
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))  'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))  'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        ' Row 1 carries one label per item column, and the number in each label is the column
        ' index minus one. Column 2 shows item 1, and column 11 shows item 10.
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).ForeColor = CLR_HeaderF                               '前景色
        ' Unlike the other row 1 header cells, this font is built from only a name and size,
        ' without the style, unit and character-set arguments passed for columns 3 to 11.
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)   'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).Value = "予備項目1"
        Me.FpSpread1_Sheet1.Cells.Get(1, 2).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).ForeColor = CLR_HeaderF                               '前景色
        ' Columns 3 to 11 of row 1 repeat the same block of settings, changing only the label
        ' number. A change to one item label's styling has to be repeated across all of them to
        ' keep the header uniform.
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))  'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).Value = "予備項目2"
        Me.FpSpread1_Sheet1.Cells.Get(1, 3).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))  'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).Value = "予備項目3"
        Me.FpSpread1_Sheet1.Cells.Get(1, 4).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))  'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).Value = "予備項目4"
        Me.FpSpread1_Sheet1.Cells.Get(1, 5).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))  'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).Value = "予備項目5"
        Me.FpSpread1_Sheet1.Cells.Get(1, 6).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))  'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).Value = "予備項目6"
        Me.FpSpread1_Sheet1.Cells.Get(1, 7).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))  'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).Value = "予備項目7"
        Me.FpSpread1_Sheet1.Cells.Get(1, 8).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))  'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).Value = "予備項目8"
        Me.FpSpread1_Sheet1.Cells.Get(1, 9).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))  'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).Value = "予備項目9"
        Me.FpSpread1_Sheet1.Cells.Get(1, 10).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).BackColor = CLR_HeaderB                               '背景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).ForeColor = CLR_HeaderF                               '前景色
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))  'フォント名
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).HorizontalAlignment = CellHorizontalAlignment.Center      '文字列位置
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).Value = "予備項目10"
        Me.FpSpread1_Sheet1.Cells.Get(1, 11).VerticalAlignment = CellVerticalAlignment.Center        '文字列位置

        'タイトルカラーを付けない場合
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False                  '列ヘッダ表示有無
        ' Widths total 24 + 100 + 10 × 170 = 1824. The first two columns (24 + 100 = 124) fall in
        ' the frozen area, and the ten item columns scroll horizontally beside that fixed block.
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 24.0!                  '幅
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 100.0!                  '幅
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 170.0!                  '幅
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 170.0!                  '幅
        Me.FpSpread1_Sheet1.Columns.Get(4).Width = 170.0!                  '幅
        Me.FpSpread1_Sheet1.Columns.Get(5).Width = 170.0!                  '幅
        Me.FpSpread1_Sheet1.Columns.Get(6).Width = 170.0!                  '幅
        Me.FpSpread1_Sheet1.Columns.Get(7).Width = 170.0!                  '幅
        Me.FpSpread1_Sheet1.Columns.Get(8).Width = 170.0!                  '幅
        Me.FpSpread1_Sheet1.Columns.Get(9).Width = 170.0!                  '幅
        Me.FpSpread1_Sheet1.Columns.Get(10).Width = 170.0!                  '幅
        Me.FpSpread1_Sheet1.Columns.Get(11).Width = 170.0!                  '幅
        ' Freezing two columns and two rows keeps the merged top-left block, the banner and the
        ' item labels in view while the sheet scrolls. With the sheet at exactly two rows, every
        ' current row is frozen.
        Me.FpSpread1_Sheet1.FrozenColumnCount = 2
        Me.FpSpread1_Sheet1.FrozenRowCount = 2
        ' Only the horizontal grid lines are replaced, with flat light gray lines; the vertical
        ' grid lines keep the defaults left by the Reset.
        Me.FpSpread1_Sheet1.HorizontalGridLine = New GridLine(GridLineType.Flat, Color.LightGray, SystemColors.ControlLightLight, SystemColors.ControlDark, 0)                '横罫線の初期化
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False   'サイズ
        ' With both built-in headers hidden, rows 0 and 1 are the only header the user sees, which
        ' is why those rows carry the header colours and labels set above.
        Me.FpSpread1_Sheet1.RowHeader.Visible = False                     '行ヘッダ表示有無
        ' Row-level lock on row 0, applied after the per-cell Locked settings made earlier for the
        ' same row.
        Me.FpSpread1_Sheet1.Rows.Get(0).Locked = True
        ' Row 1 is made taller (40) to give the item labels room, while row 0 keeps the default
        ' height from the Reset.
        Me.FpSpread1_Sheet1.Rows.Get(1).Height = 40.0!                    '行の高さ
        Me.FpSpread1_Sheet1.Rows.Get(1).Locked = True
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1

    End Sub

    '----------------------------------------------------------------------
    '　機　能：ヘッダーの項目文字列の設定(クラス番号と名簿№)
    '　返り値：なし
    '----------------------------------------------------------------------
    Private Sub HeaderCellSetInfo()

        ' Must run after ResetSpread, because the loop bound is the sheet's column count, which
        ' ResetSpread sets to 12, so i runs 0 to 11. ROW_Title1 and ROW_Title2 are used as row
        ' indexes, so the sheet must already hold those rows.
        Dim i As Integer        'インデックス

        ' Each index is compared against the column constants in turn. An index that matches none
        ' of the cases gets no call, so its header cells keep whatever ResetSpread gave them.
        For i = 0 To Me.FpSpread1_Sheet1.ColumnCount - 1
            Select Case i
                ' For COL_MeiboNo, and for COL_JidoNm below, only ROW_Title1 is passed, with right
                ' horizontal and top vertical alignment; ROW_Title2 in these columns is not
                ' touched here.
                Case COL_MeiboNo
                    FpSpread1.CustomCellSetText(ROW_Title1, i, CellHorizontalAlignment.Right, CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Hiragana, True, False)
                Case COL_JidoNm
                    FpSpread1.CustomCellSetText(ROW_Title1, i, CellHorizontalAlignment.Right, CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Hiragana, True, False)
                ' Item columns get both title rows set, centred in both directions. The remaining
                ' arguments (horizontal orientation, font name, size 11.25, regular style,
                ' Hiragana IME mode and the trailing flags) are the same as in the other branches.
                Case COL_Yobi1
                    FpSpread1.CustomCellSetText(ROW_Title1, i, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Hiragana, True, False)
                    FpSpread1.CustomCellSetText(ROW_Title2, i, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Hiragana, True, False)
                ' COL_Yobi2 through COL_Yobi10 share one branch. A formatting change for item
                ' columns therefore has to be made here and in the COL_Yobi1 branch above to keep
                ' all ten columns alike.
                Case COL_Yobi2 _
                    , COL_Yobi3 _
                    , COL_Yobi4 _
                    , COL_Yobi5 _
                    , COL_Yobi6 _
                    , COL_Yobi7 _
                    , COL_Yobi8 _
                    , COL_Yobi9 _
                    , COL_Yobi10
                    ' The 11.25 size passed here differs from the 9-point fonts that ResetSpread
                    ' placed on the same header cells.
                    FpSpread1.CustomCellSetText(ROW_Title1, i, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Hiragana, True, False)
                    FpSpread1.CustomCellSetText(ROW_Title2, i, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Hiragana, True, False)
            End Select
        Next i

    End Sub

#End Region


End Class
