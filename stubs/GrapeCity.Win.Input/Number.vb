' Stand-in for GrapeCity InputMan (GrapeCity.Win.Input.Interop.Number), written from this program's
' calls: ComNumber and ComSyusekiNo in 017_ComControl inherit it, and the designer files of the PRJ
' parts set its value, range, formats, spin, alignment and colours. A WinForms TextBox that takes
' numbers only and holds the number in Value.
Namespace GrapeCity.Win.Input.Interop

    ''' <summary>
    ''' Numeric entry box. Value is Nothing (empty box) or a Decimal; setting it shows the number with
    ''' DisplayFormat.Digit, typing sets it from the text. Leaving the box pulls a number outside
    ''' MinValue..MaxValue back to the nearer limit. With Spin.Enabled, the Up/Down keys and the mouse
    ''' wheel step the value by one (OnSpinUp/OnSpinDown, events SpinUp/SpinDown).
    ''' </summary>
    Public Class Number
        Inherits System.Windows.Forms.TextBox
        Implements System.ComponentModel.ISupportInitialize

        Public Event SpinUp As EventHandler
        Public Event SpinDown As EventHandler

        ''' <summary>
        ''' Nothing or a Decimal.
        ''' </summary>
        Private _Value As Object = Nothing
        ''' <summary>
        ''' True while the box writes the text of its own value, so that OnTextChanged keeps _Value
        ''' (a pattern such as "###" shows 0 as an empty text).
        ''' </summary>
        Private _ShowingValue As Boolean = False
        Private _TextHAlign As AlignHorizontal = AlignHorizontal.NotSet

        Public Property DisplayFormat As New NumberDisplayFormat("", "", "", "-", "", "", "")
        Public Property Format As New NumberFormat("", "", "", "-", "", "", "")
        Public Property Spin As New Spin()
        Public Property DropDown As New DropDown(ButtonPosition.Right, True, Visibility.NotShown)
        Public ReadOnly Property PopUpCalculator As New PopUpCalculator()
        Public Property MinValue As Decimal = Decimal.MinValue
        Public Property MaxValue As Decimal = Decimal.MaxValue
        Public Property ValueSign As ValueSign = ValueSign.None
        Public Property ClearAction As ClearAction = ClearAction.NullReplace
        ''' <summary>
        ''' Selects the whole text when the box is entered.
        ''' </summary>
        Public Property HighlightText As Boolean = False
        Public Property TextVAlign As AlignVertical = AlignVertical.NotSet
        Public Property DisabledBackColor As Color = SystemColors.Control
        Public Property DisabledForeColor As Color = SystemColors.GrayText
        Public Property SingleBorderColor As Color = SystemColors.WindowFrame
        Public Property Separator As Char

        Public Property Value As Object
            Get
                Return _Value
            End Get
            Set(value As Object)
                If value Is Nothing OrElse IsDBNull(value) OrElse value.ToString() = String.Empty Then
                    _Value = Nothing
                Else
                    _Value = CDec(value)
                End If

                _ShowingValue = True
                Try
                    If _Value Is Nothing Then
                        Me.Text = DisplayFormat.Null
                    Else
                        Me.Text = CDec(_Value).ToString(DisplayFormat.Digit)
                    End If
                Finally
                    _ShowingValue = False
                End Try
            End Set
        End Property

        Public Property TextHAlign As AlignHorizontal
            Get
                Return _TextHAlign
            End Get
            Set(value As AlignHorizontal)
                _TextHAlign = value
                Select Case value
                    Case AlignHorizontal.Right, AlignHorizontal.Far
                        Me.TextAlign = HorizontalAlignment.Right
                    Case AlignHorizontal.Center
                        Me.TextAlign = HorizontalAlignment.Center
                    Case Else
                        Me.TextAlign = HorizontalAlignment.Left
                End Select
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _ShowingValue Then
                Dim typed As Decimal
                If Decimal.TryParse(Me.Text, typed) Then
                    _Value = typed
                Else
                    _Value = Nothing
                End If
            End If
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            ' Digits pass; the minus sign only when MinValue is below zero, the decimal point only
            ' when the pattern has one.
            If Not Char.IsControl(e.KeyChar) AndAlso Not (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) Then
                If Not ((e.KeyChar = "-"c AndAlso MinValue < 0D) OrElse (e.KeyChar = "."c AndAlso Format.Digit.Contains("."))) Then
                    e.Handled = True
                End If
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If Spin.Enabled AndAlso e.KeyData = Keys.Up Then
                OnSpinUp(EventArgs.Empty)
                e.Handled = True
            ElseIf Spin.Enabled AndAlso e.KeyData = Keys.Down Then
                OnSpinDown(EventArgs.Empty)
                e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If Spin.Enabled AndAlso e.Delta > 0 Then
                OnSpinUp(EventArgs.Empty)
            ElseIf Spin.Enabled AndAlso e.Delta < 0 Then
                OnSpinDown(EventArgs.Empty)
            End If
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            If HighlightText Then
                Me.SelectAll()
            End If
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnValidating(e As System.ComponentModel.CancelEventArgs)
            If _Value IsNot Nothing Then
                If CDec(_Value) < MinValue Then
                    Me.Value = MinValue
                ElseIf CDec(_Value) > MaxValue Then
                    Me.Value = MaxValue
                End If
            End If
            MyBase.OnValidating(e)
        End Sub

        ''' <summary>
        ''' Steps the value up by one (an empty box counts as 0), then raises SpinUp.
        ''' </summary>
        Protected Overridable Sub OnSpinUp(e As EventArgs)
            StepValue(1D)
            RaiseEvent SpinUp(Me, e)
        End Sub

        ''' <summary>
        ''' Steps the value down by one (an empty box counts as 0), then raises SpinDown.
        ''' </summary>
        Protected Overridable Sub OnSpinDown(e As EventArgs)
            StepValue(-1D)
            RaiseEvent SpinDown(Me, e)
        End Sub

        ''' <summary>
        ''' Past a limit the value stops there, or with Spin.Wrap goes on from the other limit.
        ''' </summary>
        Private Sub StepValue(delta As Decimal)
            Dim stepped As Decimal = If(_Value Is Nothing, 0D, CDec(_Value)) + delta
            If stepped > MaxValue Then
                stepped = If(Spin.Wrap, MinValue, MaxValue)
            ElseIf stepped < MinValue Then
                stepped = If(Spin.Wrap, MaxValue, MinValue)
            End If
            Me.Value = stepped
        End Sub

        ''' <summary>
        ''' The designers bracket their settings with BeginInit/EndInit; nothing waits for them.
        ''' </summary>
        Private Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
