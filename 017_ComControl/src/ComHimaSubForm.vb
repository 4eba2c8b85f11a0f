' Gives a form a painted title strip with rounded top corners, side borders and a filled inner
' area, all drawn into one cached bitmap that OnPaint copies to the screen. Every appearance
' property setter, and every change of size, font or back color, rebuilds that bitmap through
' CreateImage, which does nothing while ImageUpdateMode is off or the bitmap is missing. The mouse
' handlers share _DownFlag, _DownPoint and _ResizeType: hovering picks the cursor and resize type,
' pressing records a screen point, and dragging either moves the form or widens it from the left
' or right edge. Each instance also hooks the application-wide exception events to log and report
' errors, and unhooks them when it closes.
Imports System.ComponentModel

Public Class ComHimaSubForm

#Region "変数の定義"

    ''' <summary>
    ''' Cached client-sized bitmap holding the whole painted surface; it is replaced on resize and
    ''' disposed and set to Nothing in OnClosed, which is what OnVisibleChanged checks to rebuild
    ''' it.
    ''' </summary>
    Private _Image As System.Drawing.Image = Nothing
    Private _TitleBackColor As タイトルカラー = タイトルカラー.オレンジ
    Private _TitleForeColor As Color = Color.White
    Private _TitleSring As String = "タイトル"
    Private _Radius As Integer = 10
    Private _TitleHeight As Integer = 38
    Private _IconImage As String = ""
    Private _BorderWidth As Integer = 4
    ''' <summary>
    ''' While False, size changes keep the old bitmap and CreateImage skips drawing, so several
    ''' properties can be changed without repainting each time.
    ''' </summary>
    Private _ImageUpdateMode As Boolean = True
    Private _AllowResize As Boolean = False
    Private _MinimumWidth As Integer = 20
    Private _MinimumHeight As Integer = 20
    Private _MaximumWidth As Integer = 2000
    Private _MaximumHeight As Integer = 2000
    ''' <summary>
    ''' True only between a press that OnMouseDown accepts and the next mouse up; OnMouseMove
    ''' ignores left-button moves while it is False.
    ''' </summary>
    Private _DownFlag As Boolean = False
    ''' <summary>
    ''' Last pointer position in screen coordinates, updated after each drag step so every move
    ''' applies only the delta since the previous event.
    ''' </summary>
    Private _DownPoint As Point
    ''' <summary>
    ''' Set by hovering near a side edge, not by pressing, and read while dragging to choose between
    ''' moving and resizing.
    ''' </summary>
    Private _ResizeType As EnumResizeType = EnumResizeType.None
    Private _ArrangeValue As Integer = 0

#End Region

#Region "リサイズのタイプ"
    ''' <summary>
    ''' Edge the pointer is over when a resize can start.
    ''' </summary>
    Enum EnumResizeType

        ''' <summary>
        ''' 使用しない場合
        ''' </summary>
        ''' <remarks></remarks>
        None

        ''' <summary>
        ''' 左部分
        ''' </summary>
        ''' <remarks></remarks>
        Left

        ''' <summary>
        ''' 右部分
        ''' </summary>
        ''' <remarks></remarks>
        Right

        ''' <summary>
        ''' 左下
        ''' </summary>
        ''' <remarks></remarks>
        LeftBottom

        ''' <summary>
        ''' 右下
        ''' </summary>
        ''' <remarks></remarks>
        RightBottom

        ''' <summary>
        ''' 下部分
        ''' </summary>
        ''' <remarks></remarks>
        Bottom
    End Enum

#End Region

