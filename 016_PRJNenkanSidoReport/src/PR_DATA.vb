' Builds one row of report controls for a section and then places, fills and hides them per row.
' The first constructor lays its text boxes out left to right from sngX, and the optional ones are
' created only when requested. The second constructor makes a single wide box. Every control
' starts hidden with a tiny height. Each Print overload then sets Top, Height and content for a
' row, and Unvisible clears and hides the controls so the same instance can be reused for the next
' row.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Public Class PR_DATA
    ''配列番号０
    Public Property Dotoku As TextBox
    ''配列番号１
    Public Property TangenNm As TextBox
    ''配列番号２
    Public Property Jisuu As TextBox
    ''配列番号３
    Public Property Bunrui As Picture
    ''' <summary>
    ''' 印刷コントロールの設定
    ''' </summary>
    ''' <history>
    ''' [1]2013/09/12 表示制御
    ''' </history>
    Public Sub New(ByVal l As ControlCollection, ByVal blnDotoku As Boolean, ByVal blnCOlor As Boolean, ByVal sngX As Single)
        ' When blnDotoku is false, Dotoku stays Nothing and TangenNm starts at the incoming sngX.
        ' For example, sngX = 1 puts TangenNm at 1 rather than 1 + P_DotokuWidth.
        If blnDotoku Then
            ' Controls are made hidden with a 0.001 height, because each Print call sets the real
            ' Top and Height for its row.
            Me.Dotoku = CreateTextBox(l, P_月別単元配当表フォント, sngX, 0, P_DotokuWidth, 0.001)
            Me.Dotoku.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
            Me.Dotoku.VerticalAlignment = VerticalTextAlignment.Middle
            Me.Dotoku.Padding = 月別単元配当表余白
            Me.Dotoku.CanGrow = False
            Me.Dotoku.Visible = False
            sngX += P_DotokuWidth
        End If

        Me.TangenNm = CreateTextBox(l, P_月別単元配当表フォント, sngX, 0, P_TangenWidth, 0.001)
        Me.TangenNm.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Left
        Me.TangenNm.VerticalAlignment = VerticalTextAlignment.Middle
        Me.TangenNm.Padding = 月別単元配当表余白
        Me.TangenNm.CanGrow = False
        Me.TangenNm.Visible = False
        sngX += P_TangenWidth

        Me.Jisuu = CreateTextBox(l, P_月別単元配当表時数フォント, sngX, 0, P_JisuuWidth, 0.001)
        Me.Jisuu.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.Jisuu.VerticalAlignment = VerticalTextAlignment.Middle
        ' The hour text is kept on one line and shrunk to fit the fixed column width instead of
        ' wrapping.
        Me.Jisuu.WrapMode = WrapMode.NoWrap
        Me.Jisuu.ShrinkToFit = True
        Me.Jisuu.CanGrow = False
        Me.Jisuu.Visible = False

        ' The picture covers exactly the TangenNm rectangle and is added to the same collection.
        If blnCOlor Then
            Me.Bunrui = New Picture
            Me.Bunrui.Left = Me.TangenNm.Left
            Me.Bunrui.Top = Me.TangenNm.Top
            Me.Bunrui.Width = Me.TangenNm.Width
            Me.Bunrui.Height = Me.TangenNm.Height
            Me.Bunrui.PictureAlignment = GrapeCity.ActiveReports.SectionReportModel.PictureAlignment.Center
            Me.Bunrui.SizeMode = SizeModes.Stretch
            Me.Bunrui.Visible = False
            l.Add(Me.Bunrui)
        End If
    End Sub
    ''' <summary>備考欄の印刷</summary>
    Public Sub New(ByVal l As ControlCollection, ByVal sngX As Single)

        ' One box spans the combined width of the three columns. Dotoku, Jisuu and Bunrui stay
        ' Nothing, so Unvisible and Print(sngY, sngH) skip them.
        Me.TangenNm = CreateTextBox(l, P_月別単元配当表フォント, sngX, 0, P_DotokuWidth + P_TangenWidth + P_JisuuWidth, 0.001)
        Me.TangenNm.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Left
        Me.TangenNm.VerticalAlignment = VerticalTextAlignment.Top
        Me.TangenNm.Padding = 月別単元配当表余白
        Me.TangenNm.BackColor = System.Drawing.Color.Transparent
        Me.TangenNm.CanGrow = False
        Me.TangenNm.Visible = False
    End Sub
    ''' <summary>
    ''' うめる
    ''' </summary>
    Public Sub Unvisible()
        ' The Nothing checks let this work with either constructor.
        If Me.Dotoku IsNot Nothing Then
            Me.Dotoku.Text = String.Empty
            Me.Dotoku.Visible = False
        End If
        Me.TangenNm.Text = String.Empty
        Me.TangenNm.Visible = False
        If Me.Jisuu IsNot Nothing Then
            Me.Jisuu.Text = String.Empty
            Me.Jisuu.Visible = False
        End If
        If Me.Bunrui IsNot Nothing Then
            Me.Bunrui.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' ワーク用のデータを表示する
    ''' </summary>
    Public Sub Print(ByVal DAT As WK_YOTEI_ITEM, ByVal sngY As Single)
        Me.TangenNm.Text = DAT.Yotei
        Me.TangenNm.Top = sngY
        Me.TangenNm.Height = DAT.PrintHeight
        Me.TangenNm.Font = DAT.PrintFont
        Me.TangenNm.Visible = True
        Me.TangenNm.VerticalAlignment = VerticalTextAlignment.Middle
        Me.TangenNm.CanGrow = False
        ' A KyujitsuFlg of 1 gives red text and any other value gives black. The colour is set on
        ' every call because the box keeps it from earlier rows.
        If DAT.KyujitsuFlg = 1 Then
            Me.TangenNm.ForeColor = System.Drawing.Color.Red
        Else
            Me.TangenNm.ForeColor = System.Drawing.Color.Black
        End If

        ' The text is widened leftward over the Dotoku column, covering Dotoku.Width +
        ' P_TangenWidth.
        If Me.Dotoku IsNot Nothing Then
            Me.TangenNm.Left = Me.Dotoku.Left
            Me.TangenNm.Width = Me.Dotoku.Width + P_TangenWidth
        End If

        ' The right edge is stretched to Jisuu's right edge. For example, Left = 0, Jisuu.Left = 3
        ' and Jisuu.Width = 0.5 give a width of 3.5.
        If Me.Jisuu IsNot Nothing Then
            Me.TangenNm.Width = Me.Jisuu.Left + Me.Jisuu.Width - Me.TangenNm.Left
        End If

        ' Text that is taller than the row is top-aligned so that its beginning stays visible.
        If DAT.HeightOver Then
            Me.TangenNm.VerticalAlignment = VerticalTextAlignment.Top
        End If
    End Sub

    ''' <summary>
    ''' 単元を表示する
    ''' </summary>
    Public Sub Print(ByVal TAN As REP_TANGEN, ByVal intMonth As Integer, ByVal sngY As Single)
        If Me.Dotoku IsNot Nothing Then
            ' An empty DotokuString keeps whatever text and font the box already holds, yet the
            ' box is still shown at this row.
            If Not String.IsNullOrEmpty(TAN.DotokuString) Then
                Me.Dotoku.Text = TAN.DotokuString
                Me.Dotoku.Font = TAN.PrintDotokuFont
            End If
            Me.Dotoku.Top = sngY
            Me.Dotoku.Height = TAN.PrintHeight
            Me.Dotoku.Visible = True
            ' Left and Width are restored here because Print(WK_YOTEI_ITEM) may have widened the
            ' same box for an earlier row.
            Me.TangenNm.Left = Me.Dotoku.Left + Me.Dotoku.Width
        End If

        Me.TangenNm.Text = TAN.TangenNm
        Me.TangenNm.Width = P_TangenWidth
        Me.TangenNm.Top = sngY
        Me.TangenNm.Height = TAN.PrintHeight
        Me.TangenNm.Font = TAN.PrintTangenFont
        Me.TangenNm.ForeColor = System.Drawing.Color.Black
        Me.TangenNm.VerticalAlignment = VerticalTextAlignment.Middle
        Me.TangenNm.Visible = True
        If TAN.TangenHeightOver Then
            Me.TangenNm.VerticalAlignment = VerticalTextAlignment.Top
        End If

        ' The hour text comes from the month selected by intMonth.
        Me.Jisuu.Text = TAN.MonthJisuuString(intMonth)
        Me.Jisuu.Top = sngY
        Me.Jisuu.Font = TAN.PrintJisuuFont
        Me.Jisuu.Height = TAN.PrintHeight
        Me.Jisuu.Visible = True

        ' The picture is shown only when Bunrii has entries, and TAN.SetColor fills it.
        If Me.Bunrui IsNot Nothing AndAlso TAN.Bunrii.Count > 0 Then
            Me.Bunrui.Top = sngY
            Me.Bunrui.Height = TAN.PrintHeight
            Me.Bunrui.Visible = True
            TAN.SetColor(Me.Bunrui)
        End If
    End Sub

    ''' <summary>
    ''' The controls are positioned and shown at the given row and height while keeping whatever
    ''' text they already hold.
    ''' </summary>
    Public Sub Print(ByVal sngY As Single, ByVal sngH As Single)
        If Me.Dotoku IsNot Nothing Then
            Me.Dotoku.Top = sngY
            Me.Dotoku.Height = sngH
            Me.Dotoku.Visible = True
        End If
        Me.TangenNm.Top = sngY
        Me.TangenNm.Height = sngH
        Me.TangenNm.Visible = True
        If Me.Jisuu IsNot Nothing Then
            Me.Jisuu.Top = sngY
            Me.Jisuu.Height = sngH
            Me.Jisuu.Visible = True
        End If
    End Sub
End Class
