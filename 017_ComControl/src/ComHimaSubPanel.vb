' Draws the panel from one cached bitmap holding a BackColor fill, an optional border frame and
' the title text in the color chosen by TitleColor. Each change that alters those pixels calls
' CreateImage, which rebuilds the bitmap and invalidates, and OnPaint only copies it to the
' screen. The arrangement properties call ArrangeControls instead, which places the child controls
' under the title and resizes the panel. That resize then rebuilds the bitmap through
' OnSizeChanged.
Imports System.ComponentModel

Public Class ComHimaSubPanel
    Inherits Panel

#Region "変数"
    Private _Image As Bitmap = Nothing
    Private _TitleString As String = ""
    Private _TitleColor As タイトルカラー = タイトルカラー.オレンジ
    Private _ArrangeType As 整列 = 整列.縦
    Private _ArrangeValue As Integer = 0
    Private _BorderWidth As Integer = 0
#End Region

#Region "プロパティ"
    <DefaultValue("")> _
    Public Property Title() As String
        Get
            Return _TitleString
        End Get
        Set(value As String)
            _TitleString = value
            CreateImage()
        End Set
    End Property

    <DefaultValue(GetType(タイトルカラー), "オレンジ")> _
    Public Property TitleColor() As タイトルカラー
        Get
            Return _TitleColor
        End Get
        Set(value As タイトルカラー)
            _TitleColor = value
            CreateImage()
        End Set
    End Property

    <DefaultValue(GetType(整列), "縦")> _
    Public Property ArrangeType() As 整列
        Get
            Return _ArrangeType
        End Get
        Set(value As 整列)
            _ArrangeType = value
            ArrangeControls()
        End Set
    End Property

    <DefaultValue(0)> _
    Public Property ArrangeValue() As Integer
        Get
            Return _ArrangeValue
        End Get
        Set(value As Integer)
            _ArrangeValue = value
            ArrangeControls()
        End Set
    End Property

    <DefaultValue(0)> _
    Public Property BorderWidth() As Integer
        Get
            Return _BorderWidth
        End Get
        Set(value As Integer)
            _BorderWidth = value
            CreateImage()
        End Set
    End Property
#End Region

#Region "コンストラクタ"
    Public Sub New()
        MyBase.New()
        BackColor = Color.FromArgb(245, 240, 230)
        Padding = New Padding(10, 10, 10, 10)
        Font = New Font("メイリオ", 11, FontStyle.Bold)
    End Sub
#End Region

