' Extends the FarPoint spread control with custom events and their raiser methods, plus
' designer-visible properties that hold settings for paste handling, cell movement, wrapping,
' pairing and highlighting. Each raiser wraps a single RaiseEvent in a Try whose Catch only
' rethrows, so any exception from a handler passes unchanged to whoever called the raiser. Most
' properties just read and write a backing field that other ComSpread code consults. Four setters
' do more work. コピーのみ and PasteFromExcel dispose and rebuild CustomMenu, PairSpread gives the two
' linked grids their main and partner roles, and EnterKeyAction rebinds the Return key through the
' action and input maps. ActiveSpread chooses between this grid and its pair using the flag set by
' Activate.
Option Strict Off

Imports FarPoint.Win.Spread.CellType
Imports System.Security.Permissions
Imports System.ComponentModel

Partial Public Class ComSpread
    Inherits FarPoint.Win.Spread.FpSpread

#Region "イベントプロシージャ"

#Region "アクティブセルイベント"
    ''' <summary>
    ''' The sender is always Me, whatever object triggered the change. Being Overridable, a subclass
    ''' can run its own code before the event reaches handlers, or skip raising it.
    ''' </summary>
    Protected Overridable Sub OnActiveCellChanged(ByVal e As CustomCellEventArgs)
        RaiseEvent CustomActiveCellChanged(Me, e)
    End Sub
#End Region

