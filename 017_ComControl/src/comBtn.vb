' A button control that swaps its image, text colour and label background as the mouse enters,
' presses, releases, clicks and leaves, using one stored value per state. At load a label is
' placed inside the picture box. The mouse handlers are wired to the control and to both children,
' so the whole surface reacts the same way. Setting exViewMode to anything but Non pins one state
' and stops the mouse-driven swapping, though left clicks and Enter still raise Click. In the
' designer it loads an XML config into a shared ComShare setting and sets a shared image path from
' two relative paths.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class comBtn
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Non (0) is the default and means the display follows the mouse. Any other value pins the
    ''' display to that state and makes the mouse handlers return before changing visuals.
    ''' </summary>
    Public Enum enumViewMode
        Non = 0
        Normal
        MouseOn
        MouseDown
        MouseClick
    End Enum

    ''' <summary>
    ''' Per-state images, shown by the mouse handlers and by exViewMode when their state is entered.
    ''' </summary>
    Private _imgNormal As Image
    Private _imgMouseOn As Image
    Private _imgMouseDown As Image
    Private _imgMouseClick As Image
    ''' <summary>
    ''' Per-state text and back colours, all Color.Transparent until set. The handlers assign them
    ''' to labText as they are, so an unset state colour replaces the current one with Transparent.
    ''' </summary>
    Private _TextColorNormal As Color = Color.Transparent
    Private _TextColorMouseOn As Color = Color.Transparent
    Private _TextColorMouseDown As Color = Color.Transparent
    Private _TextColorMouseClick As Color = Color.Transparent
    Private _BackColorNormal As Color = Color.Transparent
    Private _BackColorMouseOn As Color = Color.Transparent
    Private _BackColorMouseDown As Color = Color.Transparent
    Private _BackColorMouseClick As Color = Color.Transparent
    ''' <summary>
    ''' Current pinned state. Each mouse handler compares it against Non before doing anything else.
    ''' </summary>
    Private selViewMode As comBtn.enumViewMode = comBtn.enumViewMode.Non

    ''' <summary>
    ''' This is kept separate from the base Enabled. When it is False the handlers ignore mouse and
    ''' Enter input, but the base control stays enabled and keeps receiving events.
    ''' </summary>
    Private _Enabled As Boolean = True
    Private _DesignView As Boolean = False                  'デザイン表示
    ''' <summary>
    ''' Relative paths, resolved against the process's current directory when loaded.
    ''' </summary>
    Private _DesignXmlPath As String = "..\..\..\..\EXE\ComControlConfig.xml"
    Private _DesignImagePath As String = "..\..\..\..\IMAGE"
    Private _ButtonType As ComShare.CS.clsCst.ボタン種類 = ComShare.CS.clsCst.ボタン種類.表示

#Region "Defined Propaty"
    <System.ComponentModel.Description("Enabled")>
    Public Property exEnabled() As Boolean
        Set(value As Boolean)
            _Enabled = value
        End Set
        Get
            Return _Enabled
        End Get
    End Property

    <System.ComponentModel.Description("デザイン表示リフレッシュ" & vbNewLine &
                                        "デザイン中の画像表示 False→True再表示")>
    Public Property exDesignView() As Boolean
        Set(value As Boolean)
            ' This only acts in the designer. The getter always returns False, so the property
            ' grid keeps offering the False-to-True change that reloads the config. Unlike
            ' Me_Load, the file's existence is not checked here, so the path must point to a
            ' readable XML file.
            If Me.DesignMode Then
                If value Then
                    ComShare.GL.ComControl.ComControl_conf = New Xml.XmlDocument
                    ComShare.GL.ComControl.ComControl_conf.Load(_DesignXmlPath)
                    ComShare.GL.Path.P_ImagePass = _DesignImagePath
                End If
            End If
        End Set
        Get
            Return False
        End Get
    End Property

    <Description("デザイン表示" & vbNewLine & _
        "XMLコンフィグ パス")>
    Public Property exDesignXmlPath() As String
        Set(value As String)
            _DesignXmlPath = value
        End Set
        Get
            Return _DesignXmlPath
        End Get
    End Property

    <Description("デザイン表示" & vbNewLine & _
        "imageフォルダ パス")>
    Public Property exDesignImagePath() As String
        Set(value As String)
            _DesignImagePath = value
        End Set
        Get
            Return _DesignImagePath
        End Get
    End Property

    <System.ComponentModel.Description("画像表示設定")>
    Public Property exSizeMode() As PictureBoxSizeMode
        Set(value As PictureBoxSizeMode)
            Me.picButton.SizeMode = value
        End Set
        Get
            Return Me.picButton.SizeMode
        End Get
    End Property

    <System.ComponentModel.Description("コントロールのサイズ" & vbNewLine & _
                                       "標準のSizeは使用NG")>
    Public Overloads Property exSize() As System.Drawing.Size
        Set(value As System.Drawing.Size)
            ' Both children are sized to the full control, so the label covers the picture box and
            ' both receive mouse input across the whole area.
            Me.Size = value
            Me.picButton.Size = value
            Me.labText.Size = value
        End Set
        Get
            Return Me.Size
        End Get
    End Property

    <System.ComponentModel.Description("ボタン画像" & vbNewLine & _
        "通常表示")>
    Public Property exImageNormal() As System.Drawing.Image
        Set(value As Image)
            Me._imgNormal = value

            ' Shown at once because Normal is the resting display before any mouse event. The
            ' other image setters only store their value.
            Me.picButton.Image = value
        End Set
        Get
            Return Me._imgNormal
        End Get
    End Property

    <System.ComponentModel.Description("ボタン画像" & vbNewLine & _
        "コントロール上にマウスカーソルがある状態")>
    Public Property exImageMouseOn() As System.Drawing.Image
        Set(value As Image)
            Me._imgMouseOn = value
        End Set
        Get
            Return Me._imgMouseOn
        End Get
    End Property

    <System.ComponentModel.Description("ボタン画像" & vbNewLine & _
        "マウスが押され続けている状態")>
    Public Property exImageMouseDown() As System.Drawing.Image
        Set(value As Image)
            Me._imgMouseDown = value
        End Set
        Get
            Return Me._imgMouseDown
        End Get
    End Property

    <System.ComponentModel.Description("ボタン画像" & vbNewLine & _
        "マウスがクリックされた状態")>
    Public Property exImageMouseClick() As System.Drawing.Image
        Set(value As Image)
            Me._imgMouseClick = value
        End Set
        Get
            Return Me._imgMouseClick
        End Get
    End Property

    <System.ComponentModel.Description("ボタンの表示テキスト")>
    Public Property exText() As String
        Set(value As String)
            labText.Text = value
        End Set
        Get
            Return labText.Text
        End Get
    End Property

    <System.ComponentModel.Description("テキスト表示位置")>
    Public Property exTextAlign() As System.Drawing.ContentAlignment
        Set(value As ContentAlignment)
            labText.TextAlign = value
        End Set
        Get
            Return labText.TextAlign
        End Get
    End Property

    <System.ComponentModel.Description("テキスト色" & vbNewLine & _
        "通常表示")>
    Public Property exTextColorNormal() As System.Drawing.Color
        Set(value As Color)
            Me._TextColorNormal = value
            ' Applied immediately, like the Normal image. The other state colours take effect only
            ' in the handlers or through exViewMode.
            Me.labText.ForeColor = value
        End Set
        Get
            Return Me._TextColorNormal
        End Get
    End Property

    <System.ComponentModel.Description("テキスト色" & vbNewLine & _
        "コントロール上にマウスカーソルがある状態")>
    Public Property exTextColorMouseOn() As System.Drawing.Color
        Set(value As Color)
            Me._TextColorMouseOn = value
        End Set
        Get
            Return Me._TextColorMouseOn
        End Get
    End Property

    <System.ComponentModel.Description("テキスト色" & vbNewLine & _
        "マウスが押され続けている状態")>
    Public Property exTextColorMouseDown() As System.Drawing.Color
        Set(value As Color)
            Me._TextColorMouseDown = value
        End Set
        Get
            Return Me._TextColorMouseDown
        End Get
    End Property

    <System.ComponentModel.Description("テキスト色" & vbNewLine & _
        "マウスがクリックされた状態")>
    Public Property exTextColorMouseClick() As System.Drawing.Color
        Set(value As Color)
            Me._TextColorMouseClick = value
        End Set
        Get
            Return Me._TextColorMouseClick
        End Get
    End Property

    <System.ComponentModel.Description("背景色" & vbNewLine & _
                                      "通常表示")>
    Public Property exBackColorNormal() As System.Drawing.Color
        Set(value As Color)
            Me._BackColorNormal = value
            ' The Normal back colour goes to the control itself. The mouse handlers set
            ' labText.BackColor from the per-state fields, including _BackColorNormal on leave.
            Me.BackColor = value
        End Set
        Get
            Return Me._BackColorNormal
        End Get
    End Property

    <System.ComponentModel.Description("背景色" & vbNewLine & _
        "コントロール上にマウスカーソルがある状態")>
    Public Property exBackColorMouseOn() As System.Drawing.Color
        Set(value As Color)
            Me._BackColorMouseOn = value
        End Set
        Get
            Return Me._BackColorMouseOn
        End Get
    End Property

    <System.ComponentModel.Description("背景色" & vbNewLine & _
        "マウスが押され続けている状態")>
    Public Property exBackColorMouseDown() As System.Drawing.Color
        Set(value As Color)
            Me._BackColorMouseDown = value
        End Set
        Get
            Return Me._BackColorMouseDown
        End Get
    End Property

    <System.ComponentModel.Description("背景色" & vbNewLine & _
        "マウスがクリックされた状態")>
    Public Property exBackColorMouseClick() As System.Drawing.Color
        Set(value As Color)
            Me._BackColorMouseClick = value
        End Set
        Get
            Return Me._BackColorMouseClick
        End Get
    End Property

    <System.ComponentModel.Description("固定表示：マウスの挙動に左右されない表示")>
    Public Property exViewMode() As comBtn.enumViewMode
        Set(value As comBtn.enumViewMode)
            ' Setting Non stores the value but changes nothing on screen. The current image and
            ' colours remain until the next mouse event.
            selViewMode = value

            ' Only the image and text colour are applied here. Back colours are left as they were.
            Select Case selViewMode
                Case comBtn.enumViewMode.Normal
                    Me.picButton.Image = Me._imgNormal
                    Me.labText.ForeColor = Me._TextColorNormal
                Case comBtn.enumViewMode.MouseOn
                    Me.picButton.Image = Me._imgMouseOn
                    Me.labText.ForeColor = Me._TextColorMouseOn
                Case comBtn.enumViewMode.MouseDown
                    Me.picButton.Image = Me._imgMouseDown
                    Me.labText.ForeColor = Me._TextColorMouseDown
                Case comBtn.enumViewMode.MouseClick
                    Me.picButton.Image = Me._imgMouseClick
                    Me.labText.ForeColor = Me._TextColorMouseClick

            End Select

            ' Refresh repaints immediately rather than waiting for the next paint cycle.
            Me.picButton.Refresh()
            Me.labText.Refresh()
        End Set
        Get
            Return selViewMode
        End Get
    End Property

    <Description("ボタンの表示テキストフォント")>
    Public Property exFont() As Font
        Set(value As Font)
            labText.Font = value
        End Set
        Get
            Return Me.labText.Font
        End Get
    End Property

    <Description("ボタンの表示テキストフォント")>
    Public Overrides Property Font() As Font
        Set(value As Font)
            ' Font is redirected to the label, so any assignment, including one from the designer,
            ' changes only the button text's font.
            labText.Font = value
        End Set
        Get
            Return Me.labText.Font
        End Get
    End Property

    <Description("ボタン種類")>
    Public Property ButtonType() As ComShare.CS.clsCst.ボタン種類
        Set(value As ComShare.CS.clsCst.ボタン種類)
            _ButtonType = value
        End Set
        Get
            Return _ButtonType
        End Get
    End Property


#End Region

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Reparents the label into the picture box so it sits over the image. Its location is then
        ' relative to the picture box.
        picButton.Controls.Add(labText)
        If Me.DesignMode Then
            ComShare.GL.ComControl.ComControl_conf = New Xml.XmlDocument
            ' A missing file leaves an empty XmlDocument in the shared setting instead of failing,
            ' so the designer still opens.
            If IO.File.Exists(_DesignXmlPath) Then
                ComShare.GL.ComControl.ComControl_conf.Load(_DesignXmlPath)
            End If
            ComShare.GL.Path.P_ImagePass = _DesignImagePath
        End If
    End Sub

    ''' <summary>
    ''' This handler is shared by the control and both children. Moving between the label and the
    ''' picture box can fire Leave then Enter in turn, and since each sets a full state, the final
    ''' display matches the element entered.
    ''' </summary>
    Private Sub Me_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, labText.MouseEnter, picButton.MouseEnter
        If Not Me._Enabled Then
            Exit Sub
        End If

        If selViewMode <> comBtn.enumViewMode.Non Then
            Exit Sub
        End If

        Me.picButton.Image = Me._imgMouseOn        'img OnMouse
        Me.labText.ForeColor = Me._TextColorMouseOn     'color OnMouse
        Me.labText.BackColor = Me._BackColorMouseOn     'color OnMouse

        Me.picButton.Refresh()
        Me.labText.Refresh()
    End Sub

    Private Sub Me_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave, labText.MouseLeave, picButton.MouseLeave
        If Not Me._Enabled Then
            Exit Sub
        End If

        If selViewMode <> comBtn.enumViewMode.Non Then
            Exit Sub
        End If

        Me.picButton.Image = Me._imgNormal
        Me.labText.ForeColor = Me._TextColorNormal
        Me.labText.BackColor = Me._BackColorNormal

        Me.picButton.Refresh()
        Me.labText.Refresh()
    End Sub

    Private Sub Me_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, labText.MouseDown, picButton.MouseDown
        If Not Me._Enabled Then
            Exit Sub
        End If

        If selViewMode <> comBtn.enumViewMode.Non Then
            Exit Sub
        End If

        ' Focus is taken only when CausesValidation is True. This lets the previously focused
        ' control run its validation on the focus change.
        If Me.CausesValidation Then
            Me.Focus()
        End If

        ' Only the left button shows the pressed state. Other buttons leave the display as it is.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Me.picButton.Image = Me._imgMouseDown
                Me.labText.ForeColor = Me._TextColorMouseDown
                Me.labText.BackColor = Me._BackColorMouseDown

                Me.picButton.Refresh()
                Me.labText.Refresh()
        End Select
    End Sub

    Private Sub Me_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp, labText.MouseUp, picButton.MouseUp
        If Not Me._Enabled Then
            Exit Sub
        End If

        If selViewMode <> comBtn.enumViewMode.Non Then
            Exit Sub
        End If
        ' Release returns to the hover state rather than Normal, because MouseLeave is what
        ' restores Normal. This runs for any mouse button.
        Me.picButton.Image = Me._imgMouseOn
        Me.labText.ForeColor = Me._TextColorMouseOn
        Me.labText.BackColor = Me._BackColorMouseOn

        Me.picButton.Refresh()
        Me.labText.Refresh()
    End Sub

    Private Sub Me_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick, labText.MouseClick, picButton.MouseClick
        If Not Me._Enabled Then
            Exit Sub
        End If

        ' Right and middle clicks are ignored entirely, so they raise no Click.
        If Not e.Button = Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        Try
            ' The wait cursor covers the Click handlers that OnClick runs synchronously. Finally
            ' restores the default even if a handler throws or the pinned-mode branch exits early.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' A pinned display still raises Click, just without switching to the click visuals.
            If selViewMode <> comBtn.enumViewMode.Non Then
                MyBase.OnClick(e)
                Exit Sub
            End If

            Me.picButton.Image = Me._imgMouseClick
            Me.labText.ForeColor = Me._TextColorMouseClick
            Me.labText.BackColor = Me._BackColorMouseClick

            Me.picButton.Refresh()
            Me.labText.Refresh()

            ' Raising Click here makes clicks on the child label and picture box surface as the
            ' control's own Click.
            MyBase.OnClick(e)

        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try


    End Sub

    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress, labText.KeyPress, picButton.KeyPress
        If Not Me._Enabled Then
            Exit Sub
        End If

        ' &HD is carriage return, so Enter raises Click. This path ignores the pinned view mode
        ' and changes no visuals.
        If e.KeyChar = Chr(&HD) Then
            MyBase.OnClick(e)
        End If
    End Sub

    ''' <summary>
    ''' Keeps both children the size of the control whenever Size changes, whether set directly or
    ''' through docking or anchoring. The base resize logic runs first.
    ''' </summary>
    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)

        Me.picButton.Size = Me.Size
        Me.labText.Size = Me.Size
    End Sub

End Class
