' Stand-in for FarPoint Spread for Windows Forms (a plain grid), written from this program's calls.
' This file: the event arguments and handlers of the grid's events.

Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Public Class CellClickEventArgs
        Inherits EventArgs

        Public Sub New(ByVal view As SpreadView, ByVal row As Integer, ByVal column As Integer, ByVal x As Integer, ByVal y As Integer, ByVal button As MouseButtons, ByVal columnHeader As Boolean, ByVal rowHeader As Boolean)
            Me.View = view
            Me.Row = row
            Me.Column = column
            Me.X = x
            Me.Y = y
            Me.Button = button
            Me.ColumnHeader = columnHeader
            Me.RowHeader = rowHeader
        End Sub

        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property ColumnHeader As Boolean
        Public ReadOnly Property RowHeader As Boolean
        Public Property Cancel As Boolean
    End Class

    Public Class EnterCellEventArgs
        Inherits EventArgs

        Public Sub New(ByVal view As SpreadView, ByVal row As Integer, ByVal column As Integer)
            Me.View = view
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Class

    Public Class LeaveCellEventArgs
        Inherits EventArgs

        Public Sub New(ByVal view As SpreadView, ByVal row As Integer, ByVal column As Integer, ByVal newRow As Integer, ByVal newColumn As Integer)
            Me.View = view
            Me.Row = row
            Me.Column = column
            Me.NewRow = newRow
            Me.NewColumn = newColumn
        End Sub

        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property NewRow As Integer
        Public ReadOnly Property NewColumn As Integer
        Public Property Cancel As Boolean
    End Class

    Public Class ChangeEventArgs
        Inherits EventArgs

        Public Sub New(ByVal view As SpreadView, ByVal row As Integer, ByVal column As Integer)
            Me.View = view
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Class

    Public Class EditorNotifyEventArgs
        Inherits EventArgs

        Public Sub New(ByVal view As SpreadView, ByVal editingControl As Control, ByVal row As Integer, ByVal column As Integer)
            Me.View = view
            Me.EditingControl = editingControl
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property EditingControl As Control
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Class

    Public Class TopChangeEventArgs
        Inherits EventArgs

        Public Sub New(ByVal rowViewportIndex As Integer, ByVal oldTop As Integer, ByVal newTop As Integer)
            Me.RowViewportIndex = rowViewportIndex
            Me.OldTop = oldTop
            Me.NewTop = newTop
        End Sub

        Public ReadOnly Property RowViewportIndex As Integer
        Public ReadOnly Property OldTop As Integer
        Public ReadOnly Property NewTop As Integer
    End Class

    Public Class LeftChangeEventArgs
        Inherits EventArgs

        Public Sub New(ByVal columnViewportIndex As Integer, ByVal oldLeft As Integer, ByVal newLeft As Integer)
            ' The oldLeft and columnViewportIndex arguments are dropped in this stub, so only
            ' NewLeft can be read. FpSpread's LeftChangeEventArgs also exposes OldLeft and
            ' ColumnViewportIndex, the same way TopChangeEventArgs does for rows.
            Me.NewLeft = newLeft
        End Sub

        Public ReadOnly Property NewLeft As Integer
    End Class

    Public Class SelectionChangingEventArgs
        Inherits EventArgs

        Public Sub New(ByVal view As SpreadView, ByVal anchorRow As Integer, ByVal anchorColumn As Integer, ByVal currentRow As Integer, ByVal currentColumn As Integer)
            Me.View = view
            Me.CurrentRow = currentRow
        End Sub

        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property CurrentRow As Integer
        Public Property Cancel As Boolean
    End Class

    Public Class SelectionChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal view As SpreadView, ByVal range As CellRange)
            Me.View = view
            Me.Range = range
        End Sub

        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property Range As CellRange
    End Class

    Public Class ClipboardPastingEventArgs
        Inherits EventArgs

        Public Sub New()
        End Sub

        Public Property Handled As Boolean
    End Class

    Public Class ClipboardPastedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal cellRange As CellRange)
            Me.CellRange = cellRange
        End Sub

        Public ReadOnly Property CellRange As CellRange
    End Class

    Public Class SubEditorOpeningEventArgs
        Inherits EventArgs

        Public Sub New(ByVal view As SpreadView, ByVal row As Integer, ByVal column As Integer)
            Me.View = view
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Property Cancel As Boolean
    End Class

    Public Class PrintBackgroundEventArgs
        Inherits EventArgs

        Public Sub New(ByVal graphics As Graphics, ByVal sheetRectangle As Rectangle, ByVal pageNumber As Integer)
            Me.Graphics = graphics
            ' The sheetRectangle argument is dropped in this stub and is not exposed. FpSpread's
            ' PrintBackgroundEventArgs also gives it as SheetRectangle.
            Me.PageNumber = pageNumber
        End Sub

        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property PageNumber As Integer
    End Class

    Public Class PrintPreviewShowingEventArgs
        Inherits EventArgs

        Public Sub New(ByVal previewDialog As Form, ByVal previewControl As PrintPreviewControl)
            Me.PreviewDialog = previewDialog
            Me.PreviewControl = previewControl
        End Sub

        Public ReadOnly Property PreviewDialog As Form
        Public ReadOnly Property PreviewControl As PrintPreviewControl
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub CellClickEventHandler(ByVal sender As Object, ByVal e As CellClickEventArgs)
    Public Delegate Sub EnterCellEventHandler(ByVal sender As Object, ByVal e As EnterCellEventArgs)
    Public Delegate Sub LeaveCellEventHandler(ByVal sender As Object, ByVal e As LeaveCellEventArgs)
    Public Delegate Sub ChangeEventHandler(ByVal sender As Object, ByVal e As ChangeEventArgs)
    Public Delegate Sub EditorNotifyEventHandler(ByVal sender As Object, ByVal e As EditorNotifyEventArgs)
    Public Delegate Sub TopChangeEventHandler(ByVal sender As Object, ByVal e As TopChangeEventArgs)
    Public Delegate Sub LeftChangeEventHandler(ByVal sender As Object, ByVal e As LeftChangeEventArgs)
    Public Delegate Sub SelectionChangingEventHandler(ByVal sender As Object, ByVal e As SelectionChangingEventArgs)
    Public Delegate Sub SelectionChangedEventHandler(ByVal sender As Object, ByVal e As SelectionChangedEventArgs)
    Public Delegate Sub ClipboardPastingEventHandler(ByVal sender As Object, ByVal e As ClipboardPastingEventArgs)
    Public Delegate Sub ClipboardPastedEventHandler(ByVal sender As Object, ByVal e As ClipboardPastedEventArgs)
    Public Delegate Sub SubEditorOpeningEventHandler(ByVal sender As Object, ByVal e As SubEditorOpeningEventArgs)
    Public Delegate Sub PrintBackgroundEventHandler(ByVal sender As Object, ByVal e As PrintBackgroundEventArgs)
    Public Delegate Sub PrintPreviewShowingEventHandler(ByVal sender As Object, ByVal e As PrintPreviewShowingEventArgs)

End Namespace
