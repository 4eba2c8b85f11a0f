''' <summary>
''' レーダーチャートの見本（観点の並びの確認用）
''' </summary>
''' <remarks>
''' 観点名の数だけ中心から軸を引き（上から時計回り）、20%ごとの目盛りの多角形と軸の先の観点名を描きます。
''' 値は描きません。
''' </remarks>
Public Class PreviewChart

    ''' <summary>
    ''' 画像の大きさ
    ''' </summary>
    Public Property Size As Size = New Size(200, 200)

    ''' <summary>
    ''' 軸・目盛りの色
    ''' </summary>
    Private ReadOnly CLR_LINE As Color = Color.DarkGray

    ''' <summary>
    ''' 見本の画像を作成します
    ''' </summary>
    ''' <param name="prmKantens">観点名（軸の順）</param>
    Public Function CreateImage(ByVal prmKantens() As String) As Image
        ' The bitmap is returned to the caller, who owns it.
        Dim bmp As New Bitmap(Size.Width, Size.Height)

        Using g As Graphics = Graphics.FromImage(bmp), _
              fnt As New Font(FontFamily.GenericSansSerif, 12, GraphicsUnit.Pixel), _
              linePen As New Pen(CLR_LINE), _
              sf As New StringFormat
            g.Clear(Color.White)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center

            Dim count As Integer = prmKantens.Length
            ' An empty name list returns a plain white image.
            If count = 0 Then Return bmp

            '観点名の分（２行分）を空けた半径
            Dim center As New PointF(Size.Width / 2.0F, Size.Height / 2.0F)
            ' Two and a half font heights are left for the labels. With a 200 × 200 image and a
            ' 14-pixel font height, the radius is 100 − 35 = 65.
            Dim radius As Single = Math.Min(Size.Width, Size.Height) / 2.0F - fnt.Height * 2.5F

            '目盛り（20%ごと）
            If count >= 3 Then
                For percent As Integer = 20 To 100 Step 20
                    ' Rings are drawn at 20, 40, 60, 80 and 100% of the radius.
                    g.DrawPolygon(linePen, Enumerable.Range(0, count).Select(Function(i) AxisPoint(center, radius * percent / 100.0F, i, count)).ToArray())
                Next
            End If

            '軸と観点名
            For i As Integer = 0 To count - 1
                g.DrawLine(linePen, center, AxisPoint(center, radius, i, count))

                ' Each label is centered 1.5 font heights beyond its axis end, in a box 8 font
                ' heights wide and 2 high.
                Dim labelCenter As PointF = AxisPoint(center, radius + fnt.Height * 1.5F, i, count)
                Dim labelRect As New RectangleF(labelCenter.X - fnt.Height * 4, labelCenter.Y - fnt.Height, fnt.Height * 8, fnt.Height * 2)
                '左右の端で切れないように画像の中へ寄せる
                labelRect.X = Math.Max(0, Math.Min(Size.Width - labelRect.Width, labelRect.X))
                g.DrawString(prmKantens(i), fnt, Brushes.Black, labelRect, sf)
            Next
        End Using

        Return bmp
    End Function

    ''' <summary>
    ''' i番目の軸の、中心から指定の長さの点（上から時計回り）
    ''' </summary>
    Private Shared Function AxisPoint(ByVal prmCenter As PointF, ByVal prmLength As Single, ByVal prmIndex As Integer, ByVal prmCount As Integer) As PointF
        ' Starting at −π/2 puts axis 0 at the top. Screen y grows downward, so increasing angles
        ' go clockwise: four axes point up, right, down and left.
        Dim angle As Double = -Math.PI / 2 + 2 * Math.PI * prmIndex / prmCount
        Return New PointF(prmCenter.X + CSng(prmLength * Math.Cos(angle)), prmCenter.Y + CSng(prmLength * Math.Sin(angle)))
    End Function

End Class
