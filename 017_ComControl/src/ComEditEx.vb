' ComEditEx hosts the txtText TextBox inside a UserControl, keeping its font, IME mode and back
' color in step with the outer control and placing it inside the border. The background switches
' to HilightColor while the box has focus and back to the first back color the control was given.
' When LengthAsByte is set, input is checked against MaxLength using clsUtil.LenB, first on each
' KeyPress and again on TextChanged to trim text that arrived by other routes. The context menu is
' rebuilt whenever ReadOnly, PasswordChar or the Excel-paste flag changes. The Excel menu item
' splits the clipboard text into lines and hands them to PasteFromExcel handlers.
Imports ComShare

Public Class PasteFromExcelEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' The getter returns this same array, so a handler can change the lines that ContextMenuExcel
    ''' built.
    ''' </summary>
    Private mstrValue() As String = Nothing
    Public ReadOnly Property PasteValue() As String()
        Get
            Return mstrValue
        End Get
    End Property

    Public Sub New(strValue() As String)
        mstrValue = strValue
    End Sub
End Class

Public Class PasteFromLastWeekEventArgs
    Inherits EventArgs

    Private mstrValue As String = Nothing
    Public ReadOnly Property PasteValue() As String
        Get
            Return mstrValue
        End Get
    End Property

    Public Sub New(strValue As String)
        mstrValue = strValue
    End Sub
End Class

