''' <summary>
''' 画像をもとにしたチェックボックス（ボックス/文字を分けて管理可能）
''' </summary>
Public Class ComHimaCheckBox

    ''' <summary>
    ''' チェックボタンイメージ
    ''' </summary>
    Private _Image As System.Drawing.Bitmap = Nothing

    ''' <summary>
    ''' ボックスと文字のイメージ名
    ''' </summary>
    ''' <remarks>番号は含まない</remarks>
    Private _BoxImageName As String = ""
    ''' <summary>
    ''' Resource name of the label image, used as given with no state suffix.
    ''' </summary>
    Private _TextImageName As String = ""
    ''' <summary>
    ''' Selects the box image: _1 while unchecked, _2 while checked.
    ''' </summary>
    Private _Checked As Boolean = False

    ''' <summary>
    ''' Raised each time the state actually changes, either through the Checked property or by a
    ''' click.
    ''' </summary>
    Public Event CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        ' A transparent background lets the parent show around the composed image, and double
        ' buffering avoids flicker when it is redrawn.
        Me.BackColor = System.Drawing.Color.Transparent
        Me.DoubleBuffered = True

    End Sub

    ''' <summary>
    ''' ボックスイメージ名
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property BoxImageName() As String
        Get
            Return _BoxImageName
        End Get
        Set(ByVal value As String)
            _BoxImageName = value

            ' The image is rebuilt while either name is set, so a box alone, a text alone or both
            ' can be shown.
            If Not (String.IsNullOrEmpty(_BoxImageName)) OrElse Not (String.IsNullOrEmpty(_TextImageName)) Then
                CreateImage()
                ' The size follows the composite, and OnSizeChanged keeps it there.
                If Not (_Image Is Nothing) Then Me.Size = _Image.Size

            Else
                ' With both names empty, the bitmap is released and base painting takes over.
                If Not (_Image Is Nothing) Then _Image.Dispose()
                _Image = Nothing

            End If

            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' テキストイメージ名
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property TextImageName() As String
        Get
            Return _TextImageName
        End Get
        Set(ByVal value As String)
            _TextImageName = value

            If Not (String.IsNullOrEmpty(_BoxImageName)) OrElse Not (String.IsNullOrEmpty(_TextImageName)) Then
                CreateImage()
                If Not (_Image Is Nothing) Then Me.Size = _Image.Size

            Else
                If Not (_Image Is Nothing) Then _Image.Dispose()
                _Image = Nothing

            End If

            Me.Invalidate()

        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
    Public Property Checked() As Boolean
        Get
            Return _Checked
        End Get
        Set(ByVal value As Boolean)
            ' Setting the same value again neither rebuilds nor raises CheckedChanged.
            If (_Checked <> value) Then
                _Checked = value

                ' The text image does not depend on the state, so only a box image needs
                ' rebuilding.
                If Not (String.IsNullOrEmpty(_BoxImageName)) Then
                    ' ボックスイメージがある場合
                    CreateImage()
                End If

                RaiseEvent CheckedChanged(Me, System.EventArgs.Empty)

            End If

        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        If (_Image Is Nothing) Then
            MyBase.OnPaint(e)
        Else
            e.Graphics.DrawImage(_Image, 0, 0)
        End If

    End Sub
    ''' <summary>
    ''' Setting Size here raises this handler once more, but the second call changes nothing, so it
    ''' does not loop.
    ''' </summary>
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)

        If Not (_Image Is Nothing) Then
            Me.Size = _Image.Size
        End If
    End Sub

    ''' <summary>
    ''' MyBase.OnClick is never called, so Click subscribers are not notified; CheckedChanged is the
    ''' event to use.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)

        If Not (Me.Enabled) Then Exit Sub

        ' Focusing first lets the previous control validate before the state toggles.
        If (Me.CausesValidation) Then
            ' Validatingの際にフォーカスが移動した場合
            Me.Focus()
        End If

        Me.FindForm().Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' The field is toggled directly, without the property, so the rebuild and the event below
        ' are always done here.
        _Checked = Not (_Checked)

        CreateImage()

        RaiseEvent CheckedChanged(Me, System.EventArgs.Empty)

        Me.FindForm().Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' イメージを作成
    ''' </summary>
    Private Sub CreateImage()
        Dim BoxImage As System.Drawing.Bitmap = Nothing
        Dim TextImage As System.Drawing.Bitmap = Nothing

        ' Only the box image carries a state suffix; a missing resource just leaves that part out.
        If Not (String.IsNullOrEmpty(_BoxImageName)) Then
            Dim strImageName As String
            If (_Checked) Then
                strImageName = _BoxImageName & "_2"
            Else
                strImageName = _BoxImageName & "_1"
            End If

            BoxImage = My.Resources.ResourceManager.GetObject(strImageName, My.Resources.Culture)

        End If

        If Not (String.IsNullOrEmpty(_TextImageName)) Then
            TextImage = My.Resources.ResourceManager.GetObject(_TextImageName, My.Resources.Culture)

        End If

        If Not (_Image Is Nothing) Then
            _Image.Dispose()
            _Image = Nothing
        End If

        ' If neither resource is found, _Image stays Nothing and OnPaint falls back to base
        ' painting.
        If Not (BoxImage Is Nothing) OrElse Not (TextImage Is Nothing) Then

            ' The width is the sum of both images and the height is the taller one; for example, a
            ' 16×16 box and a 60×20 text make 76×20.
            Dim sWidth As Integer = 0
            Dim sHeight As Integer = 0
            If Not (BoxImage Is Nothing) Then
                sWidth = sWidth + BoxImage.Width
                sHeight = BoxImage.Height

            End If

            If Not (TextImage Is Nothing) Then
                sWidth = sWidth + TextImage.Width
                If (TextImage.Height > sHeight) Then sHeight = TextImage.Height

            End If

            _Image = New System.Drawing.Bitmap(sWidth, sHeight)

            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(_Image)
                g.FillRectangle(System.Drawing.Brushes.Transparent, New System.Drawing.Rectangle(0, 0, sWidth, sHeight))

                Dim p As Integer = 0
                Dim hanni As Integer = 0
                If Not (BoxImage Is Nothing) Then
                    ' Each part is centred vertically; in the 76×20 example the box sits at y = 2
                    ' and the text at y = 0, right after the box.
                    hanni = CInt((sHeight - BoxImage.Height) / 2)
                    g.DrawImage(BoxImage, p, hanni)

                    p = p + BoxImage.Width

                End If

                If Not (TextImage Is Nothing) Then
                    hanni = CInt((sHeight - TextImage.Height) / 2)
                    g.DrawImage(TextImage, p, hanni)

                End If

            End Using

        End If

        ' Both source bitmaps are disposed once they have been drawn into the composite, so only
        ' _Image is kept.
        If Not (BoxImage Is Nothing) Then BoxImage.Dispose()
        If Not (TextImage Is Nothing) Then TextImage.Dispose()

        Me.Invalidate()

    End Sub

End Class
