' A panel that stacks child controls vertically. Any ComHimaSubPanel is stretched to the full
' client width at x 0, other controls are centred horizontally, and hidden controls are skipped
' without taking space. Layout happens when ArrangeValue is set or an Arrange method is called.
Option Strict On
Option Explicit On
Option Compare Binary

Public Class ComHimaSidePanel
    Inherits Panel

    Public Sub New()
        MyBase.New()

        _ArrangeValue = 0
    End Sub

    '間に空けるスペース
    Private _ArrangeValue As Integer
    <System.ComponentModel.DefaultValue(0)>
    Public Property ArrangeValue() As Integer
        Get
            Return _ArrangeValue
        End Get
        Set(value As Integer)
            Dim intY As Integer
            Dim ctl As Control
            Dim intX As Integer

            ' Setting the gap re-lays out the panel's own Controls from the last index to the
            ' first, top down from y 0, even when the value is unchanged.
            _ArrangeValue = value

            intY = 0

            For I As Integer = Me.Controls.Count - 1 To 0 Step -1
                ctl = Me.Controls(I)

                If ctl.Visible = False Then
                    Continue For
                End If

                If TypeOf ctl Is ComHimaSubPanel Then
                    ctl.Location = New Point(0, intY)
                    ctl.Size = New Size(Me.ClientSize.Width, ctl.Size.Height)
                Else
                    ' A 100-wide control in a 200-wide panel gets x 50; a control wider than the
                    ' panel gets a negative x.
                    intX = CInt((Me.ClientSize.Width - ctl.Width) / 2)
                    ctl.Location = New Point(intX, intY)
                End If

                intY += (ctl.Height + _ArrangeValue)
            Next
        End Set
    End Property

    '上から配置
    Public Sub ArrangeTopToBottom(intInterval As Integer, ParamArray c() As Control)
        Dim intY As Integer
        Dim intX As Integer

        ' Controls are placed in argument order from the top, with intInterval between them.
        intY = 0

        For I As Integer = 0 To c.Length - 1
            If c(I).Visible = False Then
                Continue For
            End If

            If TypeOf c(I) Is ComHimaSubPanel Then
                c(I).Location = New Point(0, intY)
                c(I).Size = New Size(Me.ClientSize.Width, c(I).Size.Height)
            Else
                intX = CInt((Me.ClientSize.Width - c(I).Width) / 2)
                c(I).Location = New Point(intX, intY)
            End If

            intY += (c(I).Height + intInterval)
        Next
    End Sub

    '下から配置
    Public Sub ArrangeBottomToTop(intInterval As Integer, ParamArray c() As Control)
        Dim intY As Integer
        Dim intX As Integer

        ' The last argument sits on the bottom edge: height 300 and a 40-high control give y 260,
        ' and a 30-high control before it with interval 5 gets 260 - 5 - 30 = 225.
        intY = CInt(Me.ClientSize.Height)

        For I As Integer = c.Length - 1 To 0 Step -1
            If c(I).Visible = False Then
                Continue For
            End If

            intY -= c(I).Height

            If TypeOf c(I) Is ComHimaSubPanel Then
                c(I).Location = New Point(0, intY)
                c(I).Size = New Size(Me.ClientSize.Width, c(I).Size.Height)
            Else
                intX = CInt((Me.ClientSize.Width - c(I).Width) / 2)
                c(I).Location = New Point(intX, intY)
            End If

            intY -= intInterval
        Next
    End Sub

End Class
