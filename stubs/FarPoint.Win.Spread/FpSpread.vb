' Stand-in for FarPoint Spread for Windows Forms (a plain grid), written from this program's calls.
' This file: the grid control FpSpread - it paints the active sheet (cells, grid lines, borders,
' headers, frozen rows and columns), keeps the active cell, opens an editor over it, runs the
' input-map actions for keys and raises the grid's events.

Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    <ToolboxItem(True)>
    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

#Region "Fields"
        Private ReadOnly _Sheets As SheetViewCollection
        Private _ActiveSheetIndex As Integer
        Private _InputFocused As InputMap
        Private _InputAncestor As InputMap
        Private ReadOnly _ActionMap As New ActionMap()
        Private ReadOnly _HScroll As New SpreadHScrollBar()
        Private ReadOnly _VScroll As New SpreadVScrollBar()
        Private ReadOnly _View As SpreadView
        Private _BorderStyle As BorderStyle = BorderStyle.Fixed3D
        Private _BarsDirty As Boolean = True
        Private _UpdatingBars As Boolean
        Private _PreviewDialog As PrintPreviewDialog
        Private Shared ReadOnly _General As New GeneralCellType()

        ' Editing state.
        Private _TextEditor As GeneralEditor
        Private _ComboEditor As FpCombo
        Private _CheckEditor As FpCheckBox
        Private _Editor As Control
        Private _Editing As Boolean
        Private _EditSheet As SheetView
        Private _EditRow As Integer
        Private _EditCol As Integer
        Private _EditOriginal As Object
        Private _Syncing As Boolean
        Private _Stopping As Boolean
        Private _InMouse As Boolean

        ' Mouse selection state.
        Private _DragSelecting As Boolean
        Private _AnchorRow As Integer
        Private _AnchorCol As Integer
        Private _LastDragRow As Integer = -1
        Private _LastDragCol As Integer = -1
#End Region

        Public Sub New()
            MyBase.New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.SupportsTransparentBackColor, True)
            _Sheets = New SheetViewCollection(Me)
            _View = New SpreadView(Me)
            For Each name As String In SpreadActions.All
                _ActionMap.Put(name, New BuiltInAction(name))
            Next
            _HScroll.Visible = False
            _VScroll.Visible = False
            _HScroll.TabStop = False
            _VScroll.TabStop = False
            AddHandler _HScroll.ValueChanged, AddressOf HScroll_ValueChanged
            AddHandler _VScroll.ValueChanged, AddressOf VScroll_ValueChanged
            Controls.Add(_HScroll)
            Controls.Add(_VScroll)
            TabStop = True
        End Sub

#Region "Events"
        Public Event CellClick As CellClickEventHandler
        Public Event Change As ChangeEventHandler
        Public Event EditChange As EditorNotifyEventHandler
        Public Event EditModeOn As EventHandler
        Public Event EditModeOff As EventHandler
        Public Event EnterCell As EnterCellEventHandler
        Public Event LeaveCell As LeaveCellEventHandler
        Public Event ButtonClicked As EditorNotifyEventHandler
        Public Event SelectionChanged As SelectionChangedEventHandler
        Public Event SelectionChanging As SelectionChangingEventHandler
        Public Event TopChange As TopChangeEventHandler
        Public Event LeftChange As LeftChangeEventHandler
        Public Event ClipboardPasting As ClipboardPastingEventHandler
        Public Event ClipboardPasted As ClipboardPastedEventHandler
        Public Event SubEditorOpening As SubEditorOpeningEventHandler
        Public Event PrintBackground As PrintBackgroundEventHandler
        Public Event PrintPreviewShowing As PrintPreviewShowingEventHandler

        Protected Overridable Sub OnCellClick(ByVal e As CellClickEventArgs)
            RaiseEvent CellClick(Me, e)
        End Sub

        Protected Overridable Sub OnChange(ByVal e As ChangeEventArgs)
            RaiseEvent Change(Me, e)
        End Sub

        Protected Overridable Sub OnEditChange(ByVal e As EditorNotifyEventArgs)
            RaiseEvent EditChange(Me, e)
        End Sub

        Protected Overridable Sub OnEditModeOn(ByVal e As EventArgs)
            RaiseEvent EditModeOn(Me, e)
        End Sub

        Protected Overridable Sub OnEditModeOff(ByVal e As EventArgs)
            RaiseEvent EditModeOff(Me, e)
        End Sub

        Protected Overridable Sub OnEnterCell(ByVal e As EnterCellEventArgs)
            RaiseEvent EnterCell(Me, e)
        End Sub

        Protected Overridable Sub OnLeaveCell(ByVal e As LeaveCellEventArgs)
            RaiseEvent LeaveCell(Me, e)
        End Sub

        Protected Overridable Sub OnButtonClicked(ByVal e As EditorNotifyEventArgs)
            RaiseEvent ButtonClicked(Me, e)
        End Sub

        Protected Overridable Sub OnSelectionChanged(ByVal e As SelectionChangedEventArgs)
            RaiseEvent SelectionChanged(Me, e)
        End Sub

        Protected Overridable Sub OnSelectionChanging(ByVal e As SelectionChangingEventArgs)
            RaiseEvent SelectionChanging(Me, e)
        End Sub

        Protected Overridable Sub OnTopChange(ByVal e As TopChangeEventArgs)
            RaiseEvent TopChange(Me, e)
        End Sub

        Protected Overridable Sub OnLeftChange(ByVal e As LeftChangeEventArgs)
            RaiseEvent LeftChange(Me, e)
        End Sub

        Protected Overridable Sub OnClipboardPasting(ByVal e As ClipboardPastingEventArgs)
            RaiseEvent ClipboardPasting(Me, e)
        End Sub

        Protected Overridable Sub OnClipboardPasted(ByVal e As ClipboardPastedEventArgs)
            RaiseEvent ClipboardPasted(Me, e)
        End Sub

        Protected Overridable Sub OnSubEditorOpening(ByVal e As SubEditorOpeningEventArgs)
            RaiseEvent SubEditorOpening(Me, e)
        End Sub

        Protected Overridable Sub OnPrintBackground(ByVal e As PrintBackgroundEventArgs)
            RaiseEvent PrintBackground(Me, e)
        End Sub

        Protected Overridable Sub OnPrintPreviewShowing(ByVal e As PrintPreviewShowingEventArgs)
            RaiseEvent PrintPreviewShowing(Me, e)
        End Sub
#End Region

#Region "Settings that are only kept"
        Public Property AllowUserZoom As Boolean = True
        Public Property AllowUserToTouchZoom As Boolean = True
        Public Property BorderCollapse As BorderCollapse
        Public Property ColumnSplitBoxPolicy As SplitBoxPolicy
        Public Property RowSplitBoxPolicy As SplitBoxPolicy
        Public Property EditModeReplace As Boolean
        Public Property FocusRenderer As IFocusIndicatorRenderer
        Public Property InterfaceRenderer As IInterfaceRenderer
        Public Property PanningMode As SpreadPanningMode
        Public Property RetainSelectionBlock As Boolean = True
        Public Property ScrollBarTrackPolicy As ScrollBarTrackPolicy
        Public Property ShowGrippersInEditingStatus As Boolean
        Public Property AutoClipboard As Boolean = True
        Public Property TabStripPolicy As TabStripPolicy
        Public Property TabStripRatio As Double = 0.5R
        Public Property VisualStyles As VisualStyles
        Public ReadOnly Property TabStrip As New TabStrip()

        Private _EditModePermanent As Boolean
        ''' <summary>When True the active cell is always open for editing while the grid has the focus.</summary>
        Public Property EditModePermanent As Boolean
            Get
                Return _EditModePermanent
            End Get
            Set(ByVal value As Boolean)
                _EditModePermanent = value
            End Set
        End Property

        Private _HPolicy As ScrollBarPolicy = ScrollBarPolicy.AsNeeded
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _HPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                _HPolicy = value
                MarkDirty()
            End Set
        End Property

        Private _VPolicy As ScrollBarPolicy = ScrollBarPolicy.AsNeeded
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _VPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                _VPolicy = value
                MarkDirty()
            End Set
        End Property

        Public Property BorderStyle As BorderStyle
            Get
                Return _BorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                _BorderStyle = value
                MarkDirty()
            End Set
        End Property

        Public ReadOnly Property HorizontalScrollBar As SpreadHScrollBar
            Get
                Return _HScroll
            End Get
        End Property

        Public ReadOnly Property VerticalScrollBar As SpreadVScrollBar
            Get
                Return _VScroll
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            MarkDirty()
        End Sub
#End Region

#Region "Sheets"
        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return _Sheets
            End Get
        End Property

        ''' <summary>The sheet shown. A grid without sheets makes one by itself; it gives way to the first sheet added.</summary>
        <Browsable(False)>
        Public Property ActiveSheet As SheetView
            Get
                If _Sheets.Count = 0 Then _Sheets.AddImplicit(New SheetView())
                If _ActiveSheetIndex >= _Sheets.Count OrElse _ActiveSheetIndex < 0 Then Return _Sheets(0)
                Return _Sheets(_ActiveSheetIndex)
            End Get
            Set(ByVal value As SheetView)
                Dim i As Integer = _Sheets.IndexOf(value)
                If i >= 0 Then ActiveSheetIndex = i
            End Set
        End Property

        Public Property ActiveSheetIndex As Integer
            Get
                Return If(_ActiveSheetIndex < _Sheets.Count, _ActiveSheetIndex, 0)
            End Get
            Set(ByVal value As Integer)
                If value = _ActiveSheetIndex Then Exit Property
                StopEditing()
                _ActiveSheetIndex = Math.Max(0, value)
                MarkDirty()
            End Set
        End Property

        ''' <summary>Binds the active sheet to a DataTable.</summary>
        Public Property DataSource As Object
            Get
                Return ActiveSheet.DataSource
            End Get
            Set(ByVal value As Object)
                ActiveSheet.DataSource = value
            End Set
        End Property

        Friend Sub SheetsChanged()
            MarkDirty()
        End Sub

        Friend Sub SheetChanged(ByVal sheet As SheetView)
            If _Sheets.Count > 0 AndAlso sheet Is ActiveSheet Then MarkDirty()
        End Sub

        Private Sub MarkDirty()
            _BarsDirty = True
            Invalidate()
        End Sub

        ''' <summary>The grid as actions see it.</summary>
        Public Function GetRootWorkbook() As SpreadView
            Return _View
        End Function
#End Region

