''' <summary>
''' Shows a background bitmap, looked up by ImageName in the project resources, with an optional
''' Caption painted on it, and a child TextBox that stays hidden until the control is clicked or
''' gets focus. CreateImage paints the caption only while the TextBox is hidden, so every path that
''' shows or hides the TextBox changes its visibility before rebuilding the image. The control keeps
''' its size equal to the bitmap, and ResizeTextBox places the TextBox inside it from the font
''' height and DrawX. An empty TextBox is hidden again when it loses focus, Enter raises
''' PressEnterKey, and ValidCharacter filters typed characters.
''' </summary>
Public Class ComHimaEdit


    ''' <summary>
    ''' Raised from TextBox_KeyDown when Enter is pressed with no Ctrl, Shift or Alt held, after the
    ''' image has been rebuilt.
    ''' </summary>
    Public Event PressEnterKey(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Owned copy of the resource bitmap with the caption painted on it; CreateImage disposes it
    ''' before each replacement and OnPaint draws it as the whole background.
    ''' </summary>
    Private _Image As Bitmap = Nothing
    Private _ImageName As String = ""
    ''' <summary>
    ''' Left offset in pixels shared by the caption and the TextBox; 0 means half the control
    ''' height.
    ''' </summary>
    Private _DrawX As Integer = 0
    Private _Caption As String = ""
    ''' <summary>
    ''' Characters allowed when typing; empty turns filtering off.
    ''' </summary>
    Private _ValidCharacter As String = ""

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.BackColor = Color.Transparent
        Me.DoubleBuffered = True
        ' Starts hidden so the first CreateImage paints the caption as a placeholder.
        _TextBox.Visible = False
        AddHandler _TextBox.Validating, AddressOf TextBox_Validating
        AddHandler _TextBox.LostFocus, AddressOf TextBox_LostFocus
        AddHandler _TextBox.KeyDown, AddressOf TextBox_KeyDown
        AddHandler _TextBox.KeyPress, AddressOf TextBox_KeyPress

    End Sub

    <System.ComponentModel.DefaultValue("")> _
    Public Property ImageName() As String
        Get
            Return _ImageName
        End Get
        Set(value As String)
            _ImageName = value

            'BMPの作成
            CreateImage()
            ' Locks the control to the bitmap size; OnSizeChanged keeps enforcing it afterwards.
            Me.Size = _Image.Size

            'TextBoxの位置とサイズの調整
            ResizeTextBox()

            'オーナードロー
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)> _
    Public Property DrawX() As Integer
        Get
            Return _DrawX
        End Get
        Set(value As Integer)
            _DrawX = value

            'BMPの作成
            If Not String.IsNullOrEmpty(_ImageName) Then
                ' Without an image name there is nothing to rebuild, but the TextBox is still
                ' repositioned below.
                CreateImage()

                'オーナードロー
                Me.Invalidate()
            End If

            'TextBoxの位置とサイズの調整
            ResizeTextBox()
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")> _
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(value As String)
            ' The new caption appears only once the bitmap is rebuilt, and CreateImage invalidates
            ' the control itself.
            _Caption = value

            'BMPの作成
            If Not String.IsNullOrEmpty(_ImageName) Then CreateImage()
        End Set
    End Property

    Public Property TextValue() As String
        Get
            ' Text, password character and maximum length live on the inner TextBox, so these
            ' properties pass straight through to it.
            Return _TextBox.Text
        End Get
        Set(value As String)
            _TextBox.Text = value
        End Set
    End Property


    Public Property PasswordChar() As Char
        Get
            Return _TextBox.PasswordChar
        End Get
        Set(value As Char)
            _TextBox.PasswordChar = value
        End Set
    End Property

    Public Property MaxLength() As Integer
        Get
            Return _TextBox.MaxLength
        End Get
        Set(value As Integer)
            _TextBox.MaxLength = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")> _
    Public Property ValidCharacter() As String
        Get
            Return _ValidCharacter
        End Get
        Set(value As String)
            _ValidCharacter = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' Nothing is drawn until an image has loaded; the TextBox is a child control and paints
        ' itself.
        If _Image Is Nothing Then
            Return
        End If

        '背景表示
        e.Graphics.DrawImage(_Image, 0, 0)

    End Sub

    Protected Overrides Sub OnSizeChanged(e As EventArgs)

        MyBase.OnSizeChanged(e)

        If _Image IsNot Nothing Then
            ' A size set from outside is undone while an image exists; the nested size change this
            ' causes finds the size already matching and stops there.
            Me.Size = _Image.Size
        End If

        'TextBoxの位置とサイズの調整
        ResizeTextBox()

    End Sub

    Protected Overrides Sub OnFontChanged(e As EventArgs)

        ' The text height feeds both ResizeTextBox and the caption position, so a font change
        ' redoes the layout and the image.
        MyBase.OnFontChanged(e)

        'フォント変更を反映
        _TextBox.Font = Me.Font

        'TextBoxの位置とサイズの調整
        ResizeTextBox()

        'フォントが変わったらBMPの作成
        If Not String.IsNullOrEmpty(_ImageName) Then CreateImage()

    End Sub

    Protected Overrides Sub OnForeColorChanged(e As EventArgs)

        ' Colour affects only the caption, so the image is rebuilt only when both an image name
        ' and a caption are set.
        MyBase.OnForeColorChanged(e)

        '文字色が変わったらBMPの作成
        If Not String.IsNullOrEmpty(_ImageName) AndAlso Not String.IsNullOrEmpty(_Caption) Then CreateImage()

    End Sub

    Protected Overrides Sub OnImeModeChanged(e As EventArgs)

        MyBase.OnImeModeChanged(e)

        'IMEモードの設定が変わったら反映
        _TextBox.ImeMode = Me.ImeMode

    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)

        ' The TextBox is made visible before CreateImage runs, so the rebuilt bitmap drops the
        ' caption while the user types.
        MyBase.OnMouseClick(e)

        'TextBoxの表示
        _TextBox.Visible = True
        _TextBox.Focus()

        'BMPの作成
        CreateImage()

        'オーナードロー
        Me.Invalidate()

    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)

        ' Same sequence as a click, so tabbing into the control also opens the TextBox.
        MyBase.OnGotFocus(e)

        'TextBoxの表示
        _TextBox.Visible = True
        _TextBox.Focus()

        'BMPの作成
        CreateImage()

        'オーナードロー
        Me.Invalidate()

    End Sub

    Private Sub CreateImage()

        '新しいImageの生成
        Dim bitmap As Bitmap = My.Resources.Resources.ResourceManager.GetObject(_ImageName, My.Resources.Resources.Culture)
        ' An unknown resource name leaves the current image untouched.
        If bitmap Is Nothing Then Return

        'Imageの開放
        If Not _Image Is Nothing Then
            _Image.Dispose()
        End If

        'コントロールのサイズに合わせて新しい背景BMPの作成
        _Image = New Bitmap(bitmap)
        ' The pixels were copied into _Image, so the resource object can be released.
        bitmap.Dispose()

        'Captionの描画
        If Not String.IsNullOrEmpty(_Caption) AndAlso Not _TextBox.Visible Then

            'フォントサイズに応じた文字の高さ（ピクセル）を求めてその半分で位置を計算（求めた値ではフォントサイズより大きく表示されるため調整）
            Dim fHeight As Integer = Math.Ceiling(Font.GetHeight)

            '描画する位置の計算（デフォルトではY軸方向は中央に、X軸方向は最初にTextBoxを表示を開始する位置にする）
            Dim drawX As Integer
            ' Example: a 30-pixel-high image with DrawX 0 starts the caption at x 15; the division
            ' yields a Double that VB rounds to Integer, to even on a .5.
            If _DrawX = 0 Then
                '値が0の時はTextBoxが中央に寄せれるように中央にする
                drawX = _Image.Size.Height / 2
            Else
                drawX = _DrawX
            End If

            'TextBoxに表示するテキストの色設定（フォントサイズに応じた文字の高さ（ピクセル）を求めてその半分で位置を計算（求めた値ではフォントサイズより大きく表示されるため調整））
            Using grp As Graphics = Graphics.FromImage(_Image)
                ' Example: height 30 and a font height of 15.2, ceiled to 16, give drawY (30 - 16)
                ' / 2 = 7, centring the text vertically.
                Dim drawY As Integer = (_Image.Size.Height - fHeight) / 2

                Using brush As New SolidBrush(ForeColor)
                    grp.DrawString(_Caption, Font, brush, drawX, drawY)
                End Using
            End Using

        End If

        Me.Invalidate()

    End Sub

    Private Sub ResizeTextBox()

        '位置とサイズ調整に必要な文字の高さ（ピクセル）を求める
        Dim fHeight As Integer = Math.Ceiling(Font.GetHeight)

        'サイズとポジションの計算と調整
        Dim drawX As Integer
        If _DrawX = 0 Then
            '値が0の時はTextBoxが中央に寄せれるように中央にする
            drawX = Me.Size.Height / 2
        Else
            drawX = _DrawX
        End If
        ' The width loses one control height: a 200 by 30 control with DrawX 0 gives a 170-pixel
        ' TextBox starting at x 15, leaving 15 pixels on the right.
        _TextBox.Size = New Size(Me.Size.Width - Me.Size.Height, fHeight)
        ' Uses the same vertical centring as the caption, so typed text lines up with the
        ' placeholder.
        _TextBox.Location = New Point(drawX, (Me.Size.Height - fHeight) / 2)

    End Sub

    Private Sub TextBox_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs)

        '何もしない


    End Sub

    Private Sub TextBox_LostFocus(sender As System.Object, e As System.EventArgs)

        'テキストがないならTextBoxを非表示にする
        If String.IsNullOrEmpty(_TextBox.Text) Then
            ' Only an empty TextBox is hidden, bringing the caption back; typed text keeps the
            ' TextBox shown.
            _TextBox.Visible = False

            'BMPの作成
            CreateImage()

            'オーナードロー
            Me.Invalidate()
        End If

    End Sub

    Private Sub TextBox_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs)

        ' Enter combined with any modifier key is ignored here.
        If Not e.Control AndAlso Not e.Shift AndAlso Not e.Alt Then

            If e.KeyCode = Keys.Enter Then
                'BMPの作成
                CreateImage()

                'オーナードロー
                Me.Invalidate()

                ' Subscribers can read the typed text through TextValue; SuppressKeyPress then
                ' keeps the Enter from reaching the TextBox as a keystroke.
                RaiseEvent PressEnterKey(Me, System.EventArgs.Empty)

                '押されてもBeep音が鳴らない
                e.SuppressKeyPress = True
            Else
            End If



        Else
        End If

    End Sub

    '入力規制用
    Private Sub TextBox_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)

        ' The lookup is an exact, case-sensitive character match against ValidCharacter.
        If Not String.IsNullOrEmpty(_ValidCharacter) Then
            ' Characters not listed in ValidCharacter are blocked; setting Handled discards the
            ' keystroke. Control keys such as Backspace still pass.
            If _ValidCharacter.IndexOf(e.KeyChar) = -1 AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            Else
            End If
        Else
        End If

    End Sub

End Class
