' Stand-in for FarPoint Spread for Windows Forms (a plain grid), written from this program's calls.
' This file: the FarPoint.Win.Spread.Model namespace (cell ranges and the sheet models, which here
' read and write the sheet they belong to).

Namespace FarPoint.Win.Spread.Model

    ''' <summary>A block of cells. A whole row has Column and ColumnCount -1, a whole column Row and RowCount -1.</summary>
    <Serializable>
    Public Class CellRange
        Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            Me.Row = row
            Me.Column = column
            Me.RowCount = rowCount
            Me.ColumnCount = columnCount
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property RowCount As Integer
        Public ReadOnly Property ColumnCount As Integer

        Friend Function Contains(ByVal r As Integer, ByVal c As Integer) As Boolean
            Dim rowIn As Boolean = (Row = -1) OrElse (r >= Row AndAlso r < Row + RowCount)
            Dim colIn As Boolean = (Column = -1) OrElse (c >= Column AndAlso c < Column + ColumnCount)
            Return rowIn AndAlso colIn
        End Function
    End Class

    Public Enum ReferenceStyle
        A1 = 0
        R1C1 = 1
    End Enum

    Public Enum SelectionPolicy
        [Single] = 0
        Range = 1
        MultiRange = 2
    End Enum

    Public Enum SelectionUnit
        Cell = 0
        Row = 1
        Column = 2
    End Enum

    Public Interface ISheetDataModel
        Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object
        Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
    End Interface

    ''' <summary>The values of a sheet.</summary>
    Public Class DefaultSheetDataModel
        Implements ISheetDataModel

        Friend Sheet As SheetView
        Private ReadOnly _Values As New Dictionary(Of Long, Object)

        Public Sub New()
        End Sub

        Friend Sub New(ByVal sheet As SheetView)
            Me.Sheet = sheet
        End Sub

        Public Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object Implements ISheetDataModel.GetValue
            If Sheet IsNot Nothing Then Return Sheet.GetValue(row, column)
            Dim v As Object = Nothing
            _Values.TryGetValue(SheetView.Key(row, column), v)
            Return v
        End Function

        Public Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object) Implements ISheetDataModel.SetValue
            If Sheet IsNot Nothing Then
                Sheet.SetValue(row, column, value)
            Else
                _Values(SheetView.Key(row, column)) = value
            End If
        End Sub
    End Class

    ''' <summary>The styles of a sheet: a style set straight on a cell, and the alternating row styles.</summary>
    Public Class DefaultSheetStyleModel
        Friend Sheet As SheetView
        Private _AltRowCount As Integer = 1

        Public Sub New()
        End Sub

        Friend Sub New(ByVal sheet As SheetView)
            Me.Sheet = sheet
        End Sub

        Public Property AltRowCount As Integer
            Get
                If Sheet IsNot Nothing Then Return Sheet.AlternatingRows.Count
                Return _AltRowCount
            End Get
            Set(ByVal value As Integer)
                If Sheet IsNot Nothing Then
                    Sheet.AlternatingRows.Count = value
                Else
                    _AltRowCount = value
                End If
            End Set
        End Property

        Public Sub SetDirectInfo(ByVal row As Integer, ByVal column As Integer, ByVal style As StyleInfo)
            If Sheet Is Nothing OrElse style Is Nothing Then Exit Sub
            Sheet.ApplyStyle(row, column, style)
        End Sub

        Public Sub SetDirectAltRowInfo(ByVal index As Integer, ByVal style As StyleInfo)
            If Sheet Is Nothing OrElse style Is Nothing Then Exit Sub
            Dim alt As AlternatingRow = Sheet.AlternatingRows(index)
            If Not style.BackColor.IsEmpty Then alt.BackColor = style.BackColor
            If Not style.ForeColor.IsEmpty Then alt.ForeColor = style.ForeColor
        End Sub
    End Class

    ''' <summary>The sizes along one axis (rows or columns) of a sheet.</summary>
    Public Class DefaultSheetAxisModel
        Friend Sheet As SheetView
        Friend IsRows As Boolean = True

        Public Sub New()
        End Sub

        Friend Sub New(ByVal sheet As SheetView, ByVal isRows As Boolean)
            Me.Sheet = sheet
            Me.IsRows = isRows
        End Sub

        ''' <summary>Copies the size of count entries from fromIndex on to toIndex on, one after another.</summary>
        Public Sub Copy(ByVal fromIndex As Integer, ByVal toIndex As Integer, ByVal count As Integer)
            If Sheet Is Nothing Then Exit Sub
            For i As Integer = 0 To count - 1
                If IsRows Then
                    Sheet.Rows(toIndex + i).Height = Sheet.Rows(fromIndex + i).Height
                Else
                    Sheet.Columns(toIndex + i).Width = Sheet.Columns(fromIndex + i).Width
                End If
            Next
        End Sub
    End Class

End Namespace
