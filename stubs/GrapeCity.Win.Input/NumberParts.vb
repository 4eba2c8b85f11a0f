' Stand-in for GrapeCity InputMan (GrapeCity.Win.Input.Interop NumberFormat, NumberDisplayFormat,
' Spin, DropDown, PopUpCalculator), written from this program's calls: the settings objects that
' the designer files hand to a Number (ComNumber, ComSyusekiNo) and that ComNumber and ComSyusekiNo
' change in their constructors.
Namespace GrapeCity.Win.Input.Interop

    ''' <summary>
    ''' Pattern of the number while it is typed. The designers pass seven texts; only the first, the
    ''' digit pattern (e.g. "##0.#"), is used here. The fourth is the minus sign ("-" everywhere).
    ''' </summary>
    Public Class NumberFormat
        Public Property Digit As String

        Public Sub New(ByVal digit As String, ByVal text2 As String, ByVal text3 As String, ByVal negativeSign As String,
                       ByVal text5 As String, ByVal text6 As String, ByVal text7 As String)
            Me.Digit = digit
        End Sub
    End Class

    ''' <summary>
    ''' Pattern the value is shown with, as a .NET custom number format ("####0", "##0.#"). Null is
    ''' the text shown for no value.
    ''' </summary>
    Public Class NumberDisplayFormat
        Public Property Digit As String
        Public Property Null As String = String.Empty

        Public Sub New(ByVal digit As String, ByVal text2 As String, ByVal text3 As String, ByVal negativeSign As String,
                       ByVal text5 As String, ByVal text6 As String, ByVal text7 As String)
            Me.Digit = digit
        End Sub
    End Class

    ''' <summary>
    ''' Spin of a Number. When Enabled, the Up and Down keys step the value by one; Visible Shown or
    ''' ShowAlways also puts up/down buttons at the right edge. Wrap moves past MaxValue to MinValue
    ''' and back.
    ''' </summary>
    Public Class Spin
        Public Property Enabled As Boolean = True
        Public Property Visible As Visibility = Visibility.NotShown
        Public Property Wrap As Boolean = True
    End Class

    ''' <summary>
    ''' Drop-down (calculator) button of a Number. It is kept, not shown.
    ''' </summary>
    Public Class DropDown
        Public Property Enabled As Boolean

        Public Sub New(ByVal position As ButtonPosition, ByVal enabled As Boolean, ByVal visible As Visibility)
            Me.Enabled = enabled
        End Sub
    End Class

    ''' <summary>
    ''' Pop-up calculator of a Number; the designers set its starting value.
    ''' </summary>
    Public Class PopUpCalculator
        Public Property Value As Decimal
    End Class

End Namespace
