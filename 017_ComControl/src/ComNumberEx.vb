' Composite numeric editor. An inner numEdit holds the value and range, and this class mirrors its
' public properties into numEdit, keeps it sized and vertically centered in the client area, and
' copies font and back color to it. The control is highlighted while numEdit has focus. A second
' inner control, txtDummy, keeps the enabled back color so it can return after the control is
' disabled. The context menu is rebuilt whenever ReadOnly changes, and the nested NumberUpDownEx
' steps once per mouse wheel event.
Option Strict On

Public Class ComNumberEx

    '\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\
    Private _DefaultBackColor As Color = Color.Empty
    Private _Menu As ContextMenuStrip
    Private _HilightColor As Color = Color.FromArgb(255, 255, 128)


    ''' <summary>
    ''' The default string matches the initial field value, so the designer writes HilightColor only
    ''' when it has been changed.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(Color), "255,255,128")> _
    Public Property HilightColor() As Color
        Get
            HilightColor = _HilightColor
        End Get

        Set(ByVal value As Color)
            _HilightColor = value
        End Set
    End Property

    Private _ReadOnly As Boolean = False
    <System.ComponentModel.DefaultValue(False)> _
    Public Property [ReadOnly]() As Boolean
        Get
            [ReadOnly] = _ReadOnly
        End Get

        Set(ByVal value As Boolean)
            ' Besides locking numEdit, rebuilding the menu adds or removes Cut, Paste and Clear.
            _ReadOnly = value
            numEdit.ReadOnly = _ReadOnly
            CreateContextMenu()
        End Set
    End Property

    Public Property Value As Decimal
        Get
            Return Me.numEdit.Value
        End Get
        Set(value As Decimal)
            Me.numEdit.Value = value
        End Set
    End Property

    Private _MinimumValue As Decimal = 0
    <System.ComponentModel.DefaultValue(0)> _
    Public Property MinimumValue As Decimal
        Get
            Return _MinimumValue
        End Get
        Set(value As Decimal)
            _MinimumValue = value
            numEdit.Minimum = value
        End Set
    End Property

    Private _MaximumValue As Decimal = 100
    <System.ComponentModel.DefaultValue(100)> _
    Public Property MaximumValue As Decimal
        Get
            Return _MaximumValue
        End Get
        Set(value As Decimal)
            _MaximumValue = value
            numEdit.Maximum = value
        End Set
    End Property
    '////////////////////////////////////////////////////////


    Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        CreateContextMenu()

    End Sub
    Protected Overrides Sub OnEnabledChanged(e As EventArgs)
        MyBase.OnEnabledChanged(e)
        ' Setting BackColor here also fires OnBackColorChanged, which copies it to numEdit, and to
        ' txtDummy while enabled.
        If MyBase.Enabled = True Then
            ' Worked case: with BackColor White, disabling sets the Control color below, which
            ' reaches numEdit but not txtDummy; txtDummy still holds White, so re-enabling brings
            ' White back.
            MyBase.BackColor = txtDummy.BackColor
            numEdit.BackColor = txtDummy.BackColor

            Return
        End If
        MyBase.BackColor = Color.FromKnownColor(KnownColor.Control)
        Me.numEdit.BackColor = MyBase.BackColor
    End Sub
    '======================================================

    Protected Overrides Sub OnClientSizeChanged(ByVal e As EventArgs)
        MyBase.OnClientSizeChanged(e)
        SetTextBoxPosition()
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
        MyBase.OnFontChanged(e)
        ' numEdit gets the font first, so SetTextBoxPosition works with numEdit's height after the
        ' font change.
        numEdit.Font = MyBase.Font

        SetTextBoxPosition()
    End Sub

    Protected Overrides Sub OnBackColorChanged(e As EventArgs)
        MyBase.OnBackColorChanged(e)
        numEdit.BackColor = MyBase.BackColor
        If MyBase.Enabled Then
            txtDummy.BackColor = MyBase.BackColor
        End If
    End Sub

    Private Sub numEdit_Enter() Handles numEdit.Enter
        If _DefaultBackColor.Equals(Color.Empty) Then
            _DefaultBackColor = MyBase.BackColor
        End If
        MyBase.BackColor = _HilightColor

        ' Selects as many characters as the value's default string has; Value 1234.5 gives
        ' "1234.5", so the first 6 characters are selected.
        numEdit.Select(0, numEdit.Value.ToString.Length)
    End Sub

    Private Sub numEdit_Leave() Handles numEdit.Leave
        MyBase.BackColor = _DefaultBackColor
    End Sub

    Private Sub numEdit_MouseWheel() Handles numEdit.MouseWheel

    End Sub


    '----------------------------------------------------------------------
    '   テキスト位置調整
    '----------------------------------------------------------------------
    Private Sub SetTextBoxPosition()
        Dim margin As Integer = 0

        Select Case BorderStyle
            Case Windows.Forms.BorderStyle.FixedSingle
                margin = 2
            Case Windows.Forms.BorderStyle.Fixed3D
                margin = 3
        End Select

        numEdit.Left = margin
        ' Example: client height 24, margin 2 and numEdit height 19 give 2 + (20 / 2 - 9.5) = 2.5,
        ' which CInt rounds to even, so Top is 2.
        numEdit.Top = CInt(Me.ClientRectangle.Top + margin + ((Me.ClientRectangle.Height - (margin * 2)) / 2 - (numEdit.Height / 2)))
        ' Width shrinks by the margin on both sides; a client width of 120 with Fixed3D gives 114.
        numEdit.Width = Me.ClientRectangle.Width - (margin * 2)
    End Sub


    '----------------------------------------------------------------------
    '   コンテキストメニュー作成
    '----------------------------------------------------------------------
    Private Sub CreateContextMenu()
        If _Menu IsNot Nothing Then
            ' The previous menu is disposed before it is replaced, so repeated ReadOnly changes do
            ' not pile up menus.
            _Menu.Dispose()
        End If
        _Menu = New ContextMenuStrip

        If _ReadOnly Then
            ' Read-only mode offers only Copy, since each of the other items changes the value.
            _Menu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)

        Else
            _Menu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
            _Menu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
            _Menu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
            _Menu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)
        End If

        numEdit.ContextMenuStrip = _Menu

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////
    Private Sub ContextMenuCut(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Cut, Copy and Paste send the key combination to whichever control holds focus rather
        ' than editing numEdit directly.
        System.Windows.Forms.SendKeys.SendWait("^x")
    End Sub
    Private Sub ContextMenuCopy(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Windows.Forms.SendKeys.SendWait("^c")
    End Sub
    Private Sub ContextMenuPaste(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Windows.Forms.SendKeys.SendWait("^v")
    End Sub
    ''' <summary>
    ''' Example: Minimum 10 and Maximum 100 give Math.Min(100, 0) = 0, then Math.Max(10, 0) = 10, so
    ''' Clear sets 10; with the default 0 to 100 it sets 0.
    ''' </summary>
    Private Sub ContextMenuClear(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clear sets 0, not empty, kept within Minimum..Maximum.
        numEdit.Value = Math.Max(numEdit.Minimum, Math.Min(numEdit.Maximum, 0D))
    End Sub

    Private Sub ComNumberEx_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    '------------------------------------------------------------------------------------
    Public Class NumberUpDownEx
        Inherits NumericUpDown

        ''' <summary>
        ''' Steps once per wheel event whatever the size of Delta, so 120 and 240 both move one
        ''' increment up; the base handler is not called, so NumericUpDown's own wheel handling and
        ''' MouseWheel handlers do not run.
        ''' </summary>
        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)

            ' スクロールの向きを調べる
            If e.Delta > 0 Then
                ' 上にスクロールした
                UpButton()
            Else
                ' 下にスクロールした
                DownButton()
            End If
        End Sub
    End Class
End Class
