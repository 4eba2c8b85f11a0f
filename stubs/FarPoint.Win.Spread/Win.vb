' Stand-in for FarPoint Spread for Windows Forms (a plain grid), written from this program's calls.
' This file: the FarPoint.Win namespace (borders, text orientation, the editor controls used over
' a cell).

Imports System.Drawing
Imports System.Windows.Forms

Namespace FarPoint.Win

    ''' <summary>A cell border. LineBorder and ComplexBorder are the kinds the program sets.</summary>
    Public Interface IBorder
    End Interface

    ''' <summary>One colour and thickness, drawn on the chosen sides of a cell.</summary>
    <Serializable>
    Public Class LineBorder
        Implements IBorder

        Public Sub New(ByVal color As Color)
            Me.New(color, 1, True, True, True, True)
        End Sub

        Public Sub New(ByVal color As Color, ByVal thickness As Integer)
            Me.New(color, thickness, True, True, True, True)
        End Sub

        Public Sub New(ByVal color As Color, ByVal thickness As Integer, ByVal left As Boolean, ByVal top As Boolean, ByVal right As Boolean, ByVal bottom As Boolean)
            Me.Color = color
            Me.Thickness = thickness
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub

        Public ReadOnly Property Color As Color
        Public ReadOnly Property Thickness As Integer
        Public ReadOnly Property Left As Boolean
        Public ReadOnly Property Top As Boolean
        Public ReadOnly Property Right As Boolean
        Public ReadOnly Property Bottom As Boolean
    End Class

    Public Enum ComplexBorderSideStyle
        None = 0
        ThinLine = 1
        MediumLine = 2
        ThickLine = 3
        DoubleLine = 4
        [Double] = 5
        Dashed = 6
        DotLine = 7
    End Enum

    ''' <summary>One side of a ComplexBorder.</summary>
    <Serializable>
    Public Class ComplexBorderSide

        Public Sub New(ByVal color As Color)
            Me.New(color, 1)
        End Sub

        Public Sub New(ByVal color As Color, ByVal width As Integer)
            Me.Color = color
            Me.Width = width
            Me.Style = If(width = 0, ComplexBorderSideStyle.None, ComplexBorderSideStyle.ThinLine)
        End Sub

        Public Sub New(ByVal style As ComplexBorderSideStyle)
            Me.New(style, Color.Black)
        End Sub

        Public Sub New(ByVal style As ComplexBorderSideStyle, ByVal color As Color)
            Me.Style = style
            Me.Color = color
            Me.Width = If(style = ComplexBorderSideStyle.None, 0, 1)
        End Sub

        Public ReadOnly Property Color As Color
        Public ReadOnly Property Width As Integer
        Public ReadOnly Property Style As ComplexBorderSideStyle
    End Class

    ''' <summary>A border with its own side for left, top, right and bottom.</summary>
    <Serializable>
    Public Class ComplexBorder
        Implements IBorder

        Public Sub New(ByVal side As ComplexBorderSide)
            Me.New(side, side, side, side)
        End Sub

        Public Sub New(ByVal left As ComplexBorderSide, ByVal top As ComplexBorderSide, ByVal right As ComplexBorderSide, ByVal bottom As ComplexBorderSide)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub

        Public ReadOnly Property Left As ComplexBorderSide
        Public ReadOnly Property Top As ComplexBorderSide
        Public ReadOnly Property Right As ComplexBorderSide
        Public ReadOnly Property Bottom As ComplexBorderSide
    End Class

    ''' <summary>Direction of the text in a cell. The last five names are the ones this program also uses.</summary>
    Public Enum TextOrientation
        TextHorizontal = 0
        TextVertical = 2
        TextTopDown = 4
        TextTopDownRTL = 5
        Horizontal = 0
        Auto = 7
        TextTopDownEastAsia = 8
        TextVerticalLeft = 9
        VerticalFarEast = 10
    End Enum

    Public Enum BackStyle
        Normal = 0
        Transparent = 1
    End Enum

    Public Enum VisualStyles
        Auto = 0
        [On] = 1
        Off = 2
    End Enum

    Public Enum RenderStyle
        Normal = 0
        Stretch = 1
    End Enum

    ''' <summary>An image with the way it is drawn.</summary>
    Public Class Picture
        Public Sub New(ByVal image As Image, ByVal style As RenderStyle)
            Me.Image = image
            Me.Style = style
        End Sub

        Public ReadOnly Property Image As Image
        Public ReadOnly Property Style As RenderStyle
    End Class

    Public Class DropDownEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub DropDownEventHandler(ByVal sender As Object, ByVal e As DropDownEventArgs)

    ''' <summary>The text box the grid's text editor is built on.</summary>
    Public Class InputTextBox
        Inherits TextBox
    End Class

    ''' <summary>The drop-down list used as the editor of a combo box cell.</summary>
    Public Class FpCombo
        Inherits ComboBox

        Friend Owner As Spread.FpSpread

        Public Shadows Event DropDown As DropDownEventHandler

        Public Sub New()
            MyBase.New()
            Me.DropDownStyle = ComboBoxStyle.DropDownList
            Me.FlatStyle = FlatStyle.Flat
        End Sub

        ''' <summary>Space above the text; the grid keeps the list at the top of the cell.</summary>
        Public Property MarginTop As Integer

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            MyBase.OnDropDown(e)
            Dim args As New DropDownEventArgs()
            RaiseEvent DropDown(Me, args)
            If args.Cancel Then
                Me.BeginInvoke(New MethodInvoker(Sub() Me.DroppedDown = False))
            End If
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            If Owner IsNot Nothing AndAlso Owner.IsEditorKey(keyData) Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Owner IsNot Nothing Then Owner.ProcessEditorKeyDown(Me, e)
        End Sub
    End Class

    ''' <summary>The check box used as the editor of a check box cell.</summary>
    Public Class FpCheckBox
        Inherits CheckBox

        Friend Owner As Spread.FpSpread

        Public Event CheckChanged As EventHandler

        Public Sub New()
            MyBase.New()
            Me.CheckAlign = ContentAlignment.MiddleCenter
            Me.Text = String.Empty
        End Sub

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent CheckChanged(Me, e)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            If Owner IsNot Nothing AndAlso Owner.IsEditorKey(keyData) Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Owner IsNot Nothing Then Owner.ProcessEditorKeyDown(Me, e)
        End Sub
    End Class

End Namespace

Namespace FarPoint.Win.SuperEdit

    ''' <summary>Which arrow keys the text editor keeps for itself instead of handing them to the grid.</summary>
    Public Enum AcceptsArrowKeys
        None = 0
        LeftRight = 1
        UpDown = 2
        All = 3
    End Enum

End Namespace
