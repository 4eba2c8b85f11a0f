''' <summary>
''' 到達率（0～100）を横棒で表すグラフ
''' </summary>
''' <remarks>
''' Size 等を設定して CreateImage（１本）または CreateImageEx（観点ごとに１行ずつ）で画像を作ります。
''' 画像はシートのセル（画面）や Excel の図（帳票）に貼られます。
''' 横棒の後ろに20%ごとの縦線を引き、平均は横棒の上の▼で表します。
''' </remarks>
Public Class BarGraph

#Region "プロパティ"
    ''' <summary>
    ''' 画像の大きさ
    ''' </summary>
    Public Property Size As Size = New Size(200, 30)

    ''' <summary>
    ''' 帳票用（True:背景白、False:背景透明）
    ''' </summary>
    Public Property ReportMode As Boolean = False

    ''' <summary>
    ''' 到達率（-1:なし）。CreateImage で使います。
    ''' </summary>
    Public Property Value As Integer = -1

    ''' <summary>
    ''' 平均を表示するかどうか
    ''' </summary>
    Public Property ShowAverage As Boolean = False

    ''' <summary>
    ''' 平均（-1:なし）。CreateImage で使います。
    ''' </summary>
    Public Property AverageValue As Integer = -1

    ''' <summary>
    ''' 横棒の色。CreateImage で使います。
    ''' </summary>
    Public Property FillColor As Color = Color.DodgerBlue

    ''' <summary>
    ''' 横棒の枠の色
    ''' </summary>
    Public Property FrameColor As Color = Color.Black

    ''' <summary>
    ''' 横棒の太さ（0:行の高さの半分）
    ''' </summary>
    Public Property BarHeight As Integer = 0

    ''' <summary>
    ''' 平均マーク（▼）の大きさ（幅の半分）
    ''' </summary>
    Public Property MarkSize As Integer = 3
#End Region

    ''' <summary>
    ''' 横棒の後ろの縦線の色
    ''' </summary>
    Private ReadOnly CLR_LINE As Color = Color.DarkGray

    ''' <summary>
    ''' 平均マークの色
    ''' </summary>
    Private ReadOnly CLR_AVERAGE As Color = Color.Black

    ''' <summary>
    ''' Value・AverageValue・FillColor の横棒１本の画像を作成します
    ''' </summary>
    Public Function CreateImage() As Image
        ' The bitmap is returned to the caller, who owns it and disposes of it.
        Dim bmp As New Bitmap(Size.Width, Size.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            DrawBackground(g)
            ' The whole image is a single row.
            DrawBar(g, New Rectangle(0, 0, Size.Width, Size.Height), Value, AverageValue, FillColor)
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' 単元の観点ごとに横棒を１行ずつ並べた画像を作成します
    ''' </summary>
    ''' <param name="prmSY">システム情報（グラフの色）</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <param name="prmKantenCd">観点コード（行の順）</param>
    ''' <param name="prmTotatsu">観点ごとの到達率（-1:なし）</param>
    ''' <param name="prmAverage">観点ごとの平均（-1:なし）</param>
    ''' <param name="prmTaido">態度の値（100点満点、-1:なし）。態度の観点の行はこの値で描きます。</param>
    ''' <param name="prmTaidoHyoka">態度の評価記号。態度の観点の行の右端に表示します。</param>
    ''' <param name="prmRowHeight">１行の高さ</param>
    ''' <param name="prmRowSpace">行と行の間隔</param>
    Public Function CreateImageEx(ByVal prmSY As TaldeLix.SY, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As List(Of Integer), _
                                  ByVal prmTotatsu As List(Of Integer), ByVal prmAverage As List(Of Integer), _
                                  ByVal prmTaido As Integer, ByVal prmTaidoHyoka As String, _
                                  ByVal prmRowHeight As Integer, ByVal prmRowSpace As Integer) As Image
        Dim bmp As New Bitmap(Size.Width, Size.Height)
        ' The attitude viewpoint code is looked up once and then compared against every row.
        Dim taidoKantenCd As Integer = ComShare.clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0)

        Using g As Graphics = Graphics.FromImage(bmp)
            DrawBackground(g)
            ' Row i starts at y = i × (height + space); a height of 20 and a space of 5 put rows
            ' at 0, 25 and 50. prmTotatsu and prmAverage are read with the same index, so they
            ' need at least as many entries as prmKantenCd.
            For i As Integer = 0 To prmKantenCd.Count - 1
                Dim rowRect As New Rectangle(0, i * (prmRowHeight + prmRowSpace), Size.Width, prmRowHeight)
                ' The bar color depends on both the subject and the viewpoint.
                Dim fillClr As Color = prmSY.L_SY_GRAPH_COLOR.GetColor(prmSubjectCd, prmKantenCd(i), 0)

                If prmKantenCd(i) = taidoKantenCd Then
                    '態度の観点
                    Dim taido As Integer = prmTotatsu(i)
                    ' For the attitude row, prmTaido replaces the list value unless prmTaido is
                    ' -1.
                    If prmTaido <> -1 Then taido = prmTaido
                    DrawBar(g, rowRect, taido, prmAverage(i), fillClr)
                    DrawHyoka(g, rowRect, prmTaidoHyoka)
                Else
                    DrawBar(g, rowRect, prmTotatsu(i), prmAverage(i), fillClr)
                End If
            Next
        End Using
        Return bmp
    End Function