#Region "Input and action maps"
        Public Function GetInputMap(ByVal mode As InputMapMode) As InputMap
            If mode = InputMapMode.WhenFocused Then
                If _InputFocused Is Nothing Then _InputFocused = DefaultFocusedMap()
                Return _InputFocused
            Else
                If _InputAncestor Is Nothing Then _InputAncestor = DefaultAncestorMap()
                Return _InputAncestor
            End If
        End Function

        ''' <summary>
        ''' The operationMode argument is ignored, so every operation mode shares the one map kept
        ''' for each InputMapMode. FpSpread keeps a separate input map for each operation mode.
        ''' </summary>
        Public Function GetInputMap(ByVal mode As InputMapMode, ByVal operationMode As OperationMode) As InputMap
            Return GetInputMap(mode)
        End Function

        Public Sub SetInputMap(ByVal mode As InputMapMode, ByVal operationMode As OperationMode, ByVal map As InputMap)
            ' A map given for any operation mode other than Normal is dropped without notice, and
            ' the Normal maps then serve every mode. FpSpread stores such a map and uses it while
            ' the sheet is in that mode.
            If operationMode <> OperationMode.Normal Then Exit Sub
            If mode = InputMapMode.WhenFocused Then
                _InputFocused = map
            Else
                _InputAncestor = map
            End If
        End Sub

        Public Function GetActionMap() As ActionMap
            Return _ActionMap
        End Function

        Private Shared Function DefaultFocusedMap() As InputMap
            Dim m As New InputMap()
            m.Put(New Keystroke(Keys.Back, Keys.None), SpreadActions.StartEditing)
            m.Put(New Keystroke(Keys.Return, Keys.None), SpreadActions.StartEditing)
            m.Put(New Keystroke("="c), SpreadActions.StartEditingFormula)
            m.Put(New Keystroke(Keys.C, Keys.Control), SpreadActions.ClipboardCopy)
            m.Put(New Keystroke(Keys.V, Keys.Control), SpreadActions.ClipboardPasteAll)
            m.Put(New Keystroke(Keys.X, Keys.Control), SpreadActions.ClipboardCut)
            m.Put(New Keystroke(Keys.Insert, Keys.Control), SpreadActions.ClipboardCopy)
            m.Put(New Keystroke(Keys.Delete, Keys.Shift), SpreadActions.ClipboardCut)
            m.Put(New Keystroke(Keys.Insert, Keys.Shift), SpreadActions.ClipboardPasteAll)
            m.Put(New Keystroke(Keys.F4, Keys.None), SpreadActions.ShowSubEditor)
            m.Put(New Keystroke(Keys.Space, Keys.Shift), SpreadActions.SelectRow)
            m.Put(New Keystroke(Keys.Z, Keys.Control), SpreadActions.Undo)
            m.Put(New Keystroke(Keys.Y, Keys.Control), SpreadActions.Redo)
            Return m
        End Function

        Private Shared Function DefaultAncestorMap() As InputMap
            Dim m As New InputMap()
            For Each mods As Keys In {Keys.None, Keys.Control}
                m.Put(New Keystroke(Keys.Up, mods), SpreadActions.MoveToPreviousRow)
                m.Put(New Keystroke(Keys.Down, mods), SpreadActions.MoveToNextRow)
                m.Put(New Keystroke(Keys.Left, mods), SpreadActions.MoveToPreviousColumnVisual)
                m.Put(New Keystroke(Keys.Right, mods), SpreadActions.MoveToNextColumnVisual)
            Next
            For Each mods As Keys In {Keys.Shift, Keys.Shift Or Keys.Control}
                m.Put(New Keystroke(Keys.Up, mods), SpreadActions.ExtendToPreviousRow)
                m.Put(New Keystroke(Keys.Down, mods), SpreadActions.ExtendToNextRow)
                m.Put(New Keystroke(Keys.Left, mods), SpreadActions.ExtendToPreviousColumnVisual)
                m.Put(New Keystroke(Keys.Right, mods), SpreadActions.ExtendToNextColumnVisual)
            Next
            m.Put(New Keystroke(Keys.Prior, Keys.None), SpreadActions.MoveToPreviousPageOfRows)
            m.Put(New Keystroke(Keys.Next, Keys.None), SpreadActions.MoveToNextPageOfRows)
            m.Put(New Keystroke(Keys.Prior, Keys.Control), SpreadActions.MoveToPreviousPageOfColumns)
            m.Put(New Keystroke(Keys.Next, Keys.Control), SpreadActions.MoveToNextPageOfColumns)
            m.Put(New Keystroke(Keys.Prior, Keys.Shift), SpreadActions.ExtendToPreviousPageOfRows)
            m.Put(New Keystroke(Keys.Next, Keys.Shift), SpreadActions.ExtendToNextPageOfRows)
            m.Put(New Keystroke(Keys.Home, Keys.None), SpreadActions.MoveToFirstColumn)
            m.Put(New Keystroke(Keys.End, Keys.None), SpreadActions.MoveToLastColumn)
            m.Put(New Keystroke(Keys.Home, Keys.Control), SpreadActions.MoveToFirstCell)
            m.Put(New Keystroke(Keys.End, Keys.Control), SpreadActions.MoveToLastCell)
            m.Put(New Keystroke(Keys.Home, Keys.Shift), SpreadActions.ExtendToFirstColumn)
            m.Put(New Keystroke(Keys.End, Keys.Shift), SpreadActions.ExtendToLastColumn)
            m.Put(New Keystroke(Keys.Space, Keys.Control), SpreadActions.SelectColumn)
            m.Put(New Keystroke(Keys.Space, Keys.Shift Or Keys.Control), SpreadActions.SelectSheet)
            m.Put(New Keystroke(Keys.Escape, Keys.None), SpreadActions.CancelEditing)
            m.Put(New Keystroke(Keys.Return, Keys.None), SpreadActions.StopEditing)
            m.Put(New Keystroke(Keys.Tab, Keys.None), SpreadActions.MoveToNextColumnWrap)
            m.Put(New Keystroke(Keys.Tab, Keys.Shift), SpreadActions.MoveToPreviousColumnWrap)
            m.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.ClearCell)
            m.Put(New Keystroke(Keys.F3, Keys.None), SpreadActions.DateTimeNow)
            m.Put(New Keystroke(Keys.F4, Keys.None), SpreadActions.ShowSubEditor)
            m.Put(New Keystroke(Keys.Down, Keys.Alt), SpreadActions.ComboShowList)
            m.Put(New Keystroke(Keys.Up, Keys.Alt), SpreadActions.ComboShowList)
            Return m
        End Function

        ''' <summary>Runs the action an input map gives for a key. A key mapped to a missing action does nothing.</summary>
        Private Sub RunAction(ByVal actionKey As Object)
            If actionKey Is Nothing Then Exit Sub
            Dim act As Action = _ActionMap.Get(actionKey)
            If act IsNot Nothing Then act.PerformAction(_View)
        End Sub

        Private Sub AfterUserAction()
            EnsurePermanentEdit()
            Invalidate()
        End Sub
#End Region

#Region "Layout"
        ''' <summary>Where the rows and columns of a sheet are on screen.</summary>
        Friend Class GridLayout
            Public Sheet As SheetView
            Public View As Rectangle
            Public X0 As Integer
            Public Y0 As Integer
            Public XF As Integer
            Public YF As Integer
            Public FC As Integer
            Public FR As Integer
            Public Left As Integer
            Public Top As Integer
            Public ColPrefix As Integer()
            Public RowPrefix As Integer()

            Public Function ColX(ByVal c As Integer) As Integer
                If c < FC Then Return X0 + ColPrefix(c)
                Return XF + ColPrefix(c) - ColPrefix(Left)
            End Function

            Public Function RowY(ByVal r As Integer) As Integer
                If r < FR Then Return Y0 + RowPrefix(r)
                Return YF + RowPrefix(r) - RowPrefix(Top)
            End Function

            Public Function ColW(ByVal c As Integer) As Integer
                Return ColPrefix(c + 1) - ColPrefix(c)
            End Function

            Public Function RowH(ByVal r As Integer) As Integer
                Return RowPrefix(r + 1) - RowPrefix(r)
            End Function

            Public Function CellRect(ByVal r As Integer, ByVal c As Integer, ByVal rows As Integer, ByVal cols As Integer) As Rectangle
                Dim r2 As Integer = Math.Min(r + rows, RowPrefix.Length - 1)
                Dim c2 As Integer = Math.Min(c + cols, ColPrefix.Length - 1)
                Return New Rectangle(ColX(c), RowY(r), ColPrefix(c2) - ColPrefix(c), RowPrefix(r2) - RowPrefix(r))
            End Function

            ''' <summary>The last row that is at least partly shown in the scrolling part.</summary>
            Public Function BottomRow() As Integer
                Dim last As Integer = Top
                For r As Integer = Top To RowPrefix.Length - 2
                    If RowY(r) >= View.Bottom Then Exit For
                    last = r
                Next
                Return last
            End Function

            Public Function RightColumn() As Integer
                Dim last As Integer = Left
                For c As Integer = Left To ColPrefix.Length - 2
                    If ColX(c) >= View.Right Then Exit For
                    last = c
                Next
                Return last
            End Function
        End Class

        Private Function InnerRect() As Rectangle
            Dim r As Rectangle = ClientRectangle
            Select Case _BorderStyle
                Case BorderStyle.FixedSingle
                    r.Inflate(-1, -1)
                Case BorderStyle.Fixed3D
                    r.Inflate(-2, -2)
            End Select
            Return r
        End Function

        Private Function ViewRect() As Rectangle
            Dim r As Rectangle = InnerRect()
            If _VScroll.Visible Then r.Width -= _VScroll.Width
            If _HScroll.Visible Then r.Height -= _HScroll.Height
            If r.Width < 0 Then r.Width = 0
            If r.Height < 0 Then r.Height = 0
            Return r
        End Function

        Friend Function BuildLayout(ByVal sheet As SheetView, ByVal view As Rectangle) As GridLayout
            Dim lay As New GridLayout()
            lay.Sheet = sheet
            lay.View = view
            Dim rc As Integer = sheet.RowCount
            Dim cc As Integer = sheet.ColumnCount
            ReDim lay.ColPrefix(cc)
            ReDim lay.RowPrefix(rc)
            For c As Integer = 0 To cc - 1
                lay.ColPrefix(c + 1) = lay.ColPrefix(c) + If(sheet._Cols.IsVisible(c), CInt(sheet._Cols.Size(c)), 0)
            Next
            For r As Integer = 0 To rc - 1
                lay.RowPrefix(r + 1) = lay.RowPrefix(r) + If(sheet._Rows.IsVisible(r), CInt(sheet._Rows.Size(r)), 0)
            Next
            lay.FC = Math.Min(sheet.FrozenColumnCount, cc)
            lay.FR = Math.Min(sheet.FrozenRowCount, rc)
            lay.Left = Math.Max(lay.FC, Math.Min(sheet.LeftColumn, Math.Max(lay.FC, cc - 1)))
            lay.Top = Math.Max(lay.FR, Math.Min(sheet.TopRow, Math.Max(lay.FR, rc - 1)))
            lay.X0 = view.X + sheet.RowHeader.Width()
            lay.Y0 = view.Y + sheet.ColumnHeader.Height()
            lay.XF = lay.X0 + lay.ColPrefix(lay.FC)
            lay.YF = lay.Y0 + lay.RowPrefix(lay.FR)
            Return lay
        End Function

        Friend Function CurrentLayout() As GridLayout
            Return BuildLayout(ActiveSheet, ViewRect())
        End Function

        ''' <summary>Shows or hides the scroll bars and sets their ranges from the active sheet.</summary>
        Private Sub UpdateScrollBars()
            _BarsDirty = False
            If _UpdatingBars Then Exit Sub
            _UpdatingBars = True
            Try
                Dim sheet As SheetView = ActiveSheet
                Dim inner As Rectangle = InnerRect()
                Dim lay As GridLayout = BuildLayout(sheet, inner)
                Dim totalW As Integer = lay.XF - inner.X + lay.ColPrefix(sheet.ColumnCount) - lay.ColPrefix(lay.FC)
                Dim totalH As Integer = lay.YF - inner.Y + lay.RowPrefix(sheet.RowCount) - lay.RowPrefix(lay.FR)
                Dim bw As Integer = SystemInformation.VerticalScrollBarWidth
                Dim bh As Integer = SystemInformation.HorizontalScrollBarHeight
                Dim needV As Boolean = NeedBar(_VPolicy, totalH > inner.Height)
                Dim needH As Boolean = NeedBar(_HPolicy, totalW > inner.Width - If(needV, bw, 0))
                If Not needV Then needV = NeedBar(_VPolicy, totalH > inner.Height - If(needH, bh, 0))
                _VScroll.Visible = needV
                _HScroll.Visible = needH
                If needV Then _VScroll.SetBounds(inner.Right - bw, inner.Y, bw, Math.Max(0, inner.Height - If(needH, bh, 0)))
                If needH Then _HScroll.SetBounds(inner.X, inner.Bottom - bh, Math.Max(0, inner.Width - If(needV, bw, 0)), bh)

                lay = CurrentLayout()
                Dim scrollRows As Integer = Math.Max(0, sheet.RowCount - lay.FR)
                Dim visRows As Integer = Math.Max(1, lay.BottomRow() - lay.Top)
                _VScroll.Minimum = 0
                _VScroll.LargeChange = visRows
                _VScroll.SmallChange = 1
                _VScroll.Maximum = Math.Max(0, scrollRows - 1 + visRows - 1)
                _VScroll.Value = Math.Max(0, Math.Min(lay.Top - lay.FR, _VScroll.Maximum))
                _VScroll.Enabled = scrollRows > 0

                Dim scrollCols As Integer = Math.Max(0, sheet.ColumnCount - lay.FC)
                Dim visCols As Integer = Math.Max(1, lay.RightColumn() - lay.Left)
                _HScroll.Minimum = 0
                _HScroll.LargeChange = visCols
                _HScroll.SmallChange = 1
                _HScroll.Maximum = Math.Max(0, scrollCols - 1 + visCols - 1)
                _HScroll.Value = Math.Max(0, Math.Min(lay.Left - lay.FC, _HScroll.Maximum))
                _HScroll.Enabled = scrollCols > 0
            Finally
                _UpdatingBars = False
            End Try
        End Sub

        Private Shared Function NeedBar(ByVal policy As ScrollBarPolicy, ByVal overflow As Boolean) As Boolean
            Select Case policy
                Case ScrollBarPolicy.Always
                    Return True
                Case ScrollBarPolicy.Never
                    Return False
                Case Else
                    Return overflow
            End Select
        End Function

        Private Sub VScroll_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _UpdatingBars Then Exit Sub
            Dim sheet As SheetView = ActiveSheet
            SetTop(sheet, Math.Min(sheet.FrozenRowCount, sheet.RowCount) + _VScroll.Value)
        End Sub

        Private Sub HScroll_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _UpdatingBars Then Exit Sub
            Dim sheet As SheetView = ActiveSheet
            SetLeft(sheet, Math.Min(sheet.FrozenColumnCount, sheet.ColumnCount) + _HScroll.Value)
        End Sub

        Private Sub SetTop(ByVal sheet As SheetView, ByVal row As Integer)
            Dim fr As Integer = Math.Min(sheet.FrozenRowCount, sheet.RowCount)
            Dim newTop As Integer = Math.Max(fr, Math.Min(row, Math.Max(fr, sheet.RowCount - 1)))
            Dim oldTop As Integer = Math.Max(fr, Math.Min(sheet.TopRow, Math.Max(fr, sheet.RowCount - 1)))
            sheet.TopRow = newTop
            If newTop <> oldTop AndAlso sheet Is ActiveSheet Then
                MarkDirty()
                LayoutEditor()
                OnTopChange(New TopChangeEventArgs(0, oldTop, newTop))
            End If
        End Sub

        Private Sub SetLeft(ByVal sheet As SheetView, ByVal column As Integer)
            Dim fc As Integer = Math.Min(sheet.FrozenColumnCount, sheet.ColumnCount)
            Dim newLeft As Integer = Math.Max(fc, Math.Min(column, Math.Max(fc, sheet.ColumnCount - 1)))
            Dim oldLeft As Integer = Math.Max(fc, Math.Min(sheet.LeftColumn, Math.Max(fc, sheet.ColumnCount - 1)))
            sheet.LeftColumn = newLeft
            If newLeft <> oldLeft AndAlso sheet Is ActiveSheet Then
                MarkDirty()
                LayoutEditor()
                OnLeftChange(New LeftChangeEventArgs(0, oldLeft, newLeft))
            End If
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            MarkDirty()
            If IsHandleCreated Then UpdateScrollBars()
            LayoutEditor()
        End Sub