#Region "ペースト用イベント"
    'コピー時に貼付条件をチェックする
    Public Event PasteCheck As PasteCheckEventHandler

    ''' <summary>
    ''' The sender is passed through as given, not replaced by Me, so handlers see whatever object
    ''' the caller names. Throw without an argument keeps the original stack trace, so the Try
    ''' changes nothing at runtime. If one handler throws, handlers later in the invocation list are
    ''' not run, and the exception reaches the caller of OnPasteCheck.
    ''' </summary>
    Protected Overridable Sub OnPasteCheck(ByVal sender As Object, ByVal e As PasteCheckEventArgs)
        Try
            RaiseEvent PasteCheck(sender, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' ペースト処理を実行
    ''' </summary>
    ''' <remarks></remarks>
    Public Event PastePosition As PastePositionEventHandler

    ''' <summary>
    ''' Follows the same pass-through and rethrow pattern as OnPasteCheck, but raises PastePosition,
    ''' the event whose handlers carry out the paste.
    ''' </summary>
    Protected Overridable Sub OnPastePosition(ByVal sender As Object, ByVal e As PastePositionEventArgs)
        Try
            RaiseEvent PastePosition(sender, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "ペースト１セル用イベント"
    'コピー時に貼付条件をチェックする
    Public Event PasteItemCheck As PasteItemCheckEventHandler

    Public Event PasteItemBeforeCheck As PasteItemBeforeCheckEventHandler

    ''' <summary>
    ''' Same rethrow pattern. Any result a handler writes into e can be read by the caller after
    ''' this returns, because the same args object is passed to every handler.
    ''' </summary>
    Protected Overridable Sub OnPasteItemCheck(ByVal sender As Object, ByVal e As PasteItemCheckEventArgs)
        Try
            RaiseEvent PasteItemCheck(sender, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Event PasteItemCheck2 As PasteItemCheck2EventHandler

    ''' <summary>
    ''' Takes the same PasteItemCheckEventArgs type as OnPasteItemCheck, so a caller can pass one
    ''' args object through both checks. Handlers are bound through a separate delegate type,
    ''' PasteItemCheck2EventHandler.
    ''' </summary>
    Protected Overridable Sub OnPasteItemCheck2(ByVal sender As Object, ByVal e As PasteItemCheckEventArgs)
        Try
            RaiseEvent PasteItemCheck2(sender, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Event PasteEnabledCheck As PasteEnabledCheckEventHandler

    Public Event PasteEnabledCheckRow As PasteEnabledCheckRowEventHandler

    ''' <summary>
    ''' １セルのペースト処理を実行
    ''' </summary>
    ''' <remarks></remarks>
    Public Event PasteItemExec As PasteItemExecEventHandler

    ''' <summary>
    ''' Raises the per-cell paste execution event. An exception from a handler here stops the
    ''' remaining handlers and propagates to the paste loop that called it.
    ''' </summary>
    Protected Overridable Sub OnPasteItemExec(ByVal sender As Object, ByVal e As PasteItemExecEventArgs)
        Try
            RaiseEvent PasteItemExec(sender, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Event PasteItemBefore As PasteItemBeforeEventHandler

    ''' <summary>
    ''' Runs per cell ahead of PasteItemExec and PasteItemAfter when callers keep that order; this
    ''' method itself does not enforce it.
    ''' </summary>
    Protected Overridable Sub OnPasteItemBefore(ByVal sender As Object, ByVal e As PasteItemBeforeEventArgs)
        Try
            RaiseEvent PasteItemBefore(sender, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Event PasteItemAfter As PasteItemAfterEventHandler

    ''' <summary>
    ''' Counterpart to OnPasteItemBefore, raised with the caller's sender and args unchanged.
    ''' </summary>
    Protected Overridable Sub OnPasteItemAfter(ByVal sender As Object, ByVal e As PasteItemAfterEventArgs)
        Try
            RaiseEvent PasteItemAfter(sender, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

    Public Event CellRightClickBefore As CellRightClickBeforeEventHandler

    ''' <summary>
    ''' Raises the pre-right-click event with the caller's sender. A handler exception propagates to
    ''' the caller.
    ''' </summary>
    Protected Overridable Sub OnCellRightClickBefore(ByVal sender As Object, ByVal e As CellRightClickBeforeEventArgs)
        Try
            RaiseEvent CellRightClickBefore(sender, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#Region "セル移動によるスクロールアクション"
    Public Event CustomLastCellActionH As CustomLastCellActionHEventHandler

    ''' <summary>
    ''' Public, unlike the Protected paste raisers, so code outside the class can trigger it.
    ''' Handlers receive only the sender and no event args.
    ''' </summary>
    Public Sub LastCellActionH(sender As Object)
        Try
            RaiseEvent CustomLastCellActionH(sender)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Event CustomLastCellActionV As CustomLastCellActionVEventHandler

    ''' <summary>
    ''' Vertical counterpart of LastCellActionH, with the same public access and no event args.
    ''' </summary>
    Public Sub LastCellActionV(sender As Object)
        Try
            RaiseEvent CustomLastCellActionV(sender)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Event CustomFirstCellActionH As CustomFirstCellActionHEventHandler

    ''' <summary>
    ''' Raises the horizontal first-cell event. Like the last-cell raisers it passes only the
    ''' sender.
    ''' </summary>
    Public Sub FirstCellActionH(sender As Object)
        Try
            RaiseEvent CustomFirstCellActionH(sender)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Event CustomFirstCellActionV As CustomFirstCellActionVEventHandler

    ''' <summary>
    ''' Raises the vertical first-cell event with the caller's sender.
    ''' </summary>
    Public Sub FirstCellActionV(sender As Object)
        Try
            RaiseEvent CustomFirstCellActionV(sender)
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "カスタムキーイベント"

    Public Event CustomKeyAction As CustomKeyActionEventHandler

    ''' <summary>
    ''' Unlike the paste raisers, the sender is fixed to Me, and e passes through unchanged.
    ''' </summary>
    Public Sub OnKeyAction(e As CustomKeyActionEventArgs)
        Try
            RaiseEvent CustomKeyAction(Me, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "テンキーイベント"
    Public Event CustomTenkeyMoved As CustomTenkeyMovedEventHandler

    ''' <summary>
    ''' The sender comes from the caller rather than Me, so handlers must not assume it is this
    ''' grid.
    ''' </summary>
    Public Sub TenkeyMoved(sender As Object, e As CustomCellEventArgs)
        Try
            RaiseEvent CustomTenkeyMoved(sender, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "コンテキストメニュー"
    ''' <summary>
    ''' Declared with no raiser method in this class part. RaiseEvent for it can only be written
    ''' inside ComSpread itself.
    ''' </summary>
    Public Event CustomContextMenuOpen As CustomContextMenuOpenEventHandler
#End Region

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' A plain flag with no side effect on the key maps. Rebinding the Return key happens only
    ''' through the EnterKeyAction setter.
    ''' </summary>
    <Description("Enterキー移動をする")>
    Public Property EnterMove() As Boolean
        Get
            Return _EnterMove
        End Get
        Set(value As Boolean)
            _EnterMove = value
        End Set
    End Property

    ''' <summary>
    ''' Acts as a gate for the PasteFromExcel setter: while it is False, changing PasteFromExcel
    ''' leaves CustomMenu as it is. The コピーのみ setter does not check this flag.
    ''' </summary>
    <Description("コンテキストメニューをセットする")>
    Public Property SetContextMenu() As Boolean
        Get
            Return _SetContextMenu
        End Get
        Set(value As Boolean)
            _SetContextMenu = value
        End Set
    End Property

    ''' <summary>
    ''' Stored only. Whatever code handles pasting decides how to act on it.
    ''' </summary>
    <Description("共通のクリップボード貼り付けイベントを使用する")>
    Public Property ClipboardPasteFlg() As Boolean
        Get
            Return _ClipboardPasteFlg
        End Get
        Set(value As Boolean)
            _ClipboardPasteFlg = value
        End Set
    End Property

    ''' <summary>
    ''' DefaultValue only guides designer serialization and Reset; it does not initialize the
    ''' backing field.
    ''' </summary>
    <DefaultValue(False)>
    <Description("クリップボード貼り付けをCtrl+Vではなくメソッドを実行する")>
    Public Property ClipboardPasteMethodExec() As Boolean
        Get
            Return _ClipboardPasteMethodExec
        End Get
        Set(value As Boolean)
            _ClipboardPasteMethodExec = value
        End Set
    End Property

    ''' <summary>
    ''' Precondition: CustomMenu must already hold a ContextMenuStrip, because the setter calls
    ''' Dispose on it first and a Nothing value would throw NullReferenceException. The menu is
    ''' rebuilt on every set, even when the value does not change.
    ''' </summary>
    <DefaultValue(False)>
    Public Property コピーのみ() As Boolean
        Get
            Return _ContextMenuCopyOnly
        End Get
        Set(value As Boolean)
            _ContextMenuCopyOnly = value
            CustomMenu.Dispose()
            ' Case table. True gives Copy only. False with EditModePermanent and blnPasteFromExcel
            ' gives five items: Cut, Copy, Paste, Clear and Excel paste. False with
            ' EditModePermanent alone gives the first four. False without EditModePermanent gives
            ' Copy only.
            If value Then
                CustomMenu = New ContextMenuStrip()
                CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))
            Else
                ' EditModePermanent is read only at the moment this property is set, so changing
                ' it afterwards does not rebuild the menu.
                If EditModePermanent Then
                    If blnPasteFromExcel Then
                        CustomMenu = New ContextMenuStrip()
                        CustomMenu.Items.Add("切り取り", Nothing, New EventHandler(AddressOf ContextMenuCut))
                        CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))
                        CustomMenu.Items.Add("貼り付け", Nothing, New EventHandler(AddressOf ContextMenuPaste))
                        CustomMenu.Items.Add("クリア", Nothing, New EventHandler(AddressOf ContextMenuClear))
                        CustomMenu.Items.Add("Excelから貼り付け", Nothing, New EventHandler(AddressOf ContextMenuExcel))
                    Else
                        CustomMenu = New ContextMenuStrip()
                        CustomMenu.Items.Add("切り取り", Nothing, New EventHandler(AddressOf ContextMenuCut))
                        CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))
                        CustomMenu.Items.Add("貼り付け", Nothing, New EventHandler(AddressOf ContextMenuPaste))
                        CustomMenu.Items.Add("クリア", Nothing, New EventHandler(AddressOf ContextMenuClear))
                    End If
                Else
                    CustomMenu = New ContextMenuStrip()
                    CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' The backing field blnPasteFromExcel is also read by the コピーのみ setter, so the order in which
    ''' the two properties are set decides whether the Excel item appears.
    ''' </summary>
    <Description("Excel貼り付けフラグ")>
    Public Property PasteFromExcel() As Boolean
        Get
            Return blnPasteFromExcel
        End Get
        Set(value As Boolean)
            blnPasteFromExcel = value
            ' When _SetContextMenu is False, only the flag is stored and the existing menu stays
            ' untouched.
            If _SetContextMenu Then
                CustomMenu.Dispose()
                ' This rebuild reads EditModePermanent, the copy-only setting and the new flag. The
                ' Excel paste item shows only when both are True, and without permanent edit mode
                ' or in copy-only mode only Copy is offered.
                If EditModePermanent AndAlso Not _ContextMenuCopyOnly Then
                    If blnPasteFromExcel Then
                        CustomMenu = New ContextMenuStrip()
                        CustomMenu.Items.Add("切り取り", Nothing, New EventHandler(AddressOf ContextMenuCut))
                        CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))
                        CustomMenu.Items.Add("貼り付け", Nothing, New EventHandler(AddressOf ContextMenuPaste))
                        CustomMenu.Items.Add("クリア", Nothing, New EventHandler(AddressOf ContextMenuClear))
                        CustomMenu.Items.Add("Excelから貼り付け", Nothing, New EventHandler(AddressOf ContextMenuExcel))
                    Else
                        CustomMenu = New ContextMenuStrip()
                        CustomMenu.Items.Add("切り取り", Nothing, New EventHandler(AddressOf ContextMenuCut))
                        CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))
                        CustomMenu.Items.Add("貼り付け", Nothing, New EventHandler(AddressOf ContextMenuPaste))
                        CustomMenu.Items.Add("クリア", Nothing, New EventHandler(AddressOf ContextMenuClear))
                    End If
                Else
                    CustomMenu = New ContextMenuStrip()
                    CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' These four setters only store the enum value. None of them raises the matching
    ''' Custom*CellAction event, which fires only through the public raiser methods above.
    ''' </summary>
    <Description("横方向の最終セルでのセル移動のアクション")>
    Public Property LastExecActionH() As 最終セルアクション
        Get
            Return _LastExecActionH
        End Get
        Set(value As 最終セルアクション)
            _LastExecActionH = value
        End Set
    End Property

    <Description("横方向の最終セルでのセル移動のアクション")>
    Public Property LastExecActionV() As 最終セルアクション
        Get
            Return _LastExecActionV
        End Get
        Set(value As 最終セルアクション)
            _LastExecActionV = value
        End Set
    End Property

    <Description("横方向の先頭セルでのセル移動のアクション")>
    Public Property FirstExecActionH() As 先頭セルアクション
        Get
            Return _FirstExecActionH
        End Get
        Set(value As 先頭セルアクション)
            _FirstExecActionH = value
        End Set
    End Property

    <Description("横方向の先頭セルでのセル移動のアクション")>
    Public Property FirstExecActionV() As 先頭セルアクション
        Get
            Return _FirstExecActionV
        End Get
        Set(value As 先頭セルアクション)
            _FirstExecActionV = value
        End Set
    End Property

    ''' <summary>
    ''' Stored without validation or side effects. The movement code reads the stored direction when
    ''' it runs.
    ''' </summary>
    <Description("セルの移動方向")>
    Public Property MoveCellAction() As カーソル方向
        Get
            Return _MoveCellAction
        End Get
        Set(value As カーソル方向)
            _MoveCellAction = value
        End Set
    End Property

    ''' <summary>
    ''' The three Tangen flags are hidden from the Properties window and hold no logic here. Setting
    ''' one does not change the others.
    ''' </summary>
    <DefaultValue(False)>
    <Description("単元内折り返し")>
    <Browsable(False)>
    Public Property TangenWordWrap() As Boolean
        Get
            Return _TangenWordWrap
        End Get
        Set(value As Boolean)
            _TangenWordWrap = value
        End Set
    End Property

    <Browsable(False)>
    <DefaultValue(False)>
    Public Property UseTangenWrap() As Boolean
        Get
            Return _UseTangenWrap
        End Get
        Set(value As Boolean)
            _UseTangenWrap = value
        End Set
    End Property

    <Browsable(False)>
    <DefaultValue(False)>
    Public Property TangenWrapAlways() As Boolean
        Get
            Return _TangenWrapAlways
        End Get
        Set(value As Boolean)
            _TangenWrapAlways = value
        End Set
    End Property

    ''' <summary>
    ''' Get returns the stored List reference itself, and Set keeps the caller's reference. Adding
    ''' to the returned list therefore changes the control's state, and the caller's list stays
    ''' shared with the control.
    ''' </summary>
    <Browsable(False)>
    <Description("単元内折り返し開始列リスト")>
    Public Property TangenWordWrapStaColumn() As List(Of Integer)
        Get
            Return _TangenWordWrapStaColumn
        End Get
        Set(value As List(Of Integer))
            _TangenWordWrapStaColumn = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here keeps this list the same length as TangenWordWrapStaColumn or keeps each end
    ''' column at or after its start column.
    ''' </summary>
    <Browsable(False)>
    <Description("単元内折り返し終了列リスト")>
    Public Property TangenWordWrapEndColumn() As List(Of Integer)
        Get
            Return _TangenWordWrapEndColumn
        End Get
        Set(value As List(Of Integer))
            _TangenWordWrapEndColumn = value
        End Set
    End Property

    <DefaultValue(False)>
    <Description("教科内折り返し")>
    <Browsable(False)>
    Public Property SubjectWordWrap() As Boolean
        Get
            Return _SubjectWordWrap
        End Get
        Set(value As Boolean)
            _SubjectWordWrap = value
        End Set
    End Property

    ''' <summary>
    ''' Like the column lists, this stores and returns the caller's list reference, and it is not
    ''' checked against SubjectWordWrapEndRow.
    ''' </summary>
    <Browsable(False)>
    <Description("教科内折り返し開始行リスト")>
    Public Property SubjectWordWrapStaRow() As List(Of Integer)
        Get
            Return _SubjectWordWrapStaRow
        End Get
        Set(value As List(Of Integer))
            _SubjectWordWrapStaRow = value
        End Set
    End Property

    <Browsable(False)>
    <Description("教科内折り返し終了行リスト")>
    Public Property SubjectWordWrapEndRow() As List(Of Integer)
        Get
            Return _SubjectWordWrapEndRow
        End Get
        Set(value As List(Of Integer))
            _SubjectWordWrapEndRow = value
        End Set
    End Property

    ''' <summary>
    ''' Any integer is accepted, including negatives or rows beyond the sheet. Range checking is
    ''' left to whatever code reads it.
    ''' </summary>
    <Browsable(False)>
    <Description("教科内折り返しペア移動行")>
    Public Property SubjectWordWrapPairMoveRow() As Integer
        Get
            Return _SubjectWordWrapPairMoveRow
        End Get
        Set(value As Integer)
            _SubjectWordWrapPairMoveRow = value
        End Set
    End Property

    ''' <summary>
    ''' A plain stored flag. The DefaultValue attribute does not set the field's initial value.
    ''' </summary>
    <DefaultValue(False)>
    <Description("検証不可フラグ")>
    Public Property NotValidateFlg() As Boolean
        Get
            Return _NotValidateFlg
        End Get
        Set(value As Boolean)
            _NotValidateFlg = value
        End Set
    End Property

    <DefaultValue(False)>
    <Description("ロックセルフォーカス喪失イベントフラグ")>
    Public Property LockCellLeaveEventFlg() As Boolean
        Get
            Return _LockCellLeaveEventFlg
        End Get
        Set(value As Boolean)
            _LockCellLeaveEventFlg = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from no designer, yet meant as runtime state. It is stored without side effects, so
    ''' callers set it and clear it around an Excel paste.
    ''' </summary>
    <Description("Excel貼り付け中フラグ")>
    Public Property ExcelPaste() As Boolean
        Get
            Return _ExcelPaste
        End Get
        Set(value As Boolean)
            _ExcelPaste = value
        End Set
    End Property

    ''' <summary>
    ''' Zero is the designer default. This setter applies no lower or upper bound.
    ''' </summary>
    <Description("Excelから貼り付ることの最大列数")>
    <DefaultValue(0)>
    Public Property ColumnsFromExcel() As Integer
        Get
            Return _ColumnsFromExcel
        End Get
        Set(value As Integer)
            _ColumnsFromExcel = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the Properties window because it tracks runtime edit state rather than a
    ''' design-time setting.
    ''' </summary>
    <Browsable(False)>
    Public Property CellModified() As Boolean
        Get
            Return _CellModified
        End Get
        Set(value As Boolean)
            _CellModified = value
        End Set
    End Property

    <Description("スクロールバー表示制御")>
    Public Property ScrollBarControl() As Boolean
        Get
            Return _ScrollBarControl
        End Get
        Set(value As Boolean)
            _ScrollBarControl = value
        End Set
    End Property

    ''' <summary>
    ''' Linking is one-way. For example, with A.MainSpread at -1, setting A.PairSpread = B makes A 1
    ''' and B 0, but B.PairSpread stays Nothing. Setting Nothing clears the reference and leaves
    ''' both MainSpread values as they were.
    ''' </summary>
    <DefaultValue("Nothing")>
    Public Property PairSpread() As ComSpread
        Get
            Return _PairSpread
        End Get
        Set(value As ComSpread)
            If value IsNot Nothing Then
                ' Roles are handed out only on the first link. If B later sets PairSpread = A, B
                ' is already 0 rather than -1, so the roles stay as first assigned.
                If _MainSpread = -1 Then
                    _MainSpread = 1
                    value.MainSpread = 0
                End If
            End If
            _PairSpread = value
        End Set
    End Property

    ''' <summary>
    ''' -1 is the value the PairSpread setter treats as unassigned, and that setter writes 1 for
    ''' this grid and 0 for its partner.
    ''' </summary>
    <DefaultValue(-1)>
    <Browsable(False)>
    Public Property MainSpread() As Integer
        Get
            Return _MainSpread
        End Get
        Set(value As Integer)
            _MainSpread = value
        End Set
    End Property

    <Browsable(False)>
    <DefaultValue(False)>
    Public Property Activate() As Boolean
        Get
            Return _ActivateFlag
        End Get
        Set(value As Boolean)
            _ActivateFlag = value
        End Set
    End Property

    ''' <summary>
    ''' With no pair, this returns Me. With a pair, it returns Me when Activate is True and the pair
    ''' otherwise. For example, A paired with B and A.Activate False gives B.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property ActiveSpread() As ComSpread
        Get
            If _PairSpread Is Nothing Then
                Return Me
            Else
                If _ActivateFlag Then
                    Return Me
                Else
                    Return _PairSpread
                End If
            End If
        End Get
    End Property

    <DefaultValue("Nothing")>
    Public Property PasteNextSpread() As ComSpread
        Get
            Return _PasteNextSpread
        End Get
        Set(value As ComSpread)
            _PasteNextSpread = value
        End Set
    End Property

    ''' <summary>
    ''' The four highlight values are stored without range checks or any repaint, so drawing code
    ''' picks them up on its next pass.
    ''' </summary>
    <DefaultValue(0)>
    Public Property HilightStaRow() As Integer
        Get
            Return _HilightStaRow
        End Get
        Set(value As Integer)
            _HilightStaRow = value
        End Set
    End Property

    <DefaultValue(0)>
    Public Property HilightStaColumn() As Integer
        Get
            Return _HilightStaColumn
        End Get
        Set(value As Integer)
            _HilightStaColumn = value
        End Set
    End Property

    <DefaultValue(0)>
    Public Property HilightRows() As Integer
        Get
            Return _HilightRows
        End Get
        Set(value As Integer)
            _HilightRows = value
        End Set
    End Property

    <DefaultValue(0)>
    Public Property HilightColumns() As Integer
        Get
            Return _HilightColumns
        End Get
        Set(value As Integer)
            _HilightColumns = value
        End Set
    End Property

    ''' <summary>
    ''' Each set replaces the action bound under one fixed name, so only one Enter action exists at
    ''' any time.
    ''' </summary>
    <DefaultValue(GetType(移動方向), "なし")>
    Public Property EnterKeyAction() As 移動方向
        Get
            Return _EnterKeyAction
        End Get
        Set(value As 移動方向)
            _EnterKeyAction = value
            Dim am As FarPoint.Win.Spread.ActionMap
            Dim nextAction As CustomSimpleActionNext
            Dim im As FarPoint.Win.Spread.InputMap
            Try
                am = GetActionMap()
                ' The old action is removed first so that a repeated set swaps it out cleanly. For
                ' なし, only the action is removed and the input map is left as it was.
                am.Remove("CustomSimpleActionNextEnter")
                If Not _EnterKeyAction = 移動方向.なし Then
                    ' The action keeps a reference to this grid, along with the direction and the
                    ' key, so it can move this grid's active cell.
                    nextAction = New CustomSimpleActionNext(Me)
                    nextAction.KeyAction = _EnterKeyAction
                    nextAction.KeyData = Keys.Return
                    am.Put("CustomSimpleActionNextEnter", nextAction)
                    ' The WhenAncestorOfFocused map is the one FarPoint consults while focus is on
                    ' the spread or one of its children, such as an active cell editor.
                    im = GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
                    With im
                        .Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), "CustomSimpleActionNextEnter")
                    End With
                End If
            Catch ex As Exception
                ' Failures from GetActionMap, Put or GetInputMap pass unchanged to the code that
                ' assigned EnterKeyAction, but the new value has already been stored in
                ' _EnterKeyAction by then.
                Throw
            End Try
        End Set
    End Property

#End Region

End Class 'クラスの終わり
