' Stand-in for FarPoint Spread for Windows Forms (a plain grid), written from this program's calls.
' This file: the sheet (SheetView) with its cells, rows, columns, headers, spans and selections.
' A cell's setting is looked up on the cell, then its row, its column, the default row and column,
' and the sheet default.

Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    ''' <summary>Style settings kept for a cell, a row, a column or the sheet; Nothing / Empty means not set.</summary>
    Friend Class StyleData
        Public BackColor As Color = Color.Empty
        Public ForeColor As Color = Color.Empty
        Public Font As Font
        Public HAlign As CellHorizontalAlignment?
        Public VAlign As CellVerticalAlignment?
        Public Locked As Boolean?
        Public TabStop As Boolean?
        Public CanFocus As Boolean?
        Public ImeMode As ImeMode?
        Public CellType As ICellType
        Public Border As IBorder
        Public Renderer As IRenderer
        Public Padding As CellPadding
        Public NoteStyle As NoteStyle?
        Public ParseFormatInfo As IFormatProvider
        Public ParseFormatString As String

        Friend Sub CopyTo(ByVal target As StyleData)
            target.BackColor = BackColor
            target.ForeColor = ForeColor
            target.Font = Font
            target.HAlign = HAlign
            target.VAlign = VAlign
            target.Locked = Locked
            target.TabStop = TabStop
            target.CanFocus = CanFocus
            target.ImeMode = ImeMode
            target.CellType = CellType
            target.Border = Border
            target.Renderer = Renderer
            target.Padding = Padding
            target.NoteStyle = NoteStyle
            target.ParseFormatInfo = ParseFormatInfo
            target.ParseFormatString = ParseFormatString
        End Sub
    End Class

    ''' <summary>What a cell holds: its style plus value and tag.</summary>
    Friend Class CellData
        Inherits StyleData
        Public Value As Object
        Public Tag As Object
        Public Formula As String
        Public Note As String
    End Class

    ''' <summary>What a row or a column holds.</summary>
    Friend Class AxisData
        Public Size As Single?
        Public Visible As Boolean?
        Public Resizable As Boolean?
        Public Style As New StyleData()
        Public Label As String
        Public Tag As Object
        Public PageBreak As Boolean
    End Class

    ''' <summary>The rows or the columns of a sheet (or of a header).</summary>
    Friend Class AxisStore
        Friend ReadOnly Items As New Dictionary(Of Integer, AxisData)
        Friend ReadOnly DefaultData As New AxisData()
        Friend ReadOnly DefaultSize As Single
        Friend Count As Integer

        Friend Sub New(ByVal defaultSize As Single, ByVal count As Integer)
            Me.DefaultSize = defaultSize
            Me.Count = count
        End Sub

        Friend Function Peek(ByVal index As Integer) As AxisData
            Dim d As AxisData = Nothing
            Items.TryGetValue(index, d)
            Return d
        End Function

        Friend Function GetData(ByVal index As Integer) As AxisData
            If index < 0 Then Return DefaultData
            Dim d As AxisData = Nothing
            If Not Items.TryGetValue(index, d) Then
                d = New AxisData()
                Items(index) = d
            End If
            Return d
        End Function

        Friend Function Size(ByVal index As Integer) As Single
            Dim d As AxisData = Peek(index)
            If d IsNot Nothing AndAlso d.Size.HasValue Then Return d.Size.Value
            If DefaultData.Size.HasValue Then Return DefaultData.Size.Value
            Return DefaultSize
        End Function

        Friend Function IsVisible(ByVal index As Integer) As Boolean
            Dim d As AxisData = Peek(index)
            If d IsNot Nothing AndAlso d.Visible.HasValue Then Return d.Visible.Value
            If DefaultData.Visible.HasValue Then Return DefaultData.Visible.Value
            Return True
        End Function

        Friend Sub Insert(ByVal index As Integer, ByVal n As Integer)
            Dim moved As New Dictionary(Of Integer, AxisData)
            For Each kv As KeyValuePair(Of Integer, AxisData) In Items
                moved(If(kv.Key >= index, kv.Key + n, kv.Key)) = kv.Value
            Next
            Items.Clear()
            For Each kv As KeyValuePair(Of Integer, AxisData) In moved
                Items(kv.Key) = kv.Value
            Next
            Count += n
        End Sub

        Friend Sub Remove(ByVal index As Integer, ByVal n As Integer)
            Dim moved As New Dictionary(Of Integer, AxisData)
            For Each kv As KeyValuePair(Of Integer, AxisData) In Items
                If kv.Key < index Then
                    moved(kv.Key) = kv.Value
                ElseIf kv.Key >= index + n Then
                    moved(kv.Key - n) = kv.Value
                End If
            Next
            Items.Clear()
            For Each kv As KeyValuePair(Of Integer, AxisData) In moved
                Items(kv.Key) = kv.Value
            Next
            Count = Math.Max(0, Count - n)
        End Sub

        Friend Sub Truncate(ByVal newCount As Integer)
            For Each k As Integer In New List(Of Integer)(Items.Keys)
                If k >= newCount Then Items.Remove(k)
            Next
        End Sub
    End Class

    ''' <summary>One sheet of a grid.</summary>
    Public Class SheetView
        Implements ISupportInitialize

        Friend Const DefaultRowCount As Integer = 500
        Friend Const DefaultColumnCount As Integer = 26

        Private _Parent As FpSpread
        Friend _Cells As New Dictionary(Of Long, CellData)
        Friend _Rows As AxisStore
        Friend _Cols As AxisStore
        Friend _DefaultStyle As StyleData
        Friend _Spans As List(Of CellRange)
        Friend _Selections As List(Of CellRange)
        Private _ActiveRow As Integer
        Private _ActiveCol As Integer
        Private _FrozenRowCount As Integer
        Private _FrozenColumnCount As Integer
        Friend TopRow As Integer
        Friend LeftColumn As Integer
        Private _RowHeader As RowHeader
        Private _ColumnHeader As ColumnHeader
        Private _ColumnFooter As ColumnFooter
        Private _AlternatingRows As AlternatingRows
        Private _Models As DocumentModels

        Public Sub New()
            Reset()
        End Sub

        Public Sub New(ByVal name As String)
            Me.New()
            SheetName = name
        End Sub

        ''' <summary>Puts the sheet back to a new sheet's state: every cell, row, column and setting is cleared.</summary>
        Public Sub Reset()
            _Cells = New Dictionary(Of Long, CellData)
            _Rows = New AxisStore(20.0F, DefaultRowCount)
            _Cols = New AxisStore(60.0F, DefaultColumnCount)
            _DefaultStyle = New StyleData()
            _Spans = New List(Of CellRange)
            _Selections = New List(Of CellRange)
            _ActiveRow = 0
            _ActiveCol = 0
            _FrozenRowCount = 0
            _FrozenColumnCount = 0
            TopRow = 0
            LeftColumn = 0
            _RowHeader = New RowHeader(Me)
            _ColumnHeader = New ColumnHeader(Me)
            _ColumnFooter = New ColumnFooter(Me)
            _AlternatingRows = New AlternatingRows()
            _Models = New DocumentModels(Me)
            SheetName = "Sheet1"
            ReferenceStyle = ReferenceStyle.A1
            OperationMode = OperationMode.Normal
            SelectionPolicy = SelectionPolicy.MultiRange
            SelectionUnit = SelectionUnit.Cell
            SelectionBackColor = Color.Empty
            LockBackColor = Color.Empty
            HorizontalGridLine = Nothing
            PrintInfo = New PrintInfo()
            Changed()
        End Sub

        Friend Property Parent As FpSpread
            Get
                Return _Parent
            End Get
            Set(ByVal value As FpSpread)
                _Parent = value
            End Set
        End Property

        Friend Shared Function Key(ByVal row As Integer, ByVal column As Integer) As Long
            Return (CLng(row) << 32) Or (CLng(column) And &HFFFFFFFFL)
        End Function

        Friend Sub Changed()
            If _Parent IsNot Nothing Then _Parent.SheetChanged(Me)
        End Sub