#End Region

#Region "Viewport"
        Public Function GetViewportTopRow(ByVal rowViewportIndex As Integer) As Integer
            Return CurrentLayout().Top
        End Function

        Public Function GetViewportTopRow(ByVal sheetIndex As Integer, ByVal rowViewportIndex As Integer) As Integer
            ' The sheetIndex argument is ignored, so this gives the active sheet's top row
            ' whichever sheet is named. FpSpread reads the named sheet.
            Return GetViewportTopRow(rowViewportIndex)
        End Function

        Public Function GetViewportBottomRow(ByVal rowViewportIndex As Integer) As Integer
            Return CurrentLayout().BottomRow()
        End Function

        Public Function GetViewportLeftColumn(ByVal columnViewportIndex As Integer) As Integer
            Return CurrentLayout().Left
        End Function

        Public Function GetViewportLeftColumn(ByVal sheetIndex As Integer, ByVal columnViewportIndex As Integer) As Integer
            ' The sheetIndex argument is ignored here too, so this gives the active sheet's left
            ' column. FpSpread reads the named sheet.
            Return GetViewportLeftColumn(columnViewportIndex)
        End Function

        Public Sub SetViewportTopRow(ByVal rowViewportIndex As Integer, ByVal row As Integer)
            SetTop(ActiveSheet, row)
        End Sub

        Public Sub SetViewportTopRow(ByVal sheetIndex As Integer, ByVal rowViewportIndex As Integer, ByVal row As Integer)
            If sheetIndex < 0 OrElse sheetIndex >= _Sheets.Count Then Exit Sub
            Dim sheet As SheetView = _Sheets(sheetIndex)
            If sheet Is ActiveSheet AndAlso sheet.RowCount > 0 Then
                SetTop(sheet, row)
            Else
                sheet.TopRow = Math.Max(0, row)
            End If
        End Sub

        Public Sub SetViewportLeftColumn(ByVal columnViewportIndex As Integer, ByVal column As Integer)
            SetLeft(ActiveSheet, column)
        End Sub

        Public Sub SetViewportLeftColumn(ByVal sheetIndex As Integer, ByVal columnViewportIndex As Integer, ByVal column As Integer)
            If sheetIndex < 0 OrElse sheetIndex >= _Sheets.Count Then Exit Sub
            Dim sheet As SheetView = _Sheets(sheetIndex)
            If sheet Is ActiveSheet AndAlso sheet.ColumnCount > 0 Then
                SetLeft(sheet, column)
            Else
                sheet.LeftColumn = Math.Max(0, column)
            End If
        End Sub

        ''' <summary>The grid has one viewport; the call is accepted and changes nothing.</summary>
        Public Sub SetActiveViewport(ByVal sheetIndex As Integer, ByVal rowViewportIndex As Integer, ByVal columnViewportIndex As Integer)
        End Sub

        Public Sub SetActiveViewport(ByVal rowViewportIndex As Integer, ByVal columnViewportIndex As Integer)
        End Sub

        Public Function IsCellInView(ByVal rowViewportIndex As Integer, ByVal columnViewportIndex As Integer, ByVal row As Integer, ByVal column As Integer) As Boolean
            Dim lay As GridLayout = CurrentLayout()
            If row < 0 OrElse column < 0 OrElse row >= lay.Sheet.RowCount OrElse column >= lay.Sheet.ColumnCount Then Return False
            Dim rowIn As Boolean = row < lay.FR OrElse (row >= lay.Top AndAlso lay.RowY(row) + lay.RowH(row) <= lay.View.Bottom)
            Dim colIn As Boolean = column < lay.FC OrElse (column >= lay.Left AndAlso lay.ColX(column) + lay.ColW(column) <= lay.View.Right)
            Return rowIn AndAlso colIn
        End Function

        Public Sub ShowActiveCell(ByVal verticalPosition As VerticalPosition, ByVal horizontalPosition As HorizontalPosition)
            Dim sheet As SheetView = ActiveSheet
            ShowRowAt(sheet, sheet.ActiveRowIndex, verticalPosition)
            ShowColumnAt(sheet, sheet.ActiveColumnIndex, horizontalPosition)
        End Sub

        Public Sub ShowRow(ByVal rowViewportIndex As Integer, ByVal row As Integer, ByVal verticalPosition As VerticalPosition)
            ShowRowAt(ActiveSheet, row, verticalPosition)
        End Sub

        Private Sub ShowRowAt(ByVal sheet As SheetView, ByVal row As Integer, ByVal pos As VerticalPosition)
            Dim lay As GridLayout = BuildLayout(sheet, ViewRect())
            If row < lay.FR OrElse row >= sheet.RowCount Then Exit Sub
            Dim avail As Integer = lay.View.Bottom - lay.YF
            Dim top As Integer = lay.Top
            Select Case pos
                Case VerticalPosition.Top
                    top = row
                Case VerticalPosition.Center, VerticalPosition.Bottom
                    Dim target As Integer = If(pos = VerticalPosition.Center, (avail - lay.RowH(row)) \ 2, avail - lay.RowH(row))
                    top = row
                    While top > lay.FR AndAlso lay.RowPrefix(row) - lay.RowPrefix(top - 1) <= target
                        top -= 1
                    End While
                Case Else
                    If row < lay.Top Then
                        top = row
                    ElseIf lay.RowPrefix(row + 1) - lay.RowPrefix(lay.Top) > avail Then
                        top = row
                        While top > lay.FR AndAlso lay.RowPrefix(row + 1) - lay.RowPrefix(top - 1) <= avail
                            top -= 1
                        End While
                    End If
            End Select
            SetTop(sheet, top)
        End Sub

        Private Sub ShowColumnAt(ByVal sheet As SheetView, ByVal column As Integer, ByVal pos As HorizontalPosition)
            Dim lay As GridLayout = BuildLayout(sheet, ViewRect())
            If column < lay.FC OrElse column >= sheet.ColumnCount Then Exit Sub
            Dim avail As Integer = lay.View.Right - lay.XF
            Dim left As Integer = lay.Left
            Select Case pos
                Case HorizontalPosition.Left
                    left = column
                Case HorizontalPosition.Center, HorizontalPosition.Right
                    Dim target As Integer = If(pos = HorizontalPosition.Center, (avail - lay.ColW(column)) \ 2, avail - lay.ColW(column))
                    left = column
                    While left > lay.FC AndAlso lay.ColPrefix(column) - lay.ColPrefix(left - 1) <= target
                        left -= 1
                    End While
                Case Else
                    If column < lay.Left Then
                        left = column
                    ElseIf lay.ColPrefix(column + 1) - lay.ColPrefix(lay.Left) > avail Then
                        left = column
                        While left > lay.FC AndAlso lay.ColPrefix(column + 1) - lay.ColPrefix(left - 1) <= avail
                            left -= 1
                        End While
                    End If
            End Select
            SetLeft(sheet, left)
        End Sub

        ''' <summary>The cell at a point of the control; Row or Column is -1 outside the cells.</summary>
        Public Function GetCellFromPixel(ByVal rowViewportIndex As Integer, ByVal columnViewportIndex As Integer, ByVal x As Integer, ByVal y As Integer) As CellRange
            Dim r As Integer, c As Integer
            HitTest(x, y, r, c)
            Return New CellRange(r, c, 1, 1)
        End Function

        ''' <summary>Finds the row and column at a point; -1 in the header or outside.</summary>
        Private Sub HitTest(ByVal x As Integer, ByVal y As Integer, ByRef row As Integer, ByRef column As Integer)
            Dim lay As GridLayout = CurrentLayout()
            row = -1
            column = -1
            If Not lay.View.Contains(x, y) Then Exit Sub
            If y >= lay.Y0 Then
                For r As Integer = 0 To lay.FR - 1
                    If lay.RowH(r) > 0 AndAlso y >= lay.RowY(r) AndAlso y < lay.RowY(r) + lay.RowH(r) Then row = r : Exit For
                Next
                If row < 0 AndAlso y >= lay.YF Then
                    For r As Integer = lay.Top To lay.Sheet.RowCount - 1
                        Dim ry As Integer = lay.RowY(r)
                        If ry > y Then Exit For
                        If lay.RowH(r) > 0 AndAlso y < ry + lay.RowH(r) Then row = r : Exit For
                    Next
                End If
            End If
            If x >= lay.X0 Then
                For c As Integer = 0 To lay.FC - 1
                    If lay.ColW(c) > 0 AndAlso x >= lay.ColX(c) AndAlso x < lay.ColX(c) + lay.ColW(c) Then column = c : Exit For
                Next
                If column < 0 AndAlso x >= lay.XF Then
                    For c As Integer = lay.Left To lay.Sheet.ColumnCount - 1
                        Dim cx As Integer = lay.ColX(c)
                        If cx > x Then Exit For
                        If lay.ColW(c) > 0 AndAlso x < cx + lay.ColW(c) Then column = c : Exit For
                    Next
                End If
            End If
        End Sub
#End Region

#Region "Painting"
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If _BarsDirty Then UpdateScrollBars()
            Dim g As Graphics = e.Graphics
            Dim back As Color = BackColor
            Dim eir As EnhancedInterfaceRenderer = TryCast(InterfaceRenderer, EnhancedInterfaceRenderer)
            If eir IsNot Nothing AndAlso eir.GrayAreaColor.A <> 0 Then back = eir.GrayAreaColor
            Using b As New SolidBrush(back)
                g.FillRectangle(b, ClientRectangle)
            End Using
            Dim lay As GridLayout = CurrentLayout()
            PaintGrid(g, lay, True)
            If _VScroll.Visible AndAlso _HScroll.Visible Then
                g.FillRectangle(SystemBrushes.Control, New Rectangle(_VScroll.Left, _HScroll.Top, _VScroll.Width, _HScroll.Height))
            End If
            Select Case _BorderStyle
                Case BorderStyle.FixedSingle
                    ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.WindowFrame, ButtonBorderStyle.Solid)
                Case BorderStyle.Fixed3D
                    ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Sunken)
            End Select
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>Paints headers, cells, lines, selections and the active cell mark.</summary>
        Friend Sub PaintGrid(ByVal g As Graphics, ByVal lay As GridLayout, ByVal screen As Boolean)
            Dim sheet As SheetView = lay.Sheet
            Dim rc As Integer = sheet.RowCount
            Dim cc As Integer = sheet.ColumnCount
            Dim view As Rectangle = lay.View
            Dim rowBlocks As New List(Of Integer())
            rowBlocks.Add(New Integer() {0, lay.FR - 1, lay.Y0, lay.YF})
            rowBlocks.Add(New Integer() {lay.Top, rc - 1, lay.YF, view.Bottom})
            Dim colBlocks As New List(Of Integer())
            colBlocks.Add(New Integer() {0, lay.FC - 1, lay.X0, lay.XF})
            colBlocks.Add(New Integer() {lay.Left, cc - 1, lay.XF, view.Right})

            Dim oldClip As Region = g.Clip
            ' Cells, block by block (frozen rows/columns first).
            For Each rb As Integer() In rowBlocks
                For Each cb As Integer() In colBlocks
                    Dim clip As Rectangle = Rectangle.FromLTRB(cb(2), rb(2), Math.Min(cb(3), view.Right), Math.Min(rb(3), view.Bottom))
                    If clip.Width <= 0 OrElse clip.Height <= 0 Then Continue For
                    g.SetClip(clip)
                    Dim done As New HashSet(Of Long)
                    For r As Integer = rb(0) To rb(1)
                        If lay.RowY(r) >= clip.Bottom Then Exit For
                        If lay.RowH(r) = 0 Then Continue For
                        For c As Integer = cb(0) To cb(1)
                            If lay.ColX(c) >= clip.Right Then Exit For
                            If lay.ColW(c) = 0 Then Continue For
                            Dim span As CellRange = sheet.GetSpanCell(r, c)
                            If span IsNot Nothing Then
                                Dim k As Long = SheetView.Key(span.Row, span.Column)
                                If done.Contains(k) Then Continue For
                                done.Add(k)
                                PaintOneCell(g, sheet, span.Row, span.Column, lay.CellRect(span.Row, span.Column, span.RowCount, span.ColumnCount))
                            Else
                                PaintOneCell(g, sheet, r, c, lay.CellRect(r, c, 1, 1))
                            End If
                        Next
                    Next
                    ' The active cell mark.
                    If screen AndAlso rc > 0 AndAlso cc > 0 Then
                        Dim ar As Integer = sheet.ActiveRowIndex, ac As Integer = sheet.ActiveColumnIndex
                        If ar < rc AndAlso ac < cc Then
                            Dim span As CellRange = sheet.GetSpanCell(ar, ac)
                            Dim rect As Rectangle = If(span Is Nothing, lay.CellRect(ar, ac, 1, 1), lay.CellRect(span.Row, span.Column, span.RowCount, span.ColumnCount))
                            If rect.Width > 0 AndAlso rect.Height > 0 AndAlso rect.IntersectsWith(clip) Then PaintFocus(g, rect)
                        End If
                    End If
                Next
            Next
            g.Clip = oldClip

            ' Headers.
            If sheet.ColumnHeader.Visible AndAlso lay.Y0 > view.Y Then
                For Each cb As Integer() In colBlocks
                    Dim clip As Rectangle = Rectangle.FromLTRB(cb(2), view.Y, Math.Min(cb(3), view.Right), lay.Y0)
                    If clip.Width <= 0 OrElse clip.Height <= 0 Then Continue For
                    g.SetClip(clip)
                    For c As Integer = cb(0) To cb(1)
                        If lay.ColX(c) >= clip.Right Then Exit For
                        If lay.ColW(c) = 0 Then Continue For
                        PaintHeaderCell(g, New Rectangle(lay.ColX(c), view.Y, lay.ColW(c), lay.Y0 - view.Y), sheet.ColumnLabel(c), sheet.ColumnHeader.Renderer)
                    Next
                Next
                g.Clip = oldClip
            End If
            If sheet.RowHeader.Visible AndAlso lay.X0 > view.X Then
                For Each rb As Integer() In rowBlocks
                    Dim clip As Rectangle = Rectangle.FromLTRB(view.X, rb(2), lay.X0, Math.Min(rb(3), view.Bottom))
                    If clip.Width <= 0 OrElse clip.Height <= 0 Then Continue For
                    g.SetClip(clip)
                    For r As Integer = rb(0) To rb(1)
                        If lay.RowY(r) >= clip.Bottom Then Exit For
                        If lay.RowH(r) = 0 Then Continue For
                        PaintHeaderCell(g, New Rectangle(view.X, lay.RowY(r), lay.X0 - view.X, lay.RowH(r)), sheet.RowLabel(r), Nothing)
                    Next
                Next
                g.Clip = oldClip
            End If
            If lay.X0 > view.X AndAlso lay.Y0 > view.Y Then
                PaintHeaderCell(g, Rectangle.FromLTRB(view.X, view.Y, lay.X0, lay.Y0), String.Empty, Nothing)
            End If
        End Sub

        Private Sub PaintHeaderCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal text As String, ByVal renderer As IRenderer)
            Dim app As New Appearance With {.BackColor = SystemColors.Control, .ForeColor = SystemColors.ControlText, .Font = Font,
                .HorizontalAlignment = CellHorizontalAlignment.Center, .VerticalAlignment = CellVerticalAlignment.Center}
            If renderer IsNot Nothing Then
                Try
                    renderer.PaintCell(g, r, app, text, False, True, 1.0F)
                Catch ex As Exception
                End Try
            Else
                BaseCellType.FillBack(g, r, app)
                BaseCellType.DrawText(g, r, app, text, False, TextOrientation.TextHorizontal, False, 1.0F)
            End If
            Using p As New Pen(SystemColors.ControlDark)
                g.DrawLine(p, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
                g.DrawLine(p, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
            End Using
        End Sub

        Private Sub PaintOneCell(ByVal g As Graphics, ByVal sheet As SheetView, ByVal row As Integer, ByVal column As Integer, ByVal rect As Rectangle)
            If rect.Width <= 0 OrElse rect.Height <= 0 Then Exit Sub
            Dim app As Appearance = sheet.GetAppearance(row, column)
            Dim value As Object = sheet.GetValue(row, column)
            Dim renderer As IRenderer = sheet.EffectiveRenderer(row, column)
            If renderer Is Nothing Then renderer = sheet.EffectiveCellType(row, column)
            If renderer Is Nothing Then renderer = _General
            Dim selected As Boolean = sheet.IsSelected(row, column)
            ' Cells always start from their back colour; a cell type that paints nothing leaves it.
            BaseCellType.FillBack(g, rect, app)
            Try
                renderer.PaintCell(g, rect, app, value, selected, sheet.EffectiveLocked(row, column), 1.0F)
            Catch ex As Exception
            End Try
            If selected Then
                Dim sc As Color = If(sheet.SelectionBackColor.IsEmpty, SystemColors.Highlight, sheet.SelectionBackColor)
                Using b As New SolidBrush(Color.FromArgb(If(sheet.SelectionBackColor.IsEmpty, 70, 110), sc))
                    g.FillRectangle(b, rect)
                End Using
            End If
            ' Grid lines on the right and bottom edge.
            Dim gl As GridLine = sheet.HorizontalGridLine
            ' A grid line of type None is still drawn here, in a fixed colour, and the vertical
            ' edges also take HorizontalGridLine. In FpSpread, type None hides the line, and
            ' VerticalGridLine governs the vertical edges.
            Dim gridColor As Color = If(gl IsNot Nothing AndAlso gl.Type <> GridLineType.None, gl.Color, Color.FromArgb(208, 215, 229))
            Using p As New Pen(gridColor)
                g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            End Using
            PaintBorder(g, rect, sheet.EffectiveBorder(row, column))
        End Sub

        Private Shared Sub PaintBorder(ByVal g As Graphics, ByVal r As Rectangle, ByVal border As IBorder)
            If border Is Nothing Then Exit Sub
            Dim lb As LineBorder = TryCast(border, LineBorder)
            If lb IsNot Nothing Then
                If lb.Thickness <= 0 Then Exit Sub
                Dim t As Integer = lb.Thickness
                Using b As New SolidBrush(lb.Color)
                    If lb.Left Then g.FillRectangle(b, r.Left, r.Top, t, r.Height)
                    If lb.Top Then g.FillRectangle(b, r.Left, r.Top, r.Width, t)
                    If lb.Right Then g.FillRectangle(b, r.Right - t, r.Top, t, r.Height)
                    If lb.Bottom Then g.FillRectangle(b, r.Left, r.Bottom - t, r.Width, t)
                End Using
                Exit Sub
            End If
            Dim cb As ComplexBorder = TryCast(border, ComplexBorder)
            If cb IsNot Nothing Then
                PaintSide(g, cb.Left, New Point(r.Left, r.Top), New Point(r.Left, r.Bottom - 1), 1, 0)
                PaintSide(g, cb.Top, New Point(r.Left, r.Top), New Point(r.Right - 1, r.Top), 0, 1)
                PaintSide(g, cb.Right, New Point(r.Right - 1, r.Top), New Point(r.Right - 1, r.Bottom - 1), -1, 0)
                PaintSide(g, cb.Bottom, New Point(r.Left, r.Bottom - 1), New Point(r.Right - 1, r.Bottom - 1), 0, -1)
            End If
        End Sub

        Private Shared Sub PaintSide(ByVal g As Graphics, ByVal side As ComplexBorderSide, ByVal p1 As Point, ByVal p2 As Point, ByVal dx As Integer, ByVal dy As Integer)
            If side Is Nothing OrElse side.Style = ComplexBorderSideStyle.None OrElse side.Width <= 0 Then Exit Sub
            Dim color As Color = If(side.Color.IsEmpty, Color.Black, side.Color)
            Using p As New Pen(color, 1)
                Select Case side.Style
                    Case ComplexBorderSideStyle.Dashed
                        p.DashStyle = Drawing2D.DashStyle.Dash
                    Case ComplexBorderSideStyle.DotLine
                        p.DashStyle = Drawing2D.DashStyle.Dot
                End Select
                Dim lines As Integer = side.Width
                Select Case side.Style
                    Case ComplexBorderSideStyle.MediumLine
                        lines = Math.Max(lines, 2)
                    Case ComplexBorderSideStyle.ThickLine
                        lines = Math.Max(lines, 3)
                End Select
                If side.Style = ComplexBorderSideStyle.DoubleLine OrElse side.Style = ComplexBorderSideStyle.Double Then
                    g.DrawLine(p, p1, p2)
                    g.DrawLine(p, p1.X + dx * 2, p1.Y + dy * 2, p2.X + dx * 2, p2.Y + dy * 2)
                Else
                    For i As Integer = 0 To lines - 1
                        g.DrawLine(p, p1.X + dx * i, p1.Y + dy * i, p2.X + dx * i, p2.Y + dy * i)
                    Next
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Only the colour and thickness of a SolidFocusIndicatorRenderer, or the thickness of a
        ''' DefaultFocusIndicatorRenderer, are read here; any other FocusRenderer gets a plain black
        ''' frame. FpSpread hands the drawing of the mark to the FocusRenderer itself.
        ''' </summary>
        Private Sub PaintFocus(ByVal g As Graphics, ByVal rect As Rectangle)
            Dim color As Color = Color.Black
            Dim thickness As Integer = 2
            Dim solid As SolidFocusIndicatorRenderer = TryCast(FocusRenderer, SolidFocusIndicatorRenderer)
            Dim def As DefaultFocusIndicatorRenderer = TryCast(FocusRenderer, DefaultFocusIndicatorRenderer)
            If solid IsNot Nothing Then
                color = solid.Color
                thickness = solid.Thickness
            ElseIf def IsNot Nothing Then
                thickness = def.Thickness
            End If
            If thickness <= 0 Then Exit Sub
            Using p As New Pen(color, thickness)
                p.Alignment = Drawing2D.PenAlignment.Inset
                g.DrawRectangle(p, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
            End Using
        End Sub
#End Region

#Region "Editing"
        <Browsable(False)>
        Public ReadOnly Property EditingControl As Control
            Get
                If Not _Editing Then Return Nothing
                Return _Editor
            End Get
        End Property

        ''' <summary>True while a cell is open for editing; setting it opens or closes the editor on the active cell.</summary>
        <Browsable(False)>
        Public Property EditMode As Boolean
            Get
                Return _Editing
            End Get
            Set(ByVal value As Boolean)
                If value Then
                    StartEditing(False, False)
                Else
                    StopEditing()
                End If
            End Set
        End Property

        Public Sub StartCellEditing(ByVal e As EventArgs, ByVal selectAll As Boolean)
            StartEditing(False, selectAll)
        End Sub

        ''' <summary>Opens the editor of the active cell. typing: the editor starts empty for the key just pressed.</summary>
        Friend Function StartEditing(ByVal typing As Boolean, ByVal selectAll As Boolean) As Boolean
            If _Sheets.Count = 0 Then Return False
            Dim sheet As SheetView = ActiveSheet
            Dim r As Integer = sheet.ActiveRowIndex
            Dim c As Integer = sheet.ActiveColumnIndex
            If _Editing Then
                If _EditSheet Is sheet AndAlso _EditRow = r AndAlso _EditCol = c Then
                    If Not _Editor.Focused Then _Editor.Focus()
                    Return True
                End If
                StopEditing()
                If _Editing Then Return False
            End If
            If Not sheet.IsEditable(r, c) Then Return False
            Dim kind As EditorKind = sheet.EditorOf(r, c)
            Dim ct As ICellType = sheet.EffectiveCellType(r, c)
            Dim app As Appearance = sheet.GetAppearance(r, c)
            Dim value As Object = sheet.GetValue(r, c)

            _Syncing = True
            Try
                Select Case kind
                    Case EditorKind.Text
                        If _TextEditor Is Nothing Then
                            _TextEditor = New GeneralEditor()
                            _TextEditor.Owner = Me
                            ' The open editor stands for the grid: a form's ActiveControl.Name is the grid's name while a cell is edited.
                            _TextEditor.Name = Name
                            _TextEditor.Visible = False
                            AddHandler _TextEditor.TextChanged, AddressOf TextEditor_TextChanged
                            Controls.Add(_TextEditor)
                        End If
                        Dim ed As GeneralEditor = _TextEditor
                        ed.ResetMargins()
                        Dim tct As TextCellType = TryCast(ct, TextCellType)
                        Dim ebt As EditBaseCellType = TryCast(ct, EditBaseCellType)
                        Dim multi As Boolean = tct IsNot Nothing AndAlso (tct.Multiline OrElse tct.WordWrap)
                        ed.Multiline = True
                        ed.AcceptsReturn = multi
                        ed.WordWrap = multi
                        ed.ScrollBars = If(tct IsNot Nothing AndAlso tct.Multiline, tct.ScrollBars, ScrollBars.None)
                        ed.AcceptsArrowKeys = If(multi, FarPoint.Win.SuperEdit.AcceptsArrowKeys.All, FarPoint.Win.SuperEdit.AcceptsArrowKeys.LeftRight)
                        ed.MaxLength = If(tct IsNot Nothing AndAlso tct.MaxLength > 0, Math.Min(tct.MaxLength, 32767), 32767)
                        ed.ReadOnly = ebt IsNot Nothing AndAlso ebt.ReadOnly
                        ed.CharacterCasing = If(tct IsNot Nothing, tct.CharacterCasing, CharacterCasing.Normal)
                        ed.TextOrientation = If(ebt IsNot Nothing, ebt.TextOrientation, TextOrientation.TextHorizontal)
                        ed.Text = If(typing, String.Empty, sheet.FormatValue(r, c, value))
                        If Not multi Then ed.Multiline = False
                        Select Case app.HorizontalAlignment
                            Case CellHorizontalAlignment.Right
                                ed.TextAlign = HorizontalAlignment.Right
                            Case CellHorizontalAlignment.Center
                                ed.TextAlign = HorizontalAlignment.Center
                            Case CellHorizontalAlignment.Left
                                ed.TextAlign = HorizontalAlignment.Left
                            Case Else
                                ed.TextAlign = If(TypeOf ct Is NumberCellType, HorizontalAlignment.Right, HorizontalAlignment.Left)
                        End Select
                        _Editor = ed
                    Case EditorKind.Combo
                        If _ComboEditor Is Nothing Then
                            _ComboEditor = New FpCombo()
                            _ComboEditor.Owner = Me
                            _ComboEditor.Visible = False
                            AddHandler _ComboEditor.SelectedIndexChanged, AddressOf ComboEditor_SelectedIndexChanged
                            Controls.Add(_ComboEditor)
                        End If
                        Dim cbt As ComboBoxCellType = TryCast(ct, ComboBoxCellType)
                        _ComboEditor.Items.Clear()
                        If cbt IsNot Nothing AndAlso cbt.Items IsNot Nothing Then
                            For Each item As String In cbt.Items
                                _ComboEditor.Items.Add(If(item, String.Empty))
                            Next
                        End If
                        _ComboEditor.SelectedIndex = If(cbt Is Nothing, -1, cbt.IndexOfValue(value))
                        If cbt IsNot Nothing AndAlso cbt.ListWidth > 0 Then _ComboEditor.DropDownWidth = cbt.ListWidth
                        _ComboEditor.MarginTop = 0
                        _Editor = _ComboEditor
                    Case EditorKind.Check
                        If _CheckEditor Is Nothing Then
                            _CheckEditor = New FpCheckBox()
                            _CheckEditor.Owner = Me
                            _CheckEditor.Visible = False
                            AddHandler _CheckEditor.CheckedChanged, AddressOf CheckEditor_CheckedChanged
                            Controls.Add(_CheckEditor)
                        End If
                        Dim chk As CheckBoxCellType = TryCast(ct, CheckBoxCellType)
                        _CheckEditor.Checked = CheckBoxCellType.IsChecked(value)
                        _CheckEditor.Text = If(chk IsNot Nothing, chk.Caption, String.Empty)
                        _CheckEditor.CheckAlign = If(chk IsNot Nothing AndAlso Not String.IsNullOrEmpty(chk.Caption), ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter)
                        _Editor = _CheckEditor
                    Case Else
                        Return False
                End Select
                _Editor.Font = app.Font
                _Editor.ForeColor = app.ForeColor
                _Editor.BackColor = app.BackColor
                _Editor.ImeMode = sheet.EffectiveImeMode(r, c)
            Finally
                _Syncing = False
            End Try

            _Editing = True
            _EditSheet = sheet
            _EditRow = r
            _EditCol = c
            _EditOriginal = value
            LayoutEditor()
            _Editor.Visible = True
            _Editor.BringToFront()
            If _Editor.CanFocus Then _Editor.Focus()
            OnEditModeOn(EventArgs.Empty)
            If Not _Editing Then Return False

            Dim te As GeneralEditor = TryCast(_Editor, GeneralEditor)
            If te IsNot Nothing AndAlso Not typing Then
                Dim ebt As EditBaseCellType = TryCast(ct, EditBaseCellType)
                Dim pos As EditorFocusCursorPosition = If(ebt Is Nothing, EditorFocusCursorPosition.MouseCursor, ebt.FocusPosition)
                If selectAll OrElse EditModeReplace OrElse pos = EditorFocusCursorPosition.SelectAll Then
                    te.SelectAll()
                Else
                    Select Case pos
                        Case EditorFocusCursorPosition.Start, EditorFocusCursorPosition.Top, EditorFocusCursorPosition.UpperLeft, EditorFocusCursorPosition.FirstInputPosition
                            te.SelectionStart = 0
                            te.SelectionLength = 0
                        Case Else
                            te.SelectionStart = te.TextLength
                            te.SelectionLength = 0
                    End Select
                End If
            End If
            Invalidate()
            Return True
        End Function

        ''' <summary>Closes the editor. The value was written while typing; Change is raised when it differs from the start.</summary>
        Friend Sub StopEditing(Optional ByVal refocus As Boolean = True)
            If Not _Editing OrElse _Stopping Then Exit Sub
            _Stopping = True
            Try
                Dim ed As Control = _Editor
                Dim sheet As SheetView = _EditSheet
                Dim r As Integer = _EditRow, c As Integer = _EditCol
                If refocus AndAlso ed.ContainsFocus AndAlso CanFocus Then Me.Focus()
                OnEditModeOff(EventArgs.Empty)
                _Editing = False
                ed.Visible = False
                Dim now As Object = sheet.GetValue(r, c)
                If Not Object.Equals(now, _EditOriginal) Then
                    OnChange(New ChangeEventArgs(_View, r, c))
                End If
                Invalidate()
            Finally
                _Stopping = False
            End Try
        End Sub

        Friend Sub CancelEditing()
            If Not _Editing Then Exit Sub
            _EditSheet.GetCell(_EditRow, _EditCol).Value = _EditOriginal
            _EditSheet.Changed()
            StopEditing()
        End Sub

        Friend Sub StopEditingFor(ByVal sheet As SheetView)
            If _Editing AndAlso _EditSheet Is sheet Then StopEditing()
        End Sub

        Friend Sub StopEditingIfIn(ByVal sheet As SheetView, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            If _Editing AndAlso _EditSheet Is sheet AndAlso _EditRow >= r1 AndAlso _EditRow <= r2 AndAlso _EditCol >= c1 AndAlso _EditCol <= c2 Then StopEditing()
        End Sub

        ''' <summary>Puts the editor over its cell again (after scrolling, margins or colours changed).</summary>
        Friend Sub LayoutEditor()
            If Not _Editing OrElse _Editor Is Nothing Then Exit Sub
            If _EditSheet IsNot ActiveSheet Then Exit Sub
            Dim lay As GridLayout = CurrentLayout()
            If _EditRow >= _EditSheet.RowCount OrElse _EditCol >= _EditSheet.ColumnCount Then Exit Sub
            Dim span As CellRange = _EditSheet.GetSpanCell(_EditRow, _EditCol)
            Dim rect As Rectangle = If(span Is Nothing, lay.CellRect(_EditRow, _EditCol, 1, 1), lay.CellRect(span.Row, span.Column, span.RowCount, span.ColumnCount))
            Dim back As Color = _EditSheet.GetAppearance(_EditRow, _EditCol).BackColor
            If _Editor.BackColor <> back Then _Editor.BackColor = back
            Dim te As GeneralEditor = TryCast(_Editor, GeneralEditor)
            If te IsNot Nothing Then
                rect = New Rectangle(rect.X + 2, rect.Y + 1 + te.MarginTop, Math.Max(1, rect.Width - 4 - te.MarginRight), Math.Max(1, rect.Height - 3 - te.MarginTop))
            ElseIf TypeOf _Editor Is FpCheckBox Then
                rect = New Rectangle(rect.X + 1, rect.Y + 1, Math.Max(1, rect.Width - 2), Math.Max(1, rect.Height - 2))
            Else
                rect = New Rectangle(rect.X, rect.Y, Math.Max(1, rect.Width - 1), Math.Max(1, rect.Height - 1))
            End If
            _Editor.Bounds = rect
        End Sub

        Private Sub TextEditor_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _Syncing OrElse Not _Editing OrElse _Editor IsNot _TextEditor Then Exit Sub
            Dim d As CellData = _EditSheet.GetCell(_EditRow, _EditCol)
            ' In this stub the cell's value follows every keystroke, so code that reads the cell
            ' during an edit already sees the typed text. FpSpread leaves the cell value unchanged
            ' until editing stops.
            d.Value = _EditSheet.ParseText(_EditRow, _EditCol, _TextEditor.Text)
            _EditSheet.Changed()
            OnEditChange(New EditorNotifyEventArgs(_View, _TextEditor, _EditRow, _EditCol))
        End Sub

        Private Sub ComboEditor_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _Syncing OrElse Not _Editing OrElse _Editor IsNot _ComboEditor Then Exit Sub
            Dim cbt As ComboBoxCellType = TryCast(_EditSheet.EffectiveCellType(_EditRow, _EditCol), ComboBoxCellType)
            Dim d As CellData = _EditSheet.GetCell(_EditRow, _EditCol)
            d.Value = If(cbt Is Nothing, _ComboEditor.Text, cbt.ValueOfIndex(_ComboEditor.SelectedIndex))
            _EditSheet.Changed()
            OnEditChange(New EditorNotifyEventArgs(_View, _ComboEditor, _EditRow, _EditCol))
        End Sub

        Private Sub CheckEditor_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _Syncing OrElse Not _Editing OrElse _Editor IsNot _CheckEditor Then Exit Sub
            Dim d As CellData = _EditSheet.GetCell(_EditRow, _EditCol)
            d.Value = _CheckEditor.Checked
            _EditSheet.Changed()
            OnButtonClicked(New EditorNotifyEventArgs(_View, _CheckEditor, _EditRow, _EditCol))
        End Sub

        ''' <summary>A value set by code on the cell being edited is shown in the editor too.</summary>
        Friend Sub CellValueSet(ByVal sheet As SheetView, ByVal row As Integer, ByVal column As Integer)
            If Not _Editing OrElse _Syncing OrElse sheet IsNot _EditSheet OrElse row <> _EditRow OrElse column <> _EditCol Then Exit Sub
            _Syncing = True
            Try
                Dim value As Object = sheet.GetValue(row, column)
                If _Editor Is _TextEditor Then
                    Dim text As String = sheet.FormatValue(row, column, value)
                    If _TextEditor.Text <> text Then
                        _TextEditor.Text = text
                        _TextEditor.SelectionStart = _TextEditor.TextLength
                    End If
                ElseIf _Editor Is _ComboEditor Then
                    Dim cbt As ComboBoxCellType = TryCast(sheet.EffectiveCellType(row, column), ComboBoxCellType)
                    If cbt IsNot Nothing Then _ComboEditor.SelectedIndex = cbt.IndexOfValue(value)
                ElseIf _Editor Is _CheckEditor Then
                    _CheckEditor.Checked = CheckBoxCellType.IsChecked(value)
                End If
            Finally
                _Syncing = False
            End Try
        End Sub

        ''' <summary>With EditModePermanent the active cell is opened again whenever the grid has the focus.</summary>
        Private Sub EnsurePermanentEdit()
            If Not _EditModePermanent OrElse _Stopping OrElse _InMouse Then Exit Sub
            If Not ContainsFocus OrElse _Sheets.Count = 0 Then Exit Sub
            If _Editing Then
                If _Editor IsNot Nothing AndAlso _Editor.Visible AndAlso Not _Editor.ContainsFocus AndAlso Me.Focused Then _Editor.Focus()
                Exit Sub
            End If
            StartEditing(False, False)
        End Sub
#End Region

#Region "Keys"
        ''' <summary>Keys that an editor hands to the grid instead of treating them as dialog keys.</summary>
        Friend Function IsEditorKey(ByVal keyData As Keys) As Boolean
            Dim code As Keys = keyData And Keys.KeyCode
            If code = Keys.Up OrElse code = Keys.Down OrElse code = Keys.Left OrElse code = Keys.Right Then Return True
            Return GetInputMap(InputMapMode.WhenAncestorOfFocused).Has(New Keystroke(code, keyData And Keys.Modifiers))
        End Function

        ''' <summary>Called by an editor after its own KeyDown handlers: runs the input-map action for the key.</summary>
        Friend Sub ProcessEditorKeyDown(ByVal editor As Control, ByVal e As KeyEventArgs)
            If e.Handled OrElse e.SuppressKeyPress Then
                ' A handler may have moved the active cell; the new cell is then opened again.
                If Not _Editing Then EnsurePermanentEdit()
                Exit Sub
            End If
            If Not _Editing OrElse editor IsNot _Editor Then Exit Sub
            If EditorKeepsKey(editor, e.KeyData) Then Exit Sub
            Dim ks As New Keystroke(e.KeyCode, e.Modifiers)
            Dim map As InputMap = GetInputMap(InputMapMode.WhenAncestorOfFocused)
            If Not map.Has(ks) Then Exit Sub
            e.Handled = True
            e.SuppressKeyPress = True
            RunAction(map.Get(ks))
            AfterUserAction()
        End Sub

        Private Shared Function EditorKeepsKey(ByVal editor As Control, ByVal keyData As Keys) As Boolean
            Dim code As Keys = keyData And Keys.KeyCode
            Dim mods As Keys = keyData And Keys.Modifiers
            Dim te As GeneralEditor = TryCast(editor, GeneralEditor)
            If te IsNot Nothing Then
                If (mods And (Keys.Control Or Keys.Alt)) <> 0 Then Return False
                Dim lr As Boolean = te.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.LeftRight OrElse te.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.All
                Dim ud As Boolean = te.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.UpDown OrElse te.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.All
                Select Case code
                    Case Keys.Left, Keys.Right, Keys.Home, Keys.End
                        Return lr
                    Case Keys.Up, Keys.Down
                        Return ud
                End Select
                Return False
            End If
            Dim cb As FpCombo = TryCast(editor, FpCombo)
            If cb IsNot Nothing AndAlso cb.DroppedDown Then
                Return code = Keys.Up OrElse code = Keys.Down OrElse code = Keys.Return OrElse code = Keys.Escape
            End If
            If TypeOf editor Is FpCheckBox Then Return code = Keys.Space AndAlso mods = Keys.None
            Return False
        End Function

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Dim code As Keys = keyData And Keys.KeyCode
            Select Case code
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.Prior, Keys.Next
                    Return True
            End Select
            Dim ks As New Keystroke(code, keyData And Keys.Modifiers)
            If GetInputMap(InputMapMode.WhenFocused).Has(ks) OrElse GetInputMap(InputMapMode.WhenAncestorOfFocused).Has(ks) Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse Not Me.Focused Then Exit Sub
            Dim suppress As Boolean
            If HandleGridKey(e.KeyData, suppress) Then
                e.Handled = True
                e.SuppressKeyPress = suppress
            End If
        End Sub

        ''' <summary>A key pressed while the grid itself (not an editor) has the focus.</summary>
        Private Function HandleGridKey(ByVal keyData As Keys, ByRef suppress As Boolean) As Boolean
            Dim code As Keys = keyData And Keys.KeyCode
            Dim mods As Keys = keyData And Keys.Modifiers
            If code = Keys.ShiftKey OrElse code = Keys.ControlKey OrElse code = Keys.Menu Then Return False
            Dim ks As New Keystroke(code, mods)
            Dim focusedMap As InputMap = GetInputMap(InputMapMode.WhenFocused)
            Dim ancestorMap As InputMap = GetInputMap(InputMapMode.WhenAncestorOfFocused)
            suppress = True
            If focusedMap.Has(ks) Then
                RunAction(focusedMap.Get(ks))
                AfterUserAction()
                Return True
            End If
            If ancestorMap.Has(ks) Then
                RunAction(ancestorMap.Get(ks))
                AfterUserAction()
                Return True
            End If
            If _Sheets.Count = 0 Then Return False
            Dim sheet As SheetView = ActiveSheet
            If sheet.RowCount = 0 OrElse sheet.ColumnCount = 0 Then Return False
            Dim r As Integer = sheet.ActiveRowIndex, c As Integer = sheet.ActiveColumnIndex
            If code = Keys.Space AndAlso mods = Keys.None Then
                Dim bct As ButtonCellType = TryCast(sheet.EffectiveCellType(r, c), ButtonCellType)
                If bct IsNot Nothing Then
                    OnButtonClicked(New EditorNotifyEventArgs(_View, Nothing, r, c))
                    Return True
                End If
                If sheet.EditorOf(r, c) = EditorKind.Check AndAlso sheet.IsEditable(r, c) Then
                    If StartEditing(False, False) Then _CheckEditor.Checked = Not _CheckEditor.Checked
                    Return True
                End If
            End If
            If Not IsTypingKey(keyData) OrElse Not sheet.IsEditable(r, c) Then Return False
            Select Case sheet.EditorOf(r, c)
                Case EditorKind.Text
                    If Not StartEditing(True, False) Then Return False
                    If _Editor IsNot _TextEditor Then Return True
                    Dim e As New KeyEventArgs(keyData)
                    _TextEditor.RaiseKeyDown(e)
                    ' Without a handler taking the key, its character comes next through OnKeyPress.
                    suppress = e.Handled OrElse e.SuppressKeyPress
                    If suppress Then EnsurePermanentEdit()
                    Return True
                Case EditorKind.Combo
                    StartEditing(False, False)
                    Return True
            End Select
            Return False
        End Function

        Private Shared Function IsTypingKey(ByVal keyData As Keys) As Boolean
            If (keyData And (Keys.Control Or Keys.Alt)) <> 0 Then Return False
            Dim code As Keys = keyData And Keys.KeyCode
            If code >= Keys.A AndAlso code <= Keys.Z Then Return True
            If code >= Keys.D0 AndAlso code <= Keys.D9 Then Return True
            If code >= Keys.NumPad0 AndAlso code <= Keys.Divide Then Return True
            If code >= Keys.OemSemicolon AndAlso code <= Keys.Oem102 Then Return True
            Return code = Keys.Space OrElse code = Keys.ProcessKey
        End Function

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled Then Exit Sub
            If _Editing AndAlso _Editor Is _TextEditor Then
                e.Handled = True
                If Not _TextEditor.Focused Then _TextEditor.Focus()
                _TextEditor.RaiseKeyPress(e.KeyChar)
                Exit Sub
            End If
            If Not _Editing AndAlso Not Char.IsControl(e.KeyChar) AndAlso _Sheets.Count > 0 Then
                Dim sheet As SheetView = ActiveSheet
                If sheet.EditorOf(sheet.ActiveRowIndex, sheet.ActiveColumnIndex) = EditorKind.Text AndAlso StartEditing(True, False) Then
                    e.Handled = True
                    _TextEditor.RaiseKeyPress(e.KeyChar)
                End If
            End If
        End Sub
#End Region

#Region "Built-in actions"
        ''' <summary>Runs one of the grid's own actions (SpreadActions names).</summary>
        Friend Sub PerformBuiltInAction(ByVal name As String)
            If _Sheets.Count = 0 Then Exit Sub
            Dim sheet As SheetView = ActiveSheet
            Dim r As Integer = sheet.ActiveRowIndex, c As Integer = sheet.ActiveColumnIndex
            Dim te As GeneralEditor = If(_Editing, TryCast(_Editor, GeneralEditor), Nothing)
            Select Case name
                Case "StartEditing"
                    StartEditing(False, False)
                Case "StartEditingFormula"
                    If StartEditing(True, False) AndAlso _Editor Is _TextEditor Then _TextEditor.RaiseKeyPress("="c)
                Case "StopEditing"
                    StopEditing()
                Case "CancelEditing"
                    CancelEditing()
                Case "ClearCell"
                    If te IsNot Nothing Then
                        te.Text = String.Empty
                    ElseIf Not _Editing AndAlso sheet.RowCount > 0 AndAlso sheet.ColumnCount > 0 AndAlso Not sheet.EffectiveLocked(r, c) Then
                        sheet.SetValue(r, c, Nothing)
                    End If
                Case "DateTimeNow"
                    If te IsNot Nothing Then
                        te.SelectedText = DateTime.Now.ToString()
                    ElseIf Not _Editing AndAlso sheet.RowCount > 0 AndAlso Not sheet.EffectiveLocked(r, c) Then
                        sheet.SetValue(r, c, DateTime.Now)
                    End If
                Case "ShowSubEditor"
                    OnSubEditorOpening(New SubEditorOpeningEventArgs(_View, r, c))
                Case "ComboShowList"
                    If Not _Editing AndAlso sheet.EditorOf(r, c) = EditorKind.Combo Then StartEditing(False, False)
                    If _Editing AndAlso _Editor Is _ComboEditor Then _ComboEditor.DroppedDown = True
                Case "Undo", "Redo"
                    If te IsNot Nothing AndAlso te.CanUndo Then te.Undo()
                Case "ClipboardCopy", "ClipboardCopyAsStringSkipHidden"
                    If te IsNot Nothing Then
                        If te.SelectionLength > 0 Then te.Copy()
                    Else
                        CopySelection(name = "ClipboardCopyAsStringSkipHidden")
                    End If
                Case "ClipboardCut", "ClipboardCutDataOnly"
                    If te IsNot Nothing Then
                        If te.SelectionLength > 0 Then te.Cut()
                    ElseIf Not _Editing Then
                        CopySelection(False)
                        ClearSelectionValues()
                    End If
                ' ClipboardPasteValues is handled exactly as ClipboardPasteAll here, and both
                ' write only clipboard text into the cells. In FpSpread, PasteAll also brings the
                ' formatting of cells copied from a grid.
                Case "ClipboardPasteAll", "ClipboardPasteValues"
                    If te IsNot Nothing Then
                        te.Paste()
                    ElseIf Not _Editing Then
                        PasteClipboard()
                    End If
                Case "SelectRow"
                    ChangeSelection(New CellRange(r, -1, 1, -1), False, r, c)
                Case "SelectColumn"
                    ChangeSelection(New CellRange(-1, c, -1, 1), False, r, c)
                Case "SelectSheet"
                    ChangeSelection(New CellRange(-1, -1, -1, -1), False, r, c)
                ' Each Extend action in this Select only moves the active cell, just as its Move
                ' counterpart does; under row selection, MoveActiveCell then selects the new row.
                ' FpSpread's Extend actions grow the selection block from the anchor instead.
                Case "MoveToNextRow", "ExtendToNextRow"
                    MoveBy(1, 0, False)
                Case "MoveToPreviousRow", "ExtendToPreviousRow"
                    MoveBy(-1, 0, False)
                Case "MoveToNextColumn", "MoveToNextColumnVisual", "ExtendToNextColumnVisual"
                    MoveBy(0, 1, False)
                Case "MoveToPreviousColumn", "MoveToPreviousColumnVisual", "ExtendToPreviousColumnVisual"
                    MoveBy(0, -1, False)
                Case "MoveToNextColumnWrap"
                    MoveBy(0, 1, True)
                Case "MoveToPreviousColumnWrap"
                    MoveBy(0, -1, True)
                Case "MoveToNextPageOfRows", "ExtendToNextPageOfRows"
                    Dim lay As GridLayout = CurrentLayout()
                    MoveTo(Math.Min(sheet.RowCount - 1, r + Math.Max(1, lay.BottomRow() - lay.Top)), c)
                Case "MoveToPreviousPageOfRows", "ExtendToPreviousPageOfRows"
                    Dim lay As GridLayout = CurrentLayout()
                    MoveTo(Math.Max(0, r - Math.Max(1, lay.BottomRow() - lay.Top)), c)
                Case "MoveToNextPageOfColumns", "ExtendToNextPageOfColumns"
                    Dim lay As GridLayout = CurrentLayout()
                    MoveTo(r, Math.Min(sheet.ColumnCount - 1, c + Math.Max(1, lay.RightColumn() - lay.Left)))
                Case "MoveToPreviousPageOfColumns", "ExtendToPreviousPageOfColumns"
                    Dim lay As GridLayout = CurrentLayout()
                    MoveTo(r, Math.Max(0, c - Math.Max(1, lay.RightColumn() - lay.Left)))
                Case "MoveToFirstColumn", "ExtendToFirstColumn"
                    MoveTo(r, FirstVisibleColumn(sheet, 0, 1))
                Case "MoveToLastColumn", "ExtendToLastColumn"
                    MoveTo(r, FirstVisibleColumn(sheet, sheet.ColumnCount - 1, -1))
                Case "MoveToFirstCell", "ExtendToFirstCell"
                    MoveTo(FirstVisibleRow(sheet, 0, 1), FirstVisibleColumn(sheet, 0, 1))
                Case "MoveToLastCell", "ExtendToLastCell"
                    MoveTo(FirstVisibleRow(sheet, sheet.RowCount - 1, -1), FirstVisibleColumn(sheet, sheet.ColumnCount - 1, -1))
            End Select
        End Sub

        Private Shared Function FirstVisibleRow(ByVal sheet As SheetView, ByVal start As Integer, ByVal dirn As Integer) As Integer
            Dim r As Integer = start
            While r >= 0 AndAlso r < sheet.RowCount
                If sheet._Rows.IsVisible(r) AndAlso sheet._Rows.Size(r) > 0 Then Return r
                r += dirn
            End While
            Return -1
        End Function

        Private Shared Function FirstVisibleColumn(ByVal sheet As SheetView, ByVal start As Integer, ByVal dirn As Integer) As Integer
            Dim c As Integer = start
            While c >= 0 AndAlso c < sheet.ColumnCount
                If sheet._Cols.IsVisible(c) AndAlso sheet._Cols.Size(c) > 0 Then Return c
                c += dirn
            End While
            Return -1
        End Function

        ''' <summary>Moves the active cell one step; wrap moves on to the next (previous) row at the row end.</summary>
        Private Sub MoveBy(ByVal dr As Integer, ByVal dc As Integer, ByVal wrap As Boolean)
            Dim sheet As SheetView = ActiveSheet
            If sheet.RowCount = 0 OrElse sheet.ColumnCount = 0 Then Exit Sub
            Dim r As Integer = sheet.ActiveRowIndex, c As Integer = sheet.ActiveColumnIndex
            Dim span As CellRange = sheet.GetSpanCell(r, c)
            If span IsNot Nothing Then
                If dr > 0 Then r = span.Row + span.RowCount - 1
                If dc > 0 Then c = span.Column + span.ColumnCount - 1
                If dr < 0 Then r = span.Row
                If dc < 0 Then c = span.Column
            End If
            Dim nr As Integer = r, nc As Integer = c
            If dr <> 0 Then
                nr = FirstVisibleRow(sheet, r + dr, dr)
                If nr < 0 Then Exit Sub
            Else
                nc = FirstVisibleColumn(sheet, c + dc, dc)
                If nc < 0 Then
                    If Not wrap Then Exit Sub
                    nr = FirstVisibleRow(sheet, r + dc, dc)
                    If nr < 0 Then Exit Sub
                    nc = FirstVisibleColumn(sheet, If(dc > 0, 0, sheet.ColumnCount - 1), dc)
                    If nc < 0 Then Exit Sub
                End If
            End If
            Dim target As CellRange = sheet.GetSpanCell(nr, nc)
            If target IsNot Nothing Then
                nr = target.Row
                nc = target.Column
            End If
            MoveTo(nr, nc)
        End Sub

        Private Sub MoveTo(ByVal row As Integer, ByVal column As Integer)
            If row < 0 OrElse column < 0 Then Exit Sub
            MoveActiveCell(row, column)
        End Sub

        ''' <summary>Moves the active cell as the user does: LeaveCell (cancellable), close the editor, move, EnterCell.</summary>
        Friend Function MoveActiveCell(ByVal row As Integer, ByVal column As Integer) As Boolean
            Dim sheet As SheetView = ActiveSheet
            If row < 0 OrElse column < 0 OrElse row >= sheet.RowCount OrElse column >= sheet.ColumnCount Then Return False
            Dim oldRow As Integer = sheet.ActiveRowIndex, oldCol As Integer = sheet.ActiveColumnIndex
            If row = oldRow AndAlso column = oldCol Then
                ShowRowAt(sheet, row, VerticalPosition.Nearest)
                ShowColumnAt(sheet, column, HorizontalPosition.Nearest)
                Return True
            End If
            Dim le As New LeaveCellEventArgs(_View, oldRow, oldCol, row, column)
            OnLeaveCell(le)
            If le.Cancel Then Return False
            StopEditing()
            sheet.SetActiveCell(row, column)
            ShowRowAt(sheet, row, VerticalPosition.Nearest)
            ShowColumnAt(sheet, column, HorizontalPosition.Nearest)
            If IsRowSelection(sheet) Then ChangeSelection(New CellRange(row, -1, 1, -1), False, row, column)
            OnEnterCell(New EnterCellEventArgs(_View, row, column))
            Invalidate()
            Return True
        End Function
#End Region

#Region "Selection"
        Private Shared Function IsRowSelection(ByVal sheet As SheetView) As Boolean
            Select Case sheet.OperationMode
                Case OperationMode.RowMode, OperationMode.SingleSelect, OperationMode.MultiSelect, OperationMode.ExtendedSelect
                    Return True
            End Select
            Return sheet.SelectionUnit = SelectionUnit.Row
        End Function

        ''' <summary>Replaces (or, with add, extends) the selection after asking SelectionChanging.</summary>
        Private Function ChangeSelection(ByVal range As CellRange, ByVal add As Boolean, ByVal currentRow As Integer, ByVal currentColumn As Integer) As Boolean
            Dim sheet As SheetView = ActiveSheet
            Dim existing As CellRange() = sheet.GetSelections()
            If Not add AndAlso existing.Length = 1 AndAlso existing(0).Row = range.Row AndAlso existing(0).Column = range.Column AndAlso
                existing(0).RowCount = range.RowCount AndAlso existing(0).ColumnCount = range.ColumnCount Then Return True
            Dim ce As New SelectionChangingEventArgs(_View, _AnchorRow, _AnchorCol, currentRow, currentColumn)
            OnSelectionChanging(ce)
            If ce.Cancel Then Return False
            If Not add OrElse sheet.SelectionPolicy = SelectionPolicy.Single Then sheet._Selections.Clear()
            sheet._Selections.Add(range)
            Invalidate()
            OnSelectionChanged(New SelectionChangedEventArgs(_View, range))
            Return True
        End Function

        Friend Sub RaiseSelectionChanged(ByVal sheet As SheetView)
        End Sub

        Private Function RangeOf(ByVal sheet As SheetView, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer) As CellRange
            If IsRowSelection(sheet) Then Return New CellRange(Math.Min(r1, r2), -1, Math.Abs(r2 - r1) + 1, -1)
            Return New CellRange(Math.Min(r1, r2), Math.Min(c1, c2), Math.Abs(r2 - r1) + 1, Math.Abs(c2 - c1) + 1)
        End Function

        ''' <summary>The block to copy: the first selection, or the active cell.</summary>
        Private Sub SelectionBounds(ByVal sheet As SheetView, ByRef r1 As Integer, ByRef c1 As Integer, ByRef r2 As Integer, ByRef c2 As Integer)
            Dim sel As CellRange = sheet.GetSelection(0)
            If sel Is Nothing Then
                r1 = sheet.ActiveRowIndex : r2 = r1
                c1 = sheet.ActiveColumnIndex : c2 = c1
            Else
                r1 = If(sel.Row < 0, 0, sel.Row)
                r2 = If(sel.Row < 0, sheet.RowCount - 1, sel.Row + sel.RowCount - 1)
                c1 = If(sel.Column < 0, 0, sel.Column)
                c2 = If(sel.Column < 0, sheet.ColumnCount - 1, sel.Column + sel.ColumnCount - 1)
            End If
        End Sub
#End Region

#Region "Clipboard"
        Private Sub CopySelection(ByVal skipHidden As Boolean)
            Dim sheet As SheetView = ActiveSheet
            If sheet.RowCount = 0 OrElse sheet.ColumnCount = 0 Then Exit Sub
            Dim r1, c1, r2, c2 As Integer
            SelectionBounds(sheet, r1, c1, r2, c2)
            Dim sb As New System.Text.StringBuilder()
            For r As Integer = r1 To Math.Min(r2, sheet.RowCount - 1)
                If skipHidden AndAlso Not sheet._Rows.IsVisible(r) Then Continue For
                Dim first As Boolean = True
                For c As Integer = c1 To Math.Min(c2, sheet.ColumnCount - 1)
                    If skipHidden AndAlso Not sheet._Cols.IsVisible(c) Then Continue For
                    If Not first Then sb.Append(vbTab)
                    sb.Append(sheet.GetText(r, c))
                    first = False
                Next
                sb.Append(vbCrLf)
            Next
            Try
                If sb.Length > 0 Then Clipboard.SetText(sb.ToString())
            Catch ex As Exception
            End Try
        End Sub

        Private Sub ClearSelectionValues()
            Dim sheet As SheetView = ActiveSheet
            Dim r1, c1, r2, c2 As Integer
            SelectionBounds(sheet, r1, c1, r2, c2)
            For r As Integer = r1 To Math.Min(r2, sheet.RowCount - 1)
                For c As Integer = c1 To Math.Min(c2, sheet.ColumnCount - 1)
                    If Not sheet.EffectiveLocked(r, c) Then sheet.SetValue(r, c, Nothing)
                Next
            Next
        End Sub

        ''' <summary>Pastes clipboard text (tab and line separated) from the active cell on, after ClipboardPasting.</summary>
        Private Sub PasteClipboard()
            Dim sheet As SheetView = ActiveSheet
            If sheet.RowCount = 0 OrElse sheet.ColumnCount = 0 Then Exit Sub
            Dim pe As New ClipboardPastingEventArgs()
            OnClipboardPasting(pe)
            If pe.Handled Then Exit Sub
            Dim text As String = Nothing
            Try
                If Clipboard.ContainsText() Then text = Clipboard.GetText()
            Catch ex As Exception
            End Try
            If String.IsNullOrEmpty(text) Then Exit Sub
            text = text.Replace(vbCrLf, vbLf)
            If text.EndsWith(vbLf) Then text = text.Substring(0, text.Length - 1)
            Dim lines As String() = text.Split(ControlChars.Lf)
            Dim r0 As Integer = sheet.ActiveRowIndex, c0 As Integer = sheet.ActiveColumnIndex
            Dim maxC As Integer = c0
            For i As Integer = 0 To lines.Length - 1
                Dim r As Integer = r0 + i
                If r >= sheet.RowCount Then Exit For
                Dim fields As String() = lines(i).Split(ControlChars.Tab)
                For j As Integer = 0 To fields.Length - 1
                    Dim c As Integer = c0 + j
                    If c >= sheet.ColumnCount Then Exit For
                    If Not sheet.EffectiveLocked(r, c) Then sheet.SetText(r, c, fields(j))
                    maxC = Math.Max(maxC, c)
                Next
            Next
            OnClipboardPasted(New ClipboardPastedEventArgs(New CellRange(r0, c0, Math.Min(lines.Length, sheet.RowCount - r0), maxC - c0 + 1)))
        End Sub
#End Region

#Region "Mouse and focus"
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            _InMouse = True
            Try
                If Not ContainsFocus AndAlso CanFocus Then Focus()
                HandleMouseDown(e)
            Finally
                _InMouse = False
            End Try
            If e.Button = MouseButtons.Left Then EnsurePermanentEdit()
            MyBase.OnMouseDown(e)
        End Sub

        Private Sub HandleMouseDown(ByVal e As MouseEventArgs)
            If _Sheets.Count = 0 Then Exit Sub
            Dim r As Integer, c As Integer
            HitTest(e.X, e.Y, r, c)
            If r < 0 OrElse c < 0 Then Exit Sub
            Dim sheet As SheetView = ActiveSheet
            Dim span As CellRange = sheet.GetSpanCell(r, c)
            If span IsNot Nothing Then
                r = span.Row
                c = span.Column
            End If
            ' The ColumnHeader and RowHeader flags are always False, because HitTest gives -1 over
            ' the headers and such clicks return before this point. FpSpread also raises CellClick
            ' for header clicks, with the matching flag set.
            Dim args As New CellClickEventArgs(_View, r, c, e.X, e.Y, e.Button, False, False)
            OnCellClick(args)
            If args.Cancel OrElse e.Button <> MouseButtons.Left Then Exit Sub
            Dim shift As Boolean = (ModifierKeys And Keys.Shift) = Keys.Shift
            Dim ctrl As Boolean = (ModifierKeys And Keys.Control) = Keys.Control
            Dim multi As Boolean = sheet.OperationMode = OperationMode.ExtendedSelect OrElse sheet.OperationMode = OperationMode.MultiSelect OrElse
                (sheet.OperationMode = OperationMode.Normal AndAlso sheet.SelectionPolicy <> SelectionPolicy.Single)
            If shift AndAlso multi Then
                ChangeSelection(RangeOf(sheet, _AnchorRow, _AnchorCol, r, c), False, r, c)
                Exit Sub
            End If
            If Not (r = sheet.ActiveRowIndex AndAlso c = sheet.ActiveColumnIndex) Then
                If Not MoveActiveCell(r, c) Then Exit Sub
            End If
            _AnchorRow = r
            _AnchorCol = c
            If IsRowSelection(sheet) Then
                ChangeSelection(New CellRange(r, -1, 1, -1), ctrl AndAlso multi, r, c)
            ElseIf ctrl AndAlso multi Then
                ChangeSelection(New CellRange(r, c, 1, 1), True, r, c)
            Else
                sheet.ClearSelection()
            End If
            _DragSelecting = sheet.OperationMode <> OperationMode.SingleSelect
            _LastDragRow = r
            _LastDragCol = c
            ' A click on a button cell presses it, on a check box cell ticks it.
            Dim ct As ICellType = sheet.EffectiveCellType(r, c)
            If TypeOf ct Is ButtonCellType Then
                OnButtonClicked(New EditorNotifyEventArgs(_View, Nothing, r, c))
            ElseIf TypeOf ct Is CheckBoxCellType AndAlso sheet.IsEditable(r, c) Then
                _InMouse = False
                If StartEditing(False, False) AndAlso _Editor Is _CheckEditor Then _CheckEditor.Checked = Not _CheckEditor.Checked
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not _DragSelecting OrElse e.Button <> MouseButtons.Left OrElse _Sheets.Count = 0 Then Exit Sub
            Dim r As Integer, c As Integer
            HitTest(e.X, e.Y, r, c)
            If r < 0 OrElse c < 0 OrElse (r = _LastDragRow AndAlso c = _LastDragCol) Then Exit Sub
            _LastDragRow = r
            _LastDragCol = c
            Dim sheet As SheetView = ActiveSheet
            If r = _AnchorRow AndAlso c = _AnchorCol AndAlso Not IsRowSelection(sheet) Then Exit Sub
            ChangeSelection(RangeOf(sheet, _AnchorRow, _AnchorCol, r, c), False, r, c)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            _DragSelecting = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            If _Sheets.Count > 0 AndAlso e.Button = MouseButtons.Left Then
                Dim r As Integer, c As Integer
                HitTest(e.X, e.Y, r, c)
                If r >= 0 AndAlso c >= 0 Then
                    Dim sheet As SheetView = ActiveSheet
                    Dim span As CellRange = sheet.GetSpanCell(r, c)
                    If span IsNot Nothing Then
                        r = span.Row
                        c = span.Column
                    End If
                    If r = sheet.ActiveRowIndex AndAlso c = sheet.ActiveColumnIndex Then
                        Dim kind As EditorKind = sheet.EditorOf(r, c)
                        If kind = EditorKind.Text OrElse kind = EditorKind.Combo Then StartEditing(False, False)
                    End If
                End If
            End If
            MyBase.OnMouseDoubleClick(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If _Sheets.Count = 0 OrElse _VPolicy = ScrollBarPolicy.Never AndAlso Not _VScroll.Visible Then Exit Sub
            Dim sheet As SheetView = ActiveSheet
            Dim steps As Integer = -(e.Delta \ 120) * 3
            If steps = 0 Then Exit Sub
            Dim lay As GridLayout = CurrentLayout()
            Dim top As Integer = lay.Top
            Dim n As Integer = Math.Abs(steps)
            While n > 0
                Dim nt As Integer = FirstVisibleRow(sheet, top + Math.Sign(steps), Math.Sign(steps))
                If nt < lay.FR Then Exit While
                top = nt
                n -= 1
            End While
            SetTop(sheet, top)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
            ' The editor is opened after the focus change has finished.
            If Not _Stopping AndAlso _EditModePermanent AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf EnsurePermanentEdit))
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            StopEditing(False)
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            MarkDirty()
        End Sub
#End Region

#Region "Printing"
        Public Sub SetPrintPreview(ByVal dialog As PrintPreviewDialog)
            _PreviewDialog = dialog
        End Sub

        Public Function GetPrintPageCount(ByVal sheetIndex As Integer) As Integer
            ' This always gives 1, for any sheetIndex, which matches PrintSheet printing on a
            ' single page. FpSpread counts the pages that the sheet's print settings produce.
            Return 1
        End Function

        ''' <summary>
        ''' In this stub, this method and GetRowPageBreaks always return an empty array for any
        ''' sheet. FpSpread returns the column and row indexes at which the printed pages break.
        ''' </summary>
        Public Function GetColumnPageBreaks(ByVal sheetIndex As Integer) As Integer()
            Return New Integer() {}
        End Function

        Public Function GetRowPageBreaks(ByVal sheetIndex As Integer) As Integer()
            Return New Integer() {}
        End Function

        Public Sub PrintSheet(ByVal sheetIndex As Integer)
            If sheetIndex < 0 OrElse sheetIndex >= _Sheets.Count Then Exit Sub
            PrintSheet(_Sheets(sheetIndex))
        End Sub

        ''' <summary>Prints the sheet on one page, scaled by PrintInfo.ZoomFactor; with Preview the preview dialog is shown. Without a printer nothing happens.</summary>
        Public Sub PrintSheet(ByVal sheet As SheetView)
            If sheet Is Nothing Then Exit Sub
            StopEditing()
            Dim info As PrintInfo = If(sheet.PrintInfo, New PrintInfo())
            Using doc As New PrintDocument()
                Try
                    If Not String.IsNullOrEmpty(info.Printer) Then doc.PrinterSettings.PrinterName = info.Printer
                    If info.PaperSize IsNot Nothing Then doc.DefaultPageSettings.PaperSize = info.PaperSize
                    If info.Orientation <> PrintOrientation.Auto Then doc.DefaultPageSettings.Landscape = (info.Orientation = PrintOrientation.Landscape)
                Catch ex As Exception
                End Try
                ' Without a printer there is nothing to print to (and no page to preview).
                If Not doc.PrinterSettings.IsValid Then Exit Sub
                AddHandler doc.PrintPage, Sub(s As Object, pe As PrintPageEventArgs)
                                              PrintPage(sheet, info, pe)
                                          End Sub
                If info.Preview Then
                    Dim dialog As PrintPreviewDialog = If(_PreviewDialog, New PrintPreviewDialog())
                    dialog.Document = doc
                    Dim ev As New PrintPreviewShowingEventArgs(dialog, dialog.PrintPreviewControl)
                    OnPrintPreviewShowing(ev)
                    If Not ev.Cancel Then dialog.ShowDialog(FindForm())
                ElseIf info.ShowPrintDialog Then
                    Using pd As New PrintDialog()
                        pd.Document = doc
                        If pd.ShowDialog(FindForm()) = DialogResult.OK Then doc.Print()
                    End Using
                Else
                    doc.Print()
                End If
            End Using
        End Sub

        Private Sub PrintPage(ByVal sheet As SheetView, ByVal info As PrintInfo, ByVal pe As PrintPageEventArgs)
            Dim g As Graphics = pe.Graphics
            Dim bounds As Rectangle = pe.MarginBounds
            Dim m As PrintMargin = info.Margin
            If m IsNot Nothing AndAlso (m.Left > 0 OrElse m.Top > 0) Then
                bounds = New Rectangle(pe.PageBounds.X + m.Left, pe.PageBounds.Y + m.Top,
                                       Math.Max(1, pe.PageBounds.Width - m.Left - m.Right), Math.Max(1, pe.PageBounds.Height - m.Top - m.Bottom))
            End If
            OnPrintBackground(New PrintBackgroundEventArgs(g, bounds, 1))
            Dim zoom As Single = If(info.ZoomFactor > 0, info.ZoomFactor, 1.0F)
            Dim state As Drawing2D.GraphicsState = g.Save()
            g.TranslateTransform(bounds.X, bounds.Y)
            g.ScaleTransform(zoom, zoom)
            Dim lay As New GridLayout()
            lay.Sheet = sheet
            Dim rc As Integer = sheet.RowCount, cc As Integer = sheet.ColumnCount
            ReDim lay.ColPrefix(cc)
            ReDim lay.RowPrefix(rc)
            For c As Integer = 0 To cc - 1
                lay.ColPrefix(c + 1) = lay.ColPrefix(c) + If(sheet._Cols.IsVisible(c), CInt(sheet._Cols.Size(c)), 0)
            Next
            For r As Integer = 0 To rc - 1
                lay.RowPrefix(r + 1) = lay.RowPrefix(r) + If(sheet._Rows.IsVisible(r), CInt(sheet._Rows.Size(r)), 0)
            Next
            lay.View = New Rectangle(0, 0, lay.ColPrefix(cc) + 1, lay.RowPrefix(rc) + 1)
            PaintGrid(g, lay, False)
            g.Restore(state)
            pe.HasMorePages = False
        End Sub
#End Region

    End Class

End Namespace