#Region "タイトルカラー"
    ''' <summary>
    ''' Title strip colors; the aliases after the first seven kinds share their numeric value with
    ''' the kind they are set to, so code that tests a kind also matches every alias of it.
    ''' </summary>
    Enum タイトルカラー

        ''' <summary>
        ''' オレンジ
        ''' </summary>
        ''' <remarks></remarks>
        オレンジ

        ''' <summary>
        ''' グリーン
        ''' </summary>
        ''' <remarks></remarks>
        グリーン

        ''' <summary>
        ''' グレー
        ''' </summary>
        ''' <remarks></remarks>
        グレー

        ''' <summary>
        ''' ピンク
        ''' </summary>
        ''' <remarks></remarks>
        ピンク

        ''' <summary>
        ''' ブルー
        ''' </summary>
        ''' <remarks></remarks>
        ブルー

        ''' <summary>
        ''' イエロー
        ''' </summary>
        ''' <remarks></remarks>
        イエロー

        ''' <summary>
        ''' ブラウン
        ''' </summary>
        ''' <remarks></remarks>
        ブラウン

        ' Kinds of their own that the screens name.
        赤
        紫
        マゼンダ
        ベージュ
        藁色
        メイン系100
        タイトル画像なし
        ' Names the screens use for the same kinds.
        Blue = ブルー
        青 = ブルー
        水 = ブルー
        水色 = ブルー
        Sora = ブルー
        シアン = ブルー
        MistBlue = ブルー
        スカイブルー = ブルー
        緑 = グリーン
        緑色 = グリーン
        黄緑 = グリーン
        Gray = グレー
        Pink = ピンク
        桃色 = ピンク
        Yellow = イエロー
        黄 = イエロー
        黄色 = イエロー
        Red = 赤
        パープル = 紫
        アメジスト = 紫
        プラム = 紫
    End Enum

#End Region