#Region "イベント"
    ''' <summary>
    ''' The bitmap has the client size, so drawing it at the origin covers the whole surface; until
    ''' CreateImage has run, nothing is drawn.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        If _Image Is Nothing Then Exit Sub
        e.Graphics.DrawImage(_Image, 0, 0)
    End Sub

    Protected Overrides Sub OnBackColorChanged(e As EventArgs)
        Call MyBase.OnBackColorChanged(e)
        CreateImage()
        Invalidate(False)
    End Sub

    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        Call MyBase.OnSizeChanged(e)
        CreateImage()
    End Sub

    Protected Overrides Sub OnFontChanged(e As EventArgs)
        Call MyBase.OnFontChanged(e)
        CreateImage()
    End Sub

    Protected Overrides Sub OnPaddingChanged(e As EventArgs)
        Call MyBase.OnPaddingChanged(e)
        CreateImage()
    End Sub

    Protected Overrides Sub OnForeColorChanged(e As EventArgs)
        Call MyBase.OnForeColorChanged(e)
        CreateImage()
    End Sub
#End Region

#Region "プライベートメソッド"
    Private Sub CreateImage()
        If _Image IsNot Nothing Then _Image.Dispose()
        _Image = New Bitmap(ClientSize.Width, ClientSize.Height)
        ' Members of タイトルカラー with no case below, such as 赤, 紫, 紺, ベージュ and メイン系100, keep this
        ' Color.Orange default, while aliases like 青 or Green share a value with a listed member
        ' and take its case.
        Dim TitleColor As Color = Color.Orange
        Select Case _TitleColor
            Case タイトルカラー.オレンジ : TitleColor = Color.FromArgb(245, 150, 0)
            Case タイトルカラー.グリーン : TitleColor = Color.FromArgb(65, 165, 130)
            Case タイトルカラー.グレー : TitleColor = Color.FromArgb(120, 120, 120)
            Case タイトルカラー.ピンク : TitleColor = Color.FromArgb(235, 105, 100)
            Case タイトルカラー.ブルー : TitleColor = Color.FromArgb(105, 170, 215)
            Case タイトルカラー.イエロー : TitleColor = Color.FromArgb(255, 240, 155)
            Case タイトルカラー.ブラウン : TitleColor = Color.FromArgb(110, 90, 70)
        End Select
        Using g As Graphics = Graphics.FromImage(_Image), titleBrush As New SolidBrush(TitleColor), backBrush As New SolidBrush(BackColor)
            ' With a border, the whole area is painted in the title color and the background is
            ' laid inside it, leaving a frame: for a 200 by 100 client area and BorderWidth 2 the
            ' inner fill starts at (2, 2) and is 196 by 96.
            If _BorderWidth > 0 Then
                g.FillRectangle(titleBrush, ClientRectangle)
                g.FillRectangle(backBrush, _BorderWidth, _BorderWidth, ClientSize.Width - (2 * _BorderWidth), ClientSize.Height - (2 * _BorderWidth))
            Else
                g.FillRectangle(backBrush, ClientRectangle)
            End If
            If Not String.IsNullOrEmpty(_TitleString) Then
                g.DrawString(_TitleString, Font, titleBrush, Padding.Left, Padding.Top)
            End If
        End Using
        Invalidate()
    End Sub

    ''' <summary>
    ''' Places the children from the last index down to 0, then resizes this panel to enclose them;
    ''' it returns at once when there are no children.
    ''' </summary>
    Private Sub ArrangeControls()
        If Controls.Count = 0 Then Return
        Dim nextX As Integer = Padding.Left + 10
        ' The first row starts below the title: with Padding.Top 10 and a font height of 22.4,
        ' Ceiling gives 23 and nextY is 10 + 23 + 4 = 37.
        Dim nextY As Integer = Padding.Top + CInt(Math.Ceiling(Font.GetHeight)) + 4
        If _ArrangeType = 整列.縦 Then
            For i As Integer = Controls.Count - 1 To 0 Step -1
                Dim ctl As Control = Controls.Item(i)
                ' A ComboBox keeps its own X and only moves down, while every other control is
                ' indented to Padding.Left + 10.
                If TypeOf ctl Is ComboBox Then
                    ctl.Location = New Point(ctl.Location.X, nextY)
                Else
                    ctl.Location = New Point(nextX, nextY)
                End If
                nextY += ctl.Size.Height + 2
            Next
            ' Takes back the 2 pixel gap after the last control and adds the bottom padding: two
            ' 20 pixel controls from 37 leave nextY at 81, so the height becomes 81 + 10 - 2 = 89.
            nextY += Padding.Bottom - 2
            Size = New Size(Size.Width, nextY)
        Else
            For i As Integer = Controls.Count - 1 To 0 Step -1
                Dim ctl As Control = Controls.Item(i)
                ctl.Location = New Point(nextX, nextY)
                nextX += ctl.Size.Width + 10
            Next
            ' Every control in the row shares one Y, so the height comes from the control at index
            ' 0 alone, and the width is copied from the parent.
            nextY += Controls.Item(0).Size.Height + Padding.Bottom
            Size = New Size(Parent.Size.Width, nextY)
        End If
        Location = New Point(0, Location.Y)
    End Sub
#End Region

#Region "列挙体"
    ''' <summary>
    ''' Members from 赤 onward take the values after ブラウン and match no case in CreateImage, while
    ''' each alias reuses a value and draws exactly like the member it equals.
    ''' </summary>
    Public Enum タイトルカラー
        オレンジ
        グリーン
        グレー
        ピンク
        ブルー
        イエロー
        ブラウン
        ' Kinds of their own that the screens name.
        赤
        紫
        紺
        ベージュ
        メイン系100
        ' Names the screens use for the same kinds.
        Blue = ブルー
        青 = ブルー
        水 = ブルー
        水色 = ブルー
        Sora = ブルー
        Green = グリーン
        緑 = グリーン
        灰 = グレー
        Pink = ピンク
        Yellow = イエロー
        黄 = イエロー
        茶 = ブラウン
    End Enum

    ''' <summary>
    ''' ArrangeControls tests only for 縦, so every alias equal to 縦 stacks vertically and 横 with its
    ''' aliases lays the controls out in a row.
    ''' </summary>
    Public Enum 整列
        縦
        横
        ' Names the screens use for the same kinds.
        None = 縦
        Vertical = 縦
        積み重ね = 縦
        項目 = 縦
        各項目名 = 縦
        シート名 = 縦
        左上 = 縦
        CtrBA = 縦
        横並び = 横
        タイトル横に幅指定で整列 = 横
        間隔 = 縦
    End Enum
#End Region

End Class
