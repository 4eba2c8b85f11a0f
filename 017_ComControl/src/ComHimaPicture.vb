' Provides a PictureBox that builds its own bitmap, _Image, whenever an image-related property
' changes. A frame image from resources is overlaid with a center image, taken from a resource or
' a file and clipped to an ellipse inset by FrameSize, and then an optional centered caption is
' drawn. When tiling is on, Tiling repeats _Image across the client area into _FullImage.
' DrawImage hands whichever bitmap is active to a containing ComHimaPanel, which uses イメージ固定 to
' decide whether to bake it into its background.
Option Strict On
Option Explicit On
Option Compare Binary

Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Public Class ComHimaPicture
    Inherits PictureBox

    '内部変数
    Private _Image As Bitmap                '描画に使用するイメージ
    ''' <summary>
    ''' The tiled bitmap, sized to the client area; it is only rebuilt while tiling is on.
    ''' </summary>
    Private _FullImage As Bitmap            '描画に使用するイメージ
    Private _FrameImage As String          '使用する枠のイメージ名
    Private _FrameSize As Integer           '枠の大きさ
    ''' <summary>
    ''' _ImageName and _ImageFile are used one at a time: setting either clears the other, and the
    ''' resource name wins in CreateImage.
    ''' </summary>
    Private _ImageName As String         '使用する真ん中のイメージ名
    Private _ImageFile As String            '使用する真ん中のイメージファイル
    Private _MinimumLocation As Point       '最小配置位置
    Private _FixImage As Boolean            'イメージを固定するか
    Private _Tiling As Boolean              'タイルに張り付けるか
    Private _Caption As String              'キャプション
    Private _DisplayPositionX As Integer    '表示位置
    Private _DisplayPositionY As Integer    '表示位置
    Private _FontSize As Single             'フォント
    Private _CaptionColor As Color          '文字色

    '枠のイメージ
    <DefaultValue("")>
    Public Property FrameImage() As String
        Get
            Return _FrameImage
        End Get
        Set(value As String)
            ' An unchanged value returns early, so the image is not rebuilt and the control is not
            ' resized.
            If _FrameImage = value Then
                Exit Property
            End If

            _FrameImage = value

            CreateImage()

            If _Image IsNot Nothing Then
                ' The control takes the size of the new composite, so the frame sets the size.
                Me.Size = _Image.Size
            End If

            '再描画
            Me.Invalidate()
        End Set
    End Property

    '枠のイメージ挿入幅
    <DefaultValue(2)>
    Public Property FrameSize() As Integer
        Get
            Return _FrameSize
        End Get
        Set(value As Integer)
            ' Rebuilds with the new inset but leaves the control's size alone.
            _FrameSize = value
            CreateImage()
        End Set
    End Property

    '内部のイメージ
    <DefaultValue("")>
    Public Property ImageName() As String
        Get
            Return _ImageName
        End Get
        Set(value As String)
            Dim blnChanged As Boolean

            If _ImageName = value Then
                Exit Property
            End If

            blnChanged = False

            _ImageName = value
            _ImageFile = String.Empty

            ' blnChanged records whether an image already existed. Only the first image sizes the
            ' control, and a later replacement keeps its current size.
            If _Image IsNot Nothing Then
                blnChanged = True
            End If

            CreateImage()

            If _Image IsNot Nothing Then
                If blnChanged = False Then
                    Me.Size = _Image.Size
                End If
            End If

            '再描画
            Me.Invalidate()
        End Set
    End Property

    '内部のイメージファイル名
    <DefaultValue("")>
    Public Property ImageFile() As String
        Get
            Return _ImageFile
        End Get
        Set(value As String)
            Dim blnChanged As Boolean

            ' A path that does not exist is ignored without error, and the old value stays.
            ' Existence is checked before the unchanged-value test.
            If System.IO.File.Exists(value) = False Then
                'ファイルが読めない
                Exit Property
            Else
                '変更ない？
                If _ImageFile = value Then
                    Exit Property
                End If
            End If


            blnChanged = False

            _ImageFile = value
            _ImageName = String.Empty

            If _Image IsNot Nothing Then
                blnChanged = True
            End If

            CreateImage()

            If _Image IsNot Nothing Then
                If blnChanged = False Then
                    Me.Size = _Image.Size
                End If
            End If

            '再描画
            Me.Invalidate()
        End Set
    End Property

    '描画に使用するイメージ
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property DrawImage() As Bitmap
        Get
            ' May return Nothing when there is neither a frame nor a center image, or when tiling
            ' is on but no tile bitmap was built.
            If _Tiling Then
                Return _FullImage
            Else
                Return _Image
            End If
        End Get
    End Property

    '配置に最低な位置
    <DefaultValue(GetType(Point), "0,0")>
    Public Property MinimumLocation() As Point
        Get
            Return _MinimumLocation
        End Get
        Set(value As Point)
            _MinimumLocation = value
        End Set
    End Property

    'イメージを固定するか
    <DefaultValue(True)>
    Public Property イメージ固定() As Boolean
        Get
            Return _FixImage
        End Get
        Set(value As Boolean)
            _FixImage = value
        End Set
    End Property

    'タイルに張り付けるか
    <DefaultValue(False)>
    Public Property タイル貼り() As Boolean
        Get
            Return _Tiling
        End Get
        Set(value As Boolean)
            _Tiling = value

            ' Turning tiling off needs no work: DrawImage and OnPaint just go back to _Image.
            If _Tiling Then
                Tiling()
            End If
        End Set
    End Property

    '表示するテキスト
    <DefaultValue("")>
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(value As String)
            _Caption = value
            CreateImage()
        End Set
    End Property

    '表示位置(X)
    <DefaultValue(0)>
    Public Property DisplayPositionX() As Integer
        Get
            Return _DisplayPositionX
        End Get
        Set(value As Integer)
            _DisplayPositionX = value
            CreateImage()
        End Set
    End Property

    '表示位置(Y)
    <DefaultValue(0)>
    Public Property DisplayPositionY() As Integer
        Get
            Return _DisplayPositionY
        End Get
        Set(value As Integer)
            _DisplayPositionY = value
            CreateImage()
        End Set
    End Property

    'フォントのサイズ
    <DefaultValue(9)>
    Public Property FontSize() As Single
        Get
            Return _FontSize
        End Get
        Set(value As Single)
            _FontSize = value
            CreateImage()
        End Set
    End Property

    'フォントの色
    <DefaultValue(GetType(Color), "White")>
    Public Property CaptionColor() As Color
        Get
            Return _CaptionColor
        End Get
        Set(value As Color)
            _CaptionColor = value
            CreateImage()
        End Set
    End Property

    '描画
    Protected Overrides Sub OnPaint(pe As PaintEventArgs)
        ' At runtime a hidden control draws nothing; in the designer it always draws.
        If Not Me.DesignMode Then
            'デザインモードでない場合
            If Me.Visible = False Then
                Exit Sub
            End If
        End If

        If _Image Is Nothing Then
            MyBase.OnPaint(pe)
        Else
            If _Tiling Then
                pe.Graphics.DrawImage(_FullImage, 0, 0)
            Else
                ' Without tiling the bitmap is stretched to the client area; the tiled bitmap
                ' already has that size.
                pe.Graphics.DrawImage(_Image, 0, 0, Me.ClientSize.Width, Me.ClientSize.Height)
            End If
        End If
    End Sub

    'サイズ変更
    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)

        ' The tiled bitmap must match the client area, so it is rebuilt at the new size.
        If _Tiling Then
            Tiling()
        End If
    End Sub

    'イメージを作る
    Private Sub CreateImage()
        Dim Center As Bitmap
        Dim gp As GraphicsPath
        Dim rctTemp As Rectangle
        Dim g As Graphics

        If _Image IsNot Nothing Then
            _Image.Dispose()
        End If
        _Image = Nothing

        If String.IsNullOrEmpty(_FrameImage) = False Then
            ' The frame resource is copied into a new Bitmap so this control owns it.
            _Image = New Bitmap(CType(My.Resources.ResourceManager.GetObject(_FrameImage, My.Resources.Culture), Bitmap))
        End If

        Center = Nothing

        If String.IsNullOrEmpty(_ImageName) = False OrElse String.IsNullOrEmpty(_ImageFile) = False Then
            If String.IsNullOrEmpty(_ImageName) = False Then
                Center = New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName, My.Resources.Culture), Bitmap))
            Else
                ' Image.FromFile keeps the file open until the image is disposed, which happens
                ' after its pixels have been drawn or copied.
                Center = CType(Image.FromFile(_ImageFile), Bitmap)
            End If
        End If

        If Center IsNot Nothing Then
            If _Image IsNot Nothing Then
                ' For a 100x80 frame with FrameSize 2, the center is drawn into (2,2,96,76).
                ' Clipping to the ellipse keeps the frame's own pixels in the corners.
                rctTemp = New Rectangle(_FrameSize, _FrameSize, _Image.Size.Width - 2 * _FrameSize, _Image.Height - 2 * _FrameSize)
                gp = New GraphicsPath
                gp.StartFigure()
                gp.AddEllipse(rctTemp)
                gp.CloseFigure()

                g = Graphics.FromImage(_Image)
                Try
                    g.SetClip(gp)
                    g.DrawImage(Center, _FrameSize, _FrameSize, _Image.Size.Width - 2 * _FrameSize, _Image.Height - 2 * _FrameSize)
                Finally
                    gp.Dispose()
                    If g IsNot Nothing Then
                        g.Dispose()
                    End If
                End Try
            Else
                ' With no frame the composite is simply a copy of the center image.
                _Image = New Bitmap(Center)
            End If
            Center.Dispose()

            'キャプション表示
            If String.IsNullOrEmpty(_Caption) = False Then
                Dim g2 As Graphics = Graphics.FromImage(_Image)
                Try
                    Dim f As System.Drawing.Font = Nothing
                    Dim SF As SizeF
                    Dim intX As Integer
                    Dim intY As Integer

                    Try
                        f = New Font("メイリオ", _FontSize, FontStyle.Bold)
                        SF = g2.MeasureString(_Caption, f, 1000)
                        ' Centers on the control's Size, not the image's, then adds the offsets. A
                        ' 100-wide control and a 40-wide text give X = 30 + DisplayPositionX. Y
                        ' uses the font's line height.
                        intX = CInt(Me.Size.Width / 2 - SF.Width / 2) + _DisplayPositionX
                        intY = CInt((Me.Size.Height / 2) - (f.GetHeight() / 2)) + _DisplayPositionY
                        Using br As New SolidBrush(_CaptionColor)
                            g2.DrawString(_Caption, f, br, intX, intY)
                        End Using
                    Finally
                        If f IsNot Nothing Then
                            f.Dispose()
                        End If
                    End Try
                Finally
                    If g2 IsNot Nothing Then
                        g2.Dispose()
                    End If
                End Try
            End If
        End If

        'タイル貼り？
        If _Tiling = True Then
            ' The tiled bitmap is refreshed each time the base image changes.
            Tiling()
        End If
    End Sub

    'タイルに張り付ける
    Private Sub Tiling()
        Dim intY As Integer
        Dim intX As Integer
        Dim g As Graphics

        If _Image Is Nothing Then
            Exit Sub
        End If

        ' A zero-size client area cannot hold a Bitmap, so the previous tiled image is kept.
        If Me.ClientSize.Width <= 0 OrElse Me.ClientSize.Height <= 0 Then
            Exit Sub
        End If

        If _FullImage IsNot Nothing Then
            _FullImage.Dispose()
        End If
        _FullImage = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)

        intY = 0

        g = Graphics.FromImage(_FullImage)
        Try
            Do While intY < Me.ClientSize.Height
                intX = 0
                ' Tiles start at the top-left. With a client width of 250 and a tile 100 wide they
                ' go at X = 0, 100 and 200, and the last one is clipped at the edge.
                Do While intX < Me.ClientSize.Width
                    g.DrawImage(_Image, intX, intY)
                    intX += _Image.Width
                Loop
                intY += _Image.Height
            Loop
        Finally
            If g IsNot Nothing Then
                g.Dispose()
            End If
        End Try
    End Sub

    '破棄
    Protected Overrides Sub Dispose(disposing As Boolean)
        MyBase.Dispose(disposing)
        ' The control owns both bitmaps; they are released and cleared after the base disposal.
        If _Image IsNot Nothing Then
            _Image.Dispose()
            _Image = Nothing
        End If
        If _FullImage IsNot Nothing Then
            _FullImage.Dispose()
            _FullImage = Nothing
        End If
    End Sub
End Class
