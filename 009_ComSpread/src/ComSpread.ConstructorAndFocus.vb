' Part of the ComSpread grid control, derived from FpSpread: it holds the control's state fields,
' sets up the context menu and key bindings, and handles focus and cell-change painting. Each
' key-action property puts a CustomSimpleActionNext into the action map under a fixed name and
' binds its keystroke to that name. Focus and cell enter/leave overrides paint the active editable
' cell yellow and highlight headers. They share the Activate flag with _PairSpread, so only one of
' the two grids shows as active. OnLeaveCell blocks leaving a cell whose value fails CheckValue,
' and OnCellClick runs right-click validation, records the clicked cell and shows the menu.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Windows.Forms
Imports FarPoint.Win
Imports System.ComponentModel

Imports ComUndoRedo
Imports ComShare.ComAttr

Partial Public Class ComSpread
    Inherits FpSpread

    Private _CheckFlag As Boolean = False       ''2014/02/03
    Private _EnterMove As Boolean = True        'エンター時にセル移動するかしないか

    ''' <summary>
    ''' Read by the constructor and by OnCellClick. The initializer runs before the constructor
    ''' body, so the constructor always sees True and builds a menu; setting it False later only
    ''' turns off OnCellClick's right-click handling.
    ''' </summary>
    Private _SetContextMenu As Boolean = True       '右クリックのコンテキストメニューを出すか否か
    Private _ClipboardPasteFlg As Boolean = True    'コピー貼り付けできるか否か
    Private _ClipboardPasteMethodExec As Boolean = False    'コピー貼り付けメソッドから実行されたかどうか
    Private _ContextMenuCopyOnly As Boolean = False

    Private _LastExecActionH As 最終セルアクション = 最終セルアクション.実行         '横方向の最終セルアクション
    Private _LastExecActionV As 最終セルアクション = 最終セルアクション.実行         '縦方向の最終セルアクション
    Private _FirstExecActionH As 先頭セルアクション = 先頭セルアクション.実行       '横方向の先頭セルアクション
    Private _FirstExecActionV As 先頭セルアクション = 先頭セルアクション.実行       '縦方向の先頭セルアクション
    Private _MoveCellAction As カーソル方向 = カーソル方向.右    'Enter押下時のカーソルの動き             '2016/07/05

    Private _TangenWordWrap As Boolean = False              'WordWrapを単価だけにする
    Private _UseTangenWrap As Boolean = False               'WordWrap-単価表示を利用するか否か
    Private _TangenWrapAlways As Boolean = False

    Private _SubjectWordWrap As Boolean = False             '科目のWordWrap表示を行う
    Private _SubjectWordWrapPairMoveRow As Integer = -1     '対となるSpreadの科目行の移動幅

    Private _NotValidateFlg As Boolean = False
    Private _LockCellLeaveEventFlg As Boolean = False       'CellLeaveイベントをロックされたセルに対しても発生させるか否か
    Private _ExcelPaste As Boolean = False                  'Excelからのコピーかどうか
    Private _ColumnsFromExcel As Integer = 0                'Excelからのコピー元の最終列　　2016/04/14
    Private _CellModified As Boolean = False                '2015/11/16
    Private _ScrollBarControl As Boolean = True

    Private _MainSpread As Integer = -1                     '0-常に先、1-常に後　2014/07/30
    Private _ActivateFlag As Boolean = False                'Activate  2014/12/21

    Private _HilightStaRow As Integer = 0                   'ヘッダのハイライトする開始行
    Private _HilightStaColumn As Integer = 0                'ヘッダのハイライトする開始列
    Private _HilightRows As Integer = 0                     'ヘッダのハイライトする行数
    Private _HilightColumns As Integer = 0                  'ヘッダのハイライトする列数

    ''' <summary>
    ''' These fields back the key-action properties below. Assigning a field directly skips the
    ''' action-map and input-map registration, so set them through the properties; なし means no
    ''' custom action is registered for that key.
    ''' </summary>
    Private _EnterKeyAction As 移動方向 = 移動方向.なし
    Private _UpKeyAction As 移動方向 = 移動方向.なし
    Private _DownKeyAction As 移動方向 = 移動方向.なし
    Private _LeftKeyAction As 移動方向 = 移動方向.なし
    Private _RightKeyAction As 移動方向 = 移動方向.なし
    Private _TabKeyAction As 移動方向 = 移動方向.なし
    Private _ShiftTabKeyAction As 移動方向 = 移動方向.なし

    Private _EditingValidateFlg As Boolean = False     '編集中に入力検証をするか否か

    Private _PasteValidateFlg As Boolean = False       '貼り付けの入力検証を行うか否か   2016/08/18
    Private _RightClickCellMoveNotFlg As Boolean = False  '右クリック時のセル移動を行うか否か 2016/08/27


    ''' <summary>
    ''' Created in the constructor as either a four-item edit menu or a copy-only menu. OnCellClick
    ''' checks it for Nothing before showing it.
    ''' </summary>
    Private WithEvents CustomMenu As ContextMenuStrip = Nothing

    Private blnPasteFromExcel As Boolean = False
    Private _EnterKey As Boolean = False    '2016/08/26
    Private WithEvents ComboBoxCell As FarPoint.Win.FpCombo = New FarPoint.Win.FpCombo
    ''' <summary>
    ''' Row and column of the last right-clicked cell, recorded before CellRightClickBefore is
    ''' raised; -1 until the first right-click.
    ''' </summary>
    Private _RightRow As Integer = -1
    Private _RightCol As Integer = -1
    Private _NextCellFlg As Boolean = False
    Private _OriginalPasteString As String = String.Empty
    Private _OriginalStringSet As Boolean = False
    Private _ClickRow As Integer = -1
    Private _ClickCol As Integer = -1

