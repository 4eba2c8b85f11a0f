''' <summary>
''' 態度の観点の評価（補助簿）の延べ数をＡ・Ｂ・Ｃごとの縦棒で表すグラフ
''' </summary>
''' <remarks>
''' 児童・学期・教科の単元ごとの補助簿の評価記号を数え、最も多い記号の数を縦棒の高さいっぱいとします。
''' 縦棒の左に評価記号、右に延べ数を表示します。
''' </remarks>
Public Class TaidoGraph

#Region "プロパティ"
    ''' <summary>
    ''' 画像の大きさ
    ''' </summary>
    Public Property Size As Size = New Size(140, 30)

    ''' <summary>
    ''' 画像の余白
    ''' </summary>
    Public Property Padding As Padding = New Padding(0)

    ''' <summary>
    ''' 帳票用（True:背景白、False:背景透明）
    ''' </summary>
    Public Property ReportMode As Boolean = False
#End Region

    ''' <summary>
    ''' This order fixes the slots from left to right and the index into the counts.
    ''' </summary>
    Private ReadOnly HYOKA_MARK() As String = {"A", "B", "C"}

    ''' <summary>
    ''' 延べ数の縦棒の画像を作成します
    ''' </summary>
    ''' <param name="prmSY">システム情報（グラフの色）</param>
    ''' <param name="prmTCN">先生情報（学期の単元）</param>
    ''' <param name="prmCL">学級情報（補助簿）</param>
    ''' <param name="prmGaki">学期（9:年間、0:選択単元）</param>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    Public Function CreateImage(ByVal prmSY As TaldeLix.SY, ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As ComClass.CL, _
                                ByVal prmGaki As Integer, ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As Image
        Dim kantenCd As Integer = ComShare.clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, 0)
        ' One counter per symbol, starting at zero.
        Dim counts(HYOKA_MARK.Length - 1) As Integer

        '単元ごとに補助簿の評価記号を数える（選択単元は年間の単元のうち選択したもの）
        Dim gaki As Integer = prmGaki
        ' Selected-unit mode reads the year's units and filters them below.
        If prmGaki = ComShare.CS.clsCst.C_GakiSel Then gaki = ComShare.CS.clsCst.C_GakiNen
        For Each tang As ComTeacher.TC_TANGEN In prmTCN.L_TC_TANGEN.PickupTangen(prmTCN, gaki, prmSubjectCd)
            ' In selected-unit mode, a unit is counted only when its selection flag is 1.
            If prmGaki = ComShare.CS.clsCst.C_GakiSel AndAlso prmTCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, tang.TangenCd).SelectFlg <> 1 Then Continue For

            ' Entries are read using the unit's own term, not prmGaki, so year mode covers each
            ' unit's term.
            For Each hojo As ComClass.JD_TOKUTEN_HOJO In prmCL.L_JD_TOKUTEN_HOJO.FindListEx(tang.Gaki, prmJidoId, prmSubjectCd, tang.TangenCd, kantenCd)
                Dim index As Integer = Array.IndexOf(HYOKA_MARK, hojo.Hyoka)
                ' Symbols other than A, B and C, including empty ones, are not counted.
                If index >= 0 Then counts(index) += 1
            Next
        Next

        Dim bmp As New Bitmap(Size.Width, Size.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            If ReportMode Then g.Clear(Color.White)
            ' The bar color is the color of the attitude viewpoint for this subject.
            Draw(g, counts, prmSY.L_SY_GRAPH_COLOR.GetColor(prmSubjectCd, kantenCd, 0))
        End Using
        Return bmp
    End Function

    Private Sub Draw(ByVal g As Graphics, ByVal prmCounts() As Integer, ByVal prmBarColor As Color)
        ' The drawing area is the image minus the padding.
        Dim area As New Rectangle(Padding.Left, Padding.Top, Size.Width - Padding.Horizontal, Size.Height - Padding.Vertical)
        ' A maximum of at least 1 avoids dividing by zero when every count is 0; all bars are then
        ' empty.
        Dim maxCount As Integer = Math.Max(1, prmCounts.Max())
        ' A 140-pixel-wide area gives three slots of about 46.7 pixels each.
        Dim slotWidth As Single = area.Width / CSng(HYOKA_MARK.Length)

        ' The font is half the area height, kept between 6 and 14 pixels. A height of 30 gives 14,
        ' and 20 gives 10.
        Using fnt As New Font(FontFamily.GenericSansSerif, Math.Max(6, Math.Min(14, area.Height \ 2)), GraphicsUnit.Pixel), _
              barBrush As New SolidBrush(prmBarColor), _
              framePen As New Pen(Color.Black), _
              markFormat As New StringFormat, _
              countFormat As New StringFormat
            markFormat.Alignment = StringAlignment.Center
            markFormat.LineAlignment = StringAlignment.Far
            countFormat.Alignment = StringAlignment.Near
            countFormat.LineAlignment = StringAlignment.Far

            For i As Integer = 0 To HYOKA_MARK.Length - 1
                ' Within each slot, the first quarter holds the symbol, the second quarter the
                ' bar, and the right half the count.
                Dim left As Single = area.Left + slotWidth * i

                '評価記号（Ａ赤・Ｂ緑・Ｃ黒）
                Dim markClr As Color = ComShare.CS.clsCst.Color_評価C
                If i = 0 Then markClr = ComShare.CS.clsCst.Color_評価A
                If i = 1 Then markClr = ComShare.CS.clsCst.Color_評価B
                Using markBrush As New SolidBrush(markClr)
                    g.DrawString(HYOKA_MARK(i), fnt, markBrush, New RectangleF(left, area.Top, slotWidth / 4, area.Height), markFormat)
                End Using

                '縦棒
                Dim barHeight As Single = area.Height * prmCounts(i) / CSng(maxCount)
                ' A count of 0 draws no bar, only the number 0.
                If barHeight > 0 Then
                    Dim barRect As New RectangleF(left + slotWidth / 4, area.Bottom - barHeight, slotWidth / 4, barHeight)
                    g.FillRectangle(barBrush, barRect)
                    ' One pixel less keeps the frame's bottom edge inside the area, on the
                    ' baseline.
                    g.DrawRectangle(framePen, barRect.X, barRect.Y, barRect.Width, barRect.Height - 1)
                End If

                '延べ数
                g.DrawString(prmCounts(i).ToString(), fnt, Brushes.Black, New RectangleF(left + slotWidth / 2, area.Top, slotWidth / 2, area.Height), countFormat)
            Next

            '底辺
            g.DrawLine(framePen, area.Left, area.Bottom - 1, area.Right - 1, area.Bottom - 1)
        End Using
    End Sub

End Class