#Region "中身の設定"
    ''' <summary>
    ''' Each setter below stores its value and then calls CreateImage so the cached bitmap shows the
    ''' change at once.
    ''' </summary>
    <DefaultValue(GetType(タイトルカラー), "オレンジ")> _
    Public Property TitleBackColor() As タイトルカラー
        Get
            Return _TitleBackColor
        End Get
        Set(ByVal value As タイトルカラー)
            _TitleBackColor = value
            CreateImage()
        End Set
    End Property

    <DefaultValue(GetType(Color), "White")> _
    Public Property TitleForeColor() As Color
        Get
            Return _TitleForeColor
        End Get
        Set(ByVal value As Color)
            _TitleForeColor = value
            CreateImage()
        End Set
    End Property

    <DefaultValue("タイトル")> _
    Public Property TitleString() As String
        Get
            Return _TitleSring
        End Get
        Set(ByVal value As String)
            ' Also copies the title into the form's Text, so the caption and the painted title
            ' match.
            _TitleSring = value
            Me.Text = value
            CreateImage()
        End Set
    End Property

    <DefaultValue(10)> _
    Public Property Radius() As Integer
        Get
            Return _Radius
        End Get
        Set(ByVal value As Integer)
            _Radius = value
            CreateImage()
        End Set
    End Property

    <DefaultValue(38)> _
    Public Property TitleHeight() As Integer
        Get
            Return _TitleHeight
        End Get
        Set(ByVal value As Integer)
            ' While an icon is set, the requested height is ignored because IconImage already
            ' sized the strip from the icon's height; the bitmap is still rebuilt.
            If String.IsNullOrEmpty(_IconImage) = True Then
                _TitleHeight = value
            End If
            CreateImage()
        End Set
    End Property

    <DefaultValue("")> _
    Public Property IconImage() As String
        Get
            Return _IconImage
        End Get
        Set(ByVal value As String)
            _IconImage = value
            ' Looks up a resource by this name; if none is found, the title height is left as it
            ' was.
            Dim Bitmap_Image As Bitmap = My.Resources.ResourceManager.GetObject(_IconImage, My.Resources.Culture)
            If Bitmap_Image IsNot Nothing Then
                ' Leaves 4 pixels above and below the icon, which CreateImage draws at y 4; a 24
                ' pixel icon gives a 32 pixel title strip.
                _TitleHeight = Bitmap_Image.Height + 8
            End If
            CreateImage()
        End Set
    End Property

    <DefaultValue(4)> _
    Public Property BorderWidth() As Integer
        Get
            Return _BorderWidth
        End Get
        Set(ByVal value As Integer)
            _BorderWidth = value
            CreateImage()
        End Set
    End Property

    ''' <summary>ArrangeControl使用時にエリアの幅を保つ為の値を保持します</summary>
    ''' <remarks></remarks>
    <DefaultValue(0)> _
    Public Property ArrangeValue() As Integer
        Get
            Return _ArrangeValue
        End Get

        Set(ByVal value As Integer)
            ' Stacks the visible child controls from top to bottom below the title strip, with
            ' value pixels between them, then fits the form around them.
            Dim Max_Width As Integer = 0
            Dim Top_Pos As Integer = Me.TitleHeight

            Dim lstVisible As New List(Of Control)
            For i As Integer = 0 To Me.Controls.Count - 1
                If Me.Controls(i).Visible = True Then
                    lstVisible.Add(Me.Controls(i))
                End If
            Next

            ' Reorders so that controls with a higher child index come first; visible controls at
            ' child indexes 0, 1 and 2 end up in the order 2, 1, 0.
            For i As Integer = 0 To lstVisible.Count - 1
                For j As Integer = i + 1 To lstVisible.Count - 1
                    Dim t = lstVisible(i)
                    Dim b = lstVisible(j)
                    Dim x = Me.Controls.GetChildIndex(t)
                    Dim y = Me.Controls.GetChildIndex(b)
                    If x < y Then
                        lstVisible(i) = b
                        lstVisible(j) = t
                    End If
                Next
            Next

            ' With value 5, TitleHeight 38, BorderWidth 4 and two controls 100x20 and 120x30: the
            ' first goes to (4,38) and Top_Pos becomes 63, the second to (4,63) and Top_Pos
            ' becomes 98.
            For i As Integer = 0 To lstVisible.Count - 1
                If lstVisible(i).Width > Max_Width Then
                    Max_Width = lstVisible(i).Width
                End If
                lstVisible(i).Location = New Point(Me.BorderWidth, Top_Pos)
                Top_Pos += value + lstVisible(i).Height
            Next

            ' The last gap is taken back off; with the numbers above the size is 128 by 97.
            Me.Size = New Size((Max_Width + (Me.BorderWidth * 2)), (Top_Pos - value) + Me.BorderWidth)
            ' Sets every child, hidden ones included, to the widest visible width so they line up.
            For i As Integer = Me.Controls.Count - 1 To 0 Step -1
                Me.Controls.Item(i).Size = New Size(Max_Width, Me.Controls.Item(i).Height)
            Next

            ' Hook for derived forms to lay out their own panels once the stacking is done.
            ResizePanel()
        End Set
    End Property

    <DefaultValue(True)> _
    <Browsable(False)> _
    Public Property ImageUpdateMode() As Boolean
        Get
            Return _ImageUpdateMode
        End Get
        Set(ByVal value As Boolean)
            _ImageUpdateMode = value
        End Set
    End Property

    ''' <summary>
    ''' Only turns on the edge cursor detection in OnMouseMove; the form can still be dragged by its
    ''' title when this is False.
    ''' </summary>
    <DefaultValue(False)> _
    Public Property リサイズ() As Boolean
        Get
            Return _AllowResize
        End Get
        Set(ByVal value As Boolean)
            _AllowResize = value
        End Set
    End Property

    ''' <summary>
    ''' The width limits are applied only while dragging a left or right edge; the height limits are
    ''' not read anywhere in this class.
    ''' </summary>
    <DefaultValue(20)> _
    Public Property 最小幅() As Integer
        Get
            Return _MinimumWidth
        End Get
        Set(ByVal value As Integer)
            _MinimumWidth = value
        End Set
    End Property

    <DefaultValue(20)> _
    Public Property 最小高さ() As Integer
        Get
            Return _MinimumHeight
        End Get
        Set(ByVal value As Integer)
            _MinimumHeight = value
        End Set
    End Property

    <DefaultValue(2000)> _
    Public Property 最大幅() As Integer
        Get
            Return _MaximumWidth
        End Get
        Set(ByVal value As Integer)
            _MaximumWidth = value
        End Set
    End Property

    <DefaultValue(2000)> _
    Public Property 最大高さ() As Integer
        Get
            Return _MaximumHeight
        End Get
        Set(ByVal value As Integer)
            _MaximumHeight = value
        End Set
    End Property

#End Region

#Region "コンストラクタ"
    Public Sub New()
        MyBase.New()
        ' These handlers are application-wide, so every open instance of this form runs its own
        ' copy for each unhandled exception until OnClosing removes them.
        AddHandler Application.ThreadException, AddressOf Application_ThreadException
        AddHandler System.Threading.Thread.GetDomain.UnhandledException, AddressOf Application_UnhandledException
        InitializeComponent()
        DoubleBuffered = True
        Me.Font = New Font("メイリオ", 13.0F, FontStyle.Bold)
        ' The bitmap must exist before CreateImage, which returns at once while _Image is Nothing.
        _Image = New Bitmap(ClientSize.Width, ClientSize.Height)
        CreateImage()
    End Sub
