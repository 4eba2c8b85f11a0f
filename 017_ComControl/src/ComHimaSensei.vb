' Builds a bitmap button face with a caption and, optionally, a class-name line above it.
' CreateImage picks a state bitmap from the resources, copies it, clips a round icon into its
' top-left corner, then writes the class name and caption to the right. Every property setter here
' calls CreateImage, so _Image is rebuilt on each change and the control is invalidated to
' repaint. The state flags, image name, icon and caption settings are inherited fields read during
' the rebuild.
Option Strict On
Option Explicit On
Option Compare Binary

Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Public Class ComHimaSensei
    Inherits ComHimaButton
    Public Sub New()
        MyBase.New()
        _ClassFont = New Font("メイリオ", 8)
        _SenseiFont = New Font("メイリオ", 10)
        _ShowClass = False
        _ClassName = String.Empty
    End Sub

    Private _ClassFont As System.Drawing.Font                 '内部変数(クラスフォント)
    Private _SenseiFont As System.Drawing.Font                '内部変数(先生フォント)
    Private _ShowClass As Boolean               '内部変数(クラス表示)
    Private _ClassName As String                '内部変数(クラス名)

    'クラスの名前表示用フォント
    Public Property ClassFont() As System.Drawing.Font
        Get
            Return _ClassFont
        End Get
        Set(value As System.Drawing.Font)
            _ClassFont = value
            CreateImage()
        End Set
    End Property

    '先生の名前表示用フォント
    Public Property SenseiFont() As System.Drawing.Font
        Get
            Return _SenseiFont
        End Get
        Set(value As System.Drawing.Font)
            _SenseiFont = value
            CreateImage()
        End Set
    End Property

    ' クラス表示
    <ComponentModel.DefaultValue(False)>
    Public Property ShowClass() As Boolean
        Get
            Return _ShowClass
        End Get
        Set(ByVal value As Boolean)
            _ShowClass = value
            CreateImage()
        End Set
    End Property

    'クラス名
    <DefaultValue("")>
    Public Property ClassName() As String
        Get
            Return _ClassName
        End Get
        Set(value As String)
            _ClassName = value
            CreateImage()
        End Set
    End Property

    'イメージを作る
    Protected Overrides Sub CreateImage()
        Dim Img As Bitmap
        Dim strNm As String
        Dim intSpace As Integer
        Dim Img2 As Bitmap

        If Me.Enabled Then
            If _CheckButton AndAlso _Checked Then
                strNm = _ImageName & "_3"
            ElseIf _MouseDown = False AndAlso _Hover = False AndAlso Me.Focused = False AndAlso _KeyDown = False Then
                strNm = _ImageName & "_1"
            ElseIf _MouseDown OrElse _KeyDown Then
                strNm = _ImageName & "_3"
            Else
                strNm = _ImageName & "_2"
            End If
        Else
            strNm = _ImageName & "_4"
        End If

        Img = CType(My.Resources.ResourceManager.GetObject(strNm, My.Resources.Culture), Bitmap)

        ' A missing state bitmap falls back to the _1 bitmap; if that is missing too, no new image
        ' is drawn and only Invalidate runs.
        If Img Is Nothing Then
            Img = CType(My.Resources.ResourceManager.GetObject(_ImageName & "_1", My.Resources.Culture), Bitmap)
        End If

        If _Image IsNot Nothing Then
            _Image.Dispose()
        End If

        If Img IsNot Nothing Then
            ' The resource bitmap is copied so the drawing below works on its own image, and the
            ' loaded bitmap is released at once.
            _Image = New Bitmap(Img)
            Img.Dispose()

            If _ShowIcon Then
                'アイコン追加
                If String.IsNullOrEmpty(_IconImage) Then
                    Img2 = CType(My.Resources.ResourceManager.GetObject("アバターサンプル_小", My.Resources.Culture), Bitmap)
                Else
                    ' An unreadable or missing icon file drops the icon instead of failing the
                    ' whole rebuild.
                    Try
                        Img2 = CType(Image.FromFile(_IconImage), Bitmap)
                    Catch ex As Exception
                        '読めなかった
                        Img2 = Nothing
                    End Try
                End If

                If Img2 IsNot Nothing Then
                    Dim g As Graphics = Graphics.FromImage(_Image)
                    Dim gp As GraphicsPath

                    Try
                        gp = New GraphicsPath
                        gp.StartFigure()
                        ' The elliptical clip makes the 32x32 icon at (4,4) appear as a circle.
                        gp.AddEllipse(4, 4, 32, 32)
                        gp.CloseFigure()
                        g.SetClip(gp)

                        g.DrawImage(Img2, 4, 4, 32, 32)
                    Finally
                        If g IsNot Nothing Then
                            g.Dispose()
                        End If
                    End Try

                    ' Only an icon loaded from a file is disposed here; the resource icon is left
                    ' alone.
                    If String.IsNullOrEmpty(_IconImage) = False Then
                        Img2.Dispose()
                    End If
                End If
            End If


            ' When _CaptionX is 0, text starts half the image height from the left, e.g. 20 for a
            ' 40-pixel-high image; otherwise it starts one image height plus _CaptionX, e.g. 40 +
            ' 8 = 48.
            If _CaptionX = 0 Then
                intSpace = CInt(_Image.Size.Height / 2)
            Else
                intSpace = Me._Image.Size.Height + _CaptionX
            End If

            'キャプションを表示
            Dim g2 As Graphics
            Dim f As Font
            Dim intH As Integer
            Dim intSizeH As Integer
            Dim intY As Integer

            g2 = Graphics.FromImage(_Image)

            Try
                'クラス名の高さを求める
                f = _ClassFont
                ' intSizeH keeps the height of the unshrunk class font, so the caption line below
                ' reserves the same space even when the class text was shrunk.
                intSizeH = CInt(Math.Ceiling(f.GetHeight()))

                '長すぎる場合、フォントを小さくする
                If _MaximumCaptionSize <> 0 Then
                    Do While True
                        Dim SZ As SizeF = g2.MeasureString(_ClassName, f, 1000)
                        If Math.Round(SZ.Width) <= _MaximumCaptionSize OrElse f.SizeInPoints <= 1 Then
                            Exit Do
                        End If
                        Dim fSmall As New Font(Me.Font.FontFamily, f.SizeInPoints - 1, f.Style)
                        If f IsNot _ClassFont Then
                            f.Dispose()
                        End If
                        f = fSmall
                    Loop
                End If

                intH = CInt(Math.Ceiling(f.GetHeight()))


                ' A shrunk class name is centred in the full class-line height, 2 pixels down:
                ' intSizeH 15 and intH 13 give y = 1 + 2 = 3.
                intY = CInt((intSizeH - intH) / 2) + 2

                'クラス名を表示
                If _ShowClass AndAlso String.IsNullOrEmpty(_ClassName) = False Then
                    Using br As New SolidBrush(Me.ForeColor)
                        g2.DrawString(_ClassName, f, br, intSpace, intY)
                    End Using
                End If
                If f IsNot _ClassFont Then
                    f.Dispose()
                End If

                If _ShowClass Then
                    f = _SenseiFont
                Else
                    f = Me.Font
                End If


                'キャプションを表示
                If _MaximumCaptionSize <> 0 Then
                    Do While True
                        Dim SZ As SizeF = g2.MeasureString(_Caption, f, 1000)
                        If Math.Round(SZ.Width) <= _MaximumCaptionSize OrElse f.SizeInPoints <= 1 Then
                            Exit Do
                        End If
                        Dim fSmall As New Font(Me.Font.FontFamily, f.SizeInPoints - 1, f.Style)
                        If f IsNot _SenseiFont AndAlso f IsNot Me.Font Then
                            f.Dispose()
                        End If
                        f = fSmall
                    Loop
                End If

                intH = CInt(Math.Ceiling(f.GetHeight()))

                intY = CInt((_Image.Size.Height - intH) / 2)

                ' With a class line, the caption is centred in the space below it, less 4 pixels:
                ' height 40, intSizeH 15 and intH 17 give (40-15-4-17)/2 = 2, plus 15 = 17.
                If _ShowClass Then
                    intY = CInt((_Image.Size.Height - intSizeH - 4 - intH) / 2) + intSizeH
                End If

                Using br As New SolidBrush(Me.ForeColor)
                    g2.DrawString(_Caption, f, br, intSpace, intY)
                End Using
                ' Only a font made by the shrink loop is disposed; SenseiFont and the control's
                ' Font stay in use.
                If f IsNot _SenseiFont AndAlso f IsNot Me.Font Then
                    f.Dispose()
                End If
            Finally
                If g2 IsNot Nothing Then
                    g2.Dispose()
                End If
            End Try
        End If

        Me.Invalidate()
    End Sub

End Class