#Region "描画"
    Private Sub DrawBackground(ByVal g As Graphics)
        ' Without ReportMode, nothing is drawn under the graph, so the new bitmap's transparent
        ' pixels show through.
        If ReportMode Then g.Clear(Color.White)
    End Sub

    ''' <summary>
    ''' １行分の横棒を描きます
    ''' </summary>
    Private Sub DrawBar(ByVal g As Graphics, ByVal prmRect As Rectangle, ByVal prmValue As Integer, ByVal prmAverage As Integer, ByVal prmFillColor As Color)
        '平均マークが端で切れないように左右を空ける
        Dim left As Integer = prmRect.Left + MarkSize
        ' A Size width of 200 with MarkSize 3 gives left = 3 and width = 193. That puts 100% at x
        ' = 196 and leaves room for half a mark on each side.
        Dim width As Integer = prmRect.Width - MarkSize * 2 - 1

        Dim height As Integer = BarHeight
        ' A BarHeight of 0 uses half the row. For a 30-pixel row the bar is 15 high, and top = (30
        ' − 15) \ 2 = 7.
        If height <= 0 Then height = prmRect.Height \ 2
        Dim top As Integer = prmRect.Top + (prmRect.Height - height) \ 2

        '20%ごとの縦線
        Using linePen As New Pen(CLR_LINE)
            For percent As Integer = 20 To 100 Step 20
                ' Multiplying before the integer divide keeps precision: 193 × 20 \ 100 = 38, so
                ' the 20% line is at x = 41.
                Dim x As Integer = left + width * percent \ 100
                g.DrawLine(linePen, x, prmRect.Top, x, prmRect.Bottom - 1)
            Next
        End Using
        Using framePen As New Pen(FrameColor)
            ' The 0% line is drawn in the frame color, unlike the grey gridlines.
            g.DrawLine(framePen, left, prmRect.Top, left, prmRect.Bottom - 1)
        End Using

        '横棒
        If prmValue <> -1 Then
            ' A value of 75 gives 193 × 75 \ 100 = 144 pixels. A value of 0 leaves only the
            ' frame's edge.
            Dim barWidth As Integer = width * prmValue \ 100
            Using fillBrush As New SolidBrush(prmFillColor), framePen As New Pen(FrameColor)
                g.FillRectangle(fillBrush, left, top, barWidth, height)
                g.DrawRectangle(framePen, left, top, barWidth, height)
            End Using
        End If

        '平均（▼の先が横棒の上端の2px上）
        If ShowAverage AndAlso prmAverage <> -1 Then
            Dim x As Integer = left + width * prmAverage \ 100
            ' The triangle is 2 × MarkSize wide and 2 × MarkSize + 1 high, so 6 × 7 pixels for
            ' MarkSize 3, with its tip 2 pixels above the bar's top.
            Dim points() As Point = {New Point(x - MarkSize, top - MarkSize * 2 - 3), _
                                     New Point(x + MarkSize, top - MarkSize * 2 - 3), _
                                     New Point(x, top - 2)}
            Using markBrush As New SolidBrush(CLR_AVERAGE)
                g.FillPolygon(markBrush, points)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' 評価記号を行の右端に描きます
    ''' </summary>
    Private Sub DrawHyoka(ByVal g As Graphics, ByVal prmRect As Rectangle, ByVal prmHyoka As String)
        ' A null or empty symbol draws nothing.
        If String.IsNullOrEmpty(prmHyoka) Then Return

        ' Any symbol other than "A" or "B" gets the C color.
        Dim hyokaClr As Color = ComShare.CS.clsCst.Color_評価C
        If prmHyoka = "A" Then hyokaClr = ComShare.CS.clsCst.Color_評価A
        If prmHyoka = "B" Then hyokaClr = ComShare.CS.clsCst.Color_評価B

        ' The font is half the row height but at least 6 pixels. A 30-pixel row gives 15, and a
        ' 10-pixel row gives 6.
        Using fnt As New Font(FontFamily.GenericSansSerif, Math.Max(6, prmRect.Height \ 2), GraphicsUnit.Pixel), _
              hyokaBrush As New SolidBrush(hyokaClr), _
              sf As New StringFormat
            ' The symbol is right-aligned and vertically centered over the whole row, on top of
            ' the bar area.
            sf.Alignment = StringAlignment.Far
            sf.LineAlignment = StringAlignment.Center
            g.DrawString(prmHyoka, fnt, hyokaBrush, prmRect, sf)
        End Using
    End Sub
#End Region

End Class
