''' <summary>
''' Shows a list of objects as an owner-drawn pop-up with square top corners and rounded bottom
''' corners, and adds paging buttons along the bottom when the list holds more than DisplayItems
''' entries. ShowDropDown sizes the strip, clips it to a rounded region and renders the visible rows
''' into an off-screen bitmap, which OnPaint only copies to the screen. Mouse moves hit-test the
''' stored row positions and button areas, and key presses move the highlight. Each state change
''' re-renders the bitmap before invalidating. Releasing the mouse over a highlighted row raises
''' ItemSelected and closes the strip, leaving SelectedItem as the chosen index into Items.
''' </summary>
Public Class ComHimaDropDown
    Inherits ContextMenuStrip


#Region "イベント"
    ''' <summary>
    ''' ItemSelectedEvent
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Event ItemSelected(ByVal sender As Object, ByVal e As EventArgs)
    '*************************************************************************************
    'EVENT NAME         :ItemSelected
    'CONTENTS           :
    '
    '*************************************************************************************

#End Region


#Region "定数と変数定義"
    ''' <summary>
    ''' Off-screen rendering of the whole strip. SetSize creates it at the final size, DrawImage
    ''' paints into it, OnPaint copies it and OnClosed disposes it, so SetSize must run before any
    ''' DrawImage.
    ''' </summary>
    Private _Image As Image = Nothing
    ''' <summary>
    ''' Top Y of each visible row, in drawing order. Entry 0 belongs to the item at _StartIndex, so
    ''' OnMouseMove adds _StartIndex back to get an index into Items.
    ''' </summary>
    Private _PosY As List(Of Integer) = New List(Of Integer)
    ''' <summary>
    ''' Index in Items of the first row drawn. The paging buttons move it by half a page.
    ''' </summary>
    Private _StartIndex As Integer = 0
    ''' <summary>
    ''' Up-button state: 0 normal, 1 hovered, 2 pressed. The value picks which of three resource
    ''' images DrawImage uses.
    ''' </summary>
    Private _StatusU As Integer = 0
    ''' <summary>
    ''' Down-button state, with the same 0/1/2 meaning as the up button.
    ''' </summary>
    Private _StatusD As Integer = 0
    ''' <summary>
    ''' Whether the up button is drawn and hit-tested. It is false on the first page and is set once
    ''' the view has paged down.
    ''' </summary>
    Private _VisibleU As Boolean = False
    ''' <summary>
    ''' Whether the down button is drawn and hit-tested. ShowDropDown sets it when items overflow,
    ''' and it is cleared on reaching the last page.
    ''' </summary>
    Private _VisibleD As Boolean = False

    ''' <summary>
    ''' Vertical gap in pixels between consecutive rows.
    ''' </summary>
    Private Const C_Interval As Integer = 2
    ''' <summary>
    ''' Padding above and below the text inside each row, so a row is font height plus 4 pixels
    ''' tall.
    ''' </summary>
    Private Const C_FrameSize As Integer = 2


#End Region



    ''' <summary>
    ''' Turns off AutoSize so the Size chosen in SetSize is kept. Dropping both margins lets the
    ''' custom drawing use the full width, and double buffering avoids flicker on the frequent
    ''' Invalidate calls.
    ''' </summary>
    Public Sub New()

        Me.AutoSize = False
        Me.ShowCheckMargin = False
        Me.ShowImageMargin = False
        Me.DoubleBuffered = True

    End Sub

    ''' <summary>
    ''' Clears the &amp;H20000 bit from the inherited window class style. The bit is subtracted only
    ''' when it is set, so no other style bits are disturbed.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get

            Dim cp = MyBase.CreateParams
            If (cp.ClassStyle And &H20000) = &H20000 Then
                cp.ClassStyle -= &H20000
            End If

            Return cp
        End Get
    End Property


#Region "プロパティ"
    ''' <summary>
    ''' Objects listed in the drop-down, each drawn with its ToString. It must be assigned before
    ''' ShowDropDown, because sizing, drawing and key handling all read its Count.
    ''' </summary>
    Public Property Items As List(Of Object) = Nothing
    '*************************************************************************************
    'PROPERTY NAME     :Items
    'CONTENTS          :
    '*************************************************************************************


    Public Property DrawX As Integer = 0
    '*************************************************************************************
    'PROPERTY NAME     :DrawX
    'CONTENTS          :
    '*************************************************************************************
    Public Property DrawWidth As Integer = 0
    '*************************************************************************************
    'PROPERTY NAME     :DrawWidth
    'CONTENTS          :
    '*************************************************************************************
    Public Property ListWidth As Integer = 0
    '*************************************************************************************
    'PROPERTY NAME     :ListWidth
    'CONTENTS          :
    '*************************************************************************************
    Public Property Radius As Integer = 10
    '*************************************************************************************
    'PROPERTY NAME     :Radius
    'CONTENTS          :
    '*************************************************************************************
    Public Property DisplayItems As Integer = 10
    '*************************************************************************************
    'PROPERTY NAME     :DisplayItems
    'CONTENTS          :
    '*************************************************************************************
    Public Property SelectedItem As Integer = -1
    '*************************************************************************************
    'PROPERTY NAME     :SelectedItem
    'CONTENTS          :
    '*************************************************************************************
    Public Property BorderWidth As Integer = 0
    '*************************************************************************************
    'PROPERTY NAME     :BorderWidth
    'CONTENTS          :
    '*************************************************************************************
    Public Property BorderColor As Color = Color.Empty
    '*************************************************************************************
    'PROPERTY NAME     :BorderColor
    'CONTENTS          :
    '*************************************************************************************
    Public Property HoverBackColor As Color = Color.Empty
    '*************************************************************************************
    'PROPERTY NAME     :HoverBackColor
    'CONTENTS          :
    '*************************************************************************************
    Public Property ItemBackColor As Color = Color.Empty
    '*************************************************************************************
    'PROPERTY NAME     :ItemBackColor
    'CONTENTS          :
    '*************************************************************************************


#End Region


#Region "イベント"

    ''' <summary>
    ''' Only copies the prepared bitmap. Every visual change must therefore call DrawImage before
    ''' Invalidate, or the old picture is shown again.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        '*************************************************************************************
        'EVENT NAME         :OnPaint
        'CONTENTS           :
        '
        '*************************************************************************************
        e.Graphics.DrawImage(_Image, 0, 0)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        '*************************************************************************************
        'EVENT NAME         :OnKeyDown
        'CONTENTS           :キーイベント(上矢印、下矢印)
        '
        '*************************************************************************************
        If e.KeyData = Keys.Up OrElse e.KeyData = Keys.Down Then
            ' Up moves the highlight one item toward the start unless it is already on item 0.
            ' Down moves it toward the end unless it is already on the last item.
            If e.KeyData = Keys.Up Then
                If SelectedItem <> 0 Then
                    SelectedItem -= 1
                    DrawImage()
                    Invalidate()
                End If
            Else
                If SelectedItem <> Items.Count - 1 Then
                    SelectedItem += 1
                    DrawImage()
                    Invalidate()
                End If
            End If
        End If
        ' The base handler still runs, so the inherited menu key processing also sees Up and Down.
        MyBase.OnKeyDown(e)
    End Sub

    ''' <summary>
    ''' The order of steps matters. The dummy item must exist before SetSize sizes it, Size must be
    ''' final before GetPath reads ClientRectangle, and DrawImage needs the bitmap SetSize creates.
    ''' Focus lets OnKeyDown receive the arrow keys.
    ''' </summary>
    Public Sub ShowDropDown(ByVal Point As Point)
        '*************************************************************************************
        'EVENT NAME         :ShowDropDown
        'CONTENTS           :
        '
        '*************************************************************************************
        MyBase.Items.Add(New ToolStripMenuItem With {.AutoSize = False})
        SetSize()
        If Items.Count > DisplayItems Then
            _VisibleD = True
        End If
        ' Clips the window itself to the rounded-bottom outline, so the corners outside the arcs
        ' are not shown.
        Region = New Region(GetPath())
        DrawImage()
        Show(Point)
        Focus()
    End Sub

    ''' <summary>
    ''' Builds the outer outline: straight top edge and square top corners, then quarter arcs of
    ''' radius Radius at the bottom right (0° sweeping 90°) and the bottom left (90° sweeping 90°).
    ''' </summary>
    Private Function GetPath() As Drawing2D.GraphicsPath
        '*************************************************************************************
        'EVENT NAME         :GetPath
        'CONTENTS           :
        '
        '*************************************************************************************
        Dim GraphicsPath As New Drawing2D.GraphicsPath

        '（1）開始図形を明示する。
        GraphicsPath.StartFigure()
        '（2）右上の角を丸めない曲線１（直線）
        GraphicsPath.AddLine(0, ClientRectangle.Top, ClientRectangle.Right, ClientRectangle.Top)
        '（3）右下の角を丸める
        GraphicsPath.AddLine(ClientRectangle.Right, ClientRectangle.Top, ClientRectangle.Right, ClientRectangle.Bottom - Radius)
        GraphicsPath.AddArc(ClientRectangle.Right - (Radius * 2), ClientRectangle.Bottom - (Radius * 2), Radius * 2, Radius * 2, 0, 90)
        '（4）左下の角を丸めない曲線２（直線）
        GraphicsPath.AddLine(ClientRectangle.Right - Radius, ClientRectangle.Bottom, ClientRectangle.Left + Radius, ClientRectangle.Bottom)
        '（5）左下の角を丸める
        GraphicsPath.AddArc(ClientRectangle.Left, ClientRectangle.Bottom - (Radius * 2), Radius * 2, Radius * 2, 90, 90)
        '（6）最後に終端点より始端点へ直線を引く。
        GraphicsPath.AddLine(ClientRectangle.Left, ClientRectangle.Bottom - Radius, ClientRectangle.Left, ClientRectangle.Top)
        '（7）開始図形を閉じる
        GraphicsPath.CloseFigure()
        Return GraphicsPath
    End Function

    ''' <summary>
    ''' Builds the inner area that DrawImage fills with BackColor, inset by BorderWidth on the sides
    ''' and bottom. The band left uncovered shows as the border.
    ''' </summary>
    Private Function GetPathEx() As Drawing2D.GraphicsPath
        '*************************************************************************************
        'EVENT NAME         :GetPathEx
        'CONTENTS           :
        '
        '*************************************************************************************
        Dim GraphicsPath As New Drawing2D.GraphicsPath
        ' Inner corner radius shrinks by the border width, so the inner arcs stay concentric with
        ' the outer ones. For example, Radius 10 with BorderWidth 2 gives 8.
        Dim Radius2 As Integer = Radius - BorderWidth

        '（1）開始図形を明示する。
        GraphicsPath.StartFigure()
        '（2）右上の角を丸めない曲線１（直線）
        GraphicsPath.AddLine(BorderWidth, ClientRectangle.Top, ClientRectangle.Right - BorderWidth, ClientRectangle.Top)
        ' Without paging the inner bottom corners are rounded. With paging the inner bottom edge
        ' is straight and sits just above the button strip.
        If Not Items.Count > DisplayItems Then
            '（3）右下の角を丸める
            GraphicsPath.AddLine(ClientRectangle.Right - BorderWidth - 1, ClientRectangle.Top, ClientRectangle.Right - BorderWidth - 1, ClientRectangle.Bottom - Radius2 - BorderWidth - 1)
            GraphicsPath.AddArc(ClientRectangle.Right - BorderWidth - Radius2 * 2 - 1, ClientRectangle.Bottom - BorderWidth - Radius2 * 2 - 1, Radius2 * 2, Radius2 * 2, 0, 90)
            '（4）左下の角を丸めない曲線２（直線）
            GraphicsPath.AddLine(ClientRectangle.Right - BorderWidth - Radius2, ClientRectangle.Bottom - BorderWidth - 1, ClientRectangle.Left + BorderWidth + Radius2, ClientRectangle.Bottom - BorderWidth - 1)
            '（5）左下の角を丸める
            GraphicsPath.AddArc(ClientRectangle.Left + BorderWidth, ClientRectangle.Bottom - BorderWidth - Radius2 * 2 - 1, Radius2 * 2, Radius2 * 2, 90, 90)
            '（6）最後に終端点より始端点へ直線を引く。
            GraphicsPath.AddLine(ClientRectangle.Left + BorderWidth, ClientRectangle.Bottom - BorderWidth - Radius2 - 1, ClientRectangle.Left + BorderWidth, ClientRectangle.Top)
        Else
            ' Subtracting -2 adds 2. For Bottom 216 and BorderWidth 1 this gives 216 - 26 + 2 - 1
            ' - 1 = 190.
            Dim TmpY As Integer = ClientRectangle.Bottom - 26 - -2 - BorderWidth - 1
            '（3）右下の角を丸める
            GraphicsPath.AddLine(ClientRectangle.Right - BorderWidth - 1, ClientRectangle.Top, ClientRectangle.Right - BorderWidth - 1, TmpY)
            '（4）左下の角を丸めない曲線２（直線）
            GraphicsPath.AddLine(ClientRectangle.Right - BorderWidth - 1, TmpY, ClientRectangle.Left + BorderWidth, TmpY)
            '（5）左下の角を丸める
            GraphicsPath.AddLine(ClientRectangle.Left + BorderWidth, TmpY, ClientRectangle.Left + BorderWidth, ClientRectangle.Top)
        End If
        '（7）開始図形を閉じる
        GraphicsPath.CloseFigure()
        Return GraphicsPath
    End Function

    ''' <summary>
    ''' Computes the strip height from the number of rows shown, then sets the dummy item, the strip
    ''' and the bitmap to that size.
    ''' </summary>
    Private Sub SetSize()
        Dim ViewListCnt As Integer
        ' Shows all items if there are fewer than DisplayItems, otherwise exactly DisplayItems
        ' rows. An empty Items list gives zero rows.
        If Items.Count < DisplayItems Then
            ViewListCnt = Items.Count
        Else
            ViewListCnt = DisplayItems
        End If
        Dim Height As Integer = CInt(Math.Ceiling(Font.GetHeight))
        ' Each row is font height + 4, rows are separated by C_Interval, and Radius is added for
        ' the rounded bottom. With font height 13 and 10 rows: (13+2+2)*10 + 9*2 + 10 = 198.
        Height = (Height + C_FrameSize + 2) * ViewListCnt + (ViewListCnt - 1) * C_Interval + Radius
        If Items.Count > DisplayItems Then
            ' When paging, the Radius allowance is replaced by a 28-pixel button strip, so 198
            ' becomes 216.
            Height += 28 - Radius
        End If
        ' Mono fits the strip around its items and ignores Size, so the item added in ShowDropDown
        ' carries the size, less the room Mono adds around it.
        MyBase.Items(0).Size = New Size(ListWidth, Height)
        Size = New Size(ListWidth, Height)
        MyBase.Items(0).Size -= Size - New Size(ListWidth, Height)
        ' A new bitmap is made on every show, because OnClosed disposes the previous one.
        _Image = New Bitmap(Size.Width, Size.Height)
    End Sub

    Private Sub DrawImage()
        '*************************************************************************************
        'EVENT NAME         :DrawImage
        'CONTENTS           :
        '
        '*************************************************************************************
        Using Grs As Graphics = Graphics.FromImage(_Image)
            ' Without a border the whole bitmap takes BackColor. With a border, everything is
            ' first painted BorderColor and then the inner path is filled and outlined in
            ' BackColor, so only the ring outside the path keeps the border colour.
            Using BackBrush As New SolidBrush(BackColor), BorderBrush As New SolidBrush(BorderColor), BackPen As New Pen(BackColor)
            If BorderWidth = 0 Then
                Grs.FillRectangle(BackBrush, New Rectangle(0, 0, Size.Width, Size.Height))
            Else
                Grs.FillRectangle(BorderBrush, New Rectangle(0, 0, Size.Width, Size.Height))
                Dim GraphicsPath = GetPathEx()
                Grs.FillPath(BackBrush, GraphicsPath)
                Grs.DrawPath(BackPen, GraphicsPath)
            End If
            End Using

            Dim Height As Integer = CInt(Math.Ceiling(Font.GetHeight))
            Dim TmpY As Integer = 0
            ' Row positions are rebuilt on every render, so they always match the current
            ' _StartIndex.
            _PosY.Clear()
            ' Draws from _StartIndex up to DisplayItems rows, stopping at the last item. With 25
            ' items, DisplayItems 10 and _StartIndex 15, it draws items 15 to 24.
            For i = _StartIndex To Math.Min(Items.Count - 1, _StartIndex + DisplayItems - 1)
                Dim Rect As New Rectangle(BorderWidth, TmpY, Size.Width - (2 * BorderWidth), Height + (C_FrameSize * 2))
                ' This local shadows the control's BackColor for the rest of the loop body.
                Dim BackColor As Color
                ' SelectedItem is an absolute index into Items, so the highlight is drawn only
                ' when that item is on the current page.
                If i = SelectedItem Then
                    BackColor = HoverBackColor
                Else
                    BackColor = ItemBackColor
                End If
                Using ItemBrush As New SolidBrush(BackColor)
                    Grs.FillRectangle(ItemBrush, Rect)
                End Using
                _PosY.Add(TmpY)
                ' Clips the text to DrawWidth pixels starting at DrawX, so long item text is cut
                ' off instead of spilling past the row.
                Dim GraphicsPath As New Drawing2D.GraphicsPath
                GraphicsPath.StartFigure()
                GraphicsPath.AddRectangle(New Rectangle(DrawX, TmpY + C_FrameSize, DrawWidth, Height))
                GraphicsPath.CloseFigure()
                Grs.SetClip(GraphicsPath)
                Using TextBrush As New SolidBrush(ForeColor)
                    Grs.DrawString(Items(i).ToString, Font, TextBrush, DrawX, TmpY + C_FrameSize)
                End Using
                Grs.ResetClip()
                ' Steps down by a full row plus the gap. After the loop, TmpY is the top of the
                ' button strip.
                TmpY += Height + (C_FrameSize * 2) + C_Interval
            Next

            ' The up button is drawn at the left edge and the down button 42 pixels in from the
            ' right edge. These are the same 42-pixel zones OnMouseMove tests.
            If Items.Count > DisplayItems Then
                Dim HalfWidth As Integer = CInt(Size.Width / 2)
                If _VisibleU Then
                    Select Case _StatusU
                        Case 0
                            Grs.DrawImage(My.Resources.コンボボックス上送り_1, 0, TmpY)
                        Case 1
                            Grs.DrawImage(My.Resources.コンボボックス上送り_2, 0, TmpY)
                        Case 2
                            Grs.DrawImage(My.Resources.コンボボックス上送り_3, 0, TmpY)
                    End Select
                End If
                If _VisibleD Then
                    Select Case _StatusD
                        Case 0
                            Grs.DrawImage(My.Resources.コンボボックス下送り_1, Size.Width - 42, TmpY)
                        Case 1
                            Grs.DrawImage(My.Resources.コンボボックス下送り_2, Size.Width - 42, TmpY)
                        Case 2
                            Grs.DrawImage(My.Resources.コンボボックス下送り_3, Size.Width - 42, TmpY)
                    End Select
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Recomputes the hovered row and the hovered button from the pointer position, and re-renders
    ''' only when one of them changed.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        '*************************************************************************************
        'EVENT NAME         :OnMouseMove
        'CONTENTS           :
        '
        '*************************************************************************************
        Dim ReDraw As Boolean = False
        Dim Height As Integer = CInt(Math.Ceiling(Font.GetHeight))
        Dim Status As Integer

        Status = SelectedItem
        ' Cleared first, so a pointer outside every row band removes the highlight.
        SelectedItem = -1
        For i = 0 To _PosY.Count - 1
            ' Each band reaches a quarter of the font height above the row top. With font height
            ' 13, row 0 covers y ≤ 15.25 and row 1 (top 19) covers y ≥ 15.75, so the bands meet
            ' with no dead gap. The first match wins.
            If e.Location.Y >= (_PosY(i) - (Height / 4)) AndAlso e.Location.Y <= (_PosY(i) + Height + (Height / 4) - 1) Then
                SelectedItem = i + _StartIndex
                Exit For
            End If
        Next
        If Not Status = SelectedItem Then
            ReDraw = True
        End If

        Dim StatusU As Integer = _StatusU
        Dim StatusD As Integer = _StatusD
        ' Both states reset to 0 before re-testing, even while the mouse button is held, so a
        ' pressed state 2 falls back to 1 or 0 on any move.
        _StatusU = 0
        _StatusD = 0
        ' Button hit-testing applies only in the bottom strip, and only to buttons currently
        ' visible.
        If e.Location.Y >= Size.Height - 26 - C_FrameSize - BorderWidth Then
            If _VisibleU Then
                If e.Location.X <= 42 Then
                    _StatusU = 1
                End If
            End If
            If _VisibleD Then
                If e.Location.X >= Size.Width - 42 Then
                    _StatusD = 1
                End If
            End If
        End If
        If Not StatusU = _StatusU Then
            ReDraw = True
        End If
        If Not StatusD = _StatusD Then
            ReDraw = True
        End If

        If ReDraw Then
            DrawImage()
            Invalidate()
        End If
        MyBase.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' A press counts only on a button already in hover state 1. OnMouseUp then acts on state 2.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal mea As System.Windows.Forms.MouseEventArgs)
        '*************************************************************************************
        'EVENT NAME         :OnMouseDown
        'CONTENTS           :
        '
        '*************************************************************************************
        If _StatusU = 1 Then
            _StatusU = 2
            DrawImage()
            Invalidate()
        End If

        If _StatusD = 1 Then
            _StatusD = 2
            DrawImage()
            Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Up takes precedence over down. A release over neither button commits the hovered row, if
    ''' any.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal mea As System.Windows.Forms.MouseEventArgs)
        '*************************************************************************************
        'EVENT NAME         :OnMouseUp
        'CONTENTS           :
        '
        '*************************************************************************************
        If _StatusU = 2 Then
            ' Steps back by half a page. CInt rounds the division to even, so DisplayItems 5 gives
            ' 2 and DisplayItems 7 gives 4.
            _StartIndex -= CInt(DisplayItems / 2)
            ' Clamps at the first page and hides the up button there.
            If _StartIndex <= 0 Then
                _StartIndex = 0
                _VisibleU = False
            End If
            _VisibleD = True
            ' The button returns to hover state, since the pointer is still over it.
            _StatusU = 1
            DrawImage()
            Invalidate()
        ElseIf _StatusD = 2 Then
            ' With 25 items and DisplayItems 10, repeated pages move _StartIndex through 0, 5, 10
            ' and 15.
            _StartIndex += CInt(DisplayItems / 2)
            If _StartIndex + DisplayItems - 1 >= Items.Count - 1 Then
                ' Pins the last page so it ends exactly on the last item: 25 - 10 = 15.
                _StartIndex = Items.Count - DisplayItems
                _VisibleD = False
            End If
            _VisibleU = True
            _StatusD = 1
            DrawImage()
            Invalidate()
        Else
            ' Handlers read SelectedItem to learn which entry was chosen. Close then leads to
            ' OnClosed.
            If Not SelectedItem = -1 Then
                '選択項目を決定
                RaiseEvent ItemSelected(Me, EventArgs.Empty)
                Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases the bitmap when the strip closes. The next ShowDropDown creates a fresh one in
    ''' SetSize.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs)
        '*************************************************************************************
        'EVENT NAME         :OnClosed
        'CONTENTS           :
        '
        '*************************************************************************************
        If Not _Image Is Nothing Then
            _Image.Dispose()
        End If
        MyBase.OnClosed(e)
    End Sub

#End Region

End Class