#Region "Size and counts"
        Public Property RowCount As Integer
            Get
                Return _Rows.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then value = 0
                If _Parent IsNot Nothing Then _Parent.StopEditingFor(Me)
                If value < _Rows.Count Then
                    For Each k As Long In New List(Of Long)(_Cells.Keys)
                        If CInt(k >> 32) >= value Then _Cells.Remove(k)
                    Next
                    _Rows.Truncate(value)
                    _Spans.RemoveAll(Function(s) s.Row >= value)
                    _Selections.Clear()
                End If
                _Rows.Count = value
                ClampActive()
                Changed()
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return _Cols.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then value = 0
                If _Parent IsNot Nothing Then _Parent.StopEditingFor(Me)
                If value < _Cols.Count Then
                    For Each k As Long In New List(Of Long)(_Cells.Keys)
                        If CInt(k And &HFFFFFFFFL) >= value Then _Cells.Remove(k)
                    Next
                    _Cols.Truncate(value)
                    _Spans.RemoveAll(Function(s) s.Column >= value)
                    _Selections.Clear()
                End If
                _Cols.Count = value
                ClampActive()
                Changed()
            End Set
        End Property

        Public Property FrozenRowCount As Integer
            Get
                Return _FrozenRowCount
            End Get
            Set(ByVal value As Integer)
                _FrozenRowCount = Math.Max(0, value)
                If TopRow < _FrozenRowCount Then TopRow = _FrozenRowCount
                Changed()
            End Set
        End Property

        Public Property FrozenColumnCount As Integer
            Get
                Return _FrozenColumnCount
            End Get
            Set(ByVal value As Integer)
                _FrozenColumnCount = Math.Max(0, value)
                If LeftColumn < _FrozenColumnCount Then LeftColumn = _FrozenColumnCount
                Changed()
            End Set
        End Property

        Public Property FrozenTrailingRowCount As Integer
        Public Property FrozenTrailingColumnCount As Integer

        Private Sub ClampActive()
            If _ActiveRow >= _Rows.Count Then _ActiveRow = Math.Max(0, _Rows.Count - 1)
            If _ActiveCol >= _Cols.Count Then _ActiveCol = Math.Max(0, _Cols.Count - 1)
        End Sub
#End Region