#End Region

#Region "クラススタイル"
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim ret As CreateParams = MyBase.CreateParams
            ' Adds a fixed bit to the window class style taken from the base form.
            ret.ClassStyle = ret.ClassStyle + 131072
            Return ret
        End Get
    End Property

#End Region

#Region "OnShown"
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        Me.ShowIcon = True
        ' Sets the icon from resources each time the form is first shown.
        Me.Icon = My.Resources.hima
    End Sub

#End Region

#Region "画像を描く"
    ''' <summary>
    ''' The base paint is not called; the whole surface comes from the cached bitmap, offset by
    ''' AutoScrollPosition, which is zero or negative when scrolled.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If _Image Is Nothing Then
            Return
        End If
        e.Graphics.DrawImage(_Image, Me.AutoScrollPosition.X, Me.AutoScrollPosition.Y)
    End Sub
#End Region

#Region "サイズを変更した時に実行する"
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        If _ImageUpdateMode = False Then
            Exit Sub
        End If
        ' A bitmap cannot be created with a zero width or height, so a minimized or collapsed form
        ' keeps the old one.
        If ClientSize.Width = 0 OrElse ClientSize.Height = 0 Then
            Exit Sub
        End If
        If Not _Image Is Nothing Then
            ' The old bitmap is disposed before being replaced so its GDI memory is not left for
            ' the finalizer.
            _Image.Dispose()
        End If
        _Image = New Bitmap(ClientSize.Width, ClientSize.Height)
        CreateImage()
    End Sub
#End Region

#Region "フォントを変更した時に実行する"
    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)
        CreateImage()
    End Sub
#End Region

#Region "バックカラーを変更したときに実行する"
    Protected Overrides Sub OnBackColorChanged(ByVal e As System.EventArgs)
        MyBase.OnBackColorChanged(e)
        ' The inner area is filled with BackColor, so it must be redrawn; the check skips the case
        ' where the bitmap was already released.
        If _Image IsNot Nothing Then
            CreateImage()
        End If
    End Sub
#End Region

#Region "OnClosing(終了前処理)"
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        ' Handlers stay attached if closing was cancelled, because the form stays open and still
        ' needs them.
        If Not e.Cancel Then
            RemoveHandler Application.ThreadException, AddressOf Application_ThreadException
            RemoveHandler System.Threading.Thread.GetDomain.UnhandledException, AddressOf Application_UnhandledException
        End If
    End Sub
#End Region

#Region "OnClosed(廃棄処理)"
    Protected Overrides Sub OnClosed(e As EventArgs)
        MyBase.OnClosed(e)
        If Me._Image IsNot Nothing Then
            Me._Image.Dispose()
            ' Setting Nothing makes OnPaint and CreateImage skip drawing and lets OnVisibleChanged
            ' tell a closed form from one that was only hidden.
            Me._Image = Nothing
        End If
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        ' A form shown again after closing gets its handlers and bitmap back.
        If Me.Visible AndAlso _Image Is Nothing Then
            AddHandler Application.ThreadException, AddressOf Application_ThreadException
            AddHandler System.Threading.Thread.GetDomain.UnhandledException, AddressOf Application_UnhandledException
            If ClientSize.Width > 0 AndAlso ClientSize.Height > 0 Then
                _Image = New Bitmap(ClientSize.Width, ClientSize.Height)
                CreateImage()
            End If
        End If
        MyBase.OnVisibleChanged(e)
    End Sub
#End Region

#Region "パスの取得"
    ''' <summary>
    ''' Builds the form outline with rounded top corners of radius _Radius and square bottom
    ''' corners; each arc's bounding box is 2 times _Radius wide, so Radius 10 gives 20x20 corner
    ''' boxes.
    ''' </summary>
    Private Function GetFormPath() As System.Drawing.Drawing2D.GraphicsPath
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath()
        gp.StartFigure()
        gp.AddArc(Me.ClientRectangle.Left, Me.ClientRectangle.Top, _Radius * 2, _Radius * 2, 180, 90)
        gp.AddLine(Me.ClientRectangle.Left + _Radius, Me.ClientRectangle.Top, Me.ClientRectangle.Right - _Radius, Me.ClientRectangle.Top)
        gp.AddArc(Me.ClientRectangle.Right - _Radius * 2, Me.ClientRectangle.Top, _Radius * 2, _Radius * 2, 270, 90)
        gp.AddLine(Me.ClientRectangle.Right, Me.ClientRectangle.Top + _Radius, Me.ClientRectangle.Right, Me.ClientRectangle.Bottom)
        gp.AddLine(Me.ClientRectangle.Right, Me.ClientRectangle.Bottom, Me.ClientRectangle.Left, Me.ClientRectangle.Bottom)
        gp.AddLine(Me.ClientRectangle.Left, Me.ClientRectangle.Bottom, Me.ClientRectangle.Left, Me.ClientRectangle.Top + _Radius)
        gp.CloseFigure()
        Return gp
    End Function

    Private Function GetTitlePath() As System.Drawing.Drawing2D.GraphicsPath
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath()
        gp.StartFigure()
        gp.AddArc(Me.ClientRectangle.Left, Me.ClientRectangle.Top, _Radius * 2, _Radius * 2, 180, 90)
        gp.AddLine(Me.ClientRectangle.Left + _Radius, Me.ClientRectangle.Top, Me.ClientRectangle.Right - _Radius, Me.ClientRectangle.Top)
        gp.AddArc(Me.ClientRectangle.Right - _Radius * 2, Me.ClientRectangle.Top, _Radius * 2, _Radius * 2, 270, 90)
        gp.AddLine(Me.ClientRectangle.Right, Me.ClientRectangle.Top + _Radius, Me.ClientRectangle.Right, Me.ClientRectangle.Top + _TitleHeight)
        gp.AddLine(Me.ClientRectangle.Right, Me.ClientRectangle.Top + _TitleHeight, Me.ClientRectangle.Left, Me.ClientRectangle.Top + _TitleHeight)
        gp.AddLine(Me.ClientRectangle.Left, Me.ClientRectangle.Top + _TitleHeight, Me.ClientRectangle.Left, Me.ClientRectangle.Top + _Radius)
        gp.CloseFigure()
        Return gp
    End Function