#Region "プロパティ"
    ''' <summary>
    ''' The DefaultValue attribute lets the designer treat なし as the default and skip serializing
    ''' it.
    ''' </summary>
    <DefaultValue(GetType(移動方向), "なし")> _
    Public Property UpKeyAction As 移動方向
        Get
            Return _UpKeyAction
        End Get
        Set(value As 移動方向)
            _UpKeyAction = value
            Try
                ' The named entry is removed first, so a new assignment replaces the previous
                ' CustomSimpleActionNext instead of leaving a stale one. For なし nothing is put
                ' back into the action map.
                Dim MyActionMap As ActionMap = Me.GetActionMap
                MyActionMap.Remove("CustomSimpleActionNextUp")
                If _UpKeyAction = 移動方向.なし Then
                Else
                    Dim theAction As New CustomSimpleActionNext(Me)
                    theAction.KeyAction = _UpKeyAction
                    theAction.KeyData = Keys.Up
                    MyActionMap.Put("CustomSimpleActionNextUp", theAction)
                    ' The keystroke is bound in the WhenFocused map, which applies while the grid
                    ' itself has focus. It maps to the same name the action was stored under.
                    Dim MyInputMap As InputMap = Me.GetInputMap(InputMapMode.WhenFocused)
                    MyInputMap.Put(New Keystroke(Keys.Up, Keys.None), "CustomSimpleActionNextUp")
                End If
            Catch ex As Exception
                Throw
            End Try
        End Set
    End Property

    <DefaultValue(GetType(移動方向), "なし")> _
    Public Property DownKeyAction As 移動方向
        Get
            Return _DownKeyAction
        End Get
        Set(value As 移動方向)
            ' Same registration pattern as UpKeyAction, using the name CustomSimpleActionNextDown
            ' and Keys.Down.
            _DownKeyAction = value
            Try
                Dim MyActionMap As ActionMap = Me.GetActionMap
                MyActionMap.Remove("CustomSimpleActionNextDown")
                If _DownKeyAction = 移動方向.なし Then
                Else
                    Dim theAction As New CustomSimpleActionNext(Me)
                    theAction.KeyAction = _DownKeyAction
                    theAction.KeyData = Keys.Down
                    MyActionMap.Put("CustomSimpleActionNextDown", theAction)
                    Dim MyInputMap As InputMap = Me.GetInputMap(InputMapMode.WhenFocused)
                    MyInputMap.Put(New Keystroke(Keys.Down, Keys.None), "CustomSimpleActionNextDown")
                End If
            Catch ex As Exception
                Throw
            End Try
        End Set
    End Property

    <DefaultValue(GetType(移動方向), "なし")> _
    Public Property LeftKeyAction As 移動方向
        Get
            Return _LeftKeyAction
        End Get
        Set(value As 移動方向)
            ' Same registration pattern as UpKeyAction, using CustomSimpleActionNextLeft and
            ' Keys.Left.
            _LeftKeyAction = value
            Try
                Dim MyActionMap As ActionMap = Me.GetActionMap
                MyActionMap.Remove("CustomSimpleActionNextLeft")
                If _LeftKeyAction = 移動方向.なし Then
                Else
                    Dim theAction As New CustomSimpleActionNext(Me)
                    theAction.KeyAction = _LeftKeyAction
                    theAction.KeyData = Keys.Left
                    MyActionMap.Put("CustomSimpleActionNextLeft", theAction)
                    Dim MyInputMap As InputMap = Me.GetInputMap(InputMapMode.WhenFocused)
                    MyInputMap.Put(New Keystroke(Keys.Left, Keys.None), "CustomSimpleActionNextLeft")
                End If
            Catch ex As Exception
                Throw
            End Try
        End Set
    End Property

    <DefaultValue(GetType(移動方向), "なし")> _
    Public Property RightKeyAction As 移動方向
        Get
            Return _RightKeyAction
        End Get
        Set(value As 移動方向)
            ' Same registration pattern as UpKeyAction, using CustomSimpleActionNextRight and
            ' Keys.Right.
            _RightKeyAction = value
            Try
                Dim MyActionMap As ActionMap = Me.GetActionMap
                MyActionMap.Remove("CustomSimpleActionNextRight")
                If _RightKeyAction = 移動方向.なし Then
                Else
                    Dim theAction As New CustomSimpleActionNext(Me)
                    theAction.KeyAction = _RightKeyAction
                    theAction.KeyData = Keys.Right
                    MyActionMap.Put("CustomSimpleActionNextRight", theAction)
                    Dim MyInputMap As InputMap = Me.GetInputMap(InputMapMode.WhenFocused)
                    MyInputMap.Put(New Keystroke(Keys.Right, Keys.None), "CustomSimpleActionNextRight")
                End If
            Catch ex As Exception
                Throw
            End Try
        End Set
    End Property

    <DefaultValue(GetType(移動方向), "なし")> _
    Public Property TabKeyAction As 移動方向
        Get
            Return _TabKeyAction
        End Get
        Set(value As 移動方向)
            ' Same pattern, bound to plain Tab with no modifier. Shift+Tab is a separate keystroke
            ' under its own name, so the two settings coexist.
            _TabKeyAction = value
            Try
                Dim MyActionMap As ActionMap = Me.GetActionMap
                MyActionMap.Remove("CustomSimpleActionNextTab")
                If _TabKeyAction = 移動方向.なし Then
                Else
                    Dim theAction As New CustomSimpleActionNext(Me)
                    theAction.KeyAction = _TabKeyAction
                    theAction.KeyData = Keys.Tab
                    MyActionMap.Put("CustomSimpleActionNextTab", theAction)
                    Dim MyInputMap As InputMap = Me.GetInputMap(InputMapMode.WhenFocused)
                    MyInputMap.Put(New Keystroke(Keys.Tab, Keys.None), "CustomSimpleActionNextTab")
                End If
            Catch ex As Exception
                Throw
            End Try
        End Set
    End Property

    <DefaultValue(GetType(移動方向), "なし")> _
    Public Property ShiftTabKeyAction As 移動方向
        Get
            Return _ShiftTabKeyAction
        End Get
        Set(value As 移動方向)
            _ShiftTabKeyAction = value
            Try
                Dim MyActionMap As ActionMap = Me.GetActionMap
                MyActionMap.Remove("CustomSimpleActionNextShiftTab")
                If _ShiftTabKeyAction = 移動方向.なし Then
                Else
                    Dim theAction As New CustomSimpleActionNext(Me)
                    theAction.KeyAction = _ShiftTabKeyAction
                    theAction.KeyData = Keys.Tab
                    ' Both the action's Modifier and the keystroke carry Shift, which keeps this
                    ' binding distinct from the one TabKeyAction registers for Tab alone.
                    theAction.Modifier = Keys.Shift
                    MyActionMap.Put("CustomSimpleActionNextShiftTab", theAction)
                    Dim MyInputMap As InputMap = Me.GetInputMap(InputMapMode.WhenFocused)
                    MyInputMap.Put(New Keystroke(Keys.Tab, Keys.Shift), "CustomSimpleActionNextShiftTab")
                End If
            Catch ex As Exception
                Throw
            End Try
        End Set
    End Property

    <Description("編集中検証フラグ")> _
    <DefaultValue(False)> _
    Public Property EditingValidateFlg() As Boolean
        Get
            Return _EditingValidateFlg
        End Get
        Set(value As Boolean)
            _EditingValidateFlg = value
        End Set
    End Property

    Public Property EditCell() As Cell
        Get
            ' _EditCell is declared outside these fields; the property passes it through with no
            ' other effect.
            Return _EditCell
        End Get
        Set(value As Cell)
            _EditCell = value
        End Set
    End Property

    <Description("貼り付け検証フラグ")> _
    <DefaultValue(False)> _
    Public Property PasteValidateFlg() As Boolean        '2016/08/18
        Get
            Return _PasteValidateFlg
        End Get
        Set(value As Boolean)
            _PasteValidateFlg = value
        End Set
    End Property

    <Description("右クリックセル移動不可フラグ")> _
    <DefaultValue(False)> _
    Public Property RightClickCellMoveNotFlg() As Boolean   '2016/08/27
        Get
            Return _RightClickCellMoveNotFlg
        End Get
        Set(value As Boolean)
            _RightClickCellMoveNotFlg = value
        End Set
    End Property