Public Partial Class ComEditEx
    Inherits UserControl

    Public Event PasteFromExcel(sender As Object, e As PasteFromExcelEventArgs)

    ''' <summary>
    ''' Color.Empty means not captured yet; OnBackColorChanged stores the first back color set, and
    ''' focus and Enabled changes switch back to it.
    ''' </summary>
    Private _DefaultBackColor As Color = Color.Empty
    Private _Menu As ContextMenuStrip
    ''' <summary>
    ''' Gives red 255, green 255, blue 128, matching the "255,255,128" DefaultValue on HilightColor.
    ''' </summary>
    Private _HilightColor As Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
    Private _LengthAsByte As Boolean = False
    Private _MaxLength As Integer = 32767
    Private _ReadOnly As Boolean = False
    Private _AllowMultiLine As Boolean = False
    Private _PasteFromExcel As Boolean = False
    Private _PasswordChar As String = String.Empty

    ''' <summary>
    ''' CreateContextMenu attaches the menu to txtText, so it must run after InitializeComponent has
    ''' created that box.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

        'コントロールＭＥＮＵ
        Call CreateContextMenu()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#Region "Propertys"

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "255,255,128")> _
    Public Property HilightColor() As System.Drawing.Color
        Get
            Return _HilightColor
        End Get
        Set(value As System.Drawing.Color)
            _HilightColor = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(CType(False, Boolean))> _
    Public Property LengthAsByte() As Boolean
        Get
            Return _LengthAsByte
        End Get
        Set(value As Boolean)
            _LengthAsByte = value
        End Set
    End Property

    ''' <summary>
    ''' In LengthAsByte mode the KeyPress and TextChanged handlers compare clsUtil.LenB results
    ''' against this same txtText.MaxLength, not against a character count.
    ''' </summary>
    <System.ComponentModel.DefaultValue(CType(32767, Integer))> _
    Public Property MaxLength() As Integer
        Get
            Return txtText.MaxLength
        End Get
        Set(value As Integer)
            _MaxLength = value
            txtText.MaxLength = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(CType(False, Boolean))> _
    Public Property [ReadOnly]() As Boolean
        Get
            Return _ReadOnly
        End Get
        Set(value As Boolean)
            _ReadOnly = value
            txtText.ReadOnly = _ReadOnly

            ' Rebuilds the menu so that a read-only box offers copy only.
            Call CreateContextMenu()
        End Set
    End Property

    ''' <summary>
    ''' Overloads hides UserControl.Text, so reads and writes go straight to the inner box.
    ''' </summary>
    Public Overloads Property Text() As String
        Get
            Return txtText.Text
        End Get
        Set(value As String)
            txtText.Text = value
        End Set
    End Property

    Public Property MultiLine() As Boolean
        Get
            Return txtText.Multiline
        End Get
        Set(value As Boolean)
            txtText.Multiline = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of MultiLine: this flag only decides whether the Enter character survives
    ''' KeyPress, while MultiLine sets the box's own layout mode.
    ''' </summary>
    <System.ComponentModel.DefaultValue(CType(False, Boolean))> _
    Public Property AllowMultiLine() As Boolean
        Get
            Return _AllowMultiLine
        End Get
        Set(value As Boolean)
            _AllowMultiLine = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(CType(False, Boolean))> _
    Public Property EXCELからの貼り付け() As Boolean
        Get
            Return Me._PasteFromExcel
        End Get
        Set(value As Boolean)
            ' The Excel item appears only when the box is also editable and has no password
            ' character.
            Me._PasteFromExcel = value

            '入力制御
            Call CreateContextMenu()
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")> _
    Public Property PasswordChar() As String
        Get
            Return CStr(Me.txtText.PasswordChar)
        End Get
        Set(value As String)
            Me._PasswordChar = value
            ' CChar keeps only the first character; the string is stored in _PasswordChar because
            ' CreateContextMenu tests that field.
            Me.txtText.PasswordChar = CChar(value)

            Call CreateContextMenu()
        End Set
    End Property

#End Region

#Region "Events"

    Protected Overloads Overrides Sub OnEnabledChanged(e As EventArgs)
        MyBase.OnEnabledChanged(e)

        If MyBase.Enabled Then
            ' Enabled = Trueの時はデフォルトの背景色を設定する
            BackColor = _DefaultBackColor
        Else
            ' A disabled control takes the system Control color; enabling it again restores the
            ' captured default.
            BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
    End Sub

    'Form幅/高さが変更になったので
    Protected Overloads Overrides Sub OnClientSizeChanged(e As EventArgs)
        MyBase.OnClientSizeChanged(e)

        ' Runs after the base call so the new ClientRectangle is used for layout.
        Call SetTextBoxPosition()
    End Sub

    Protected Overloads Overrides Sub OnFontChanged(e As EventArgs)
        MyBase.OnFontChanged(e)

        ' The font is pushed to the box before layout because a single-line box's height, used for
        ' centering, follows its font.
        txtText.Font = Me.Font
        Call SetTextBoxPosition()
    End Sub

    Protected Overloads Overrides Sub OnImeModeChanged(e As EventArgs)
        MyBase.OnImeModeChanged(e)
        txtText.ImeMode = Me.ImeMode
    End Sub

    Protected Overloads Overrides Sub OnBackColorChanged(e As EventArgs)
        MyBase.OnBackColorChanged(e)

        ' Only the first back color is captured, so the highlight and disabled colors set later
        ' never replace it.
        If _DefaultBackColor.Equals(Color.Empty) Then
            _DefaultBackColor = Me.BackColor
        End If

        ' The inner box follows the outer color, so the highlight covers the whole control.
        txtText.BackColor = MyBase.BackColor
    End Sub

#Region "TextBox"

    Private Sub txtText_Enter() Handles txtText.Enter
        ' Setting the outer BackColor also recolors txtText through OnBackColorChanged.
        BackColor = _HilightColor
    End Sub

    Private Sub txtText_Leave() Handles txtText.Leave
        BackColor = _DefaultBackColor

    End Sub

    Private Sub txtText_TextChanged() Handles txtText.TextChanged
        ' Only edits made while the box has focus are trimmed, so text assigned through the Text
        ' property is left whole.
        If Not txtText.Focused Then Exit Sub

        'バイト数カウント
        If LengthAsByte Then
            ' With the caret at the start there is nothing before it to remove, so the text is
            ' simply cut from the right.
            If txtText.SelectionStart = 0 Then
                txtText.Text = clsUtil.LeftB(txtText.Text, txtText.MaxLength)
            Else
                'バイト数カウント
                Dim s As String = txtText.Text
                Dim i As Integer

                i = txtText.SelectionStart

                ' Removes characters just before the caret, the ones most recently typed or
                ' pasted, until the text fits or the caret reaches 0; if each removed character
                ' measures 1 and the text is 2 over, two go and the caret moves back 2.
                Do While clsUtil.LenB(s) > txtText.MaxLength AndAlso i > 0
                    s = s.Remove(i - 1, 1)
                    i = i - 1
                Loop
                ' If removing everything before the caret was not enough, the tail is truncated as
                ' a fallback.
                If clsUtil.LenB(s) > txtText.MaxLength Then s = clsUtil.LeftB(s, txtText.MaxLength)
                txtText.Text = s
                ' Puts the caret back where the removal stopped, since assigning Text moves it.
                txtText.SelectionStart = i
            End If
        End If
    End Sub

    ''' <summary>
    ''' テキストボックスでキープレス時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtText.KeyPress
        '入力制御
        '複数行入力不可で日本語入力の時[Enter]キーで改行されるのを防ぐ
        If Not _AllowMultiLine AndAlso e.KeyChar = vbCr Then
            ' Swallowing the carriage return keeps a single-line entry from gaining a line break,
            ' including when Enter confirms IME input.
            e.Handled = True
            Exit Sub
        End If

        'Copy/Cut/Paste
        If (ModifierKeys And Keys.Control) = Keys.Control Then
            ' Ctrl combinations skip the length check; pasted text is trimmed afterwards by
            ' txtText_TextChanged.
            MyBase.OnKeyPress(e)
            Exit Sub
        End If

        'バイト数カウント
        If LengthAsByte Then
            Dim len As Integer = 0

            '選択中の範囲がある場合
            If Not txtText.SelectionLength = 0 Then
                ' The selection will be replaced by the typed character, so its measured length is
                ' subtracted below.
                len = clsUtil.LenB(Text.Substring(txtText.SelectionStart, txtText.SelectionLength))
            End If

            ' Backspace is always let through because it can only shorten the text.
            If e.KeyChar <> ControlChars.Back Then
                '現在のテキスト＋入力されたテキストが指定のバイト数以内かを判定
                If clsUtil.LenB(txtText.Text) + clsUtil.LenB(e.KeyChar) - len > txtText.MaxLength Then '指定バイト数を超えた場合
                    e.Handled = True          '入力を１文字もしないという事
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' テキストボックスでキーダウン時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtText_KeyDown(sender As Object, e As KeyEventArgs) Handles txtText.KeyDown
        If e.KeyCode = Keys.A AndAlso e.Control Then
            txtText.SelectAll()
            e.Handled = True
            ' SuppressKeyPress keeps the key from reaching KeyPress after the select-all.
            e.SuppressKeyPress = True
        End If
    End Sub

#End Region

#End Region

#Region "Procedures"

    Private Sub SetTextBoxPosition()
        Dim w As Integer = 0
        ' The inset matches the border: 0 pixels for None, 2 for FixedSingle, 3 for Fixed3D.
        Select Case MyBase.BorderStyle
            Case BorderStyle.None
            Case BorderStyle.FixedSingle
                w = 2
            Case BorderStyle.Fixed3D
                w = 3
        End Select

        ' A multi-line box fills the whole inset area; a single-line box keeps its own height and
        ' is only centered vertically.
        If txtText.Multiline Then
            txtText.Left = w
            txtText.Top = w
            txtText.Width = MyBase.ClientRectangle.Width - (w * 2)
            txtText.Height = MyBase.ClientRectangle.Height - (w * 2)
        Else
            txtText.Left = w
            ' Example: client top 0, height 30, w 2, box height 20 gives 2 + 13 - 10 = 5.
            txtText.Top = (MyBase.ClientRectangle.Top + w) + ((MyBase.ClientRectangle.Height - (w * 2)) / 2) - (txtText.Height / 2)
            txtText.Width = MyBase.ClientRectangle.Width - (w * 2)
        End If
    End Sub

    ''' <summary>
    ''' コントロールＭＥＮＵを作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateContextMenu()
        ' The old menu is disposed before being replaced, since this runs on every property change
        ' that alters the menu.
        If _Menu IsNot Nothing Then _Menu.Dispose()
        _Menu = New ContextMenuStrip

        '入力制御
        If Me._ReadOnly Then
            'Read Onlyの時はコピー
            _Menu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
        Else
            ' A masked box offers only clear, so its text cannot be cut or copied out through the
            ' menu.
            If Not String.IsNullOrEmpty(Me._PasswordChar) Then
                'PasswordCharが設定されてたらクリア
                _Menu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)
            Else
                _Menu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
                _Menu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
                _Menu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
                _Menu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)
                If Me._PasteFromExcel Then
                    _Menu.Items.Add("Excelから貼り付け", Nothing, AddressOf ContextMenuExcel)
                End If
            End If
        End If

        ' Attached to the inner box because right-clicks land on txtText, not on the UserControl.
        txtText.ContextMenuStrip = _Menu
    End Sub

    Private Sub ComEditEx_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Disposes the last menu built by CreateContextMenu together with the control.
        If _Menu IsNot Nothing Then
            _Menu.Dispose()
            _Menu = Nothing
        End If
    End Sub

    ''' <summary>
    ''' 切取り
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ContextMenuCut(sender As Object, e As EventArgs)
        txtText.Cut()
    End Sub

    ''' <summary>
    ''' 複写
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ContextMenuCopy(sender As Object, e As EventArgs)
        txtText.Copy()
    End Sub

    ''' <summary>
    ''' 貼付
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ContextMenuPaste(sender As Object, e As EventArgs)
        txtText.Paste()
    End Sub

    ''' <summary>
    ''' クリア
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ContextMenuClear(sender As Object, e As EventArgs)
        ' Clearing also raises TextChanged, which in LengthAsByte mode finds nothing to trim.
        txtText.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Excelから貼付
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ContextMenuExcel(sender As Object, e As EventArgs)
        Dim objEventArgs As PasteFromExcelEventArgs
        Dim strPasteLine() As String

        ' Without clipboard text nothing is raised.
        If Not Clipboard.ContainsText Then
            Exit Sub
        End If

        '貼り付けデータを取得

        Dim strData As String = Clipboard.GetText().TrimEnd(ControlChars.Cr, ControlChars.Lf)
        ' Trailing CR and LF are trimmed first so a closing line break does not become an empty
        ' last line.
        strData = clsUtil.PasteTextHenkan(strData)

        ' Lines are split only on CRLF; "a" CRLF "b" gives {"a", "b"}, while a lone LF stays
        ' inside its line.
        strPasteLine = strData.Split(New String() {vbCrLf}, StringSplitOptions.None)

        If strPasteLine.Length = 0 Then
            Exit Sub
        End If

        For i = 0 To strPasteLine.Length - 1
            ' A lone LF inside a line becomes CRLF, so "x" LF "y" is shown as two lines in a
            ' Windows text box.
            strPasteLine(i) = strPasteLine(i).Replace(vbLf, vbCrLf)
        Next

        objEventArgs = New PasteFromExcelEventArgs(strPasteLine)

        ' Only handlers receive the lines; this control's own text is not changed here.
        RaiseEvent PasteFromExcel(Me, objEventArgs)

    End Sub

#End Region
End Class