#End Region

#Region "画像の作成"
    ''' <summary>
    ''' Paints in three layers: the transparency key color over the whole client area, the rounded
    ''' outline in the title color, then the inner rectangle in BackColor, which leaves the title
    ''' strip and the side and bottom borders in the title color.
    ''' </summary>
    Private Sub CreateImage()
        If _ImageUpdateMode = False OrElse _Image Is Nothing Then
            Exit Sub
        End If
        ' Kinds with no case below, such as 赤 or 紫 and their aliases, keep this default orange.
        Dim col As Color = Color.Orange
        Select Case _TitleBackColor
            Case タイトルカラー.オレンジ
                col = Color.FromArgb(245, 150, 0)
            Case タイトルカラー.グリーン
                col = Color.FromArgb(65, 165, 130)
            Case タイトルカラー.グレー
                col = Color.FromArgb(120, 120, 120)
            Case タイトルカラー.ピンク
                col = Color.FromArgb(235, 105, 100)
            Case タイトルカラー.ブルー
                col = Color.FromArgb(105, 170, 215)
            Case タイトルカラー.イエロー
                col = Color.FromArgb(255, 240, 155)
            Case タイトルカラー.ブラウン
                col = Color.FromArgb(110, 90, 70)
        End Select
        Using g As Graphics = Graphics.FromImage(_Image)
            Using bk As New SolidBrush(TransparencyKey)
                g.FillRectangle(bk, Me.ClientRectangle) ' 背景色にする
            End Using
            Using fp As System.Drawing.Drawing2D.GraphicsPath = GetFormPath(), tb As New SolidBrush(col), pn As New Pen(col, 1) ' フォームパス取得
                g.FillPath(tb, fp)  ' タイトル色を塗る
                g.DrawPath(pn, fp) ' 枠線を付ける.
            End Using

            '内部を塗る
            Dim iB_LEFT As Integer = _BorderWidth
            ' With a 300x200 client area, BorderWidth 4 and TitleHeight 38, the inner rectangle is
            ' (4,38) sized 292x158.
            Dim iB_TOP As Integer = _TitleHeight
            Dim iB_WIDTH As Integer = ClientSize.Width - (2 * _BorderWidth)
            Dim iB_HEIGHT As Integer = ClientSize.Height - _TitleHeight - _BorderWidth
            Using ib As New SolidBrush(Me.BackColor)
                g.FillRectangle(ib, New Rectangle(iB_LEFT, iB_TOP, iB_WIDTH, iB_HEIGHT))
            End Using

            Dim fonty As Integer
            '文字位置設定
            Dim xPt As Integer = 32
            If String.IsNullOrEmpty(_IconImage) = False Then
                Dim Bitmap_Image As Bitmap = My.Resources.ResourceManager.GetObject(_IconImage, My.Resources.Culture)
                If Bitmap_Image IsNot Nothing Then
                    g.DrawImage(Bitmap_Image, 16, 4)
                    ' Text starts 30 pixels after the icon's width, so a 24 pixel wide icon puts
                    ' it at x 54; without an icon it starts at 32.
                    xPt = Bitmap_Image.Width + 30
                End If
            End If

            '文字設定
            fonty = Math.Ceiling(Me.Font.GetHeight())
            Using fb As New SolidBrush(_TitleForeColor)
                ' Centres the text vertically in the strip; with TitleHeight 38 and a font height
                ' that rounds up to 27, (38-27)/2 is 5.5 and CInt rounds it to 6.
                g.DrawString(_TitleSring, Me.Font, fb, xPt, CInt((_TitleHeight - fonty) / 2))
            End Using

        End Using
        ' The bitmap has changed, so the form is asked to repaint from it.
        Invalidate()
    End Sub
#End Region

#Region "マウスダウン"
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A press below the title strip starts a drag only when the cursor is not the default,
        ' which OnMouseMove sets only over a resize edge; other presses pass straight to the base
        ' form.
        If e.Location.Y > _TitleHeight Then
            If MyBase.Cursor = System.Windows.Forms.Cursors.Default Then
                MyBase.OnMouseDown(e)
                Exit Sub
            End If
        End If
        _DownFlag = True
        _DownPoint = PointToScreen(e.Location)
        MyBase.OnMouseDown(e)
    End Sub
#End Region

#Region "マウス移動"
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        'ドラッグ中でないときは、カーソルを変更する
        If e.Button <> System.Windows.Forms.MouseButtons.Left Then

            ' Hover handling: edge detection runs only with no button pressed, below the title
            ' strip and with resizing allowed; any other non-left button state resets to no
            ' resize.
            If (e.Button = Windows.Forms.MouseButtons.None AndAlso e.Location.Y > _TitleHeight AndAlso _AllowResize = True) Then

                Dim iLeft As Integer = 0
                Dim iTop As Integer = 0

                ' Within BorderWidth pixels of the left edge counts as the left border, and within
                ' BorderWidth of the form width as the right border.
                If e.Location.X <= _BorderWidth Then
                    iLeft = 1
                End If
                If e.Location.X >= Me.Width - _BorderWidth Then
                    iLeft = 2
                End If

                If iLeft = 0 AndAlso iTop = 0 Then
                    MyBase.Cursor = System.Windows.Forms.Cursors.Default
                    _ResizeType = EnumResizeType.None
                    Exit Sub
                End If

                '上下部分
                If iTop = 0 Then

                    '左部分
                    If iLeft = 1 Then
                        _ResizeType = EnumResizeType.Left
                    Else
                        _ResizeType = EnumResizeType.Right
                    End If

                    MyBase.Cursor = System.Windows.Forms.Cursors.SizeWE

                Else

                    If iLeft = 1 Then
                        MyBase.Cursor = System.Windows.Forms.Cursors.SizeNESW
                        _ResizeType = EnumResizeType.LeftBottom
                    Else
                        If iLeft = 2 Then
                            MyBase.Cursor = System.Windows.Forms.Cursors.SizeNWSE
                            _ResizeType = EnumResizeType.RightBottom
                        Else
                            MyBase.Cursor = System.Windows.Forms.Cursors.SizeNS
                            _ResizeType = EnumResizeType.Bottom
                        End If
                    End If

                End If

            Else
                MyBase.Cursor = System.Windows.Forms.Cursors.Default
                _ResizeType = EnumResizeType.None
            End If

            Exit Sub

        End If

        'ドラッグされていないときは、無視する
        If _DownFlag = False Then
            Exit Sub
        End If

        Dim p As Point = PointToScreen(e.Location)
        'マウスのボタンが押されたままでマウスが動いていない時は、無視する
        If _DownPoint.X = p.X AndAlso _DownPoint.Y = p.Y Then
            Exit Sub
        End If

        'マウスでドラッグされた位置に移動させる
        If MyBase.Cursor = System.Windows.Forms.Cursors.Default Then
            ' A default cursor means the press was on the title strip, so the form moves by the
            ' pointer's delta; from (200,100) with _DownPoint (50,20) and the pointer at (60,25),
            ' it moves to (210,105).
            Me.Location = New Point(Me.Location.X + p.X - _DownPoint.X, Me.Location.Y + p.Y - _DownPoint.Y)

        Else

            Select Case _ResizeType

                Case EnumResizeType.Left
                    ' The right edge is saved so it can stay fixed while the left edge follows the
                    ' pointer.
                    Dim iRight As Integer = Me.Right

                    'マウスの位置に合わせてフォーム幅を変更する
                    Me.Width = Me.Width + _DownPoint.X - p.X

                    '最小幅の制限
                    If Me.Width < _MinimumWidth Then Me.Width = _MinimumWidth
                    If Me.Width > _MaximumWidth Then Me.Width = _MaximumWidth
                    ' With Width 300, Right 500 and the pointer moving from x 100 to 90, Width
                    ' becomes 310 and Left becomes 190; after clamping, Left is worked out from
                    ' the clamped width so the right edge does not move.
                    Me.Left = iRight - Me.Width

                Case EnumResizeType.Right
                    'マウスの位置に合わせてフォーム幅を変更する
                    Me.Width = Me.Width + p.X - _DownPoint.X

                    '最小幅の制限
                    If Width < _MinimumWidth Then Me.Width = _MinimumWidth
                    ' Only the width changes; the left edge stays where it is.
                    If Width > _MaximumWidth Then Me.Width = _MaximumWidth

            End Select

            ' Repaints at once so the rebuilt bitmap shows during the drag.
            Me.Refresh()

        End If

        ' Stored after every handled step, so the next move measures from this point.
        _DownPoint = p

    End Sub
#End Region

#Region "マウスアップ"
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        _DownFlag = False
        If (_ResizeType <> EnumResizeType.None) Then
            ' Runs whenever the last hover set a resize type, even if the pointer did not move
            ' while pressed.
            OnReiszeComplete()
            _ResizeType = EnumResizeType.None
        End If
        MyBase.Cursor = System.Windows.Forms.Cursors.Default
        MyBase.OnMouseUp(e)
    End Sub
#End Region


#Region "イベント"
    ''' <summary>
    ''' リサイズ終了時
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub OnReiszeComplete()
    End Sub

#End Region

#Region "最大化ボタンを無効にする"
    ''' <summary>
    ''' Drops only the one message whose Msg and WParam both match these values; every other message
    ''' goes to the base handler.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = &H112 AndAlso m.WParam.ToInt32 = &HF030 Then
            '何もしない
        Else
            MyBase.WndProc(m)
        End If

    End Sub