#End Region

#Region "New"
    Public Sub New()
        MyBase.New()

        Try
            ' EditModePermanent is read as it stands during construction, before any designer-set
            ' value is applied. The choice between the four-item menu and the copy-only menu is
            ' fixed here and is not rebuilt if EditModePermanent changes later.
            If Me._SetContextMenu Then
                If EditModePermanent Then
                    Me.CustomMenu = New ContextMenuStrip
                    Me.CustomMenu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
                    Me.CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
                    Me.CustomMenu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
                    Me.CustomMenu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)
                Else
                    Me.CustomMenu = New ContextMenuStrip
                    Me.CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
                End If
            End If
            ' Draws the focus rectangle as a one-pixel solid line in the given RGB color.
            Me.FocusRenderer = New SolidFocusIndicatorRenderer(Color.FromArgb(255, 128, 128), 1) ' 選択ハイライト表示

            Dim MyInputMap As New FarPoint.Win.Spread.InputMap
            ' The WhenAncestorOfFocused map applies while a child such as the cell editor has
            ' focus. Ctrl+C there copies as a string and skips hidden rows and columns.
            MyInputMap = Me.GetInputMap(InputMapMode.WhenAncestorOfFocused)
            MyInputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.C, Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
            ' The built-in Ctrl+Z entry is removed, then the keystroke is rebound to the custom
            ' undo action name registered in the action map below.
            MyInputMap.Remove(New FarPoint.Win.Spread.Keystroke(Keys.Z, Keys.Control))
            MyInputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.Z, Keys.Control), "CustomUndoAction")
            MyBase.InterfaceRenderer = Nothing              'spreadの凹凸の無効化
            MyBase.HorizontalScrollBar.Renderer = FarPoint.Win.Spread.DefaultScrollBarRenderer.Default
            MyBase.VerticalScrollBar.Renderer = FarPoint.Win.Spread.DefaultScrollBarRenderer.Default

            ' Any existing CustomUndoAction entry is removed before a new one is put, so the name
            ' resolves to this control's own CustomUndoAction instance.
            Dim MyActionMap As ActionMap = Me.GetActionMap
            MyActionMap.Remove("CustomUndoAction")
            Dim UndoAction As New CustomUndoAction(Me)
            MyActionMap.Put("CustomUndoAction", UndoAction)

            ' Ctrl+Z is bound in the WhenFocused map as well, so undo reaches CustomUndoAction
            ' both while editing and while the grid itself has focus.
            Dim MyInputMap2 As InputMap = Me.GetInputMap(InputMapMode.WhenFocused)
            MyInputMap2.Remove(New Keystroke(Keys.Z, Keys.Control))
            MyInputMap2.Put(New Keystroke(Keys.Z, Keys.Control), "CustomUndoAction")
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "フォーカスが来た時の処理(このコントロ－ルにフォ－カスが来たときに発生)"
    ''' <summary>
    ''' Repaints the active cell yellow when the control gains focus, using the same cell-type rules
    ''' as OnEnterCell but without header highlighting.
    ''' </summary>
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        Try
            MyBase.OnEnter(e)
            ' ActiveCell can be Nothing, and locked cells are never painted, which matches OnLeave
            ' resetting only unlocked cells.
            If Not Me.ActiveSheet.ActiveCell Is Nothing Then
                If Me.ActiveSheet.ActiveCell.Locked = False Then    ' 編集可能セルのとき
                    If TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomCheckBoxCellType Then
                        If CType(Me.ActiveSheet.ActiveCell.CellType, CustomCheckBoxCellType).ChangeBackColor Then
                            Me.ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128) 'back color yellow set
                        End If
                    ElseIf TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomTextCellType Then
                        ' The empty Then branch inverts the test: a text cell is painted unless it
                        ' is ReadOnly and HilightAllways is False. For example, ReadOnly=True with
                        ' HilightAllways=True is painted, and ReadOnly=True with
                        ' HilightAllways=False is not.
                        If CType(Me.ActiveSheet.ActiveCell.CellType, CustomTextCellType).ReadOnly = True AndAlso CType(Me.ActiveSheet.ActiveCell.CellType, CustomTextCellType).HilightAllways = False Then : Else
                            Me.ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128) 'back color yellow set
                        End If
                    ElseIf TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomNumberCellType Then
                        If CType(Me.ActiveSheet.ActiveCell.CellType, CustomNumberCellType).ReadOnly = False Then
                            Me.ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128) 'back color yellow set
                        End If
                    Else
                        Me.ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128) 'back color yellow set
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "フォーカスが移った時の処理(その他のコントロ－ルにフォ－カスが来たときに発生)"
    ''' <summary>
    ''' Undoes OnEnter's painting when focus moves to another control, restoring the active unlocked
    ''' cell's color through CustomResetBackColor.
    ''' </summary>
    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        Try
            MyBase.OnLeave(e)
            If Not Me.ActiveSheet.ActiveCell Is Nothing Then
                If Me.ActiveSheet.ActiveCell.Locked = False Then    ' 編集可能セルのとき
                    Me.CustomResetBackColor(Me.ActiveSheet.ActiveCell)     ' back color reset color set from default
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "セルにフォ－カスが来た時の処理"    'セルの背景変更他
    Protected Overrides Sub OnEnterCell(ByVal e As EnterCellEventArgs)
        Try
            ' The paired grid is dehighlighted and marked inactive before this grid sets Activate,
            ' so at most one of the two is active once the cell is entered.
            If Not Me._PairSpread Is Nothing Then
                Me._PairSpread.DehilightHeader()
                Me._PairSpread.Activate = False
            End If

            Me.Activate = True

            MyBase.OnEnterCell(e)
            ' Locked cells are also painted and highlighted when _RightClickCellMoveNotFlg is
            ' True. OnLeaveCell resets a locked cell's color only under that same flag, so the two
            ' stay in step.
            If Me.ActiveSheet.ActiveCell.Locked = False OrElse (Me.ActiveSheet.ActiveCell.Locked AndAlso _RightClickCellMoveNotFlg) Then    ' 編集可能セルのとき
                If TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomCheckBoxCellType Then
                    If CType(Me.ActiveSheet.ActiveCell.CellType, CustomCheckBoxCellType).ChangeBackColor Then
                        Me.ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128) 'back color yellow set
                    End If
                ElseIf TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomTextCellType Then
                    If CType(Me.ActiveSheet.ActiveCell.CellType, CustomTextCellType).ReadOnly = True AndAlso CType(Me.ActiveSheet.ActiveCell.CellType, CustomTextCellType).HilightAllways = False Then : Else
                        Me.ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128) 'back color yellow set
                    End If
                ElseIf TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomNumberCellType Then
                    If CType(Me.ActiveSheet.ActiveCell.CellType, CustomNumberCellType).ReadOnly = False Then
                        Me.ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128) 'back color yellow set
                    End If
                Else
                    Me.ActiveSheet.ActiveCell.BackColor = Color.FromArgb(255, 255, 128) 'back color yellow set
                End If

                ' The same cell-type rules that chose the yellow paint decide whether
                ' HilightHeader runs. It receives the event's row and column rather than the
                ' active indexes.
                If TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomCheckBoxCellType Then
                    If CType(Me.ActiveSheet.ActiveCell.CellType, CustomCheckBoxCellType).ChangeBackColor Then
                        Me.HilightHeader(e.Row, e.Column) : End If
                ElseIf TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomTextCellType Then
                    If CType(Me.ActiveSheet.ActiveCell.CellType, CustomTextCellType).ReadOnly = True AndAlso CType(Me.ActiveSheet.ActiveCell.CellType, CustomTextCellType).HilightAllways = False Then : Else
                        Me.HilightHeader(e.Row, e.Column) : End If
                ElseIf TypeOf Me.ActiveSheet.ActiveCell.CellType Is CustomNumberCellType Then
                    If CType(Me.ActiveSheet.ActiveCell.CellType, CustomNumberCellType).ReadOnly = False Then : Me.HilightHeader(e.Row, e.Column) : End If
                Else
                    Me.HilightHeader(e.Row, e.Column)
                End If
            End If

            ' ActiveCellChanged is raised on every cell entry, including locked cells that got no
            ' paint or highlight.
            Dim eve As New CustomCellEventArgs(e.Row, e.Column)
            Me.OnActiveCellChanged(eve) 'カーソルの移動時に発生するイベントを発生させる

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "他のセルにフォーカスなる時の処理（Exit→Enter） "
    ''' <summary>
    ''' Runs before OnEnterCell for the destination cell, so ActiveCell here is still the cell being
    ''' left.
    ''' </summary>
    Protected Overrides Sub OnLeaveCell(e As LeaveCellEventArgs)
        Try
            '    Exit時 leaveCell →  Enter時 enterCellの順に流れる
            '        ロックされているセルから移動した場合
            If Me.ActiveSheet.Cells(e.Row, e.Column).Locked Then
                ' A locked cell was only painted when _RightClickCellMoveNotFlg was set, so only
                ' then does its color need resetting. Locked cells skip CheckValue entirely, and
                ' the base LeaveCell event fires for them only when _LockCellLeaveEventFlg is
                ' True.
                If Me._RightClickCellMoveNotFlg Then
                    Me.CustomResetBackColor(Me.ActiveSheet.ActiveCell)
                End If
                Me.DehilightHeader()
                If Me._LockCellLeaveEventFlg Then : MyBase.OnLeaveCell(e) : End If
                Exit Sub
            End If

            'セルの値の入力チェック  2014/01/26
            If Me.CheckValue = False Then
                ' When validation fails while the paired grid is active, this grid takes
                ' activation back: the pair is dehighlighted and its cell color reset, this grid's
                ' header is highlighted, and the editing control gets focus so input continues in
                ' the failing cell.
                If Not (Me._PairSpread Is Nothing) Then
                    If Me._PairSpread.Activate Then   '追加 2014/05/27
                        Me._PairSpread.DehilightHeader()
                        Me._PairSpread.Activate = False
                        Me._PairSpread.CustomResetBackColor(Me._PairSpread.ActiveSheet.ActiveCell)
                        Me.Activate = True
                        Me.HilightHeader(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex)
                        Me.EditingControl.Focus()
                    End If
                End If


                Me.Focus()              '2014/01/26
                ' Cancelling the leave keeps the cursor on the invalid cell. Returning here skips
                ' the base event, so LeaveCell subscribers are not notified of a rejected move.
                e.Cancel = True
                Exit Sub
            End If

            MyBase.OnLeaveCell(e)

            ' A subscriber to the base event may cancel the move. The cell then stays active, so
            ' its color and header highlight are left in place.
            If e.Cancel Then : Exit Sub : End If

            If Me.ActiveSheet.ActiveCell.Locked = False Then    ' 編集可能セルのとき
                Me.CustomResetBackColor(Me.ActiveSheet.ActiveCell)
                Me.DehilightHeader()
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "デフォルトの動作"       'セルが押された時に発生するイベントが発生する
    ''OnCellClickは状況に応じて変える！
    Protected Overrides Sub OnCellClick(ByVal e As CellClickEventArgs)
        ' A left click on the cell that is already active does not make the base fire EnterCell
        ' again. When this grid is not Activate (for example, after the paired grid took
        ' activation), OnEnterCell is called directly to repaint and reactivate it. Such clicks
        ' never reach the base OnCellClick.
        If e.Button = Windows.Forms.MouseButtons.Left Then ' 2015/07/06
            If Me.ActiveSheet.ActiveRowIndex = e.Row AndAlso ActiveSheet.ActiveColumnIndex = e.Column Then
                If Me.Activate = False Then
                    Dim eve As New EnterCellEventArgs(e.View, e.Row, e.Column)
                    Me.OnEnterCell(eve)
                End If
                Exit Sub
            End If
        End If


        If Me._SetContextMenu Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Combo box cells get only the base click handling on right-click: no validation,
                ' no recorded position and no custom menu.
                If TypeOf Me.ActiveSheet.Cells(e.Row, e.Column).CellType Is ComboBoxCellType Then
                    MyBase.OnCellClick(e)
                    Exit Sub
                End If
                ' A True result from DoValidatingEvent cancels the click before the menu is shown,
                ' both for this grid and, below, for the paired grid when it is in edit mode.
                If Me.EditMode Then
                    If Me.DoValidatingEvent Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

                If Not Me._PairSpread Is Nothing Then
                    If Me._PairSpread.EditMode Then
                        If Me._PairSpread.DoValidatingEvent Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                End If


                Me._RightRow = e.Row
                Me._RightCol = e.Column

                ' The event arguments carry the active cell from before any move. The clicked cell
                ' is available only through _RightRow and _RightCol.
                Dim eve As New CellRightClickBeforeEventArgs(Me.ActiveSheet.ActiveRowIndex, Me.ActiveSheet.ActiveColumnIndex)
                Me.OnCellRightClickBefore(Me, eve)

                If Not Me.ActiveSheet.Cells(e.Row, e.Column).Locked Then
                    ' The empty Then branch means the active cell stays put only when
                    ' EditModePermanent is False and _RightClickCellMoveNotFlg is True. For
                    ' example, with False and True the copy-only menu opens over the old active
                    ' cell; any other combination moves to the clicked cell first.
                    If Me.EditModePermanent = False AndAlso Me._RightClickCellMoveNotFlg Then
                    Else
                        CustomSetActiveCell(e.Row, e.Column, True)       '右クリック時に、クリックされたセルに移動　2014/02/06
                    End If

                    If Not Me.CustomMenu Is Nothing Then
                        Me.CustomMenu.Show(Me, e.X, e.Y)         'コンテキストメニュー表示
                    End If
                Else
                    ' On a locked cell the menu appears only without permanent edit mode, where it
                    ' is the copy-only menu, so the cut, paste and clear items are never offered
                    ' for locked cells.
                    If Me.EditModePermanent = False Then
                        If Not Me.CustomMenu Is Nothing Then
                            Me.CustomMenu.Show(Me, e.X, e.Y)
                        End If
                    End If
                End If
            End If
        End If
        ' Reached by every click that did not exit early, including right-clicks after the menu is
        ' shown, so base click handling and its event still run.
        MyBase.OnCellClick(e)
    End Sub
#End Region

#Region "矢印キーでの移動"

    ''' <summary>
    ''' The base version returns True unconditionally; a derived grid overrides it to return a
    ''' different result.
    ''' </summary>
    Protected Overridable Function ControlArrowKey() As Boolean       'spreadにて上下左右キーで移動する必要がある場合にTrueオーバーライドする　 2014/03/04
        Return True
    End Function

#End Region

End Class
