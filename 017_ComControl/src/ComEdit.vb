' A text box that always runs as a Windows multiline edit control but can behave as single-line.
' It adds a focus highlight, a context menu that is rebuilt on demand, limits on length counted in
' bytes, focus moves on Enter, Tab and the arrow keys, and reports to a form-level undo/redo
' manager. OnEnter and OnLeave take a snapshot of the text in _KeepValue. OnTextChanged compares
' each focused change against that snapshot, reports the old and new text to the undo manager, and
' then refreshes the snapshot. The manager is read by reflection from a property named
' UndoRedoManager on the parent form, and any failure in that lookup is swallowed, so the box
' still works without a manager. Vertical text alignment is done with EM_SETRECT, using a
' formatting rectangle that is recomputed whenever the font, the size or TextVAlign changes.
Imports System.ComponentModel

Public Class ComEdit
    Inherits TextBox
    Implements ISupportInitialize

    Dim _EnterFlag As Boolean
    ''' <summary>
    ''' Holds the formatting rectangle between SetCaretRect calls; it is passed by reference to
    ''' SendMessage.
    ''' </summary>
    Private m_VRect As VRect

    ''' <summary>
    ''' The field order and the 32-bit fields match the Win32 RECT layout (left, top, right,
    ''' bottom), so a reference to this structure can serve as the lParam of EM_SETRECT.
    ''' </summary>
    Private Structure VRect
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure

    ''' <summary>
    ''' Auto selects the ANSI or Unicode entry point, and ByRef marshals a pointer to the VRect as
    ''' lParam.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As VRect) As Integer
    ''' <summary>
    ''' Multiline edit controls are the only ones that process EM_SETRECT, which is why the
    ''' constructor forces base Multiline on even when the box acts as single-line.
    ''' </summary>
    Private Const EM_SETRECT As Integer = &HB3

    ''' <summary>
    ''' Raised only by ContextMenuExcel, with the clipboard text already split into rows.
    ''' </summary>
    Public Event PasteFromExcel(ByVal sender As Object, ByVal e As PasteFromExcelEventArgs)
    ''' <summary>
    ''' Raised by ContextMenuLastWeek with an empty string, so the handler must supply the content
    ''' itself.
    ''' </summary>
    Public Event PasteFromLastWeek(ByVal sender As Object, ByVal e As PasteFromLastWeekEventArgs)

    ''' <summary>
    ''' Both init methods are empty; implementing the interface lets designer code bracket property
    ''' setting with BeginInit and EndInit on this control.
    ''' </summary>
    Private Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Private Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    Public Property GridLine As GrapeCity.Win.Input.Interop.Line
    Public Property TextMargins As GrapeCity.Win.Input.Interop.Margins
    Public Property ShowContextMenu As Boolean
    Public Property WrapMode As GrapeCity.Win.Input.Interop.WrapMode
    Public Property Ellipsis As GrapeCity.Win.Input.Interop.EllipsisMode
    <DefaultValue(GetType(Nullable(Of Color)), "Nothing")>
    Public Property SingleBorderColor As Nullable(Of Color) = Nothing
    <DefaultValue(GetType(Nullable(Of Color)), "Nothing")>
    Public Property DisabledBackColor As Nullable(Of Color) = Nothing
    <DefaultValue(GetType(Nullable(Of Color)), "Nothing")>
    Public Property DisabledForeColor As Nullable(Of Color) = Nothing
    ''' <summary>
    ''' OnKeyDown reads this through its backing field: Left or Both lets the Left arrow at caret 0
    ''' move focus back, and Right or Both lets the Right arrow at the end of the text move focus
    ''' forward.
    ''' </summary>
    <DefaultValue(GetType(GrapeCity.Win.Input.Interop.ExitOnLeftRightKey), "None")>
    Public Property ExitOnLeftRightKey As GrapeCity.Win.Input.Interop.ExitOnLeftRightKey = GrapeCity.Win.Input.Interop.ExitOnLeftRightKey.None

    ''' <summary>
    ''' The logical multiline flag. Base Multiline stays True at all times, so this flag, not the
    ''' base property, decides Enter handling, scroll bar display and vertical centering.
    ''' </summary>
    Private _CMultiLine As Boolean = False
    <DefaultValue(False)>
    Public Property Multiline As Boolean
        Get
            Return _CMultiLine
        End Get
        Set(value As Boolean)
            _CMultiLine = value
            ' Turning Multiline on also turns wrapping on. Set WordWrapEx after Multiline if a
            ' different wrap setting is wanted, because the Multiline setter overwrites it.
            MyBase.WordWrap = value
        End Set
    End Property
    <DefaultValue(False)>
    Public Property WordWrapEx As Boolean
        Get
            Return MyBase.WordWrap
        End Get
        Set(value As Boolean)
            MyBase.WordWrap = value
        End Set
    End Property
    <DefaultValue(False)>
    Public Property HighlightText As Boolean = False
    <DefaultValue(GetType(GrapeCity.Win.Input.Interop.ScrollBarMode), "Fixed")>
    Public Property ScrollBarMode As GrapeCity.Win.Input.Interop.ScrollBarMode = GrapeCity.Win.Input.Interop.ScrollBarMode.Fixed

    Private _TextHAlign As GrapeCity.Win.Input.Interop.AlignHorizontal = GrapeCity.Win.Input.Interop.AlignHorizontal.NotSet
    <DefaultValue(GetType(GrapeCity.Win.Input.Interop.AlignHorizontal), "NotSet")>
    Public Property TextHAlign As GrapeCity.Win.Input.Interop.AlignHorizontal
        Get
            Return _TextHAlign
        End Get
        Set(value As GrapeCity.Win.Input.Interop.AlignHorizontal)
            _TextHAlign = value
            ' Near and NotSet map to Left, Far maps to Right and Center maps to Center; any other
            ' value falls through to Right.
            Select Case value
                Case GrapeCity.Win.Input.Interop.AlignHorizontal.Near, GrapeCity.Win.Input.Interop.AlignHorizontal.NotSet
                    MyBase.TextAlign = HorizontalAlignment.Left
                Case GrapeCity.Win.Input.Interop.AlignHorizontal.Far
                    MyBase.TextAlign = HorizontalAlignment.Right
                Case GrapeCity.Win.Input.Interop.AlignHorizontal.Center
                    MyBase.TextAlign = HorizontalAlignment.Center
                Case Else
                    MyBase.TextAlign = HorizontalAlignment.Right
            End Select
        End Set
    End Property

    Private _TextVAlign As GrapeCity.Win.Input.Interop.AlignVertical = GrapeCity.Win.Input.Interop.AlignVertical.NotSet
    <DefaultValue(GetType(GrapeCity.Win.Input.Interop.AlignVertical), "NotSet")>
    Public Property TextVAlign As GrapeCity.Win.Input.Interop.AlignVertical
        Get
            Return _TextVAlign
        End Get
        Set(value As GrapeCity.Win.Input.Interop.AlignVertical)
            _TextVAlign = value
            ' Reapplies the formatting rectangle at once, so the new vertical alignment shows
            ' without waiting for a resize.
            SetCaretRect()
        End Set
    End Property
    <DefaultValue(False)>
    Public Property LengthAsByte As Boolean = False
    ''' <summary>
    ''' The background used while the box has focus. OnBackColorChanged ignores changes to exactly
    ''' this color, so mclrOriginal keeps the resting color.
    ''' </summary>
    Public Property ActiveBackColor As Color = Color.FromArgb(255, 255, 128)

    ''' <summary>
    ''' When True and the box is logically multiline, the scroll bars appear only while the box has
    ''' focus.
    ''' </summary>
    Private _ScrollBarControl As Boolean = True
    ''' <summary>
    ''' When True, OnEnter copies the text into Tag, so callers can compare Tag with Text afterwards
    ''' to detect an edit.
    ''' </summary>
    Private _TagSave As Boolean = False
    ''' <summary>
    ''' When True, both the focus highlight in OnEnter and the color restore in OnLeave are skipped.
    ''' </summary>
    Private _NoChangeBackColor As Boolean = False

    <DefaultValue(False)>
    Public Property EnableFromExcel As Boolean
        Get
            Return mblnEnableFormExcel
        End Get
        Set(value As Boolean)
            ' The whole menu is rebuilt from both flags, so an item enabled earlier through
            ' EnableFromLastWeek survives. The rebuilt menu always contains the editing items even
            ' if ReadOnly is on, so setting ReadOnly after this property decides the final menu.
            mblnEnableFormExcel = value
            If CustomMenu IsNot Nothing Then
                CustomMenu.Dispose()
            End If

            CustomMenu = New ContextMenuStrip()

            CustomMenu.Items.Add("切り取り", Nothing, New EventHandler(AddressOf ContextMenuCut))
            CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))
            CustomMenu.Items.Add("貼り付け", Nothing, New EventHandler(AddressOf ContextMenuPaste))
            CustomMenu.Items.Add("クリア", Nothing, New EventHandler(AddressOf ContextMenuClear))
            If mblnEnableFormExcel Then
                CustomMenu.Items.Add("Excelから貼り付け", Nothing, New EventHandler(AddressOf ContextMenuExcel))
            End If
            If mblnEnableFormLastWeek Then
                CustomMenu.Items.Add("前週の貼り付け", Nothing, New EventHandler(AddressOf ContextMenuLastWeek))
            End If

            Me.ContextMenuStrip = CustomMenu
        End Set
    End Property
    <DefaultValue(False)>
    Public Property EnableFromLastWeek As Boolean
        Get
            Return mblnEnableFormLastWeek
        End Get
        Set(value As Boolean)
            ' Rebuilds the menu exactly as the EnableFromExcel setter does, with the same ordering
            ' rule with respect to ReadOnly.
            mblnEnableFormLastWeek = value
            If CustomMenu IsNot Nothing Then
                CustomMenu.Dispose()
            End If

            CustomMenu = New ContextMenuStrip()

            CustomMenu.Items.Add("切り取り", Nothing, New EventHandler(AddressOf ContextMenuCut))
            CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))
            CustomMenu.Items.Add("貼り付け", Nothing, New EventHandler(AddressOf ContextMenuPaste))
            CustomMenu.Items.Add("クリア", Nothing, New EventHandler(AddressOf ContextMenuClear))
            If mblnEnableFormExcel Then
                CustomMenu.Items.Add("Excelから貼り付け", Nothing, New EventHandler(AddressOf ContextMenuExcel))
            End If
            If mblnEnableFormLastWeek Then
                CustomMenu.Items.Add("前週の貼り付け", Nothing, New EventHandler(AddressOf ContextMenuLastWeek))
            End If

            Me.ContextMenuStrip = CustomMenu
        End Set
    End Property
    <ComponentModel.Description("スクロールバー表示制御")> _
    Public Property ScrollBarControl As Boolean
        Get
            Return _ScrollBarControl
        End Get
        Set(value As Boolean)
            _ScrollBarControl = value
        End Set
    End Property
    <ComponentModel.Description("Tag保存")> _
    Public Property TagSave As Boolean
        Get
            Return _TagSave
        End Get
        Set(value As Boolean)
            _TagSave = value
        End Set
    End Property
    <ComponentModel.Description("背景色変更なしフラグ")> _
    Public Property NoChangeBackColor As Boolean
        Get
            Return _NoChangeBackColor
        End Get
        Set(value As Boolean)
            _NoChangeBackColor = value
        End Set
    End Property
    ''' <summary>
    ''' Shadows rather than overrides, so this menu switch runs only when the property is set
    ''' through a ComEdit-typed reference; setting it through a TextBox reference changes only the
    ''' base flag.
    ''' </summary>
    Public Shadows Property [ReadOnly] As Boolean
        Get
            Return MyBase.ReadOnly
        End Get
        Set(value As Boolean)
            ' A read-only box gets a menu with Copy only. Setting False rebuilds the editing menu,
            ' with the Excel item only when EnableFromExcel is on and the last-week item only when
            ' EnableFromLastWeek is on.
            If value Then
                If CustomMenu IsNot Nothing Then
                    CustomMenu.Dispose()
                End If

                CustomMenu = New ContextMenuStrip()
                CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))

                Me.ContextMenuStrip = CustomMenu
            Else
                If CustomMenu IsNot Nothing Then
                    CustomMenu.Dispose()
                End If

                CustomMenu = New ContextMenuStrip()

                CustomMenu.Items.Add("切り取り", Nothing, New EventHandler(AddressOf ContextMenuCut))
                CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))
                CustomMenu.Items.Add("貼り付け", Nothing, New EventHandler(AddressOf ContextMenuPaste))
                CustomMenu.Items.Add("クリア", Nothing, New EventHandler(AddressOf ContextMenuClear))
                If mblnEnableFormExcel Then
                    CustomMenu.Items.Add("Excelから貼り付け", Nothing, New EventHandler(AddressOf ContextMenuExcel))
                End If
                If mblnEnableFormLastWeek Then
                    CustomMenu.Items.Add("前週の貼り付け", Nothing, New EventHandler(AddressOf ContextMenuLastWeek))
                End If

                Me.ContextMenuStrip = CustomMenu
            End If

            ' The base flag is set after the menu is swapped, so OnEnter's ReadOnly check sees the
            ' new state from then on.
            MyBase.ReadOnly = value
        End Set
    End Property
    ''' <summary>
    ''' Controls how a key moves focus: なし leaves the key to the text box, 次のコントロール sends Tab,
    ''' 前のコントロール sends Shift+Tab, and 指定コントロール focuses NextControl. Only these four values are
    ''' distinct.
    ''' </summary>
    Public Enum 遷移タイプ
        なし
        次のコントロール
        指定コントロール
        前のコントロール
        ' Names the designer files use for the same kinds.
        通常 = なし
        数値 = 次のコントロール
        整数 = 次のコントロール
        ''' <summary>
        ''' Because the aliases share values, OnKeyDown cannot tell Enter, Focus or Tabオーダー apart
        ''' from 次のコントロール.
        ''' </summary>
        Enter = 次のコントロール
        Focus = 次のコントロール
        Tabオーダー = 次のコントロール
    End Enum
    <DefaultValue(GetType(遷移タイプ), "なし")>
    Public Property MoveType As 遷移タイプ = 遷移タイプ.なし
    <DefaultValue(GetType(遷移タイプ), "なし")>
    Public Property MoveTypeUp As 遷移タイプ = 遷移タイプ.なし
    <DefaultValue(GetType(遷移タイプ), "なし")>
    Public Property MoveTypeDown As 遷移タイプ = 遷移タイプ.なし
    <DefaultValue(GetType(Control), "Nothing")>
    Public Property NextControl As Control = Nothing

    ''' <summary>
    ''' The scroll bars to show while the box has focus. Setting this property does not touch the
    ''' base scroll bars; OnEnter applies the value and OnLeave clears it.
    ''' </summary>
    Private _CScrollBars As System.Windows.Forms.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    <DefaultValue(GetType(System.Windows.Forms.ScrollBars), "Vertical")>
    Public Shadows Property ScrollBars As System.Windows.Forms.ScrollBars
        Get
            Return _CScrollBars
        End Get
        Set(value As System.Windows.Forms.ScrollBars)
            _CScrollBars = value
        End Set
    End Property

    ''' <summary>
    ''' The menu this control owns. Each rebuild disposes the previous menu before creating a new
    ''' one.
    ''' </summary>
    Private CustomMenu As ContextMenuStrip = Nothing

    Private mblnEnableFormExcel As Boolean = False
    Private mblnEnableFormLastWeek As Boolean = False

    ''' <summary>
    ''' Field initializers run before this body, so both paste flags are False here and the default
    ''' menu gets only the four editing items.
    ''' </summary>
    Public Sub New()

        CustomMenu = New ContextMenuStrip()

        CustomMenu.Items.Add("切り取り", Nothing, New EventHandler(AddressOf ContextMenuCut))
        CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))
        CustomMenu.Items.Add("貼り付け", Nothing, New EventHandler(AddressOf ContextMenuPaste))
        CustomMenu.Items.Add("クリア", Nothing, New EventHandler(AddressOf ContextMenuClear))

        Me.ContextMenuStrip = CustomMenu

        MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        MyBase.AutoSize = False

        ' Base Multiline on lets EM_SETRECT work, ScrollBars None hides bars until OnEnter, and
        ' WordWrap off keeps a single line unless Multiline is set.
        MyBase.Multiline = True
        MyBase.ScrollBars = System.Windows.Forms.ScrollBars.None
        MyBase.WordWrap = False

        ' Captures a resting color up front, so OnLeave has something to restore even if BackColor
        ' is never set.
        mclrOriginal = Me.BackColor

    End Sub

    Private Sub ContextMenuCut(ByVal sender As Object, ByVal e As EventArgs)
        ' Cut, copy and paste are sent as keystrokes to the focused control. OnMouseDown therefore
        ' focuses the box on a right click, so these keystrokes land here.
        SendKeys.SendWait("^x")
    End Sub

    Private Sub ContextMenuCopy(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.SendWait("^c")
    End Sub

    ''' <summary>
    ''' The last committed text: the "before" value OnTextChanged reports to the undo manager.
    ''' </summary>
    Dim _KeepValue As String = String.Empty

    ''' <summary>
    ''' The resting background that OnLeave restores. It is updated by OnBackColorChanged for every
    ''' color except ActiveBackColor.
    ''' </summary>
    Dim mclrOriginal As Color = Color.Empty

    ''' <summary>
    ''' Paste sets _CompoLength to the clipboard text length and zeroes _ChangedCount; OnTextChanged
    ''' increments the count and resets both after each report to the undo manager.
    ''' </summary>
    Dim _CompoLength As Integer = -1
    Dim _ChangedCount As Integer = 0

    Private Sub ContextMenuPaste(ByVal sender As Object, ByVal e As EventArgs)
        ' Clipboard.GetText returns an empty string when there is no text, so _CompoLength becomes
        ' 0 in that case.
        Dim sText As String = Clipboard.GetText()
        _CompoLength = sText.Length()
        _ChangedCount = 0
        SendKeys.SendWait("^v")
    End Sub

    Private Sub ContextMenuClear(ByVal sender As Object, ByVal e As EventArgs)
        ' Goes through Me.Text, so OnTextChanged runs; the clear is recorded for undo only if the
        ' box has focus.
        Me.Text = String.Empty
    End Sub

    Private Sub ContextMenuExcel(ByVal sender As Object, ByVal e As EventArgs)
        If Clipboard.ContainsText Then
            ' Only the trailing line breaks are trimmed, so no empty trailing row is passed on and
            ' the empty cells at the end of the last row keep their tabs.
            Dim sText As String = Clipboard.GetText().TrimEnd(ControlChars.Cr, ControlChars.Lf)
            sText = ComShare.clsUtil.PasteTextHenkan(sText)
            ' Splits on CRLF into rows, with cells still tab-separated inside each row. For
            ' example, if the converted text is "a<Tab>b<CR><LF>c<Tab>d", parts is {"a<Tab>b",
            ' "c<Tab>d"}.
            Dim parts() As String = sText.Split(New String() {vbCrLf}, StringSplitOptions.None)
            If parts.Length = 0 Then
                Return
            End If
            '↓↓パートの２番目以降データがおかしくなったので
            For i = 0 To parts.Length - 1
                ' A bare LF left inside a row, after the split on CRLF, becomes CRLF so that a
                ' Windows text box shows it as a line break.
                parts(i) = parts(i).Replace(vbLf, vbCrLf)
            Next
            '↑ここまで
            Dim e2 As New PasteFromExcelEventArgs(parts)
            ' Handlers get the row array and must split the cells on tabs themselves; the text in
            ' this box is not changed here.
            RaiseEvent PasteFromExcel(Me, e2)
        End If
    End Sub

    Private Sub ContextMenuLastWeek(ByVal sender As Object, ByVal e As EventArgs)
        Dim e2 As New PasteFromLastWeekEventArgs("")
        RaiseEvent PasteFromLastWeek(Me, e2)
    End Sub

#Region "UndoRedo制御"
    ''' <summary>
    ''' A programmatic set that records one undo step for the change from the current text to
    ''' prmText before assigning it, with the lengths of both texts as extra arguments.
    ''' </summary>
    Public Sub SetValue(ByVal prmText As String)
        Try
            Dim fm As Form = Me.FindForm
            ' Reads the form's UndoRedoManager property by reflection. A missing form or property
            ' throws, and the empty Catch lets the text be set anyway.
            Dim un As ComUndoRedo.UndoRedoManager = fm.GetType().InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, fm, Nothing)

            If Not un Is Nothing Then
                un.SetAfterSyoken(Me, Me.Text, prmText, Me.Text.Length, prmText.Length, -1, -1)
            End If
        Catch ex As Exception

        End Try

        ' The snapshot is set before the assignment, so if the box has focus, the OnTextChanged
        ' call raised by the next line sees before and after as the same text.
        _KeepValue = prmText
        MyBase.Text = prmText
    End Sub
    ''' <summary>UndoRedoManagerのコールによって参照されるシグネチャよ</summary>
    ''' <param name="prmRow">ARow　何行目か</param>
    ''' <param name="prmCol">行方向のアクティブコントロール、通常は列インデックス</param>
    Public Sub UndoEx(ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal prmValue As Object, ByVal prmSelStart As Integer)
        ' Restores a value handed back by the undo manager. A negative prmSelStart puts the caret
        ' at the end (for example "abc" with -1 gives caret 3); otherwise the caret goes to the
        ' given index.
        Me.Text = prmValue.ToString
        If prmSelStart < 0 Then SelectionStart = Text.Length Else SelectionStart = prmSelStart
        Me.SelectionLength = 0
        Me.Focus()
    End Sub
#End Region

    ''' <summary>UndoRed管理対象コントロールのクリア</summary>
    Public Sub ClearUndoRedo()
        ' Asks the manager to drop the entries it holds for this control, using the same
        ' reflection lookup; any failure is ignored.
        Try
            Dim fm As Form = Me.FindForm
            Dim un As ComUndoRedo.UndoRedoManager = fm.GetType().InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, fm, Nothing)

            If Not un Is Nothing Then
                Call un.ControlClear(Me)
            End If
        Catch ex As Exception

        End Try
    End Sub

    '@@@20130821Add　↓
    Protected Overrides Sub OnForeColorChanged(ByVal e As System.EventArgs)
        MyBase.OnForeColorChanged(e)
        Me._ForeColor = Me.ForeColor
    End Sub
    '@@@20130821Add　↑

    Dim _ForeColor As System.Drawing.Color
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' TextBoxのSelectedText選択部分の背景色がBackColorになってしまう対策
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' Any background change except one to ActiveBackColor becomes the new resting color. For
    ''' example, OnEnter's highlight is ignored, but a handler setting red while the box has focus
    ''' makes OnLeave restore red.
    ''' </summary>
    Protected Overrides Sub OnBackColorChanged(e As EventArgs)
        MyBase.OnBackColorChanged(e)

        If Not Me.BackColor.Equals(Me.ActiveBackColor) Then
            mclrOriginal = Me.BackColor
        End If
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        MyBase.OnEnabledChanged(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Focusing first makes OnEnter take its snapshot and lets the keystroke-based menu
        ' commands reach this box.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.Focus()
        End If

        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        MyBase.OnEnter(e)

        ' A fresh snapshot on entry, so the first edit is compared with the text as it was when
        ' focus arrived.
        _KeepValue = Me.Text

        ' ReadOnly boxes keep their resting color even when highlighting is enabled.
        If _NoChangeBackColor = False AndAlso Me.ReadOnly = False Then
            Me.BackColor = Me.ActiveBackColor
        End If

        ' Scroll bars are shown only while focused, and only for logical multiline boxes when
        ' ScrollBarControl is on.
        If _CMultiLine AndAlso _ScrollBarControl Then
            MyBase.ScrollBars = _CScrollBars
        End If

        If _TagSave Then
            Me.Tag = Me.Text
        End If
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        If _NoChangeBackColor = False Then
            ' A disabled box gets the system Control color. That color is not ActiveBackColor, so
            ' OnBackColorChanged would store it as the resting color; clrKeep puts the real
            ' resting color back.
            If Me.Enabled Then
                Me.BackColor = mclrOriginal
            Else
                Dim clrKeep As Color = mclrOriginal
                Me.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                mclrOriginal = clrKeep
            End If
        End If

        If _CMultiLine AndAlso _ScrollBarControl Then
            MyBase.ScrollBars = Windows.Forms.ScrollBars.None
        End If

        ' The snapshot is refreshed and then the manager is told focus left with the final text.
        ' The base OnLeave runs last, so Leave handlers see the restored color and scroll bars.
        _KeepValue = Me.Text

        Try
            Dim fm As Form = Me.FindForm
            Dim un As ComUndoRedo.UndoRedoManager = fm.GetType().InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, fm, Nothing)

            If Not un Is Nothing Then
                Call un.Leave(Me, Me.Text, -1, -1)
            End If
        Catch ex As Exception

        End Try

        MyBase.OnLeave(e)

    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        ' Changes made while the box does not have focus, such as programmatic sets, pass straight
        ' through without byte trimming or undo recording.
        If Me.Focused = False Then
            MyBase.OnTextChanged(e)
        Else
            If Me.LengthAsByte Then
                ' With the caret at 0, the leftmost MaxLength bytes are kept by
                ' ComShare.clsUtil.LeftB.
                If Me.SelectionStart = 0 Then
                    Me.Text = ComShare.clsUtil.LeftB(Me.Text, Me.MaxLength)
                Else
                    ' Otherwise characters just before the caret, which is where the new input
                    ' went, are removed one at a time until the text fits or the caret reaches 0.
                    ' Assigning Me.Text then re-enters this method before this call finishes.
                    Dim sTemp As String = Me.Text
                    Dim iPos As Integer = Me.SelectionStart
                    While ComShare.clsUtil.LenB(sTemp) > Me.MaxLength AndAlso iPos > 0
                        sTemp = sTemp.Remove(iPos - 1, 1)
                        iPos -= 1
                    End While

                    Me.Text = sTemp
                    Me.SelectionStart = iPos
                End If
            End If
            _ChangedCount += 1
            Try

                If Me.Focused Then
                    Dim fm As Form = Me.FindForm
                    Dim un As ComUndoRedo.UndoRedoManager = fm.GetType().InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, fm, Nothing)

                    If Not un Is Nothing Then
                        Dim iSelStartGyou As Integer = 0
                        Dim iSelStartRetu As Integer = 0
                        ' Derives the caret position from before the change from the length
                        ' difference. For example, 2 characters inserted with the caret now at 5
                        ' gives 3, and 2 characters deleted with the caret now at 3 gives 5.
                        ' iSelStartRetu is the caret position after the change.
                        If _KeepValue.Length < Me.Text.Length Then
                            iSelStartGyou = Me.SelectionStart - (Me.Text.Length - _KeepValue.Length)
                            iSelStartRetu = SelectionStart
                        Else
                            iSelStartGyou = Me.SelectionStart + (_KeepValue.Length - Me.Text.Length)
                            iSelStartRetu = SelectionStart
                        End If
                        un.SetAfterSyoken(Me, _KeepValue, Me.Text, iSelStartGyou, iSelStartRetu, -1, -1)
                    End If

                    ' The snapshot advances only after a report, so the next change is compared
                    ' with this text.
                    _KeepValue = Me.Text
                    _CompoLength = -1
                    _ChangedCount = 0

                End If

            Catch ex As Exception

            End Try

            MyBase.OnTextChanged(e)
        End If
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' In logical single-line mode, a carriage return is swallowed so that the base multiline
        ' control never gets a line break typed in.
        If Not Me._CMultiLine AndAlso e.KeyChar = vbCr Then
            e.Handled = True
            Return
        End If
        ' ComEdit(TextBox)でCtrl-C/Ctrl-Vが機能しない対策
        '※ExcelCreatorとは競合しないことを確認
        '　(ExcelCreator使用時はComEditを使っていないので競合しない）
        If (System.Windows.Forms.Control.ModifierKeys And System.Windows.Forms.Keys.Control) = System.Windows.Forms.Keys.Control Then
            ' Keystrokes with Ctrl held skip the byte check, so pasted text is limited only by the
            ' trimming in OnTextChanged.
            MyBase.OnKeyPress(e)
            Return
        End If
        If Me.LengthAsByte Then
            Dim selLength As Integer = 0
            ' SelectionLength is used as a Boolean: any nonzero selection will be replaced by the
            ' typed character, so its bytes are subtracted.
            If Me.SelectionLength Then
                selLength = ComShare.clsUtil.LenB(Me.Text.Substring(Me.SelectionStart, Me.SelectionLength))

            End If
            '←↓文字数重複時オーバーしてしまう件を修正
            If e.KeyChar <> ControlChars.Back Then
                ' Backspace is exempt, so the user can always delete at the limit. For example,
                ' with MaxLength 10, text of 10 units and a selection of 2, a 1-unit character
                ' gives 10 + 1 - 2 = 9 and is allowed.
                If ComShare.clsUtil.LenB(Me.Text) + ComShare.clsUtil.LenB(e.KeyChar) - selLength > Me.MaxLength Then
                    e.Handled = True
                    Return
                End If
            End If
        End If

        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnPreviewKeyDown(ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ' KeyData must equal plain Tab, so Shift+Tab and other modified Tabs keep the default
        ' navigation.
        If e.KeyData = Keys.Tab Then
            ' Tabキー押下
            If e.KeyData = Keys.Tab Then
                If MoveType = 遷移タイプ.指定コントロール Then
                    If NextControl IsNot Nothing Then
                        NextControl.Focus()
                    End If
                    ' Marking Tab as an input key stops the form's own Tab navigation from moving
                    ' focus a second time after NextControl has been focused.
                    e.IsInputKey = True
                    Exit Sub
                End If
            End If
        End If

        MyBase.OnPreviewKeyDown(e)
    End Sub

    ''' <summary>
    ''' キーが押された時のイベント
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Ctrl+Enter is tested on KeyCode, while Enter and the arrow keys below are tested on
        ' KeyData, so those later branches match only the unmodified key. In multiline mode,
        ' Ctrl+Enter falls through to the base handler.
        If e.KeyCode = Keys.Enter AndAlso e.Control Then
            ' Enterキー押下＆Ctrlキー押下
            If Me._CMultiLine = False Then
                e.Handled = True
                e.SuppressKeyPress = True
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.A AndAlso e.Control Then
            ' A＆Ctrlキー押下
            MyBase.SelectAll()

            ' Enterキーの「キーイベントの発生を循環する」チェックを外さないと意味なくなる
            e.Handled = True
            ' Select-all is done here, and SuppressKeyPress keeps the Ctrl+A character from
            ' reaching OnKeyPress.
            e.SuppressKeyPress = True
            Exit Sub

        ElseIf e.KeyData = Keys.Enter Then
            ' Enterキー押下

            If Me._MoveType <> 遷移タイプ.なし Then
                ' 遷移

                If _MoveType = 遷移タイプ.次のコントロール Then
                    ' 次のコントロールに移動
                    SendKeys.SendWait("{TAB}")
                ElseIf _MoveType = 遷移タイプ.前のコントロール Then
                    ' 前のコントロールに移動
                    SendKeys.SendWait("+{TAB}")
                Else
                    ' 特定のコントロールに移動
                    If Me._NextControl IsNot Nothing Then
                        ' _MoveType, _MoveTypeUp, _MoveTypeDown, _NextControl and
                        ' _ExitOnLeftRightKey are the generated backing fields of the matching
                        ' auto-properties.
                        Me._NextControl.Focus()
                    End If
                End If

                ' Enterキーの「キーイベントの発生を循環する」チェックを外さないと意味なくなる
                e.SuppressKeyPress = True
                ' Suppressing the key press keeps the Enter character out of the text. With なし,
                ' the key reaches the base handler: it inserts a line break in multiline mode and
                ' is swallowed by OnKeyPress otherwise.
                Exit Sub
            End If
        ElseIf e.KeyData = Keys.Up Then
            ' ↑キー押下

            If Me._MoveTypeUp <> 遷移タイプ.なし Then
                ' 遷移

                If _MoveTypeUp = 遷移タイプ.次のコントロール Then
                    ' 次のコントロールに移動
                    SendKeys.SendWait("{TAB}")
                ElseIf _MoveTypeUp = 遷移タイプ.前のコントロール Then
                    ' 前のコントロールに移動
                    SendKeys.SendWait("+{TAB}")
                Else
                    ' 特定のコントロールに移動
                    If Me._NextControl IsNot Nothing Then
                        ' Up uses the same NextControl target as Enter when its type is 指定コントロール.
                        Me._NextControl.Focus()
                    End If
                End If

                ' Enterキーの「キーイベントの発生を循環する」チェックを外さないと意味なくなる
                e.SuppressKeyPress = True
                Exit Sub
            End If
        ElseIf e.KeyData = Keys.Down Then
            ' ↓キー押下

            If Me._MoveTypeDown <> 遷移タイプ.なし Then
                ' 遷移

                If _MoveTypeDown = 遷移タイプ.次のコントロール Then
                    ' 次のコントロールに移動
                    SendKeys.SendWait("{TAB}")
                ElseIf _MoveTypeDown = 遷移タイプ.前のコントロール Then
                    ' 前のコントロールに移動
                    SendKeys.SendWait("+{TAB}")
                Else
                    ' 特定のコントロールに移動
                    If Me._NextControl IsNot Nothing Then
                        Me._NextControl.Focus()
                    End If
                End If

                ' Enterキーの「キーイベントの発生を循環する」チェックを外さないと意味なくなる
                e.SuppressKeyPress = True
                Exit Sub
            End If

        ElseIf e.KeyData = Keys.Left Then
            ' ←キー押下
            If _ExitOnLeftRightKey = GrapeCity.Win.Input.Interop.ExitOnLeftRightKey.Left OrElse _ExitOnLeftRightKey = GrapeCity.Win.Input.Interop.ExitOnLeftRightKey.Both Then
                ' 左矢印キーでフォーカス移動（左シフト+TABキー）させるなら
                If Me.SelectionStart = 0 Then
                    ' Leaves backward only when the caret is at position 0; anywhere else, the
                    ' Left arrow just moves the caret.
                    System.Windows.Forms.SendKeys.SendWait("+{TAB}")
                    ' Enterキーの「キーイベントの発生を循環する」チェックを外さないと意味なくなる
                    e.SuppressKeyPress = True
                    Exit Sub
                End If
            End If
        ElseIf e.KeyData = Keys.Right Then
            ' →キー押下
            If _ExitOnLeftRightKey = GrapeCity.Win.Input.Interop.ExitOnLeftRightKey.Right OrElse _ExitOnLeftRightKey = GrapeCity.Win.Input.Interop.ExitOnLeftRightKey.Both Then
                ' 右矢印キーでフォーカス移動（TABキー）させるなら
                If Me.SelectionStart + Me.SelectionLength >= Me.Text.Length Then
                    ' The test uses the end of the selection. For example, in "abc", caret 3
                    ' leaves, and caret 1 with a selection length of 2 also leaves because 1 + 2 =
                    ' 3.
                    System.Windows.Forms.SendKeys.SendWait("{TAB}")
                    ' Enterキーの「キーイベントの発生を循環する」チェックを外さないと意味なくなる
                    e.SuppressKeyPress = True
                    Exit Sub
                End If
            End If
        End If

        MyBase.OnKeyDown(e)
    End Sub

    '20130802追加　↓
    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)
        ' A new font changes the line height used for vertical centering.
        SetCaretRect()
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        ' A new size changes the client area that the rectangle is measured from.
        SetCaretRect()
    End Sub
    '20130802追加　↑

    Private Sub SetCaretRect()
        Dim iTopLeft As Integer
        Dim iBottomRight As Integer
        Dim sngFontHeight As Double

        ' The border inset: 0 for None, and SystemInformation.BorderSize or Border3DSize
        ' otherwise, with the width used for the left edge and the height used for the top.
        Select Case Me.BorderStyle
            Case Windows.Forms.BorderStyle.None
                iTopLeft = 0
                iBottomRight = 0
            Case Windows.Forms.BorderStyle.FixedSingle
                iTopLeft = SystemInformation.BorderSize.Width
                iBottomRight = SystemInformation.BorderSize.Height
            Case Windows.Forms.BorderStyle.Fixed3D
                iTopLeft = SystemInformation.Border3DSize.Width
                iBottomRight = SystemInformation.Border3DSize.Height
        End Select

        m_VRect.Left = iTopLeft
        m_VRect.Right = Me.ClientSize.Width
        ' Multiline or top-aligned text gets the full client area below the top border.
        If _CMultiLine OrElse _TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Top Then
            m_VRect.Top = iBottomRight
            m_VRect.Bottom = Me.ClientSize.Height
        Else
            ' Line height is the font height rounded up plus one pixel. For example, a height of
            ' 15.6 gives 17.
            sngFontHeight = System.Math.Ceiling(Convert.ToDouble(Me.Font.GetHeight())) + 1
            m_VRect.Bottom = Me.Height

            If _TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Bottom Then
                ' Bottom alignment puts the line at the foot of the client area. For example,
                ' client height 40 with a border of 1 gives 40 - 17 + 1 = 24.
                m_VRect.Top = CInt(Me.ClientSize.Height - sngFontHeight + iBottomRight)
            Else
                ' Any other alignment is centered. For example, (40 - 2) / 2 - 8.5 = 10.5, and
                ' CInt rounds half to even, giving 10.
                m_VRect.Top = CInt(((Me.ClientSize.Height - (iBottomRight * 2)) / 2) - (sngFontHeight / 2))
            End If
        End If

        ' Reading Handle creates the window handle if it does not exist yet, so calls from setters
        ' during initialization force the handle into existence.
        SendMessage(Me.Handle, EM_SETRECT, 0, m_VRect)
    End Sub

End Class
