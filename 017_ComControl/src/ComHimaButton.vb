''' <summary>
''' Draws an image-based button whose look comes from bitmap resources named ImageName plus a state
''' suffix. CreateImage composes these, with optional icon and caption, into one cached bitmap, and
''' OnPaint copies that bitmap onto the control unchanged. Mouse, key, focus and enabled handlers
''' only set the flags _Hover, _MouseDown, _KeyDown and _Checked, then call CreateImage, which picks
''' the suffix from those flags. The base Click path is silenced by the empty OnClick. Click is
''' raised from OnMouseClick, from OnMouseDown for check buttons, and from OnKeyUp for Return or
''' Space. After a mouse click the control can clear the form's undo/redo by reflection and move
''' focus as MoveType says, and its size always follows the cached bitmap.
''' </summary>
Public Class ComHimaButton

    ''' <summary>
    ''' ボタンイメージ
    ''' </summary>
    Protected _Image As System.Drawing.Bitmap = Nothing
    '''<summary>
    ''' マウスがコントロール上にあるか
    ''' </summary>
    Protected _Hover As Boolean = False
    ''' <summary>
    ''' マウスのボタンが押されているか
    ''' </summary>
    Protected _MouseDown As Boolean = False
    ''' <summary>
    ''' スペースやエンターキーが押されているフラグ
    ''' </summary>
    Protected _KeyDown As Boolean = False
    ''' <summary>
    ''' OnClickイベント中フラグ
    ''' </summary>
    Protected _OnClickEvent As Boolean = False
    ''' <summary>
    ''' イメージ名
    ''' </summary>
    Protected _ImageName As String = ""
    ''' <summary>
    ''' キャプション
    ''' </summary>
    Protected _Caption As String = ""
    ''' <summary>
    ''' キャプション位置（X座標）
    ''' </summary>
    Protected _CaptionX As Integer = 0

    ''' <summary>
    ''' Vertical shift used only when CaptionPosition is -1: it moves a single centred line down, or
    ''' adds extra space between the '$'-separated lines.
    ''' </summary>
    Private _CaptionOffsetY As Integer = 0

    ''' <summary>
    ''' CaptionPosition の値：Right はアイコン幅（画像の高さ）のすぐ右から書く
    ''' </summary>
    Public Enum CaptionPositions As Integer
        ''' <summary>
        ''' CreateImage starts the text at image height plus this value, so with a 40-pixel-high
        ''' image, Right (1) puts the caption at x = 41.
        ''' </summary>
        Right = 1
    End Enum

    ''' <summary>
    ''' タブ遷移タイプ
    ''' </summary>
    Public Enum 遷移タイプ As Integer
        なし = 0
        次のコントロール = 1
        指定コントロール = 2
        ' Names the designer files use for the same kinds.
        遷移なし = なし
        下 = 次のコントロール
    End Enum

    ''' <summary>
    ''' タブ遷移タイプ（内部変数）
    ''' </summary>
    Private _MoveType As 遷移タイプ = 遷移タイプ.なし
    ''' <summary>
    ''' Focus target used after a click when MoveType is neither なし nor 次のコントロール; ignored while
    ''' Nothing.
    ''' </summary>
    Private _NextControl As System.Windows.Forms.Control = Nothing

    ''' <summary>
    ''' チェックボタンか
    ''' </summary>
    Protected _CheckButton As Boolean = False
    ''' <summary>
    ''' チェックボタンがチェックされているか
    ''' </summary>
    Protected _Checked As Boolean = False

    '''<summary>
    ''' アイコン表示
    ''' </summary>
    Protected _ShowIcon As Boolean = False

    ''' <summary>
    ''' アイコンイメージ
    ''' </summary>
    Protected _IconImage As String = ""

    '''<summary>
    ''' キャプション最大サイズ
    ''' </summary>
    Protected _MaximumCaptionSize As Integer = 0

    ''' <summary>
    ''' When nonzero, CreateImage switches to the menu layout, drawing this number and the caption
    ''' in a fixed font and colours instead of the usual caption.
    ''' </summary>
    Private _MenuButtonNo As Integer = 0

    ''' <summary>
    ''' ボタンがクリックされればコマンドを全て取り消せる
    ''' </summary>
    Private _UndoRedoAllClear As Boolean = False

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

        ' A transparent background lets areas outside the bitmap show the parent, and double
        ' buffering keeps the frequent CreateImage repaints from flickering.
        Me.BackColor = System.Drawing.Color.Transparent
        Me.DoubleBuffered = True
        ' TabStop lets the button take focus, which OnKeyDown and OnKeyUp need for Return/Space
        ' presses and CreateImage needs for its focused look.
        Me.TabStop = True

    End Sub
    ''' <summary>
    ''' イメージ名
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property ImageName() As String
        Get
            Return _ImageName
        End Get
        Set(ByVal value As String)
            _ImageName = value

            If Not (String.IsNullOrEmpty(_ImageName)) Then
                Call CreateImage()

                ' The control takes the bitmap's size, and OnSizeChanged snaps any later resize
                ' back to it.
                Me.Size = _Image.Size
            Else
                ' With no name the cached bitmap is released so OnPaint falls back to the base
                ' painting.
                If Not (_Image Is Nothing) Then _Image.Dispose()
                _Image = Nothing
            End If

            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' ボタンテキスト
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
            ' Without an ImageName there are no resources to draw on, so only the stored text
            ' changes until an image is set.
            If Not (String.IsNullOrEmpty(_ImageName)) Then
                Call CreateImage()
            End If

        End Set
    End Property

    ''' <summary>
    ''' キャプション位置（X座標）
    ''' </summary>
    ''' <remarks>0 = 中央揃え</remarks>
    <System.ComponentModel.DefaultValue(0)> _
    Public Property CaptionPosition() As Integer
        Get
            Return _CaptionX
        End Get
        Set(ByVal value As Integer)
            _CaptionX = value
            ' Unlike Caption, this rebuilds even when ImageName is empty.
            Call CreateImage()
        End Set
    End Property

    ''' <summary>
    ''' キャプション位置（Y座標）
    ''' </summary>
    <System.ComponentModel.DefaultValue(0)> _
    Public Property CaptionOffsetY() As Integer
        Get
            Return _CaptionOffsetY
        End Get
        Set(ByVal value As Integer)
            _CaptionOffsetY = value
            Call CreateImage()
        End Set
    End Property

    ''' <summary>
    ''' タブ移動先タイプ
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(遷移タイプ), "なし")> _
    Public Property MoveType() As 遷移タイプ
        Get
            Return _MoveType
        End Get
        Set(ByVal value As 遷移タイプ)
            _MoveType = value
        End Set
    End Property
    ''' <summary>
    ''' 移動先指定時の指定コントロール
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(System.Windows.Forms.Control), "Nothing")> _
    Public Property NextControl() As System.Windows.Forms.Control
        Get
            Return _NextControl
        End Get
        Set(ByVal value As System.Windows.Forms.Control)
            _NextControl = value
        End Set
    End Property

    ''' <summary>
    ''' チェックボタンか
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property CheckButton() As Boolean
        Get
            Return _CheckButton
        End Get
        Set(ByVal value As Boolean)
            _CheckButton = value
        End Set
    End Property

    ''' <summary>
    ''' チェックボタンがチェックされているか
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property Checked() As Boolean
        Get
            Return _Checked
        End Get
        Set(ByVal value As Boolean)
            _Checked = value

            If Not (String.IsNullOrEmpty(_ImageName)) Then
                Call CreateImage()
            End If

        End Set
    End Property

    ''' <summary>
    ''' When true, CreateImage clips a 32×32 circular icon at (4,4) onto the button bitmap.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property アイコン表示() As Boolean
        Get
            Return _ShowIcon
        End Get
        Set(ByVal value As Boolean)
            _ShowIcon = value

            Call CreateImage()
        End Set
    End Property

    ''' <summary>
    ''' File path of the icon; when empty, CreateImage uses a built-in resource picture instead.
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property IconImage() As String
        Get
            Return _IconImage
        End Get
        Set(ByVal value As String)
            _IconImage = value

            Call CreateImage()
        End Set
    End Property

    ''' <summary>
    ''' キャプション最大サイズ
    ''' </summary>
    <System.ComponentModel.DefaultValue(0)> _
    Public Property MaximumCaptionSize() As Integer
        Get
            Return _MaximumCaptionSize
        End Get
        Set(ByVal value As Integer)
            _MaximumCaptionSize = value

            ' Only repaints the old bitmap; the new limit takes effect the next time CreateImage
            ' runs.
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)> _
    Public Property メニューボタン番号() As Integer
        Get
            Return _MenuButtonNo
        End Get
        Set(ByVal value As Integer)
            _MenuButtonNo = value

            ' As with MaximumCaptionSize, the menu layout appears only on the next CreateImage.
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' ボタンがクリックされればコマンドを全て取り消せる
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property UNDOREDO全クリア() As Boolean
        Get
            Return _UndoRedoAllClear
        End Get
        Set(ByVal value As Boolean)
            _UndoRedoAllClear = value

        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' With no cached bitmap, for example while ImageName is empty, the base painting is used.
        If (_Image Is Nothing) Then
            MyBase.OnPaint(e)
        Else
            e.Graphics.DrawImage(_Image, 0, 0)
        End If

    End Sub
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)

        ' Setting Size here raises this handler again, but the second call finds the size already
        ' equal, so it does not loop.
        If Not (_Image Is Nothing) Then
            Me.Size = _Image.Size
        End If
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)

        If Not (String.IsNullOrEmpty(_ImageName)) Then
            '画像を再作成する
            Call CreateImage()
        End If
    End Sub
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        MyBase.OnEnabledChanged(e)

        If Not (String.IsNullOrEmpty(_ImageName)) Then
            ' The press and hover flags are cleared so that a re-enabled button does not come back
            ' looking pressed or hovered.
            _MouseDown = False
            _Hover = False

            '画像を再作成する
            Call CreateImage()
        End If
    End Sub
    Protected Overrides Sub OnForeColorChanged(ByVal e As System.EventArgs)
        MyBase.OnForeColorChanged(e)

        ' Fore colour only affects caption text, so the bitmap is rebuilt only when both an image
        ' and a caption exist.
        If Not (String.IsNullOrEmpty(_ImageName) OrElse String.IsNullOrEmpty(_Caption)) Then
            '画像を再作成する
            Call CreateImage()
        End If
    End Sub

    ''' <summary>
    ''' Left empty so the base Click does not fire on its own; Click is raised explicitly from the
    ''' mouse and key handlers below.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Guard against re-entry while a Click raised from this method is still running; the flag
        ' is set just before MyBase.OnClick and cleared after it.
        If _OnClickEvent = True Then
            '　フォーカスが他に移動してクリックされずにイベントが再度走ったので無視
            Exit Sub
        End If

        If (Not (Me.Enabled)) Then
            ' 無効なボタンならクリックできない
            MyBase.OnMouseClick(e)
            Exit Sub
        End If

        If Not (e.Button = System.Windows.Forms.MouseButtons.Left) Then
            ' 左クリック以外なら無視
            MyBase.OnMouseClick(e)
            Exit Sub
        End If

        ' Focusing first makes the previous control validate; if validation keeps focus elsewhere,
        ' ActiveControl is not this button and the click is dropped.
        If (Me.CausesValidation) Then
            ' Validatingの際にフォーカスが移動した場合
            Me.Focus()
            If (Me.FindForm().ActiveControl IsNot Me) Then
                _Hover = False
                Exit Sub

            End If
        End If

        MyBase.OnMouseClick(e)

        ' Wait cursor is shown for the duration of the Click handlers and reset to Default
        ' afterwards.
        If Not (Me.FindForm() Is Nothing) Then
            ' スレッドの都合で一度イベント内でもカーソルを変更しないと動作しないことあり
            Me.FindForm().Cursor = System.Windows.Forms.Cursors.WaitCursor

        End If

        ' Check buttons are left out here because their Click was already raised in OnMouseDown.
        If Not (_CheckButton) Then
            ' チェックボタンでない場合はOnClickを仮想イベントとして発生する
            _OnClickEvent = True

            MyBase.OnClick(System.EventArgs.Empty)

            'UNDO/REDOのクリアのチェック
            If (_UndoRedoAllClear) Then
                Dim frm As System.Windows.Forms.Form = Me.FindForm()
                If (frm IsNot Nothing) Then
                    Try
                        ' Calls a method named AllClearUndoRedo on the owning form by reflection;
                        ' any exception, including the method being absent, is swallowed so the
                        ' click still completes.
                        frm.GetType().InvokeMember("AllClearUndoRedo", Reflection.BindingFlags.InvokeMethod, Nothing, frm, Nothing)
                    Catch ex As System.Exception
                    End Try
                End If
            End If
            _OnClickEvent = False
        End If

        If Not (Me.FindForm() Is Nothing) Then
            Me.FindForm().Cursor = System.Windows.Forms.Cursors.Default
        End If

        ' Focus moves only after Click handlers and the undo/redo clear have run.
        If (_MoveType <> 遷移タイプ.なし) Then
            If (_MoveType = 遷移タイプ.次のコントロール) Then
                ' Moves forward to the next tab-stop control, searching nested containers and
                ' wrapping around at the end.
                Me.FindForm().SelectNextControl(Me, True, True, True, True)
            ElseIf (_NextControl IsNot Nothing) Then
                _NextControl.Focus()
            End If

        End If

        ' Without validation the focus may stay here and MouseLeave may not clear the hover look,
        ' so it is reset directly.
        If Not (Me.CausesValidation) Then
            ' UNDO用の対応（Validateされない場合コントロール外クリックでLeaveされない）
            _Hover = False
            Call CreateImage()
        End If

    End Sub
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)

        '画像の再作成
        Call CreateImage()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)

        '画像の再作成
        Call CreateImage()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)

        If (Not (Me.Enabled)) Then
            ' 無効状態ならスルー
            Exit Sub
        End If

        If (_Hover) Then
            _Hover = False

            '画像の再作成
            Call CreateImage()
        End If

    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The base handler, and with it MouseDown subscribers, runs only on this path.
        If (Me.CausesValidation) Then
            ' Validatingの際にフォーカスが移動した場合
            MyBase.OnMouseDown(e)

            If (Me.FindForm().ActiveControl IsNot Me) Then
                _Hover = False
                ' A message shown while validating took the mouse-up, so the capture taken for this
                ' press is let go; else every later click anywhere comes back here.
                Me.Capture = False
                Exit Sub

            End If

        End If

        If (Not (Me.Enabled)) Then
            ' 無効なボタンならクリックできない
            Exit Sub
        End If

        If Not (e.Button = System.Windows.Forms.MouseButtons.Left) Then
            ' 左クリック以外なら無視
            Exit Sub
        End If

        ' A normal button only shows the pressed image here, and its Click comes later from
        ' OnMouseClick.
        If Not (_CheckButton) Then
            _MouseDown = True
        Else
            ' A check button becomes checked and raises Click on its first press; pressing it
            ' again while checked does nothing, and it can only be unchecked through the Checked
            ' property.
            If Not (_Checked) Then
                _Checked = True
                MyBase.OnClick(System.EventArgs.Empty)
            End If
        End If

        '画像を再作成する
        Call CreateImage()

    End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)

        If (Not (Me.Enabled)) Then
            ' 無効なボタンならスルー
            Exit Sub
        End If

        If Not (e.Button = System.Windows.Forms.MouseButtons.Left) Then
            ' 左クリック以外なら無視
            Exit Sub
        End If

        ' Clearing the flag lets CreateImage show the hover or normal image again.
        _MouseDown = False

        ' 画像を再作成する
        Call CreateImage()

    End Sub
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)

        If (Not (Me.Enabled)) Then
            ' 無効なボタンならスルー
            Exit Sub
        End If

        If Not (_Hover) Then
            _Hover = True

            '画像を再作成する
            Call CreateImage()
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Only an unmodified Return or Space counts as a press, so combinations such as
        ' Shift+Space leave the button alone.
        If Not (e.Alt) AndAlso Not (e.Control) AndAlso Not (e.Shift) Then
            If (e.KeyCode = System.Windows.Forms.Keys.Return) OrElse (e.KeyCode = System.Windows.Forms.Keys.Space) Then
                _KeyDown = True
                ' 画像を再作成する
                Call CreateImage()

                ' Suppressing the key press keeps Return or Space from reaching other handling as
                ' a character.
                e.SuppressKeyPress = True

            End If
        End If

        MyBase.OnKeyDown(e)

    End Sub
    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        If Not (e.Alt) AndAlso Not (e.Control) AndAlso Not (e.Shift) Then
            If (e.KeyCode = System.Windows.Forms.Keys.Return) OrElse (e.KeyCode = System.Windows.Forms.Keys.Space) Then
                ' The flag is copied before clearing, so Click fires only when this control also
                ' saw the key-down; a Return that moved focus here from another control gives no
                ' Click on its key-up.
                Dim bKeyDown As Boolean = _KeyDown

                _KeyDown = False

                '画像を再作成する
                Call CreateImage()

                If (bKeyDown) Then
                    MyBase.OnClick(System.EventArgs.Empty)
                End If

                e.SuppressKeyPress = True

            End If
        End If

        MyBase.OnKeyUp(e)

    End Sub

    ''' <summary>
    ''' ボタンの画像を作成
    ''' </summary>
    Protected Overridable Sub CreateImage()
        Dim imgB As System.Drawing.Bitmap
        Dim strImageName As String

        If (Me.Enabled) Then
            ' Suffix priority: checked check button _3, idle _1, mouse or key pressed _3, hovered
            ' or merely focused _2, and disabled _4.
            If (_CheckButton) AndAlso (_Checked) Then
                ' チェックされている
                strImageName = _ImageName & "_3"

            ElseIf (Not (_MouseDown) AndAlso (Not (_Hover)) AndAlso Not (Me.Focused) AndAlso Not (_KeyDown)) Then
                strImageName = _ImageName & "_1"

            Else
                If (_MouseDown) OrElse (_KeyDown) Then
                    ' マウスダウン
                    strImageName = _ImageName & "_3"

                Else
                    'マウスオーバー
                    strImageName = _ImageName & "_2"

                End If
            End If
        Else
            ' 使用不可
            strImageName = _ImageName & "_4"

        End If

        ' If the state image is missing, the _1 image is used; if that is missing too, imgB stays
        ' Nothing and the red fallback bitmap is built below.
        imgB = My.Resources.ResourceManager.GetObject(strImageName, My.Resources.Culture)
        If (imgB Is Nothing) Then
            imgB = My.Resources.ResourceManager.GetObject(_ImageName & "_1", My.Resources.Culture)
        End If

        ' The old composite is released before being replaced on every rebuild.
        If Not (_Image Is Nothing) Then
            _Image.Dispose()
        End If

        If Not (imgB Is Nothing) Then
            ' Captions and icons are drawn on a fresh copy, so the resource bitmap itself is not
            ' painted on.
            _Image = New System.Drawing.Bitmap(imgB)

            If (_ShowIcon) Then
                Dim bmpIcon As System.Drawing.Bitmap = Nothing
                If (String.IsNullOrEmpty(_IconImage)) Then
                    bmpIcon = My.Resources.ResourceManager.GetObject("アバターサンプル_小", My.Resources.Culture)
                Else
                    Try
                        ' A path that cannot be loaded just leaves the icon out instead of
                        ' stopping the rebuild.
                        bmpIcon = System.Drawing.Image.FromFile(_IconImage)
                    Catch excp As System.Exception
                        bmpIcon = Nothing

                    End Try

                End If

                If Not (bmpIcon Is Nothing) Then
                    Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(_Image)
                        Dim path As New System.Drawing.Drawing2D.GraphicsPath
                        path.StartFigure()
                        ' The ellipse clip trims the square icon to a circle of diameter 32 inside
                        ' a 4-pixel margin.
                        path.AddEllipse(4, 4, 32, 32)
                        path.CloseFigure()
                        g.SetClip(path)

                        g.DrawImage(bmpIcon, 4, 4, 32, 32)

                    End Using

                    ' Only the bitmap loaded from a file is disposed here; the resource bitmap
                    ' used for the empty path is left as it is.
                    If Not (String.IsNullOrEmpty(_IconImage)) Then
                        bmpIcon.Dispose()

                    End If
                End If

            End If

            If Not (String.IsNullOrEmpty(_Caption)) Then
                ' A menu number of 0 means the normal caption layout; any other value uses the
                ' fixed menu layout.
                If (_MenuButtonNo = 0) Then
                    ' CaptionPosition -1 selects centred text that may span several lines
                    ' separated by '$'.
                    If (_CaptionX = -1) Then
                        ' 複数行の縦方向中央揃え
                        Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(_Image)
                            Dim buttonCaption() As String = _Caption.Split("$"c)
                            ' Line height is the font height rounded up; for example, 15.2 becomes
                            ' 16.
                            Dim sHeight As Integer = Math.Ceiling(Me.Font.GetHeight)
                            Dim cs As New System.Drawing.StringFormat
                            cs.Alignment = StringAlignment.Center
                            cs.LineAlignment = StringAlignment.Center

                            ' A caption without '$' is centred both ways in the whole bitmap,
                            ' moved down by CaptionOffsetY.
                            If (buttonCaption.Length = 1) Then
                                ' 1行なら1行表示
                                Dim rc As New System.Drawing.Rectangle(0, _CaptionOffsetY, _Image.Width, _Image.Height)
                                g.DrawString(_Caption, Me.Font, New System.Drawing.SolidBrush(Me.ForeColor), rc, cs)

                            Else
                                ' マルチ行設定
                                Dim Top As Integer = 1
                                For Each linetext As String In _Caption.Split("$"c)
                                    Dim rc As New System.Drawing.Rectangle(0, Top, _Image.Width, sHeight)
                                    g.DrawString(linetext, Me.Font, New System.Drawing.SolidBrush(Me.ForeColor), rc, cs)

                                    ' Each line gets a band of sHeight pixels, and the next band
                                    ' starts sHeight plus CaptionOffsetY lower; with 16 and 2, the
                                    ' tops are 1, 19, 37.
                                    Top = Top + (sHeight + _CaptionOffsetY)

                                Next

                            End If

                        End Using

                    Else
                        Dim p As Integer
                        ' CaptionPosition 0 starts the text at half the image height, for example
                        ' x = 20 on a 40-pixel-high image; other values start at height plus the
                        ' value, past a square icon area.
                        If (_CaptionX = 0) Then
                            p = CInt((_Image.Size.Height) / 2)
                        Else
                            p = _Image.Size.Height + _CaptionX
                        End If

                        Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(_Image)

                            Dim cfont As System.Drawing.Font = Me.Font
                            ' The loop shrinks the font one point at a time until the caption,
                            ' measured with a 1000-pixel layout width, rounds to no more than the
                            ' limit; for example, a 130-pixel caption with limit 100 drops from 12
                            ' pt to 11 pt and so on.
                            If (_MaximumCaptionSize <> 0) Then
                                While (True)
                                    Dim sizeF As System.Drawing.SizeF = g.MeasureString(_Caption, cfont, 1000)
                                    If (Math.Round(sizeF.Width) <= _MaximumCaptionSize) Then
                                        Exit While

                                    End If
                                    cfont = New System.Drawing.Font(Me.Font.FontFamily, cfont.SizeInPoints - 1, cfont.Style)
                                End While

                            End If

                            Dim sHeight As Integer = Math.Ceiling(cfont.GetHeight)
                            ' Vertical centring: a 40-pixel image with a 16-pixel line gives top
                            ' 12.
                            Dim top As Integer = CInt((_Image.Size.Height - sHeight) / 2)
                            g.DrawString(_Caption, cfont, New System.Drawing.SolidBrush(Me.ForeColor), p, top)

                        End Using

                    End If

                Else
                    ' メニューボタン
                    Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(_Image)
                        ' The menu number is converted to full-width characters and drawn at
                        ' (7,6), with the caption after it at x = 37 in the same bold 12-point
                        ' font.
                        g.DrawString(StrConv(_MenuButtonNo.ToString(), VbStrConv.Wide), New System.Drawing.Font("メイリオ", 12, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.WhiteSmoke, 7, 6)

                        Using br As System.Drawing.Brush = New System.Drawing.SolidBrush(Color.FromArgb(CType(146, Byte), CType(128, Byte), CType(91, Byte)))
                            g.DrawString(_Caption, New System.Drawing.Font("メイリオ", 12, System.Drawing.FontStyle.Bold), br, 37, 6)

                        End Using


                    End Using

                End If

            End If

        Else
            ' 画像が読み込めなかったらテキストをのせただけのビットマップを作成
            _Image = New System.Drawing.Bitmap(Me.Size.Width, Me.Size.Height)
            ' Fallback when no image resource exists: a red bitmap of the current size with
            ' ImageName written in white, starting at half the height and centred vertically.
            Dim sHeight As Integer = Math.Ceiling(Me.Font.GetHeight)
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(_Image)
                Dim top As Integer = CInt((_Image.Size.Height - sHeight) / 2)
                g.FillRectangle(New System.Drawing.SolidBrush(System.Drawing.Color.Red), Me.ClientRectangle)
                g.DrawString(_ImageName, Me.Font, New System.Drawing.SolidBrush(System.Drawing.Color.White), CInt(_Image.Size.Height / 2), top)

            End Using

        End If

        ' Every rebuild ends with a repaint, so callers only need to call CreateImage.
        Me.Invalidate()

    End Sub

    '''<summary>
    ''' 画像を取得
    ''' </summary>
    ''' <param name="strImageName">画像名</param>
    Public Shared Function GetButtonImages(ByVal strImageName As String) As System.Drawing.Bitmap()

        ' Fetches the first three state images (_1, _2, _3) for the given name; _4 is not
        ' included.
        Dim bmp1 As System.Drawing.Bitmap = My.Resources.ResourceManager.GetObject(strImageName & "_1", My.Resources.Culture)
        Dim bmp2 As System.Drawing.Bitmap = My.Resources.ResourceManager.GetObject(strImageName & "_2", My.Resources.Culture)
        Dim bmp3 As System.Drawing.Bitmap = My.Resources.ResourceManager.GetObject(strImageName & "_3", My.Resources.Culture)

        ' rtn(2) declares three elements, 0 to 2; entries are Nothing for any missing resource.
        Dim rtn(2) As System.Drawing.Bitmap

        rtn(0) = bmp1
        rtn(1) = bmp2
        rtn(2) = bmp3

        Return rtn

    End Function

End Class