#Region "Plain settings"
        Public Property SheetName As String
        Public Property ReferenceStyle As ReferenceStyle
        Public Property SelectionPolicy As SelectionPolicy
        Public Property SelectionUnit As SelectionUnit
        Public Property SelectionStyle As SelectionStyles
        Public Property SelectionBackColor As Color
        Public Property LockBackColor As Color
        Public Property HorizontalGridLine As GridLine
        Public Property PrintInfo As PrintInfo
        Public Property Protect As Boolean = True

        Private _OperationMode As OperationMode
        Public Property OperationMode As OperationMode
            Get
                Return _OperationMode
            End Get
            Set(ByVal value As OperationMode)
                _OperationMode = value
                If value <> OperationMode.Normal AndAlso _Parent IsNot Nothing Then _Parent.StopEditingFor(Me)
                Changed()
            End Set
        End Property

        Public ReadOnly Property RowHeader As RowHeader
            Get
                Return _RowHeader
            End Get
        End Property

        Public ReadOnly Property ColumnHeader As ColumnHeader
            Get
                Return _ColumnHeader
            End Get
        End Property

        Public ReadOnly Property ColumnFooter As ColumnFooter
            Get
                Return _ColumnFooter
            End Get
        End Property

        Public Property RowHeaderVisible As Boolean
            Get
                Return _RowHeader.Visible
            End Get
            Set(ByVal value As Boolean)
                _RowHeader.Visible = value
            End Set
        End Property

        Public Property ColumnHeaderVisible As Boolean
            Get
                Return _ColumnHeader.Visible
            End Get
            Set(ByVal value As Boolean)
                _ColumnHeader.Visible = value
            End Set
        End Property

        Public Property RowHeaderColumnCount As Integer
            Get
                Return _RowHeader.ColumnCount
            End Get
            Set(ByVal value As Integer)
                _RowHeader.ColumnCount = value
            End Set
        End Property

        Public Property ColumnHeaderRowCount As Integer
            Get
                Return _ColumnHeader.RowCount
            End Get
            Set(ByVal value As Integer)
                _ColumnHeader.RowCount = value
            End Set
        End Property

        Public ReadOnly Property AlternatingRows As AlternatingRows
            Get
                Return _AlternatingRows
            End Get
        End Property

        ''' <summary>The models of the sheet. Setting them (from a form's resources) keeps the sheet as it is when none is given.</summary>
        Public Property Models As DocumentModels
            Get
                Return _Models
            End Get
            Set(ByVal value As DocumentModels)
                ' The sheet is its own model; a value read from resources carries nothing to take over.
            End Set
        End Property

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Me)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Me, _Cols, False)
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Me, _Rows)
            End Get
        End Property

        ''' <summary>The style of every cell that sets nothing itself.</summary>
        Public ReadOnly Property DefaultStyle As StyleInfoView
            Get
                Return New StyleInfoView(Me, _DefaultStyle)
            End Get
        End Property

        ''' <summary>Binds the sheet to a DataTable (or DataView): its rows and columns are copied in, the column names become the headers.</summary>
        Public Property DataSource As Object
            Get
                Return _DataSource
            End Get
            Set(ByVal value As Object)
                _DataSource = value
                Dim table As DataTable = TryCast(value, DataTable)
                Dim view As DataView = TryCast(value, DataView)
                If view IsNot Nothing Then table = view.ToTable()
                If table Is Nothing Then Exit Property
                ' Real Spread keeps the sheet bound to the table, so edits on the sheet reach the
                ' table's rows and later changes to the table appear on the sheet. This stub
                ' copies the column names and values in once, and after that the sheet and the
                ' table are no longer linked.
                RowCount = 0
                ColumnCount = 0
                ColumnCount = table.Columns.Count
                RowCount = table.Rows.Count
                For c As Integer = 0 To table.Columns.Count - 1
                    _Cols.GetData(c).Label = table.Columns(c).ColumnName
                Next
                For r As Integer = 0 To table.Rows.Count - 1
                    For c As Integer = 0 To table.Columns.Count - 1
                        Dim v As Object = table.Rows(r)(c)
                        GetCell(r, c).Value = If(TypeOf v Is DBNull, Nothing, v)
                    Next
                Next
                Changed()
            End Set
        End Property
        Private _DataSource As Object

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
#End Region

#Region "Active cell"
        Public Property ActiveRowIndex As Integer
            Get
                Return _ActiveRow
            End Get
            Set(ByVal value As Integer)
                SetActiveCell(value, _ActiveCol)
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return _ActiveCol
            End Get
            Set(ByVal value As Integer)
                SetActiveCell(_ActiveRow, value)
            End Set
        End Property

        ''' <summary>The active cell, or Nothing when the sheet has no rows or no columns.</summary>
        Public ReadOnly Property ActiveCell As Cell
            Get
                If _Rows.Count = 0 OrElse _Cols.Count = 0 Then Return Nothing
                Return New Cell(Me, _ActiveRow, _ActiveCol, _ActiveRow, _ActiveCol)
            End Get
        End Property

        ''' <summary>Makes a cell active. An open editor is closed first; no LeaveCell or EnterCell is raised.</summary>
        Public Sub SetActiveCell(ByVal row As Integer, ByVal column As Integer)
            If row < 0 Then row = 0
            If column < 0 Then column = 0
            If _Parent IsNot Nothing AndAlso (row <> _ActiveRow OrElse column <> _ActiveCol) Then _Parent.StopEditingFor(Me)
            _ActiveRow = row
            _ActiveCol = column
            Changed()
        End Sub

        Public Sub SetActiveCell(ByVal row As Integer, ByVal column As Integer, ByVal clearSelection As Boolean)
            SetActiveCell(row, column)
            If clearSelection Then Me.ClearSelection()
        End Sub
#End Region

#Region "Selections"
        Public Function GetSelections() As CellRange()
            Return _Selections.ToArray()
        End Function

        Public Function GetSelection(ByVal index As Integer) As CellRange
            If index < 0 OrElse index >= _Selections.Count Then Return Nothing
            Return _Selections(index)
        End Function

        Public Sub AddSelection(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            _Selections.Add(New CellRange(row, column, rowCount, columnCount))
            If _Parent IsNot Nothing Then _Parent.RaiseSelectionChanged(Me)
            Changed()
        End Sub

        Public Sub ClearSelection()
            If _Selections.Count = 0 Then Exit Sub
            _Selections.Clear()
            Changed()
        End Sub

        Friend Function IsSelected(ByVal row As Integer, ByVal column As Integer) As Boolean
            For Each s As CellRange In _Selections
                If s.Contains(row, column) Then Return True
            Next
            Return False
        End Function
#End Region

#Region "Spans"
        Public Function GetSpanCell(ByVal row As Integer, ByVal column As Integer) As CellRange
            For Each s As CellRange In _Spans
                If row >= s.Row AndAlso row < s.Row + s.RowCount AndAlso column >= s.Column AndAlso column < s.Column + s.ColumnCount Then Return s
            Next
            Return Nothing
        End Function

        Public Sub AddSpanCell(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            SetSpan(row, column, rowCount, columnCount)
        End Sub

        Friend Function SpanAt(ByVal row As Integer, ByVal column As Integer) As CellRange
            For Each s As CellRange In _Spans
                If s.Row = row AndAlso s.Column = column Then Return s
            Next
            Return Nothing
        End Function

        Friend Sub SetSpan(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            _Spans.RemoveAll(Function(s) s.Row = row AndAlso s.Column = column)
            If rowCount > 1 OrElse columnCount > 1 Then
                _Spans.Add(New CellRange(row, column, Math.Max(1, rowCount), Math.Max(1, columnCount)))
            End If
            Changed()
        End Sub
#End Region

#Region "Rows and columns added or removed"
        Friend Sub InsertRows(ByVal row As Integer, ByVal count As Integer)
            If count <= 0 Then Exit Sub
            If _Parent IsNot Nothing Then _Parent.StopEditingFor(Me)
            Dim moved As New Dictionary(Of Long, CellData)
            For Each kv As KeyValuePair(Of Long, CellData) In _Cells
                Dim r As Integer = CInt(kv.Key >> 32)
                Dim c As Integer = CInt(kv.Key And &HFFFFFFFFL)
                moved(Key(If(r >= row, r + count, r), c)) = kv.Value
            Next
            _Cells = moved
            _Rows.Insert(row, count)
            Dim spans As New List(Of CellRange)
            For Each s As CellRange In _Spans
                If s.Row >= row Then
                    spans.Add(New CellRange(s.Row + count, s.Column, s.RowCount, s.ColumnCount))
                ElseIf s.Row + s.RowCount > row Then
                    spans.Add(New CellRange(s.Row, s.Column, s.RowCount + count, s.ColumnCount))
                Else
                    spans.Add(s)
                End If
            Next
            _Spans = spans
            _Selections.Clear()
            Changed()
        End Sub

        Friend Sub DeleteRows(ByVal row As Integer, ByVal count As Integer)
            If count <= 0 Then Exit Sub
            If _Parent IsNot Nothing Then _Parent.StopEditingFor(Me)
            Dim moved As New Dictionary(Of Long, CellData)
            For Each kv As KeyValuePair(Of Long, CellData) In _Cells
                Dim r As Integer = CInt(kv.Key >> 32)
                Dim c As Integer = CInt(kv.Key And &HFFFFFFFFL)
                If r < row Then
                    moved(kv.Key) = kv.Value
                ElseIf r >= row + count Then
                    moved(Key(r - count, c)) = kv.Value
                End If
            Next
            _Cells = moved
            _Rows.Remove(row, count)
            Dim spans As New List(Of CellRange)
            For Each s As CellRange In _Spans
                If s.Row >= row + count Then
                    spans.Add(New CellRange(s.Row - count, s.Column, s.RowCount, s.ColumnCount))
                ElseIf s.Row < row Then
                    Dim lost As Integer = Math.Max(0, Math.Min(s.Row + s.RowCount, row + count) - row)
                    If s.RowCount - lost > 1 OrElse s.ColumnCount > 1 Then spans.Add(New CellRange(s.Row, s.Column, s.RowCount - lost, s.ColumnCount))
                End If
            Next
            _Spans = spans
            _Selections.Clear()
            ClampActive()
            Changed()
        End Sub

        Friend Sub InsertColumns(ByVal column As Integer, ByVal count As Integer)
            If count <= 0 Then Exit Sub
            If _Parent IsNot Nothing Then _Parent.StopEditingFor(Me)
            Dim moved As New Dictionary(Of Long, CellData)
            For Each kv As KeyValuePair(Of Long, CellData) In _Cells
                Dim r As Integer = CInt(kv.Key >> 32)
                Dim c As Integer = CInt(kv.Key And &HFFFFFFFFL)
                moved(Key(r, If(c >= column, c + count, c))) = kv.Value
            Next
            _Cells = moved
            _Cols.Insert(column, count)
            Dim spans As New List(Of CellRange)
            For Each s As CellRange In _Spans
                If s.Column >= column Then
                    spans.Add(New CellRange(s.Row, s.Column + count, s.RowCount, s.ColumnCount))
                ElseIf s.Column + s.ColumnCount > column Then
                    spans.Add(New CellRange(s.Row, s.Column, s.RowCount, s.ColumnCount + count))
                Else
                    spans.Add(s)
                End If
            Next
            _Spans = spans
            _Selections.Clear()
            Changed()
        End Sub

        Friend Sub DeleteColumns(ByVal column As Integer, ByVal count As Integer)
            If count <= 0 Then Exit Sub
            If _Parent IsNot Nothing Then _Parent.StopEditingFor(Me)
            Dim moved As New Dictionary(Of Long, CellData)
            For Each kv As KeyValuePair(Of Long, CellData) In _Cells
                Dim r As Integer = CInt(kv.Key >> 32)
                Dim c As Integer = CInt(kv.Key And &HFFFFFFFFL)
                If c < column Then
                    moved(kv.Key) = kv.Value
                ElseIf c >= column + count Then
                    moved(Key(r, c - count)) = kv.Value
                End If
            Next
            _Cells = moved
            _Cols.Remove(column, count)
            Dim spans As New List(Of CellRange)
            For Each s As CellRange In _Spans
                If s.Column >= column + count Then
                    spans.Add(New CellRange(s.Row, s.Column - count, s.RowCount, s.ColumnCount))
                ElseIf s.Column < column Then
                    Dim lost As Integer = Math.Max(0, Math.Min(s.Column + s.ColumnCount, column + count) - column)
                    If s.ColumnCount - lost > 1 OrElse s.RowCount > 1 Then spans.Add(New CellRange(s.Row, s.Column, s.RowCount, s.ColumnCount - lost))
                End If
            Next
            _Spans = spans
            _Selections.Clear()
            ClampActive()
            Changed()
        End Sub

        Public Sub RemoveRows(ByVal row As Integer, ByVal count As Integer)
            DeleteRows(row, count)
        End Sub

#End Region

#Region "Values"
        Friend Function PeekCell(ByVal row As Integer, ByVal column As Integer) As CellData
            Dim d As CellData = Nothing
            _Cells.TryGetValue(Key(row, column), d)
            Return d
        End Function

        Friend Function GetCell(ByVal row As Integer, ByVal column As Integer) As CellData
            Dim k As Long = Key(row, column)
            Dim d As CellData = Nothing
            If Not _Cells.TryGetValue(k, d) Then
                d = New CellData()
                _Cells(k) = d
            End If
            Return d
        End Function

        Public Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object
            Dim d As CellData = PeekCell(row, column)
            If d Is Nothing Then Return Nothing
            Return d.Value
        End Function

        Public Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
            GetCell(row, column).Value = value
            ValueChanged(row, column)
        End Sub

        Public Function GetText(ByVal row As Integer, ByVal column As Integer) As String
            Return FormatValue(row, column, GetValue(row, column))
        End Function

        Public Sub SetText(ByVal row As Integer, ByVal column As Integer, ByVal value As String)
            GetCell(row, column).Value = ParseText(row, column, value)
            ValueChanged(row, column)
        End Sub

        Public Function GetCellType(ByVal row As Integer, ByVal column As Integer) As ICellType
            Return EffectiveCellType(row, column)
        End Function

        Friend Sub ValueChanged(ByVal row As Integer, ByVal column As Integer)
            If _Parent IsNot Nothing Then _Parent.CellValueSet(Me, row, column)
            Changed()
        End Sub

        Friend Function FormatValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object) As String
            Dim ct As BaseCellType = TryCast(EffectiveCellType(row, column), BaseCellType)
            If ct IsNot Nothing Then Return ct.Format(value)
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return String.Empty
            Return Convert.ToString(value)
        End Function

        Friend Function ParseText(ByVal row As Integer, ByVal column As Integer, ByVal text As String) As Object
            Dim ct As BaseCellType = TryCast(EffectiveCellType(row, column), BaseCellType)
            If ct IsNot Nothing Then Return ct.Parse(text)
            Return text
        End Function

        Friend Sub ApplyStyle(ByVal row As Integer, ByVal column As Integer, ByVal style As StyleInfo)
            Dim d As CellData = GetCell(row, column)
            If Not style.BackColor.IsEmpty Then d.BackColor = style.BackColor
            If Not style.ForeColor.IsEmpty Then d.ForeColor = style.ForeColor
            If style.Font IsNot Nothing Then d.Font = style.Font
            If style.CellType IsNot Nothing Then d.CellType = style.CellType
            If style.Border IsNot Nothing Then d.Border = style.Border
            If style.Renderer IsNot Nothing Then d.Renderer = style.Renderer
            d.HAlign = style.HorizontalAlignment
            d.VAlign = style.VerticalAlignment
            d.ImeMode = style.ImeMode
            d.Locked = style.Locked
            d.TabStop = style.TabStop
            Changed()
        End Sub
#End Region

#Region "Effective settings"
        Private Function Chain(ByVal row As Integer, ByVal column As Integer) As StyleData()
            Dim rd As AxisData = _Rows.Peek(row)
            Dim cd As AxisData = _Cols.Peek(column)
            Return New StyleData() {PeekCell(row, column), If(rd Is Nothing, Nothing, rd.Style), If(cd Is Nothing, Nothing, cd.Style),
                _Rows.DefaultData.Style, _Cols.DefaultData.Style, _DefaultStyle}
        End Function

        Friend Function EffectiveBackColor(ByVal row As Integer, ByVal column As Integer) As Color
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso Not s.BackColor.IsEmpty Then Return s.BackColor
            Next
            Return Color.Empty
        End Function

        Friend Function EffectiveForeColor(ByVal row As Integer, ByVal column As Integer) As Color
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso Not s.ForeColor.IsEmpty Then Return s.ForeColor
            Next
            Return Color.Empty
        End Function

        Friend Function EffectiveFont(ByVal row As Integer, ByVal column As Integer) As Font
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso s.Font IsNot Nothing Then Return s.Font
            Next
            If _Parent IsNot Nothing Then Return _Parent.Font
            Return Control.DefaultFont
        End Function

        Friend Function EffectiveHAlign(ByVal row As Integer, ByVal column As Integer) As CellHorizontalAlignment
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso s.HAlign.HasValue Then Return s.HAlign.Value
            Next
            Return CellHorizontalAlignment.General
        End Function

        Friend Function EffectiveVAlign(ByVal row As Integer, ByVal column As Integer) As CellVerticalAlignment
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso s.VAlign.HasValue Then Return s.VAlign.Value
            Next
            Return CellVerticalAlignment.General
        End Function

        Friend Function EffectiveLocked(ByVal row As Integer, ByVal column As Integer) As Boolean
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso s.Locked.HasValue Then Return s.Locked.Value
            Next
            Return False
        End Function

        Friend Function EffectiveTabStop(ByVal row As Integer, ByVal column As Integer) As Boolean
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso s.TabStop.HasValue Then Return s.TabStop.Value
            Next
            Return True
        End Function

        Friend Function EffectiveCanFocus(ByVal row As Integer, ByVal column As Integer) As Boolean
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso s.CanFocus.HasValue Then Return s.CanFocus.Value
            Next
            Return True
        End Function

        Friend Function EffectiveImeMode(ByVal row As Integer, ByVal column As Integer) As ImeMode
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso s.ImeMode.HasValue Then Return s.ImeMode.Value
            Next
            Return ImeMode.NoControl
        End Function

        Friend Function EffectiveCellType(ByVal row As Integer, ByVal column As Integer) As ICellType
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso s.CellType IsNot Nothing Then Return s.CellType
            Next
            Return Nothing
        End Function

        Friend Function EffectiveBorder(ByVal row As Integer, ByVal column As Integer) As IBorder
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso s.Border IsNot Nothing Then Return s.Border
            Next
            Return Nothing
        End Function

        Friend Function EffectiveRenderer(ByVal row As Integer, ByVal column As Integer) As IRenderer
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso s.Renderer IsNot Nothing Then Return s.Renderer
            Next
            Return Nothing
        End Function

        Friend Function EffectivePadding(ByVal row As Integer, ByVal column As Integer) As CellPadding
            For Each s As StyleData In Chain(row, column)
                If s IsNot Nothing AndAlso s.Padding IsNot Nothing Then Return s.Padding
            Next
            Return New CellPadding()
        End Function

        ''' <summary>The look a cell is painted with.</summary>
        Friend Function GetAppearance(ByVal row As Integer, ByVal column As Integer) As Appearance
            Dim back As Color = EffectiveBackColor(row, column)
            If back.IsEmpty Then
                Dim alt As AlternatingRow = _AlternatingRows.ForRow(row)
                If Not alt.BackColor.IsEmpty Then back = alt.BackColor
            End If
            If Not LockBackColor.IsEmpty AndAlso EffectiveLocked(row, column) Then
                Dim own As CellData = PeekCell(row, column)
                If own Is Nothing OrElse own.BackColor.IsEmpty Then back = LockBackColor
            End If
            If back.IsEmpty Then back = SystemColors.Window
            Dim fore As Color = EffectiveForeColor(row, column)
            If fore.IsEmpty Then fore = SystemColors.WindowText
            Return New Appearance With {.BackColor = back, .ForeColor = fore, .Font = EffectiveFont(row, column),
                .HorizontalAlignment = EffectiveHAlign(row, column), .VerticalAlignment = EffectiveVAlign(row, column),
                .CellPadding = EffectivePadding(row, column)}
        End Function

        ''' <summary>True when the cell can take typing: unlocked, shown, with a cell type that has an editor.</summary>
        Friend Function IsEditable(ByVal row As Integer, ByVal column As Integer) As Boolean
            If row < 0 OrElse column < 0 OrElse row >= RowCount OrElse column >= ColumnCount Then Return False
            If EffectiveLocked(row, column) Then Return False
            If Not _Rows.IsVisible(row) OrElse Not _Cols.IsVisible(column) Then Return False
            Select Case OperationMode
                Case OperationMode.ReadOnly, OperationMode.SingleSelect, OperationMode.MultiSelect, OperationMode.ExtendedSelect, OperationMode.None
                    Return False
            End Select
            Return EditorOf(row, column) <> EditorKind.None
        End Function

        Friend Function EditorOf(ByVal row As Integer, ByVal column As Integer) As EditorKind
            Dim ct As ICellType = EffectiveCellType(row, column)
            If ct Is Nothing Then Return EditorKind.Text
            Dim b As BaseCellType = TryCast(ct, BaseCellType)
            If b Is Nothing Then Return EditorKind.None
            Return b.Editor
        End Function
#End Region

#Region "Widths and printing"
        Public Sub SetColumnWidth(ByVal column As Integer, ByVal width As Integer)
            _Cols.GetData(column).Size = width
            Changed()
        End Sub

        Public Sub SetRowHeight(ByVal row As Integer, ByVal height As Integer)
            _Rows.GetData(row).Size = height
            Changed()
        End Sub

        ''' <summary>The width that shows the widest text of the column (and its header label).</summary>
        Public Function GetPreferredColumnWidth(ByVal column As Integer) As Single
            Dim widest As Single = 20
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                Dim label As String = ColumnLabel(column)
                widest = Math.Max(widest, g.MeasureString(label, If(_Parent IsNot Nothing, _Parent.Font, Control.DefaultFont)).Width + 6)
                For r As Integer = 0 To RowCount - 1
                    Dim text As String = GetText(r, column)
                    If text.Length = 0 Then Continue For
                    widest = Math.Max(widest, g.MeasureString(text, EffectiveFont(r, column)).Width + 6)
                Next
            End Using
            Return widest
        End Function

        Public Sub SetColumnPageBreak(ByVal column As Integer, ByVal value As Boolean)
            _Cols.GetData(column).PageBreak = value
        End Sub

        Friend Function ColumnLabel(ByVal column As Integer) As String
            Dim d As AxisData = _Cols.Peek(column)
            If d IsNot Nothing AndAlso d.Label IsNot Nothing Then Return d.Label
            If ReferenceStyle = ReferenceStyle.R1C1 Then Return (column + 1).ToString()
            Dim s As String = String.Empty
            Dim n As Integer = column + 1
            While n > 0
                Dim m As Integer = (n - 1) Mod 26
                s = ChrW(AscW("A"c) + m) & s
                n = (n - 1) \ 26
            End While
            Return s
        End Function

        Friend Function RowLabel(ByVal row As Integer) As String
            Dim d As AxisData = _Rows.Peek(row)
            If d IsNot Nothing AndAlso d.Label IsNot Nothing Then Return d.Label
            Return (row + 1).ToString()
        End Function