#End Region

#Region "パネルのリサイズ"
    ''' <summary>
    ''' Empty here; derived forms override it to adjust their own panels after ArrangeValue has laid
    ''' out the controls.
    ''' </summary>
    Protected Overridable Sub ResizePanel()
    End Sub
#End Region

#Region "例外の発生時イベント"

    ''' <summary>
    ''' メッセージループ内の例外処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Application_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        ' Errors of the network error type are not logged; they show their own message and close
        ' this form instead of showing the generic message.
        If Not TypeOf e.Exception Is ComShare.Exp.clsNetworkErrorExp Then
            ' Logging runs only when a log path is set and its folder exists; each entry is
            ' appended with a time stamp, a TYPE B tag for message loop errors, the message and
            ' the stack trace.
            If Not String.IsNullOrEmpty(ComShare.GL.Path.P_LogPass) AndAlso IO.Directory.Exists(IO.Path.GetDirectoryName(ComShare.GL.Path.P_LogPass)) Then
                Dim strError As String = Now.ToString("yyyy/MM/dd HH:mm:ss") & vbCrLf & "TYPE B" & vbCrLf & "【エラー内容】" & vbCrLf & e.Exception.Message & vbCrLf & vbCrLf & "【スタックトレース】" & vbCrLf & e.Exception.StackTrace
                Dim fn As Integer = FreeFile()
                FileOpen(fn, ComShare.GL.Path.P_LogPass, OpenMode.Append, OpenAccess.Write)
                PrintLine(fn, strError)
                FileClose(fn)
            End If
        End If
        If TypeOf e.Exception Is ComShare.Exp.clsNetworkErrorExp Then
            MessageBox.Show(e.Exception.Message, "ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString(), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        Else
            MessageBox.Show("システムエラーが発生しました。" & vbCrLf & "詳細はログを参照してください。" & vbCrLf & "この画面での登録・変更は反映されません。", "ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString(), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Checked after the messages above, so this extra notice follows them, and the whole
        ' process then ends with exit code 0.
        If e.Exception.Message = "外部コンポーネントが例外をスローしました。" Then
            MessageBox.Show("ネットワークの通信が切断されていた可能性があります。" & vbCrLf & "再度ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString() & "を起動してください。", "ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString(), MessageBoxButtons.OK, MessageBoxIcon.Error)
            System.Environment.Exit(0)
        End If
    End Sub

    ''' <summary>
    ''' バックグラウンドの例外処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Application_UnhandledException(sender As Object, e As UnhandledExceptionEventArgs)
        ' Same logging and messages as the message loop handler, tagged TYPE A, but with no
        ' special case for network errors and without closing the form.
        Dim ex As Exception = DirectCast(e.ExceptionObject, Exception)
        If ex IsNot Nothing Then
            If Not String.IsNullOrEmpty(ComShare.GL.Path.P_LogPass) AndAlso IO.Directory.Exists(IO.Path.GetDirectoryName(ComShare.GL.Path.P_LogPass)) Then
                Dim strError As String = Now.ToString("yyyy/MM/dd HH:mm:ss") & vbCrLf & "TYPE A" & vbCrLf & "【エラー内容】" & vbCrLf & ex.Message & vbCrLf & vbCrLf & "【スタックトレース】" & vbCrLf & ex.StackTrace
                Dim fn As Integer = FreeFile()
                FileOpen(fn, ComShare.GL.Path.P_LogPass, OpenMode.Append, OpenAccess.Write)
                PrintLine(fn, strError)
                FileClose(fn)
            End If

            MessageBox.Show("システムエラーが発生しました。" & vbCrLf & "詳細はログを参照してください。" & vbCrLf & "この画面での登録・変更は反映されません。", "ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString(), MessageBoxButtons.OK, MessageBoxIcon.Error)
            If ex.Message = "外部コンポーネントが例外をスローしました。" Then
                MessageBox.Show("ネットワークの通信が切断されていた可能性があります。" & vbCrLf & "再度ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString() & "を起動してください。", "ひまわり先生" & ComShare.GL.clsGlobal.G_Nendo.ToString(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                System.Environment.Exit(0)
            End If
        End If
    End Sub
#End Region

#Region "フォームに配置されるコントロールを指定して横幅を整えます"

    ''' <summary>
    ''' Arguments must come in pairs of a control and an Integer gap; a Nothing control leaves only
    ''' its gap as empty space.
    ''' </summary>
    Public Sub ArrangeControl(ByVal ParamArray c As Object())

        Dim Top_Pos As Integer = Me.TitleHeight

        For i As Integer = 0 To c.Length - 1 Step 2
            Dim x = DirectCast(c(i), Control)
            Dim h = DirectCast(c(i + 1), Integer)
            If x IsNot Nothing Then
                x.Top = Top_Pos
                ' Group boxes keep their own left position and width; other controls are stretched
                ' to the client width minus both borders.
                If TypeOf x Is GroupBox = False Then
                    x.Left = Me.BorderWidth
                    x.Width = Me.ClientSize.Width - (Me.BorderWidth * 2)
                End If
                ' With TitleHeight 38, a 24 pixel control with gap 5, then Nothing with gap 10,
                ' then a 100 pixel control with gap 0: tops are 38 and 77, and Top_Pos ends at
                ' 177.
                Top_Pos += (x.Height + h)
            Else
                Top_Pos += CInt(h)
            End If
        Next

        ' Keeps the current client width as the new width and sets the height to the stacked end
        ' plus the bottom border, 181 in the example above.
        Me.Size = New Size(Me.ClientSize.Width, Top_Pos + Me.BorderWidth)

    End Sub
#End Region

End Class
