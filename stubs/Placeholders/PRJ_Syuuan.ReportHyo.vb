' Placeholder: stands for ReportHyo of PRJ_Syuuan (週案), a part of the larger program that is not in
' this code. Only what 016 PRJ_NenkanSidoReport uses: a table of text cells (column widths, cells
' spanning rows) laid out from Left/Top in the report's inches and put on a report section as text
' boxes.
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace PRJ_Syuuan

    ''' <summary>帳票の表（行の高さは DefaultHeight、列の幅は Cols(i).Width）</summary>
    Public Class ReportHyo

        Public Class HyoCol
            Public Property Width As Single
        End Class

        Public Class HyoCell
            Public Property Text As String = String.Empty
            Public Property RowSpan As Integer = 1
            Public Property HorizontanAlignment As TextAlignment
        End Class

        Public Property DefaultWidth As Single
        Public Property DefaultHeight As Single
        Public Property DefaultFont As Font
        Public Property DefaultHorizontanAlignment As TextAlignment
        Public Property DefaultVerticalAlignment As VerticalTextAlignment
        Public Property Left As Single
        Public Property Top As Single
        Public Property Cols As HyoCol()

        Private _Cells As HyoCell(,)
        Private _Section As ControlCollection
        Private ReadOnly _Boxes As New List(Of TextBox)

        ''' <summary>intRows 行 intCols 列の空の表（列は DefaultWidth、文字の寄せは Default…）</summary>
        Public Sub Initialize(ByVal intRows As Integer, ByVal intCols As Integer)
            Cols = Enumerable.Range(0, intCols).Select(Function(i) New HyoCol With {.Width = DefaultWidth}).ToArray()
            ReDim _Cells(intRows - 1, intCols - 1)
            For r As Integer = 0 To intRows - 1
                For c As Integer = 0 To intCols - 1
                    _Cells(r, c) = New HyoCell With {.HorizontanAlignment = DefaultHorizontanAlignment}
                Next
            Next
        End Sub

        ''' <summary>表を置く帳票のセクション</summary>
        Public Sub CreateControl(ByVal l As ControlCollection)
            _Section = l
        End Sub

        Public ReadOnly Property Cells(ByVal intRow As Integer, ByVal intCol As Integer) As HyoCell
            Get
                Return _Cells(intRow, intCol)
            End Get
        End Property

        Public ReadOnly Property TotalHeight As Single
            Get
                Return _Cells.GetLength(0) * DefaultHeight
            End Get
        End Property

        ''' <summary>セルごとにテキストボックスを作る（RowSpan の行にわたる。覆われたセルには作らない）</summary>
        Public Sub Draw()
            _Boxes.Clear()
            Dim covered(_Cells.GetLength(0) - 1, _Cells.GetLength(1) - 1) As Boolean
            Dim x As Single = Left
            For c As Integer = 0 To _Cells.GetLength(1) - 1
                For r As Integer = 0 To _Cells.GetLength(0) - 1
                    If covered(r, c) Then Continue For
                    Dim span As Integer = Math.Max(1, Math.Min(_Cells(r, c).RowSpan, _Cells.GetLength(0) - r))
                    For k As Integer = 1 To span - 1
                        covered(r + k, c) = True
                    Next
                    _Boxes.Add(New TextBox With {.Left = x, .Top = Top + r * DefaultHeight, .Width = Cols(c).Width, .Height = span * DefaultHeight,
                               .Font = DefaultFont, .Text = _Cells(r, c).Text, .Alignment = _Cells(r, c).HorizontanAlignment,
                               .VerticalAlignment = DefaultVerticalAlignment, .CanGrow = False})
                Next
                x += Cols(c).Width
            Next
        End Sub

        ''' <summary>
        ''' Puts the boxes made by Draw on the section: intBorder 1 frames each with a solid line. A font
        ''' or back colour given replaces the boxes' own; Nothing keeps them.
        ''' </summary>
        Public Sub PushAll(ByVal intBorder As Integer, ByVal prmFont As Font, ByVal prmBackColor As Color?)
            For Each tbx As TextBox In _Boxes
                If intBorder = 1 Then
                    tbx.Border.LeftStyle = BorderLineStyle.Solid
                    tbx.Border.TopStyle = BorderLineStyle.Solid
                    tbx.Border.RightStyle = BorderLineStyle.Solid
                    tbx.Border.BottomStyle = BorderLineStyle.Solid
                End If
                If prmFont IsNot Nothing Then tbx.Font = prmFont
                If prmBackColor.HasValue Then tbx.BackColor = prmBackColor.Value
                _Section.Add(tbx)
            Next
        End Sub

    End Class

End Namespace