#End Region

        ''' <summary>The models of the sheet; here they read and write the sheet itself.</summary>
        Public Class DocumentModels
            Private ReadOnly _Sheet As SheetView

            Friend Sub New(ByVal sheet As SheetView)
                _Sheet = sheet
                Data = New DefaultSheetDataModel(sheet)
                Style = New DefaultSheetStyleModel(sheet)
                ' Only the data, style and row axis models are built here. Real Spread's
                ' DocumentModels also holds a column axis model, among others.
                RowAxis = New DefaultSheetAxisModel(sheet, True)
            End Sub

            Public ReadOnly Property Data As DefaultSheetDataModel
            Public ReadOnly Property Style As DefaultSheetStyleModel
            Public ReadOnly Property RowAxis As DefaultSheetAxisModel
        End Class
    End Class

    ''' <summary>A style of the sheet (the column header default style, the sheet default style).</summary>
    Public Class StyleInfoView
        Private ReadOnly _Sheet As SheetView
        Private ReadOnly _Data As StyleData

        Friend Sub New(ByVal sheet As SheetView, ByVal data As StyleData)
            _Sheet = sheet
            _Data = data
        End Sub

        Public Property Renderer As IRenderer
            Get
                Return _Data.Renderer
            End Get
            Set(ByVal value As IRenderer)
                _Data.Renderer = value
                _Sheet.Changed()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _Data.BackColor
            End Get
            Set(ByVal value As Color)
                _Data.BackColor = value
                _Sheet.Changed()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _Data.ForeColor
            End Get
            Set(ByVal value As Color)
                _Data.ForeColor = value
                _Sheet.Changed()
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _Data.Font
            End Get
            Set(ByVal value As Font)
                _Data.Font = value
                _Sheet.Changed()
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return If(_Data.HAlign, CellHorizontalAlignment.General)
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                _Data.HAlign = value
                _Sheet.Changed()
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return If(_Data.VAlign, CellVerticalAlignment.General)
            End Get
            Set(ByVal value As CellVerticalAlignment)
                _Data.VAlign = value
                _Sheet.Changed()
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return If(_Data.Locked, False)
            End Get
            Set(ByVal value As Boolean)
                _Data.Locked = value
                _Sheet.Changed()
            End Set
        End Property

        Public Property CellType As ICellType
            Get
                Return _Data.CellType
            End Get
            Set(ByVal value As ICellType)
                _Data.CellType = value
                _Sheet.Changed()
            End Set
        End Property

        Public Property Border As IBorder
            Get
                Return _Data.Border
            End Get
            Set(ByVal value As IBorder)
                _Data.Border = value
                _Sheet.Changed()
            End Set
        End Property
    End Class

    ''' <summary>The row header (the column of row numbers at the left).</summary>
    Public Class RowHeader
        Private ReadOnly _Sheet As SheetView
        Private _Visible As Boolean = True
        Friend ReadOnly Store As New AxisStore(40.0F, 1)

        Friend Sub New(ByVal sheet As SheetView)
            _Sheet = sheet
        End Sub

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(ByVal value As Boolean)
                _Visible = value
                _Sheet.Changed()
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return Store.Count
            End Get
            Set(ByVal value As Integer)
                Store.Count = Math.Max(0, value)
                _Sheet.Changed()
            End Set
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(_Sheet, Store, True)
            End Get
        End Property

        Public ReadOnly Property DefaultStyle As StyleInfoView
            Get
                Return New StyleInfoView(_Sheet, _Style)
            End Get
        End Property
        Private ReadOnly _Style As New StyleData()

        ''' <summary>Total width in pixels, 0 when hidden.</summary>
        Friend Function Width() As Integer
            If Not _Visible Then Return 0
            Dim w As Single = 0
            For i As Integer = 0 To Store.Count - 1
                If Store.IsVisible(i) Then w += Store.Size(i)
            Next
            Return CInt(w)
        End Function
    End Class

    ''' <summary>The column header (the row of column labels at the top).</summary>
    Public Class ColumnHeader
        Private ReadOnly _Sheet As SheetView
        Private _Visible As Boolean = True
        Friend ReadOnly Store As New AxisStore(20.0F, 1)
        Private ReadOnly _Style As New StyleData()

        Friend Sub New(ByVal sheet As SheetView)
            _Sheet = sheet
        End Sub

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(ByVal value As Boolean)
                _Visible = value
                _Sheet.Changed()
            End Set
        End Property

        Public Property RowCount As Integer
            Get
                Return Store.Count
            End Get
            Set(ByVal value As Integer)
                Store.Count = Math.Max(0, value)
                _Sheet.Changed()
            End Set
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(_Sheet, Store)
            End Get
        End Property

        Public ReadOnly Property DefaultStyle As StyleInfoView
            Get
                Return New StyleInfoView(_Sheet, _Style)
            End Get
        End Property

        Friend ReadOnly Property Renderer As IRenderer
            Get
                Return _Style.Renderer
            End Get
        End Property

        ''' <summary>Total height in pixels, 0 when hidden.</summary>
        Friend Function Height() As Integer
            If Not _Visible Then Return 0
            Dim h As Single = 0
            For i As Integer = 0 To Store.Count - 1
                If Store.IsVisible(i) Then h += Store.Size(i)
            Next
            Return CInt(h)
        End Function
    End Class

    ''' <summary>The column footer; not shown by this grid, its settings are kept.</summary>
    Public Class ColumnFooter
        Private ReadOnly _Sheet As SheetView

        Friend Sub New(ByVal sheet As SheetView)
            _Sheet = sheet
        End Sub

        Public Property RowCount As Integer
        Public Property Visible As Boolean
    End Class

    ''' <summary>The cells of a sheet; Item(row, column) or Get gives one cell, Item(r1, c1, r2, c2) a block.</summary>
    Public Class Cells
        Private ReadOnly _Sheet As SheetView

        Friend Sub New(ByVal sheet As SheetView)
            _Sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Cell
            Get
                Return New Cell(_Sheet, row, column, row, column)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer, ByVal row2 As Integer, ByVal column2 As Integer) As Cell
            Get
                Return New Cell(_Sheet, row, column, row2, column2)
            End Get
        End Property

        Public Function [Get](ByVal row As Integer, ByVal column As Integer) As Cell
            Return New Cell(_Sheet, row, column, row, column)
        End Function

        Public Function [Get](ByVal row As Integer, ByVal column As Integer, ByVal row2 As Integer, ByVal column2 As Integer) As Cell
            Return New Cell(_Sheet, row, column, row2, column2)
        End Function
    End Class

    ''' <summary>One cell or a block of cells. Reading gives the first cell's setting; writing sets every cell of the block.</summary>
    Public Class Cell
        Private ReadOnly _Sheet As SheetView
        Private ReadOnly _Row As Integer
        Private ReadOnly _Col As Integer
        Private ReadOnly _Row2 As Integer
        Private ReadOnly _Col2 As Integer

        Friend Sub New(ByVal sheet As SheetView, ByVal row As Integer, ByVal column As Integer, ByVal row2 As Integer, ByVal column2 As Integer)
            _Sheet = sheet
            _Row = row
            _Col = column
            _Row2 = Math.Max(row, row2)
            _Col2 = Math.Max(column, column2)
        End Sub

        Public ReadOnly Property Row As Row
            Get
                Return New Row(_Sheet, _Sheet._Rows, _Row, _Row)
            End Get
        End Property

        Public ReadOnly Property Column As Column
            Get
                Return New Column(_Sheet, _Sheet._Cols, _Col, _Col, False)
            End Get
        End Property

        Private Sub ForEach(ByVal action As System.Action(Of CellData))
            For r As Integer = _Row To _Row2
                For c As Integer = _Col To _Col2
                    action(_Sheet.GetCell(r, c))
                Next
            Next
            _Sheet.Changed()
        End Sub

        Private Function Own() As CellData
            Return _Sheet.PeekCell(_Row, _Col)
        End Function

        Public Property Value As Object
            Get
                Return _Sheet.GetValue(_Row, _Col)
            End Get
            Set(ByVal value As Object)
                For r As Integer = _Row To _Row2
                    For c As Integer = _Col To _Col2
                        _Sheet.GetCell(r, c).Value = value
                        _Sheet.ValueChanged(r, c)
                    Next
                Next
            End Set
        End Property

        Public Property Text As String
            Get
                Return _Sheet.GetText(_Row, _Col)
            End Get
            Set(ByVal value As String)
                For r As Integer = _Row To _Row2
                    For c As Integer = _Col To _Col2
                        _Sheet.SetText(r, c, value)
                    Next
                Next
            End Set
        End Property

        Public Property Tag As Object
            Get
                Dim d As CellData = Own()
                Return If(d Is Nothing, Nothing, d.Tag)
            End Get
            Set(ByVal value As Object)
                ForEach(Sub(d) d.Tag = value)
            End Set
        End Property

        Public Property Formula As String
            Get
                Dim d As CellData = Own()
                Return If(d Is Nothing OrElse d.Formula Is Nothing, String.Empty, d.Formula)
            End Get
            Set(ByVal value As String)
                ' Real Spread evaluates a formula and shows its result as the cell's value. This
                ' stub only stores the formula text, so the cell's Value and Text stay as they
                ' were.
                ForEach(Sub(d) d.Formula = value)
            End Set
        End Property

        Public Property Note As String
            Get
                Dim d As CellData = Own()
                Return If(d Is Nothing OrElse d.Note Is Nothing, String.Empty, d.Note)
            End Get
            Set(ByVal value As String)
                ForEach(Sub(d) d.Note = value)
            End Set
        End Property

        Public Property NoteStyle As NoteStyle
            Get
                Dim d As CellData = Own()
                Return If(d Is Nothing OrElse Not d.NoteStyle.HasValue, NoteStyle.PopupNote, d.NoteStyle.Value)
            End Get
            Set(ByVal value As NoteStyle)
                ForEach(Sub(d) d.NoteStyle = value)
            End Set
        End Property

        Public Property CellType As ICellType
            Get
                Return _Sheet.EffectiveCellType(_Row, _Col)
            End Get
            Set(ByVal value As ICellType)
                ForEach(Sub(d) d.CellType = value)
                If _Sheet.Parent IsNot Nothing Then _Sheet.Parent.StopEditingIfIn(_Sheet, _Row, _Col, _Row2, _Col2)
            End Set
        End Property

        Public Property Renderer As IRenderer
            Get
                Return _Sheet.EffectiveRenderer(_Row, _Col)
            End Get
            Set(ByVal value As IRenderer)
                ForEach(Sub(d) d.Renderer = value)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _Sheet.EffectiveBackColor(_Row, _Col)
            End Get
            Set(ByVal value As Color)
                ForEach(Sub(d) d.BackColor = value)
                If _Sheet.Parent IsNot Nothing Then _Sheet.Parent.LayoutEditor()
            End Set
        End Property

        Public Sub ResetBackColor()
            ForEach(Sub(d) d.BackColor = Color.Empty)
            If _Sheet.Parent IsNot Nothing Then _Sheet.Parent.LayoutEditor()
        End Sub

        Public Property ForeColor As Color
            Get
                Return _Sheet.EffectiveForeColor(_Row, _Col)
            End Get
            Set(ByVal value As Color)
                ForEach(Sub(d) d.ForeColor = value)
            End Set
        End Property

        Public Sub ResetForeColor()
            ForEach(Sub(d) d.ForeColor = Color.Empty)
        End Sub

        Public Property Font As Font
            Get
                Return _Sheet.EffectiveFont(_Row, _Col)
            End Get
            Set(ByVal value As Font)
                ForEach(Sub(d) d.Font = value)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return _Sheet.EffectiveHAlign(_Row, _Col)
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                ForEach(Sub(d) d.HAlign = value)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return _Sheet.EffectiveVAlign(_Row, _Col)
            End Get
            Set(ByVal value As CellVerticalAlignment)
                ForEach(Sub(d) d.VAlign = value)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return _Sheet.EffectiveLocked(_Row, _Col)
            End Get
            Set(ByVal value As Boolean)
                ForEach(Sub(d) d.Locked = value)
            End Set
        End Property

        Public Property TabStop As Boolean
            Get
                Return _Sheet.EffectiveTabStop(_Row, _Col)
            End Get
            Set(ByVal value As Boolean)
                ForEach(Sub(d) d.TabStop = value)
            End Set
        End Property

        Public Property CanFocus As Boolean
            Get
                Return _Sheet.EffectiveCanFocus(_Row, _Col)
            End Get
            Set(ByVal value As Boolean)
                ForEach(Sub(d) d.CanFocus = value)
            End Set
        End Property

        Public Property ImeMode As ImeMode
            Get
                Return _Sheet.EffectiveImeMode(_Row, _Col)
            End Get
            Set(ByVal value As ImeMode)
                ForEach(Sub(d) d.ImeMode = value)
            End Set
        End Property

        Public Property Border As IBorder
            Get
                Return _Sheet.EffectiveBorder(_Row, _Col)
            End Get
            Set(ByVal value As IBorder)
                ForEach(Sub(d) d.Border = value)
            End Set
        End Property

        Public Sub ResetBorder()
            ForEach(Sub(d) d.Border = Nothing)
        End Sub

        Public Property CellPadding As CellPadding
            Get
                Dim d As CellData = Own()
                If d Is Nothing OrElse d.Padding Is Nothing Then
                    ' A padding read from the cell is the cell's own, so a later change to it sticks.
                    d = _Sheet.GetCell(_Row, _Col)
                    d.Padding = New CellPadding()
                End If
                Return d.Padding
            End Get
            Set(ByVal value As CellPadding)
                ForEach(Sub(d) d.Padding = value)
            End Set
        End Property

        Public Property ParseFormatInfo As IFormatProvider
            Get
                Dim d As CellData = _Sheet.GetCell(_Row, _Col)
                If d.ParseFormatInfo Is Nothing Then d.ParseFormatInfo = CType(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.Clone(), System.Globalization.NumberFormatInfo)
                Return d.ParseFormatInfo
            End Get
            Set(ByVal value As IFormatProvider)
                ForEach(Sub(d) d.ParseFormatInfo = value)
            End Set
        End Property

        Public Property ParseFormatString As String
            Get
                Dim d As CellData = Own()
                Return If(d Is Nothing, Nothing, d.ParseFormatString)
            End Get
            Set(ByVal value As String)
                ForEach(Sub(d) d.ParseFormatString = value)
            End Set
        End Property

        Public Property RowSpan As Integer
            Get
                Dim s As CellRange = _Sheet.SpanAt(_Row, _Col)
                Return If(s Is Nothing, 1, s.RowCount)
            End Get
            Set(ByVal value As Integer)
                _Sheet.SetSpan(_Row, _Col, value, ColumnSpan)
            End Set
        End Property

        Public Property ColumnSpan As Integer
            Get
                Dim s As CellRange = _Sheet.SpanAt(_Row, _Col)
                Return If(s Is Nothing, 1, s.ColumnCount)
            End Get
            Set(ByVal value As Integer)
                _Sheet.SetSpan(_Row, _Col, RowSpan, value)
            End Set
        End Property
    End Class

    ''' <summary>The columns of a sheet (or of the row header).</summary>
    Public Class Columns
        Private ReadOnly _Sheet As SheetView
        Private ReadOnly _Store As AxisStore
        Private ReadOnly _IsHeader As Boolean

        Friend Sub New(ByVal sheet As SheetView, ByVal store As AxisStore, ByVal isHeader As Boolean)
            _Sheet = sheet
            _Store = store
            _IsHeader = isHeader
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _Store.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return New Column(_Sheet, _Store, index, index, _IsHeader)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer, ByVal index2 As Integer) As Column
            Get
                Return New Column(_Sheet, _Store, index, index2, _IsHeader)
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As Column
            Return New Column(_Sheet, _Store, index, index, _IsHeader)
        End Function

        Public Function [Get](ByVal index As Integer, ByVal index2 As Integer) As Column
            Return New Column(_Sheet, _Store, index, index2, _IsHeader)
        End Function

        ''' <summary>The settings every column takes unless it sets its own.</summary>
        Public ReadOnly Property [Default] As Column
            Get
                Return New Column(_Sheet, _Store, -1, -1, _IsHeader)
            End Get
        End Property

        Public Sub Add(ByVal index As Integer, ByVal count As Integer)
            If _IsHeader Then
                _Store.Insert(index, count)
                _Sheet.Changed()
            Else
                _Sheet.InsertColumns(index, count)
            End If
        End Sub

        Public Sub Remove(ByVal index As Integer, ByVal count As Integer)
            If _IsHeader Then
                _Store.Remove(index, count)
                _Sheet.Changed()
            Else
                _Sheet.DeleteColumns(index, count)
            End If
        End Sub
    End Class

    ''' <summary>The rows of a sheet (or of the column header).</summary>
    Public Class Rows
        Private ReadOnly _Sheet As SheetView
        Private ReadOnly _Store As AxisStore

        Friend Sub New(ByVal sheet As SheetView, ByVal store As AxisStore)
            _Sheet = sheet
            _Store = store
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _Store.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                Return New Row(_Sheet, _Store, index, index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer, ByVal index2 As Integer) As Row
            Get
                Return New Row(_Sheet, _Store, index, index2)
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As Row
            Return New Row(_Sheet, _Store, index, index)
        End Function

        Public Function [Get](ByVal index As Integer, ByVal index2 As Integer) As Row
            Return New Row(_Sheet, _Store, index, index2)
        End Function

        ''' <summary>The settings every row takes unless it sets its own.</summary>
        Public ReadOnly Property [Default] As Row
            Get
                Return New Row(_Sheet, _Store, -1, -1)
            End Get
        End Property

        Public Sub Add(ByVal index As Integer, ByVal count As Integer)
            If _Store Is _Sheet._Rows Then
                _Sheet.InsertRows(index, count)
            Else
                _Store.Insert(index, count)
                _Sheet.Changed()
            End If
        End Sub

        Public Sub Remove(ByVal index As Integer, ByVal count As Integer)
            If _Store Is _Sheet._Rows Then
                _Sheet.DeleteRows(index, count)
            Else
                _Store.Remove(index, count)
                _Sheet.Changed()
            End If
        End Sub
    End Class

    ''' <summary>Common part of Row and Column: one entry, a run of entries, or (index -1) the default.</summary>
    Public MustInherit Class AxisItem
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly Store As AxisStore
        Friend ReadOnly First As Integer
        Friend ReadOnly Last As Integer

        Friend Sub New(ByVal sheet As SheetView, ByVal store As AxisStore, ByVal first As Integer, ByVal last As Integer)
            Me.Sheet = sheet
            Me.Store = store
            Me.First = first
            Me.Last = Math.Max(first, last)
        End Sub

        Friend Function Data() As AxisData
            Return Store.GetData(First)
        End Function

        Friend Sub ForEach(ByVal action As System.Action(Of AxisData))
            If First < 0 Then
                action(Store.DefaultData)
            Else
                For i As Integer = First To Last
                    action(Store.GetData(i))
                Next
            End If
            Sheet.Changed()
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return First
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                If First < 0 Then Return If(Store.DefaultData.Visible, True)
                Return Store.IsVisible(First)
            End Get
            Set(ByVal value As Boolean)
                ForEach(Sub(d) d.Visible = value)
            End Set
        End Property

        Public Property Resizable As Boolean
            Get
                Return If(Data().Resizable, True)
            End Get
            Set(ByVal value As Boolean)
                ForEach(Sub(d) d.Resizable = value)
            End Set
        End Property

        Public Property Label As String
            Get
                Return Data().Label
            End Get
            Set(ByVal value As String)
                ForEach(Sub(d) d.Label = value)
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return Data().Tag
            End Get
            Set(ByVal value As Object)
                ForEach(Sub(d) d.Tag = value)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return Data().Style.BackColor
            End Get
            Set(ByVal value As Color)
                ForEach(Sub(d) d.Style.BackColor = value)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return Data().Style.ForeColor
            End Get
            Set(ByVal value As Color)
                ForEach(Sub(d) d.Style.ForeColor = value)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return If(Data().Style.Font, If(Sheet.Parent IsNot Nothing, Sheet.Parent.Font, Control.DefaultFont))
            End Get
            Set(ByVal value As Font)
                ForEach(Sub(d) d.Style.Font = value)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return If(Data().Style.HAlign, CellHorizontalAlignment.General)
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                ForEach(Sub(d) d.Style.HAlign = value)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return If(Data().Style.VAlign, CellVerticalAlignment.General)
            End Get
            Set(ByVal value As CellVerticalAlignment)
                ForEach(Sub(d) d.Style.VAlign = value)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return If(Data().Style.Locked, False)
            End Get
            Set(ByVal value As Boolean)
                ForEach(Sub(d) d.Style.Locked = value)
            End Set
        End Property

        Public Property TabStop As Boolean
            Get
                Return If(Data().Style.TabStop, True)
            End Get
            Set(ByVal value As Boolean)
                ForEach(Sub(d) d.Style.TabStop = value)
            End Set
        End Property

        Public Property CanFocus As Boolean
            Get
                Return If(Data().Style.CanFocus, True)
            End Get
            Set(ByVal value As Boolean)
                ForEach(Sub(d) d.Style.CanFocus = value)
            End Set
        End Property

        Public Property ImeMode As ImeMode
            Get
                Return If(Data().Style.ImeMode, ImeMode.NoControl)
            End Get
            Set(ByVal value As ImeMode)
                ForEach(Sub(d) d.Style.ImeMode = value)
            End Set
        End Property

        Public Property CellType As ICellType
            Get
                Return Data().Style.CellType
            End Get
            Set(ByVal value As ICellType)
                ForEach(Sub(d) d.Style.CellType = value)
            End Set
        End Property

        Public Property Border As IBorder
            Get
                Return Data().Style.Border
            End Get
            Set(ByVal value As IBorder)
                ForEach(Sub(d) d.Style.Border = value)
            End Set
        End Property
    End Class

    Public Class Column
        Inherits AxisItem

        Friend ReadOnly IsHeader As Boolean

        Friend Sub New(ByVal sheet As SheetView, ByVal store As AxisStore, ByVal first As Integer, ByVal last As Integer, ByVal isHeader As Boolean)
            MyBase.New(sheet, store, first, last)
            Me.IsHeader = isHeader
        End Sub

        Public Property Width As Single
            Get
                If First < 0 Then Return If(Store.DefaultData.Size, Store.DefaultSize)
                Return Store.Size(First)
            End Get
            Set(ByVal value As Single)
                ForEach(Sub(d) d.Size = value)
            End Set
        End Property
    End Class

    Public Class Row
        Inherits AxisItem

        Friend Sub New(ByVal sheet As SheetView, ByVal store As AxisStore, ByVal first As Integer, ByVal last As Integer)
            MyBase.New(sheet, store, first, last)
        End Sub

        Public Property Height As Single
            Get
                If First < 0 Then Return If(Store.DefaultData.Size, Store.DefaultSize)
                Return Store.Size(First)
            End Get
            Set(ByVal value As Single)
                ForEach(Sub(d) d.Size = value)
            End Set
        End Property
    End Class

End Namespace
